''' <summary>
''' A modal prompt form with a Yes button (SimpleButton2) and an optional No button (SimpleButton1)
''' that reports which one was pressed. Show_ builds a fresh instance, fills in the text and title,
''' and hides SimpleButton1 for single-answer styles. It then shows the form modally and disposes
''' it. The Load handler removes the emptied layout column so the remaining button fills the row.
''' </summary>
Public Class MessageBoxHelper

    Public Shared Function Show_(ByVal VContent As String, Optional ByVal VType As MsgBoxStyle = MsgBoxStyle.OkOnly, Optional ByVal vTitle As String = "", Optional ByVal Mef As Form = Nothing) As DialogResult
        Dim MMsgbox1 As New MessageBoxHelper
        MMsgbox1.LabelControl1.Text = VContent
        MMsgbox1.LabelControl1.ToolTip = MMsgbox1.LabelControl1.Text
        MMsgbox1.Text = vTitle
        ' OkOnly and OkCancel both leave only SimpleButton2 visible, while YesNo and any unlisted
        ' style keep both buttons.
        Select Case VType
            Case MsgBoxStyle.OkOnly
                MMsgbox1.SimpleButton1.Visible = False

            Case MsgBoxStyle.YesNo + MsgBoxStyle.AbortRetryIgnore
                MMsgbox1.SimpleButton1.Visible = False

            Case MsgBoxStyle.OkCancel

                MMsgbox1.SimpleButton1.Visible = False

            Case MsgBoxStyle.YesNo

        End Select

        If IsNothing(Mef) = False Then
            MMsgbox1.ShowDialog(Mef)
        Else
            MMsgbox1.TopMost = True
            MMsgbox1.StartPosition = FormStartPosition.CenterScreen
            MMsgbox1.ShowDialog()
        End If

        ' The result is read before Dispose, and closing through the title bar instead of a button
        ' leaves Cancel here.
        Dim VResult As DialogResult = MMsgbox1.DialogResult
        MMsgbox1.Dispose()
        Return VResult
    End Function

    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。

    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click

        Me.DialogResult = DialogResult.No
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.DialogResult = DialogResult.Yes
    End Sub

    Private Sub MMsgbox_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If SimpleButton1.Visible = False Then
            TablePanel1.Columns.Remove(TablePanel1.Columns(1))

        End If
    End Sub
End Class
