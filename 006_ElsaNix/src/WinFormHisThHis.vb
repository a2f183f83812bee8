' Shows stored chat translation history in a paged DevExpress grid, with page navigation, search,
' clearing and export to TXT or XLS. On form load, Handler runs on a pool thread to build the page
' source from the SQLite connection. It then marshals back to the UI thread to bind the grid and
' hide the progress panel. Each navigation button moves VPageSouces to another page, then ReShow
' rebinds the grid and RePageIdex refreshes the page label, in that order. Display-text handlers
' turn stored language codes into readable names and HTML-decode translated text.
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting
Imports ElsaNix.BaseDatabase
Imports ElsaNix.Qt.Config.TextLog
Imports ElsaNix.Localization.Data
Imports System.Web
Imports System.Threading.ThreadPool
Public Class WinFormHisThHis
    ''' <summary>
    ''' Stays Nothing until Handler finishes, so button clicks before then throw inside their Try
    ''' blocks and are only logged.
    ''' </summary>
    Public VPageSouces As F_SqlLitePageSouces = Nothing
    ''' <summary>
    ''' Each entry uses the language name as both key and value, and the display handlers match cell
    ''' values against the key.
    ''' </summary>
    Private VLang As New List(Of KeyValuePair(Of String,String))()
   
    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()
        Dim Data As String() = MultiLangDll.QtLang.GetAllLangName()
        For Each aLang In Data
            VLang.Add(New KeyValuePair(Of String, String)(aLang, aLang))
        next
        ' Parenting the progress panel to the grid overlays it on the grid; only a successful
        ' Handler hides it again.
        ProgressPanel1.Parent = GridControl1
        ProgressPanel1.Visible = True
        ProgressPanel1.BringToFront()
        ' 在 InitializeComponent() 调用之后添加任何初始化。

    End Sub

    Private Sub SimpleButton5_Click(sender As Object, e As EventArgs) Handles SimpleButton5.Click
        Try
            ' Disabling the panel blocks further clicks while the page is loading, and Finally
            ' re-enables it even when the load throws.
            PanelControl1.Enabled = False
            VPageSouces.GetEndPaget()
            ReShow()
            RePageIdex()
        Catch ex As Exception
            MLog.WriteLog("下一页", ex, ShowLogType.Normal)
        Finally
            PanelControl1.Enabled = True
        End Try
    End Sub

    Public Sub RePageIdex()
        ' Shows the current page over the total page count, for example "3/12".
        LabelControl2.Text = VPageSouces.CurrentPageIndex.ToString() + "/" + VPageSouces.GetPageCount().ToString()

    End Sub

    Private Sub GridView1_CustomDrawRowIndicator(sender As Object, e As RowIndicatorCustomDrawEventArgs) Handles GridView1.CustomDrawRowIndicator
        ' Negative row handles are not data rows, so they keep their default indicator.
        If e.RowHandle < 0 Then Return
        Dim Num As Integer = 0
        ' Both branches give the same number, because the first page has zero rows before it; for
        ' example page 3 with a page size of 20 and row handle 4 shows 45.
        If VPageSouces.CurrentPageIndex = 1 Then
            Num = Num + e.RowHandle + 1
        Else
            Num = (VPageSouces.CurrentPageIndex - 1) * VPageSouces.VPageSizeSet + e.RowHandle + 1
        End If
        e.Info.DisplayText = Num.ToString()
        ' Draws the row numbers in a fixed RGB colour.
        e.Info.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(104, Byte), Integer), CType(CType(199, Byte), Integer))

    End Sub
    Public Sub test()
        Dim mdate As Date = Now()
        ' Binds an XPO collection of HisInof with an always-true criteria and prints the elapsed
        ' milliseconds to the console.
        Dim xc As New DevExpress.Xpo.XPCollection(GetType(HisInof), CType(True, DevExpress.Data.Filtering.CriteriaOperator))
        GridControl1.DataSource = xc
        Console.WriteLine((Now() - mdate).TotalMilliseconds)
    End Sub

    Public Sub Handler()
        Try
        ' Builds the page source off the UI thread, so the form stays responsive while the
        ' database is read.
        VPageSouces = New F_SqlLitePageSouces(MSqllite)
        ' Grid and label changes must run on the UI thread, so they are marshalled with Invoke.
        Invoke(Sub()
                   Try
                       GridControl1.DataSource = VPageSouces.DataTable.DefaultView
                       RePageIdex()
                       LabelControl1.Text = VPageSouces.GetDataCount().ToString()
                       ' Must follow the DataSource assignment, because the columns Initial
                       ' adjusts exist only after the grid binds.
                       Initial()
                       ProgressPanel1.Visible = False

                   Catch ex As Exception
                       MLog.WriteLog("加载列表:", ex, ShowLogType.Normal)
                   End Try
               End Sub)
        Catch ex As Exception
            MLog.WriteLog("加载列表:", ex, ShowLogType.Normal)
        End Try
    End Sub
    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        Try
            PanelControl1.Enabled = False
            ' The table is deleted only on Yes, but the grid is reset to the first page either
            ' way.
            If MessageBoxHelper.Show_(MultiLangDll.StringExtensions.Mu("确定要清空数据吗？"), MsgBoxStyle.YesNo, String.Empty, Me) = DialogResult.Yes Then
                MSqllite.ExecuteNonQuery($"delete from ChatHistory")
            End If
            VPageSouces.GetFristPage()
            ReShow()
            RePageIdex()
        Catch ex As Exception
            MLog.WriteLog("清空记录:", ex, ShowLogType.Normal)
        Finally
            PanelControl1.Enabled = True
        End Try
    End Sub

    Private Sub SimpleButton4_Click(sender As Object, e As EventArgs) Handles SimpleButton4.Click
        Try
            PanelControl1.Enabled = False
            VPageSouces.GetFristPage()
            ReShow()
            RePageIdex()
        Catch ex As Exception
            MLog.WriteLog("首页:", ex, ShowLogType.Normal)
        Finally
            PanelControl1.Enabled = True
        End Try
    End Sub

    Private Sub Initial()
        Try
            ' Runs only once the grid has generated columns from the bound table. If a named field
            ' is missing, the lookup fails and the catch skips the rest of the setup.
            If GridView1.Columns.Count > 0 Then
                GridView1.Columns.ColumnByFieldName("ID").Visible = False
                GridView1.Columns.ColumnByFieldName("语言").Visible = False
                GridView1.Columns.ColumnByFieldName("联系人ID").Visible = False
                GridView1.Columns.ColumnByFieldName("内容").Caption = MultiLangDll.StringExtensions.Mu("内容")
                GridView1.Columns.ColumnByFieldName("内容").Width = 80
                GridView1.Columns.ColumnByFieldName("内容").MinWidth = 80
                GridView1.Columns.ColumnByFieldName("目标语言").Caption = MultiLangDll.StringExtensions.Mu("目标语言")
                GridView1.Columns.ColumnByFieldName("目标语言").Width = 80
                GridView1.Columns.ColumnByFieldName("目标语言").MinWidth = 80
                GridView1.Columns.ColumnByFieldName("翻译内容").Caption = MultiLangDll.StringExtensions.Mu("翻译内容")
                GridView1.Columns.ColumnByFieldName("翻译内容").AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                GridView1.Columns.ColumnByFieldName("内容2").Caption = MultiLangDll.StringExtensions.Mu("内容2")
                GridView1.Columns.ColumnByFieldName("内容2").AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                GridView1.Columns.ColumnByFieldName("TYPE").Caption = MultiLangDll.StringExtensions.Mu("类型")
                GridView1.Columns.ColumnByFieldName("TYPE").Width = 50

                ' Shows the 内容 column through a hypertext label with an icon, and gives it its own
                ' display-text handler.
                Dim fHyperlink As DevExpress.XtraEditors.Repository.RepositoryItemHypertextLabel = Nothing
                fHyperlink = New DevExpress.XtraEditors.Repository.RepositoryItemHypertextLabel
                fHyperlink.ContextImageOptions.Image = My.Resources.replace_16x161
                AddHandler fHyperlink.CustomDisplayText, AddressOf RepositoryItemCustomDisplayText
                GridView1.Columns("内容").ColumnEdit = fHyperlink
            End If
        Catch ex As Exception
            MLog.WriteLog("初始化表格:", ex, ShowLogType.Normal)
        End Try

    End Sub

    Private Sub SimpleButton6_Click(sender As Object, e As EventArgs) Handles SimpleButton6.Click
        Try
            PanelControl1.Enabled = False
            ' Searches the 翻译内容 field for the entered text; the grid then shows the page source's
            ' resulting table.
            VPageSouces.FindContent(TextEdit1.Text, "翻译内容")
            ReShow()
            RePageIdex()
        Catch ex As Exception
            MLog.WriteLog("查找内容:", ex, ShowLogType.Normal)
        Finally
            PanelControl1.Enabled = True
        End Try
    End Sub

    Public Sub ReShow()
        ' Rebinds to the table's default view so the grid picks up the rows the last page
        ' operation loaded.
        GridControl1.DataSource = VPageSouces.DataTable.DefaultView
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Try
            PanelControl1.Enabled = False
            VPageSouces.GetUpperPage()
            ReShow()
            RePageIdex()
        Catch ex As Exception
            MLog.WriteLog("上一页:", ex, ShowLogType.Normal)
        Finally
            PanelControl1.Enabled = True
        End Try
    End Sub

    Private Sub GridView1_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText
        Try
            If e.Column.FieldName = "TYPE" Then
                ' The TYPE column holds a timestamp, shown as month-day and 24-hour time without
                ' the year.
                e.DisplayText = CDate(e.Value).ToString("MM-dd HH:mm:ss")
            End If
            If e.Column.FieldName = "内容" OrElse e.Column.FieldName = "目标语言" Then
                e.DisplayText = e.Value.ToString()
                ' The cell value is lowercased before comparing, so "EN" matches a key "en" and
                ' displays as the native language name followed by "(en)". A key with upper-case
                ' letters never matches, and the raw value is kept.
                For Each alang In VLang
                    If alang.Key = e.Value.ToString().ToLower() Then
                        e.DisplayText = MultiLangDll.QtLang.GetShowName_NativeName(alang.Key, MultiLangDll.QtLang.GetEnglishName(alang.Value)) & "(" & alang.Key & ")"
                        Exit For
                    End If
                Next
            End If
            If e.Column.FieldName = "翻译内容" OrElse e.Column.FieldName = "内容2" Then
                ' Stored text is HTML-encoded, so entities such as "&amp;" are shown as "&".
                e.DisplayText = HttpUtility.HtmlDecode(e.Value.ToString())
            End If
        Catch ex As Exception
            MLog.WriteLog("列表实现显示:", ex, ShowLogType.Normal)
        End Try
    End Sub

    Private Sub WinFormHisThHis_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Queues the load on the thread pool so the form appears at once with the progress panel
        ' showing.
        QueueUserWorkItem(Sub () 
                            
                              Handler()
                          End Sub)
        
    End Sub

    Private Sub 导出TxtToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 导出TxtToolStripMenuItem.Click
        Try
            ' A signed-in user whose VIP type is 0 is offered an upgrade page instead, and the
            ' export always stops there. When MUser is Nothing, the check is skipped and the
            ' export goes ahead.
            If Not IsNothing(MUser) AndAlso MUser._UserVipType = 0L Then
                If MessageBoxHelper.Show_(MultiLangDll.StringExtensions.Mu("当前用户未购买永久VIP,确认立即开通吗?"), MsgBoxStyle.YesNo, String.Empty, Me) = DialogResult.Yes Then
                    Try
                        ' Failure to open the browser is ignored, because the export ends either
                        ' way.
                        Process.Start("https://www.vendor.example/userview.html?id=" & MUser._UserLongToke)
                    Catch ex As Exception

                    End Try
                End If
                Return
            End If
            ' The menu must be opened from a GridControl's context menu; otherwise these casts
            ' throw and the catch reports that the export failed.
            Dim menuItem As ToolStripMenuItem = sender
            Dim menuStrip = CType(menuItem.Owner, ContextMenuStrip)
            Dim control = CType(menuStrip.SourceControl, DevExpress.XtraGrid.GridControl)
            Dim view = CType(control.DefaultView, DevExpress.XtraGrid.Views.Grid.GridView)
            Dim SaveFileDialog As New SaveFileDialog
            SaveFileDialog.Filter = MultiLangDll.StringExtensions.Mu("文本文件") & "(*.txt)|*.txt"
            ' The default file name is the current date in year-month-day form.
            SaveFileDialog.FileName = Now().ToString("yyyy-MM-dd")  '设置文件名称
            If SaveFileDialog.ShowDialog() <> DialogResult.OK Then Return
            ' Writes UTF-8 text with comma-separated cell values.
            Dim set1 As New TextExportOptions() With {.Encoding = System.Text.Encoding.UTF8, .Separator = ","}
            view.ExportToText(SaveFileDialog.FileName, set1)
        Catch ex As Exception
            MLog.WriteLog("导出txt:", ex, ShowLogType.Normal)
            MessageBoxHelper.Show_(MultiLangDll.StringExtensions.Mu("导出失败"), MsgBoxStyle.OkOnly, String.Empty, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Does the same code-to-name mapping as the column handler for the hypertext editor on 内容, but
    ''' any error is silently ignored and the text set so far is kept.
    ''' </summary>
    Private Sub RepositoryItemCustomDisplayText(sender As Object, e As DevExpress.XtraEditors.Controls.CustomDisplayTextEventArgs)
        Try
            e.DisplayText = e.Value.ToString()
            For Each alang In VLang
                If alang.Key = e.Value.ToString().ToLower() Then
                    e.DisplayText = MultiLangDll.QtLang.GetShowName_NativeName(alang.Key, MultiLangDll.QtLang.GetEnglishName(alang.Value)) & "(" & alang.Key & ")"
                    Exit For
                End If
            Next
        Catch

        End Try
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Try
            PanelControl1.Enabled = False
            VPageSouces.GetNextPage()
            ReShow()
            RePageIdex()
        Catch ex As Exception
            MLog.WriteLog("下一页:", ex, ShowLogType.Normal)
        Finally
            PanelControl1.Enabled = True
        End Try
    End Sub

    Private Sub 导出XLSToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 导出XLSToolStripMenuItem.Click
        Try
            If Not IsNothing(MUser) AndAlso MUser._UserVipType = 0L Then
                If MessageBoxHelper.Show_(MultiLangDll.StringExtensions.Mu("当前用户未购买永久VIP,确认立即开通吗?"), MsgBoxStyle.YesNo, String.Empty, Me) = DialogResult.Yes Then
                    Try
                        Process.Start("https://www.vendor.example/userview.html?id=" & MUser._UserLongToke)
                    Catch ex As Exception

                    End Try
                End If
                Return
            End If
            Dim menuItem As ToolStripMenuItem = sender
            Dim menuStrip = CType(menuItem.Owner, ContextMenuStrip)
            Dim control = CType(menuStrip.SourceControl, DevExpress.XtraGrid.GridControl)
            Dim view = CType(control.DefaultView, DevExpress.XtraGrid.Views.Grid.GridView)
            Dim SaveFileDialog As New SaveFileDialog
            SaveFileDialog.Filter = MultiLangDll.StringExtensions.Mu("Excel表格文件") & "(*.xls)|*.xls"
            SaveFileDialog.FileName = Now().ToString("yyyy-MM-dd")  '设置文件名称
            If SaveFileDialog.ShowDialog() <> DialogResult.OK Then Return
            ' Uses the default XLS export settings.
            Dim set1 As New DevExpress.XtraPrinting.XlsExportOptions()
            view.ExportToXls(SaveFileDialog.FileName, set1)
        Catch ex As Exception
            MLog.WriteLog("导出XLS:", ex, ShowLogType.Normal)
            MessageBoxHelper.Show_(MultiLangDll.StringExtensions.Mu("导出失败"), MsgBoxStyle.OkOnly, String.Empty, Me)
        End Try
    End Sub
End Class
