' Drives the progress display of a DevExpress form for several resource tasks: resource building,
' resource file sync, resx file sync and project-info loading. Task objects raise events, and the
' handlers here turn them into rows in DataTables bound to grid views and into text on TileBar
' tiles. Counters, start dates, tile bars and grid views are shared through VBase.
' ProjectResoucesBuild_NavigationPage resets those counters and the start time before it starts
' the build, so the tile updates that follow count and time from that run. Every member catches
' its own exceptions and logs them with Mlog instead of passing them on.
Imports NetConfig
Imports ElsaNix.Qt.Config.TextLog
Imports ElsaNix.Tasks.BaseTask
Imports MultiLangDll
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors

Partial Public Class WinFormContentThSpeed
    Inherits DevExpress.XtraEditors.XtraForm



    ''' <summary>
    ''' 资源文件操作视图，着色
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ProjectResoucesFileSyn_NavigationPageGridView1_CustomRowCellEdit(sender As Object, e As CustomRowCellEditEventArgs)
        ' Runs for every cell. Only the VSucceed column gets a custom editor, and each cell gets a
        ' fresh RepositoryItemTextEdit, so the icon chosen for one row is not shared with other
        ' rows.
        Try
            If e.Column.FieldName = NameOf(SourceItem.VSucceed) Then

                Dim VreTextEdit As New RepositoryItemTextEdit()
                e.RepositoryItem = VreTextEdit
                ' The data table is fetched again on each call, so the VCount read below reflects
                ' the table's current contents.
                Dim dt = VBase.ProjectResoucesFileSyn_InfoListGet(StringDecoder.DecodeString160())
                ' RowHandle is mapped to its data source row, so the count stays with its row when
                ' the grid is sorted or filtered. A count of 100 or more gets apply_16x16,
                ' anything lower gets apply2_16x16.
                If dt.Rows(DirectCast(sender, GridView).GetDataSourceRowIndex(e.RowHandle))(NameOf(SourceItem.VCount)) >= 100 Then
                    VreTextEdit.ContextImageOptions.Image = My.Resources.apply_16x16

                Else
                    VreTextEdit.ContextImageOptions.Image = My.Resources.apply2_16x16
                End If

            End If
        Catch ex As Exception
            Mlog.WriteLog($"ProjectResoucesFileSyn_NavigationPageGridView1_CustomRowCellEdit", ex, Qt.Config.TextLog.ShowLogType.Normal)
        End Try
    End Sub


