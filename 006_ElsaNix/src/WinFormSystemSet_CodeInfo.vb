Imports MultiLangDll

''' <summary>
''' 显示系统设置生成的示例代码：左 VB，右 C#，标题为 VTitle，标签显示类名；可复制到剪贴板。
''' </summary>
Public Class WinFormSystemSet_CodeInfo
    Public Sub New(VVbText As String, VCsText As String, VTitle As String, VClassName As String)
        InitializeComponent()
        Me.Text = VTitle
        LabelControl1.Text = VClassName
        MemoEdit1.Text = VVbText
        MemoEdit2.Text = VCsText
        SimpleButton1.Text = "复制VB".Mu()
        SimpleButton2.Text = "复制C#".Mu()
        SimpleButton3.Text = "关闭".Mu()
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        If Not String.IsNullOrEmpty(MemoEdit1.Text) Then Clipboard.SetText(MemoEdit1.Text)
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        If Not String.IsNullOrEmpty(MemoEdit2.Text) Then Clipboard.SetText(MemoEdit2.Text)
    End Sub

    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        Me.Close()
    End Sub
End Class
