' Keeps a panel centred over a reference control, shifted 80 pixels up, each time the parent form
' resizes. The constructor subscribes to Resize, then positions the panel once.
Namespace QT.Form_.Panel
Public Class Panel_FormInAutoCenter
    Dim VRe As Control
    Dim Form As Form
    Dim Panel As Control

    Private Sub Form1_Resize(sender As Object, e As EventArgs)
        ' Example: reference width 800 and panel width 200 give 400 - 100 = 300.
        Dim xCord As Int32 = Int(VRe.Size.Width / 2.0) - Int(Panel.Size.Width / 2.0)
        Dim yCord As Int32 = Int(VRe.Size.Height / 2.0) - Int(Panel.Size.Height / 2.0)
        Panel.Location = New Point(xCord, yCord - 80)
    End Sub
    Public Sub New(ParentForm As Form, ByVal Panel As Control, ByRef VRe As Control)

        Form = ParentForm
        Me.Panel = Panel
        Me.VRe = VRe
        AddHandler ParentForm.Resize, AddressOf Form1_Resize
        Form1_Resize(ParentForm, New EventArgs)
    End Sub
End Class
End Namespace
