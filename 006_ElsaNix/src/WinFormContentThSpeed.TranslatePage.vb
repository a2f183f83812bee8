' Builds the ProjectTh navigation page in one pass: panels, a circular gauge, a pie chart, two
' grids and a one-second timer, each stored in a VBase field so other methods can reach it later.
' Each DataTable it creates is registered in VBase.ProjectTh_InfoList under a key (List1,
' RightDetail, MasterDetail) and bound through its DefaultView, so later code fills the page by
' adding rows to those tables and refreshing the views. The gauge's label, range bar and scale are
' also kept in VBase so the shown number can be changed after setup. Layout depends on docking
' together with the order of Add and BringToFront calls. Any exception stops the build where it
' happens and is logged, and the controls added before that point stay on the page.
Imports DevExpress.XtraGauges.Core.Base
Imports DevExpress.XtraGauges.Core.Drawing
Imports DevExpress.XtraGauges.Win.Base
Imports DevExpress.XtraGauges.Win.Gauges.Circular
Imports DevExpress.XtraGrid.Views.Grid
Imports MultiLangDll.StringExtensions
Imports ElsaNix.QT.DevExpress_

Partial Public Class WinFormContentThSpeed
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Must run before any code reads the VBase ProjectTh_* control fields, because they are
    ''' created here. A second call adds another set of panels to the page and adds new entries
    ''' under the same three InfoList keys instead of replacing the old ones.
    ''' </summary>
    Private Sub ProjectTh_NavigationPageInitial()

        ' One Try wraps the whole build, so a failure at any step skips every step after it.
        Try

            ' Processes pending window messages between build stages. Any event handler that runs
            ' during one of these calls sees only the VBase fields assigned up to that point.
            Application.DoEvents()
            ' All shared controls are created before layout starts, because the docking steps
            ' below refer to them across panels.
            VBase.ProjectTh_Panel_Left = New DevExpress.XtraEditors.PanelControl()
            VBase.ProjectTh_Panel_Left_User = New DevExpress.Utils.Layout.TablePanel()
            VBase.ProjectTh_Panel_Left_FileList = New DevExpress.XtraEditors.XtraScrollableControl()
            VBase.ProjectTh_Panel_Right = New DevExpress.XtraEditors.PanelControl()
            VBase.ProjectTh_Panel_Right_GaugeControl = New DevExpress.XtraGauges.Win.GaugeControl()
            VBase.ProjectTh_Panel_Right_ChartControl = New DevExpress.XtraCharts.ChartControl()
            VBase.ProjectTh_Panel_Right_GridControl = New DevExpress.XtraGrid.GridControl()
            VBase.ProjectTh_Panel_Right_GridControl_Gridview = New DevExpress.XtraGrid.Views.Grid.GridView()
            VBase.ProjectTh_MasterGridControl = New DevExpress.XtraGrid.GridControl()
            ' The top panel is local and only reachable through the page's Controls collection.
            ' The table it hosts comes from ProjectTh_InitialTable.
            Dim ProjectTh_Panel_Top = New DevExpress.XtraEditors.PanelControl()

            VBase.ProjectTh_NavigationPage.Controls.Add(ProjectTh_Panel_Top)
            ProjectTh_Panel_Top.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
            ProjectTh_Panel_Top.Dock = DockStyle.Top
            ' Because the panel is docked Top, the 800 width is replaced by the docked width and
            ' only the 200 px height takes effect.
            ProjectTh_Panel_Top.Size = New Size(800, 200)
            ProjectTh_Panel_Top.Controls.Add(ProjectTh_InitialTable())
            Application.DoEvents()

            ' The timer is set to a 1000 ms interval but is not started here. System.Timers.Timer
            ' raises Elapsed on a thread-pool thread, so its handler has to marshal any control
            ' access back to the UI thread.
            VBase.ProjectTh_MasterTop_SpeedTimer = New System.Timers.Timer
            ' A default KeyValuePair holds Nothing as its key and 0 as its value until the timer
            ' logic replaces it.
            VBase.ProjectTh_MasterTop_SpeedTimerShow = New KeyValuePair(Of String, Integer)
            VBase.ProjectTh_MasterTop_SpeedTimer.Interval = 1000

            AddHandler VBase.ProjectTh_MasterTop_SpeedTimer.Elapsed, AddressOf ProjectTh_MasterTop_SpeedTimerElapsed
            Application.DoEvents()

            ' WinForms docks controls in reverse collection order, starting with the last one
            ' added. As added here, the Fill grid would be docked first and take the whole page,
            ' which is why it is brought to the front further down.
            VBase.ProjectTh_NavigationPage.Controls.Add(VBase.ProjectTh_Panel_Left)
            VBase.ProjectTh_NavigationPage.Controls.Add(VBase.ProjectTh_Panel_Right)
            VBase.ProjectTh_NavigationPage.Controls.Add(VBase.ProjectTh_MasterGridControl)
            ' Both side panels keep at least 250 px of width, so the centre grid shrinks first
            ' when the page is narrowed.
            VBase.ProjectTh_Panel_Left.MinimumSize = New Size(250, 100)
            VBase.ProjectTh_Panel_Left.Dock = DockStyle.Left
            VBase.ProjectTh_Panel_Left.Padding = New Padding(0, 25, 5, 0)
            VBase.ProjectTh_Panel_Right.MinimumSize = New Size(250, 100)
            VBase.ProjectTh_Panel_Right.Padding = New Padding(5, 0, 0, 0)
            VBase.ProjectTh_Panel_Right.Dock = DockStyle.Right
            VBase.ProjectTh_Panel_Right.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
            VBase.ProjectTh_MasterGridControl.Dock = DockStyle.Fill
            ' The gauge is placed at the top of the left panel even though its field name says
            ' Right. Its 150 px height comes from the Size set in the gauge block below.
            VBase.ProjectTh_Panel_Left.Controls.Add(VBase.ProjectTh_Panel_Right_GaugeControl)
            VBase.ProjectTh_Panel_Right_GaugeControl.Dock = DockStyle.Top
            Dim ProjectTh_Panel_Right_Left_Other = New DevExpress.XtraEditors.PanelControl()
            ProjectTh_Panel_Right_Left_Other.Padding = New Padding(0, 25, 0, 0)
            ProjectTh_Panel_Right_Left_Other.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
            VBase.ProjectTh_Panel_Left.Controls.Add(ProjectTh_Panel_Right_Left_Other)
            ProjectTh_Panel_Right_Left_Other.Dock = DockStyle.Fill
            ' BringToFront moves this panel to index 0, so it is docked last and fills whatever
            ' height the Top-docked gauge leaves free.
            ProjectTh_Panel_Right_Left_Other.BringToFront()
            ProjectTh_Panel_Right_Left_Other.Controls.Add(VBase.ProjectTh_Panel_Left_FileList)

            ' In the right panel the Bottom user table, the Top chart and the Fill grid share the
            ' height. The order set by the two BringToFront calls below makes the grid take the
            ' remaining space.
            VBase.ProjectTh_Panel_Right.Controls.Add(VBase.ProjectTh_Panel_Right_ChartControl)
            VBase.ProjectTh_Panel_Right.Controls.Add(VBase.ProjectTh_Panel_Right_GridControl)
            VBase.ProjectTh_Panel_Right.Controls.Add(VBase.ProjectTh_Panel_Left_User)
            VBase.ProjectTh_Panel_Right_ChartControl.Dock = DockStyle.Top
            VBase.ProjectTh_Panel_Right_ChartControl.BringToFront()
            VBase.ProjectTh_Panel_Left_User.Dock = DockStyle.Bottom
            VBase.ProjectTh_Panel_Right_GridControl.Dock = DockStyle.Fill
            ' After this call the order is grid, chart, user table. The user table docks first at
            ' the bottom, then the chart at the top, then the grid fills the middle.
            VBase.ProjectTh_Panel_Right_GridControl.BringToFront()
            VBase.ProjectTh_Panel_Left.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
            VBase.ProjectTh_Panel_Left_User.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
            VBase.ProjectTh_Panel_Right.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
            VBase.ProjectTh_Panel_Right_GaugeControl.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
            VBase.ProjectTh_Panel_Right_GridControl_Gridview.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder

            Application.DoEvents()

            ' These two labels are created here and passed to
            ' ProjectTh_NavigationPageInitial_AddUser, which places them in the user table. VBase
            ' keeps the references so they can be updated later.
            VBase.ProjectTh_VLeftUserButton = New DevExpress.XtraEditors.LabelControl
            VBase.ProjectTh_VLeftUserButtonAllowUseCount = New DevExpress.XtraEditors.LabelControl

            ' With AutoSize on, the Bottom-docked table's height follows whatever AddUser puts
            ' into it.
            VBase.ProjectTh_Panel_Left_User.AutoSize = True
            VBase.ProjectTh_Panel_Left_User.Appearance.BackColor = Color.Transparent

            ProjectTh_NavigationPageInitial_AddUser(VBase.ProjectTh_Panel_Left_User, VBase.ProjectTh_VLeftUserButton, VBase.ProjectTh_VLeftUserButtonAllowUseCount)

            Application.DoEvents()

            VBase.ProjectTh_Panel_Left_FileList.BackColor = Color.Black
            VBase.ProjectTh_Panel_Left_FileList.RightToLeft = RightToLeft.No
            VBase.ProjectTh_Panel_Left_FileList.Appearance.BackColor = Color.Transparent
            VBase.ProjectTh_Panel_Left_FileList.Appearance.Options.UseBackColor = True

            ' The file list container is handed to DocumentManager_WidgetView_Sort_Th, which
            ' receives the scrollable control it works on. The instance is kept in VBase.
            VBase.ProjectTh_DocumentManager_WidgetView_Sort_Th = New DocumentManager_WidgetView_Sort_Th(VBase.ProjectTh_Panel_Left_FileList)

            Application.DoEvents()

            With VBase.ProjectTh_Panel_Right_GaugeControl
                .BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
                ' The gauge colour scheme is applied to every element except ForeColor. The text
                ' colour of the label is therefore set explicitly per skin further down.
                .ColorScheme.TargetElements = TargetElement.All And Not TargetElement.ForeColor
                .Margin = New Padding(0)
                .LayoutPadding = New Thickness(6, 5, 6, 5)
                ' Later geometry is derived from this size, so it has to be set before the gauge
                ' parts are built. Changing it moves the bounds, the scale centre and the label
                ' position together.
                .Size = New Size(181, 150)
                .BackColor = Color.Transparent

                Dim milligramScale As CircularGauge = New CircularGauge()
                milligramScale.Name = "milligramScale"
                ' Bounds are inset 6 px on each side. With a 181x150 control this gives a 169x138
                ' area starting at (6,6).
                milligramScale.Bounds = New Rectangle(6, 6, .Size.Width - 12, .Size.Height - 12)

                Dim milligramRangeBar As ArcScaleRangeBarComponent = New ArcScaleRangeBarComponent()
                milligramRangeBar.Name = "milligramRangeBar"
                ' Running from 0 to 360 degrees with the anchor at 0 makes the range bar a full
                ' ring drawn from the scale's minimum.
                milligramRangeBar.AnchorValue = 0.0F
                milligramRangeBar.StartAngle = 0F
                milligramRangeBar.EndAngle = 360F
                milligramRangeBar.StartOffset = 75F
                milligramRangeBar.EndOffset = 10F
                milligramRangeBar.ZOrder = -10
                milligramRangeBar.Value = 1.0F
                milligramRangeBar.RoundedCaps = True
                milligramRangeBar.ShowBackground = True

                ' The shared skin routine fills each gradient brush, and then its EndPoint is set
                ' to (10,10). Each of the three appearances gets its own brush instance.
                Dim rangeBarLinearBrush As LinearGradientBrushObject = New LinearGradientBrushObject()
                SkinCommon.WinFormSpeedTh_ThLine(rangeBarLinearBrush)
                rangeBarLinearBrush.EndPoint = New PointF2D(10, 10)

                milligramRangeBar.AppearanceRangeBar.BackgroundBrush = rangeBarLinearBrush

                rangeBarLinearBrush = New LinearGradientBrushObject()
                SkinCommon.WinFormSpeedTh_ThLine(rangeBarLinearBrush)
                rangeBarLinearBrush.EndPoint = New PointF2D(10, 10)
                milligramRangeBar.AppearanceRangeBar.BorderBrush = rangeBarLinearBrush

                rangeBarLinearBrush = New LinearGradientBrushObject()
                SkinCommon.WinFormSpeedTh_ThLine(rangeBarLinearBrush)
                rangeBarLinearBrush.EndPoint = New PointF2D(10, 10)
                milligramRangeBar.AppearanceRangeBar.ContentBrush = rangeBarLinearBrush

                Dim arcScaleComponent4 As ArcScaleComponent = New ArcScaleComponent()
                arcScaleComponent4.Name = "arcScaleComponent4"
                ' The scale centre is half the control size. For 181x150, VB's / operator gives
                ' the Double values 90.5 and 75.
                arcScaleComponent4.Center = New PointF2D(.Size.Width / 2, .Size.Height / 2)
                arcScaleComponent4.EndAngle = 360F
                arcScaleComponent4.RadiusX = 100.0F
                arcScaleComponent4.RadiusY = 100.0F
                arcScaleComponent4.StartAngle = 0F
                arcScaleComponent4.ZOrder = 0
                ' With zero major and minor ticks the scale draws no tick marks, so only the ring
                ' and the label are visible.
                arcScaleComponent4.MajorTickCount = 0
                arcScaleComponent4.MinorTickCount = 0
                ' The scale spans 0 to 100 and starts at 20. The range bar is attached to this
                ' scale on the next assignment.
                arcScaleComponent4.MaxValue = 100.0F
                arcScaleComponent4.Value = 20.0F
                milligramRangeBar.ArcScale = arcScaleComponent4

                Dim label3 As LabelComponent = New LabelComponent()
                With label3
                    .Name = "label3"
                    .Size = New SizeF(140.0F, 60.0F)
                    ' The label sits at the same centre point as the scale, so the number appears
                    ' in the middle of the ring.
                    .Position = New PointF2D(VBase.ProjectTh_Panel_Right_GaugeControl.Size.Width / 2, VBase.ProjectTh_Panel_Right_GaugeControl.Size.Height / 2)
                    .ZOrder = -1001
                    ' The label starts at "0". Later code changes it through
                    ' VBase.ProjectTh_Panel_Right_LabelComponent1.
                    .Text = "0"
                    Dim textLinearBrush As LinearGradientBrushObject = New LinearGradientBrushObject()
                    textLinearBrush.StartPoint = New PointF2D(0, 0)

                    ' Skin indexes 0, 1 and 2 each get a solid colour, because start and end
                    ' colours are equal. Any other MSkinIndex value leaves the brush colours
                    ' unset.
                    Select Case MSkinIndex
                        Case 0
                            textLinearBrush.StartColor = System.Drawing.Color.FromArgb(152, 121, 212)
                            textLinearBrush.EndColor = System.Drawing.Color.FromArgb(152, 121, 212)
                        Case 1
                            textLinearBrush.StartColor = Color.Black
                            textLinearBrush.EndColor = Color.Black
                        Case 2
                            textLinearBrush.StartColor = Color.White
                            textLinearBrush.EndColor = Color.White
                    End Select


                    textLinearBrush.EndPoint = New PointF2D(10, 10)
                    .AppearanceText.TextBrush = textLinearBrush
                    .AppearanceText.Font = New Font("Segoe UI", 27.75F)
                End With

                ' The label, scale and range bar are all added to the same CircularGauge, and that
                ' gauge is then added to the control.
                milligramScale.Labels.Add(label3)
                milligramScale.Scales.Add(arcScaleComponent4)
                milligramScale.RangeBars.Add(milligramRangeBar)
                .Gauges.Add(milligramScale)

                ' These references are the only handles other methods have on the gauge parts,
                ' because the local variables go out of scope when the block ends.
                VBase.ProjectTh_Panel_Right_LabelComponent1 = label3
                VBase.ProjectTh_Panel_Right_ArcScaleRangeBarComponent1 = milligramRangeBar
                VBase.ProjectTh_Panel_Right_ArcScaleComponent1 = arcScaleComponent4

            End With

            Application.DoEvents()

            ' tmps is reused for each of the three tables, and it always refers to the table most
            ' recently fetched from InfoList.
            Dim tmps As DataTable

            With VBase.ProjectTh_Panel_Right_ChartControl
                .BorderOptions.Visibility = DevExpress.Utils.DefaultBoolean.False
                .EmptyChartText.EnableAntialiasing = DevExpress.Utils.DefaultBoolean.False
                .Legend.Name = "Legend 1"
                .Legend.Visibility = DevExpress.Utils.DefaultBoolean.False
                .Name = "chartControl1"
                .PaletteName = "Oriel"
                Dim series1 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
                Dim pieSeriesView1 As DevExpress.XtraCharts.PieSeriesView = New DevExpress.XtraCharts.PieSeriesView()
                Dim pieGrowUpAnimation1 As DevExpress.XtraCharts.PieGrowUpAnimation = New DevExpress.XtraCharts.PieGrowUpAnimation()
                Dim quarticEasingFunction1 As DevExpress.XtraCharts.QuarticEasingFunction = New DevExpress.XtraCharts.QuarticEasingFunction()

                series1.CrosshairContentShowMode = DevExpress.XtraCharts.CrosshairContentShowMode.Default
                series1.Label.ResolveOverlappingMode = DevExpress.XtraCharts.ResolveOverlappingMode.Default
                ' {A} shows the point's argument (the DateTime column) and {VP:p0} shows its share
                ' of the total as a whole-number percent. For example, counts of 1 and 3 give
                ' labels ending in 25% and 75%.
                series1.Label.TextPattern = "{A} - {VP:p0}"
                series1.ToolTipEnabled = DevExpress.Utils.DefaultBoolean.True
                quarticEasingFunction1.EasingMode = DevExpress.XtraCharts.EasingMode.EaseInOut
                pieGrowUpAnimation1.EasingFunction = quarticEasingFunction1
                pieSeriesView1.Animation = pieGrowUpAnimation1
                series1.View = pieSeriesView1
                ' The chart holds only series1, so Series(0) below refers to this pie series.
                .SeriesSerializable = New DevExpress.XtraCharts.Series() {series1}
                .ToolTipEnabled = DevExpress.Utils.DefaultBoolean.True
                .ToolTipOptions.ShowForSeries = True
                .PaletteName = "Oriel"
                .SelectionMode = DevExpress.XtraCharts.ElementSelectionMode.None
                .BackColor = Color.Transparent


                ' List1 backs the pie chart. Its columns are added to the table that InfoListGet
                ' returns for this key before that table is bound.
                VBase.ProjectTh_InfoList.Add(New KeyValuePair(Of String, DataTable)("List1", New DataTable))

                tmps = VBase.ProjectTh_InfoListGet("List1")
                ' Only DateTime, ProccessCount and Color are mapped to the chart. The other
                ' columns are carried in the table without being bound here.
                tmps.Columns.Add("TimeHH:mm:ss", GetType(String))
                tmps.Columns.Add("DateTime", GetType(String))
                tmps.Columns.Add("ProccessCount", GetType(Int32))
                tmps.Columns.Add("Color", GetType(String))
                tmps.Columns.Add("LabelTime", GetType(Int32))
                tmps.Columns.Add("ShowOK", GetType(Boolean))

                ' Binding to DefaultView means rows added to the table later show up in the chart
                ' once it refreshes.
                .DataSource = tmps.DefaultView

                .Series(0).ArgumentDataMember = "DateTime"
                .Series(0).ValueScaleType = DevExpress.XtraCharts.ScaleType.Numerical
                .Series(0).ValueDataMembers.AddRange(New String() {"ProccessCount"})
                ' Each point's colour is read from the Color column of its row instead of from the
                ' Oriel palette.
                .Series(0).ColorDataMember = "Color"
                .ToolTipOptions.ShowForPoints = False

                .RefreshData()

            End With

            Application.DoEvents()

            With VBase.ProjectTh_Panel_Right_GridControl

                ' The view has to be registered and set as MainView before the DataSource is
                ' assigned, so that binding builds columns in this view.
                .ViewCollection.Add(VBase.ProjectTh_Panel_Right_GridControl_Gridview)
                .FocusedView = VBase.ProjectTh_Panel_Right_GridControl_Gridview
                .MainView = VBase.ProjectTh_Panel_Right_GridControl_Gridview
                .BackColor = Color.Transparent
                .Dock = DockStyle.Fill
                .BringToFront()

            End With

            With VBase.ProjectTh_Panel_Right_GridControl_Gridview
                .Columns.Clear()
                .RowHeight = 30
                .RowSeparatorHeight = 0
                .Appearance.Row.GradientMode = Drawing2D.LinearGradientMode.Horizontal

                .FixedLineWidth = 0
                .BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
                .FocusRectStyle = DrawFocusRectStyle.None
                .ViewCaptionHeight = 0

                ' AutoPopulateColumns lets the grid create its columns from the bound table. The
                ' Columns lookups further down depend on this.
                .OptionsBehavior.AutoPopulateColumns = True
                .OptionsCustomization.AllowFilter = False
                .OptionsCustomization.AllowGroup = False
                .OptionsCustomization.AllowQuickHideColumns = False
                .OptionsCustomization.AllowMergedGrouping = DevExpress.Utils.DefaultBoolean.False
                .OptionsCustomization.AllowRowSizing = False

                .OptionsMenu.EnableColumnMenu = False
                .OptionsMenu.EnableFooterMenu = False
                .OptionsMenu.EnableGroupPanelMenu = False
                .OptionsMenu.ShowAutoFilterRowItem = False
                .OptionsSelection.MultiSelectMode = GridMultiSelectMode.RowSelect

                .OptionsMenu.ShowFooterItem = False

                .OptionsBehavior.Editable = False
                .OptionsView.ShowGroupPanel = False
                .OptionsView.ShowVerticalLines = DevExpress.Utils.DefaultBoolean.False
                .OptionsView.ShowHorizontalLines = DevExpress.Utils.DefaultBoolean.False
                .OptionsView.ShowPreviewRowLines = DevExpress.Utils.DefaultBoolean.True
                .OptionsView.ShowIndicator = False

                .OptionsView.RowAutoHeight = False
                .OptionsView.EnableAppearanceOddRow = False
                ' Column headers are hidden, so the captions set later only matter if headers are
                ' turned back on.
                .OptionsView.ShowColumnHeaders = False

                ' Only skin 0 gets the purple row, focus and selection colours. Other skins keep
                ' the default appearance of the view.
                If MSkinIndex = 0 Then
                    .Appearance.Row.ForeColor = System.Drawing.Color.FromArgb(148, 118, 204)
                    .Appearance.FocusedCell.ForeColor = Color.White
                    .Appearance.SelectedRow.ForeColor = Color.White
                    .Appearance.HeaderPanel.ForeColor = Color.White

                    .Appearance.FocusedCell.BackColor = System.Drawing.Color.FromArgb(148, 118, 204)
                    .Appearance.FocusedCell.BackColor2 = System.Drawing.Color.FromArgb(148, 118, 204)
                    .Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(148, 118, 204)
                    .Appearance.SelectedRow.BackColor2 = System.Drawing.Color.FromArgb(148, 118, 204)

                    .Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(148, 118, 204)
                    .Appearance.FocusedRow.BackColor2 = System.Drawing.Color.FromArgb(148, 118, 204)
                End If

            End With

            ' RightDetail is a two-column key/text table shown in the right grid. SecondText stays
            ' in the data but is hidden in the view.
            VBase.ProjectTh_InfoList.Add(New KeyValuePair(Of String, DataTable)("RightDetail", New DataTable))

            tmps = VBase.ProjectTh_InfoListGet("RightDetail")
            tmps.Columns.Add("Key", GetType(String))
            tmps.Columns.Add("SecondText", GetType(String))

            ' Vertical scrolling is turned off, so rows beyond the grid's height are not reachable
            ' by scrolling.
            VBase.ProjectTh_Panel_Right_GridControl_Gridview.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Never
            ' The DataSource comes from a fresh InfoListGet lookup rather than from tmps. Both
            ' refer to the RightDetail entry.
            VBase.ProjectTh_Panel_Right_GridControl.DataSource = VBase.ProjectTh_InfoListGet("RightDetail").DefaultView
            VBase.ProjectTh_Panel_Right_GridControl_Gridview.RefreshData()

            ' This lookup must come after binding and RefreshData, because columns exist only
            ' after auto-population. If a column is missing, the lookup yields Nothing and the
            ' resulting exception ends the build in the Catch block.
            VBase.ProjectTh_Panel_Right_GridControl_Gridview.Columns("SecondText").Visible = False
            ' Columns(0) is the Key column, because Key was the first column added to the table.
            VBase.ProjectTh_Panel_Right_GridControl_Gridview.Columns(0).Caption = Mu("項目")

            Application.DoEvents()

            ' The master grid gets its own new GridView, and VBase keeps it under the field name
            ' ProjectTh_MasterGridcControl_Gridview.
            VBase.ProjectTh_MasterGridcControl_Gridview = New GridView
            VBase.ProjectTh_MasterGridControl.ViewCollection.Add(VBase.ProjectTh_MasterGridcControl_Gridview)
            VBase.ProjectTh_MasterGridControl.FocusedView = VBase.ProjectTh_MasterGridcControl_Gridview
            VBase.ProjectTh_MasterGridControl.MainView = VBase.ProjectTh_MasterGridcControl_Gridview

            ' Moving the Fill grid to index 0 makes WinForms dock it last. The left and right
            ' panels and the top panel claim their space first, and the grid fills the centre.
            VBase.ProjectTh_MasterGridControl.BringToFront()
            VBase.ProjectTh_MasterGridControl.BackColor = Color.Transparent

            With VBase.ProjectTh_MasterGridcControl_Gridview
                .Columns.Clear()
                .RowHeight = 30
                .RowSeparatorHeight = 0
                .Appearance.Row.GradientMode = Drawing2D.LinearGradientMode.Horizontal

                .FixedLineWidth = 0
                .BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
                .FocusRectStyle = DrawFocusRectStyle.None
                .ViewCaptionHeight = 0

                .OptionsBehavior.AutoPopulateColumns = True
                .OptionsCustomization.AllowFilter = False
                .OptionsCustomization.AllowGroup = False
                .OptionsCustomization.AllowQuickHideColumns = False
                .OptionsCustomization.AllowMergedGrouping = DevExpress.Utils.DefaultBoolean.False
                .OptionsCustomization.AllowRowSizing = False

                .OptionsMenu.EnableColumnMenu = False
                .OptionsMenu.EnableFooterMenu = False
                .OptionsMenu.EnableGroupPanelMenu = False
                .OptionsMenu.ShowAutoFilterRowItem = False
                .OptionsSelection.MultiSelectMode = GridMultiSelectMode.RowSelect
                .OptionsMenu.ShowFooterItem = False

                .OptionsBehavior.Editable = False
                .OptionsView.ShowGroupPanel = False
                .OptionsView.ShowVerticalLines = DevExpress.Utils.DefaultBoolean.False
                .OptionsView.ShowHorizontalLines = DevExpress.Utils.DefaultBoolean.False
                .OptionsView.ShowPreviewRowLines = DevExpress.Utils.DefaultBoolean.True
                .OptionsView.ShowIndicator = False
                .OptionsView.RowAutoHeight = False
                ' Unlike the right grid, alternating odd-row styling is enabled here, so rows
                ' alternate between the Row and OddRow colours.
                .OptionsView.EnableAppearanceOddRow = True
                .OptionsView.ShowColumnHeaders = False

                If MSkinIndex = 0 Then

                    .Appearance.Row.ForeColor = System.Drawing.Color.FromArgb(148, 118, 204)

                    .Appearance.Row.BackColor = Color.White
                    .Appearance.Row.BackColor2 = Color.White

                    ' OddRow.BackColor is assigned several times, and the last value, 245,244,244,
                    ' is the one that stays. Under skin 0 this gives white rows alternating with
                    ' light grey.
                    .Appearance.OddRow.BackColor = System.Drawing.Color.FromArgb(148, 118, 204)
                    .Appearance.OddRow.BackColor = Color.White
                    .Appearance.OddRow.BackColor2 = Color.White

                    .Appearance.OddRow.BackColor = System.Drawing.Color.FromArgb(245, 244, 244)
                    .Appearance.OddRow.BackColor2 = System.Drawing.Color.FromArgb(245, 244, 244)

                    .Appearance.FocusedCell.ForeColor = Color.White
                    .Appearance.SelectedRow.ForeColor = Color.White
                    .Appearance.HeaderPanel.ForeColor = Color.White

                    .Appearance.FocusedCell.BackColor = System.Drawing.Color.FromArgb(148, 118, 204)
                    .Appearance.FocusedCell.BackColor2 = System.Drawing.Color.FromArgb(148, 118, 204)
                    .Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(148, 118, 204)
                    .Appearance.SelectedRow.BackColor2 = System.Drawing.Color.FromArgb(148, 118, 204)

                    .Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(148, 118, 204)
                    .Appearance.FocusedRow.BackColor2 = System.Drawing.Color.FromArgb(148, 118, 204)

                End If

                ' The RowStyle handler runs as each row is painted and can override the appearance
                ' colours set above for individual rows.
                AddHandler VBase.ProjectTh_MasterGridcControl_Gridview.RowStyle, AddressOf ProjectTh_MasterGridcControl_Gridview_RowStyle

            End With

            ' MasterDetail uses the same Key/SecondText layout as RightDetail and is bound to the
            ' centre grid.
            VBase.ProjectTh_InfoList.Add(New KeyValuePair(Of String, DataTable)("MasterDetail", New DataTable))
            tmps = VBase.ProjectTh_InfoListGet("MasterDetail")
            tmps.Columns.Add("Key", GetType(String))
            tmps.Columns.Add("SecondText", GetType(String))

            VBase.ProjectTh_MasterGridControl.DataSource = VBase.ProjectTh_InfoListGet("MasterDetail").DefaultView
            VBase.ProjectTh_MasterGridcControl_Gridview.RefreshData()

            ' The same ordering rule applies as for the right grid: SecondText must already have
            ' been auto-created when it is hidden.
            VBase.ProjectTh_MasterGridcControl_Gridview.Columns("SecondText").Visible = False
            VBase.ProjectTh_MasterGridcControl_Gridview.Columns(0).Caption = Mu("項目")

            Application.DoEvents()
            ' Here scrolling is disabled after binding, while the right grid disables it before
            ' binding.
            VBase.ProjectTh_MasterGridcControl_Gridview.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Never

        Catch ex As Exception

            ' The exception is logged under this method's name and not rethrown. The caller
            ' continues with a page that may be only partly built, and some VBase fields may still
            ' be Nothing.
            Mlog.WriteLog("ProjectTh_NavigationPageInitial", ex, Qt.Config.TextLog.ShowLogType.Normal)

        End Try

    End Sub

End Class
