' Builds and keeps one shared WCF net.tcp client to a notification service on port 8086.
' IsGetClient resolves the server name once through GetIpAddress, whose result is cached.
' ConnIpVerify then probes each resolved address over TCP and stores the chosen one in
' VServerIpAddress. GetClient reuses, rebuilds or opens the shared MClient according to its
' communication state, and GetClient_ builds each new proxy with a streamed, certificate-secured
' binding and a thumbprint check on the server certificate. Failures are logged, or shown through
' the given form's UI thread, and callers see them as Nothing or False.
Imports System.IdentityModel.Selectors
Imports System.IdentityModel.Tokens
Imports System.Net
Imports System.Net.Security
Imports System.Net.Sockets
Imports System.ServiceModel
Imports System.ServiceModel.Channels
Imports System.ServiceModel.Security
Imports System.Windows.Forms
Imports MultiLangDll
Imports Newtonsoft.Json
Imports ElsaNix.QT.Computer
Imports ElsaNix.Qt.Config

Public Class BaseClient

    ''' <summary>
    ''' Filled by the first successful resolution in GetIpAddress and returned on every later call,
    ''' so DNS is only queried again while this is still Nothing.
    ''' </summary>
    Public Shared CachedHostEntry As IPHostEntry = Nothing
    ''' <summary>
    ''' Set once by IsGetClient after probing. While it is non-empty, IsGetClient skips resolution
    ''' and probing, and GetClient_ uses it as the endpoint host.
    ''' </summary>
    Public Shared VServerIpAddress As String = String.Empty
    ''' <summary>
    ''' Returns the first address that accepts a TCP connection on 8086 within 3 seconds, or the
    ''' first address of the list if none does; for [A, B] with A timing out and B connecting, the
    ''' result is B. The list must not be empty, because First() throws on an empty array.
    ''' </summary>
    Private Shared Function ConnIpVerify(VIpList As IPAddress()) As String
        Try


            For Each ip In VIpList
                Dim tcpTester As New TcpClient()
                Try
                    If Not IPConvertion.IsIP4Address(ip.ToString()) Then
                        Mlog.WriteLog($"正在对IP使用Tcp进行连接测试 {ip.ToString()}", TextLog.ShowLogType.Normal)
                    End If
                    ' A refused connection makes Wait throw, which the Catch below logs before
                    ' moving to the next address; a timeout just returns False and leaves
                    ' Connected False.
                    tcpTester.ConnectAsync(ip, 8086).Wait(3000)

                    If tcpTester.Connected Then
                        tcpTester.Close()
                        Mlog.WriteLog($"Tcp连通成功IP{ip.ToString()}", TextLog.ShowLogType.Normal)

                        Return ip.ToString()
                    End If
                Catch ex As Exception
                    Mlog.WriteLog($"Tcp测试不通IP{ip.ToString()}", TextLog.ShowLogType.Normal)
                Finally
                    tcpTester.Close()
                End Try
            Next
            ' No address answered, so the first resolved address is used as a fallback rather than
            ' failing.
            Return VIpList.First().ToString()
        Catch ex As Exception
            Mlog.WriteLog($"获取Ip失败", ex, TextLog.ShowLogType.Normal)
        End Try
        Return VIpList.First().ToString()

    End Function
    ''' <summary>
    ''' Returns True only when GetClient yields a non-null client; a False caused by failed name
    ''' resolution is reported to the user if a form is given, otherwise only logged.
    ''' </summary>
    Public Shared Function IsGetClient(Optional VForm As Form = Nothing, Optional vDefaultTimer As Integer = 30) As Boolean
        If String.IsNullOrWhiteSpace(VServerIpAddress) Then
            Dim VIpHostEntry = GetIpAddress()
            If ( _
                        IsNothing(VIpHostEntry) OrElse
                        Not VIpHostEntry.AddressList.ToArray().Count() > 0) Then
                If Not IsNothing(VForm) Then
                    ' Invoke marshals the message box onto the form's UI thread, because this
                    ' method may run on a worker thread.
                    VForm.Invoke(
                    Sub()

                        MessageBoxHelper.Show_("检查网络无法连接通知服务器！".Mu(), MsgBoxStyle.OkOnly, String.Empty, Nothing)
                    End Sub)
                Else

                    Mlog.WriteLog("检查网络无法正常连接服务器", " GetIpAddress 为空查看网络是否通畅 ", TextLog.ShowLogType.Normal)
                End If
                Return False
            Else

                ' Probing happens only on this first pass, so a server that later becomes
                ' unreachable keeps the same chosen address.
                VServerIpAddress = ConnIpVerify(VIpHostEntry.AddressList)

            End If
        End If

        ' Runs on every call, including calls where the address was already known, so each call
        ' can replace or reopen the shared client.
        MClient = GetClient(VForm, vDefaultTimer)

        If IsNothing(MClient) Then
            Return False
        Else

            Return True
        End If
    End Function


    ''' <summary>
    ''' Returns the shared client opened or opening, rebuilding it when Faulted, Closed or Closing;
    ''' any exception, including a null from GetClient_ being opened, ends in the Catch and returns
    ''' Nothing.
    ''' </summary>
    Public Shared Function GetClient(Optional VForm As Form = Nothing, Optional vDefaultTimer As Integer = 30) As Client.MuLangManageV00Client
        Try
            ' An already opened client is aborted and replaced by a fresh one, which is opened
            ' below because it starts in Created.
            If Not IsNothing(MClient) Then
                If MClient.State = ServiceModel.CommunicationState.Opened Then
                    MClient.Abort()
                    MClient = GetClient_(vDefaultTimer)

                End If
            End If
            If IsNothing(MClient) Then
                MClient = GetClient_(vDefaultTimer)

            Else

            End If
            If IsNothing(MClient) Then
                Return Nothing
            End If

            ' A Faulted channel cannot be reused, so it is aborted and replaced; Closed and
            ' Closing clients are dropped and replaced without Abort.
            Select Case MClient.State
                Case CommunicationState.Created
                    MClient.Open()
                Case CommunicationState.Faulted
                    MClient.Abort()
                    MClient = Nothing
                    MClient = GetClient_(vDefaultTimer)
                    MClient.Open()
                Case CommunicationState.Closed
                    MClient = Nothing
                    MClient = GetClient_(vDefaultTimer)
                    MClient.Open()
                ' A client already opening is returned as is, without waiting for it to finish.
                Case CommunicationState.Opening

                Case CommunicationState.Closing
                    MClient = Nothing
                    MClient = GetClient_(vDefaultTimer)
                    MClient.Open()
            End Select

            Return MClient

        Catch ex As Exception
            ' Only this specific HResult gets the user-facing message; every exception is logged
            ' below either way.
            If ex.HResult = -2146233087 Then
                If Not IsNothing(VForm) Then
                    VForm.Invoke(
                    Sub()

                        MessageBoxHelper.Show_("通知服务器连接打开失败请联系网管检查是否通畅！".Mu(), MsgBoxStyle.OkOnly, String.Empty, Nothing)
                    End Sub)
                Else

                    Mlog.WriteLog("通道打开失败", "通知服务器连接打开失败请联系网管检查是否通畅！", TextLog.ShowLogType.Normal)
                End If

            End If
            Mlog.WriteLog("Client打开失败！", ex, TextLog.ShowLogType.Normal)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns the cached entry, a fixed single-address entry in debug mode, or a DNS result,
    ''' trying a second host name if the first lookup throws; if both lookups throw, the outer Catch
    ''' returns Nothing and the cache stays empty for a retry.
    ''' </summary>
    Public Shared Function GetIpAddress() As IPHostEntry
        Try
            If Not IsNothing(CachedHostEntry) Then
                Return CachedHostEntry
            End If
            If MIsDebug Then
                CachedHostEntry = New IPHostEntry With {
                    .AddressList = {
                        IPAddress.Parse("192.168.11.28")
                    }
                }
            Else


                Try
                    CachedHostEntry = Dns.GetHostEntry("notify.service.example")

                Catch ex As Exception
                    Mlog.WriteLog("以域名获取失败", ex, TextLog.ShowLogType.Normal)
                    CachedHostEntry = Dns.GetHostEntry("gateway.service.example")

                End Try
            End If
            Return CachedHostEntry
        Catch ex As Exception
            Mlog.WriteLog("域名解析出错检查网络".Mu(), ex, TextLog.ShowLogType.Normal)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Creates a new, unopened proxy each time; callers must call Open, as GetClient does. Returns
    ''' Nothing when resolution yields no addresses or any setup step throws.
    ''' </summary>
    Public Shared Function GetClient_(Optional vDefaultTimer As Integer = 30) As Client.MuLangManageV00Client

        Try
            Dim VIpHostEntry = GetIpAddress()
            If ( _
                IsNothing(VIpHostEntry) OrElse
                Not VIpHostEntry.AddressList.ToArray().Count() > 0) Then
                Mlog.WriteLog("检查网络通畅域名解析出错", TextLog.ShowLogType.Normal)
                Return Nothing
            End If

            ' The endpoint uses the probed address, or the first resolved address if none was chosen.
            Dim VIpAddress As String = If(String.IsNullOrWhiteSpace(VServerIpAddress), VIpHostEntry.AddressList.ToArray()(0).ToString(), VServerIpAddress)
            Dim binding As NetTcpBinding = New NetTcpBinding()


            ' Streamed mode buffers only message headers; MaxReceivedMessageSize 53687091200 is 50
            ' × 1073741824 bytes, and MaxBufferSize caps the buffered part at 1048576 bytes.
            binding.TransferMode = TransferMode.Streamed
            binding.MaxReceivedMessageSize = 53687091200L
            binding.MaxBufferSize = 1048576

            ' TLS over TCP with certificate credentials on the transport, plus a client
            ' certificate carried in the message security layer.
            binding.Security.Mode = SecurityMode.TransportWithMessageCredential
            binding.Security.Transport.ClientCredentialType = TcpClientCredentialType.Certificate


            ' 加密
            binding.Security.Transport.ProtectionLevel = Net.Security.ProtectionLevel.EncryptAndSign
            binding.Security.Message.ClientCredentialType = MessageCredentialType.Certificate


            'Set sendtimeout
            binding.SendTimeout = New TimeSpan(0, 0, 30)
            'Set receivetimeout
            binding.ReceiveTimeout = New TimeSpan(0, 0, 30)
            'Set closetimeout
            binding.CloseTimeout = New TimeSpan(0, 0, 30)
            'Set opentimeout
            binding.OpenTimeout = New TimeSpan(0, 0, vDefaultTimer)
            Dim certificateBase64 As String = "SERVER_CERTIFICATE_BASE64"

            Dim certificateBytes() As Byte = Convert.FromBase64String(certificateBase64)
            ' This server certificate is turned into the endpoint identity below, so the client
            ' expects the service to present this identity when the channel opens.
            Dim Vcertificate0 As New System.Security.Cryptography.X509Certificates.X509Certificate2(certificateBytes, String.Empty)
            Dim Videntity As EndpointIdentity = EndpointIdentity.CreateX509CertificateIdentity(Vcertificate0)
            Dim addrHeadColl As New AddressHeaderCollection()

            'And an endpoint address translated from a URI along with a PKI  
            'value as the serviceIdentity
            Dim ea As EndpointAddress = New EndpointAddress(New Uri("net.tcp://" + VIpAddress + ":8086"), Videntity, addrHeadColl)


            ' The binding and address are fixed when the proxy is created; credentials are set on
            ' it afterwards, before any Open.
            Dim vclient = New Client.MuLangManageV00Client(binding, ea)

            certificateBase64 = "CLIENT_CERTIFICATE_BASE64"
            certificateBytes = Convert.FromBase64String(certificateBase64)
            ' The client certificate is loaded with an empty password, and the Exportable flag
            ' lets its key be exported from the loaded certificate.
            Dim certificate = New System.Security.Cryptography.X509Certificates.X509Certificate2(certificateBytes, String.Empty, System.Security.Cryptography.X509Certificates.X509KeyStorageFlags.Exportable)

            vclient.ClientCredentials.ClientCertificate.Certificate = certificate

            '设置服务器的证书为自定义
            vclient.ClientCredentials.ServiceCertificate.Authentication.CertificateValidationMode = X509CertificateValidationMode.Custom

            '设置服务器证书自定义验证类 
            vclient.ClientCredentials.ServiceCertificate.Authentication.CustomCertificateValidator = New CustomServerCertificateValidator
            '设置服务器证书吊销模式
            vclient.ClientCredentials.ServiceCertificate.Authentication.RevocationMode = System.Security.Cryptography.X509Certificates.X509RevocationMode.NoCheck

            Return vclient

        Catch ex As Exception
            Mlog.WriteLog("GetClient", ex, TextLog.ShowLogType.Normal)
            Return Nothing
        End Try
    End Function

    Private Shared Sub AddCallback(ByVal ar As IAsyncResult)
    End Sub

    ''' <summary>
    ''' Replaces chain validation with a thumbprint comparison; throwing here makes WCF reject the
    ''' server certificate, so the channel fails to open.
    ''' </summary>
    Private Class CustomServerCertificateValidator

        Inherits X509CertificateValidator

        Public Overrides Sub Validate(certificate As System.Security.Cryptography.X509Certificates.X509Certificate2)

            ' Both sides are lowercased, so the comparison ignores hexadecimal case; on a mismatch
            ' a message box is shown before the exception is thrown.
            If certificate.Thumbprint.ToLower() <> "SERVER_CERTIFICATE_THUMBPRINT".ToLower Then
                MessageBoxHelper.Show_("无效的服务器证书！".Mu(), MsgBoxStyle.OkOnly, String.Empty, Nothing)
                Throw New SecurityTokenValidationException("无效的服务器证书！")

            End If
        End Sub
    End Class
End Class
