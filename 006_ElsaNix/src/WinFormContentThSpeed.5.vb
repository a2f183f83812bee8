' Builds and feeds the tile-and-grid pages of a WinForms form that logs progress for a resource
' generation run started through MBuildServer. Each page initializer creates a top TileBar and a
' fill-docked GridControl, and stores both on VBase. It then binds the grid to a DataTable
' registered in a page-specific info list under the key from StringDecoder.DecodeString160(). The
' add-info methods append rows to that same table and scroll to them, while RowStyle handlers read
' the hidden status column of the same row to recolour it. The initializers must therefore run
' before any row is added or any tile text is set.
Imports DevExpress.Utils
Imports DevExpress.XtraBars.Navigation
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports MultiLangDll
Imports Newtonsoft.Json
Imports ElsaNix.Qt.Config


Partial Public Class WinFormContentThSpeed
    Inherits XtraForm

#Region "Project Info"
    ''' <summary>
    ''' Appends one log line to the project-information grid and scrolls it into view. It depends on
    ''' ProjectInfo_NavigationPageInitial having registered the table under the
    ''' StringDecoder.DecodeString160() key and bound the grid to it. Called earlier, the lookup or
    ''' grid access throws, the exception is only logged, and the message is lost. IsError is stored
    ''' in the hidden second column, which ProjectInfo_NavigationPage_RowStyle reads to decide the
    ''' row colour.
    ''' </summary>
    Private Sub ProjectInfo_VGetSoucesProjectAddinfo(VContent As String, IsError As Boolean)
        Try
            Dim VTable As DataTable = VBase.ProjectInfo_InfoListGet(StringDecoder.DecodeString160())
            ' Values go in column order, content text first and then the Boolean flag, matching
            ' the two columns added at initialization.
            VTable.Rows.Add(VContent, IsError)
            ' The grid is bound to the table's DefaultView, so refreshing makes the new row known
            ' to the view before its handle is used below.
            VBase.ProjectInfo_Gridview.RefreshData()
            ' Row handles start at 0, so RowCount - 1 is the newest row. For example, after the
            ' fifth message RowCount is 5, and both the top row and the focus move to handle 4,
            ' keeping the latest message on screen.
            VBase.ProjectInfo_Gridview.TopRowIndex = VBase.ProjectInfo_Gridview.RowCount - 1
            VBase.ProjectInfo_Gridview.FocusedRowHandle = VBase.ProjectInfo_Gridview.RowCount - 1
            VBase.ProjectInfo_Gridview.RefreshData()
            ' Pumps pending window messages so the new row paints even while the caller keeps the
            ' UI thread busy. Other queued UI events can also run re-entrantly at this point.
            Application.DoEvents()
        Catch ex As Exception
            ' Failures while adding a message are logged at Normal level and otherwise swallowed,
            ' so the caller never sees them.
            Mlog.WriteLog(StringDecoder.LogSourceAddInfo(), ex, TextLog.ShowLogType.Normal)
        End Try

    End Sub

    ''' <summary>
    ''' Appends VValue to the first text element of every tile in the first group of the
    ''' project-information tile bar whose Tag matches VKey. The text is appended rather than
    ''' replaced, so calling twice with the same key shows the value twice. A tile with no Tag
    ''' throws on ToString; that exception is logged at AllLog level, and later tiles in the loop
    ''' are not updated.
    ''' </summary>
    Private Sub ProjectInfo_SetTileMentContent(VKey As String, VValue As String)
        Try
            For Each tileitem As TileItem In VBase.ProjectInfo_TileBar.Groups(0).Items
                ' Both sides are lowered so keys match regardless of case. The tags come from the
                ' TextIn2 keys passed when the tiles are built.
                If tileitem.Tag.ToString().ToLower() = VKey.ToLower() Then
                    ' Elements(0) is the single element each tile receives in
                    ' ProjectInfo_NavigationPageInitial.
                    tileitem.Elements(0).Text += VValue
                End If
            Next
        Catch ex As Exception
            Mlog.WriteLog(StringDecoder.LogSourceSetTileContent(), ex, TextLog.ShowLogType.AllLog)
        End Try
    End Sub
    ''' <summary>
    ''' Starts the resource generation run in four steps: post a start message to the scan log,
    ''' build a WorkConfigItem from the current MConfig and MSystemConfig values, wire the progress
    ''' callback, and call MBuildServer.Strat. Any exception from building the settings or starting
    ''' is logged and reported to the user in a localized message box. Nothing is retried.
    ''' </summary>
    Private Sub ProjectScan_NavigationPage()
        Try
            ' The start message is posted before any settings are read, so it appears even if a
            ' later step throws.
            ProjectScan_VGetSoucesProjectAddinfo(Mu(StringDecoder.TextScanStart()), True)
            Dim mNewWorkConfigItem As New WorkConfigItem
            With mNewWorkConfigItem
                .Mode = WorkConfigMode.GenResoucesBase
                .ResoucesSynMode = MConfig.ResoucesSynType
                .BaseProjectFilePath = MConfig.GetNewTragetProjectFilePath
                ' The resx path is plain concatenation of the language directory, a fixed infix,
                ' the configured resource name and a fixed suffix. No separator is inserted here,
                ' so the joined parts themselves must supply any that are needed.
                .BaseSaveResxFilePath = MConfig.GetLangDirPath & StringDecoder.ResxPathInfix() & MConfig.ScanCustom_ResourcesName & StringDecoder.DecodeString127()
                .BaseCurrentMasterDefaultLang = MConfig.LangSourcesLang
                .BaseCurrentVersionLang = MConfig.LangGenVersion
                .IsEnabledFileBack = MSystemConfig.Lang_FileUpdateIsBak
                ' Backups go under the same language directory as the resx output, with a fixed
                ' suffix appended.
                .FileBackPath = MConfig.GetLangDirPath & StringDecoder.BackupPathSuffix()
                .IsProjDelteMuLangResxFile = MConfig.FastTh_IsProjDelteMuLangResxFile
            End With
            ' The callback is assigned before Strat so that events raised during start-up already
            ' reach ProjectScan_DllCodeReturnEvent. Assignment replaces any delegate set by an
            ' earlier run rather than adding to it.
            MBuildServer.InfoEvent = New BNServer.BuildServer.InofEventDelegate(AddressOf ProjectScan_DllCodeReturnEvent)
            MBuildServer.Strat(mNewWorkConfigItem, False)
        Catch ex As Exception
            Mlog.WriteLog(StringDecoder.LogSourceScanPage(), ex, TextLog.ShowLogType.Normal)
            MessageBoxHelper.Show_(Mu(StringDecoder.TextScanFailed()), MsgBoxStyle.OkOnly, String.Empty, Nothing)
        End Try
    End Sub
#End Region

#Region "Multi"
    ''' <summary>
    ''' Builds one tile whose Tag is the NavigationPage it stands for and whose tooltip is a
    ''' SuperToolTip holding the given text. The skin helper runs before the elements are added. The
    ''' tile is returned disabled and unchecked, so the caller must enable it when its page is
    ''' ready.
    ''' </summary>
    Public Function CreateTile(ByVal Tooltip As String, ByVal VItemSize As TileItemSize, ByRef vTElment As List(Of TileItemElement), ByVal vTag As NavigationPage) As TileItem
        Try
            Dim item As New TileItem
            item.ItemSize = VItemSize
            item.Tag = vTag
            Dim mSuperTip As SuperToolTip
            mSuperTip = New SuperToolTip()
            mSuperTip.Items.Add(Tooltip)
            item.SuperTip = mSuperTip
            SkinCommon.WinFormSpeedTh_CreateTile(item)
            Dim Tilement As New TileItemElement
            ' Elements keep list order, so the first supplied element becomes Elements(0), the
            ' index other code reads.
            For Each vline As TileItemElement In vTElment
                item.Elements.Add(vline)
            Next
            item.Enabled = False
            item.Checked = False
            Return item
        Catch ex As Exception
            Mlog.WriteLog(StringDecoder.LogSourceCreateTile(), ex, TextLog.ShowLogType.Normal)
            ' On any exception the tile is logged and Nothing is returned, so callers must check
            ' the result before adding it to a group.
            Return Nothing
        End Try
    End Function

#End Region

#Region "ProjectInfo"
    ''' <summary>
    ''' Builds the project-information page: an 80-pixel tile bar docked on top with seven wide
    ''' status tiles, and below it a read-only log grid bound to a new two-column DataTable. The
    ''' bar, grid, view and table are stored on VBase so ProjectInfo_VGetSoucesProjectAddinfo,
    ''' ProjectInfo_SetTileMentContent and the RowStyle handler can reach them. An error anywhere is
    ''' logged and leaves the page partly built.
    ''' </summary>
    Private Sub ProjectInfo_NavigationPageInitial()
        Try
            Dim NewTilesBar As New TileBar
            VBase.ProjectInfo_TileBar = NewTilesBar
            NewTilesBar.Dock = DockStyle.Top
            NewTilesBar.ShowGroupText = False
            NewTilesBar.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
            NewTilesBar.Padding = New Padding(0, 2, 0, 2)
            ' Height is fixed at 80, and the width copies the master tile bar so the tile widths
            ' computed below line up with it.
            NewTilesBar.Size = New Size(VBase.Master_TileBar.Size.Width, 80)
            NewTilesBar.IndentBetweenItems = 3

            Try
                ' Seven tiles share the width left after an 18-pixel allowance. For a width of
                ' 1418, 1400 / 7 = 200 pixels per wide tile; for a width of 1000, 982 / 7 =
                ' 140.28, floored to 140. The fallback of 200 is used only if this calculation
                ' throws.
                Dim mWSize As Integer = NewTilesBar.Size.Width - 18
                NewTilesBar.WideTileWidth = Math.Floor(mWSize / 7)
            Catch ex As Exception
                NewTilesBar.WideTileWidth = 200
            End Try

            VBase.ProjectInfo_NavigationPage.Controls.Add(NewTilesBar)
            '....................... Show Start

            Dim tileGroup1 As New TileGroup()
            Dim tileGroup1_Child_item2 As TileItem = Nothing
            Dim tileGroup1_Child_item2_ei_List As List(Of TileItemElement) = Nothing
            ' These are three parallel arrays of seven entries, where index k gives tile k its
            ' caption, tooltip and lookup key. They must keep the same length and order, or the
            ' loop below pairs the wrong texts or runs out of range.
            Dim TextIn0 As String() = {Mu(StringDecoder.InfoTileText1()), Mu(StringDecoder.DecodeString158()), Mu(StringDecoder.InfoTileText3()),
                                        Mu(StringDecoder.DecodeString005()), Mu(StringDecoder.InfoTileText5()), Mu(StringDecoder.InfoTileText6()), Mu(StringDecoder.InfoTileText7())}

            Dim TextIn1 As String() = {Mu(StringDecoder.InfoTileTip1()), Mu(StringDecoder.InfoTileTip2()), Mu(StringDecoder.InfoTileTip3()),
                                       Mu(StringDecoder.InfoTileTip4()), Mu(StringDecoder.DecodeText140()), Mu(StringDecoder.InfoTileTip6()), Mu(StringDecoder.InfoTileTip7())}

            Dim TextIn2 As String() = {StringDecoder.InfoTileTag1(), StringDecoder.InfoTileTag2(), StringDecoder.InfoTileTag3(), StringDecoder.InfoTileTag4(),
                                       StringDecoder.InfoTileTag5(), StringDecoder.InfoTileTag6(), StringDecoder.InfoTileTag7()}
            ' i runs from 1 to 7 and the arrays are read at i - 1, covering indexes 0 to 6.
            For i = 1 To 7
                tileGroup1_Child_item2_ei_List = New List(Of TileItemElement)
                ' Each tile gets a new list holding a single caption-with-icon element.
                tileGroup1_Child_item2_ei_List.Add(ProjectInfo_CreateTileElemnt(TextIn0(i - 1), My.Resources.apply2_32x32))

                ' The TextIn2 key is what ProjectInfo_SetTileMentContent later compares against
                ' the tile Tag.
                tileGroup1_Child_item2 = ProjectInfo_CreateTile(TextIn1(i - 1), TileItemSize.Wide, tileGroup1_Child_item2_ei_List, TextIn2(i - 1))
                tileGroup1.Items.Add(tileGroup1_Child_item2)
            Next
            NewTilesBar.Groups.Add(tileGroup1)
            '....................... Show Start
            Dim ProjectInfo_GridControl As New GridControl
            VBase.ProjectInfo_GridControl = ProjectInfo_GridControl
            VBase.ProjectInfo_NavigationPage.Controls.Add(ProjectInfo_GridControl)
            ProjectInfo_GridControl.Dock = DockStyle.Fill
            ' The grid is added after the top-docked tile bar and then brought to front, so it is
            ' docked last and fills only the space left beneath the bar.
            ProjectInfo_GridControl.BringToFront()
            ' Removes any default view so that the newly created GridView is the only view, and
            ' also the focused and main one.
            ProjectInfo_GridControl.ViewCollection.Clear()
            Dim ProjectInfo_Gridview As New GridView()
            ProjectInfo_GridControl.ViewCollection.Add(ProjectInfo_Gridview)
            ProjectInfo_GridControl.FocusedView = ProjectInfo_Gridview
            ProjectInfo_GridControl.MainView = ProjectInfo_Gridview
            VBase.ProjectInfo_Gridview = ProjectInfo_Gridview
            ProjectInfo_Gridview.Columns.Clear()
            ProjectInfo_Gridview.RowHeight = 30
            ProjectInfo_Gridview.RowSeparatorHeight = 0
            ProjectInfo_Gridview.Appearance.Row.GradientMode = Drawing2D.LinearGradientMode.Horizontal
            ProjectInfo_Gridview.FixedLineWidth = 0
            ProjectInfo_Gridview.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
            ProjectInfo_Gridview.FocusRectStyle = DrawFocusRectStyle.None
            ProjectInfo_Gridview.ViewCaptionHeight = 0
            ' Columns are created from the data source once it is assigned further down. Any code
            ' that looks columns up by name must therefore run after the DataSource line.
            ProjectInfo_Gridview.OptionsBehavior.AutoPopulateColumns = True
            ProjectInfo_Gridview.OptionsCustomization.AllowFilter = False
            ProjectInfo_Gridview.OptionsCustomization.AllowGroup = False
            ProjectInfo_Gridview.OptionsCustomization.AllowQuickHideColumns = False
            ProjectInfo_Gridview.OptionsCustomization.AllowMergedGrouping = DevExpress.Utils.DefaultBoolean.False
            ProjectInfo_Gridview.OptionsCustomization.AllowRowSizing = False
            ProjectInfo_Gridview.OptionsMenu.EnableColumnMenu = False
            ProjectInfo_Gridview.OptionsMenu.EnableFooterMenu = False
            ProjectInfo_Gridview.OptionsMenu.EnableGroupPanelMenu = False
            ProjectInfo_Gridview.OptionsMenu.ShowAutoFilterRowItem = False
            ' The view is a read-only log with no editing, filtering, grouping or visible headers.
            ' Users therefore cannot reorder rows, and row handles stay equal to table row
            ' positions, which the RowStyle handler relies on.
            ProjectInfo_Gridview.OptionsSelection.MultiSelectMode = GridMultiSelectMode.RowSelect
            ProjectInfo_Gridview.OptionsMenu.ShowFooterItem = False
            ProjectInfo_Gridview.OptionsBehavior.Editable = False
            ProjectInfo_Gridview.OptionsView.ShowGroupPanel = False
            ProjectInfo_Gridview.OptionsView.ShowVerticalLines = DevExpress.Utils.DefaultBoolean.False
            ProjectInfo_Gridview.OptionsView.ShowHorizontalLines = DevExpress.Utils.DefaultBoolean.False
            ProjectInfo_Gridview.OptionsView.ShowPreviewRowLines = DevExpress.Utils.DefaultBoolean.True
            ProjectInfo_Gridview.OptionsView.ShowIndicator = False
            ProjectInfo_Gridview.OptionsView.RowAutoHeight = False
            ProjectInfo_Gridview.OptionsView.EnableAppearanceOddRow = True
            ProjectInfo_Gridview.OptionsView.ShowColumnHeaders = False
            ' The purple palette applies only when MSkinIndex is 0, and other skins keep the
            ' grid's default appearance. The error colour from the RowStyle handler applies in
            ' every skin.
            If MSkinIndex = 0 Then
                ProjectInfo_Gridview.Appearance.HeaderPanel.ForeColor = Color.FromArgb(138, 104, 199)
                ProjectInfo_Gridview.Appearance.Row.ForeColor = Color.FromArgb(138, 104, 199)
                ProjectInfo_Gridview.Appearance.SelectedRow.ForeColor = Color.FromArgb(138, 104, 199)
                ProjectInfo_Gridview.Appearance.FocusedCell.ForeColor = Color.FromArgb(138, 104, 199)
                ProjectInfo_Gridview.Appearance.Row.ForeColor = Color.White
                ProjectInfo_Gridview.Appearance.Row.BackColor = Color.FromArgb(168, 138, 218)
                ProjectInfo_Gridview.Appearance.Row.BackColor2 = Color.FromArgb(168, 138, 218)
                ProjectInfo_Gridview.Appearance.OddRow.ForeColor = Color.White
                ProjectInfo_Gridview.Appearance.OddRow.BackColor = Color.FromArgb(148, 118, 204)
                ProjectInfo_Gridview.Appearance.OddRow.BackColor2 = Color.FromArgb(148, 118, 204)
                '....................... Browse
                ProjectInfo_Gridview.Appearance.SelectedRow.ForeColor = Color.White
                ProjectInfo_Gridview.Appearance.SelectedRow.BackColor = Color.FromArgb(203, 183, 239)
                ProjectInfo_Gridview.Appearance.SelectedRow.BackColor2 = Color.FromArgb(203, 183, 239)
                ProjectInfo_Gridview.Appearance.FocusedCell.ForeColor = Color.White
                ProjectInfo_Gridview.Appearance.HeaderPanel.ForeColor = Color.White
                ProjectInfo_Gridview.Appearance.FocusedCell.BackColor = Color.FromArgb(148, 118, 204)
                ProjectInfo_Gridview.Appearance.FocusedCell.BackColor2 = Color.FromArgb(148, 118, 204)
                ProjectInfo_Gridview.Appearance.FocusedRow.BackColor = Color.FromArgb(111, 62, 200)
                ProjectInfo_Gridview.Appearance.FocusedRow.BackColor2 = Color.FromArgb(111, 62, 200)
            End If
            ' Hooks per-row colouring; the handler reads the flag of the same table row.
            AddHandler ProjectInfo_Gridview.RowStyle, New RowStyleEventHandler(AddressOf ProjectInfo_NavigationPage_RowStyle)
            ' Registers the page's table under the StringDecoder.DecodeString160() key.
            ' ProjectInfo_VGetSoucesProjectAddinfo and the RowStyle handler fetch it by the same
            ' key, so all three must use it unchanged.
            VBase.ProjectInfo_InfoList.Add(New KeyValuePair(Of String, DataTable)(StringDecoder.DecodeString160(), New DataTable))
            Dim mProjectInfo_sou_Table As DataTable = VBase.ProjectInfo_InfoListGet(StringDecoder.DecodeString160())
            ' Column order matters: content comes first and the flag second. This matches
            ' Rows.Add(VContent, IsError) and makes Columns(0) the content column.
            mProjectInfo_sou_Table.Columns.Add(StringDecoder.ContentColumnName(), GetType(String))
            mProjectInfo_sou_Table.Columns.Add(StringDecoder.ErrorColumnName(), GetType(Boolean))
            ' Binding to DefaultView means rows added to the table later appear after RefreshData,
            ' without rebinding.
            VBase.ProjectInfo_GridControl.DataSource = VBase.ProjectInfo_InfoListGet(StringDecoder.DecodeString160()).DefaultView
            ProjectInfo_Gridview.RefreshData()

            ' A text editor with a context image shows the 16x16 icon beside every content cell.
            ' Since the view is not editable, it affects display only.
            Dim repositoryItem = New RepositoryItemTextEdit()
            repositoryItem.ContextImageOptions.Image = My.Resources.apply2_16x16
            ' Lookup by name works here only because autopopulation has already created the
            ' columns from the bound table.
            ProjectInfo_Gridview.Columns(StringDecoder.ContentColumnName()).ColumnEdit = repositoryItem

            ' The flag column is hidden from the user but kept in the table, where the RowStyle
            ' handler still reads it.
            ProjectInfo_Gridview.Columns(StringDecoder.ErrorColumnName()).Visible = False
            VBase.ProjectInfo_Gridview.Columns(0).Caption = Mu(StringDecoder.ContentCaption())

        Catch ex As Exception
            Mlog.WriteLog(StringDecoder.DecodeString186(), ex, TextLog.ShowLogType.Normal)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the resource-build page the same way as the project-information page, with its own
    ''' tile bar, grid, info list and RowStyle handler, all stored on VBase. Tiles are made by
    ''' ProjectScan_CreateTile, which receives a two-string array for each tile. The purple palette
    ''' depends on MSkinSet.RegRed being 0 rather than on MSkinIndex.
    ''' </summary>
    Private Sub ProjectResoucesBuild_NavigationPageInitial()
        Try
            Dim NewTilesBar As New TileBar
            VBase.ProjectResoucesBuild_TileBar = NewTilesBar
            NewTilesBar.Dock = DockStyle.Top
            NewTilesBar.ShowGroupText = False
            NewTilesBar.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
            NewTilesBar.Padding = New Padding(0, 2, 0, 2)
            NewTilesBar.Size = New Size(VBase.Master_TileBar.Size.Width, 80)
            NewTilesBar.IndentBetweenItems = 3

            Try
                Dim mWSize As Integer = NewTilesBar.Size.Width - 18
                ' Same width rule as the information page: (bar width - 18) / 7, floored, with 200
                ' as the fallback.
                NewTilesBar.WideTileWidth = Math.Floor(mWSize / 7)
            Catch ex As Exception
                NewTilesBar.WideTileWidth = 200
            End Try

            VBase.ProjectResoucesBuild_NavigationPage.Controls.Add(NewTilesBar)
            '....................... Show Start

            Dim tileGroup1 As New TileGroup()
            Dim tileGroup1_Child_item2 As TileItem = Nothing
            Dim tileGroup1_Child_item2_ei_List As List(Of TileItemElement) = Nothing
            Dim TextIn0 As String() = {Mu(StringDecoder.BuildTileText1()), Mu(StringDecoder.BuildTileText2()), Mu(StringDecoder.BuildTileText3()), Mu(StringDecoder.BuildTileText4()),
                                       Mu(StringDecoder.BuildTileText5()), Mu(StringDecoder.BuildTileText6()), Mu(StringDecoder.BuildTileText7())}

            ' A fourth parallel array of seven notes. Entry k travels with key k as the second
            ' string of tile k's array, so it must match the other arrays in length and order.
            Dim TextAcer As String() = {Mu(StringDecoder.BuildTileNote1()), Mu(StringDecoder.DecodeString113()), Mu(StringDecoder.BuildTileNote3()), Mu(StringDecoder.DecodeText013()),
                                        Mu(StringDecoder.DecodeString062()), Mu(StringDecoder.BuildTileNote6()), Mu(StringDecoder.DecodeString041())}

            Dim TextIn1 As String() = {Mu(StringDecoder.BuildTileTip1()), Mu(StringDecoder.BuildTileTip2()), Mu(StringDecoder.BuildTileTip3()), Mu(StringDecoder.BuildTileTip4()),
                                      Mu(StringDecoder.DecodeText20()), Mu(StringDecoder.BuildTileTip6()), Mu(StringDecoder.BuildTileTip7())}

            Dim TextIn2 As String() = {StringDecoder.BuildTileKey1(), StringDecoder.BuildTileKey2(), StringDecoder.DecodeText22(), StringDecoder.BuildTileKey4(),
                                       StringDecoder.DecodedText009(), StringDecoder.BuildTileKey6(), StringDecoder.DecodeText26()}

            For i = 1 To 7
                tileGroup1_Child_item2_ei_List = New List(Of TileItemElement)
                tileGroup1_Child_item2_ei_List.Add(ProjectInfo_CreateTileElemnt(TextIn0(i - 1), My.Resources.apply2_32x32))

                ' The array passed here is {key, note}, in that order.
                tileGroup1_Child_item2 = ProjectScan_CreateTile(TextIn1(i - 1), TileItemSize.Wide, tileGroup1_Child_item2_ei_List, New String() {TextIn2(i - 1), TextAcer(i - 1)})
                tileGroup1.Items.Add(tileGroup1_Child_item2)
            Next
            NewTilesBar.Groups.Add(tileGroup1)
            '....................... Show Start
            Dim ProjectResoucesBuild_GridControl As New GridControl
            VBase.ProjectResoucesBuild_GridControl = ProjectResoucesBuild_GridControl
            VBase.ProjectResoucesBuild_NavigationPage.Controls.Add(ProjectResoucesBuild_GridControl)
            ProjectResoucesBuild_GridControl.Dock = DockStyle.Fill
            ProjectResoucesBuild_GridControl.BringToFront()
            ProjectResoucesBuild_GridControl.ViewCollection.Clear()
            Dim ProjectResoucesBuild_Gridview As New GridView()
            ProjectResoucesBuild_GridControl.ViewCollection.Add(ProjectResoucesBuild_Gridview)
            ProjectResoucesBuild_GridControl.FocusedView = ProjectResoucesBuild_Gridview
            ProjectResoucesBuild_GridControl.MainView = ProjectResoucesBuild_Gridview
            VBase.ProjectResoucesBuild_Gridview = ProjectResoucesBuild_Gridview
            ProjectResoucesBuild_Gridview.Columns.Clear()
            ProjectResoucesBuild_Gridview.RowHeight = 30
            ProjectResoucesBuild_Gridview.RowSeparatorHeight = 0
            ProjectResoucesBuild_Gridview.Appearance.Row.GradientMode = Drawing2D.LinearGradientMode.Horizontal
            ProjectResoucesBuild_Gridview.FixedLineWidth = 0
            ProjectResoucesBuild_Gridview.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
            ProjectResoucesBuild_Gridview.FocusRectStyle = DrawFocusRectStyle.None
            ProjectResoucesBuild_Gridview.ViewCaptionHeight = 0
            ProjectResoucesBuild_Gridview.OptionsBehavior.AutoPopulateColumns = True
            ProjectResoucesBuild_Gridview.OptionsCustomization.AllowFilter = False
            ProjectResoucesBuild_Gridview.OptionsCustomization.AllowGroup = False
            ProjectResoucesBuild_Gridview.OptionsCustomization.AllowQuickHideColumns = False
            ProjectResoucesBuild_Gridview.OptionsCustomization.AllowMergedGrouping = DevExpress.Utils.DefaultBoolean.False
            ProjectResoucesBuild_Gridview.OptionsCustomization.AllowRowSizing = False
            ProjectResoucesBuild_Gridview.OptionsMenu.EnableColumnMenu = False
            ProjectResoucesBuild_Gridview.OptionsMenu.EnableFooterMenu = False
            ProjectResoucesBuild_Gridview.OptionsMenu.EnableGroupPanelMenu = False
            ProjectResoucesBuild_Gridview.OptionsMenu.ShowAutoFilterRowItem = False
            ProjectResoucesBuild_Gridview.OptionsSelection.MultiSelectMode = GridMultiSelectMode.RowSelect
            ProjectResoucesBuild_Gridview.OptionsMenu.ShowFooterItem = False
            ProjectResoucesBuild_Gridview.OptionsBehavior.Editable = False
            ProjectResoucesBuild_Gridview.OptionsView.ShowGroupPanel = False
            ProjectResoucesBuild_Gridview.OptionsView.ShowVerticalLines = DevExpress.Utils.DefaultBoolean.False
            ProjectResoucesBuild_Gridview.OptionsView.ShowHorizontalLines = DevExpress.Utils.DefaultBoolean.False
            ProjectResoucesBuild_Gridview.OptionsView.ShowPreviewRowLines = DevExpress.Utils.DefaultBoolean.True
            ProjectResoucesBuild_Gridview.OptionsView.ShowIndicator = False
            ProjectResoucesBuild_Gridview.OptionsView.RowAutoHeight = False
            ProjectResoucesBuild_Gridview.OptionsView.EnableAppearanceOddRow = True
            ProjectResoucesBuild_Gridview.OptionsView.ShowColumnHeaders = False
            If MSkinSet.RegRed = 0 Then
                ProjectResoucesBuild_Gridview.Appearance.HeaderPanel.ForeColor = Color.FromArgb(138, 104, 199)
                ProjectResoucesBuild_Gridview.Appearance.Row.ForeColor = Color.FromArgb(138, 104, 199)
                ProjectResoucesBuild_Gridview.Appearance.SelectedRow.ForeColor = Color.FromArgb(138, 104, 199)
                ProjectResoucesBuild_Gridview.Appearance.FocusedCell.ForeColor = Color.FromArgb(138, 104, 199)
                ProjectResoucesBuild_Gridview.Appearance.Row.ForeColor = Color.White
                ProjectResoucesBuild_Gridview.Appearance.Row.BackColor = Color.FromArgb(168, 138, 218)
                ProjectResoucesBuild_Gridview.Appearance.Row.BackColor2 = Color.FromArgb(168, 138, 218)
                ProjectResoucesBuild_Gridview.Appearance.OddRow.ForeColor = Color.White
                ProjectResoucesBuild_Gridview.Appearance.OddRow.BackColor = Color.FromArgb(148, 118, 204)
                ProjectResoucesBuild_Gridview.Appearance.OddRow.BackColor2 = Color.FromArgb(148, 118, 204)
                '....................... Browse
                ProjectResoucesBuild_Gridview.Appearance.SelectedRow.ForeColor = Color.White
                ProjectResoucesBuild_Gridview.Appearance.SelectedRow.BackColor = Color.FromArgb(203, 183, 239)
                ProjectResoucesBuild_Gridview.Appearance.SelectedRow.BackColor2 = Color.FromArgb(203, 183, 239)
                ProjectResoucesBuild_Gridview.Appearance.FocusedCell.ForeColor = Color.White
                ProjectResoucesBuild_Gridview.Appearance.HeaderPanel.ForeColor = Color.White
                ProjectResoucesBuild_Gridview.Appearance.FocusedCell.BackColor = Color.FromArgb(148, 118, 204)
                ProjectResoucesBuild_Gridview.Appearance.FocusedCell.BackColor2 = Color.FromArgb(148, 118, 204)
                ProjectResoucesBuild_Gridview.Appearance.FocusedRow.BackColor = Color.FromArgb(111, 62, 200)
                ProjectResoucesBuild_Gridview.Appearance.FocusedRow.BackColor2 = Color.FromArgb(111, 62, 200)
            End If
            AddHandler ProjectResoucesBuild_Gridview.RowStyle, New RowStyleEventHandler(AddressOf ProjectResoucesBuild_NavigationPage_RowStyle)
            ' Uses the same key as the other pages but in ProjectResoucesBuild_InfoList, so each
            ' page's table stays separate.
            VBase.ProjectResoucesBuild_InfoList.Add(New KeyValuePair(Of String, DataTable)(StringDecoder.DecodeString160(), New DataTable))
            Dim ProjectResoucesBuild_sou_Table As DataTable = VBase.ProjectResoucesBuild_InfoListGet(StringDecoder.DecodeString160())
            ProjectResoucesBuild_sou_Table.Columns.Add(StringDecoder.ContentColumnName(), GetType(String))
            ProjectResoucesBuild_sou_Table.Columns.Add(StringDecoder.ErrorColumnName(), GetType(Boolean))

            VBase.ProjectResoucesBuild_GridControl.DataSource = VBase.ProjectResoucesBuild_InfoListGet(StringDecoder.DecodeString160()).DefaultView
            ProjectResoucesBuild_Gridview.RefreshData()

            Dim repositoryItem = New RepositoryItemTextEdit()
            repositoryItem.ContextImageOptions.Image = My.Resources.apply2_16x16
            ProjectResoucesBuild_Gridview.Columns(StringDecoder.ContentColumnName()).ColumnEdit = repositoryItem

            ProjectResoucesBuild_Gridview.Columns(StringDecoder.ErrorColumnName()).Visible = False
            VBase.ProjectResoucesBuild_Gridview.Columns(0).Caption = Mu(StringDecoder.ContentCaption())

        Catch ex As Exception
            Mlog.WriteLog(StringDecoder.LogSourceBuildPage(), ex, TextLog.ShowLogType.Normal)
        End Try
    End Sub

    ''' <summary>
    ''' Paints a project-information row red when its hidden error flag is False. Handle -1 has no
    ''' table row and is skipped.
    ''' </summary>
    Private Sub ProjectInfo_NavigationPage_RowStyle(sender As Object, e As RowStyleEventArgs)
        Try
            If e.RowHandle = -1 Then Exit Sub
            ' The row handle is used directly as the table row index, which holds only while the
            ' view stays unsorted, unfiltered and ungrouped, as the initializer sets it. The
            ' stored Object is compared with False through late binding. A DBNull value would fail
            ' to convert and end in the catch, but Rows.Add always supplies a Boolean.
            If VBase.ProjectInfo_InfoListGet(StringDecoder.DecodeString160()).Rows(e.RowHandle)(StringDecoder.ErrorColumnName()) = False Then
                ' HighPriority lets this colour override the selected and focused row appearances
                ' set by the palette, so the row stays red even when focused.
                e.HighPriority = True
                e.Appearance.BackColor = Color.FromArgb(222, 97, 120)
                e.Appearance.BackColor2 = Color.FromArgb(222, 97, 120)
                e.Appearance.ForeColor = Color.White
            End If
        Catch ex As Exception
            Mlog.WriteLog($"ProjectInfo_NavigationPage_RowStyle", ex, TextLog.ShowLogType.AllLog)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the scan page: a tile bar on top, whose tiles ProjectScan_SetTileMentContent fills by
    ''' key, and a log grid. The grid's second column holds the row status as text, which
    ''' ProjectScan_NavigationPage_RowStyle colours.
    ''' </summary>
    Private Sub ProjectScan_NavigationPageInitial()
        Try
            Dim NewTilesBar As New TileBar
            VBase.ProjectScan_TileBar = NewTilesBar
            NewTilesBar.Dock = DockStyle.Top
            NewTilesBar.ShowGroupText = False
            NewTilesBar.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
            NewTilesBar.Padding = New Padding(0, 2, 0, 2)
            NewTilesBar.Size = New Size(VBase.Master_TileBar.Size.Width, 80)
            NewTilesBar.IndentBetweenItems = 3
            ' An empty group is added now so that the bar already has Groups(0) for tiles placed
            ' on it later.
            NewTilesBar.Groups.Add(New TileGroup())
            VBase.ProjectScan_NavigationPage.Controls.Add(NewTilesBar)

            Dim ProjectScan_GridControl As New GridControl
            VBase.ProjectScan_GridControl = ProjectScan_GridControl
            VBase.ProjectScan_NavigationPage.Controls.Add(ProjectScan_GridControl)
            ProjectScan_GridControl.Dock = DockStyle.Fill
            ' Same z-order rule as the other pages: bringing the fill-docked grid to front makes
            ' it take only the area below the tile bar.
            ProjectScan_GridControl.BringToFront()
            ProjectScan_GridControl.ViewCollection.Clear()
            Dim ProjectScan_Gridview As New GridView()
            ProjectScan_GridControl.ViewCollection.Add(ProjectScan_Gridview)
            ProjectScan_GridControl.FocusedView = ProjectScan_Gridview
            ProjectScan_GridControl.MainView = ProjectScan_Gridview
            VBase.ProjectScan_Gridview = ProjectScan_Gridview
            ProjectScan_Gridview.RowHeight = 30
            ProjectScan_Gridview.FocusRectStyle = DrawFocusRectStyle.None
            ProjectScan_Gridview.OptionsBehavior.AutoPopulateColumns = True
            ProjectScan_Gridview.OptionsBehavior.Editable = False
            ProjectScan_Gridview.OptionsCustomization.AllowFilter = False
            ProjectScan_Gridview.OptionsCustomization.AllowGroup = False
            ProjectScan_Gridview.OptionsView.ShowGroupPanel = False
            ProjectScan_Gridview.OptionsView.ShowIndicator = False
            ProjectScan_Gridview.OptionsView.ShowColumnHeaders = False
            AddHandler ProjectScan_Gridview.RowStyle, New RowStyleEventHandler(AddressOf ProjectScan_NavigationPage_RowStyle)
            ' Same key and column order as ProjectScan_VGetSoucesProjectAddinfo: text, then status.
            VBase.ProjectScan_InfoList.Add(New KeyValuePair(Of String, DataTable)(StringDecoder.DecodeString160(), New DataTable))
            Dim mProjectScan_Table As DataTable = VBase.ProjectScan_InfoListGet(StringDecoder.DecodeString160())
            mProjectScan_Table.Columns.Add(StringDecoder.ContentColumnName(), GetType(String))
            mProjectScan_Table.Columns.Add(StringDecoder._1199(), GetType(String))
            VBase.ProjectScan_GridControl.DataSource = mProjectScan_Table.DefaultView
            ProjectScan_Gridview.RefreshData()
            ProjectScan_Gridview.Columns(StringDecoder._1199()).Visible = False
            ' Columns(0) is the content column because it was added first. Its caption is set even
            ' though column headers are hidden.
            VBase.ProjectScan_Gridview.Columns(0).Caption = Mu(StringDecoder.ContentCaption())
        Catch ex As Exception
            Mlog.WriteLog(StringDecoder.LogSourceScanPage(), ex, TextLog.ShowLogType.Normal)
        End Try
    End Sub

#End Region


End Class
