<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BaseHelpAbout
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BaseHelpAbout))
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.HyperlinkLabelControl1 = New DevExpress.XtraEditors.HyperlinkLabelControl()
        Me.HyperlinkLabelControl2 = New DevExpress.XtraEditors.HyperlinkLabelControl()
        Me.PictureEdit1 = New DevExpress.XtraEditors.PictureEdit()
        Me.PictureEdit2 = New DevExpress.XtraEditors.PictureEdit()
        Me.PictureEdit3 = New DevExpress.XtraEditors.PictureEdit()
        Me.PictureEdit4 = New DevExpress.XtraEditors.PictureEdit()
        Me.PictureEdit5 = New DevExpress.XtraEditors.PictureEdit()
        Me.PictureEdit6 = New DevExpress.XtraEditors.PictureEdit()
        Me.PictureEdit7 = New DevExpress.XtraEditors.PictureEdit()
        Me.PictureEdit8 = New DevExpress.XtraEditors.PictureEdit()
        CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit7.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit8.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelControl1
        '
        resources.ApplyResources(Me.LabelControl1, StringDecoder.DecodedText004())
        Me.LabelControl1.Appearance.Options.UseTextOptions = True
        Me.LabelControl1.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl1.Name = StringDecoder.DecodedText004()
        '
        'HyperlinkLabelControl1
        '
        resources.ApplyResources(Me.HyperlinkLabelControl1, StringDecoder.HyperlinkLabelControl1Name())
        Me.HyperlinkLabelControl1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.HyperlinkLabelControl1.Name = StringDecoder.HyperlinkLabelControl1Name()
        '
        'HyperlinkLabelControl2
        '
        resources.ApplyResources(Me.HyperlinkLabelControl2, StringDecoder.HyperlinkLabelControl2Name())
        Me.HyperlinkLabelControl2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.HyperlinkLabelControl2.Name = StringDecoder.HyperlinkLabelControl2Name()
        '
        'PictureEdit1
        '
        Me.PictureEdit1.EditValue = My.Resources.Resources.Mail
        resources.ApplyResources(Me.PictureEdit1, StringDecoder.PictureEdit1Name())
        Me.PictureEdit1.Name = StringDecoder.PictureEdit1Name()
        Me.PictureEdit1.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit1.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit1.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit1.Properties.ShowMenu = False
        Me.PictureEdit1.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'PictureEdit2
        '
        resources.ApplyResources(Me.PictureEdit2, StringDecoder.PictureEdit2Name())
        Me.PictureEdit2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureEdit2.EditValue = My.Resources.Resources.facebook
        Me.PictureEdit2.Name = StringDecoder.PictureEdit2Name()
        Me.PictureEdit2.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit2.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit2.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit2.Properties.ShowMenu = False
        Me.PictureEdit2.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'PictureEdit3
        '
        Me.PictureEdit3.EditValue = My.Resources.Resources.home_16x16
        resources.ApplyResources(Me.PictureEdit3, StringDecoder.PictureEdit3Name())
        Me.PictureEdit3.Name = StringDecoder.PictureEdit3Name()
        Me.PictureEdit3.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit3.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit3.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit3.Properties.ShowMenu = False
        Me.PictureEdit3.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'PictureEdit4
        '
        resources.ApplyResources(Me.PictureEdit4, StringDecoder.DecodeText110())
        Me.PictureEdit4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureEdit4.EditValue = My.Resources.Resources.instagram
        Me.PictureEdit4.Name = StringDecoder.DecodeText110()
        Me.PictureEdit4.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit4.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit4.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit4.Properties.ShowMenu = False
        Me.PictureEdit4.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'PictureEdit5
        '
        resources.ApplyResources(Me.PictureEdit5, StringDecoder.DecodeText016())
        Me.PictureEdit5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureEdit5.EditValue = My.Resources.Resources.QtImage
        Me.PictureEdit5.Name = StringDecoder.DecodeText016()
        Me.PictureEdit5.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit5.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit5.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit5.Properties.ShowMenu = False
        Me.PictureEdit5.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'PictureEdit6
        '
        resources.ApplyResources(Me.PictureEdit6, StringDecoder.PictureEdit6Name())
        Me.PictureEdit6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureEdit6.EditValue = My.Resources.Resources.Telegram
        Me.PictureEdit6.Name = StringDecoder.PictureEdit6Name()
        Me.PictureEdit6.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit6.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit6.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit6.Properties.ShowMenu = False
        Me.PictureEdit6.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'PictureEdit7
        '
        resources.ApplyResources(Me.PictureEdit7, StringDecoder.PictureEdit7Name())
        Me.PictureEdit7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureEdit7.EditValue = My.Resources.Resources.youtu
        Me.PictureEdit7.Name = StringDecoder.PictureEdit7Name()
        Me.PictureEdit7.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit7.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit7.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit7.Properties.ShowMenu = False
        Me.PictureEdit7.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'PictureEdit8
        '
        resources.ApplyResources(Me.PictureEdit8, StringDecoder.PictureEdit8Name())
        Me.PictureEdit8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureEdit8.EditValue = My.Resources.Resources.twitter
        Me.PictureEdit8.Name = StringDecoder.PictureEdit8Name()
        Me.PictureEdit8.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit8.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit8.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit8.Properties.ShowMenu = False
        Me.PictureEdit8.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'BaseHelpAbout
        '
        resources.ApplyResources(Me, StringDecoder.FormResourceName())
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PictureEdit8)
        Me.Controls.Add(Me.PictureEdit7)
        Me.Controls.Add(Me.PictureEdit6)
        Me.Controls.Add(Me.PictureEdit5)
        Me.Controls.Add(Me.PictureEdit4)
        Me.Controls.Add(Me.PictureEdit3)
        Me.Controls.Add(Me.PictureEdit2)
        Me.Controls.Add(Me.PictureEdit1)
        Me.Controls.Add(Me.HyperlinkLabelControl2)
        Me.Controls.Add(Me.HyperlinkLabelControl1)
        Me.Controls.Add(Me.LabelControl1)
        Me.IconOptions.Image = My.Resources.Resources._Default
        Me.IconOptions.ShowIcon = False
        Me.MinimizeBox = False
        Me.Name = StringDecoder.FormName()
        Me.ShowInTaskbar = False
        CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit7.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit8.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents HyperlinkLabelControl1 As DevExpress.XtraEditors.HyperlinkLabelControl
    Friend WithEvents HyperlinkLabelControl2 As DevExpress.XtraEditors.HyperlinkLabelControl
    Friend WithEvents PictureEdit1 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents PictureEdit2 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents PictureEdit3 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents PictureEdit4 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents PictureEdit5 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents PictureEdit6 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents PictureEdit7 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents PictureEdit8 As DevExpress.XtraEditors.PictureEdit
End Class
