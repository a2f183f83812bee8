Namespace Qt.Computer
    ''' <summary>
    ''' 让控件接受拖放的文件：拖入文件时显示复制光标，放下时引发 DropEvent（控件与文件路径）。
    ''' </summary>
    Public Class DropHandler
        Public Event DropEvent(ByRef Control As Control, ByVal VFile As String())

        ''' <summary>
        ''' IncludeChild 为 True 时子控件（递归）也接受拖放
        ''' </summary>
        Public Sub AddControl(VControl As Control, IncludeChild As Boolean)
            VControl.AllowDrop = True
            AddHandler VControl.DragEnter, AddressOf OnDragEnter
            AddHandler VControl.DragDrop, AddressOf OnDragDrop
            If IncludeChild Then
                For Each item As Control In VControl.Controls
                    AddControl(item, True)
                Next
            End If
        End Sub

        Private Sub OnDragEnter(sender As Object, e As DragEventArgs)
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.None
            End If
        End Sub

        Private Sub OnDragDrop(sender As Object, e As DragEventArgs)
            If Not e.Data.GetDataPresent(DataFormats.FileDrop) Then Exit Sub
            Dim VFiles = TryCast(e.Data.GetData(DataFormats.FileDrop), String())
            If VFiles Is Nothing Then Exit Sub
            Dim VControl As Control = TryCast(sender, Control)
            RaiseEvent DropEvent(VControl, VFiles)
        End Sub
    End Class
End Namespace
