' Builds two navigation pages at runtime and supplies row-colouring and tile-caption handlers that
' work on the controls and tables those pages register. Each initializer stores its new controls
' in shared fields on VBase. It then binds a borderless, read-only GridView to a new two-column
' DataTable, a text column and a hidden status column, and registers that table in a VBase info
' list under a key. The batch-build page puts a strip of six hidden, stopped marquee bars above
' its grid. The resource-sync page puts a bar of seven wide tiles above its grid. The RowStyle
' handlers fetch a table from VBase by key and index it with the row handle, so the matching table
' must exist before the grid paints.
Imports DevExpress.Utils.Layout
Imports DevExpress.XtraBars.Navigation
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports MultiLangDll

Partial Public Class WinFormContentThSpeed
    Inherits DevExpress.XtraEditors.XtraForm

#Region "工程_批量生成"
    ''' <summary>
    ''' Resets the run's start time and counters, then builds a progress strip and a task grid
    ''' inside ProjectBuild_NavigationPage. Any exception stops the remaining setup and is logged,
    ''' and controls already added stay on the page.
    ''' </summary>
    Private Sub ProjectBuild_NavigationPageInitial()
        Try
            ' Each call restarts timing and zeroes both counters, so a rebuilt page counts from
            ' zero.
            VBase.ProjectBuild_StartDate = Now
            VBase.ProjectBuild_InfoCount = 0
            VBase.ProjectBuild_InfoErrorCount = 0

            Dim tilePanel As New TablePanel
            VBase.ProjectBuild_TablePanel = tilePanel
            With tilePanel
                .Appearance.BackColor = Color.FromArgb(148, 118, 204)
                .Appearance.BackColor2 = Color.FromArgb(148, 118, 204)
                .Dock = DockStyle.Top
                .Padding = New Padding(0, 0, 0, 3)
                .Size = New Size(100, 32)
                ' One row of relative height 1 takes the whole 32px panel apart from the 3px
                ' bottom padding.
                .Rows.Add(New TablePanelRow) '空白行
                .Rows(0).Height = 1
                .Rows(0).Style = TablePanelEntityStyle.Relative


                ' The loop runs 0 to 5 inclusive, so the panel gets six columns.
                For j = 0 To 5
                    .Columns.Add(New TablePanelColumn)
                Next

                Dim progressBar As MarqueeProgressBarControl = Nothing

                ' Creates one bar per column, named Th_0 through Th_5 so each name carries its
                ' column index.
                For j = 0 To .Columns.Count - 1
                    progressBar = New MarqueeProgressBarControl
                    progressBar.Name = "Th_" & j.ToString
                    progressBar.Dock = DockStyle.Fill
                    progressBar.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
                    progressBar.Margin = New Padding(0)
                    progressBar.Properties.MarqueeAnimationSpeed = 50
                    Try
                        ' The width is the page width split evenly across the columns, less 10: a
                        ' 900px page gives 900 / 6 - 10 = 140. If the page field is Nothing the
                        ' error is swallowed and the bar keeps its default marquee width.
                        progressBar.Properties.MarqueeWidth = (VBase.ProjectBuild_NavigationPage.Width / (.Columns.Count) - 10)
                    Catch ex As Exception
                    End Try
                    progressBar.BackColor = Color.Transparent
                    ' Bars start hidden and stopped, so code that runs a task must show and start
                    ' the bar it uses.
                    progressBar.Visible = False
                    progressBar.Properties.Stopped = True
                    progressBar.Properties.ShowTitle = True
                    progressBar.ForeColor = Color.White
                    progressBar.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
                    ' Every column gets relative width 1, so the six bars share the panel width
                    ' equally.
                    .Columns(j).Width = 1
                    .Columns(j).Style = TablePanelEntityStyle.Relative
                    .Controls.Add(progressBar)
                    ' SetCell takes row then column, which puts bar j in row 0, column j.
                    .SetCell(progressBar, 0, j)
                Next
            End With

            ' The strip docked Top is added first. The grid docked Fill is added after it and
            ' brought to front, so it is docked last and fills only the space below the strip.
            VBase.ProjectBuild_NavigationPage.Controls.Add(tilePanel)
            Dim gridCtrl = New GridControl
            VBase.ProjectBuild_GridControl = gridCtrl
            VBase.ProjectBuild_NavigationPage.Controls.Add(gridCtrl)
            gridCtrl.Dock = DockStyle.Fill
            gridCtrl.BringToFront()
            ' Clearing the collection leaves the new GridView as the only view, and it is then
            ' made both the focused view and the main view.
            gridCtrl.ViewCollection.Clear()
            Dim gView As New GridView
            gridCtrl.ViewCollection.Add(gView)
            gridCtrl.FocusedView = gView
            gridCtrl.MainView = gView
            VBase.ProjectBuild_Gridview = gView
            gView.Columns.Clear()
            gView.RowHeight = 30
            gView.RowSeparatorHeight = 0
            gView.Appearance.Row.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
            gView.FixedLineWidth = 0
            gView.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
            gView.FocusRectStyle = DrawFocusRectStyle.None
            gView.ViewCaptionHeight = 0
            ' Columns are generated from the data source bound further down. The column lookups by
            ' name after binding depend on this.
            gView.OptionsBehavior.AutoPopulateColumns = True
            gView.OptionsCustomization.AllowFilter = False
            gView.OptionsCustomization.AllowGroup = False
            gView.OptionsCustomization.AllowQuickHideColumns = False
            gView.OptionsCustomization.AllowMergedGrouping = DevExpress.Utils.DefaultBoolean.False
            gView.OptionsCustomization.AllowRowSizing = False
            gView.OptionsMenu.EnableColumnMenu = False
            gView.OptionsMenu.EnableFooterMenu = False
            gView.OptionsMenu.EnableGroupPanelMenu = False
            gView.OptionsMenu.ShowAutoFilterRowItem = False
            gView.OptionsSelection.MultiSelectMode = GridMultiSelectMode.RowSelect
            gView.OptionsMenu.ShowFooterItem = False
            gView.OptionsBehavior.Editable = False
            gView.OptionsView.ShowGroupPanel = False
            gView.OptionsView.ShowVerticalLines = DevExpress.Utils.DefaultBoolean.False
            gView.OptionsView.ShowHorizontalLines = DevExpress.Utils.DefaultBoolean.False
            gView.OptionsView.ShowPreviewRowLines = DevExpress.Utils.DefaultBoolean.True
            gView.OptionsView.ShowIndicator = False
            gView.OptionsView.RowAutoHeight = False
            ' Odd rows use the OddRow appearance. The RowStyle handler can override both row
            ' styles by setting HighPriority.
            gView.OptionsView.EnableAppearanceOddRow = True 'rowstyle使用过滤颜色
            gView.OptionsView.ShowColumnHeaders = False

            gView.Appearance.HeaderPanel.ForeColor = Color.FromArgb(138, 104, 199)
            gView.Appearance.Row.ForeColor = Color.FromArgb(138, 104, 199)
            gView.Appearance.SelectedRow.ForeColor = Color.FromArgb(138, 104, 199)
            gView.Appearance.FocusedCell.BackColor = Color.FromArgb(138, 104, 199)
            gView.Appearance.FocusedCell.BackColor2 = Color.FromArgb(138, 104, 199)
            gView.Appearance.FocusedCell.ForeColor = Color.White
            ' This replaces the Row.ForeColor set a few lines above, so rows draw white text.
            gView.Appearance.Row.ForeColor = Color.White
            gView.Appearance.Row.BackColor = Color.FromArgb(168, 138, 218)
            gView.Appearance.Row.BackColor2 = Color.FromArgb(168, 138, 218)
            gView.Appearance.SelectedRow.BackColor = Color.FromArgb(148, 118, 204)
            gView.Appearance.SelectedRow.BackColor2 = Color.FromArgb(148, 118, 204)
            gView.Appearance.FocusedRow.BackColor = Color.FromArgb(148, 118, 204)
            gView.Appearance.FocusedRow.BackColor2 = Color.FromArgb(148, 118, 204)
            gView.Appearance.OddRow.ForeColor = Color.White
            gView.Appearance.OddRow.BackColor = Color.FromArgb(148, 118, 204)
            gView.Appearance.OddRow.BackColor2 = Color.FromArgb(148, 118, 204)

            AddHandler gView.RowStyle, AddressOf ProjectBuild_NavigationPage_RowStyle


            ' Adds an empty table under a key and reads it back through InfoListGet using the same
            ' key.
            VBase.ProjectBuild_InfoList.Add(New KeyValuePair(Of String, DataTable)(StringDecoder.DecodeString160(), New DataTable))
            Dim dtinfo = VBase.ProjectBuild_InfoListGet(StringDecoder.DecodeString160())
            ' The text column is added first, so it is Columns(0) in the grid. The Boolean column
            ' carries each row's status.
            dtinfo.Columns.Add(StringDecoder._3061(), GetType(String))
            dtinfo.Columns.Add(StringDecoder._1199(), GetType(Boolean))
            ' Binding the DefaultView makes rows added to the table later show up in the grid.
            VBase.ProjectBuild_GridControl.DataSource = VBase.ProjectBuild_InfoListGet(StringDecoder.DecodeString160()).DefaultView
            gView.RefreshData()

            Dim infoTextEdit = New RepositoryItemTextEdit
            infoTextEdit.ContextImageOptions.Image = My.Resources.apply2_16x16
            ' The text column gets an editor that draws a 16x16 image beside each entry. The
            ' status column is hidden because it only drives row colour.
            gView.Columns(StringDecoder._3061()).ColumnEdit = infoTextEdit
            gView.Columns(StringDecoder._1199()).Visible = False


            ' Index 0 is the text column, because it was the first column added to the table.
            VBase.ProjectBuild_Gridview.Columns(0).Caption = "任务明细".Mu

        Catch ex As Exception
            Mlog.WriteLog("工程_批量生成", ex, ElsaNix.Qt.Config.TextLog.ShowLogType.Normal)
        End Try
    End Sub

    ''' <summary>
    ''' Paints a row red when its status cell in the ProjectBuildB table is False, and leaves every
    ''' other row in the view's normal colours.
    ''' </summary>
    Private Sub ProjectBuildB_NavigationPage_RowStyle(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowStyleEventArgs)
        Try
            ' A handle of -1 is not a data row index, and passing it to Rows() would throw.
            If e.RowHandle = -1 Then
                Exit Sub
            End If

            ' The row handle is used directly as the DataTable row index, so the two match only
            ' while the view shows rows in table order.
            Dim dv As DataTable = VBase.ProjectBuildB_InfoListGet(StringDecoder.DecodeString160())

            Dim sta As Object = dv.Rows(e.RowHandle)(StringDecoder._1199())

            ' sta is an Object, so this comparison is late-bound. Only a False value triggers the
            ' red style.
            If sta = False Then
                ' HighPriority lets these colours win over the odd-row, selected and focused
                ' appearances.
                e.HighPriority = True
                e.Appearance.BackColor = Color.FromArgb(222, 97, 120)      '配置红色
                e.Appearance.BackColor2 = Color.FromArgb(222, 97, 120)     '配置红色
                e.Appearance.ForeColor = Color.White
            End If
        Catch ex As Exception
            Mlog.WriteLog(StringDecoder.DecodeText184(), ex, ElsaNix.Qt.Config.TextLog.ShowLogType.AllLog)
        End Try
    End Sub

#End Region

#Region "工程_多语言文件_同步"

    ''' <summary>
    ''' Builds the resource-sync page: a tile bar of seven action tiles, a timer field, and a task
    ''' grid bound to a keyed table as on the batch-build page. Theme colours are applied only under
    ''' one skin condition.
    ''' </summary>
    Private Sub ProjectResxFileSyn_NavigationPageInitial()
        Try

            Dim tileBarCtrl As New TileBar : VBase.ProjectResxFileSyn_TileBar = tileBarCtrl
            tileBarCtrl.Dock = DockStyle.Top
            tileBarCtrl.ShowGroupText = False
            tileBarCtrl.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
            tileBarCtrl.Padding = New Padding(0, 2, 0, 2)
            ' The bar matches the master tile bar's width and is 80px high.
            tileBarCtrl.Size = New Size(VBase.Master_TileBar.Size.Width, 80)
            tileBarCtrl.IndentBetweenItems = 3
            Try
                Dim baseWidth = tileBarCtrl.Size.Width - 18
                ' Seven tiles share the width minus 18px, rounded down: a 1418px bar gives
                ' Floor(1400 / 7) = 200. If this throws, the fallback width is also 200.
                tileBarCtrl.WideTileWidth = Math.Floor(baseWidth / 7)
            Catch ex As Exception
                tileBarCtrl.WideTileWidth = 200
            End Try


            VBase.ProjectResxFileSyn_NavigationPage.Controls.Add(tileBarCtrl)

            '配置扫描速度计时器
            VBase.ProjectResxFileSyn_SpeedModeTimer = New System.Windows.Forms.Timer


            '第一组
            Dim tileGroupA = New TileGroup
            ' A single tile variable and element list are reused for every pass of the loop. A
            ' fresh list is created each pass, so tiles do not share elements.
            Dim tileItemB As TileItem = Nothing

            Dim tileItemElementList As List(Of TileItemElement) = Nothing

            Dim speedtext As String = String.Empty
            ' SpeedMode values 1, 2 and 3 pick a suffix. Any other value leaves the text empty, so
            ' the sixth caption gets no suffix.
            Select Case VBase.ProjectResxFileSyn_SpeedMode
                Case 1 : speedtext = "中".Mu
                Case 2 : speedtext = "快".Mu
                Case 3 : speedtext = "极速".Mu
            End Select
            ' The four arrays are read with the same index j - 1 for j = 1 to 7, so each one needs
            ' exactly seven entries in matching order.
            Dim labContent As String() = {"开始解析文件".Mu,
                                          StringDecoder._3148().Mu,
                                          StringDecoder.DecodedText124().Mu,
                                         "循环遍历文件 不翻译只传值".Mu,
                                          "循环遍历文件 使用保留速度的翻译引擎".Mu,
                                          StringDecoder.DecodedText140().Mu + speedtext,
                                          "解析文件并获得value值，包含中文引号处理".Mu}

            ' Each entry pairs with labStopCTL at the same index in the string array passed to the
            ' tile.
            Dim labContentTag As String() = {StringDecoder._3008().Mu,
                                          StringDecoder._3153().Mu,
                                          StringDecoder._3154().Mu,
                                          StringDecoder._3155().Mu,
                                          StringDecoder.DecodeText108().Mu,
                                          StringDecoder.DecodedText140().Mu,
                                          StringDecoder.DecodeString041().Mu}

            Dim labContentToolTip As String() = {"点击开始解析文件".Mu,
                                          StringDecoder._3158().Mu,
                                          StringDecoder.DecodedText082().Mu,
                                         "循环遍历文件 不翻译只传值.策略:不应用多线程".Mu,
                                          "循环遍历文件 使用保留速度的翻译引擎，且等待入缓存再读取，策略:带阻塞丢值,速度:中,错误率:低".Mu,
                                          "文件没做任何改变或不需要翻译，直接传值生成到目标文件，策略:不应用多线程".Mu,
                                          "从用户选定文件读取xml-data-value值，然后应用翻译逻辑,策略:不应用多线程".Mu}

            ' The first entry of each pair passed to a tile. Tag(0) is what the caption routine
            ' below matches against a key, ignoring case.
            Dim labStopCTL As String() = {StringDecoder._3020(), StringDecoder.DecodeText135(), StringDecoder._3164(), StringDecoder._3165(), StringDecoder._3166(), StringDecoder._2342(), StringDecoder._3167()}

            '扫描待翻译文件
            For j = 1 To 7
                tileItemElementList = New List(Of TileItemElement)
                ' Each tile gets one element holding its caption and a 32x32 icon. The tooltip and
                ' wide size go to the tile itself.
                tileItemElementList.Add(ProjectResoucesFileSyn_CreateTileElemnt(labContent(j - 1), My.Resources.apply2_32x32))
                tileItemB = ProjectResoucesFileSyn_CreateTile(labContentToolTip(j - 1), TileItemSize.Wide, tileItemElementList, {labStopCTL(j - 1), labContentTag(j - 1)})
                tileGroupA.Items.Add(tileItemB)
            Next
            tileBarCtrl.Groups.Add(tileGroupA)
            ' One ItemClick handler serves all seven tiles.
            AddHandler tileBarCtrl.ItemClick, AddressOf ProjectResxFileSyn_ItemClick

            Dim gridCtrl = New GridControl
            VBase.ProjectResxFileSyn_GridControl = gridCtrl
            VBase.ProjectResxFileSyn_NavigationPage.Controls.Add(gridCtrl)
            gridCtrl.Dock = DockStyle.Fill
            gridCtrl.BringToFront()
            gridCtrl.ViewCollection.Clear()

            Dim gView As New GridView
            gridCtrl.ViewCollection.Add(gView)
            gridCtrl.FocusedView = gView
            gridCtrl.MainView = gView
            VBase.ProjectResxFileSyn_Gridview = gView
            gView.Columns.Clear()
            gView.RowHeight = 30
            gView.RowSeparatorHeight = 0
            gView.Appearance.Row.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
            gView.FixedLineWidth = 0
            gView.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
            gView.FocusRectStyle = DrawFocusRectStyle.None
            gView.ViewCaptionHeight = 0
            gView.OptionsBehavior.AutoPopulateColumns = True
            gView.OptionsCustomization.AllowFilter = False
            gView.OptionsCustomization.AllowGroup = False
            gView.OptionsCustomization.AllowQuickHideColumns = False
            gView.OptionsCustomization.AllowMergedGrouping = DevExpress.Utils.DefaultBoolean.False
            gView.OptionsCustomization.AllowRowSizing = False
            gView.OptionsMenu.EnableColumnMenu = False
            gView.OptionsMenu.EnableFooterMenu = False
            gView.OptionsMenu.EnableGroupPanelMenu = False
            gView.OptionsMenu.ShowAutoFilterRowItem = False
            gView.OptionsSelection.MultiSelectMode = GridMultiSelectMode.RowSelect
            gView.OptionsMenu.ShowFooterItem = False
            gView.OptionsBehavior.Editable = False
            gView.OptionsView.ShowGroupPanel = False
            gView.OptionsView.ShowVerticalLines = DevExpress.Utils.DefaultBoolean.False
            gView.OptionsView.ShowHorizontalLines = DevExpress.Utils.DefaultBoolean.False
            gView.OptionsView.ShowPreviewRowLines = DevExpress.Utils.DefaultBoolean.True
            gView.OptionsView.ShowIndicator = False
            gView.OptionsView.RowAutoHeight = False
            gView.OptionsView.EnableAppearanceOddRow = True 'rowstyle使用过滤颜色
            gView.OptionsView.ShowColumnHeaders = False

            ' The custom colours apply only when RegRed returns 0. Otherwise the grid keeps its
            ' default appearance.
            If MSkinSet.RegRed() = 0 Then
                gView.Appearance.HeaderPanel.ForeColor = Color.FromArgb(138, 104, 199)
                gView.Appearance.Row.ForeColor = Color.FromArgb(138, 104, 199)
                gView.Appearance.SelectedRow.ForeColor = Color.FromArgb(138, 104, 199)
                gView.Appearance.FocusedCell.ForeColor = Color.FromArgb(138, 104, 199)
                ' This overrides the Row.ForeColor set just above, so rows use white text.
                gView.Appearance.Row.ForeColor = Color.White
                gView.Appearance.Row.BackColor = Color.FromArgb(168, 138, 218)
                gView.Appearance.Row.BackColor2 = Color.FromArgb(168, 138, 218)
                gView.Appearance.OddRow.ForeColor = Color.White
                gView.Appearance.OddRow.BackColor = Color.FromArgb(148, 118, 204)
                gView.Appearance.OddRow.BackColor2 = Color.FromArgb(148, 118, 204)

                '选中单元格UI处理
                gView.Appearance.SelectedRow.ForeColor = Color.White
                gView.Appearance.SelectedRow.BackColor = Color.FromArgb(203, 183, 239)
                gView.Appearance.SelectedRow.BackColor2 = Color.FromArgb(203, 183, 239)

                ' This overrides the FocusedCell.ForeColor set earlier in this block, leaving
                ' focused cells white.
                gView.Appearance.FocusedCell.ForeColor = Color.White
                gView.Appearance.HeaderPanel.ForeColor = Color.White
                gView.Appearance.FocusedCell.BackColor = Color.FromArgb(148, 118, 204)
                gView.Appearance.FocusedCell.BackColor2 = Color.FromArgb(148, 118, 204)
                gView.Appearance.FocusedRow.BackColor = Color.FromArgb(111, 62, 200)
                gView.Appearance.FocusedRow.BackColor2 = Color.FromArgb(111, 62, 200)
            End If


            AddHandler gView.RowStyle, AddressOf ProjectResxFileSyn_NavigationPage_RowStyle
            ' Same keyed-table pattern as the batch-build page: register an empty table, add the
            ' text and status columns, and bind its DefaultView.
            VBase.ProjectResxFileSyn_InfoList.Add(New KeyValuePair(Of String, DataTable)(StringDecoder.DecodeString160(), New DataTable))
            Dim dtinfo = VBase.ProjectResxFileSyn_InfoListGet(StringDecoder.DecodeString160())
            dtinfo.Columns.Add(StringDecoder._3061(), GetType(String))
            dtinfo.Columns.Add(StringDecoder._1199(), GetType(Boolean))
            VBase.ProjectResxFileSyn_GridControl.DataSource = VBase.ProjectResxFileSyn_InfoListGet(StringDecoder.DecodeString160()).DefaultView
            gView.RefreshData()

            Dim infoTextEdit = New RepositoryItemTextEdit
            infoTextEdit.ContextImageOptions.Image = My.Resources.apply2_16x16
            gView.Columns(StringDecoder._3061()).ColumnEdit = infoTextEdit
            gView.Columns(StringDecoder._1199()).Visible = False
            ' Column 0 is the text column because it was added to the table first.
            VBase.ProjectResxFileSyn_Gridview.Columns(0).Caption = "任务明细".Mu

        Catch ex As Exception
            Mlog.WriteLog("工程_多语言文件_同步", ex, ElsaNix.Qt.Config.TextLog.ShowLogType.Normal)
        End Try
    End Sub

