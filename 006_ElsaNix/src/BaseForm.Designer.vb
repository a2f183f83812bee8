<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BaseForm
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BaseForm))
        Dim TileItemElement1 As DevExpress.XtraEditors.TileItemElement = New DevExpress.XtraEditors.TileItemElement()
        Dim TileItemElement2 As DevExpress.XtraEditors.TileItemElement = New DevExpress.XtraEditors.TileItemElement()
        Dim TileItemElement3 As DevExpress.XtraEditors.TileItemElement = New DevExpress.XtraEditors.TileItemElement()
        Dim TileItemElement4 As DevExpress.XtraEditors.TileItemElement = New DevExpress.XtraEditors.TileItemElement()
        Dim TileItemElement5 As DevExpress.XtraEditors.TileItemElement = New DevExpress.XtraEditors.TileItemElement()
        Dim TileItemElement6 As DevExpress.XtraEditors.TileItemElement = New DevExpress.XtraEditors.TileItemElement()
        Dim TileItemElement7 As DevExpress.XtraEditors.TileItemElement = New DevExpress.XtraEditors.TileItemElement()
        Dim TileItemElement8 As DevExpress.XtraEditors.TileItemElement = New DevExpress.XtraEditors.TileItemElement()
        Dim TileItemElement9 As DevExpress.XtraEditors.TileItemElement = New DevExpress.XtraEditors.TileItemElement()
        Dim TileItemElement10 As DevExpress.XtraEditors.TileItemElement = New DevExpress.XtraEditors.TileItemElement()
        Dim TileItemElement11 As DevExpress.XtraEditors.TileItemElement = New DevExpress.XtraEditors.TileItemElement()
        Dim TileItemElement12 As DevExpress.XtraEditors.TileItemElement = New DevExpress.XtraEditors.TileItemElement()
        Dim TileItemElement13 As DevExpress.XtraEditors.TileItemElement = New DevExpress.XtraEditors.TileItemElement()
        Dim TileItemElement14 As DevExpress.XtraEditors.TileItemElement = New DevExpress.XtraEditors.TileItemElement()
        Dim TileItemElement15 As DevExpress.XtraEditors.TileItemElement = New DevExpress.XtraEditors.TileItemElement()
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim TileItemElement16 As DevExpress.XtraEditors.TileItemElement = New DevExpress.XtraEditors.TileItemElement()
        Dim TileItemElement17 As DevExpress.XtraEditors.TileItemElement = New DevExpress.XtraEditors.TileItemElement()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim TileItemElement18 As DevExpress.XtraEditors.TileItemElement = New DevExpress.XtraEditors.TileItemElement()
        Dim TileItemElement19 As DevExpress.XtraEditors.TileItemElement = New DevExpress.XtraEditors.TileItemElement()
        Dim TileItemElement20 As DevExpress.XtraEditors.TileItemElement = New DevExpress.XtraEditors.TileItemElement()
        Dim TileItemElement21 As DevExpress.XtraEditors.TileItemElement = New DevExpress.XtraEditors.TileItemElement()
        Dim TileItemElement22 As DevExpress.XtraEditors.TileItemElement = New DevExpress.XtraEditors.TileItemElement()
        Dim TileItemElement23 As DevExpress.XtraEditors.TileItemElement = New DevExpress.XtraEditors.TileItemElement()
        Dim TileItemElement24 As DevExpress.XtraEditors.TileItemElement = New DevExpress.XtraEditors.TileItemElement()
        Dim TileItemElement25 As DevExpress.XtraEditors.TileItemElement = New DevExpress.XtraEditors.TileItemElement()
        Dim TileItemElement26 As DevExpress.XtraEditors.TileItemElement = New DevExpress.XtraEditors.TileItemElement()
        Dim TileItemElement27 As DevExpress.XtraEditors.TileItemElement = New DevExpress.XtraEditors.TileItemElement()
        Dim TileItemElement28 As DevExpress.XtraEditors.TileItemElement = New DevExpress.XtraEditors.TileItemElement()
        Dim TileItemElement29 As DevExpress.XtraEditors.TileItemElement = New DevExpress.XtraEditors.TileItemElement()
        Me.ToolTipController1 = New DevExpress.Utils.ToolTipController(Me.components)
        Me.BarDockControl1 = New DevExpress.XtraBars.BarDockControl()
        Me.TileBar1 = New DevExpress.XtraBars.Navigation.TileBar()
        Me.TileBarGroup2 = New DevExpress.XtraBars.Navigation.TileBarGroup()
        Me.TileBarItem1 = New DevExpress.XtraBars.Navigation.TileBarItem()
        Me.TileBarItem2 = New DevExpress.XtraBars.Navigation.TileBarItem()
        Me.TileBarItem4 = New DevExpress.XtraBars.Navigation.TileBarItem()
        Me.TileBarItem8 = New DevExpress.XtraBars.Navigation.TileBarItem()
        Me.TileBarItem5 = New DevExpress.XtraBars.Navigation.TileBarItem()
        Me.TileBarDropDownContainer1 = New DevExpress.XtraBars.Navigation.TileBarDropDownContainer()
        Me.SimpleButton4 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.TileBarItem6 = New DevExpress.XtraBars.Navigation.TileBarItem()
        Me.TileBarItem3 = New DevExpress.XtraBars.Navigation.TileBarItem()
        Me.TileControl1 = New DevExpress.XtraEditors.TileControl()
        Me.TileGroup3 = New DevExpress.XtraEditors.TileGroup()
        Me.TileItem3 = New DevExpress.XtraEditors.TileItem()
        Me.TileItem4 = New DevExpress.XtraEditors.TileItem()
        Me.TileItem6 = New DevExpress.XtraEditors.TileItem()
        Me.TileGroup4 = New DevExpress.XtraEditors.TileGroup()
        Me.TileItem8 = New DevExpress.XtraEditors.TileItem()
        Me.TileItem13 = New DevExpress.XtraEditors.TileItem()
        Me.TileItem9 = New DevExpress.XtraEditors.TileItem()
        Me.TileItem10 = New DevExpress.XtraEditors.TileItem()
        Me.TileItem11 = New DevExpress.XtraEditors.TileItem()
        Me.TileGroup5 = New DevExpress.XtraEditors.TileGroup()
        Me.TileItem12 = New DevExpress.XtraEditors.TileItem()
        Me.TileItem5 = New DevExpress.XtraEditors.TileItem()
        Me.TileGroup2 = New DevExpress.XtraEditors.TileGroup()
        Me.TileItem7 = New DevExpress.XtraEditors.TileItem()
        Me.TileItem2 = New DevExpress.XtraEditors.TileItem()
        Me.TileItem1 = New DevExpress.XtraEditors.TileItem()
        CType(Me.TileBarDropDownContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TileBarDropDownContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'BarDockControl1
        '
        Me.BarDockControl1.CausesValidation = False
        resources.ApplyResources(Me.BarDockControl1, "BarDockControl1")
        Me.BarDockControl1.Manager = Nothing
        '
        'TileBar1
        '
        Me.TileBar1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.TileBar1, "TileBar1")
        Me.TileBar1.DropDownOptions.BeakColor = System.Drawing.Color.Empty
        Me.TileBar1.Groups.Add(Me.TileBarGroup2)
        Me.TileBar1.IndentBetweenGroups = 0
        Me.TileBar1.IndentBetweenItems = 0
        Me.TileBar1.ItemImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.TopCenter
        Me.TileBar1.MaxId = 11
        Me.TileBar1.Name = "TileBar1"
        Me.TileBar1.ScrollMode = DevExpress.XtraEditors.TileControlScrollMode.ScrollButtons
        Me.TileBar1.WideTileWidth = 157
        '
        'TileBarGroup2
        '
        Me.TileBarGroup2.Items.Add(Me.TileBarItem1)
        Me.TileBarGroup2.Items.Add(Me.TileBarItem2)
        Me.TileBarGroup2.Items.Add(Me.TileBarItem4)
        Me.TileBarGroup2.Items.Add(Me.TileBarItem8)
        Me.TileBarGroup2.Items.Add(Me.TileBarItem5)
        Me.TileBarGroup2.Items.Add(Me.TileBarItem6)
        Me.TileBarGroup2.Items.Add(Me.TileBarItem3)
        Me.TileBarGroup2.Name = "TileBarGroup2"
        '
        'TileBarItem1
        '
        Me.TileBarItem1.DropDownOptions.BeakColor = System.Drawing.Color.Empty
        TileItemElement1.ImageOptions.Image = CType(resources.GetObject("TileItemElement1.ImageOptions.Image"), System.Drawing.Image)
        TileItemElement1.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.TopCenter
        TileItemElement1.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.ZoomInside
        TileItemElement1.ImageOptions.ImageSize = New System.Drawing.Size(32, 32)
        resources.ApplyResources(TileItemElement1, "TileItemElement1")
        TileItemElement1.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.BottomCenter
        Me.TileBarItem1.Elements.Add(TileItemElement1)
        Me.TileBarItem1.Id = 0
        Me.TileBarItem1.ItemSize = DevExpress.XtraBars.Navigation.TileBarItemSize.Medium
        Me.TileBarItem1.Name = "TileBarItem1"
        Me.TileBarItem1.Tag = "ProjectOpen"
        '
        'TileBarItem2
        '
        Me.TileBarItem2.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[False]
        Me.TileBarItem2.DropDownOptions.BeakColor = System.Drawing.Color.Empty
        TileItemElement2.ImageOptions.Image = CType(resources.GetObject("TileItemElement2.ImageOptions.Image"), System.Drawing.Image)
        TileItemElement2.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.TopCenter
        TileItemElement2.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.ZoomInside
        TileItemElement2.ImageOptions.ImageSize = New System.Drawing.Size(32, 32)
        resources.ApplyResources(TileItemElement2, "TileItemElement2")
        TileItemElement2.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.BottomCenter
        Me.TileBarItem2.Elements.Add(TileItemElement2)
        Me.TileBarItem2.Id = 1
        Me.TileBarItem2.ItemSize = DevExpress.XtraBars.Navigation.TileBarItemSize.Medium
        Me.TileBarItem2.Name = "TileBarItem2"
        Me.TileBarItem2.Tag = "ProjectCreate"
        '
        'TileBarItem4
        '
        Me.TileBarItem4.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[False]
        Me.TileBarItem4.DropDownOptions.BeakColor = System.Drawing.Color.Empty
        TileItemElement3.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.TopCenter
        TileItemElement3.ImageOptions.ImageSize = New System.Drawing.Size(32, 32)
        TileItemElement3.ImageOptions.SvgImage = CType(resources.GetObject("TileItemElement3.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        resources.ApplyResources(TileItemElement3, "TileItemElement3")
        TileItemElement3.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.BottomCenter
        Me.TileBarItem4.Elements.Add(TileItemElement3)
        Me.TileBarItem4.Id = 3
        Me.TileBarItem4.ItemSize = DevExpress.XtraBars.Navigation.TileBarItemSize.Medium
        Me.TileBarItem4.Name = "TileBarItem4"
        Me.TileBarItem4.Tag = "ProjectSet"
        '
        'TileBarItem8
        '
        Me.TileBarItem8.DropDownOptions.BeakColor = System.Drawing.Color.Empty
        TileItemElement4.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.TopCenter
        TileItemElement4.ImageOptions.ImageSize = New System.Drawing.Size(32, 32)
        TileItemElement4.ImageOptions.SvgImage = My.Resources.Resources.bo_employee
        resources.ApplyResources(TileItemElement4, "TileItemElement4")
        TileItemElement4.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.BottomCenter
        Me.TileBarItem8.Elements.Add(TileItemElement4)
        Me.TileBarItem8.Id = 7
        Me.TileBarItem8.ItemSize = DevExpress.XtraBars.Navigation.TileBarItemSize.Medium
        Me.TileBarItem8.Name = "TileBarItem8"
        Me.TileBarItem8.Tag = "UseMent"
        '
        'TileBarItem5
        '
        Me.TileBarItem5.DropDownControl = Me.TileBarDropDownContainer1
        Me.TileBarItem5.DropDownOptions.BeakColor = System.Drawing.Color.Empty
        Me.TileBarItem5.DropDownOptions.CloseOnOuterClick = DevExpress.Utils.DefaultBoolean.[True]
        TileItemElement5.ImageOptions.Image = CType(resources.GetObject("TileItemElement5.ImageOptions.Image"), System.Drawing.Image)
        TileItemElement5.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.TopCenter
        TileItemElement5.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.Stretch
        TileItemElement5.ImageOptions.ImageSize = New System.Drawing.Size(32, 32)
        resources.ApplyResources(TileItemElement5, "TileItemElement5")
        TileItemElement5.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.BottomCenter
        Me.TileBarItem5.Elements.Add(TileItemElement5)
        Me.TileBarItem5.Id = 4
        Me.TileBarItem5.ItemSize = DevExpress.XtraBars.Navigation.TileBarItemSize.Medium
        Me.TileBarItem5.Name = "TileBarItem5"
        Me.TileBarItem5.ShowDropDownButton = DevExpress.Utils.DefaultBoolean.[False]
        Me.TileBarItem5.Tag = "About"
        '
        'TileBarDropDownContainer1
        '
        Me.TileBarDropDownContainer1.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.TileBarDropDownContainer1.Appearance.Options.UseBackColor = True
        Me.TileBarDropDownContainer1.Controls.Add(Me.SimpleButton4)
        Me.TileBarDropDownContainer1.Controls.Add(Me.SimpleButton1)
        Me.TileBarDropDownContainer1.Controls.Add(Me.SimpleButton2)
        resources.ApplyResources(Me.TileBarDropDownContainer1, "TileBarDropDownContainer1")
        Me.TileBarDropDownContainer1.Name = "TileBarDropDownContainer1"
        '
        'SimpleButton4
        '
        resources.ApplyResources(Me.SimpleButton4, "SimpleButton4")
        Me.SimpleButton4.ImageOptions.Image = CType(resources.GetObject("SimpleButton4.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton4.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.SimpleButton4.Name = "SimpleButton4"
        Me.SimpleButton4.Tag = ""
        '
        'SimpleButton1
        '
        resources.ApplyResources(Me.SimpleButton1, "SimpleButton1")
        Me.SimpleButton1.ImageOptions.Image = CType(resources.GetObject("SimpleButton1.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton1.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Tag = ""
        '
        'SimpleButton2
        '
        resources.ApplyResources(Me.SimpleButton2, "SimpleButton2")
        Me.SimpleButton2.ImageOptions.Image = CType(resources.GetObject("SimpleButton2.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton2.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Tag = ""
        '
        'TileBarItem6
        '
        Me.TileBarItem6.DropDownOptions.BeakColor = System.Drawing.Color.Empty
        TileItemElement6.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.TopCenter
        TileItemElement6.ImageOptions.SvgImage = CType(resources.GetObject("TileItemElement6.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        resources.ApplyResources(TileItemElement6, "TileItemElement6")
        TileItemElement6.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.BottomCenter
        Me.TileBarItem6.Elements.Add(TileItemElement6)
        Me.TileBarItem6.Id = 5
        Me.TileBarItem6.ItemSize = DevExpress.XtraBars.Navigation.TileBarItemSize.Medium
        Me.TileBarItem6.Name = "TileBarItem6"
        Me.TileBarItem6.Tag = "UpdateNewVersion"
        Me.TileBarItem6.Visible = False
        '
        'TileBarItem3
        '
        Me.TileBarItem3.DropDownOptions.BeakColor = System.Drawing.Color.Empty
        TileItemElement7.ImageOptions.Image = CType(resources.GetObject("TileItemElement7.ImageOptions.Image"), System.Drawing.Image)
        TileItemElement7.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.TopCenter
        resources.ApplyResources(TileItemElement7, "TileItemElement7")
        TileItemElement7.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.BottomCenter
        Me.TileBarItem3.Elements.Add(TileItemElement7)
        Me.TileBarItem3.Id = 2
        Me.TileBarItem3.ItemSize = DevExpress.XtraBars.Navigation.TileBarItemSize.Small
        Me.TileBarItem3.Name = "TileBarItem3"
        Me.TileBarItem3.Tag = "CloseApp"
        Me.TileBarItem3.Visible = False
        '
        'TileControl1
        '
        Me.TileControl1.AllowDrag = False
        Me.TileControl1.AllowItemHover = True
        Me.TileControl1.AppearanceGroupText.Font = CType(resources.GetObject("TileControl1.AppearanceGroupText.Font"), System.Drawing.Font)
        Me.TileControl1.AppearanceGroupText.Options.UseFont = True
        Me.TileControl1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.TileControl1, "TileControl1")
        Me.TileControl1.Groups.Add(Me.TileGroup3)
        Me.TileControl1.Groups.Add(Me.TileGroup4)
        Me.TileControl1.Groups.Add(Me.TileGroup5)
        Me.TileControl1.IndentBetweenGroups = 20
        Me.TileControl1.MaxId = 27
        Me.TileControl1.Name = "TileControl1"
        '
        'TileGroup3
        '
        Me.TileGroup3.Items.Add(Me.TileItem3)
        Me.TileGroup3.Items.Add(Me.TileItem4)
        Me.TileGroup3.Items.Add(Me.TileItem6)
        Me.TileGroup3.Name = "TileGroup3"
        resources.ApplyResources(Me.TileGroup3, "TileGroup3")
        '
        'TileItem3
        '
        Me.TileItem3.AllowAnimation = True
        Me.TileItem3.BackgroundImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.Stretch
        TileItemElement8.ImageOptions.Image = CType(resources.GetObject("TileItemElement8.ImageOptions.Image"), System.Drawing.Image)
        resources.ApplyResources(TileItemElement8, "TileItemElement8")
        TileItemElement8.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.TopLeft
        resources.ApplyResources(TileItemElement9, "TileItemElement9")
        TileItemElement9.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileItemElement9.ZIndex = 1
        resources.ApplyResources(TileItemElement10, "TileItemElement10")
        TileItemElement10.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.BottomRight
        Me.TileItem3.Elements.Add(TileItemElement8)
        Me.TileItem3.Elements.Add(TileItemElement9)
        Me.TileItem3.Elements.Add(TileItemElement10)
        Me.TileItem3.Id = 18
        Me.TileItem3.ItemSize = DevExpress.XtraEditors.TileItemSize.Wide
        Me.TileItem3.Name = "TileItem3"
        Me.TileItem3.Tag = "ProjectSet"
        '
        'TileItem4
        '
        TileItemElement11.ImageOptions.Image = CType(resources.GetObject("TileItemElement11.ImageOptions.Image"), System.Drawing.Image)
        resources.ApplyResources(TileItemElement11, "TileItemElement11")
        Me.TileItem4.Elements.Add(TileItemElement11)
        Me.TileItem4.Id = 19
        Me.TileItem4.ItemSize = DevExpress.XtraEditors.TileItemSize.Wide
        Me.TileItem4.Name = "TileItem4"
        Me.TileItem4.Tag = "ProjectRun"
        '
        'TileItem6
        '
        TileItemElement12.ImageOptions.Image = CType(resources.GetObject("TileItemElement12.ImageOptions.Image"), System.Drawing.Image)
        resources.ApplyResources(TileItemElement12, "TileItemElement12")
        resources.ApplyResources(TileItemElement13, "TileItemElement13")
        TileItemElement13.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        Me.TileItem6.Elements.Add(TileItemElement12)
        Me.TileItem6.Elements.Add(TileItemElement13)
        Me.TileItem6.Id = 20
        Me.TileItem6.ItemSize = DevExpress.XtraEditors.TileItemSize.Wide
        Me.TileItem6.Name = "TileItem6"
        Me.TileItem6.Tag = "Debug"
        '
        'TileGroup4
        '
        Me.TileGroup4.Items.Add(Me.TileItem8)
        Me.TileGroup4.Items.Add(Me.TileItem13)
        Me.TileGroup4.Items.Add(Me.TileItem9)
        Me.TileGroup4.Items.Add(Me.TileItem10)
        Me.TileGroup4.Items.Add(Me.TileItem11)
        Me.TileGroup4.Name = "TileGroup4"
        resources.ApplyResources(Me.TileGroup4, "TileGroup4")
        '
        'TileItem8
        '
        TileItemElement14.ImageOptions.Image = My.Resources.Resources.replace_32x322
        resources.ApplyResources(TileItemElement14, "TileItemElement14")
        resources.ApplyResources(TileItemElement15, "TileItemElement15")
        TileItemElement15.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        Me.TileItem8.Elements.Add(TileItemElement14)
        Me.TileItem8.Elements.Add(TileItemElement15)
        Me.TileItem8.Id = 21
        Me.TileItem8.ItemSize = DevExpress.XtraEditors.TileItemSize.Medium
        Me.TileItem8.Name = "TileItem8"
        resources.ApplyResources(ToolTipItem1, "ToolTipItem1")
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.TileItem8.SuperTip = SuperToolTip1
        Me.TileItem8.Tag = "ProjectAssResx"
        '
        'TileItem13
        '
        TileItemElement16.ImageOptions.Image = My.Resources.Resources.replace_32x321
        resources.ApplyResources(TileItemElement16, "TileItemElement16")
        resources.ApplyResources(TileItemElement17, "TileItemElement17")
        TileItemElement17.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        Me.TileItem13.Elements.Add(TileItemElement16)
        Me.TileItem13.Elements.Add(TileItemElement17)
        Me.TileItem13.Id = 26
        Me.TileItem13.ItemSize = DevExpress.XtraEditors.TileItemSize.Medium
        Me.TileItem13.Name = "TileItem13"
        resources.ApplyResources(ToolTipItem2, "ToolTipItem2")
        SuperToolTip2.Items.Add(ToolTipItem2)
        Me.TileItem13.SuperTip = SuperToolTip2
        Me.TileItem13.Tag = "ResourcSynchronised"
        '
        'TileItem9
        '
        TileItemElement18.ImageOptions.Image = CType(resources.GetObject("TileItemElement18.ImageOptions.Image"), System.Drawing.Image)
        resources.ApplyResources(TileItemElement18, "TileItemElement18")
        resources.ApplyResources(TileItemElement19, "TileItemElement19")
        TileItemElement19.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        Me.TileItem9.Elements.Add(TileItemElement18)
        Me.TileItem9.Elements.Add(TileItemElement19)
        Me.TileItem9.Id = 22
        Me.TileItem9.ItemSize = DevExpress.XtraEditors.TileItemSize.Wide
        Me.TileItem9.Name = "TileItem9"
        Me.TileItem9.Tag = "ProjectResBulid"
        '
        'TileItem10
        '
        TileItemElement20.ImageOptions.Image = CType(resources.GetObject("TileItemElement20.ImageOptions.Image"), System.Drawing.Image)
        resources.ApplyResources(TileItemElement20, "TileItemElement20")
        resources.ApplyResources(TileItemElement21, "TileItemElement21")
        TileItemElement21.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        Me.TileItem10.Elements.Add(TileItemElement20)
        Me.TileItem10.Elements.Add(TileItemElement21)
        Me.TileItem10.Id = 23
        Me.TileItem10.ItemSize = DevExpress.XtraEditors.TileItemSize.Medium
        Me.TileItem10.Name = "TileItem10"
        Me.TileItem10.Tag = "OpenBulidPath"
        '
        'TileItem11
        '
        TileItemElement22.ImageOptions.Image = CType(resources.GetObject("TileItemElement22.ImageOptions.Image"), System.Drawing.Image)
        resources.ApplyResources(TileItemElement22, "TileItemElement22")
        resources.ApplyResources(TileItemElement23, "TileItemElement23")
        TileItemElement23.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        Me.TileItem11.Elements.Add(TileItemElement22)
        Me.TileItem11.Elements.Add(TileItemElement23)
        Me.TileItem11.Id = 24
        Me.TileItem11.ItemSize = DevExpress.XtraEditors.TileItemSize.Medium
        Me.TileItem11.Name = "TileItem11"
        Me.TileItem11.Tag = "ProjectFileBak"
        '
        'TileGroup5
        '
        Me.TileGroup5.Items.Add(Me.TileItem12)
        Me.TileGroup5.Name = "TileGroup5"
        resources.ApplyResources(Me.TileGroup5, "TileGroup5")
        '
        'TileItem12
        '
        TileItemElement24.ImageOptions.Image = My.Resources.Resources.editname_32x32
        resources.ApplyResources(TileItemElement24, "TileItemElement24")
        resources.ApplyResources(TileItemElement25, "TileItemElement25")
        TileItemElement25.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        Me.TileItem12.Elements.Add(TileItemElement24)
        Me.TileItem12.Elements.Add(TileItemElement25)
        Me.TileItem12.Id = 25
        Me.TileItem12.ItemSize = DevExpress.XtraEditors.TileItemSize.Wide
        Me.TileItem12.Name = "TileItem12"
        Me.TileItem12.Tag = "ProjectHistoryThHis"
        '
        'TileItem5
        '
        resources.ApplyResources(TileItemElement26, "TileItemElement26")
        Me.TileItem5.Elements.Add(TileItemElement26)
        Me.TileItem5.Id = 7
        Me.TileItem5.ItemSize = DevExpress.XtraEditors.TileItemSize.Wide
        Me.TileItem5.Name = "TileItem5"
        '
        'TileGroup2
        '
        Me.TileGroup2.Name = "TileGroup2"
        resources.ApplyResources(Me.TileGroup2, "TileGroup2")
        '
        'TileItem7
        '
        resources.ApplyResources(TileItemElement27, StringDecoder._1610())
        Me.TileItem7.Elements.Add(TileItemElement27)
        Me.TileItem7.Id = 15
        Me.TileItem7.ItemSize = DevExpress.XtraEditors.TileItemSize.Wide
        Me.TileItem7.Name = "TileItem7"
        '
        'TileItem2
        '
        resources.ApplyResources(TileItemElement28, StringDecoder._1612())
        Me.TileItem2.Elements.Add(TileItemElement28)
        Me.TileItem2.Id = 14
        Me.TileItem2.ItemSize = DevExpress.XtraEditors.TileItemSize.Wide
        Me.TileItem2.Name = "TileItem2"
        '
        'TileItem1
        '
        resources.ApplyResources(TileItemElement29, StringDecoder._1614())
        Me.TileItem1.Elements.Add(TileItemElement29)
        Me.TileItem1.Id = 13
        Me.TileItem1.ItemSize = DevExpress.XtraEditors.TileItemSize.Wide
        Me.TileItem1.Name = "TileItem1"
        '
        'BaseForm
        '
        Me.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Appearance.Options.UseBackColor = True
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TileBarDropDownContainer1)
        Me.Controls.Add(Me.TileControl1)
        Me.Controls.Add(Me.TileBar1)
        Me.Controls.Add(Me.BarDockControl1)
        Me.IconOptions.Image = CType(resources.GetObject("BaseForm.IconOptions.Image"), System.Drawing.Image)
        Me.Name = "BaseForm"
        CType(Me.TileBarDropDownContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TileBarDropDownContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolTipController1 As DevExpress.Utils.ToolTipController
    Friend WithEvents TileItem11 As DevExpress.XtraEditors.TileItem
    Friend WithEvents TileBarItem2 As DevExpress.XtraBars.Navigation.TileBarItem
    Friend WithEvents TileItem7 As DevExpress.XtraEditors.TileItem
    Friend WithEvents TileItem3 As DevExpress.XtraEditors.TileItem
    Friend WithEvents TileItem4 As DevExpress.XtraEditors.TileItem
    Friend WithEvents TileItem5 As DevExpress.XtraEditors.TileItem
    Friend WithEvents BarDockControl1 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents TileItem9 As DevExpress.XtraEditors.TileItem
    Friend WithEvents TileItem12 As DevExpress.XtraEditors.TileItem
    Friend WithEvents TileBarItem8 As DevExpress.XtraBars.Navigation.TileBarItem
    Friend WithEvents TileItem2 As DevExpress.XtraEditors.TileItem
    Friend WithEvents TileBarItem4 As DevExpress.XtraBars.Navigation.TileBarItem
    Friend WithEvents TileBarGroup2 As DevExpress.XtraBars.Navigation.TileBarGroup
    Friend WithEvents TileBarItem1 As DevExpress.XtraBars.Navigation.TileBarItem
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents TileGroup5 As DevExpress.XtraEditors.TileGroup
    Friend WithEvents TileBarDropDownContainer1 As DevExpress.XtraBars.Navigation.TileBarDropDownContainer
    Friend WithEvents TileBar1 As DevExpress.XtraBars.Navigation.TileBar
    Friend WithEvents TileGroup2 As DevExpress.XtraEditors.TileGroup
    Friend WithEvents SimpleButton4 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents TileGroup3 As DevExpress.XtraEditors.TileGroup
    Friend WithEvents TileItem6 As DevExpress.XtraEditors.TileItem
    Friend WithEvents TileBarItem6 As DevExpress.XtraBars.Navigation.TileBarItem
    Friend WithEvents TileItem10 As DevExpress.XtraEditors.TileItem
    Friend WithEvents TileItem13 As DevExpress.XtraEditors.TileItem
    Friend WithEvents TileItem1 As DevExpress.XtraEditors.TileItem
    Friend WithEvents TileBarItem5 As DevExpress.XtraBars.Navigation.TileBarItem
    Friend WithEvents TileBarItem3 As DevExpress.XtraBars.Navigation.TileBarItem
    Friend WithEvents TileControl1 As DevExpress.XtraEditors.TileControl
    Friend WithEvents TileGroup4 As DevExpress.XtraEditors.TileGroup
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents TileItem8 As DevExpress.XtraEditors.TileItem

End Class
