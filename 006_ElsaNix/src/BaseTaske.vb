' Queues work items built from XML nodes and runs them on a small pool of STA threads, each
' talking to a NetTcp WCF service protected by certificates. AddTask fills a TaskItemInfo from the
' node, enqueues it and calls StartHandler, which starts ThreadHnadler threads until
' StratThreadCount workers exist. Delegate__ receives a finished WorkTask, raises HandlerInfo and,
' on success, pulls the next queued item through WorkTaskContinue. GetServerAddress must run
' before GetClient_, because the endpoint URI is built from VServerIpAddress.
Option Strict Off
Imports System.ServiceModel
Imports DiffMatchPatch
Imports System.Net
Imports System.Threading
Imports System.IdentityModel.Selectors
Imports System.IdentityModel.Policy
Imports System.Security.Cryptography.X509Certificates
Imports System.ServiceModel.Security
Imports System.Web
Imports MultiLangDll
Imports ElsaNix.Client
Partial Public Class BaseTaske
    Public VObject As New Object
    Public VIsStop As Boolean = False
    ''' <summary>
    ''' FIFO of pending items. StartHandler and WorkTaskContinue dequeue from it.
    ''' </summary>
    Public VTaskList As New Queue(Of TaskItemInfo)
    ''' <summary>
    ''' Workers started by StartHandler. Its count is compared with StratThreadCount to cap how many
    ''' threads StartHandler launches.
    ''' </summary>
    Public VWorkList As New List(Of WorkTask)
    Public StratThreadCount As Integer = 2
    Public VThandSynLock As New Object
    ''' <summary>
    ''' Set by GetServerAddress and placed between the two fixed parts of the endpoint URI in
    ''' GetClient_. It is empty until then.
    ''' </summary>
    Public VServerIpAddress As String = String.Empty

    ''' <summary>
    ''' The queue is cleared first, so no new item can be taken, and then every listed worker thread
    ''' is aborted before the list is emptied.
    ''' </summary>
    Public Sub Initial()
        VTaskList.Clear()

        For Each Item In VWorkList
            Item.Thread.Abort()
        Next

        VWorkList.Clear()
    End Sub

    ''' <summary>
    ''' Serializable so CopyWorkTaskInfo can clone it. Client and Thread are NonSerialized, so a
    ''' clone has both set to Nothing.
    ''' </summary>
    <Serializable()>
    Public Class WorkTask
        <System.NonSerialized()>
        Public Client As ElsaNix.Client.MuLangManageV00Client = Nothing
        <System.NonSerialized()>
        Public Thread As Thread = Nothing

        Public TaskItem As TaskItemInfo = Nothing
        ''' <summary>
        ''' Copied into TaskItem.ConnReCount when Delegate__ handles ClientConnTimeOutRe.
        ''' </summary>
        Public ReCount As Integer = 0
        Public Result As ResultEnum = ResultEnum.None
    End Class

    <Serializable()>
    Public Class TaskItemInfo
        Public ClientResult As New ElsaNix.Client.ThResult
        Public ThXmlNode As BaseFun.WindowsForms_ThXmlNode = Nothing

        Public Result As ResultEnum = ResultEnum.None
        Public ConnReCount As Integer = 0

        ''' <summary>
        ''' ThXmlNode must already be set. The source text is HTML-decoded from one attribute, three
        ''' substrings are removed and the text is trimmed. A missing attribute makes .Value throw,
        ''' and that exception reaches the caller of AddTask.
        ''' </summary>
        Public Sub Initial()
            ClientResult.VTragetLang = ThXmlNode.VTagLang
            ClientResult.VSoucesLang = ThXmlNode.VSourcesLang
            Dim SoucesstrLang As String = HttpUtility.HtmlDecode(ThXmlNode.XmlNode.Attributes(StringDecoder._369).Value)
            SoucesstrLang = SoucesstrLang.Replace(StringDecoder._309, String.Empty).Replace(StringDecoder._2234, String.Empty).Replace(StringDecoder.DecodedText156, String.Empty).Trim

            ClientResult.VSouces = SoucesstrLang
            ClientResult.UserToke = MUser._UserLongToke
        End Sub
    End Class


    Public Enum ResultEnum
        None
        Strat
        ClientConnTimeOut
        ClientConnTimeOutRe
        ClientConnFail
        ClientFail
        Fail
        Soucceed
    End Enum

    ''' <summary>
    ''' Returns an open client or Nothing. An Opened client passed in is aborted and replaced. The
    ''' fresh one is in Created state, so the Select opens it. A Faulted, Closed or Closing client
    ''' is also rebuilt and opened. An Opening client is returned as is.
    ''' </summary>
    Public Function GetClient(ByVal VClient As ElsaNix.Client.MuLangManageV00Client) As ElsaNix.Client.MuLangManageV00Client
        Try
            If IsNothing(VClient) = False Then
                If VClient.State = ServiceModel.CommunicationState.Opened Then
                    VClient.Abort()
                    VClient = GetClient_()
                End If
            End If

            If IsNothing(VClient) = True Then
                VClient = GetClient_()
            End If


            If IsNothing(VClient) = True Then
                Return Nothing
            End If

            Select Case VClient.State
                Case ServiceModel.CommunicationState.Created
                    VClient.Open()
                Case ServiceModel.CommunicationState.Faulted
                    VClient.Abort()
                    VClient = Nothing
                    VClient = GetClient_()
                    VClient.Open()
                Case ServiceModel.CommunicationState.Closed
                    VClient = Nothing
                    VClient = GetClient_()
                    VClient.Open()
                Case ServiceModel.CommunicationState.Opening
                Case ServiceModel.CommunicationState.Closing
                    VClient.Abort()
                    VClient = Nothing
                    VClient = GetClient_()
                    VClient.Open()
            End Select

            ' A client that is still not Opened, for example one left in Opening, is only reported
            ' on the console and is still returned.
            If Not (VClient.State = ServiceModel.CommunicationState.Opened) Then
                Console.WriteLine(VClient.State.ToString)
            End If

            Return VClient
        Catch ex As Exception
            Mlog.WriteLog(StringDecoder._2240, ex, Qt.Config.TextLog.ShowLogType.Normal)
        End Try

        Return Nothing
    End Function

    ''' <summary>
    ''' Uses only the first resolved address. If the entry is Nothing or has no addresses, the
    ''' failure is logged, False is returned and VServerIpAddress keeps its previous value.
    ''' </summary>
    Public Function GetServerAddress() As Boolean
        Dim VIpHostEntry As IPHostEntry = BaseClient.GetIpAddress()

        If IsNothing(VIpHostEntry) = True OrElse (VIpHostEntry.AddressList.ToArray.Count <= 0) Then
            Mlog.WriteLog(StringDecoder._2238, StringDecoder.DecodeString032().Mu(), Qt.Config.TextLog.ShowLogType.Normal)
            Return False
        End If

        Dim VIpString As String = VIpHostEntry.AddressList(0).ToString
        VServerIpAddress = VIpString

        Return True
    End Function

    ''' <summary>
    ''' ByRef swaps the caller's reference for a new WorkTask that holds the next queued item. When
    ''' the queue is empty, the reference stays unchanged.
    ''' </summary>
    Private Sub WorkTaskContinue(ByRef VWorkTask As WorkTask)
        Try
            If (VTaskList.Count <= 0) Then
                Exit Sub
            End If

            Dim VThread As New Thread(AddressOf ThreadHnadler)
            ' The apartment state must be set before Start, because it cannot be changed once the
            ' thread runs.
            VThread.SetApartmentState(System.Threading.ApartmentState.STA)

            VWorkTask = New WorkTask
            VWorkTask.ReCount = 0
            VWorkTask.Thread = VThread
            VWorkTask.TaskItem = VTaskList.Dequeue
            VThread.Start(VWorkTask)
        Catch ex As Exception
            Mlog.WriteLog(StringDecoder._2236().Mu(), ex, Qt.Config.TextLog.ShowLogType.Normal)
        End Try
    End Sub

    ''' <summary>
    ''' Example: with StratThreadCount 2, an empty VWorkList and 5 queued items, two threads start
    ''' and 3 items stay queued. Later calls start nothing while the list holds 2 entries, so those
    ''' items run only through WorkTaskContinue.
    ''' </summary>
    Public Sub StartHandler()
        Do While VWorkList.Count < StratThreadCount AndAlso VTaskList.Count > 0
            Dim VThread As New Thread(AddressOf ThreadHnadler)
            VThread.SetApartmentState(System.Threading.ApartmentState.STA)

            Dim VWorkTask As New WorkTask
            VWorkTask.ReCount = 0
            VWorkTask.Thread = VThread
            VWorkTask.TaskItem = VTaskList.Dequeue
            VWorkList.Add(VWorkTask)
            VThread.Start(VWorkTask)
        Loop

    End Sub

    ''' <summary>
    ''' Deep copy made by binary-serializing to a string and back. Any member that cannot be
    ''' serialized makes it log the error and return Nothing.
    ''' </summary>
    Private Function CopyWorkTaskInfo(ByRef VWorkTask As WorkTask) As WorkTask
        Try
            Dim VWorkTaskXml As String = Qt.Serialization2.Serialization.BinarySerialization(VWorkTask)
            Dim VWorkKTaske As WorkTask = Qt.Serialization2.Serialization.BinaryDeSerialization(VWorkTaskXml)
            Return VWorkKTaske
        Catch ex As Exception
            Mlog.WriteLog(StringDecoder._2237, ex, Qt.Config.TextLog.ShowLogType.Normal)
        End Try

        Return Nothing
    End Function

    ''' <summary>
    ''' Initial runs before Enqueue, so an exception there leaves the queue unchanged. Otherwise the
    ''' result is True.
    ''' </summary>
    Public Function AddTask(ByRef XmlNode As BaseFun.WindowsForms_ThXmlNode) As Boolean
        Dim VTask As TaskItemInfo = New TaskItemInfo

        With VTask
            .ThXmlNode = XmlNode
            .Initial()
        End With

        VTaskList.Enqueue(VTask)

        StartHandler()

        Return True
    End Function

    Public Function GetClient_() As ElsaNix.Client.MuLangManageV00Client
        Try
            '创建绑定（使用传输+消息安全，确保安全性和兼容性）
            Dim binding As New NetTcpBinding()
            '调整传输模式为流模式，支持大文件分块传输
            binding.TransferMode = TransferMode.Streamed

            ' 53687091200 bytes is 50 GiB, the largest message accepted.
            binding.MaxReceivedMessageSize = 53687091200L
            ' In streamed mode only headers are buffered, so this 1 MiB limit does not cap the
            ' streamed body.
            binding.MaxBufferSize = 1048576


            '设置安全模式为组合（传输级加密 + 消息级认证）
            binding.Security.Mode = SecurityMode.TransportWithMessageCredential
            binding.Security.Transport.ClientCredentialType = TcpClientCredentialType.Certificate
            binding.Security.Transport.ProtectionLevel = Net.Security.ProtectionLevel.EncryptAndSign
            binding.Security.Message.ClientCredentialType = MessageCredentialType.Certificate

            '设置超时
            binding.SendTimeout = New TimeSpan(0, 0, 30)
            ' All four timeouts are 30 seconds.
            binding.ReceiveTimeout = New TimeSpan(0, 0, 30)
            binding.CloseTimeout = New TimeSpan(0, 0, 30)
            binding.OpenTimeout = New TimeSpan(0, 0, 30)

            '客户端证书（用于验证服务器身份）
            Dim clientCert = New X509Certificate2(Convert.FromBase64String(StringDecoder._1773),
                                         String.Empty)

            '指定服务器终结点标识
            Dim identity As EndpointIdentity = EndpointIdentity.CreateX509CertificateIdentity(clientCert)

            '服务器地址（格式：net.tcp://IP+端口/服务名）
            Dim serverAddress = New EndpointAddress(New Uri(StringDecoder._1774 & VServerIpAddress & StringDecoder._1775), identity, New System.ServiceModel.Channels.AddressHeaderCollection())

            '创建客户端代理
            Dim client = New ElsaNix.Client.MuLangManageV00Client(binding, serverAddress)

            '配置证书（通过代码指定客户端证书，而非自动查找）
            '客户端证书（包含私钥，用于签名和身份验证）
            Dim vClientCert = New X509Certificate2(Convert.FromBase64String(StringDecoder._1776),
                                         String.Empty,
                                         X509KeyStorageFlags.Exportable)

            '设置客户端证书
            client.ClientCredentials.ClientCertificate.Certificate = vClientCert

            '设置服务器证书验证策略
            client.ClientCredentials.ServiceCertificate.Authentication.CertificateValidationMode = X509CertificateValidationMode.Custom
            ' Server certificate checks use CustomServerCertificateValidator, which compares
            ' thumbprints, instead of chain validation.
            client.ClientCredentials.ServiceCertificate.Authentication.CustomCertificateValidator = New CustomServerCertificateValidator()

            ' 关闭证书吊销验证
            client.ClientCredentials.ServiceCertificate.Authentication.RevocationMode = X509RevocationMode.NoCheck

            ' The proxy is returned unopened, in Created state. GetClient opens it.
            Return client

        Catch ex As Exception
            Mlog.WriteLog(StringDecoder._2241, ex, Qt.Config.TextLog.ShowLogType.Normal)
        End Try

        Return Nothing
    End Function

    ''' <summary>
    ''' Raised from Delegate__ for every outcome. TaskItem carries the finished item and AResult the
    ''' current WorkTask.
    ''' </summary>
    Public Event HandlerInfo(ByVal Result As ResultEnum, ByRef TaskItem As TaskItemInfo, ByRef AResult As WorkTask)

    Private Sub AddCallback(ByVal ar As System.IAsyncResult)
    End Sub

    ''' <summary>
    ''' Strat and each failure result raise HandlerInfo and return without starting another item.
    ''' Soucceed, None and ClientConnTimeOut fall through to the check on the service's own result.
    ''' </summary>
    Public Sub Delegate__(ByRef VWorkTask As WorkTask)
        Dim VTaskItem As TaskItemInfo = VWorkTask.TaskItem
        Dim VResult As ResultEnum = VWorkTask.Result

        ' VTaskItem and VResult are captured above, so the final event still reports the finished
        ' item even after WorkTaskContinue has replaced VWorkTask.
        Select Case VWorkTask.Result

            Case ResultEnum.Strat
                RaiseEvent HandlerInfo(VResult, VTaskItem, VWorkTask)
                Exit Sub

            Case ResultEnum.ClientConnTimeOutRe
                VTaskItem.ConnReCount = VWorkTask.ReCount
                RaiseEvent HandlerInfo(VResult, VTaskItem, VWorkTask)
                Exit Sub

            Case ResultEnum.ClientConnFail
                RaiseEvent HandlerInfo(VResult, VTaskItem, VWorkTask)
                Exit Sub

            Case ResultEnum.ClientFail
                RaiseEvent HandlerInfo(VResult, VTaskItem, VWorkTask)
                Exit Sub

            Case ResultEnum.Fail
                RaiseEvent HandlerInfo(VResult, VTaskItem, VWorkTask)
                Exit Sub

            Case ResultEnum.Soucceed
        End Select

        ' UserCharMinAllowUse from the service stops this worker's chain. Any other service result
        ' continues with the next queued item.
        Select Case VWorkTask.TaskItem.ClientResult.Result
            Case ReturnResultEnum.UserCharMinAllowUse
                RaiseEvent HandlerInfo(VResult, VTaskItem, VWorkTask)
                Exit Sub
            Case Else
                '处理成功，继续抛出消息
        End Select

        Application.DoEvents()
        ' After this call VWorkTask is the new task, or the old one if the queue was empty, and
        ' that value is passed as AResult below.
        WorkTaskContinue(VWorkTask)
        Application.DoEvents()
        RaiseEvent HandlerInfo(VResult, VTaskItem, VWorkTask)
    End Sub

    ' TLS 会话服务端证书自定义检查。
    Private Class CustomServerCertificateValidator
        Inherits X509CertificateValidator
        ''' <summary>
        ''' Thumbprints are compared case-insensitively with the expected value. On a mismatch a
        ''' message box is shown and the exception thrown here makes the secure channel fail to
        ''' open.
        ''' </summary>
        Public Overrides Sub Validate(ByVal certificate As X509Certificate2)
            If certificate.Thumbprint.ToLower <> StringDecoder._1755.ToLower Then
                MessageBoxHelper.Show_(StringDecoder._1756().Mu(), MsgBoxStyle.OkOnly, String.Empty, Nothing)
                Throw New NotImplementedException() '证书 Thumbprint 值不一致
            End If
        End Sub
    End Class

End Class
