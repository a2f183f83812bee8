Imports BaseWSer
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.XtraTreeList.Localization
Imports DevExpress.XtraTreeList.Menu
Imports DevExpress.XtraTreeList.Nodes
Imports MultiLangDll
Imports NetConfig
Imports ElsaNix.MessageBoxHelper
Imports System.IO
Imports System.Text
Imports System.Threading
Imports ElsaNix.BaseConfig
Imports ElsaNix.BNServer.BuildServer
Imports ElsaNix.Qt
Imports ElsaNix.Qt.Config

Public Class WinFormFileCodeScan
    Public VDataList As New List(Of TreeItem)
    Public VIndex As Integer

    Public vDevSession As DevExpress.Xpo.Session
    Private VConfigBind As BaseDataBind
    ''' <summary>
    ''' Token shared by all result items of one run, renewed when a scan or an update starts.
    ''' </summary>
    Dim VResultToke As Date = Now
    Private vResultList As New List(Of WinFormFileCodeScan_ResultInfo.vItem)
    Public Sub Result_Add(VTile As String, VDesc As String)
        vResultList.Add(New WinFormFileCodeScan_ResultInfo.vItem(VTile, VDesc, VResultToke))
    End Sub
    ''' <summary>
    ''' Hands an array copy of the collected items to FileCodeScan_ResultData; nothing is saved when
    ''' the list is empty.
    ''' </summary>
    Public Sub Result_Save()
        If vResultList.Count > 0 Then
            Dim aArray As WinFormFileCodeScan_ResultInfo.vItem() = vResultList.ToArray
            FileCodeScan_ResultData.AddItem(aArray)
        End If
    End Sub
    ''' <summary>
    ''' Opens the results dialog only when results exist and the show option is on.
    ''' </summary>
    Public Sub Result_Show()
        If vResultList.Count > 0 Then
            If MConfig.FileCodeScan_IsShowScanHandlerResultInfo Then
                Dim VNewInfo As New WinFormFileCodeScan_ResultInfo(vResultList, Me)
                VNewInfo.Owner = Me
                VNewInfo.ShowDialog()
            End If
        End If
    End Sub

    ''' <summary>
    ''' While False, FormClosing cancels every close. Scan and update set it False and restore it
    ''' when they finish.
    ''' </summary>
    Public VIsAllowClose As Boolean = True
    Public Sub New()
        TreeListLocalizer.Active = New MyTreeListLocalizer()
        InitializeComponent()
        ' The dialog option implies the show option, otherwise Result_Show would show nothing.
        If MConfig.FileCodeScan_IsShowScanHandlerResultInfo_Dialog Then
            MConfig.FileCodeScan_IsShowScanHandlerResultInfo = True
        End If
        Me.Size = ElsaNix.MBaseFrom.Size
        ' The progress panel is placed on the tree so it covers it while work runs.
        ProgressPanel1.Parent = TreeList1
        ProgressPanel1.BringToFront()
        ProgressPanel1.Visible = False
        Dim VClass = New ElsaNix.QT.Form_.Panel.Panel_FormInAutoCenter(Me, Me.ProgressPanel1, Me)
        TreeList1.Nodes.Clear()
        TreeList1.DataSource = VDataList

        ' Parent links run from ParentID to Id; root entries have ParentID 0.
        TreeList1.ParentFieldName = "ParentID"
        TreeList1.KeyFieldName = "Id"
        TreeList1.ImageIndexFieldName = "ImageIndex"
        TreeList1.Columns(NameOf(TreeItem.ShowFileName)).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        TreeList1.Columns(NameOf(TreeItem.Content)).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        TreeList1.Columns(NameOf(TreeItem.CodeBlockContent)).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        TreeList1.OptionsBehavior.AllowRecursiveNodeChecking = True '允許遞歸檢查
        TreeList1.OptionsFind.FindNullPrompt = "Here you can enter text to search".Mu '这个属性设置可以设置搜索框里面的提示字符串.
        TreeList1.OptionsFind.ShowFindButton = True
        ' The find panel filters on the code block text only.
        TreeList1.OptionsFind.FindFilterColumns = NameOf(TreeItem.CodeBlockContent)

        '排序
        TreeList1.Columns(NameOf(TreeItem.ImageIndex)).SortIndex = 0
        TreeList1.Columns(NameOf(TreeItem.CodeRowContentStrat)).SortIndex = 1
        TreeList1.Columns(NameOf(TreeItem.ShowFileName)).SortIndex = 2


        VConfigBind = New BaseDataBind(Me, MConfig, Nothing, Nothing, Nothing)
        PopupContainerControl1.Parent = Me
        PopupContainerControl1.BringToFront()
        TreeList1.RefreshDataSource()
        TreeList1.ExpandAll()

    End Sub

    Public Class ShowInfo

    End Class
    ''' <summary>
    ''' One per file to update: the import insert point and the selected matches in list order.
    ''' </summary>
    Public Class UpFileItem
        Public NameSpaceLastLocation As Integer = 0
        Public ContentList As New List(Of UpFileItemContent)
    End Class

    Public Class UpFileItemContent
        Public Property StartLocation As Integer = 0
        Public Property ContentLenght As Integer = 0
        Public Property Content As String = String.Empty
        Public Property CodeRowContentStrat As Integer = 0
        Public Property CodeRowContentLenght As Integer = 0
        Public Property CodeRowContent As String = String.Empty
        Public Property CodeBlockContent As String = String.Empty
        Public Property Encode_CodePage As Integer = 0
        Public Sub New()
        End Sub
        ''' <summary>
        ''' Text arguments come first, then positions, unlike the property order.
        ''' </summary>
        Public Sub New(Content As String, CodeRowContent As String, CodeBlockContent As String, StartLocation As Integer, ContentLenght As Integer, CodeRowContentStrat As Integer, CodeRowContentLenght As Integer, Encode_CodePage As Integer)
            Me.Content = Content
            Me.CodeBlockContent = CodeBlockContent
            Me.StartLocation = StartLocation
            Me.ContentLenght = ContentLenght
            Me.CodeRowContentStrat = CodeRowContentStrat
            Me.CodeRowContentLenght = CodeRowContentLenght
            Me.CodeRowContent = CodeRowContent
            Me.Encode_CodePage = Encode_CodePage
        End Sub

    End Class

    Public Class TreeItem
        Dim VForm As WinFormFileCodeScan = Nothing
        Public Property ParentID As Integer = 0
        Public Property Id As Integer = 0
        Public Property IsSelect As Boolean = True
        Public Property ImageIndex As Integer = 1
        Public Property FileCount As Integer = 0
        ''' <summary>
        ''' File nodes (1, 2) show their name and match count. Other folders also show their direct
        ''' child count, as in "src (2,5个!)". Matches show the start padded to five and the length
        ''' less 2: start 42 and length 12 give "&lt;42   ,长度:10". Lengths below 2 are shown
        ''' unchanged.
        ''' </summary>
        Public ReadOnly Property ShowFileName As String
            Get
                If IsFolder Then
                    If ImageIndex = 1 Or ImageIndex = 2 Then
                        Return FileName & " (" & FileCount.ToString & "个!)"
                    Else
                        Dim VFileCount As String = String.Empty
                        Dim VChildCount As TreeListNode = VForm.TreeList1.FindNodeByKeyID(Id)
                        If Not IsNothing(VChildCount) Then
                            VFileCount = VChildCount.Nodes.Count.ToString & ","
                        End If
                        Return FileName & " (" & VFileCount & FileCount.ToString & "个!)"
                    End If
                Else
                    Dim ContentLen As Integer = 0
                    Integer.TryParse(ContentLenght, ContentLen)
                    If ContentLen >= 2 Then
                        ContentLen -= 2
                    End If
                    Return "<" & VStratLocation.ToString.PadRight(5, " ") & ",长度:" & ContentLen.ToString
                End If
            End Get
        End Property
        Public Property FileName As String = String.Empty
        Public Property IsFolder As Boolean = False
        Public Property FillPath As String = String.Empty
        Public Property VStratLocation As Integer = 0
        Public Property ContentLenght As Integer = 0
        Public Property Content As String = String.Empty
        Public Property CodeRowContentStrat As Integer = 0
        Public Property CodeRowContentLenght As Integer = 0
        Public Property CodeRowContent As String = String.Empty
        Public Property CodeBlockContent As String = String.Empty
        Public Property NameSpaceLastLocation As Integer = 0
        Public Property Encode_CodePage As Integer = 0

        ''' <summary>
        ''' Ids come from the form's VIndex, which is raised before use. The first Id is 1, so 0
        ''' stays free as the ParentID of root nodes. VIndex is never reset, so Ids stay unique
        ''' across scans.
        ''' </summary>
        Public Sub New(ByRef vWinForm As WinFormFileCodeScan)
            VForm = vWinForm
            VForm.VIndex += 1
            Id = VForm.VIndex
        End Sub
        ''' <summary>
        ''' Builds a match entry and any missing folder nodes above it. RowLocation becomes the
        ''' start offset and ColLocation the length; both are converted from text, so non-numeric
        ''' input throws.
        ''' </summary>
        Public Sub New(ByRef vWinForm As WinFormFileCodeScan, FillPath As String, RowLocation As String, ColLocation As String, Content As String, CodeBlockContent As String, NameSpaceLastLocation As String, CodeRowContentStrat As Integer, CodeRowContentLenght As Integer, CodeRowContent As String, Encode_CodePage As Integer)
            VForm = vWinForm
            Me.FillPath = FillPath
            VStratLocation = RowLocation
            ContentLenght = ColLocation
            Me.Content = Content
            Me.CodeBlockContent = CodeBlockContent
            Me.NameSpaceLastLocation = NameSpaceLastLocation
            Me.CodeRowContentStrat = CodeRowContentStrat
            Me.CodeRowContentLenght = CodeRowContentLenght
            Me.CodeRowContent = CodeRowContent
            Me.Encode_CodePage = Encode_CodePage

            VForm.VIndex += 1
            Id = VForm.VIndex
            FileName = IO.Path.GetFileName(FillPath)
            Dim VFilePathIndex As Integer = 0

            ' 1 and 2 give the file icons and make ShowFileName show the plain count. Any other
            ' suffix leaves the file node at 0, shown like a folder.
            If FillPath.ToLower.EndsWith(VbEndString) Then
                VFilePathIndex = 1
            ElseIf FillPath.ToLower.EndsWith(CSharpEndString) Then
                VFilePathIndex = 2
            End If

            ' Matches use image 3, which the sort places after folders and files.
            ImageIndex = 3
            Dim VFilePath As String = IO.Path.GetDirectoryName(FillPath)
            ' The project directory is cut out of the path. A file outside it keeps its whole
            ' directory, so its drive becomes a root folder.
            VFilePath = VFilePath.Replace(IO.Path.GetDirectoryName(MConfig.GetProjectConfigFilePath), String.Empty)
            Dim VFilePathDim() As String = VFilePath.Split(New String() {"\"}, System.StringSplitOptions.RemoveEmptyEntries)
            Dim VDim As List(Of String) = VFilePathDim.ToList
            ' The file name is the last segment, so the chain ends in a file node and the match
            ' hangs under it.
            VDim.Add(IO.Path.GetFileName(FillPath))
            VFilePathDim = VDim.ToArray
            If VFilePathDim.Count > 0 Then
                Dim VTmepID As Integer = -1
                Dim vTmepNode As TreeItem = Nothing
                Dim VFinde As Boolean = False
                Dim n As Integer = 0
                ' Example: project in C:\P and a match in C:\P\src\a.x give the segments "src" and
                ' "a.x". The first match creates root "src" (image 0) and child "a.x", each with
                ' FileCount 1. A second match in that file finds both and raises them to 2.
                ' FileCount therefore counts the matches below a node.
                For Each vItem As String In VFilePathDim
                    n += 1
                    VFinde = False
                    For Each VItemModel As TreeItem In VForm.VDataList
                        ' At the first segment only root folders (ParentID 0) match; below that,
                        ' only a child of the folder found last.
                        If VTmepID = -1 Then
                            If VItemModel.FileName = vItem AndAlso VItemModel.IsFolder AndAlso VItemModel.ParentID = 0 Then
                                VTmepID = VItemModel.Id
                                VFinde = True
                                VItemModel.FileCount += 1
                                Exit For
                            End If
                        Else
                            If VItemModel.ParentID = VTmepID AndAlso VItemModel.FileName = vItem AndAlso VItemModel.IsFolder Then
                                VFinde = True
                                VTmepID = VItemModel.Id
                                VItemModel.FileCount += 1
                                Exit For
                            End If
                        End If
                    Next

                    ' A new node for the last segment takes the file's image index; earlier
                    ' segments are plain folders (0). Its FillPath is this match's path.
                    If VTmepID = -1 Then
                        vTmepNode = New TreeItem(vWinForm)
                        vTmepNode.IsFolder = True
                        vTmepNode.ParentID = 0
                        vTmepNode.FileName = vItem
                        vTmepNode.ImageIndex = 0
                        vTmepNode.FillPath = FillPath
                        If n = VFilePathDim.Count Then
                            vTmepNode.ImageIndex = VFilePathIndex
                        End If
                        vTmepNode.FileCount += 1
                        VForm.VDataList.Add(vTmepNode)
                        VTmepID = vTmepNode.Id
                        VFinde = True
                    End If
                    If Not VFinde Then
                        vTmepNode = New TreeItem(vWinForm)
                        vTmepNode.IsFolder = True
                        vTmepNode.ParentID = VTmepID
                        vTmepNode.FileName = vItem
                        vTmepNode.ImageIndex = 0
                        vTmepNode.FillPath = FillPath
                        If n = VFilePathDim.Count Then
                            vTmepNode.ImageIndex = VFilePathIndex
                        End If
                        vTmepNode.FileCount += 1
                        VForm.VDataList.Add(vTmepNode)
                        VTmepID = vTmepNode.Id
                    End If
                Next
                ParentID = VTmepID
            Else
                ParentID = 0
            End If
        End Sub
    End Class
    ''' <summary>
    ''' Replaces the two find-panel button captions; every other string keeps the library text.
    ''' </summary>
    Public Class MyTreeListLocalizer
        Inherits TreeListLocalizer

        Public Overrides Function GetLocalizedString(ByVal id As TreeListStringId) As String
            Select Case id
                Case TreeListStringId.FindControlFindButton
                    Return "查找下一个".Mu
                Case TreeListStringId.FindControlClearButton
                    Return "清空搜索内容".Mu
                Case Else
                    Return MyBase.GetLocalizedString(id)
            End Select
        End Function
    End Class

    Private Sub WinFormFileCodeScan_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Not VIsAllowClose Then
            e.Cancel = True
            Exit Sub
        End If
    End Sub
    Public Sub MentTootip(ByRef VItem As DevExpress.Utils.Menu.DXMenuItem, Content As String)
        Dim ToolTip As New DevExpress.Utils.SuperToolTip
        Dim VSetupArgs As New DevExpress.Utils.SuperToolTipSetupArgs()
        VSetupArgs.Title.Text = "Guide title"
        VSetupArgs.Contents.Text = "Guide content."
        VSetupArgs.Contents.ImageOptions.Image = My.Resources.about_16x16
        ToolTip.Setup(VSetupArgs)
        VItem.SuperTip = ToolTip
    End Sub
    Private Sub SimpleButton5_Click(sender As Object, e As EventArgs) Handles SimpleButton5.Click
        Dim FileScanAss As New WinFormAssResx(WinFormAssResx.AssModeEnum.FileScanAss, False)
        FileScanAss.ShowDialog(Me)
    End Sub
    Private Sub WinFormFileCodeScan_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The result session is opened on the thread pool, so loading the form does not wait for
        ' it.
        ThreadPool.QueueUserWorkItem(Sub() FileCodeScan_ResultData.GetIniSession())

    End Sub
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Adds the selected entries to the exclusion list, skipping folders (image 0) and values
    ''' already present. The config is saved and success is shown even when nothing new was added.
    ''' </summary>
    Public Sub AddAss(Mode As NetConfig.FileScanAssModeEnum)
        If TreeList1.Selection.Count <= 0 Then
            Exit Sub
        End If
        Try
            ' The trailing backslash keeps relative paths free of a leading separator: C:\P\ and
            ' C:\P\src\a.x give src\a.x.
            Dim VRootPath As String = IO.Path.GetDirectoryName(MConfig.GetProjectConfigFilePath) & "\"
            Dim VAddCount As Integer = 0
            Dim VTreeItem As TreeItem = Nothing
            Dim VAssStr As String = String.Empty
            For Each VNode As TreeListNode In TreeList1.Selection
                VTreeItem = VDataList.Item(VNode.Id)
                If VTreeItem.ImageIndex = 0 Then
                    Continue For
                End If
                Select Case Mode
                    Case NetConfig.FileScanAssModeEnum.FileName
                        VAssStr = IO.Path.GetFileName(VTreeItem.FillPath)
                    Case NetConfig.FileScanAssModeEnum.Content
                        ' File nodes carry no scanned content, so their file name is used instead.
                        If VTreeItem.ImageIndex = 1 Or VTreeItem.ImageIndex = 2 Then
                            VAssStr = IO.Path.GetFileName(VTreeItem.FillPath)
                        Else
                            VAssStr = VTreeItem.Content
                        End If
                    Case NetConfig.FileScanAssModeEnum.RelativeFilePath
                        VAssStr = VTreeItem.FillPath.Replace(VRootPath, String.Empty)
                End Select
                If BaseAssData.FileScanAssItemIsExists(Mode, VAssStr) Then
                    Continue For
                End If
                VAddCount += 1
                MConfig.FileScanAssList.Add(New NetConfig.FileScanAssItem(Mode, VAssStr))
            Next
            MConfig.SaveConfig()
            MessageBoxHelper.Show_(VErrorMsgID_成功.Mu, MsgBoxStyle.OkOnly, String.Empty, Nothing)
        Catch ex As Exception
            Mlog.WriteLog("添加到排除列表时发生异常", ex, TextLog.ShowLogType.Normal)
            MessageBoxHelper.Show_(VErrorMsgID_失败.Mu, MsgBoxStyle.OkOnly, String.Empty, Nothing)
        End Try
    End Sub

    Private Sub TreeList1_PopupMenuShowing(sender As Object, e As DevExpress.XtraTreeList.PopupMenuShowingEventArgs) Handles TreeList1.PopupMenuShowing
        e.Allow = True
        Dim VItem As DevExpress.Utils.Menu.DXMenuItem = Nothing
        e.Menu = New DevExpress.XtraTreeList.Menu.TreeListMenu(TreeList1)

        VItem = New DevExpress.Utils.Menu.DXMenuItem("全选".Mu, AddressOf MentItemClick, My.Resources.chartsshowlegend_16x16)
        VItem.Tag = "Check_All"
        DirectCast(e.Menu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Add(VItem)

        VItem = New DevExpress.Utils.Menu.DXMenuItem("全不选".Mu, AddressOf MentItemClick, My.Resources.chartsshowlegend_16x16)
        VItem.Tag = "UnCheck_All"
        DirectCast(e.Menu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Add(VItem)

        VItem = New DevExpress.Utils.Menu.DXMenuItem("选中所有".Mu, AddressOf MentItemClick, My.Resources.chartsshowlegend_16x16)
        VItem.BeginGroup = True
        VItem.Tag = "Check_Select_All"
        DirectCast(e.Menu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Add(VItem)

        VItem = New DevExpress.Utils.Menu.DXMenuItem("全不选".Mu, AddressOf MentItemClick, My.Resources.chartsshowlegend_16x16)
        VItem.Tag = "Check_Select_None"
        DirectCast(e.Menu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Add(VItem)

        VItem = New DevExpress.Utils.Menu.DXMenuItem("查看文件".Mu, AddressOf MentItemClick, My.Resources.chartsshowlegend_16x16)
        VItem.BeginGroup = True
        VItem.Tag = "LookFile"
        DirectCast(e.Menu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Add(VItem)

        Dim subMenu As New DevExpress.XtraTreeList.Menu.TreeListMenu(TreeList1) With {.BeginGroup = True, .Caption = "展开显示".Mu}
        subMenu.ImageOptions.Image = My.Resources.chartsshowlegend_16x16

        VItem = New DevExpress.Utils.Menu.DXMenuItem("展开所有".Mu, AddressOf MentItemClick, My.Resources.chartsshowlegend_16x16)
        VItem.Tag = "ExpandAll"
        DirectCast(subMenu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Add(VItem)
        VItem = New DevExpress.Utils.Menu.DXMenuItem("收拢显示".Mu, AddressOf MentItemClick, My.Resources.chartsshowlegend_16x16)
        VItem.Tag = "ExpandAll_All"
        DirectCast(subMenu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Add(VItem)
        DirectCast(e.Menu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Add(subMenu)

        subMenu = New DevExpress.XtraTreeList.Menu.TreeListMenu(TreeList1) With {.Caption = "收拢".Mu}
        subMenu.ImageOptions.Image = My.Resources.chartsshowlegend_16x16

        VItem = New DevExpress.Utils.Menu.DXMenuItem("收拢所选".Mu, AddressOf MentItemClick, My.Resources.chartsshowlegend_16x16)
        VItem.Tag = "CollapseAll"
        DirectCast(subMenu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Add(VItem)
        VItem = New DevExpress.Utils.Menu.DXMenuItem("全部收拢".Mu, AddressOf MentItemClick, My.Resources.chartsshowlegend_16x16)
        VItem.Tag = "CollapseAll_All"
        DirectCast(subMenu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Add(VItem)
        DirectCast(e.Menu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Add(subMenu)

        VItem = New DevExpress.Utils.Menu.DXMenuItem("查找".Mu, AddressOf MentItemClick, My.Resources.chartsshowlegend_16x16)
        VItem.BeginGroup = True
        VItem.Tag = "Find"
        DirectCast(e.Menu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Add(VItem)

        subMenu = New DevExpress.XtraTreeList.Menu.TreeListMenu(TreeList1) With {.BeginGroup = True, .Caption = "全部添加为(ResX文件翻译排除列表中)".Mu}
        subMenu.ImageOptions.Image = My.Resources.chartsshowlegend_16x16

        VItem = New DevExpress.Utils.Menu.DXMenuItem("文件名".Mu, AddressOf MentItemClick, My.Resources.chartsshowlegend_16x16)
        VItem.Tag = "AddAss_FileName"
        DirectCast(subMenu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Add(VItem)
        VItem = New DevExpress.Utils.Menu.DXMenuItem("扫描内容".Mu, AddressOf MentItemClick, My.Resources.chartsshowlegend_16x16)
        VItem.Tag = "AddAss_Context"
        DirectCast(subMenu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Add(VItem)
        VItem = New DevExpress.Utils.Menu.DXMenuItem("相对文件路径".Mu, AddressOf MentItemClick, My.Resources.chartsshowlegend_16x16)
        VItem.Tag = "AddAss_RelativePath"
        DirectCast(subMenu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Add(VItem)
        DirectCast(e.Menu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Add(subMenu)


        subMenu = New DevExpress.XtraTreeList.Menu.TreeListMenu(TreeList1) With {.BeginGroup = True, .Caption = "复制".Mu}
        subMenu.ImageOptions.Image = My.Resources.chartsshowlegend_16x16

        VItem = New DevExpress.Utils.Menu.DXMenuItem("复制文件名".Mu, AddressOf MentItemClick, My.Resources.chartsshowlegend_16x16)
        VItem.Tag = "Copy_FileName"
        DirectCast(subMenu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Add(VItem)
        VItem = New DevExpress.Utils.Menu.DXMenuItem("复制位置".Mu, AddressOf MentItemClick, My.Resources.chartsshowlegend_16x16)
        VItem.Tag = "Copy_StratLocation"
        DirectCast(subMenu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Add(VItem)
        VItem = New DevExpress.Utils.Menu.DXMenuItem("复制内容".Mu, AddressOf MentItemClick, My.Resources.chartsshowlegend_16x16)
        VItem.Tag = "Copy_Content"
        DirectCast(subMenu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Add(VItem)
        VItem = New DevExpress.Utils.Menu.DXMenuItem("复制代码块".Mu, AddressOf MentItemClick, My.Resources.chartsshowlegend_16x16)
        VItem.Tag = "Copy_CodeBlockContent"
        DirectCast(subMenu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Add(VItem)
        VItem = New DevExpress.Utils.Menu.DXMenuItem("复制文件路径".Mu, AddressOf MentItemClick, My.Resources.chartsshowlegend_16x16)
        VItem.Tag = "Copy_FilePath"
        DirectCast(subMenu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Add(VItem)
        DirectCast(e.Menu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Add(subMenu)


        subMenu = New DevExpress.XtraTreeList.Menu.TreeListMenu(TreeList1) With {.BeginGroup = True, .Caption = "保存".Mu}
        subMenu.ImageOptions.Image = My.Resources.chartsshowlegend_16x16

        VItem = New DevExpress.Utils.Menu.DXMenuItem("另存为TXT文件".Mu, AddressOf MentItemClick, My.Resources.chartsshowlegend_16x16)
        VItem.Tag = "SaveTxt"
        DirectCast(subMenu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Add(VItem)
        VItem = New DevExpress.Utils.Menu.DXMenuItem("另存为Excel文件".Mu, AddressOf MentItemClick, My.Resources.chartsshowlegend_16x16)
        VItem.Tag = "SaveXls"
        DirectCast(subMenu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Add(VItem)
        DirectCast(e.Menu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Add(subMenu)


        subMenu = New DevExpress.XtraTreeList.Menu.TreeListMenu(TreeList1) With {.BeginGroup = True, .Caption = "打开".Mu}
        subMenu.ImageOptions.Image = My.Resources.chartsshowlegend_16x16

        VItem = New DevExpress.Utils.Menu.DXMenuItem("打开方式:系统.Net程序".Mu, AddressOf MentItemClick, My.Resources.chartsshowlegend_16x16)
        VItem.Tag = "OpenFile"
        DirectCast(subMenu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Add(VItem)
        DirectCast(e.Menu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Add(subMenu)

    End Sub

    Private Sub TreeList1_MouseDown(sender As Object, e As MouseEventArgs) Handles TreeList1.MouseDown
        Try
            Dim tree As TreeList = TryCast(sender, TreeList)
            Dim vHit = tree.CalcHitInfo(e.Location)
            If vHit.InRowCell Then
                ' A left double-click on a cell opens the viewer for the first selected entry.
                If e.Clicks = 2 AndAlso e.Button = MouseButtons.Left Then
                    LookFile()
                End If
            End If
        Catch ex As Exception
            Mlog.WriteLog("@@@@", ex, TextLog.ShowLogType.Normal)
        End Try
    End Sub
    ''' <summary>
    ''' Adds the number of leaf nodes below VNode to vCount; the caller sets the starting value.
    ''' </summary>
    Public Sub GetNodeCount(ByRef VNode As TreeListNode, ByRef vCount As Integer)
        For Each vItem As TreeListNode In VNode.Nodes
            If vItem.Nodes.Count <= 0 Then
                vCount += 1
            End If
            GetNodeCount(vItem, vCount)
            Application.DoEvents()
        Next
    End Sub
    Private Sub MentItemClick(sender As Object, e As EventArgs)
        Dim VTag = DirectCast(sender, DevExpress.Utils.Menu.DXMenuItem).Tag
        Select Case VTag
            Case "Check_All"
                ' These two items act on the highlighted rows and their subtrees. The
                ' "Check_Select_*" items act on every root, and so on the whole tree.
                For Each vTreeListNode As TreeListNode In TreeList1.Selection
                    vTreeListNode.Checked = True
                    SetNodeCheck(vTreeListNode, True)
                Next

            Case "UnCheck_All"
                For Each vTreeListNode As TreeListNode In TreeList1.Selection
                    vTreeListNode.Checked = False
                    SetNodeCheck(vTreeListNode, False)
                Next
            Case "Check_Select_All"
                For Each vTreeListNode As TreeListNode In TreeList1.Nodes
                    vTreeListNode.Checked = True
                    SetNodeCheck(vTreeListNode, True)
                Next
            Case "Check_Select_None"
                For Each vTreeListNode As TreeListNode In TreeList1.Nodes
                    vTreeListNode.Checked = False
                    SetNodeCheck(vTreeListNode, False)
                Next
            Case "LookFile"
                LookFile()
            Case "ExpandAll"
                For Each vTreeListNode As TreeListNode In TreeList1.Selection
                    vTreeListNode.ExpandAll()
                Next
            Case "CollapseAll"
                For Each vTreeListNode As TreeListNode In TreeList1.Selection
                    vTreeListNode.CollapseAll()
                Next
            Case "ExpandAll_All"
                TreeList1.ExpandAll()
            Case "CollapseAll_All"
                TreeList1.CollapseAll()
            Case "Copy_FileName"
                Copy(0)
            Case "Copy_StratLocation"
                Copy(1)
            Case "Copy_Content"
                Copy(2)
            Case "Copy_CodeBlockContent"
                Copy(3)
            Case "Copy_FilePath"
                Copy(4)
            Case "Find"
                If TreeList1.IsFindPanelVisible Then
                    TreeList1.HideFindPanel()
                Else
                    TreeList1.ShowFindPanel()
                End If
            Case "SaveXls"
                Try
                    Dim VFileName = BaseCommon.SaveFileDialog("Excel文件|*.xls", String.Empty, Now.ToString("yyyyMMdd_HHmmss"))
                    If String.IsNullOrWhiteSpace(VFileName) Then
                        Exit Sub
                    End If
                    TreeList1.ExportToXls(VFileName)
                Catch ex As Exception

                End Try
            Case "SaveTxt"
                Try
                    Dim VFileName = BaseCommon.SaveFileDialog("文本文件(*.txt)|*.txt", String.Empty, Now.ToString("yyyyMMdd_HHmmss"))
                    If String.IsNullOrWhiteSpace(VFileName) Then
                        Exit Sub
                    End If
                    TreeList1.ExportToText(VFileName)
                Catch ex As Exception

                End Try
            Case "OpenFile"
                If TreeList1.Selection.Count < 0 Then
                    Exit Sub
                End If
                Try
                    System.Diagnostics.Process.Start("Notepad.Exe", "" & VDataList.Item(TreeList1.Selection.First.Id).FillPath)
                Catch ex As Exception
                End Try
            Case "AddAss_FileName"
                AddAss(NetConfig.FileScanAssModeEnum.FileName)
            Case "AddAss_Context"
                AddAss(NetConfig.FileScanAssModeEnum.Content)
            Case "AddAss_RelativePath"
                AddAss(NetConfig.FileScanAssModeEnum.RelativeFilePath)
        End Select
    End Sub

    ''' <summary>
    ''' Sets every descendant; VNode itself is set by the caller.
    ''' </summary>
    Public Sub SetNodeCheck(ByRef VNode As TreeListNode, VTreu As Boolean)
        For Each vItem As TreeListNode In VNode.Nodes
            vItem.Checked = VTreu
            SetNodeCheck(vItem, VTreu)
        Next
    End Sub

    Private Sub LookFile()
        If TreeList1.Selection.Count <= 0 Then
            Exit Sub
        End If
        Try
            Dim VFirstItem = VDataList.Item(TreeList1.Selection.First.Id)
            Dim VRow As Object = TreeList1.GetRow(TreeList1.Selection.First.Id)
            If VFirstItem.IsFolder Then
                Return
            End If
            ' File nodes also have IsFolder set, so only match entries reach the viewer.
            Dim VResult = New WinFormFileCodeScan_FileContent(VFirstItem)
            VResult.ShowDialog(Me)

            If Not VResult.VIsUpdate Then
                Return
            End If
            Dim vList As New List(Of String)
            vList.Add(VFirstItem.FillPath)
            ' Collects every match of the viewed file, not only the one that was opened.
            Dim VItemList = New List(Of TreeItem)
            For Each VItem As TreeItem In VDataList
                If VItem.IsFolder Then
                    Continue For
                End If
                If vList.Contains(VItem.FillPath) Then
                    VItemList.Add(VItem)
                End If
            Next
            Dim VTmepNode As TreeListNode = Nothing
            For Each VItem As TreeItem In VItemList
                VTmepNode = TreeList1.FindNodeByKeyID(VItem.Id)
                ' Walk up from each match and lower FileCount on every ancestor before any node is
                ' deleted.
                VTmepNode = VTmepNode.ParentNode
                While Not IsNothing(VTmepNode)
                    VDataList.Item(VTmepNode.Id).FileCount -= 1
                    VTmepNode = VTmepNode.ParentNode
                End While
            Next
            For Each VItem As TreeItem In VItemList
                TreeList1.DeleteNode(TreeList1.FindNodeByKeyID(VItem.Id))
                VDataList.Remove(VItem)
            Next
            Dim VFind = -1
            ' Same cleanup as after an update: one removal per pass, restarting the enumeration,
            ' until no folder with FileCount 0 remains.
            While VFind <> 0
                VFind = 0
                For Each VItem In VDataList
                    If VItem.FileCount = 0 AndAlso VItem.IsFolder Then
                        VFind = 1
                        TreeList1.DeleteNode(TreeList1.FindNodeByKeyID(VItem.Id))
                        VDataList.Remove(VItem)
                        Exit For
                    End If
                Next
            End While
            TreeListTitleCountShow()

        Catch ex As Exception
            MessageBoxHelper.Show_("刷新显示失败:".Mu & ex.Message, MsgBoxStyle.OkOnly, String.Empty, Nothing)
            Mlog.WriteLog("刷新显示失败", ex, TextLog.ShowLogType.Normal)
            Return
        End Try
    End Sub

    ''' <summary>
    ''' Inserts the namespace import row into CodeFileContent in place and adds its length to
    ''' LocationOffset. Returns False only when an exception occurred.
    ''' </summary>
    Private Function InsertNamespace(ByVal vFilePath As String, VInsertPoint As Integer, ByRef CodeFileContent As String, ByRef LocationOffset As Integer) As Boolean
        Dim VFileContent = CodeFileContent
        Try
            Dim VInsertLocation As Integer = 0
            Dim NameSpaceRowContent = String.Empty
            Select Case MConfig.ProjectLang
                Case BaseConfig.ProjectLangEnum.VB
                    NameSpaceRowContent = ElsaNix.Qt.VbImportsNameSpace
                    ' -10 means no insert point was found. The file is logged and left untouched,
                    ' True is returned, and LocationOffset keeps its value.
                    If VInsertPoint = -10 Then
                        Mlog.WriteLog("未获取到command.bat, 工程ProjDefaultNamespace节点:".Mu & vFilePath, TextLog.ShowLogType.MuLog)
                        Return True
                    End If
                    ' With the last-row option off, VInsertLocation stays 0 and the import goes at
                    ' the very start of the file.
                    If Not MConfig.FileCodeScan_NameSpaceAddLastRow Then
                        Exit Select
                    End If
                    VInsertLocation = VInsertPoint
                Case BaseConfig.ProjectLangEnum.Charp
                    NameSpaceRowContent = ElsaNix.Qt.CSharpImportsNameSpace
                    If VInsertPoint = -10 Then
                        Mlog.WriteLog("未获取到command.bat, 工程ProjDefaultNamespace节点:".Mu & vFilePath, TextLog.ShowLogType.MuLog)
                        Return True
                    End If
                    If Not MConfig.FileCodeScan_NameSpaceAddLastRow Then
                        Exit Select
                    End If
                    VInsertLocation = VInsertPoint
            End Select
            Dim VNewRowStr = String.Empty
            Select Case MConfig.FileCodeScan_NewRowStr
                Case BaseConfig.NewRowStr.Cr
                    VNewRowStr = vbCr
                Case BaseConfig.NewRowStr.Lf
                    VNewRowStr = vbLf
                Case BaseConfig.NewRowStr.CrLf
                    VNewRowStr = vbCrLf
            End Select
            ' A row placed inside the file needs the break before it to start a new line. A row
            ' placed at offset 0 needs the break after it to push the old first line down.
            If VInsertLocation > 0 Then
                NameSpaceRowContent = VNewRowStr & NameSpaceRowContent
            Else
                NameSpaceRowContent &= VNewRowStr
            End If
            ' Example: a VB project with the last-row option on, insert point 120 and CrLf. A line
            ' break plus the import row go in at 120, and LocationOffset grows by 2 plus the row
            ' length. Every marker position is then moved by that amount.
            CodeFileContent = CodeFileContent.Insert(VInsertLocation, NameSpaceRowContent)
            LocationOffset += NameSpaceRowContent.Length
            Return True
        Catch ex As Exception
            ' Any failure restores the text as read and leaves LocationOffset unchanged.
            CodeFileContent = VFileContent
            Mlog.WriteLog("自动添加NameSpace出现异常".Mu, ex, TextLog.ShowLogType.Normal)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Receives progress and results from MBuildServer.InfoEvent while a scan runs.
    ''' </summary>
    Private Sub ContentInfoEvent(OpertionToke As InfoType, Vkey As String, Vvalue As String, Attr As String, vOther() As String)
        Select Case OpertionToke
            Case InfoType.Info
                ProgressPanel1.Description = Vkey
            Case InfoType.FileContent
                Select Case VCurrentMode
                    Case VCurrentMode_ReadFileAndScanContent
                    Case VCurrentMode_ReadFile
                        Try
                            Select Case Vkey
                                Case ScanHandlerResultInfo '结果
                                    Result_Add(Vvalue, Attr)
                                Case FileContentInfo '文件内容
                                    ' Entries whose path ends with TextString are skipped,
                                    ' compared without regard to case.
                                    If vOther(1).ToLower.EndsWith(TextString.ToLower) Then
                                        Exit Select
                                    End If
                                    ' From index 1, vOther holds the path, start, length, content,
                                    ' code block, import insert point, row start, row length, row
                                    ' text and code page. Index 0 is only shown as progress.
                                    ' Non-numeric numbers throw and are logged below.
                                    Dim vTmepNode As New TreeItem(Me, vOther(1), vOther(2), vOther(3), vOther(4), vOther(5).Trim, vOther(6), vOther(7), vOther(8), vOther(9), vOther(10))
                                    VDataList.Add(vTmepNode)
                                    ProgressPanel1.Description = vOther(0) & "项, " & vOther(4)
                                    ProgressPanel1.ToolTip = ProgressPanel1.Description
                            End Select
                        Catch ex As Exception
                            Mlog.WriteLog("读取和扫描模式发生异常", ex, TextLog.ShowLogType.Normal)
                        End Try
                End Select
        End Select
        ' A scan without project info runs in two phases. When reading the project info stops, the
        ' mode switches and the content scan starts. The early exit keeps the end-of-scan steps
        ' for the second Stop.
        If VCurrentMode = VCurrentMode_ReadFileAndScanContent Then
            If OpertionToke = InfoType.Stop Then
                '切换到扫描模式
                ProgressPanel1.Description = "请稍候，正在扫描文件内容...".Mu
                VCurrentMode = VCurrentMode_ReadFile
                TaskCommon.StartScanFileContent()
                Exit Sub
            End If
        End If

        ' Stop and Err end the scan the same way; only Err adds the message box.
        If OpertionToke = InfoType.Stop OrElse OpertionToke = InfoType.Err Then
            If VCurrentMode = VCurrentMode_ReadFile Then '读取模式
            End If
            TreeList1.DataSource = VDataList
            TreeList1.Refresh()

            ProgressPanel1.Visible = False
            VIsAllowClose = True

            ContrlState(True)

            TreeListTitleCountShow()

            TreeList1.BeginSort()
            TreeList1.Columns(NameOf(TreeItem.ImageIndex)).SortOrder = SortOrder.Ascending
            TreeList1.Columns(NameOf(TreeItem.ShowFileName)).SortOrder = SortOrder.Ascending
            TreeList1.Columns(NameOf(TreeItem.CodeRowContentStrat)).SortOrder = SortOrder.Ascending

            TreeList1.EndSort()
            ' Closes the BeginUpdate made when the scan started.
            TreeList1.EndUpdate()
            TreeListTitleCountShow()
            TreeList1.RefreshDataSource()
            If MConfig.FileCodeScan_CellectionShow Then
                TreeList1.CollapseAll()
            Else
                TreeList1.ExpandAll()
            End If


            ' Every node is unchecked after a scan, so through the IsSelect binding each entry
            ' starts unselected for insertion.
            For Each VTreeItemNode As TreeListNode In TreeList1.Nodes
                VTreeItemNode.Checked = False
                SetNodeCheck(VTreeItemNode, False)
            Next

            Try
                ' Commits the transaction opened at scan start and drops MBuildServer's reference
                ' to it. A failure is only logged.
                vDevSession.CommitTransaction()
                MBuildServer.vDevSession = Nothing
            Catch ex As Exception
                Mlog.WriteLog("提交事物出现异常", ex, TextLog.ShowLogType.Normal)
            End Try


            If OpertionToke = InfoType.Err Then
                MessageBoxHelper.Show_("文件信息统计过程中发生异常,错误信息如下:".Mu & Vkey, MsgBoxStyle.OkOnly, String.Empty, Nothing)
            End If

        End If
        Windows.Forms.Application.DoEvents()
        Console.WriteLine(OpertionToke.ToString & "," & Vkey & "," & StringExtensions.ArrayToStr(vOther, "-"))
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        If TreeList1.Nodes.Count <= 0 Then
            MessageBoxHelper.Show_("文件列表为空,无法执行添加或替换的操作.".Mu, MsgBoxStyle.OkOnly, String.Empty, Nothing)
            Exit Sub
        End If
        If TreeList1.Selection.Count <= 0 Then
            MessageBoxHelper.Show_("请选择要执行添加或替换的文件.".Mu, MsgBoxStyle.OkOnly, String.Empty, Nothing)
            Exit Sub
        End If
        If PopupContainerControl1.Visible Then
            PopupContainerControl1.Hide()
            VConfigBind.SaveDataBind()
        End If
        ' New token for this run; every Result_Add in it carries the same value.
        VResultToke = Now
        vResultList.Clear()
        Try
            ' Selected matches are grouped per file path. vFilterList keeps the paths for the
            ' later removal from the tree. The import insert point comes from the first selected
            ' match of each file.
            Dim VFilter As New Dictionary(Of String, UpFileItem)
            Dim vFilterList As New List(Of String)
            For Each VItemModel As TreeItem In VDataList
                If VItemModel.IsFolder Then
                    Continue For
                End If
                ' IsSelect is the tree's CheckBoxFieldName, so this follows the check boxes, not
                ' the highlighted row selection tested above.
                If VItemModel.IsSelect Then
                    If VFilter.ContainsKey(VItemModel.FillPath) Then
                        VFilter.Item(VItemModel.FillPath).ContentList.Add(New UpFileItemContent(VItemModel.Content, VItemModel.CodeRowContent, VItemModel.CodeBlockContent, VItemModel.VStratLocation, VItemModel.ContentLenght, VItemModel.CodeRowContentStrat, VItemModel.CodeRowContentLenght, VItemModel.Encode_CodePage))
                    Else
                        vFilterList.Add(VItemModel.FillPath)
                        VFilter.Add(VItemModel.FillPath, New UpFileItem)
                        VFilter.Item(VItemModel.FillPath).ContentList.Add(New UpFileItemContent(VItemModel.Content, VItemModel.CodeRowContent, VItemModel.CodeBlockContent, VItemModel.VStratLocation, VItemModel.ContentLenght, VItemModel.CodeRowContentStrat, VItemModel.CodeRowContentLenght, VItemModel.Encode_CodePage))
                        VFilter.Item(VItemModel.FillPath).NameSpaceLastLocation = VItemModel.NameSpaceLastLocation
                    End If
                End If
                Windows.Forms.Application.DoEvents()
            Next
            If VFilter.Count <= 0 Then
                MessageBoxHelper.Show_("请选择要执行添加或替换的文件(未过滤到要添加的文件).".Mu, MsgBoxStyle.OkOnly, String.Empty, Nothing)
                Exit Sub
            End If
            vResultList.Clear()
            VIsAllowClose = False

            ProgressPanel1.Visible = True
            TreeList1.Enabled = False
            PanelControl1.Enabled = False
            PanelControl2.Enabled = False

            Mlog.WriteLog("工程语言类别Lang:" & MConfig.ProjectLang.ToString, TextLog.ShowLogType.MuLog)
            '执行修改
            Dim VOldFileContent As String = String.Empty
            Dim UpFileContent As String = "Imports ElsaNix.PELBENIAAss;"
            Dim VErrorFlag As Boolean = False
            Dim VSucessCount As Integer = 0
            Dim VErrorCount As Integer = 0
            Dim N As Integer = 0
            ' This local shadows the form's vDevSession, so the backup transaction here is
            ' separate from the one opened when the scan started.
            Dim vDevSession As DevExpress.Xpo.Session = Nothing
            Try
                ' The same two-flag condition guards the commit below. If opening the transaction
                ' throws, the error is only logged and the updates go ahead.
                If MSystemConfig.Lang_FileUpdateIsBak And MSystemConfig.Bak_SCanContentOpt Then
                    vDevSession = FileBak.GetSession
                    vDevSession.BeginTransaction()
                End If
            Catch ex As Exception
                Mlog.WriteLog("文件替换更新开启事物时候出现异常", ex, TextLog.ShowLogType.Normal)
            End Try

            ' Empty encodings fall back to auto-detect for reading and UTF-8 for saving, and these
            ' defaults are written back into MConfig.
            If String.IsNullOrWhiteSpace(MConfig.FileCodeScan_DocReadEncode) Then
                MConfig.FileCodeScan_DocReadEncode = Vprp_AutoDetect
            End If
            If String.IsNullOrWhiteSpace(MConfig.FileCodeScan_DocSaveEncode) Then
                MConfig.FileCodeScan_DocSaveEncode = Vprp_Utf8
            End If

            For Each VItem As KeyValuePair(Of String, UpFileItem) In VFilter
                N += 1
                ProgressPanel1.Description = N.ToString & "/" & VFilter.Count.ToString & ", " & IO.Path.GetFileName(VItem.Key)
                ProgressPanel1.ToolTip = ProgressPanel1.Description
                Dim VBakResultInfo As String = String.Empty
                Dim VIsNeedBak As Boolean = False
                ' The backup runs before the file is read, only when both backup flags are set,
                ' and uses the first match's code page for both encodings.
                If MSystemConfig.Lang_FileUpdateIsBak And MSystemConfig.Bak_SCanContentOpt Then
                    VBakResultInfo = BaseCommon.FileBakHeandler(VItem.Key, "文件扫描处理钱备份", vDevSession, False, VItem.Value.ContentList.First.Encode_CodePage, VItem.Value.ContentList.First.Encode_CodePage)
                    VIsNeedBak = True
                End If
                ' Each file has its own Try, so a failing file is counted and logged while the
                ' rest still run.
                Try
                    '读取文件内容
                    Dim VNewEncoding As String = String.Empty
                    Dim NewDecoding As System.Text.Encoding = Nothing
                    Select Case MConfig.FileCodeScan_DocReadEncode
                        Case Vprp_AutoDetect
                            ' Auto-detect uses the code page the scan recorded for the file's
                            ' first match. An unknown code page throws and the file is counted as
                            ' failed.
                            NewDecoding = System.Text.Encoding.GetEncoding(VItem.Value.ContentList.First.Encode_CodePage)
                            VNewEncoding = NewDecoding.WebName
                        Case Vprp_Utf8
                            NewDecoding = New UTF8Encoding(True)
                            VNewEncoding = Vprp_Utf8
                        Case Else
                            NewDecoding = System.Text.Encoding.GetEncoding(MConfig.FileCodeScan_DocReadEncode)
                            VNewEncoding = MConfig.FileCodeScan_DocReadEncode
                    End Select
                    VOldFileContent = System.IO.File.ReadAllText(VItem.Key, NewDecoding)

                    '判断是否需要添加NameSpace
                    Dim VOffSet As Integer = 0
                    ' When no import is inserted or the insert fails, VOffSet stays 0 and the
                    ' markers go in at their scanned positions.
                    InsertNamespace(VItem.Key, VItem.Value.NameSpaceLastLocation, VOldFileContent, VOffSet)
                    Mlog.WriteLog("的位置".Mu & VItem.Value.NameSpaceLastLocation.ToString & "," & VOffSet.ToString & "," & VItem.Key, TextLog.ShowLogType.AllLog)


                    For Each vContentItem In VItem.Value.ContentList
                        ' Each marker goes right after its match: the scanned start, plus the
                        ' match length, plus everything inserted so far. The marker is 28
                        ' characters long. With a 30-character import and matches at 100 (length
                        ' 10) and 200 (length 6), the markers go in at 140 and then at 200 + 58 +
                        ' 6 = 264. This only holds while a file's matches come in ascending start
                        ' order, as they are taken from VDataList.
                        VOldFileContent = VOldFileContent.Insert(vContentItem.StartLocation + VOffSet + vContentItem.ContentLenght, UpFileContent)
                        VOffSet += UpFileContent.Length
                        Windows.Forms.Application.DoEvents()
                    Next
                    Dim VWNewEncoding As System.Text.Encoding = Nothing
                    Dim VWNewEncodingStr = String.Empty
                    Select Case MConfig.FileCodeScan_DocSaveEncode
                        Case Vprp_AutoDetect
                            ' Auto-detect on save writes the file back in the encoding used for
                            ' reading it.
                            VWNewEncoding = NewDecoding
                            VWNewEncodingStr = VWNewEncoding.WebName
                        Case Vprp_Utf8
                            ' UTF8Encoding(True) emits a byte order mark, so files saved in this
                            ' mode start with one.
                            VWNewEncoding = New UTF8Encoding(True)
                            VWNewEncodingStr = Vprp_Utf8
                        Case Else
                            VWNewEncoding = System.Text.Encoding.GetEncoding(MConfig.FileCodeScan_DocSaveEncode)
                            VWNewEncodingStr = MConfig.FileCodeScan_DocSaveEncode
                    End Select
                    '保存文件
                    IO.File.WriteAllText(VItem.Key, VOldFileContent, VWNewEncoding)
                    VSucessCount += 1
                    Mlog.WriteLog("更新了匹配内容".Mu & VOffSet.ToString & "," & VItem.Key & "\r\n读取编码:" & VNewEncoding & ",写入编码:" & VWNewEncodingStr, TextLog.ShowLogType.AllLog)
                    Result_Add("文件更新结果".Mu, (VErrorMsgID_成功.Mu & ", " & "\r\n 文件名称:".Mu & VItem.Key & ",找到字符串" & VItem.Value.ContentList.Count.ToString & ", ") + IIf(VIsNeedBak, "原文件备份:".Mu & VBakResultInfo, String.Empty))
                Catch ex As Exception
                    VErrorFlag = True
                    VErrorCount += 1
                    Mlog.WriteLog("处理文件时候发生异常.", ex, Config.TextLog.ShowLogType.Normal)
                    Result_Add("文件更新结果".Mu, VErrorMsgID_失败.Mu & ", " & "\r\n 文件名称:".Mu & VItem.Key & ", " & "\r\n 异常信息:".Mu & ex.Message)
                End Try
                Windows.Forms.Application.DoEvents()
            Next
            Try
                If MSystemConfig.Lang_FileUpdateIsBak And MSystemConfig.Bak_SCanContentOpt Then
                    vDevSession.CommitTransaction()
                End If
            Catch ex As Exception
                Mlog.WriteLog("提交文件更新备份时候出现异常.", ex, TextLog.ShowLogType.Normal)
            End Try
            Try
                Try
                    ProgressPanel1.Description = "删除处理过的文件fileNode.".Mu
                    Windows.Forms.Application.DoEvents()

                    Dim VVDataList As New List(Of TreeItem)
                    For Each VItemModel As TreeItem In VDataList
                        ' Every entry of a processed file is removed, checked or not, because the
                        ' inserted markers moved its text and the stored offsets no longer match.
                        If vFilterList.Contains(VItemModel.FillPath) Then
                            VVDataList.Add(VItemModel)
                        End If
                    Next
                    Dim VTmepNode As TreeListNode = Nothing
                    For Each VItem As TreeItem In VVDataList
                        ' Ancestor counts are lowered while the nodes still exist; after
                        ' DeleteNode the parent chain can no longer be walked.
                        VTmepNode = TreeList1.FindNodeByKeyID(VItem.Id)
                        VTmepNode = VTmepNode.ParentNode
                        While Not IsNothing(VTmepNode)
                            VDataList.Item(VTmepNode.Id).FileCount -= 1
                            VTmepNode = VTmepNode.ParentNode
                        End While
                        Windows.Forms.Application.DoEvents()
                    Next
                    ' Paired with the EndUpdate in the Finally below, so the tree repaints even
                    ' when the removal fails.
                    TreeList1.BeginUpdate()
                    For Each VItem As TreeItem In VVDataList
                        TreeList1.DeleteNode(TreeList1.FindNodeByKeyID(VItem.Id))
                        VDataList.Remove(VItem)
                        Windows.Forms.Application.DoEvents()
                    Next
                    ProgressPanel1.Description = String.Empty
                    Dim VFind = -1
                    ' Empty folders are removed one per pass and the For Each is left at once,
                    ' since removing from VDataList while enumerating it would throw. A folder
                    ' emptied by an earlier removal is caught on a later pass. The loop ends after
                    ' a pass that finds none.
                    While VFind <> 0
                        VFind = 0
                        For Each VItemModel In VDataList
                            If VItemModel.FileCount = 0 AndAlso VItemModel.IsFolder Then
                                VFind = 1
                                TreeList1.DeleteNode(TreeList1.FindNodeByKeyID(VItemModel.Id))
                                VDataList.Remove(VItemModel)
                                Exit For
                            End If
                            Windows.Forms.Application.DoEvents()
                        Next
                    End While
                Catch ex As Exception
                    MessageBoxHelper.Show_("刷新显示失败:".Mu & ex.Message, MsgBoxStyle.OkOnly, String.Empty, Nothing)
                    ' After a failed removal the data list is emptied.
                    VDataList.Clear()
                    Mlog.WriteLog("刷新显示失败", ex, TextLog.ShowLogType.Normal)
                End Try
            Finally
                TreeList1.EndUpdate()
            End Try
            TreeListTitleCountShow()

            VIsAllowClose = True
            ProgressPanel1.Visible = False
            TreeList1.Enabled = True
            PanelControl1.Enabled = True
            PanelControl2.Enabled = True
            If MConfig.FileCodeScan_IsShowScanHandlerResultInfo Then
                Result_Save()
            End If
            ' With the dialog option on, the constructor also forced the show option on, so
            ' Result_Show displays the collected results.
            If Not MConfig.FileCodeScan_IsShowScanHandlerResultInfo_Dialog Then
                Dim vMsgstr = String.Empty
                If Not VErrorFlag Then
                    vMsgstr = "全部完成,共计完成".Mu & VSucessCount.ToString & "个文件处理.".Mu
                Else
                    vMsgstr = "全部完成,共计完成".Mu & VSucessCount.ToString & "个文件处理.".Mu & VErrorCount.ToString & "个文件处理失败.请参照备份Log进行恢复.".Mu
                End If
                MessageBoxHelper.Show_(vMsgstr, MsgBoxStyle.OkOnly, String.Empty, Nothing)
            Else
                Result_Show()
            End If
        Catch ex As Exception
            VIsAllowClose = True
            ProgressPanel1.Visible = False
            TreeList1.Enabled = True
            PanelControl1.Enabled = True
            PanelControl2.Enabled = True
            MessageBoxHelper.Show_("文件更新过程中发生异常." & ex.Message, MsgBoxStyle.OkOnly, String.Empty, Nothing)
            Mlog.WriteLog("文件更新过程中发生异常", ex, TextLog.ShowLogType.Normal)
        End Try

    End Sub
    ''' <summary>
    ''' The caption shows distinct files, then matches: three matches in one file and two in another
    ''' give "(2,5个!)". On error the caption stays as it was.
    ''' </summary>
    Private Sub TreeListTitleCountShow()
        Try
            '更新标题栏总文件统计数目
            Dim VFileSelect = VDataList.Where(Function(x) Not x.IsFolder).GroupBy(Function(x) x.FillPath, Function(ShowGroup, aaa) New With {ShowGroup, aaa})
            TreeList1.Columns(NameOf(TreeItem.ShowFileName)).Caption = "扫描文件共计".Mu & " (" & VFileSelect.Count.ToString & "," & VDataList.Where(Function(x) Not x.IsFolder).Count.ToString & "个!)"
        Catch ex As Exception

        End Try
    End Sub

    Private Sub SimpleButton7_Click(sender As Object, e As EventArgs) Handles SimpleButton7.Click
        Try
            PopupContainerControl1.Hide()
            Dim VNewInfo As New WinFormFileCodeScan_ResultInfoAll
            VNewInfo.Owner = Me
            VNewInfo.ShowDialog()
        Catch ex As Exception
            Mlog.WriteLog("显示清理空间窗体时候发生异常.", ex, Config.TextLog.ShowLogType.Normal)
        End Try
    End Sub

    Private Sub WinFormFileCodeScan_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        VConfigBind.SaveDataBind()
        MConfig.SaveConfig()
    End Sub


    Private Sub ComboBoxEdit1_CustomDisplayText(sender As Object, e As DevExpress.XtraEditors.Controls.CustomDisplayTextEventArgs)

    End Sub

    Private Sub ComboBoxEdit1_Properties_CustomItemDisplayText(sender As Object, e As CustomItemDisplayTextEventArgs)

    End Sub

    Private Sub ComboBoxEdit1_SelectedIndexChanged(sender As Object, e As EventArgs)

    End Sub

    Dim VCurrentMode As String = String.Empty

    Private Sub SimpleButton4_Click(sender As Object, e As EventArgs) Handles SimpleButton4.Click
        VResultToke = Now
        vResultList.Clear()
        If PopupContainerControl1.Visible Then
            PopupContainerControl1.Hide()
            VConfigBind.SaveDataBind()
        End If
        ' The Tag doubles as run state: "Running" makes this click stop the scan, and ContrlState
        ' clears it when the scan ends.
        If SimpleButton4.Tag = "Running" Then
            ' Stopping by hand repeats the end-of-scan steps, including the EndUpdate that matches
            ' the BeginUpdate made at start.
            MBuildServer.Close()
            TreeList1.DataSource = VDataList
            TreeList1.Refresh()
            TreeList1.ExpandAll()
            ProgressPanel1.Visible = False
            VIsAllowClose = True
            ContrlState(True)
            TreeListTitleCountShow()
            TreeList1.BeginSort()
            TreeList1.Columns(NameOf(TreeItem.ImageIndex)).SortOrder = SortOrder.Ascending
            TreeList1.Columns(NameOf(TreeItem.ShowFileName)).SortOrder = SortOrder.Ascending
            TreeList1.Columns(NameOf(TreeItem.CodeRowContentStrat)).SortOrder = SortOrder.Ascending
            TreeList1.EndSort()
            TreeList1.EndUpdate()
            TreeList1.RefreshDataSource()
            If MConfig.FileCodeScan_CellectionShow Then
                TreeList1.CollapseAll()
            Else
                TreeList1.ExpandAll()
            End If
        Else
            VDataList.Clear()
            vResultList.Clear()
            VIsAllowClose = False

            ProgressPanel1.Visible = True
            SimpleButton4.Text = "停止扫描".Mu
            SimpleButton4.Tag = "Running"
            ContrlState(False)
            TreeList1.BeginUpdate()

            ' The scan-time transaction lives in the form field and is committed when the scan
            ' reports Stop or Err.
            vDevSession = FileBak.GetSession
            Try
                vDevSession.BeginTransaction()
                MBuildServer.vDevSession = vDevSession
            Catch ex As Exception
                Mlog.WriteLog("开启备份文件事物时候发生异常", ex, Config.TextLog.ShowLogType.Normal)
            End Try
            MBuildServer.InfoEvent = AddressOf ContentInfoEvent
            ' Without project info the scan first reads it; ContentInfoEvent then starts the
            ' content scan itself.
            If IsNothing(MBuildServer.ProjectInfo) Then
                VCurrentMode = VCurrentMode_ReadFileAndScanContent
                ProgressPanel1.Description = "请稍候，正在读取工程信息...".Mu
                TaskCommon.StartGetProjectInfo()
            Else
                VCurrentMode = VCurrentMode_ReadFile
                TaskCommon.StartScanFileContent()
            End If

        End If

    End Sub
    Sub InitialMent()
    End Sub

    ''' <summary>
    ''' Copies one field of the focused row, which need not be among the selected rows. The values 0
    ''' to 4 follow the Copy_* tags.
    ''' </summary>
    Private Sub Copy(VIndex As Integer)
        If TreeList1.Selection.Count <= 0 Then
            Exit Sub
        End If
        Try
            Dim VRow As String = String.Empty
            Select Case VIndex
                Case 0
                    VRow = CType(TreeList1.GetFocusedRow, TreeItem).FileName
                Case 1
                    VRow = CType(TreeList1.GetFocusedRow, TreeItem).VStratLocation
                Case 2
                    VRow = CType(TreeList1.GetFocusedRow, TreeItem).Content
                Case 3
                    VRow = CType(TreeList1.GetFocusedRow, TreeItem).CodeBlockContent
                Case 4
                    VRow = CType(TreeList1.GetFocusedRow, TreeItem).FillPath
            End Select
            My.Computer.Clipboard.Clear()
            My.Computer.Clipboard.SetText(VRow)
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Resetting the Tag here puts the scan button back into start mode.
    ''' </summary>
    Public Sub ContrlState(VIsEnabled As Boolean)
        SimpleButton1.Enabled = VIsEnabled
        SimpleButton1.Enabled = VIsEnabled
        PanelControl2.Enabled = VIsEnabled
        TreeList1.Enabled = VIsEnabled
        If VIsEnabled Then
            SimpleButton4.Text = "开始扫描".Mu
            SimpleButton4.Tag = String.Empty
            SimpleButton5.Enabled = True
        Else
            SimpleButton4.Text = "停止扫描".Mu
            SimpleButton4.Tag = "Running"
            SimpleButton5.Enabled = False
        End If
    End Sub
End Class
