' Serves the NetConn contract from one shared object, so every client session reaches the same
' instance and the same configuration given to the constructor. Log calls arriving from clients
' are re-raised as a local event for the hosting code. ClientIsConn replies to its caller through
' that caller's own callback channel.
Imports System.ServiceModel
Namespace BNServer
''' <summary>
''' Exception details are sent back to clients inside faults instead of a generic fault message.
''' </summary>
<ServiceBehavior(InstanceContextMode:=InstanceContextMode.Single, IncludeExceptionDetailInFaults:=True)>
Public Class IServerMan
    Implements IServer.NetConn
    Private vOpertionPar As NetConfig.WorkConfigItem = Nothing
    ''' <summary>
    ''' If nothing subscribes to the event, RaiseEvent does nothing, and the client's call still
    ''' completes normally.
    ''' </summary>
    Private Sub NetConn_OpertionInofEvent(OpertionToke As NetConfig.InfoType, Vkey As String, Vvalue As String, Attr As String, vOther() As String) Implements IServer.NetConn.OpertionInofEvent
        RaiseEvent OpertionInofEvent(OpertionToke, Vkey, Vvalue, Attr, vOther)
    End Sub

    Sub New(ByRef Para As NetConfig.WorkConfigItem)
        vOpertionPar = Para
    End Sub

    Public Event OpertionInofEvent(OpertionToke As NetConfig.InfoType, Vkey As String, Vvalue As String, Attr As String, vOther() As String)

    Private Function ConnDebug() As Boolean Implements IServer.NetConn.ConnDebug
        Return True
    End Function

    Public Sub ClientIsConn() Implements IServer.NetConn.ClientIsConn
        Dim str As String = String.Empty

        ' Callback resolves the channel of the client whose request is running now, so only that
        ' caller receives TestConn.
        Callback.CallClient(IServer.CallbackType.TestConn, str)

    End Sub


    Public Function GetOptionInof() As NetConfig.WorkConfigItem Implements IServer.NetConn.GetOptionInof
        Return vOpertionPar
    End Function

    ''' <summary>
    ''' 对应当前登录用户的客服端连接
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private ReadOnly Property Callback As IServer.ClientCallback
        Get
            ' OperationContext.Current is set only while a service operation runs, so this
            ' property can only be read inside an operation.
            Return OperationContext.Current.GetCallbackChannel(Of IServer.ClientCallback)()
        End Get
    End Property

End Class
End Namespace