#Region "资源构建 操作"


    ''' <summary>
    ''' 资源文件 初始化
    ''' </summary>
    Private Sub ProjectResoucesBuild_NavigationPage()
        Try
            ' The start message is logged before the counters are reset. Ordinary progress lines
            ' pass True in the flag column; error and tip notices in the resx handler pass False.
            ProjectResoucesBuild_VGetSoucesProjectAddinfo($"资源文件 开始构建...".Mu, True)

            ' Counters are zeroed here so the tiles that ProjectResoucesBuild_SetTileMentContent
            ' fills show only this run's totals.
            VBase.ProjectResoucesBuild_InfoResxFileHandlerCount = 0
            VBase.ProjectResoucesBuild_InfoErrorCount = 0
            VBase.ProjectResoucesBuild_InfoCount = 0

            ' This start time is the base for the elapsed-time tile, which is computed as Now
            ' minus this value.
            VBase.ProjectResoucesBuild_StartDate = Now
            Dim vTaskInfo As New ResoucesBuild.TaskInfo With {.VOpertionType = ResoucesBuild.TaskInfo.OutTpyeEnum.ThBuild}

            ' Each run creates a new ResoucesBuild. The handler is attached before Start so that
            ' events raised as soon as the build begins still reach
            ' ProjectResoucesBuild_OpertionInofEvent.
            VLangResoucesBuild = New ResoucesBuild
            AddHandler VLangResoucesBuild.HandlerEvent, AddressOf ProjectResoucesBuild_OpertionInofEvent
            VLangResoucesBuild.Start(vTaskInfo)
        Catch ex As Exception
            Mlog.WriteLog($" ProjectResoucesBuild_NavigationPage 异常", ex, Qt.Config.TextLog.ShowLogType.Normal)
            ' A failure to start is both logged and shown to the user in a message box.
            MessageBoxHelper.Show_("资源文件构建 异常".Mu, MsgBoxStyle.OkOnly, String.Empty, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' Finds the first tile in group 0 whose Tag is a string array with its first entry equal to
    ''' VKey, ignoring case. The tile text becomes Tag(1) as a prefix followed by a value. For
    ''' example, Tag {key, "Ver: "} with VValue "2.0" gives "Ver: 2.0".
    ''' </summary>
    Private Sub ProjectResoucesBuild_SetTileMentContent(VKey As String, VValue As String)
        Try
            Dim VTileRunItem As TileItem = Nothing
            Dim vartag() As String = Nothing
            For Each vItem As TileItem In DirectCast(VBase.ProjectResoucesBuild_TileBar, TileControl).Groups(0).Items
                If IsNothing(vItem) Then Continue For

                vartag = CType(vItem.Tag, String())
                ' Tags with fewer than two entries are skipped because Tag(1) is needed as the
                ' label prefix.
                If vartag.Count < 2 Then Continue For
                If vartag(0).ToLower = VKey.ToLower Then
                    VTileRunItem = vItem
                    Exit For
                End If
            Next

            ' Four keys display the passed VValue. The others ignore VValue and read their figure
            ' from the VBase counters or the start time. If no tile matched, the assignment throws
            ' and the Catch logs it.
            Select Case VKey
                Case ProjectInfo_ProjectThShowFile.TVersion.ToString, ProjectInfo_ProjectThShowFile.TPackge.ToString,
                   StringDecoder.DecodeText22(), ProjectInfo_ProjectThShowFile.TLanguageFileVersion.ToString

                    VTileRunItem.Elements(0).Text = vartag(1) & VValue

                Case StringDecoder.DecodedText009()
                    VTileRunItem.Elements(0).Text = vartag(1) & Me.VBase.ProjectResoucesBuild_InfoCount.ToString
                Case ProjectInfo_ProjectThShowFile.TBuildErrorEnd.ToString
                    VTileRunItem.Elements(0).Text = vartag(1) & Me.VBase.ProjectResoucesBuild_InfoErrorCount.ToString
                Case StringDecoder.DecodeText26()
                    ' TimeSpan.Hours only covers 0–23, so whole days are not shown. A run of 1h 5m
                    ' 9s is displayed as "01: 05: 09".
                    Dim vTimeSpan = (Now - Me.VBase.ProjectResoucesBuild_StartDate)
                    VTileRunItem.Elements(0).Text = vartag(1) & vTimeSpan.Hours.ToString.PadLeft(2, "0") & ": " & vTimeSpan.Minutes.ToString.PadLeft(2, "0") & ": " & vTimeSpan.Seconds.ToString.PadLeft(2, "0")

            End Select

        Catch ex As Exception
            Mlog.WriteLog(StringDecoder.DecodedText107(), ex, Qt.Config.TextLog.ShowLogType.AllLog)
        End Try
    End Sub

    ''' <summary>
    ''' Appends a (content, flag) row, then refreshes the grid so that RowCount includes the new
    ''' row. It then scrolls to and focuses that last row so the newest message stays visible.
    ''' </summary>
    Private Sub ProjectResoucesBuild_VGetSoucesProjectAddinfo(VContent As String, IsError As Boolean)
        Try
            Dim dt As DataTable = VBase.ProjectResoucesBuild_InfoListGet(StringDecoder.DecodeString160())
            dt.Rows.Add(VContent, IsError)

            VBase.ProjectResoucesBuild_Gridview.RefreshData()
            VBase.ProjectResoucesBuild_Gridview.TopRowIndex = VBase.ProjectResoucesBuild_Gridview.RowCount - 1
            VBase.ProjectResoucesBuild_Gridview.FocusedRowHandle = VBase.ProjectResoucesBuild_Gridview.RowCount - 1
            VBase.ProjectResoucesBuild_Gridview.RefreshData()
            ' Processes pending window messages so the new row is painted before the caller
            ' carries on.
            Application.DoEvents()
        Catch ex As Exception
            Mlog.WriteLog($"ProjectResoucesBuild_OpertionInofEvent", ex, Qt.Config.TextLog.ShowLogType.Normal)
        End Try
    End Sub

