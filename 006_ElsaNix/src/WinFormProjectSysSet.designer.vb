Partial Class WinFormProjectSysSet
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinFormProjectSysSet))
        Me.TabNavigationPage5 = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.CheckEdit44 = New DevExpress.XtraEditors.CheckEdit()
        Me.PictureEdit50 = New DevExpress.XtraEditors.PictureEdit()
        Me.CheckEdit45 = New DevExpress.XtraEditors.CheckEdit()
        Me.PictureEdit51 = New DevExpress.XtraEditors.PictureEdit()
        Me.CheckEdit46 = New DevExpress.XtraEditors.CheckEdit()
        Me.PictureEdit52 = New DevExpress.XtraEditors.PictureEdit()
        Me.CheckEdit47 = New DevExpress.XtraEditors.CheckEdit()
        Me.PictureEdit53 = New DevExpress.XtraEditors.PictureEdit()
        Me.CheckEdit48 = New DevExpress.XtraEditors.CheckEdit()
        Me.PictureEdit54 = New DevExpress.XtraEditors.PictureEdit()
        Me.CheckEdit49 = New DevExpress.XtraEditors.CheckEdit()
        Me.PictureEdit55 = New DevExpress.XtraEditors.PictureEdit()
        Me.TabNavigationPage6 = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.CheckEdit50 = New DevExpress.XtraEditors.CheckEdit()
        Me.PictureEdit56 = New DevExpress.XtraEditors.PictureEdit()
        Me.CheckEdit51 = New DevExpress.XtraEditors.CheckEdit()
        Me.PictureEdit57 = New DevExpress.XtraEditors.PictureEdit()
        Me.CheckEdit52 = New DevExpress.XtraEditors.CheckEdit()
        Me.PictureEdit58 = New DevExpress.XtraEditors.PictureEdit()
        Me.CheckEdit53 = New DevExpress.XtraEditors.CheckEdit()
        Me.PictureEdit59 = New DevExpress.XtraEditors.PictureEdit()
        Me.CheckEdit54 = New DevExpress.XtraEditors.CheckEdit()
        Me.PictureEdit60 = New DevExpress.XtraEditors.PictureEdit()
        Me.TabNavigationPage7 = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.CheckEdit57 = New DevExpress.XtraEditors.CheckEdit()
        Me.TextEdit1 = New DevExpress.XtraEditors.TextEdit()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.CheckEdit56 = New DevExpress.XtraEditors.CheckEdit()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.TabNavigationPage2 = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.CheckEdit15 = New DevExpress.XtraEditors.CheckEdit()
        Me.PictureEdit13 = New DevExpress.XtraEditors.PictureEdit()
        Me.CheckEdit16 = New DevExpress.XtraEditors.CheckEdit()
        Me.PictureEdit19 = New DevExpress.XtraEditors.PictureEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.ComboBoxEdit3 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.PictureEdit21 = New DevExpress.XtraEditors.PictureEdit()
        Me.ComboBoxEdit4 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.PictureEdit48 = New DevExpress.XtraEditors.PictureEdit()
        Me.ComboBoxEdit5 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.PictureEdit49 = New DevExpress.XtraEditors.PictureEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.TabNavigationPage1 = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.ComboBoxEdit1 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.CheckEdit1 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit3 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit4 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit7 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit8 = New DevExpress.XtraEditors.CheckEdit()
        Me.PictureEdit1 = New DevExpress.XtraEditors.PictureEdit()
        Me.PictureEdit2 = New DevExpress.XtraEditors.PictureEdit()
        Me.PictureEdit3 = New DevExpress.XtraEditors.PictureEdit()
        Me.PictureEdit5 = New DevExpress.XtraEditors.PictureEdit()
        Me.PictureEdit6 = New DevExpress.XtraEditors.PictureEdit()
        Me.PictureEdit7 = New DevExpress.XtraEditors.PictureEdit()
        Me.CheckEdit22 = New DevExpress.XtraEditors.CheckEdit()
        Me.PictureEdit25 = New DevExpress.XtraEditors.PictureEdit()
        Me.CheckEdit23 = New DevExpress.XtraEditors.CheckEdit()
        Me.PictureEdit26 = New DevExpress.XtraEditors.PictureEdit()
        Me.CheckEdit24 = New DevExpress.XtraEditors.CheckEdit()
        Me.PictureEdit27 = New DevExpress.XtraEditors.PictureEdit()
        Me.CheckEdit25 = New DevExpress.XtraEditors.CheckEdit()
        Me.PictureEdit28 = New DevExpress.XtraEditors.PictureEdit()
        Me.ComboBoxEdit6 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.PictureEdit11 = New DevExpress.XtraEditors.PictureEdit()
        Me.CheckEdit14 = New DevExpress.XtraEditors.CheckEdit()
        Me.PictureEdit62 = New DevExpress.XtraEditors.PictureEdit()
        Me.HyperlinkLabelControl1 = New DevExpress.XtraEditors.HyperlinkLabelControl()
        Me.CheckEdit61 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit60 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit59 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit58 = New DevExpress.XtraEditors.CheckEdit()
        Me.PictureEdit66 = New DevExpress.XtraEditors.PictureEdit()
        Me.PictureEdit65 = New DevExpress.XtraEditors.PictureEdit()
        Me.PictureEdit64 = New DevExpress.XtraEditors.PictureEdit()
        Me.PictureEdit63 = New DevExpress.XtraEditors.PictureEdit()
        Me.CheckEdit62 = New DevExpress.XtraEditors.CheckEdit()
        Me.PictureEdit67 = New DevExpress.XtraEditors.PictureEdit()
        Me.PictureEdit68 = New DevExpress.XtraEditors.PictureEdit()
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.CheckEdit12 = New DevExpress.XtraEditors.CheckEdit()
        Me.PictureEdit9 = New DevExpress.XtraEditors.PictureEdit()
        Me.CheckEdit13 = New DevExpress.XtraEditors.CheckEdit()
        Me.PictureEdit10 = New DevExpress.XtraEditors.PictureEdit()
        Me.TabNavigationPage3 = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.CheckEdit9 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit6 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit10 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit2 = New DevExpress.XtraEditors.CheckEdit()
        Me.PictureEdit15 = New DevExpress.XtraEditors.PictureEdit()
        Me.PictureEdit16 = New DevExpress.XtraEditors.PictureEdit()
        Me.PictureEdit17 = New DevExpress.XtraEditors.PictureEdit()
        Me.PictureEdit18 = New DevExpress.XtraEditors.PictureEdit()
        Me.CheckEdit5 = New DevExpress.XtraEditors.CheckEdit()
        Me.PictureEdit4 = New DevExpress.XtraEditors.PictureEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.ComboBoxEdit2 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.PictureEdit20 = New DevExpress.XtraEditors.PictureEdit()
        Me.CheckEdit21 = New DevExpress.XtraEditors.CheckEdit()
        Me.PictureEdit24 = New DevExpress.XtraEditors.PictureEdit()
        Me.CheckEdit26 = New DevExpress.XtraEditors.CheckEdit()
        Me.PictureEdit29 = New DevExpress.XtraEditors.PictureEdit()
        Me.CheckEdit31 = New DevExpress.XtraEditors.CheckEdit()
        Me.PictureEdit34 = New DevExpress.XtraEditors.PictureEdit()
        Me.CheckEdit32 = New DevExpress.XtraEditors.CheckEdit()
        Me.PictureEdit35 = New DevExpress.XtraEditors.PictureEdit()
        Me.CheckEdit39 = New DevExpress.XtraEditors.CheckEdit()
        Me.PictureEdit42 = New DevExpress.XtraEditors.PictureEdit()
        Me.CheckEdit43 = New DevExpress.XtraEditors.CheckEdit()
        Me.PictureEdit47 = New DevExpress.XtraEditors.PictureEdit()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.CheckEdit11 = New DevExpress.XtraEditors.CheckEdit()
        Me.TextEdit2 = New DevExpress.XtraEditors.TextEdit()
        Me.PictureEdit8 = New DevExpress.XtraEditors.PictureEdit()
        Me.TabPane1 = New DevExpress.XtraBars.Navigation.TabPane()
        Me.TabNavigationPage5.SuspendLayout()
        CType(Me.CheckEdit44.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit50.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit45.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit51.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit46.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit52.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit47.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit53.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit48.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit54.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit49.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit55.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabNavigationPage6.SuspendLayout()
        CType(Me.CheckEdit50.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit56.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit51.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit57.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit52.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit58.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit53.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit59.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit54.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit60.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabNavigationPage7.SuspendLayout()
        CType(Me.CheckEdit57.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit56.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabNavigationPage2.SuspendLayout()
        CType(Me.CheckEdit15.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit13.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit16.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit19.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComboBoxEdit3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit21.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComboBoxEdit4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit48.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComboBoxEdit5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit49.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabNavigationPage1.SuspendLayout()
        CType(Me.ComboBoxEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit7.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit8.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit7.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit22.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit25.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit23.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit26.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit24.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit27.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit25.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit28.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComboBoxEdit6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit11.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit14.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit62.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit61.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit60.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit59.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit58.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit66.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit65.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit64.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit63.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit62.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit67.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit68.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit12.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit9.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit13.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit10.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabNavigationPage3.SuspendLayout()
        CType(Me.CheckEdit9.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit10.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit15.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit16.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit17.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit18.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComboBoxEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit20.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit21.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit24.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit26.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit29.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit31.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit34.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit32.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit35.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit39.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit42.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit43.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit47.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit11.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit8.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabPane1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPane1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabNavigationPage5
        '
        resources.ApplyResources(Me.TabNavigationPage5, "TabNavigationPage5")
        Me.TabNavigationPage5.Controls.Add(Me.PictureEdit55)
        Me.TabNavigationPage5.Controls.Add(Me.CheckEdit49)
        Me.TabNavigationPage5.Controls.Add(Me.PictureEdit54)
        Me.TabNavigationPage5.Controls.Add(Me.CheckEdit48)
        Me.TabNavigationPage5.Controls.Add(Me.PictureEdit53)
        Me.TabNavigationPage5.Controls.Add(Me.CheckEdit47)
        Me.TabNavigationPage5.Controls.Add(Me.PictureEdit52)
        Me.TabNavigationPage5.Controls.Add(Me.CheckEdit46)
        Me.TabNavigationPage5.Controls.Add(Me.PictureEdit51)
        Me.TabNavigationPage5.Controls.Add(Me.CheckEdit45)
        Me.TabNavigationPage5.Controls.Add(Me.PictureEdit50)
        Me.TabNavigationPage5.Controls.Add(Me.CheckEdit44)
        Me.TabNavigationPage5.ImageOptions.Image = Global.ElsaNix.My.Resources.Resources.groupfieldcollection_16x16
        Me.TabNavigationPage5.ItemShowMode = DevExpress.XtraBars.Navigation.ItemShowMode.ImageAndText
        Me.TabNavigationPage5.Name = "TabNavigationPage5"
        Me.TabNavigationPage5.Properties.ShowMode = DevExpress.XtraBars.Navigation.ItemShowMode.ImageAndText
        '
        'CheckEdit44
        '
        resources.ApplyResources(Me.CheckEdit44, "CheckEdit44")
        Me.CheckEdit44.Name = "CheckEdit44"
        Me.CheckEdit44.Properties.AutoWidth = True
        Me.CheckEdit44.Properties.Caption = resources.GetString("CheckEdit44.Properties.Caption")
        Me.CheckEdit44.Tag = "計数器"
        '
        'PictureEdit50
        '
        resources.ApplyResources(Me.PictureEdit50, "PictureEdit50")
        Me.PictureEdit50.Name = "PictureEdit50"
        Me.PictureEdit50.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit50.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit50.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit50.Properties.ShowMenu = False
        Me.PictureEdit50.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'CheckEdit45
        '
        resources.ApplyResources(Me.CheckEdit45, "CheckEdit45")
        Me.CheckEdit45.Name = "CheckEdit45"
        Me.CheckEdit45.Properties.AutoWidth = True
        Me.CheckEdit45.Properties.Caption = resources.GetString("CheckEdit45.Properties.Caption")
        Me.CheckEdit45.Tag = "部件名稱"
        '
        'PictureEdit51
        '
        resources.ApplyResources(Me.PictureEdit51, "PictureEdit51")
        Me.PictureEdit51.Name = "PictureEdit51"
        Me.PictureEdit51.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit51.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit51.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit51.Properties.ShowMenu = False
        Me.PictureEdit51.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'CheckEdit46
        '
        resources.ApplyResources(Me.CheckEdit46, "CheckEdit46")
        Me.CheckEdit46.Name = "CheckEdit46"
        Me.CheckEdit46.Properties.AutoWidth = True
        Me.CheckEdit46.Properties.Caption = resources.GetString("CheckEdit46.Properties.Caption")
        Me.CheckEdit46.Tag = "部件數量"
        '
        'PictureEdit52
        '
        resources.ApplyResources(Me.PictureEdit52, "PictureEdit52")
        Me.PictureEdit52.Name = "PictureEdit52"
        Me.PictureEdit52.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit52.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit52.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit52.Properties.ShowMenu = False
        Me.PictureEdit52.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'CheckEdit47
        '
        resources.ApplyResources(Me.CheckEdit47, "CheckEdit47")
        Me.CheckEdit47.Name = "CheckEdit47"
        Me.CheckEdit47.Properties.AutoWidth = True
        Me.CheckEdit47.Properties.Caption = resources.GetString("CheckEdit47.Properties.Caption")
        Me.CheckEdit47.Tag = "部件編號"
        '
        'PictureEdit53
        '
        resources.ApplyResources(Me.PictureEdit53, "PictureEdit53")
        Me.PictureEdit53.Name = "PictureEdit53"
        Me.PictureEdit53.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit53.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit53.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit53.Properties.ShowMenu = False
        Me.PictureEdit53.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'CheckEdit48
        '
        resources.ApplyResources(Me.CheckEdit48, "CheckEdit48")
        Me.CheckEdit48.Name = "CheckEdit48"
        Me.CheckEdit48.Properties.AutoWidth = True
        Me.CheckEdit48.Properties.Caption = resources.GetString("CheckEdit48.Properties.Caption")
        Me.CheckEdit48.Tag = "部件類型"
        '
        'PictureEdit54
        '
        resources.ApplyResources(Me.PictureEdit54, "PictureEdit54")
        Me.PictureEdit54.Name = "PictureEdit54"
        Me.PictureEdit54.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit54.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit54.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit54.Properties.ShowMenu = False
        Me.PictureEdit54.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'CheckEdit49
        '
        resources.ApplyResources(Me.CheckEdit49, "CheckEdit49")
        Me.CheckEdit49.Name = "CheckEdit49"
        Me.CheckEdit49.Properties.AutoWidth = True
        Me.CheckEdit49.Properties.Caption = resources.GetString("CheckEdit49.Properties.Caption")
        Me.CheckEdit49.Tag = "計數器屬性"
        '
        'PictureEdit55
        '
        resources.ApplyResources(Me.PictureEdit55, "PictureEdit55")
        Me.PictureEdit55.Name = "PictureEdit55"
        Me.PictureEdit55.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit55.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit55.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit55.Properties.ShowMenu = False
        Me.PictureEdit55.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'TabNavigationPage6
        '
        resources.ApplyResources(Me.TabNavigationPage6, "TabNavigationPage6")
        Me.TabNavigationPage6.Controls.Add(Me.PictureEdit60)
        Me.TabNavigationPage6.Controls.Add(Me.CheckEdit54)
        Me.TabNavigationPage6.Controls.Add(Me.PictureEdit59)
        Me.TabNavigationPage6.Controls.Add(Me.CheckEdit53)
        Me.TabNavigationPage6.Controls.Add(Me.PictureEdit58)
        Me.TabNavigationPage6.Controls.Add(Me.CheckEdit52)
        Me.TabNavigationPage6.Controls.Add(Me.PictureEdit57)
        Me.TabNavigationPage6.Controls.Add(Me.CheckEdit51)
        Me.TabNavigationPage6.Controls.Add(Me.PictureEdit56)
        Me.TabNavigationPage6.Controls.Add(Me.CheckEdit50)
        Me.TabNavigationPage6.ImageOptions.Image = Global.ElsaNix.My.Resources.Resources.groupfieldcollection_16x16
        Me.TabNavigationPage6.ItemShowMode = DevExpress.XtraBars.Navigation.ItemShowMode.ImageAndText
        Me.TabNavigationPage6.Name = "TabNavigationPage6"
        Me.TabNavigationPage6.Properties.ShowMode = DevExpress.XtraBars.Navigation.ItemShowMode.ImageAndText
        '
        'CheckEdit50
        '
        resources.ApplyResources(Me.CheckEdit50, "CheckEdit50")
        Me.CheckEdit50.Name = "CheckEdit50"
        Me.CheckEdit50.Properties.AutoWidth = True
        Me.CheckEdit50.Properties.Caption = resources.GetString("CheckEdit50.Properties.Caption")
        Me.CheckEdit50.Tag = "產品序號"
        '
        'PictureEdit56
        '
        resources.ApplyResources(Me.PictureEdit56, "PictureEdit56")
        Me.PictureEdit56.Name = "PictureEdit56"
        Me.PictureEdit56.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit56.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit56.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit56.Properties.ShowMenu = False
        Me.PictureEdit56.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'CheckEdit51
        '
        resources.ApplyResources(Me.CheckEdit51, "CheckEdit51")
        Me.CheckEdit51.Name = "CheckEdit51"
        Me.CheckEdit51.Properties.AutoWidth = True
        Me.CheckEdit51.Properties.Caption = resources.GetString("CheckEdit51.Properties.Caption")
        Me.CheckEdit51.Tag = "模具號"
        '
        'PictureEdit57
        '
        resources.ApplyResources(Me.PictureEdit57, "PictureEdit57")
        Me.PictureEdit57.Name = "PictureEdit57"
        Me.PictureEdit57.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit57.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit57.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit57.Properties.ShowMenu = False
        Me.PictureEdit57.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'CheckEdit52
        '
        resources.ApplyResources(Me.CheckEdit52, "CheckEdit52")
        Me.CheckEdit52.Name = "CheckEdit52"
        Me.CheckEdit52.Properties.AutoWidth = True
        Me.CheckEdit52.Properties.Caption = resources.GetString("CheckEdit52.Properties.Caption")
        Me.CheckEdit52.Tag = "時間"
        '
        'PictureEdit58
        '
        resources.ApplyResources(Me.PictureEdit58, "PictureEdit58")
        Me.PictureEdit58.Name = "PictureEdit58"
        Me.PictureEdit58.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit58.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit58.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit58.Properties.ShowMenu = False
        Me.PictureEdit58.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'CheckEdit53
        '
        resources.ApplyResources(Me.CheckEdit53, "CheckEdit53")
        Me.CheckEdit53.Name = "CheckEdit53"
        Me.CheckEdit53.Properties.AutoWidth = True
        Me.CheckEdit53.Properties.Caption = resources.GetString("CheckEdit53.Properties.Caption")
        Me.CheckEdit53.Tag = "產品名稱"
        '
        'PictureEdit59
        '
        resources.ApplyResources(Me.PictureEdit59, "PictureEdit59")
        Me.PictureEdit59.Name = "PictureEdit59"
        Me.PictureEdit59.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit59.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit59.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit59.Properties.ShowMenu = False
        Me.PictureEdit59.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'CheckEdit54
        '
        resources.ApplyResources(Me.CheckEdit54, "CheckEdit54")
        Me.CheckEdit54.Name = "CheckEdit54"
        Me.CheckEdit54.Properties.AutoWidth = True
        Me.CheckEdit54.Properties.Caption = resources.GetString("CheckEdit54.Properties.Caption")
        Me.CheckEdit54.Tag = "產品編號"
        '
        'PictureEdit60
        '
        resources.ApplyResources(Me.PictureEdit60, "PictureEdit60")
        Me.PictureEdit60.Name = "PictureEdit60"
        Me.PictureEdit60.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit60.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit60.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit60.Properties.ShowMenu = False
        Me.PictureEdit60.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'TabNavigationPage7
        '
        resources.ApplyResources(Me.TabNavigationPage7, "TabNavigationPage7")
        Me.TabNavigationPage7.Controls.Add(Me.SimpleButton1)
        Me.TabNavigationPage7.Controls.Add(Me.CheckEdit56)
        Me.TabNavigationPage7.Controls.Add(Me.SimpleButton2)
        Me.TabNavigationPage7.Controls.Add(Me.TextEdit1)
        Me.TabNavigationPage7.Controls.Add(Me.CheckEdit57)
        Me.TabNavigationPage7.ImageOptions.Image = Global.ElsaNix.My.Resources.Resources.groupfieldcollection_16x16
        Me.TabNavigationPage7.ItemShowMode = DevExpress.XtraBars.Navigation.ItemShowMode.ImageAndText
        Me.TabNavigationPage7.Name = "TabNavigationPage7"
        Me.TabNavigationPage7.Properties.ShowMode = DevExpress.XtraBars.Navigation.ItemShowMode.ImageAndText
        '
        'CheckEdit57
        '
        resources.ApplyResources(Me.CheckEdit57, "CheckEdit57")
        Me.CheckEdit57.Name = "CheckEdit57"
        Me.CheckEdit57.Properties.AutoWidth = True
        Me.CheckEdit57.Properties.Caption = resources.GetString("CheckEdit57.Properties.Caption")
        Me.CheckEdit57.Tag = "防呆客戶端程式"
        '
        'TextEdit1
        '
        resources.ApplyResources(Me.TextEdit1, "TextEdit1")
        Me.TextEdit1.Name = "TextEdit1"
        Me.TextEdit1.Properties.ReadOnly = True
        Me.TextEdit1.Tag = "防呆檔案路徑:"
        '
        'SimpleButton2
        '
        resources.ApplyResources(Me.SimpleButton2, "SimpleButton2")
        Me.SimpleButton2.ImageOptions.Image = Global.ElsaNix.My.Resources.Resources.open_16x161
        Me.SimpleButton2.Name = "SimpleButton2"
        '
        'CheckEdit56
        '
        resources.ApplyResources(Me.CheckEdit56, "CheckEdit56")
        Me.CheckEdit56.Name = "CheckEdit56"
        Me.CheckEdit56.Properties.AutoWidth = True
        Me.CheckEdit56.Properties.Caption = resources.GetString("CheckEdit56.Properties.Caption")
        Me.CheckEdit56.Tag = "個型開啟防呆客戶端程式"
        '
        'SimpleButton1
        '
        resources.ApplyResources(Me.SimpleButton1, "SimpleButton1")
        Me.SimpleButton1.ImageOptions.Image = Global.ElsaNix.My.Resources.Resources.highlightactiveelements_16x16
        Me.SimpleButton1.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.SimpleButton1.Name = "SimpleButton1"
        '
        'TabNavigationPage2
        '
        resources.ApplyResources(Me.TabNavigationPage2, "TabNavigationPage2")
        Me.TabNavigationPage2.Controls.Add(Me.LabelControl6)
        Me.TabNavigationPage2.Controls.Add(Me.LabelControl5)
        Me.TabNavigationPage2.Controls.Add(Me.LabelControl4)
        Me.TabNavigationPage2.Controls.Add(Me.PictureEdit49)
        Me.TabNavigationPage2.Controls.Add(Me.ComboBoxEdit5)
        Me.TabNavigationPage2.Controls.Add(Me.PictureEdit48)
        Me.TabNavigationPage2.Controls.Add(Me.ComboBoxEdit4)
        Me.TabNavigationPage2.Controls.Add(Me.PictureEdit21)
        Me.TabNavigationPage2.Controls.Add(Me.ComboBoxEdit3)
        Me.TabNavigationPage2.Controls.Add(Me.LabelControl3)
        Me.TabNavigationPage2.Controls.Add(Me.PictureEdit19)
        Me.TabNavigationPage2.Controls.Add(Me.CheckEdit16)
        Me.TabNavigationPage2.Controls.Add(Me.PictureEdit13)
        Me.TabNavigationPage2.Controls.Add(Me.CheckEdit15)
        Me.TabNavigationPage2.ImageOptions.Image = CType(resources.GetObject("TabNavigationPage2.ImageOptions.Image"), System.Drawing.Image)
        Me.TabNavigationPage2.ItemShowMode = DevExpress.XtraBars.Navigation.ItemShowMode.ImageAndText
        Me.TabNavigationPage2.Name = "TabNavigationPage2"
        Me.TabNavigationPage2.Properties.ShowMode = DevExpress.XtraBars.Navigation.ItemShowMode.ImageAndText
        Me.TabNavigationPage2.Tag = String.Empty
        Me.TabNavigationPage2.ToolTip = "Database Config"
        '
        'CheckEdit15
        '
        resources.ApplyResources(Me.CheckEdit15, "CheckEdit15")
        Me.CheckEdit15.Name = "CheckEdit15"
        Me.CheckEdit15.Properties.AutoWidth = True
        Me.CheckEdit15.Properties.Caption = resources.GetString("CheckEdit15.Properties.Caption")
        Me.CheckEdit15.Tag = "功能設定"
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
        'CheckEdit16
        '
        resources.ApplyResources(Me.CheckEdit16, "CheckEdit16")
        Me.CheckEdit16.Name = "CheckEdit16"
        Me.CheckEdit16.Properties.AutoWidth = True
        Me.CheckEdit16.Properties.Caption = resources.GetString("CheckEdit16.Properties.Caption")
        Me.CheckEdit16.Tag = "Mold_Serial"
        '
        'PictureEdit19
        '
        resources.ApplyResources(Me.PictureEdit19, "PictureEdit19")
        Me.PictureEdit19.Name = "PictureEdit19"
        Me.PictureEdit19.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit19.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit19.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit19.Properties.ShowMenu = False
        Me.PictureEdit19.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'LabelControl3
        '
        resources.ApplyResources(Me.LabelControl3, "LabelControl3")
        Me.LabelControl3.Name = "LabelControl3"
        '
        'ComboBoxEdit3
        '
        resources.ApplyResources(Me.ComboBoxEdit3, "ComboBoxEdit3")
        Me.ComboBoxEdit3.Name = "ComboBoxEdit3"
        Me.ComboBoxEdit3.Properties.AllowFocused = False
        Me.ComboBoxEdit3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("ComboBoxEdit3.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.ComboBoxEdit3.Properties.Items.AddRange(New Object() {resources.GetString("ComboBoxEdit3.Properties.Items"), resources.GetString("ComboBoxEdit3.Properties.Items1"), resources.GetString("ComboBoxEdit3.Properties.Items2")})
        Me.ComboBoxEdit3.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.ComboBoxEdit3.Tag = "Language:"
        '
        'PictureEdit21
        '
        resources.ApplyResources(Me.PictureEdit21, "PictureEdit21")
        Me.PictureEdit21.Name = "PictureEdit21"
        Me.PictureEdit21.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit21.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit21.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit21.Properties.ShowMenu = False
        Me.PictureEdit21.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'ComboBoxEdit4
        '
        resources.ApplyResources(Me.ComboBoxEdit4, "ComboBoxEdit4")
        Me.ComboBoxEdit4.Name = "ComboBoxEdit4"
        Me.ComboBoxEdit4.Properties.AllowFocused = False
        Me.ComboBoxEdit4.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("ComboBoxEdit4.Properties.Buttons1"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.ComboBoxEdit4.Properties.Items.AddRange(New Object() {resources.GetString("ComboBoxEdit4.Properties.Items3"), resources.GetString("ComboBoxEdit4.Properties.Items4"), resources.GetString("ComboBoxEdit4.Properties.Items5")})
        Me.ComboBoxEdit4.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.ComboBoxEdit4.Tag = "Theme:"
        '
        'PictureEdit48
        '
        resources.ApplyResources(Me.PictureEdit48, "PictureEdit48")
        Me.PictureEdit48.Name = "PictureEdit48"
        Me.PictureEdit48.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit48.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit48.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit48.Properties.ShowMenu = False
        Me.PictureEdit48.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'ComboBoxEdit5
        '
        resources.ApplyResources(Me.ComboBoxEdit5, "ComboBoxEdit5")
        Me.ComboBoxEdit5.Name = "ComboBoxEdit5"
        Me.ComboBoxEdit5.Properties.AllowFocused = False
        Me.ComboBoxEdit5.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("ComboBoxEdit5.Properties.Buttons2"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.ComboBoxEdit5.Properties.Items.AddRange(New Object() {resources.GetString("ComboBoxEdit5.Properties.Items6"), resources.GetString("ComboBoxEdit5.Properties.Items7"), resources.GetString("ComboBoxEdit5.Properties.Items8")})
        Me.ComboBoxEdit5.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.ComboBoxEdit5.Tag = "SkiLogicType:"
        '
        'PictureEdit49
        '
        resources.ApplyResources(Me.PictureEdit49, "PictureEdit49")
        Me.PictureEdit49.Name = "PictureEdit49"
        Me.PictureEdit49.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit49.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit49.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit49.Properties.ShowMenu = False
        Me.PictureEdit49.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'LabelControl4
        '
        resources.ApplyResources(Me.LabelControl4, "LabelControl4")
        Me.LabelControl4.Name = "LabelControl4"
        '
        'LabelControl5
        '
        resources.ApplyResources(Me.LabelControl5, "LabelControl5")
        Me.LabelControl5.Name = "LabelControl5"
        '
        'LabelControl6
        '
        resources.ApplyResources(Me.LabelControl6, "LabelControl6")
        Me.LabelControl6.Name = "LabelControl6"
        '
        'TabNavigationPage1
        '
        resources.ApplyResources(Me.TabNavigationPage1, "TabNavigationPage1")
        Me.TabNavigationPage1.Controls.Add(Me.PictureEdit10)
        Me.TabNavigationPage1.Controls.Add(Me.CheckEdit13)
        Me.TabNavigationPage1.Controls.Add(Me.PictureEdit9)
        Me.TabNavigationPage1.Controls.Add(Me.CheckEdit12)
        Me.TabNavigationPage1.Controls.Add(Me.PanelControl3)
        Me.TabNavigationPage1.Controls.Add(Me.PictureEdit68)
        Me.TabNavigationPage1.Controls.Add(Me.PictureEdit67)
        Me.TabNavigationPage1.Controls.Add(Me.CheckEdit62)
        Me.TabNavigationPage1.Controls.Add(Me.PictureEdit63)
        Me.TabNavigationPage1.Controls.Add(Me.PictureEdit64)
        Me.TabNavigationPage1.Controls.Add(Me.PictureEdit65)
        Me.TabNavigationPage1.Controls.Add(Me.PictureEdit66)
        Me.TabNavigationPage1.Controls.Add(Me.CheckEdit58)
        Me.TabNavigationPage1.Controls.Add(Me.CheckEdit59)
        Me.TabNavigationPage1.Controls.Add(Me.CheckEdit60)
        Me.TabNavigationPage1.Controls.Add(Me.CheckEdit61)
        Me.TabNavigationPage1.Controls.Add(Me.HyperlinkLabelControl1)
        Me.TabNavigationPage1.Controls.Add(Me.PictureEdit62)
        Me.TabNavigationPage1.Controls.Add(Me.CheckEdit14)
        Me.TabNavigationPage1.Controls.Add(Me.PictureEdit11)
        Me.TabNavigationPage1.Controls.Add(Me.ComboBoxEdit6)
        Me.TabNavigationPage1.Controls.Add(Me.PictureEdit28)
        Me.TabNavigationPage1.Controls.Add(Me.CheckEdit25)
        Me.TabNavigationPage1.Controls.Add(Me.PictureEdit27)
        Me.TabNavigationPage1.Controls.Add(Me.CheckEdit24)
        Me.TabNavigationPage1.Controls.Add(Me.PictureEdit26)
        Me.TabNavigationPage1.Controls.Add(Me.CheckEdit23)
        Me.TabNavigationPage1.Controls.Add(Me.PictureEdit25)
        Me.TabNavigationPage1.Controls.Add(Me.CheckEdit22)
        Me.TabNavigationPage1.Controls.Add(Me.PictureEdit7)
        Me.TabNavigationPage1.Controls.Add(Me.PictureEdit6)
        Me.TabNavigationPage1.Controls.Add(Me.PictureEdit5)
        Me.TabNavigationPage1.Controls.Add(Me.PictureEdit3)
        Me.TabNavigationPage1.Controls.Add(Me.PictureEdit2)
        Me.TabNavigationPage1.Controls.Add(Me.PictureEdit1)
        Me.TabNavigationPage1.Controls.Add(Me.CheckEdit8)
        Me.TabNavigationPage1.Controls.Add(Me.CheckEdit7)
        Me.TabNavigationPage1.Controls.Add(Me.CheckEdit4)
        Me.TabNavigationPage1.Controls.Add(Me.CheckEdit3)
        Me.TabNavigationPage1.Controls.Add(Me.CheckEdit1)
        Me.TabNavigationPage1.Controls.Add(Me.ComboBoxEdit1)
        Me.TabNavigationPage1.Controls.Add(Me.LabelControl1)
        Me.TabNavigationPage1.ImageOptions.Image = CType(resources.GetObject("TabNavigationPage1.ImageOptions.Image"), System.Drawing.Image)
        Me.TabNavigationPage1.ItemShowMode = DevExpress.XtraBars.Navigation.ItemShowMode.ImageAndText
        Me.TabNavigationPage1.Name = "TabNavigationPage1"
        Me.TabNavigationPage1.Properties.ShowMode = DevExpress.XtraBars.Navigation.ItemShowMode.ImageAndText
        Me.TabNavigationPage1.Tag = String.Empty
        Me.TabNavigationPage1.ToolTip = "DataGrid Layout"
        '
        'LabelControl1
        '
        resources.ApplyResources(Me.LabelControl1, "LabelControl1")
        Me.LabelControl1.Name = "LabelControl1"
        '
        'ComboBoxEdit1
        '
        resources.ApplyResources(Me.ComboBoxEdit1, "ComboBoxEdit1")
        Me.ComboBoxEdit1.Name = "ComboBoxEdit1"
        Me.ComboBoxEdit1.Properties.AllowFocused = False
        Me.ComboBoxEdit1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("ComboBoxEdit1.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.ComboBoxEdit1.Properties.Items.AddRange(New Object() {resources.GetString("ComboBoxEdit1.Properties.Items"), resources.GetString("ComboBoxEdit1.Properties.Items1"), resources.GetString("ComboBoxEdit1.Properties.Items2")})
        Me.ComboBoxEdit1.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.ComboBoxEdit1.Tag = "Language:"
        '
        'CheckEdit1
        '
        resources.ApplyResources(Me.CheckEdit1, "CheckEdit1")
        Me.CheckEdit1.Name = "CheckEdit1"
        Me.CheckEdit1.Properties.AutoWidth = True
        Me.CheckEdit1.Properties.Caption = resources.GetString("CheckEdit1.Properties.Caption")
        Me.CheckEdit1.Tag = "佈局管理"
        '
        'CheckEdit3
        '
        resources.ApplyResources(Me.CheckEdit3, "CheckEdit3")
        Me.CheckEdit3.Name = "CheckEdit3"
        Me.CheckEdit3.Properties.AutoWidth = True
        Me.CheckEdit3.Properties.Caption = resources.GetString("CheckEdit3.Properties.Caption")
        Me.CheckEdit3.Tag = "開啟"
        '
        'CheckEdit4
        '
        resources.ApplyResources(Me.CheckEdit4, "CheckEdit4")
        Me.CheckEdit4.Name = "CheckEdit4"
        Me.CheckEdit4.Properties.AutoWidth = True
        Me.CheckEdit4.Properties.Caption = resources.GetString("CheckEdit4.Properties.Caption")
        Me.CheckEdit4.Tag = "更名"
        '
        'CheckEdit7
        '
        resources.ApplyResources(Me.CheckEdit7, "CheckEdit7")
        Me.CheckEdit7.Name = "CheckEdit7"
        Me.CheckEdit7.Properties.AutoWidth = True
        Me.CheckEdit7.Properties.Caption = resources.GetString("CheckEdit7.Properties.Caption")
        Me.CheckEdit7.Tag = "還原預設值"
        '
        'CheckEdit8
        '
        resources.ApplyResources(Me.CheckEdit8, "CheckEdit8")
        Me.CheckEdit8.Name = "CheckEdit8"
        Me.CheckEdit8.Properties.AutoWidth = True
        Me.CheckEdit8.Properties.Caption = resources.GetString("CheckEdit8.Properties.Caption")
        Me.CheckEdit8.Tag = "刪除"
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
        'CheckEdit22
        '
        resources.ApplyResources(Me.CheckEdit22, "CheckEdit22")
        Me.CheckEdit22.Name = "CheckEdit22"
        Me.CheckEdit22.Properties.AutoWidth = True
        Me.CheckEdit22.Properties.Caption = resources.GetString("CheckEdit22.Properties.Caption")
        Me.CheckEdit22.Tag = "load_Parameter"
        '
        'PictureEdit25
        '
        resources.ApplyResources(Me.PictureEdit25, "PictureEdit25")
        Me.PictureEdit25.Name = "PictureEdit25"
        Me.PictureEdit25.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit25.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit25.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit25.Properties.ShowMenu = False
        Me.PictureEdit25.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'CheckEdit23
        '
        resources.ApplyResources(Me.CheckEdit23, "CheckEdit23")
        Me.CheckEdit23.Name = "CheckEdit23"
        Me.CheckEdit23.Properties.AutoWidth = True
        Me.CheckEdit23.Properties.Caption = resources.GetString("CheckEdit23.Properties.Caption")
        Me.CheckEdit23.Tag = "partname"
        '
        'PictureEdit26
        '
        resources.ApplyResources(Me.PictureEdit26, "PictureEdit26")
        Me.PictureEdit26.Name = "PictureEdit26"
        Me.PictureEdit26.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit26.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit26.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit26.Properties.ShowMenu = False
        Me.PictureEdit26.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'CheckEdit24
        '
        resources.ApplyResources(Me.CheckEdit24, "CheckEdit24")
        Me.CheckEdit24.Name = "CheckEdit24"
        Me.CheckEdit24.Properties.AutoWidth = True
        Me.CheckEdit24.Properties.Caption = resources.GetString("CheckEdit24.Properties.Caption")
        Me.CheckEdit24.Tag = "Partid"
        '
        'PictureEdit27
        '
        resources.ApplyResources(Me.PictureEdit27, "PictureEdit27")
        Me.PictureEdit27.Name = "PictureEdit27"
        Me.PictureEdit27.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit27.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit27.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit27.Properties.ShowMenu = False
        Me.PictureEdit27.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'CheckEdit25
        '
        resources.ApplyResources(Me.CheckEdit25, "CheckEdit25")
        Me.CheckEdit25.Name = "CheckEdit25"
        Me.CheckEdit25.Properties.AutoWidth = True
        Me.CheckEdit25.Properties.Caption = resources.GetString("CheckEdit25.Properties.Caption")
        Me.CheckEdit25.Tag = "Type"
        '
        'PictureEdit28
        '
        resources.ApplyResources(Me.PictureEdit28, "PictureEdit28")
        Me.PictureEdit28.Name = "PictureEdit28"
        Me.PictureEdit28.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit28.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit28.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit28.Properties.ShowMenu = False
        Me.PictureEdit28.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'ComboBoxEdit6
        '
        resources.ApplyResources(Me.ComboBoxEdit6, "ComboBoxEdit6")
        Me.ComboBoxEdit6.Name = "ComboBoxEdit6"
        Me.ComboBoxEdit6.Properties.AllowFocused = False
        Me.ComboBoxEdit6.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("ComboBoxEdit6.Properties.Buttons3"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.ComboBoxEdit6.Properties.Items.AddRange(New Object() {resources.GetString("ComboBoxEdit6.Properties.Items9"), resources.GetString("ComboBoxEdit6.Properties.Items10"), resources.GetString("ComboBoxEdit6.Properties.Items11")})
        Me.ComboBoxEdit6.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.ComboBoxEdit6.Tag = "DBType:"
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
        'CheckEdit14
        '
        resources.ApplyResources(Me.CheckEdit14, "CheckEdit14")
        Me.CheckEdit14.Name = "CheckEdit14"
        Me.CheckEdit14.Properties.AutoWidth = True
        Me.CheckEdit14.Properties.Caption = resources.GetString("CheckEdit14.Properties.Caption")
        Me.CheckEdit14.Tag = "信箱"
        '
        'PictureEdit62
        '
        resources.ApplyResources(Me.PictureEdit62, "PictureEdit62")
        Me.PictureEdit62.Name = "PictureEdit62"
        Me.PictureEdit62.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit62.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit62.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit62.Properties.ShowMenu = False
        Me.PictureEdit62.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'HyperlinkLabelControl1
        '
        resources.ApplyResources(Me.HyperlinkLabelControl1, "HyperlinkLabelControl1")
        Me.HyperlinkLabelControl1.Name = "HyperlinkLabelControl1"
        '
        'CheckEdit61
        '
        resources.ApplyResources(Me.CheckEdit61, "CheckEdit61")
        Me.CheckEdit61.Name = "CheckEdit61"
        Me.CheckEdit61.Properties.AutoWidth = True
        Me.CheckEdit61.Properties.Caption = resources.GetString("CheckEdit61.Properties.Caption")
        Me.CheckEdit61.Tag = "Tel_No"
        '
        'CheckEdit60
        '
        resources.ApplyResources(Me.CheckEdit60, "CheckEdit60")
        Me.CheckEdit60.Name = "CheckEdit60"
        Me.CheckEdit60.Properties.AutoWidth = True
        Me.CheckEdit60.Properties.Caption = resources.GetString("CheckEdit60.Properties.Caption")
        Me.CheckEdit60.Tag = "Datasets"
        '
        'CheckEdit59
        '
        resources.ApplyResources(Me.CheckEdit59, "CheckEdit59")
        Me.CheckEdit59.Name = "CheckEdit59"
        Me.CheckEdit59.Properties.AutoWidth = True
        Me.CheckEdit59.Properties.Caption = resources.GetString("CheckEdit59.Properties.Caption")
        Me.CheckEdit59.Tag = "WorkCode"
        '
        'CheckEdit58
        '
        resources.ApplyResources(Me.CheckEdit58, "CheckEdit58")
        Me.CheckEdit58.Name = "CheckEdit58"
        Me.CheckEdit58.Properties.AutoWidth = True
        Me.CheckEdit58.Properties.Caption = resources.GetString("CheckEdit58.Properties.Caption")
        Me.CheckEdit58.Tag = "RunQuantity"
        '
        'PictureEdit66
        '
        resources.ApplyResources(Me.PictureEdit66, "PictureEdit66")
        Me.PictureEdit66.Name = "PictureEdit66"
        Me.PictureEdit66.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit66.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit66.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit66.Properties.ShowMenu = False
        Me.PictureEdit66.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'PictureEdit65
        '
        resources.ApplyResources(Me.PictureEdit65, "PictureEdit65")
        Me.PictureEdit65.Name = "PictureEdit65"
        Me.PictureEdit65.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit65.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit65.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit65.Properties.ShowMenu = False
        Me.PictureEdit65.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'PictureEdit64
        '
        resources.ApplyResources(Me.PictureEdit64, "PictureEdit64")
        Me.PictureEdit64.Name = "PictureEdit64"
        Me.PictureEdit64.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit64.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit64.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit64.Properties.ShowMenu = False
        Me.PictureEdit64.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'PictureEdit63
        '
        resources.ApplyResources(Me.PictureEdit63, "PictureEdit63")
        Me.PictureEdit63.Name = "PictureEdit63"
        Me.PictureEdit63.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit63.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit63.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit63.Properties.ShowMenu = False
        Me.PictureEdit63.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'CheckEdit62
        '
        resources.ApplyResources(Me.CheckEdit62, "CheckEdit62")
        Me.CheckEdit62.Name = "CheckEdit62"
        Me.CheckEdit62.Properties.AutoWidth = True
        Me.CheckEdit62.Properties.Caption = resources.GetString("CheckEdit62.Properties.Caption")
        Me.CheckEdit62.Tag = "BomPartStock"
        '
        'PictureEdit67
        '
        resources.ApplyResources(Me.PictureEdit67, "PictureEdit67")
        Me.PictureEdit67.Name = "PictureEdit67"
        Me.PictureEdit67.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit67.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit67.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit67.Properties.ShowMenu = False
        Me.PictureEdit67.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'PictureEdit68
        '
        resources.ApplyResources(Me.PictureEdit68, "PictureEdit68")
        Me.PictureEdit68.EditValue = Global.ElsaNix.My.Resources.Resources.pagesetup_16x16
        Me.PictureEdit68.Name = "PictureEdit68"
        Me.PictureEdit68.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit68.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit68.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit68.Properties.ShowMenu = False
        Me.PictureEdit68.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'PanelControl3
        '
        Me.PanelControl3.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        resources.ApplyResources(Me.PanelControl3, "PanelControl3")
        Me.PanelControl3.Name = "PanelControl3"
        '
        'CheckEdit12
        '
        resources.ApplyResources(Me.CheckEdit12, "CheckEdit12")
        Me.CheckEdit12.Name = "CheckEdit12"
        Me.CheckEdit12.Properties.AutoWidth = True
        Me.CheckEdit12.Properties.Caption = resources.GetString("CheckEdit12.Properties.Caption")
        Me.CheckEdit12.Tag = "Update"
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
        'CheckEdit13
        '
        resources.ApplyResources(Me.CheckEdit13, "CheckEdit13")
        Me.CheckEdit13.Name = "CheckEdit13"
        Me.CheckEdit13.Properties.AutoWidth = True
        Me.CheckEdit13.Properties.Caption = resources.GetString("CheckEdit13.Properties.Caption")
        Me.CheckEdit13.Tag = "Max-Page"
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
        'TabNavigationPage3
        '
        resources.ApplyResources(Me.TabNavigationPage3, "TabNavigationPage3")
        Me.TabNavigationPage3.Controls.Add(Me.PictureEdit8)
        Me.TabNavigationPage3.Controls.Add(Me.TextEdit2)
        Me.TabNavigationPage3.Controls.Add(Me.CheckEdit11)
        Me.TabNavigationPage3.Controls.Add(Me.PanelControl1)
        Me.TabNavigationPage3.Controls.Add(Me.PictureEdit47)
        Me.TabNavigationPage3.Controls.Add(Me.CheckEdit43)
        Me.TabNavigationPage3.Controls.Add(Me.PictureEdit42)
        Me.TabNavigationPage3.Controls.Add(Me.CheckEdit39)
        Me.TabNavigationPage3.Controls.Add(Me.PictureEdit35)
        Me.TabNavigationPage3.Controls.Add(Me.CheckEdit32)
        Me.TabNavigationPage3.Controls.Add(Me.PictureEdit34)
        Me.TabNavigationPage3.Controls.Add(Me.CheckEdit31)
        Me.TabNavigationPage3.Controls.Add(Me.PictureEdit29)
        Me.TabNavigationPage3.Controls.Add(Me.CheckEdit26)
        Me.TabNavigationPage3.Controls.Add(Me.PictureEdit24)
        Me.TabNavigationPage3.Controls.Add(Me.CheckEdit21)
        Me.TabNavigationPage3.Controls.Add(Me.PictureEdit20)
        Me.TabNavigationPage3.Controls.Add(Me.ComboBoxEdit2)
        Me.TabNavigationPage3.Controls.Add(Me.LabelControl2)
        Me.TabNavigationPage3.Controls.Add(Me.PictureEdit4)
        Me.TabNavigationPage3.Controls.Add(Me.CheckEdit5)
        Me.TabNavigationPage3.Controls.Add(Me.PictureEdit18)
        Me.TabNavigationPage3.Controls.Add(Me.PictureEdit17)
        Me.TabNavigationPage3.Controls.Add(Me.PictureEdit16)
        Me.TabNavigationPage3.Controls.Add(Me.PictureEdit15)
        Me.TabNavigationPage3.Controls.Add(Me.CheckEdit2)
        Me.TabNavigationPage3.Controls.Add(Me.CheckEdit10)
        Me.TabNavigationPage3.Controls.Add(Me.CheckEdit6)
        Me.TabNavigationPage3.Controls.Add(Me.CheckEdit9)
        Me.TabNavigationPage3.ImageOptions.Image = CType(resources.GetObject("TabNavigationPage3.ImageOptions.Image"), System.Drawing.Image)
        Me.TabNavigationPage3.ItemShowMode = DevExpress.XtraBars.Navigation.ItemShowMode.ImageAndText
        Me.TabNavigationPage3.Name = "TabNavigationPage3"
        Me.TabNavigationPage3.Properties.ShowMode = DevExpress.XtraBars.Navigation.ItemShowMode.ImageAndText
        Me.TabNavigationPage3.Tag = String.Empty
        Me.TabNavigationPage3.ToolTip = "System Parameter"
        '
        'CheckEdit9
        '
        resources.ApplyResources(Me.CheckEdit9, "CheckEdit9")
        Me.CheckEdit9.Name = "CheckEdit9"
        Me.CheckEdit9.Properties.AutoWidth = True
        Me.CheckEdit9.Properties.Caption = resources.GetString("CheckEdit9.Properties.Caption")
        Me.CheckEdit9.Tag = "Parameters"
        '
        'CheckEdit6
        '
        resources.ApplyResources(Me.CheckEdit6, "CheckEdit6")
        Me.CheckEdit6.Name = "CheckEdit6"
        Me.CheckEdit6.Properties.AutoWidth = True
        Me.CheckEdit6.Properties.Caption = resources.GetString("CheckEdit6.Properties.Caption")
        Me.CheckEdit6.Tag = "功能表"
        '
        'CheckEdit10
        '
        resources.ApplyResources(Me.CheckEdit10, "CheckEdit10")
        Me.CheckEdit10.Name = "CheckEdit10"
        Me.CheckEdit10.Properties.AutoWidth = True
        Me.CheckEdit10.Properties.Caption = resources.GetString("CheckEdit10.Properties.Caption")
        Me.CheckEdit10.Tag = "權限"
        '
        'CheckEdit2
        '
        resources.ApplyResources(Me.CheckEdit2, "CheckEdit2")
        Me.CheckEdit2.Name = "CheckEdit2"
        Me.CheckEdit2.Properties.AutoWidth = True
        Me.CheckEdit2.Properties.Caption = resources.GetString("CheckEdit2.Properties.Caption")
        Me.CheckEdit2.Tag = "導出JSON"
        '
        'PictureEdit15
        '
        resources.ApplyResources(Me.PictureEdit15, "PictureEdit15")
        Me.PictureEdit15.Name = "PictureEdit15"
        Me.PictureEdit15.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit15.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit15.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit15.Properties.ShowMenu = False
        Me.PictureEdit15.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'PictureEdit16
        '
        resources.ApplyResources(Me.PictureEdit16, "PictureEdit16")
        Me.PictureEdit16.Name = "PictureEdit16"
        Me.PictureEdit16.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit16.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit16.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit16.Properties.ShowMenu = False
        Me.PictureEdit16.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'PictureEdit17
        '
        resources.ApplyResources(Me.PictureEdit17, "PictureEdit17")
        Me.PictureEdit17.Name = "PictureEdit17"
        Me.PictureEdit17.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit17.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit17.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit17.Properties.ShowMenu = False
        Me.PictureEdit17.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'PictureEdit18
        '
        resources.ApplyResources(Me.PictureEdit18, "PictureEdit18")
        Me.PictureEdit18.Name = "PictureEdit18"
        Me.PictureEdit18.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit18.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit18.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit18.Properties.ShowMenu = False
        Me.PictureEdit18.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'CheckEdit5
        '
        resources.ApplyResources(Me.CheckEdit5, "CheckEdit5")
        Me.CheckEdit5.Name = "CheckEdit5"
        Me.CheckEdit5.Properties.AutoWidth = True
        Me.CheckEdit5.Properties.Caption = resources.GetString("CheckEdit5.Properties.Caption")
        Me.CheckEdit5.Tag = "系統參數"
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
        'LabelControl2
        '
        resources.ApplyResources(Me.LabelControl2, "LabelControl2")
        Me.LabelControl2.Name = "LabelControl2"
        '
        'ComboBoxEdit2
        '
        resources.ApplyResources(Me.ComboBoxEdit2, "ComboBoxEdit2")
        Me.ComboBoxEdit2.Name = "ComboBoxEdit2"
        Me.ComboBoxEdit2.Properties.AllowFocused = False
        Me.ComboBoxEdit2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("ComboBoxEdit2.Properties.Buttons4"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.ComboBoxEdit2.Properties.Items.AddRange(New Object() {resources.GetString("ComboBoxEdit2.Properties.Items12"), resources.GetString("ComboBoxEdit2.Properties.Items13"), resources.GetString("ComboBoxEdit2.Properties.Items14")})
        Me.ComboBoxEdit2.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.ComboBoxEdit2.Tag = "Language:"
        '
        'PictureEdit20
        '
        resources.ApplyResources(Me.PictureEdit20, "PictureEdit20")
        Me.PictureEdit20.Name = "PictureEdit20"
        Me.PictureEdit20.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit20.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit20.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit20.Properties.ShowMenu = False
        Me.PictureEdit20.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'CheckEdit21
        '
        resources.ApplyResources(Me.CheckEdit21, "CheckEdit21")
        Me.CheckEdit21.Name = "CheckEdit21"
        Me.CheckEdit21.Properties.AutoWidth = True
        Me.CheckEdit21.Properties.Caption = resources.GetString("CheckEdit21.Properties.Caption")
        Me.CheckEdit21.Tag = "平台ID"
        '
        'PictureEdit24
        '
        resources.ApplyResources(Me.PictureEdit24, "PictureEdit24")
        Me.PictureEdit24.Name = "PictureEdit24"
        Me.PictureEdit24.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit24.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit24.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit24.Properties.ShowMenu = False
        Me.PictureEdit24.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'CheckEdit26
        '
        resources.ApplyResources(Me.CheckEdit26, "CheckEdit26")
        Me.CheckEdit26.Name = "CheckEdit26"
        Me.CheckEdit26.Properties.AutoWidth = True
        Me.CheckEdit26.Properties.Caption = resources.GetString("CheckEdit26.Properties.Caption")
        Me.CheckEdit26.Tag = "程式標題"
        '
        'PictureEdit29
        '
        resources.ApplyResources(Me.PictureEdit29, "PictureEdit29")
        Me.PictureEdit29.Name = "PictureEdit29"
        Me.PictureEdit29.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit29.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit29.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit29.Properties.ShowMenu = False
        Me.PictureEdit29.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'CheckEdit31
        '
        resources.ApplyResources(Me.CheckEdit31, "CheckEdit31")
        Me.CheckEdit31.Name = "CheckEdit31"
        Me.CheckEdit31.Properties.AutoWidth = True
        Me.CheckEdit31.Properties.Caption = resources.GetString("CheckEdit31.Properties.Caption")
        Me.CheckEdit31.Tag = "Suitable_type"
        '
        'PictureEdit34
        '
        resources.ApplyResources(Me.PictureEdit34, "PictureEdit34")
        Me.PictureEdit34.Name = "PictureEdit34"
        Me.PictureEdit34.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit34.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit34.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit34.Properties.ShowMenu = False
        Me.PictureEdit34.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'CheckEdit32
        '
        resources.ApplyResources(Me.CheckEdit32, "CheckEdit32")
        Me.CheckEdit32.Name = "CheckEdit32"
        Me.CheckEdit32.Properties.AutoWidth = True
        Me.CheckEdit32.Properties.Caption = resources.GetString("CheckEdit32.Properties.Caption")
        Me.CheckEdit32.Tag = "提供者連接字串"
        '
        'PictureEdit35
        '
        resources.ApplyResources(Me.PictureEdit35, "PictureEdit35")
        Me.PictureEdit35.Name = "PictureEdit35"
        Me.PictureEdit35.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit35.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit35.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit35.Properties.ShowMenu = False
        Me.PictureEdit35.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'CheckEdit39
        '
        resources.ApplyResources(Me.CheckEdit39, "CheckEdit39")
        Me.CheckEdit39.Name = "CheckEdit39"
        Me.CheckEdit39.Properties.AutoWidth = True
        Me.CheckEdit39.Properties.Caption = resources.GetString("CheckEdit39.Properties.Caption")
        Me.CheckEdit39.Tag = "更新地址"
        '
        'PictureEdit42
        '
        resources.ApplyResources(Me.PictureEdit42, "PictureEdit42")
        Me.PictureEdit42.Name = "PictureEdit42"
        Me.PictureEdit42.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit42.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit42.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit42.Properties.ShowMenu = False
        Me.PictureEdit42.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'CheckEdit43
        '
        resources.ApplyResources(Me.CheckEdit43, "CheckEdit43")
        Me.CheckEdit43.Name = "CheckEdit43"
        Me.CheckEdit43.Properties.AutoWidth = True
        Me.CheckEdit43.Properties.Caption = resources.GetString("CheckEdit43.Properties.Caption")
        Me.CheckEdit43.Tag = "系統名稱"
        '
        'PictureEdit47
        '
        resources.ApplyResources(Me.PictureEdit47, "PictureEdit47")
        Me.PictureEdit47.Name = "PictureEdit47"
        Me.PictureEdit47.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit47.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit47.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit47.Properties.ShowMenu = False
        Me.PictureEdit47.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'PanelControl1
        '
        Me.PanelControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        resources.ApplyResources(Me.PanelControl1, "PanelControl1")
        Me.PanelControl1.Name = "PanelControl1"
        '
        'CheckEdit11
        '
        resources.ApplyResources(Me.CheckEdit11, "CheckEdit11")
        Me.CheckEdit11.Name = "CheckEdit11"
        Me.CheckEdit11.Properties.AutoWidth = True
        Me.CheckEdit11.Properties.Caption = resources.GetString("CheckEdit11.Properties.Caption")
        Me.CheckEdit11.Tag = "備用"
        '
        'TextEdit2
        '
        resources.ApplyResources(Me.TextEdit2, "TextEdit2")
        Me.TextEdit2.Name = "TextEdit2"
        Me.TextEdit2.Properties.Appearance.ForeColor = System.Drawing.Color.Gray
        Me.TextEdit2.Properties.Appearance.Options.UseForeColor = True
        Me.TextEdit2.Properties.Appearance.Options.UseTextOptions = True
        Me.TextEdit2.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.TextEdit2.Properties.NullText = resources.GetString("TextEdit2.Properties.NullText")
        Me.TextEdit2.Tag = "DASAPI: "
        '
        'PictureEdit8
        '
        Me.PictureEdit8.EditValue = Global.ElsaNix.My.Resources.Resources.reset2_16x16
        resources.ApplyResources(Me.PictureEdit8, "PictureEdit8")
        Me.PictureEdit8.Name = "PictureEdit8"
        Me.PictureEdit8.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit8.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit8.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit8.Properties.ShowMenu = False
        Me.PictureEdit8.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'TabPane1
        '
        Me.TabPane1.AllowTransitionAnimation = DevExpress.Utils.DefaultBoolean.[False]
        Me.TabPane1.Controls.Add(Me.TabNavigationPage1)
        Me.TabPane1.Controls.Add(Me.TabNavigationPage3)
        Me.TabPane1.Controls.Add(Me.TabNavigationPage2)
        Me.TabPane1.Controls.Add(Me.TabNavigationPage5)
        Me.TabPane1.Controls.Add(Me.TabNavigationPage6)
        Me.TabPane1.Controls.Add(Me.TabNavigationPage7)
        resources.ApplyResources(Me.TabPane1, "TabPane1")
        Me.TabPane1.Name = "TabPane1"
        Me.TabPane1.Pages.AddRange(New DevExpress.XtraBars.Navigation.NavigationPageBase() {Me.TabNavigationPage3, Me.TabNavigationPage1, Me.TabNavigationPage2, Me.TabNavigationPage7, Me.TabNavigationPage6, Me.TabNavigationPage5})
        Me.TabPane1.RegularSize = New System.Drawing.Size(675, 746)
        Me.TabPane1.SelectedPage = Me.TabNavigationPage2
        Me.TabPane1.Tag = "Connect Parameter: "
        Me.TabPane1.TransitionAnimationProperties.FrameCount = 100
        Me.TabPane1.TransitionAnimationProperties.FrameInterval = 1000
        '
        'WinFormProjectSysSet
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TabPane1)
        Me.IconOptions.Image = Global.ElsaNix.My.Resources.Resources._Default
        Me.MinimizeBox = False
        Me.Name = "WinFormProjectSysSet"
        Me.ShowInTaskbar = False
        Me.TabNavigationPage5.ResumeLayout(False)
        Me.TabNavigationPage5.PerformLayout()
        CType(Me.CheckEdit44.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit50.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit45.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit51.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit46.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit52.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit47.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit53.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit48.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit54.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit49.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit55.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabNavigationPage6.ResumeLayout(False)
        Me.TabNavigationPage6.PerformLayout()
        CType(Me.CheckEdit50.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit56.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit51.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit57.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit52.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit58.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit53.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit59.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit54.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit60.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabNavigationPage7.ResumeLayout(False)
        Me.TabNavigationPage7.PerformLayout()
        CType(Me.CheckEdit57.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit56.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabNavigationPage2.ResumeLayout(False)
        Me.TabNavigationPage2.PerformLayout()
        CType(Me.CheckEdit15.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit13.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit16.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit19.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComboBoxEdit3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit21.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComboBoxEdit4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit48.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComboBoxEdit5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit49.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabNavigationPage1.ResumeLayout(False)
        Me.TabNavigationPage1.PerformLayout()
        CType(Me.ComboBoxEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit7.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit8.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit7.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit22.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit25.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit23.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit26.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit24.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit27.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit25.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit28.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComboBoxEdit6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit11.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit14.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit62.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit61.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit60.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit59.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit58.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit66.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit65.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit64.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit63.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit62.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit67.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit68.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit12.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit9.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit13.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit10.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabNavigationPage3.ResumeLayout(False)
        Me.TabNavigationPage3.PerformLayout()
        CType(Me.CheckEdit9.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit10.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit15.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit16.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit17.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit18.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComboBoxEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit20.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit21.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit24.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit26.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit29.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit31.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit34.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit32.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit35.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit39.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit42.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit43.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit47.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit11.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit8.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabPane1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPane1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
