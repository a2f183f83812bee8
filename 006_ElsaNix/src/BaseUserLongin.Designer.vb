Imports ElsaNix.Qt.Security
Imports ElsaNix.Qt.FileAndFolder
Imports ElsaNix.Qt.String
Imports ElsaNix.Qt.Config


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BaseUserLongin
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
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BaseUserLongin))
            Me.ProgressPanel1 = New DevExpress.XtraWaitForm.ProgressPanel()
            Me.CheckEdit1 = New DevExpress.XtraEditors.CheckEdit()
            Me.HyperlinkLabelControl2 = New DevExpress.XtraEditors.HyperlinkLabelControl()
            Me.HyperlinkLabelControl1 = New DevExpress.XtraEditors.HyperlinkLabelControl()
            Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
            Me.TextEdit2 = New DevExpress.XtraEditors.TextEdit()
            Me.TextEdit1 = New DevExpress.XtraEditors.TextEdit()
            Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
            Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
            Me.NavigationPage2 = New DevExpress.XtraBars.Navigation.NavigationPage()
            Me.PictureEdit1 = New DevExpress.XtraEditors.PictureEdit()
            Me.CheckEdit2 = New DevExpress.XtraEditors.CheckEdit()
            Me.Panel1 = New System.Windows.Forms.Panel()
            CType(Me.CheckEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.TextEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.TextEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.NavigationPage2.SuspendLayout()
            CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.CheckEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.Panel1.SuspendLayout()
            Me.SuspendLayout()
            ' 
            ' ProgressPanel1
            ' 
            Me.ProgressPanel1.Appearance.BackColor = System.Drawing.Color.White
            Me.ProgressPanel1.Appearance.Options.UseBackColor = True
            Me.ProgressPanel1.AppearanceCaption.FontSizeDelta = CType(resources.GetObject("ProgressPanel1.AppearanceCaption.FontSizeDelta"), Integer)
            Me.ProgressPanel1.AppearanceCaption.Options.UseTextOptions = True
            Me.ProgressPanel1.AppearanceCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
            resources.ApplyResources(Me.ProgressPanel1, "ProgressPanel1")
            Me.ProgressPanel1.Name = "ProgressPanel1"
            ' 
            ' CheckEdit1
            ' 
            resources.ApplyResources(Me.CheckEdit1, "CheckEdit1")
            Me.CheckEdit1.Name = "CheckEdit1"
            Me.CheckEdit1.Properties.Caption = resources.GetString("CheckEdit1.Properties.Caption")
            ' 
            ' HyperlinkLabelControl2
            ' 
            resources.ApplyResources(Me.HyperlinkLabelControl2, "HyperlinkLabelControl2")
            Me.HyperlinkLabelControl2.Appearance.Options.UseTextOptions = True
            Me.HyperlinkLabelControl2.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
            Me.HyperlinkLabelControl2.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.EllipsisCharacter
            Me.HyperlinkLabelControl2.AutoEllipsis = True
            Me.HyperlinkLabelControl2.Name = "HyperlinkLabelControl2"
            ' 
            ' HyperlinkLabelControl1
            ' 
            resources.ApplyResources(Me.HyperlinkLabelControl1, "HyperlinkLabelControl1")
            Me.HyperlinkLabelControl1.Appearance.Options.UseTextOptions = True
            Me.HyperlinkLabelControl1.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
            Me.HyperlinkLabelControl1.Name = "HyperlinkLabelControl1"
            ' 
            ' SimpleButton1
            ' 
            resources.ApplyResources(Me.SimpleButton1, "SimpleButton1")
            Me.SimpleButton1.ImageOptions.Image = My.Resources.Resources.customer_16x16
            Me.SimpleButton1.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
            Me.SimpleButton1.Name = "SimpleButton1"
            ' 
            ' TextEdit2
            ' 
            resources.ApplyResources(Me.TextEdit2, "TextEdit2")
            Me.TextEdit2.Name = "TextEdit2"
            Me.TextEdit2.Properties.Appearance.Options.UseTextOptions = True
            Me.TextEdit2.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
            Me.TextEdit2.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
            ' 
            ' TextEdit1
            ' 
            resources.ApplyResources(Me.TextEdit1, "TextEdit1")
            Me.TextEdit1.Name = "TextEdit1"
            Me.TextEdit1.Properties.Appearance.Options.UseTextOptions = True
            Me.TextEdit1.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
            ' 
            ' LabelControl2
            ' 
            Me.LabelControl2.Appearance.Options.UseTextOptions = True
            Me.LabelControl2.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
            resources.ApplyResources(Me.LabelControl2, "LabelControl2")
            Me.LabelControl2.Name = "LabelControl2"
            ' 
            ' LabelControl1
            ' 
            Me.LabelControl1.Appearance.Options.UseTextOptions = True
            Me.LabelControl1.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
            resources.ApplyResources(Me.LabelControl1, "LabelControl1")
            Me.LabelControl1.Name = "LabelControl1"
            ' 
            ' NavigationPage2
            ' 
            resources.ApplyResources(Me.NavigationPage2, "NavigationPage2")
            Me.NavigationPage2.Controls.Add(Me.PictureEdit1)
            Me.NavigationPage2.Name = "NavigationPage2"
            ' 
            ' PictureEdit1
            ' 
            Me.PictureEdit1.EditValue = My.Resources.Resources.UserConetn
            resources.ApplyResources(Me.PictureEdit1, "PictureEdit1")
            Me.PictureEdit1.Name = "PictureEdit1"
            Me.PictureEdit1.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
            ' 
            ' CheckEdit2
            ' 
            resources.ApplyResources(Me.CheckEdit2, "CheckEdit2")
            Me.CheckEdit2.Name = "CheckEdit2"
            Me.CheckEdit2.Properties.Caption = resources.GetString("CheckEdit2.Properties.Caption")
            ' 
            ' Panel1
            ' 
            Me.Panel1.Controls.Add(Me.LabelControl1)
            Me.Panel1.Controls.Add(Me.ProgressPanel1)
            Me.Panel1.Controls.Add(Me.CheckEdit1)
            Me.Panel1.Controls.Add(Me.TextEdit2)
            Me.Panel1.Controls.Add(Me.SimpleButton1)
            Me.Panel1.Controls.Add(Me.CheckEdit2)
            Me.Panel1.Controls.Add(Me.TextEdit1)
            Me.Panel1.Controls.Add(Me.HyperlinkLabelControl1)
            Me.Panel1.Controls.Add(Me.HyperlinkLabelControl2)
            Me.Panel1.Controls.Add(Me.LabelControl2)
            resources.ApplyResources(Me.Panel1, "Panel1")
            Me.Panel1.Name = "Panel1"
            ' 
            ' BaseUserLongin
            ' 
            Me.AcceptButton = Me.SimpleButton1
            Me.Appearance.BackColor = System.Drawing.Color.FromArgb(CType((CType(224, Byte)), Integer), CType((CType(224, Byte)), Integer), CType((CType(224, Byte)), Integer))
            Me.Appearance.Options.UseBackColor = True
            resources.ApplyResources(Me, "$this")
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.Controls.Add(Me.Panel1)
            Me.IconOptions.Image = My.Resources.Resources.Default1
            Me.IconOptions.ShowIcon = False
            Me.MinimizeBox = False
            Me.Name = "BaseUserLongin"
            Me.ShowInTaskbar = False
            CType(Me.CheckEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.TextEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.TextEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
            Me.NavigationPage2.ResumeLayout(False)
            CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.CheckEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
            Me.Panel1.ResumeLayout(False)
            Me.Panel1.PerformLayout()
            Me.ResumeLayout(False)

        End Sub

    Friend WithEvents ProgressPanel1 As DevExpress.XtraWaitForm.ProgressPanel
    Friend WithEvents CheckEdit1 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents HyperlinkLabelControl2 As DevExpress.XtraEditors.HyperlinkLabelControl
    Friend WithEvents HyperlinkLabelControl1 As DevExpress.XtraEditors.HyperlinkLabelControl
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents TextEdit2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TextEdit1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents NavigationPage2 As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents PictureEdit1 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents CheckEdit2 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents Panel1 As Panel
End Class
