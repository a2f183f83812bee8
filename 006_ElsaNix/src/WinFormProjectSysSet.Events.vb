' Event handlers for a project settings form. Check boxes enable or disable their related editors,
' and a picture button resets a text box to a default pattern. A link click builds a message from
' decoded fragments, puts another decoded string on the clipboard, and shows the message. Combo
' items get a localized display text, and Dispose releases the designer components.
Imports DevExpress.XtraEditors
Imports MultiLangDll
Imports DevExpress.XtraEditors.Controls

Partial Public Class WinFormProjectSysSet
    Inherits DevExpress.XtraEditors.XtraForm

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The Finally block makes sure the base form is disposed even if releasing the
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private Sub HyperlinkLabelControl1_Click(sender As Object, e As EventArgs) Handles HyperlinkLabelControl1.Click
        Dim text As String = String.Empty

        ' The message is the decoded fragments joined in this fixed order. DecodeText066 is
        ' appended twice: after DecodeText065 and again at the end.
        text = StringDecoder.DecodeText062()
        text += StringDecoder.DecodeText063()
        text += StringDecoder.DecodeString309()
        text += StringDecoder.DecodeText064()
        text += StringDecoder.DecodeText065()
        text += StringDecoder.DecodeText066()
        text += StringDecoder.DecodeText067()
        text += StringDecoder.DecodeText066()

        ' Any exception from clearing or setting the clipboard is discarded, so the message box
        ' below still appears.
        Try
            My.Computer.Clipboard.Clear()
            My.Computer.Clipboard.SetText(StringDecoder.DecodeText068())
        Catch ex As Exception
        End Try

        MessageBoxHelper.Show_(text, MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.YesNo, StringDecoder.DecodeText069(), Me)
    End Sub

    Private Sub PictureEdit44_Click(sender As Object, e As EventArgs)
        Dim mCSGFormsFrmSelectComboxType As New WinFormProjectSysSet_CSharpGlobalNameSapceAdd

        ' The form opens modally with this form as its owner, so this handler blocks until it
        ' closes.
        mCSGFormsFrmSelectComboxType.ShowDialog(Me)
    End Sub

    Private Sub PictureEdit8_Click(sender As Object, e As EventArgs) Handles PictureEdit8.Click
        ' This button is usable only while CheckEdit11 is checked, because of the handler below.
        TextEdit2.Text = BaseCommon.GetDefaultLangRegexStr()
    End Sub

    Private Sub WinFormProjectSysSet_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub CheckEdit14_CheckedChanged(sender As Object, e As EventArgs) Handles CheckEdit14.CheckedChanged
        ' CheckEdit14 switches the combo box and its picture button on or off together.
        ComboBoxEdit6.Enabled = CheckEdit14.Checked
        PictureEdit11.Enabled = CheckEdit14.Checked
    End Sub

    Private Sub CheckEdit11_CheckedChanged(sender As Object, e As EventArgs) Handles CheckEdit11.CheckedChanged
        TextEdit2.Enabled = CheckEdit11.Checked
        PictureEdit8.Enabled = CheckEdit11.Checked
    End Sub

    Private Sub ComboBoxEdit6_Properties_CustomItemDisplayText(sender As Object, e As CustomItemDisplayTextEventArgs) Handles ComboBoxEdit6.Properties.CustomItemDisplayText
        Try
            ' A null item keeps its default display text.
            If IsNothing(e.Value) Then
                Exit Sub
            End If

            ' The display text is the language-list entry for the value's English name, then the
            ' raw value placed between two decoded strings. Any failure in the cast or lookup
            ' leaves the default text.
            e.DisplayText = BaseCommon.VCurrentThreadLangList(QtLang.GetEnglishName(CType(e.Value, String))) + StringDecoder.DecodeString761() + e.Value.ToString() + StringDecoder.DecodeString762()
        Catch
        End Try
    End Sub

    Private Sub PictureEdit8_EditValueChanged(sender As Object, e As EventArgs) Handles PictureEdit8.EditValueChanged
    End Sub

    Private Sub PictureEdit24_EditValueChanged(sender As Object, e As EventArgs) Handles PictureEdit24.EditValueChanged

    End Sub
End Class
