' Builds, at run time, the controls shown on two navigation pages held by the shared VBase object,
' and stores every created control and table back in VBase so other code can reach them. The
' file-sync page gets a seven-tile bar and a read-only grid bound to the DefaultView of a
' three-column DataTable. A row-style handler reads that table's boolean column to paint rows red,
' and a data-bar rule takes its value from the hidden integer column but draws in the visible text
' column. The build page gets a strip of six hidden, stopped marquee bars above a grid bound to a
' two-column table. VBase, including its navigation pages, info lists and master tile bar, must be
' set before either builder runs. Each builder registers its table under a key that later get
' calls and the row-style handler look up again.
Imports DevExpress.XtraEditors.TextEdit
Imports DevExpress.XtraReports.UI
Imports DevExpress.Internal.WinApi.Windows.UI.Notifications
Imports NetConfig
Imports System.Net.Http
Imports System.Windows.Interop
Imports SevenZip
Imports ElsaNix.Tasks.BaseTask
Imports System.Net.Http.Headers
Imports Newtonsoft.Json.Linq
Imports SevenZip.Compression.LZMA
Imports System.Management
Imports DevExpress.XtraReports.Parameters
Imports DiffMatchPatch
Imports ElsaNix.QT.Config
Imports DevExpress.Utils.Layout
Imports DevExpress.Utils.Layout.TablePanelEntity
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors

Imports MultiLangDll


