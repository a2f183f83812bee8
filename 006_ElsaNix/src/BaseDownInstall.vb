' Shows a progress window that makes sure a required SDK is present, and downloads and installs it
' when it is not. The form's Load handler subscribes to the nested DotNetDownInstall's DownEvent
' and calls StartDown, which runs on a separate thread. That thread picks the first reachable URL,
' reuses a local file whose SHA-512 matches or downloads a new one, and then runs the installer
' and waits for it to exit. Each DownEvent is marshalled back to the UI thread through Invoke. A
' Succeed or Fail event calls ApplyFinalState, which either closes the window or offers a retry
' button and a link.
Imports System.ComponentModel
Imports System.IO
Imports System.Net
Imports System.Net.Http
Imports System.Security.Cryptography
Imports System.Threading
Imports MultiLangDll

Public Class BaseDownInstall

    Public VInstall As DotNetDownInstall = New DotNetDownInstall
    ''' <summary>
    ''' While False, FormClosing cancels every close attempt, so the window stays open during a
    ''' download or install. ApplyFinalState and the already-installed path set it back to True.
    ''' </summary>
    Private VIsAllClose As Boolean = True
    ''' <summary>
    ''' Text that the progress bar shows in place of its value once the value reaches 100, through
    ''' CustomDisplayText.
    ''' </summary>
    Private VShowContent As String = String.Empty

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Retry button. If the SDK is now detected, it closes the window. Otherwise it locks closing
    ''' again, hides the retry controls and restarts the whole download sequence.
    ''' </summary>
    Private Sub SimpleButton6_Click(sender As Object, e As EventArgs) Handles SimpleButton6.Click
        If BaseSdkTool.GetIsSdkMajorInstall(10) Then
            LabelControl2.Text = StringDecoder._296().Mu
            VShowContent = StringDecoder._294().Mu
            ProgressBarControl1.EditValue = 100
            Threading.Thread.SpinWait(2000)
            VIsAllClose = True
            Close()
        Else
            VIsAllClose = False
            LinkLabel1.Visible = False
            SimpleButton6.Visible = False
            ProgressBarControl1.EditValue = 0
            ProgressBarControl1.BringToFront()
            VInstall.StartDown()
        End If

    End Sub

    ''' <summary>
    ''' Runs on the UI thread for Succeed and Fail events. VIsAllClose is set first, so the Close
    ''' call below is allowed. Sleep blocks the UI for two seconds, so Refresh and DoEvents run
    ''' before it to paint the 100% state.
    ''' </summary>
    Public Sub ApplyFinalState()
        VIsAllClose = True
        If BaseSdkTool.GetIsSdkMajorInstall(10) Then
            LabelControl2.Text = StringDecoder._293().Mu
            Text = LabelControl2.Text
            VShowContent = StringDecoder._294().Mu
            ProgressBarControl1.EditValue = 100
            ProgressBarControl1.Refresh()
            Application.DoEvents()
            Threading.Thread.Sleep(2000)
            Close()
        Else
            ' SDK still missing after the attempt, so the manual-download link and the retry
            ' button are shown again.
            LinkLabel1.Visible = True
            SimpleButton6.Visible = True
            ProgressBarControl1.EditValue = 0
            ProgressBarControl1.Properties.DisplayFormat.FormatString = StringDecoder._295().Mu
        End If

    End Sub

    ''' <summary>
    ''' The handler is attached before StartDown, so no early event from the worker thread is
    ''' missed.
    ''' </summary>
    Private Sub BaseDownInstall_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LabelControl2.ToolTip = LabelControl2.Text
        AddHandler VInstall.DownEvent, AddressOf DownInstsll
        VIsAllClose = False
        LinkLabel1.Visible = False
        SimpleButton6.Visible = False
        ProgressBarControl1.EditValue = 0
        VInstall.StartDown()
    End Sub

    ''' <summary>
    ''' Called from the download thread, the timer thread and WebClient callbacks, so all control
    ''' access goes through Invoke. Numeric tokens passed by the callers become strings through
    ''' implicit conversion before they are compared in the Select. Any exception, such as Invoke
    ''' after the form is disposed, is swallowed.
    ''' </summary>
    Private Sub DownInstsll(IsSucceed As DotNetDownInstall.DownState, Toke As String, Measses As String)
        Try
            Invoke(New MethodInvoker(Sub()
                                         Select Case Toke
                                             Case StringDecoder.DecodedText047()
                                                 ' The status message becomes part of the progress
                                                 ' bar's display format, so the text travels with the
                                                 ' percentage.
                                                 ProgressBarControl1.Properties.DisplayFormat.FormatString = Measses & StringDecoder._285
                                             Case StringDecoder._282()
                                                 ProgressBarControl1.EditValue = Measses
                                             Case StringDecoder._283()
                                                 Me.VShowContent = Measses
                                                 ProgressBarControl1.EditValue = 100
                                                 ProgressBarControl1.ToolTip = VShowContent
                                                 ProgressBarControl1.Refresh()
                                             Case StringDecoder._284()

                                             Case Else

                                         End Select

                                         Application.DoEvents()

                                     End Sub))
            ' Only the two terminal states trigger ApplyFinalState. Process events only update the
            ' bar and text.
            If IsSucceed = DotNetDownInstall.DownState.Succeed Or IsSucceed = DotNetDownInstall.DownState.Fail Then
                Invoke(New MethodInvoker(Sub()
                                             ApplyFinalState()
                                         End Sub))

            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub BaseDownInstall_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Not VIsAllClose Then
            e.Cancel = True
        End If

    End Sub

    ''' <summary>
    ''' e.Value is compared as an Object. At 100 the bar shows VShowContent instead of the formatted
    ''' percentage.
    ''' </summary>
    Private Sub ProgressBarControl1_CustomDisplayText(sender As Object, e As DevExpress.XtraEditors.Controls.CustomDisplayTextEventArgs) Handles ProgressBarControl1.CustomDisplayText
        Try
            If e.Value = 100 Then
                e.DisplayText = VShowContent
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            ' Opens the same address that DownHandler uses as its last candidate and as its
            ' fallback.
            Diagnostics.Process.Start(StringDecoder._264())
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Raises DownEvent(state, token, message) from whichever thread is working. The form relies on
    ''' that and marshals every event itself.
    ''' </summary>
    Public Class DotNetDownInstall

        ''' <summary>
        ''' System.Timers.Timer fires on a pool thread. It is enabled only while ExeCmd blocks, to
        ''' animate the status text during installation.
        ''' </summary>
        Public VTimer As New Timers.Timer
        Public Event DownEvent(IsSucceed As DownState, Toke As String, Measses As String)
        Private VInstallStr As String = StringDecoder._254().Mu
        ''' <summary>
        ''' Start time of the current install. TimerElapsed measures elapsed seconds from it.
        ''' </summary>
        Public VInstallTimer As DateTime = Now
        Public Sub New()
            VTimer.Enabled = False
            VTimer.Interval = 1000 ' 每秒触发一次Elapsed事件

            AddHandler VTimer.Elapsed, AddressOf Me.TimerElapsed

        End Sub
        ''' <summary>
        ''' Appends a piece to the status text each second until it is longer than 30 characters.
        ''' From then on, each tick picks a message by seconds since VInstallTimer. For example, at
        ''' 45 s it uses the first message, at 90 s the second, and beyond 120 s the first again.
        ''' Exactly 20, 60 or 120 s, or under 20 s, falls to Else and resets the text to its start.
        ''' </summary>
        Private Sub TimerElapsed(sender As Object, e As Timers.ElapsedEventArgs)
            Dim len As Integer = VInstallStr.Length
            If len > 30 Then
                If DateDiff(DateInterval.Second, VInstallTimer, Now) > 20 AndAlso
            DateDiff(DateInterval.Second, VInstallTimer, Now) < 60 Then
                    VInstallStr = $"{StringDecoder.DecodedText062().Mu}{StringDecoder.DecodedText156()}{StringDecoder._254().Mu}"
                ElseIf DateDiff(DateInterval.Second, VInstallTimer, Now) > 60 AndAlso
            DateDiff(DateInterval.Second, VInstallTimer, Now) < 120 Then
                    VInstallStr = $"{StringDecoder._259().Mu}{StringDecoder.DecodedText156()}{StringDecoder._254().Mu}"
                ElseIf DateDiff(DateInterval.Second, VInstallTimer, Now) > 120 Then
                    VInstallStr = $"{StringDecoder.DecodedText062().Mu}{StringDecoder.DecodedText156()}{StringDecoder._254().Mu}"
                Else
                    VInstallStr = StringDecoder._254().Mu
                End If
            Else
                VInstallStr &= StringDecoder._260()
            End If
            RaiseEvent DownEvent(DownState.Process, 5, VInstallStr)

        End Sub
        ''' <summary>
        ''' Returns at once. DownHandler runs on its own STA thread, so network checks and the
        ''' blocking install never freeze the UI.
        ''' </summary>
        Public Sub StartDown()
            Dim VDownThread As Thread
            VDownThread = New Thread(New ThreadStart(AddressOf DownHandler))
            ' 设置STA线程模型
            VDownThread.SetApartmentState(ApartmentState.STA)
            VDownThread.Start()
        End Sub
        ''' <summary>
        ''' Both paths are fixed at construction, relative to the executable's directory.
        ''' </summary>
        Private vDownDir As String = Path.GetDirectoryName(Application.ExecutablePath) & StringDecoder.DecodedText063()
        Private vDownFile As String = vDownDir & StringDecoder.DecodeText55()
        ''' <summary>
        ''' Decides between reusing and downloading, then installs. It returns right after starting
        ''' an async download; DownloadCompleted continues the flow.
        ''' </summary>
        Private Sub DownHandler()
            ' 强制使用 TLS 1.2 (现代标准)
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12

            RaiseEvent DownEvent(DownState.Process, 1, StringDecoder.DecodedText035().Mu)
            Dim VDownLinks = String.Empty
            Dim VDownUrls As List(Of String) = New List(Of String)
            ' In debug builds an extra candidate is tried first. The first URL whose check passes
            ' wins.
            If MIsDebug Then VDownUrls.Add(StringDecoder._262())
            VDownUrls.Add(StringDecoder.DecodedText060())
            VDownUrls.Add(StringDecoder._264())
            For Each VUrlItem As String In VDownUrls
                If IsUrlIsAllowUse(VUrlItem) Then
                    VDownLinks = VUrlItem
                    Exit For
                End If
            Next
            ' If no candidate responds, the last one is still used, so a download is always
            ' attempted.
            If String.IsNullOrWhiteSpace(VDownLinks) Then
                VDownLinks = StringDecoder._264
            End If
            Dim VHash = StringDecoder._265()
            Dim VLocalFile = vDownFile


            If File.Exists(VLocalFile) Then
                ' A matching local file skips the download: progress jumps to 100 and the
                ' installer runs straight away. The timer runs only for the blocking ExeCmd call.
                If VerifyFileSHA512(Me.vDownFile, VHash) Then
                    RaiseEvent DownEvent(DownState.Process, 3, 100)
                    RaiseEvent DownEvent(DownState.Process, 1, StringDecoder._266().Mu)

                    VInstallTimer = Now
                    VTimer.Enabled = True
                    RaiseEvent DownEvent(DownState.Process, 5, StringDecoder._267().Mu)
                    ExeCmd(vDownFile)
                    VTimer.Enabled = False
                    RaiseEvent DownEvent(DownState.Succeed, 10, StringDecoder.DecodeText28().Mu)

                    Return
                Else
                    Try
                        File.Delete(VLocalFile)

                    Catch ex As Exception
                        ' If the bad file cannot be deleted, an alternate path is built from its
                        ' directory, name and extension, so the download does not write over the
                        ' locked file.
                        VLocalFile = $"{Path.GetDirectoryName(VLocalFile)}{StringDecoder._269()}{Path.GetFileNameWithoutExtension(VLocalFile)}{StringDecoder.DecodedText047()}{Path.GetExtension(VLocalFile)}"
                        Mlog.WriteLog(StringDecoder._271(), ex)
                    End Try
                End If

            End If

            Using VWeb As New WebClient

                '伪装请求头
                VWeb.Headers.Add(HttpRequestHeader.Referer, StringDecoder._251())

                '进度更新委托
                AddHandler VWeb.DownloadProgressChanged, AddressOf Me.ProgressChanged
                '下载完成事件
                AddHandler VWeb.DownloadFileCompleted, AddressOf Me.DownloadCompleted
                '开始并捕获异常
                Try
                    '确保目录存在
                    If Not Directory.Exists(vDownDir) Then
                        Directory.CreateDirectory(vDownDir)
                    End If
                    RaiseEvent DownEvent(DownState.Process, 1, StringDecoder._272().Mu)
                    ' The local path is passed as UserState, so DownloadCompleted verifies and
                    ' runs the file actually written, including the alternate path.
                    VWeb.DownloadFileAsync(New Uri(VDownLinks), VLocalFile, VLocalFile)
                Catch ex As Exception
                    ' Only failures raised while starting the download land here. Transfer errors
                    ' arrive in DownloadCompleted through e.Error.
                    RaiseEvent DownEvent(DownState.Fail, 10, StringDecoder.DecodeText014().Mu)
                    Mlog.WriteLog(StringDecoder._274(), ex)
                End Try
            End Using

        End Sub

        Private Sub ProgressChanged(sender As Object, e As DownloadProgressChangedEventArgs)
            Try
                RaiseEvent DownEvent(DownState.Process, 3, e.ProgressPercentage)
            Catch ex As Exception
                Mlog.WriteLog(StringDecoder._275(), ex)
            End Try
        End Sub

        ''' <summary>
        ''' A transfer error and a hash mismatch both report Fail. A cancellation returns without
        ''' raising any event.
        ''' </summary>
        Private Sub DownloadCompleted(sender As Object, e As AsyncCompletedEventArgs)
            If e.Error IsNot Nothing Then
                RaiseEvent DownEvent(DownState.Fail, 10, StringDecoder._276().Mu)
            ElseIf e.Cancelled Then
                Return
            ElseIf Not VerifyFileSHA512(CStr(e.UserState), StringDecoder._265()) Then
                RaiseEvent DownEvent(DownState.Fail, 10, StringDecoder._276().Mu)
            Else
                RaiseEvent DownEvent(DownState.Process, 1, StringDecoder._266().Mu)
                VInstallTimer = Now
                VTimer.Enabled = True
                RaiseEvent DownEvent(DownState.Process, 5, StringDecoder._267().Mu)
                ExeCmd(CStr(e.UserState))
                VTimer.Enabled = False
                RaiseEvent DownEvent(DownState.Succeed, 10, StringDecoder.DecodeText28().Mu)
            End If
        End Sub

        ''' <summary>
        ''' UseShellExecute is False because output redirection requires it. Both streams are read
        ''' to the end before WaitForExit, so the call blocks until the installer finishes.
        ''' </summary>
        Private Sub ExeCmd(file As String)
            Dim VFileName As String = file
            Dim VArguments As String = StringDecoder.DecodedText147()

            Dim psi As New ProcessStartInfo() With {
                .FileName = VFileName,
                .Arguments = VArguments,
                .UseShellExecute = False,
                .RedirectStandardOutput = True,
                .RedirectStandardError = True,
                .CreateNoWindow = True,
                .WindowStyle = ProcessWindowStyle.Hidden ' 隐藏CMD窗口
    }
            Try

                ' 执行命令并捕获输出
                Using VProcess = Process.Start(psi)
                    Dim output As String = VProcess.StandardOutput.ReadToEnd()
                    Dim errorOutput As String = VProcess.StandardError.ReadToEnd()

                    VProcess.WaitForExit()
                End Using

            Catch ex As Exception
                Mlog.WriteLog(StringDecoder._278, ex)
            End Try

        End Sub

        ''' <summary>
        ''' Blocks the calling thread on the async check. Task.Run keeps the await from resuming on
        ''' a captured UI context.
        ''' </summary>
        Public Function IsUrlIsAllowUse(VUrl As String) As Boolean

            Dim VResult = Task.Run(Function() ValidateUrlAsync(VUrl)).Result
            Return VResult
        End Function


        ''' <summary>
        ''' The expected hash is trimmed and compared case-insensitively, so hex case and stray
        ''' whitespace do not matter. Any error gives False.
        ''' </summary>
        Public Function VerifyFileSHA512(filePath As String, standardHash As String) As Boolean
            Try
                ' 计算文件的 SHA-512 哈希值
                Dim fileHash As String = GetFileSHA512(filePath)

                ' 比较计算得到的哈希值和标准哈希值
                Return String.Equals(fileHash, standardHash.Trim(), StringComparison.OrdinalIgnoreCase)
            Catch ex As Exception
                Mlog.WriteLog(StringDecoder.DecodeText080, ex)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' BitConverter.ToString yields separated hex pairs. The Replace strips the separator to
        ''' form a plain hex string. Errors are logged and an empty string is returned.
        ''' </summary>
        Private Function GetFileSHA512(filePath As String) As String
            Try
                ' 使用 SHA-512 算法计算文件哈希
                Using Sha512Hash = SHA512.Create()
                    Using stream As FileStream = File.OpenRead(filePath)
                        Dim hashBytes As Byte() = Sha512Hash.ComputeHash(stream)
                        ' 将字节数组转换为十六进制字符串
                        Return BitConverter.ToString(hashBytes).Replace(StringDecoder._280, String.Empty)
                    End Using
                End Using
            Catch ex As Exception
                Mlog.WriteLog(StringDecoder.DecodedText016, ex)
            End Try
            Return String.Empty
        End Function

        ''' <summary>
        ''' Reads headers only and treats any 2xx or 3xx status as usable. Timeouts, network errors
        ''' and all other exceptions are logged and give False within the 10-second limit.
        ''' </summary>
        Async Function ValidateUrlAsync(url As String) As Task(Of Boolean)
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls11 Or SecurityProtocolType.Tls12
            Try
                Using client As New HttpClient()
                    client.Timeout = TimeSpan.FromSeconds(10)
                    client.DefaultRequestHeaders.Add("User-Agent", StringDecoder.DecodeString123())
                    client.DefaultRequestHeaders.Add(StringDecoder._250(), StringDecoder._251())

                    Using response = Await client.GetAsync(url, HttpCompletionOption.ResponseHeadersRead)
                        Return response.IsSuccessStatusCode OrElse
                        (response.StatusCode >= 300 AndAlso response.StatusCode <= 399)
                    End Using
                End Using
            Catch ex As HttpRequestException

                Mlog.WriteLog(StringDecoder._252(), ex)
                Return False
            Catch ex As TaskCanceledException
                Mlog.WriteLog(StringDecoder._253(), ex)
                Return False
            Catch ex As Exception
                Mlog.WriteLog(StringDecoder._253(), ex)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Succeed and Fail are terminal and end the window's wait. Process carries only interim
        ''' updates.
        ''' </summary>
        Enum DownState
            Succeed
            Fail
            Process
        End Enum

    End Class
End Class
