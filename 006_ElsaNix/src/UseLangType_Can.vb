' A form that reads every .resx file under the project configuration folder and shows each
' distinct data entry name in a read-only, searchable grid. Double-clicking a cell appends a sync
' rule to MConfig.ResxSynTypeList and refreshes the owning form passed to the constructor. The
' constructor binds the grid to VDataList and lays a progress panel over it. The Load handler
' shows the form, then runs the scan, which fills the list and hides the panel when it finishes.
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Localization
Imports ElsaNix.Qt.Config
Imports MultiLangDll

Public Class UseLangType_Can
    ''' <summary>
    ''' Owning form; the double-click handler refreshes its GridView2 and sets its vIsUpdate, so it
    ''' must not be Nothing.
    ''' </summary>
    Public VFrom As UseLangType = Nothing
    ''' <summary>
    ''' Grid data source filled by the scan; a plain List gives no change notification, so
    ''' RefreshData is called after filling.
    ''' </summary>
    Public VDataList As New List(Of FindItem_)
    Sub New(ByRef VFrom As UseLangType)
        Me.VFrom = VFrom
        InitializeComponent()
        ' GridLocalizer.Active is shared, so this localizer applies to every DevExpress grid in
        ' the process, not only this one.
        DevExpress.XtraGrid.Localization.GridLocalizer.Active = New MyGridViewLocalizer()
        GridControl2.Dock = DockStyle.Fill
        GridView2.OptionsBehavior.Editable = False
        GridView2.OptionsSelection.EnableAppearanceFocusedRow = True
        GridView2.OptionsSelection.EnableAppearanceFocusedCell = False
        ' Covers the grid while scanning; the Finally block of the scan hides it again.
        With ProgressPanel1
            .Parent = GridControl2
            .Dock = DockStyle.Fill
            .Visible = True
        End With
        GridControl2.DataSource = VDataList
        ' Column lookups depend on the columns created from the FindItem_ property names when the
        ' data source is bound.
        GridView2.Columns("FullName").Caption = ("全名称").Mu
        GridView2.Columns("VProperty").Caption = ("属性").Mu
        ' One editor instance serves both columns.
        Dim momo As New RepositoryItemTextEdit
        momo.ContextImageOptions.Image = My.Resources.editpagehf_16x16
        GridView2.Columns("FullName").ColumnEdit = momo
        GridView2.Columns("VProperty").ColumnEdit = momo
        GridView2.OptionsFind.FindNullPrompt = ("请输入查找内容").Mu
    End Sub
    Public Class FindItem_
        Public Property FullName As String = String.Empty
        Public Property VProperty As String = String.Empty
        Public Sub New()

        End Sub
        Public Sub New(FullName As String, VProperty As String)
            Me.FullName = FullName
            Me.VProperty = VProperty
        End Sub
    End Class
    Public Class MyGridViewLocalizer
        Inherits GridLocalizer
        ''' <summary>
        ''' Supplies texts for the four find-panel ids and defers every other id to the base
        ''' localizer.
        ''' </summary>
        Public Overrides Function GetLocalizedString(ByVal id As GridStringId) As String
            Select Case id
                Case GridStringId.FindControlFindButton
                    Return ("显示查找面板").Mu
                Case GridStringId.FindControlClearButton
                    Return ("清除").Mu
                Case GridStringId.FindControlFindNavigateForward
                    Return ("下一个查找项目").Mu
                Case GridStringId.FindControlFindNavigateBack
                    Return ("上一个查找项目").Mu
            End Select
            Return MyBase.GetLocalizedString(id)
        End Function
    End Class
    ''' <summary>
    ''' Tag "查找" toggles the find panel; tag "二维码" returns at once, and any other tag does nothing.
    ''' </summary>
    Private Sub MentItemClick(sender As Object, e As EventArgs)
        Dim VTag = CType(sender, DevExpress.Utils.Menu.DXMenuItem).Tag
        If VTag = ("二维码") Then
            Return
        ElseIf VTag = ("查找") Then
            If GridView2.IsFindPanelVisible Then
                GridView2.HideFindPanel()
            Else
                GridView2.ShowFindPanel()
            End If
        End If
    End Sub
    Private Sub ProjectResxSynLangProject()
        Try
            Dim VExe As String = IO.Path.GetDirectoryName(MConfig.GetProjectConfigFilePath)
            Dim VRetHs As New HashSet(Of String)
            Dim VUseLangList = MConfig.LangGenLang.Split(New String() {";"}, StringSplitOptions.RemoveEmptyEntries)
            ' Searches all subfolders recursively.
            Dim VFileList = IO.Directory.GetFiles(VExe, "*.resx", IO.SearchOption.AllDirectories)
            ' A single document is reused; each LoadXml replaces the previous file's content.
            Dim VRetT As New Xml.XmlDocument
            For Each VFile As String In VFileList
                ProgressPanel1.Description = IO.Path.GetFileName(VFile)
                Try
                    VRetT.LoadXml(IO.File.ReadAllText(VFile, System.Text.Encoding.UTF8))
                    For Each VNode As Xml.XmlNode In VRetT.DocumentElement.ChildNodes
                        If VNode.NodeType <> Xml.XmlNodeType.Element Then Continue For
                        If VNode.Name.ToLower <> ("data").ToLower() Then Continue For
                        ' A data element with no name attribute throws here; the inner Catch logs
                        ' the file and skips the rest of it, while rows already added stay.
                        Dim VName As String = VNode.Attributes("name").Value
                        Dim VPropery As String = String.Empty
                        ' The property is the text after the first dot, e.g. "Button1.Text" gives
                        ' "Text", "a.b.c" gives "b.c", and a name with no dot gives an empty
                        ' string.
                        If VName.IndexOf(".") > -1 Then
                            VPropery = VName.Substring(VName.IndexOf(".") + 1, VName.Length - VName.IndexOf(".") - 1)
                        End If
                        ' The set spans all files, so only the first occurrence of a name is
                        ' listed.
                        If VRetHs.Add(VName) Then
                            VDataList.Add(New FindItem_(VName, VPropery))
                        End If
                    Next
                Catch ex As Exception
                    Mlog.WriteLog(("解析文件出现错误!") & VFile, ex, TextLog.ShowLogType.Normal)
                End Try
                ' Lets the UI repaint the progress description between files.
                Application.DoEvents()
            Next
            GridView2.RefreshData()
        Catch ex As Exception
            Mlog.WriteLog(("出现错误!"), ex, TextLog.ShowLogType.Normal)
            Me.Close()
        Finally
            ProgressPanel1.Visible = False
        End Try
    End Sub
    Private Sub UseLangType_Can_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Shows the window before the synchronous scan so progress is visible during Load.
        Me.Show()
        ProjectResxSynLangProject()
    End Sub
    Private Sub GridView1_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles GridView2.PopupMenuShowing
        e.Allow = True
        ' Builds a fresh menu and adds a find item whose tag MentItemClick recognises.
        e.Menu = New DevExpress.XtraGrid.Menu.GridViewMenu(GridView2)
        Dim MenuItem_12 As DevExpress.Utils.Menu.DXMenuItem = Nothing
        MenuItem_12 = New DevExpress.Utils.Menu.DXMenuItem(("显示查找面板").Mu, New EventHandler(AddressOf MentItemClick), My.Resources.chartsshowlegend_16x16)
        MenuItem_12.Tag = ("查找")
        DirectCast(e.Menu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Add(MenuItem_12)
    End Sub
    Private Sub GridView2_DoubleClick(sender As Object, e As EventArgs) Handles GridView2.DoubleClick
        Try
            If GridView2.SelectedRowsCount <= 0 Then Return
            Dim VHit = GridView2.CalcHitInfo(Me.PointToClient(MousePosition))
            If Not VHit.InRowCell OrElse VHit.Column Is Nothing Then Return
            ' The rule text is the focused cell's display text.
            Dim VRow As String = GridView2.GetFocusedDisplayText
            ' FullName cells add a rule filtered by control full name; VProperty cells add one
            ' filtered by property name.
            If VHit.Column.FieldName = "FullName" Then
                MConfig.ResxSynTypeList.Add(New ResxSynTypeData(True, ResxSynTypeDataMode.AllSyn, VRow, ResxSynTypeFilterMode.ContrlFullName, False))
                VFrom.GridView2.RefreshData()
                ' Scrolls the owner's grid to its last row so the new rule is visible.
                VFrom.GridView2.TopRowIndex = VFrom.GridView2.RowCount - 1
            Else
                MConfig.ResxSynTypeList.Add(New ResxSynTypeData(True, ResxSynTypeDataMode.AllSyn, VRow, ResxSynTypeFilterMode.PropertyName, False))
                VFrom.GridView2.RefreshData()
                VFrom.GridView2.TopRowIndex = VFrom.GridView2.RowCount - 1
            End If
            VFrom.vIsUpdate = True
        Catch ex As Exception
            Mlog.WriteLog(("错误!"), ex, TextLog.ShowLogType.Normal)
        End Try
    End Sub
End Class
