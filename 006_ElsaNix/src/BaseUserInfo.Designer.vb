<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class BaseUserInfo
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
    Friend WithEvents LabelControl13 As DevExpress.XtraEditors.LabelControl

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Friend WithEvents HyperlinkLabelControl7 As DevExpress.XtraEditors.HyperlinkLabelControl
    Friend WithEvents HyperlinkLabelControl2 As DevExpress.XtraEditors.HyperlinkLabelControl
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents HyperlinkLabelControl4 As DevExpress.XtraEditors.HyperlinkLabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents HyperlinkLabelControl1 As DevExpress.XtraEditors.HyperlinkLabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PictureEdit2 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents HyperlinkLabelControl6 As DevExpress.XtraEditors.HyperlinkLabelControl
    Friend WithEvents ProgressPanel1 As DevExpress.XtraWaitForm.ProgressPanel
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents HyperlinkLabelControl5 As DevExpress.XtraEditors.HyperlinkLabelControl
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents HyperlinkLabelControl3 As DevExpress.XtraEditors.HyperlinkLabelControl
    Friend WithEvents LabelControl14 As DevExpress.XtraEditors.LabelControl
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BaseUserInfo))
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.PictureEdit2 = New DevExpress.XtraEditors.PictureEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.ProgressPanel1 = New DevExpress.XtraWaitForm.ProgressPanel()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.HyperlinkLabelControl1 = New DevExpress.XtraEditors.HyperlinkLabelControl()
        Me.HyperlinkLabelControl2 = New DevExpress.XtraEditors.HyperlinkLabelControl()
        Me.HyperlinkLabelControl3 = New DevExpress.XtraEditors.HyperlinkLabelControl()
        Me.HyperlinkLabelControl4 = New DevExpress.XtraEditors.HyperlinkLabelControl()
        Me.HyperlinkLabelControl5 = New DevExpress.XtraEditors.HyperlinkLabelControl()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.HyperlinkLabelControl6 = New DevExpress.XtraEditors.HyperlinkLabelControl()
        Me.HyperlinkLabelControl7 = New DevExpress.XtraEditors.HyperlinkLabelControl()
        CType(Me.PictureEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelControl10
        '
        resources.ApplyResources(Me.LabelControl10, StringDecoder.DecodeString193())
        Me.LabelControl10.Appearance.ForeColor = System.Drawing.Color.Gray
        Me.LabelControl10.Appearance.Options.UseForeColor = True
        Me.LabelControl10.Name = StringDecoder.DecodeString193()
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.Font = CType(resources.GetObject(StringDecoder.GetText1703()), System.Drawing.Font)
        Me.LabelControl9.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(104, Byte), Integer), CType(CType(199, Byte), Integer))
        Me.LabelControl9.Appearance.Options.UseFont = True
        Me.LabelControl9.Appearance.Options.UseForeColor = True
        resources.ApplyResources(Me.LabelControl9, StringDecoder.GetText1704())
        Me.LabelControl9.Name = StringDecoder.GetText1704()
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(104, Byte), Integer), CType(CType(199, Byte), Integer))
        Me.LabelControl7.Appearance.Options.UseForeColor = True
        resources.ApplyResources(Me.LabelControl7, StringDecoder.DecodeText074())
        Me.LabelControl7.Name = StringDecoder.DecodeText074()
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(104, Byte), Integer), CType(CType(199, Byte), Integer))
        Me.LabelControl5.Appearance.Options.UseForeColor = True
        resources.ApplyResources(Me.LabelControl5, StringDecoder.GetText1706())
        Me.LabelControl5.Name = StringDecoder.GetText1706()
        '
        'PictureEdit2
        '
        Me.PictureEdit2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureEdit2.EditValue = My.Resources.Resources.employee_32x32
        resources.ApplyResources(Me.PictureEdit2, StringDecoder.GetText1505())
        Me.PictureEdit2.Name = StringDecoder.GetText1505()
        Me.PictureEdit2.Properties.AllowFocused = False
        Me.PictureEdit2.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit2.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit2.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit2.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.PictureEdit2.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        Me.PictureEdit2.TabStop = True
        '
        'LabelControl1
        '
        resources.ApplyResources(Me.LabelControl1, StringDecoder.DecodedText004())
        Me.LabelControl1.Appearance.ForeColor = System.Drawing.Color.Gray
        Me.LabelControl1.Appearance.Options.UseForeColor = True
        Me.LabelControl1.Name = StringDecoder.DecodedText004()
        '
        'ProgressPanel1
        '
        Me.ProgressPanel1.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ProgressPanel1.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(104, Byte), Integer), CType(CType(199, Byte), Integer))
        Me.ProgressPanel1.Appearance.Options.UseBackColor = True
        Me.ProgressPanel1.Appearance.Options.UseForeColor = True
        Me.ProgressPanel1.AppearanceCaption.ForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(104, Byte), Integer), CType(CType(199, Byte), Integer))
        Me.ProgressPanel1.AppearanceCaption.Options.UseForeColor = True
        Me.ProgressPanel1.AppearanceDescription.ForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(104, Byte), Integer), CType(CType(199, Byte), Integer))
        Me.ProgressPanel1.AppearanceDescription.Options.UseForeColor = True
        resources.ApplyResources(Me.ProgressPanel1, StringDecoder.GetText1707())
        Me.ProgressPanel1.Name = StringDecoder.GetText1707()
        Me.ProgressPanel1.ShowCaption = False
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.ForeColor = System.Drawing.Color.Red
        Me.LabelControl2.Appearance.Options.UseForeColor = True
        resources.ApplyResources(Me.LabelControl2, StringDecoder.GetText287())
        Me.LabelControl2.Name = StringDecoder.GetText287()
        '
        'LabelControl6
        '
        resources.ApplyResources(Me.LabelControl6, StringDecoder.GetText1708())
        Me.LabelControl6.Appearance.ForeColor = System.Drawing.Color.Gray
        Me.LabelControl6.Appearance.Options.UseForeColor = True
        Me.LabelControl6.Name = StringDecoder.GetText1708()
        '
        'LabelControl8
        '
        resources.ApplyResources(Me.LabelControl8, StringDecoder.DecodeString082())
        Me.LabelControl8.Appearance.ForeColor = System.Drawing.Color.Gray
        Me.LabelControl8.Appearance.Options.UseForeColor = True
        Me.LabelControl8.Name = StringDecoder.DecodeString082()
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(104, Byte), Integer), CType(CType(199, Byte), Integer))
        Me.LabelControl3.Appearance.Options.UseForeColor = True
        resources.ApplyResources(Me.LabelControl3, StringDecoder.GetText1349())
        Me.LabelControl3.Name = StringDecoder.GetText1349()
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(104, Byte), Integer), CType(CType(199, Byte), Integer))
        Me.LabelControl4.Appearance.Options.UseForeColor = True
        resources.ApplyResources(Me.LabelControl4, StringDecoder.DecodedText068())
        Me.LabelControl4.Name = StringDecoder.DecodedText068()
        '
        'LabelControl11
        '
        Me.LabelControl11.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(104, Byte), Integer), CType(CType(199, Byte), Integer))
        Me.LabelControl11.Appearance.Options.UseForeColor = True
        resources.ApplyResources(Me.LabelControl11, StringDecoder.GetText1711())
        Me.LabelControl11.Name = StringDecoder.GetText1711()
        '
        'HyperlinkLabelControl1
        '
        resources.ApplyResources(Me.HyperlinkLabelControl1, StringDecoder.GetText1502())
        Me.HyperlinkLabelControl1.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.HyperlinkLabelControl1.ImageOptions.Image = My.Resources.Resources.chartshowcaptions_16x16
        Me.HyperlinkLabelControl1.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.HyperlinkLabelControl1.Name = StringDecoder.GetText1502()
        '
        'HyperlinkLabelControl2
        '
        resources.ApplyResources(Me.HyperlinkLabelControl2, StringDecoder.GetText1503())
        Me.HyperlinkLabelControl2.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.HyperlinkLabelControl2.ImageOptions.Image = My.Resources.Resources.currency_16x16
        Me.HyperlinkLabelControl2.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.HyperlinkLabelControl2.Name = StringDecoder.GetText1503()
        '
        'HyperlinkLabelControl3
        '
        resources.ApplyResources(Me.HyperlinkLabelControl3, StringDecoder.GetText1712())
        Me.HyperlinkLabelControl3.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.HyperlinkLabelControl3.ImageOptions.Image = My.Resources.Resources.refresh_16x162
        Me.HyperlinkLabelControl3.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.HyperlinkLabelControl3.Name = StringDecoder.GetText1712()
        '
        'HyperlinkLabelControl4
        '
        resources.ApplyResources(Me.HyperlinkLabelControl4, StringDecoder.GetText1713())
        Me.HyperlinkLabelControl4.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.HyperlinkLabelControl4.ImageOptions.Image = CType(resources.GetObject(StringDecoder.GetText1714()), System.Drawing.Image)
        Me.HyperlinkLabelControl4.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.HyperlinkLabelControl4.Name = StringDecoder.GetText1713()
        '
        'HyperlinkLabelControl5
        '
        resources.ApplyResources(Me.HyperlinkLabelControl5, StringDecoder.GetText1715())
        Me.HyperlinkLabelControl5.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.HyperlinkLabelControl5.ImageOptions.Image = My.Resources.Resources.buy_16x16
        Me.HyperlinkLabelControl5.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.HyperlinkLabelControl5.Name = StringDecoder.GetText1715()
        '
        'LabelControl12
        '
        Me.LabelControl12.Appearance.ForeColor = System.Drawing.Color.DarkGray
        Me.LabelControl12.Appearance.Options.UseForeColor = True
        resources.ApplyResources(Me.LabelControl12, StringDecoder.GetText1716())
        Me.LabelControl12.Name = StringDecoder.GetText1716()
        '
        'LabelControl13
        '
        Me.LabelControl13.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(104, Byte), Integer), CType(CType(199, Byte), Integer))
        Me.LabelControl13.Appearance.Options.UseForeColor = True
        resources.ApplyResources(Me.LabelControl13, StringDecoder.GetText1717())
        Me.LabelControl13.Name = StringDecoder.GetText1717()
        '
        'LabelControl14
        '
        Me.LabelControl14.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(104, Byte), Integer), CType(CType(199, Byte), Integer))
        Me.LabelControl14.Appearance.Options.UseForeColor = True
        resources.ApplyResources(Me.LabelControl14, StringDecoder.DecodeText070())
        Me.LabelControl14.Name = StringDecoder.DecodeText070()
        '
        'HyperlinkLabelControl6
        '
        resources.ApplyResources(Me.HyperlinkLabelControl6, StringDecoder.GetText1719())
        Me.HyperlinkLabelControl6.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.HyperlinkLabelControl6.ImageOptions.Image = CType(resources.GetObject(StringDecoder.GetText1720()), System.Drawing.Image)
        Me.HyperlinkLabelControl6.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.HyperlinkLabelControl6.Name = StringDecoder.GetText1719()
        '
        'HyperlinkLabelControl7
        '
        resources.ApplyResources(Me.HyperlinkLabelControl7, StringDecoder.DecodeString171())
        Me.HyperlinkLabelControl7.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.HyperlinkLabelControl7.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.HyperlinkLabelControl7.Name = StringDecoder.DecodeString171()
        '
        'BaseUserInfo
        '
        resources.ApplyResources(Me, StringDecoder.GetText291())
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.HyperlinkLabelControl7)
        Me.Controls.Add(Me.HyperlinkLabelControl6)
        Me.Controls.Add(Me.LabelControl13)
        Me.Controls.Add(Me.LabelControl14)
        Me.Controls.Add(Me.LabelControl7)
        Me.Controls.Add(Me.LabelControl12)
        Me.Controls.Add(Me.HyperlinkLabelControl5)
        Me.Controls.Add(Me.HyperlinkLabelControl4)
        Me.Controls.Add(Me.HyperlinkLabelControl3)
        Me.Controls.Add(Me.HyperlinkLabelControl2)
        Me.Controls.Add(Me.HyperlinkLabelControl1)
        Me.Controls.Add(Me.LabelControl4)
        Me.Controls.Add(Me.LabelControl11)
        Me.Controls.Add(Me.LabelControl8)
        Me.Controls.Add(Me.LabelControl6)
        Me.Controls.Add(Me.LabelControl2)
        Me.Controls.Add(Me.ProgressPanel1)
        Me.Controls.Add(Me.LabelControl3)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.LabelControl10)
        Me.Controls.Add(Me.LabelControl9)
        Me.Controls.Add(Me.LabelControl5)
        Me.Controls.Add(Me.PictureEdit2)
        Me.IconOptions.Image = CType(resources.GetObject(StringDecoder.GetText1722()), System.Drawing.Image)
        Me.MinimizeBox = False
        Me.Name = StringDecoder.GetText1723()
        Me.ShowInTaskbar = False
        CType(Me.PictureEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
End Class
