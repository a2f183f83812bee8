' Defines the duplex service contracts that a server and its clients share. NetConn is the
' session-based request contract. Its callback contract ClientCallback lets the service push
' CallbackType notices back to the client over the same session. BClientCallback is a client-side
' receiver that prints each notice to the console. The ServiceKnownType attributes register the
' NetConfig types that may travel inside these messages.
Imports System.ServiceModel
Namespace BNServer
Public Class IServer
    <Serializable>
    Public Class BClientCallback
        Implements ClientCallback

        ''' <summary>
        ''' Writes the enum name, then SpliteText, then the attached text, for example "TestConn"
        ''' plus the separator plus "". With the default argument the output therefore ends with the
        ''' separator.
        ''' </summary>
        Public Sub CallClient(ByVal result As CallbackType, Optional ByVal AttatchInof As String = "") Implements ClientCallback.CallClient
            Console.Write(result.ToString & SpliteText & AttatchInof)
        End Sub
    End Class
    ''' <summary>
    ''' 客户端返回值类型
    ''' </summary>
    ''' <remarks></remarks>
    <Serializable>
    Public Enum CallbackType
        TestConn
    End Enum
    ''' <summary>
    ''' 限定服务端可操作客户端发法
    ''' </summary>
    ''' <remarks></remarks>
    Public Interface ClientCallback
        ''' <summary>
        ''' One-way, so the server's call returns without waiting for the client to finish handling
        ''' it.
        ''' </summary>
        <OperationContract(IsOneWay:=True)>
        Sub CallClient(ByVal result As CallbackType, Optional ByVal AttatchInof As String = "")
    End Interface
    ''' <summary>
    ''' A callback contract only works on a sessionful channel, which is why SessionMode.Required is
    ''' set here.
    ''' </summary>
    <ServiceContract(Namespace:="http://Microsoft.ServiceModel.Samples", CallbackContract:=GetType(ClientCallback), SessionMode:=SessionMode.Required)>
    <ServiceKnownType(GetType(NetConfig.ProjectLangEnum)), ServiceKnownType(GetType(NetConfig.ProjectTypeEnum))>
    <ServiceKnownType(GetType(NetConfig.FileScanAssModeEnum)), ServiceKnownType(GetType(NetConfig.FileScanAssItem))>
    <ServiceKnownType(GetType(NetConfig.ShowLogType)), ServiceKnownType(GetType(NetConfig.LoggerVerbosity))>
    <ServiceKnownType(GetType(NetConfig.InfoType)), ServiceKnownType(GetType(NetConfig.WorkConfigMode))>
    <ServiceKnownType(GetType(NetConfig.WorkConfigItem))>
    <ServiceKnownType(GetType(ClientCallback)), ServiceKnownType(GetType(NetConfig.NewRowStr))>
    <ServiceKnownType(GetType(NetConfig.ResoucesSynMode_))> Public Interface NetConn


        <[OperationContract]>
        Function GetOptionInof() As NetConfig.WorkConfigItem
        ''' <summary>
        ''' 在客户端显示已正在进行的Log记录
        ''' </summary>
        ''' <param name="OpertionToke"></param>
        ''' <param name="Vkey">信息</param>
        ''' <param name="Vvalue"></param>
        ''' <param name="Attr"></param>
        ''' <param name="vOther"></param>
        ''' <remarks></remarks>
        <[OperationContract]>
        Sub OpertionInofEvent(ByVal OpertionToke As NetConfig.InfoType, Vkey As String, ByVal Vvalue As String, ByVal Attr As String, ByVal vOther() As String)
        ''' <summary>
        ''' One-way, so the caller gets no reply message; any answer comes back through the callback
        ''' channel.
        ''' </summary>
        <OperationContract(IsOneWay:=True)>
        Sub ClientIsConn()
        ''' <summary>
        ''' Request-reply with a Boolean result, so a completed call shows the connection works both
        ''' ways.
        ''' </summary>
        <[OperationContract]>
        Function ConnDebug() As Boolean
    End Interface
End Class
End Namespace
