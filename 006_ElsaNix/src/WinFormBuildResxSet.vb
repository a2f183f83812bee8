' Shows the saved WinLocalItem records in a grid and checks, through reflection against a DLL the
' user picks, whether each row's class name exists as a type in that assembly. The form's Load
' event builds the XPO collection that backs the grid. Verification, deletion and clearing all
' reach the records through that collection, mapping grid row handles to data source indexes. Each
' verification result is written to the grid cell, and, when a class name is present, to the
' record too; RowCellStyle then colours the cell. Config values are bound to the form's controls
' at construction and saved when the form closes.
Imports MultiLangDll

Public Class WinFormBuildResxSet

    ''' <summary>
    ''' Created in the constructor over MConfig and saved in FormClosing.
    ''' </summary>
    Private VConfigBind As BaseDataBind = Nothing
    ''' <summary>
    ''' Nothing until the Load handler runs; it is the grid's data source, and row indexes from
    ''' GetDataSourceRowIndex index into it.
    ''' </summary>
    Private XCll As DevExpress.Xpo.XPCollection = Nothing
    ''' <summary>
    ''' Holds the result text for the row being verified, so the write to the record after the Try
    ''' block can read it.
    ''' </summary>
    Private VShowContent As String = String.Empty
    Private VList As New List(Of String)

    Public Sub New()
        InitializeComponent()
        VConfigBind = New BaseDataBind(Me, MConfig, Nothing, Nothing, Nothing)
        ' The handlers are called directly so the enabled state of the editors and reset buttons
        ' matches the initial check values, not only later changes.
        CheckEdit1_CheckedChanged(Nothing, Nothing)
        CheckEdit2_CheckedChanged(Nothing, Nothing)
        ' A default is filled in only when the box is blank, so a non-blank value already present
        ' is kept.
        If String.IsNullOrWhiteSpace(Me.TextEdit1.Text) Then Me.TextEdit1.Text = MConfig.DefaultNamespace
        If String.IsNullOrWhiteSpace(Me.TextEdit2.Text) Then Me.TextEdit2.Text = MConfig.AssemblyName
        Me.BarStaticItem1.Caption = "项目名称".Mu() & "：" & MConfig.AssemblyName
        ' Each status item gets its own SuperToolTip that repeats its caption, so text too long
        ' for the bar can still be read.
        Dim st As New DevExpress.Utils.SuperToolTip

        st.Items.Add(Me.BarStaticItem1.Caption)
        Me.BarStaticItem1.SuperTip = st

        Me.BarStaticItem2.Caption = "命名空间".Mu() & "：" & MConfig.DefaultNamespace
        st = New DevExpress.Utils.SuperToolTip
        st.Items.Add(Me.BarStaticItem2.Caption)
        Me.BarStaticItem2.SuperTip = st

        st = New DevExpress.Utils.SuperToolTip


        st.Items.Add(Me.BarStaticItem3.Caption)
        Me.BarStaticItem3.SuperTip = st
        Me.GridControl1.ContextMenuStrip = Me.ContextMenuStrip1
    End Sub

    ''' <summary>
    ''' Loads the chosen DLL and records, for each grid row, whether the row's class name resolves
    ''' to a type in it.
    ''' </summary>
    Private Sub 校验ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 校验ToolStripMenuItem.Click
        If GridView1.RowCount <= 0 Then
            MessageBoxHelper.Show_("没有需要校验的条目！".Mu(), MsgBoxStyle.OkOnly, String.Empty, Nothing)
            Return
        End If
        Dim VALLNME As String = String.Empty
        ' The suggested file name for the dialog comes from TextEdit2 only while CheckEdit2 is
        ' checked; otherwise the configured assembly name is used.
        If Me.CheckEdit2.Checked Then
            VALLNME = Me.TextEdit2.Text
        Else
            VALLNME = MConfig.AssemblyName
        End If
        Dim s = BaseCommon.OpenFileDialog("请选择dll文件：".Mu() & "|*dll", String.Empty, VALLNME)
        ' A blank path is treated as a cancelled dialog.
        If String.IsNullOrWhiteSpace(s) Then Return
        If IO.File.Exists(s) = False Then
            MessageBoxHelper.Show_("没有找到所选文件！".Mu(), MsgBoxStyle.OkOnly, String.Empty, Nothing)
            Return
        End If
        Dim VAss As System.Reflection.Assembly = Nothing
        Try
            ' LoadFile throws for a file that is not a loadable assembly; that case is logged and
            ' reported, and nothing in the grid is changed.
            VAss = System.Reflection.Assembly.LoadFile(s)
        Catch ex As Exception
            Mlog.WriteLog("校验加载Dll失败！", ex, Qt.Config.TextLog.ShowLogType.Normal)
            MessageBoxHelper.Show_("请选择正确的dll文件！".Mu(), MsgBoxStyle.OkOnly, String.Empty, Nothing)
            Return
        End Try
        ' The result column is made read-only, shown, and moved after all other columns before any
        ' results are written.
        GridView1.Columns("Vericifong").OptionsColumn.ReadOnly = True
        GridView1.Columns("Vericifong").Visible = True
        GridView1.Columns("Vericifong").VisibleIndex = GridView1.Columns.Count
        VList.Clear()
        VShowContent = String.Empty
        ' idx is a view row handle; with sorting or filtering it differs from the collection
        ' position, hence the mapping on the next line.
        For idx As Integer = 0 To GridView1.RowCount - 1
            Dim VRowIdx = GridView1.GetDataSourceRowIndex(idx)
            Dim VBReaderInfo As WindowsLocationInfo.WinLocalItem
            Try
                ' Overloaded rows are checked by their override class name, others by their base
                ' class name.
                Dim IsOverload As Boolean = GridView1.GetRowCellValue(idx, "IsOverload")
                Dim VClassName As String = String.Empty
                If IsOverload Then
                    VClassName = GridView1.GetRowCellDisplayText(idx, "mOverrideClaName")
                Else
                    VClassName = GridView1.GetRowCellDisplayText(idx, "mBaseClaName")
                End If
                ' A row without a class name gets a message in the grid and skips to the next row,
                ' so its record is not updated.
                If String.IsNullOrWhiteSpace(VClassName) Then
                    VShowContent = "没有指定类名".Mu()
                    GridView1.SetRowCellValue(idx, "Vericifong", VShowContent)
                    ' DoEvents lets the grid repaint during a long loop.
                    System.Windows.Forms.Application.DoEvents()
                    Continue For
                End If
                ' Assembly.GetType returns Nothing when no type has this full name, which leads to
                ' the not-found message.
                Dim vtp As Type = VAss.GetType(VClassName)
                If IsNothing(vtp) Then
                    VShowContent = "类".Mu() & VClassName & "不存在！".Mu()
                    GridView1.SetRowCellValue(idx, "Vericifong", VShowContent)
                Else
                    ' This prefix is the marker RowCellStyle looks for to paint a cell green.
                    VShowContent = "Class：".Mu() & VClassName
                    GridView1.SetRowCellValue(idx, "Vericifong", VShowContent)
                End If
            Catch ex As Exception
                VShowContent = "类".Mu() & ex.Message
                Mlog.WriteLog("验证加载类型失败与！", ex, Qt.Config.TextLog.ShowLogType.Normal)
            End Try

            ' The result is stored on the record itself as well as in the grid cell.
            VBReaderInfo = XCll.Object(VRowIdx)
            VBReaderInfo.Vericifong = VShowContent
            Windows.Forms.Application.DoEvents()
        Next
        GridControl1.Refresh()
    End Sub

    ''' <summary>
    ''' Colours the result column: green when the text contains the success prefix, pink for any
    ''' other non-empty text; empty cells keep the default look.
    ''' </summary>
    Private Sub GridView1_RowCellStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles GridView1.RowCellStyle
        If e.Column.FieldName = "Vericifong" Then
            If IsNothing(e.CellValue) Then Return
            Dim vstr As String = e.CellValue

            If String.IsNullOrEmpty(vstr) Then Return

            If vstr.IndexOf("Class：".Mu()) > -1 Then
                e.Appearance.BackColor = System.Drawing.ColorTranslator.FromHtml("#99ff99")
                e.Appearance.BackColor2 = System.Drawing.ColorTranslator.FromHtml("#99ff99")
            Else
                e.Appearance.BackColor = System.Drawing.ColorTranslator.FromHtml("#FFCCCC")
                e.Appearance.BackColor2 = System.Drawing.ColorTranslator.FromHtml("#FFCCCC")
            End If
            ' Merges the changed colours into the appearance used to draw the cell.
            e.CombineAppearance(e.Appearance)
        End If
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        TextEdit2.Text = MConfig.AssemblyName
    End Sub

    Private Sub GridView1_RowStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowStyleEventArgs) Handles GridView1.RowStyle
    End Sub

    ''' <summary>
    ''' The namespace editor and its reset button are usable only while CheckEdit1 is checked.
    ''' </summary>
    Private Sub CheckEdit1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckEdit1.CheckedChanged
        Me.TextEdit1.Enabled = Me.CheckEdit1.Checked
        Me.SimpleButton2.Enabled = Me.CheckEdit1.Checked
    End Sub

    Private Sub 复制ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 复制ToolStripMenuItem.Click
        Try
            ' Copies the display text of the focused cell, not its raw value; errors are only
            ' logged.
            Dim txt = GridView1.GetFocusedDisplayText
            My.Computer.Clipboard.Clear()
            My.Computer.Clipboard.SetText(txt)

        Catch ex As Exception
            Mlog.WriteLog("复制失败！", ex, Qt.Config.TextLog.ShowLogType.Normal)
        End Try
    End Sub

    Private Sub 查找ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 查找ToolStripMenuItem.Click
        If GridView1.IsFindPanelVisible Then
            GridView1.HideFindPanel()
        Else
            GridView1.ShowFindPanel()
        End If
    End Sub

    Private Sub GridView1_CustomUnboundColumnData(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDataEventArgs) Handles GridView1.CustomUnboundColumnData

    End Sub

    ''' <summary>
    ''' After confirmation, deletes every object in the collection from its XPO session, not just
    ''' the visible rows.
    ''' </summary>
    Private Sub 排除ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 排除ToolStripMenuItem.Click
        If MessageBoxHelper.Show_("确定要清除当前列表吗？", MsgBoxStyle.YesNo, String.Empty, Me) = DialogResult.Yes Then
            Try
                XCll.Session.Delete(XCll)
                GridView1.RefreshData()
            Catch ex As Exception
                Mlog.WriteLog("排除失败！", ex, Qt.Config.TextLog.ShowLogType.Normal)
            End Try

        End If
    End Sub

    Private Sub 导出XlsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 导出XlsToolStripMenuItem.Click
        Try
            Dim sf As New SaveFileDialog
            sf.Filter = "TXT文件：".Mu() & "|*.xls"
            ' The default file name is the current time in yyyyMMddHHmmss form.
            sf.FileName = Now.ToString("yyyyMMddHHmmss")
            If sf.ShowDialog <> DialogResult.OK Then
                Return
            End If
            Dim op As New DevExpress.XtraPrinting.XlsExportOptions
            ' Text mode exports cell values as display text.
            op.TextExportMode = DevExpress.XtraPrinting.TextExportMode.Text
            GridView1.ExportToXls(sf.FileName, op)
        Catch ex As Exception
            Mlog.WriteLog("导出失败！", ex, Qt.Config.TextLog.ShowLogType.Normal)
            MessageBoxHelper.Show_("导出失败！".Mu(), MsgBoxStyle.OkOnly, String.Empty, Me)
        End Try
    End Sub

    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        WinFormLookLangFile.LoadLangFile(Me, False)
    End Sub

    Private Sub WinFormBuildResxSet_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            ' The collection reads WinLocalItem objects through the session returned by
            ' WindowsLocationInfo.GetSession; a failure is only logged, which leaves XCll as
            ' Nothing.
            XCll = New DevExpress.Xpo.XPCollection(WindowsLocationInfo.GetSession(), GetType(WindowsLocationInfo.WinLocalItem))
            GridControl1.DataSource = XCll
            GridControl1.RefreshDataSource()
        Catch ex As Exception
            Mlog.WriteLog("加载适配失败！", ex, Qt.Config.TextLog.ShowLogType.Normal)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves the context menus of several editors and repository items.
    ''' </summary>
    Private Sub RepositoryItemHypertextLabel1_BeforeShowMenu(sender As Object, e As DevExpress.XtraEditors.Controls.BeforeShowMenuEventArgs) Handles TextEdit2.Properties.BeforeShowMenu, RepositoryItemTextEdit1.BeforeShowMenu, RepositoryItemHypertextLabel1.BeforeShowMenu, RepositoryItemHypertextLabel2.BeforeShowMenu, RepositoryItemHypertextLabel3.BeforeShowMenu, RepositoryItemHypertextLabel4.BeforeShowMenu, RepositoryItemHypertextLabel5.BeforeShowMenu
        BaseCommon.ShowMentCapcut(e)
    End Sub

    ''' <summary>
    ''' Saves the bound control values, then the config, each time the form closes.
    ''' </summary>
    Private Sub WinFormBuildResxSet_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        VConfigBind.SaveDataBind()
        MConfig.SaveConfig()
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        TextEdit1.Text = MConfig.DefaultNamespace
    End Sub

    ''' <summary>
    ''' The assembly name editor and its reset button follow CheckEdit2, which also decides which
    ''' name verification suggests.
    ''' </summary>
    Private Sub CheckEdit2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckEdit2.CheckedChanged
        Me.TextEdit2.Enabled = Me.CheckEdit2.Checked
        Me.SimpleButton1.Enabled = Me.CheckEdit2.Checked
    End Sub

    Private Sub 导出TXTToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 导出TXTToolStripMenuItem.Click
        Try
            Dim sf As New SaveFileDialog
            sf.Filter = "TXT文件：".Mu() & "|*.txt"
            sf.FileName = Now.ToString("yyyyMMddHHmmss")
            If sf.ShowDialog <> DialogResult.OK Then
                Return
            End If
            Dim op As New DevExpress.XtraPrinting.TextExportOptions
            ' Writes tab-separated UTF-8 text of the grid's contents.
            op.Encoding = System.Text.Encoding.UTF8
            op.Separator = vbTab
            GridView1.ExportToText(sf.FileName, op)
        Catch ex As Exception
            Mlog.WriteLog("导出失败！", ex, Qt.Config.TextLog.ShowLogType.Normal)
            MessageBoxHelper.Show_("导出失败！".Mu(), MsgBoxStyle.OkOnly, String.Empty, Me)
        End Try
    End Sub

    Private Sub 删除ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 删除ToolStripMenuItem.Click
        Try
            If MessageBoxHelper.Show_("确定要删除选中条目吗？", MsgBoxStyle.YesNo, String.Empty, Me) <> DialogResult.Yes Then
                Return
            End If
            Dim VDelList As New List(Of Object)
            ' Selected rows come back as view handles and are mapped to collection indexes, so
            ' sorting or filtering does not pick the wrong records.
            Dim rws = GridView1.GetSelectedRows()
            For Each rw As Integer In rws
                Dim VRowIdx = GridView1.GetDataSourceRowIndex(rw)
                Dim VBReaderInfo As WindowsLocationInfo.WinLocalItem = Me.XCll.Object(VRowIdx)
                VDelList.Add(VBReaderInfo)
            Next
            ' All chosen objects are collected first and deleted in one call, so deleting does not
            ' shift indexes still to be read.
            Me.XCll.Session.Delete(VDelList)
            GridView1.RefreshData()
        Catch ex As Exception
            Mlog.WriteLog("删除失败！", ex, Qt.Config.TextLog.ShowLogType.Normal)
        End Try
    End Sub
End Class
