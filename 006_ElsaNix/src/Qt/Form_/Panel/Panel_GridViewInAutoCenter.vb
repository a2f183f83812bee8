' Keeps a panel centred within a reference control, raised 80 pixels: the constructor hooks the
' parent's Resize event and runs the handler once, so the position is correct before any resize.
Imports System.Drawing
Imports System.Windows.Forms
Namespace QT.Form_.Panel
''' <summary>
''' 让Panel在窗体中始终保持在水平中央位置
''' </summary>
''' <remarks></remarks>
Public Class Panel_GridViewInAutoCenter
    Dim VRe As Control

    Dim Form As Control

    Dim Panel As Control

    ''' <summary>
    ''' For example, a reference 800×600 and a panel 300×200 give X0 = 400 − 150 = 250 and y0 = 300
    ''' − 100 = 200, so the location is (250, 120).
    ''' </summary>
    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim X0 As Integer
        Dim y0 As Integer

        ' 调节宽度值达到水平居中
        X0 = CInt(Int(VRe.Size.Width / 2) - Int(Panel.Size.Width / 2))

        '垂直向上调整80
        y0 = CInt(Int(VRe.Size.Height / 2) - Int(Panel.Size.Height / 2))

        Panel.Location = New Point(X0, y0 - 80)
    End Sub
    Sub New(ByVal ParentForm As Control, ByVal Panel As Control, ByRef VRe As Control)
        Form = ParentForm
        Me.Panel = Panel
        Me.VRe = VRe
        AddHandler ParentForm.Resize, AddressOf Form1_Resize
        ' Sets the initial position without waiting for a resize.
        Form1_Resize(ParentForm, New System.EventArgs())
    End Sub

End Class
End Namespace
