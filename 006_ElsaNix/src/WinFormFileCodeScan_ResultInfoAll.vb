''' <summary>
''' Shows file code scan results for a chosen date range in a grid and loads them off the UI thread.
''' The Load event and the button both disable the button and queue ShowData on the thread pool.
''' ShowData reads the two date editors through Invoke, fetches an XPO collection for that range,
''' binds it to the grid, then restores the controls. The collection in XCll is shared state: the
''' double-click, delete and clear handlers reach rows or the session through it, so they rely on
''' ShowData having assigned it. A context menu offers copy, find, export, delete-selected and
''' clear-all.
''' </summary>
Public Class WinFormFileCodeScan_ResultInfoAll
#Region "Var"
    ''' <summary>
    ''' Bound to the grid by ShowData. Row handlers map grid rows back to objects in it and reach
    ''' the XPO session through it.
    ''' </summary>
    Dim XCll As DevExpress.Xpo.XPCollection = Nothing
    ''' <summary>
    ''' ShowData copies the editor values into these two fields on the UI thread, so the worker
    ''' never reads the editors directly.
    ''' </summary>
    Dim VStartDate As DateTime = Now
    Dim VEndDate As DateTime = Now
#End Region

    Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()
        GridControl1.ContextMenuStrip = ContextMenuStrip1
        DateEdit1.DateTime = Now
        ' The initial range runs from now to one month later.
        DateEdit2.DateTime = Now.AddMonths(1)
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        ProgressPanel1.Parent = GridControl1
        ProgressPanel1.BringToFront()
        ProgressPanel1.Visible = False
        Dim P = New QT.Form_.Panel.Panel_GridViewInAutoCenter(GridControl1, ProgressPanel1, Me)
    End Sub

    Private Sub GridView1_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText
        Try
            If e.Column.FieldName = "VDate" Then
                ' A negative list source index means the row is not a data row, such as a group
                ' row, so its text is left unchanged.
                If e.ListSourceRowIndex < 0 Then
                    Exit Sub
                End If
                e.DisplayText = (MultiLangDll.StringExtensions.Mu("")) + e.Value
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub 清空ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 清空ToolStripMenuItem.Click
        If MessageBoxHelper.Show_("清空后不可恢复,是否确定?", MsgBoxStyle.YesNo, String.Empty, Me) <> DialogResult.Yes Then
            Exit Sub
        End If
        Try
            ' The raw SQL removes every row of the table without going through the bound
            ' collection. That is why the grid is unbound here instead of refreshed.
            XCll.Session.ExecuteNonQuery("DELETE FROM [FileCodeScan_ResultData]")
            GridControl1.DataSource = Nothing
        Catch ex As Exception
            Mlog.WriteLog("WinFormCloudResUpLoadLog> 清空数据库 Ex", ex, Qt.Config.TextLog.ShowLogType.Normal)
        End Try
    End Sub

    Private Sub 导出XlsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 导出XlsToolStripMenuItem.Click
        Try
            Dim saveFile As New SaveFileDialog()
            saveFile.Filter = MultiLangDll.StringExtensions.Mu("Xls文件(*.xls)") + "|*.xls"
            saveFile.FileName = "FileCodeScan_Export"
            Dim result = saveFile.ShowDialog()
            If result = DialogResult.OK Then
                Dim op = New DevExpress.XtraPrinting.XlsExportOptions()
                ' Text mode exports each cell's display text rather than its raw value.
                op.TextExportMode = DevExpress.XtraPrinting.TextExportMode.Text
                GridView1.ExportToXls(saveFile.FileName, op)
            End If
        Catch ex As System.Exception
            Mlog.WriteLog("", ex, Qt.Config.TextLog.ShowLogType.Normal)
            MessageBoxHelper.Show_(MultiLangDll.StringExtensions.Mu(""), MsgBoxStyle.OkOnly, String.Empty, Me)
        End Try
    End Sub

    Private Sub GridView1_MouseDown(sender As Object, e As MouseEventArgs) Handles GridView1.MouseDown
        Try
            Dim G = TryCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)
            Dim HI = G.CalcHitInfo(e.Location)
            ' The hit test limits the action to data cells, and only a left double-click opens the
            ' detail form.
            If HI.InRowCell Then
                If e.Clicks = 2 AndAlso e.Button = MouseButtons.Left Then
                    ' The row handle is converted to a data source index because sorting or
                    ' filtering makes handles differ from positions in XCll.
                    Dim D = TryCast(XCll.Object(G.GetDataSourceRowIndex(HI.RowHandle)), FileCodeScan_ResultData.ResultData)
                    Using m = New WinFormFileCodeScan_ResultInfoDesc(D.vName, D.Value)
                        m.ShowDialog(Me)
                    End Using
                End If
            End If
        Catch ex As Exception
            Mlog.WriteLog("GridView1_MouseDown", ex, Qt.Config.TextLog.ShowLogType.Normal)
        End Try
    End Sub

    Public Sub ShowData()
        Try
            ' Invoke blocks until the UI thread has run the lambda, so the dates are captured and
            ' the editors locked before the query below starts on the worker.
            Invoke(Sub()
                       VStartDate = DateEdit1.DateTime
                       VEndDate = DateEdit2.DateTime
                       DateEdit1.Enabled = False
                       DateEdit2.Enabled = False
                       ProgressPanel1.Visible = True
                   End Sub)

            XCll = FileCodeScan_ResultData.GetColl(VStartDate, VEndDate)

            ' If the query returns Nothing, the grid keeps its previous binding.
            If Not IsNothing(XCll) Then
                Invoke(Sub()
                           GridControl1.DataSource = XCll
                           GridControl1.RefreshDataSource()
                       End Sub)
            End If
        Catch ex As Exception
            Mlog.WriteLog("ShowData() Ex", ex, Qt.Config.TextLog.ShowLogType.Normal)
        End Try
        ' Also reached after a failure, so the editors and button are re-enabled and the panel hidden.
        Try
            Invoke(Sub()
                       DateEdit1.Enabled = True
                       DateEdit2.Enabled = True
                       SimpleButton1.Enabled = True
                       ProgressPanel1.Visible = False
                   End Sub)
        Catch ex As Exception
            Mlog.WriteLog("ShowData() Ex", ex, Qt.Config.TextLog.ShowLogType.Normal)
        End Try
    End Sub

    Private Sub GridView1_DoubleClick(sender As Object, e As EventArgs) Handles GridView1.DoubleClick

    End Sub

    Private Sub 复制ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 复制ToolStripMenuItem.Click
        Try
            ' Copies the displayed text of the focused cell, not its underlying value.
            Dim t = GridView1.GetFocusedDisplayText()
            My.Computer.Clipboard.Clear()
            My.Computer.Clipboard.SetText(t)
        Catch ex As Exception
            Mlog.WriteLog("", ex, Qt.Config.TextLog.ShowLogType.Normal)
        End Try
    End Sub

    Private Sub 删除ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 删除ToolStripMenuItem.Click
        Try
            If MessageBoxHelper.Show_("分析结果删除后不可恢复,是否删除选中行?", MsgBoxStyle.YesNo, String.Empty, Me) <> DialogResult.Yes Then
                Exit Sub
            End If
            Dim alllist = New List(Of Object)
            Dim SelectList = GridView1.GetSelectedRows()
            ' All selected objects are collected first, so the handles still map to the same rows
            ' when the single delete call runs.
            For Each item In SelectList
                alllist.Add(XCll.Object(GridView1.GetDataSourceRowIndex(item)))
            Next
            XCll.Session.Delete(alllist)
            ' Re-reads the bound collection so the deleted rows drop out of the view.
            GridView1.RefreshData()
        Catch ex As Exception
            Mlog.WriteLog(":", ex, Qt.Config.TextLog.ShowLogType.Normal)
        End Try
    End Sub

    Private Sub WinFormFileCodeScan_ResultInfoAll_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The button stays disabled until ShowData re-enables it at its end, so a second load
        ' cannot start while one is running.
        SimpleButton1.Enabled = False
        Threading.ThreadPool.QueueUserWorkItem(Sub() ShowData())
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        SimpleButton1.Enabled = False
        Threading.ThreadPool.QueueUserWorkItem(Sub() ShowData())
    End Sub

    Private Sub 查找ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 查找ToolStripMenuItem.Click
        If GridView1.IsFindPanelVisible Then
            GridView1.HideFindPanel()
        Else
            GridView1.ShowFindPanel()
        End If
    End Sub
End Class
