' Shows every recorded file backup in a grouped DevExpress grid and lets the user view, compare,
' restore or delete backups, either from buttons inside each row or in bulk from the context menu
' and the form buttons. Initial loads all FileBakData records from the FileBak session into
' VListData, binds that list to GridControl1 and rebuilds the column layout; it runs on Load, on
' the refresh button and after everything is cleared. Row buttons find their record through the
' row handle that CustomRowCellEdit stores in the button's Tag. Bulk actions work either on the
' checked flag of items in VListData or on the grid's selected rows. Backup files are mostly
' resolved as MConfig.GetLangDirPath joined with a record's BakFilePath, and restoring copies a
' backup over its source path after creating the source directory.
Imports DevExpress.Utils.Menu
Imports DevExpress.Xpo
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Localization
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports MultiLangDll.StringExtensions
Imports ElsaNix.QT

''' <summary>
''' The grid is bound directly to VListData, so removing items from that list and calling
''' RefreshData updates the display without reloading from the session.
''' </summary>
Public Class WinFormFileBak
    ''' <summary>
    ''' Read only by FormClosing: while it is False, every attempt to close the form is cancelled.
    ''' </summary>
    Public VIsAllowClose As Boolean = True

    Public VDataList As List(Of FileBak.FileBakData) = New List(Of FileBak.FileBakData)
    ''' <summary>
    ''' Backing list for GridControl1, replaced on each Initial call; it stays Nothing until Initial
    ''' first succeeds. MuFileRe scans it for checked items and the delete menu removes entries from
    ''' it.
    ''' </summary>
    Public VListData As List(Of FileBak.FileBakData) = Nothing
    ''' <summary>
    ''' Sets up the form's look, overlay and localized strings only; grid data is loaded later, in
    ''' the Load handler through Initial.
    ''' </summary>
    Sub New()

        ' 此呼叫為設計工具所必須的。
        InitializeComponent()
        ' 在 InitializeComponent() 呼叫之後加入任何初始設定。
        Me.Size = MBaseFrom.Size
        GridView1.OptionsFind.FindNullPrompt = Mu("搜尋內容")

        ' The progress panel starts hidden and is parented to the grid so it can be shown over it
        ' while long deletions run.
        ProgressPanel2.Visible = False
        '为gridcontrol增加遮罩层
        ProgressPanel2.Parent = GridControl1
        ' The centering helper receives the form, the panel and the grid; it is not kept in a
        ' field.
        Dim X As Form_.Panel.Panel_FormInAutoCenter = New QT.Form_.Panel.Panel_FormInAutoCenter(Me, ProgressPanel2, GridControl1)

        ' Brought to the front so the panel draws above the grid's own content when it is made
        ' visible.
        ProgressPanel2.BringToFront()

        ' GridLocalizer.Active is a process-wide DevExpress setting, so this localizer applies to
        ' every grid in the application, not only this one.
        GridLocalizer.Active = New MyGridViewLocalizer()

        ' The three repository button editors serve the b7, b9 and b10 columns: view, compare and
        ' restore.
        RepositoryItemButtonEdit1Look.Buttons.First.Caption = Mu("查看")
        RepositoryItemButtonEdit2Com.Buttons.First.Caption = Mu("对比")
        RepositoryItemButtonEdit3Re.Buttons.First.Caption = Mu("还原")


        ' Tooltips copy the captions; each button click handler shows this tooltip as a message
        ' when its Tag holds no row handle.
        RepositoryItemButtonEdit1Look.Buttons.First.ToolTip = RepositoryItemButtonEdit1Look.Buttons.First.Caption
        RepositoryItemButtonEdit2Com.Buttons.First.ToolTip = RepositoryItemButtonEdit2Com.Buttons.First.Caption
        RepositoryItemButtonEdit3Re.Buttons.First.ToolTip = RepositoryItemButtonEdit3Re.Buttons.First.Caption

    End Sub

    ''' <summary>
    ''' b7, b9 and b10 are unbound button columns. Each is given the row object itself as its value
    ''' so the cell has data under the button editor.
    ''' </summary>
    Private Sub GridView1_CustomUnboundColumnData(sender As Object, e As CustomColumnDataEventArgs) Handles GridView1.CustomUnboundColumnData
        Dim N As String = e.Column.FieldName
        Select Case N
            Case "b7"
                e.Value = e.Row
            Case "b9"
                e.Value = e.Row
            Case "b10"
                e.Value = e.Row
        End Select
    End Sub
    ''' <summary>
    ''' Reloads every backup record and rebuilds the layout: group by b2, sort b2 and then b5
    ''' descending, captions, widths and count summaries. Any exception is logged and swallowed,
    ''' which leaves the previous data source bound.
    ''' </summary>
    Sub Initial()
        Try
            ' The identity Select followed by ToList turns the query into an in-memory list, so
            ' the grid binds to a list that later code can change.
            VListData = FileBak.GetSession.Query(Of FileBak.FileBakData)().Select(Of FileBak.FileBakData)(Function(x) x).ToList
            GridControl1.DataSource = VListData
            ' Grouping by b2 creates group rows, so every handler below uses IsGroupRow to tell
            ' group handles from data handles; there is only this one grouping level.
            GridView1.Columns("b2").GroupIndex = 0
            GridView1.GroupSummary.Clear()
            GridView1.Columns("b1").Caption = Mu("勾选")
            GridView1.Columns("b1").ToolTip = Mu("勾选")
            GridView1.Columns("b1").MaxWidth = 40
            ' A VisibleIndex of -1 removes b6 from the visible columns but keeps it in the Columns
            ' collection.
            GridView1.Columns("b6").VisibleIndex = -1
            GridView1.Columns("b2").Caption = Mu("所属工程")
            GridView1.Columns("b2").OptionsColumn.ReadOnly = True
            GridView1.Columns("b3").Caption = Mu("文件类型")
            GridView1.Columns("b3").OptionsColumn.ReadOnly = True
            GridView1.Columns("b3").Summary.Clear()
            ' The Count summary puts the number of records in the b3 footer cell.
            GridView1.Columns("b3").Summary.Add(New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Count))

            ' A hypertext label with a document image shows b3; AllowFocused False keeps the cell
            ' from taking focus when it is clicked.
            Dim MyRepositoryItemHypertextLabel As RepositoryItemHypertextLabel = New RepositoryItemHypertextLabel
            MyRepositoryItemHypertextLabel.AllowFocused = False
            MyRepositoryItemHypertextLabel.ContextImageOptions.Image = My.Resources.Resources.newdoc_16x16
            GridView1.Columns("b3").ColumnEdit = MyRepositoryItemHypertextLabel

            ' b4 is hidden but still gets a caption and a summary, so it looks right if the user
            ' shows it again through column customization.
            GridView1.Columns("b4").Visible = False
            GridView1.Columns("b4").Caption = Mu("编码格式")
            GridView1.Columns("b4").OptionsColumn.ReadOnly = True
            GridView1.Columns("b4").Summary.Clear()
            GridView1.Columns("b4").Summary.Add(New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Count))

            ' Width limits: b5 stays between 90 and 150 pixels and the three button columns
            ' between 10 and 80; the Width values below start each column at its maximum.
            GridView1.Columns("b5").MaxWidth = 150
            GridView1.Columns("b7").MaxWidth = 80
            GridView1.Columns("b9").MaxWidth = 80
            GridView1.Columns("b10").MaxWidth = 80
            GridView1.Columns("b5").MinWidth = 90
            GridView1.Columns("b7").MinWidth = 10
            GridView1.Columns("b9").MinWidth = 10
            GridView1.Columns("b10").MinWidth = 10
            GridView1.Columns("b5").Caption = Mu("上次备份时间")
            GridView1.Columns("b5").OptionsColumn.ReadOnly = True
            GridView1.Columns("b5").AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
            GridView1.Columns("b5").Width = 150
            GridView1.Columns("b7").Width = 80
            GridView1.Columns("b9").Width = 80
            GridView1.Columns("b10").Width = 80
            ' Project groups sort descending on b2, and within each group rows sort descending on
            ' b5, the column captioned as the last backup time.
            GridView1.Columns("b2").SortIndex = 0
            GridView1.Columns("b2").SortOrder = DevExpress.Data.ColumnSortOrder.Descending
            GridView1.Columns("b5").SortIndex = 1
            GridView1.Columns("b5").SortOrder = DevExpress.Data.ColumnSortOrder.Descending


            ' The configuration decides whether groups start collapsed or expanded.
            If MConfig.FileRe_AllColl = True Then
                GridView1.CollapseAllGroups()
            Else
                GridView1.ExpandAllGroups()
            End If

            ' With ShowLateGroup on, the loop body runs at most once because of Exit For. For 12
            ' records McIndex is 11: visible index 11 is turned into a row handle, and that row's
            ' parent group is expanded. Any error here is ignored, so it cannot abort the rest of
            ' Initial.
            Try
                If MConfig.FileRe_ShowLateGroup = True Then
                    Dim McIndex As Integer = VListData.Count() - 1
                    For I As Integer = McIndex To 0 Step -1
                        Dim PRH As Integer = GridView1.GetRowHandle(I)
                        Dim P As Integer = GridView1.GetParentRowHandle(PRH)
                        GridView1.ExpandGroupRow(P)
                        Exit For
                    Next
                End If
            Catch
            End Try

        Catch ex As Exception
            Mlog.WriteLog("初始化文件备份列表出现异常", ex, Qt.Config.TextLog.ShowLogType.Normal)
        End Try
    End Sub


    ''' <summary>
    ''' Compares a row's backup with its source. Both files must exist. For .exe sources it compares
    ''' MD5 hashes and reports match or mismatch. For every other file it opens WinFormFileBakCom as
    ''' a modal dialog with both paths and the record.
    ''' </summary>
    Private Sub RepositoryItemButtonEdit2Com_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RepositoryItemButtonEdit2Com.ButtonClick
        If IsNothing(e.Button.Tag) Then
            MessageBoxHelper.Show_(e.Button.ToolTip, MsgBoxStyle.OkOnly, String.Empty, Me)
            Exit Sub
        End If
        ' Tag is an Object holding the boxed handle written by CustomRowCellEdit; assigning it to
        ' Integer and the GetRow result to FileBakData relies on Option Strict being off.
        Dim VRowHandle As Integer = e.Button.Tag
        Dim VObject As FileBak.FileBakData = GridView1.GetRow(VRowHandle)
        ' Both paths come from the record's own GetSouFilePath and GetBakPath. The view and
        ' restore buttons build the backup path from GetLangDirPath instead.
        Dim VSouPath As String = VObject.GetSouFilePath
        Dim VBakPath As String = VObject.GetBakPath
        If Not IO.File.Exists(VBakPath) Then
            MessageBoxHelper.Show_(Mu("备份文件不存在，无法进行查看"), MsgBoxStyle.OkOnly, String.Empty, Me)
            Exit Sub
        End If
        If Not IO.File.Exists(VSouPath) Then
            MessageBoxHelper.Show_(Mu("源文件不存在，无法进行查看"), MsgBoxStyle.OkOnly, String.Empty, Me)
            Exit Sub
        End If

        ' ToLower makes the extension test case-insensitive, so ".EXE" also takes the hash branch.
        If VSouPath.ToLower.EndsWith(".exe") Then
            Try
                ' If hashing throws, the exception is only logged and no result message appears;
                ' the Exit Sub still keeps the compare window from opening.
                Dim CmD5_Sou As String = Qt.Security.Md5Hasher.GetFileHashBlack(VSouPath)
                Dim CmD5_Bak As String = Qt.Security.Md5Hasher.GetFileHashBlack(VBakPath)
                If CmD5_Sou = CmD5_Bak Then
                    MessageBoxHelper.Show_(Mu("对比完成，该备份文件与源文件一致"), MsgBoxStyle.OkOnly, String.Empty, Me)
                Else
                    MessageBoxHelper.Show_(Mu("对比完成，该备份文件与源文件不一致"), MsgBoxStyle.OkOnly, String.Empty, Me)
                End If
            Catch ex As Exception
                Mlog.WriteLog("计算文件MD5出现异常", ex, Qt.Config.TextLog.ShowLogType.Normal)
            End Try
            Exit Sub
        End If
        Dim WinFormFileBakCom As WinFormFileBakCom = New WinFormFileBakCom(VSouPath, VBakPath, VObject)
        WinFormFileBakCom.ShowDialog(Me)

    End Sub

    ''' <summary>
    ''' Loads the grid when the form first loads.
    ''' </summary>
    Private Sub WinFormFileCodeScan_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Initial()
    End Sub

    Private Sub WinFormFileCodeScan_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Not VIsAllowClose Then
            e.Cancel = True
        Else

        End If
    End Sub
    ''' <summary>
    ''' Restores one record. The backup file must exist. The source directory is created if it is
    ''' missing, and then the backup is copied over the source. Success is shown and logged; a
    ''' failure is logged and shows the exception message. The parameter is ByRef, but the method
    ''' never reassigns it.
    ''' </summary>
    Sub FileRe(ByRef VItem As FileBak.FileBakData)

        Dim VBakFilePath As String = VItem.GetBakPath
        Dim VSouFilePath As String = VItem.GetSouFilePath

        '备份文件不存在则取消回滚
        If Not IO.File.Exists(VBakFilePath) Then
            MessageBoxHelper.Show_(Mu("备份文件不存在，无法进行还原") & " : " & VBakFilePath, MsgBoxStyle.OkOnly, String.Empty, Me)
            Exit Sub
        End If
        '源文件路径不存在则创建
        StringExtensions.DirRemoveFileNameCreateDir(VSouFilePath)

        Try
            ' The overwrite flag True lets the copy replace an existing source file; without it
            ' File.Copy throws an IOException when the target exists.
            IO.File.Copy(VBakFilePath, VSouFilePath, True)
            MessageBoxHelper.Show_(Mu("已还原选中文件"), MsgBoxStyle.OkOnly, String.Empty, Me)
            Mlog.WriteLog(Mu("还原文件") & VBakFilePath & "到" & VSouFilePath, Qt.Config.TextLog.ShowLogType.Normal)
        Catch ex As Exception

            Mlog.WriteLog("还原出错", ex, Qt.Config.TextLog.ShowLogType.Normal)

            MessageBoxHelper.Show_(Mu("还原失败") & " : " & ex.Message, MsgBoxStyle.OkOnly, String.Empty, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Walks every file under the application directory, including subfolders, and registers each
    ''' through AddFileBakDataItem, passing the same path as both of the first two arguments. The
    ''' grid is not reloaded, so new records appear only after a refresh.
    ''' </summary>
    <MultiLangDll.NoMuSCan(True, True)>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Dim BD As String = My.Application.Info.DirectoryPath
        For Each Item As String In IO.Directory.GetFiles(BD, "*.*", IO.SearchOption.AllDirectories)
            FileBak.AddFileBakDataItem(Item, Item, False, Nothing, String.Empty, String.Empty)
        Next
    End Sub
    ''' <summary>
    ''' Bulk restore driven by the checked flag of items in VListData, not by which rows are
    ''' selected, although it still returns at once when no grid row is selected. It counts checked
    ''' items, previews up to five names, asks for confirmation, copies each backup, and collects
    ''' problems in VMsg for a final report.
    ''' </summary>
    Sub MuFileRe()

        Try
            If GridView1.SelectedRowsCount <= 0 Then
                Exit Sub
            End If
            Dim VMsgStr As String = String.Empty
            Dim Count As Integer = 0

            For Each item In VListData
                If item.checked = False Then Continue For
                ' Preview example: with 7 checked items, the first five backup file names are
                ' joined with " : ", the "......等" suffix is added, and the prompt states 7.
                If Count < 5 Then VMsgStr += IO.Path.GetFileName(item.BakFilePath) & " : "
                Count += 1
            Next
            If Count > 5 Then
                VMsgStr += "......等"
            End If
            If Count <= 0 Then
                MessageBoxHelper.Show_(Mu("你没有选中任何文件"), MsgBoxStyle.OkOnly, String.Empty, Me)
                Exit Sub
            End If

            Dim VResult As DialogResult = MessageBoxHelper.Show_(Mu("是否还原选中的") & Count.ToString & "个文件？" & vbCrLf & VMsgStr, MsgBoxStyle.YesNo, String.Empty, Me)

            If VResult = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            Dim VSou As String = String.Empty
            Dim VBak As String = String.Empty
            Dim VItem As FileBak.FileBakData = Nothing
            Dim VMsg As String = String.Empty

            For Each item In VListData
                If item.checked = False Then Continue For
                ' The paths come from the record's GetBakPath and GetSouFilePath, as in FileRe.
                VBak = item.GetBakPath
                VSou = item.GetSouFilePath
                If Not IO.File.Exists(VBak) Then
                    VMsg += Mu("备份文件不存在，无法进行还原") & VBak & " : "
                End If
                '源文件路径不存在则创建
                StringExtensions.DirRemoveFileNameCreateDir(VSou)
                ' A failed copy is logged and added to VMsg, and the loop carries on with the next
                ' item, so one bad file does not stop the rest.
                Try
                    IO.File.Copy(VBak, VSou, True)
                    Mlog.WriteLog(Mu("还原文件") & VBak & "到" & VSou, Qt.Config.TextLog.ShowLogType.Normal)
                Catch ex As Exception
                    Mlog.WriteLog(Mu("还原文件") & VBak & "到" & VSou, ex, Qt.Config.TextLog.ShowLogType.Normal)
                    VMsg += Mu("文件") & VBak & " 还原到 " & VSou & " : "
                End Try

            Next
            ' VMsg is empty only if every checked item copied without a problem; otherwise the
            ' user may open the collected errors as a text file.
            If String.IsNullOrWhiteSpace(VMsg) Then
                MessageBoxHelper.Show_(Mu("已还原选中文件"), MsgBoxStyle.OkOnly, String.Empty, Me)
            Else
                Dim VResult2 As DialogResult = MessageBoxHelper.Show_(Mu("文件还原期间存在一些错误，是否打开错误日志？"), MsgBoxStyle.YesNo, String.Empty, Me)
                If VResult2 = Windows.Forms.DialogResult.Yes Then
                    Try
                        ' GetTempFileName creates an empty temp file. The ".txt" suffix gives a
                        ' second path, so Process.Start opens it with the shell's text-file
                        ' handler.
                        Dim VTempFilePath As String = My.Computer.FileSystem.GetTempFileName & ".txt"
                        IO.File.WriteAllText(VTempFilePath, VMsg, System.Text.Encoding.UTF8)
                        Process.Start(VTempFilePath)
                    Catch ex As Exception
                        Mlog.WriteLog("打开文件还原日志出现异常", ex, Qt.Config.TextLog.ShowLogType.Normal)
                    End Try

                End If
            End If
        Catch ex As Exception
            Mlog.WriteLog("批量还原文件出现异常", ex, Qt.Config.TextLog.ShowLogType.Normal)
        End Try

    End Sub

    ''' <summary>
    ''' Opens the backup of the clicked row in WinFormFileBak_Look with the record's
    ''' BakFileEncoding. The path is GetLangDirPath joined with BakFilePath, and a missing file
    ''' stops with a message.
    ''' </summary>
    Private Sub RepositoryItemButtonEdit1Look_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RepositoryItemButtonEdit1Look.ButtonClick

        If IsNothing(e.Button.Tag) Then
            MessageBoxHelper.Show_(e.Button.ToolTip, MsgBoxStyle.OkOnly, String.Empty, Me)
            Exit Sub
        End If

        Dim VRowHandle As Integer = e.Button.Tag
        Dim VObject As FileBak.FileBakData = GridView1.GetRow(VRowHandle)
        Dim VBakPath As String = MConfig.GetLangDirPath & "\" & VObject.BakFilePath

        If Not IO.File.Exists(VBakPath) Then
            MessageBoxHelper.Show_(Mu("备份文件不存在，无法进行查看"), MsgBoxStyle.OkOnly, String.Empty, Me)
            Exit Sub
        End If
        Dim WinFormFileBak_Look As WinFormFileBak_Look = New WinFormFileBak_Look(VBakPath, VObject.BakFileEncoding)
        WinFormFileBak_Look.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Replaces the grid's menu with a new GridViewMenu on every right-click. Each item calls
    ''' MentItemClick, which branches on the item's Tag, so Tag strings must match the comparisons
    ''' there exactly. Captions are passed through Mu while Tags stay literal.
    ''' </summary>
    Private Sub GridView1_PopupMenuShowing(sender As Object, e As PopupMenuShowingEventArgs) Handles GridView1.PopupMenuShowing
        e.Allow = True
        Dim X As DXMenuItem = Nothing
        e.Menu = New DevExpress.XtraGrid.Menu.GridViewMenu(GridView1)

        X = New DXMenuItem(Mu("选中所有"), AddressOf MentItemClick, My.Resources.Resources.chartsshowlegend_16x16)
        X.Tag = "选中所有"
        CType(e.Menu, DXSubMenuItem).Items.Add(X)
        X = New DXMenuItem(Mu("取消全选"), AddressOf MentItemClick, My.Resources.Resources.chartsshowlegend_16x16)
        X.Tag = "取消全选"
        CType(e.Menu, DXSubMenuItem).Items.Add(X)
        X = New DXMenuItem(Mu("查看"), AddressOf MentItemClick, My.Resources.Resources.chartsshowlegend_16x16)
        ' BeginGroup draws a separator line above the item.
        X.BeginGroup = True
        X.Tag = "查看备份"
        CType(e.Menu, DXSubMenuItem).Items.Add(X)
        X = New DXMenuItem(Mu("还原"), AddressOf MentItemClick, My.Resources.Resources.chartsshowlegend_16x16)
        X.BeginGroup = True
        X.Tag = "文件还原"
        CType(e.Menu, DXSubMenuItem).Items.Add(X)
        ' The expand, collapse and open-folder entries are nested GridViewMenu instances that act
        ' as submenus, each with its own items routed to the same handler.
        Dim SubMenu As DevExpress.XtraGrid.Menu.GridViewMenu = New DevExpress.XtraGrid.Menu.GridViewMenu(GridView1)
        SubMenu.BeginGroup = True
        SubMenu.Caption = Mu("分组展开")
        SubMenu.ImageOptions.Image = My.Resources.Resources.chartsshowlegend_16x16
        X = New DXMenuItem(Mu("展开选中"), AddressOf MentItemClick, My.Resources.Resources.chartsshowlegend_16x16)
        X.Tag = "展开选中"
        CType(SubMenu, DXSubMenuItem).Items.Add(X)
        X = New DXMenuItem(Mu("全部展开"), AddressOf MentItemClick, My.Resources.Resources.chartsshowlegend_16x16)
        X.Tag = "全部展开"
        CType(SubMenu, DXSubMenuItem).Items.Add(X)
        CType(e.Menu, DXSubMenuItem).Items.Add(SubMenu)
        SubMenu = New DevExpress.XtraGrid.Menu.GridViewMenu(GridView1)
        SubMenu.Caption = Mu("分组收起")
        SubMenu.ImageOptions.Image = My.Resources.Resources.chartsshowlegend_16x16
        X = New DXMenuItem(Mu("收起选中"), AddressOf MentItemClick, My.Resources.Resources.chartsshowlegend_16x16)
        X.Tag = "收起选中"
        CType(SubMenu, DXSubMenuItem).Items.Add(X)
        X = New DXMenuItem(Mu("全部收起"), AddressOf MentItemClick, My.Resources.Resources.chartsshowlegend_16x16)
        X.Tag = "全部收起"
        CType(SubMenu, DXSubMenuItem).Items.Add(X)
        CType(e.Menu, DXSubMenuItem).Items.Add(SubMenu)
        X = New DXMenuItem(Mu("查找窗口"), AddressOf MentItemClick, My.Resources.Resources.chartsshowlegend_16x16)
        X.BeginGroup = True
        X.Tag = "查找窗口"
        CType(e.Menu, DXSubMenuItem).Items.Add(X)
        X = New DXMenuItem(Mu("删除选中行"), AddressOf MentItemClick, My.Resources.Resources.chartsshowlegend_16x16)
        X.BeginGroup = True
        X.Tag = "删除选中行"
        CType(e.Menu, DXSubMenuItem).Items.Add(X)
        SubMenu = New DevExpress.XtraGrid.Menu.GridViewMenu(GridView1)
        SubMenu.BeginGroup = True
        SubMenu.Caption = Mu("打开所在目录")
        SubMenu.ImageOptions.Image = My.Resources.Resources.chartsshowlegend_16x16
        X = New DXMenuItem(Mu("源文件"), AddressOf MentItemClick, My.Resources.Resources.chartsshowlegend_16x16)
        X.Tag = "打开源文件"
        CType(SubMenu, DXSubMenuItem).Items.Add(X)
        X = New DXMenuItem(Mu("备份文件"), AddressOf MentItemClick, My.Resources.Resources.chartsshowlegend_16x16)
        X.Tag = "打开备份文件"
        CType(SubMenu, DXSubMenuItem).Items.Add(X)
        CType(e.Menu, DXSubMenuItem).Items.Add(SubMenu)
    End Sub

    ''' <summary>
    ''' Deletes every backup file and every record after a warning prompt. It deletes files one by
    ''' one under GetLangDirPath with visible progress, removes all rows with one SQL statement, and
    ''' then reloads the now empty grid.
    ''' </summary>
    Private Sub SimpleButton5_Click(sender As Object, e As EventArgs) Handles SimpleButton5.Click

        Dim VMsgBoxResult As MsgBoxResult = MessageBoxHelper.Show_(Mu("将会删除所有的备份记录以及后备中的所有文件，不可撤销，是否继续操作？"), MsgBoxStyle.YesNo, String.Empty, Me)
        If VMsgBoxResult = MsgBoxResult.No Then Exit Sub

        Dim BD As String = IO.Path.GetDirectoryName(MConfig.GetProjectConfigFilePath) & "\"

        Try
            ' The grid and button panel are disabled because DoEvents in the loop would otherwise
            ' let the user click into the grid while deletions run.
            GridControl1.Enabled = False
            PanelControl2.Enabled = False
            ProgressPanel2.Visible = True

            Dim VbakDir As String = MConfig.GetLangDirPath & "\"
            Dim VQUERY = FileBak.GetSession.Query(Of FileBak.FileBakData).Select(Of FileBak.FileBakData)(Function(x) x)
            ' Count runs a separate count query for the progress total; ToList then takes a
            ' snapshot, so the loop does not enumerate a live query while files are deleted.
            Dim Total As Integer = VQUERY.Count
            Dim Sucess As Integer = 0
            For Each item In VQUERY.ToList
                BD = item.BakFilePath
                Try
                    ' A failed delete is logged only; the loop still counts the item and moves on,
                    ' so the record is removed even when its file remains.
                    IO.File.Delete(VbakDir & BD)
                Catch ex As Exception
                    Mlog.WriteLog(Mu("删除备份文件以删除备份文件记录出现异常 ") & BD, ex, Qt.Config.TextLog.ShowLogType.Normal)
                End Try
                ' The counter includes failed deletions, so "3/10" means the third of ten records
                ' has been processed.
                Sucess += 1
                ProgressPanel2.Description = Sucess.ToString & "/" & Total.ToString & "个, 删除备份文件" & IO.Path.GetFileName(item.BakFilePath)
                ' DoEvents lets the overlay repaint its description between files, because the
                ' loop runs on the UI thread.
                Application.DoEvents()
            Next
            ' One raw SQL statement removes all records from the FileBakData table; the table name
            ' must match the persistent class's mapping.
            FileBak.GetSession.ExecuteNonQuery("DELETE from FileBakData;")
            Initial()
            MessageBoxHelper.Show_(Mu("已删除"), MsgBoxStyle.OkOnly, String.Empty, Me)
        Catch ex As Exception
            Mlog.WriteLog("清空所有文件备份出现异常", ex, Qt.Config.TextLog.ShowLogType.Normal)
        End Try
        ' These run after the Try block, so the UI is restored whether or not an exception was
        ' caught.
        GridControl1.Enabled = True
        PanelControl2.Enabled = True
        ProgressPanel2.Visible = False
    End Sub

    ''' <summary>
    ''' Dispatches context menu items by their Tag string. VName is an Object, so each comparison
    ''' with a string is late-bound under Option Strict off.
    ''' </summary>
    Private Sub MentItemClick(sender As Object, e As EventArgs)
        Dim VName As Object = CType(sender, DXMenuItem).Tag

        ' For each selected handle, a data row is checked directly and a group row checks all its
        ' child rows; with the single b2 grouping those children are data rows.
        If VName = "选中所有" Then
            Try
                Dim RowHandleIndex As Integer = 0
                Dim VGridRow() As Integer = GridView1.GetSelectedRows
                For Each VHandle In VGridRow
                    If Not GridView1.IsGroupRow(VHandle) Then
                        GridView1.GetRow(VHandle).checked = True
                    Else
                        For I As Integer = 0 To GridView1.GetChildRowCount(VHandle) - 1
                            RowHandleIndex = GridView1.GetChildRowHandle(VHandle, I)
                            GridView1.GetRow(RowHandleIndex).checked = True
                        Next
                    End If
                Next
                ' The checked flag is set on the objects, not through the grid, so RefreshData is
                ' needed to redraw the check column.
                GridView1.RefreshData()
            Catch ex As Exception
                Mlog.WriteLog("选中所有行出现异常", ex, Qt.Config.TextLog.ShowLogType.Normal)
            End Try
        ElseIf VName = "取消全选" Then
            Try
                Dim RowHandleIndex As Integer = 0
                Dim VGridRow() As Integer = GridView1.GetSelectedRows
                For Each VHandle In VGridRow
                    If Not GridView1.IsGroupRow(VHandle) Then
                        GridView1.GetRow(VHandle).checked = False
                    Else
                        For I As Integer = 0 To GridView1.GetChildRowCount(VHandle) - 1
                            RowHandleIndex = GridView1.GetChildRowHandle(VHandle, I)
                            GridView1.GetRow(RowHandleIndex).checked = False
                        Next
                    End If
                Next
                GridView1.RefreshData()
            Catch ex As Exception
                Mlog.WriteLog("取消选中所有行出现异常", ex, Qt.Config.TextLog.ShowLogType.Normal)
            End Try
        ElseIf VName = "查看备份" Then
            Try
                If GridView1.SelectedRowsCount <= 0 Then
                    Exit Sub
                End If
                ' Only the first selected handle is viewed, and it opens with SoucesFileEncoding.
                Dim VFileBakData As FileBak.FileBakData = GridView1.GetRow(GridView1.GetSelectedRows.First)

                Dim VBakPath As String = MConfig.GetLangDirPath & "\" & VFileBakData.BakFilePath
                If Not IO.File.Exists(VBakPath) Then
                    MessageBoxHelper.Show_(Mu("备份文件不存在，无法进行查看"), MsgBoxStyle.OkOnly, String.Empty, Me)
                    Exit Sub
                End If
                Dim WinFormFileBak_Look As WinFormFileBak_Look = New WinFormFileBak_Look(VBakPath, VFileBakData.SoucesFileEncoding)
                WinFormFileBak_Look.ShowDialog(Me)
            Catch ex As Exception
                Mlog.WriteLog("查看文件备份出现异常", ex, Qt.Config.TextLog.ShowLogType.Normal)
            End Try
        ElseIf VName = "文件还原" Then
            MuSelectFileRe()
        ElseIf VName = "展开选中" Then
            Try
                Dim RowHandleIndex As Integer = 0
                Dim VGridRow() As Integer = GridView1.GetSelectedRows
                For Each VHandle In VGridRow
                    ' Only group rows are expanded; selected data rows are ignored.
                    If GridView1.IsGroupRow(VHandle) Then
                        GridView1.ExpandGroupRow(VHandle)
                    End If
                Next
            Catch ex As Exception
                Mlog.WriteLog("分组展开出现异常", ex, Qt.Config.TextLog.ShowLogType.Normal)
            End Try
        ElseIf VName = "收起选中" Then
            Try
                Dim RowHandleIndex As Integer = 0
                Dim VGridRow() As Integer = GridView1.GetSelectedRows
                For Each VHandle In VGridRow
                    If GridView1.IsGroupRow(VHandle) Then
                        GridView1.CollapseGroupRow(VHandle)
                    Else
                        ' -2147483648 is Integer.MinValue, the handle DevExpress returns when a
                        ' row has no parent group. Its check keeps CollapseGroupRow from receiving
                        ' it.
                        If GridView1.GetParentRowHandle(VHandle) <> -2147483648 Then
                            GridView1.CollapseGroupRow(GridView1.GetParentRowHandle(VHandle))
                        End If
                    End If
                Next
            Catch ex As Exception
                Mlog.WriteLog("折叠分组出现异常", ex, Qt.Config.TextLog.ShowLogType.Normal)
            End Try
        ElseIf VName = "全部展开" Then
            GridView1.ExpandAllGroups()
        ElseIf VName = "全部收起" Then
            GridView1.CollapseAllGroups()
        ElseIf VName = "查找窗口" Then
            ' Toggles the find panel, whose empty-box prompt the constructor set.
            If GridView1.IsFindPanelVisible Then
                GridView1.HideFindPanel()
            Else
                GridView1.ShowFindPanel()
            End If
        ElseIf VName = "导出为Excel文件" Then
            ' Mode 1 exports XLS and mode 0 exports plain text.
            ExportToContent(1)
        ElseIf VName = "导出为Txt文件" Then
            ExportToContent(0)
        ElseIf VName = "打开源文件" Then
            If GridView1.SelectedRowsCount <= 0 Then
                Exit Sub
            End If
            Try
                ' Uses the focused row, not the selection. explorer "/select," opens the
                ' containing folder with the file highlighted, and the quotes keep paths with
                ' spaces intact. Any error is ignored.
                Dim FileBakData = GridView1.GetFocusedRow
                Process.Start("explorer.exe", "/select," & """" & FileBakData.GetSouFilePath & """")
            Catch ex As Exception

            End Try

        ElseIf VName = "打开备份文件" Then
            If GridView1.SelectedRowsCount <= 0 Then
                Exit Sub
            End If
            Try
                Dim FileBakData = GridView1.GetFocusedRow
                Process.Start("explorer.exe", "/select," & """" & FileBakData.GetBakPath & """")
            Catch ex As Exception

            End Try

        ElseIf VName = "删除选中行" Then
            ' Deleting the selected rows takes several passes over the selection: a preview of up
            ' to five names with a confirmation, a count of data rows for progress, then deleting
            ' each backup file and its record, and finally removing the deleted objects from
            ' VListData so the grid updates without a reload.
            Try
                Dim BakString As String = String.Empty
                Dim BakCount As Integer = 0
                Dim FileBakData As FileBak.FileBakData = Nothing
                For Each VHandle In GridView1.GetSelectedRows
                    If GridView1.IsGroupRow(VHandle) Then
                        Continue For
                    Else
                        FileBakData = GridView1.GetRow(VHandle)
                        If BakCount < 5 Then BakString += IO.Path.GetFileName(FileBakData.BakFilePath) & " : "
                        BakCount += 1
                    End If
                Next
                If BakCount > 5 Then
                    BakString += "......等"
                End If


                Dim VMsgBoxResult As MsgBoxResult = MessageBoxHelper.Show_(Mu("是否要删除选中的") & BakCount.ToString & "个文件？" & vbCrLf & BakString, MsgBoxStyle.YesNo, String.Empty, Me)
                If VMsgBoxResult = MsgBoxResult.No Then Exit Sub
                GridControl1.Enabled = False
                PanelControl2.Enabled = False
                ProgressPanel2.Visible = True
                Dim VFileBakData As FileBak.FileBakData = Nothing

                Dim BD As String = IO.Path.GetDirectoryName(MConfig.GetProjectConfigFilePath) & "\"
                ' The selected handles are captured once, so the counting, deleting and
                ' list-removal passes all use the same set.
                Dim VSelectedRows() As Integer = GridView1.GetSelectedRows

                '实际选中的行数
                Dim SelectCount As Integer = 0
                For Each VHandle In VSelectedRows
                    If GridView1.IsGroupRow(VHandle) Then Continue For
                    SelectCount += 1
                Next
                '成功删除的的行数
                Dim SucessCount As Integer = 0
                For Each VHandle In VSelectedRows
                    If GridView1.IsGroupRow(VHandle) Then Continue For
                    VFileBakData = GridView1.GetRow(VHandle)
                    BD = VFileBakData.BakFilePath
                    ' File and record deletion each have their own Try, so a file that cannot be
                    ' deleted does not keep its record, and the reverse also holds; every data row
                    ' is counted as processed.
                    Try
                        IO.File.Delete(MConfig.GetLangDirPath & "\" & BD)
                    Catch ex As Exception
                        Mlog.WriteLog(Mu("删除备份文件以删除备份文件记录出现异常 ") & BD, ex, Qt.Config.TextLog.ShowLogType.Normal)
                    End Try
                    Try
                        VFileBakData.Delete()
                    Catch ex As Exception
                        Mlog.WriteLog("删除文件备份记录出现异常", ex, Qt.Config.TextLog.ShowLogType.Normal)
                    End Try
                    SucessCount += 1
                    ProgressPanel2.Description = SucessCount.ToString & "/" & SelectCount.ToString & "个, 删除备份文件" & IO.Path.GetFileName(BD)
                    ProgressPanel2.ToolTip = ProgressPanel2.Description
                    Application.DoEvents()
                Next
                ' Row objects are collected from the saved handles before any is removed, because
                ' removing items from the bound list changes which object a handle points to.
                Dim VGridRow As List(Of FileBak.FileBakData) = New List(Of FileBak.FileBakData)
                For Each VHandle In VSelectedRows
                    VGridRow.Add(GridView1.GetRow(VHandle))
                Next
                For Each VDelItem In VGridRow
                    VListData.Remove(VDelItem)
                Next
                GridView1.RefreshData()
                GridView1.ClearSelection()

            Catch ex As Exception
                MessageBoxHelper.Show_(Mu("操作出现错误，可能未全部删除: ") & ex.Message, MsgBoxStyle.OkOnly, String.Empty, Me)
                Mlog.WriteLog("删除备份文件以删除备份文件记录出现异常 ", ex, Qt.Config.TextLog.ShowLogType.Normal)
            Finally

                ' Finally also runs when the user answers No, and then it only re-enables controls
                ' that were never disabled.
                GridControl1.Enabled = True
                PanelControl2.Enabled = True
                ProgressPanel2.Visible = False
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Restores the clicked row after a confirmation that names the backup file. The existence
    ''' check here uses the GetLangDirPath path, while FileRe checks again with the record's
    ''' GetBakPath.
    ''' </summary>
    Private Sub RepositoryItemButtonEdit3Re_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RepositoryItemButtonEdit3Re.ButtonClick
        If IsNothing(e.Button.Tag) Then
            MessageBoxHelper.Show_(e.Button.ToolTip, MsgBoxStyle.OkOnly, String.Empty, Me)
            Exit Sub
        End If
        Dim VRowHandle As Integer = e.Button.Tag
        Dim VObject As FileBak.FileBakData = GridView1.GetRow(VRowHandle)
        Dim VBakPath As String = MConfig.GetLangDirPath & "\" & VObject.BakFilePath

        '备份文件不存在则取消回滚
        If Not IO.File.Exists(VBakPath) Then
            MessageBoxHelper.Show_(Mu("备份文件不存在，无法进行查看"), MsgBoxStyle.OkOnly, String.Empty, Me)
            Exit Sub
        End If


        Dim VMsgBoxResult As MsgBoxResult = MessageBoxHelper.Show_(Mu("是否要将选中文件还原到源文件？") & " : " & IO.Path.GetFileName(VBakPath), MsgBoxStyle.YesNo, String.Empty, Me)
        If VMsgBoxResult = MsgBoxResult.No Then Exit Sub
        FileRe(VObject)
    End Sub

    ''' <summary>
    ''' Opens Explorer on the "备份" subfolder of GetLangDirPath with that folder highlighted in its
    ''' parent. The missing-folder message has no owner window.
    ''' </summary>
    Private Sub SimpleButton6_Click(sender As Object, e As EventArgs) Handles SimpleButton6.Click

        Dim VbakDir As String = MConfig.GetLangDirPath & "\备份"
        If Not IO.Directory.Exists(VbakDir) Then
            MessageBoxHelper.Show_(Mu("备份目录不存在"), MsgBoxStyle.OkOnly, String.Empty, Nothing)
            Exit Sub
        End If
        Try
            Process.Start("explorer.exe", "/select," & """" & VbakDir & """")
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Reloads all records from the session and reapplies the layout.
    ''' </summary>
    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        Initial()
    End Sub

    ''' <summary>
    ''' Stores the row handle in the first button's Tag for the three button columns. The repository
    ''' item is shared by all rows, so the Tag is overwritten each time a cell of these columns asks
    ''' for its editor, and the click handlers read it as the clicked row.
    ''' </summary>
    Private Sub GridView1_CustomRowCellEdit(sender As Object, e As CustomRowCellEditEventArgs) Handles GridView1.CustomRowCellEdit
        If e.Column.FieldName = "b7" OrElse e.Column.FieldName = "b9" OrElse e.Column.FieldName = "b10" Then
            CType(e.RepositoryItem, RepositoryItemButtonEdit).Buttons.First.Tag = e.RowHandle
        End If
    End Sub
    ''' <summary>
    ''' Exports the grid as it is displayed. Mode 0 writes UTF-8 text with two spaces between
    ''' columns; any other value writes XLS. The default file name is today's date in the
    ''' yyyy年MM月dd日 pattern. Errors are logged and reported to the user.
    ''' </summary>
    Private Sub ExportToContent(ByVal vMode As Integer)
        Try
            Dim myfile As New SaveFileDialog
            If vMode = 0 Then
                myfile.Filter = "文本文件*.txt(*.txt)|*.txt"
            Else
                myfile.Filter = "Excel文件*.xls(*.xls)|*.xls"
            End If
            myfile.FileName = Now.ToString("yyyy年MM月dd日")
            If myfile.ShowDialog = Windows.Forms.DialogResult.OK Then
                If vMode = 0 Then
                    Dim ExportOptions As New DevExpress.XtraPrinting.TextExportOptions
                    ExportOptions.Encoding = System.Text.Encoding.UTF8
                    ExportOptions.Separator = "  "
                    GridView1.ExportToText(myfile.FileName, ExportOptions)
                Else
                    GridView1.ExportToXls(myfile.FileName)
                End If
            End If
        Catch ex As Exception
            Mlog.WriteLog("导出为文件出现异常 ", ex, Qt.Config.TextLog.ShowLogType.Normal)
            MessageBoxHelper.Show_(Mu("导出出现错误"), MsgBoxStyle.OkOnly, String.Empty, Me)
        End Try


    End Sub
    ''' <summary>
    ''' Bulk restore driven by the grid selection, skipping group rows. It builds paths itself: the
    ''' backup under GetLangDirPath and the source under the folder of the project config file plus
    ''' SoucesFilePath. When only group rows are selected it returns without a message.
    ''' </summary>
    Sub MuSelectFileRe()
        If GridView1.SelectedRowsCount <= 0 Then
            Exit Sub
        End If
        Try

            Dim VMsgStr As String = String.Empty
            Dim Count As Integer = 0
            Dim VFileBakData As FileBak.FileBakData = Nothing
            ' The preview works as in MuFileRe: for 8 selected data rows, five names, then
            ' "......等", and the prompt states 8.
            For Each VHandle In GridView1.GetSelectedRows
                If GridView1.IsGroupRow(VHandle) Then
                    Continue For
                End If
                VFileBakData = GridView1.GetRow(VHandle)
                If Count < 5 Then VMsgStr += IO.Path.GetFileName(VFileBakData.BakFilePath) & " : "
                Count += 1
            Next
            If Count > 5 Then
                VMsgStr += "......等"
            End If

            If Count <= 0 Then
                Exit Sub
            End If
            Dim VResult As DialogResult = MessageBoxHelper.Show_(Mu("是否还原选中的") & Count.ToString & "个文件？" & vbCrLf & VMsgStr, MsgBoxStyle.YesNo, String.Empty, Me)

            If VResult = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            Dim VSou As String = String.Empty
            Dim VBak As String = String.Empty
            Dim VMsg As String = String.Empty

            ' The selection is read again after the modal prompt; the prompt blocks the grid, so
            ' it yields the same handles as the preview pass.
            For Each VHandle In GridView1.GetSelectedRows
                If GridView1.IsGroupRow(VHandle) Then
                    Continue For
                End If
                VFileBakData = GridView1.GetRow(VHandle)
                VBak = MConfig.GetLangDirPath & "\" & VFileBakData.BakFilePath
                '源文件
                VSou = IO.Path.GetDirectoryName(MConfig.GetProjectConfigFilePath) & "\" & VFileBakData.SoucesFilePath
                If Not IO.File.Exists(VBak) Then
                    VMsg += Mu("备份文件不存在，无法进行还原") & VBak & " : "
                End If
                '源文件路径不存在则创建
                StringExtensions.DirRemoveFileNameCreateDir(VSou)

                ' Each copy failure is logged and added to VMsg, and the loop continues; the
                ' report afterward works as in MuFileRe.
                Try
                    IO.File.Copy(VBak, VSou, True)
                    Mlog.WriteLog(Mu("还原文件") & VBak & "到" & VSou, Qt.Config.TextLog.ShowLogType.Normal)

                Catch ex As Exception
                    Mlog.WriteLog(Mu("还原文件") & VBak & "到" & VSou, ex, Qt.Config.TextLog.ShowLogType.Normal)
                    VMsg += Mu("文件") & VBak & " 还原到 " & VSou & " : "
                End Try
            Next

            If String.IsNullOrWhiteSpace(VMsg) Then
                MessageBoxHelper.Show_(Mu("已还原选中文件"), MsgBoxStyle.OkOnly, String.Empty, Me)
            Else
                Dim VResult2 As DialogResult = MessageBoxHelper.Show_(Mu("文件还原期间存在一些错误，是否打开错误日志？"), MsgBoxStyle.YesNo, String.Empty, Me)
                If VResult2 = DialogResult.Yes Then
                    Try
                        Dim VTempFilePath As String = My.Computer.FileSystem.GetTempFileName & ".txt"
                        IO.File.WriteAllText(VTempFilePath, VMsg, System.Text.Encoding.UTF8)
                        Process.Start(VTempFilePath)
                    Catch ex As Exception
                        Mlog.WriteLog("打开文件还原日志出现异常", ex, Qt.Config.TextLog.ShowLogType.Normal)
                    End Try
                End If
            End If


        Catch ex As Exception
            Mlog.WriteLog("批量还原文件出现异常", ex, Qt.Config.TextLog.ShowLogType.Normal)
        End Try
    End Sub
    Private Sub GridView1_CustomColumnDisplayText(sender As Object, e As CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText
        Try

            If e.IsForGroupRow Then

            End If

            Select Case e.Column.FieldName

                Case "b4"

                Case "b3"

                Case "b7"
            End Select
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Runs the checked-item restore, unlike the context menu's restore, which uses the selection.
    ''' </summary>
    Private Sub SimpleButton4_Click(sender As Object, e As EventArgs) Handles SimpleButton4.Click
        MuFileRe()
    End Sub

    ''' <summary>
    ''' Overrides a few grid strings chosen by integer GridStringId values: one literal, two built
    ''' from StringDecoder results and one more literal. Any other id, including 189 whose case has
    ''' no Return, falls through to the base localizer.
    ''' </summary>
    Public Class MyGridViewLocalizer
        Inherits GridLocalizer

        Public Overrides Function GetLocalizedString(ByVal id As GridStringId) As String
            Select Case id
                Case CType(175, GridStringId)
                    Return Mu("查找窗口")
                Case CType(187, GridStringId)
                    Return Mu(StringDecoder.DecodeText153())
                Case CType(190, GridStringId)
                    Return Mu(StringDecoder.DecodeText1363())
                Case CType(188, GridStringId)
                    Return Mu("取消全选")
                Case CType(189, GridStringId)
            End Select
            Return MyBase.GetLocalizedString(id)
        End Function
    End Class

End Class
