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
