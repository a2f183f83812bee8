' Shows a grid of resource files or languages to choose from, and adds the chosen rows to one of
' several association lists in MConfig, picked by the mode given at construction. Load stores the
' project directory and then calls Initial, which fills the grid in the way that suits the mode.
' Double-clicking adds the focused row, and the context menu can add all selected rows or toggle
' the find panel. Each add first checks BaseAssData for an existing entry with the same value, so
' no entry is added twice. After an add, the owner form's grid is usually scrolled to its last
' row.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Localization
Imports MultiLangDll
Imports ElsaNix.Qt.Config
Imports ElsaNix.QT.Computer

''' <summary>
''' Holds the grid that offers candidates to the owner form WinFormAssResx; the selected mode
''' decides both the grid's source and the MConfig list that receives additions.
''' </summary>
Public Class WinFormAssResx_ResxList
    ''' <summary>
    ''' Chosen once in the constructor; Initial, the double-click handler and the menu handler all
    ''' branch on it.
    ''' </summary>
    Private VListModeEnum As ListModeEnum = ListModeEnum.ProjectResx
    ''' <summary>
    ''' Owner form; its GridView1 is moved to its last row after additions.
    ''' </summary>
    Private VFrom As WinFormAssResx = Nothing
    ''' <summary>
    ''' Stays empty until the Load handler sets it, so the display-text handler and the
    ''' project-relative paths depend on Load running before any grid is filled.
    ''' </summary>
    Private VProjectDir As String = String.Empty
    ''' <summary>
    ''' VFrom and VListModeEnum must be stored before InitializeComponent, because the Load handler
    ''' reads the mode to choose how to fill the grid.
    ''' </summary>
    Sub New(ByRef VFrom As WinFormAssResx, VListModeEnum As ListModeEnum)
        Me.VFrom = VFrom
        Me.VListModeEnum = VListModeEnum

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        GridLocalizer.Active = New MyGridViewLocalizer
        GridView2.OptionsFind.FindNullPrompt = ("输入查找值").Mu
    End Sub
    ''' <summary>
    ''' ProjectResx fills the grid from the project's resx files, LangDirResx and BuildResx from
    ''' files under the language directory, and BuildLang and ThLang from the list of known
    ''' languages.
    ''' </summary>
    Public Enum ListModeEnum
        ProjectResx
        LangDirResx
        BuildLang
        BuildResx
        ThLang
    End Enum

    ''' <summary>
    ''' Replaces a few grid strings with localized text; any other id, including 189, falls through
    ''' to the DevExpress default.
    ''' </summary>
    Public Class MyGridViewLocalizer
        Inherits GridLocalizer

        Public Overrides Function GetLocalizedString(id As GridStringId) As String
            Select Case id
                Case CType(175, GridStringId)
                    Return ("06A9ppd0ibGN4vzD").Mu
                Case CType(187, GridStringId)
                    Return StringDecoder.DecodeText153().Mu
                Case CType(190, GridStringId)
                    Return StringDecoder.DecodedText049().Mu
                Case CType(188, GridStringId)
                    Return StringDecoder.DecodedText048().Mu
                Case CType(189, GridStringId)
            End Select
            Return MyBase.GetLocalizedString(id)
        End Function
    End Class

    ''' <summary>
    ''' Adds only the focused row, while the context menu adds every selected row; a duplicate makes
    ''' the handler exit before the owner grid is scrolled.
    ''' </summary>
    Private Sub GridView2_DoubleClick(sender As Object, e As EventArgs) Handles GridView2.DoubleClick
        Try
            If GridView2.SelectedRowsCount > 0 Then
                Dim Info As LanguageGen.GetProjectAllResxXmlFileName_Info = GridView2.GetFocusedRow()
                Select Case VListModeEnum
                    Case ListModeEnum.ProjectResx
                        ' Strips the project directory so that the stored value and the duplicate
                        ' check both use the path relative to the project.
                        Dim TempStr As String = Info.ResxFilePath.Replace(VProjectDir, String.Empty)
                        If BaseAssData.ResxAssItemIsExists(TempStr) Then Exit Sub
                        Dim ResxAssItem = New BaseAssData.ResxAssItem
                        ResxAssItem.VValue = Info.ResxFilePath.Replace(VProjectDir, String.Empty)
                        MConfig.ResxAssList.Add(ResxAssItem)
                    Case ListModeEnum.LangDirResx
                        Dim TempStr As String = Info.ResxFileName
                        If BaseAssData.ThAssItemIsExists(TempStr) Then Exit Sub
                        Dim ThResxAssItem = New BaseAssData.ThResxAssItem
                        ThResxAssItem.VValue = Info.ResxFileName
                        MConfig.ThResxAssList.Add(ThResxAssItem)
                    ' The language modes also store ResxFilePath in VLang, next to the name held
                    ' in VValue.
                    Case ListModeEnum.ThLang
                        Dim TempStr As String = Info.ResxFileName
                        If BaseAssData.ThLangAssItemIsExists(TempStr) Then Exit Sub
                        Dim ThLangAssItem = New BaseAssData.ThLangAssItem
                        ThLangAssItem.VValue = Info.ResxFileName
                        ThLangAssItem.VLang = Info.ResxFilePath
                        MConfig.ThLangAssList.Add(ThLangAssItem)
                    Case ListModeEnum.BuildResx
                        Dim TempStr As String = Info.ResxFileName
                        If BaseAssData.BuildResxAssItemIsExists(TempStr) Then Exit Sub
                        Dim BuildResxAssItem = New BaseAssData.BuildResxAssItem
                        BuildResxAssItem.VValue = Info.ResxFileName
                        MConfig.BuildResxAssList.Add(BuildResxAssItem)
                    Case ListModeEnum.BuildLang
                        Dim TempStr As String = Info.ResxFileName
                        If BaseAssData.BuildLangAssItemIsExists(TempStr) Then Exit Sub
                        Dim BuildLangAssItem = New BaseAssData.BuildLangAssItem
                        BuildLangAssItem.VValue = Info.ResxFileName
                        BuildLangAssItem.VLang = Info.ResxFilePath
                        MConfig.BuildLangAssList.Add(BuildLangAssItem)
                End Select
                ' Runs for every mode in this handler; it focuses and scrolls the owner form's
                ' grid to its last row.
                VFrom.GridView1.FocusedRowHandle = VFrom.GridView1.RowCount - 1
                VFrom.GridView1.TopRowIndex = VFrom.GridView1.RowCount - 1
            End If
        Catch ex As Exception
            ' Errors are only logged; the form stays open.
            Mlog.WriteLog(UTF8("KGSpLlM4KGT7cX0+"), ex, TextLog.ShowLogType.Normal)
        End Try
    End Sub

    ''' <summary>
    ''' Used for the BuildLang and ThLang modes; it builds one row per language from QtLang instead
    ''' of reading any files.
    ''' </summary>
    Private Sub InitialBuildLangResx(ByRef VProcess As ProgressBarControl)
        Try
            Dim VXmlFileList As New List(Of LanguageGen.GetProjectAllResxXmlFileName_Info)
            Dim AllLang As String() = QtLang.GetAllLangName
            For Each Item As String In AllLang
                ' The second argument joins the name found in VCurrentThreadLangList under the
                ' language's English name with the language name and its English name. If that
                ' lookup fails, the catch below closes the form.
                VXmlFileList.Add(New LanguageGen.GetProjectAllResxXmlFileName_Info(Item, BaseCommon.VCurrentThreadLangList.Item(QtLang.GetEnglishName(Item)) + UTF8("Ly8=") + Item + UTF8("LQ==") + QtLang.GetEnglishName(Item), String.Empty, String.Empty))
            Next

            GridControl2.DataSource = VXmlFileList
            For Each Item In GridView2.Columns
                Item.VisibleIndex = -1
            Next
            ' A hypertext label editor with an icon, not focusable, whose shown text is trimmed of
            ' the project directory by IsRegexIsRegexIgShow.
            Dim aaa As New RepositoryItemHypertextLabel
            aaa.AllowFocused = False
            aaa.ContextImageOptions.Image = My.Resources.addfile_16x16
            AddHandler aaa.CustomDisplayText, AddressOf IsRegexIsRegexIgShow
            GridView2.Columns(UTF8("VFileName")).ColumnEdit = aaa
            GridView2.Columns(UTF8("VFileName")).Caption = UTF8("6K+t6KiA5paH5Lu25ZCN56ew").Mu
            GridView2.Columns(UTF8("VFileName")).VisibleIndex = 0
        Catch ex As Exception
            Mlog.WriteLog(UTF8("KGSoyKdceLy6sTGDBJmNsY+4VNqNv2s8mbZ8n7V5Y+k="), ex, TextLog.ShowLogType.Normal)
            MsgBox(UTF8("JyxJN1DCkFQvODehSdyNv2s8mbZ8n7V5Y+nCkJZQwqA=").Mu, , String.Empty)
            ' On any failure while filling the grid, the error is logged, a message is shown and
            ' the dialog closes, so it never stays open half-filled.
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the default grid menu with a new one holding two items; MentItemClick tells them
    ''' apart only by their Tag values, so these tags must match the comparisons there.
    ''' </summary>
    Private Sub GridView1_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles GridView2.PopupMenuShowing
        e.Allow = True
        e.Menu = New DevExpress.XtraGrid.Menu.GridViewMenu(GridView2)
        Dim TempMenuItem As DevExpress.Utils.Menu.DXMenuItem = Nothing
        TempMenuItem = New DevExpress.Utils.Menu.DXMenuItem(("qbpm3qj1qsXNtNrz1qbV8g7/").Mu, AddressOf MentItemClick, My.Resources.chartsshowlegend_16x16)
        TempMenuItem.Tag = UTF8("KGSmnlGM")
        CType(e.Menu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Add(TempMenuItem)

        TempMenuItem = New DevExpress.Utils.Menu.DXMenuItem(("06A9ppd0ibGN4vzD").Mu, AddressOf MentItemClick, My.Resources.chartsshowlegend_16x16)
        TempMenuItem.Tag = UTF8("KGStpRK7lLg=")
        CType(e.Menu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Add(TempMenuItem)
    End Sub

    ''' <summary>
    ''' The form is shown before the grid is filled, and VProjectDir is set before Initial, because
    ''' the fill routines and the display-text handler strip that prefix.
    ''' </summary>
    Private Sub UseLangType_Can_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Show()
        VProjectDir = IO.Path.GetDirectoryName(MConfig.GetProjectConfigFilePath) & UTF8("Lw==")
        Initial()
    End Sub

    ''' <summary>
    ''' Used for the ProjectResx mode; it lists the resx files that LanguageGen finds for the
    ''' project configured in MConfig and shows the VXmlDisplayFilePath column.
    ''' </summary>
    Private Sub ProjectResxSynLangProject(ByRef VProcess As ProgressBarControl)
        Try
            Dim VXmlFileList As List(Of LanguageGen.GetProjectAllResxXmlFileName_Info) = LanguageGen.GetProjectAllResxXmlFileName(MConfig.GetProjectConfigFilePath, False)
            GridControl2.DataSource = VXmlFileList
            For Each Item In GridView2.Columns
                Item.VisibleIndex = -1
            Next
            Dim aaa As New RepositoryItemHypertextLabel
            aaa.AllowFocused = False
            aaa.ContextImageOptions.Image = My.Resources.addfile_16x16
            AddHandler aaa.CustomDisplayText, AddressOf IsRegexIsRegexIgShow
            GridView2.Columns(UTF8("VXmlDisplayFilePath")).ColumnEdit = aaa
            GridView2.Columns(UTF8("VXmlDisplayFilePath")).Caption = UTF8("6LWE5rqQ5paH5Lu2").Mu
            GridView2.Columns(UTF8("VXmlDisplayFilePath")).VisibleIndex = 0

        Catch ex As Exception
            Mlog.WriteLog(UTF8("KGSoyKdcpFfLKsisRjOCilIo4M49jaw/kWqSI7V5Y+nCkJZQwqA="), ex, TextLog.ShowLogType.Normal)
            MsgBox(UTF8("JyxJN1DCkFQvODehSdyNv2s8mbZ8n7V5Y+nCkJZQwqA=").Mu, , String.Empty)
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Sets the grid up as read-only, with the whole focused row highlighted and no single focused
    ''' cell, and then picks the fill routine for the mode. Two routines each serve two modes.
    ''' </summary>
    Private Sub Initial()
        GridControl2.Dock = DockStyle.Fill
        GridView2.OptionsBehavior.Editable = False
        GridView2.OptionsSelection.EnableAppearanceFocusedRow = True
        GridView2.OptionsSelection.EnableAppearanceFocusedCell = False
        Select Case VListModeEnum
            Case ListModeEnum.ProjectResx
                ProjectResxSynLangProject(ProgressBarControl1)
            Case ListModeEnum.LangDirResx
                InitialLangResx(ProgressBarControl1)
            Case ListModeEnum.BuildResx
                InitialLangResx(ProgressBarControl1)
            Case ListModeEnum.BuildLang
                InitialBuildLangResx(ProgressBarControl1)
            Case ListModeEnum.ThLang
                InitialBuildLangResx(ProgressBarControl1)
        End Select
    End Sub

    Private Sub IsRegexIsRegexIgShow(sender As Object, e As DevExpress.XtraEditors.Controls.CustomDisplayTextEventArgs)
        ' Replace removes every occurrence of VProjectDir, not only a leading one, and a value
        ' without it is shown unchanged. A null cell value would throw here.
        e.DisplayText = e.Value.ToString.Replace(VProjectDir, String.Empty)
    End Sub


    ''' <summary>
    ''' The first tag adds all selected rows to the list for the mode, skipping any whose value
    ''' already exists. The second tag toggles the find panel.
    ''' </summary>
    Private Sub MentItemClick(sender As Object, e As EventArgs)
        Dim VMenItem = CType(sender, DevExpress.Utils.Menu.DXMenuItem).Tag
        If VMenItem = UTF8("KGSmnlGM") Then
            Try
                Select Case VListModeEnum
                    Case ListModeEnum.ProjectResx
                        ' GetSelectedRows returns row handles; each one is turned into its bound
                        ' Info object with GetRow.
                        Dim rows As Integer() = GridView2.GetSelectedRows()
                        For Each RowHandle As Integer In rows
                            Dim Info As LanguageGen.GetProjectAllResxXmlFileName_Info = GridView2.GetRow(RowHandle)
                            Dim TempStr As String = Info.ResxFilePath.Replace(VProjectDir, String.Empty)
                            If BaseAssData.ResxAssItemIsExists(TempStr) Then
                                Continue For
                            End If
                            Dim ResxAssItem = New BaseAssData.ResxAssItem
                            ResxAssItem.VValue = Info.ResxFilePath.Replace(VProjectDir, String.Empty)
                            MConfig.ResxAssList.Add(ResxAssItem)
                            ' Scrolling happens inside the loop for ProjectResx and LangDirResx,
                            ' and not at all for the other modes in this handler.
                            VFrom.GridView1.FocusedRowHandle = VFrom.GridView1.RowCount - 1
                            VFrom.GridView1.TopRowIndex = VFrom.GridView1.RowCount - 1
                        Next
                    Case ListModeEnum.ThLang
                        Dim rows As Integer() = GridView2.GetSelectedRows()
                        For Each RowHandle As Integer In rows
                            Dim Info As LanguageGen.GetProjectAllResxXmlFileName_Info = GridView2.GetRow(RowHandle)
                            Dim TempStr As String = Info.ResxFileName
                            If BaseAssData.ThLangAssItemIsExists(TempStr) Then
                                Continue For
                            End If
                            Dim ThLangAssItem = New BaseAssData.ThLangAssItem
                            ThLangAssItem.VValue = Info.ResxFileName
                            ThLangAssItem.VLang = Info.ResxFilePath
                            MConfig.ThLangAssList.Add(ThLangAssItem)
                        Next
                    Case ListModeEnum.LangDirResx
                        Dim rows As Integer() = GridView2.GetSelectedRows()
                        For Each RowHandle As Integer In rows
                            Dim Info As LanguageGen.GetProjectAllResxXmlFileName_Info = GridView2.GetRow(RowHandle)
                            Dim TempStr As String = Info.ResxFileName
                            If BaseAssData.ThAssItemIsExists(TempStr) Then
                                Continue For
                            End If
                            Dim ThResxAssItem = New BaseAssData.ThResxAssItem
                            ThResxAssItem.VValue = TempStr
                            MConfig.ThResxAssList.Add(ThResxAssItem)
                            VFrom.GridView1.FocusedRowHandle = VFrom.GridView1.RowCount - 1
                            VFrom.GridView1.TopRowIndex = VFrom.GridView1.RowCount - 1
                        Next
                    Case ListModeEnum.BuildResx
                        Dim rows As Integer() = GridView2.GetSelectedRows()
                        For Each RowHandle As Integer In rows
                            Dim Info As LanguageGen.GetProjectAllResxXmlFileName_Info = GridView2.GetRow(RowHandle)
                            Dim TempStr As String = Info.ResxFileName
                            If BaseAssData.BuildResxAssItemIsExists(TempStr) Then
                                Continue For
                            End If
                            Dim BuildResxAssItem = New BaseAssData.BuildResxAssItem
                            BuildResxAssItem.VValue = Info.ResxFileName
                            MConfig.BuildResxAssList.Add(BuildResxAssItem)
                        Next
                    Case ListModeEnum.BuildLang
                        Dim rows As Integer() = GridView2.GetSelectedRows()
                        For Each RowHandle As Integer In rows
                            Dim Info As LanguageGen.GetProjectAllResxXmlFileName_Info = GridView2.GetRow(RowHandle)
                            Dim TempStr As String = Info.ResxFileName
                            If BaseAssData.BuildLangAssItemIsExists(TempStr) Then
                                Continue For
                            End If
                            Dim BuildLangAssItem = New BaseAssData.BuildLangAssItem
                            BuildLangAssItem.VValue = Info.ResxFileName
                            BuildLangAssItem.VLang = Info.ResxFilePath
                            MConfig.BuildLangAssList.Add(BuildLangAssItem)
                        Next
                End Select
            Catch ex As Exception
                ' An exception stops the loop, but items added before it remain in the MConfig
                ' lists.
                Mlog.WriteLog(UTF8("KGS5pZH5Lu22xgjrKMTG9"), ex, TextLog.ShowLogType.Normal)
            End Try
        ElseIf VMenItem = UTF8("KGStpRK7lLg=") Then
            If GridView2.IsFindPanelVisible Then
                GridView2.HideFindPanel()
            Else
                GridView2.ShowFindPanel()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Used for the LangDirResx and BuildResx modes; it collects matching files under the language
    ''' directory for each entry in MConfig.LangGenLang.
    ''' </summary>
    Private Sub InitialLangResx(ByRef VProcess As ProgressBarControl)
        Try
            Dim xmllist As New List(Of String)

            Const VLangGenDir As String = "/TempData/LangAss/LangDir"
            Dim ProectLangGenPath As String = MConfig.GetLangDirPath & VLangGenDir
            Dim filelist As String() = {}
            ' Empty entries are dropped, so an empty LangGenLang setting leaves the grid with no
            ' rows rather than failing.
            For Each Item As String In MConfig.LangGenLang.Split(New String() {UTF8("LA==")}, StringSplitOptions.RemoveEmptyEntries)
                ' The entry is appended straight to the base path, and the search covers
                ' subfolders. A missing directory makes GetFiles throw, which closes the form
                ' through the catch.
                filelist = IO.Directory.GetFiles(MConfig.GetLangDirPath & VLangGenDir & Item, UTF8("KgreythSNjsQ2nzpORXcXfg6iM="), IO.SearchOption.AllDirectories)
                xmllist.AddRange(filelist)
            Next
            Dim VXmlFileList As New List(Of LanguageGen.GetProjectAllResxXmlFileName_Info)
            For Each Item As String In xmllist
                ' The display path is the full path with the language directory base removed; for
                ' example, a file at base + "/de/a.resx" is listed as "/de/a.resx".
                VXmlFileList.Add(New LanguageGen.GetProjectAllResxXmlFileName_Info(Item, Item.Replace(ProectLangGenPath, String.Empty), String.Empty, String.Empty))
            Next

            GridControl2.DataSource = VXmlFileList
            For Each Item In GridView2.Columns
                Item.VisibleIndex = -1
            Next
            Dim aaa As New RepositoryItemHypertextLabel
            aaa.AllowFocused = False
            aaa.ContextImageOptions.Image = My.Resources.addfile_16x16
            AddHandler aaa.CustomDisplayText, AddressOf IsRegexIsRegexIgShow
            ' Unlike ProjectResx, these modes show the VFileName column.
            GridView2.Columns(UTF8("VFileName")).ColumnEdit = aaa
            GridView2.Columns(UTF8("VFileName")).Caption = UTF8("6LWE5rqQ5paH5Lu2").Mu
            GridView2.Columns(UTF8("VFileName")).VisibleIndex = 0

        Catch ex As Exception
            Mlog.WriteLog(UTF8("KGSoyKdcpFfLKsisRjOCilIo4M49jaw/kWqSI7V5Y+nCkJZQwqA="), ex, TextLog.ShowLogType.Normal)
            MsgBox(UTF8("JyxJN1DCkFQvODehSdyNv2s8mbZ8n7V5Y+nCkJZQwqA=").Mu, , String.Empty)
            Me.Close()
        End Try
    End Sub

End Class
