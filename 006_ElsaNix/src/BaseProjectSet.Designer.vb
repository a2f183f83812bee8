<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BaseProjectSet
    Inherits DevExpress.XtraEditors.XtraForm

    'Form はコンポーネント一覧をクリーンアップするために Dispose をオーバーライドします。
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BaseProjectSet))
        Me.TextEdit1_ProjectConfig = New DevExpress.XtraEditors.TextEdit()
        Me.SimpleButton5 = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.TextEdit4_SnkPath = New DevExpress.XtraEditors.TextEdit()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SimpleButton7 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton8 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton9 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton10 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton11 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton12 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton13 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton14 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton15 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton3 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton4 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton6 = New DevExpress.XtraEditors.SimpleButton()
        Me.BehaviorManager1 = New DevExpress.Utils.Behaviors.BehaviorManager(Me.components)
        Me.TextEdit3 = New DevExpress.XtraEditors.TextEdit()
        Me.TextEdit5 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.ComboBoxEdit1 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.ComboBoxEdit2 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.SimpleButton16 = New DevExpress.XtraEditors.SimpleButton()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem_5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_20 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Addall = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItemCler = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.CopyLangNameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.ToggleSwitch1 = New DevExpress.XtraEditors.ToggleSwitch()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        CType(Me.TextEdit1_ProjectConfig.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit4_SnkPath.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        CType(Me.BehaviorManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComboBoxEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComboBoxEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.ToggleSwitch1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TextEdit1_ProjectConfig
        '
        resources.ApplyResources(Me.TextEdit1_ProjectConfig, "TextEdit1_ProjectConfig")
        Me.BehaviorManager1.SetBehaviors(Me.TextEdit1_ProjectConfig, New DevExpress.Utils.Behaviors.Behavior() {DevExpress.Utils.Behaviors.Common.FileIconBehavior.Create(GetType(DevExpress.XtraEditors.Behaviors.FileIconBehaviorSourceForTextEdit), DevExpress.Utils.Behaviors.Common.FileIconSize.Small, Nothing, Nothing)})
        Me.TextEdit1_ProjectConfig.Name = "TextEdit1_ProjectConfig"
        '
        'SimpleButton5
        '
        resources.ApplyResources(Me.SimpleButton5, "SimpleButton5")
        Me.SimpleButton5.ImageOptions.Image = My.Resources.Resources.CertificateImage
        Me.SimpleButton5.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.SimpleButton5.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.SimpleButton5.Name = "SimpleButton5"
        '
        'LabelControl1
        '
        resources.ApplyResources(Me.LabelControl1, "LabelControl1")
        Me.LabelControl1.Name = "LabelControl1"
        '
        'LabelControl4
        '
        resources.ApplyResources(Me.LabelControl4, "LabelControl4")
        Me.LabelControl4.Name = "LabelControl4"
        '
        'TextEdit4_SnkPath
        '
        resources.ApplyResources(Me.TextEdit4_SnkPath, "TextEdit4_SnkPath")
        Me.BehaviorManager1.SetBehaviors(Me.TextEdit4_SnkPath, New DevExpress.Utils.Behaviors.Behavior() {DevExpress.Utils.Behaviors.Common.FileIconBehavior.Create(GetType(DevExpress.XtraEditors.Behaviors.FileIconBehaviorSourceForTextEdit), DevExpress.Utils.Behaviors.Common.FileIconSize.Small, Nothing, Nothing)})
        Me.TextEdit4_SnkPath.Name = "TextEdit4_SnkPath"
        '
        'SimpleButton2
        '
        resources.ApplyResources(Me.SimpleButton2, "SimpleButton2")
        Me.SimpleButton2.ImageOptions.Image = CType(resources.GetObject("SimpleButton2.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton2.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.SimpleButton2.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.SimpleButton2.Name = "SimpleButton2"
        '
        'GroupControl1
        '
        resources.ApplyResources(Me.GroupControl1, "GroupControl1")
        Me.GroupControl1.Controls.Add(Me.FlowLayoutPanel1)
        Me.GroupControl1.Name = "GroupControl1"
        '
        'FlowLayoutPanel1
        '
        resources.ApplyResources(Me.FlowLayoutPanel1, "FlowLayoutPanel1")
        Me.FlowLayoutPanel1.ContextMenuStrip = Me.ContextMenuStrip2
        Me.FlowLayoutPanel1.Controls.Add(Me.SimpleButton7)
        Me.FlowLayoutPanel1.Controls.Add(Me.SimpleButton8)
        Me.FlowLayoutPanel1.Controls.Add(Me.SimpleButton9)
        Me.FlowLayoutPanel1.Controls.Add(Me.SimpleButton10)
        Me.FlowLayoutPanel1.Controls.Add(Me.SimpleButton11)
        Me.FlowLayoutPanel1.Controls.Add(Me.SimpleButton12)
        Me.FlowLayoutPanel1.Controls.Add(Me.SimpleButton13)
        Me.FlowLayoutPanel1.Controls.Add(Me.SimpleButton14)
        Me.FlowLayoutPanel1.Controls.Add(Me.SimpleButton15)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Tag = "中文  ,English  ,Русский "
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem3, Me.ToolStripMenuItem4})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip1"
        resources.ApplyResources(Me.ContextMenuStrip2, "ContextMenuStrip2")
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Image = My.Resources.Resources.replace_16x16
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        resources.ApplyResources(Me.ToolStripMenuItem3, "ToolStripMenuItem3")
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Image = My.Resources.Resources.replace_16x16
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        resources.ApplyResources(Me.ToolStripMenuItem4, "ToolStripMenuItem4")
        '
        'SimpleButton7
        '
        Me.SimpleButton7.ImageOptions.Image = My.Resources.Resources.replace_16x16
        Me.SimpleButton7.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        resources.ApplyResources(Me.SimpleButton7, "SimpleButton7")
        Me.SimpleButton7.Name = "SimpleButton7"
        '
        'SimpleButton8
        '
        Me.SimpleButton8.ImageOptions.Image = My.Resources.Resources.replace_16x16
        Me.SimpleButton8.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        resources.ApplyResources(Me.SimpleButton8, "SimpleButton8")
        Me.SimpleButton8.Name = "SimpleButton8"
        '
        'SimpleButton9
        '
        Me.SimpleButton9.ImageOptions.Image = My.Resources.Resources.replace_16x16
        Me.SimpleButton9.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        resources.ApplyResources(Me.SimpleButton9, "SimpleButton9")
        Me.SimpleButton9.Name = "SimpleButton9"
        '
        'SimpleButton10
        '
        Me.SimpleButton10.ImageOptions.Image = My.Resources.Resources.replace_16x16
        Me.SimpleButton10.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        resources.ApplyResources(Me.SimpleButton10, "SimpleButton10")
        Me.SimpleButton10.Name = "SimpleButton10"
        '
        'SimpleButton11
        '
        Me.SimpleButton11.ImageOptions.Image = My.Resources.Resources.replace_16x16
        Me.SimpleButton11.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        resources.ApplyResources(Me.SimpleButton11, "SimpleButton11")
        Me.SimpleButton11.Name = "SimpleButton11"
        '
        'SimpleButton12
        '
        Me.SimpleButton12.ImageOptions.Image = My.Resources.Resources.replace_16x16
        Me.SimpleButton12.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        resources.ApplyResources(Me.SimpleButton12, "SimpleButton12")
        Me.SimpleButton12.Name = "SimpleButton12"
        '
        'SimpleButton13
        '
        Me.SimpleButton13.ImageOptions.Image = My.Resources.Resources.replace_16x16
        Me.SimpleButton13.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        resources.ApplyResources(Me.SimpleButton13, "SimpleButton13")
        Me.SimpleButton13.Name = "SimpleButton13"
        '
        'SimpleButton14
        '
        Me.SimpleButton14.ImageOptions.Image = My.Resources.Resources.replace_16x16
        Me.SimpleButton14.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        resources.ApplyResources(Me.SimpleButton14, "SimpleButton14")
        Me.SimpleButton14.Name = "SimpleButton14"
        '
        'SimpleButton15
        '
        Me.SimpleButton15.ImageOptions.Image = My.Resources.Resources.replace_16x16
        Me.SimpleButton15.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        resources.ApplyResources(Me.SimpleButton15, "SimpleButton15")
        Me.SimpleButton15.Name = "SimpleButton15"
        '
        'SimpleButton3
        '
        resources.ApplyResources(Me.SimpleButton3, "SimpleButton3")
        Me.SimpleButton3.ImageOptions.Image = My.Resources.Resources.additem_16x16
        Me.SimpleButton3.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.SimpleButton3.Name = "SimpleButton3"
        Me.SimpleButton3.ShowFocusRectangle = DevExpress.Utils.DefaultBoolean.[True]
        '
        'SimpleButton4
        '
        resources.ApplyResources(Me.SimpleButton4, "SimpleButton4")
        Me.SimpleButton4.ImageOptions.Image = My.Resources.Resources.save_16x162
        Me.SimpleButton4.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.SimpleButton4.Name = "SimpleButton4"
        '
        'SimpleButton6
        '
        resources.ApplyResources(Me.SimpleButton6, "SimpleButton6")
        Me.SimpleButton6.ImageOptions.Image = My.Resources.Resources.close_16x16
        Me.SimpleButton6.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftTop
        Me.SimpleButton6.Name = "SimpleButton6"
        '
        'TextEdit3
        '
        resources.ApplyResources(Me.TextEdit3, "TextEdit3")
        Me.BehaviorManager1.SetBehaviors(Me.TextEdit3, New DevExpress.Utils.Behaviors.Behavior() {DevExpress.Utils.Behaviors.Common.FileIconBehavior.Create(GetType(DevExpress.XtraEditors.Behaviors.FileIconBehaviorSourceForTextEdit), DevExpress.Utils.Behaviors.Common.FileIconSize.Small, Nothing, Nothing)})
        Me.TextEdit3.Name = "TextEdit3"
        Me.TextEdit3.Properties.Appearance.Options.UseTextOptions = True
        Me.TextEdit3.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.TextEdit3.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.RegExpMaskManager))
        Me.TextEdit3.Properties.MaskSettings.Set("MaskTypeSet", True)
        Me.TextEdit3.Properties.MaskSettings.Set("MaskManagerSignature", DevExpress.XtraEditors.Mask.MaskType.RegEx)
        '
        'TextEdit5
        '
        resources.ApplyResources(Me.TextEdit5, "TextEdit5")
        Me.BehaviorManager1.SetBehaviors(Me.TextEdit5, New DevExpress.Utils.Behaviors.Behavior() {DevExpress.Utils.Behaviors.Common.FileIconBehavior.Create(GetType(DevExpress.XtraEditors.Behaviors.FileIconBehaviorSourceForTextEdit), DevExpress.Utils.Behaviors.Common.FileIconSize.Small, Nothing, Nothing)})
        Me.TextEdit5.Name = "TextEdit5"
        Me.TextEdit5.Properties.Appearance.Options.UseTextOptions = True
        Me.TextEdit5.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.TextEdit5.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        '
        'LabelControl3
        '
        resources.ApplyResources(Me.LabelControl3, "LabelControl3")
        Me.LabelControl3.Name = "LabelControl3"
        '
        'ComboBoxEdit1
        '
        resources.ApplyResources(Me.ComboBoxEdit1, "ComboBoxEdit1")
        Me.ComboBoxEdit1.Name = "ComboBoxEdit1"
        Me.ComboBoxEdit1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("ComboBoxEdit1.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.ComboBoxEdit1.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'LabelControl5
        '
        resources.ApplyResources(Me.LabelControl5, "LabelControl5")
        Me.LabelControl5.Name = "LabelControl5"
        '
        'ComboBoxEdit2
        '
        resources.ApplyResources(Me.ComboBoxEdit2, "ComboBoxEdit2")
        Me.ComboBoxEdit2.Name = "ComboBoxEdit2"
        Me.ComboBoxEdit2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("ComboBoxEdit2.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.ComboBoxEdit2.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'SimpleButton16
        '
        resources.ApplyResources(Me.SimpleButton16, "SimpleButton16")
        Me.SimpleButton16.ImageOptions.Image = My.Resources.Resources.additem_16x16
        Me.SimpleButton16.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.SimpleButton16.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.SimpleButton16.Name = "SimpleButton16"
        Me.SimpleButton16.ShowFocusRectangle = DevExpress.Utils.DefaultBoolean.[True]
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_5, Me.ToolStripMenuItem_10, Me.ToolStripMenuItem_20, Me.ToolStripMenuItem_Addall, Me.ToolStripMenuItem1, Me.ToolStripMenuItemCler, Me.ToolStripMenuItem2, Me.CopyLangNameToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        resources.ApplyResources(Me.ContextMenuStrip1, "ContextMenuStrip1")
        '
        'ToolStripMenuItem_5
        '
        Me.ToolStripMenuItem_5.Image = My.Resources.Resources.replace_16x16
        Me.ToolStripMenuItem_5.Name = "ToolStripMenuItem_5"
        resources.ApplyResources(Me.ToolStripMenuItem_5, "ToolStripMenuItem_5")
        '
        'ToolStripMenuItem_10
        '
        Me.ToolStripMenuItem_10.Image = My.Resources.Resources.replace_16x16
        Me.ToolStripMenuItem_10.Name = "ToolStripMenuItem_10"
        resources.ApplyResources(Me.ToolStripMenuItem_10, "ToolStripMenuItem_10")
        '
        'ToolStripMenuItem_20
        '
        Me.ToolStripMenuItem_20.Image = My.Resources.Resources.replace_16x16
        Me.ToolStripMenuItem_20.Name = "ToolStripMenuItem_20"
        resources.ApplyResources(Me.ToolStripMenuItem_20, "ToolStripMenuItem_20")
        '
        'ToolStripMenuItem_Addall
        '
        Me.ToolStripMenuItem_Addall.Image = My.Resources.Resources.replace_16x16
        Me.ToolStripMenuItem_Addall.Name = "ToolStripMenuItem_Addall"
        resources.ApplyResources(Me.ToolStripMenuItem_Addall, "ToolStripMenuItem_Addall")
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        '
        'ToolStripMenuItemCler
        '
        Me.ToolStripMenuItemCler.Image = My.Resources.Resources.replace_16x16
        Me.ToolStripMenuItemCler.Name = "ToolStripMenuItemCler"
        resources.ApplyResources(Me.ToolStripMenuItemCler, "ToolStripMenuItemCler")
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        resources.ApplyResources(Me.ToolStripMenuItem2, "ToolStripMenuItem2")
        '
        'CopyLangNameToolStripMenuItem
        '
        Me.CopyLangNameToolStripMenuItem.Image = My.Resources.Resources.replace_16x16
        Me.CopyLangNameToolStripMenuItem.Name = "CopyLangNameToolStripMenuItem"
        resources.ApplyResources(Me.CopyLangNameToolStripMenuItem, "CopyLangNameToolStripMenuItem")
        '
        'LabelControl7
        '
        resources.ApplyResources(Me.LabelControl7, "LabelControl7")
        Me.LabelControl7.Name = "LabelControl7"
        '
        'ToggleSwitch1
        '
        resources.ApplyResources(Me.ToggleSwitch1, "ToggleSwitch1")
        Me.ToggleSwitch1.Name = "ToggleSwitch1"
        Me.ToggleSwitch1.Properties.OffText = CType(resources.GetObject("ToggleSwitch1.Properties.OffText"), String)
        Me.ToggleSwitch1.Properties.OnText = CType(resources.GetObject("ToggleSwitch1.Properties.OnText"), String)
        Me.ToggleSwitch1.Properties.ShowText = False
        '
        'LabelControl6
        '
        resources.ApplyResources(Me.LabelControl6, "LabelControl6")
        Me.LabelControl6.Name = "LabelControl6"
        '
        'LabelControl2
        '
        resources.ApplyResources(Me.LabelControl2, "LabelControl2")
        Me.LabelControl2.Name = "LabelControl2"
        '
        'LabelControl8
        '
        resources.ApplyResources(Me.LabelControl8, "LabelControl8")
        Me.LabelControl8.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelControl8.Appearance.Options.UseForeColor = True
        Me.LabelControl8.Name = "LabelControl8"
        '
        'BaseProjectSet
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.LabelControl8)
        Me.Controls.Add(Me.LabelControl2)
        Me.Controls.Add(Me.LabelControl4)
        Me.Controls.Add(Me.TextEdit3)
        Me.Controls.Add(Me.LabelControl6)
        Me.Controls.Add(Me.TextEdit5)
        Me.Controls.Add(Me.LabelControl7)
        Me.Controls.Add(Me.ToggleSwitch1)
        Me.Controls.Add(Me.SimpleButton16)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.SimpleButton2)
        Me.Controls.Add(Me.TextEdit1_ProjectConfig)
        Me.Controls.Add(Me.ComboBoxEdit2)
        Me.Controls.Add(Me.LabelControl5)
        Me.Controls.Add(Me.ComboBoxEdit1)
        Me.Controls.Add(Me.LabelControl3)
        Me.Controls.Add(Me.SimpleButton6)
        Me.Controls.Add(Me.SimpleButton4)
        Me.Controls.Add(Me.SimpleButton3)
        Me.Controls.Add(Me.GroupControl1)
        Me.Controls.Add(Me.SimpleButton5)
        Me.Controls.Add(Me.TextEdit4_SnkPath)
        Me.IconOptions.Image = My.Resources.Resources._Default
        Me.MinimizeBox = False
        Me.Name = "BaseProjectSet"
        Me.ShowInTaskbar = False
        CType(Me.TextEdit1_ProjectConfig.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit4_SnkPath.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.ContextMenuStrip2.ResumeLayout(False)
        CType(Me.BehaviorManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComboBoxEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComboBoxEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.ToggleSwitch1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextEdit1_ProjectConfig As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ComboBoxEdit2 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents ToolStripMenuItem4 As ToolStripMenuItem
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ComboBoxEdit1 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents SimpleButton9 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ToolStripMenuItem_5 As ToolStripMenuItem
    Friend WithEvents SimpleButton10 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton8 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents SimpleButton16 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SimpleButton3 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CopyLangNameToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToggleSwitch1 As DevExpress.XtraEditors.ToggleSwitch
    Friend WithEvents SimpleButton14 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton5 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ToolStripMenuItem2 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem1 As ToolStripSeparator
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ToolStripMenuItem_Addall As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_20 As ToolStripMenuItem
    Friend WithEvents BehaviorManager1 As DevExpress.Utils.Behaviors.BehaviorManager
    Friend WithEvents SimpleButton11 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ContextMenuStrip2 As ContextMenuStrip
    Friend WithEvents TextEdit5 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ToolStripMenuItem_10 As ToolStripMenuItem
    Friend WithEvents SimpleButton4 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton7 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ToolStripMenuItem3 As ToolStripMenuItem
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SimpleButton15 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton13 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton6 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton12 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents TextEdit3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents TextEdit4_SnkPath As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ToolStripMenuItemCler As ToolStripMenuItem
End Class
