Imports ElsaNix.Qt.Config

Namespace BaseTranslateTask
Public Class TaskConfig
    Public TaskThreadCount As Integer
    Public ParentForm As Form = Nothing
    Public FailStopCount As Integer = 21
    Public Sub New()
        ' Every new config starts with five task threads, a FailStopCount of 21 and no ParentForm.
        Me.TaskThreadCount = 5
    End Sub
End Class
End Namespace
