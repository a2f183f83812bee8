' Builds the file-sync, build and scan panels of the form: it starts a directory copy of language
' folders, logs messages into grids, colours grid rows, creates tiles and trims flagged rows from
' chart tables. ProjectResoucesFileSyn_NavigationPage checks its inputs, collects the language
' subfolders not on the ignore list and starts a DirCopy task whose events go to
' ProjectResoucesFileSyn_NavigationPageEvent. Rows added with a False flag through
' ProjectResoucesFileSyn_AddGridShowInfo are the ones
' ProjectResoucesFileSyn_NavigationPage_RowStyle paints red. Build notifications arrive in
' ProjectBuild_OpertionInofEvent, which updates the shared VBase counters and panel state before
' logging. All state lives in VBase, and every method except the closing handler catches its own
' exceptions and logs them through Mlog.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports MultiLangDll.StringExtensions
Imports ElsaNix.Qt.Config
Imports ElsaNix.Tasks.BaseTask

Partial Public Class WinFormContentThSpeed
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The checks run in a fixed order: the project config must exist, then its target directory,
    ''' then the language directory. Each failure adds one red row and returns before any copy
    ''' starts, so later steps can rely on all three.
    ''' </summary>
    Private Sub ProjectResoucesFileSyn_NavigationPage()
        Try
            '项目源代码UI工程更新文件
            If IsNothing(VBase.ProjectInfo_ProjectConfigInfo) Then
                ProjectResoucesFileSyn_AddGridShowInfo(Mu(StringDecoder._3271()), False)
                Exit Sub
            Else
                ' OrElse short-circuits, so Directory.Exists is never called with an empty or
                ' blank target path.
                If String.IsNullOrWhiteSpace(VBase.ProjectInfo_ProjectConfigInfo.TargetDir) OrElse Not IO.Directory.Exists(VBase.ProjectInfo_ProjectConfigInfo.TargetDir) Then
                    ProjectResoucesFileSyn_AddGridShowInfo(Mu(StringDecoder._3272()), False)
                    Exit Sub
                End If
            End If

            If Not IO.Directory.Exists(MConfig.GetLangDirPath & StringDecoder.DecodedText067()) Then
                ProjectResoucesFileSyn_AddGridShowInfo(Mu(StringDecoder._3273()), False)
                Exit Sub
            End If
            ' Collects the full paths of the subfolders to copy. It becomes AssDir of the task
            ' below.
            Dim VTArrayList As New List(Of String)

            ' Splitting with RemoveEmptyEntries drops empty pieces, for example those produced by
            ' doubled separators.
            Dim VIgnoreDir = MConfig.LangGenLang.Split(New String() {StringDecoder.DecodeText32()}, StringSplitOptions.RemoveEmptyEntries)
            ' Only the top level is scanned. Each folder's name is compared with every ignore
            ' entry after lowercasing both, so an entry "EN" also excludes a folder named "en".
            For Each vDir As String In IO.Directory.GetDirectories(MConfig.GetLangDirPath &
             StringDecoder.DecodedText067(), StringDecoder._421(), IO.SearchOption.TopDirectoryOnly)
                Dim VDirInfo = IO.Path.GetFileName(vDir)
                Dim VIsIgnoreDir As Boolean = False
                For Each vVIgnoreDir As String In VIgnoreDir
                    If vVIgnoreDir.ToLower = VDirInfo.ToLower Then
                        VIsIgnoreDir = True
                        Exit For
                    End If
                Next
                ' Folders are kept as full paths, not the bare names used in the comparison.
                If Not VIsIgnoreDir Then VTArrayList.Add(vDir)
            Next
            '设置同步启动的时间
            VBase.ProjectResoucesFileSyn_StartDate = Now()
            '更新按钮的状态
            ProjectResoucesFileSyn_UpdateTablePanelState(6, 0, 0)

            ' Source is the build's DLL save path and target is the project's target directory.
            ' The folder structure flag is on, the continue-on-error flag is off, and the form is
            ' passed in as vMForm.
            Dim VTaskInfo As New Tasks.BaseTask.DirCopy.TaskInfo()
            With VTaskInfo
                .AssDir = VTArrayList.ToArray
                .IsSaveDirFramework = True
                .SingleErrorIsContinue = False
                .SoucesDir = VLangResoucesBuild.VDllSavePath
                .TragetDir = VBase.ProjectInfo_ProjectConfigInfo.TargetDir
                .VIsUpSynInfo = False
                .vMForm = Me
            End With
            ' Three rows, with success flags, record the start, the source path and the target
            ' path. All three are added before Start is called.
            ProjectResoucesFileSyn_AddGridShowInfo(Mu(StringDecoder._3274()), True)
            ProjectResoucesFileSyn_AddGridShowInfo(Mu(StringDecoder.DecodeString109()) & VTaskInfo.SoucesDir, True)
            ProjectResoucesFileSyn_AddGridShowInfo(Mu(StringDecoder._3276()) & VTaskInfo.TragetDir, True)
            Dim VHandlerEvent As New Tasks.BaseTask.DirCopy()
            ' The handler is attached before Start, so no event raised during Start is missed.
            AddHandler VHandlerEvent.HandlerEvent, AddressOf ProjectResoucesFileSyn_NavigationPageEvent
            VHandlerEvent.Start(VTaskInfo)
        Catch ex As Exception
            ' A failure anywhere above is logged and shown in a message box. No red row is added
            ' to the grid for it.
            Mlog.WriteLog(StringDecoder._3277(), ex, TextLog.ShowLogType.Normal)
            MessageBoxHelper.Show_(Mu(StringDecoder._3037()), MsgBoxStyle.OkOnly, String.Empty, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Appends a message row to the file-sync grid: no lookup key, progress 0, the flag as given
    ''' (False paints the row red) and the text in the display column.
    ''' </summary>
    Private Sub ProjectResoucesFileSyn_AddGridShowInfo(VContent As String, IsSucceed As Boolean)
        Try
            ' After the new row is added, RefreshData makes RowCount include it. The view then
            ' scrolls to and focuses the last row, so the newest message stays visible. DoEvents
            ' lets the grid repaint while the caller keeps the UI thread busy.
            VBase.ProjectResoucesFileSyn_InfoListGet(StringDecoder.DecodeString160()).Rows.Add(String.Empty, 0, IsSucceed, VContent)
            VBase.ProjectResoucesFileSyn_Gridview.RefreshData()
            VBase.ProjectResoucesFileSyn_Gridview.TopRowIndex = VBase.ProjectResoucesFileSyn_Gridview.RowCount - 1
            VBase.ProjectResoucesFileSyn_Gridview.FocusedRowHandle = VBase.ProjectResoucesFileSyn_Gridview.RowCount - 1
            Application.DoEvents()
        Catch ex As Exception
            Mlog.WriteLog($"ProjectResoucesFileSyn_AddGridShowInfo", ex, TextLog.ShowLogType.Normal)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a tile from a size, a string tag, a one-line SuperToolTip and the given elements,
    ''' added in list order. Skin styling is applied before the elements are added. On any exception
    ''' it returns Nothing without logging. The ByRef list is only read, never reassigned.
    ''' </summary>
    Public Function ProjectResxFileSyn_CreateTile(ByVal Tooltip As String, ByVal VItemSize As DevExpress.XtraEditors.TileItemSize, ByRef vTElment As List(Of TileItemElement), ByVal vTag As String) As TileItem
        Try
            Dim pTileSyn As New TileItem()
            pTileSyn.ItemSize = VItemSize
            pTileSyn.Tag = vTag
            Dim pToolTip As New SuperToolTip
            pToolTip.Items.Add(Tooltip)
            pTileSyn.SuperTip = pToolTip
            SkinCommon.WinFormSpeedTh_CreateTile(pTileSyn)
            Dim TText As New TileItemElement()
            For Each vTileItemElement In vTElment
                pTileSyn.Elements.Add(vTileItemElement)
            Next

            Return pTileSyn
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Maps each notification type to a counter, a panel state and a grid row. State 4 is applied
    ''' after every case, including unmatched types, so it always follows the case-specific state
    ''' unless an exception occurs first.
    ''' </summary>
    Private Sub ProjectBuild_OpertionInofEvent(ByVal OpertionToke As NetConfig.InfoType,
                                               ByVal Vkey As String,
                                               ByVal Vvalue As String,
                                               ByVal Attr As String,
                                               ByVal vOther() As String)
        Try

            Select Case OpertionToke
                Case NetConfig.InfoType.Err_
                    ' An Err_ notification is split by whether its key contains a marker string.
                    ' With the marker it counts as an error and is logged with a False flag.
                    ' Without it, it counts as info and is logged with True. The key is trimmed in
                    ' both cases.
                    If Vkey.IndexOf(StringDecoder.DecodeString044()) > -1 Then
                        VBase.ProjectBuild_InfoErrorCount += 1
                        ProjectBuild_UpdateTablePanelState(2)
                        ProjectBuild_VGetSoucesProjectAddinfo(Vkey.Trim, False)
                    Else
                        VBase.ProjectBuild_InfoCount += 1
                        ProjectBuild_UpdateTablePanelState(1)
                        ProjectBuild_VGetSoucesProjectAddinfo(Vkey.Trim, True)
                    End If
                Case NetConfig.InfoType.MsgBox
                    '编译成功,结束
                    VBase.ProjectBuild_InfoCount += 1
                    ProjectBuild_UpdateTablePanelState(1)
                    ProjectBuild_VGetSoucesProjectAddinfo(Vkey, True)
                Case NetConfig.InfoType.Error_
                    VBase.ProjectBuild_InfoErrorCount += 1
                    ProjectBuild_UpdateTablePanelState(2)
                    ProjectBuild_VGetSoucesProjectAddinfo(Vkey, False)
                Case NetConfig.InfoType.BackError
                    ' BackError counts as an error like Error_, uses panel state 3 and also shows
                    ' a message box.
                    VBase.ProjectBuild_InfoErrorCount += 1
                    ProjectBuild_UpdateTablePanelState(3)
                    ProjectBuild_VGetSoucesProjectAddinfo(Vkey, False)
                    MessageBoxHelper.Show_(Mu(StringDecoder._3082()) & StringDecoder._309(), MsgBoxStyle.OkOnly, String.Empty, Nothing)
                Case NetConfig.InfoType.ReportProgress
                    ' Progress reports change no counter. They set state 5 and move on to the next
                    ' item task.
                    ProjectBuild_UpdateTablePanelState(5)
                    NextItemTaskShow()
                Case Else
            End Select
            ProjectBuild_UpdateTablePanelState(4)
        Catch ex As Exception
            Mlog.WriteLog(StringDecoder._3083(), ex, TextLog.ShowLogType.Normal)
        End Try
    End Sub

    ''' <summary>
    ''' Rows whose flag column is False get a red background and white text. HighPriority makes this
    ''' appearance win over the grid's selected and focused row styles.
    ''' </summary>
    Private Sub ProjectResoucesFileSyn_NavigationPage_RowStyle(ByVal sender As Object, ByVal e As RowStyleEventArgs)
        Try
            ' The row handle is mapped to its DataTable row, so sorting or filtering the view keeps
            ' the colour with its row. Handle -1 is skipped because it has no data row.
            If e.RowHandle = -1 Then Exit Sub
            Dim pDtable = VBase.ProjectResoucesFileSyn_InfoListGet(StringDecoder.DecodeString160())

            Dim o = pDtable.Rows(DirectCast(sender, GridView).GetDataSourceRowIndex(e.RowHandle))(StringDecoder._1199())

            ' Rows whose flag is True keep the default appearance.
            If o = False Then
                e.HighPriority = True
                e.Appearance.BackColor = Color.FromArgb(222, 97, 120)
                e.Appearance.BackColor2 = Color.FromArgb(222, 97, 120)
                e.Appearance.ForeColor = Color.White
            End If

        Catch ex As Exception
            Mlog.WriteLog(StringDecoder._3269(), ex, TextLog.ShowLogType.AllLog)
        End Try
    End Sub


    ''' <summary>
    ''' Only the one named column is handled. Each of its cells gets a new text editor, with a
    ''' context image picked from the row's value in the FileSyn table. A value of 100 or 150 shows
    ''' apply_16x16, and 99 shows apply2_16x16.
    ''' </summary>
    Private Sub FileSyn_NavigationPageGridView1_CustomRowCellEdit(sender As Object, e As CustomRowCellEditEventArgs)
        Try
            If e.Column.FieldName = StringDecoder._2581() Then
                Dim VItem As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
                e.RepositoryItem = VItem
                Dim pDtable = VBase.FileSyn_InfoListGet(StringDecoder.DecodeString160())
                If pDtable.Rows(DirectCast(sender, GridView).GetDataSourceRowIndex(e.RowHandle))(StringDecoder._1354()) >= 100 Then
                    VItem.ContextImageOptions.Image = My.Resources.apply_16x16
                Else
                    VItem.ContextImageOptions.Image = My.Resources.apply2_16x16
                End If
            End If
        Catch ex As Exception
            Mlog.WriteLog(StringDecoder._3034(), ex, TextLog.ShowLogType.Normal)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the same purple background and white text for the selected row, the focused cell and
    ''' the focused row of the whole view. It then adds a success message row.
    ''' </summary>
    Private Sub ProjectResxFileSyn_SucceedComleteSet()
        Try
            Dim View As GridView = VBase.ProjectResxFileSyn_GridControl.MainView
            View.Appearance.SelectedRow.ForeColor = Color.White
            View.Appearance.FocusedCell.ForeColor = Color.White
            View.Appearance.FocusedRow.ForeColor = Color.White
            Dim VColor As Color = Color.FromArgb(136, 88, 226)
            View.Appearance.SelectedRow.BackColor = VColor
            View.Appearance.SelectedRow.BackColor2 = VColor
            View.Appearance.FocusedCell.BackColor = VColor
            View.Appearance.FocusedCell.BackColor2 = VColor
            View.Appearance.FocusedRow.BackColor = VColor
            View.Appearance.FocusedRow.BackColor2 = VColor
            ProjectResxFileSyn_VGetSoucesProjectAddinfo(Mu(StringDecoder._3074()), True)
        Catch ex As Exception
            Mlog.WriteLog(StringDecoder._3186(), ex, TextLog.ShowLogType.Normal)
        End Try
    End Sub

    ''' <summary>
    ''' Appends the content and flag pair to the master or the right-panel table depending on
    ''' InfoType. Any other InfoType adds nothing. The first RefreshData makes RowCount include the
    ''' new row, so scrolling and focus land on it.
    ''' </summary>
    Private Sub ProjectTh_VGetSoucesProjectAddinfo(ByVal InfoType As ProjectTh_InfoType, ByVal VContent As String, ByVal IsError As Boolean)
        Try
            Dim pDtable As DataTable = Nothing
            Select Case InfoType
                Case ProjectTh_InfoType.Master
                    pDtable = VBase.ProjectTh_InfoListGet(StringDecoder._3195())
                    pDtable.Rows.Add(VContent, IsError)
                    VBase.ProjectTh_MasterGridcControl_Gridview.RefreshData()
                    VBase.ProjectTh_MasterGridcControl_Gridview.TopRowIndex = VBase.ProjectTh_MasterGridcControl_Gridview.RowCount - 1
                    VBase.ProjectTh_MasterGridcControl_Gridview.FocusedRowHandle = VBase.ProjectTh_MasterGridcControl_Gridview.RowCount - 1
                    VBase.ProjectTh_MasterGridcControl_Gridview.RefreshData()
                Case ProjectTh_InfoType.Rigth
                    pDtable = VBase.ProjectTh_InfoListGet(StringDecoder._3193())
                    pDtable.Rows.Add(VContent, IsError)
                    VBase.ProjectTh_Panel_Right_GridControl_Gridview.RefreshData()
                    VBase.ProjectTh_Panel_Right_GridControl_Gridview.TopRowIndex = VBase.ProjectTh_Panel_Right_GridControl_Gridview.RowCount - 1
                    VBase.ProjectTh_Panel_Right_GridControl_Gridview.FocusedRowHandle = VBase.ProjectTh_Panel_Right_GridControl_Gridview.RowCount - 1
                    VBase.ProjectTh_Panel_Right_GridControl_Gridview.RefreshData()
            End Select

        Catch ex As Exception
            Mlog.WriteLog(StringDecoder._3227(), ex, TextLog.ShowLogType.Normal)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the tile in the same way as ProjectResxFileSyn_CreateTile, but the tag is a string
    ''' array. A failure is logged before Nothing is returned.
    ''' </summary>
    Public Function ProjectResoucesFileSyn_CreateTile(ByVal Tooltip As String, ByVal VItemSize As DevExpress.XtraEditors.TileItemSize, ByRef vTElment As List(Of TileItemElement), ByVal vTag() As String) As TileItem
        Try
            Dim pTileSyn As New TileItem()
            pTileSyn.ItemSize = VItemSize
            pTileSyn.Tag = vTag
            Dim pToolTip As New SuperToolTip
            pToolTip.Items.Add(Tooltip)
            pTileSyn.SuperTip = pToolTip
            SkinCommon.WinFormSpeedTh_CreateTile(pTileSyn)
            Dim TText As New TileItemElement()
            For Each vTileItemElement In vTElment
                pTileSyn.Elements.Add(vTileItemElement)
            Next

            Return pTileSyn
        Catch ex As Exception
            Mlog.WriteLog(StringDecoder._3266(), ex, TextLog.ShowLogType.Normal)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Applies the same red styling as the sync grid. Here the row handle is used directly as the
    ''' DataTable index, which matches the data row only while the view is neither sorted nor
    ''' filtered.
    ''' </summary>
    Private Sub ProjectBuild_NavigationPage_RowStyle(ByVal sender As Object, ByVal e As RowStyleEventArgs)
        Try
            If e.RowHandle = -1 Then Exit Sub
            Dim pDtable = VBase.ProjectBuild_InfoListGet(StringDecoder.DecodeString160())

            Dim o = pDtable.Rows(e.RowHandle)(StringDecoder._1199())

            If o = False Then
                e.HighPriority = True
                e.Appearance.BackColor = Color.FromArgb(222, 97, 120)
                e.Appearance.BackColor2 = Color.FromArgb(222, 97, 120)
                e.Appearance.ForeColor = Color.White
            End If

        Catch ex As Exception
            Mlog.WriteLog(StringDecoder._3078(), ex, TextLog.ShowLogType.AllLog)
        End Try
    End Sub

    ''' <summary>
    ''' Counts the flagged rows. Only when there are 9 or more does it remove the first flagged row
    ''' whose path column equals FilePath. With 8 flagged rows nothing happens. At most one row is
    ''' removed, and unflagged rows with the same path are never touched.
    ''' </summary>
    Public Sub ProjectTh_RemowChar(ByRef vTable As DataTable, ByVal FilePath As String)
        Try
            Dim VErrorRowCount As Integer = 0
            For vX As Integer = 0 To vTable.Rows.Count - 1
                If vTable.Rows(vX)(StringDecoder._2583()) = True Then VErrorRowCount += 1
            Next
            If VErrorRowCount <= 8 Then Exit Sub
            Dim RemowRowInde As Integer = -1
            For vX As Integer = 0 To vTable.Rows.Count - 1
                If vTable.Rows(vX)(StringDecoder._2581()) = FilePath Then
                    If vTable.Rows(vX)(StringDecoder._2583()) = True Then
                        RemowRowInde = vX
                        Exit For
                    End If
                End If
            Next
            ' RemovingAt inside the search loop is avoided: the index is found first and removed
            ' once the loop has ended.
            If RemowRowInde <> -1 Then vTable.Rows.RemoveAt(RemowRowInde)
        Catch ex As Exception
            Mlog.WriteLog(StringDecoder._3231(), ex, TextLog.ShowLogType.Normal)
        End Try
    End Sub

    ''' <summary>
    ''' Once 10 or more rows are flagged, removes the flagged row with the smallest count, so the
    ''' pie keeps room for files still running. Ties keep the earliest row.
    ''' </summary>
    Public Sub ProjectTh_UpdateChar(ByRef vTable As DataTable)
        Try
            Dim VMinIndex As Integer = -1
            Dim VFlagCount As Integer = 0
            ' Counting and finding the minimum happen in one pass. VMinIndex is set by the first
            ' flagged row, so it is a valid index whenever VFlagCount reaches 10.
            For vX As Integer = 0 To vTable.Rows.Count - 1
                If vTable.Rows(vX)(StringDecoder._2583()) = True Then
                    VFlagCount += 1
                    If VMinIndex = -1 OrElse vTable.Rows(vX)(StringDecoder._1354()) < vTable.Rows(VMinIndex)(StringDecoder._1354()) Then VMinIndex = vX
                End If
            Next
            If VFlagCount >= 10 Then vTable.Rows.RemoveAt(VMinIndex)
        Catch ex As Exception
            Mlog.WriteLog($"ProjectTh_UpdateChar", ex, TextLog.ShowLogType.Normal)
        End Try
    End Sub

    ''' <summary>
    ''' Sets VIsClose and lets the close go ahead. The event is not cancelled.
    ''' </summary>
    Private Sub WinFormSpeedTh_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        VIsClose = True
    End Sub

    ''' <summary>
    ''' Compares the status column with a series of strings in order, and the first match wins.
    ''' Three matches keep the default look. Two change only the text colour. The last two set a
    ''' pink or red background with white text. As in the build grid, the row handle indexes the
    ''' DataTable directly.
    ''' </summary>
    Private Sub ProjectScan_NavigationPage_RowStyle(ByVal sender As Object, ByVal e As RowStyleEventArgs)
        Try
            If e.RowHandle = -1 Then Exit Sub
            Dim pDtable = VBase.ProjectScan_InfoListGet(StringDecoder.DecodeString160())
            Dim o = pDtable.Rows(e.RowHandle)(StringDecoder._1199())
            If o = StringDecoder.DecodeText002() Then


            ElseIf o = StringDecoder._3128() Then


            ElseIf o = StringDecoder._1698() Then

            ElseIf o = StringDecoder._3129() Then
                e.HighPriority = True
                e.Appearance.ForeColor = Color.FromArgb(168, 138, 218)
                e.Appearance.ForeColor = Color.FromArgb(168, 138, 218)
                e.Appearance.ForeColor = Color.Red

            ElseIf o = StringDecoder._3130() Then
                e.HighPriority = True
                e.Appearance.ForeColor = Color.FromArgb(168, 138, 218)
                e.Appearance.ForeColor = Color.FromArgb(168, 138, 218)
                ' The text colour here comes from an HTML colour string parsed by ColorTranslator.
                e.Appearance.ForeColor = ColorTranslator.FromHtml(StringDecoder._3131())

            ElseIf o = StringDecoder.DecodedText103() Then
                e.HighPriority = True
                e.Appearance.BackColor = Color.FromArgb(228, 132, 150)
                e.Appearance.BackColor2 = Color.FromArgb(228, 132, 150)
                e.Appearance.ForeColor = Color.White

            ElseIf o = StringDecoder._3133() Then
                e.HighPriority = True
                e.Appearance.BackColor = Color.FromArgb(222, 97, 120)
                e.Appearance.BackColor2 = Color.FromArgb(222, 97, 120)
                e.Appearance.ForeColor = Color.White

            End If

        Catch ex As Exception
            Mlog.WriteLog(StringDecoder.DecodeText007(), ex, TextLog.ShowLogType.AllLog)
        End Try
    End Sub
End Class
