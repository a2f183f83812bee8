Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Localization
Imports DevExpress.XtraEditors.Repository
Imports System.Xml
Imports System.IO
Imports DevExpress.XtraPrinting
Imports System.Text
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports System.Web
Imports ElsaNix.BaseTask
Imports MultiLangDll
Imports ElsaNix.MessageBoxHelper
Imports ElsaNix.Qt.Config
Imports DevExpress.XtraGrid.Views.Base.ViewInfo

Public Class WinFormEditRes
    Dim CachList As New ResxFileSynCach
#Region "支持操作部分"

#Region "筛选类"
    Public Class MyGridViewLocalizer
        Inherits GridLocalizer
        Public Overrides Function GetLocalizedString(ByVal id As DevExpress.XtraGrid.Localization.GridStringId) As String
            Select Case id
                Case GridStringId.ColumnFindFilterButton
                    Return Mu("清空")

                Case Else
                    Return MyBase.GetLocalizedString(id)
            End Select
        End Function
    End Class
#End Region

    ''' <summary>
    ''' Resx文件信息
    ''' </summary>
    ''' <remarks></remarks>
    Public Class ResxInfoItem
        ''' <summary>
        ''' 显示文本
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Property Display As String = String.Empty
        ''' <summary>
        ''' 相对路径
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Property Path As String = String.Empty
        ''' <summary>
        ''' 完整路径
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Property FullPath As String = String.Empty

        ''' <summary>
        ''' Full path of the translated file, built from the language folder, the language and Path.
        ''' </summary>
        Property CRResxPath As String = String.Empty


        ''' <summary>
        ''' Full path filled in only for the files chosen for deletion.
        ''' </summary>
        Property TemPath As String = String.Empty

        Sub New()

        End Sub
        Sub New(ByVal Display As String, ByVal Path As String, ByVal FullPath As String)
            Me.Display = Display
            Me.Path = Path
            Me.FullPath = FullPath
        End Sub
    End Class

    ''' <summary>
    ''' Resx数据
    ''' </summary>
    ''' <remarks></remarks>
    Public Class ResxDataItem
        ''' <summary>
        ''' 键名称
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Property Name As String = String.Empty
        ''' <summary>
        ''' 内容
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Property Value As String = String.Empty
        ''' <summary>
        ''' 源码文本
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Property VSoures As String = String.Empty

        ''' <summary>
        ''' 自定义多语言跳过标识是否存在，如果不存在表示未定义自定义多语言标识需要查找源代码文件验证
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Property VMuUserCodeEnabled As Boolean = False

        ''' <summary>
        ''' 自定义多语言跳过标识值
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Property VMuUserCode As Boolean = False
        ''' <summary>
        ''' 是否已翻译
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Property IsTranslated As Boolean = False

        Sub New()

        End Sub
        Sub New(ByVal Key As String, ByVal Value As String)
            Me.Name = Key
            Me.Value = Value
        End Sub
    End Class
    Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        RepositoryItemComboBox1.Items.Clear()
        ' Boolean items make the editor store Boolean values in IsTranslated. The shown labels
        ' come from the CustomDisplayText handlers.
        RepositoryItemComboBox1.Items.Add(True)
        RepositoryItemComboBox1.Items.Add(False)

        GridView1.FindFilterText = Mu("点击输入要搜索的关键在，按回车确认")

        ' GridLocalizer.Active is static, so this localizer applies to every grid in the process.
        ' Only the find-panel clear button text is changed.
        GridLocalizer.Active = New MyGridViewLocalizer

    End Sub

    ''' <summary>
    ''' Set after a successful save and read on FormClosed.
    ''' </summary>
    Dim VIsSynCount As Boolean = False
#End Region
#Region "所有定义"
    Dim VLangList As New List(Of String)
    ''' <summary>
    ''' The file item whose contents are loaded in the grid.
    ''' </summary>
    Public VCurrentOperiton As ResxInfoItem = Nothing
    ''' <summary>
    ''' Set by any grid change and cleared after a load or save. It decides whether the save prompt
    ''' appears.
    ''' </summary>
    Public VIsEdit As Boolean = False
    ''' <summary>
    ''' Rows of the open file and the data source of the grid.
    ''' </summary>
    Dim Vlist As List(Of ResxDataItem) = Nothing
    Dim VReadMem As MemoryStream = Nothing

    ''' <summary>
    ''' The loaded resx document. Saving rewrites its data elements and keeps everything else.
    ''' </summary>
    Dim VXmlDoc As XmlDocument = Nothing
    ''' <summary>
    ''' The data elements of VXmlDoc that stand for the rows of Vlist; saving replaces only these.
    ''' </summary>
    Dim VListNodes As New List(Of XmlNode)
#End Region

    Private Sub Initial()
        Try
            '初始化

            LabelControl5.Text = String.Empty

            GridControl1.Dock = DockStyle.Fill

            ' Empty entries are dropped, so "a|b||c" yields three languages.
            Dim VAllLang As String() = MConfig.LangGenLang.Split({"|"}, StringSplitOptions.RemoveEmptyEntries)

            For Each Item In VAllLang

                Try
                    ComboBoxEdit1.Properties.Items.Add(Item)
                    VLangList.Add(Item)
                Catch ex As Exception

                End Try

            Next
            If ComboBoxEdit1.Properties.Items.Count > 0 Then
                ComboBoxEdit1.SelectedIndex = 0
            End If

            ' Lists the files of the selected language. With no languages this returns early
            ' because SelectedIndex stays -1.
            Call ComboBoxEdit1_SelectedIndexChanged(Nothing, Nothing)
        Catch ex As Exception

            MessageBoxHelper.Show_(Mu("初始化界面时发生错误") + ex.Message, MsgBoxStyle.OkOnly, String.Empty, Nothing)
            Call Mlog.WriteLog("初始化界面时发生错误！", ex, TextLog.ShowLogType.Normal)
            Exit Sub
        End Try

    End Sub

    Private Sub EditRes_Load(sender As Object, e As EventArgs) Handles Me.Load
        Initial()
    End Sub

    Private Sub ComboBoxEdit1_Properties_CustomItemDisplayText(sender As Object, e As CustomItemDisplayTextEventArgs) Handles ComboBoxEdit1.Properties.CustomItemDisplayText
        Try
            If IsNothing(e.Value) Then Exit Sub
            Try
                ' The text is the 1-based position in GetAllLangName, the local name, the value in
                ' brackets and the English name. A value found at index 2 shows "3、…". A value not
                ' in the list shows "0、…".
                e.DisplayText = (Array.IndexOf(QtLang.GetAllLangName, e.Value) + 1).ToString + "、" + BaseCommon.VCurrentThreadLangList(QtLang.GetEnglishName(e.Value)) + "（" + e.Value + "）- " + QtLang.GetEnglishName(e.Value)
            Catch ex As Exception
                ' Used when the current-thread name lookup throws.
                e.DisplayText = (Array.IndexOf(QtLang.GetAllLangName, e.Value) + 1).ToString + "、" + QtLang.GetDisplayName(e.Value) + "（" + e.Value + "）- " + QtLang.GetEnglishName(e.Value)
            End Try

        Catch ex As Exception

        End Try

    End Sub

    Private Sub GridView1_CustomDrawRowIndicator(sender As Object, e As RowIndicatorCustomDrawEventArgs) Handles GridView1.CustomDrawRowIndicator
        Try
            If e.RowHandle < 0 Then
                Exit Sub
            End If
            ' RowHandle is 0-based, so the first data row shows 0. Negative handles are special
            ' rows and keep their default.
            e.Info.DisplayText = e.RowHandle.ToString
            e.Info.Appearance.ForeColor = Color.FromArgb(138, 104, 199)
        Catch ex As Exception
            Call Mlog.WriteLog("无法设置行标题序号！", ex, TextLog.ShowLogType.MuLog)
        End Try

    End Sub

    Private Sub WinFormEditRes_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If VIsEdit Then
            If MessageBoxHelper.Show_(Mu("是否保存已更改的翻译,否则当前更改的内容将不会保存！"), MsgBoxStyle.YesNo, String.Empty, Me) = Windows.Forms.DialogResult.Yes Then
                Call SaveUpdate(False)
            End If
        End If
        ' Cache use is guarded by the same setting used when saving.
        If MConfig.CachSet_EnabledResxSyn Then
            CachList.Close()
        End If
    End Sub

    Private Sub ListBoxControl1_CustomItemTemplate(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.CustomItemTemplateEventArgs) Handles ListBoxControl1.CustomItemTemplate
        Dim value As ResxInfoItem = CType(e.Item, ResxInfoItem)
        ' Element 1 is the text column of the template, and element 0 holds the image.
        CType(e.Template.Elements(1), TileItemElement).Text = value.Display
    End Sub

    Private Sub 编辑ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 编辑ToolStripMenuItem.Click
        If GridView1.SelectedRowsCount <= 0 Then
            Exit Sub
        End If
        Try
            Dim VSF As New WinFormEditRes_EditValue(Me)
            VSF.ShowDialog(Me)
        Catch ex As Exception
            Call Mlog.WriteLog("无法显示编辑值界面！", ex, TextLog.ShowLogType.Normal)

        End Try
    End Sub

    Private Sub 复制ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 复制ToolStripMenuItem.Click
        Try
            If GridView1.SelectedRowsCount <= 0 Then
                Exit Sub
            End If
            ' Copies only the focused cell's display text, not the whole selection.
            My.Computer.Clipboard.Clear()
            My.Computer.Clipboard.SetText(GridView1.GetFocusedDisplayText())
        Catch ex As Exception
            Call Mlog.WriteLog("复制单元格内容时发生错误！", ex, TextLog.ShowLogType.MuLog)
        End Try
    End Sub

    Private Sub 删除ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 删除ToolStripMenuItem.Click
        If GridView1.SelectedRowsCount <= 0 Then
            Exit Sub
        End If

        If MessageBoxHelper.Show_(Mu("是否删除选中的所有行数据？"), MsgBoxStyle.YesNo, String.Empty, Me) <> Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If
        ' Removes the rows from the bound Vlist, so the next save drops them from the file.
        GridView1.DeleteSelectedRows()
        VIsEdit = True

    End Sub


    Private Sub 置已翻译ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 置已翻译ToolStripMenuItem.Click
        If GridView1.SelectedRowsCount <= 0 Then
            Exit Sub
        End If
        Try
            Dim Vip As String = String.Empty
            For Each Index In GridView1.GetSelectedRows
                GridView1.SetRowCellValue(Index, "IsTranslated", True)
            Next
            VIsEdit = True
        Catch ex As Exception
            Call Mlog.WriteLog("更改选中行所包含单元格['已翻译']值发生错误！", ex, TextLog.ShowLogType.Normal)
        End Try
    End Sub
    Private Sub 置未翻译ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 置未翻译ToolStripMenuItem.Click
        If GridView1.SelectedRowsCount <= 0 Then
            Exit Sub
        End If
        Try
            Dim Vip As String = String.Empty
            For Each Index In GridView1.GetSelectedRows
                GridView1.SetRowCellValue(Index, "IsTranslated", False)
            Next
            VIsEdit = True
        Catch ex As Exception
            Call Mlog.WriteLog("更改选中行所包含单元格['已翻译']值发生错误！", ex, TextLog.ShowLogType.Normal)
        End Try

    End Sub
    Private Sub 置翻译值ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 置翻译值ToolStripMenuItem.Click
        If GridView1.SelectedRowsCount <= 0 Then
            Exit Sub
        End If
        Try
            ' The dialog is prefilled from the first selected row only.
            Dim VStextvalue As String = GridView1.GetRowCellValue(GridView1.GetSelectedRows(0), "Value")
            Dim VsF As New WinFormEditRes_AddValue(VStextvalue)
            ' Only a No result cancels. Any other dialog result applies VText to every selected
            ' row.
            If VsF.ShowDialog(Me) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            Dim VT As String = VsF.VText
            For Each Index In GridView1.GetSelectedRows
                GridView1.SetRowCellValue(Index, "Value", VT)
            Next
            VIsEdit = True
        Catch ex As Exception
            Call Mlog.WriteLog("更改选中行所包含单元格['已翻译']值发生错误！", ex, TextLog.ShowLogType.Normal)
        End Try
    End Sub
    Private Sub 还原翻译值ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 还原翻译值ToolStripMenuItem.Click
        If GridView1.SelectedRowsCount <= 0 Then
            Exit Sub
        End If

        Try
            For Each Index In GridView1.GetSelectedRows
                GridView1.SetRowCellValue(Index, "IsTranslated", False)

                ' The restored Value equals VSoures, so the auto-mark rule in CellValueChanged
                ' leaves IsTranslated False.
                GridView1.SetRowCellValue(Index, "Value", DirectCast(GridView1.GetRow(Index), ResxDataItem).VSoures)
            Next
            VIsEdit = True
        Catch ex As Exception
            Call Mlog.WriteLog("更改选中行所包含单元格['已翻译']值发生错误！", ex, TextLog.ShowLogType.Normal)
        End Try
    End Sub

    ''' <summary>
    ''' Builds one resx data element from a row. The attributes written must stay readable by
    ''' ListBoxControl2_Click: name, optional muusercode, IsTh and an HtmlEncoded VSoures, plus a
    ''' value child.
    ''' </summary>
    Public Function CreateXmlElement(ByRef VXmlDoc As XmlDocument, ByRef VItem As ResxDataItem) As XmlElement
        Dim VElement As XmlElement = VXmlDoc.CreateElement("data") '创建一个元素

        Dim VAttr As XmlAttribute = VXmlDoc.CreateAttribute("name") '创建一个属性
        VAttr.Value = VItem.Name '设置属性值
        VElement.Attributes.Append(VAttr) '添加到元素上
        If VItem.VMuUserCodeEnabled Then
            VAttr = VXmlDoc.CreateAttribute("muusercode") '创建一个属性
            VAttr.Value = VItem.VMuUserCode '设置属性值
            VElement.Attributes.Append(VAttr) '添加到元素上
        End If
        VAttr = VXmlDoc.CreateAttribute("xml:space")
        VAttr.Value = "preserve"
        VElement.Attributes.Append(VAttr) '添加到元素上

        VAttr = VXmlDoc.CreateAttribute("IsTh") '创建一个属性
        ' The Boolean becomes the text "True" or "False", which the loader converts back.
        VAttr.Value = VItem.IsTranslated '设置属性值
        VElement.Attributes.Append(VAttr) '添加到元素上

        VAttr = VXmlDoc.CreateAttribute("VSoures") '创建一个属性
        VAttr.Value = HttpUtility.HtmlEncode(VItem.VSoures) '设置属性值
        VElement.Attributes.Append(VAttr) '添加到元素上

        Dim VEle2 As XmlElement
        VEle2 = VXmlDoc.CreateElement("value")
        VEle2.InnerText = VItem.Value
        VElement.AppendChild(VEle2)

        Return VElement

    End Function

    Private Sub 添加到排除ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 添加到排除ToolStripMenuItem.Click
        '添加到内容排除
        If GridView1.SelectedRowsCount <= 0 Then
            Exit Sub
        End If
        Try
            Dim Vip As String = String.Empty
            For Each Index In GridView1.GetSelectedRows
                ' The displayed VSoures text is used as the exclusion content. Duplicates are
                ' skipped, and the config is saved once after the loop.
                Vip = GridView1.GetRowCellDisplayText(Index, "VSoures")
                '过滤查找
                If BaseAssData.ContentAssIsExists(Vip) Then
                    '没有必要添加
                Else
                    MConfig.ContentAssList.Add(New BaseAssData.ContentAssItem(Vip))
                End If
            Next

            MConfig.SaveConfig()
            MessageBoxHelper.Show_(Mu("保存完毕."), MsgBoxStyle.OkOnly, String.Empty, Nothing)
        Catch ex As Exception
            Call Mlog.WriteLog("添加到排除项目时发生错误！", ex, TextLog.ShowLogType.Normal)
            MessageBoxHelper.Show_(Mu("添加到排除项目时发生错误！"), MsgBoxStyle.OkOnly, String.Empty, Nothing)
        End Try
    End Sub

    Private Sub SimpleButton10_Click(sender As Object, e As EventArgs) Handles SimpleButton10.Click
        ' With no files listed there is nothing to save, so the edit flag is simply cleared.
        If ListBoxControl1.Items.Count <= 0 Then
            VIsEdit = False
            Exit Sub
        End If

        If Not VIsEdit Then
            MessageBoxHelper.Show_(Mu("没有任何更改都不需要本地保存，文件内容将不变。"), MsgBoxStyle.OkOnly, String.Empty, Me)
        Else
            SaveUpdate()
        End If
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Dim VSF As New WinFormAssResx(WinFormAssResx.AssModeEnum.ContentAss, False)
        VSF.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Writes the grid rows back into the open resx file. The file must still exist at CRResxPath;
    ''' if it is gone, nothing is written and VIsEdit stays set.
    ''' </summary>
    Private Sub SaveUpdate(Optional ByVal IsDispalyDialog As Boolean = True)
        Try
            If Not File.Exists(VCurrentOperiton.CRResxPath) Then
                MessageBoxHelper.Show_(Mu("本地翻译的resx文件不存在。"), MsgBoxStyle.OkOnly, String.Empty, Me)
                Exit Sub
            End If
            ' The hash is taken before the backup and the rewrite. The value later handed to the
            ' cache is therefore that of the file as it was before this save.
            Dim VFM As String = Qt.Security.Md5Hasher.GetFileHashBlack(VCurrentOperiton.CRResxPath)
            '文件已经编辑。首先进行备份
            If MConfig.ResxEdit_ResxEditAutoBak Or MSystemConfig.Lang_FileUpdateIsBak And MSystemConfig.Bak_ResxEditBak Then
                Call BaseCommon.FileBak_(VCurrentOperiton.CRResxPath, "WinFormEditRes", MConfig.GetLangDirPath & "\", True)
            End If

            '保存替换文件
            ' The data elements loaded into Vlist are removed; entries the load skipped, header and
            ' other non-data nodes stay as loaded.
            For Each VNode As XmlNode In VListNodes
                VXmlDoc.DocumentElement.RemoveChild(VNode)
            Next
            VListNodes.Clear()

            ' The loaded entries are rebuilt from Vlist, in list order. Entries deleted in the grid
            ' are not written back.
            For Each Item In Vlist
                VListNodes.Add(VXmlDoc.DocumentElement.AppendChild(CreateXmlElement(VXmlDoc, Item)))
            Next

            If Not File.Exists(VCurrentOperiton.CRResxPath) Then
                VXmlDoc.Save(VCurrentOperiton.CRResxPath)
            Else
                ' A failed delete is only logged. Save below still tries to write over the
                ' existing file.
                Try
                    Call File.Delete(VCurrentOperiton.CRResxPath)
                Catch ex As Exception
                    Call Mlog.WriteLog("无法删除已存在的文件！", ex, TextLog.ShowLogType.Normal)
                End Try

                VXmlDoc.Save(VCurrentOperiton.CRResxPath)
            End If
            VIsEdit = False
            ' Marks that at least one save succeeded, so FormClosed may start the character count.
            VIsSynCount = True
            '检测缓存
            If MConfig.CachSet_EnabledResxSyn Then
                ' Runs under the same flag that guards CachList.Close on closing.
                Call CachList.UpateItem(VCurrentOperiton.CRResxPath, VFM)
            End If

            If IsDispalyDialog Then
                MessageBoxHelper.Show_(Mu("保存完毕"), MsgBoxStyle.OkOnly, String.Empty, Me)
            End If

        Catch ex As Exception
            MessageBoxHelper.Show_(Mu("保存Resx文件时发生错误！") & vbCrLf & ex.Message, MsgBoxStyle.OkOnly, String.Empty, Me)
            Call Mlog.WriteLog("保存Resx文件时发生错误！", ex, TextLog.ShowLogType.Min)
        End Try
    End Sub

    Private Sub RepositoryItemComboBox1_CustomDisplayText(sender As Object, e As CustomDisplayTextEventArgs) Handles RepositoryItemComboBox1.CustomDisplayText
        If e.Value = True Then
            e.DisplayText = Mu("已翻译")
            Exit Sub
        Else
            e.DisplayText = Mu("未翻译")
        End If
    End Sub

    Private Sub RepositoryItemComboBox1_CustomItemDisplayText(sender As Object, e As CustomItemDisplayTextEventArgs) Handles RepositoryItemComboBox1.CustomItemDisplayText
        If e.Value = True Then
            e.DisplayText = Mu("已翻译")
            Exit Sub
        Else
            e.DisplayText = Mu("未翻译")
        End If
    End Sub

    Private Sub 导出XLSToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub 导出TxtToolStripMenuItem_Click(sender As Object, e As EventArgs)
    End Sub
    Private Sub 导出XLSToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 导出XLSToolStripMenuItem1.Click
        Try
            ' Walks from the menu item through its drop-down and owner item to the context menu.
            ' This finds the grid that opened the menu, so it only works when the menu was opened
            ' from a GridControl.
            Dim ATSI As ToolStripMenuItem = sender
            Dim xstripmenu As ToolStripDropDownMenu = ATSI.Owner
            Dim xst As ToolStripItem = xstripmenu.OwnerItem
            Dim strip As ContextMenuStrip = xst.Owner
            Dim grid As GridControl = strip.SourceControl
            Dim gridv As GridView = grid.DefaultView
            Dim dialog As New SaveFileDialog()
            dialog.Filter = Mu("Excel File(Xls)") + "|*.xls"
            dialog.FileName = Now.ToString("yyyy-MM-dd")
            If dialog.ShowDialog = DialogResult.OK Then

                Dim options As New XlsExportOptions()
                ' Exports cell display text, so IsTranslated appears as its localized label.
                options.TextExportMode = TextExportMode.Text
                gridv.ExportToXls(dialog.FileName, options)

            End If
        Catch ex As Exception
            Call Mlog.WriteLog("导出XLS发生错误！", ex, TextLog.ShowLogType.Normal)
            MessageBoxHelper.Show_(Mu("导出XLS发生错误！"), MsgBoxStyle.OkOnly, String.Empty, Me)
        End Try
    End Sub

    Private Sub WinFormEditRes_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' The count runs only when counting is enabled and a save succeeded while this form
            ' was open.
            If MConfig.Count_Eidt And VIsSynCount Then '表示发生了修改,则要求保存了
                Call ThCharCount.StartCount()
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub 导出TxtToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 导出TxtToolStripMenuItem1.Click
        Try
            Dim ATSI As ToolStripMenuItem = sender
            Dim xstripmenu As ToolStripDropDownMenu = ATSI.Owner
            Dim xst As ToolStripItem = xstripmenu.OwnerItem
            Dim strip As ContextMenuStrip = xst.Owner
            Dim grid As GridControl = strip.SourceControl
            Dim gridv As GridView = grid.DefaultView
            Dim dialog As New SaveFileDialog()
            dialog.Filter = Mu("Txt Text文件(*.txt)") & "|*.txt"
            dialog.FileName = Now.ToString("yyyy-MM-dd")
            If dialog.ShowDialog = DialogResult.OK Then

                Dim OptionsExportText As New TextExportOptions()
                OptionsExportText.Encoding = Encoding.UTF8
                ' Tab-separated UTF-8 text.
                OptionsExportText.Separator = vbTab

                gridv.ExportToText(dialog.FileName, OptionsExportText)

            End If
        Catch ex As Exception
            Call Mlog.WriteLog("导出TXT发生错误！", ex, TextLog.ShowLogType.Normal)
            MsgBox(Mu("导出TXT发生错误！"), MsgBoxStyle.OkOnly, String.Empty)
        End Try
    End Sub

    Private Sub ComboBoxEdit1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxEdit1.SelectedIndexChanged
        Try

            If VIsEdit Then
                If MessageBoxHelper.Show_(Mu("是否保存已更改的翻译,否则当前更改的内容将不会保存！"), MsgBoxStyle.YesNo, String.Empty, Me) = Windows.Forms.DialogResult.Yes Then
                    Call SaveUpdate(False)
                End If

            End If
            ' Remembered so that the same list position is reselected after the files of the new
            ' language are listed.
            Dim vSelectedindex As Integer = ListBoxControl1.SelectedIndex

            '应用于所有语言 和选择框 所改变的第一件事
            '更改语言
            If ComboBoxEdit1.SelectedIndex <= -1 Then
                Exit Sub
            End If

            '清空列表
            ListBoxControl1.Items.Clear()


            '清空列表，若列表不为空，点击事件被触发。列表若为空，则不被触发
            If Not IsNothing(Vlist) Then
                ' The grid shows this same list, so clearing it and refreshing empties the grid.
                Vlist.Clear()
                GridView1.RefreshData()
            End If


            ' The selected item text is used directly as the language folder name.
            Dim VPath As String = MConfig.GetLangDirPath & "\" & ComboBoxEdit1.SelectedItem.ToString & "\"
            If Not Directory.Exists(VPath) Then
                Exit Sub
            End If
            Dim VFiles As String() = Directory.GetFiles(VPath, "*.resx", SearchOption.AllDirectories)
            Dim VcountNowIndex As Integer = 0
            ' Inside this loop, File is the path string and shadows System.IO.File.
            For Each File In VFiles
                ' The counter rises before the skip check, so skipped files leave gaps in the
                ' numbering. If the second of three files is skipped, the items read "1、" and
                ' "3、".
                VcountNowIndex += 1
                ' Unless user custom resx files are enabled, files ending in
                ' ScanCustom_ResourcesName plus ".resx" are not listed.
                If Not TaskCommon.IsEnabledUseUserCustomResx Then
                    '源目录Language包含的用户自己的resx文件       
                    If File.ToLower.EndsWith(MConfig.ScanCustom_ResourcesName.ToString.ToLower + ".resx".ToLower) Then
                        '应排除程序生成的resx文件

                        Continue For
                    End If
                End If

                ' The display text is the number plus the path relative to the language folder.
                ' FullPath receives the language folder itself.
                ListBoxControl1.Items.Add(New ResxInfoItem(VcountNowIndex.ToString & "、" & File.Replace(VPath, String.Empty).TrimStart("/"c), File.Replace(VPath, String.Empty).TrimStart("/"c), VPath))

            Next

            '未执行任何操作时，选择当前的已选择项
            '未选择时，默认为第1个

            If ListBoxControl1.Items.Count - 1 >= vSelectedindex And vSelectedindex > -1 Then
                ListBoxControl1.SelectedIndex = vSelectedindex
                Call ListBoxControl2_Click(Nothing, Nothing)
            Else
                If ListBoxControl1.Items.Count > 0 Then
                    ListBoxControl1.SelectedIndex = 0
                    Call ListBoxControl2_Click(Nothing, Nothing)
                End If
            End If


        Catch ex As Exception
            MessageBoxHelper.Show_(Mu("选择转换语言时发生错误：") & ex.Message)
            Call Mlog.WriteLog("选择转换语言时发生错误", ex, TextLog.ShowLogType.Normal)
        End Try


    End Sub
    Private Sub ComboBoxEdit1_CustomDisplayText(sender As Object, e As CustomDisplayTextEventArgs) Handles ComboBoxEdit1.CustomDisplayText

        Try
            If IsNothing(e.Value) Then
                Exit Sub
            End If
            Try
                ' Same format and fallback as the item display text above.
                e.DisplayText = (Array.IndexOf(QtLang.GetAllLangName, e.Value) + 1).ToString + "、" + BaseCommon.VCurrentThreadLangList(QtLang.GetEnglishName(e.Value)) + "（" + e.Value + "）- " + QtLang.GetEnglishName(e.Value)
            Catch ex As Exception
                e.DisplayText = (Array.IndexOf(QtLang.GetAllLangName, e.Value) + 1).ToString + "、" + QtLang.GetDisplayName(e.Value) + "（" + e.Value + "）- " + QtLang.GetEnglishName(e.Value)
            End Try

        Catch ex As Exception

        End Try

    End Sub


    Private Sub BarButtonItem2_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem2.ItemClick
        If ListBoxControl1.SelectedItems.Count <= 0 Then
            Exit Sub
        End If
        Try
            Dim VSelectIndex = ListBoxControl1.Items.IndexOf(ListBoxControl1.SelectedItem)
            Dim VCurrentLanguage As String = ComboBoxEdit1.SelectedItem.ToString
            Dim VTemString As String = String.Empty

            For Each Item As ResxInfoItem In ListBoxControl1.SelectedItems
                '排除项目中配置添加资源文件排除前缀[语言]+：+路径
                VTemString = VCurrentLanguage & "：" & Item.Path
                If BaseAssData.ThAssItemIsExists(VTemString) Then
                    '已排除的就没有必要再次添加
                Else
                    Dim TempItem As New BaseAssData.ThResxAssItem
                    TempItem.VValue = VTemString
                    MConfig.ThResxAssList.Add(TempItem)
                End If

            Next
            MConfig.SaveConfig()
            MessageBoxHelper.Show_(Mu("保存完毕."), MsgBoxStyle.OkOnly, String.Empty, Me)
        Catch ex As Exception
            Call Mlog.WriteLog("排除项目时发生了错误！", ex, TextLog.ShowLogType.Normal)
        End Try


    End Sub

    Private Sub SimpleButton11_Click(sender As Object, e As EventArgs) Handles SimpleButton11.Click

    End Sub


    Private Sub BarButtonItem1_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem1.ItemClick
        If ListBoxControl1.SelectedItems.Count <= 0 Then
            Exit Sub
        End If
        Dim VPath As New List(Of ResxInfoItem)
        For Each Item As ResxInfoItem In ListBoxControl1.SelectedItems
            VPath.Add(Item)
        Next

        Dim VSelectIndex = ListBoxControl1.SelectedIndex
        Dim VCurrentLanguage As String = ComboBoxEdit1.SelectedItem.ToString
        VCurrentOperiton.CRResxPath = MConfig.GetLangDirPath & "\" & VCurrentLanguage & "\" & VCurrentOperiton.Path
        Dim HText As String = String.Empty '超过部分的项目将显示为...
        Dim Offersetlen As Integer = 0
        For Each Item As ResxInfoItem In VPath
            Item.TemPath = MConfig.GetLangDirPath & "\" & VCurrentLanguage & "\" & Item.Path
            ' Only the first 5 names are listed. For 7 files the prompt shows 5 names, "...等" and
            ' the count 7.
            If Offersetlen < 5 Then
                HText &= Path.GetFileName(Item.TemPath) + "，"
            End If
            Offersetlen += 1
        Next
        If Offersetlen > 5 Then
            HText &= "...等"
        End If

        If Offersetlen <= 0 Then
            Exit Sub
        Else
            If MessageBoxHelper.Show_(Mu("即将处理") & Offersetlen.ToString & "个文件:" & HText, MsgBoxStyle.YesNo, String.Empty, Me) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        ' Pending edits are dropped here without a prompt.
        VIsEdit = False

        Dim VSession As DevExpress.Xpo.Session = Nothing
        Try
            ' If no session can be opened, VSession stays Nothing. The commit below then fails
            ' into its catch and is only logged.
            VSession = FileBak.GetSession()
            VSession.BeginTransaction()
        Catch ex As Exception
            Call Mlog.WriteLog("无法启动事务，该操作将不会备份数据库！", ex, TextLog.ShowLogType.Normal)
        End Try

        Try
            For Each Item In VPath

                ' Each file is backed up before deletion. A failure on one file is logged and does
                ' not stop the others.
                Try
                    '备份原始文件
                    Call BaseCommon.FileBakHeandler(Item.TemPath, "resx翻译删除", VSession, True, String.Empty, String.Empty)
                    File.Delete(Item.TemPath)
                Catch ex As Exception
                    Call Mlog.WriteLog("删除文件时发生错误！", ex, TextLog.ShowLogType.Normal)
                End Try

            Next

            ' Every chosen item leaves the list, including any whose delete failed above.
            For Each Item In VPath
                ListBoxControl1.Items.Remove(Item)
            Next

            ' Keeps the same position so the next file moves up. For example, with 5 items, index
            ' 2 selected and 1 deleted, 4 items remain and index 2 is selected again. Otherwise
            ' the last item is selected, or the grid is cleared when none remain.
            If ListBoxControl1.Items.Count - 1 > VSelectIndex Then
                ListBoxControl1.SelectedIndex = VSelectIndex
                Call ListBoxControl2_Click(Nothing, Nothing)
            Else
                If ListBoxControl1.Items.Count > 0 Then
                    '1、从大到小选择文件，则只选择上一项目
                    ListBoxControl1.SelectedIndex = ListBoxControl1.Items.Count - 1
                    Call ListBoxControl2_Click(Nothing, Nothing)
                Else
                    If ListBoxControl1.Items.Count = 0 Then
                        GridControl1.DataSource = Nothing
                        GridView1.RefreshData()
                    End If
                End If
            End If
        Catch ex As Exception
            Call Mlog.WriteLog("删除选中项目时发生错误！", ex, TextLog.ShowLogType.Normal)
        End Try

        Try
            VSession.CommitTransaction()
        Catch ex As Exception
            Call Mlog.WriteLog("无法启动事务，该操作将不会备份数据库！", ex, TextLog.ShowLogType.Normal)
        End Try

    End Sub

    Private Sub GridView1_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles GridView1.CellValueChanged
        If MConfig.ResxEditCompleteAutoTh Then
            Try

                ' Only a Value that differs from VSoures sets IsTranslated to True. This rule
                ' never sets it back to False.
                If e.Column.FieldName = "Value" Then
                    '判断原文件和现文件是否发生变化
                    Dim VSTR As String = GridView1.GetRowCellValue(e.RowHandle, "VSoures")
                    If VSTR <> e.Value Then
                        ' This nested change hits the IsTranslated column, so it does not re-enter
                        ' the Value branch.
                        Call GridView1.SetRowCellValue(e.RowHandle, "IsTranslated", True)
                    End If
                End If
            Catch ex As Exception
                Call Mlog.WriteLog("自动[已翻译]功能发生错误！", ex, TextLog.ShowLogType.Normal)
            End Try
        End If
        ' Any cell change sets VIsEdit, including values set in code by the menu handlers.
        VIsEdit = True
    End Sub

    Private Sub GridView1_PopupMenuShowing(sender As Object, e As PopupMenuShowingEventArgs) Handles GridView1.PopupMenuShowing

    End Sub

    Private Sub 查找ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 查找ToolStripMenuItem.Click
        If GridView1.IsFindPanelVisible Then
            GridView1.HideFindPanel()
            GridView1.ClearFindFilter()
        Else
            GridView1.ShowFindPanel()
        End If

    End Sub

    Private Sub RepositoryItemTextEdit1_BeforeShowMenu(sender As Object, e As BeforeShowMenuEventArgs) Handles RepositoryItemTextEdit1.BeforeShowMenu

        For Each item As DevExpress.Utils.Menu.DXMenuItem In e.Menu.Items
            ' Each built-in caption fragment is replaced by its Mu translation.
            item.Caption = item.Caption.Replace("撤消", Mu("撤消"))
            item.Caption = item.Caption.Replace("重做", Mu("重做"))
            item.Caption = item.Caption.Replace("剪切", Mu("剪切"))
            item.Caption = item.Caption.Replace("粘贴", Mu("粘贴"))
            item.Caption = item.Caption.Replace("复制", Mu("复制"))
            item.Caption = item.Caption.Replace("全选", Mu("全选"))
            Console.WriteLine(item.Caption)
        Next

    End Sub


#Region "切换监听"
    Private Sub ListBoxControl2_Click(sender As Object, e As EventArgs) Handles ListBoxControl1.Click
        If IsNothing(ListBoxControl1.SelectedItem) Then
            Exit Sub
        End If

        '应用于选择框 所改变的第一件事
        If VIsEdit Then
            If MessageBoxHelper.Show_(Mu("是否保存已更改的翻译,否则当前更改的内容将不会保存！"), MsgBoxStyle.YesNo, String.Empty, Me) = Windows.Forms.DialogResult.Yes Then
                Call SaveUpdate(False)
            End If
        End If

        Try

            Dim VuiFilePath As String = MConfig.GetLangDirPath & "\" & ComboBoxEdit1.SelectedItem.ToString & "\" & MConfig.ScanCustom_ResourcesName & ".resx"
            Dim VuiFilePath2 As String = MConfig.GetLangDirPath & "\" & ComboBoxEdit1.SelectedItem.ToString & "\" & MConfig.ScanCustom_WpfResourcesName & ".resx"

            Vlist = New List(Of ResxDataItem)
            VListNodes.Clear()

            VCurrentOperiton = ListBoxControl1.SelectedItem
            VCurrentOperiton.CRResxPath = MConfig.GetLangDirPath & "\" & ComboBoxEdit1.SelectedItem.ToString & "\" & VCurrentOperiton.Path
            VReadMem = New MemoryStream(File.ReadAllBytes(VCurrentOperiton.CRResxPath))
            VXmlDoc = New XmlDocument()
            VXmlDoc.Load(VCurrentOperiton.CRResxPath)
            Dim Sytpc2 As ResxSynTypeData = Nothing

            ' Only AllSyn entries enter Vlist. Saving rebuilds just those, so entries skipped here
            ' stay in the file.
            For Each Stc As XmlNode In VXmlDoc.DocumentElement.ChildNodes
                If Stc.Name.ToLower <> "data" Then
                    Continue For
                End If

                ' The two program-generated resx files bypass the allow-sync check and load every
                ' data entry.
                If VCurrentOperiton.CRResxPath.ToLower <> VuiFilePath.ToLower AndAlso VCurrentOperiton.CRResxPath.ToLower <> VuiFilePath2.ToLower Then
                    Sytpc2 = ResxFileAllowSynType.IsExistsAllowSynTypeListIn(Stc)
                Else
                    Sytpc2 = New ResxSynTypeData
                    Sytpc2.Mode = ResxSynTypeDataMode.AllSyn
                End If

                If IsNothing(Sytpc2) Then Continue For

                Select Case Sytpc2.Mode
                    Case ResxSynTypeDataMode.AllSyn
                        Dim item As New ResxDataItem
                        With item
                            ' A data element without name, VSoures or IsTh throws here, which
                            ' aborts loading the whole file into the catch below.
                            .Name = Stc.Attributes("name").Value
                            .Value = BaseTask.ResxFileSyn.GetXmlElmentValue(Stc)

                            ' VSoures is HtmlEncoded by CreateXmlElement on save, so decoding here
                            ' keeps the round trip symmetric.
                            .VSoures = HttpUtility.HtmlDecode(Stc.Attributes("VSoures").Value)
                            ' A missing muusercode attribute means "not defined". CreateXmlElement
                            ' writes it back only when VMuUserCodeEnabled is set.
                            If IsNothing(Stc.Attributes("muusercode")) Then
                                .VMuUserCodeEnabled = False
                                .VMuUserCode = False
                            Else
                                .VMuUserCodeEnabled = True
                                ' The attribute text is converted to Boolean, so only "True" or
                                ' "False" text loads. Other text ends in the catch.
                                .VMuUserCode = Stc.Attributes("muusercode").Value
                            End If

                            .IsTranslated = Stc.Attributes("IsTh").Value
                        End With

                        Vlist.Add(item)
                        VListNodes.Add(Stc)
                    Case Else
                        Continue For
                End Select


            Next

            '必须执行。被循环继承改变。B被A所定义
            VIsEdit = False
            ' The grid is bound to Vlist itself. Cell edits and row deletions change the list that
            ' SaveUpdate writes.
            GridControl1.DataSource = Vlist
            GridView1.ClearFindFilter()
        Catch ex As Exception
            Call Mlog.WriteLog("切换资源表时发生错误！", ex, TextLog.ShowLogType.Normal)
            MsgBox(Mu("加载语言文件时发生错误。文件路径：") & vbCrLf & VCurrentOperiton.CRResxPath, MsgBoxStyle.OkOnly, String.Empty)
            Exit Sub
        End Try

    End Sub

#End Region

    Private Sub ListBoxControl1_MouseDown(sender As Object, e As MouseEventArgs) Handles ListBoxControl1.MouseDown
        If e.Button = MouseButtons.Right Then
            ' The popup opens at the cursor and acts on the current list selection, not on the
            ' item under the cursor.
            PopupMenu1.ShowPopup(Control.MousePosition)
        End If
    End Sub

    Private Sub GridView1_MouseDown(sender As Object, e As MouseEventArgs) Handles GridView1.MouseDown
    End Sub

End Class
