Imports MultiLangDll

''' <summary>
''' 编辑一个翻译值：以给定文本开始，确定后 VText 为编辑后的文本（DialogResult.Yes），取消为 No。
''' </summary>
Public Class WinFormEditRes_AddValue
    Public VText As String = String.Empty

    Public Sub New(VValue As String)
        InitializeComponent()
        VText = If(VValue, String.Empty)
        MemoEdit1.Text = VText
        Me.Text = "设置翻译值".Mu()
        SimpleButton1.Text = "确定".Mu()
        SimpleButton2.Text = "取消".Mu()
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        VText = MemoEdit1.Text
        Me.DialogResult = DialogResult.Yes
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.DialogResult = DialogResult.No
    End Sub
End Class
