<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UseLangType
    Inherits DevExpress.XtraEditors.XtraForm

    'Form 覆寫 Dispose 以清除元件清單。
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

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UseLangType))
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.SimpleButton3 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton18 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton15 = New DevExpress.XtraEditors.SimpleButton()
        Me.GridControl2 = New DevExpress.XtraGrid.GridControl()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.PopupMenu1 = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.BarButtonItem3 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.BarButtonItem2 = New DevExpress.XtraBars.BarButtonItem()
        Me.BehaviorManager1 = New DevExpress.Utils.Behaviors.BehaviorManager(Me.components)
        Me.DragDropEvents1 = New DevExpress.Utils.DragDrop.DragDropEvents(Me.components)
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        CType(Me.GridControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BehaviorManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelControl3
        '
        Me.PanelControl3.Controls.Add(Me.SimpleButton3)
        Me.PanelControl3.Controls.Add(Me.SimpleButton2)
        Me.PanelControl3.Controls.Add(Me.SimpleButton1)
        Me.PanelControl3.Controls.Add(Me.SimpleButton18)
        Me.PanelControl3.Controls.Add(Me.SimpleButton15)
        resources.ApplyResources(Me.PanelControl3, StringDecoder.PanelControl3Name())
        Me.PanelControl3.Name = StringDecoder.PanelControl3Name()
        '
        'SimpleButton3
        '
        resources.ApplyResources(Me.SimpleButton3, StringDecoder.SimpleButton3Name())
        Me.SimpleButton3.ImageOptions.Image = My.Resources.add_16x16
        Me.SimpleButton3.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.SimpleButton3.Name = StringDecoder.SimpleButton3Name()
        '
        'SimpleButton2
        '
        resources.ApplyResources(Me.SimpleButton2, StringDecoder.DecodeString093())
        Me.SimpleButton2.ImageOptions.Image = My.Resources.indentdecrease_16x16
        Me.SimpleButton2.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.SimpleButton2.Name = StringDecoder.DecodeString093()
        '
        'SimpleButton1
        '
        resources.ApplyResources(Me.SimpleButton1, StringDecoder.DecodeString143())
        Me.SimpleButton1.ImageOptions.Image = My.Resources.search_16x161
        Me.SimpleButton1.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.SimpleButton1.Name = StringDecoder.DecodeString143()
        '
        'SimpleButton18
        '
        resources.ApplyResources(Me.SimpleButton18, StringDecoder.SimpleButton18Name())
        Me.SimpleButton18.ImageOptions.Image = My.Resources.clear_16x161
        Me.SimpleButton18.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.SimpleButton18.Name = StringDecoder.SimpleButton18Name()
        '
        'SimpleButton15
        '
        resources.ApplyResources(Me.SimpleButton15, StringDecoder.SimpleButton15Name())
        Me.SimpleButton15.ImageOptions.Image = My.Resources.close_16x16
        Me.SimpleButton15.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.SimpleButton15.Name = StringDecoder.SimpleButton15Name()
        '
        'GridControl2
        '
        resources.ApplyResources(Me.GridControl2, StringDecoder.GridControl2Name())
        Me.GridControl2.MainView = Me.GridView2
        Me.GridControl2.Name = StringDecoder.GridControl2Name()
        Me.GridControl2.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView2})
        '
        'GridView2
        '
        Me.GridView2.Appearance.FocusedCell.ForeColor = System.Drawing.Color.FromArgb(138, 104, 199)
        Me.GridView2.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridView2.Appearance.FocusedRow.ForeColor = System.Drawing.Color.FromArgb(138, 104, 199)
        Me.GridView2.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridView2.Appearance.FooterPanel.Options.UseTextOptions = True
        Me.GridView2.Appearance.FooterPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridView2.Appearance.GroupFooter.Options.UseTextOptions = True
        Me.GridView2.Appearance.GroupFooter.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridView2.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.GridView2.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridView2.Appearance.Row.ForeColor = System.Drawing.Color.FromArgb(138, 104, 199)
        Me.GridView2.Appearance.Row.Options.UseForeColor = True
        Me.GridView2.Appearance.SelectedRow.ForeColor = System.Drawing.Color.FromArgb(138, 104, 199)
        Me.GridView2.Appearance.SelectedRow.Options.UseForeColor = True
        Me.BehaviorManager1.SetBehaviors(Me.GridView2, New DevExpress.Utils.Behaviors.Behavior() {DevExpress.Utils.DragDrop.DragDropBehavior.Create(GetType(DevExpress.XtraGrid.Extensions.ColumnViewDragDropSource), True, True, True, True, Me.DragDropEvents1)})
        Me.GridView2.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridView2.GridControl = Me.GridControl2
        Me.GridView2.Name = StringDecoder.DecodeText059()
        Me.GridView2.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView2.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridView2.OptionsCustomization.AllowColumnMoving = False
        Me.GridView2.OptionsCustomization.AllowFilter = False
        Me.GridView2.OptionsCustomization.AllowQuickHideColumns = False
        Me.GridView2.OptionsFind.FindNullPrompt = StringDecoder.FindNullPromptText()
        Me.GridView2.OptionsMenu.EnableColumnMenu = False
        Me.GridView2.OptionsMenu.EnableFooterMenu = False
        Me.GridView2.OptionsMenu.EnableGroupPanelMenu = False
        Me.GridView2.OptionsMenu.ShowAutoFilterRowItem = False
        Me.GridView2.OptionsMenu.ShowDateTimeGroupIntervalItems = False
        Me.GridView2.OptionsMenu.ShowGroupSortSummaryItems = False
        Me.GridView2.OptionsMenu.ShowSplitItem = False
        Me.GridView2.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView2.OptionsSelection.MultiSelect = True
        Me.GridView2.OptionsView.EnableAppearanceOddRow = True
        Me.GridView2.OptionsView.ShowFooter = True
        Me.GridView2.OptionsView.ShowGroupPanel = False
        Me.GridView2.RowHeight = 30
        '
        'PopupMenu1
        '
        Me.PopupMenu1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem3, True), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem1, True)})
        Me.PopupMenu1.Manager = Me.BarManager1
        Me.PopupMenu1.Name = StringDecoder.PopupMenu1Name()
        '
        'BarButtonItem3
        '
        resources.ApplyResources(Me.BarButtonItem3, StringDecoder.BarButtonItem3Name())
        Me.BarButtonItem3.Id = 2
        Me.BarButtonItem3.ImageOptions.Image = My.Resources.chartsshowlegend_16x16
        Me.BarButtonItem3.Name = StringDecoder.BarButtonItem3Name()
        Me.BarButtonItem3.Tag = StringDecoder.FilterTag()
        '
        'BarButtonItem1
        '
        resources.ApplyResources(Me.BarButtonItem1, StringDecoder.BarButtonItem1Name())
        Me.BarButtonItem1.Id = 0
        Me.BarButtonItem1.ImageOptions.Image = My.Resources.chartsshowlegend_16x16
        Me.BarButtonItem1.Name = StringDecoder.BarButtonItem1Name()
        Me.BarButtonItem1.Tag = StringDecoder.DecodeText009()
        '
        'BarManager1
        '
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarButtonItem1, Me.BarButtonItem2, Me.BarButtonItem3})
        Me.BarManager1.MaxItemId = 3
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        resources.ApplyResources(Me.barDockControlTop, StringDecoder.BarDockControlTopName())
        Me.barDockControlTop.Manager = Me.BarManager1
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        resources.ApplyResources(Me.barDockControlBottom, StringDecoder.BarDockControlBottomName())
        Me.barDockControlBottom.Manager = Me.BarManager1
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        resources.ApplyResources(Me.barDockControlLeft, StringDecoder.BarDockControlLeftName())
        Me.barDockControlLeft.Manager = Me.BarManager1
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        resources.ApplyResources(Me.barDockControlRight, StringDecoder.BarDockControlRightName())
        Me.barDockControlRight.Manager = Me.BarManager1
        '
        'BarButtonItem2
        '
        resources.ApplyResources(Me.BarButtonItem2, StringDecoder.BarButtonItem2Name())
        Me.BarButtonItem2.Id = 1
        Me.BarButtonItem2.ImageOptions.Image = My.Resources.chartsshowlegend_16x16
        Me.BarButtonItem2.Name = StringDecoder.BarButtonItem2Name()
        Me.BarButtonItem2.Tag = StringDecoder.AddLanguageTag()
        '
        'UseLangType
        '
        resources.ApplyResources(Me, StringDecoder.FormResourceName())
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GridControl2)
        Me.Controls.Add(Me.PanelControl3)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.IconOptions.Image = My.Resources._Default
        Me.MinimizeBox = False
        Me.Name = StringDecoder.FormName()
        Me.ShowInTaskbar = False
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        Me.PanelControl3.PerformLayout()
        CType(Me.GridControl2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BehaviorManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents SimpleButton3 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents SimpleButton18 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BarButtonItem2 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Public WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents DragDropEvents1 As DevExpress.Utils.DragDrop.DragDropEvents
    Friend WithEvents BehaviorManager1 As DevExpress.Utils.Behaviors.BehaviorManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents PopupMenu1 As DevExpress.XtraBars.PopupMenu
    Friend WithEvents SimpleButton15 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents GridControl2 As DevExpress.XtraGrid.GridControl
    Friend WithEvents BarButtonItem3 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PanelControl3 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
End Class
