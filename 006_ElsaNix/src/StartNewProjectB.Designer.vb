<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class StartNewProjectB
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
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton4 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton9 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton8 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton7 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton5 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton3 As DevExpress.XtraEditors.SimpleButton

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StartNewProjectB))
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton3 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton4 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton6 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton7 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton8 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton9 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton5 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton10 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton11 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton12 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton13 = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        '
        'SimpleButton1
        '
        resources.ApplyResources(Me.SimpleButton1, "SimpleButton1")
        Me.SimpleButton1.ImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[False]
        Me.SimpleButton1.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.TopCenter
        Me.SimpleButton1.Location = New System.Drawing.Point(49, 41)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.ShowFocusRectangle = DevExpress.Utils.DefaultBoolean.[False]
        Me.SimpleButton1.Size = New System.Drawing.Size(175, 85)
        Me.SimpleButton1.TabIndex = 0
        Me.SimpleButton1.TabStop = False
        Me.SimpleButton1.Tag = "xxcjgl"
        Me.SimpleButton1.Text = "xxcjgl"
        '
        'SimpleButton3
        '
        resources.ApplyResources(Me.SimpleButton3, "SimpleButton3")
        Me.SimpleButton3.ImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[False]
        Me.SimpleButton3.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.TopCenter
        Me.SimpleButton3.Location = New System.Drawing.Point(240, 41)
        Me.SimpleButton3.Name = "SimpleButton3"
        Me.SimpleButton3.ShowFocusRectangle = DevExpress.Utils.DefaultBoolean.[False]
        Me.SimpleButton3.Size = New System.Drawing.Size(175, 85)
        Me.SimpleButton3.TabIndex = 2
        Me.SimpleButton3.TabStop = False
        Me.SimpleButton3.Tag = "xggcx"
        '
        'SimpleButton4
        '
        resources.ApplyResources(Me.SimpleButton4, "SimpleButton4")
        Me.SimpleButton4.ImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[False]
        Me.SimpleButton4.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.TopCenter
        Me.SimpleButton4.Location = New System.Drawing.Point(49, 512)
        Me.SimpleButton4.Name = "SimpleButton4"
        Me.SimpleButton4.ShowFocusRectangle = DevExpress.Utils.DefaultBoolean.[False]
        Me.SimpleButton4.Size = New System.Drawing.Size(175, 85)
        Me.SimpleButton4.TabIndex = 4
        Me.SimpleButton4.TabStop = False
        Me.SimpleButton4.Tag = "xxhtjl"
        Me.SimpleButton4.Text = "xxrqs"
        Me.SimpleButton4.Visible = False
        '
        'SimpleButton6
        '
        resources.ApplyResources(Me.SimpleButton6, "SimpleButton6")
        Me.SimpleButton6.ImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[False]
        Me.SimpleButton6.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.TopCenter
        Me.SimpleButton6.Location = New System.Drawing.Point(240, 148)
        Me.SimpleButton6.Name = "SimpleButton6"
        Me.SimpleButton6.ShowFocusRectangle = DevExpress.Utils.DefaultBoolean.[False]
        Me.SimpleButton6.Size = New System.Drawing.Size(175, 85)
        Me.SimpleButton6.TabIndex = 5
        Me.SimpleButton6.TabStop = False
        Me.SimpleButton6.Tag = "xxhtjl"
        '
        'SimpleButton7
        '
        resources.ApplyResources(Me.SimpleButton7, "SimpleButton7")
        Me.SimpleButton7.ImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[False]
        Me.SimpleButton7.ImageOptions.Image = My.Resources.Resources.index_32x322
        Me.SimpleButton7.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.TopCenter
        Me.SimpleButton7.Location = New System.Drawing.Point(432, 148)
        Me.SimpleButton7.Name = "SimpleButton7"
        Me.SimpleButton7.ShowFocusRectangle = DevExpress.Utils.DefaultBoolean.[False]
        Me.SimpleButton7.Size = New System.Drawing.Size(175, 85)
        Me.SimpleButton7.TabIndex = 6
        Me.SimpleButton7.TabStop = False
        Me.SimpleButton7.Tag = "xxbgjc"
        '
        'SimpleButton8
        '
        resources.ApplyResources(Me.SimpleButton8, "SimpleButton8")
        Me.SimpleButton8.Enabled = False
        Me.SimpleButton8.ImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[False]
        Me.SimpleButton8.ImageOptions.Image = CType(resources.GetObject("SimpleButton8.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton8.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.TopCenter
        Me.SimpleButton8.Location = New System.Drawing.Point(49, 148)
        Me.SimpleButton8.Name = "SimpleButton8"
        Me.SimpleButton8.ShowFocusRectangle = DevExpress.Utils.DefaultBoolean.[False]
        Me.SimpleButton8.Size = New System.Drawing.Size(175, 85)
        Me.SimpleButton8.TabIndex = 10
        Me.SimpleButton8.TabStop = False
        Me.SimpleButton8.Tag = "xxhtda"
        '
        'SimpleButton9
        '
        resources.ApplyResources(Me.SimpleButton9, "SimpleButton9")
        Me.SimpleButton9.Enabled = False
        Me.SimpleButton9.ImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[False]
        Me.SimpleButton9.ImageOptions.Image = CType(resources.GetObject("SimpleButton9.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton9.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.TopCenter
        Me.SimpleButton9.Location = New System.Drawing.Point(432, 41)
        Me.SimpleButton9.Name = "SimpleButton9"
        Me.SimpleButton9.ShowFocusRectangle = DevExpress.Utils.DefaultBoolean.[False]
        Me.SimpleButton9.Size = New System.Drawing.Size(175, 85)
        Me.SimpleButton9.TabIndex = 9
        Me.SimpleButton9.TabStop = False
        Me.SimpleButton9.Tag = "wj"
        Me.SimpleButton9.Text = "zh"
        '
        'SimpleButton5
        '
        resources.ApplyResources(Me.SimpleButton5, "SimpleButton5")
        Me.SimpleButton5.Enabled = False
        Me.SimpleButton5.ImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[False]
        Me.SimpleButton5.ImageOptions.Image = CType(resources.GetObject("SimpleButton5.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton5.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.TopCenter
        Me.SimpleButton5.Location = New System.Drawing.Point(49, 401)
        Me.SimpleButton5.Name = "SimpleButton5"
        Me.SimpleButton5.ShowFocusRectangle = DevExpress.Utils.DefaultBoolean.[False]
        Me.SimpleButton5.Size = New System.Drawing.Size(175, 85)
        Me.SimpleButton5.TabIndex = 16
        Me.SimpleButton5.TabStop = False
        Me.SimpleButton5.Tag = "xxhtda"
        '
        'SimpleButton2
        '
        resources.ApplyResources(Me.SimpleButton2, "SimpleButton2")
        Me.SimpleButton2.Enabled = False
        Me.SimpleButton2.ImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[False]
        Me.SimpleButton2.ImageOptions.Image = CType(resources.GetObject("SimpleButton2.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton2.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.TopCenter
        Me.SimpleButton2.Location = New System.Drawing.Point(445, 294)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.ShowFocusRectangle = DevExpress.Utils.DefaultBoolean.[False]
        Me.SimpleButton2.Size = New System.Drawing.Size(175, 85)
        Me.SimpleButton2.TabIndex = 15
        Me.SimpleButton2.TabStop = False
        Me.SimpleButton2.Tag = "wj"
        Me.SimpleButton2.Text = "zh"
        '
        'SimpleButton10
        '
        resources.ApplyResources(Me.SimpleButton10, "SimpleButton10")
        Me.SimpleButton10.ImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[False]
        Me.SimpleButton10.ImageOptions.Image = My.Resources.Resources.index_32x322
        Me.SimpleButton10.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.TopCenter
        Me.SimpleButton10.Location = New System.Drawing.Point(445, 401)
        Me.SimpleButton10.Name = "SimpleButton10"
        Me.SimpleButton10.ShowFocusRectangle = DevExpress.Utils.DefaultBoolean.[False]
        Me.SimpleButton10.Size = New System.Drawing.Size(175, 85)
        Me.SimpleButton10.TabIndex = 14
        Me.SimpleButton10.TabStop = False
        Me.SimpleButton10.Tag = "xxbgjc"
        '
        'SimpleButton11
        '
        resources.ApplyResources(Me.SimpleButton11, "SimpleButton11")
        Me.SimpleButton11.ImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[False]
        Me.SimpleButton11.ImageOptions.Image = CType(resources.GetObject("SimpleButton11.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton11.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.TopCenter
        Me.SimpleButton11.Location = New System.Drawing.Point(247, 401)
        Me.SimpleButton11.Name = "SimpleButton11"
        Me.SimpleButton11.ShowFocusRectangle = DevExpress.Utils.DefaultBoolean.[False]
        Me.SimpleButton11.Size = New System.Drawing.Size(175, 85)
        Me.SimpleButton11.TabIndex = 13
        Me.SimpleButton11.TabStop = False
        Me.SimpleButton11.Tag = "xxhtjl"
        '
        'SimpleButton12
        '
        resources.ApplyResources(Me.SimpleButton12, "SimpleButton12")
        Me.SimpleButton12.ImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[False]
        Me.SimpleButton12.ImageOptions.Image = CType(resources.GetObject("SimpleButton12.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton12.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.TopCenter
        Me.SimpleButton12.Location = New System.Drawing.Point(247, 294)
        Me.SimpleButton12.Name = "SimpleButton12"
        Me.SimpleButton12.ShowFocusRectangle = DevExpress.Utils.DefaultBoolean.[False]
        Me.SimpleButton12.Size = New System.Drawing.Size(175, 85)
        Me.SimpleButton12.TabIndex = 12
        Me.SimpleButton12.TabStop = False
        Me.SimpleButton12.Tag = "xggcx"
        '
        'SimpleButton13
        '
        resources.ApplyResources(Me.SimpleButton13, "SimpleButton13")
        Me.SimpleButton13.ImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[False]
        Me.SimpleButton13.ImageOptions.Image = CType(resources.GetObject("SimpleButton13.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton13.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.TopCenter
        Me.SimpleButton13.Location = New System.Drawing.Point(49, 294)
        Me.SimpleButton13.Name = "SimpleButton13"
        Me.SimpleButton13.ShowFocusRectangle = DevExpress.Utils.DefaultBoolean.[False]
        Me.SimpleButton13.Size = New System.Drawing.Size(175, 85)
        Me.SimpleButton13.TabIndex = 11
        Me.SimpleButton13.TabStop = False
        Me.SimpleButton13.Tag = "xxcjgl"
        Me.SimpleButton13.Text = "xxcjgl"
        '
        'StartNewProjectB
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(661, 284)
        Me.Controls.Add(Me.SimpleButton5)
        Me.Controls.Add(Me.SimpleButton2)
        Me.Controls.Add(Me.SimpleButton10)
        Me.Controls.Add(Me.SimpleButton11)
        Me.Controls.Add(Me.SimpleButton12)
        Me.Controls.Add(Me.SimpleButton13)
        Me.Controls.Add(Me.SimpleButton8)
        Me.Controls.Add(Me.SimpleButton9)
        Me.Controls.Add(Me.SimpleButton7)
        Me.Controls.Add(Me.SimpleButton6)
        Me.Controls.Add(Me.SimpleButton4)
        Me.Controls.Add(Me.SimpleButton3)
        Me.Controls.Add(Me.SimpleButton1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "StartNewProjectB"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SimpleButton13 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton11 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton12 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton6 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton10 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
End Class
