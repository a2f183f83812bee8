' Client proxy for a WCF service described by the ILanguageManager contract, built on ClientBase,
' which owns the channel, its configuration and its lifetime. Every operation forwards its
' arguments unchanged to MyBase.Channel and returns whatever the service replies. Each operation
' comes in a blocking form and a Task-returning form. No state is kept beyond what ClientBase
' holds, so a maintainer changes behaviour by changing the contract or endpoint, not this class.
Namespace Client
''' <summary>
''' GeneratedCode marks the class as tool output, and DebuggerStepThrough makes the debugger step
''' over these one-line forwarders instead of into them.
''' </summary>
<System.CodeDom.Compiler.GeneratedCode("System.ServiceModel", "4.0.0.0")>
<System.Diagnostics.DebuggerStepThrough>
Public Class MuLangManageV00Client
    Inherits System.ServiceModel.ClientBase(Of ElsaNix.Client.ILanguageManager)
    Implements ElsaNix.Client.ILanguageManager

    ''' <summary>
    ''' Takes the binding and address from the application configuration for this contract, so
    ''' configuration must supply a matching endpoint.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Picks a named endpoint element from configuration when several exist for the same contract.
    ''' </summary>
    Public Sub New(ByVal endpointConfigurationName As String)
        MyBase.New(endpointConfigurationName)
    End Sub

    ''' <summary>
    ''' Uses the named configuration's binding but overrides its address with the one given.
    ''' </summary>
    Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
        MyBase.New(endpointConfigurationName, remoteAddress)
    End Sub

    ''' <summary>
    ''' Same as the EndpointAddress overload, with the address given as a URI string.
    ''' </summary>
    Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
        MyBase.New(endpointConfigurationName, remoteAddress)
    End Sub

    ''' <summary>
    ''' Builds the client entirely in code, with no configuration file needed.
    ''' </summary>
    Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
        MyBase.New(binding, remoteAddress)
    End Sub

    ''' <summary>
    ''' Blocks the calling thread until the service replies; a fault or communication failure
    ''' surfaces here as an exception from the channel.
    ''' </summary>
    Public Function UserLong(ByVal UserMail As String, ByVal UserPassword As String, ByVal PcInfo As String) As ElsaNix.Client.UserInfo Implements ElsaNix.Client.ILanguageManager.UserLong
        Return MyBase.Channel.UserLong(UserMail, UserPassword, PcInfo)
    End Function

    ''' <summary>
    ''' Returns at once with a Task that completes when the reply arrives, so UI code can await it
    ''' without freezing.
    ''' </summary>
    Public Function UserLongAsync(ByVal UserMail As String, ByVal UserPassword As String, ByVal PcInfo As String) As System.Threading.Tasks.Task(Of ElsaNix.Client.UserInfo) Implements ElsaNix.Client.ILanguageManager.UserLongAsync
        Return MyBase.Channel.UserLongAsync(UserMail, UserPassword, PcInfo)
    End Function

    ''' <summary>
    ''' Returns nothing to the caller; only the service side acts on the Id and PcInfo pair.
    ''' </summary>
    Public Sub UserLongPcInfo(ByVal Id As Integer, ByVal PcInfo As String) Implements ElsaNix.Client.ILanguageManager.UserLongPcInfo
        MyBase.Channel.UserLongPcInfo(Id, PcInfo)
    End Sub

    Public Function UserLongPcInfoAsync(ByVal Id As Integer, ByVal PcInfo As String) As System.Threading.Tasks.Task Implements ElsaNix.Client.ILanguageManager.UserLongPcInfoAsync
        Return MyBase.Channel.UserLongPcInfoAsync(Id, PcInfo)
    End Function

    ''' <summary>
    ''' Like most operations here, the caller identifies itself only by the UserToke string passed
    ''' in.
    ''' </summary>
    Public Function GetUserInfo(ByVal UserToke As String) As ElsaNix.Client.UserInfo Implements ElsaNix.Client.ILanguageManager.GetUserInfo
        Return MyBase.Channel.GetUserInfo(UserToke)
    End Function

    Public Function GetUserInfoAsync(ByVal UserToke As String) As System.Threading.Tasks.Task(Of ElsaNix.Client.UserInfo) Implements ElsaNix.Client.ILanguageManager.GetUserInfoAsync
        Return MyBase.Channel.GetUserInfoAsync(UserToke)
    End Function

    Public Function UpdateInline(ByVal UserToke As String) As ElsaNix.Client.UserOnline Implements ElsaNix.Client.ILanguageManager.UpdateInline
        Return MyBase.Channel.UpdateInline(UserToke)
    End Function

    Public Function UpdateInlineAsync(ByVal UserToke As String) As System.Threading.Tasks.Task(Of ElsaNix.Client.UserOnline) Implements ElsaNix.Client.ILanguageManager.UpdateInlineAsync
        Return MyBase.Channel.UpdateInlineAsync(UserToke)
    End Function

    ''' <summary>
    ''' Unlike UpdateInline, this form returns no UserOnline result to the caller.
    ''' </summary>
    Public Sub UpdateInlineOneWay(ByVal UserToke As String) Implements ElsaNix.Client.ILanguageManager.UpdateInlineOneWay
        MyBase.Channel.UpdateInlineOneWay(UserToke)
    End Sub

    Public Function UpdateInlineOneWayAsync(ByVal UserToke As String) As System.Threading.Tasks.Task Implements ElsaNix.Client.ILanguageManager.UpdateInlineOneWayAsync
        Return MyBase.Channel.UpdateInlineOneWayAsync(UserToke)
    End Function

    Public Function GetUserMessage(ByVal UserToke As String) As ElsaNix.Client.UserMesage Implements ElsaNix.Client.ILanguageManager.GetUserMessage
        Return MyBase.Channel.GetUserMessage(UserToke)
    End Function

    Public Function GetUserMessageAsync(ByVal UserToke As String) As System.Threading.Tasks.Task(Of ElsaNix.Client.UserMesage) Implements ElsaNix.Client.ILanguageManager.GetUserMessageAsync
        Return MyBase.Channel.GetUserMessageAsync(UserToke)
    End Function

    ''' <summary>
    ''' Takes both the token and a message id, so the service can act on one specific message for
    ''' that user.
    ''' </summary>
    Public Sub GetUserMessageShowSucceed(ByVal UserToke As String, ByVal id As Integer) Implements ElsaNix.Client.ILanguageManager.GetUserMessageShowSucceed
        MyBase.Channel.GetUserMessageShowSucceed(UserToke, id)
    End Sub

    Public Function GetUserMessageShowSucceedAsync(ByVal UserToke As String, ByVal id As Integer) As System.Threading.Tasks.Task Implements ElsaNix.Client.ILanguageManager.GetUserMessageShowSucceedAsync
        Return MyBase.Channel.GetUserMessageShowSucceedAsync(UserToke, id)
    End Function

    ''' <summary>
    ''' The service's count travels back as a 64-bit Long.
    ''' </summary>
    Public Function GetUserUseCount(ByVal UserToke As String) As Long Implements ElsaNix.Client.ILanguageManager.GetUserUseCount
        Return MyBase.Channel.GetUserUseCount(UserToke)
    End Function

    Public Function GetUserUseCountAsync(ByVal UserToke As String) As System.Threading.Tasks.Task(Of Long) Implements ElsaNix.Client.ILanguageManager.GetUserUseCountAsync
        Return MyBase.Channel.GetUserUseCountAsync(UserToke)
    End Function

    Public Function GetAllowUseThCount(ByVal UserToke As String) As Long Implements ElsaNix.Client.ILanguageManager.GetAllowUseThCount
        Return MyBase.Channel.GetAllowUseThCount(UserToke)
    End Function

    Public Function GetAllowUseThCountAsync(ByVal UserToke As String) As System.Threading.Tasks.Task(Of Long) Implements ElsaNix.Client.ILanguageManager.GetAllowUseThCountAsync
        Return MyBase.Channel.GetAllowUseThCountAsync(UserToke)
    End Function

    ''' <summary>
    ''' Takes no arguments and returns only the string the service sends back.
    ''' </summary>
    Public Function Debug_() As String Implements ElsaNix.Client.ILanguageManager.Debug_
        Return MyBase.Channel.Debug_()
    End Function

    Public Function Debug_Async() As System.Threading.Tasks.Task(Of String) Implements ElsaNix.Client.ILanguageManager.Debug_Async
        Return MyBase.Channel.Debug_Async()
    End Function

    ''' <summary>
    ''' Sends a ThResult and receives a ThResult back; despite its name, the UserMail parameter
    ''' carries the whole ThResult object.
    ''' </summary>
    Public Function SubmitThreshold(ByVal UserMail As ElsaNix.Client.ThResult) As ElsaNix.Client.ThResult Implements ElsaNix.Client.ILanguageManager.SubmitThreshold
        Return MyBase.Channel.SubmitThreshold(UserMail)
    End Function

    ''' <summary>
    ''' Task-returning counterpart of SubmitThreshold, tied to it only through the interface member
    ''' it implements.
    ''' </summary>
    Public Function ThAsync(ByVal UserMail As ElsaNix.Client.ThResult) As System.Threading.Tasks.Task(Of ElsaNix.Client.ThResult) Implements ElsaNix.Client.ILanguageManager.ThAsync
        Return MyBase.Channel.ThAsync(UserMail)
    End Function

    ''' <summary>
    ''' Needs no token, so it can be called before any user has signed in.
    ''' </summary>
    Public Function ServerIsmaintainState() As Boolean Implements ElsaNix.Client.ILanguageManager.ServerIsmaintainState
        Return MyBase.Channel.ServerIsmaintainState()
    End Function

    Public Function ServerIsmaintainStateAsync() As System.Threading.Tasks.Task(Of Boolean) Implements ElsaNix.Client.ILanguageManager.ServerIsmaintainStateAsync
        Return MyBase.Channel.ServerIsmaintainStateAsync()
    End Function

    ''' <summary>
    ''' Returns the service's Boolean reply for the given token.
    ''' </summary>
    Public Function UserOut(ByVal UserToke As String) As Boolean Implements ElsaNix.Client.ILanguageManager.UserOut
        Return MyBase.Channel.UserOut(UserToke)
    End Function

    Public Function UserOutAsync(ByVal UserToke As String) As System.Threading.Tasks.Task(Of Boolean) Implements ElsaNix.Client.ILanguageManager.UserOutAsync
        Return MyBase.Channel.UserOutAsync(UserToke)
    End Function


End Class
End Namespace
