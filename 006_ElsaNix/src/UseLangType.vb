Imports System.ComponentModel
Imports MultiLangDll.StringExtensions

Public Class UseLangType

    ''' <summary>
    ''' Opens UseLangType_Can as a modal dialog owned by this form, passing the form itself so the
    ''' dialog can reach its members; BarButtonItem2 and the filter menu item use the same path.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Dim CancelCHType As New UseLangType_Can(Me)

        CancelCHType.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Rebuilds the list through MConfig.InitalResxSynTypeList. A confirmation is asked only when
    ''' the grid has at least one row, so an empty grid is reset without a prompt.
    ''' </summary>
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Try
            If GridView2.RowCount > 0 Then
                ' Any answer other than Yes, including closing the box, leaves the list unchanged.
                If MessageBoxHelper.Show_(
                  Mu(StringDecoder.DecodeText189()),
                    vbYesNo + vbDefaultButton1, "", Me) <> Windows.Forms.DialogResult.Yes Then
                    Exit Sub
                End If
            End If
            MConfig.InitalResxSynTypeList()
            GridView2.RefreshData()
            ' Marks the reset for saving on close, since it bypasses CellValueChanged.
            vIsUpdate = True
        Catch ex As Exception
            MessageBoxHelper.Show_(Mu(StringDecoder.ResetErrorText()) & ex.Message,
                                            vbOKOnly, "", Nothing)
            Mlog.WriteLog(StringDecoder.DecodeText035(), ex, Qt.Config.TextLog.ShowLogType.Normal)
        End Try
    End Sub

    ''' <summary>
    ''' Shared Click handler for every item built in GridView2_PopupMenuShowing. The item's Tag is
    ''' compared with the same StringDecoder values assigned there, so a tag changed on one side
    ''' must be changed on the other. An unmatched tag does nothing, and exceptions are only logged.
    ''' </summary>
    Private Sub MentItemClick(sender As Object, e As EventArgs)
        Try
            Dim MTag As Object
            Dim currentItem1 As DevExpress.Utils.Menu.DXMenuItem = CType(sender, DevExpress.Utils.Menu.DXMenuItem)

            MTag = currentItem1.Tag
            Select Case MTag
                Case StringDecoder.EnableTargetTag()
                    ' Acts on every selected row rather than just the focused one. GetRow returns
                    ' the bound ResxSynTypeData object, so the property is written straight to the
                    ' list item.
                    Dim selectedHandles As Integer() = GridView2.GetSelectedRows
                    For Each selectedHandle As Integer In selectedHandles
                        Dim SyncData As ResxSynTypeData = GridView2.GetRow(selectedHandle)
                        SyncData.IsEnabled = True
                    Next
                    ' Repaints the grid because the items were changed directly rather than
                    ' through cell edits. For the same reason these writes do not raise
                    ' CellValueChanged and do not set vIsUpdate here.
                    GridView2.RefreshData()
                Case StringDecoder.DisableTargetTag()
                    Dim selectedHandles As Integer() = GridView2.GetSelectedRows
                    For Each selectedHandle As Integer In selectedHandles
                        Dim SyncData As ResxSynTypeData = GridView2.GetRow(selectedHandle)
                        SyncData.IsEnabled = False
                    Next
                    GridView2.RefreshData()
                Case StringDecoder.SelectAllTag()
                    GridView2.SelectAll()
                Case StringDecoder.AddLanguageTag()
                    ' Same steps as SimpleButton3_Click: the new row is filled through
                    ' NewItemRowHandle with the enabled flag set to True and the default target
                    ' value, then the last row index is selected and focused.
                    GridView2.AddNewRow()
                    GridView2.SetRowCellValue(DevExpress.XtraGrid.GridControl.NewItemRowHandle, GridView2.Columns(StringDecoder.EnabledFieldName()), True)
                    GridView2.SetRowCellValue(DevExpress.XtraGrid.GridControl.NewItemRowHandle, GridView2.Columns(StringDecoder.DecodeString065()), StringDecoder.DefaultTargetValue())
                    GridView2.SelectRow(GridView2.RowCount - 1)
                    GridView2.FocusedRowHandle = GridView2.RowCount - 1
                    vIsUpdate = True
                Case StringDecoder.FilterTag()
                    Dim CancelCHType As New UseLangType_Can(Me)

                    CancelCHType.ShowDialog(Me)
                Case StringDecoder.DecodeText009()
                    ' Reuses the SimpleButton15 handler, which confirms and then deletes the
                    ' selected rows.
                    SimpleButton15_Click(Nothing, Nothing)
                Case StringDecoder.ExportCsvTag()
                    ' Mode 0 exports plain text; any other mode exports xls.
                    ExportToContent(0)
                Case StringDecoder.DecodedText122()
                    ExportToContent(1)
            End Select

        Catch ex As Exception
            Mlog.WriteLog(StringDecoder.MenuItemClickLogText(), ex, Qt.Config.TextLog.ShowLogType.Normal)
        End Try
    End Sub

    ''' <summary>
    ''' Must run after the form is created and before the user edits. Clearing the columns and
    ''' turning on AutoPopulateColumns makes the grid generate one column per ResxSynTypeData
    ''' property when DataSource is set, so every column lookup by field name below depends on that
    ''' binding having happened first.
    ''' </summary>
    Private Sub Initial()
        GridView2.Columns.Clear()
        GridView2.OptionsBehavior.AutoPopulateColumns = True
        GridView2.OptionsNavigation.AutoFocusNewRow = True

        ' Creates and seeds the shared list only when it is missing, so an existing list, with any
        ' unsaved edits, is reused when the form reopens.
        If IsNothing(MConfig.ResxSynTypeList) Then
            MConfig.ResxSynTypeList = New BindingList(Of ResxSynTypeData)
            MConfig.InitalResxSynTypeList()
        End If

        ' Binds the shared list object itself, so grid edits, adds and deletes change
        ' MConfig.ResxSynTypeList directly.
        GridControl2.DataSource = MConfig.ResxSynTypeList

        GridView2.Columns(StringDecoder.EnabledFieldName()).VisibleIndex = 0
        GridView2.Columns(StringDecoder.EnabledFieldName()).Width = 25
        GridView2.Columns(StringDecoder.EnabledFieldName()).MaxWidth = 100
        GridView2.Columns(StringDecoder.EnabledFieldName()).Caption = Mu("啟用")
        ' Check box editor for the enabled column; its Custom summary is filled by
        ' GridView1_CustomSummaryCalculate with the number of checked rows.
        Dim fncLock As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        fncLock.AllowFocused = False
        GridView2.Columns(StringDecoder.EnabledFieldName()).ColumnEdit = fncLock
        GridView2.Columns(StringDecoder.EnabledFieldName()).Summary.Add(DevExpress.Data.SummaryItemType.Custom)

        GridView2.Columns(StringDecoder.DecodeString065()).VisibleIndex = 1
        GridView2.Columns(StringDecoder.DecodeString065()).Caption = Mu("目標值")
        Dim TpText1 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        TpText1.ContextImageOptions.Image = My.Resources.editpagehf_16x16
        ' The target value editor gets its own handler that relabels the editor's context menu
        ' captions.
        AddHandler TpText1.BeforeShowMenu, AddressOf RepositoryItemTextEdit1_BeforeShowMenu
        ' Count summary: the footer shows the number of rows.
        GridView2.Columns(StringDecoder.DecodeString065()).Summary.Add(DevExpress.Data.SummaryItemType.Count)
        GridView2.Columns(StringDecoder.DecodeString065()).ColumnEdit = TpText1

        GridView2.Columns(StringDecoder.TypeFieldName()).VisibleIndex = 2
        GridView2.Columns(StringDecoder.TypeFieldName()).Caption = Mu("型別")
        GridView2.Columns(StringDecoder.TypeFieldName()).Width = 100
        GridView2.Columns(StringDecoder.TypeFieldName()).MaxWidth = 150
        GridView2.Columns(StringDecoder.TypeFieldName()).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center

        Dim repositoryItemComboBox1 As New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        ' The combo lists every ResxSynTypeFilterMode value. The text editor is disabled, so only
        ' those values can be chosen, and their captions come from GetTextFilter through the two
        ' display text handlers.
        repositoryItemComboBox1.Items.AddRange([Enum].GetValues(GetType(ResxSynTypeFilterMode)))
        repositoryItemComboBox1.ContextImageOptions.Image = My.Resources.build_16x16
        repositoryItemComboBox1.ContextImageOptions.Image = My.Resources.filterbyseries_pie_16x16
        repositoryItemComboBox1.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        repositoryItemComboBox1.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        AddHandler repositoryItemComboBox1.CustomDisplayText, AddressOf CustomDisplayText_RepositoryEventFilter
        AddHandler repositoryItemComboBox1.CustomItemDisplayText, AddressOf CustomItemDisplayText_RepositoryEventFilter
        GridView2.Columns(StringDecoder.TypeFieldName()).ColumnEdit = repositoryItemComboBox1
        GridView2.Columns(StringDecoder.TypeFieldName()).Summary.Add(DevExpress.Data.SummaryItemType.Custom)


        GridView2.Columns(StringDecoder.AutoUpdateFieldName()).VisibleIndex = 3
        GridView2.Columns(StringDecoder.AutoUpdateFieldName()).Caption = Mu("自動更新")
        GridView2.Columns(StringDecoder.AutoUpdateFieldName()).Width = 40
        GridView2.Columns(StringDecoder.AutoUpdateFieldName()).MaxWidth = 100

        ' The auto update column uses a toggle switch; its Custom summary counts rows set to True.
        Dim fncLock1 As New DevExpress.XtraEditors.Repository.RepositoryItemToggleSwitch
        fncLock.AllowFocused = False
        GridView2.Columns(StringDecoder.AutoUpdateFieldName()).ColumnEdit = fncLock1
        GridView2.Columns(StringDecoder.AutoUpdateFieldName()).Summary.Add(DevExpress.Data.SummaryItemType.Custom)

        GridView2.Columns(StringDecoder.ActionFieldName()).VisibleIndex = 4
        GridView2.Columns(StringDecoder.ActionFieldName()).Caption = Mu("動作")
        GridView2.Columns(StringDecoder.ActionFieldName()).Width = 100
        GridView2.Columns(StringDecoder.ActionFieldName()).MaxWidth = 150
        GridView2.Columns(StringDecoder.ActionFieldName()).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Dim repositoryItemComboBox As New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        ' Same setup as the type combo but over ResxSynTypeDataMode, with captions from GetText.
        ' The Custom summary counts rows whose action is AllSyn.
        repositoryItemComboBox.Items.AddRange([Enum].GetValues(GetType(ResxSynTypeDataMode)))
        repositoryItemComboBox.ContextImageOptions.Image = My.Resources.build_16x16
        repositoryItemComboBox.ContextImageOptions.Image = My.Resources.filterbyseries_pie_16x16
        repositoryItemComboBox.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        repositoryItemComboBox.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        AddHandler repositoryItemComboBox.CustomDisplayText, AddressOf CustomDisplayText_RepositoryEvent
        AddHandler repositoryItemComboBox.CustomItemDisplayText, AddressOf CustomItemDisplayText_RepositoryEvent
        GridView2.Columns(StringDecoder.ActionFieldName()).ColumnEdit = repositoryItemComboBox
        GridView2.Columns(StringDecoder.ActionFieldName()).Summary.Add(DevExpress.Data.SummaryItemType.Custom)

        ' A VisibleIndex of -1 hides this generated column while keeping it in the view.
        GridView2.Columns(StringDecoder.DecodeText046()).VisibleIndex = -1


    End Sub

    ''' <summary>
    ''' Replaces the default menu only for the row menu type. A new GridViewMenu is built each time
    ''' the menu opens, and every item routes to MentItemClick by its Tag. Other menu types keep
    ''' their default behaviour, and any exception is caught and ignored.
    ''' </summary>
    Private Sub GridView2_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles GridView2.PopupMenuShowing
        Try
            If IsNothing(e) Then Exit Sub

            Select Case e.MenuType
                Case DevExpress.XtraGrid.Views.Grid.GridMenuType.Row
                    ' Add dynamic items via the e.Menu.Items collection.  
                    e.Menu = New DevExpress.XtraGrid.Menu.GridViewMenu(GridView2)
                    Dim if1 As DevExpress.Utils.Menu.DXMenuItem = Nothing
                    if1 = New DevExpress.Utils.Menu.DXMenuItem(Mu("使用此目標值"), New EventHandler(AddressOf MentItemClick), My.Resources.indentdecrease_16x16) With {
                        .Tag = StringDecoder.EnableTargetTag()}
                    if1.ImageOptions.Image = My.Resources.chartsshowlegend_16x16
                    CType(e.Menu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Add(if1)

                    if1 = New DevExpress.Utils.Menu.DXMenuItem(Mu("不使用此目標值"), New EventHandler(AddressOf MentItemClick), My.Resources.indentdecrease_16x16) With {
                         .Tag = StringDecoder.DisableTargetTag()}
                    if1.ImageOptions.Image = My.Resources.chartsshowlegend_16x16
                    CType(e.Menu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Add(if1)

                    if1 = New DevExpress.Utils.Menu.DXMenuItem(Mu("全選"), New EventHandler(AddressOf MentItemClick), My.Resources.indentdecrease_16x16) With {
                        .BeginGroup = True, .Tag = StringDecoder.SelectAllTag()}
                    if1.ImageOptions.Image = My.Resources.chartsshowlegend_16x16
                    CType(e.Menu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Add(if1)

                    if1 = New DevExpress.Utils.Menu.DXMenuItem(Mu("新增語系"), New EventHandler(AddressOf MentItemClick), My.Resources.indentdecrease_16x16) With {
                        .BeginGroup = True, .Tag = StringDecoder.AddLanguageTag()}
                    if1.ImageOptions.Image = My.Resources.chartsshowlegend_16x16
                    CType(e.Menu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Add(if1)


                    if1 = New DevExpress.Utils.Menu.DXMenuItem(Mu("過濾"), New EventHandler(AddressOf MentItemClick), My.Resources.indentdecrease_16x16) With {
                        .BeginGroup = True, .Tag = StringDecoder.FilterTag()}
                    if1.ImageOptions.Image = My.Resources.chartsshowlegend_16x16
                    CType(e.Menu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Add(if1)

                    if1 = New DevExpress.Utils.Menu.DXMenuItem(Mu("清除過濾"), New EventHandler(AddressOf MentItemClick), My.Resources.indentdecrease_16x16) With {
                        .BeginGroup = True, .Tag = StringDecoder.DecodeText009()}
                    if1.ImageOptions.Image = My.Resources.chartsshowlegend_16x16
                    CType(e.Menu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Add(if1)

                    ' Export submenu holding the csv and xls items; it is added as a single entry
                    ' at the end of the row menu.
                    Dim SubMenuObject As New DevExpress.XtraGrid.Menu.GridViewMenu(GridView2)

                    SubMenuObject.Caption = Mu("匯出")
                    SubMenuObject.ImageOptions.Image = My.Resources.chartsshowlegend_16x16

                    if1 = New DevExpress.Utils.Menu.DXMenuItem(Mu("匯出為 csv ..."), New EventHandler(AddressOf MentItemClick), My.Resources.indentdecrease_16x16) With
                        {.BeginGroup = True, .Tag = StringDecoder.ExportCsvTag()}
                    if1.ImageOptions.Image = My.Resources.chartsshowlegend_16x16
                    SubMenuObject.Items.Add(if1)

                    if1 = New DevExpress.Utils.Menu.DXMenuItem(Mu("匯成 xls ..."), New EventHandler(AddressOf MentItemClick), My.Resources.indentdecrease_16x16) With {
                        .BeginGroup = True, .Tag = StringDecoder.DecodedText122()}
                    if1.ImageOptions.Image = My.Resources.chartsshowlegend_16x16
                    SubMenuObject.Items.Add(if1)


                    CType(e.Menu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Add(SubMenuObject)

                    ' Allow the menu to show.  
                    e.Allow = True

                Case Else
                    ' No e customizations for the other menus.  
                    ' The menu will be shown by default settings.  
            End Select
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Converts the combo item value implicitly to ResxSynTypeDataMode and shows GetText's caption;
    ''' values GetText does not handle display as an empty string.
    ''' </summary>
    Private Sub CustomItemDisplayText_RepositoryEvent(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.CustomItemDisplayTextEventArgs)
        Dim vtestEnum As ResxSynTypeDataMode
        vtestEnum = e.Value
        e.DisplayText = GetText(vtestEnum)
    End Sub
    Private Sub UseLangType_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Initial()

    End Sub
    ''' <summary>
    ''' Despite the filter wording, this deletes the currently selected rows from the bound list
    ''' after a Yes/No prompt; only an explicit No cancels. It also relabels column 0 with the
    ''' remaining row count, placed between Mu("啟用數量") and the suffix text.
    ''' </summary>
    Private Sub SimpleButton15_Click(sender As Object, e As EventArgs) Handles SimpleButton15.Click
        Try
            If MessageBoxHelper.Show_(
                  Mu(StringDecoder.ClearFilterConfirmText()),
                    vbYesNo, "", Nothing) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            GridView2.DeleteSelectedRows()
            GridView2.RefreshData()
            GridView2.Columns(0).Caption = Mu("啟用數量") & GridView2.RowCount.ToString & StringDecoder.CountSuffixText()
            vIsUpdate = True

        Catch ex As Exception
            MessageBoxHelper.Show_(Mu(StringDecoder.ClearFilterErrorText()) & ex.Message,
                                        vbOKOnly, "", Nothing)
            Mlog.WriteLog(StringDecoder.DecodeText65(), ex, Qt.Config.TextLog.ShowLogType.Normal)
        End Try

    End Sub

    ''' <summary>
    ''' Adds a new row, fills its enabled flag and target value, then selects and focuses the last
    ''' row. It assumes the new row ends up last in the current sort order.
    ''' </summary>
    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        Try
            GridView2.AddNewRow()
            GridView2.SetRowCellValue(DevExpress.XtraGrid.GridControl.NewItemRowHandle, GridView2.Columns(StringDecoder.EnabledFieldName()), True)
            GridView2.SetRowCellValue(DevExpress.XtraGrid.GridControl.NewItemRowHandle, GridView2.Columns(StringDecoder.DecodeString065()), StringDecoder.DefaultTargetValue())
            GridView2.SelectRow(GridView2.RowCount - 1)
            GridView2.FocusedRowHandle = GridView2.RowCount - 1
            vIsUpdate = True
        Catch ex As Exception
            Mlog.WriteLog(StringDecoder.DecodeText73(), ex, Qt.Config.TextLog.ShowLogType.Normal)
        End Try
    End Sub
    ''' <summary>
    ''' Runs only when something marked the form as changed. GetRowHandle(i) gives the grid position
    ''' of list item i, so Sort records the order the user currently sees. For example, if the item
    ''' at list index 0 is shown third, its Sort becomes 2. The config is then saved, and
    ''' ResxFileSynCach.IsChangingUpdateProperty is raised.
    ''' </summary>
    Private Sub UseLangType_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        If vIsUpdate Then

            For i As Integer = 0 To MConfig.ResxSynTypeList.Count - 1
                MConfig.ResxSynTypeList(i).Sort = GridView2.GetRowHandle(i)
            Next

            MConfig.SaveConfig()
            ResxFileSynCach.IsChangingUpdateProperty = True
        End If


    End Sub
    Private Sub BarButtonItem1_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem1.ItemClick
        SimpleButton15_Click(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' Only docks the grid after the designer setup; columns and data are configured later, in
    ''' Initial, from Load.
    ''' </summary>
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        GridControl2.Dock = DockStyle.Fill

    End Sub
    ''' <summary>
    ''' Change flag checked in FormClosed to decide whether to write Sort and save. It is public, so
    ''' code outside this form that holds the instance, such as the dialog given Me, can also set
    ''' it.
    ''' </summary>
    Public vIsUpdate As Boolean = False


    ''' <summary>
    ''' Requires at least one selected row and an explicit Yes, but then clears the entire shared
    ''' list, not just the selected rows.
    ''' </summary>
    Private Sub SimpleButton18_Click(sender As Object, e As EventArgs) Handles SimpleButton18.Click
        Try
            If GridView2.SelectedRowsCount <= 0 Then
                Exit Sub
            End If
            If MessageBoxHelper.Show_(
                        Mu(StringDecoder.ClearAllConfirmText()),
                        vbYesNo, "", Me) <>
                    Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If
            MConfig.ResxSynTypeList.Clear()

            GridView2.RefreshData()
            vIsUpdate = True
        Catch ex As Exception
            MessageBoxHelper.Show_(Mu(StringDecoder.ClearAllErrorText()) & ex.Message,
                                           vbOKOnly, "", Nothing)
            Mlog.WriteLog(StringDecoder.ClearAllLogText(), ex, Qt.Config.TextLog.ShowLogType.Normal)
        End Try
    End Sub

    ''' <summary>
    ''' Same conversion as the item handler, applied to the text shown in the cell itself rather
    ''' than in the drop-down list.
    ''' </summary>
    Private Sub CustomDisplayText_RepositoryEvent(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.CustomDisplayTextEventArgs)
        Dim vtestEnum As ResxSynTypeDataMode
        vtestEnum = e.Value
        e.DisplayText = GetText(vtestEnum)
    End Sub
    ''' <summary>
    ''' Filter-mode counterpart of the display text handlers, using GetTextFilter for
    ''' ResxSynTypeFilterMode values.
    ''' </summary>
    Private Sub CustomItemDisplayText_RepositoryEventFilter(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.CustomItemDisplayTextEventArgs)
        Dim vtestEnum As ResxSynTypeFilterMode
        vtestEnum = e.Value
        e.DisplayText = GetTextFilter(vtestEnum)
    End Sub

    Private Sub CustomDisplayText_RepositoryEventFilter(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.CustomDisplayTextEventArgs)
        Dim vtestEnum As ResxSynTypeFilterMode
        vtestEnum = e.Value
        e.DisplayText = GetTextFilter(vtestEnum)
    End Sub

    ''' <summary>
    ''' Any committed cell edit marks the list for saving on close.
    ''' </summary>
    Private Sub GridView2_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridView2.CellValueChanged
        vIsUpdate = True
    End Sub

    Private Sub BarButtonItem2_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem2.ItemClick
        SimpleButton1_Click(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' Asks for a target file named with the current timestamp. It writes nothing if the dialog is
    ''' cancelled. Export failures are logged and reported with a fixed message.
    ''' </summary>
    Private Sub ExportToContent(vMode As Integer)
        Try
            '開始匯出config表
            Dim fileDia1 As New SaveFileDialog()
            If vMode = 0 Then
                fileDia1.Filter = "文件 (*.txt)|*.txt"
            Else
                fileDia1.Filter = "文件 (*.xls)|*.xls"

            End If
            fileDia1.FileName = DateAndTime.Now.ToString("yyyy-MM-dd_HHmmss")

            If fileDia1.ShowDialog() = DialogResult.OK Then

                If vMode = 0 Then
                    Dim options1 As New DevExpress.XtraPrinting.TextExportOptions()
                    options1.Encoding = System.Text.Encoding.UTF8
                    ' The empty separator puts no delimiter text between exported cell values.
                    options1.Separator = ""
                    GridView2.ExportToText(fileDia1.FileName, options1)
                Else
                    GridView2.ExportToXls(fileDia1.FileName)
                End If

            End If


        Catch ex As Exception
            Mlog.WriteLog(StringDecoder.ExportLogText(), ex, Qt.Config.TextLog.ShowLogType.Normal)
            MessageBoxHelper.Show_(Mu(StringDecoder.ExportErrorText()),
                                     vbOKOnly, "", Me)
        End Try
    End Sub

    ''' <summary>
    ''' Maps the two handled ResxSynTypeDataMode values to captions through Mu; any other value
    ''' returns String.Empty. The parameter is ByRef but is only read.
    ''' </summary>
    Public Function GetText(ByRef VtestEnum As ResxSynTypeDataMode) As String
        Select Case VtestEnum
            Case ResxSynTypeDataMode.AllSyn
                Return Mu(StringDecoder.DecodeText37())
            Case ResxSynTypeDataMode.Hide
                Return Mu(StringDecoder.HideModeText())
        End Select
        Return String.Empty
    End Function
    ''' <summary>
    ''' Runs before the target value editor shows its built-in context menu. It rewrites each item
    ''' caption by replacing six fixed substrings with their Mu results; substrings that are absent
    ''' leave the caption unchanged.
    ''' </summary>
    Private Sub RepositoryItemTextEdit1_BeforeShowMenu(sender As Object, e As DevExpress.XtraEditors.Controls.BeforeShowMenuEventArgs)
        For Each I As DevExpress.Utils.Menu.DXMenuItem In e.Menu.Items
            I.Caption = I.Caption.Replace(StringDecoder.MenuCaptionText1(), Mu(StringDecoder.MenuCaptionLocalText1()))
            I.Caption = I.Caption.Replace(StringDecoder.MenuCaptionText2(), Mu(StringDecoder.MenuCaptionLocalText2()))
            I.Caption = I.Caption.Replace(StringDecoder.DecodedText014(), Mu(StringDecoder.DecodedText045()))
            I.Caption = I.Caption.Replace(StringDecoder.MenuCaptionText4(), Mu(StringDecoder.MenuCaptionLocalText4()))
            I.Caption = I.Caption.Replace(StringDecoder.MenuCaptionText5(), Mu(StringDecoder.DecodeText027()))
            I.Caption = I.Caption.Replace(StringDecoder.DecodedText173(), Mu(StringDecoder.MenuCaptionLocalText6()))


            Console.WriteLine(I.Caption)
        Next
    End Sub

    ''' <summary>
    ''' Filter-mode version of GetText: PropertyName and ContrlFullName get captions, and other
    ''' values return String.Empty.
    ''' </summary>
    Public Function GetTextFilter(ByRef VtestEnum As ResxSynTypeFilterMode) As String
        Select Case VtestEnum
            Case ResxSynTypeFilterMode.PropertyName
                Return Mu(StringDecoder.DecodeString180())
            Case ResxSynTypeFilterMode.ContrlFullName
                Return Mu(StringDecoder.ControlFullNameText())
        End Select
        Return String.Empty
    End Function

    ''' <summary>
    ''' Moves focus onto the button before the form closes, taking it off any active grid editor
    ''' ahead of FormClosed reading the list.
    ''' </summary>
    Private Sub UseLangType_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        SimpleButton1.Focus()
    End Sub
    ''' <summary>
    ''' Computes the Custom footer summaries per row. TotalValue starts as Nothing, the first match
    ''' sets it to 1, and each later match adds 1. For example, enabled values True, False, True
    ''' give 2. Only non-negative row handles are counted, which leaves out the new item row and
    ''' group rows.
    ''' </summary>
    Private Sub GridView1_CustomSummaryCalculate(ByVal sender As Object, ByVal e As DevExpress.Data.CustomSummaryEventArgs) Handles GridView2.CustomSummaryCalculate
        Dim item As DevExpress.XtraGrid.GridColumnSummaryItem = CType(e.Item, DevExpress.XtraGrid.GridColumnSummaryItem)


        If e.RowHandle >= 0 Then


            ' Counts only rows whose action equals ResxSynTypeDataMode.AllSyn; the type column's
            ' Custom summary matches none of these branches, so it gets no computed total here.
            If Not IsNothing(e.FieldValue) AndAlso item.FieldName = StringDecoder.ActionFieldName() AndAlso e.FieldValue = ResxSynTypeDataMode.AllSyn Then
                If IsNothing(e.TotalValue) Then
                    e.TotalValue = 1
                Else
                    e.TotalValue += 1
                End If

            End If

            If Not IsNothing(e.FieldValue) AndAlso item.FieldName = StringDecoder.AutoUpdateFieldName() AndAlso e.FieldValue = True Then
                If IsNothing(e.TotalValue) Then
                    e.TotalValue = 1
                Else
                    e.TotalValue += 1
                End If

            End If
            If Not IsNothing(e.FieldValue) AndAlso item.FieldName = StringDecoder.EnabledFieldName() AndAlso e.FieldValue = True Then
                If IsNothing(e.TotalValue) Then
                    e.TotalValue = 1
                Else
                    e.TotalValue += 1
                End If

            End If


        End If
    End Sub
End Class
