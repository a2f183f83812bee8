' Feeds progress from build, translation and resource-sync work into shared controls held on
' VBase. It appends numbered rows to a log grid, updates a character gauge, adds text lengths to a
' speed window, writes per-file values into a chart table, and rewrites status bars and tile
' captions. Each method wraps its work in Try/Catch and sends any exception to Mlog instead of
' rethrowing, so a failed UI update never stops the caller. The tables, grids, start dates and
' counters read here must already be set on VBase before these methods run.
Imports System.IO
Imports DevExpress.Utils.Layout
Imports DevExpress.XtraBars.Navigation
Imports DevExpress.XtraEditors
Imports MultiLangDll
Imports ElsaNix.Qt.Config

Partial Public Class WinFormContentThSpeed
    Inherits DevExpress.XtraEditors.XtraForm

#Region "ThPublicMethod"


    ''' <summary>
    ''' Appends one log row and scrolls to it. The row text starts with the row number, which is the
    ''' current count plus one, so with 4 rows the new text begins with "5" and a separator string,
    ''' followed by VContent. IsError goes into the second column.
    ''' </summary>
    Private Sub ProjectBuild_VGetSoucesProjectAddinfo(VContent As String, IsError As Boolean)

        Try

            Dim Tables As DataTable = VBase.ProjectBuild_InfoListGet(StringDecoder.DecodeString160())
            Tables.Rows.Add((Tables.Rows.Count + 1).ToString() + StringDecoder._1293() + VContent, IsError)
            ' The refresh comes before TopRowIndex and FocusedRowHandle are set, so RowCount
            ' already includes the new row and RowCount - 1 is that row. DoEvents lets the grid
            ' repaint before control returns to the caller.
            VBase.ProjectBuild_Gridview.RefreshData()
            VBase.ProjectBuild_Gridview.TopRowIndex = VBase.ProjectBuild_Gridview.RowCount - 1
            VBase.ProjectBuild_Gridview.FocusedRowHandle = VBase.ProjectBuild_Gridview.RowCount - 1
            VBase.ProjectBuild_Gridview.RefreshData()
            Application.DoEvents()
        Catch ex As Exception
            Mlog.WriteLog(StringDecoder._3084(), ex, TextLog.ShowLogType.Normal)
        End Try
    End Sub


    ''' <summary>
    ''' The label and the arc gauge's anchor both take the same count, the label with a suffix
    ''' appended.
    ''' </summary>
    Private Sub ProjectTh_VGetSoucesProjectCharCount(VValue_ As Integer)
        Try
            VBase.ProjectTh_Panel_Right_LabelComponent1.Text = VValue_.ToString() + StringDecoder._1186()
            VBase.ProjectTh_Panel_Right_ArcScaleRangeBarComponent1.AnchorValue = VValue_
        Catch ex As Exception
            Mlog.WriteLog(StringDecoder._3230(), ex, TextLog.ShowLogType.Normal)
        End Try
    End Sub

    ''' <summary>
    ''' Type picks the update. 0 shows and starts all six bars and sets their captions and tooltips.
    ''' 1 and 2 write the info and error counters into bars 1 and 2. 3 rewrites bar 3, and 4 shows
    ''' elapsed time in bar 4. 5 stops and restyles every bar and sets bar 5's caption. Any other
    ''' value changes nothing. Every control in the panel is cast to MarqueeProgressBarControl, so
    ''' any other control type raises an error, which is logged.
    ''' </summary>
    Private Sub ProjectBuildB_UpdateTablePanelState(Type As Integer)
        Try
            Dim VTable As TablePanel = VBase.ProjectBuildB_TablePanel


            Select Case Type
                Case 0
                    For Each Ctr As Control In VTable.Controls
                        Ctr.Visible = True
                        CType(Ctr, MarqueeProgressBarControl).Properties.Stopped = False
                    Next

                    ' Each caption is produced by Now.ToString, so format characters in the string
                    ' take the current date and time. The result becomes the bar's DisplayFormat
                    ' string. Bar 5 gets its string as is, without date formatting.
                    CType(VTable.Controls.Item(0), MarqueeProgressBarControl).Properties.DisplayFormat.FormatString = Now.ToString(StringDecoder._3085().Mu())
                    CType(VTable.Controls.Item(1), MarqueeProgressBarControl).Properties.DisplayFormat.FormatString = Now.ToString(StringDecoder._3086().Mu())
                    CType(VTable.Controls.Item(2), MarqueeProgressBarControl).Properties.DisplayFormat.FormatString = Now.ToString(StringDecoder._3087().Mu())
                    CType(VTable.Controls.Item(3), MarqueeProgressBarControl).Properties.DisplayFormat.FormatString = Now.ToString(StringDecoder._3088().Mu())
                    CType(VTable.Controls.Item(4), MarqueeProgressBarControl).Properties.DisplayFormat.FormatString = Now.ToString(StringDecoder._3007().Mu())
                    CType(VTable.Controls.Item(5), MarqueeProgressBarControl).Properties.DisplayFormat.FormatString = StringDecoder._3042().Mu()

                    CType(VTable.Controls.Item(0), MarqueeProgressBarControl).ToolTip = StringDecoder._3089().Mu()
                    CType(VTable.Controls.Item(1), MarqueeProgressBarControl).ToolTip = StringDecoder._3090().Mu()
                    CType(VTable.Controls.Item(2), MarqueeProgressBarControl).ToolTip = StringDecoder._3091().Mu()
                    CType(VTable.Controls.Item(3), MarqueeProgressBarControl).ToolTip = StringDecoder._3092().Mu()
                    CType(VTable.Controls.Item(4), MarqueeProgressBarControl).ToolTip = StringDecoder._3093().Mu()
                    CType(VTable.Controls.Item(5), MarqueeProgressBarControl).ToolTip = StringDecoder._3044().Mu()
                Case 1

                    ' The counter is appended before Now.ToString runs, so it passes through date
                    ' formatting together with the prefix.
                    CType(VTable.Controls.Item(1), MarqueeProgressBarControl).Properties.DisplayFormat.FormatString = Now.ToString(StringDecoder.DecodeString156().Mu() + VBase.ProjectBuildB_InfoCount.ToString())
                Case 2

                    CType(VTable.Controls.Item(2), MarqueeProgressBarControl).Properties.DisplayFormat.FormatString = Now.ToString(StringDecoder._1355().Mu() + VBase.ProjectBuildB_InfoErrorCount.ToString())
                Case 3

                    CType(VTable.Controls.Item(3), MarqueeProgressBarControl).Properties.DisplayFormat.FormatString = Now.ToString(StringDecoder._3094().Mu())
                Case 4

                    ' TimeSpan.Hours leaves out whole days. After 25 h 3 min 7 s the parts read
                    ' 01, 03 and 07, joined by the separator string.
                    Dim tsRuning As TimeSpan = Now - VBase.ProjectBuildB_StartDate

                    CType(VTable.Controls.Item(4), MarqueeProgressBarControl).Properties.DisplayFormat.FormatString = StringDecoder.DecodeString041().Mu() + tsRuning.Hours.ToString().PadLeft(2, "0"c) + StringDecoder._299() + tsRuning.Minutes.ToString().PadLeft(2, "0"c) + StringDecoder._299() + tsRuning.Seconds.ToString().PadLeft(2, "0"c)
                Case 5


                    ' Typing the loop variable casts each panel control. Stopped = True halts the
                    ' marquee animation, and each bar gets a margin of 2 and a purple background.
                    For Each Ctr As MarqueeProgressBarControl In VTable.Controls

                        Ctr.Margin = New Padding(2)
                        Ctr.BackColor = System.Drawing.Color.FromArgb(148, 118, 204)
                        Ctr.Properties.Stopped = True
                        Ctr.Visible = True
                    Next

                    CType(VTable.Controls.Item(5), MarqueeProgressBarControl).Properties.DisplayFormat.FormatString = Now.ToString(StringDecoder._3095().Mu())

            End Select
        Catch ex As Exception
            Mlog.WriteLog(StringDecoder._3147(), ex, TextLog.ShowLogType.Normal)
        End Try
    End Sub

    ''' <summary>
    ''' Lays out a tile with the image above the text. When Module1.MSkinSet.RegRed() returns
    ''' anything but 0, the refresh resource image replaces vImage. On an exception it returns
    ''' Nothing, so callers must check the result.
    ''' </summary>
    Public Function CreateTileElemnt(Title As String, ByRef vImage As Image) As TileItemElement
        Try
            Dim element As New TileItemElement()
            element.Text = Title
            Select Case Module1.MSkinSet.RegRed()
                Case 0
                    element.Image = vImage
                Case Else
                    element.Image = My.Resources.refresh_32x32
            End Select

            element.ImageToTextAlignment = TileControlImageToTextAlignment.Top
            element.ImageAlignment = TileItemContentAlignment.MiddleLeft
            element.TextAlignment = TileItemContentAlignment.MiddleCenter
            element.ImageScaleMode = TileItemImageScaleMode.NoScale

            Return element
        Catch ex As Exception
            Mlog.WriteLog(StringDecoder._2999(), ex, TextLog.ShowLogType.Normal)
            Return Nothing
        End Try
    End Function


    Private Sub ProjectTh_MasterTop_SpeedTimerElapsedAdd(VContentLenght As Integer)
        Try


            ' Every length adds to the window the timer keyed last, whatever the second; the
            ' timer shows that window and restarts it, so no length between two ticks is lost.
            VBase.ProjectTh_MasterTop_SpeedTimerShow = New KeyValuePair(Of String, Integer)(VBase.ProjectTh_MasterTop_SpeedTimerShow.Key, VBase.ProjectTh_MasterTop_SpeedTimerShow.Value + VContentLenght)

        Catch ex As Exception
            Mlog.WriteLog(StringDecoder._3199(), ex, TextLog.ShowLogType.Normal)
        End Try
    End Sub


    ''' <summary>
    ''' Sets the value column of the first row whose path column equals FilePath. Later duplicates
    ''' stay unchanged, and nothing is written when no row matches. ProjectTh_RemowChar and then
    ''' ProjectTh_UpdateChar run on the same table before the chart is refreshed.
    ''' </summary>
    Private Sub ProjectTh_VGetSoucesProjectSetPie(FilePath As String, VValue As Integer)
        Try

            Dim VTable As DataTable = VBase.ProjectTh_InfoListGet(StringDecoder._3192())
            For i As Integer = 0 To VTable.Rows.Count - 1
                If VTable.Rows(i).Item(StringDecoder._2581()) = FilePath Then
                    VTable.Rows(i).Item(StringDecoder._1354()) = VValue
                    Exit For
                End If
            Next

            ProjectTh_RemowChar(VTable, FilePath)
            ProjectTh_UpdateChar(VTable)

            VBase.ProjectTh_Panel_Right_ChartControl.RefreshData()
            Return
        Catch ex As Exception

            Mlog.WriteLog(StringDecoder._3228(), ex, TextLog.ShowLogType.Normal)
        End Try
    End Sub


