<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StartNewProject
    Inherits DevExpress.XtraEditors.XtraForm

    'Для переопределения dispose, чтобы очистить список компонентов.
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
    Friend WithEvents SimpleButton4 As DevExpress.XtraEditors.SimpleButton

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer
    Friend WithEvents SimpleButton3 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents TablePanel1 As DevExpress.Utils.Layout.TablePanel
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton6 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton5 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton7 As DevExpress.XtraEditors.SimpleButton

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StartNewProject))
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton3 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton4 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton6 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton7 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton5 = New DevExpress.XtraEditors.SimpleButton()
        Me.TablePanel1 = New DevExpress.Utils.Layout.TablePanel()
        CType(Me.TablePanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TablePanel1, DevExpress.Utils.Layout.XtraLayoutPanelBase).SuspendLayout()
        Me.SuspendLayout()
        '
        'SimpleButton1
        '
        Me.TablePanel1.SetColumn(Me.SimpleButton1, 1)
        Me.SimpleButton1.ImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[False]
        Me.SimpleButton1.ImageOptions.Image = CType(resources.GetObject("SimpleButton1.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton1.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.TopCenter
        resources.ApplyResources(Me.SimpleButton1, "SimpleButton1")
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.TablePanel1.SetRow(Me.SimpleButton1, 1)
        Me.SimpleButton1.ShowFocusRectangle = DevExpress.Utils.DefaultBoolean.[False]
        Me.SimpleButton1.TabStop = False
        Me.SimpleButton1.Tag = "WinFromProject"
        '
        'SimpleButton3
        '
        Me.TablePanel1.SetColumn(Me.SimpleButton3, 4)
        Me.SimpleButton3.ImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[False]
        Me.SimpleButton3.ImageOptions.Image = CType(resources.GetObject("SimpleButton3.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton3.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.TopCenter
        resources.ApplyResources(Me.SimpleButton3, "SimpleButton3")
        Me.SimpleButton3.Name = "SimpleButton3"
        Me.TablePanel1.SetRow(Me.SimpleButton3, 1)
        Me.SimpleButton3.ShowFocusRectangle = DevExpress.Utils.DefaultBoolean.[False]
        Me.SimpleButton3.TabStop = False
        Me.SimpleButton3.Tag = "PythonProject"
        '
        'SimpleButton4
        '
        Me.SimpleButton4.ImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[False]
        Me.SimpleButton4.ImageOptions.Image = CType(resources.GetObject("SimpleButton4.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton4.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.TopCenter
        resources.ApplyResources(Me.SimpleButton4, "SimpleButton4")
        Me.SimpleButton4.Name = "SimpleButton4"
        Me.SimpleButton4.ShowFocusRectangle = DevExpress.Utils.DefaultBoolean.[False]
        Me.SimpleButton4.TabStop = False
        Me.SimpleButton4.Tag = "WPFProject"
        '
        'SimpleButton6
        '
        Me.SimpleButton6.ImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[False]
        Me.SimpleButton6.ImageOptions.Image = CType(resources.GetObject("SimpleButton6.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton6.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.TopCenter
        resources.ApplyResources(Me.SimpleButton6, "SimpleButton6")
        Me.SimpleButton6.Name = "SimpleButton6"
        Me.SimpleButton6.ShowFocusRectangle = DevExpress.Utils.DefaultBoolean.[False]
        Me.SimpleButton6.TabStop = False
        Me.SimpleButton6.Tag = "WPFProject"
        '
        'SimpleButton7
        '
        Me.SimpleButton7.ImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[False]
        Me.SimpleButton7.ImageOptions.Image = My.Resources.Resources.index_32x322
        Me.SimpleButton7.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.TopCenter
        resources.ApplyResources(Me.SimpleButton7, "SimpleButton7")
        Me.SimpleButton7.Name = "SimpleButton7"
        Me.SimpleButton7.ShowFocusRectangle = DevExpress.Utils.DefaultBoolean.[False]
        Me.SimpleButton7.TabStop = False
        Me.SimpleButton7.Tag = "AspNetWebMvc"
        '
        'SimpleButton2
        '
        Me.TablePanel1.SetColumn(Me.SimpleButton2, 3)
        Me.SimpleButton2.ImageOptions.Image = CType(resources.GetObject("SimpleButton2.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton2.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.TopCenter
        resources.ApplyResources(Me.SimpleButton2, "SimpleButton2")
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.TablePanel1.SetRow(Me.SimpleButton2, 1)
        Me.SimpleButton2.ShowFocusRectangle = DevExpress.Utils.DefaultBoolean.[False]
        Me.SimpleButton2.TabStop = False
        Me.SimpleButton2.Tag = "ConsoleProject"
        '
        'SimpleButton5
        '
        Me.TablePanel1.SetColumn(Me.SimpleButton5, 2)
        Me.SimpleButton5.ImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[False]
        Me.SimpleButton5.ImageOptions.Image = CType(resources.GetObject("SimpleButton5.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton5.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.TopCenter
        resources.ApplyResources(Me.SimpleButton5, "SimpleButton5")
        Me.SimpleButton5.Name = "SimpleButton5"
        Me.TablePanel1.SetRow(Me.SimpleButton5, 1)
        Me.SimpleButton5.ShowFocusRectangle = DevExpress.Utils.DefaultBoolean.[False]
        Me.SimpleButton5.TabStop = False
        Me.SimpleButton5.Tag = "ClassLibrary"
        '
        'TablePanel1
        '
        Me.TablePanel1.Columns.AddRange(New DevExpress.Utils.Layout.TablePanelColumn() {New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 10.0!), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 50.0!), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 50.0!), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 50.0!), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 50.0!), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 10.0!)})
        Me.TablePanel1.Controls.Add(Me.SimpleButton1)
        Me.TablePanel1.Controls.Add(Me.SimpleButton2)
        Me.TablePanel1.Controls.Add(Me.SimpleButton5)
        Me.TablePanel1.Controls.Add(Me.SimpleButton3)
        resources.ApplyResources(Me.TablePanel1, "TablePanel1")
        Me.TablePanel1.Name = "TablePanel1"
        Me.TablePanel1.Rows.AddRange(New DevExpress.Utils.Layout.TablePanelRow() {New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 10.0!), New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 80.0!), New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 10.0!)})
        Me.TablePanel1.UseSkinIndents = True
        '
        'StartNewProject
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TablePanel1)
        Me.Controls.Add(Me.SimpleButton7)
        Me.Controls.Add(Me.SimpleButton6)
        Me.Controls.Add(Me.SimpleButton4)
        Me.IconOptions.Image = CType(resources.GetObject("StartNewProject.IconOptions.Image"), System.Drawing.Image)
        Me.MinimizeBox = False
        Me.Name = "StartNewProject"
        Me.ShowInTaskbar = False
        CType(Me.TablePanel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TablePanel1, DevExpress.Utils.Layout.XtraLayoutPanelBase).ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
