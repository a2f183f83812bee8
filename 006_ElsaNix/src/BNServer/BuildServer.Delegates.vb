Namespace BNServer
    Partial Public Class BuildServer
        ''' <summary>
        ''' 服务端消息的接收方法（见 OpertionInfo）
        ''' </summary>
        Public Delegate Sub InofEventDelegate(OpertionToke As NetConfig.InfoType, Vkey As String, Vvalue As String, Attr As String, vOther() As String)
    End Class
End Namespace
