' Defines the WCF contract that clients call on this server. SessionMode.Required rejects bindings
' that lack sessions, and CallbackContract ties each session to a NetConnCallback channel the
' server can use to call that same client back.
Imports System.ServiceModel
Imports BNCServer.Client
Imports Microsoft.VisualBasic
Imports System
Imports System.Timers
Imports GalmeRen
Imports BNBaseSharedLib
Imports GalmeRen.BaseClass
Imports GalmeRen.DataOrgLib
Imports GalmeRen.BaseObject
Imports GalmeRen.BNClassDispatch
Imports GalmeRen.BNClassDispatch.Types
Imports BNBaseSharedLib.BaseAttributes

<System.CodeDom.Compiler.GeneratedCode("System.ServiceModel", "4.0.0.0")> _
<ServiceContract(Namespace:="http://Microsoft.ServiceModel.Samples", ConfigurationName:="Server.NetConn", SessionMode:=SessionMode.Required, CallbackContract:=GetType(NetConnCallback))> _
Public Interface NetConn

    <OperationContract(Action:="http://Microsoft.ServiceModel.Samples/NetConn/GetOptionInof", ReplyAction:="http://Microsoft.ServiceModel.Samples/NetConn/GetOptionInofResponse")> _
    Function GetOptionInof() As WorkConfigItem

    ''' <summary>
    ''' Although this returns nothing, the ReplyAction makes it request-reply, so the caller waits
    ''' until the server finishes and receives any fault.
    ''' </summary>
    <OperationContract(Action:="http://Microsoft.ServiceModel.Samples/NetConn/OpertionInofEvent", ReplyAction:="http://Microsoft.ServiceModel.Samples/NetConn/OpertionInofEventResponse")> _
    Sub OpertionInofEvent(ByVal OpertionToke As OpertaionInfo, ByVal Vkey As String, ByVal Vvalue As String,
                                                       ByVal Attr As String, ByVal vOther As String())

    ''' <summary>
    ''' One-way: the call returns once the message is sent, with no reply and no fault reported
    ''' back.
    ''' </summary>
    <OperationContract(IsOneWay:=True, Action:="http://Microsoft.ServiceModel.Samples/NetConn/ClientIsConn")>
    Sub ClientIsConn()

    <OperationContract(Action:="http://Microsoft.ServiceModel.Samples/NetConn/ConnDebug", ReplyAction:="http://Microsoft.ServiceModel.Samples/NetConn/ConnDebugResponse")> _
    Function ConnDebug() As Boolean

End Interface
