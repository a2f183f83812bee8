''' <summary>
''' Displays a title and body text: the constructor puts the title in the single-line editor and the
''' content in the memo editor. Both editors hand their context-menu event to
''' BaseCommon.ShowMentCapcut before the menu opens. On load, the memo takes focus with nothing
''' selected and the caret after its last character.
''' </summary>
Public Class WinFormFileCodeScan_ResultInfoDesc 
    Public Sub New(ByVal VTitle As String, ByVal VContent As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.TextEdit1.Text = VTitle
        Me.MemoEdit1.Text = VContent
    End Sub

    Private Sub MemoEdit1_Properties_BeforeShowMenu(sender As Object, e As DevExpress.XtraEditors.Controls.BeforeShowMenuEventArgs) Handles MemoEdit1.Properties.BeforeShowMenu
        BaseCommon.ShowMentCapcut(e)
    End Sub

    Private Sub WinFormFileCodeScan_ResultInfoDesc_Load(sender As Object, e As EventArgs) Handles Me.Load
        ''定位到结尾
        Me.ActiveControl = MemoEdit1
        MemoEdit1.DeselectAll()
        MemoEdit1.SelectionStart = MemoEdit1.Text.Length
    End Sub

    Private Sub TextEdit1_Properties_BeforeShowMenu(sender As Object, e As DevExpress.XtraEditors.Controls.BeforeShowMenuEventArgs) Handles TextEdit1.Properties.BeforeShowMenu
        BaseCommon.ShowMentCapcut(e)
    End Sub
End Class
