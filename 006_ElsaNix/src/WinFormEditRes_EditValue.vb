' A dialog that edits the "Value" cell of one row in the parent form's GridView1, showing that
' row's "VSoures" text alongside it. GetData reads the row's handle and both cells into the memo
' editors, and the Save button writes the edited value back and sets the parent's VIsEdit flag.
' The Previous and Next buttons move the grid's focus and reload the editors, and F3 to F6 trigger
' the same buttons. Captions in both memo editors' context menus are translated before the menu is
' shown.
Imports System.ComponentModel
Imports System.Console
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils.Menu
Imports MultiLangDll
Public Class WinFormEditRes_EditValue
    Dim VParent As WinFormEditRes = Nothing
    ''' <summary>
    ''' Handle of the grid row being edited. It stays -1 until GetData reads a selected row, and the
    ''' save handler checks for that value.
    ''' </summary>
    Dim VRosHandler As Integer = -1

    Public Sub New(vForm As WinFormEditRes)
        VParent = vForm

        ' This call is required by the designer.
        InitializeComponent()


        ' Add any initialization after the InitializeComponent() call.
        Me.LabelControl3.Text = "Ghi chú".Mu & ": ".Mu

        GetData()
        VParent.GridView1.SelectRow(VRosHandler)
    End Sub

    Sub GetData()
        Try
            ' Takes the first entry from the grid's selected rows as the row to edit.
            VRosHandler = VParent.GridView1.GetSelectedRows(0)
            Me.MemoEdit1.Text = VParent.GridView1.GetRowCellValue(VRosHandler, "VSoures")
            Me.MemoEdit2.Text = VParent.GridView1.GetRowCellValue(VRosHandler, "Value")
            Me.MemoEdit2.Focus()
            ' Puts the caret after the last character so typing appends to the existing value.
            Me.MemoEdit2.SelectionStart = Me.MemoEdit2.Text.Length
        Catch ex As Exception
            LabelControl3.ForeColor = Drawing.Color.DarkRed : LabelControl3.Text = "Lỗi".Mu & ex.Message : LabelControl3.ToolTip = LabelControl3.Text
            Mlog.WriteLog("CbTrVi_SelectedIndexChanged", ex, Qt.Config.TextLog.ShowLogType.Normal)
        End Try

    End Sub

    Private Sub SimpleButton6_Click(sender As Object, e As EventArgs) Handles SimpleButton6.Click
        Me.Close()
    End Sub

    Private Sub WinFormEditRes_EditValue_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    Private Sub SimpleButton4_Click(sender As Object, e As EventArgs) Handles SimpleButton4.Click
        ' -1 means no row was ever loaded, so there is nothing to write back.
        If VRosHandler < 0 Then Exit Sub
        Try

            VParent.GridView1.SetRowCellValue(VRosHandler, "Value", Me.MemoEdit2.Text)
            VParent.VIsEdit = True
            ' On success the status label turns green and shows the save time in day/month/year,
            ' 24-hour format.
            LabelControl3.ForeColor = System.Drawing.ColorTranslator.FromHtml("#00A65A") : LabelControl3.Text = "Lưu thành công lúc: ".Mu & Now.ToString("dd/MM/yyyy HH:mm:ss") : LabelControl3.ToolTip = LabelControl3.Text
        Catch ex As Exception
            LabelControl3.ForeColor = Drawing.Color.DarkRed : LabelControl3.Text = "Lỗi".Mu & ex.Message : LabelControl3.ToolTip = LabelControl3.Text
            Mlog.WriteLog("CbTrVi_SelectedIndexChanged", ex, Qt.Config.TextLog.ShowLogType.Normal)
        End Try

    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        LabelControl3.Text = String.Empty
        VParent.GridView1.MoveNext()
        GetData()
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        LabelControl3.Text = String.Empty
        VParent.GridView1.MovePrev()
        GetData()
    End Sub


    Private Sub MemoEdit1_Properties_BeforeShowMenu(sender As Object, e As BeforeShowMenuEventArgs) Handles MemoEdit1.Properties.BeforeShowMenu, MemoEdit2.Properties.BeforeShowMenu
        ' Captions are changed by substring replacement, so any caption that contains one of these
        ' English words is altered in place.
        For Each m As DXMenuItem In CType(e.Menu, DXSubMenuItem).Items
            m.Caption = m.Caption.Replace("Cut", "Cắt".Mu)
            m.Caption = m.Caption.Replace("Paste", "Dán".Mu)
            m.Caption = m.Caption.Replace("Delete", "Xoá".Mu)
            m.Caption = m.Caption.Replace("Select All", "Chọn tất cả".Mu)
            m.Caption = m.Caption.Replace("Undo", "Phục hồi".Mu)
            m.Caption = m.Caption.Replace("Copy", "Sao chép".Mu)
            WriteLine(m.Caption)
        Next
    End Sub

    Private Sub WinFormEditRes_EditValue_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' F3 goes to the previous row, F4 to the next row, F5 saves and F6 closes.
        Select Case e.KeyCode
            Case Keys.F3
                SimpleButton1.PerformClick()
            Case Keys.F4
                SimpleButton2.PerformClick()
            Case Keys.F5
                SimpleButton4.PerformClick()
            Case Keys.F6
                SimpleButton6.PerformClick()

        End Select
    End Sub

End Class
