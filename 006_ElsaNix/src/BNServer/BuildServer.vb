' Runs one build job by hosting a net.tcp WCF service in this process and launching a helper
' program that connects back to it and reports progress. Strat fills the job's WorkConfigItem from
' the global settings, ends any earlier run, arms a timeout timer and calls CoreFrameWorkHandler.
' That method picks a free port, opens the host, writes the build-tool settings through SetMsbuild
' and starts the helper under dotnet. Reports raised by the hosted IServerMan arrive at
' OpertionInfo, which resets the timeout, gathers files into ProjectInfo, stores form and backup
' data and passes the message on to InfoEvent. Close kills the recorded helper processes and
' closes the host; it runs after a final message, after 50 seconds without a report, and before
' every new start.
Imports System.ServiceModel
Imports MultiLangDll
Imports NetConfig
Imports ElsaNix.BNServer.IServer
Imports ElsaNix.Qt.Computer
Imports ElsaNix.Qt.Config
Imports ElsaNix.Qt.Config.TextLog


Imports System.ServiceModel.Description


Namespace BNServer
    Partial Public Class BuildServer
        Enum WorkFramework_
            None = 0
            NetFramework = 1
            NetCore = 2
        End Enum
        ''' <summary>
        ''' Set to NetFramework by the constructor; nothing in this class changes it afterwards.
        ''' </summary>
        Public VCurrentFrameWork As WorkFramework_
        Public VServicehost As ServiceHost = Nothing
        ''' <summary>
        ''' Filled by OpertionInfo in Dll and ProjectInfo mode; InitConfigSet reads the copy on the
        ''' shared MBuildServer instance instead.
        ''' </summary>
        Public ProjectInfo As BaseProjectInfo = Nothing
        Public vDevSession As DevExpress.Xpo.Session = Nothing
        Public VIsNetBuildLoad As Boolean = False
        Public VCodeAppExecutePath As String = String.Empty
        Private VOutTtime As System.Timers.Timer = Nothing

        ''' <summary>
        ''' Lock object that guards VRunProgressIdList between the launch in CoreFrameWorkHandler
        ''' and the kill loop that Close starts on another thread.
        ''' </summary>
        Public VIsEnd As New Object
        ''' <summary>
        ''' Time of the last report; vElapsed measures the silence from this value.
        ''' </summary>
        Private VOutTimerDate As Date = Now

        Private Vkll64 As String = IO.Path.GetDirectoryName(Application.ExecutablePath) & "\BNNet\BNNet\bin\Debug\Klogger64.exe"
        Public VWorkConfig As WorkConfigItem = Nothing
        ''' <summary>
        ''' Runs about once a second on a thread-pool thread. After more than 50 seconds without a
        ''' report it disposes and clears the timer, so the next Strat builds a fresh one. It then
        ''' closes the run and reports a RunInfo timeout, which makes OpertionInfo schedule another
        ''' Close a second later.
        ''' </summary>
        Private Sub vElapsed(sender As Object, e As System.Timers.ElapsedEventArgs)
            If DateDiff(DateInterval.Second, VOutTimerDate, Now) > 50 Then
                VOutTtime.Stop()
                VOutTtime.Dispose()
                VOutTtime = Nothing
                Close()
                OpertionInfo(InfoType.RunInfo, "运行超时.".Mu())
            End If
        End Sub
        ''' <summary>
        ''' Copies the global settings into the job config before a run starts. Three cases get
        ''' fallbacks: a blank content regex takes the default one, and a blank show-language value
        ''' takes the first entry of LangGenLang ("a,b" gives "a"). The language-dll paths and
        ''' framework version are set only when MBuildServer already has a ProjectInfo.
        ''' </summary>
        Private Sub InitConfigSet(ByRef WorkConfig As WorkConfigItem)
            WorkConfig.IsDebug = MIsDebug
            ' 处理会话: any job may report forms (AddItem), which WindowsLocationInfo stores in its database.
            WindowsLocationInfo.GetIniSession()
            WorkConfig.ProjectType = MConfig.ProjectType
            WorkConfig.ProjectLang = MConfig.ProjectLang
            WorkConfig.IsWriteLog = MSystemConfig.SaveRunInfoLogFile
            WorkConfig.LogSaveDir = IO.Path.GetDirectoryName(System.Windows.Forms.Application.ExecutablePath) & "\Log"
            WorkConfig.LogSaveType = MConfig.LogSaveType
            WorkConfig.FileCodeScan_NewRowStr = MConfig.FileCodeScan_NewRowStr
            WorkConfig.ProjectSyn_IsEanbleWpfMuAdd = MConfig.ProjectSyn_IsEanbleWpfMuAdd
            WorkConfig.ProjectSyn_IsEanbleWpfMuContentGet = MConfig.ProjectSyn_IsEanbleWpfMuContentGet
            WorkConfig.ScanCustom_WpfResourcesPath = MConfig.GetLangDirPath() & "\" & MConfig.ScanCustom_WpfResourcesName & ".xaml"
            WorkConfig.Project_ContentRegex = MConfig.Project_ContentRegex
            If String.IsNullOrWhiteSpace(WorkConfig.Project_ContentRegex) Then
                WorkConfig.Project_ContentRegex = BaseCommon.GetDefaultLangRegexStr()
            End If
            WorkConfig.ProjectSyn_IsSetShowLoang = MConfig.ProjectSyn_IsSetShowLoang
            WorkConfig.ProjectSyn_IsSetShowLoangValue = MConfig.ProjectSyn_IsSetShowLoangValue
            If String.IsNullOrWhiteSpace(WorkConfig.ProjectSyn_IsSetShowLoangValue) Then
                WorkConfig.ProjectSyn_IsSetShowLoangValue = MConfig.LangGenLang.Split(",")(0)
            End If
            WorkConfig.ProjectSyn_IsAddLandDll = MConfig.ProjectSyn_IsAddLandDll
            WorkConfig.ProjectSyn_IsAutoEnabledFormLoaclizable = MConfig.ProjectSyn_IsAutoEnabledFormLoaclizable
            WorkConfig.ProjectSyn_IsAddAppNamespace = MConfig.ProjectSyn_IsAddAppNamespace
            WorkConfig.ProjectSyn_IsAddLangAttr = MConfig.ProjectSyn_IsAddLangAttr
            WorkConfig.ProjectSyn_IsAddLangMu = MConfig.ProjectSyn_IsAddLangMu
            WorkConfig.MuLangAppName = MTitle
            WorkConfig.MuLangAppVersion = MVersion
            WorkConfig.Bak_UserApplicationDataBak = MConfig.Bak_UserApplicationDataBak
            If Not IsNothing(MBuildServer.ProjectInfo) Then
                WorkConfig.BaseProjectLangDllPath = TaskCommon.GetLangDllPath(MBuildServer.ProjectInfo.TargetFrameworkVersion)
                WorkConfig.BaseProjectLangWpfDllPath = TaskCommon.GetLangDllPath(MBuildServer.ProjectInfo.TargetFrameworkVersion, True)
                WorkConfig.ProjectTargetFrameworkVersion = MBuildServer.ProjectInfo.TargetFrameworkVersion
            End If


            ' The NetCore flag is only set here and never cleared, so a config object reused for a
            ' Framework project keeps an earlier True.
            If NetFrameworkFaDown.GetKindForProject(WorkConfig.BaseProjectFilePath) = NetFrameworkFaDown.NetFramework.NetCore Then
                WorkConfig.ProjectIsNetCore = True
            End If
        End Sub


        ''' <summary>
        ''' This points the bundled build helpers at a build tool. BN.exe gets the .NET Framework
        ''' setting, and the helper's Set.xml and Klogger64.exe both get the same .NET Core setting. Any
        ''' exception is only logged and the start goes on.
        ''' </summary>
        Shared Sub SetMsbuild()
            Try
                Dim VVsPath As String = String.Empty
                VVsPath = IO.Path.GetDirectoryName(Application.ExecutablePath) & "\BNNet\BNNet\bin\Debug\BN.exe"
                ' Index 0 keeps the Visual Studio version from the settings; any other index
                ' points BN.exe at the folder of the custom build tool.
                If MSystemConfig.Build_UseCustomNetBuildIndex = 0 Then
                    NetConfig.SetMsBuild.SetFrameworkBuild(VVsPath, False, MSystemConfig.VS_VisualStudioVersuibValue)
                Else
                    NetConfig.SetMsBuild.SetFrameworkBuild(VVsPath, True, "Build", IO.Path.GetDirectoryName(MSystemConfig.CustomBuildPath), StringDecoder.DecodeText25())
                End If

                Dim VVsDotnet_Path As String = IO.Path.GetDirectoryName(Application.ExecutablePath) & "\BNNet\BNNet\bin\Debug\Klogger64.exe"
                VVsPath = IO.Path.GetDirectoryName(Application.ExecutablePath) & "\BNNet\BNNet\bin\x64\Debug\Set.xml"
                If MSystemConfig.Build_UseCustomNetCoreBuildindex = 0 Then
                    ' A setting that is empty or not all digits starts automatic detection.
                    If Not System.Text.RegularExpressions.Regex.IsMatch(MSystemConfig.VS_DotNetVersionValue, "^[0-9]+$") Then
                        ' 10 is the target used when the project is not a .NET Core project;
                        ' otherwise the project's own target version replaces it.
                        Dim VTarget As Integer = 10
                        If NetFrameworkFaDown.GetKindForProject(MConfig.GetProjectConfigFilePath) = NetFrameworkFaDown.NetFramework.NetCore Then
                            VTarget = NetFrameworkFaDown.GetDotNetProjectTargetFrameworkVersion(MConfig.GetProjectConfigFilePath)
                        End If

                        If Not IsNothing(VTarget) Then
                            ' Asks for the highest installed SDK of that target. When one is found
                            ' it is written to both files and the method ends; otherwise the
                            ' newest SDK overall is used below.
                            Dim v As String = BaseSdkTool.GetSdkMajorMax(VTarget)
                            If Not IsNothing(v) Then
                                NetConfig.SetMsBuild.SetFrameworkBuild(VVsPath, False, v)
                                NetConfig.SetMsBuild.SetFrameworkBuild(VVsDotnet_Path, False, v)
                                Mlog.WriteLog("自动获取目标项目dotnetSDK匹配版本：".Mu() & v, TextLog.ShowLogType.Normal)
                                Return
                            End If
                        End If

                        Dim VMax As String = BaseSdkTool.GetMaxSdkVersion()
                        NetConfig.SetMsBuild.SetFrameworkBuild(VVsPath, False, VMax)
                        NetConfig.SetMsBuild.SetFrameworkBuild(VVsDotnet_Path, False, VMax)
                        Mlog.WriteLog("自动获取最新版本的dotnetSDK：".Mu() & VMax, TextLog.ShowLogType.Normal)
                        Return
                    End If
                    ' An all-digit setting, for example "8", is written unchanged to both files.
                    NetConfig.SetMsBuild.SetFrameworkBuild(VVsPath, False, MSystemConfig.VS_DotNetVersionValue)
                    NetConfig.SetMsBuild.SetFrameworkBuild(VVsDotnet_Path, False, MSystemConfig.VS_DotNetVersionValue)
                Else
                    ' Both files get the custom path's folder and that folder's own name: for
                    ' ...\tools\sdkA\dotnet.exe these are ...\tools\sdkA and sdkA.
                    NetConfig.SetMsBuild.SetFrameworkBuild(VVsPath, True, "Build", IO.Path.GetDirectoryName(MSystemConfig.CustomNetCoreBuildPath), IO.Path.GetFileName(IO.Path.GetDirectoryName(MSystemConfig.CustomNetCoreBuildPath)))
                    NetConfig.SetMsBuild.SetFrameworkBuild(VVsDotnet_Path, True, "Build", IO.Path.GetDirectoryName(MSystemConfig.CustomNetCoreBuildPath), IO.Path.GetFileName(IO.Path.GetDirectoryName(MSystemConfig.CustomNetCoreBuildPath)))
                End If

            Catch ex As Exception
                Mlog.WriteLog("设置输出流出错.".Mu(), ex, TextLog.ShowLogType.Min)
            End Try
        End Sub
        ''' <summary>
        ''' Builds the service around one IServerMan instance that holds the job config, so every
        ''' helper call reaches that object, and its OpertionInofEvent is routed into OpertionInfo.
        ''' With VIsEnabledServiceSouces the host also publishes metadata over a MEX endpoint, and
        ''' the method returns once the host is open, without launching a helper.
        ''' </summary>
        Public Sub CoreFrameWorkHandler(Optional VIsEnabledServiceSouces As Boolean = False)
            Dim VIServerMan As New IServerMan(VWorkConfig)
            AddHandler VIServerMan.OpertionInofEvent, AddressOf OpertionInfo
            Mlog.WriteLog("开始创建process.", TextLog.ShowLogType.Normal)
            ' The name handed to the helper carries a free port; both ends build net.tcp://localhost:<name>/ConnService.
            Dim VServerName As String = GetNoUsePort().ToString() & "/NetService" & Environment.TickCount.ToString()
            Debug.WriteLine("net.tcp://localhost:" & VServerName)
            VServicehost = New ServiceHost(VIServerMan, New Uri() {New Uri("net.tcp://localhost:" & VServerName)})
            Dim VNetBindings As New ServiceModel.NetTcpBinding
            VNetBindings.Security.Mode = SecurityMode.None
            VServicehost.AddServiceEndpoint(GetType(BNServer.IServer.NetConn), VNetBindings, "ConnService")
            If VIsEnabledServiceSouces Then
                Dim smb As ServiceMetadataBehavior = VServicehost.Description.Behaviors.Find(Of ServiceMetadataBehavior)()
                If IsNothing(smb) Then
                    smb = New ServiceMetadataBehavior
                    VServicehost.Description.Behaviors.Add(smb)
                End If
                VServicehost.AddServiceEndpoint("IMetadataExchange", MetadataExchangeBindings.CreateMexTcpBinding(), "MEX")
            End If
            ' The build-tool files are written here, after the host is configured and before any
            ' helper process is started below.
            SetMsbuild()
            Dim VCurrentPath As String = IO.Path.GetDirectoryName(Application.ExecutablePath)
            Try
                ' Opened on a thread of its own: Mono's net.tcp listener leaves a TransactionScope on the opening thread,
                ' which would break every later database step there (SQLite connections enlist in it).
                System.Threading.Tasks.Task.Factory.StartNew(AddressOf VServicehost.Open, System.Threading.Tasks.TaskCreationOptions.LongRunning).Wait()
                Mlog.WriteLog("服务主机创建成功.", TextLog.ShowLogType.Normal)
                If VIsEnabledServiceSouces Then
                    Return
                End If
                Dim a As String = "NetServer.dll"
                Dim b As String = VCurrentPath & "\BNNet\BNNet\bin\x64\Debug\" & a
                ' Kept unquoted; the quoted copy built further down is used only on the command
                ' line.
                VCodeAppExecutePath = b '临时存一下，后面使用
                If IO.File.Exists(b) Then
                    Dim VBaseBJVersionFileName As String = BaseSdkTool.GetSDKFilePath("BaseNetj.Base.dll", True)
                    ' Cutting three characters leaves a trailing dot (X.dll.bak becomes X.dll.).
                    ' This does not matter, because only the folder of this path is used next.
                    If VBaseBJVersionFileName.ToLower.EndsWith(".bak") Then
                        VBaseBJVersionFileName = VBaseBJVersionFileName.Substring(0, VBaseBJVersionFileName.Length - 3)
                    End If
                    If String.IsNullOrWhiteSpace(VBaseBJVersionFileName) Then
                        OpertionInfo(InfoType.RunInfo, "无法找到组件".Mu() & "（".Mu() & VBaseBJVersionFileName & "）.".Mu())
                        Return
                    End If

                    ' The SDK folder's parent holds this machine's dotnet, which runs the helper's dll.
                    VBaseBJVersionFileName = IO.Path.Combine(IO.Path.GetDirectoryName(VBaseBJVersionFileName), If(IO.Path.DirectorySeparatorChar = "\"c, "dotnet.exe", "dotnet"))
                    ' The quotes keep a path with spaces as one argument, and the separators are
                    ' switched to the platform's own.
                    b = """" & b.Replace("\"c, IO.Path.DirectorySeparatorChar) & """"
                    Dim VconfigPath As String = VBaseBJVersionFileName
                    If Not IO.File.Exists(VBaseBJVersionFileName) Then
                        OpertionInfo(InfoType.RunInfo, "无法找到组件（".Mu() & VBaseBJVersionFileName & "）.".Mu())
                        Return
                    End If
                    Dim VString As String = QtLang.SysReadLang()
                    If a.ToLower.EndsWith(".dll") Then
                        Dim aa As New Process()
                        aa.StartInfo.FileName = VconfigPath
                        ' dotnet gets three quoted values in this order: the helper's dll, the
                        ' service name and the interface language (the helper's args 1 and 2).
                        aa.StartInfo.Arguments = b & " """ & VServerName.ToString() & """ """ & VString & """"
                        aa.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                        aa.StartInfo.UseShellExecute = False
                        aa.Start()
                        ' The id is added under the lock, so a kill loop running at the same time
                        ' sees the list either before or after the add.
                        SyncLock VIsEnd
                            VRunProgressIdList.Add(aa.Id)
                        End SyncLock
                    Else
                        Dim aa As New Process()
                        aa.StartInfo.FileName = b
                        aa.StartInfo.Arguments = """" & VServerName.ToString() & """ """ & VString & """"
                        aa.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                        aa.Start()
                        VRunProgressIdList.Add(aa.Id)
                    End If
                    Mlog.WriteLog("创建dll运行进程成功.", TextLog.ShowLogType.Normal)
                Else
                    OpertionInfo(InfoType.RunInfo, "无法找到组件（".Mu() & "\BNNet\BNNet\bin\x64\Debug\" & a & "）.".Mu())
                End If
            Catch ex As Exception
                ' Sent as RunInfo, so this failure also ends the run through the delayed Close in
                ' OpertionInfo.
                OpertionInfo(InfoType.RunInfo, "未能创建服务主机：".Mu() & ex.Message)
            End Try
        End Sub
        ''' <summary>
        ''' Every call first resets the timeout clock, so a helper that keeps reporting is never cut
        ''' off by vElapsed.
        ''' </summary>
        Public Sub OpertionInfo(OpertionToke As InfoType, Optional Vkey As String = "", Optional Vvalue As String = "", Optional Attr As String = "", Optional vOther() As String = Nothing)
            VOutTimerDate = Now
            If Not IsNothing(VWorkConfig) Then
                ' In Dll and ProjectInfo mode the reported files are collected into ProjectInfo,
                ' which is created on the first message.
                If VWorkConfig.Mode = WorkConfigMode.Dll OrElse VWorkConfig.Mode = WorkConfigMode.ProjectInfo Then
                    If IsNothing(ProjectInfo) Then
                        ProjectInfo = New BaseProjectInfo
                        Mlog.WriteLog("创建BaseProjectInfo实例.".Mu(), TextLog.ShowLogType.Normal)
                    End If
                    Select Case OpertionToke
                        Case InfoType.InputItemFile
                            Select Case Vkey
                                Case "InputItemFile"
                                    ' Vvalue and Attr are stored as one pair, while
                                    ' InputItemFileToDll keeps only Vvalue as a resx entry.
                                    ProjectInfo.VPropertyList.Add(New KeyValuePair(Of String, String)(Vvalue, Attr))

                                Case "InputItemFileToDll"
                                    ProjectInfo.VResxList.Add(Vvalue)
                            End Select
                            Mlog.WriteLog("BaseProjectInfo->添加项目：" & Vkey & "->" & Vvalue & "->" & Attr & "->" & StringExtensions.ArrayToStr(vOther, StringDecoder.DecodeText32()), TextLog.ShowLogType.AllLog)
                        Case InfoType.ProjectType
                            ' ProjectInfo is updated when the ProjectType message arrives, before
                            ' the same message ends the run further down.
                            ProjectInfo.UpdateInfo()
                            ProjectInfo = ProjectInfo
                    End Select
                    Application.DoEvents()
                End If
            End If
            Select Case OpertionToke
                Case InfoType.InputItemFile
                    Select Case Vkey
                        Case "FormCreateItem"
                            Select Case Vvalue
                                Case "AddItem"
                                    ' vOther must hold at least five entries here. This message
                                    ' returns early, so InfoEvent is not raised for it.
                                    WindowsLocationInfo.AddItem(vOther(0), vOther(1), vOther(2), vOther(3), vOther(4))
                                    Application.DoEvents()
                                    Exit Sub
                                Case "ProjectRunInfo"
                                    '设置名称空间 程序集名字
                                    Dim VNameSpace As String = vOther(0)
                                    Dim VAssemblyName As String = vOther(1)
                                    If Not (IsNothing(MConfig.DefaultNamespace) AndAlso IsNothing(MConfig.AssemblyName) AndAlso MConfig.DefaultNamespace = VNameSpace) OrElse MConfig.AssemblyName <> VAssemblyName Then
                                        MConfig.DefaultNamespace = VNameSpace
                                        MConfig.AssemblyName = VAssemblyName
                                    End If
                                    Application.DoEvents()
                                    Exit Sub

                            End Select
                    End Select
                Case InfoType.FileBak
                    ' The backup item is saved through vDevSession and gets Attr for both of its
                    ' last two arguments.
                    FileBak.AddFileBakDataItem(Vkey, Vvalue, False, vDevSession, Attr, Attr)
                ' A ProjectType or RunInfo message ends the run. The host and helpers are shut
                ' down once this call has sent its reply (a host closed inside the call cannot
                ' send it), unless a new run has replaced the host by then.
                Case InfoType.ProjectType, InfoType.RunInfo
                    Dim VHost = VServicehost
                    System.Threading.Tasks.Task.Delay(1000).ContinueWith(Sub(t)
                                                                             If VHost Is VServicehost Then Close()
                                                                         End Sub)
            End Select
            ' Every message that did not return above reaches the listeners, and MBaseFrom.Invoke
            ' routes each call through that object.
            If Not IsNothing(InfoEvent) Then MBaseFrom.Invoke(Sub() InfoEvent.Invoke(OpertionToke, Vkey, Vvalue, Attr, vOther))
        End Sub

        ''' <summary>
        ''' The order matters: the config is filled first, Close then ends any earlier run, and only
        ''' after that does CoreFrameWorkHandler open a new host and helper. A newly created timer
        ''' moves the clock one minute ahead, so the first silence limit is about 110 seconds (60
        ''' plus 50). A reused timer gets the plain 50.
        ''' </summary>
        Public Sub Strat(ByRef WorkConfig As WorkConfigItem, Optional UseSysBuildTool As Boolean = False)
            VWorkConfig = WorkConfig
            InitConfigSet(WorkConfig)
            Close()
            VOutTimerDate = Now
            If IsNothing(VOutTtime) Then
                VOutTtime = New Timers.Timer
                VOutTtime.Interval = 1000
                VOutTimerDate = Now.AddMinutes(1)
                AddHandler VOutTtime.Elapsed, AddressOf vElapsed
            End If
            ' Turned on again here because the Close call above switched it off.
            VOutTtime.Enabled = True
            CoreFrameWorkHandler()
        End Sub

        ''' <summary>
        ''' Starts the helper kill on a background task without waiting for it. It then stops the
        ''' timer without disposing it, closes the host and clears VServicehost.
        ''' </summary>
        Public Sub Close()
            '开始处理流 关闭流
            System.Threading.Tasks.Task.Run(AddressOf Stream_KillCurrentRun)
            Try
                If Not IsNothing(VOutTtime) Then
                    VOutTtime.Enabled = False
                End If
                If Not IsNothing(VServicehost) Then
                    ' One second lets the listener close itself; with none Mono aborts it, and an accept that completes
                    ' meanwhile restarts on the stopped socket and ends the program. A failure here is only logged.
                    VServicehost.Close(New TimeSpan(0, 0, 1))
                End If
                VServicehost = Nothing
            Catch ex As Exception
                Mlog.WriteLog("servicehost关闭出错:", "关闭出错.".Mu(), ex, TextLog.ShowLogType.Normal)
            End Try
        End Sub
        ''' <summary>
        ''' 检测是否使用端口
        ''' </summary>
        ''' <param name="port"></param>
        ''' <returns></returns>
        Private Function PortInUse(ByVal port As Integer) As Boolean
            Dim inUse As Boolean = False
            Dim ipProperties As System.Net.NetworkInformation.IPGlobalProperties = System.Net.NetworkInformation.IPGlobalProperties.GetIPGlobalProperties()
            Dim ipEndPoints As System.Net.IPEndPoint() = ipProperties.GetActiveTcpListeners()

            For Each endPoint As System.Net.IPEndPoint In ipEndPoints
                If endPoint.Port = port Then
                    inUse = True
                    Exit For
                End If
            Next

            ipEndPoints = ipProperties.GetActiveUdpListeners()

            For Each endPoint As System.Net.IPEndPoint In ipEndPoints
                If endPoint.Port = port Then
                    inUse = True
                    Exit For
                End If
            Next
            Return inUse
        End Function

        ''' <summary>
        ''' Receives each report that OpertionInfo passes on.
        ''' </summary>
        Public InfoEvent As InofEventDelegate = Nothing

        Sub New()
            VCurrentFrameWork = WorkFramework_.NetFramework
        End Sub

        ''' <summary>
        ''' Scans upward from 8052: with 8052 and 8053 listening, it returns 8054.
        ''' </summary>
        Private Function GetNoUsePort() As Integer
            Dim a = 8052
            While PortInUse(a)
                a += 1
            End While
            Return a
        End Function

        Public VProcess As Process = Nothing
        ''' <summary>
        ''' Ids of the started helper processes; VIsEnd guards the list and Stream_KillCurrentRun
        ''' empties it.
        ''' </summary>
        Public VRunProgressIdList As New List(Of Integer) '记录子线程

        ''' <summary>
        ''' Under the lock, takes one snapshot of the running processes and runs taskkill on each
        ''' recorded id still present in it. Each id is removed whether or not its kill succeeded,
        ''' so the list ends empty unless an error stops the loop.
        ''' </summary>
        Private Sub Stream_KillCurrentRun()
            Try
                SyncLock VIsEnd
                    Try
                        If VRunProgressIdList.Count > 0 Then
                            Dim vProcessLIst = Process.GetProcesses()
                            While VRunProgressIdList.Count > 0
                                Dim VId = VRunProgressIdList.First
                                Try
                                    ' An id missing from the snapshot has already exited, so it is
                                    ' only removed from the list.
                                    If vProcessLIst.Any(Function(it) it.Id = VId) Then
                                        ElsaNix.Qt.Computer.Cmd.ConsoleOutput.ExcuteCmd("taskkill /pid " & VId.ToString())
                                    End If
                                Catch

                                End Try
                                VRunProgressIdList.RemoveAt(0)
                            End While
                        End If
                    Catch ex As Exception
                    End Try
                End SyncLock
            Catch ex As Exception
                Mlog.WriteLog("杀死进程列表失败.", ex, TextLog.ShowLogType.Normal)
            End Try
        End Sub
    End Class
End Namespace
