<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WinFormFileCodeScan
    Inherits DevExpress.XtraEditors.XtraForm

    'Form 覆寫 Dispose 以清除元件清單。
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

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinFormFileCodeScan))
        Me.TreeListColumn7 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.TreeListColumn1 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton4 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton7 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton5 = New DevExpress.XtraEditors.SimpleButton()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.TreeList1 = New DevExpress.XtraTreeList.TreeList()
        Me.TreeListColumn6 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.TreeListColumn4 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.RepositoryItemSpinEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit()
        Me.TreeListColumn5 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.TreeListColumn2 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.TreeListColumn3 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.TreeListColumn8 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.TreeListColumn9 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ProgressPanel1 = New DevExpress.XtraWaitForm.ProgressPanel()
        Me.PopupContainerControl1 = New DevExpress.XtraEditors.PopupContainerControl()
        Me.TablePanel1 = New DevExpress.Utils.Layout.TablePanel()
        Me.CheckEdit10 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit8 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit3 = New DevExpress.XtraEditors.CheckEdit()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.查找ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.复制ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.导出ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.导出TXTToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.导出XlsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.TreeList1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemSpinEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PopupContainerControl1.SuspendLayout()
        CType(Me.TablePanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TablePanel1.SuspendLayout()
        CType(Me.CheckEdit10.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit8.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TreeListColumn7
        '
        resources.ApplyResources(Me.TreeListColumn7, "TreeListColumn7")
        Me.TreeListColumn7.FieldName = "FillPath"
        Me.TreeListColumn7.Name = "TreeListColumn7"
        '
        'TreeListColumn1
        '
        resources.ApplyResources(Me.TreeListColumn1, "TreeListColumn1")
        Me.TreeListColumn1.FieldName = "ShowFileName"
        Me.TreeListColumn1.Name = "TreeListColumn1"
        '
        'PanelControl1
        '
        Me.PanelControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl1.Controls.Add(Me.SimpleButton1)
        Me.PanelControl1.Controls.Add(Me.SimpleButton4)
        resources.ApplyResources(Me.PanelControl1, "PanelControl1")
        Me.PanelControl1.Name = "PanelControl1"
        '
        'SimpleButton1
        '
        resources.ApplyResources(Me.SimpleButton1, "SimpleButton1")
        Me.SimpleButton1.ImageOptions.Image = My.Resources.Resources.replace_16x16__2_
        Me.SimpleButton1.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.SimpleButton1.Name = "SimpleButton1"
        '
        'SimpleButton4
        '
        Me.SimpleButton4.ImageOptions.Image = My.Resources.Resources.search_16x16
        Me.SimpleButton4.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        resources.ApplyResources(Me.SimpleButton4, "SimpleButton4")
        Me.SimpleButton4.Name = "SimpleButton4"
        '
        'SimpleButton7
        '
        Me.SimpleButton7.ImageOptions.Image = My.Resources.Resources.removeitem_16x16
        Me.SimpleButton7.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        resources.ApplyResources(Me.SimpleButton7, "SimpleButton7")
        Me.SimpleButton7.Name = "SimpleButton7"
        '
        'SimpleButton5
        '
        Me.SimpleButton5.ImageOptions.Image = My.Resources.Resources.clear_16x1611
        Me.SimpleButton5.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.SimpleButton5.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopLeft
        resources.ApplyResources(Me.SimpleButton5, "SimpleButton5")
        Me.SimpleButton5.Name = "SimpleButton5"
        '
        'PanelControl2
        '
        Me.PanelControl2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl2.Controls.Add(Me.SimpleButton7)
        Me.PanelControl2.Controls.Add(Me.SimpleButton2)
        Me.PanelControl2.Controls.Add(Me.SimpleButton5)
        resources.ApplyResources(Me.PanelControl2, "PanelControl2")
        Me.PanelControl2.Name = "PanelControl2"
        '
        'SimpleButton2
        '
        resources.ApplyResources(Me.SimpleButton2, "SimpleButton2")
        Me.SimpleButton2.ImageOptions.Image = My.Resources.Resources.close_16x162
        Me.SimpleButton2.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.SimpleButton2.Name = "SimpleButton2"
        '
        'TreeList1
        '
        Me.TreeList1.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.TreeList1.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.TreeList1.Appearance.Row.Options.UseTextOptions = True
        Me.TreeList1.Appearance.Row.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.TreeList1.CheckBoxFieldName = "IsSelect"
        Me.TreeList1.Columns.AddRange(New DevExpress.XtraTreeList.Columns.TreeListColumn() {Me.TreeListColumn6, Me.TreeListColumn1, Me.TreeListColumn4, Me.TreeListColumn5, Me.TreeListColumn2, Me.TreeListColumn3, Me.TreeListColumn7, Me.TreeListColumn8, Me.TreeListColumn9})
        Me.TreeList1.ColumnsImageList = Me.ImageCollection1
        resources.ApplyResources(Me.TreeList1, "TreeList1")
        Me.TreeList1.Name = "TreeList1"
        Me.TreeList1.BeginUnboundLoad()
        Me.TreeList1.AppendNode(New Object() {"TreeList1.Nodes", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing}, -1, 0, 0, -1, System.Windows.Forms.CheckState.Unchecked, DevExpress.XtraTreeList.NodeCheckBoxStyle.Check, Nothing)
        Me.TreeList1.AppendNode(New Object() {"TreeList1.Nodes1", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing}, 0, System.Windows.Forms.CheckState.Checked)
        Me.TreeList1.AppendNode(New Object() {"TreeList1.Nodes2", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing}, -1, 0, 0, -1, System.Windows.Forms.CheckState.Checked, DevExpress.XtraTreeList.NodeCheckBoxStyle.Check, Nothing)
        Me.TreeList1.AppendNode(New Object() {"TreeList1.Nodes3", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing}, 2, System.Windows.Forms.CheckState.Checked)
        Me.TreeList1.EndUnboundLoad()
        Me.TreeList1.OptionsBehavior.AllowBoundCheckBoxesInVirtualMode = True
        Me.TreeList1.OptionsBehavior.Editable = False
        Me.TreeList1.OptionsBehavior.PopulateServiceColumns = True
        Me.TreeList1.OptionsCustomization.AllowColumnMoving = False
        Me.TreeList1.OptionsCustomization.AllowFilter = False
        Me.TreeList1.OptionsCustomization.AllowQuickHideColumns = False
        Me.TreeList1.OptionsCustomization.AllowSort = False
        Me.TreeList1.OptionsFind.FindNullPrompt = "Here you can enter text to search"
        Me.TreeList1.OptionsMenu.EnableColumnMenu = False
        Me.TreeList1.OptionsMenu.EnableFooterMenu = False
        Me.TreeList1.OptionsMenu.EnableNodeMenu = False
        Me.TreeList1.OptionsMenu.ShowAutoFilterRowItem = False
        Me.TreeList1.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.TreeList1.OptionsSelection.MultiSelect = True
        Me.TreeList1.OptionsView.CheckBoxStyle = DevExpress.XtraTreeList.DefaultNodeCheckBoxStyle.Check
        Me.TreeList1.OptionsView.EnableAppearanceOddRow = True
        Me.TreeList1.OptionsView.FocusRectStyle = DevExpress.XtraTreeList.DrawFocusRectStyle.RowFocus
        Me.TreeList1.OptionsView.RootCheckBoxStyle = DevExpress.XtraTreeList.NodeCheckBoxStyle.Check
        Me.TreeList1.OptionsView.ShowTreeLines = DevExpress.Utils.DefaultBoolean.[True]
        Me.TreeList1.OptionsView.ShowVertLines = False
        Me.TreeList1.PreviewFieldName = "CodeRowContent"
        Me.TreeList1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemSpinEdit1})
        Me.TreeList1.SelectImageList = Me.ImageCollection1
        '
        'TreeListColumn6
        '
        resources.ApplyResources(Me.TreeListColumn6, "TreeListColumn6")
        Me.TreeListColumn6.FieldName = "Id"
        Me.TreeListColumn6.Name = "TreeListColumn6"
        '
        'TreeListColumn4
        '
        resources.ApplyResources(Me.TreeListColumn4, "TreeListColumn4")
        Me.TreeListColumn4.ColumnEdit = Me.RepositoryItemSpinEdit1
        Me.TreeListColumn4.FieldName = "CodeRowContentStrat"
        Me.TreeListColumn4.FieldNameSort = "CodeRowContentStrat"
        Me.TreeListColumn4.Name = "TreeListColumn4"
        Me.TreeListColumn4.SortMode = DevExpress.XtraGrid.ColumnSortMode.Value
        Me.TreeListColumn4.UnboundDataType = GetType(Integer)
        '
        'RepositoryItemSpinEdit1
        '
        resources.ApplyResources(Me.RepositoryItemSpinEdit1, "RepositoryItemSpinEdit1")
        Me.RepositoryItemSpinEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("RepositoryItemSpinEdit1.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.RepositoryItemSpinEdit1.Name = "RepositoryItemSpinEdit1"
        '
        'TreeListColumn5
        '
        resources.ApplyResources(Me.TreeListColumn5, "TreeListColumn5")
        Me.TreeListColumn5.FieldName = "CodeRowContentLenght"
        Me.TreeListColumn5.Name = "TreeListColumn5"
        '
        'TreeListColumn2
        '
        resources.ApplyResources(Me.TreeListColumn2, "TreeListColumn2")
        Me.TreeListColumn2.FieldName = "Content"
        Me.TreeListColumn2.FieldNameSort = "CodeRowContentStrat"
        Me.TreeListColumn2.Name = "TreeListColumn2"
        '
        'TreeListColumn3
        '
        resources.ApplyResources(Me.TreeListColumn3, "TreeListColumn3")
        Me.TreeListColumn3.FieldName = "CodeBlockContent"
        Me.TreeListColumn3.Name = "TreeListColumn3"
        '
        'TreeListColumn8
        '
        resources.ApplyResources(Me.TreeListColumn8, "TreeListColumn8")
        Me.TreeListColumn8.FieldName = "FileCount"
        Me.TreeListColumn8.Name = "TreeListColumn8"
        '
        'TreeListColumn9
        '
        resources.ApplyResources(Me.TreeListColumn9, "TreeListColumn9")
        Me.TreeListColumn9.FieldName = "ImageIndex"
        Me.TreeListColumn9.Name = "TreeListColumn9"
        '
        'ImageCollection1
        '
        Me.ImageCollection1.ImageStream = CType(resources.GetObject("ImageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection1.InsertImage(My.Resources.Resources.opendoc_16x16, "opendoc_16x16", GetType(My.Resources.Resources), 0)
        Me.ImageCollection1.Images.SetKeyName(0, "opendoc_16x16")
        Me.ImageCollection1.Images.SetKeyName(1, "dbcsv_16x16.png")
        Me.ImageCollection1.Images.SetKeyName(2, "dbtablekey_16x161.png")
        Me.ImageCollection1.Images.SetKeyName(3, "fromfile_16x16.png")
        '
        'ProgressPanel1
        '
        Me.ProgressPanel1.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ProgressPanel1.Appearance.Options.UseBackColor = True
        Me.ProgressPanel1.Appearance.Options.UseFont = True
        resources.ApplyResources(Me.ProgressPanel1, "ProgressPanel1")
        Me.ProgressPanel1.Name = "ProgressPanel1"
        Me.ProgressPanel1.ShowCaption = False
        '
        'PopupContainerControl1
        '
        resources.ApplyResources(Me.PopupContainerControl1, "PopupContainerControl1")
        Me.PopupContainerControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.PopupContainerControl1.Controls.Add(Me.TablePanel1)
        Me.PopupContainerControl1.Name = "PopupContainerControl1"
        '
        'TablePanel1
        '
        Me.TablePanel1.Columns.AddRange(New DevExpress.Utils.Layout.TablePanelColumn() {New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 1.0!)})
        Me.TablePanel1.Controls.Add(Me.CheckEdit10)
        Me.TablePanel1.Controls.Add(Me.CheckEdit8)
        Me.TablePanel1.Controls.Add(Me.CheckEdit3)
        resources.ApplyResources(Me.TablePanel1, "TablePanel1")
        Me.TablePanel1.Name = "TablePanel1"
        Me.TablePanel1.Rows.AddRange(New DevExpress.Utils.Layout.TablePanelRow() {New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 1.0!), New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 1.0!), New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 1.0!), New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 1.0!), New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 1.0!), New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 1.0!), New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 1.0!), New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 1.0!)})
        Me.TablePanel1.UseSkinIndents = True
        '
        'CheckEdit10
        '
        Me.TablePanel1.SetColumn(Me.CheckEdit10, 0)
        resources.ApplyResources(Me.CheckEdit10, "CheckEdit10")
        Me.CheckEdit10.Name = "CheckEdit10"
        Me.CheckEdit10.Properties.AutoWidth = True
        Me.CheckEdit10.Properties.Caption = resources.GetString("CheckEdit10.Properties.Caption")
        Me.TablePanel1.SetRow(Me.CheckEdit10, 7)
        Me.CheckEdit10.Tag = "CodeBlockContent"
        '
        'CheckEdit8
        '
        Me.TablePanel1.SetColumn(Me.CheckEdit8, 0)
        resources.ApplyResources(Me.CheckEdit8, "CheckEdit8")
        Me.CheckEdit8.Name = "CheckEdit8"
        Me.CheckEdit8.Properties.AutoWidth = True
        Me.CheckEdit8.Properties.Caption = resources.GetString("CheckEdit8.Properties.Caption")
        Me.TablePanel1.SetRow(Me.CheckEdit8, 5)
        Me.CheckEdit8.Tag = "NameSpaceLastLocation"
        '
        'CheckEdit3
        '
        Me.TablePanel1.SetColumn(Me.CheckEdit3, 0)
        resources.ApplyResources(Me.CheckEdit3, "CheckEdit3")
        Me.CheckEdit3.Name = "CheckEdit3"
        Me.CheckEdit3.Properties.AutoWidth = True
        Me.CheckEdit3.Properties.Caption = resources.GetString("CheckEdit3.Properties.Caption")
        Me.TablePanel1.SetRow(Me.CheckEdit3, 4)
        Me.CheckEdit3.Tag = "Content"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.查找ToolStripMenuItem, Me.ToolStripMenuItem1, Me.复制ToolStripMenuItem, Me.ToolStripMenuItem5, Me.导出ToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        resources.ApplyResources(Me.ContextMenuStrip1, "ContextMenuStrip1")
        '
        '查找ToolStripMenuItem
        '
        Me.查找ToolStripMenuItem.Image = My.Resources.Resources.chartsshowlegend_16x16
        Me.查找ToolStripMenuItem.Name = "查找ToolStripMenuItem"
        resources.ApplyResources(Me.查找ToolStripMenuItem, "查找ToolStripMenuItem")
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        '
        '复制ToolStripMenuItem
        '
        Me.复制ToolStripMenuItem.Image = My.Resources.Resources.chartsshowlegend_16x16
        Me.复制ToolStripMenuItem.Name = "复制ToolStripMenuItem"
        resources.ApplyResources(Me.复制ToolStripMenuItem, "复制ToolStripMenuItem")
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        resources.ApplyResources(Me.ToolStripMenuItem5, "ToolStripMenuItem5")
        '
        '导出ToolStripMenuItem
        '
        Me.导出ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.导出TXTToolStripMenuItem, Me.导出XlsToolStripMenuItem})
        Me.导出ToolStripMenuItem.Image = My.Resources.Resources.chartsshowlegend_16x16
        Me.导出ToolStripMenuItem.Name = "导出ToolStripMenuItem"
        resources.ApplyResources(Me.导出ToolStripMenuItem, "导出ToolStripMenuItem")
        '
        '导出TXTToolStripMenuItem
        '
        Me.导出TXTToolStripMenuItem.Image = My.Resources.Resources.chartsshowlegend_16x16
        Me.导出TXTToolStripMenuItem.Name = "导出TXTToolStripMenuItem"
        resources.ApplyResources(Me.导出TXTToolStripMenuItem, "导出TXTToolStripMenuItem")
        '
        '导出XlsToolStripMenuItem
        '
        Me.导出XlsToolStripMenuItem.Image = My.Resources.Resources.chartsshowlegend_16x16
        Me.导出XlsToolStripMenuItem.Name = "导出XlsToolStripMenuItem"
        resources.ApplyResources(Me.导出XlsToolStripMenuItem, "导出XlsToolStripMenuItem")
        '
        'WinFormFileCodeScan
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PopupContainerControl1)
        Me.Controls.Add(Me.ProgressPanel1)
        Me.Controls.Add(Me.TreeList1)
        Me.Controls.Add(Me.PanelControl2)
        Me.Controls.Add(Me.PanelControl1)
        Me.IconOptions.Icon = CType(resources.GetObject("WinFormFileCodeScan.IconOptions.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "WinFormFileCodeScan"
        Me.ShowInTaskbar = False
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.TreeList1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemSpinEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PopupContainerControl1.ResumeLayout(False)
        CType(Me.TablePanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TablePanel1.ResumeLayout(False)
        Me.TablePanel1.PerformLayout()
        CType(Me.CheckEdit10.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit8.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TreeListColumn7 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents TreeListColumn1 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton4 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton7 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton5 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents TreeList1 As DevExpress.XtraTreeList.TreeList
    Friend WithEvents TreeListColumn6 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents TreeListColumn4 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents RepositoryItemSpinEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
    Friend WithEvents TreeListColumn5 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents TreeListColumn2 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents TreeListColumn3 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents TreeListColumn8 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents TreeListColumn9 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents ProgressPanel1 As DevExpress.XtraWaitForm.ProgressPanel
    Friend WithEvents PopupContainerControl1 As DevExpress.XtraEditors.PopupContainerControl
    Friend WithEvents TablePanel1 As DevExpress.Utils.Layout.TablePanel
    Friend WithEvents CheckEdit10 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit8 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit3 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents 查找ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripSeparator
    Friend WithEvents 复制ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As ToolStripSeparator
    Friend WithEvents 导出ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 导出TXTToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 导出XlsToolStripMenuItem As ToolStripMenuItem
End Class
