' Runs a form that walks through a series of steps, each shown as a tile in VBase.Master_TileBar
' and as a page in VBase.Master_NavigationFrame. Each tile's Tag holds the NavigationPage for its
' step. NextItemTaskShow moves the tiles from pending (disabled, unchecked) to running (enabled,
' unchecked) to done (disabled, checked), and offers to close the form once no pending tile is
' left. The other methods build the gauge header, start the resource-file directory copy, restyle
' the build grid after success, lay out the bottom user panel and update the chart when a file
' succeeds. All of them reach the UI through VBase, which the constructor creates first.
Imports MultiLangDll

Partial Public Class WinFormContentThSpeed
    Inherits DevExpress.XtraEditors.XtraForm

    Dim ProjectResxFileSyn_VContent As String = String.Empty '储存当前翻译资源的文件
    Dim VIsSynCount As Boolean = True


    ''' <summary>
    ''' When True, NextItemTaskShow returns silently at the end instead of asking whether to close
    ''' the form, unless MConfig.FastTh_EndCloseWindows closes it anyway.
    ''' </summary>
    Dim VIsClose As Boolean = False


    ''' <summary>
    ''' 用于判断是否已经全部更新完成，并询问用于是否关闭窗体
    ''' </summary>
    Private Sub NextItemTaskShow()
        Try
            ' The flag stays True only when no tile is enabled or checked, meaning no step has
            ' been started or finished yet.
            Dim v_IsComplete As Boolean = True
            Dim VPageObj As DevExpress.XtraBars.Navigation.NavigationPage
            ' Only the first group of the tile bar is inspected here and in the loops below.
            For Each v_obj As DevExpress.XtraEditors.TileItem In VBase.Master_TileBar.Groups(0).Items
                If (v_obj.Enabled OrElse v_obj.Checked) Then
                    v_IsComplete = False
                    Exit For
                End If
            Next
            If v_IsComplete Then
                ' When nothing has started, the first tile is the one activated.
                Dim VData = VBase.Master_TileBar.Groups(0).Items(0)
                ' The tile's Tag is read as a NavigationPage, passed to StartFrameWorkInitial, and
                ' then written back into Tag.
                VPageObj = VData.Tag
                StartFrameWorkInitial(VPageObj)
                VData.Tag = VPageObj
                VBase.Master_TileBar.Groups(0).Items(0).Enabled = True
                VBase.Master_TileBar.Groups(0).Items(0).Image = SkinCommon.WinFormSpeedTh_GetProgressImg()
                ' The page index comes from a late-bound CallByName on the frame's Pages
                ' collection, with the tile's page as the argument; CInt converts the result.
                VBase.Master_NavigationFrame.SelectedPageIndex = CInt(CallByName(VBase.Master_NavigationFrame.Pages, StringDecoder.DecodedString2990(), CallType.Get, VData.Tag))
                ' The page-changed handler is called directly once the index has been set.
                FrameNextPageTranSelectedPageChanged(VBase.Master_NavigationFrame)
                ' Exit Sub skips the close prompt below, so the prompt is reached only when no
                ' tile was activated or an exception occurred.
                Exit Sub
            Else
                ' First pass: the tile that is running (enabled and unchecked) is marked done with
                ' the apply image, disabled and checked.
                For Each v_TileItem As DevExpress.XtraEditors.TileItem In VBase.Master_TileBar.Groups(0).Items
                    If (v_TileItem.Enabled AndAlso v_TileItem.Checked = False) Then

                        v_TileItem.Image = My.Resources.Resources.apply_32x321
                        v_TileItem.Enabled = False
                        v_TileItem.Checked = True
                        Exit For
                    End If
                Next

                ' Second pass: the first tile that is still pending becomes the running step.
                ' Example: with A done, B running and C pending, the first pass marks B done and
                ' this pass activates C. If every tile is already checked, nothing matches and
                ' control falls through to the close logic.
                For Each v_TileItem As DevExpress.XtraEditors.TileItem In VBase.Master_TileBar.Groups(0).Items
                    If (v_TileItem.Enabled = False AndAlso v_TileItem.Checked = False) Then


                        v_TileItem.Enabled = True
                        ' The tile is selected and its page is initialised and shown, the same way
                        ' as for the first tile above.
                        VBase.Master_TileBar.SelectedItem = v_TileItem
                        VPageObj = v_TileItem.Tag
                        StartFrameWorkInitial(VPageObj)
                        v_TileItem.Tag = VPageObj
                        VBase.Master_NavigationFrame.SelectedPageIndex = CInt(CallByName(VBase.Master_NavigationFrame.Pages, StringDecoder.DecodedString2990(), CallType.Get, v_TileItem.Tag))
                        v_TileItem.Image = SkinCommon.WinFormSpeedTh_GetProgressImg()
                        FrameNextPageTranSelectedPageChanged(VBase.Master_NavigationFrame)

                        Exit Sub
                    End If
                Next
            End If
        Catch ex As Exception
            Mlog.WriteLog(StringDecoder.DecodedString2991(), ex)
        End Try

        ' Reached after the last step finishes, or after an exception in the block above.
        Try
            If MConfig.FastTh_EndCloseWindows Then
                Me.Close()
            Else
                If VIsClose Then
                    Exit Sub
                End If
                If MessageBoxHelper.Show_(StringDecoder.DecodedText013().Mu(), MsgBoxStyle.YesNo) = DialogResult.Yes Then
                    Me.Close()
                Else
                    ' If the user declines to close, MentAllowOpertion is called so the form stays
                    ' usable.
                    MentAllowOpertion()
                End If
            End If
        Catch ex As Exception
            Mlog.WriteLog(StringDecoder.DecodeText060(), ex)
        End Try

    End Sub

    ''' <summary>
    ''' Builds a new one-row, five-column TablePanel of gauges, stores it in
    ''' VBase.ProjectTh_MasterTop_TablePanel and returns it; on any exception it logs and returns
    ''' Nothing.
    ''' </summary>
    Public Function ProjectTh_InitialTable() As DevExpress.Utils.Layout.TablePanel

        Try
            Dim VGuName() As String = {StringDecoder.DecodedString289(), StringDecoder.DecodedString289(),
                                        StringDecoder.DecodedString289(), StringDecoder.DecodedString289(),
                                         StringDecoder.DecodedString289()
                                         }
            ' Caption and tooltip arrays are indexed by column number, so each must have at least
            ' as many entries as there are columns.
            Dim VGuText() As String = {StringDecoder.DecodedString3200().Mu(),
                                                                    StringDecoder.DecodedString3201().Mu(),
                                                                    StringDecoder.DecodedString3202().Mu(),
                                                                    StringDecoder.DecodedString3203().Mu(),
                                                                    StringDecoder.DecodedString3204().Mu()}
            Dim VGuTipText() As String = {StringDecoder.DecodedString3205().Mu(),
                                                                    StringDecoder.DecodedString3206().Mu(),
                                                                    StringDecoder.DecodedString3207().Mu(),
                                                                    StringDecoder.DecodeText137().Mu(),
                                                                        StringDecoder.DecodedString3209().Mu()}
            Dim VGuTag() As String = {StringDecoder.DecodedString3117(), StringDecoder.DecodedString3210(),
                                       StringDecoder.DecodedString3211(),
                                       StringDecoder.DecodeText107(),
                                                            StringDecoder.DecodedString3121()}
            ' Each call replaces the panel previously stored in VBase.
            VBase.ProjectTh_MasterTop_TablePanel = New DevExpress.Utils.Layout.TablePanel
            With VBase.ProjectTh_MasterTop_TablePanel
                .Dock = DockStyle.Fill
                .BackColor = Color.Transparent
                ' The 30-pixel top padding pushes the gauges down from the panel's top edge.
                .Padding = New Padding(0, 30, 0, 0)
                .Rows.Add(New DevExpress.Utils.Layout.TablePanelRow())
                ' A single Relative row with weight 1 takes the panel's whole height.
                .Rows(0).Height = 1
                .Rows(0).Style = DevExpress.Utils.Layout.TablePanelEntityStyle.Relative
                .Columns.Add(New DevExpress.Utils.Layout.TablePanelColumn)
                .Columns.Add(New DevExpress.Utils.Layout.TablePanelColumn)
                .Columns.Add(New DevExpress.Utils.Layout.TablePanelColumn)
                .Columns.Add(New DevExpress.Utils.Layout.TablePanelColumn)
                .Columns.Add(New DevExpress.Utils.Layout.TablePanelColumn)
                Dim VGu As DevExpress.XtraGauges.Win.GaugeControl = Nothing
                ' With all five columns Relative at weight 1, each gets one fifth of the width.
                ' Adding a column without extending VGuText and VGuTipText would throw at i = 5
                ' and make the function return Nothing.
                For i As Integer = 0 To .Columns.Count - 1
                    .Columns(i).Width = 1
                    .Columns(i).Style = DevExpress.Utils.Layout.TablePanelEntityStyle.Relative '默认为相对
                    VGu = ProjectTh_GetGuItem(VGuText(i))
                    Dim VSuToolTip = New DevExpress.Utils.SuperToolTip()
                    VSuToolTip.Items.Add(VGuTipText(i))
                    VGu.ToolTipController.SetSuperTip(VGu, VSuToolTip)
                    .Controls.Add(VGu)
                    ' SetCell takes row then column, so gauge i goes into row 0, column i.
                    .SetCell(VGu, 0, i)
                Next
            End With
            Return VBase.ProjectTh_MasterTop_TablePanel
        Catch ex As Exception
            Mlog.WriteLog(StringDecoder.DecodedString3213(), ex)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Starts the copy of resource files from the project folder into the language folder and
    ''' routes its progress events to ProjectResoucesFileSyn_NavigationPageEvent.
    ''' </summary>
    Private Sub FileSyn_NavigationPage()
        Try
            ' The start time is kept in VBase.FileSyn_StartDate.
            VBase.FileSyn_StartDate = Now
            FileSyn_UpdateTablePanelState(6, 0, 0)
            Dim VConzfig = New Tasks.BaseTask.DirCopy.TaskInfo
            With VConzfig
                .AssDir = {}
                .IsSaveDirFramework = True
                ' A single failed file is not skipped over, because SingleErrorIsContinue is
                ' False.
                .SingleErrorIsContinue = False
                ' The source is the folder that contains the project config file, not the file
                ' itself.
                .SoucesDir = IO.Path.GetDirectoryName(MConfig.GetProjectConfigFilePath)
                .TragetDir = MConfig.GetLangDirPath & StringDecoder.DecodedString3035()
                '赋值
                .VIsUpSynInfo = True
                ' The copy is driven by the sync list from MData, which VIsUpSynInfo enables.
                .UpSynFileList = MData.GetResoucesFileSynList()
            End With
            Dim VCopy = New Tasks.BaseTask.DirCopy
            ' The handler is attached before Start so that events raised during the copy reach it.
            AddHandler VCopy.HandlerEvent, AddressOf ProjectResoucesFileSyn_NavigationPageEvent
            ' The operation type is set and history is initialised before the copy starts, so
            ' history entries from the copy are recorded under this type.
            MData.VOpertionType = BaseDatabase.OpertionType_.ResoucesFileSyn
            MData.StratHisAddInitail()
            VCopy.Start(VConzfig)
        Catch ex As Exception
            ' Errors are logged and also shown to the user in a message box.
            Mlog.WriteLog(StringDecoder.DecodedString3036(), ex)
            MessageBoxHelper.Show_(StringDecoder.DecodedString3037().Mu())
        End Try
    End Sub


    ''' <summary>
    ''' '构建资源成功后，更新VIEW的颜色
    ''' </summary>
    Private Sub ProjectResoucesBuild_SucceedComleteSet()
        Try
            ' DirectCast throws if MainView is not a GridView; the Catch logs it and the status
            ' message below is skipped.
            With DirectCast(VBase.ProjectResoucesBuild_GridControl.MainView, DevExpress.XtraGrid.Views.Grid.GridView)
                ' Selected and focused rows and cells all get white text on the same purple.
                .Appearance.SelectedRow.ForeColor = Color.White
                .Appearance.FocusedCell.ForeColor = Color.White
                .Appearance.FocusedRow.ForeColor = Color.White

                ' 设置选中行的背景
                Dim VClolor As Color = Color.FromArgb(136, 88, 226)
                .Appearance.SelectedRow.BackColor = VClolor
                ' BackColor2 is set equal to BackColor so that any gradient fill comes out as one
                ' flat colour.
                .Appearance.SelectedRow.BackColor2 = VClolor

                ' 设置焦点行背景
                .Appearance.FocusedCell.BackColor = VClolor
                .Appearance.FocusedCell.BackColor2 = VClolor

                .Appearance.FocusedRow.BackColor = VClolor
                .Appearance.FocusedRow.BackColor2 = VClolor
            End With
            ' After restyling, a translated status text is passed on together with True.
            ProjectResoucesBuild_VGetSoucesProjectAddinfo(StringDecoder.DecodedString3074().Mu(), True)
        Catch ex As Exception
            Mlog.WriteLog(StringDecoder.DecodedString3264(), ex)
        End Try
    End Sub


    ''' <summary>
    ''' Lays out a caller-supplied TablePanel, docked at the bottom, as three columns and four rows
    ''' of labels. Label1 and Label2 come from the caller and are left with empty text for later
    ''' filling. The other four labels are created here and stay local.
    ''' </summary>
    Private Sub ProjectTh_NavigationPageInitial_AddUser(ByRef TablePanel2 As DevExpress.Utils.Layout.TablePanel, ByRef Label1 As DevExpress.XtraEditors.LabelControl, ByRef Label2 As DevExpress.XtraEditors.LabelControl)

        Dim Label11 As New DevExpress.XtraEditors.LabelControl
        Dim Label12 As New DevExpress.XtraEditors.LabelControl
        Dim Label3 As New DevExpress.XtraEditors.LabelControl

        Dim Label22 As New DevExpress.XtraEditors.LabelControl

        With TablePanel2
            .Dock = DockStyle.Bottom
            .BringToFront() '将控件置于顶层
            TablePanel2.Appearance.BackColor = Color.Transparent ' 设置面板背景色
            TablePanel2.Appearance.Options.UseBackColor = True ' 允许背景色设置

            ' The weights 1.4, 1.0 and 0.8 add up to 3.2, giving the columns about 44%, 31% and
            ' 25% of the width.
            .Columns.AddRange({New DevExpress.Utils.Layout.TablePanelColumn(
                                  DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 1.4F),' 第一列
                               New DevExpress.Utils.Layout.TablePanelColumn(
                                   DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 1.0F),
                               New DevExpress.Utils.Layout.TablePanelColumn(
                                   DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 0.8F)})

            .Controls.Add(Label3)
            .Controls.Add(Label22)
            .Controls.Add(Label11)
            .Controls.Add(Label12)
            .Controls.Add(Label1)
            .Controls.Add(Label2)

            .Name = StringDecoder.DecodedString1346()
            ' The row weights add up to 2.0, which splits the height into 30%, 25%, 21% and 24%.
            ' Rows 0 and 3 receive no label in this method.
            .Rows.AddRange({
                               New DevExpress.Utils.Layout.TablePanelRow(
                                   DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 0.6F), '用户结构名称
                               New DevExpress.Utils.Layout.TablePanelRow(
                                   DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 0.5F), '仓库编号，工作流编号
                                  New DevExpress.Utils.Layout.TablePanelRow(
                                   DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 0.42F), '用户名称
                               New DevExpress.Utils.Layout.TablePanelRow(
                                   DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 0.48F)}) '绑定时间

            .UseSkinIndents = True

            ' UseTextOptions must be True for the alignment settings that follow to take effect.
            With Label3.Appearance.Options
                .UseTextOptions = True
            End With
            With Label3.Appearance
                .TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                .TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
            End With
            ' Label3 sits in row 2, column 2, next to Label1; Label22 sits in row 1, column 2,
            ' next to Label2.
            .SetColumn(Label3, 2)
            Label3.Name = StringDecoder.DecodedString287()
            .SetRow(Label3, 2)

            With Label22.Appearance.Options
                .UseTextOptions = True
            End With
            With Label22.Appearance
                .TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                .TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
            End With
            .SetColumn(Label22, 2)
            Label22.Name = StringDecoder.DecodedText004()
            .SetRow(Label22, 1)



            With Label11.Appearance.Options
                .UseTextOptions = True
            End With
            With Label11.Appearance
                .TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
                .TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
            End With
            ' Label11 and Label12 are right-aligned captions in column 0, for rows 2 and 1, and
            ' each has its own translated tooltip.
            .SetColumn(Label11, 0)
            Label11.Name = StringDecoder.DecodedString2532()
            Label11.Text = StringDecoder.DecodedString2603()

            Dim VsupTip As DevExpress.Utils.SuperToolTip = Nothing
            VsupTip = New DevExpress.Utils.SuperToolTip()
            VsupTip.Items.Add(StringDecoder.DecodeString104().Mu())
            Label11.SuperTip = VsupTip


            .SetRow(Label11, 2)

            With Label12.Appearance.Options
                .UseTextOptions = True
            End With
            With Label12.Appearance
                .TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
                .TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
            End With
            .SetColumn(Label12, 0)
            Label12.Name = StringDecoder.DecodedString2533()
            Label12.Text = StringDecoder.DecodedString2601()
            VsupTip = New DevExpress.Utils.SuperToolTip()
            VsupTip.Items.Add(StringDecoder.DecodedString3197().Mu())
            Label12.SuperTip = VsupTip

            .SetRow(Label12, 1)

            ' AutoSizeMode None together with Dock Fill lets Label1 fill its cell, so the right
            ' alignment places its text against the column edge.
            Label1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
            With Label1.Appearance.Options
                .UseTextOptions = True
            End With
            With Label1.Appearance
                .TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
                .TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
            End With
            .SetColumn(Label1, 1)
            Label1.Dock = DockStyle.Fill
            Label1.Name = StringDecoder.DecodedString2534()
            .SetRow(Label1, 2)


            Label2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
            With Label2.Appearance.Options
                .UseTextOptions = True
            End With
            With Label2.Appearance
                .TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
                .TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
            End With
            .SetColumn(Label2, 1)
            Label2.Name = StringDecoder.DecodedString2535()
            Label2.Dock = DockStyle.Fill
            .SetRow(Label2, 1)

        End With
        ' Skin indices 0 and 2 give purple text and 1 gives dark gray. There is no Case Else, so
        ' any other index keeps the label's default colour.
        Select Case MSkinIndex
            Case 0
                Label22.ForeColor = Color.FromArgb(138, 104, 199)
                Label22.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.True
            Case 1
                Label22.ForeColor = Color.DarkGray
                Label22.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.True
            Case 2
                Label22.ForeColor = Color.FromArgb(138, 104, 199)
                Label22.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.True
        End Select


        ' Every label copies Label22's colour, so all six follow the same skin choice.
        Label3.ForeColor = Label22.ForeColor
        Label12.ForeColor = Label22.ForeColor
        Label11.ForeColor = Label22.ForeColor
        Label2.ForeColor = Label22.ForeColor
        Label1.ForeColor = Label22.ForeColor
        Select Case MSkinIndex
            Case 0
                Label22.ImageOptions.Image = My.Resources.showproduct_32x321
                Label3.ImageOptions.Image = My.Resources.employee_32x321
            Case 1
                Label22.ImageOptions.Image = My.Resources.showproduct_32x3221
                Label3.ImageOptions.Image = My.Resources.employee_32x326
            ' Case Else covers index 2 and any other value, so every index gets an icon even when
            ' no colour was set.
            Case Else
                Label22.ImageOptions.Image = My.Resources.showproduct_32x322
                Label3.ImageOptions.Image = My.Resources.employee_32x323
        End Select

        ' Label1 and Label2 are cleared so nothing shows until the caller fills them.
        Label2.Text = String.Empty
        Label1.Text = String.Empty
    End Sub
    <DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinFormContentThSpeed))
        Me.SuspendLayout()
        resources.ApplyResources(Me, StringDecoder.DecodedString291())
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.IconOptions.Image = My.Resources.Resources._Default
        Me.Name = StringDecoder.DecodedString1633()
        Me.ShowInTaskbar = False
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)

    End Sub
    ''' <summary>
    ''' 设置基本信息
    ''' </summary>
    Sub New()
        ' VBase is assigned before InitializeComponent and InitialMent run, and every other method
        ' here dereferences it.
        VBase = New WinFormSpeedThBase
        MinimumSize = New Size(900, 700)
        ' InitializeComponent runs after this line and sets WindowState to Maximized, so the form
        ' opens maximised.
        WindowState = FormWindowState.Normal
        Padding = New Padding(2, 4, 2, 2)
        ' Exceptions during initialisation are logged and not rethrown, so the form is still
        ' constructed.
        Try
            InitializeComponent()
            InitialMent()

        Catch ex As Exception
            Mlog.WriteLog(StringDecoder.DecodedString2982(), ex)
        End Try
    End Sub

    ''' <summary>
    ''' Marks the row for FilePath as succeeded in the info table, then removes that file's chart
    ''' and refreshes the chart control.
    ''' </summary>
    Private Sub ProjectTh_VGetSoucesProjectSetPieSucceed(ByVal FilePath As String)
        Try

            Dim vTableInfo = VBase.ProjectTh_InfoListGet(StringDecoder.DecodedString3192())
            ' Only the first row whose path column equals FilePath is flagged. If none matches,
            ' nothing is flagged, but the chart removal and update still run.
            For i As Integer = 0 To vTableInfo.Rows.Count - 1
                ' The cell is an Object, so comparing it with the String is resolved late-bound at
                ' run time.
                If vTableInfo.Rows(i).Item(StringDecoder.DecodedString2581()) = FilePath Then '说明查找到文件了
                    vTableInfo.Rows(i).Item(StringDecoder.DecodedString2583()) = True
                    Exit For
                End If
            Next
            ProjectTh_RemowChar(vTableInfo, FilePath) '从现有的图表集合中移除图表
            ' The chart update runs after the removal, so it works from the table without that
            ' file's chart.
            ProjectTh_UpdateChar(vTableInfo)
            VBase.ProjectTh_Panel_Right_ChartControl.RefreshData()
        Catch ex As Exception
            Mlog.WriteLog(StringDecoder.DecodedString3229(), ex)
        End Try
    End Sub

End Class
