' Builds the speed-test navigation page in one pass: a fixed-height table strip on top, a left
' column with a circular gauge above a scrollable file list, a right column with a pie chart, a
' host grid and a bottom table panel, and a master host grid filling the space between them. Each
' visual part is stored in VBase so code outside this method can reach it, and three DataTables
' ("SystemInfo", "SystemList", "MasterList") are registered in VBase.ProjectTh_InfoList and bound
' to the chart and the two grids. A one-second System.Timers.Timer is created and wired to
' ProjectTh_MasterTop_SpeedTimerElapsed but not started here. Any exception while building is
' written to the log and the page is left as far as it got.
Imports System.Net
Imports System.Net.Http
Imports System.Net.Sockets
Imports System.Threading
Imports DevExpress.Utils.Layout
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTreeList
Imports MultiLangDll.StringExtensions
Imports Newtonsoft.Json.Linq
Imports ElsaNix.Qt.Http
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGauges.Base
Imports DevExpress.XtraGauges.Core.Base
Imports DevExpress.XtraGauges.Win
Imports DevExpress.XtraGauges.Win.Base
Imports DevExpress.XtraGauges.Win.Gauges.Circular
Imports DevExpress.XtraCharts
Imports DevExpress.XtraGauges.Core.Drawing
Imports DevExpress.XtraGauges.Core.Model
Imports DevExpress.Utils
Imports System.Timers
Imports System.Drawing.Drawing2D
Imports DevExpress.XtraBars.Docking
Imports DevExpress.Utils.Svg
Partial Public Class WinFormContentThSpeed
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Must run once before anything reads the VBase controls or the InfoList tables. A second call
    ''' would add duplicate controls to the page and a second entry under each table key.
    ''' </summary>
    Private Sub ProjectTh_NavigationPageInitialBak()
        Try
            ' Sets the form's padding (left, top, right, bottom) so docked children keep a small
            ' gap from its edges, with slightly more space at the top.
            MyBase.Padding = New System.Windows.Forms.Padding(2, 4, 2, 2)
            VBase.ProjectTh_Panel_Left = New DevExpress.XtraEditors.PanelControl()
            VBase.ProjectTh_Panel_Left_User = New DevExpress.Utils.Layout.TablePanel()
            VBase.ProjectTh_Panel_Left_FileList = New XtraScrollableControl()
            VBase.ProjectTh_Panel_Right = New DevExpress.XtraEditors.PanelControl()
            VBase.ProjectTh_Panel_Right_GaugeControl = New GaugeControl()
            VBase.ProjectTh_Panel_Right_ChartControl = New ChartControl()
            VBase.ProjectTh_Panel_Right_GridControl = New GridControl()
            VBase.ProjectTh_Panel_Right_GridControl_Gridview = New GridView()
            VBase.ProjectTh_MasterGridControl = New GridControl()

            ' The host panel is docked to the top with a fixed 200-pixel height. It is added
            ' before the left, right and master controls, so WinForms docks it after them in
            ' z-order and its strip takes its share of the page first.
            Dim Table As New DevExpress.XtraEditors.PanelControl
            VBase.ProjectTh_NavigationPage.Controls.Add(Table)
            Table.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
            Table.Dock = DockStyle.Top
            Table.Size = New Size(800, 200)
            Table.Controls.Add(ProjectTh_InitialTable())
            ' Pumps pending window messages so the top strip can paint before the rest of the page
            ' is built. Event handlers may run re-entrantly during this call.
            Application.DoEvents()

            ' System.Timers.Timer raises Elapsed on a thread-pool thread unless a
            ' SynchronizingObject is set, so the handler cannot touch these controls directly
            ' without marshalling to the UI thread.
            VBase.ProjectTh_MasterTop_SpeedTimer = New System.Timers.Timer()
            VBase.ProjectTh_MasterTop_SpeedTimerShow = New KeyValuePair(Of String, Integer)
            ' The interval is 1000 ms, so once the timer is enabled elsewhere the handler fires
            ' roughly once per second. Enabled stays False after construction.
            VBase.ProjectTh_MasterTop_SpeedTimer.Interval = 1000
            AddHandler VBase.ProjectTh_MasterTop_SpeedTimer.Elapsed, New ElapsedEventHandler(AddressOf ProjectTh_MasterTop_SpeedTimerElapsed)

            ' The order of these three adds matters for docking. The left and right panels take
            ' their widths first, and the master grid, later moved to the front, fills the
            ' remaining centre.
            VBase.ProjectTh_NavigationPage.Controls.Add(VBase.ProjectTh_Panel_Left)
            VBase.ProjectTh_NavigationPage.Controls.Add(VBase.ProjectTh_Panel_Right)
            VBase.ProjectTh_NavigationPage.Controls.Add(VBase.ProjectTh_MasterGridControl)

            ' The minimum size of 250×100 keeps each side column from collapsing when the form
            ' shrinks.
            VBase.ProjectTh_Panel_Left.MinimumSize = New Size(250, 100)
            VBase.ProjectTh_Panel_Left.Dock = DockStyle.Left
            VBase.ProjectTh_Panel_Left.Padding = New System.Windows.Forms.Padding(0, 25, 5, 0)

            VBase.ProjectTh_Panel_Right.MinimumSize = New Size(250, 100)
            VBase.ProjectTh_Panel_Right.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
            VBase.ProjectTh_Panel_Right.Dock = DockStyle.Right

            ' Fill docking only gets the leftover area if this control is front-most among its
            ' docked siblings. BringToFront further down guarantees that.
            VBase.ProjectTh_MasterGridControl.Dock = DockStyle.Fill

            ' The gauge is docked to the top of the left column, and the fill panel added next
            ' takes the space below it.
            VBase.ProjectTh_Panel_Left.Controls.Add(VBase.ProjectTh_Panel_Right_GaugeControl)
            VBase.ProjectTh_Panel_Right_GaugeControl.Dock = DockStyle.Top
            Dim tempPanel As New DevExpress.XtraEditors.PanelControl
            tempPanel.Padding = New System.Windows.Forms.Padding(0, 25, 0, 0)
            tempPanel.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
            VBase.ProjectTh_Panel_Left.Controls.Add(tempPanel)
            tempPanel.Dock = DockStyle.Fill
            ' Moving the fill panel to the front makes it dock last, so it takes only the area
            ' under the top-docked gauge instead of overlapping it.
            tempPanel.BringToFront()
            tempPanel.Controls.Add(VBase.ProjectTh_Panel_Left_FileList)

            ' Inside the right column the chart docks to the top and the table panel to the
            ' bottom. The grid is brought to the front so it fills what remains between them.
            VBase.ProjectTh_Panel_Right.Controls.Add(VBase.ProjectTh_Panel_Right_ChartControl)
            VBase.ProjectTh_Panel_Right.Controls.Add(VBase.ProjectTh_Panel_Right_GridControl)
            VBase.ProjectTh_Panel_Right.Controls.Add(VBase.ProjectTh_Panel_Left_User)
            VBase.ProjectTh_Panel_Right_ChartControl.Dock = DockStyle.Top
            VBase.ProjectTh_Panel_Right_ChartControl.BringToFront()
            VBase.ProjectTh_Panel_Left_User.Dock = DockStyle.Bottom
            VBase.ProjectTh_Panel_Right_GridControl.Dock = DockStyle.Fill
            VBase.ProjectTh_Panel_Right_GridControl.BringToFront()


            VBase.ProjectTh_Panel_Left.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
            VBase.ProjectTh_Panel_Left_User.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
            VBase.ProjectTh_Panel_Right.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
            VBase.ProjectTh_Panel_Right_GaugeControl.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
            VBase.ProjectTh_Panel_Right_GridControl_Gridview.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder

            ' The file list is painted black at control level while its DevExpress appearance is
            ' transparent with UseBackColor on. The appearance setting governs what DevExpress
            ' paints.
            VBase.ProjectTh_Panel_Left_FileList.BackColor = Color.Black
            VBase.ProjectTh_Panel_Left_FileList.RightToLeft = RightToLeft.No
            VBase.ProjectTh_Panel_Left_FileList.Appearance.BackColor = Color.Transparent
            VBase.ProjectTh_Panel_Left_FileList.Appearance.Options.UseBackColor = True


            ' Receives the file list container, so it must be constructed after that control
            ' exists and is placed in the layout.
            VBase.ProjectTh_DocumentManager_WidgetView_Sort_Th = New ElsaNix.QT.DevExpress_.DocumentManager_WidgetView_Sort_Th(VBase.ProjectTh_Panel_Left_FileList)


            '监视器
            With VBase.ProjectTh_Panel_Right_GaugeControl

                .BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
                ' Only range bars and labels follow the control's color scheme. The explicit
                ' gradient brushes below define the other colors.
                .ColorScheme.TargetElements = TargetElement.RangeBar Or TargetElement.Label
                .Margin = New System.Windows.Forms.Padding(0)
                .LayoutPadding = New Thickness(6, 5, 6, 5)
                .Size = New Size(181, 150)
                .BackColor = Color.Transparent
                ' Create the circular gauge and add it to the gaugeControl.
                Dim CircularGauge As CircularGauge = New CircularGauge() With {.Name = "styledGauge", .Bounds = New Rectangle(6, 6, VBase.ProjectTh_Panel_Right_GaugeControl.Size.Width - 12, VBase.ProjectTh_Panel_Right_GaugeControl.Size.Height - 12)}

                ' The bar spans a full 0–360° arc, anchored at 0 and starting at value 1.
                ' StartOffset and EndOffset set its inner and outer edges within the scale radius
                ' of 100, so it draws as a thick ring.
                Dim rangeBar As ArcScaleRangeBarComponent = New ArcScaleRangeBarComponent() With {.Name = "rangeBar", .AnchorValue = 0.0F, .StartAngle = 0.0F, .EndAngle = 360.0F, .StartOffset = 75, .EndOffset = 10, .ZOrder = -10, .Value = 1, .RoundedCaps = True, .ShowBackground = True}
                Dim rangeBarBrush As LinearGradientBrushObject = New LinearGradientBrushObject()

                ' The same skin helper fills three separate brush objects, one each for the
                ' background, border and content. A fresh instance is created for each slot so no
                ' brush object is shared between them.
                SkinCommon.WinFormSpeedTh_ThLine(rangeBarBrush)
                rangeBarBrush.EndPoint = New PointF2D(10, 10)
                rangeBar.AppearanceRangeBar.BackgroundBrush = rangeBarBrush

                rangeBarBrush = New LinearGradientBrushObject()

                SkinCommon.WinFormSpeedTh_ThLine(rangeBarBrush)
                rangeBarBrush.EndPoint = New PointF2D(10, 10)
                rangeBar.AppearanceRangeBar.BorderBrush = rangeBarBrush

                rangeBarBrush = New LinearGradientBrushObject()

                SkinCommon.WinFormSpeedTh_ThLine(rangeBarBrush)
                rangeBarBrush.EndPoint = New PointF2D(10, 10)
                rangeBar.AppearanceRangeBar.ContentBrush = rangeBarBrush

                ' Create a circular arc scale, and add it to the circular gauge.
                Dim scale As ArcScaleComponent = New ArcScaleComponent() With {.Name = "scale", .Center = New PointF2D(VBase.ProjectTh_Panel_Right_GaugeControl.Size.Width / 2, VBase.ProjectTh_Panel_Right_GaugeControl.Size.Height / 2), .EndAngle = 360, .RadiusX = 100, .RadiusY = 100, .StartAngle = 0, .ZOrder = 0, .MajorTickCount = 0, .MinorTickCount = 0, .MaxValue = 100, .Value = 20}
                ' Binding the bar to the scale maps its Value onto the scale's 0–100 range around
                ' the full circle. A bar value of 50 therefore covers half the ring.
                rangeBar.ArcScale = scale


                Dim speedLabel As LabelComponent = New DevExpress.XtraGauges.Win.Base.LabelComponent()
                With speedLabel
                    .Name = "speedValue"
                    .Size = New SizeF(140, 60)
                    ' The label sits at the gauge control's centre. With the 181×150 size set
                    ' above, that is (90.5, 75), the same point used as the scale centre, so the
                    ' text lands inside the ring.
                    .Position = New PointF2D(VBase.ProjectTh_Panel_Right_GaugeControl.Size.Width / 2, VBase.ProjectTh_Panel_Right_GaugeControl.Size.Height / 2)
                    ' The very low ZOrder places the text in a different draw layer from the bar
                    ' (-10) and the scale (0), which keeps the number readable over the ring.
                    .ZOrder = -1001
                    .Text = ""
                    rangeBarBrush = New LinearGradientBrushObject()
                    rangeBarBrush.StartPoint = New PointF2D(0, 0)
                    ' Picks the speed text color by skin. Index 0 uses a purple tone, 1 uses black
                    ' and 2 uses white. Any other index leaves the brush colors at their defaults.
                    Select Case MSkinIndex
                        Case 0
                            rangeBarBrush.StartColor = Color.FromArgb(152, 121, 212)
                            rangeBarBrush.EndColor = Color.FromArgb(152, 121, 212)
                        Case 1
                            rangeBarBrush.StartColor = Color.Black
                            rangeBarBrush.EndColor = Color.Black
                        Case 2
                            rangeBarBrush.StartColor = Color.White
                            rangeBarBrush.EndColor = Color.White
                    End Select
                    rangeBarBrush.EndPoint = New PointF2D(10, 10)
                    .AppearanceText.TextBrush = rangeBarBrush
                    .AppearanceText.Font = New Font("", 27.75F)
                End With


                ' Label, scale and bar are added to the gauge before the gauge joins the control,
                ' so they render together from the first paint.
                CircularGauge.Labels.Add(speedLabel)
                CircularGauge.Scales.Add(scale)
                CircularGauge.RangeBars.Add(rangeBar)
                .Gauges.Add(CircularGauge)

                ' These references let the speed value, bar and scale be changed after this method
                ' returns, without searching the gauge's collections by name.
                VBase.ProjectTh_Panel_Right_LabelComponent1 = speedLabel
                VBase.ProjectTh_Panel_Right_ArcScaleRangeBarComponent1 = rangeBar
                VBase.ProjectTh_Panel_Right_ArcScaleComponent1 = scale

            End With

            With VBase.ProjectTh_Panel_Right_ChartControl

                ' Set various chart options.
                .BorderOptions.Visibility = DefaultBoolean.False
                .EmptyChartText.EnableAntialiasing = DefaultBoolean.False
                .Legend.Name = "Default Legend"
                .Legend.Visibility = DefaultBoolean.False
                .Name = "styledChart"
                ' The palette is set here and again after the With block. The value is the same,
                ' so the repeated assignment does not change it.
                .PaletteName = "Retro"


                Dim speedRateSeries As Series = New Series()
                Dim view As PieSeriesView = New PieSeriesView()
                Dim animation As PieGrowUpAnimation = New PieGrowUpAnimation()
                Dim eas As QuarticEasingFunction = New QuarticEasingFunction()

                speedRateSeries.CrosshairContentShowMode = CrosshairContentShowMode.Default
                speedRateSeries.Label.ResolveOverlappingMode = ResolveOverlappingMode.Default
                ' The Val column is Integer, so points are always whole numbers. A value of 12
                ' shows as "12 Mbps", and "0.##" adds no decimals for integers.
                speedRateSeries.Label.TextPattern = "{V:0.##} Mbps"
                speedRateSeries.ToolTipEnabled = DevExpress.Utils.DefaultBoolean.True
                eas.EasingMode = EasingMode.EaseInOut
                animation.EasingFunction = eas
                view.Animation = animation
                speedRateSeries.View = view

                ' Only one series exists, so Series(0) below always refers to this pie series.
                .SeriesSerializable = New Series() {speedRateSeries}
            End With
            VBase.ProjectTh_Panel_Right_ChartControl.ToolTipEnabled = DevExpress.Utils.DefaultBoolean.True
            VBase.ProjectTh_Panel_Right_ChartControl.ToolTipOptions.ShowForSeries = True
            VBase.ProjectTh_Panel_Right_ChartControl.PaletteName = "Retro"
            VBase.ProjectTh_Panel_Right_ChartControl.SelectionMode = ElementSelectionMode.None

            VBase.ProjectTh_Panel_Right_ChartControl.BackColor = Color.Transparent


            ' Each table is registered by key first and then fetched back through
            ' ProjectTh_InfoListGet. The lookup must come after the Add, or there would be nothing
            ' to fetch under that key.
            VBase.ProjectTh_InfoList.Add(New KeyValuePair(Of String, DataTable)("SystemInfo", New DataTable))

            Dim _Data = VBase.ProjectTh_InfoListGet("SystemInfo")

            ' Only Arg, Val and Color are bound to the chart below. Key, Sort and Active are kept
            ' in the table for other readers.
            _Data.Columns.Add("Key", GetType(String))            '信息
            _Data.Columns.Add("Arg", GetType(String))            '信息
            _Data.Columns.Add("Val", GetType(Integer))
            _Data.Columns.Add("Color", GetType(String))          '颜色
            _Data.Columns.Add("Sort", GetType(Integer))          '排序
            _Data.Columns.Add("Active", GetType(Boolean))

            ' Binding to DefaultView means any RowFilter or Sort applied to the view changes which
            ' points the pie shows and in what order.
            VBase.ProjectTh_Panel_Right_ChartControl.DataSource = _Data.DefaultView
            VBase.ProjectTh_Panel_Right_ChartControl.Series(0).ArgumentDataMember = "Arg"
            VBase.ProjectTh_Panel_Right_ChartControl.Series(0).ValueScaleType = DevExpress.XtraCharts.ScaleType.Numerical
            VBase.ProjectTh_Panel_Right_ChartControl.Series(0).ValueDataMembers.AddRange(New String() {"Val"})
            ' Each point takes its fill color from that row's Color string instead of from the
            ' "Retro" palette.
            VBase.ProjectTh_Panel_Right_ChartControl.Series(0).ColorDataMember = "Color"

            VBase.ProjectTh_Panel_Right_ChartControl.ToolTipOptions.ShowForPoints = False
            ' RefreshData forces the chart to re-read the view after its data members are set.
            ' Until rows are added it shows an empty pie.
            VBase.ProjectTh_Panel_Right_ChartControl.RefreshData()


            ' The view must be in ViewCollection and set as MainView before DataSource is
            ' assigned, or the grid would create its own default view.
            VBase.ProjectTh_Panel_Right_GridControl.ViewCollection.Add(VBase.ProjectTh_Panel_Right_GridControl_Gridview)
            VBase.ProjectTh_Panel_Right_GridControl.FocusedView = VBase.ProjectTh_Panel_Right_GridControl_Gridview
            VBase.ProjectTh_Panel_Right_GridControl.MainView = VBase.ProjectTh_Panel_Right_GridControl_Gridview
            VBase.ProjectTh_Panel_Right_GridControl.BackColor = Color.Transparent

            VBase.ProjectTh_Panel_Right_GridControl.Dock = DockStyle.Fill
            VBase.ProjectTh_Panel_Right_GridControl.BringToFront()
            With VBase.ProjectTh_Panel_Right_GridControl_Gridview
                .Columns.Clear()
                .RowHeight = 30
                .RowSeparatorHeight = 0
                .Appearance.Row.GradientMode = LinearGradientMode.Horizontal
                .FixedLineWidth = 0
                .BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
                .FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
                .ViewCaptionHeight = 0
                ' AutoPopulateColumns builds grid columns from the DataTable's columns when data
                ' is bound. The name and index lookups further down depend on this.
                .OptionsBehavior.AutoPopulateColumns = True
                .OptionsCustomization.AllowFilter = False
                .OptionsCustomization.AllowGroup = False
                .OptionsCustomization.AllowQuickHideColumns = False
                .OptionsCustomization.AllowMergedGrouping = DefaultBoolean.False
                .OptionsCustomization.AllowRowSizing = False
                .OptionsMenu.EnableColumnMenu = False
                .OptionsMenu.EnableFooterMenu = False
                .OptionsMenu.EnableGroupPanelMenu = False
                .OptionsMenu.ShowAutoFilterRowItem = False
                .OptionsSelection.MultiSelectMode = GridMultiSelectMode.RowSelect
                .OptionsMenu.ShowFooterItem = False
                .OptionsBehavior.Editable = False
                .OptionsView.ShowGroupPanel = False
                .OptionsView.ShowVerticalLines = DefaultBoolean.False
                .OptionsView.ShowHorizontalLines = DefaultBoolean.False
                .OptionsView.ShowPreviewRowLines = DefaultBoolean.True
                .OptionsView.ShowIndicator = False
                .OptionsView.RowAutoHeight = False
                .OptionsView.EnableAppearanceOddRow = False
                .OptionsView.ShowColumnHeaders = False

                ' Only skin 0 gets explicit purple row and focus colors. Other skins keep the
                ' grid's skin-provided appearance.
                If MSkinIndex = 0 Then
                    .Appearance.Row.ForeColor = Color.FromArgb(148, 118, 204)
                    .Appearance.FocusedCell.ForeColor = Color.White
                    .Appearance.SelectedRow.ForeColor = Color.White
                    .Appearance.HeaderPanel.ForeColor = Color.White
                    .Appearance.FocusedCell.BackColor = Color.FromArgb(148, 118, 204)
                    .Appearance.FocusedCell.BackColor2 = Color.FromArgb(148, 118, 204)
                    .Appearance.SelectedRow.BackColor = Color.FromArgb(148, 118, 204)
                    .Appearance.SelectedRow.BackColor2 = Color.FromArgb(148, 118, 204)
                    .Appearance.FocusedRow.BackColor = Color.FromArgb(148, 118, 204)
                    .Appearance.FocusedRow.BackColor2 = Color.FromArgb(148, 118, 204)
                End If



            End With

            ' The side host grid and the master grid use tables with the same two-column shape,
            ' XU_LABEL and XU_PDB, but they are separate tables, so filling one does not fill the
            ' other.
            VBase.ProjectTh_InfoList.Add(New KeyValuePair(Of String, DataTable)("SystemList", New DataTable))

            _Data = VBase.ProjectTh_InfoListGet("SystemList")

            _Data.Columns.Add("XU_LABEL", GetType(String))            '信息
            _Data.Columns.Add("XU_PDB", GetType(String))            '信息


            VBase.ProjectTh_Panel_Right_GridControl_Gridview.VertScrollVisibility = ScrollVisibility.Never

            ' After binding and RefreshData, the columns exist in table order: XU_LABEL at index 0
            ' and XU_PDB at index 1.
            VBase.ProjectTh_Panel_Right_GridControl.DataSource = VBase.ProjectTh_InfoListGet("SystemList").DefaultView
            VBase.ProjectTh_Panel_Right_GridControl_Gridview.RefreshData()
            ' XU_PDB stays in the data for code reading the row but is hidden from view. Looking
            ' it up by name fails if the table column is renamed.
            VBase.ProjectTh_Panel_Right_GridControl_Gridview.Columns("XU_PDB").Visible = False
            VBase.ProjectTh_Panel_Right_GridControl_Gridview.Columns(0).Caption = "主机名".Mu

            ' A separate GridView instance is created for the master grid. A view can belong to
            ' only one GridControl, so the right-side view cannot be reused.
            VBase.ProjectTh_MasterGridcControl_Gridview = New GridView()
            VBase.ProjectTh_MasterGridControl.ViewCollection.Add(VBase.ProjectTh_MasterGridcControl_Gridview)
            VBase.ProjectTh_MasterGridControl.FocusedView = VBase.ProjectTh_MasterGridcControl_Gridview
            VBase.ProjectTh_MasterGridControl.MainView = VBase.ProjectTh_MasterGridcControl_Gridview
            VBase.ProjectTh_MasterGridcControl_Gridview = VBase.ProjectTh_MasterGridcControl_Gridview
            ' Bringing the master grid to the front makes it dock last, so its Fill takes only the
            ' centre left between the top strip and the two side columns.
            VBase.ProjectTh_MasterGridControl.BringToFront()
            VBase.ProjectTh_MasterGridControl.BackColor = Color.Transparent
            With VBase.ProjectTh_MasterGridcControl_Gridview
                .Columns.Clear()
                .RowHeight = 30
                .RowSeparatorHeight = 0
                .Appearance.Row.GradientMode = LinearGradientMode.Horizontal
                .FixedLineWidth = 0
                .BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
                .FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
                .ViewCaptionHeight = 0
                .OptionsBehavior.AutoPopulateColumns = True
                .OptionsCustomization.AllowFilter = False
                .OptionsCustomization.AllowGroup = False
                .OptionsCustomization.AllowQuickHideColumns = False
                .OptionsCustomization.AllowMergedGrouping = DefaultBoolean.False
                .OptionsCustomization.AllowRowSizing = False
                .OptionsMenu.EnableColumnMenu = False
                .OptionsMenu.EnableFooterMenu = False
                .OptionsMenu.EnableGroupPanelMenu = False
                .OptionsMenu.ShowAutoFilterRowItem = False
                .OptionsSelection.MultiSelectMode = GridMultiSelectMode.RowSelect
                .OptionsMenu.ShowFooterItem = False
                .OptionsBehavior.Editable = False
                .OptionsView.ShowGroupPanel = False
                .OptionsView.ShowVerticalLines = DefaultBoolean.False
                .OptionsView.ShowHorizontalLines = DefaultBoolean.False
                .OptionsView.ShowPreviewRowLines = DefaultBoolean.True
                .OptionsView.ShowIndicator = False
                .OptionsView.RowAutoHeight = False
                ' Unlike the side grid, this grid enables odd-row appearance, so alternating rows
                ' get the OddRow colors set below when skin 0 is active.
                .OptionsView.EnableAppearanceOddRow = True
                .OptionsView.ShowColumnHeaders = False
                If MSkinIndex = 0 Then
                    .Appearance.Row.ForeColor = Color.FromArgb(148, 118, 204)

                    .Appearance.Row.BackColor = Color.White
                    .Appearance.Row.BackColor2 = Color.White
                    .Appearance.OddRow.BackColor = Color.FromArgb(148, 118, 204)
                    .Appearance.OddRow.BackColor = Color.White
                    .Appearance.OddRow.BackColor2 = Color.White

                    ' The final OddRow assignments are the ones that take effect: a light grey on
                    ' odd rows against white even rows.
                    .Appearance.OddRow.BackColor = Color.FromArgb(245, 244, 244)
                    .Appearance.OddRow.BackColor2 = Color.FromArgb(245, 244, 244)

                    .Appearance.FocusedCell.ForeColor = Color.White
                    .Appearance.SelectedRow.ForeColor = Color.White
                    .Appearance.HeaderPanel.ForeColor = Color.White
                    .Appearance.FocusedCell.BackColor = Color.FromArgb(148, 118, 204)
                    .Appearance.FocusedCell.BackColor2 = Color.FromArgb(148, 118, 204)
                    .Appearance.SelectedRow.BackColor = Color.FromArgb(148, 118, 204)
                    .Appearance.SelectedRow.BackColor2 = Color.FromArgb(148, 118, 204)
                    .Appearance.FocusedRow.BackColor = Color.FromArgb(148, 118, 204)
                    .Appearance.FocusedRow.BackColor2 = Color.FromArgb(148, 118, 204)
                End If

                ' RowStyle fires for each visible row while painting, so the handler can override
                ' these base colors per row. It is attached once, when the page is built.
                AddHandler .RowStyle, AddressOf ProjectTh_MasterGridcControl_Gridview_RowStyle

            End With


            ' The "MasterList" table mirrors the "SystemList" columns and is bound to the centre
            ' grid.
            VBase.ProjectTh_InfoList.Add(New KeyValuePair(Of String, DataTable)("MasterList", New DataTable))

            _Data = VBase.ProjectTh_InfoListGet("MasterList")

            _Data.Columns.Add("XU_LABEL", GetType(String))            '信息
            _Data.Columns.Add("XU_PDB", GetType(String))            '信息


            ' The binding, refresh and column lookups follow the same order as for the side grid.
            ' XU_PDB must exist in the table before it can be hidden by name.
            VBase.ProjectTh_MasterGridControl.DataSource = VBase.ProjectTh_InfoListGet("MasterList").DefaultView
            VBase.ProjectTh_MasterGridcControl_Gridview.RefreshData()
            VBase.ProjectTh_MasterGridcControl_Gridview.Columns("XU_PDB").Visible = False
            VBase.ProjectTh_MasterGridcControl_Gridview.Columns(0).Caption = "主机名".Mu

            ' The vertical scrollbar is hidden, so rows beyond the visible height cannot be
            ' scrolled into view with the scrollbar.
            VBase.ProjectTh_MasterGridcControl_Gridview.VertScrollVisibility = ScrollVisibility.Never
        Catch ex As Exception
            ' Only logs the failure. Controls and tables created before the exception stay in
            ' VBase and on the page, and later ones remain unset.
            Mlog.WriteLog("左误", ex, ElsaNix.Qt.Config.TextLog.ShowLogType.Normal)
        End Try
     End Sub
End Class
