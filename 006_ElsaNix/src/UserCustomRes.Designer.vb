<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class UserCustomRes
    Inherits DevExpress.XtraEditors.XtraForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UserCustomRes))
        Me.GridControl2 = New DevExpress.XtraGrid.GridControl()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ListBoxControl3 = New DevExpress.XtraEditors.ListBoxControl()
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.SimpleButton18 = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.SimpleButton17 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton13 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton16 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton15 = New DevExpress.XtraEditors.SimpleButton()
        Me.ComboBoxEdit1 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.SimpleButton14 = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.GridControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ListBoxControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        CType(Me.ComboBoxEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridControl2
        '
        resources.ApplyResources(Me.GridControl2, "GridControl2")
        Me.GridControl2.MainView = Me.GridView2
        Me.GridControl2.Name = "GridControl2"
        Me.GridControl2.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView2})
        '
        'GridView2
        '
        Me.GridView2.GridControl = Me.GridControl2
        Me.GridView2.Name = "GridView2"
        Me.GridView2.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridView2.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridView2.OptionsFind.FindNullPrompt = "Wert eingeben..."
        Me.GridView2.OptionsMenu.EnableColumnMenu = False
        Me.GridView2.OptionsMenu.EnableGroupPanelMenu = False
        Me.GridView2.OptionsView.ShowFooter = True
        Me.GridView2.OptionsView.ShowGroupPanel = False
        Me.GridView2.RowHeight = 30
        '
        'ListBoxControl3
        '
        resources.ApplyResources(Me.ListBoxControl3, "ListBoxControl3")
        Me.ListBoxControl3.ItemHeight = 35
        Me.ListBoxControl3.Name = "ListBoxControl3"
        '
        'PanelControl3
        '
        Me.PanelControl3.Controls.Add(Me.SimpleButton18)
        Me.PanelControl3.Controls.Add(Me.LabelControl6)
        Me.PanelControl3.Controls.Add(Me.SimpleButton17)
        Me.PanelControl3.Controls.Add(Me.SimpleButton13)
        Me.PanelControl3.Controls.Add(Me.SimpleButton16)
        Me.PanelControl3.Controls.Add(Me.SimpleButton15)
        Me.PanelControl3.Controls.Add(Me.ComboBoxEdit1)
        Me.PanelControl3.Controls.Add(Me.SimpleButton14)
        resources.ApplyResources(Me.PanelControl3, "PanelControl3")
        Me.PanelControl3.Name = "PanelControl3"
        '
        'SimpleButton18
        '
        resources.ApplyResources(Me.SimpleButton18, "SimpleButton18")
        Me.SimpleButton18.ImageOptions.Image = My.Resources.Resources.hideproduct_16x16
        Me.SimpleButton18.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.SimpleButton18.Name = "SimpleButton18"
        '
        'LabelControl6
        '
        resources.ApplyResources(Me.LabelControl6, "LabelControl6")
        Me.LabelControl6.Name = "LabelControl6"
        '
        'SimpleButton17
        '
        resources.ApplyResources(Me.SimpleButton17, "SimpleButton17")
        Me.SimpleButton17.ImageOptions.Image = My.Resources.Resources.indentdecrease_16x16
        Me.SimpleButton17.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.SimpleButton17.Name = "SimpleButton17"
        '
        'SimpleButton13
        '
        resources.ApplyResources(Me.SimpleButton13, "SimpleButton13")
        Me.SimpleButton13.ImageOptions.Image = My.Resources.Resources.exporttotxt_16x16
        Me.SimpleButton13.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.SimpleButton13.Name = "SimpleButton13"
        '
        'SimpleButton16
        '
        resources.ApplyResources(Me.SimpleButton16, "SimpleButton16")
        Me.SimpleButton16.ImageOptions.Image = My.Resources.Resources.hideproduct_16x16
        Me.SimpleButton16.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.SimpleButton16.Name = "SimpleButton16"
        '
        'SimpleButton15
        '
        resources.ApplyResources(Me.SimpleButton15, "SimpleButton15")
        Me.SimpleButton15.ImageOptions.Image = My.Resources.Resources.add_16x16
        Me.SimpleButton15.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.SimpleButton15.Name = "SimpleButton15"
        '
        'ComboBoxEdit1
        '
        resources.ApplyResources(Me.ComboBoxEdit1, "ComboBoxEdit1")
        Me.ComboBoxEdit1.Name = "ComboBoxEdit1"
        Me.ComboBoxEdit1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("ComboBoxEdit1.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.ComboBoxEdit1.Properties.DropDownRows = 30
        Me.ComboBoxEdit1.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'SimpleButton14
        '
        resources.ApplyResources(Me.SimpleButton14, "SimpleButton14")
        Me.SimpleButton14.ImageOptions.Image = My.Resources.Resources.add_16x16
        Me.SimpleButton14.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.SimpleButton14.Name = "SimpleButton14"
        '
        'UserCustomRes
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GridControl2)
        Me.Controls.Add(Me.ListBoxControl3)
        Me.Controls.Add(Me.PanelControl3)
        Me.IconOptions.Image = My.Resources.Resources._Default
        Me.MinimizeBox = False
        Me.Name = "UserCustomRes"
        Me.ShowInTaskbar = False
        CType(Me.GridControl2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ListBoxControl3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        Me.PanelControl3.PerformLayout()
        CType(Me.ComboBoxEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents SimpleButton17 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton16 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ComboBoxEdit1 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents PanelControl3 As DevExpress.XtraEditors.PanelControl

    Friend WithEvents SimpleButton18 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton14 As DevExpress.XtraEditors.SimpleButton


    Friend WithEvents GridControl2 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView

    Friend WithEvents SimpleButton13 As DevExpress.XtraEditors.SimpleButton

    Friend WithEvents ListBoxControl3 As DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SimpleButton15 As DevExpress.XtraEditors.SimpleButton
End Class
