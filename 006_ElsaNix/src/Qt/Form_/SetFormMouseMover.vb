Namespace Qt.Form_
Public Class SetFormMouseMover
    ''' <summary>
    ''' Cursor position where a drag started, in the coordinates of the control that was pressed;
    ''' _mouse_mover measures movement from it.
    ''' </summary>
    Public _point As Point
    Dim _form As Form
    Public BorderWidth As Integer
    Public is_mover As Boolean = False
    Dim _Control As Control = Nothing

    ''' <summary>
    ''' Recurses into every descendant first, then wires the drag handlers only to controls whose
    ''' exact runtime type is TileBar. Every other control is passed over by Continue For.
    ''' </summary>
    Public Sub SubControl(ByRef VControl As Control)
        For Each temChild As Control In VControl.Controls
            SubControl(temChild)
            Try
                If temChild.GetType <> GetType(DevExpress.XtraBars.Navigation.TileBar) Then
                    Continue For
                End If
                AddHandler temChild.MouseDown, AddressOf _mouse_down
                AddHandler temChild.MouseMove, AddressOf _mouse_mover
                AddHandler temChild.MouseUp, AddressOf _mouse_up
            Catch ex As Exception
            End Try

        Next
    End Sub

    Sub New(ByVal ls_form As Form, ByVal IsSubControl As Boolean, Optional ByVal fw As Integer = 5)
        _form = ls_form
        BorderWidth = fw
        AddHandler _form.MouseDown, AddressOf _mouse_down
        AddHandler _form.MouseMove, AddressOf _mouse_mover
        AddHandler _form.MouseUp, AddressOf _mouse_up
        If IsSubControl Then
            SubControl(ls_form)
        End If
    End Sub
    Sub New(ByVal ls_form As Form, ByVal vControl As Control, Optional ByVal fw As Integer = 5)
        _form = ls_form
        _Control = vControl
        BorderWidth = fw
        AddHandler _Control.MouseDown, AddressOf _mouse_down
        AddHandler _Control.MouseMove, AddressOf _mouse_mover
        AddHandler _Control.MouseUp, AddressOf _mouse_up
    End Sub
    ''' <summary>
    ''' The instance is not stored anywhere; the form's event handlers reference it, which keeps it
    ''' alive as long as the form.
    ''' </summary>
    Shared Sub AttachFormMover(ByVal ls_form As Form, ByVal IsSubControl As Boolean, Optional ByVal fw As Integer = 5)
        Dim temSetFormMouseMover As New SetFormMouseMover(ls_form, IsSubControl, fw)
    End Sub
    Public Sub _mouse_down(ByVal sender As [Object], ByVal e As System.Windows.Forms.MouseEventArgs)
        If (e.Button = System.Windows.Forms.MouseButtons.Left) Then
            ' BorderWidth is a percentage of the form's height, not pixels: with height 400 and
            ' BorderWidth 5, a press at Y ≤ 20 starts a drag. Y is measured relative to whichever
            ' control raised the event.
            If (e.Location.Y / _form.Size.Height * 100 <= BorderWidth) Then
                is_mover = True
                _point = e.Location
            End If
        End If
    End Sub
    Public Sub _mouse_mover(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If (is_mover = False) Then Return
        ' Shifts the form by the cursor's offset from the press point, e.g. a press at (10,5) and
        ' a move to (13,7) move the form by (3,2). Because the form follows the cursor, the offset
        ' keeps being measured against the press point.
        _form.Location = New Point(_form.Location.X + (e.X - _point.X), _form.Location.Y + (e.Y - _point.Y))
    End Sub
    Public Sub _mouse_up(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = MouseButtons.Left Then is_mover = False
    End Sub

End Class
End Namespace
