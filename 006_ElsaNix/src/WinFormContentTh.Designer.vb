<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WinFormContentTh
    Inherits DevExpress.XtraEditors.XtraForm

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim Series1 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim PieSeriesView1 As DevExpress.XtraCharts.PieSeriesView = New DevExpress.XtraCharts.PieSeriesView()
        Dim Series2 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Me.TablePanel1 = New DevExpress.Utils.Layout.TablePanel()
        Me.TablePanel2 = New DevExpress.Utils.Layout.TablePanel()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.Label1 = New DevExpress.XtraEditors.LabelControl()
        Me.Label2 = New DevExpress.XtraEditors.LabelControl()
        Me.Label3 = New DevExpress.XtraEditors.LabelControl()
        Me.Label4 = New DevExpress.XtraEditors.LabelControl()
        Me.XtraScrollableControl1 = New DevExpress.XtraEditors.XtraScrollableControl()
        Me.XtraScrollableControl2 = New DevExpress.XtraEditors.XtraScrollableControl()
        Me.GaugeControl1 = New DevExpress.XtraGauges.Win.GaugeControl()
        Me.circularGauge1 = New DevExpress.XtraGauges.Win.Gauges.Circular.CircularGauge()
        Me.ArcScaleComponent1 = New DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleComponent()
        Me.ArcScaleRangeBarComponent1 = New DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleRangeBarComponent()
        Me.LabelComponent1 = New DevExpress.XtraGauges.Win.Base.LabelComponent()
        Me.ChartControl1 = New DevExpress.XtraCharts.ChartControl()
        Me.ChartControl2 = New DevExpress.XtraCharts.ChartControl()
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridControl2 = New DevExpress.XtraGrid.GridControl()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridControl3 = New DevExpress.XtraGrid.GridControl()
        Me.GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ProgressPanel1 = New DevExpress.XtraWaitForm.ProgressPanel()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.导出XLSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.导出TxtToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DocumentManager1 = New DevExpress.XtraBars.Docking2010.DocumentManager(Me.components)
        Me.DocumentManager2 = New DevExpress.XtraBars.Docking2010.DocumentManager(Me.components)
        Me.DocumentManager3 = New DevExpress.XtraBars.Docking2010.DocumentManager(Me.components)
        Me.WidgetView1 = New DevExpress.XtraBars.Docking2010.Views.Widget.WidgetView(Me.components)
        Me.WidgetView2 = New DevExpress.XtraBars.Docking2010.Views.Widget.WidgetView(Me.components)
        Me.WidgetView3 = New DevExpress.XtraBars.Docking2010.Views.Widget.WidgetView(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_Float = New System.Windows.Forms.Timer(Me.components)
        CType(Me.TablePanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TablePanel1.SuspendLayout()
        CType(Me.TablePanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TablePanel2.SuspendLayout()
        CType(Me.GaugeControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.DocumentManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DocumentManager2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DocumentManager3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WidgetView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WidgetView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WidgetView3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TablePanel1
        '
        Me.TablePanel1.Columns.AddRange(New DevExpress.Utils.Layout.TablePanelColumn() {New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 1.0!), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 1.0!), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 1.0!), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 1.0!)})
        Me.TablePanel1.Rows.AddRange(New DevExpress.Utils.Layout.TablePanelRow() {New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 1.0!), New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 1.0!)})
        Me.TablePanel1.Controls.Add(Me.XtraScrollableControl2)
        Me.TablePanel1.Controls.Add(Me.GaugeControl1)
        Me.TablePanel1.Controls.Add(Me.ChartControl1)
        Me.TablePanel1.Controls.Add(Me.XtraScrollableControl1)
        Me.TablePanel1.Controls.Add(Me.GridControl1)
        Me.TablePanel1.Controls.Add(Me.GridControl2)
        Me.TablePanel1.Controls.Add(Me.ChartControl2)
        Me.TablePanel1.Controls.Add(Me.GridControl3)
        Me.TablePanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TablePanel1.Name = "TablePanel1"
        Me.TablePanel1.SetCell(Me.XtraScrollableControl2, 0, 0)
        Me.TablePanel1.SetCell(Me.GaugeControl1, 0, 1)
        Me.TablePanel1.SetCell(Me.ChartControl1, 0, 2)
        Me.TablePanel1.SetCell(Me.XtraScrollableControl1, 0, 3)
        Me.TablePanel1.SetCell(Me.GridControl1, 1, 0)
        Me.TablePanel1.SetCell(Me.GridControl2, 1, 1)
        Me.TablePanel1.SetCell(Me.ChartControl2, 1, 2)
        Me.TablePanel1.SetCell(Me.GridControl3, 1, 3)
        Me.TablePanel1.Size = New System.Drawing.Size(1200, 650)
        Me.TablePanel1.TabIndex = 0
        '
        'TablePanel2
        '
        Me.TablePanel2.Columns.AddRange(New DevExpress.Utils.Layout.TablePanelColumn() {New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 40.0!), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 1.0!), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 1.0!), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 40.0!), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 1.0!), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 1.0!)})
        Me.TablePanel2.Rows.AddRange(New DevExpress.Utils.Layout.TablePanelRow() {New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 1.0!)})
        Me.TablePanel2.Controls.Add(Me.LabelControl1)
        Me.TablePanel2.Controls.Add(Me.Label1)
        Me.TablePanel2.Controls.Add(Me.Label4)
        Me.TablePanel2.Controls.Add(Me.LabelControl2)
        Me.TablePanel2.Controls.Add(Me.Label2)
        Me.TablePanel2.Controls.Add(Me.Label3)
        Me.TablePanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.TablePanel2.Name = "TablePanel2"
        Me.TablePanel2.SetCell(Me.LabelControl1, 0, 0)
        Me.TablePanel2.SetCell(Me.Label1, 0, 1)
        Me.TablePanel2.SetCell(Me.Label4, 0, 2)
        Me.TablePanel2.SetCell(Me.LabelControl2, 0, 3)
        Me.TablePanel2.SetCell(Me.Label2, 0, 4)
        Me.TablePanel2.SetCell(Me.Label3, 0, 5)
        Me.TablePanel2.Size = New System.Drawing.Size(1200, 50)
        Me.TablePanel2.TabIndex = 1
        '
        'LabelControl1, LabelControl2 (icons), Label1 - Label4 (texts set in code)
        '
        Me.LabelControl1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(36, 36)
        Me.LabelControl2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelControl2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(36, 36)
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label1.Name = "Label1"
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label2.Name = "Label2"
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label3.Name = "Label3"
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label4.Name = "Label4"
        '
        'XtraScrollableControl1, XtraScrollableControl2 (progress tiles added by the widget sorters)
        '
        Me.XtraScrollableControl1.AutoScroll = True
        Me.XtraScrollableControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraScrollableControl1.Name = "XtraScrollableControl1"
        Me.XtraScrollableControl1.Size = New System.Drawing.Size(300, 325)
        Me.XtraScrollableControl2.AutoScroll = True
        Me.XtraScrollableControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraScrollableControl2.Name = "XtraScrollableControl2"
        Me.XtraScrollableControl2.Size = New System.Drawing.Size(300, 325)
        '
        'GaugeControl1
        '
        Me.GaugeControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GaugeControl1.Gauges.AddRange(New DevExpress.XtraGauges.Base.IGauge() {Me.circularGauge1})
        Me.GaugeControl1.Name = "GaugeControl1"
        '
        'circularGauge1
        '
        Me.circularGauge1.Name = "circularGauge1"
        Me.circularGauge1.Scales.AddRange(New DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleComponent() {Me.ArcScaleComponent1})
        Me.circularGauge1.RangeBars.AddRange(New DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleRangeBarComponent() {Me.ArcScaleRangeBarComponent1})
        Me.circularGauge1.Labels.AddRange(New DevExpress.XtraGauges.Win.Base.LabelComponent() {Me.LabelComponent1})
        Me.ArcScaleComponent1.MaxValue = 100.0!
        Me.ArcScaleComponent1.MinValue = 0!
        Me.ArcScaleComponent1.Name = "ArcScaleComponent1"
        Me.ArcScaleRangeBarComponent1.ArcScale = Me.ArcScaleComponent1
        Me.ArcScaleRangeBarComponent1.Name = "ArcScaleRangeBarComponent1"
        Me.ArcScaleRangeBarComponent1.RoundedCaps = True
        Me.ArcScaleRangeBarComponent1.ShowBackground = True
        Me.LabelComponent1.Name = "LabelComponent1"
        '
        'ChartControl1 (pie of the files in translation), ChartControl2 (completions over time)
        '
        Series1.Name = "Series1"
        Series1.View = PieSeriesView1
        Me.ChartControl1.SeriesSerializable = New DevExpress.XtraCharts.Series() {Series1}
        Me.ChartControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ChartControl1.Name = "ChartControl1"
        Series2.Name = "Series2"
        Me.ChartControl2.SeriesSerializable = New DevExpress.XtraCharts.Series() {Series2}
        Me.ChartControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ChartControl2.Name = "ChartControl2"
        '
        'GridControl1 - GridControl3 with GridView1 - GridView3, one column each
        '
        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl1.MainView = Me.GridView1
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1})
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsBehavior.Editable = False
        Me.GridView1.OptionsView.ShowGroupPanel = False
        Me.GridColumn1.FieldName = "VContetn"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        Me.GridControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl2.MainView = Me.GridView2
        Me.GridControl2.Name = "GridControl2"
        Me.GridControl2.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView2})
        Me.GridView2.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn2})
        Me.GridView2.Name = "GridView2"
        Me.GridView2.OptionsBehavior.Editable = False
        Me.GridView2.OptionsView.ShowGroupPanel = False
        Me.GridColumn2.FieldName = "VContetn"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 0
        Me.GridControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl3.MainView = Me.GridView3
        Me.GridControl3.Name = "GridControl3"
        Me.GridControl3.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView3})
        Me.GridView3.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn3})
        Me.GridView3.Name = "GridView3"
        Me.GridView3.OptionsBehavior.Editable = False
        Me.GridView3.OptionsView.ShowGroupPanel = False
        Me.GridColumn3.FieldName = "VContetn"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 0
        '
        'ProgressPanel1 (placed over the form by the constructor)
        '
        Me.ProgressPanel1.Name = "ProgressPanel1"
        '
        'ContextMenuStrip1 (given to the grids when the task is complete)
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.导出XLSToolStripMenuItem, Me.导出TxtToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.导出XLSToolStripMenuItem.Name = "导出XLSToolStripMenuItem"
        Me.导出XLSToolStripMenuItem.Text = "导出XLS"
        Me.导出TxtToolStripMenuItem.Name = "导出TxtToolStripMenuItem"
        Me.导出TxtToolStripMenuItem.Text = "导出Txt"
        '
        'DocumentManager1 - DocumentManager3 with WidgetView1 - WidgetView3
        '
        Me.DocumentManager1.ContainerControl = Me
        Me.DocumentManager1.View = Me.WidgetView1
        Me.DocumentManager1.ViewCollection.AddRange(New DevExpress.XtraBars.Docking2010.Views.BaseView() {Me.WidgetView1})
        Me.DocumentManager2.ContainerControl = Me
        Me.DocumentManager2.View = Me.WidgetView2
        Me.DocumentManager2.ViewCollection.AddRange(New DevExpress.XtraBars.Docking2010.Views.BaseView() {Me.WidgetView2})
        Me.DocumentManager3.ContainerControl = Me
        Me.DocumentManager3.View = Me.WidgetView3
        Me.DocumentManager3.ViewCollection.AddRange(New DevExpress.XtraBars.Docking2010.Views.BaseView() {Me.WidgetView3})
        '
        'Timer2 (line chart), Timer_Float (WidgetView2 order); enabled by StartHnadler
        '
        Me.Timer2.Interval = 1000
        Me.Timer_Float.Interval = 1000
        '
        'WinFormContentTh
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1200, 700)
        Me.Controls.Add(Me.TablePanel1)
        Me.Controls.Add(Me.TablePanel2)
        Me.IconOptions.Image = My.Resources.Resources._Default
        Me.Name = "WinFormContentTh"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "WinFormContentTh"
        CType(Me.TablePanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TablePanel1.ResumeLayout(False)
        CType(Me.TablePanel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TablePanel2.ResumeLayout(False)
        Me.TablePanel2.PerformLayout()
        CType(Me.GaugeControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.DocumentManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DocumentManager2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DocumentManager3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WidgetView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WidgetView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WidgetView3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub


    Friend WithEvents ChartControl1 As DevExpress.XtraCharts.ChartControl
    Friend WithEvents DashboardBarAndDockingController1 As DevExpress.DashboardWin.Native.DashboardBarAndDockingController
    Friend WithEvents TextBoxEditorBarController1 As DevExpress.DashboardWin.Bars.TextBoxEditorBarController
    Public WithEvents XtraScrollableControl1 As DevExpress.XtraEditors.XtraScrollableControl
    Friend WithEvents NoDocumentsView1 As DevExpress.XtraBars.Docking2010.Views.NoDocuments.NoDocumentsView
    Friend WithEvents WidgetView3 As DevExpress.XtraBars.Docking2010.Views.Widget.WidgetView
    Friend WithEvents NoDocumentsView2 As DevExpress.XtraBars.Docking2010.Views.NoDocuments.NoDocumentsView
    Friend WithEvents RowDefinition14 As DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents WidgetView2 As DevExpress.XtraBars.Docking2010.Views.Widget.WidgetView
    Friend WithEvents GridControl3 As DevExpress.XtraGrid.GridControl
    Friend WithEvents RowDefinition5 As DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents RowDefinition12 As DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition
    Friend WithEvents 导出TxtToolStripMenuItem As Windows.Forms.ToolStripMenuItem
    Friend WithEvents circularGauge1 As DevExpress.XtraGauges.Win.Gauges.Circular.CircularGauge
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents 导出XLSToolStripMenuItem As Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridControl2 As DevExpress.XtraGrid.GridControl
    Friend WithEvents RowDefinition15 As DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RowDefinition13 As DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition
    Friend WithEvents RowDefinition3 As DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition
    Friend WithEvents ProgressPanel1 As DevExpress.XtraWaitForm.ProgressPanel
    Friend WithEvents Timer2 As Windows.Forms.Timer
    Friend WithEvents GaugeControl1 As DevExpress.XtraGauges.Win.GaugeControl
    Friend WithEvents RowDefinition1 As DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition
    Private WithEvents ArcScaleComponent1 As DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleComponent
    Friend WithEvents Label1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents XtraScrollableControl2 As DevExpress.XtraEditors.XtraScrollableControl
    Private WithEvents LabelComponent1 As DevExpress.XtraGauges.Win.Base.LabelComponent
    Friend WithEvents Timer_Float As Windows.Forms.Timer
    Friend WithEvents DocumentManager2 As DevExpress.XtraBars.Docking2010.DocumentManager
    Friend WithEvents RowDefinition4 As DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition
    Friend WithEvents TablePanel2 As DevExpress.Utils.Layout.TablePanel
    Friend WithEvents Label2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Label4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents RowDefinition11 As DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition
    Friend WithEvents RowDefinition10 As DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridView3 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Label3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents RowDefinition8 As DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition
    Friend WithEvents RowDefinition9 As DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition
    Friend WithEvents RowDefinition2 As DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition
    Friend WithEvents DocumentManager3 As DevExpress.XtraBars.Docking2010.DocumentManager
    Private WithEvents TablePanel1 As DevExpress.Utils.Layout.TablePanel
    Friend WithEvents DashboardBarController1 As DevExpress.DashboardWin.Bars.DashboardBarController
    Friend WithEvents WidgetView1 As DevExpress.XtraBars.Docking2010.Views.Widget.WidgetView
    Friend WithEvents NoDocumentsView3 As DevExpress.XtraBars.Docking2010.Views.NoDocuments.NoDocumentsView
    Friend WithEvents RowDefinition7 As DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition
    Private WithEvents ArcScaleRangeBarComponent1 As DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleRangeBarComponent
    Friend WithEvents ChartControl2 As DevExpress.XtraCharts.ChartControl
    Friend WithEvents DocumentManager1 As DevExpress.XtraBars.Docking2010.DocumentManager
    Friend WithEvents RowDefinition6 As DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition
    Friend WithEvents Timer1 As Windows.Forms.Timer

End Class
