' WCF contract for a session-based service with a NetConnCallback duplex callback. Clients fetch a
' WorkConfigItem, check debug state, push operation events and announce connection.
Imports System.ServiceModel
Imports NetConfig

Namespace Server
''' <summary>
''' SessionMode.Required rejects bindings that cannot keep a session.
''' </summary>
<ServiceContract([Namespace]:="http://Microsoft.ServiceModel.Samples", ConfigurationName:="Server.NetConn", CallbackContract:=GetType(NetConnCallback), SessionMode:=SessionMode.Required)>
<System.CodeDom.Compiler.GeneratedCode("System.ServiceModel", "4.0.0.0")>
Public Interface NetConn

    <OperationContract(Action:="http://Microsoft.ServiceModel.Samples/NetConn/GetOptionInof", ReplyAction:="http://Microsoft.ServiceModel.Samples/NetConn/GetOptionInofResponse")>
    Function GetOptionInof() As WorkConfigItem

    <OperationContract(Action:="http://Microsoft.ServiceModel.Samples/NetConn/ConnDebug", ReplyAction:="http://Microsoft.ServiceModel.Samples/NetConn/ConnDebugResponse")>
    Function ConnDebug() As Boolean

    ''' <summary>
    ''' Request-reply, so the caller waits until the service finishes handling the event.
    ''' </summary>
    <OperationContract(Action:="http://Microsoft.ServiceModel.Samples/NetConn/OpertionInofEvent", ReplyAction:="http://Microsoft.ServiceModel.Samples/NetConn/OpertionInofEventResponse")>
    Sub OpertionInofEvent(ByVal OpertionToke As InfoType, Vkey As String, Vvalue As String, Attr As String, ByVal vOther As String())

    ''' <summary>
    ''' One-way: the client sends the message without waiting for a reply, and service faults are
    ''' not returned.
    ''' </summary>
    <OperationContract(IsOneWay:=True, Action:="http://Microsoft.ServiceModel.Samples/NetConn/ClientIsConn")>
    Sub ClientIsConn()
End Interface
End Namespace