#End Region


#Region "资源文件 同步"
    ''' <summary>
    ''' Type selects what to update. 0 resets the labels of tiles 0–6, 1 writes item counts, 2
    ''' writes copied files, 4 writes failed files, 5 writes elapsed time and 6 writes the start
    ''' time. Any other value changes nothing.
    ''' </summary>
    Private Sub ProjectResoucesFileSyn_UpdateTablePanelState(Type As Integer, Optional VVableA As Integer = 0, Optional VVableB As Integer = 0)
        Try
            Dim VTileBar As DevExpress.XtraBars.Navigation.TileBar = VBase.ProjectResoucesFileSyn_TileBar

            Select Case Type
                Case 0
                    Dim VText1() As String = {$"开始时间:".Mu, $"源码词条Items:".Mu, $"成功同步Items:".Mu, $"失败同步Items:".Mu, $"复制资源文件:".Mu, $"失败资源文件:".Mu, $"同步差异比 A:B".Mu}
                    Dim VText2() As String = {$"开始时间:".Mu, StringDecoder.DecodeString097().Mu, $"成功同步Items:".Mu, StringDecoder.DecodeString097().Mu, StringDecoder.DecodeText083().Mu, $"失败资源文件:".Mu, StringDecoder.DecodeString097().Mu}
                    Dim VText3() As String = {$"码: ".Mu, $"代码中词条数: ".Mu, $"成功同步文件词: ".Mu, $"同步失败文件词:".Mu, StringDecoder.DecodeString200().Mu, $"失败复制文件: ".Mu, $"同步差异: Config:TextError".Mu}
                    Dim VTooltatext() As String = {$"开始时间: ", $"源码词条Items: ", $"成功同步Items: ", $"失败同步Items:", $"复制资源文件: ", $"失败资源文件: ", StringDecoder.DecodeText115()}

                    ' Tiles are addressed by position, so group 0 must hold at least seven items
                    ' in this order.
                    DirectCast(VTileBar, TileControl).Groups(0).Items(0).Elements(0).Text = $"开始时间:".Mu
                    DirectCast(VTileBar, TileControl).Groups(0).Items(1).Elements(0).Text = $"源码词条Items:".Mu
                    DirectCast(VTileBar, TileControl).Groups(0).Items(2).Elements(0).Text = $"成功同步Items:".Mu
                    DirectCast(VTileBar, TileControl).Groups(0).Items(3).Elements(0).Text = $"失败同步Items:".Mu
                    DirectCast(VTileBar, TileControl).Groups(0).Items(4).Elements(0).Text = $"复制资源文件:".Mu
                    DirectCast(VTileBar, TileControl).Groups(0).Items(5).Elements(0).Text = $"失败资源文件:".Mu
                    DirectCast(VTileBar, TileControl).Groups(0).Items(6).Elements(0).Text = $"同步时间:".Mu

                    ' Assumes the sixth child control of the tile bar is the marquee progress bar;
                    ' otherwise the cast throws and is logged.
                    DirectCast(VTileBar.Controls(5), MarqueeProgressBarControl).ToolTip = $"同步完成".Mu

                Case 1
                    ' Tile 1 shows A, tile 2 shows B minus A, and tile 3 shows "A:B". With A = 3
                    ' and B = 10 they read 3, 7 and "3:10".
                    DirectCast(VTileBar, TileControl).Groups(0).Items(1).Elements(0).Text = StringDecoder.DecodeString097().Mu & VVableA.ToString
                    DirectCast(VTileBar, TileControl).Groups(0).Items(2).Elements(0).Text = $"成功同步Items:".Mu & (VVableB - VVableA).ToString
                    DirectCast(VTileBar, TileControl).Groups(0).Items(3).Elements(0).Text = StringDecoder.DecodeString097().Mu & VVableA.ToString & ":" & VVableB.ToString


                Case 2
                    DirectCast(VTileBar, TileControl).Groups(0).Items(4).Elements(0).Text = StringDecoder.DecodeText083().Mu & VBase.ProjectResoucesFileSyn_SucceedFileCount.ToString
                Case 4
                    DirectCast(VTileBar, TileControl).Groups(0).Items(5).Elements(0).Text = $"失败资源文件:".Mu & VBase.ProjectResoucesFileSyn_FailFileCount.ToString
                Case 5
                    Dim vTimeSpan = (Now - VBase.ProjectResoucesFileSyn_StartDate)
                    ' Uses the same hh: mm: ss padding as the build timer, measured from
                    ' ProjectResoucesFileSyn_StartDate.
                    DirectCast(VTileBar, TileControl).Groups(0).Items(6).Elements(0).Text = StringDecoder.DecodeString041().Mu & vTimeSpan.Hours.ToString.PadLeft(2, "0") & ": " & vTimeSpan.Minutes.ToString.PadLeft(2, "0") & ": " & vTimeSpan.Seconds.ToString.PadLeft(2, "0")
                Case 6
                    ' The start time is formatted with the shared UserInterface.DateForMatStr
                    ' pattern.
                    DirectCast(VTileBar, TileControl).Groups(0).Items(0).Elements(0).Text = $"开始时间:".Mu & VBase.ProjectResoucesFileSyn_StartDate.ToString(UserInterface.DateForMatStr)

            End Select

        Catch ex As Exception
            Mlog.WriteLog($"ProjectResoucesFileSyn_UpdateTablePanelState", ex, Qt.Config.TextLog.ShowLogType.Normal)
        End Try
    End Sub

    ''' <summary>
    ''' 同步资源文件 操作视图，着色
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FileSyn_NavigationPageCustomColumnDisplayText(sender As Object, e As CustomColumnDisplayTextEventArgs)
        ' Builds the VSucceed cell text from a fixed prefix, the row's VCount plus a suffix
        ' left-padded to width 5, a separator and the cell value. ListSourceRowIndex picks the
        ' data table row. PadLeft only pads shorter strings, so a three-character count part gains
        ' two leading spaces and longer parts are left unchanged.
        Try
            If e.Column.FieldName = NameOf(SourceItem.VSucceed) Then
                Dim dt = VBase.FileSyn_InfoListGet(StringDecoder.DecodeString160())
                e.DisplayText = "源码文件: " & (dt.Rows(e.ListSourceRowIndex)(NameOf(SourceItem.VCount)).ToString & StringDecoder.DecodeText087()).PadLeft(5, " ") & StringDecoder.DecodedText156() & e.Value.ToString
            End If
        Catch ex As Exception
            Mlog.WriteLog($"ProjectResoucesFileSyn_NavigationPageGridView1_CustomColumnDisplayText", ex, Qt.Config.TextLog.ShowLogType.Normal)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' SpeedMode decides how file events are handled. Mode 1 logs every file remove, file copy and
    ''' directory delete as a grid row. Mode 2 only stores the key when ProjectResxFileSyn_VContent
    ''' is blank, so later keys never overwrite it. Mode 3 does nothing here.
    ''' </summary>
    Private Sub ProjectResxFileSyn_WindowsForms_ShowInfoEvent_(OpertionToke As InfoType, Vkey As String, Vvalue As String, Attr As String, vOther() As String)
        Try
            Select Case VBase.ProjectResxFileSyn_SpeedMode
                Case 1
                    Select Case OpertionToke
                        Case InfoType.FileRemove
                            ProjectResxFileSyn_VGetSoucesProjectAddinfo(Vkey, True)
                        Case InfoType.FileCopy
                            ProjectResxFileSyn_VGetSoucesProjectAddinfo(Vkey, True)
                        Case InfoType.DirectoryDelete
                            ProjectResxFileSyn_VGetSoucesProjectAddinfo(Vkey, True)

                    End Select
                Case 2

                    Select Case OpertionToke
                        Case InfoType.FileRemove
                            If String.IsNullOrWhiteSpace(ProjectResxFileSyn_VContent) Then
                                ProjectResxFileSyn_VContent = Vkey
                            End If

                        Case InfoType.FileCopy
                            If String.IsNullOrWhiteSpace(ProjectResxFileSyn_VContent) Then
                                ProjectResxFileSyn_VContent = Vkey
                            End If

                        Case InfoType.DirectoryDelete
                            If String.IsNullOrWhiteSpace(ProjectResxFileSyn_VContent) Then
                                ProjectResxFileSyn_VContent = Vkey
                            End If
                    End Select


                Case 3

            End Select

            ' Error and tip events are recognised by the enum name ending with the InfoStr name,
            ' not by exact values. Both are logged with False, independently of the speed mode.
            If OpertionToke.ToString.EndsWith(InfoStr.ErrorInfo.ToString) Then
                ProjectResxFileSyn_VGetSoucesProjectAddinfo(Vkey, False)

            ElseIf OpertionToke.ToString.EndsWith(InfoStr.TipInfo.ToString) Then
                ProjectResxFileSyn_VGetSoucesProjectAddinfo(Vkey, False)

            ElseIf OpertionToke = InfoType.AllComplete Then
                ProjectResxFileSyn_VGetSoucesProjectAddinfo($"所有任务完成".Mu, True)

                ' The speed-mode timer is stopped before NextItemTaskShow moves on, so it no
                ' longer fires for the finished task.
                VBase.ProjectResxFileSyn_SpeedModeTimer.Enabled = False
                Debug.WriteLine(StringDecoder.DecodeText078())
                NextItemTaskShow()

            End If

        Catch ex As Exception
            Mlog.WriteLog($"ProjectResxFileSyn_WindowsForms_ShowInfoEvent_", ex, Qt.Config.TextLog.ShowLogType.Normal)
        End Try
    End Sub


    ''' <summary>
    ''' Builds a tile element with the image above the text, the image unscaled and left-aligned,
    ''' and the text centred. The image is only read, not reassigned, despite ByRef. Returns Nothing
    ''' on failure, so callers must check the result.
    ''' </summary>
    Public Function ProjectResoucesFileSyn_CreateTileElemnt(Title As String, ByRef vImage As Image) As TileItemElement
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
            Mlog.WriteLog($"ProjectResoucesFileSyn_CreateTileElemnt", ex, Qt.Config.TextLog.ShowLogType.Normal)
            Return Nothing
        End Try
    End Function


#Region "Test"
    Private Sub ProjectScanASP_NavigationPageInitial()


    End Sub

#End Region


#Region "资源文件 编译"
    ''' <summary>
    ''' Same element layout as ProjectResoucesFileSyn_CreateTileElemnt, used for the resx-compile
    ''' tiles, and it also returns Nothing on failure.
    ''' </summary>
    Public Function ProjectResxFileSyn_CreateTileElemnt(Title As String, ByRef vImage As Image) As TileItemElement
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
            Mlog.WriteLog($"ProjectResxFileSyn_CreateTileElemnt", ex, Qt.Config.TextLog.ShowLogType.Normal)
            Return Nothing
        End Try
    End Function

#End Region

#Region "构建"

    ''' <summary>
    ''' Handles project-info events. TypeInfo events update the grid and tiles and are always
    ''' written to the log. GetProjectClassByInterfaceComplete and GetProjectClassByInterfaceError
    ''' finish the step.
    ''' </summary>
    Private Sub VGetSoucesProjectInfoOpertionInofEvent(OpertionToke As InfoType, Vkey As String, Vvalue As String, Attr As String, vOther() As String)

        Try

            Select Case OpertionToke

                Case InfoType.TypeInfo
                    Select Case Vkey
                        Case ProjectInfo_ProjectThShowFile.TPackge.ToString
                            ' The package line goes to the grid only when
                            ' FastTh_GetProjectInfoShowAll is set. The tile is updated in every
                            ' case, with Vvalue passed as the tile key and Attr as its value.
                            If MConfig.FastTh_GetProjectInfoShowAll Then
                                ProjectInfo_VGetSoucesProjectAddinfo(StringDecoder.DecodeText171().Mu & Vvalue & ": " & Attr, True)
                            End If
                            ProjectInfo_SetTileMentContent(Vvalue, Attr)

                        Case ProjectInfo_ProjectThShowFile.TVersion.ToString
                            ProjectInfo_VGetSoucesProjectAddinfo($"版本: ".Mu & Vvalue, True)

                    End Select
                    ' Every TypeInfo event is logged with its vOther entries joined into one
                    ' string, whatever the key.
                    Mlog.WriteLog("[ProjectInfo_ProjectThShowFile]: " & Vkey & ": " & Vvalue & ": " & Attr & ": " & StringExtensions.ArrayToStr(vOther, StringDecoder.DecodeText32()), Qt.Config.TextLog.ShowLogType.AllLog)

                Case InfoType.GetProjectClassByInterfaceComplete

                    ' The project info is copied from MBuildServer into VBase before listing. The
                    ' resx list is then shown, after which NextItemTaskShow runs, and
                    ' ProjectInfo_SucceedComleteSet runs last.
                    VBase.ProjectInfo_ProjectConfigInfo = MBuildServer.ProjectInfo
                    For Each item In VBase.ProjectInfo_ProjectConfigInfo.VResxList
                        ProjectInfo_VGetSoucesProjectAddinfo($"资源文件: ".Mu & item, True)
                    Next
                    NextItemTaskShow()

                    Dim vt = String.Empty
                    For Each item In VBase.ProjectInfo_ProjectConfigInfo.VPropertyList
                        vt &= item.Key & ": " & item.Value & ", "
                    Next
                    ProjectInfo_SucceedComleteSet()

                Case NetConfig.InfoType.GetProjectClassByInterfaceError
                    ' A failure to create the project object is reported both as a False-flagged
                    ' grid row and as a message box.
                    ProjectInfo_VGetSoucesProjectAddinfo($"未能成功创建,NewProjectClassObject实例.".Mu, False)
                    MessageBoxHelper.Show_($"NewProjectClassObject : ".Mu & ", ", MsgBoxStyle.OkOnly, String.Empty, Nothing)

            End Select
        Catch ex As Exception
            Mlog.WriteLog($"VGetSoucesProjectInfoOpertionInofEvent", ex, Qt.Config.TextLog.ShowLogType.Normal)
        End Try

    End Sub


    ''' <summary>
    ''' Builds a tile with the given size and a tooltip. Tag holds the string array that tile
    ''' lookups match on, with Tag(0) as the key and Tag(1) as the label prefix.
    ''' </summary>
    Public Function ProjectScan_CreateTile(Tooltip As String, VItemSize As TileItemSize, ByRef vTElment As List(Of TileItemElement), vTag() As String) As TileItem
        Try
            Dim item As New TileItem()
            item.ItemSize = VItemSize

            item.Tag = vTag
            Dim superTooltip1 As New DevExpress.Utils.SuperToolTip()
            superTooltip1.Items.Add(Tooltip)
            item.SuperTip = superTooltip1

            ' The skin is applied before the elements are added, and the elements are then
            ' appended in list order.
            SkinCommon.WinFormSpeedTh_CreateTile(item)
            Dim element As New TileItemElement()
            For Each itemX In vTElment
                item.Elements.Add(itemX)
            Next
            Return item

        Catch ex As Exception
            ' On failure the tile is logged and Nothing is returned, so callers must check the
            ' result before adding it to a group.
            Mlog.WriteLog($"ProjectScan_CreateTile", ex, Qt.Config.TextLog.ShowLogType.Normal)
            Return Nothing
        End Try
    End Function


#End Region


End Class
