Namespace BaseTask
    Partial Public Class ResxFileSyn
        Public Delegate Sub InofEventDelegate(OpertionToke As NetConfig.InfoType, Vkey As String, Vvalue As String, Attr As String, vOther() As String)
        ''' <summary>
        ''' 进度消息：类型（TotalProgressInfo/CurrentProgressInfo）及其参数
        ''' </summary>
        Public Delegate Sub ProgressEventDelegate(Type As String, arga As String, argb As String, argc As String, arge() As String)
    End Class
End Namespace
