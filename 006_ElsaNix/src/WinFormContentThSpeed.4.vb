' Partial form class built on the DevExpress XtraForm that hosts a bottom tile bar and a
' navigation frame, with one tile per task page enabled in MConfig. Its methods append progress
' rows to the grids held in VBase, write values into the speed gauges and react to progress events
' from ResoucesBuild. Controls, grids, timers and counters all live in VBase and are shared with
' the form's other parts. InitialMent attaches the tile bar click handler, and the FormClosed
' handler detaches it along with the timer handlers.
Imports DevExpress.XtraEditors
Imports MultiLangDll
Imports ElsaNix.Qt
Imports ElsaNix.Qt.Config
Imports ElsaNix.Tasks.BaseTask

Partial Public Class WinFormContentThSpeed
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Type selects which gauges change. 0 writes both labels on all five gauges and starts the
    ''' speed timer. 1 writes Vvaluea to gauge 1 and VvalueB to gauge 3. 2 writes them to gauges 0
    ''' and 2, and 5 writes Vvaluea to gauge 4. For example, Type 1 with 12 and 7 puts "12" on the
    ''' first label of gauge 1 and "7" on gauge 3. Every branch assumes the panel's controls are
    ''' GaugeControls in that index order, each with a circular gauge as its first gauge.
    ''' </summary>
    Private Sub ProjectTh_UpdateTablePanelState([Type] As Integer, Optional Vvaluea As Integer = 0, Optional VvalueB As Integer = 0)
        Try
            Dim TablePanem1 As DevExpress.Utils.Layout.TablePanel = VBase.ProjectTh_MasterTop_TablePanel
            Dim VGaguages As DevExpress.XtraGauges.Win.GaugeControl = Nothing
            Dim VCircularGauge As DevExpress.XtraGauges.Win.Gauges.Circular.CircularGauge = Nothing
            Dim Vlabe As DevExpress.XtraGauges.Core.Model.Label = Nothing
            Select Case [Type]
                ' Every gauge gets the same caption on label 0 and its own decoded text on label
                ' 1. Later value updates overwrite only label 0, so label 1 keeps the text set
                ' here.
                Case 0 '进入
                    VGaguages = TablePanem1.Controls.Item(0)
                    VCircularGauge = VGaguages.Gauges.Item(0)
                    Vlabe = VCircularGauge.Labels.Item(0)
                    Vlabe.Text = StringDecoder.DecodeGaugeCaption()
                    Vlabe = VCircularGauge.Labels.Item(1)
                    Vlabe.Text = StringDecoder.DecodeGaugeText1().Mu
                    VGaguages = TablePanem1.Controls.Item(1)
                    VCircularGauge = VGaguages.Gauges.Item(0)
                    Vlabe = VCircularGauge.Labels.Item(0)
                    Vlabe.Text = StringDecoder.DecodeGaugeCaption()
                    Vlabe = VCircularGauge.Labels.Item(1)
                    Vlabe.Text = StringDecoder.DecodeGaugeText2().Mu
                    VGaguages = TablePanem1.Controls.Item(2)
                    VCircularGauge = VGaguages.Gauges.Item(0)
                    Vlabe = VCircularGauge.Labels.Item(0)
                    Vlabe.Text = StringDecoder.DecodeGaugeCaption()
                    Vlabe = VCircularGauge.Labels.Item(1)
                    Vlabe.Text = StringDecoder.DecodeGaugeText3().Mu
                    VGaguages = TablePanem1.Controls.Item(3)
                    VCircularGauge = VGaguages.Gauges.Item(0)
                    Vlabe = VCircularGauge.Labels.Item(0)
                    Vlabe.Text = StringDecoder.DecodeGaugeCaption()
                    Vlabe = VCircularGauge.Labels.Item(1)
                    Vlabe.Text = StringDecoder.DecodeGaugeText4().Mu
                    VGaguages = TablePanem1.Controls.Item(4)
                    VCircularGauge = VGaguages.Gauges.Item(0)
                    Vlabe = VCircularGauge.Labels.Item(0)
                    Vlabe.Text = StringDecoder.DecodeGaugeCaption()
                    Vlabe = VCircularGauge.Labels.Item(1)
                    Vlabe.Text = StringDecoder.DecodeGaugeText5().Mu
                    ' The timer is enabled only after all five gauges are labelled. If any index
                    ' lookup above throws, control jumps to the Catch and the timer stays off.
                    VBase.ProjectTh_MasterTop_SpeedTimer.Enabled = True
                Case 1
                    VGaguages = TablePanem1.Controls.Item(1)
                    VCircularGauge = VGaguages.Gauges.Item(0)
                    Vlabe = VCircularGauge.Labels.Item(0)
                    Vlabe.Text = Vvaluea.ToString
                    VGaguages = TablePanem1.Controls.Item(3)
                    VCircularGauge = VGaguages.Gauges.Item(0)
                    Vlabe = VCircularGauge.Labels.Item(0)
                    Vlabe.Text = VvalueB.ToString
                Case 2
                    VGaguages = TablePanem1.Controls.Item(0)
                    VCircularGauge = VGaguages.Gauges.Item(0)
                    Vlabe = VCircularGauge.Labels.Item(0)
                    Vlabe.Text = Vvaluea.ToString
                    VGaguages = TablePanem1.Controls.Item(2)
                    VCircularGauge = VGaguages.Gauges.Item(0)
                    Vlabe = VCircularGauge.Labels.Item(0)
                    Vlabe.Text = VvalueB.ToString
                ' Cases 3 and 4 match but change nothing, and any unlisted Type value also leaves
                ' the gauges untouched.
                Case 3

                Case 4

                Case 5
                    VGaguages = TablePanem1.Controls.Item(4)
                    VCircularGauge = VGaguages.Gauges.Item(0)
                    Vlabe = VCircularGauge.Labels.Item(0)
                    Vlabe.Text = Vvaluea.ToString

            End Select

        Catch ex As Exception
            ' The error is logged and swallowed, so a failure partway through leaves the gauges
            ' before it updated and those after it unchanged.
            Mlog.WriteLog(StringDecoder.DecodeUpdateStateLogId(), ex, TextLog.ShowLogType.Normal)
        End Try
    End Sub


    ''' <summary>
    ''' Appends a scan progress row. The first column gets a 1-based running number ahead of the
    ''' content: a table with 4 rows gets a new row starting with "5", then the decoded separator,
    ''' then VContent. VState goes into the second column.
    ''' </summary>
    Private Sub ProjectScan_VGetSoucesProjectAddinfo(VContent As String, VState As String)
        Try
            Dim VResult = VBase.ProjectScan_InfoListGet(StringDecoder.DecodeString160())
            VResult.Rows.Add((VResult.Rows.Count + 1).ToString + StringDecoder.DecodeIndexSeparator() + VContent, VState)
            ' The refresh runs before the scroll so that RowCount includes the new row. The last
            ' row handle (RowCount - 1) is then both scrolled to the top and focused, which keeps
            ' the newest entry in view.
            VBase.ProjectScan_Gridview.RefreshData()
            VBase.ProjectScan_Gridview.TopRowIndex = VBase.ProjectScan_Gridview.RowCount - 1
            VBase.ProjectScan_Gridview.FocusedRowHandle = VBase.ProjectScan_Gridview.RowCount - 1
            VBase.ProjectScan_Gridview.RefreshData()
            ' DoEvents repaints the grid while the caller keeps working on the UI thread. It also
            ' processes pending input, so other handlers can run before this method returns.
            Application.DoEvents()
        Catch ex As Exception
            Mlog.WriteLog(StringDecoder.DecodeScanInfoLogId(), ex, TextLog.ShowLogType.Normal)
        End Try
    End Sub

    ''' <summary>
    ''' On close, pending history info is saved first, then the handlers are removed. Without that,
    ''' the shared timers and tile bar would keep calling back into this closed form.
    ''' </summary>
    Private Sub WinFormSpeedTh_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Try
            MData.EndHisAddInfoDataSave()
            ' The timers are checked for Nothing before removal. The tile bar is not checked, so
            ' if it is Nothing the exception is logged and the later counting block still runs.
            If Not IsNothing(VBase.ProjectResxFileSyn_SpeedModeTimer) Then
                RemoveHandler VBase.ProjectResxFileSyn_SpeedModeTimer.Tick, AddressOf ProjectResxFileSyn_Tick
            End If
            If Not IsNothing(VBase.ProjectTh_MasterTop_SpeedTimer) Then
                RemoveHandler VBase.ProjectTh_MasterTop_SpeedTimer.Elapsed, AddressOf ProjectTh_MasterTop_SpeedTimerElapsed
            End If
            RemoveHandler VBase.Master_TileBar.ItemClick, AddressOf TileBarItemClick
        Catch ex As Exception
            Mlog.WriteLog(StringDecoder.DecodeString001(), ex, TextLog.ShowLogType.Normal)
        End Try
        ' This sits in a separate Try so counting can still start when the cleanup above failed.
        ' `And` evaluates both flags, and counting starts only when both are true.
        Try
            If MConfig.Count_PrThSyn And VIsSynCount Then
                ThCharCount.StartCount()
            End If
        Catch
            '退出时候后出错不处理
        End Try
    End Sub

    ''' <summary>
    ''' Same append, scroll, focus and repaint sequence as the scan log. Here the row is stored
    ''' without a running number and IsError goes into the second column as a Boolean.
    ''' </summary>
    Private Sub ProjectResxFileSyn_VGetSoucesProjectAddinfo(VContent As String, IsError As Boolean)
        Try
            Dim VResult = VBase.ProjectResxFileSyn_InfoListGet(StringDecoder.DecodeString160())
            VResult.Rows.Add(VContent, IsError)
            VBase.ProjectResxFileSyn_Gridview.RefreshData()
            VBase.ProjectResxFileSyn_Gridview.TopRowIndex = VBase.ProjectResxFileSyn_Gridview.RowCount - 1
            VBase.ProjectResxFileSyn_Gridview.FocusedRowHandle = VBase.ProjectResxFileSyn_Gridview.RowCount - 1
            VBase.ProjectResxFileSyn_Gridview.RefreshData()
            Application.DoEvents()
        Catch ex As Exception
            Mlog.WriteLog(StringDecoder.DecodeResxSynInfoLogId(), ex, TextLog.ShowLogType.Normal)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the page layout and the tile bar. The project info tile is always added. The scan
    ''' tile needs ResoucesSynType to be true and FastTh_NoCodeScanSyn to be false, and each other
    ''' tile depends on its own flag. Tiles appear in the order they are added here. AddHandler is
    ''' called on every invocation.
    ''' </summary>
    Private Sub InitialMent()
        Me.Controls.Add(VBase.Master_TileBar)
        VBase.Master_TileBar.Dock = DockStyle.Bottom
        VBase.Master_TileBar.ShowGroupText = False
        VBase.Master_TileBar.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        VBase.Master_TileBar.Padding = New Padding(0, 2, 0, 2)
        VBase.Master_TileBar.Size = New Size(VBase.Master_TileBar.Size.Width, 80)
        VBase.Master_TileBar.WideTileWidth = 200
        VBase.Master_TileBar.IndentBetweenItems = 3
        AddHandler VBase.Master_TileBar.ItemClick, AddressOf TileBarItemClick
        ' The frame is added after the bottom-docked tile bar and brought to the front. WinForms
        ' docks front-most controls last, so the fill-docked frame takes only the space left above
        ' the 80-pixel bar.
        Me.Controls.Add(VBase.Master_NavigationFrame)
        VBase.Master_NavigationFrame.AllowTransitionAnimation = DevExpress.Utils.DefaultBoolean.True
        VBase.Master_NavigationFrame.TransitionType = DevExpress.Utils.Animation.Transitions.Cover
        VBase.Master_NavigationFrame.TransitionAnimationProperties.FrameInterval = 15000
        VBase.Master_NavigationFrame.TransitionAnimationProperties.FrameCount = 1500
        VBase.Master_NavigationFrame.BringToFront()
        VBase.Master_NavigationFrame.Dock = DockStyle.Fill
        ' Clearing the groups first leaves group1 as the only group, even when the tile bar
        ' already held groups.
        VBase.Master_TileBar.Groups.Clear()

        Dim group1 As TileGroup = New TileGroup()

        Dim tileitem1 As DevExpress.XtraEditors.TileItem = Nothing
        Dim FeaturesFA As List(Of DevExpress.XtraEditors.TileItemElement) = Nothing
        FeaturesFA = New System.Collections.Generic.List(Of DevExpress.XtraEditors.TileItemElement)
        FeaturesFA.Add(CreateTileElemnt(StringDecoder.DecodeProjectInfoTitle().Mu, My.Resources.apply2_32x32))
        ' Each tile has an empty text and a single element carrying the title and the shared icon.
        ' The last argument is the navigation page that the tile is tied to.
        tileitem1 = CreateTile(String.Empty, DevExpress.XtraEditors.TileItemSize.Wide, FeaturesFA, VBase.ProjectInfo_NavigationPage)
        group1.Items.Add(tileitem1)

        If MConfig.ResoucesSynType Then
            If Not MConfig.FastTh_NoCodeScanSyn Then
                FeaturesFA = New System.Collections.Generic.List(Of DevExpress.XtraEditors.TileItemElement)
                FeaturesFA.Add(CreateTileElemnt(StringDecoder.DecodeProjectScanTitle().Mu, My.Resources.apply2_32x32))
                tileitem1 = CreateTile(String.Empty, DevExpress.XtraEditors.TileItemSize.Wide, FeaturesFA, VBase.ProjectScan_NavigationPage)
                group1.Items.Add(tileitem1)
            End If
        End If
        ' The speed mode is set whether or not the resx sync tile is shown, shifted up by one from
        ' the config value. For example, a configured mode of 0 becomes 1.
        VBase.ProjectResxFileSyn_SpeedMode = MConfig.FastTh_ResxSynMode + 1
        If MConfig.FastTh_EnabledLangResxSyn Then
            FeaturesFA = New System.Collections.Generic.List(Of DevExpress.XtraEditors.TileItemElement)
            FeaturesFA.Add(CreateTileElemnt(StringDecoder.DecodeResxSynTitle().Mu, My.Resources.apply2_32x32))
            tileitem1 = CreateTile(String.Empty, DevExpress.XtraEditors.TileItemSize.Wide, FeaturesFA, VBase.ProjectResxFileSyn_NavigationPage)
            group1.Items.Add(tileitem1)
        End If
        If MConfig.FastTh_EnabledTh Then
            FeaturesFA = New System.Collections.Generic.List(Of DevExpress.XtraEditors.TileItemElement)
            FeaturesFA.Add(CreateTileElemnt(StringDecoder.DecodeString060().Mu, My.Resources.apply2_32x32))
            tileitem1 = CreateTile(String.Empty, DevExpress.XtraEditors.TileItemSize.Wide, FeaturesFA, VBase.ProjectTh_NavigationPage)
            group1.Items.Add(tileitem1)
        End If
        If MConfig.FastTh_LangResxBuild Then
            FeaturesFA = New System.Collections.Generic.List(Of DevExpress.XtraEditors.TileItemElement)
            FeaturesFA.Add(CreateTileElemnt(StringDecoder.DecodeResourceBuildTitle().Mu, My.Resources.apply2_32x32))
            tileitem1 = CreateTile(String.Empty, DevExpress.XtraEditors.TileItemSize.Wide, FeaturesFA, VBase.ProjectResoucesBuild_NavigationPage)
            group1.Items.Add(tileitem1)
        End If
        If MConfig.FastTh_IsSynLangFileToProject Then
            FeaturesFA = New System.Collections.Generic.List(Of DevExpress.XtraEditors.TileItemElement)
            FeaturesFA.Add(CreateTileElemnt(StringDecoder.DecodeString087().Mu, My.Resources.apply2_32x32))
            tileitem1 = CreateTile(String.Empty, DevExpress.XtraEditors.TileItemSize.Wide, FeaturesFA, VBase.ProjectResoucesFileSyn_NavigationPage)
            group1.Items.Add(tileitem1)
        End If

        VBase.Master_TileBar.Groups.Add(group1)


    End Sub

    ''' <summary>
    ''' Build log append. It numbers rows like the scan log, so a table with 9 rows gets a row
    ''' starting with "10", and IsError goes into the second column.
    ''' </summary>
    Private Sub ProjectBuildB_VGetSoucesProjectAddinfo(VContent As String, IsError As Boolean)
        Try
            Dim VResult = VBase.ProjectBuildB_InfoListGet(StringDecoder.DecodeString160())
            VResult.Rows.Add((VResult.Rows.Count + 1).ToString + StringDecoder.DecodeIndexSeparator() + VContent, IsError)
            VBase.ProjectBuildB_Gridview.RefreshData()
            VBase.ProjectBuildB_Gridview.TopRowIndex = VBase.ProjectBuildB_Gridview.RowCount - 1
            VBase.ProjectBuildB_Gridview.FocusedRowHandle = VBase.ProjectBuildB_Gridview.RowCount - 1
            VBase.ProjectBuildB_Gridview.RefreshData()
            Application.DoEvents()
        Catch ex As Exception
            Mlog.WriteLog(StringDecoder.DecodeBuildInfoLogId(), ex, TextLog.ShowLogType.Normal)
        End Try
    End Sub

    ''' <summary>
    ''' Routes each build progress event to counters, log rows and tile contents. Error and failure
    ''' paths pass False to the append method and normal progress passes True. The error counter and
    ''' the info counter are incremented separately, so their sum is not the row count.
    ''' </summary>
    Private Sub ProjectResoucesBuild_OpertionInofEvent(InfoType As ResoucesBuild.TaskEnum, Info As ResoucesBuild.RetInfo)
        Try
            Select Case InfoType
                ' The error row is logged before the modal message box, which blocks this handler
                ' until the user presses OK.
                Case ResoucesBuild.TaskEnum.HandlerErrorStopEnd
                    VBase.ProjectResoucesBuild_InfoErrorCount += 1
                    ProjectResoucesBuild_VGetSoucesProjectAddinfo(Info.Error_, False)
                    MessageBoxHelper.Show_(StringDecoder.DecodeBuildStoppedMessage().Mu + StringDecoder.DecodeMessageSuffix(), vbOKOnly, String.Empty, Nothing)
                Case ResoucesBuild.TaskEnum.HandlerInfo
                    ' The key is compared case-insensitively by lowering both sides. A matching
                    ' key is logged as a row and counted. Any other key and its value go straight
                    ' to the tile contents instead.
                    If Info.VAttartKey.ToLower = StringDecoder.DecodeInfoKey().ToLower Then
                        ProjectResoucesBuild_VGetSoucesProjectAddinfo(Info.VAttartValue, True)
                        VBase.ProjectResoucesBuild_InfoCount += 1
                    Else
                        ProjectResoucesBuild_SetTileMentContent(Info.VAttartKey, Info.VAttartValue)
                    End If

                Case ResoucesBuild.TaskEnum.ResxFileBuildStart
                    VBase.ProjectResoucesBuild_InfoCount += 1
                    ' Paths are shortened by removing the language directory path. Replace removes
                    ' every occurrence, not only a leading one. For example, a language directory
                    ' of "C:\Lang" turns "C:\Lang\a.resx" into "\a.resx".
                    ProjectResoucesBuild_VGetSoucesProjectAddinfo(StringDecoder.DecodeResxBuildStartText().Mu + Info.ResxFile.Replace(MConfig.GetLangDirPath, ""), True)
                Case ResoucesBuild.TaskEnum.ResxFileBuildEnd
                    VBase.ProjectResoucesBuild_InfoCount += 1
                    ' The handled-files counter grows only on successful ends, and the tile shows
                    ' the new total right away. After the third end event it shows "3".
                    VBase.ProjectResoucesBuild_InfoResxFileHandlerCount += 1
                    ProjectResoucesBuild_VGetSoucesProjectAddinfo(StringDecoder.DecodeResxBuildEndText().Mu + Info.ResxFileSaveFile.Replace(MConfig.GetLangDirPath, ""), True)
                    ProjectResoucesBuild_SetTileMentContent(StringDecoder.DecodeResxHandledKey(), VBase.ProjectResoucesBuild_InfoResxFileHandlerCount.ToString)
                Case ResoucesBuild.TaskEnum.ResxFileBuildFail
                    VBase.ProjectResoucesBuild_InfoErrorCount += 1
                    ' A failed file adds a row with both the source path and the save path, each
                    ' shortened the same way, and raises only the error count.
                    ProjectResoucesBuild_VGetSoucesProjectAddinfo(StringDecoder.DecodeResxBuildFailText().Mu & Info.ResxFile.Replace(MConfig.GetLangDirPath, "") & StringDecoder.DecodeFailSeparator() & StringDecoder.DecodeSavePathText().Mu + Info.ResxFileSaveFile.Replace(MConfig.GetLangDirPath, ""), False)
                Case ResoucesBuild.TaskEnum.LangDllBuildStart
                    VBase.ProjectResoucesBuild_InfoCount += 1

                    ' The DLL rows name the language through ResoucesBuild.GetLocalhostShowNmae,
                    ' followed by the shortened save path.
                    ProjectResoucesBuild_VGetSoucesProjectAddinfo(StringDecoder.DecodeDllBuildStartText().Mu + ResoucesBuild.GetLocalhostShowNmae(Info.ResxLang) + StringDecoder.DecodePathSeparator() + Info.DllSavePath.Replace(MConfig.GetLangDirPath, ""), True)
                Case ResoucesBuild.TaskEnum.LangDllBuildEnd
                    VBase.ProjectResoucesBuild_InfoCount += 1
                    ProjectResoucesBuild_VGetSoucesProjectAddinfo(StringDecoder.DecodeDllBuildEndText().Mu + ResoucesBuild.GetLocalhostShowNmae(Info.ResxLang) + StringDecoder.DecodePathSeparator() + Info.DllSavePath.Replace(MConfig.GetLangDirPath, ""), True)
                    ProjectResoucesBuild_SetTileMentContent(StringDecoder.DecodeText22(), Info.LangCurrentCount)
                Case ResoucesBuild.TaskEnum.LangDllBuildFail
                    VBase.ProjectResoucesBuild_InfoErrorCount += 1
                    ProjectResoucesBuild_VGetSoucesProjectAddinfo(StringDecoder.DecodeDllBuildFailText().Mu + ResoucesBuild.GetLocalhostShowNmae(Info.ResxLang) + StringDecoder.DecodePathSeparator() + Info.DllSavePath.Replace(MConfig.GetLangDirPath, ""), False)
                ' On completion the tile is updated and the final row is logged before
                ' NextItemTaskShow runs, so the log is complete when the next task is shown.
                Case ResoucesBuild.TaskEnum.AllResxBuildComplete
                    VBase.ProjectResoucesBuild_InfoCount += 1
                    ProjectResoucesBuild_SetTileMentContent(StringDecoder.DecodeText26(), String.Empty)
                    ProjectResoucesBuild_VGetSoucesProjectAddinfo(StringDecoder.DecodeAllBuildCompleteText().Mu, True)
                    NextItemTaskShow()
            End Select
            ' These two tile keys are reset to empty after every event, including types the Select
            ' does not match. They are skipped only when an exception is thrown earlier in the
            ' handler.
            ProjectResoucesBuild_SetTileMentContent(StringDecoder.DecodedText009(), String.Empty)
            ProjectResoucesBuild_SetTileMentContent(StringDecoder.DecodeSecondTileKey(), String.Empty)
        Catch ex As Exception
            ' Errors are logged with their own identifier and not rethrown, so one bad event does
            ' not stop later build events from being handled.
            Mlog.WriteLog(StringDecoder.DecodeResourceBuildLogId(), ex, TextLog.ShowLogType.Normal)
        End Try
    End Sub

End Class
