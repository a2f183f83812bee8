' Turns progress callbacks from background stages into visible UI state: project scanning,
' resource file copying, two build passes, resx synchronization and translation. Each handler
' switches on an event-kind enum and updates grid rows, panel counters, tile content or message
' boxes. Terminal events such as Succeed, AllFileCopyComplete, ErrorStopTask and AllComplete call
' NextItemTaskShow to move the wizard to its next stage. The starter methods assign a callback
' delegate on MBuildServer or a ResxFileSyn instance before starting it, so that early events
' reach the form. Shared state lives on VBase: counters, DataTables fetched by key, grid views and
' timers. Every method catches its own exceptions and writes them to Mlog instead of rethrowing.
Imports System.IO
Imports DevExpress.XtraEditors
Imports MultiLangDll
Imports ElsaNix.Tasks.BaseTask
Imports ElsaNix.Qt.Config
Partial Public Class WinFormContentThSpeed
    Inherits DevExpress.XtraEditors.XtraForm

#Region "项目同步工程资源文件名"
#Region "项目Build"
#Region "工程资源信息"
    ''' <summary>
    ''' Scan callback: maps each NetConfig.InfoType to a ProjectScan_InfoType and adds Vkey as a
    ''' line in the scan info list. Only ProgressInfo reads Vvalue. Kinds not listed here are
    ''' ignored.
    ''' </summary>
    Private Sub ProjectScan_DllCodeReturnEvent(OpertionToke As NetConfig.InfoType, Vkey As String, Vvalue As String, Attr As String, vOther() As String)
        Try
            Select Case OpertionToke
                Case NetConfig.InfoType.NoteError '提示信息

                    ' NoteError and ItemBuilding are both recorded with the Fail style, while
                    ' FileError below is recorded as NoteError.
                    Call ProjectScan_VGetSoucesProjectAddinfo(Vkey, ProjectScan_InfoType.Fail)

                Case NetConfig.InfoType.ItemBuilding '项目编译中

                    Call ProjectScan_VGetSoucesProjectAddinfo(Vkey, ProjectScan_InfoType.Fail)

                Case NetConfig.InfoType.ItemBuildError
                    Call ProjectScan_VGetSoucesProjectAddinfo(Vkey, ProjectScan_InfoType.ItemBuildError)
                Case NetConfig.InfoType.ItemNoBuild
                    Call ProjectScan_VGetSoucesProjectAddinfo(Vkey, ProjectScan_InfoType.ItemNoBuild)
                Case NetConfig.InfoType.FileBuildError
                    Call ProjectScan_VGetSoucesProjectAddinfo(Vkey, ProjectScan_InfoType.FileBuildError)

                Case NetConfig.InfoType.FileError
                    Call ProjectScan_VGetSoucesProjectAddinfo(Vkey, ProjectScan_InfoType.NoteError)
                Case NetConfig.InfoType.ProgressInfo
                    ' Progress does not add a list line; it rewrites the tile content with the key
                    ' and value.
                    Call ProjectScan_SetTileMentContent(Vkey, Vvalue)
                Case NetConfig.InfoType.Succeed
                    ' The closing success line is written before NextItemTaskShow, so it appears
                    ' in this stage's list before the next stage takes over.
                    Call ProjectScan_SucceedComleteSet()

                    Call NextItemTaskShow()

            End Select

        Catch ex As Exception
            Mlog.WriteLog(StringDecoder.DecodeString3137(), ex, TextLog.ShowLogType.Normal)
        End Try
    End Sub
#End Region

#End Region


#Region "项目同步资源文件"
#Region "项目同步工程资源文件-同步资源文件信息"
    ''' <summary>
    ''' DirCopy callback that keeps one DataTable row per copied file. Column 0 holds the source
    ''' file name used as the lookup key, column 1 the progress percent, column 2 the success flag
    ''' and column 3 the display text. Most per-file cases exit early, and the rest fall through to
    ''' the grid refresh after the Select.
    ''' </summary>
    Private Sub ProjectResoucesFileSyn_NavigationPageEvent(InfoType As DirCopy.TaskEnum, Info As DirCopy.RetInfo)
        Try

            Select Case InfoType

                Case DirCopy.TaskEnum.StartFileLoad
                    ' Load notifications only pump the message loop so the form can repaint while
                    ' the file list is gathered.
                    Call Application.DoEvents()
                    Exit Sub

                Case DirCopy.TaskEnum.GetLoadFile
                    Call Application.DoEvents()
                    Exit Sub

                ' EndFileLoad does nothing of its own and only reaches the refresh after the
                ' Select.
                Case DirCopy.TaskEnum.EndFileLoad


                Case DirCopy.TaskEnum.AllFileCopyComplete
                    Call ProjectResoucesFileSyn_AddGridShowInfo("文件同步完成".Mu(), True)
                    ' The panel update codes select which part of the status panel changes. Code 1
                    ' also carries the handled and total file counts reported by DirCopy.
                    Call ProjectResoucesFileSyn_UpdateTablePanelState(5, 0, 0)
                    Call ProjectResoucesFileSyn_UpdateTablePanelState(1, Info.GetHandlerFileCount, Info.GetFileCount)
                    Call NextItemTaskShow()
                Case DirCopy.TaskEnum.FileCopyStart
                    Call ProjectResoucesFileSyn_UpdateTablePanelState(1, Info.GetHandlerFileCount, Info.GetFileCount)
                    Dim VTb As DataTable = VBase.ProjectResoucesFileSyn_InfoListGet("~ProjectResoucesFileSyn_TableListInfo")

                    ' The source path is shown relative to the language directory. The target path
                    ' is shown relative to the new project's folder, with backslashes turned into
                    ' slashes. For example, lang dir C:\L with source C:\L\en\a.png gives
                    ' \en\a.png, and project D:\P\x.vbproj with target D:\P\res\a.png gives
                    ' /res/a.png.
                    Dim VFilePath As String = "正在同步[".Mu() & Info.CopyFileNmae.Replace(MConfig.GetLangDirPath, String.Empty) & "]到[".Mu() & Info.CopySavePath _
                        .Replace(Path.GetDirectoryName(MConfig.GetNewTragetProjectFilePath), String.Empty).Replace("\", "/")

                    ' Each new row starts at 0 percent and marked successful. The later Handle,
                    ' Error and End events locate it again by the name in column 0.
                    VTb.Rows.Add(Info.CopyFileNmae, 0, True, VFilePath)
                    Call VBase.ProjectResoucesFileSyn_Gridview.RefreshData()
                    ' Scrolls to the last row and focuses it, so the file now being copied stays
                    ' in view.
                    VBase.ProjectResoucesFileSyn_Gridview.TopRowIndex = VBase.ProjectResoucesFileSyn_Gridview.RowCount - 1
                    VBase.ProjectResoucesFileSyn_Gridview.FocusedRowHandle = VBase.ProjectResoucesFileSyn_Gridview.RowCount - 1
                    Call VBase.ProjectResoucesFileSyn_Gridview.RefreshData()
                    Application.DoEvents()
                    Exit Sub
                Case DirCopy.TaskEnum.FileCopyHnadle
                    Dim VTb As DataTable = VBase.ProjectResoucesFileSyn_InfoListGet("~ProjectResoucesFileSyn_TableListInfo")
                    ' The search runs from the bottom up and stops at the first match, so if a
                    ' name occurs twice, the most recent row is updated. If no row matches, the
                    ' progress is dropped silently.
                    For K As Integer = VTb.Rows.Count - 1 To 0 Step -1
                        If VTb.Rows(K)(0) = Info.CopyFileNmae Then
                            VTb.Rows(K)(1) = Info.CopyFileProgress
                            Exit For
                        End If
                    Next

                    Call VBase.ProjectResoucesFileSyn_Gridview.RefreshData()
                    Application.DoEvents()
                    Exit Sub
                Case DirCopy.TaskEnum.FileCopyError
                    Dim VTb As DataTable = VBase.ProjectResoucesFileSyn_InfoListGet("~ProjectResoucesFileSyn_TableListInfo")
                    For K As Integer = VTb.Rows.Count - 1 To 0 Step -1
                        If VTb.Rows(K)(0) = Info.CopyFileNmae Then
                            ' The failed row is flagged and its progress reset. Two extra rows
                            ' then carry the file name and the reason, and their prefixed text
                            ' keeps them from matching later name lookups.
                            VTb.Rows(K)(2) = False
                            VTb.Rows(K)(1) = 0
                            Exit For
                        End If
                    Next
                    VTb.Rows.Add("错误文件:".Mu() & Info.CopyFileNmae, 0, False)
                    VTb.Rows.Add("错误原因:".Mu() & Info.ErrorInfo, 0, False)

                    ' Failures are counted separately from successes, and code 4 refreshes the
                    ' failure display.
                    VBase.ProjectResoucesFileSyn_FailFileCount += 1
                    Call ProjectResoucesFileSyn_UpdateTablePanelState(4, 0, 0)
                    Call VBase.ProjectResoucesFileSyn_Gridview.RefreshData()
                    VBase.ProjectResoucesFileSyn_Gridview.TopRowIndex = VBase.ProjectResoucesFileSyn_Gridview.RowCount - 1
                    VBase.ProjectResoucesFileSyn_Gridview.FocusedRowHandle = VBase.ProjectResoucesFileSyn_Gridview.RowCount - 1
                    ' The error is also shown in a message box. This case has no Exit Sub, so it
                    ' continues to the grid refresh after the Select.
                    MessageBoxHelper.Show_("同步发生异常,异常信息为:".Mu() & vbCrLf & vbCrLf & Info.ErrorInfo, MsgBoxStyle.OkOnly, String.Empty, Nothing)
                ' A file that already existed at the target is treated exactly like a finished
                ' copy: set to 100 percent and counted as a success.
                Case DirCopy.TaskEnum.FileCopyExistsEnd
                    Dim VTb As DataTable = VBase.ProjectResoucesFileSyn_InfoListGet("~ProjectResoucesFileSyn_TableListInfo")
                    For K As Integer = VTb.Rows.Count - 1 To 0 Step -1
                        If VTb.Rows(K)(0) = Info.CopyFileNmae Then
                            VTb.Rows(K)(1) = 100
                            Exit For
                        End If
                    Next
                    Call VBase.ProjectResoucesFileSyn_Gridview.RefreshData()
                    VBase.ProjectResoucesFileSyn_SucceedFileCount += 1
                    Call ProjectResoucesFileSyn_UpdateTablePanelState(2, 0, 0)

                    Application.DoEvents()
                    Exit Sub
                Case DirCopy.TaskEnum.FileCopyEnd
                    Dim VTb As DataTable = VBase.ProjectResoucesFileSyn_InfoListGet("~ProjectResoucesFileSyn_TableListInfo")
                    For K As Integer = VTb.Rows.Count - 1 To 0 Step -1
                        If VTb.Rows(K)(0) = Info.CopyFileNmae Then
                            VTb.Rows(K)(1) = 100
                            Exit For
                        End If
                    Next
                    Call VBase.ProjectResoucesFileSyn_Gridview.RefreshData()
                    VBase.ProjectResoucesFileSyn_SucceedFileCount += 1
                    Call ProjectResoucesFileSyn_UpdateTablePanelState(2, 0, 0)


                    Application.DoEvents()
                    Exit Sub
            End Select
            ' Reached by EndFileLoad, AllFileCopyComplete, FileCopyError and any kind not listed
            ' above.
            Call VBase.ProjectResoucesFileSyn_Gridview.RefreshData()
        Catch ex As Exception
            Mlog.WriteLog(StringDecoder.DecodeString3281(), ex, TextLog.ShowLogType.Normal)
        End Try
    End Sub
#End Region
#Region "项目同步资源文件-同步资源文件完成"
    ''' <summary>
    ''' Writes the final success line of the scan stage. It is called from the scan callback when
    ''' Succeed arrives.
    ''' </summary>
    Private Sub ProjectScan_SucceedComleteSet()
        Try
            Call ProjectScan_VGetSoucesProjectAddinfo("分析工程资源结束,大胆使用自动化翻译吧~".Mu(), ProjectScan_InfoType.Succeed)
        Catch ex As Exception
            Mlog.WriteLog(StringDecoder.DecodeString3140(), ex, TextLog.ShowLogType.Normal)
        End Try
    End Sub
#End Region
#End Region
#Region "项目Build"

    ''' <summary>
    ''' Starts a build pass with Normal logger verbosity, which reports more than the Minimal
    ''' verbosity used by ProjectBuild_NavigationPage. The callback is wired before Strat, so events
    ''' raised during start are handled by ProjectBuildB_OpertionInofEvent.
    ''' </summary>
    Private Sub ProjectBuildB_NavigationPage()
        Try
            Call ProjectBuildB_UpdateTablePanelState(0)
            Call ProjectBuildB_VGetSoucesProjectAddinfo("尝试进行工程编译[第二次]".Mu(), True)
            Dim VConfig As New NetConfig.WorkConfigItem With {.Mode = NetConfig.WorkConfigMode.ProjectQuoteScanBuild, .BaseProjectFilePath = MConfig.GetNewTragetProjectFilePath, .ProjectBuildLogType = NetConfig.LoggerVerbosity.Normal}
            MBuildServer.InfoEvent = AddressOf ProjectBuildB_OpertionInofEvent
            MBuildServer.Strat(VConfig, False)
        Catch ex As Exception
            Mlog.WriteLog(StringDecoder.DecodeString3144(), ex, TextLog.ShowLogType.Normal)
            ' A failure to start is logged and also reported to the user as an abnormal exit from
            ' the automatic build flow.
            Call MessageBoxHelper.Show_("异常退出工程自动化编译流程!".Mu(), MsgBoxStyle.OkOnly, String.Empty, Nothing)
        End Try


    End Sub
    ''' <summary>
    ''' Reads the whole file into memory and builds the image from a MemoryStream, so the file on
    ''' disk is not kept open by the Image. The stream is left undisposed because a GDI+ image built
    ''' from a stream needs that stream for its lifetime. Any read or format error returns Nothing.
    ''' </summary>
    Public Function GetImage(VImgePath As String) As Image
        Try
            Dim imageBytes As Byte() = IO.File.ReadAllBytes(VImgePath)
            Dim resultImage As Image = Image.FromStream(New MemoryStream(imageBytes))
            Return (resultImage)
        Catch ex As Exception
            Mlog.WriteLog(StringDecoder.DecodeText112(), ex, TextLog.ShowLogType.Normal)
            Return (Nothing)
        End Try
    End Function

    ''' <summary>
    ''' Translation task callback. What Key, VValue, VAttrable and VAttrableB mean depends on State.
    ''' For example, ResxLoadProgress passes two counts in VValue and VAttrable, and AllThProgress
    ''' passes counts in Key and VAttrableB plus a character count in VAttrable. A non-numeric count
    ''' makes CInt throw, and that exception is logged with AllLog.
    ''' </summary>
    <System.Reflection.Obfuscation(ApplyToMembers:=True, Exclude:=True, Feature:="all", StripAfterObfuscation:=False)>
    Private Sub ProjectTh_UIShowInfoEventHandler(State As BaseTranslateTask.TranslateTask.ShowMode, Key As String, VValue As String, VAttrable As String, VAttrableB As String)
        Try
            Select Case State
                Case BaseTranslateTask.TranslateTask.ShowMode.CommonInfo
                    Call ProjectTh_VGetSoucesProjectAddinfo(ProjectTh_InfoType.Master, Key, False)
                Case BaseTranslateTask.TranslateTask.ShowMode.ResxLoadProgress
                    Call ProjectTh_UpdateTablePanelState(1, CInt(VValue), CInt(VAttrable))
                Case BaseTranslateTask.TranslateTask.ShowMode.FileThStart
                    ' Key is the full file path. The display name strips the language directory
                    ' plus a suffix, and the same name is added to the widget view and to a table
                    ' row holding the name without extension, 0 progress and VValue as an integer.
                    Call ProjectTh_VGetSoucesProjectAddinfo(ProjectTh_InfoType.Master, StringDecoder.DecodeString3222().Mu() & Key.Replace(MConfig.GetLangDirPath & StringDecoder.DecodeString0324(), String.Empty), False)
                    VBase.ProjectTh_DocumentManager_WidgetView_Sort_Th.Process_Add(Key, Key.Replace(MConfig.GetLangDirPath & StringDecoder.DecodeString0324(), String.Empty), CInt(VValue), 0)
                    Dim VTb As DataTable = VBase.ProjectTh_InfoListGet(StringDecoder.DecodeString3192())
                    VTb.Rows.Add(Key, Path.GetFileNameWithoutExtension(Key), 0, Nothing, CInt(VValue), False)
                Case BaseTranslateTask.TranslateTask.ShowMode.ThStart
                    Call ProjectTh_VGetSoucesProjectAddinfo(ProjectTh_InfoType.Master, Key, False)
                Case BaseTranslateTask.TranslateTask.ShowMode.ThEnd
                    ' On the end of a translation pass, the elapsed amount is added to the speed
                    ' total. A time-stamped line is then written to the right-hand list.
                    Call ProjectTh_MasterTop_SpeedTimerElapsedAdd(CInt(VValue))
                    Call ProjectTh_VGetSoucesProjectAddinfo(ProjectTh_InfoType.Master, Key, False)
                    Call ProjectTh_VGetSoucesProjectAddinfo(ProjectTh_InfoType.Rigth, Now.ToString(StringDecoder.DecodeString1359()) & StringDecoder.DecodeString2582().Mu(), False)
                Case BaseTranslateTask.TranslateTask.ShowMode.FileThProgress
                    ' Per-file progress is pushed to both the pie and the widget entry for the
                    ' same key.
                    Call ProjectTh_VGetSoucesProjectSetPie(Key, CInt(VValue))
                    VBase.ProjectTh_DocumentManager_WidgetView_Sort_Th.Process_Set(Key, CInt(VValue))
                Case BaseTranslateTask.TranslateTask.ShowMode.FileThEnd
                    Call ProjectTh_VGetSoucesProjectSetPieSucceed(Key)
                Case BaseTranslateTask.TranslateTask.ShowMode.AllThProgress
                    Call ProjectTh_VGetSoucesProjectCharCount(CInt(VAttrable))
                    Call ProjectTh_UpdateTablePanelState(2, CInt(Key), CInt(VAttrableB))
                Case BaseTranslateTask.TranslateTask.ShowMode.UserAllowUseCount
                    ' Marks that the allowed-use count has been synchronized. VValue goes to the
                    ' user button text and Key to the count button text.
                    VIsSynCount = True
                    VBase.ProjectTh_VLeftUserButton.Text = VValue
                    VBase.ProjectTh_VLeftUserButtonAllowUseCount.Text = Key
                Case BaseTranslateTask.TranslateTask.ShowMode.ErrorInfo
                    Call ProjectTh_VGetSoucesProjectAddinfo(ProjectTh_InfoType.Rigth, Key, True)
                Case BaseTranslateTask.TranslateTask.ShowMode.ErrorStopTask
                    Call ProjectTh_VGetSoucesProjectAddinfo(ProjectTh_InfoType.Rigth, Key, True)
                    ' The speed timer is stopped before any prompt, so elapsed time does not keep
                    ' running while the user decides.
                    VBase.ProjectTh_MasterTop_SpeedTimer.Stop()
                    ' Only two specific stop codes ask the user a question. Any other
                    ' ErrorStopTask, or a Nothing VValue, goes straight to NextItemTaskShow.
                    ' AndAlso checks for Nothing before either comparison runs.
                    If Not IsNothing(VValue) AndAlso (VValue = StringDecoder.DecodedText133() Or VValue = StringDecoder.DecodeString0319()) Then
                        Dim VMsg As String = String.Empty
                        Select Case VValue
                            Case StringDecoder.DecodedText133()
                                VMsg = StringDecoder.DecodeString3223().Mu()
                            Case StringDecoder.DecodeString0319()
                                VMsg = StringDecoder.DecodeString3224().Mu()
                        End Select
                        ' Answering No finishes the run in place and returns without
                        ' NextItemTaskShow. It marks the current tile done, re-enables all checked
                        ' tiles, sets Master_IsAllComplete and forces the vertical scrollbars on.
                        ' Answering Yes falls through to NextItemTaskShow.
                        If MessageBoxHelper.Show_(VMsg, MsgBoxStyle.YesNo, String.Empty, Nothing) = DialogResult.No Then
                            Try
                                VBase.Master_NavigationFrame.AllowTransitionAnimation = DevExpress.Utils.DefaultBoolean.False
                                ' Exit For limits this to the first enabled, unchecked tile, which
                                ' is the stage in progress. That tile gets the applied image and
                                ' becomes checked.
                                For Each VItem As TileItem In VBase.Master_TileBar.Groups(0).Items
                                    If VItem.Enabled AndAlso Not VItem.Checked Then
                                        VItem.Image = My.Resources.apply_32x321
                                        VItem.Enabled = False
                                        VItem.Checked = True
                                        Exit For
                                    End If
                                Next
                                ' Checked tiles are enabled again so that finished stages can
                                ' still be opened after the early stop.
                                For Each VItem As TileItem In VBase.Master_TileBar.Groups(0).Items
                                    If VItem.Checked Then VItem.Enabled = True
                                Next
                                VBase.Master_IsAllComplete = True
                                If Not IsNothing(VBase.ProjectTh_MasterGridcControl_Gridview) Then VBase.ProjectTh_MasterGridcControl_Gridview.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
                                If Not IsNothing(VBase.ProjectTh_Panel_Right_GridControl_Gridview) Then VBase.ProjectTh_Panel_Right_GridControl_Gridview.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
                            Catch ex As Exception
                                Mlog.WriteLog(StringDecoder.DecodeString3225(), ex, TextLog.ShowLogType.Normal)
                            End Try
                            Exit Sub
                        End If
                    End If
                    Call NextItemTaskShow()
                Case BaseTranslateTask.TranslateTask.ShowMode.AllComplete
                    VBase.ProjectTh_MasterTop_SpeedTimer.Stop()
                    Call NextItemTaskShow()
            End Select
            ' Pumps messages after every event, so the UI keeps up with fast translation
            ' callbacks.
            Call Application.DoEvents()
        Catch ex As Exception
            Mlog.WriteLog(StringDecoder.DecodeText119(), ex, TextLog.ShowLogType.AllLog)
        End Try
    End Sub

    ''' <summary>
    ''' Starts resx synchronization. It records the start time, sets the tile content and prepares a
    ''' 50 ms timer, which is 20 ticks per second and is enabled only in speed mode 2. It copies the
    ''' build server's project info into VBase before the sync runs, then creates a ResxFileSyn,
    ''' wires its info and progress callbacks, and starts it.
    ''' </summary>
    Private Sub ProjectResxFileSyn_NavigationPage()
        Try
            VBase.ProjectResxFileSyn_StartDate = Now
            Call ProjectResxFileSyn_SetTileMentContent(StringDecoder.DecodeString3020(), String.Empty)
            VBase.ProjectResxFileSyn_SpeedModeTimer.Interval = 50
            AddHandler VBase.ProjectResxFileSyn_SpeedModeTimer.Tick, AddressOf ProjectResxFileSyn_Tick
            Select Case VBase.ProjectResxFileSyn_SpeedMode
                Case 1
                Case 2
                    VBase.ProjectResxFileSyn_SpeedModeTimer.Enabled = True
                Case 3
            End Select
            VBase.ProjectInfo_ProjectConfigInfo = MBuildServer.ProjectInfo
            Call ProjectResxFileSyn_VGetSoucesProjectAddinfo(StringDecoder.DecodeString3175().Mu(), True)
            Dim VResxSyn As New BaseTask.ResxFileSyn()
            ' Both delegates are assigned before StartSynResxFile, so no early event is lost.
            VResxSyn.InfoEvent = AddressOf ProjectResxFileSyn_WindowsForms_ShowInfoEvent_
            VResxSyn.ProgressEvent = AddressOf ProjectResxFileSyn_ResxSynProgressEvent
            VResxSyn.StartSynResxFile()
        Catch ex As Exception
            Mlog.WriteLog(StringDecoder.DecodeString3176(), ex, TextLog.ShowLogType.Normal)
            ' Any failure is logged and the user is told the automatic flow ended abnormally.
            Call MessageBoxHelper.Show_("异常退出工程自动化编译流程!".Mu(), MsgBoxStyle.OkOnly, String.Empty, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a tile element with the image above the text, the image at middle-left unscaled and
    ''' the text centered. vImage is passed ByRef but is only read. Returns Nothing if any property
    ''' assignment throws.
    ''' </summary>
    Public Function FileSyn_CreateTileElemnt(Title As String, ByRef vImage As Image) As TileItemElement
        Try
            Dim VElement As New TileItemElement
            VElement.Text = Title
            VElement.Image = vImage
            VElement.ImageToTextAlignment = TileControlImageToTextAlignment.Top
            VElement.ImageAlignment = TileItemContentAlignment.MiddleLeft
            VElement.TextAlignment = TileItemContentAlignment.MiddleCenter
            VElement.ImageScaleMode = TileItemImageScaleMode.NoScale
            Return (VElement)
        Catch ex As Exception
            Mlog.WriteLog(StringDecoder.DecodeString3029(), ex, TextLog.ShowLogType.Normal)
            Return (Nothing)
        End Try
    End Function

    ''' <summary>
    ''' Build-pass callback. ItemBuilding lines that contain a marker string count as errors and the
    ''' rest as info, each shown in the matching style. Every event, including kinds not listed,
    ''' ends with a code 4 panel refresh.
    ''' </summary>
    Private Sub ProjectBuildB_OpertionInofEvent(OpertionToke As NetConfig.InfoType, Vkey As String, Vvalue As String, Attr As String, vOther() As String)
        Try
            Select Case OpertionToke
                Case NetConfig.InfoType.ItemBuilding
                    ' IndexOf returns -1 when the marker is absent, so any match position,
                    ' including 0, counts as an error line.
                    If Vkey.IndexOf(StringDecoder.DecodeString044()) > -1 Then
                        VBase.ProjectBuildB_InfoErrorCount += 1
                        Call ProjectBuildB_UpdateTablePanelState(2)
                        Call ProjectBuildB_VGetSoucesProjectAddinfo(Vkey.Trim(), False)
                    Else
                        VBase.ProjectBuildB_InfoCount += 1
                        Call ProjectBuildB_UpdateTablePanelState(1)
                        Call ProjectBuildB_VGetSoucesProjectAddinfo(Vkey.Trim(), True)
                    End If
                Case NetConfig.InfoType.Succeed
                    VBase.ProjectBuildB_InfoCount += 1
                    Call ProjectBuildB_UpdateTablePanelState(1)
                    Call ProjectBuildB_VGetSoucesProjectAddinfo(Vkey, True)
                Case NetConfig.InfoType.FileError
                    VBase.ProjectBuildB_InfoErrorCount += 1
                    Call ProjectBuildB_UpdateTablePanelState(2)
                    Call ProjectBuildB_VGetSoucesProjectAddinfo(Vkey, False)
                Case NetConfig.InfoType.ItemBuildError
                    VBase.ProjectBuildB_InfoErrorCount += 1
                    ' A whole-item build error uses panel code 3 rather than the code 2 used for
                    ' line and file errors, and it also stops for a message box.
                    Call ProjectBuildB_UpdateTablePanelState(3)
                    Call ProjectBuildB_VGetSoucesProjectAddinfo(Vkey, False)
                    MessageBoxHelper.Show_(StringDecoder.DecodeString3082().Mu() & vbCrLf & vbCrLf, MsgBoxStyle.OkOnly, String.Empty, Nothing)
            End Select
            Call ProjectBuildB_UpdateTablePanelState(4)
        Catch ex As Exception
            Mlog.WriteLog(StringDecoder.DecodeString3145(), ex, TextLog.ShowLogType.Normal)
        End Try
    End Sub

    ''' <summary>
    ''' Starts a build pass with Minimal verbosity, routing events to
    ''' ProjectBuild_OpertionInofEvent. After Strat returns, the panel is recolored and each marquee
    ''' bar in it is started and shown.
    ''' </summary>
    Private Sub ProjectBuild_NavigationPage()
        Try
            Call ProjectBuild_UpdateTablePanelState(0)
            Call ProjectBuild_VGetSoucesProjectAddinfo("尝试进行工程编译[第二次]".Mu(), True)
            Dim VConfig As New NetConfig.WorkConfigItem With {.Mode = NetConfig.WorkConfigMode.ProjectQuoteScanBuild, .BaseProjectFilePath = MConfig.GetNewTragetProjectFilePath, .ProjectBuildLogType = NetConfig.LoggerVerbosity.Minimal}
            MBuildServer.InfoEvent = AddressOf ProjectBuild_OpertionInofEvent
            MBuildServer.Strat(VConfig, False)
            VBase.ProjectBuild_TablePanel.BackColor = Color.FromArgb(201, 178, 244)
            ' The loop casts every child of the panel to MarqueeProgressBarControl. Any other
            ' control type in the panel raises InvalidCastException, which the Catch below logs.
            For Each VProgress As MarqueeProgressBarControl In VBase.ProjectBuild_TablePanel.Controls
                VProgress.Properties.Stopped = False
                VProgress.Visible = True
            Next
        Catch ex As Exception
            Mlog.WriteLog(StringDecoder.DecodeString3080(), ex, TextLog.ShowLogType.Normal)
            Call MessageBoxHelper.Show_("异常退出工程自动化编译流程!".Mu(), MsgBoxStyle.OkOnly, String.Empty, Nothing)
        End Try
    End Sub
#End Region
#End Region
End Class
