Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Threading
Imports System.Windows.Forms
Imports System.Threading.Tasks
Imports ElsaNix.Qt.Config
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports SevenZip
Imports System.IO.Compression
Imports System.Collections.Concurrent
Imports MultiLangDll

''' <summary>
''' Form that works out which packages a project file still needs, shows one panel per package,
''' downloads them one at a time and installs each finished download on a single worker. Control
''' runs Start → AddDownloadItem → StartDownload → ProgressChanged/DownloadCompleted → installQueue
''' → StartInstallProcessor → Install_ → Extract7z or TimerElapsed, and then back to
''' StartInstallProcessor. WebClient and extractor handlers get no item argument, so they read the
''' shared fields VCurrentItem (the item being downloaded) and VCurrentInstall (the item being
''' installed). The isDownloading and installProcessingRunning flags keep each stage to one item at
''' a time, so downloading the next package overlaps with installing the previous one. The form
''' blocks closing while an install runs, and it closes itself once the last panel has been removed
''' after a successful install.
''' </summary>
Public Class ProjectSdkAutoDownLoad
    ''' <summary>
    ''' Item being installed. Extract7z's event handlers and TimerElapsed read it instead of taking
    ''' a parameter, so Install_ must assign it before calling either of them.
    ''' </summary>
    Private VCurrentInstall As DownloadItem = Nothing

    ''' <summary>
    ''' Passed to NetFrameworkFaDown.GetNeedInstallIitem in Start to decide which packages to list.
    ''' </summary>
    Public vProjectFile As String = String.Empty

    ''' <summary>
    ''' True while one item is between dequeue and the end of Install_ or ExeCmd. It is set under a
    ''' lock in StartInstallProcessor and cleared at the end of Install_ and ExeCmd, so a second
    ''' install worker backs out.
    ''' </summary>
    Private installProcessingRunning As Boolean


    ''' <summary>
    ''' Per-package state that ties the panel's controls to its DownloadInfo. Event handlers recover
    ''' it from the Tag of the progress bar or button. State moves from "Waiting" through the
    ''' downloading, downloaded and queued states to done or failed, and StartDownload only picks an
    ''' item whose State is exactly "Waiting".
    ''' </summary>
    Class DownloadItem
        Public Panel As PanelControl
        Public Progress As ProgressBarControl
        Public MarqueeProgress As MarqueeProgressBarControl
        ''' <summary>
        ''' When not blank, ProgCustomDisplayText shows this text on the progress bar in place of
        ''' the numeric value.
        ''' </summary>
        Public ProgressShowTxt As String = String.Empty
        Public LabelDesc As LabelControl
        Public LabelStatus As LabelControl
        Public TotalBytes As Long
        Public ReceivedBytes As Long
        Public Property State As String = "Waiting"
        Public BtnAction As SimpleButton
        Public ManualLink As HyperlinkLabelControl
        Public SimulateFail As Boolean
        Public ExceptionMessage As String = String.Empty
        Public vItem As NetFrameworkFaDown.DownloadInfo
    End Class

