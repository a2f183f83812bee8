' Centers a control inside a reference control, raised 80 pixels, and redoes this whenever the
' given split group panel resizes; the constructor subscribes and positions it once immediately.
Imports DevExpress.XtraEditors

Namespace QT.Form_.Panel
Public Class Panel_PanelInAutoCenter

    Private VRe As Control
    Private Form As SplitGroupPanel
    Private Panel As Control
    Private Sub Form1_Resize(sender As Object, e As EventArgs)
        ' For example, a reference width of 800 and a panel width of 200 give x = 400 - 100 = 300.
        Dim x = Int(VRe.Size.Width / 2) - Int(Panel.Size.Width / 2)
        Dim y = Int(VRe.Size.Height / 2) - Int(Panel.Size.Height / 2)
        Panel.Location = New Point(x, y - 80)
    End Sub
    Public Sub New(ParentForm As SplitGroupPanel, Panel As Control, ByRef VRe As Control)
        Form = ParentForm
        Me.Panel = Panel
        Me.VRe = VRe

        AddHandler ParentForm.Resize, AddressOf Form1_Resize
        Form1_Resize(ParentForm, New EventArgs())
    End Sub

End Class
End Namespace
