<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WinFormSystemSet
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinFormSystemSet))
        Me.CheckEdit1 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit2 = New DevExpress.XtraEditors.CheckEdit()
        Me.ComboBoxEdit1 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.ImageComboBoxEdit1 = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.PictureEdit2 = New DevExpress.XtraEditors.PictureEdit()
        Me.PictureEdit3 = New DevExpress.XtraEditors.PictureEdit()
        Me.PictureEdit5 = New DevExpress.XtraEditors.PictureEdit()
        Me.CheckEdit4 = New DevExpress.XtraEditors.CheckEdit()
        Me.TabPane1 = New DevExpress.XtraBars.Navigation.TabPane()
        Me.TabNavigationPage1 = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.PictureEdit13 = New DevExpress.XtraEditors.PictureEdit()
        Me.CheckEdit7 = New DevExpress.XtraEditors.CheckEdit()
        Me.TabNavigationPage2 = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.RadioGroup2 = New DevExpress.XtraEditors.RadioGroup()
        Me.RadioGroup1 = New DevExpress.XtraEditors.RadioGroup()
        Me.NavigationFrame2 = New DevExpress.XtraBars.Navigation.NavigationFrame()
        Me.NavigationPage3 = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.ComboBoxEdit3 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.NavigationPage4 = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.TextEdit2 = New DevExpress.XtraEditors.TextEdit()
        Me.NavigationFrame1 = New DevExpress.XtraBars.Navigation.NavigationFrame()
        Me.NavigationPage1 = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.ComboBoxEdit2 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.NavigationPage2 = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.TextEdit1 = New DevExpress.XtraEditors.TextEdit()
        Me.TabNavigationPage3 = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.TablePanel1 = New DevExpress.Utils.Layout.TablePanel()
        Me.SimpleButton9 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton6 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton4 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton5 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton3 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton7 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton8 = New DevExpress.XtraEditors.SimpleButton()
        Me.TabNavigationPage4 = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.PictureEdit1 = New DevExpress.XtraEditors.PictureEdit()
        Me.PictureEdit12 = New DevExpress.XtraEditors.PictureEdit()
        Me.PictureEdit11 = New DevExpress.XtraEditors.PictureEdit()
        Me.PictureEdit10 = New DevExpress.XtraEditors.PictureEdit()
        Me.PictureEdit9 = New DevExpress.XtraEditors.PictureEdit()
        Me.PictureEdit8 = New DevExpress.XtraEditors.PictureEdit()
        Me.PictureEdit7 = New DevExpress.XtraEditors.PictureEdit()
        Me.PictureEdit6 = New DevExpress.XtraEditors.PictureEdit()
        Me.PictureEdit4 = New DevExpress.XtraEditors.PictureEdit()
        Me.CheckEdit6 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit14 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit13 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit12 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit11 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit10 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit9 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit5 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit3 = New DevExpress.XtraEditors.CheckEdit()
        CType(Me.CheckEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComboBoxEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageComboBoxEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabPane1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPane1.SuspendLayout()
        Me.TabNavigationPage1.SuspendLayout()
        CType(Me.PictureEdit13.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit7.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabNavigationPage2.SuspendLayout()
        CType(Me.RadioGroup2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadioGroup1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NavigationFrame2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NavigationFrame2.SuspendLayout()
        Me.NavigationPage3.SuspendLayout()
        CType(Me.ComboBoxEdit3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NavigationPage4.SuspendLayout()
        CType(Me.TextEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NavigationFrame1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NavigationFrame1.SuspendLayout()
        Me.NavigationPage1.SuspendLayout()
        CType(Me.ComboBoxEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NavigationPage2.SuspendLayout()
        CType(Me.TextEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabNavigationPage3.SuspendLayout()
        CType(Me.TablePanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TablePanel1.SuspendLayout()
        Me.TabNavigationPage4.SuspendLayout()
        CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit12.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit11.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit10.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit9.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit8.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit7.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit14.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit13.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit12.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit11.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit10.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit9.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CheckEdit1
        '
        resources.ApplyResources(Me.CheckEdit1, "CheckEdit1")
        Me.CheckEdit1.Name = "CheckEdit1"
        Me.CheckEdit1.Properties.AllowFocused = False
        Me.CheckEdit1.Properties.AutoWidth = True
        Me.CheckEdit1.Properties.Caption = resources.GetString("CheckEdit1.Properties.Caption")
        Me.CheckEdit1.Tag = "IsTopHint"
        '
        'CheckEdit2
        '
        resources.ApplyResources(Me.CheckEdit2, "CheckEdit2")
        Me.CheckEdit2.Name = "CheckEdit2"
        Me.CheckEdit2.Properties.AllowFocused = False
        Me.CheckEdit2.Properties.AutoWidth = True
        Me.CheckEdit2.Properties.Caption = resources.GetString("CheckEdit2.Properties.Caption")
        Me.CheckEdit2.Tag = "IsActiveForm"
        '
        'ComboBoxEdit1
        '
        resources.ApplyResources(Me.ComboBoxEdit1, "ComboBoxEdit1")
        Me.ComboBoxEdit1.Name = "ComboBoxEdit1"
        Me.ComboBoxEdit1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("ComboBoxEdit1.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.ComboBoxEdit1.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'LabelControl2
        '
        resources.ApplyResources(Me.LabelControl2, "LabelControl2")
        Me.LabelControl2.Name = "LabelControl2"
        '
        'ImageComboBoxEdit1
        '
        resources.ApplyResources(Me.ImageComboBoxEdit1, "ImageComboBoxEdit1")
        Me.ImageComboBoxEdit1.Name = "ImageComboBoxEdit1"
        Me.ImageComboBoxEdit1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("ImageComboBoxEdit1.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        '
        'LabelControl1
        '
        resources.ApplyResources(Me.LabelControl1, "LabelControl1")
        Me.LabelControl1.Name = "LabelControl1"
        '
        'PictureEdit2
        '
        resources.ApplyResources(Me.PictureEdit2, "PictureEdit2")
        Me.PictureEdit2.Name = "PictureEdit2"
        Me.PictureEdit2.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit2.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit2.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit2.Properties.ShowMenu = False
        Me.PictureEdit2.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'PictureEdit3
        '
        resources.ApplyResources(Me.PictureEdit3, "PictureEdit3")
        Me.PictureEdit3.Name = "PictureEdit3"
        Me.PictureEdit3.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit3.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit3.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit3.Properties.ShowMenu = False
        Me.PictureEdit3.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'PictureEdit5
        '
        resources.ApplyResources(Me.PictureEdit5, "PictureEdit5")
        Me.PictureEdit5.Name = "PictureEdit5"
        Me.PictureEdit5.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit5.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit5.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit5.Properties.ShowMenu = False
        Me.PictureEdit5.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'CheckEdit4
        '
        resources.ApplyResources(Me.CheckEdit4, "CheckEdit4")
        Me.CheckEdit4.Name = "CheckEdit4"
        Me.CheckEdit4.Properties.AllowFocused = False
        Me.CheckEdit4.Properties.AutoWidth = True
        Me.CheckEdit4.Properties.Caption = resources.GetString("CheckEdit4.Properties.Caption")
        Me.CheckEdit4.Tag = "IsClearDot"
        '
        'TabPane1
        '
        Me.TabPane1.Controls.Add(Me.TabNavigationPage1)
        Me.TabPane1.Controls.Add(Me.TabNavigationPage2)
        Me.TabPane1.Controls.Add(Me.TabNavigationPage3)
        Me.TabPane1.Controls.Add(Me.TabNavigationPage4)
        resources.ApplyResources(Me.TabPane1, "TabPane1")
        Me.TabPane1.Name = "TabPane1"
        Me.TabPane1.Pages.AddRange(New DevExpress.XtraBars.Navigation.NavigationPageBase() {Me.TabNavigationPage1, Me.TabNavigationPage4, Me.TabNavigationPage2, Me.TabNavigationPage3})
        Me.TabPane1.RegularSize = New System.Drawing.Size(385, 390)
        Me.TabPane1.SelectedPage = Me.TabNavigationPage1
        '
        'TabNavigationPage1
        '
        resources.ApplyResources(Me.TabNavigationPage1, "TabNavigationPage1")
        Me.TabNavigationPage1.Controls.Add(Me.PictureEdit13)
        Me.TabNavigationPage1.Controls.Add(Me.CheckEdit7)
        Me.TabNavigationPage1.Controls.Add(Me.PictureEdit5)
        Me.TabNavigationPage1.Controls.Add(Me.PictureEdit3)
        Me.TabNavigationPage1.Controls.Add(Me.PictureEdit2)
        Me.TabNavigationPage1.Controls.Add(Me.CheckEdit1)
        Me.TabNavigationPage1.Controls.Add(Me.CheckEdit4)
        Me.TabNavigationPage1.Controls.Add(Me.CheckEdit2)
        Me.TabNavigationPage1.Controls.Add(Me.LabelControl1)
        Me.TabNavigationPage1.Controls.Add(Me.ImageComboBoxEdit1)
        Me.TabNavigationPage1.Controls.Add(Me.LabelControl2)
        Me.TabNavigationPage1.Controls.Add(Me.ComboBoxEdit1)
        Me.TabNavigationPage1.ImageOptions.Image = My.Resources.Resources.groupfieldcollection_16x16
        Me.TabNavigationPage1.ItemShowMode = DevExpress.XtraBars.Navigation.ItemShowMode.ImageAndText
        Me.TabNavigationPage1.Name = "TabNavigationPage1"
        Me.TabNavigationPage1.Properties.ShowMode = DevExpress.XtraBars.Navigation.ItemShowMode.ImageAndText
        '
        'PictureEdit13
        '
        resources.ApplyResources(Me.PictureEdit13, "PictureEdit13")
        Me.PictureEdit13.Name = "PictureEdit13"
        Me.PictureEdit13.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit13.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit13.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit13.Properties.ShowMenu = False
        Me.PictureEdit13.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'CheckEdit7
        '
        resources.ApplyResources(Me.CheckEdit7, "CheckEdit7")
        Me.CheckEdit7.Name = "CheckEdit7"
        Me.CheckEdit7.Properties.AllowFocused = False
        Me.CheckEdit7.Properties.AutoWidth = True
        Me.CheckEdit7.Properties.Caption = resources.GetString("CheckEdit7.Properties.Caption")
        Me.CheckEdit7.Tag = "Is3D"
        '
        'TabNavigationPage2
        '
        resources.ApplyResources(Me.TabNavigationPage2, "TabNavigationPage2")
        Me.TabNavigationPage2.Controls.Add(Me.RadioGroup2)
        Me.TabNavigationPage2.Controls.Add(Me.RadioGroup1)
        Me.TabNavigationPage2.Controls.Add(Me.NavigationFrame2)
        Me.TabNavigationPage2.Controls.Add(Me.NavigationFrame1)
        Me.TabNavigationPage2.ImageOptions.Image = My.Resources.Resources.groupfieldcollection_16x16
        Me.TabNavigationPage2.ItemShowMode = DevExpress.XtraBars.Navigation.ItemShowMode.ImageAndText
        Me.TabNavigationPage2.Name = "TabNavigationPage2"
        Me.TabNavigationPage2.Properties.ShowMode = DevExpress.XtraBars.Navigation.ItemShowMode.ImageAndText
        '
        'RadioGroup2
        '
        resources.ApplyResources(Me.RadioGroup2, "RadioGroup2")
        Me.RadioGroup2.Name = "RadioGroup2"
        Me.RadioGroup2.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.RadioGroup2.Properties.Appearance.Options.UseBackColor = True
        Me.RadioGroup2.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.RadioGroup2.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(resources.GetObject("RadioGroup2.Properties.Items"), resources.GetString("RadioGroup2.Properties.Items1")), New DevExpress.XtraEditors.Controls.RadioGroupItem(resources.GetObject("RadioGroup2.Properties.Items2"), resources.GetString("RadioGroup2.Properties.Items3"))})
        Me.RadioGroup2.Properties.ItemsLayout = DevExpress.XtraEditors.RadioGroupItemsLayout.Flow
        Me.RadioGroup2.Tag = "IsAcitveEvent"
        '
        'RadioGroup1
        '
        resources.ApplyResources(Me.RadioGroup1, "RadioGroup1")
        Me.RadioGroup1.Name = "RadioGroup1"
        Me.RadioGroup1.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.RadioGroup1.Properties.Appearance.Options.UseBackColor = True
        Me.RadioGroup1.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.RadioGroup1.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(resources.GetObject("RadioGroup1.Properties.Items"), resources.GetString("RadioGroup1.Properties.Items1")), New DevExpress.XtraEditors.Controls.RadioGroupItem(resources.GetObject("RadioGroup1.Properties.Items2"), resources.GetString("RadioGroup1.Properties.Items3"))})
        Me.RadioGroup1.Properties.ItemsLayout = DevExpress.XtraEditors.RadioGroupItemsLayout.Flow
        Me.RadioGroup1.Tag = "IsFullScreen"
        '
        'NavigationFrame2
        '
        Me.NavigationFrame2.AllowTransitionAnimation = DevExpress.Utils.DefaultBoolean.[False]
        resources.ApplyResources(Me.NavigationFrame2, "NavigationFrame2")
        Me.NavigationFrame2.Controls.Add(Me.NavigationPage3)
        Me.NavigationFrame2.Controls.Add(Me.NavigationPage4)
        Me.NavigationFrame2.Name = "NavigationFrame2"
        Me.NavigationFrame2.Pages.AddRange(New DevExpress.XtraBars.Navigation.NavigationPageBase() {Me.NavigationPage3, Me.NavigationPage4})
        Me.NavigationFrame2.SelectedPage = Me.NavigationPage3
        '
        'NavigationPage3
        '
        resources.ApplyResources(Me.NavigationPage3, "NavigationPage3")
        Me.NavigationPage3.Controls.Add(Me.LabelControl6)
        Me.NavigationPage3.Controls.Add(Me.LinkLabel2)
        Me.NavigationPage3.Controls.Add(Me.LabelControl4)
        Me.NavigationPage3.Controls.Add(Me.ComboBoxEdit3)
        Me.NavigationPage3.Name = "NavigationPage3"
        '
        'LabelControl6
        '
        resources.ApplyResources(Me.LabelControl6, "LabelControl6")
        Me.LabelControl6.Name = "LabelControl6"
        '
        'LinkLabel2
        '
        resources.ApplyResources(Me.LinkLabel2, "LinkLabel2")
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.TabStop = True
        '
        'LabelControl4
        '
        resources.ApplyResources(Me.LabelControl4, "LabelControl4")
        Me.LabelControl4.Appearance.Options.UseTextOptions = True
        Me.LabelControl4.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.LabelControl4.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.LabelControl4.Name = "LabelControl4"
        '
        'ComboBoxEdit3
        '
        resources.ApplyResources(Me.ComboBoxEdit3, "ComboBoxEdit3")
        Me.ComboBoxEdit3.Name = "ComboBoxEdit3"
        Me.ComboBoxEdit3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("ComboBoxEdit3.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.ComboBoxEdit3.Properties.NullText = resources.GetString("ComboBoxEdit3.Properties.NullText")
        Me.ComboBoxEdit3.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.ComboBoxEdit3.Tag = "IsWindowsSDK"
        '
        'NavigationPage4
        '
        resources.ApplyResources(Me.NavigationPage4, "NavigationPage4")
        Me.NavigationPage4.Controls.Add(Me.SimpleButton2)
        Me.NavigationPage4.Controls.Add(Me.LabelControl7)
        Me.NavigationPage4.Controls.Add(Me.TextEdit2)
        Me.NavigationPage4.Name = "NavigationPage4"
        '
        'SimpleButton2
        '
        resources.ApplyResources(Me.SimpleButton2, "SimpleButton2")
        Me.SimpleButton2.ImageOptions.Image = My.Resources.Resources.open_16x161
        Me.SimpleButton2.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.SimpleButton2.Name = "SimpleButton2"
        '
        'LabelControl7
        '
        resources.ApplyResources(Me.LabelControl7, "LabelControl7")
        Me.LabelControl7.Name = "LabelControl7"
        '
        'TextEdit2
        '
        resources.ApplyResources(Me.TextEdit2, "TextEdit2")
        Me.TextEdit2.Name = "TextEdit2"
        Me.TextEdit2.Properties.ReadOnly = True
        Me.TextEdit2.Tag = "WinDevKey"
        '
        'NavigationFrame1
        '
        Me.NavigationFrame1.AllowTransitionAnimation = DevExpress.Utils.DefaultBoolean.[False]
        resources.ApplyResources(Me.NavigationFrame1, "NavigationFrame1")
        Me.NavigationFrame1.Controls.Add(Me.NavigationPage1)
        Me.NavigationFrame1.Controls.Add(Me.NavigationPage2)
        Me.NavigationFrame1.Name = "NavigationFrame1"
        Me.NavigationFrame1.Pages.AddRange(New DevExpress.XtraBars.Navigation.NavigationPageBase() {Me.NavigationPage1, Me.NavigationPage2})
        Me.NavigationFrame1.SelectedPage = Me.NavigationPage1
        '
        'NavigationPage1
        '
        resources.ApplyResources(Me.NavigationPage1, "NavigationPage1")
        Me.NavigationPage1.Controls.Add(Me.LabelControl3)
        Me.NavigationPage1.Controls.Add(Me.LinkLabel1)
        Me.NavigationPage1.Controls.Add(Me.ComboBoxEdit2)
        Me.NavigationPage1.Name = "NavigationPage1"
        '
        'LabelControl3
        '
        resources.ApplyResources(Me.LabelControl3, "LabelControl3")
        Me.LabelControl3.Name = "LabelControl3"
        '
        'LinkLabel1
        '
        resources.ApplyResources(Me.LinkLabel1, "LinkLabel1")
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.TabStop = True
        '
        'ComboBoxEdit2
        '
        resources.ApplyResources(Me.ComboBoxEdit2, "ComboBoxEdit2")
        Me.ComboBoxEdit2.Name = "ComboBoxEdit2"
        Me.ComboBoxEdit2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("ComboBoxEdit2.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.ComboBoxEdit2.Properties.NullText = resources.GetString("ComboBoxEdit2.Properties.NullText")
        Me.ComboBoxEdit2.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.ComboBoxEdit2.Tag = "IsVisualStudioVersion"
        '
        'NavigationPage2
        '
        resources.ApplyResources(Me.NavigationPage2, "NavigationPage2")
        Me.NavigationPage2.Controls.Add(Me.SimpleButton1)
        Me.NavigationPage2.Controls.Add(Me.LabelControl5)
        Me.NavigationPage2.Controls.Add(Me.TextEdit1)
        Me.NavigationPage2.Name = "NavigationPage2"
        '
        'SimpleButton1
        '
        resources.ApplyResources(Me.SimpleButton1, "SimpleButton1")
        Me.SimpleButton1.ImageOptions.Image = My.Resources.Resources.open_16x161
        Me.SimpleButton1.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.SimpleButton1.Name = "SimpleButton1"
        '
        'LabelControl5
        '
        resources.ApplyResources(Me.LabelControl5, "LabelControl5")
        Me.LabelControl5.Name = "LabelControl5"
        '
        'TextEdit1
        '
        resources.ApplyResources(Me.TextEdit1, "TextEdit1")
        Me.TextEdit1.Name = "TextEdit1"
        Me.TextEdit1.Properties.ReadOnly = True
        Me.TextEdit1.Tag = "IsToolKey"
        '
        'TabNavigationPage3
        '
        resources.ApplyResources(Me.TabNavigationPage3, "TabNavigationPage3")
        Me.TabNavigationPage3.Controls.Add(Me.TablePanel1)
        Me.TabNavigationPage3.ImageOptions.Image = My.Resources.Resources.groupfieldcollection_16x16
        Me.TabNavigationPage3.ItemShowMode = DevExpress.XtraBars.Navigation.ItemShowMode.ImageAndText
        Me.TabNavigationPage3.Name = "TabNavigationPage3"
        Me.TabNavigationPage3.Properties.ShowMode = DevExpress.XtraBars.Navigation.ItemShowMode.ImageAndText
        '
        'TablePanel1
        '
        Me.TablePanel1.Columns.AddRange(New DevExpress.Utils.Layout.TablePanelColumn() {New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 50.0!), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 50.0!)})
        Me.TablePanel1.Controls.Add(Me.SimpleButton9)
        Me.TablePanel1.Controls.Add(Me.SimpleButton6)
        Me.TablePanel1.Controls.Add(Me.SimpleButton4)
        Me.TablePanel1.Controls.Add(Me.SimpleButton5)
        Me.TablePanel1.Controls.Add(Me.SimpleButton3)
        Me.TablePanel1.Controls.Add(Me.SimpleButton7)
        Me.TablePanel1.Controls.Add(Me.SimpleButton8)
        resources.ApplyResources(Me.TablePanel1, "TablePanel1")
        Me.TablePanel1.Name = "TablePanel1"
        Me.TablePanel1.Rows.AddRange(New DevExpress.Utils.Layout.TablePanelRow() {New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 20.0!), New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 20.0!), New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 20.0!), New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 20.0!), New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 20.0!)})
        Me.TablePanel1.UseSkinIndents = True
        '
        'SimpleButton9
        '
        Me.TablePanel1.SetColumn(Me.SimpleButton9, 0)
        Me.SimpleButton9.ImageOptions.Image = My.Resources.Resources.bofileattachment_16x16
        Me.SimpleButton9.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        resources.ApplyResources(Me.SimpleButton9, "SimpleButton9")
        Me.SimpleButton9.Name = "SimpleButton9"
        Me.TablePanel1.SetRow(Me.SimpleButton9, 3)
        '
        'SimpleButton6
        '
        Me.TablePanel1.SetColumn(Me.SimpleButton6, 0)
        Me.SimpleButton6.ImageOptions.Image = My.Resources.Resources.refresh_16x161
        Me.SimpleButton6.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        resources.ApplyResources(Me.SimpleButton6, "SimpleButton6")
        Me.SimpleButton6.Name = "SimpleButton6"
        Me.TablePanel1.SetRow(Me.SimpleButton6, 0)
        '
        'SimpleButton4
        '
        Me.TablePanel1.SetColumn(Me.SimpleButton4, 1)
        Me.SimpleButton4.ImageOptions.Image = My.Resources.Resources.bofileattachment_16x16
        Me.SimpleButton4.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        resources.ApplyResources(Me.SimpleButton4, "SimpleButton4")
        Me.SimpleButton4.Name = "SimpleButton4"
        Me.TablePanel1.SetRow(Me.SimpleButton4, 2)
        '
        'SimpleButton5
        '
        Me.TablePanel1.SetColumn(Me.SimpleButton5, 1)
        Me.SimpleButton5.ImageOptions.Image = My.Resources.Resources.open_16x16
        Me.SimpleButton5.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        resources.ApplyResources(Me.SimpleButton5, "SimpleButton5")
        Me.SimpleButton5.Name = "SimpleButton5"
        Me.TablePanel1.SetRow(Me.SimpleButton5, 0)
        '
        'SimpleButton3
        '
        Me.TablePanel1.SetColumn(Me.SimpleButton3, 0)
        Me.SimpleButton3.ImageOptions.Image = My.Resources.Resources.bofileattachment_16x16
        Me.SimpleButton3.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        resources.ApplyResources(Me.SimpleButton3, "SimpleButton3")
        Me.SimpleButton3.Name = "SimpleButton3"
        Me.TablePanel1.SetRow(Me.SimpleButton3, 2)
        '
        'SimpleButton7
        '
        Me.TablePanel1.SetColumn(Me.SimpleButton7, 0)
        Me.SimpleButton7.ImageOptions.Image = My.Resources.Resources.open_16x16
        Me.SimpleButton7.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        resources.ApplyResources(Me.SimpleButton7, "SimpleButton7")
        Me.SimpleButton7.Name = "SimpleButton7"
        Me.TablePanel1.SetRow(Me.SimpleButton7, 1)
        '
        'SimpleButton8
        '
        Me.TablePanel1.SetColumn(Me.SimpleButton8, 1)
        Me.SimpleButton8.ImageOptions.Image = My.Resources.Resources.open_16x16
        Me.SimpleButton8.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        resources.ApplyResources(Me.SimpleButton8, "SimpleButton8")
        Me.SimpleButton8.Name = "SimpleButton8"
        Me.TablePanel1.SetRow(Me.SimpleButton8, 1)
        '
        'TabNavigationPage4
        '
        resources.ApplyResources(Me.TabNavigationPage4, "TabNavigationPage4")
        Me.TabNavigationPage4.Controls.Add(Me.PictureEdit1)
        Me.TabNavigationPage4.Controls.Add(Me.PictureEdit12)
        Me.TabNavigationPage4.Controls.Add(Me.PictureEdit11)
        Me.TabNavigationPage4.Controls.Add(Me.PictureEdit10)
        Me.TabNavigationPage4.Controls.Add(Me.PictureEdit9)
        Me.TabNavigationPage4.Controls.Add(Me.PictureEdit8)
        Me.TabNavigationPage4.Controls.Add(Me.PictureEdit7)
        Me.TabNavigationPage4.Controls.Add(Me.PictureEdit6)
        Me.TabNavigationPage4.Controls.Add(Me.PictureEdit4)
        Me.TabNavigationPage4.Controls.Add(Me.CheckEdit6)
        Me.TabNavigationPage4.Controls.Add(Me.CheckEdit14)
        Me.TabNavigationPage4.Controls.Add(Me.CheckEdit13)
        Me.TabNavigationPage4.Controls.Add(Me.CheckEdit12)
        Me.TabNavigationPage4.Controls.Add(Me.CheckEdit11)
        Me.TabNavigationPage4.Controls.Add(Me.CheckEdit10)
        Me.TabNavigationPage4.Controls.Add(Me.CheckEdit9)
        Me.TabNavigationPage4.Controls.Add(Me.CheckEdit5)
        Me.TabNavigationPage4.Controls.Add(Me.CheckEdit3)
        Me.TabNavigationPage4.ImageOptions.Image = My.Resources.Resources.groupfieldcollection_16x16
        Me.TabNavigationPage4.ItemShowMode = DevExpress.XtraBars.Navigation.ItemShowMode.ImageAndText
        Me.TabNavigationPage4.Name = "TabNavigationPage4"
        Me.TabNavigationPage4.Properties.ShowMode = DevExpress.XtraBars.Navigation.ItemShowMode.ImageAndText
        Me.TabNavigationPage4.ToolTip = My.Resources.Resources.TabNavigationPage4ToolTip
        '
        'PictureEdit1
        '
        resources.ApplyResources(Me.PictureEdit1, "PictureEdit1")
        Me.PictureEdit1.Name = "PictureEdit1"
        Me.PictureEdit1.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit1.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit1.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit1.Properties.ShowMenu = False
        Me.PictureEdit1.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'PictureEdit12
        '
        resources.ApplyResources(Me.PictureEdit12, "PictureEdit12")
        Me.PictureEdit12.Name = "PictureEdit12"
        Me.PictureEdit12.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit12.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit12.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit12.Properties.ShowMenu = False
        Me.PictureEdit12.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'PictureEdit11
        '
        resources.ApplyResources(Me.PictureEdit11, "PictureEdit11")
        Me.PictureEdit11.Name = "PictureEdit11"
        Me.PictureEdit11.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit11.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit11.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit11.Properties.ShowMenu = False
        Me.PictureEdit11.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'PictureEdit10
        '
        resources.ApplyResources(Me.PictureEdit10, "PictureEdit10")
        Me.PictureEdit10.Name = "PictureEdit10"
        Me.PictureEdit10.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit10.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit10.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit10.Properties.ShowMenu = False
        Me.PictureEdit10.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'PictureEdit9
        '
        resources.ApplyResources(Me.PictureEdit9, "PictureEdit9")
        Me.PictureEdit9.Name = "PictureEdit9"
        Me.PictureEdit9.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit9.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit9.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit9.Properties.ShowMenu = False
        Me.PictureEdit9.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'PictureEdit8
        '
        resources.ApplyResources(Me.PictureEdit8, "PictureEdit8")
        Me.PictureEdit8.Name = "PictureEdit8"
        Me.PictureEdit8.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit8.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit8.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit8.Properties.ShowMenu = False
        Me.PictureEdit8.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'PictureEdit7
        '
        resources.ApplyResources(Me.PictureEdit7, "PictureEdit7")
        Me.PictureEdit7.Name = "PictureEdit7"
        Me.PictureEdit7.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit7.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit7.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit7.Properties.ShowMenu = False
        Me.PictureEdit7.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'PictureEdit6
        '
        resources.ApplyResources(Me.PictureEdit6, "PictureEdit6")
        Me.PictureEdit6.Name = "PictureEdit6"
        Me.PictureEdit6.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit6.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit6.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit6.Properties.ShowMenu = False
        Me.PictureEdit6.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'PictureEdit4
        '
        resources.ApplyResources(Me.PictureEdit4, "PictureEdit4")
        Me.PictureEdit4.Name = "PictureEdit4"
        Me.PictureEdit4.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit4.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit4.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit4.Properties.ShowMenu = False
        Me.PictureEdit4.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'CheckEdit6
        '
        resources.ApplyResources(Me.CheckEdit6, "CheckEdit6")
        Me.CheckEdit6.Name = "CheckEdit6"
        Me.CheckEdit6.Properties.AllowFocused = False
        Me.CheckEdit6.Properties.AutoWidth = True
        Me.CheckEdit6.Properties.Caption = resources.GetString("CheckEdit6.Properties.Caption")
        Me.CheckEdit6.Tag = "ModifyClassName"
        '
        'CheckEdit14
        '
        resources.ApplyResources(Me.CheckEdit14, "CheckEdit14")
        Me.CheckEdit14.Name = "CheckEdit14"
        Me.CheckEdit14.Properties.AllowFocused = False
        Me.CheckEdit14.Properties.AutoWidth = True
        Me.CheckEdit14.Properties.Caption = resources.GetString("CheckEdit14.Properties.Caption")
        Me.CheckEdit14.Tag = "CSModifyClassName"
        '
        'CheckEdit13
        '
        resources.ApplyResources(Me.CheckEdit13, "CheckEdit13")
        Me.CheckEdit13.Name = "CheckEdit13"
        Me.CheckEdit13.Properties.AllowFocused = False
        Me.CheckEdit13.Properties.AutoWidth = True
        Me.CheckEdit13.Properties.Caption = resources.GetString("CheckEdit13.Properties.Caption")
        Me.CheckEdit13.Tag = "WinModifyClassName"
        '
        'CheckEdit12
        '
        resources.ApplyResources(Me.CheckEdit12, "CheckEdit12")
        Me.CheckEdit12.Name = "CheckEdit12"
        Me.CheckEdit12.Properties.AllowFocused = False
        Me.CheckEdit12.Properties.AutoWidth = True
        Me.CheckEdit12.Properties.Caption = resources.GetString("CheckEdit12.Properties.Caption")
        Me.CheckEdit12.Tag = "IsVisibleFunction"
        '
        'CheckEdit11
        '
        resources.ApplyResources(Me.CheckEdit11, "CheckEdit11")
        Me.CheckEdit11.Name = "CheckEdit11"
        Me.CheckEdit11.Properties.AllowFocused = False
        Me.CheckEdit11.Properties.AutoWidth = True
        Me.CheckEdit11.Properties.Caption = resources.GetString("CheckEdit11.Properties.Caption")
        Me.CheckEdit11.Tag = "IsTimer"
        '
        'CheckEdit10
        '
        resources.ApplyResources(Me.CheckEdit10, "CheckEdit10")
        Me.CheckEdit10.Name = "CheckEdit10"
        Me.CheckEdit10.Properties.AllowFocused = False
        Me.CheckEdit10.Properties.AutoWidth = True
        Me.CheckEdit10.Properties.Caption = resources.GetString("CheckEdit10.Properties.Caption")
        Me.CheckEdit10.Tag = "IsForwardingProcessing"
        '
        'CheckEdit9
        '
        resources.ApplyResources(Me.CheckEdit9, "CheckEdit9")
        Me.CheckEdit9.Name = "CheckEdit9"
        Me.CheckEdit9.Properties.AllowFocused = False
        Me.CheckEdit9.Properties.AutoWidth = True
        Me.CheckEdit9.Properties.Caption = resources.GetString("CheckEdit9.Properties.Caption")
        Me.CheckEdit9.Tag = "IsToStringProcessing"
        '
        'CheckEdit5
        '
        resources.ApplyResources(Me.CheckEdit5, "CheckEdit5")
        Me.CheckEdit5.Name = "CheckEdit5"
        Me.CheckEdit5.Properties.AllowFocused = False
        Me.CheckEdit5.Properties.AutoWidth = True
        Me.CheckEdit5.Properties.Caption = resources.GetString("CheckEdit5.Properties.Caption")
        Me.CheckEdit5.Tag = "IsGenCode"
        '
        'CheckEdit3
        '
        resources.ApplyResources(Me.CheckEdit3, "CheckEdit3")
        Me.CheckEdit3.Name = "CheckEdit3"
        Me.CheckEdit3.Properties.AllowFocused = False
        Me.CheckEdit3.Properties.AutoWidth = True
        Me.CheckEdit3.Properties.Caption = resources.GetString("CheckEdit3.Properties.Caption")
        Me.CheckEdit3.Tag = "SoftUpgrade"
        '
        'WinFormSystemSet
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TabPane1)
        Me.IconOptions.Image = My.Resources.Resources._Default
        Me.MinimizeBox = False
        Me.Name = "IsSetting"
        Me.ShowInTaskbar = False
        CType(Me.CheckEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComboBoxEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageComboBoxEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabPane1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPane1.ResumeLayout(False)
        Me.TabNavigationPage1.ResumeLayout(False)
        Me.TabNavigationPage1.PerformLayout()
        CType(Me.PictureEdit13.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit7.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabNavigationPage2.ResumeLayout(False)
        CType(Me.RadioGroup2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadioGroup1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NavigationFrame2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NavigationFrame2.ResumeLayout(False)
        Me.NavigationPage3.ResumeLayout(False)
        Me.NavigationPage3.PerformLayout()
        CType(Me.ComboBoxEdit3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NavigationPage4.ResumeLayout(False)
        Me.NavigationPage4.PerformLayout()
        CType(Me.TextEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NavigationFrame1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NavigationFrame1.ResumeLayout(False)
        Me.NavigationPage1.ResumeLayout(False)
        Me.NavigationPage1.PerformLayout()
        CType(Me.ComboBoxEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NavigationPage2.ResumeLayout(False)
        Me.NavigationPage2.PerformLayout()
        CType(Me.TextEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabNavigationPage3.ResumeLayout(False)
        CType(Me.TablePanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TablePanel1.ResumeLayout(False)
        Me.TabNavigationPage4.ResumeLayout(False)
        Me.TabNavigationPage4.PerformLayout()
        CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit12.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit11.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit10.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit9.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit8.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit7.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit14.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit13.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit12.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit11.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit10.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit9.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents CheckEdit1 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit2 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ComboBoxEdit1 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ImageComboBoxEdit1 As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PictureEdit2 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents PictureEdit3 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents PictureEdit5 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents CheckEdit4 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents TabPane1 As DevExpress.XtraBars.Navigation.TabPane
    Friend WithEvents TabNavigationPage1 As DevExpress.XtraBars.Navigation.TabNavigationPage
    Friend WithEvents PictureEdit13 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents CheckEdit7 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents TabNavigationPage2 As DevExpress.XtraBars.Navigation.TabNavigationPage
    Friend WithEvents RadioGroup2 As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents RadioGroup1 As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents NavigationFrame2 As DevExpress.XtraBars.Navigation.NavigationFrame
    Friend WithEvents NavigationPage3 As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ComboBoxEdit3 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents NavigationPage4 As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TextEdit2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents NavigationFrame1 As DevExpress.XtraBars.Navigation.NavigationFrame
    Friend WithEvents NavigationPage1 As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents ComboBoxEdit2 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents NavigationPage2 As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TextEdit1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TabNavigationPage3 As DevExpress.XtraBars.Navigation.TabNavigationPage
    Friend WithEvents TablePanel1 As DevExpress.Utils.Layout.TablePanel
    Friend WithEvents SimpleButton9 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton6 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton4 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton5 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton3 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton7 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton8 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents TabNavigationPage4 As DevExpress.XtraBars.Navigation.TabNavigationPage
    Friend WithEvents PictureEdit1 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents PictureEdit12 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents PictureEdit11 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents PictureEdit10 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents PictureEdit9 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents PictureEdit8 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents PictureEdit7 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents PictureEdit6 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents PictureEdit4 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents CheckEdit6 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit14 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit13 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit12 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit11 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit10 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit9 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit5 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit3 As DevExpress.XtraEditors.CheckEdit
End Class