#Disable Warning IDE0079 ' 请移除不必要的取消禁止
#Disable Warning BC42502 ' 已使用命名空间“System.Threading”的 XML 注释，但未在导入的任何 XML 文件(.xml)中找到它。将包含的源添加到项目中，并确保构建输出目录中的所有 XML 文件。
    ''' <summary>
    ''' Finished downloads waiting to be installed, in arrival order. DownloadCompleted enqueues
    ''' from the WebClient callback and the install worker dequeues on another thread.
    ''' StartInstallProcessor also uses this queue as its lock object.
    ''' </summary>
    Private installQueue As New ConcurrentQueue(Of DownloadItem)
    Private installSemaphore As SemaphoreSlim
    Private maxConcurrentDownloads As Integer = 1
    Private activeDownloads As Integer = 0

    Public vWidth As Integer
    ''' <summary>
    ''' Start of the current message cycle in TimerElapsed. TimerElapsed resets it when the elapsed
    ''' time falls outside its four windows, so the messages repeat.
    ''' </summary>
    Public VInstallTimer As DateTime = Now
    ''' <summary>
    ''' FormClosing_ cancels any close while this is False. Install_ clears it for the whole install
    ''' and sets it back at the end.
    ''' </summary>
    Private vIsAllowClose As Boolean = True


    ''' <summary>
    ''' Item being downloaded. ProgressChanged and DownloadCompleted read it, and StartDownload's
    ''' single-download rule keeps it pointing at the transfer that raised those events.
    ''' </summary>
    Private VCurrentItem As DownloadItem
    Private VFailCoun, VFailCousn As Integer
    Public vParent As System.Windows.Forms.Form = Nothing
    Private downloadSemaphore As SemaphoreSlim

    ''' <summary>
    ''' Every auto-install item in the order it was added. Items are never removed, so StartDownload
    ''' finds the next job by scanning for the first one in "Waiting".
    ''' </summary>
    Private downloadQueue As New List(Of DownloadItem)
    ''' <summary>
    ''' Guard that lets only one StartDownload chain run. The chain continues through
    ''' DownloadCompleted and ends when no item is waiting.
    ''' </summary>
    Private isDownloading As Boolean = False
    ''' <summary>
    ''' Folder beside the executable, created on Load if it is missing.
    ''' </summary>
    Private downDir As String = Path.Combine(Path.GetDirectoryName(Application.ExecutablePath), "Temp_InstallDown")

    Public vIsExeComplate As Boolean
    ''' <summary>
    ''' The form stays hidden until Start has built the list and centred the form. vWidth keeps the
    ''' designer width.
    ''' </summary>
    Public Sub New(vProjectFile As String, ByRef Parentc As System.Windows.Forms.Form)

        InitializeComponent()
        Me.Visible = False
        vWidth = Me.Width
        Me.FlowLayoutPanel1.AutoScroll = True

        ' If building the caption throws, the error is swallowed and the designer text remains.
        Try
            LabelControl1.Text = "升级文件集合:".Mu() + Path.GetFileNameWithoutExtension(vProjectFile)

        Catch ex As Exception

        End Try


        vParent = Parentc
        Me.vProjectFile = vProjectFile

    End Sub
    ''' <summary>
    ''' Start runs on the thread pool so the package lookup does not block the UI thread. For that
    ''' reason every control change inside Start and the methods it calls is marshalled with Invoke.
    ''' </summary>
    Private Sub DownLoadForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        If Not Directory.Exists(downDir) Then
            Directory.CreateDirectory(downDir)
        End If
        AddHandler Me.FormClosing, AddressOf FormClosing_

        ' Start is queued only after FormClosing_ is attached, so the close guard is in place
        ' before any install can begin.
        Task.Run(AddressOf Start)
    End Sub
    ''' <summary>
    ''' Builds a 95-pixel panel holding a description label, a status label named "labelstatu", a
    ''' progress bar named "progressBarControl1", a hidden manual link and a hidden action button.
    ''' btnActionVisibleChanged looks these controls up by those names. This method runs on a worker
    ''' thread: the controls are created here, but they are inserted into FlowLayoutPanel1 through
    ''' Invoke.
    ''' </summary>
    Private Sub AddDownloadItem(vitem As NetFrameworkFaDown.DownloadInfo)
        Try



            ' Runs an empty delegate on the UI thread. Invoke returns only after the UI thread has
            ' processed it.
            Invoke(Sub() '进行函数包装
                   End Sub)

            Dim pnl As New PanelControl()
            pnl.BorderStyle = BorderStyles.Simple
            pnl.Height = 95
            Dim scrollBarWidth As Integer = If(Me.FlowLayoutPanel1.VerticalScroll.Visible, SystemInformation.VerticalScrollBarWidth, 0)

            ' With no scrollbar the width is 503 - 0 - 20 = 483. With a 17-pixel scrollbar it is
            ' 466.
            Dim panelWidth As Integer = 503 - scrollBarWidth - 20 ' 20 是留出的一些间距
            pnl.Width = panelWidth

            pnl.Margin = New Padding(4, 0, 4, 1)

            ' 添加控件到面板
            Dim lbldesc As New LabelControl()
            pnl.Controls.Add(lbldesc)
            lbldesc.Appearance.ForeColor = Color.Black
            lbldesc.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
            lbldesc.Appearance.Options.UseForeColor = True
            ' Each control is added to the panel before it is laid out, so its position and
            ' anchors are relative to the panel.
            lbldesc.AutoSizeMode = LabelAutoSizeMode.Horizontal ' 设置为横向自动增长

            lbldesc.Text = "正在准备升级：".Mu() + vitem.Desction
            lbldesc.Location = New Point(20, 15)
            lbldesc.Size = New Size(pnl.Width - 12, lbldesc.Height) ' 宽度减去边距


            Dim lblInfo As New LabelControl()
            pnl.Controls.Add(lblInfo)
            lblInfo.Name = "labelstatu"

            lblInfo.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
            lblInfo.Appearance.ForeColor = Color.Gray
            lblInfo.Appearance.Options.UseForeColor = True
            lblInfo.Text = "正在等待升级.....".Mu()




            ' Rows stack downward: the status label sits 5 px under the description, the bar 5 px
            ' under the status, and the link 10 px under the bar.
            lblInfo.Location = New Point(20, lbldesc.Location.Y + lbldesc.Height + 5)
            lblInfo.Size = New Size(pnl.Width - 140, 18)


            ' 进度条
            Dim prog As New ProgressBarControl()
            pnl.Controls.Add(prog)
            prog.Name = "progressBarControl1"
            prog.BorderStyle = BorderStyles.Simple
            prog.Properties.ShowTitle = True
            prog.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
            prog.Properties.ProgressViewStyle = DevExpress.XtraEditors.Controls.ProgressViewStyle.Solid

            prog.Location = New Point(20, lblInfo.Location.Y + lblInfo.Height + 5)
            ' Leaves 20 px on each side, e.g. 483 - 40 = 443. btnActionVisibleChanged narrows the
            ' bar by the button width plus 5 while the button is shown.
            prog.Size = New Size(pnl.Width - 40, 24)
            prog.EditValue = 0
            ' Lets ProgressShowTxt replace the bar's percentage text.
            AddHandler prog.CustomDisplayText, AddressOf ProgCustomDisplayText

            ' 在 DownloadItem 创建时，确保 prog.Tag 和 btn.Tag 都设置为这个 item

            Dim ManualLink = New HyperlinkLabelControl()
            pnl.Controls.Add(ManualLink)
            ManualLink.Text = "链接下载".Mu()
            ManualLink.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
            ManualLink.Visible = False

            ManualLink.Location = New Point(20, prog.Location.Y + prog.Height + 10)
            ManualLink.LinkBehavior = LinkBehavior.NeverUnderline
            AddHandler ManualLink.Click, AddressOf ManualLink_Click
            ' Both resize handlers are attached after the initial Visible = False, so that first
            ' hide does not shrink the panel. Only later toggles resize it.
            AddHandler ManualLink.VisibleChanged, AddressOf linkVisibleChanged

            Dim vbtnAction = New SimpleButton()
            pnl.Controls.Add(vbtnAction)
            vbtnAction.Text = "激活".Mu()
            vbtnAction.Width = 90
            vbtnAction.Visible = False
            vbtnAction.Height = prog.Height
            vbtnAction.Anchor = AnchorStyles.Top Or AnchorStyles.Right

            ' Right-aligned on the progress bar's row, 20 px from the edge, e.g. 483 - 20 - 90 =
            ' 373.
            vbtnAction.Location = New Point(pnl.Width - 20 - vbtnAction.Width, prog.Location.Y)

            AddHandler vbtnAction.Click, AddressOf BtnAction_Click
            AddHandler vbtnAction.VisibleChanged, AddressOf btnActionVisibleChanged
            ' Auto-install items open FailInstallUrl from the link. Manual items replace this Tag
            ' with Url below.
            ManualLink.Tag = vitem.FailInstallUrl
            Dim ditem As New DownloadItem() With {.Panel = pnl, .Progress = prog,
                                          .ProgressShowTxt = String.Empty, .BtnAction = vbtnAction, .ManualLink = ManualLink, .LabelDesc = lbldesc, .LabelStatus = lblInfo, .vItem = vitem}
            ' Both Tags point to the item, so BtnAction_Click and ProgCustomDisplayText can
            ' recover it from the sender.
            vbtnAction.Tag = ditem
            prog.Tag = ditem
            ' Manual items get a full bar and a visible link, and they are never added to
            ' downloadQueue. StartDownload therefore never touches them, and their panel stays, so
            ' the form does not close itself while one is listed.
            If Not vitem.IsAutoInstall Then
                prog.EditValue = 100
                lbldesc.Text = "正在准备升级：".Mu() + "需下载安装" + vitem.DotNetVersion + StringDecoder.ManualInstallSuffix()
                ditem.LabelStatus.Text = "请手动下载安装".Mu()
                ManualLink.Text = vitem.Desction
                ManualLink.Tag = vitem.Url
                Invoke(Sub()

                           vbtnAction.Visible = False

                           ManualLink.Visible = True

                           Me.FlowLayoutPanel1.Controls.Add(pnl)
                           Me.FlowLayoutPanel1.PerformLayout()

                           ' Re-centres vertically on the parent after each panel is added. For
                           ' example, a parent at Y 100 with height 600 and a form 300 high gives
                           ' 100 + 300 - 150 = 250.
                           Me.Location = New Point(Me.Location.X, vParent.Location.Y + vParent.Height / 2 - Me.Height / 2)
                       End Sub)

            Else
                ' 添加到 FlowLayoutPanel（或其他容器控件）中

                downloadQueue.Add(ditem)
                ' The item is already in downloadQueue before its panel appears, so a
                ' StartDownload chain that is already running can pick it up.
                Invoke(Sub()

                           Me.FlowLayoutPanel1.Controls.Add(pnl)
                           Me.FlowLayoutPanel1.PerformLayout()

                           Me.Location = New Point(Me.Location.X, vParent.Location.Y + vParent.Height / 2 - Me.Height / 2)
                       End Sub)
            End If

        Catch ex As Exception
            ' On failure the user sees a message. An item that fails before being queued is never
            ' downloaded.
            MessageBox.Show("添加升级包失败：".Mu() + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Retry path. It puts the item back to "Waiting" and resets its UI, then calls StartDownload.
    ''' If a download is running, the isDownloading guard makes this call return at once, and the
    ''' item is picked up when DownloadCompleted calls StartDownload again.
    ''' </summary>
    Private Sub BtnAction_Click(sender As Object, e As EventArgs)
        Dim item As DownloadItem = CType(CType(sender, Control).Tag, DownloadItem)
        item.State = "Waiting"
        item.LabelStatus.Text = StringDecoder.RetryStatusText().Mu()
        item.ManualLink.Visible = False
        item.Progress.EditValue = 0
        item.ProgressShowTxt = String.Empty
        item.BtnAction.Visible = False
        Task.Run(AddressOf StartDownload)
    End Sub

    ''' <summary>
    ''' Fills the list from NetFrameworkFaDown's test data after rewriting each Url with a fixed
    ''' replacement. It adds only entries 1 to 4, so the array must hold at least five entries or
    ''' indexing throws.
    ''' </summary>
    Public Sub VStartVerifyDownLoad()
        Dim netDown As New NetFrameworkFaDown()
        Dim infos As NetFrameworkFaDown.DownloadInfo() = netDown.TestReturnDownloadInfo()
        Dim infoList As New List(Of NetFrameworkFaDown.DownloadInfo)
        For Each info As NetFrameworkFaDown.DownloadInfo In infos
            info.Url = info.Url.Replace(StringDecoder.UrlReplaceFrom(), StringDecoder.UrlReplaceTo())
        Next
        AddDownloadItem(infos(1))
        AddDownloadItem(infos(2))
        AddDownloadItem(infos(3))
        AddDownloadItem(infos(4))
        Invoke(Sub()
               End Sub)
    End Sub

    ''' <summary>
    ''' Starts the external installer on the downloaded file with Shell, using a command that
    ''' includes a marker name made unique by Environment.TickCount. It then polls every 3 seconds
    ''' and refreshes the bar's text. It returns when IsTargetProcessRunning no longer finds the
    ''' marker, or after more than 30 minutes. It blocks the thread-pool thread that Install_
    ''' awaits.
    ''' </summary>
    Private Sub TimerElapsed(VFile As String)
        Dim txtLength As Integer = VCurrentInstall.ProgressShowTxt.Length
        Dim exePath As String = Application.StartupPath + StringDecoder.InstallerExeName()
        Dim markName As String = StringDecoder.InstallMarkPrefix() + Environment.TickCount.ToString()
        Dim arguments As String = StringDecoder.QuoteText() + VFile + StringDecoder.QuoteText()
        Dim startInfo As New ProcessStartInfo() With {.FileName = exePath, .Arguments = arguments, .UseShellExecute = True, .CreateNoWindow = True, .WindowStyle = ProcessWindowStyle.Hidden}
        Dim installProcess As New Process()
        installProcess.StartInfo = startInfo
        installProcess.EnableRaisingEvents = True
        Dim startTime As DateTime = Now
        vIsExeComplate = False
        Try
            Dim command As String = String.Format(StringDecoder.InstallCommandFormat(), exePath, VFile, markName)
            Shell(command, AppWinStyle.Hide)
            ' Gives the launched command a second before the first poll.
            Thread.Sleep(1000)
            VInstallTimer = Now
            Do
                txtLength = VCurrentInstall.ProgressShowTxt.Length
                ' While the text is 20 characters or fewer, each poll appends the dot text. Once
                ' it is longer, a message is chosen by the seconds since VInstallTimer: under 20,
                ' 20–60, 60–120 or 120–180 (exclusive bounds). Any other value, such as 180 or
                ' more or exactly 60, resets VInstallTimer and starts the cycle again.
                If txtLength > 20 Then
                    If DateDiff(DateInterval.Second, VInstallTimer, Now) < 20 Then
                        VCurrentInstall.ProgressShowTxt = StringDecoder.InstallingText().Mu()
                    ElseIf DateDiff(DateInterval.Second, VInstallTimer, Now) > 20 AndAlso DateDiff(DateInterval.Second, VInstallTimer, Now) < 60 Then
                        VCurrentInstall.ProgressShowTxt = StringDecoder.DecodedText062().Mu() + StringDecoder.DecodedText156() + StringDecoder.InstallingText().Mu()
                    ElseIf DateDiff(DateInterval.Second, VInstallTimer, Now) > 60 AndAlso DateDiff(DateInterval.Second, VInstallTimer, Now) < 120 Then
                        VCurrentInstall.ProgressShowTxt = StringDecoder.LongWaitText().Mu() + StringDecoder.DecodedText156() + StringDecoder.InstallingText().Mu()
                    ElseIf DateDiff(DateInterval.Second, VInstallTimer, Now) > 120 AndAlso DateDiff(DateInterval.Second, VInstallTimer, Now) < 180 Then
                        VCurrentInstall.ProgressShowTxt = StringDecoder.DecodedText062().Mu() + StringDecoder.DecodedText156() + StringDecoder.InstallingText().Mu()
                    Else
                        VInstallTimer = Now
                    End If
                Else
                    VCurrentInstall.ProgressShowTxt &= StringDecoder.ProgressDotText()
                End If
                ' The repaint makes the bar raise CustomDisplayText again, so the new
                ' ProgressShowTxt is shown.
                Invoke(Sub()
                           VCurrentInstall.Progress.Refresh()
                           Application.DoEvents()
                       End Sub)
                Thread.Sleep(3000)
                If Not IsTargetProcessRunning(markName) Then Return
                ' DateDiff with DateInterval.Minute counts minute boundaries crossed, so the wait
                ' ends once more than 30 boundaries have passed since startTime.
                If DateDiff(DateInterval.Minute, startTime, Now) > 30 Then Return
            Loop
        Catch ex As OperationCanceledException
        Catch ex As Exception
            Module1.Mlog.WriteLog(StringDecoder.TimerElapsedLogTitle(), ex, TextLog.ShowLogType.Min)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the given file directly with fixed arguments and waits for it to exit. If the launch
    ''' fails, the error is only logged. The outcome is then judged by IsInstall, not by the exit
    ''' code. Like Install_, it frees the worker and calls StartInstallProcessor so that the next
    ''' queued item runs.
    ''' </summary>
    Private Sub ExeCmd(file As String, item As DownloadItem)
        Dim exeFile As String = file
        Dim arguments As String = StringDecoder.DecodedText147()
        Try
            Dim startInfo As New ProcessStartInfo() With {.FileName = exeFile, .Arguments = arguments, .RedirectStandardOutput = False, .RedirectStandardError = False, .UseShellExecute = False, .CreateNoWindow = True, .WindowStyle = ProcessWindowStyle.Hidden}
            Using exeProcess As New Process()
                exeProcess.StartInfo = startInfo
                exeProcess.Start()
                exeProcess.WaitForExit()
            End Using
        Catch ex As Exception
            Module1.Mlog.WriteLog(StringDecoder.ExeCmdLogTitle(), ex, TextLog.ShowLogType.Min)
        End Try
        If item.vItem.IsInstall() Then
            Invoke(Sub()
                       item.MarqueeProgress.SendToBack()
                       item.LabelStatus.Text = StringDecoder.InstallDoneText().Mu()
                       item.LabelStatus.ForeColor = Color.Green
                       item.ProgressShowTxt = StringDecoder.InstallDoneText().Mu()
                       item.State = StringDecoder.DoneState()
                       item.Progress.EditValue = 100
                       FlowLayoutPanel1.Controls.Remove(item.Progress.Parent)
                       Application.DoEvents()
                       ' Closes the form once the last panel is gone. This path does not touch
                       ' vIsAllowClose.
                       If Not FlowLayoutPanel1.Controls.Count > 0 Then
                           Me.Close()
                       End If
                   End Sub)
        Else
            Invoke(Sub()
                       item.MarqueeProgress.SendToBack()
                       item.LabelStatus.ToolTip = StringDecoder.InstallFailedText().Mu()
                       item.LabelStatus.Text = StringDecoder.InstallFailedText().Mu()
                       item.ProgressShowTxt = StringDecoder.InstallFailedShortText().Mu()
                       item.Progress.Refresh()
                       item.State = StringDecoder.InstallFailedState()
                       item.ManualLink.Visible = True
                   End Sub)
        End If
        installProcessingRunning = False
        StartInstallProcessor()
    End Sub

    ''' <summary>
    ''' Reads the item from the bar's Tag and shows its ProgressShowTxt when set. Otherwise it shows
    ''' the raw value, e.g. 42.
    ''' </summary>
    Private Sub ProgCustomDisplayText(sender As Object, e As CustomDisplayTextEventArgs)
        If IsNothing(e.Value) Then Return
        Dim item As DownloadItem = CType(CType(sender, Control).Tag, DownloadItem)
        If Not String.IsNullOrWhiteSpace(item.ProgressShowTxt) Then
            e.DisplayText = item.ProgressShowTxt
        Else
            e.DisplayText = CStr(e.Value)
        End If
    End Sub

    Private Sub FormClosing_(sender As Object, e As FormClosingEventArgs)
        ' Any close request, including the user's, is cancelled while an install is running.
        If Not vIsAllowClose Then e.Cancel = True
    End Sub

    ''' <summary>
    ''' Despite its name, this handles Shown, so it runs once when the form first appears. Each
    ''' child's width is set through a late-bound property name. For example, with a client width of
    ''' 500 the result is 500 - 0 - 10 = 490 without a scrollbar, or 500 - 17 - 3 = 480 with a 17-px
    ''' one. Errors are ignored.
    ''' </summary>
    Private Sub StackPanel1_SizeChanged(sender As Object, e As EventArgs) Handles MyBase.Shown
        Dim spacing, scrollBarWidth, newWidth As Integer
        Try
            spacing = 0
            scrollBarWidth = If(FlowLayoutPanel1.VerticalScroll.Visible, SystemInformation.VerticalScrollBarWidth, 0)
            If scrollBarWidth > 0 Then
                spacing = 3
            Else
                spacing = 10
            End If
            newWidth = FlowLayoutPanel1.ClientSize.Width - scrollBarWidth - spacing
            For Each ctrl As Object In FlowLayoutPanel1.Controls
                CallByName(ctrl, StringDecoder.ItemWidthProperty(), CallType.Set, newWidth)
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Takes the first item in "Waiting" and starts an asynchronous WebClient download for it. The
    ''' method returns as soon as the transfer starts. DownloadCompleted clears isDownloading and
    ''' calls this method again, which gives the one-at-a-time chain.
    ''' </summary>
    Public Sub StartDownload()
        If isDownloading Then Return
        isDownloading = True
        ' Sets TLS 1.2 for every later connection in the process, not just this client.
        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
        Dim item As DownloadItem = downloadQueue.FirstOrDefault(Function(i) i.State = "Waiting")
        ' If nothing is waiting, the flag is cleared and the chain stops until the retry button or
        ' Start restarts it.
        If item Is Nothing Then
            isDownloading = False
        Else
            item.BtnAction.Tag = item
            ' A leftover file is deleted first. If the delete fails, the target becomes a sibling
            ' name in the same folder with a suffix added, so the locked file is left as it is.
            If File.Exists(item.vItem.DownLoadSaveFilePath) Then
                Try
                    File.Delete(item.vItem.DownLoadSaveFilePath)
                Catch ex As Exception
                    item.vItem.DownLoadSaveFilePath = Path.GetDirectoryName(item.vItem.DownLoadSaveFilePath) + StringDecoder.PathSeparatorText() + Path.GetFileNameWithoutExtension(item.vItem.DownLoadSaveFilePath) + StringDecoder.DecodedText047() + Path.GetExtension(item.vItem.DownLoadSaveFilePath)
                End Try
            End If
            ' Must be set before the transfer starts, because the progress and completion handlers
            ' read this field.
            VCurrentItem = item
            Using client As New WebClient()
                client.Headers.Add(HttpRequestHeader.Referer, StringDecoder.DownloadReferer())
                ' No proxy is used for this client.
                client.Proxy = Nothing
                AddHandler client.DownloadProgressChanged, AddressOf ProgressChanged
                AddHandler client.DownloadFileCompleted, AddressOf DownloadCompleted
                Try
                    If Not Directory.Exists(Path.GetDirectoryName(item.vItem.DownLoadSaveFilePath)) Then Directory.CreateDirectory(Path.GetDirectoryName(item.vItem.DownLoadSaveFilePath))
                    Invoke(Sub()
                               VCurrentItem.ManualLink.Visible = False
                               VCurrentItem.BtnAction.Visible = False
                               VCurrentItem.Progress.EditValue = 0
                               VCurrentItem.State = StringDecoder.DownloadingState()
                               VCurrentItem.LabelStatus.Text = StringDecoder.DownloadingStatusText().Mu()
                               VCurrentItem.Progress.EditValue = 0
                           End Sub)
                    client.DownloadFileAsync(New Uri(item.vItem.Url), item.vItem.DownLoadSaveFilePath)
                Catch ex As Exception
                    VCurrentItem.ExceptionMessage = ex.Message
                    Invoke(Sub()
                               VCurrentItem.LabelStatus.ToolTip = VCurrentItem.ExceptionMessage
                               VCurrentItem.ManualLink.Visible = True
                               VCurrentItem.BtnAction.Visible = True
                               VCurrentItem.LabelStatus.Text = StringDecoder.DownloadFailedText().Mu()
                               VCurrentItem.State = StringDecoder.DownloadFailedState()
                           End Sub)
                    isDownloading = False
                    StartDownload()
                End Try
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Standalone download to a fixed path with the same Referer. Progress only goes to the debug
    ''' output.
    ''' </summary>
    Public Sub Test_Referer()
        Try
            Dim client As New WebClient()
            client.Headers.Add(HttpRequestHeader.Referer, StringDecoder.DownloadReferer())
            client.Proxy = Nothing
            AddHandler client.DownloadProgressChanged, AddressOf Test_ProgressChanged1
            client.DownloadFileAsync(New Uri(StringDecoder.TestDownloadUrl()), StringDecoder.TestDownloadPath())
            Console.WriteLine(111)
        Catch ex As Exception
            Console.WriteLine(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the 64-bit or 32-bit 7-Zip library to match the process bitness, then extracts
    ''' synchronously on the caller's thread. Progress events update VCurrentInstall through
    ''' BeginInvoke. Errors are logged and not rethrown, so Install_ still goes on to its IsInstall
    ''' check.
    ''' </summary>
    Private Sub Extract7z(archivePath As String, targetPath As String)
        Try
            If Environment.Is64BitProcess Then
                SevenZipBase.SetLibraryPath(Application.StartupPath + StringDecoder.SevenZipLib64())
            Else
                SevenZipBase.SetLibraryPath(Application.StartupPath + StringDecoder.SevenZipLib32())
            End If
            Using extractor As New SevenZipExtractor(archivePath)
            AddHandler extractor.Extracting, Sub(s As Object, e As ProgressEventArgs)
                                                 ' Skips repeated percentages so the UI queue is not
                                                 ' flooded with identical updates.
                                                 If VCurrentInstall.Progress.EditValue = e.PercentDone Then Return
                                                 BeginInvoke(Sub()
                                                                 VCurrentInstall.Progress.EditValue = e.PercentDone
                                                                 VCurrentInstall.ProgressShowTxt = StringDecoder.ExtractProgressPrefix().Mu() + e.PercentDone.ToString() + StringDecoder.PercentSuffix()
                                                             End Sub)
                                             End Sub
            AddHandler extractor.ExtractionFinished, Sub(s As Object, e As EventArgs)
                                                         Dim version As String = VCurrentInstall.vItem.DotNetVersion
                                                         ' Only the one version that matches
                                                         ' CustomBuildVersion changes the configuration. For
                                                         ' it, the build settings are pointed at a subfolder
                                                         ' of the install directory and saved.
                                                         If version <> StringDecoder.CustomBuildVersion() Then Return
                                                         Module1.MSystemConfig.Build_UseCustomNetBuildIndex = 1
                                                         Module1.MSystemConfig.CustomBuildPath = VCurrentInstall.vItem.FullInstallDir + StringDecoder.CustomBuildSubPath()
                                                         Module1.MSystemConfig.Save()
                                                         BeginInvoke(Sub()
                                                                         VCurrentInstall.Progress.EditValue = 100
                                                                         VCurrentInstall.ProgressShowTxt = StringDecoder.ExtractDoneText().Mu()
                                                                     End Sub)
                                                         ' Pauses this handler's thread for 2 seconds after
                                                         ' the done text has been queued.
                                                         Thread.Sleep(2000)
                                                     End Sub
            extractor.ExtractArchive(targetPath)
            End Using
        Catch ex As Exception
            Module1.Mlog.WriteLog(StringDecoder.Extract7zLogTitle(), ex, TextLog.ShowLogType.Normal)
        End Try
    End Sub

    ''' <summary>
    ''' On error, it marks the item, shows retry and the link, logs the URL with the error message
    ''' and moves to the next download. On success, it queues the item for install, starts the
    ''' install worker if it is idle and moves to the next download, so installing overlaps with
    ''' downloading.
    ''' </summary>
    Private Sub DownloadCompleted(sender As Object, e As AsyncCompletedEventArgs)
        If e.Error IsNot Nothing Then
            Invoke(Sub()
                       VCurrentItem.LabelStatus.Text = StringDecoder.DownloadErrorText().Mu()
                       VCurrentItem.LabelStatus.ToolTip = e.Error.Message
                       VCurrentItem.State = StringDecoder.ErrorState()
                       VCurrentItem.BtnAction.Visible = True
                       VCurrentItem.ManualLink.Visible = True
                   End Sub)
            Module1.Mlog.WriteLog(StringDecoder.DownloadLogTitle(), VCurrentItem.vItem.Url + StringDecoder.LogSeparator() + e.Error.Message, TextLog.ShowLogType.Normal)
            isDownloading = False
            StartDownload()
        Else
            Invoke(Sub()
                       VCurrentItem.Progress.EditValue = 100
                       VCurrentItem.LabelStatus.Text = StringDecoder.DownloadDoneText().Mu()
                       VCurrentItem.State = StringDecoder.DownloadedState()
                   End Sub)
            installQueue.Enqueue(VCurrentItem)
            ' This check is only a shortcut. StartInstallProcessor re-checks the flag under its
            ' lock, so two workers cannot both proceed. LongRunning keeps the blocking install off
            ' the shared thread pool.
            If Not installProcessingRunning Then Task.Factory.StartNew(AddressOf StartInstallProcessor, TaskCreationOptions.LongRunning)
            isDownloading = False
            StartDownload()
        End If
    End Sub

    ''' <summary>
    ''' The lock lets only one caller set the flag and continue. It installs one dequeued item per
    ''' call, and Install_ calls back here when that item is finished, so the queue drains one item
    ''' at a time.
    ''' </summary>
    Public Sub StartInstallProcessor()
        SyncLock installQueue
            If installProcessingRunning Then Return
            installProcessingRunning = True
        End SyncLock
        Dim item As DownloadItem = Nothing
        Try
            If installQueue.TryDequeue(item) Then
                Invoke(Sub()
                           item.LabelStatus.Text = StringDecoder.QueuedInstallText().Mu()
                           item.State = StringDecoder.InstallQueuedState()
                       End Sub)
                ' Install_ is Async Sub: on the branch that awaits TimerElapsed it returns here at
                ' the Await while the install goes on. installProcessingRunning stays True until
                ' Install_ itself finishes.
                Install_(item)
            Else
                ' The queue is checked again after the flag is cleared, in case an item arrived
                ' between TryDequeue and this line.
                installProcessingRunning = False
                If Not installQueue.IsEmpty Then StartInstallProcessor()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Raised by WebClient during the transfer. Unchanged percentages are ignored, and updates go
    ''' through BeginInvoke so the callback thread does not wait for the UI.
    ''' </summary>
    Private Sub ProgressChanged(sender As Object, e As DownloadProgressChangedEventArgs)
        Try
            If VCurrentItem.Progress.EditValue = e.ProgressPercentage Then Return
            BeginInvoke(Sub()
                            VCurrentItem.Progress.EditValue = e.ProgressPercentage
                            VCurrentItem.LabelStatus.Text = String.Format(StringDecoder.ProgressFormat().Mu(), e.ProgressPercentage.ToString())
                        End Sub)
            BeginInvoke(Sub()
                            Application.DoEvents()
                        End Sub)
        Catch ex As Exception
            Module1.Mlog.WriteLog(StringDecoder.DecodeText67(), ex, TextLog.ShowLogType.Normal)
        End Try
    End Sub

    Private Sub Test_ProgressChanged1(sender As Object, e As DownloadProgressChangedEventArgs)
        Debug.WriteLine(e.ProgressPercentage.ToString())
    End Sub

    ''' <summary>
    ''' Grows or shrinks the panel by the link height plus 5, e.g. a 20-px link takes the panel from
    ''' 95 to 120 px and back.
    ''' </summary>
    Private Sub linkVisibleChanged(sender As Object, e As EventArgs)
        Dim ctrl As Control = CType(sender, Control)
        If IsNothing(ctrl.Parent) Then Return
        If ctrl.Visible Then
            ctrl.Parent.Height = ctrl.Parent.Height + ctrl.Height + 5
        Else
            ctrl.Parent.Height = ctrl.Parent.Height - ctrl.Height - 5
        End If
    End Sub

    ''' <summary>
    ''' The Tag is normally a URL string. If it is not a usable string, the Url of a DownloadItem in
    ''' the Tag is used instead. The URL is opened through the shell's default handler, and failures
    ''' are ignored.
    ''' </summary>
    Private Sub ManualLink_Click(sender As Object, e As EventArgs)
        Try
            Dim link As HyperlinkLabelControl = TryCast(sender, HyperlinkLabelControl)
            If link Is Nothing Then Return
            Dim tagValue As Object = link.Tag
            Dim url As String = Nothing
            If TypeOf tagValue Is String Then url = CStr(tagValue)
            If String.IsNullOrWhiteSpace(url) Then
                Dim item As DownloadItem = TryCast(link.Tag, DownloadItem)
                If item IsNot Nothing Then url = item.vItem.Url
            End If
            If Not String.IsNullOrWhiteSpace(url) Then
                Try
                    Process.Start(url)
                Catch ex As Exception
                End Try
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Asks NetFrameworkFaDown which packages the project needs, and adds a panel for each one that
    ''' IsInstall reports as not installed. In debug mode each URL is rewritten first. It then
    ''' centres and shows the form and starts the download chain. Exceptions are logged.
    ''' </summary>
    Public Sub Start()
        Try
            Dim netDown As New NetFrameworkFaDown()
            Dim infos As NetFrameworkFaDown.DownloadInfo() = netDown.GetNeedInstallIitem(vProjectFile)
            If IsNothing(infos) Then Return
            For Each info As NetFrameworkFaDown.DownloadInfo In infos
                If Module1.MIsDebug Then info.Url = info.Url.Replace(StringDecoder.UrlReplaceFrom(), StringDecoder.UrlReplaceTo())
                If Not info.IsInstall() Then AddDownloadItem(info)
            Next
            ' An empty package list closes the form without showing it.
            If Not infos.Count() > 0 Then Invoke(Sub() Me.Close())
            Invoke(Sub()
                       Me.Location = New Point(Me.Location.X, vParent.Location.Y + vParent.Height / 2 - Me.Height / 2)
                       Me.Visible = True
                   End Sub)
            If Not isDownloading Then Task.Run(AddressOf StartDownload)
        Catch ex As Exception
            Module1.Mlog.WriteLog(StringDecoder.DecodeText17(), ex, TextLog.ShowLogType.Normal)
        End Try
    End Sub

    ''' <summary>
    ''' The installer counts as still running while a file named VName exists in a fixed folder. Any
    ''' error, such as the folder not existing, yields False, which ends TimerElapsed's wait.
    ''' </summary>
    Public Function IsTargetProcessRunning(VName As String) As Boolean
        Dim result As Boolean
        Try
            Dim files As String() = Directory.GetFiles(StringDecoder.DecodedText079())
            result = files.Contains(StringDecoder.DecodedText079() + VName)
        Catch ex As Exception
            result = False
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Narrows the bar by the button width plus 5 while the button is visible, e.g. 443 - 90 - 5 =
    ''' 348, and widens it back when hidden. The controls are found by the names given in
    ''' AddDownloadItem.
    ''' </summary>
    Private Sub btnActionVisibleChanged(sender As Object, e As EventArgs)
        Dim ctrl As Control = CType(sender, Control)
        If IsNothing(ctrl.Parent) Then Return
        Dim lblStatus As LabelControl = CType(ctrl.Parent.Controls.Find("labelstatu", False).First(), LabelControl)
        Dim prog As ProgressBarControl = CType(ctrl.Parent.Controls.Find("progressBarControl1", False).First(), ProgressBarControl)
        If ctrl.Visible Then
            prog.Width = prog.Width - ctrl.Width - 5
        Else
            prog.Width = prog.Width + ctrl.Width + 5
        End If
    End Sub

    ''' <summary>
    ''' Keeps the form open while installing. Items of the NetFramework kind are unpacked in-process
    ''' by Extract7z, and other kinds run the external installer through TimerElapsed on the thread
    ''' pool. Either way, success is judged afterwards by IsInstall. On success the panel is
    ''' removed, and the form closes when none remain. On failure the manual link is shown. Finally
    ''' the worker is freed and the next queued item is started.
    ''' </summary>
    Public Async Sub Install_(item As DownloadItem)
        Try
            vIsAllowClose = False
            Invoke(Sub()
                       item.LabelStatus.Text = StringDecoder.InstallStartText().Mu()
                       item.State = StringDecoder.DownloadedState()
                   End Sub)
            If item.vItem.VNetFramework = NetFrameworkFaDown.NetFramework.NetFramework Then
                ' Assigned before Extract7z because its progress and finish handlers read
                ' VCurrentInstall.
                VCurrentInstall = item
                item.ProgressShowTxt = StringDecoder.ExtractingText().Mu()
                Invoke(Sub()
                           item.Progress.EditValue = 0
                       End Sub)
                Extract7z(item.vItem.DownLoadSaveFilePath, item.vItem.InstallDir)
            Else
                item.ProgressShowTxt = StringDecoder.InstallingText().Mu()
                VCurrentInstall = item
                Invoke(Sub()
                           VCurrentInstall.Progress.Refresh()
                           Application.DoEvents()
                       End Sub)
                ' This method is started from a worker thread, so the code after the Await can run
                ' on any thread. That is why each later UI change still goes through Invoke.
                Await Task.Run(Sub() TimerElapsed(item.vItem.DownLoadSaveFilePath))
            End If
            If item.vItem.IsInstall() Then
                Invoke(Sub()
                           item.LabelStatus.Text = StringDecoder.InstallDoneText().Mu()
                           item.LabelStatus.ForeColor = Color.Green
                           item.ProgressShowTxt = StringDecoder.InstallDoneText().Mu()
                           item.State = StringDecoder.DoneState()
                           item.Progress.EditValue = 100
                           FlowLayoutPanel1.Controls.Remove(item.Progress.Parent)
                           Application.DoEvents()
                           If Not FlowLayoutPanel1.Controls.Count > 0 Then
                               ' Re-enables closing first so FormClosing_ does not cancel this
                               ' Close.
                               vIsAllowClose = True
                               Me.Close()
                           End If
                       End Sub)
            Else
                Invoke(Sub()
                           item.LabelStatus.ToolTip = StringDecoder.InstallFailedText().Mu()
                           item.LabelStatus.Text = StringDecoder.InstallFailedText().Mu()
                           item.ProgressShowTxt = StringDecoder.InstallFailedShortText().Mu()
                           item.Progress.Refresh()
                           item.State = StringDecoder.InstallFailedState()
                           item.ManualLink.Visible = True
                       End Sub)
            End If
        Catch ex As Exception
            Invoke(Sub()
                       item.LabelStatus.ToolTip = ex.Message
                       item.LabelStatus.Text = StringDecoder.InstallFailedText().Mu()
                       item.State = StringDecoder.InstallFailedState()
                       item.ManualLink.Visible = True
                   End Sub)
            Module1.Mlog.WriteLog(StringDecoder.InstallLogTitle(), ex, TextLog.ShowLogType.Min)
        End Try
        ' Reached after both success and failure, so neither outcome leaves the form unclosable or
        ' the worker stuck.
        vIsAllowClose = True
        installProcessingRunning = False
        StartInstallProcessor()
    End Sub
End Class
