<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WinFormFileBak
    Inherits DevExpress.XtraEditors.XtraForm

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinFormFileBak))
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions2 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject6 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject7 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject8 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions3 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject9 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject10 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject11 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject12 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemButtonEdit1Look = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemButtonEdit2Com = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemButtonEdit3Re = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.SimpleButton3 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.SimpleButton6 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton5 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton4 = New DevExpress.XtraEditors.SimpleButton()
        Me.ProgressPanel2 = New DevExpress.XtraWaitForm.ProgressPanel()
        Me.TablePanel1 = New DevExpress.Utils.Layout.TablePanel()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit1Look, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit2Com, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit3Re, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.TablePanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TablePanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GridControl1
        '
        resources.ApplyResources(Me.GridControl1, "GridControl1")
        Me.GridControl1.MainView = Me.GridView1
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemButtonEdit1Look, Me.RepositoryItemCheckEdit1, Me.RepositoryItemButtonEdit2Com, Me.RepositoryItemButtonEdit3Re})
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.GridView1.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn9, Me.GridColumn6, Me.GridColumn1, Me.GridColumn3, Me.GridColumn2, Me.GridColumn4, Me.GridColumn5, Me.GridColumn7, Me.GridColumn8})
        Me.GridView1.FocusRectStyle = CType(1, DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle)
        Me.GridView1.GridControl = Me.GridControl1
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsCustomization.AllowColumnMoving = False
        Me.GridView1.OptionsCustomization.AllowFilter = False
        Me.GridView1.OptionsCustomization.AllowGroup = False
        Me.GridView1.OptionsCustomization.AllowQuickHideColumns = False
        Me.GridView1.OptionsCustomization.AllowSort = False
        Me.GridView1.OptionsMenu.EnableColumnMenu = False
        Me.GridView1.OptionsMenu.EnableFooterMenu = False
        Me.GridView1.OptionsMenu.EnableGroupPanelMenu = False
        Me.GridView1.OptionsMenu.ShowAutoFilterRowItem = False
        Me.GridView1.OptionsSelection.CheckBoxSelectorColumnWidth = 50
        Me.GridView1.OptionsSelection.CheckBoxSelectorField = "b1"
        Me.GridView1.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView1.OptionsSelection.MultiSelect = True
        Me.GridView1.OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridView1.OptionsSelection.ShowCheckBoxSelectorInGroupRow = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridView1.OptionsView.ShowFooter = True
        Me.GridView1.OptionsView.ShowGroupPanel = False
        Me.GridView1.RowHeight = 28
        '
        'GridColumn9
        '
        resources.ApplyResources(Me.GridColumn9, "GridColumn9")
        Me.GridColumn9.ColumnEdit = Me.RepositoryItemCheckEdit1
        Me.GridColumn9.FieldName = "b1"
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.UnboundDataType = GetType(Boolean)
        '
        'RepositoryItemCheckEdit1
        '
        resources.ApplyResources(Me.RepositoryItemCheckEdit1, "RepositoryItemCheckEdit1")
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        '
        'GridColumn6
        '
        resources.ApplyResources(Me.GridColumn6, "GridColumn6")
        Me.GridColumn6.FieldName = "b6"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.OptionsColumn.AllowEdit = False
        '
        'GridColumn1
        '
        resources.ApplyResources(Me.GridColumn1, "GridColumn1")
        Me.GridColumn1.DisplayFormat.FormatString = StringDecoder.DecodeText877()
        Me.GridColumn1.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn1.FieldName = "b2"
        Me.GridColumn1.GroupFormat.FormatString = StringDecoder.DecodeText877()
        Me.GridColumn1.GroupFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn1.GroupInterval = DevExpress.XtraGrid.ColumnGroupInterval.Value
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.OptionsColumn.AllowEdit = False
        Me.GridColumn1.OptionsColumn.ReadOnly = True
        Me.GridColumn1.UnboundDataType = GetType(Date)
        '
        'GridColumn3
        '
        resources.ApplyResources(Me.GridColumn3, "GridColumn3")
        Me.GridColumn3.FieldName = "b3"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.OptionsColumn.AllowEdit = False
        '
        'GridColumn2
        '
        resources.ApplyResources(Me.GridColumn2, "GridColumn2")
        Me.GridColumn2.FieldName = "b4"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.OptionsColumn.AllowEdit = False
        '
        'GridColumn4
        '
        resources.ApplyResources(Me.GridColumn4, "GridColumn4")
        Me.GridColumn4.DisplayFormat.FormatString = StringDecoder.DecodeText877()
        Me.GridColumn4.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn4.FieldName = "b5"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.OptionsColumn.AllowEdit = False
        '
        'GridColumn5
        '
        resources.ApplyResources(Me.GridColumn5, "GridColumn5")
        Me.GridColumn5.ColumnEdit = Me.RepositoryItemButtonEdit1Look
        Me.GridColumn5.FieldName = "b7"
        Me.GridColumn5.MinWidth = 10
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.ShowButtonMode = DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.ShowAlways
        Me.GridColumn5.UnboundDataType = GetType(Object)
        '
        'RepositoryItemButtonEdit1Look
        '
        resources.ApplyResources(Me.RepositoryItemButtonEdit1Look, "RepositoryItemButtonEdit1Look")
        Me.RepositoryItemButtonEdit1Look.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("RepositoryItemButtonEdit1Look.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines), resources.GetString("RepositoryItemButtonEdit1Look.Buttons1"), CType(resources.GetObject("RepositoryItemButtonEdit1Look.Buttons2"), Integer), CType(resources.GetObject("RepositoryItemButtonEdit1Look.Buttons3"), Boolean), CType(resources.GetObject("RepositoryItemButtonEdit1Look.Buttons4"), Boolean), CType(resources.GetObject("RepositoryItemButtonEdit1Look.Buttons5"), Boolean), EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, resources.GetString("RepositoryItemButtonEdit1Look.Buttons6"), resources.GetObject("RepositoryItemButtonEdit1Look.Buttons7"), CType(resources.GetObject("RepositoryItemButtonEdit1Look.Buttons8"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("RepositoryItemButtonEdit1Look.Buttons9"), DevExpress.Utils.ToolTipAnchor))})
        Me.RepositoryItemButtonEdit1Look.HideSelection = False
        Me.RepositoryItemButtonEdit1Look.Name = "RepositoryItemButtonEdit1Look"
        Me.RepositoryItemButtonEdit1Look.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.RepositoryItemButtonEdit1Look.UseReadOnlyAppearance = False
        '
        'GridColumn7
        '
        resources.ApplyResources(Me.GridColumn7, "GridColumn7")
        Me.GridColumn7.ColumnEdit = Me.RepositoryItemButtonEdit2Com
        Me.GridColumn7.FieldName = "b9"
        Me.GridColumn7.MinWidth = 10
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.ShowButtonMode = DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.ShowAlways
        Me.GridColumn7.UnboundExpression = StringDecoder.DecodeString144()
        '
        'RepositoryItemButtonEdit2Com
        '
        resources.ApplyResources(Me.RepositoryItemButtonEdit2Com, "RepositoryItemButtonEdit2Com")
        Me.RepositoryItemButtonEdit2Com.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("RepositoryItemButtonEdit2Com.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines), resources.GetString("RepositoryItemButtonEdit2Com.Buttons1"), CType(resources.GetObject("RepositoryItemButtonEdit2Com.Buttons2"), Integer), CType(resources.GetObject("RepositoryItemButtonEdit2Com.Buttons3"), Boolean), CType(resources.GetObject("RepositoryItemButtonEdit2Com.Buttons4"), Boolean), CType(resources.GetObject("RepositoryItemButtonEdit2Com.Buttons5"), Boolean), EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, resources.GetString("RepositoryItemButtonEdit2Com.Buttons6"), resources.GetObject("RepositoryItemButtonEdit2Com.Buttons7"), CType(resources.GetObject("RepositoryItemButtonEdit2Com.Buttons8"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("RepositoryItemButtonEdit2Com.Buttons9"), DevExpress.Utils.ToolTipAnchor))})
        Me.RepositoryItemButtonEdit2Com.Name = "RepositoryItemButtonEdit2Com"
        Me.RepositoryItemButtonEdit2Com.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'GridColumn8
        '
        resources.ApplyResources(Me.GridColumn8, "GridColumn8")
        Me.GridColumn8.ColumnEdit = Me.RepositoryItemButtonEdit3Re
        Me.GridColumn8.FieldName = "b10"
        Me.GridColumn8.Name = "GridColumn8"
        '
        'RepositoryItemButtonEdit3Re
        '
        resources.ApplyResources(Me.RepositoryItemButtonEdit3Re, "RepositoryItemButtonEdit3Re")
        Me.RepositoryItemButtonEdit3Re.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("RepositoryItemButtonEdit3Re.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines), resources.GetString("RepositoryItemButtonEdit3Re.Buttons1"), CType(resources.GetObject("RepositoryItemButtonEdit3Re.Buttons2"), Integer), CType(resources.GetObject("RepositoryItemButtonEdit3Re.Buttons3"), Boolean), CType(resources.GetObject("RepositoryItemButtonEdit3Re.Buttons4"), Boolean), CType(resources.GetObject("RepositoryItemButtonEdit3Re.Buttons5"), Boolean), EditorButtonImageOptions3, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject9, SerializableAppearanceObject10, SerializableAppearanceObject11, SerializableAppearanceObject12, resources.GetString("RepositoryItemButtonEdit3Re.Buttons6"), resources.GetObject("RepositoryItemButtonEdit3Re.Buttons7"), CType(resources.GetObject("RepositoryItemButtonEdit3Re.Buttons8"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("RepositoryItemButtonEdit3Re.Buttons9"), DevExpress.Utils.ToolTipAnchor))})
        Me.RepositoryItemButtonEdit3Re.Name = "RepositoryItemButtonEdit3Re"
        Me.RepositoryItemButtonEdit3Re.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'PanelControl1
        '
        resources.ApplyResources(Me.PanelControl1, "PanelControl1")
        Me.PanelControl1.Controls.Add(Me.SimpleButton3)
        Me.PanelControl1.Controls.Add(Me.SimpleButton2)
        Me.PanelControl1.Controls.Add(Me.SimpleButton1)
        Me.PanelControl1.Name = "PanelControl1"
        '
        'SimpleButton3
        '
        resources.ApplyResources(Me.SimpleButton3, "SimpleButton3")
        Me.SimpleButton3.Name = "SimpleButton3"
        '
        'SimpleButton2
        '
        resources.ApplyResources(Me.SimpleButton2, "SimpleButton2")
        Me.SimpleButton2.Name = "SimpleButton2"
        '
        'SimpleButton1
        '
        resources.ApplyResources(Me.SimpleButton1, "SimpleButton1")
        Me.SimpleButton1.Name = "SimpleButton1"
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.TablePanel1)
        resources.ApplyResources(Me.PanelControl2, "PanelControl2")
        Me.PanelControl2.Name = "PanelControl2"
        '
        'SimpleButton6
        '
        Me.TablePanel1.SetColumn(Me.SimpleButton6, 1)
        Me.SimpleButton6.ImageOptions.Image = My.Resources.Resources.open_16x161
        Me.SimpleButton6.ImageOptions.Location = CType(2, DevExpress.XtraEditors.ImageLocation)
        resources.ApplyResources(Me.SimpleButton6, "SimpleButton6")
        Me.SimpleButton6.Name = "SimpleButton6"
        Me.TablePanel1.SetRow(Me.SimpleButton6, 0)
        '
        'SimpleButton5
        '
        Me.TablePanel1.SetColumn(Me.SimpleButton5, 0)
        Me.SimpleButton5.ImageOptions.Image = My.Resources.Resources.clear_16x161
        Me.SimpleButton5.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        resources.ApplyResources(Me.SimpleButton5, "SimpleButton5")
        Me.SimpleButton5.Name = "SimpleButton5"
        Me.TablePanel1.SetRow(Me.SimpleButton5, 0)
        '
        'SimpleButton4
        '
        resources.ApplyResources(Me.SimpleButton4, "SimpleButton4")
        Me.TablePanel1.SetColumn(Me.SimpleButton4, 4)
        Me.SimpleButton4.ImageOptions.Image = My.Resources.Resources.apply_16x16
        Me.SimpleButton4.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.SimpleButton4.Name = "SimpleButton4"
        Me.TablePanel1.SetRow(Me.SimpleButton4, 0)
        '
        'ProgressPanel2
        '
        Me.ProgressPanel2.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ProgressPanel2.Appearance.Options.UseBackColor = True
        resources.ApplyResources(Me.ProgressPanel2, "ProgressPanel2")
        Me.ProgressPanel2.Name = "ProgressPanel2"
        Me.ProgressPanel2.ShowCaption = False
        '
        'TablePanel1
        '
        resources.ApplyResources(Me.TablePanel1, "TablePanel1")
        Me.TablePanel1.Columns.AddRange(New DevExpress.Utils.Layout.TablePanelColumn() {New DevExpress.Utils.Layout.TablePanelColumn(CType(2, DevExpress.Utils.Layout.TablePanelEntityStyle), 30.0!), New DevExpress.Utils.Layout.TablePanelColumn(CType(1, DevExpress.Utils.Layout.TablePanelEntityStyle), 50.0!), New DevExpress.Utils.Layout.TablePanelColumn(CType(2, DevExpress.Utils.Layout.TablePanelEntityStyle), 50.0!), New DevExpress.Utils.Layout.TablePanelColumn(CType(2, DevExpress.Utils.Layout.TablePanelEntityStyle), 50.0!), New DevExpress.Utils.Layout.TablePanelColumn(CType(2, DevExpress.Utils.Layout.TablePanelEntityStyle), 30.0!)})
        Me.TablePanel1.Controls.Add(Me.SimpleButton5)
        Me.TablePanel1.Controls.Add(Me.SimpleButton4)
        Me.TablePanel1.Controls.Add(Me.SimpleButton6)
        Me.TablePanel1.Name = "TablePanel1"
        Me.TablePanel1.Rows.AddRange(New DevExpress.Utils.Layout.TablePanelRow() {New DevExpress.Utils.Layout.TablePanelRow(CType(2, DevExpress.Utils.Layout.TablePanelEntityStyle), 1.0!)})
        '
        'WinFormFileBak
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ProgressPanel2)
        Me.Controls.Add(Me.GridControl1)
        Me.Controls.Add(Me.PanelControl2)
        Me.Controls.Add(Me.PanelControl1)
        Me.IconOptions.Image = My.Resources.Resources._Default
        Me.MinimizeBox = False
        Me.Name = "WinFormFileBak"
        Me.ShowInTaskbar = False
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEdit1Look, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEdit2Com, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEdit3Re, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        Me.PanelControl2.PerformLayout()
        CType(Me.TablePanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TablePanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton3 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton4 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ProgressPanel2 As DevExpress.XtraWaitForm.ProgressPanel
    Friend WithEvents SimpleButton5 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents RepositoryItemButtonEdit1Look As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RepositoryItemButtonEdit2Com As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RepositoryItemButtonEdit3Re As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents SimpleButton6 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents TablePanel1 As DevExpress.Utils.Layout.TablePanel
End Class
