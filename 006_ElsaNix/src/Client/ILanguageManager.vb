' Defines the WCF service contract that client proxies use to call a remote user service: sign-in
' with mail, password and PC info, queries of user info, usage counts and messages, online-status
' updates, threshold submission and a maintenance check. Most operations appear twice, as a
' blocking method and a Task-returning method with the same Action, so WCF treats each pair as one
' wire operation and callers may use either style. Three operations are one-way and have no reply
' message.
Imports System.ServiceModel

Namespace Client
''' <summary>
''' The client endpoint in configuration is looked up by this ConfigurationName, so its contract
''' attribute must use this exact string rather than the interface name.
''' </summary>
<ServiceContract(ConfigurationName:="Client.IMuLangManageV00")>
<System.CodeDom.Compiler.GeneratedCode("System.ServiceModel", "4.0.0.0")>
Public Interface ILanguageManager
    <OperationContract(Action:="http://tempuri.org/IMuLangManageV00/ServerIsmaintainState", ReplyAction:="http://tempuri.org/IMuLangManageV00/ServerIsmaintainStateResponse")>
    Function ServerIsmaintainStateAsync() As Task(Of Boolean)

    <OperationContract(Action:="http://tempuri.org/IMuLangManageV00/Debug_", ReplyAction:="http://tempuri.org/IMuLangManageV00/Debug_Response")>
    Function Debug_() As String

    ''' <summary>
    ''' Most operations identify the caller only by the UserToke string; ServerIsmaintainState,
    ''' Debug_, UserLong, UserLongPcInfo and SubmitThreshold take no token.
    ''' </summary>
    <OperationContract(Action:="http://tempuri.org/IMuLangManageV00/GetUserInfo", ReplyAction:="http://tempuri.org/IMuLangManageV00/GetUserInfoResponse")>
    Function GetUserInfo(UserToke As String) As UserInfo

    <OperationContract(Action:="http://tempuri.org/IMuLangManageV00/UserLong", ReplyAction:="http://tempuri.org/IMuLangManageV00/UserLongResponse")>
    Function UserLong(UserMail As String, UserPassword As String, PcInfo As String) As UserInfo

    ''' <summary>
    ''' One-way: the server sends nothing back, so this Task completes once the message has gone
    ''' out, and a server-side fault never reaches the caller.
    ''' </summary>
    <OperationContract(IsOneWay:=True, Action:="http://tempuri.org/IMuLangManageV00/UpdateInlineOneWay")>
    Function UpdateInlineOneWayAsync(UserToke As String) As Task

    ''' <summary>
    ''' Name "Th" gives this method the same operation name that WCF derives for ThAsync by dropping
    ''' its Async suffix. Without it the two methods would become separate operations sharing one
    ''' Action, which WCF rejects when it loads the contract. The parameter is named UserMail but
    ''' carries a ThResult.
    ''' </summary>
    <OperationContract(Name:="Th", Action:="http://tempuri.org/IMuLangManageV00/Th", ReplyAction:="http://tempuri.org/IMuLangManageV00/ThResponse")>
    Function SubmitThreshold(UserMail As ThResult) As ThResult

    <OperationContract(IsOneWay:=True, Action:="http://tempuri.org/IMuLangManageV00/GetUserMessageShowSucceed")>
    Sub GetUserMessageShowSucceed(UserToke As String, id As Integer)

    <OperationContract(Action:="http://tempuri.org/IMuLangManageV00/UserOut", ReplyAction:="http://tempuri.org/IMuLangManageV00/UserOutResponse")>
    Function UserOutAsync(UserToke As String) As Task(Of Boolean)

    <OperationContract(Action:="http://tempuri.org/IMuLangManageV00/GetUserUseCount", ReplyAction:="http://tempuri.org/IMuLangManageV00/GetUserUseCountResponse")>
    Function GetUserUseCount(UserToke As String) As Long

    <OperationContract(Action:="http://tempuri.org/IMuLangManageV00/GetUserMessage", ReplyAction:="http://tempuri.org/IMuLangManageV00/GetUserMessageResponse")>
    Function GetUserMessage(UserToke As String) As UserMesage

    ''' <summary>
    ''' This method and ServerIsmaintainStateAsync form one operation, so changing the Action or
    ''' ReplyAction on only one of them breaks the pairing.
    ''' </summary>
    <OperationContract(Action:="http://tempuri.org/IMuLangManageV00/ServerIsmaintainState", ReplyAction:="http://tempuri.org/IMuLangManageV00/ServerIsmaintainStateResponse")>
    Function ServerIsmaintainState() As Boolean

    <OperationContract(Action:="http://tempuri.org/IMuLangManageV00/UserOut", ReplyAction:="http://tempuri.org/IMuLangManageV00/UserOutResponse")>
    Function UserOut(UserToke As String) As Boolean

    <OperationContract(IsOneWay:=True, Action:="http://tempuri.org/IMuLangManageV00/UpdateInlineOneWay")>
    Sub UpdateInlineOneWay(UserToke As String)

    ''' <summary>
    ''' Pairs with Debug_; WCF strips only the trailing Async, so the underscore stays and both
    ''' names resolve to Debug_.
    ''' </summary>
    <OperationContract(Action:="http://tempuri.org/IMuLangManageV00/Debug_", ReplyAction:="http://tempuri.org/IMuLangManageV00/Debug_Response")>
    Function Debug_Async() As Task(Of String)

    <OperationContract(Action:="http://tempuri.org/IMuLangManageV00/UpdateInline", ReplyAction:="http://tempuri.org/IMuLangManageV00/UpdateInlineResponse")>
    Function UpdateInline(UserToke As String) As UserOnline

    ''' <summary>
    ''' One-way, so the caller gets no confirmation that the server stored the PcInfo for this Id.
    ''' </summary>
    <OperationContract(IsOneWay:=True, Action:="http://tempuri.org/IMuLangManageV00/UserLongPcInfo")>
    Sub UserLongPcInfo(Id As Integer, PcInfo As String)

    <OperationContract(Action:="http://tempuri.org/IMuLangManageV00/GetAllowUseThCount", ReplyAction:="http://tempuri.org/IMuLangManageV00/GetAllowUseThCountResponse")>
    Function GetAllowUseThCount(UserToke As String) As Long

    <OperationContract(Action:="http://tempuri.org/IMuLangManageV00/GetAllowUseThCount", ReplyAction:="http://tempuri.org/IMuLangManageV00/GetAllowUseThCountResponse")>
    Function GetAllowUseThCountAsync(UserToke As String) As Task(Of Long)

    ''' <summary>
    ''' This method and SubmitThreshold must keep identical Action and ReplyAction values to remain
    ''' one operation.
    ''' </summary>
    <OperationContract(Action:="http://tempuri.org/IMuLangManageV00/Th", ReplyAction:="http://tempuri.org/IMuLangManageV00/ThResponse")>
    Function ThAsync(UserMail As ThResult) As Task(Of ThResult)

    <OperationContract(Action:="http://tempuri.org/IMuLangManageV00/GetUserInfo", ReplyAction:="http://tempuri.org/IMuLangManageV00/GetUserInfoResponse")>
    Function GetUserInfoAsync(UserToke As String) As Task(Of UserInfo)

    ''' <summary>
    ''' The Task-returning form of a one-way operation is a plain Task with no result.
    ''' </summary>
    <OperationContract(IsOneWay:=True, Action:="http://tempuri.org/IMuLangManageV00/GetUserMessageShowSucceed")>
    Function GetUserMessageShowSucceedAsync(UserToke As String, id As Integer) As Task

    <OperationContract(Action:="http://tempuri.org/IMuLangManageV00/UserLong", ReplyAction:="http://tempuri.org/IMuLangManageV00/UserLongResponse")>
    Function UserLongAsync(UserMail As String, UserPassword As String, PcInfo As String) As Task(Of UserInfo)

    <OperationContract(Action:="http://tempuri.org/IMuLangManageV00/UpdateInline", ReplyAction:="http://tempuri.org/IMuLangManageV00/UpdateInlineResponse")>
    Function UpdateInlineAsync(UserToke As String) As Task(Of UserOnline)

    <OperationContract(IsOneWay:=True, Action:="http://tempuri.org/IMuLangManageV00/UserLongPcInfo")>
    Function UserLongPcInfoAsync(Id As Integer, PcInfo As String) As Task

    <OperationContract(Action:="http://tempuri.org/IMuLangManageV00/GetUserUseCount", ReplyAction:="http://tempuri.org/IMuLangManageV00/GetUserUseCountResponse")>
    Function GetUserUseCountAsync(UserToke As String) As Task(Of Long)

    <OperationContract(Action:="http://tempuri.org/IMuLangManageV00/GetUserMessage", ReplyAction:="http://tempuri.org/IMuLangManageV00/GetUserMessageResponse")>
    Function GetUserMessageAsync(UserToke As String) As Task(Of UserMesage)
End Interface
End Namespace
