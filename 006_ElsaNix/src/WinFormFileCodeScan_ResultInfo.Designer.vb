<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WinFormFileCodeScan_ResultInfo
    Inherits DevExpress.XtraEditors.XtraForm

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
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

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.CheckEdit1 = New DevExpress.XtraEditors.CheckEdit()
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemHypertextLabel1 = New DevExpress.XtraEditors.Repository.RepositoryItemHypertextLabel()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemHypertextLabel2 = New DevExpress.XtraEditors.Repository.RepositoryItemHypertextLabel()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.查找ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.复制ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.导出ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.导出TXTToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.导出XlsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.CheckEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemHypertextLabel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemHypertextLabel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'CheckEdit1
        '
        Me.CheckEdit1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CheckEdit1.Location = New System.Drawing.Point(4, 10)
        Me.CheckEdit1.Name = "CheckEdit1"
        Me.CheckEdit1.Properties.AutoHeight = False
        Me.CheckEdit1.Properties.AutoWidth = True
        Me.CheckEdit1.Properties.Caption = "显示所有验证"
        Me.CheckEdit1.Size = New System.Drawing.Size(694, 30)
        Me.CheckEdit1.TabIndex = 0
        '
        'GridControl1
        '
        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl1.EmbeddedNavigator.TextStringFormat = "显示第 {0} 个项目，共 {1} 个"
        Me.GridControl1.Location = New System.Drawing.Point(4, 40)
        Me.GridControl1.MainView = Me.GridView1
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemHypertextLabel1, Me.RepositoryItemHypertextLabel2})
        Me.GridControl1.Size = New System.Drawing.Size(694, 309)
        Me.GridControl1.TabIndex = 3
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.Appearance.FooterPanel.Options.UseTextOptions = True
        Me.GridView1.Appearance.FooterPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridView1.Appearance.HeaderPanel.BackColor = System.Drawing.Color.Transparent
        Me.GridView1.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.Transparent
        Me.GridView1.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridView1.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridView1.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.GridView1.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridView1.Appearance.Row.Options.UseTextOptions = True
        Me.GridView1.Appearance.Row.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn5, Me.GridColumn2})
        Me.GridView1.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridView1.GridControl = Me.GridControl1
        Me.GridView1.IndicatorWidth = 50
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridView1.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridView1.OptionsCustomization.AllowColumnMoving = False
        Me.GridView1.OptionsCustomization.AllowFilter = False
        Me.GridView1.OptionsCustomization.AllowGroup = False
        Me.GridView1.OptionsCustomization.AllowMergedGrouping = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridView1.OptionsCustomization.AllowQuickHideColumns = False
        Me.GridView1.OptionsEditForm.EditFormColumnCount = 2
        Me.GridView1.OptionsEditForm.PopupEditFormWidth = 500
        Me.GridView1.OptionsFilter.AllowFilterEditor = False
        Me.GridView1.OptionsFilter.AllowMRUFilterList = False
        Me.GridView1.OptionsFind.AllowFindPanel = False
        Me.GridView1.OptionsFind.FindNullPrompt = "请输入需要查找的内容"
        Me.GridView1.OptionsMenu.EnableColumnMenu = False
        Me.GridView1.OptionsMenu.EnableFooterMenu = False
        Me.GridView1.OptionsMenu.EnableGroupPanelMenu = False
        Me.GridView1.OptionsMenu.EnableGroupRowMenu = True
        Me.GridView1.OptionsMenu.ShowFooterItem = True
        Me.GridView1.OptionsNavigation.AutoFocusNewRow = True
        Me.GridView1.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView1.OptionsSelection.MultiSelect = True
        Me.GridView1.OptionsView.ShowFooter = True
        Me.GridView1.OptionsView.ShowGroupPanel = False
        Me.GridView1.OptionsView.ShowIndicator = False
        Me.GridView1.RowHeight = 30
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "KEY"
        Me.GridColumn5.ColumnEdit = Me.RepositoryItemHypertextLabel1
        Me.GridColumn5.FieldName = "vName"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.OptionsColumn.AllowEdit = False
        Me.GridColumn5.OptionsColumn.ReadOnly = True
        Me.GridColumn5.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Count, "vName", "总计：{0}")})
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 0
        Me.GridColumn5.Width = 181
        '
        'RepositoryItemHypertextLabel1
        '
        Me.RepositoryItemHypertextLabel1.ContextImageOptions.Image = My.Resources.Resources.richtext_16x16
        Me.RepositoryItemHypertextLabel1.Name = "RepositoryItemHypertextLabel1"
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "值"
        Me.GridColumn2.ColumnEdit = Me.RepositoryItemHypertextLabel1
        Me.GridColumn2.FieldName = "ItemValue"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.OptionsColumn.AllowEdit = False
        Me.GridColumn2.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Count, "ItemValue", "总计：{0}")})
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        Me.GridColumn2.Width = 181
        '
        'RepositoryItemHypertextLabel2
        '
        Me.RepositoryItemHypertextLabel2.ContextImageOptions.Image = My.Resources.Resources.CloseImage
        Me.RepositoryItemHypertextLabel2.Name = "RepositoryItemHypertextLabel2"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.查找ToolStripMenuItem, Me.ToolStripMenuItem1, Me.复制ToolStripMenuItem, Me.ToolStripMenuItem5, Me.导出ToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(101, 82)
        '
        '查找ToolStripMenuItem
        '
        Me.查找ToolStripMenuItem.Image = My.Resources.Resources.chartsshowlegend_16x16
        Me.查找ToolStripMenuItem.Name = "查找ToolStripMenuItem"
        Me.查找ToolStripMenuItem.Size = New System.Drawing.Size(100, 22)
        Me.查找ToolStripMenuItem.Text = "查找"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(97, 6)
        '
        '复制ToolStripMenuItem
        '
        Me.复制ToolStripMenuItem.Image = My.Resources.Resources.chartsshowlegend_16x16
        Me.复制ToolStripMenuItem.Name = "复制ToolStripMenuItem"
        Me.复制ToolStripMenuItem.Size = New System.Drawing.Size(100, 22)
        Me.复制ToolStripMenuItem.Text = "复制"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(97, 6)
        '
        '导出ToolStripMenuItem
        '
        Me.导出ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.导出TXTToolStripMenuItem, Me.导出XlsToolStripMenuItem})
        Me.导出ToolStripMenuItem.Image = My.Resources.Resources.chartsshowlegend_16x16
        Me.导出ToolStripMenuItem.Name = "导出ToolStripMenuItem"
        Me.导出ToolStripMenuItem.Size = New System.Drawing.Size(100, 22)
        Me.导出ToolStripMenuItem.Text = "导出"
        '
        '导出TXTToolStripMenuItem
        '
        Me.导出TXTToolStripMenuItem.Image = My.Resources.Resources.chartsshowlegend_16x16
        Me.导出TXTToolStripMenuItem.Name = "导出TXTToolStripMenuItem"
        Me.导出TXTToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.导出TXTToolStripMenuItem.Text = "导出TXT文件"
        '
        '导出XlsToolStripMenuItem
        '
        Me.导出XlsToolStripMenuItem.Image = My.Resources.Resources.chartsshowlegend_16x16
        Me.导出XlsToolStripMenuItem.Name = "导出XlsToolStripMenuItem"
        Me.导出XlsToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.导出XlsToolStripMenuItem.Text = "导出XLs文件"
        '
        'WinFormFileCodeScan_ResultInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(702, 353)
        Me.Controls.Add(Me.GridControl1)
        Me.Controls.Add(Me.CheckEdit1)
        Me.IconOptions.Image = My.Resources.Resources._Default
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimizeBox = False
        Me.Name = "WinFormFileCodeScan_ResultInfo"
        Me.Padding = New System.Windows.Forms.Padding(4, 10, 4, 4)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "扫描结果"
        CType(Me.CheckEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemHypertextLabel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemHypertextLabel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents 导出XlsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents RepositoryItemHypertextLabel1 As DevExpress.XtraEditors.Repository.RepositoryItemHypertextLabel
    Friend WithEvents 查找ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 导出TXTToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CheckEdit1 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents 复制ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ToolStripMenuItem5 As ToolStripSeparator
    Friend WithEvents RepositoryItemHypertextLabel2 As DevExpress.XtraEditors.Repository.RepositoryItemHypertextLabel
    Friend WithEvents 导出ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripSeparator
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
End Class
