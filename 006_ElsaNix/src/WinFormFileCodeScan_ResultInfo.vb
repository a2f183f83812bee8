' Shows a list of scan results in a grid bound directly to a list handed in by the scan form. A
' context menu copies the focused cell, toggles the find panel, or exports the grid to
' tab-separated UTF-8 text or to Excel. Double-clicking a cell opens a detail dialog for that
' row's item. A checkbox copies its state onto a checkbox of the owning scan form and is tagged
' with a config key before a binder is built over this form. The binder and the config are saved
' when the form closes.
Imports DevExpress.Data
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports Newtonsoft.Json
Imports ElsaNix.Qt.Config
Imports ElsaNix.Qt.Config.TextLog

Public Class WinFormFileCodeScan_ResultInfo
    ''' <summary>
    ''' One grid row; its properties supply the grid's columns. The parameterless constructor leaves
    ''' VToke at the time the item was created.
    ''' </summary>
    Public Class vItem
        Public Property vName As String = String.Empty
        Public Property ItemValue As String = String.Empty
        Public Property VToke As Date = Now

        Public Sub New()
        End Sub

        Public Sub New(vName As String, Vvalue As String, VToke As Date)
            Me.vName = vName
            Me.ItemValue = Vvalue
            Me.VToke = VToke
        End Sub
    End Class
    ''' <summary>
    ''' Same list object as the grid's DataSource, so a data-source row index from the grid indexes
    ''' straight into it.
    ''' </summary>
    Public VList As List(Of vItem) = Nothing
    Dim VConfigBind As BaseDataBind = Nothing '界面配置数据绑定器
    ''' <summary>
    ''' Owning scan form; CheckEdit1 writes its state into that form's CheckEdit10.
    ''' </summary>
    Private VForm As WinFormFileCodeScan = Nothing
    Private Sub CheckEdit1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckEdit1.CheckedChanged
        Try
            ' VForm is assigned before InitializeComponent and before the binder is built, so a
            ' CheckedChanged raised during construction already finds it set.
            VForm.CheckEdit10.Checked = CheckEdit1.Checked
        Catch ex As Exception
            Mlog.WriteLog(Language.LC.Instance.Item("LCS_60"), ex, ShowLogType.Normal)
        End Try
    End Sub


    Public Sub New(ByRef VList As List(Of vItem), ByRef VForm As WinFormFileCodeScan)
        Me.VForm = VForm
        InitializeComponent()
        Me.GridControl1.ContextMenuStrip = ContextMenuStrip1

        ' The key is put on the control before the binder is built over the form, so the binder
        ' sees it when it is created.
        CheckEdit1.Tag = "ScanVersionFixKey"
        VConfigBind = New BaseDataBind(Me, MConfig, Nothing, Nothing, Nothing)

        Me.VList = VList
        ' RefreshData makes the view re-read the bound list, so rows already in it show at once.
        Me.GridControl1.DataSource = VList
        Me.GridView1.RefreshData()
    End Sub
    Private Sub 导出TXTToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 导出TXTToolStripMenuItem.Click
        Try
            Dim VSaveFileDialog As New SaveFileDialog
            VSaveFileDialog.Filter = MultiLangDll.StringExtensions.Mu(Language.LC.Instance.Item("LCS_39")) & "(*.txt)|*.txt"
            ' Colons in the time are replaced by underscores because Windows file names cannot
            ' contain colons.
            VSaveFileDialog.FileName = Now.ToString("yyyy-MM-dd HH_mm_ss") '如果需要，设置默认的文件名
            If VSaveFileDialog.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                Dim Ops As New DevExpress.XtraPrinting.TextExportOptions
                Ops.Encoding = System.Text.Encoding.UTF8
                ' Tab-separated columns, so cell text containing commas stays in one field.
                Ops.Separator = vbTab
                GridView1.ExportToText(VSaveFileDialog.FileName, Ops)
            End If
        Catch ex As Exception
            Mlog.WriteLog(Language.LC.Instance.Item("LCS_62"), ex, ShowLogType.Normal)
            MessageBoxHelper.Show_(MultiLangDll.StringExtensions.Mu(Language.LC.Instance.Item("LCS_67")), MsgBoxStyle.OkOnly, String.Empty, Me)
        End Try
    End Sub

    Private Sub WinFormFileCodeScan_ResultInfo_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' The binder is saved before the config is written, so the file holds the form's current
        ' control values.
        VConfigBind.SaveDataBind()
        MConfig.SaveConfig()
    End Sub

    Private Sub GridView1_CustomDrawRowIndicator(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowIndicatorCustomDrawEventArgs) Handles GridView1.CustomDrawRowIndicator
        Try
            ' Negative handles belong to non-data rows and keep their default text; handle 0 shows
            ' "1", handle 1 shows "2", and so on.
            If e.Info.IsRowIndicator And e.RowHandle >= 0 Then
                e.Info.DisplayText = (e.RowHandle + 1).ToString
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub 复制ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 复制ToolStripMenuItem.Click
        Try
            ' Takes the text as displayed in the focused cell, not its raw value.
            Dim value As String = Me.GridView1.GetFocusedDisplayText()
            My.Computer.Clipboard.Clear()
            My.Computer.Clipboard.SetText(value)
        Catch ex As Exception
            Mlog.WriteLog(Language.LC.Instance.Item("LCS_63"), ex, ShowLogType.Normal)
        End Try
    End Sub

    Private Sub 查找ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 查找ToolStripMenuItem.Click
        If Me.GridView1.IsFindPanelVisible Then
            Me.GridView1.HideFindPanel()
        Else
            Me.GridView1.ShowFindPanel()
        End If
    End Sub

    Private Sub 导出XlsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 导出XlsToolStripMenuItem.Click
        Try
            Dim VSaveFileDialog As New SaveFileDialog
            VSaveFileDialog.Filter = MultiLangDll.StringExtensions.Mu(Language.LC.Instance.Item("LCS_40")) & "(*.xls)|*.xls"
            VSaveFileDialog.FileName = Now.ToString("yyyy-MM-dd HH_mm_ss") '如果需要，设置默认的文件名
            If VSaveFileDialog.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                Dim Ops As New DevExpress.XtraPrinting.XlsExportOptions()
                ' Text mode writes cell values as text rather than letting Excel reinterpret them.
                Ops.TextExportMode = DevExpress.XtraPrinting.TextExportMode.Text
                Me.GridView1.ExportToXls(VSaveFileDialog.FileName, Ops)
            End If
        Catch ex As Exception
            Mlog.WriteLog(Language.LC.Instance.Item("LCS_61"), ex, ShowLogType.Normal)
            MessageBoxHelper.Show_(MultiLangDll.StringExtensions.Mu(Language.LC.Instance.Item("LCS_67")), MsgBoxStyle.OkOnly, String.Empty, Me)
        End Try
    End Sub

    Private Sub WinFormFileCodeScan_ResultInfo_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    Private Sub GridView1_MouseDown(sender As Object, e As MouseEventArgs) Handles GridView1.MouseDown
        Try
            Dim view As DevExpress.XtraGrid.Views.Grid.GridView = TryCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)
            ' Hit testing tells whether the press landed on a data cell rather than a header,
            ' indicator or empty space.
            Dim hitInfo As GridHitInfo = view.CalcHitInfo(e.Location)

            If hitInfo.InRowCell Then
                ' 检查是否为双击事件
                If e.Clicks = 2 AndAlso e.Button = MouseButtons.Left Then
                    ' The row handle is a position in the view, which changes under sorting or
                    ' find-panel filtering; mapping it to the data-source index picks the right
                    ' item, e.g. the first visible row after sorting may be list item 5.
                    Dim resultItem = VList(GridView1.GetDataSourceRowIndex(hitInfo.RowHandle))
                    ' Using disposes the detail dialog once its modal loop returns.
                    Using Vdesc As New WinFormFileCodeScan_ResultInfoDesc(resultItem.vName, resultItem.ItemValue)
                        Vdesc.ShowDialog(Me)
                    End Using
                End If

            End If
        Catch ex As Exception
            Mlog.WriteLog(Language.LC.Instance.Item("LCS_59"), ex, ShowLogType.Normal)
        End Try

    End Sub
End Class