<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class WinFormContentThSpeed
    Inherits DevExpress.XtraEditors.XtraForm

    Private VLangResoucesBuild As ResoucesBuild

    ''' <summary>
    ''' Shared state for this form. The builders below read its navigation pages and master tile
    ''' bar, and store into it every tile bar, grid control, grid view and DataTable they create, so
    ''' it must be assigned before any of them runs.
    ''' </summary>
    Public VBase As WinFormSpeedThBase

    ''' <summary>
    ''' Designer container for components; Dispose releases it only when disposing is True, that is,
    ''' on an explicit Dispose rather than during finalization.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    'Form 重寫 Dispose，以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure the base form is disposed even if disposing the container throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private Sub ProjectScanWPF_NavigationPageInitial()

    End Sub

    ''' <summary>
    ''' Paints a file-sync row red with white text when the hidden boolean column of its DataTable
    ''' row is False; rows whose flag is True keep the view's purple defaults.
    ''' </summary>
    Private Sub FileSyn_NavigationPage_RowStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowStyleEventArgs)
        Try
            ' Handle -1 is not a data row in the grid, so it has no DataTable index to look up and
            ' keeps its default appearance.
            If e.RowHandle = -1 Then
                Exit Sub
            End If

            ' Fetches the table by the same key that FileSyn_NavigationPageInitial registered it
            ' under; the lookup depends on the two keys matching.
            Dim InfoDt As DataTable = VBase.FileSyn_InfoListGet(StringDecoder.DecodeString160)
            ' Row handles are mapped to DataTable row indexes, so the flag stays with its row when
            ' the grid is sorted or filtered.
            Dim Rowobj = InfoDt.Rows(DirectCast(sender, DevExpress.XtraGrid.Views.Grid.GridView).GetDataSourceRowIndex(e.RowHandle)).Item(StringDecoder._1199)
            If Rowobj = False Then
                ' HighPriority lets this colouring win over the selected and focused row
                ' appearances, so a flagged row stays red even while selected.
                e.HighPriority = True
                e.Appearance.BackColor = Color.FromArgb(222, 97, 120)
                e.Appearance.BackColor2 = Color.FromArgb(222, 97, 120)
                e.Appearance.ForeColor = Color.White

            End If

        Catch ex As Exception
            ' Any failure, such as a missing column or an index outside the table, is logged and
            ' swallowed, leaving the row in its default look instead of stopping the painting.
            Mlog.WriteLog(StringDecoder._3033, ex, Qt.Config.TextLog.ShowLogType.Normal)
        End Try
    End Sub

    ''' <summary>
    ''' Marks the first Vindex tiles of group 0 on the master tile bar as checked and gives each the
    ''' apply image; for example, Vindex 3 touches items 0, 1 and 2. Tiles from index Vindex on are
    ''' left unchanged, zero or a negative value does nothing, and Vindex must not exceed the
    ''' group's item count or the indexer throws.
    ''' </summary>
    Public Overloads Sub SetMentStartLocation(ByVal Vindex As Integer)

        For ind As Integer = 0 To Vindex - 1

            ' VBase.Master_TileBar must really be a TileControl, since DirectCast throws
            ' otherwise.
            DirectCast(VBase.Master_TileBar, DevExpress.XtraEditors.TileControl).Groups(0).Items(ind).Checked = True

            DirectCast(VBase.Master_TileBar, DevExpress.XtraEditors.TileControl).Groups(0).Items(ind).Image = My.Resources.apply_32x321


        Next

    End Sub

    ''' <summary>
    ''' Builds the file-sync page: a seven-tile bar docked at the top and, filling the rest, a
    ''' read-only grid whose columns are generated from a newly registered DataTable.
    ''' </summary>
    Private Sub FileSyn_NavigationPageInitial()
        Dim FileSyn_TileBar = New DevExpress.XtraBars.Navigation.TileBar

        VBase.FileSyn_TileBar = FileSyn_TileBar
        FileSyn_TileBar.Dock = DockStyle.Top
        FileSyn_TileBar.ShowGroupText = False
        FileSyn_TileBar.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        FileSyn_TileBar.Padding = New System.Windows.Forms.Padding(0, 2, 0, 2)
        ' The bar copies the master tile bar's width at this moment and uses a fixed height of 80;
        ' nothing here resizes it later.
        FileSyn_TileBar.Size = New Size(VBase.Master_TileBar.Size.Width, 80)

        FileSyn_TileBar.IndentBetweenItems = 3

        Try
            ' Splits the width less 18 into seven equal wide tiles, one per loop pass below. For
            ' example, a width of 1000 gives 982 / 7 = 140.28, floored to 140.
            Dim VWidth As Integer = FileSyn_TileBar.Size.Width - 18
            FileSyn_TileBar.WideTileWidth = Math.Floor(VWidth / 7) '自定義寬度
        Catch ex As Exception
            ' If the calculation throws, every wide tile falls back to a width of 200.
            FileSyn_TileBar.WideTileWidth = 200
        End Try

        VBase.FileSyn_NavigationPage.Controls.Add(FileSyn_TileBar)

        Dim ItemGroup As DevExpress.XtraEditors.TileGroup = New DevExpress.XtraEditors.TileGroup
        Dim ItemTile As DevExpress.XtraEditors.TileItem = Nothing
        Dim ItemElements As List(Of DevExpress.XtraEditors.TileItemElement) = Nothing


        ' The four arrays are read at the same position, so the i-th entry of each describes the
        ' same tile, and each must hold at least seven entries for the loop below.
        Dim I1 As String() = {MultiLangDll.StringExtensions.Mu(StringDecoder._3001), MultiLangDll.StringExtensions.Mu(StringDecoder._3002), MultiLangDll.StringExtensions.Mu(StringDecoder._3003), MultiLangDll.StringExtensions.Mu(StringDecoder._3004), MultiLangDll.StringExtensions.Mu(StringDecoder._3005), MultiLangDll.StringExtensions.Mu(StringDecoder._3006), MultiLangDll.StringExtensions.Mu(StringDecoder._3007)}

        Dim I1D As String() = {MultiLangDll.StringExtensions.Mu(StringDecoder._3008), MultiLangDll.StringExtensions.Mu(StringDecoder.DecodeString097), MultiLangDll.StringExtensions.Mu(StringDecoder._3010), MultiLangDll.StringExtensions.Mu(StringDecoder.DecodeString097), MultiLangDll.StringExtensions.Mu(StringDecoder.DecodeText083), MultiLangDll.StringExtensions.Mu(StringDecoder._3012), MultiLangDll.StringExtensions.Mu(StringDecoder.DecodeString097)}

        Dim I1T As String() = {MultiLangDll.StringExtensions.Mu(StringDecoder._3013), MultiLangDll.StringExtensions.Mu(StringDecoder._3014), MultiLangDll.StringExtensions.Mu(StringDecoder._3015), MultiLangDll.StringExtensions.Mu(StringDecoder._3016), MultiLangDll.StringExtensions.Mu(StringDecoder.DecodeString200), MultiLangDll.StringExtensions.Mu(StringDecoder._3018), MultiLangDll.StringExtensions.Mu(StringDecoder._3019)}

        ' Unlike the other three arrays, these entries are passed on without the Mu translation
        ' call.
        Dim I2 As String() = {StringDecoder._3020, StringDecoder._3021, StringDecoder._3022, StringDecoder._3023, StringDecoder._3024, StringDecoder._3025, StringDecoder.DecodeText115}


        ' Builds one wide tile per pass: an element from I1 with the apply image, captioned from
        ' I1T, with the I2 and I1D entries handed over together as a pair.
        For i As Integer = 1 To 7
            ItemElements = New List(Of DevExpress.XtraEditors.TileItemElement)()
            ItemElements.Add(FileSyn_CreateTileElemnt(I1(i - 1), My.Resources.apply2_32x32))
            ItemTile = FileSyn_CreateTile(I1T(i - 1), DevExpress.XtraEditors.TileItemSize.Wide, ItemElements, {I2(i - 1), I1D(i - 1)})
            ItemGroup.Items.Add(ItemTile)
        Next

        ' The group is added to the bar only after all seven tiles are in it.
        FileSyn_TileBar.Groups.Add(ItemGroup)

        Dim FileSyn_GridControl As New DevExpress.XtraGrid.GridControl
        VBase.FileSyn_GridControl = FileSyn_GridControl
        VBase.FileSyn_NavigationPage.Controls.Add(FileSyn_GridControl)
        FileSyn_GridControl.Dock = DockStyle.Fill
        ' BringToFront puts the Fill-docked grid first in z-order, so it is laid out last and
        ' takes only the space the top-docked tile bar leaves.
        FileSyn_GridControl.BringToFront()
        ' Removes any existing views so the new GridView below is the only one, set as both the
        ' main and the focused view.
        FileSyn_GridControl.ViewCollection.Clear()

        Dim FileSyn_Gridview As New DevExpress.XtraGrid.Views.Grid.GridView
        FileSyn_GridControl.ViewCollection.Add(FileSyn_Gridview)
        FileSyn_GridControl.FocusedView = FileSyn_Gridview
        FileSyn_GridControl.MainView = FileSyn_Gridview
        VBase.FileSyn_Gridview = FileSyn_Gridview
        FileSyn_Gridview.Columns.Clear()

        FileSyn_Gridview.RowHeight = 35
        FileSyn_Gridview.RowSeparatorHeight = 0
        FileSyn_Gridview.Appearance.Row.GradientMode = Drawing2D.LinearGradientMode.Horizontal
        FileSyn_Gridview.FixedLineWidth = 0
        FileSyn_Gridview.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        FileSyn_Gridview.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        FileSyn_Gridview.ViewCaptionHeight = 0
        ' Columns are generated from the data source when it is bound, so the grid gets one column
        ' per DataTable column; with editing off, the grid only displays data.
        FileSyn_Gridview.OptionsBehavior.AutoPopulateColumns = True
        FileSyn_Gridview.OptionsCustomization.AllowFilter = False
        FileSyn_Gridview.OptionsCustomization.AllowGroup = False
        FileSyn_Gridview.OptionsCustomization.AllowQuickHideColumns = False
        FileSyn_Gridview.OptionsCustomization.AllowMergedGrouping = DevExpress.Utils.DefaultBoolean.False
        FileSyn_Gridview.OptionsCustomization.AllowRowSizing = False
        FileSyn_Gridview.OptionsMenu.EnableColumnMenu = False
        FileSyn_Gridview.OptionsMenu.EnableFooterMenu = False
        FileSyn_Gridview.OptionsMenu.EnableGroupPanelMenu = False
        FileSyn_Gridview.OptionsMenu.ShowAutoFilterRowItem = False
        FileSyn_Gridview.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.RowSelect
        FileSyn_Gridview.OptionsMenu.ShowFooterItem = False
        FileSyn_Gridview.OptionsBehavior.Editable = False
        FileSyn_Gridview.OptionsView.ShowGroupPanel = False
        FileSyn_Gridview.OptionsView.ShowVerticalLines = DevExpress.Utils.DefaultBoolean.False
        FileSyn_Gridview.OptionsView.ShowHorizontalLines = DevExpress.Utils.DefaultBoolean.False
        FileSyn_Gridview.OptionsView.ShowPreviewRowLines = DevExpress.Utils.DefaultBoolean.True

        FileSyn_Gridview.OptionsView.ShowIndicator = False
        FileSyn_Gridview.OptionsView.RowAutoHeight = False

        FileSyn_Gridview.OptionsView.ShowColumnHeaders = False


        FileSyn_Gridview.Appearance.HeaderPanel.ForeColor = Color.FromArgb(138, 104, 199)
        FileSyn_Gridview.Appearance.Row.ForeColor = Color.FromArgb(138, 104, 199)
        FileSyn_Gridview.Appearance.SelectedRow.ForeColor = Color.FromArgb(138, 104, 199)
        FileSyn_Gridview.Appearance.FocusedCell.ForeColor = Color.FromArgb(138, 104, 199)


        ' The handler is wired before the table exists; it only runs for rows, and rows appear
        ' only after the table is bound.
        AddHandler FileSyn_Gridview.RowStyle, AddressOf FileSyn_NavigationPage_RowStyle

        ' Registers a new empty table under the key that the get call below and the row-style
        ' handler both use.
        VBase.FileSyn_InfoList.Add(New KeyValuePair(Of String, DataTable) _
                                              (StringDecoder.DecodeString160, New DataTable))

        Dim TablInf = VBase.FileSyn_InfoListGet(StringDecoder.DecodeString160)
        ' The text column is added first, which is why Columns(0) below receives the caption. The
        ' integer column feeds the data bar, and the boolean column drives the red rows.
        TablInf.Columns.Add(StringDecoder._2581, GetType(String))
        TablInf.Columns.Add(StringDecoder._1354, GetType(Integer))
        TablInf.Columns.Add(StringDecoder._1199, GetType(Boolean))
        AddHandler FileSyn_Gridview.CustomColumnDisplayText, AddressOf FileSyn_NavigationPageCustomColumnDisplayText
        AddHandler FileSyn_Gridview.CustomRowCellEdit, AddressOf FileSyn_NavigationPageGridView1_CustomRowCellEdit
        ' Grid columns are created when this data source is bound, so the lookups by column name
        ' below must come after this line or they would find no column.
        VBase.FileSyn_GridControl.DataSource = VBase.FileSyn_InfoListGet(StringDecoder.DecodeString160).DefaultView
        FileSyn_Gridview.RefreshData()

        ' Hides the integer and boolean columns, leaving only the text column visible; the hidden
        ' values are still read by the data bar and the row-style handler.
        FileSyn_Gridview.Columns(StringDecoder._1354).Visible = False
        FileSyn_Gridview.Columns(StringDecoder._1199).Visible = False
        VBase.FileSyn_Gridview.Columns(0).Caption = MultiLangDll.StringExtensions.Mu(StringDecoder._2573)

        ' The data bar is added only when the skin setting RegRed is 0; otherwise the text column
        ' shows plain text.
        If MSkinSet.RegRed = 0 Then
            Dim ConditionRuleDatabar = New DevExpress.XtraEditors.FormatConditionRuleDataBar
            With ConditionRuleDatabar
                ' Because both types are Number, the bar's ends are these fixed 0 and 100
                ' rather than the values in the column.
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

                ' AppearanceNegative styles the bars drawn for values below zero.
                .AppearanceNegative.BackColor = Color.FromArgb(151, 117, 208)
                .AppearanceNegative.BackColor2 = Color.FromArgb(151, 117, 208)
                .AppearanceNegative.BorderColor = Color.FromArgb(151, 117, 208)
                .AppearanceNegative.Options.UseBackColor = True
                .AppearanceNegative.Options.UseBorderColor = True


                ' False keeps the cell text drawn on top of the bar instead of showing the bar
                ' alone.
                .ShowBarOnly = False
                .Appearance.Options.UseBackColor = True
                .Appearance.Options.UseBorderColor = True
                .PredefinedName = StringDecoder._3027
            End With


            Dim FormatConditionRule = New DevExpress.XtraGrid.GridFormatRule
            FormatConditionRule.Rule = ConditionRuleDatabar
            ' The rule reads its value from the hidden integer column but draws in the visible
            ' text column; for example, a value of 45 fills 45 percent of the text cell's width.
            FormatConditionRule.Column = FileSyn_Gridview.Columns(StringDecoder._1354)
            FormatConditionRule.ColumnApplyTo = FileSyn_Gridview.Columns(StringDecoder._2581)
            FileSyn_Gridview.FormatRules.Add(FormatConditionRule)
        End If

    End Sub

    ''' <summary>
    ''' Builds the build page. It resets the start time and counters in VBase, puts a strip of six
    ''' marquee bars at the top and a read-only grid below, and binds that grid to a new two-column
    ''' DataTable.
    ''' </summary>
    Private Sub ProjectBuildB_NavigationPageInitial()
        Try
            ' Building the page resets the start time and both counters, so any earlier tallies
            ' held in VBase are lost.
            VBase.ProjectBuildB_StartDate = Now()
            VBase.ProjectBuildB_InfoCount = 0
            VBase.ProjectBuildB_InfoErrorCount = 0


            '=============================================================================================================建立NavigationPage
            Dim ProjectBuildB_TablePanel As New DevExpress.Utils.Layout.TablePanel
            VBase.ProjectBuildB_TablePanel = ProjectBuildB_TablePanel
            With ProjectBuildB_TablePanel
                .Appearance.BackColor = Color.FromArgb(148, 118, 204)
                .Appearance.BackColor2 = Color.FromArgb(148, 118, 204)
                .Dock = DockStyle.Top
                .Padding = New Padding(0, 0, 0, 3)
                .Size = New Size(100, 32)

                ' One row with relative height 1 fills the 32-pixel strip. The six columns each
                ' get relative width 1 inside the loop, so each takes a sixth of the width.
                .Rows.Add(New DevExpress.Utils.Layout.TablePanelRow)
                .Rows(0).Height = 1.0F
                .Rows(0).Style = DevExpress.Utils.Layout.TablePanelEntityStyle.Relative

                .Columns.Add(New DevExpress.Utils.Layout.TablePanelColumn)
                .Columns.Add(New DevExpress.Utils.Layout.TablePanelColumn)
                .Columns.Add(New DevExpress.Utils.Layout.TablePanelColumn)
                .Columns.Add(New DevExpress.Utils.Layout.TablePanelColumn)
                .Columns.Add(New DevExpress.Utils.Layout.TablePanelColumn)
                .Columns.Add(New DevExpress.Utils.Layout.TablePanelColumn)

                Dim MarqueeProgressBarControl As DevExpress.XtraEditors.MarqueeProgressBarControl = Nothing

                ' Each bar is created hidden and stopped; nothing in this method starts or shows
                ' them.
                For i = 0 To .Columns.Count - 1
                    MarqueeProgressBarControl = New DevExpress.XtraEditors.MarqueeProgressBarControl
                    ' Each name ends in the column index, 0 to 5, so each bar gets a distinct
                    ' name.
                    MarqueeProgressBarControl.Name = StringDecoder.DecodedText070 & i.ToString
                    MarqueeProgressBarControl.Dock = DockStyle.Fill
                    MarqueeProgressBarControl.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
                    MarqueeProgressBarControl.Margin = New System.Windows.Forms.Padding(0)
                    MarqueeProgressBarControl.Properties.MarqueeAnimationSpeed = 50
                    Try
                        ' Sets the width per column less 10; a page 900 wide gives 900 / 6 - 10 =
                        ' 140. Any exception is ignored and the default marquee width stays.
                        MarqueeProgressBarControl.Properties.MarqueeWidth = VBase.ProjectBuildB_NavigationPage.Width / .Columns.Count - 10
                    Catch ex As Exception
                    End Try


                    MarqueeProgressBarControl.BackColor = Color.Transparent

                    MarqueeProgressBarControl.Visible = False
                    MarqueeProgressBarControl.Properties.Stopped = True
                    MarqueeProgressBarControl.Properties.ShowTitle = True
                    MarqueeProgressBarControl.ForeColor = System.Drawing.Color.White
                    MarqueeProgressBarControl.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
                    .Columns(i).Width = 1.0F
                    .Columns(i).Style = DevExpress.Utils.Layout.TablePanelEntityStyle.Relative
                    .Controls.Add(MarqueeProgressBarControl)
                    ' Places the bar in row 0, column i, so bar i sits in column i.
                    .SetCell(MarqueeProgressBarControl, 0, i)
                Next
            End With

            VBase.ProjectBuildB_NavigationPage.Controls.Add(ProjectBuildB_TablePanel)

            '=============================================================================================================建立Gridview
            Dim ProjectBuildB_GridControl As New DevExpress.XtraGrid.GridControl
            VBase.ProjectBuildB_GridControl = ProjectBuildB_GridControl
            VBase.ProjectBuildB_NavigationPage.Controls.Add(ProjectBuildB_GridControl)
            ProjectBuildB_GridControl.Dock = DockStyle.Fill
            ProjectBuildB_GridControl.BringToFront()
            ProjectBuildB_GridControl.ViewCollection.Clear()

            Dim ProjectBuildB_Gridview As New DevExpress.XtraGrid.Views.Grid.GridView
            ProjectBuildB_GridControl.ViewCollection.Add(ProjectBuildB_Gridview)
            ProjectBuildB_GridControl.FocusedView = ProjectBuildB_Gridview
            ProjectBuildB_GridControl.MainView = ProjectBuildB_Gridview
            VBase.ProjectBuildB_Gridview = ProjectBuildB_Gridview
            ProjectBuildB_Gridview.Columns.Clear()

            ProjectBuildB_Gridview.RowHeight = 30
            ProjectBuildB_Gridview.RowSeparatorHeight = 0
            ProjectBuildB_Gridview.Appearance.Row.GradientMode = Drawing2D.LinearGradientMode.Horizontal
            ProjectBuildB_Gridview.FixedLineWidth = 0
            ProjectBuildB_Gridview.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
            ProjectBuildB_Gridview.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
            ProjectBuildB_Gridview.ViewCaptionHeight = 0
            ProjectBuildB_Gridview.OptionsBehavior.AutoPopulateColumns = True
            ProjectBuildB_Gridview.OptionsCustomization.AllowFilter = False
            ProjectBuildB_Gridview.OptionsCustomization.AllowGroup = False
            ProjectBuildB_Gridview.OptionsCustomization.AllowQuickHideColumns = False
            ProjectBuildB_Gridview.OptionsCustomization.AllowMergedGrouping = DevExpress.Utils.DefaultBoolean.False
            ProjectBuildB_Gridview.OptionsCustomization.AllowRowSizing = False
            ProjectBuildB_Gridview.OptionsMenu.EnableColumnMenu = False
            ProjectBuildB_Gridview.OptionsMenu.EnableFooterMenu = False
            ProjectBuildB_Gridview.OptionsMenu.EnableGroupPanelMenu = False
            ProjectBuildB_Gridview.OptionsMenu.ShowAutoFilterRowItem = False
            ProjectBuildB_Gridview.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.RowSelect
            ProjectBuildB_Gridview.OptionsMenu.ShowFooterItem = False
            ProjectBuildB_Gridview.OptionsBehavior.Editable = False
            ProjectBuildB_Gridview.OptionsView.ShowGroupPanel = False
            ProjectBuildB_Gridview.OptionsView.ShowVerticalLines = DevExpress.Utils.DefaultBoolean.False
            ProjectBuildB_Gridview.OptionsView.ShowHorizontalLines = DevExpress.Utils.DefaultBoolean.False
            ProjectBuildB_Gridview.OptionsView.ShowPreviewRowLines = DevExpress.Utils.DefaultBoolean.True

            ProjectBuildB_Gridview.OptionsView.ShowIndicator = False
            ProjectBuildB_Gridview.OptionsView.RowAutoHeight = False
            ' Odd rows get their own darker purple background, which alternates with the lighter
            ' Row colour.
            ProjectBuildB_Gridview.OptionsView.EnableAppearanceOddRow = True

            ProjectBuildB_Gridview.OptionsView.ShowColumnHeaders = False

            ProjectBuildB_Gridview.Appearance.HeaderPanel.ForeColor = Color.FromArgb(138, 104, 199)
            ProjectBuildB_Gridview.Appearance.Row.ForeColor = Color.FromArgb(138, 104, 199)
            ProjectBuildB_Gridview.Appearance.SelectedRow.ForeColor = Color.FromArgb(138, 104, 199)
            ProjectBuildB_Gridview.Appearance.FocusedCell.BackColor = Color.FromArgb(138, 104, 199)
            ProjectBuildB_Gridview.Appearance.FocusedCell.BackColor2 = Color.FromArgb(138, 104, 199)
            ProjectBuildB_Gridview.Appearance.FocusedCell.ForeColor = Color.White
            ProjectBuildB_Gridview.Appearance.Row.ForeColor = Color.White
            ProjectBuildB_Gridview.Appearance.Row.BackColor = Color.FromArgb(168, 138, 218)
            ProjectBuildB_Gridview.Appearance.Row.BackColor2 = Color.FromArgb(168, 138, 218)

            ProjectBuildB_Gridview.Appearance.SelectedRow.BackColor = Color.FromArgb(148, 118, 204)
            ProjectBuildB_Gridview.Appearance.SelectedRow.BackColor2 = Color.FromArgb(148, 118, 204)
            ProjectBuildB_Gridview.Appearance.FocusedRow.BackColor = Color.FromArgb(148, 118, 204)
            ProjectBuildB_Gridview.Appearance.FocusedRow.BackColor2 = Color.FromArgb(148, 118, 204)

            ProjectBuildB_Gridview.Appearance.OddRow.ForeColor = Color.White
            ProjectBuildB_Gridview.Appearance.OddRow.BackColor = Color.FromArgb(148, 118, 204)
            ProjectBuildB_Gridview.Appearance.OddRow.BackColor2 = Color.FromArgb(148, 118, 204)
            AddHandler ProjectBuildB_Gridview.RowStyle, AddressOf ProjectBuildB_NavigationPage_RowStyle

            ' Registers the page's table in the build-page info list under the same key string
            ' that the file-sync table uses.
            VBase.ProjectBuildB_InfoList.Add(New KeyValuePair(Of String, DataTable) _
                                               (StringDecoder.DecodeString160, New DataTable))

            Dim TablInf = VBase.ProjectBuildB_InfoListGet(StringDecoder.DecodeString160)
            ' A text column and a boolean flag; the flag is hidden below, so only the text column
            ' is shown.
            TablInf.Columns.Add(StringDecoder._3061, GetType(String))
            TablInf.Columns.Add(StringDecoder._1199, GetType(Boolean))
            VBase.ProjectBuildB_GridControl.DataSource = VBase.ProjectBuildB_InfoListGet(StringDecoder.DecodeString160).DefaultView
            ProjectBuildB_Gridview.RefreshData()
            ' Assigns a text editor carrying a 16x16 image to the text column, so each cell shows
            ' the apply icon beside its text; editing stays off, so the editor is used only for
            ' display.
            Dim SSSS = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
            SSSS.ContextImageOptions.Image = My.Resources.apply2_16x16
            ProjectBuildB_Gridview.Columns(StringDecoder._3061).ColumnEdit = SSSS

            ProjectBuildB_Gridview.Columns(StringDecoder._1199).Visible = False
            VBase.ProjectBuildB_Gridview.Columns(0).Caption = MultiLangDll.StringExtensions.Mu(StringDecoder._2573)

        Catch ex As Exception
            ' Any failure while building is logged and swallowed, so the page can be left partly
            ' built, for example with the marquee strip present but no grid.
            Mlog.WriteLog(StringDecoder._3142, ex, Qt.Config.TextLog.ShowLogType.Normal)

        End Try

    End Sub


End Class
