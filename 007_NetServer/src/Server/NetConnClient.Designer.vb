Namespace Server
<System.Diagnostics.DebuggerStepThrough(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")> _
Public Class NetConnClient
    Inherits System.ServiceModel.DuplexClientBase(Of NetConn)
    Implements NetConn

    Public Sub New(ByVal callbackInstance As System.ServiceModel.InstanceContext)
        MyBase.New(callbackInstance)
    End Sub

    Public Sub New(ByVal callbackInstance As System.ServiceModel.InstanceContext, ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
        MyBase.New(callbackInstance, binding, remoteAddress)
    End Sub

    Public Sub ClientIsConn() Implements NetConn.ClientIsConn
        MyBase.Channel.ClientIsConn()
    End Sub

    Public Sub OpertionInofEvent(OpertionToke As NetConfig.InfoType, Vkey As String, Vvalue As String, Attr As String, vOther() As String) Implements NetConn.OpertionInofEvent
        MyBase.Channel.OpertionInofEvent(OpertionToke, Vkey, Vvalue, Attr, vOther)
    End Sub

    Public Function ConnDebug() As Boolean Implements NetConn.ConnDebug
        Return MyBase.Channel.ConnDebug()
    End Function

    Public Function GetOptionInof() As NetConfig.WorkConfigItem Implements NetConn.GetOptionInof
        Return MyBase.Channel.GetOptionInof()
    End Function
End Class
End Namespace
