<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WinFormAssResx_Add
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinFormAssResx_Add))
        Me.SimpleButton6 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton4 = New DevExpress.XtraEditors.SimpleButton()
        Me.ToggleSwitch1 = New DevExpress.XtraEditors.ToggleSwitch()
        Me.ToggleSwitch2 = New DevExpress.XtraEditors.ToggleSwitch()
        Me.ToggleSwitch3 = New DevExpress.XtraEditors.ToggleSwitch()
        Me.MemoEdit1 = New DevExpress.XtraEditors.MemoEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.ComboBoxEdit1 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        CType(Me.ToggleSwitch1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ToggleSwitch2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ToggleSwitch3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MemoEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComboBoxEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SimpleButton6
        '
        resources.ApplyResources(Me.SimpleButton6, "SimpleButton6")
        Me.SimpleButton6.ImageOptions.Image = CType(My.Resources.close_16x16, System.Drawing.Image)
        Me.SimpleButton6.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftTop
        Me.SimpleButton6.Location = New System.Drawing.Point(334, 265)
        Me.SimpleButton6.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.SimpleButton6.Name = "SimpleButton6"
        Me.SimpleButton6.Size = New System.Drawing.Size(110, 32)
        Me.SimpleButton6.TabIndex = 66
        '
        'SimpleButton4
        '
        resources.ApplyResources(Me.SimpleButton4, "SimpleButton4")
        Me.SimpleButton4.ImageOptions.Image = CType(My.Resources.save_16x162, System.Drawing.Image)
        Me.SimpleButton4.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.SimpleButton4.Location = New System.Drawing.Point(218, 265)
        Me.SimpleButton4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.SimpleButton4.Name = "SimpleButton4"
        Me.SimpleButton4.Size = New System.Drawing.Size(110, 32)
        Me.SimpleButton4.TabIndex = 65
        '
        'ToggleSwitch1
        '
        resources.ApplyResources(Me.ToggleSwitch1, "ToggleSwitch1")
        Me.ToggleSwitch1.Location = New System.Drawing.Point(35, 27)
        Me.ToggleSwitch1.Name = "ToggleSwitch1"
        Me.ToggleSwitch1.Properties.AllowFocused = False
        Me.ToggleSwitch1.Properties.AutoWidth = True
        Me.ToggleSwitch1.Properties.OffText = ""
        Me.ToggleSwitch1.Properties.OnText = ""
        Me.ToggleSwitch1.Size = New System.Drawing.Size(77, 26)
        Me.ToggleSwitch1.TabIndex = 67
        Me.ToggleSwitch1.Tag = StringDecoder.ToggleSwitch1Tag()
        '
        'ToggleSwitch2
        '
        resources.ApplyResources(Me.ToggleSwitch2, "ToggleSwitch2")
        Me.ToggleSwitch2.Location = New System.Drawing.Point(37, 217)
        Me.ToggleSwitch2.Name = "ToggleSwitch2"
        Me.ToggleSwitch2.Properties.AllowFocused = False
        Me.ToggleSwitch2.Properties.AutoWidth = True
        Me.ToggleSwitch2.Properties.OffText = ""
        Me.ToggleSwitch2.Properties.OnText = ""
        Me.ToggleSwitch2.Size = New System.Drawing.Size(77, 26)
        Me.ToggleSwitch2.TabIndex = 68
        Me.ToggleSwitch2.Tag = StringDecoder.ToggleSwitch2Tag()
        '
        'ToggleSwitch3
        '
        resources.ApplyResources(Me.ToggleSwitch3, "ToggleSwitch3")
        Me.ToggleSwitch3.Location = New System.Drawing.Point(228, 217)
        Me.ToggleSwitch3.Name = "ToggleSwitch3"
        Me.ToggleSwitch3.Properties.AllowFocused = False
        Me.ToggleSwitch3.Properties.AutoWidth = True
        Me.ToggleSwitch3.Properties.OffText = ""
        Me.ToggleSwitch3.Properties.OnText = ""
        Me.ToggleSwitch3.Size = New System.Drawing.Size(77, 26)
        Me.ToggleSwitch3.TabIndex = 69
        Me.ToggleSwitch3.Tag = StringDecoder.ToggleSwitch3Tag()
        '
        'MemoEdit1
        '
        resources.ApplyResources(Me.MemoEdit1, "MemoEdit1")
        Me.MemoEdit1.Location = New System.Drawing.Point(35, 88)
        Me.MemoEdit1.Name = "MemoEdit1"
        Me.MemoEdit1.Size = New System.Drawing.Size(409, 96)
        Me.MemoEdit1.TabIndex = 71
        Me.MemoEdit1.Tag = StringDecoder.DecodeString065()
        '
        'LabelControl2
        '
        resources.ApplyResources(Me.LabelControl2, "LabelControl2")
        Me.LabelControl2.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.LabelControl2.Appearance.Options.UseBackColor = True
        Me.LabelControl2.Location = New System.Drawing.Point(37, 194)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(24, 17)
        Me.LabelControl2.TabIndex = 72
        '
        'LabelControl3
        '
        resources.ApplyResources(Me.LabelControl3, "LabelControl3")
        Me.LabelControl3.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.LabelControl3.Appearance.Options.UseBackColor = True
        Me.LabelControl3.Location = New System.Drawing.Point(228, 194)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(60, 17)
        Me.LabelControl3.TabIndex = 73
        '
        'ComboBoxEdit1
        '
        resources.ApplyResources(Me.ComboBoxEdit1, "ComboBoxEdit1")
        Me.ComboBoxEdit1.Location = New System.Drawing.Point(275, 29)
        Me.ComboBoxEdit1.Name = "ComboBoxEdit1"
        Me.ComboBoxEdit1.Properties.Appearance.Options.UseTextOptions = True
        Me.ComboBoxEdit1.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ComboBoxEdit1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ComboBoxEdit1.Size = New System.Drawing.Size(169, 24)
        Me.ComboBoxEdit1.TabIndex = 74
        Me.ComboBoxEdit1.Tag = StringDecoder.ComboBoxEdit1Tag()
        '
        'LabelControl1
        '
        resources.ApplyResources(Me.LabelControl1, "LabelControl1")
        Me.LabelControl1.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.LabelControl1.Appearance.Options.UseBackColor = True
        Me.LabelControl1.Location = New System.Drawing.Point(35, 65)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(48, 17)
        Me.LabelControl1.TabIndex = 75
        '
        'WinFormAssResx_Add
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(469, 322)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.SimpleButton6)
        Me.Controls.Add(Me.SimpleButton4)
        Me.Controls.Add(Me.ComboBoxEdit1)
        Me.Controls.Add(Me.ToggleSwitch2)
        Me.Controls.Add(Me.LabelControl3)
        Me.Controls.Add(Me.ToggleSwitch1)
        Me.Controls.Add(Me.ToggleSwitch3)
        Me.Controls.Add(Me.LabelControl2)
        Me.Controls.Add(Me.MemoEdit1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.IconOptions.Image = CType(My.Resources._Default, System.Drawing.Image)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "WinFormAssResx_Add"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        CType(Me.ToggleSwitch1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ToggleSwitch2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ToggleSwitch3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MemoEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComboBoxEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToggleSwitch1 As DevExpress.XtraEditors.ToggleSwitch
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ToggleSwitch3 As DevExpress.XtraEditors.ToggleSwitch
    Friend WithEvents MemoEdit1 As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SimpleButton6 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton4 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ToggleSwitch2 As DevExpress.XtraEditors.ToggleSwitch
    Friend WithEvents ComboBoxEdit1 As DevExpress.XtraEditors.ComboBoxEdit
End Class
