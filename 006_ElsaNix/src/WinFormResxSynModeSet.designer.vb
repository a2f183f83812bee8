<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class WinFormResxSynModeSet
    Inherits DevExpress.XtraEditors.XtraForm

    'Form 重写 Dispose，以清理组件列表。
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

    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ToggleSwitch1 As DevExpress.XtraEditors.ToggleSwitch
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinFormResxSynModeSet))
        Me.ComboBoxEdit1 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.CheckEdit1 = New DevExpress.XtraEditors.CheckEdit()
        Me.TextEdit1 = New DevExpress.XtraEditors.TextEdit()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.ToggleSwitch1 = New DevExpress.XtraEditors.ToggleSwitch()
        CType(Me.ComboBoxEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ToggleSwitch1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ComboBoxEdit1
        '
        resources.ApplyResources(Me.ComboBoxEdit1, "ComboBoxEdit1")
        Me.ComboBoxEdit1.Location = New System.Drawing.Point(44, 72)
        Me.ComboBoxEdit1.Name = "ComboBoxEdit1"
        Me.ComboBoxEdit1.Properties.AllowFocused = False
        Me.ComboBoxEdit1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ComboBoxEdit1.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.ComboBoxEdit1.Size = New System.Drawing.Size(249, 24)
        Me.ComboBoxEdit1.TabIndex = 1
        '
        'LabelControl1
        '
        resources.ApplyResources(Me.LabelControl1, "LabelControl1")
        Me.LabelControl1.Location = New System.Drawing.Point(44, 45)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(48, 17)
        Me.LabelControl1.TabIndex = 0
        '
        'CheckEdit1
        '
        resources.ApplyResources(Me.CheckEdit1, "CheckEdit1")
        Me.CheckEdit1.Location = New System.Drawing.Point(44, 176)
        Me.CheckEdit1.Name = "CheckEdit1"
        Me.CheckEdit1.Properties.AutoWidth = True
        Me.CheckEdit1.Properties.Caption = String.Empty
        Me.CheckEdit1.Size = New System.Drawing.Size(19, 19)
        Me.CheckEdit1.TabIndex = 16
        Me.CheckEdit1.Tag = "Do not change "
        '
        'TextEdit1
        '
        resources.ApplyResources(Me.TextEdit1, "TextEdit1")
        Me.TextEdit1.EditValue = String.Empty
        Me.TextEdit1.Location = New System.Drawing.Point(63, 173)
        Me.TextEdit1.Name = "TextEdit1"
        Me.TextEdit1.Properties.Appearance.Options.UseTextOptions = True
        Me.TextEdit1.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.TextEdit1.Properties.NullText = "Do not change "
        Me.TextEdit1.Size = New System.Drawing.Size(197, 24)
        Me.TextEdit1.TabIndex = 15
        Me.TextEdit1.Tag = "Do not change "
        '
        'SimpleButton2
        '
        resources.ApplyResources(Me.SimpleButton2, "SimpleButton2")
        Me.SimpleButton2.AutoSize = True
        Me.SimpleButton2.ImageOptions.Image = My.Resources.Resources.clear_16x161
        Me.SimpleButton2.Location = New System.Drawing.Point(264, 174)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Size = New System.Drawing.Size(24, 22)
        Me.SimpleButton2.TabIndex = 17
        '
        'ToggleSwitch1
        '
        resources.ApplyResources(Me.ToggleSwitch1, "ToggleSwitch1")
        Me.ToggleSwitch1.Location = New System.Drawing.Point(44, 134)
        Me.ToggleSwitch1.Name = "ToggleSwitch1"
        Me.ToggleSwitch1.Properties.AllowFocused = False
        Me.ToggleSwitch1.Properties.AutoWidth = True
        Me.ToggleSwitch1.Properties.OffText = resources.GetString("ToggleSwitch1.Properties.OffText")
        Me.ToggleSwitch1.Properties.OnText = resources.GetString("ToggleSwitch1.Properties.OnText")
        Me.ToggleSwitch1.Size = New System.Drawing.Size(176, 26)
        Me.ToggleSwitch1.TabIndex = 18
        Me.ToggleSwitch1.Tag = "Do not change .resx datatype"
        '
        'WinFormResxSynModeSet
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(333, 265)
        Me.Controls.Add(Me.TextEdit1)
        Me.Controls.Add(Me.ToggleSwitch1)
        Me.Controls.Add(Me.SimpleButton2)
        Me.Controls.Add(Me.CheckEdit1)
        Me.Controls.Add(Me.ComboBoxEdit1)
        Me.Controls.Add(Me.LabelControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.IconOptions.Image = My.Resources.Resources._Default
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "WinFormResxSynModeSet"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        CType(Me.ComboBoxEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ToggleSwitch1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TextEdit1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ComboBoxEdit1 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents CheckEdit1 As DevExpress.XtraEditors.CheckEdit
End Class
