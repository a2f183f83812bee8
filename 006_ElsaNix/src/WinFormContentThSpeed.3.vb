' Builds and drives several navigation pages of the form, using state shared through VBase rather
' than fields of its own. One method re-enables the master tile bar and turns on grid scroll bars
' once work is complete. One method paints a resource-build grid row red when its boolean column
' is false. One method loads the translation project items and then starts a translation task
' whose UI events feed back into the form. The resource file sync page is built in a fixed order:
' a seven-tile bar, then a grid whose DataTable is registered in VBase, bound, and given a
' data-bar rule.
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraBars.Navigation
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports MultiLangDll.StringExtensions

Partial Public Class WinFormContentThSpeed
    Inherits DevExpress.XtraEditors.XtraForm

#Region "WPF导航页面初始化和自动提示翻译选项"


    ''' <summary>
    ''' Only delegates to NextItemTaskShow, which does the page's work.
    ''' </summary>
    Private Sub ProjectScanWPF_NavigationPage()
        NextItemTaskShow()
    End Sub

    ''' <summary>
    ''' 允许操作，设置允许点击
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub MentAllowOpertion()
        Try
            ' Animation is turned off first so that enabling the tiles below does not trigger page
            ' transitions.
            VBase.Master_NavigationFrame.AllowTransitionAnimation = DevExpress.Utils.DefaultBoolean.False
            ' Every tile in the first group of the master tile bar is enabled; the tile bar is
            ' cast to TileControl to reach its Groups collection.
            For Each i As DevExpress.XtraEditors.TileItem In DirectCast(VBase.Master_TileBar, DevExpress.XtraEditors.TileControl).Groups(0).Items
                i.Enabled = True
            Next
            VBase.Master_IsAllComplete = True
            ' Each grid view is checked for Nothing because its page may not have been built yet;
            ' only existing views get an always-visible vertical scroll bar.
            If IsNothing(VBase.ProjectTh_MasterGridcControl_Gridview) = False Then
                VBase.ProjectTh_MasterGridcControl_Gridview.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
            End If

            If IsNothing(VBase.ProjectTh_Panel_Right_GridControl_Gridview) = False Then
                VBase.ProjectTh_Panel_Right_GridControl_Gridview.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
            End If
        Catch ex As Exception
            Module1.Mlog.WriteLog(StringDecoder.DecodeString2994(), ex, Qt.Config.TextLog.ShowLogType.Normal)
        End Try
    End Sub

    ''' <summary>
    ''' 资源构建导航页面RowStyle
    ''' </summary>
    Private Sub ProjectResoucesBuild_NavigationPage_RowStyle(sender As Object, e As RowStyleEventArgs)
        Try
            ' A handle of -1 is not a data row, so it cannot index the table.
            If e.RowHandle = -1 Then
                Exit Sub
            End If
            ' The row handle is used directly as the DataTable row index, which relies on the
            ' grid's row order matching the table's row order.
            Dim T As DataTable = VBase.ProjectResoucesBuild_InfoListGet(StringDecoder.DecodeString160())
            Dim values As Object = T.Rows(e.RowHandle)(StringDecoder.DecodeString1199())
            ' Only rows whose flag is False are restyled, with the same colour at both gradient
            ' ends and white text; HighPriority lets this override other appearance settings.
            If values = False Then
                e.HighPriority = True
                e.Appearance.BackColor = Color.FromArgb(222, 97, 120)
                e.Appearance.BackColor2 = Color.FromArgb(222, 97, 120)
                e.Appearance.ForeColor = Color.White
            End If
        Catch ex As Exception
            Module1.Mlog.WriteLog(StringDecoder.DecodeString3258(), ex, Qt.Config.TextLog.ShowLogType.AllLog)
        End Try
    End Sub

    ''' <summary>
    ''' 翻译工程导航页面
    ''' </summary>
    Private Sub ProjectTh_NavigationPage()    '翻译工程进行导航页面
        Try
            ' The panels are reset, and DoEvents lets the form repaint before the loading calls
            ' below run.
            ProjectTh_UpdateTablePanelState(0, 0, 0)
            Application.DoEvents()

            ' The source project items are always loaded first; the configuration flag then picks
            ' the mode and a second load of either new items only or all items to translate.
            ProjectTh_VGetSoucesProjectAddinfo(ProjectTh_InfoType.Master, Mu(StringDecoder.DecodeString3218()), False)  '获取源工程
            If MConfig.FastTh_DefaultNetAddThMode Then
                MOptionMode = BaseFun.LangThMode.NewAdd
                ProjectTh_VGetSoucesProjectAddinfo(ProjectTh_InfoType.Master, Mu(StringDecoder.DecodeString3219()), False)     '获取新增项目
            Else
                MOptionMode = BaseFun.LangThMode.All
                ProjectTh_VGetSoucesProjectAddinfo(ProjectTh_InfoType.Master, Mu(StringDecoder.DecodeString3220()), False)   '显示所有需要翻译的项目
            End If

            ' The task gets this form as its parent, and the UI event handler is attached before
            ' Start so no early notifications are lost.
            Dim TaskConfig As New ElsaNix.BaseTranslateTask.TaskConfig
            With TaskConfig
                .ParentForm = Me
            End With
            Dim TranslateTask As New BaseTranslateTask.TranslateTask(TaskConfig)
            AddHandler TranslateTask.UIShowInfoEvent, AddressOf ProjectTh_UIShowInfoEventHandler
            TranslateTask.Start()

        Catch ex As Exception
            ' Any failure in loading or starting is logged, and the user gets a message box.
            Module1.Mlog.WriteLog(StringDecoder.DecodeString3221(), ex, Qt.Config.TextLog.ShowLogType.Normal)
            MessageBoxHelper.Show_(Mu(StringDecoder.DecodeString3037()), vbOKOnly, String.Empty, Nothing)
        End Try
    End Sub

    Private Sub ProjectResoucesFileSyn_NavigationPageInitial()
        Try
            Dim TBarResoucesFileSyn As New TileBar
            ' The tile bar is published through VBase so other code can reach it after this method
            ' returns.
            VBase.ProjectResoucesFileSyn_TileBar = TBarResoucesFileSyn
            With TBarResoucesFileSyn
                .Dock = DockStyle.Top
                .ShowGroupText = False
                .BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
                .Padding = New Padding(0, 2, 0, 2)
                ' The bar matches the master tile bar's width and is 80 pixels tall.
                .Size = New Size(VBase.Master_TileBar.Size.Width, 80)
                .IndentBetweenItems = 3
                Try
                    ' Seven wide tiles share the width minus 18 pixels; for example, a width of
                    ' 1418 gives 1400 / 7 = 200 per tile. If the calculation throws, the width
                    ' falls back to 200.
                    Dim Wth As Integer = .Size.Width - 18
                    .WideTileWidth = Math.Floor(Wth / 7)
                Catch ex As Exception
                    .WideTileWidth = 200
                End Try
            End With
            VBase.ProjectResoucesFileSyn_NavigationPage.Controls.Add(TBarResoucesFileSyn)

            Dim TGroup = New TileGroup()
            Dim T As TileItem = Nothing
            Dim ElemntList As List(Of TileItemElement) = Nothing
            ' The four arrays are parallel and hold seven entries each, matched by position to the
            ' seven tiles.
            Dim strItemList As String() = {Mu(StringDecoder.DecodeString3001()), Mu(StringDecoder.DecodeString3002()), Mu(StringDecoder.DecodeString3003()), Mu(StringDecoder.DecodeString3004()), Mu(StringDecoder.DecodeString3005()), Mu(StringDecoder.DecodeString3006()), Mu(StringDecoder.DecodeString3007())}
            Dim strTitleList As String() = {Mu(StringDecoder.DecodeString3008()), Mu(StringDecoder.DecodeString097()), Mu(StringDecoder.DecodeString3010()), Mu(StringDecoder.DecodeString097()), Mu(StringDecoder.DecodeText083()), Mu(StringDecoder.DecodeString3012()), Mu(StringDecoder.DecodeString097())}
            Dim strDesList As String() = {Mu(StringDecoder.DecodeString3013()), Mu(StringDecoder.DecodeString3014()), Mu(StringDecoder.DecodeString3015()), Mu(StringDecoder.DecodeString3016()), Mu(StringDecoder.DecodeString200()), Mu(StringDecoder.DecodeString3018()), Mu(StringDecoder.DecodeString3019())}
            Dim strTagList As String() = {StringDecoder.DecodeString3020(), StringDecoder.DecodeString3021(), StringDecoder.DecodeString3022(), StringDecoder.DecodeString3023(), StringDecoder.DecodeString3024(), StringDecoder.DecodeString3025(), StringDecoder.DecodeText115()}
            ' The loop runs from 1 to 7, so each array is indexed with i - 1.
            For i As Integer = 1 To 7 '第一组 
                ElemntList = New List(Of TileItemElement)
                ElemntList.Add(ProjectResoucesFileSyn_CreateTileElemnt(strItemList(i - 1), My.Resources.apply2_32x32))
                ' Each tile gets its description, the wide size, one element with text and icon,
                ' and a tag pair of tag string and title.
                T = ProjectResoucesFileSyn_CreateTile(strDesList(i - 1), TileItemSize.Wide, ElemntList, {strTagList(i - 1), strTitleList(i - 1)})
                TGroup.Items.Add(T)
            Next
            TBarResoucesFileSyn.Groups.Add(TGroup)

            '创建列表显示区域
            Dim GridControl_FS = New DevExpress.XtraGrid.GridControl
            VBase.ProjectResoucesFileSyn_GridControl = GridControl_FS
            VBase.ProjectResoucesFileSyn_NavigationPage.Controls.Add(GridControl_FS)
            GridControl_FS.Dock = DockStyle.Fill
            GridControl_FS.BringToFront()
            ' The default views are cleared so the new GridView is the only view and becomes both
            ' the focused view and the main view.
            GridControl_FS.ViewCollection.Clear()

            Dim GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
            GridControl_FS.ViewCollection.Add(GridView1)
            GridControl_FS.FocusedView = GridView1
            GridControl_FS.MainView = GridView1
            VBase.ProjectResoucesFileSyn_Gridview = GridView1

            GridView1.Columns.Clear()

            GridView1.RowHeight = 35
            GridView1.RowSeparatorHeight = 0

            GridView1.Appearance.Row.GradientMode = Drawing2D.LinearGradientMode.Horizontal
            GridView1.FixedLineWidth = 0
            GridView1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
            GridView1.FocusRectStyle = DrawFocusRectStyle.None
            GridView1.ViewCaptionHeight = 0
            GridView1.OptionsBehavior.AutoPopulateColumns = True
            GridView1.OptionsCustomization.AllowFilter = False
            GridView1.OptionsCustomization.AllowGroup = False
            GridView1.OptionsCustomization.AllowQuickHideColumns = False
            GridView1.OptionsCustomization.AllowMergedGrouping = DevExpress.Utils.DefaultBoolean.False
            GridView1.OptionsCustomization.AllowRowSizing = False
            GridView1.OptionsMenu.EnableColumnMenu = False
            GridView1.OptionsMenu.EnableFooterMenu = False
            GridView1.OptionsMenu.EnableGroupPanelMenu = False
            GridView1.OptionsMenu.ShowAutoFilterRowItem = False
            ' The grid is read-only, has no headers, filtering, grouping or menus, and uses
            ' whole-row selection.
            GridView1.OptionsSelection.MultiSelectMode = GridMultiSelectMode.RowSelect

            GridView1.OptionsMenu.ShowFooterItem = False
            GridView1.OptionsBehavior.Editable = False
            GridView1.OptionsView.ShowGroupPanel = False
            GridView1.OptionsView.ShowVerticalLines = DevExpress.Utils.DefaultBoolean.False
            GridView1.OptionsView.ShowHorizontalLines = DevExpress.Utils.DefaultBoolean.False

            GridView1.OptionsView.ShowPreviewRowLines = DevExpress.Utils.DefaultBoolean.True
            GridView1.OptionsView.ShowIndicator = False
            GridView1.OptionsView.RowAutoHeight = False
            GridView1.OptionsView.ShowColumnHeaders = False
            ' The purple text colours are applied only when MSkinSet.RegRed is 0; the data-bar
            ' rule further down uses the same condition.
            If MSkinSet.RegRed = 0 Then
                GridView1.Appearance.HeaderPanel.ForeColor = Color.FromArgb(138, 104, 199)
                GridView1.Appearance.Row.ForeColor = Color.FromArgb(138, 104, 199)
                GridView1.Appearance.SelectedRow.ForeColor = Color.FromArgb(138, 104, 199)
                GridView1.Appearance.FocusedCell.ForeColor = Color.FromArgb(138, 104, 199)
            End If

            AddHandler GridView1.RowStyle, AddressOf ProjectResoucesFileSyn_NavigationPage_RowStyle


            ' The empty table is registered under a key and then read back through the getter with
            ' the same key. Its four columns are a string, an integer, a boolean and a string, in
            ' that order.
            VBase.ProjectResoucesFileSyn_InfoList.Add(New KeyValuePair(Of String, DataTable)(StringDecoder.DecodeString160(), New DataTable))
            Dim TIS As DataTable = VBase.ProjectResoucesFileSyn_InfoListGet(StringDecoder.DecodeString160())
            TIS.Columns.Add(StringDecoder.DecodeString2581(), GetType(String))
            TIS.Columns.Add(StringDecoder.DecodeString1354(), GetType(Integer))
            TIS.Columns.Add(StringDecoder.DecodeString1199(), GetType(Boolean))
            TIS.Columns.Add(StringDecoder.DecodeString2571(), GetType(String))

            ' The display-text and cell-edit handlers are attached before binding, so they apply
            ' to the first rendering.
            AddHandler GridView1.CustomColumnDisplayText, AddressOf ProjectResoucesFileSyn_NavigationPageCustomColumnDisplayText
            AddHandler GridView1.CustomRowCellEdit, AddressOf ProjectResoucesFileSyn_NavigationPageGridView1_CustomRowCellEdit

            ' The grid is bound to the table's DefaultView, and with AutoPopulateColumns the
            ' columns are created from the table. The name lookups that hide columns must
            ' therefore come after binding.
            VBase.ProjectResoucesFileSyn_GridControl.DataSource = VBase.ProjectResoucesFileSyn_InfoListGet(StringDecoder.DecodeString160()).DefaultView
            GridView1.RefreshData()

            ' The first three columns are hidden, leaving the last string column as the visible
            ' one.
            GridView1.Columns(StringDecoder.DecodeString2581()).Visible = False
            GridView1.Columns(StringDecoder.DecodeString1354()).Visible = False
            GridView1.Columns(StringDecoder.DecodeString1199()).Visible = False
            VBase.ProjectResoucesFileSyn_Gridview.Columns(0).Caption = Mu(StringDecoder.DecodeString2573())


            If MSkinSet.RegRed = 0 Then
                ' The bar scale is fixed at 0 to 100, so a value of 50 fills half the cell. The
                ' second set of Appearance colours replaces the first.
                Dim DataBarRule3 As New DevExpress.XtraEditors.FormatConditionRuleDataBar()
                With DataBarRule3
                    .Maximum = 100
                    .MaximumType = DevExpress.XtraEditors.FormatConditionValueType.Number
                    .Minimum = 0
                    .MinimumType = DevExpress.XtraEditors.FormatConditionValueType.Number
                    .Appearance.GradientMode = Drawing2D.LinearGradientMode.Horizontal
                    .Appearance.BackColor = Color.FromArgb(206, 188, 238)
                    .Appearance.BackColor2 = Color.FromArgb(206, 188, 238)
                    .Appearance.BorderColor = Color.FromArgb(206, 188, 238)

                    .Appearance.BackColor = Color.FromArgb(168, 138, 218)
                    .Appearance.BackColor2 = Color.FromArgb(168, 138, 218)
                    .Appearance.BorderColor = Color.FromArgb(168, 138, 218)
                    .Appearance.ForeColor = Color.White
                    .AppearanceNegative.BackColor = Color.FromArgb(151, 117, 208)
                    .AppearanceNegative.BackColor2 = Color.FromArgb(151, 117, 208)
                    .AppearanceNegative.BorderColor = Color.FromArgb(151, 117, 208)
                    .AppearanceNegative.Options.UseBackColor = True
                    .AppearanceNegative.Options.UseBorderColor = True


                    .ShowBarOnly = False
                    .Appearance.Options.UseBackColor = True
                    .Appearance.Options.UseBorderColor = True
                    .PredefinedName = StringDecoder.DecodeString3027()
                End With
                Dim MFR As New DevExpress.XtraGrid.GridFormatRule
                MFR.Rule = DataBarRule3
                ' The rule reads its value from the integer column but draws the bar in the
                ' visible string column.
                MFR.Column = GridView1.Columns(StringDecoder.DecodeString1354())
                MFR.ColumnApplyTo = GridView1.Columns(StringDecoder.DecodeString2571())
                GridView1.FormatRules.Add(MFR)
            End If

        Catch ex As Exception
            Module1.Mlog.WriteLog(StringDecoder.DecodeString3265(), ex, Qt.Config.TextLog.ShowLogType.Normal)
        End Try
    End Sub

    Private Sub ProjectScanASP_NavigationPage()

    End Sub

#End Region


End Class