#End Region

#Region "工程_批量生成_事件_行高亮"
    ''' <summary>
    ''' Shared by two grids. The sender decides which keyed table is read, and a row is painted red
    ''' when its status cell equals one fixed string.
    ''' </summary>
    Private Sub ProjectTh_MasterGridcControl_Gridview_RowStyle(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowStyleEventArgs)
        Try
            If e.RowHandle = -1 Then
                Exit Sub
            End If

            Dim dv As DataTable = Nothing
            ' The master grid view reads the table under the first key. Any other sender falls
            ' through to the second key.
            If sender.Equals(VBase.ProjectTh_MasterGridcControl_Gridview) Then
                dv = VBase.ProjectTh_InfoListGet(StringDecoder._3195())
            Else
                dv = VBase.ProjectTh_InfoListGet(StringDecoder._3193())
            End If
            ' As in the other handler, the row handle is used directly as the table row index.
            Dim sta As Object = dv.Rows(e.RowHandle)(StringDecoder._1199())

            ' A late-bound comparison of the cell value with a string. Any other value keeps the
            ' view's normal colours.
            If sta = StringDecoder._3133() Then
                e.HighPriority = True
                e.Appearance.BackColor = Color.FromArgb(222, 97, 120)        '配置红色
                e.Appearance.BackColor2 = Color.FromArgb(222, 97, 120)        '配置红色
                e.Appearance.ForeColor = Color.White
            End If
        Catch ex As Exception
            Mlog.WriteLog("多线程_行高亮设置", ex, ElsaNix.Qt.Config.TextLog.ShowLogType.AllLog)
        End Try
    End Sub
#End Region

#Region "Project工程_通用_设置窗口标题"
    ''' <summary>
    ''' Rewrites the first element text of every tile in the scan bar's first group whose Tag(0)
    ''' equals VKey, ignoring case. The new text is Tag(1) followed by VValue, so a tile tagged
    ''' {"a", "Speed: "} given "3" shows "Speed: 3".
    ''' </summary>
    Private Sub ProjectScan_SetTileMentContent(ByVal VKey As String, ByVal VValue As String)
        Try
            For Each itemB As TileItem In VBase.ProjectScan_TileBar.Groups(0).Items
                ' Each tile's Tag must be a String array with at least two entries. Otherwise the
                ' cast or index throws, the catch logs it, and the tiles after it are not updated.
                If CType(itemB.Tag, String())(0).ToString.ToLower = VKey.ToLower Then
                    itemB.Elements(0).Text = CType(itemB.Tag, String())(1) & VValue
                End If
            Next
        Catch ex As Exception
            Mlog.WriteLog("工程_通用_设置窗口标题", ex, ElsaNix.Qt.Config.TextLog.ShowLogType.AllLog)
        End Try
    End Sub

#End Region

End Class