#End Region

    ''' <summary>
    ''' Clicks are ignored until Master_IsAllComplete is True. The tile's Tag must hold a
    ''' NavigationPage, otherwise the cast fails and is logged.
    ''' </summary>
    Private Sub TileBarItemClick(sender As Object, e As DevExpress.XtraEditors.TileItemEventArgs)
        Try
            If VBase.Master_IsAllComplete = False Then
                Exit Sub
            End If

            VBase.Master_NavigationFrame.SelectedPage = CType(e.Item.Tag, NavigationPage)
        Catch ex As Exception
            Mlog.WriteLog(StringDecoder._2989(), ex, TextLog.ShowLogType.Normal)
        End Try
    End Sub


    ''' <summary>
    ''' Uses the same layout as CreateTileElemnt but always keeps the given image, with no skin
    ''' check.
    ''' </summary>
    Public Function ProjectInfo_CreateTileElemnt(Title As String, ByRef vImage As Image) As TileItemElement
        Try
            Dim element As New TileItemElement()
            element.Text = Title
            element.Image = vImage
            element.ImageToTextAlignment = TileControlImageToTextAlignment.Top
            element.ImageAlignment = TileItemContentAlignment.MiddleLeft
            element.TextAlignment = TileItemContentAlignment.MiddleCenter
            element.ImageScaleMode = TileItemImageScaleMode.NoScale

            Return element

        Catch ex As Exception
            Mlog.WriteLog(StringDecoder._3064(), ex, TextLog.ShowLogType.Normal)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Looks in the first tile group for a Tag that is a string array of at least two items whose
    ''' first item equals VKey, ignoring case. Null tiles and shorter arrays are skipped. The second
    ''' item is the caption prefix to which the key-specific text is added.
    ''' </summary>
    Private Sub ProjectResxFileSyn_SetTileMentContent(VKey As String, VValue As String)

        Dim mfTile As DevExpress.XtraEditors.TileItem = Nothing
        Dim mStrArr As String() = Nothing
        Try
            For Each mTile As DevExpress.XtraEditors.TileItem In VBase.ProjectResxFileSyn_TileBar.Groups(0).Items
                If IsNothing(mTile) = True Then Continue For
                mStrArr = mTile.Tag
                If mStrArr.Count < 2 Then Continue For
                If mStrArr(0).ToLower() = VKey.ToLower() Then
                    mfTile = mTile
                    Exit For
                End If
            Next

            ' The search ignored case but Select Case compares exactly, so a key that differs only
            ' in case finds its tile yet leaves the caption unchanged. If no tile matched, mfTile
            ' stays Nothing, the caption assignment throws, and the error is logged with AllLog.
            Select Case VKey
                Case StringDecoder._3020()
                    mfTile.Elements(0).Text = mStrArr(1) + VBase.ProjectResxFileSyn_StartDate.ToString(StringDecoder._2608())
                Case StringDecoder.DecodeText135()
                    mfTile.Elements(0).Text = mStrArr(1) + StringDecoder.DecodedText156() + VValue + StringDecoder.DecodeText136()
                Case StringDecoder._3164()

                    ' Only the last path segment of VValue is shown, so a full path reduces to its
                    ' file name.
                    mfTile.Elements(0).Text = mStrArr(1) + System.IO.Path.GetFileName(VValue)
                Case StringDecoder._3165()
                    mfTile.Elements(0).Text = mStrArr(1) + VValue
                Case StringDecoder._3166()
                    mfTile.Elements(0).Text = mStrArr(1) + VValue
                Case StringDecoder._2342()
                    mfTile.Elements(0).Text = mStrArr(1) + VValue
                Case StringDecoder._3167()

                    ' Uses the same zero-padded hours, minutes and seconds as the build status
                    ' bar, measured from ProjectResxFileSyn_StartDate.
                    Dim tsRuning As TimeSpan = Now - VBase.ProjectResxFileSyn_StartDate

                    mfTile.Elements(0).Text = mStrArr(1) + tsRuning.Hours.ToString().PadLeft(2, "0"c) + StringDecoder._299() + tsRuning.Minutes.ToString().PadLeft(2, "0"c) + StringDecoder._299() + tsRuning.Seconds.ToString().PadLeft(2, "0"c)
            End Select
        Catch ex As Exception
            Mlog.WriteLog(StringDecoder._3185(), ex, TextLog.ShowLogType.AllLog)
        End Try

    End Sub

    Private Sub ProjectResxFileSyn_NavigationPage_RowStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowStyleEventArgs)
        Try
            ' The handle is mapped to its DataTable row, so the colour stays with its row when the
            ' grid is sorted or filtered.
            If e.RowHandle = -1 Then Exit Sub
            Dim Tables As DataTable = VBase.ProjectResxFileSyn_InfoListGet(StringDecoder.DecodeString160())

            ' GetDataSourceRowIndex turns the visual handle into the table index. A status value
            ' of False gives the row a red background and white text. HighPriority lets this
            ' appearance override other row styles.
            Dim mValue As Object = Tables.Rows(DirectCast(sender, DevExpress.XtraGrid.Views.Grid.GridView).GetDataSourceRowIndex(e.RowHandle)).Item(StringDecoder._1199())
            If mValue = False Then
                e.HighPriority = True
                e.Appearance.BackColor = System.Drawing.Color.FromArgb(222, 97, 120)
                e.Appearance.BackColor2 = System.Drawing.Color.FromArgb(222, 97, 120)
                e.Appearance.ForeColor = Color.White
            End If
        Catch ex As Exception
            Mlog.WriteLog(StringDecoder._3174(), ex, TextLog.ShowLogType.Normal)
        End Try
    End Sub


End Class
