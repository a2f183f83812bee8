' Runs the server-side processing job and provides its helpers. BaseHandler gets the work
' configuration, normalises its paths and builds an optional code cache. It then runs the project
' handler and reports completion or failure back to the window before ending the process. The
' configuration comes from a built-in one in debug builds, or otherwise from the window over the
' MClient channel that GetClient opens. The assembly helpers read DLL bytes into memory rather
' than loading from a path. WindowsLocationEnabledCach keeps a SQLite table of file paths and MD5
' hashes so unchanged files can be recognised, with entries queued by AddItem and written only by
' Save.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports System.ServiceModel
Imports System.ServiceModel.Channels
Imports NetServer.Server
Imports NetConfig
Imports System.Reflection
Imports System.Runtime.Versioning
Imports Microsoft.Build.Construction
Imports Microsoft.Data.Sqlite

Public Class Common

    ''' <summary>
    ''' 基础处理程序
    ''' </summary>
    Public Shared Sub BaseHandler()
        Dim ReClunaa As Integer = 0
audoreclunm: ReClunaa += 1
        Try
            ' MIsDebug selects the built-in configuration only in DEBUG builds; a release build
            ' flagged as debug still asks the window for its settings.
            If MIsDebug Then
#If DEBUG Then
                MConfig = DebugConfig()
#Else
                        MConfig = MClient.GetOptionInof()
#End If

            Else
                MConfig = MClient.GetOptionInof()
            End If

            ' The window writes Windows paths; where the separator is "/" they are turned to it.
            If IO.Path.DirectorySeparatorChar <> "\"c Then
                ' GetField finds only public fields, so a name that is not a field, or a field
                ' holding Nothing, is skipped. For example F:\SampleApp\a.csproj becomes
                ' F:/SampleApp/a.csproj where the separator is '/'.
                For Each VField In {NameOf(MConfig.BaseProjectFilePath), NameOf(MConfig.BaseSaveResxFilePath), NameOf(MConfig.FileBackPath), NameOf(MConfig.BaseProjectLangDllPath), NameOf(MConfig.LogSaveDir)}
                    Dim VInfo = GetType(WorkConfigItem).GetField(VField)
                    If Not IsNothing(VInfo) AndAlso Not IsNothing(VInfo.GetValue(MConfig)) Then VInfo.SetValue(MConfig, CStr(VInfo.GetValue(MConfig)).Replace("\"c, IO.Path.DirectorySeparatorChar))
                Next
            End If
            Dim vv = GetType(Microsoft.CodeAnalysis.CSharp.Formatting.CSharpFormattingOptions)
            Dim IsEnabledCach = MConfig.FileCodeScan_CodeFile_EnabledCachSet
            Dim CodeCach As CodeSynCach = Nothing
            ' When caching is off CodeCach stays Nothing and the handler is built without a cache;
            ' when on, the four cache settings are copied straight from the configuration.
            If IsEnabledCach Then
                CodeCach = New CodeSynCach
                CodeCach.CachFilePath = MConfig.FileCodeScan_CodeFile_EnabledCachSetFilePath
                CodeCach.CodeResxFileFullPath = MConfig.FileCodeScan_CodeFile_EnabledCachSetResxFileFullPath
                CodeCach.CodeResxFileSortPath = MConfig.FileCodeScan_CodeFile_EnabledResxFileSortPath
                CodeCach.CodeResxFileMd5 = MConfig.FileCodeScan_CodeFile_EnabledResxFileMd5
            End If
            Dim test = New ProjectHost.ProjectHnadler(CodeCach)
            test.Start()

            ' Completion is reported and the channel closed before End, because End stops the
            ' process at once and nothing after it runs.
            If Not MIsDebug Then
                MClient.OpertionInofEvent(NetConfig.InfoType.ProjectType, MultiLangDll.StringExtensions.Mu("进程处理任务结束"), String.Empty, String.Empty, Nothing)
                MClient.Close()
            End If
            End
        Catch ex As Exception
            ' On failure the message goes to the window; if that call itself throws, the original
            ' exception, not the channel error, is written to the local log.
            If Not MIsDebug Then
                Try
                    MClient.OpertionInofEvent(NetConfig.InfoType.RunInfo, MultiLangDll.StringExtensions.Mu("进程处理过程出现错误") & ex.Message, String.Empty, String.Empty, Nothing)
                    MClient.Close()
                Catch exx As Exception
                    MLog.WriteLog("客户端回调函数无法调用", ex)
                End Try
            Else
                ' With no window to report to, the error and its stack trace go only to the
                ' debugger output.
                Debug.WriteLine(ex.Message & " 父路径: " & ex.StackTrace)
            End If

        End Try
    End Sub
    ''' <summary>
    ''' 获得程序集版本，直接读取文件 ,无文件锁
    ''' </summary>
    ''' <param name="dllPath"></param>
    ''' <returns></returns>
    Public Shared Function GetTargetFramework(dllPath As String) As String
        Try
            ' Reading the bytes first means the DLL file is not held open. A FrameworkName such as
            ' .NETCoreApp,Version=v8.0 splits into two parts and the result is ,Version=v8.0. A
            ' missing attribute or a name without a comma throws, and the catch returns an empty
            ' string.
            Dim asm As Assembly = Assembly.Load(File.ReadAllBytes(dllPath))
            Dim attr As TargetFrameworkAttribute = asm.GetCustomAttribute(Of TargetFrameworkAttribute)()
            Dim SplitItems = attr.FrameworkName.Split(",")(1)
            Return "," + SplitItems
        Catch ex As Exception
            MLog.WriteLog("获得程序集版本发生错误", ex)
            GoTo RunDef
        End Try
        Exit Function
RunDef:
        Return String.Empty
    End Function
    Public Shared Function DebugConfig() As WorkConfigItem
        Dim Config = New WorkConfigItem
        Config.Mode = NetConfig.WorkConfigMode.all_go
        Config.MuLangAppName = "SampleApp"
        Config.ProjectSyn_IsSetShowLoang = True
        Config.ProjectSyn_IsAutoEnabledFormLoaclizable = True
        Config.ProjectType = NetConfig.ProjectTypeEnum.SetWinformGlobalization
        Config.BaseProjectLangDllPath = "F:\LangCommons\bin\Debug\net10.0\LangCommons.dll"
        Config.BaseCurrentVersionLang = "zh"
        ' Each assignment to BaseProjectFilePath replaces the previous one; the value in effect
        ' for the caller is the final assignment further down.
        Config.BaseProjectFilePath = "F:\SampleApp\SampleApp.csproj"
        Config.BaseProjectFilePath = "F:\SampleApp\SampleAppControls.vbproj"
        Config.BaseProjectFilePath = "F:\SampleApp\SampleAppControls.csproj"
        Config.BaseProjectFilePath = "F:\SampleApp\SampleAppControls.fsproj"
        Config.BaseProjectFilePath = "F:\SampleApp\SampleApp.sln"
        Config.BaseProjectFilePath = "D:\UWPCommon\UwpCommons.csproj"
        Config.FileBackPath = Environment.GetFolderPath(Environment.SpecialFolder.Desktop) + "\102"
        Config.Project_ContentRegex = "\[L\.\w+\('.*'\)\]"
        ' Computed from the project path in effect at this point, the one assigned just before it,
        ' giving resources.resx in that folder; later changes to BaseProjectFilePath do not update
        ' it.
        Config.BaseSaveResxFilePath = System.IO.Path.GetDirectoryName(Config.BaseProjectFilePath) + "\resources.resx"
        Config.LogSaveType = NetConfig.ShowLogType.d
        Config.FileCodeScan_CodeFile_EnabledCachSet = False
        Config.Bak_UserApplicationDataBak = False

        ' Mode and ProjectType are set again here, so these values override the ones above.
        Config.Mode = NetConfig.WorkConfigMode.all_go
        Config.ProjectType = NetConfig.ProjectTypeEnum.WinUI
        Config.BaseProjectFilePath = "D:\ThemeService\Actipro.Wpf.Themes.Office2016\Actipro.Wpf.Themes.Office.csproj"
        Config.ProjectSyn_IsEanbleWpfMuAdd = True
        Return Config
    End Function

    ''' <summary>
    ''' Writes the location of each loaded assembly that is not dynamic and has a non-blank location
    ''' to the debug log. It is an instance method, so it needs a Common object.
    ''' </summary>
    Sub LoaDefaultRe()
        Try
            Dim ll = AppDomain.CurrentDomain.GetAssemblies()
            If Not IsNothing(ll) Then
                For Each item In ll
                    ' Dynamic assemblies and those without a location are skipped before Location
                    ' is read.
                    If Not ((Not item.IsDynamic) AndAlso Not IsNothing(item.Location)) Then Continue For
                    If String.IsNullOrWhiteSpace(item.Location) Then Continue For
                    Dim ss As String = String.Empty
                    Try
                        ss = item.Location
                        WriteLog("-----" & item.Location, ShowLogType.debug)
                    Catch ex As Exception
                        WriteLog("错误 " & ss, ex, ShowLogType.debug)
                    End Try


                Next
            Else
                WriteLog("LoadReferences_GetAssemblies return nothing", ShowLogType.debug)
            End If
        Catch ex As Exception
            WriteLog("循环释放引用找不到类型:", ex, ShowLogType.error)
        End Try
    End Sub


    ''' <summary>
    ''' 备份用户文件
    ''' </summary>
    Public Shared Sub FileUserContentBak(ByVal FilePath As String)
        Try
            ' Nothing is copied when the file is missing or when user-data backup is off in the
            ' configuration.
            If Not IO.File.Exists(FilePath) Then
                Exit Sub
            End If
            If Not MConfig.Bak_UserApplicationDataBak Then
                Exit Sub
            End If
            ' Backups go under the local application-data folder, in a folder named by the app
            ' name joined with its version, then by the project file's name without extension.
            Dim l = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), MConfig.MuLangAppName & MConfig.MuLangAppVersion, Path.GetFileNameWithoutExtension(MConfig.BaseProjectFilePath))
            If Not Directory.Exists(l) Then Directory.CreateDirectory(l)
            ' Example: Form1.vb becomes Form1.vb[MuLangBak]<timestamp>.vb. If that name exists, a
            ' counter is added, giving Form1.vb[MuLangBak]<timestamp>[MuLangBak]1.vb, then 2 and
            ' so on. The timestamp, down to hundredths of a second, is taken again on each try.
            Dim t = Path.GetFileName(FilePath) & "[MuLangBak]" & Now.ToString("yy-MM-dd-HH-mm-ss-ff") & Path.GetExtension(FilePath)
            Dim i As Integer = 0
            While IO.File.Exists(Path.Combine(l, t))
                i += 1
                t = Path.GetFileName(FilePath) & "[MuLangBak]" & Now.ToString("yy-MM-dd-HH-mm-ss-ff") & "[MuLangBak]" & i.ToString & Path.GetExtension(FilePath)
            End While
            IO.File.Copy(FilePath, Path.Combine(l, t))
            Dim LogText = "备份用户文件：" & FilePath & " 到 " & Path.Combine(l, t)
            WriteLog(LogText, ShowLogType.debug)
        Catch ex As Exception
            MLog.WriteLog("备份文件", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Loads from bytes like GetTargetFramework, prints the runtime version string the image was
    ''' built against, such as v4.0.30319, and returns it. Load errors are not caught here.
    ''' </summary>
    Public Shared Function GetRuntimeVersion(dllPath As String)
        ' 从字节数组加载程序集，无文件锁
        Dim asm = Assembly.Load(File.ReadAllBytes(dllPath))
        Console.WriteLine("Runtime Version: " & asm.ImageRuntimeVersion)
        Return asm.ImageRuntimeVersion
    End Function

#Region "用户信息"
    ''' <summary>
    ''' Returns True when the DLL defines a type whose full name is NetConfig.WorkConfigItem,
    ''' compared without case. If loading or listing types throws, the answer falls back to whether
    ''' the path ends in .dll.
    ''' </summary>
    Public Shared Function VerificationDll(FilePath As String) As Boolean
        Try
            Dim KDll = Assembly.Load(File.ReadAllBytes(FilePath))
            Dim ll As Type() = KDll.GetTypes()
            Dim ret As Boolean = ll.Any(Function(I) I.ToString().ToLower() = "NetConfig.WorkConfigItem".ToLower)
            Return ret
        Catch ex As Exception
            MLog.WriteLog("验证dll类型错误", ex)
            Return FilePath.ToLower.EndsWith(".dll".ToLower)
        End Try
    End Function
#End Region
#Region "客户端功能"
    ''' <summary>
    ''' 获得客户端通道
    ''' </summary>
    ''' <returns></returns>
    Public Shared Function GetClient() As NetConnClient
        Try
            Dim Binding As New NetTcpBinding
            Binding.Security.Mode = SecurityMode.None
            ' The callback object in the InstanceContext makes the channel duplex, so the server
            ' can call CallClient on it.
            Dim callback As New ClientCallback_
            Dim context As New InstanceContext(callback)
            ' The window's settings fill the binary encoder's session dictionary past its 2048-byte default.
            Dim VBinding As New CustomBinding(Binding)
            ' Wrapping the NetTcpBinding in a CustomBinding exposes its binding elements, which is
            ' how the encoder's MaxSessionSize is reached here.
            VBinding.Elements.Find(Of BinaryMessageEncodingBindingElement)().MaxSessionSize = Integer.MaxValue
            ' The new client is stored in the shared MClient, which BaseHandler and the callback
            ' use, and is also returned; any failure is logged and yields Nothing.
            MClient = New NetConnClient(context, VBinding, New System.ServiceModel.EndpointAddress(New System.Uri("net.tcp://localhost:" + MPipName.ToString + "/ConnService")))
            MClient.Open()
            Return MClient
        Catch ex As Exception
            MLog.WriteLog("获得客户端通道错误", ex)
            Return Nothing
        End Try

    End Function

    Class ClientCallback_
        Implements NetConnCallback

        Public Sub CallClient(result As IServerCallbackType, AttatchInof As String) Implements NetConnCallback.CallClient
            Try
                ' Only the Debug request is acted on, by calling ConnDebug on the shared client.
                ' Other requests and AttatchInof are ignored, and exceptions are swallowed so they
                ' do not propagate out of the callback.
                Select Case result
                    Case IServerCallbackType.Debug
                        MClient.ConnDebug()
                    Case Else
                End Select
            Catch ex As Exception

            End Try

        End Sub
    End Class
#End Region

End Class

''' <summary>
''' Records, in a SQLite file at CachFilePath, which files were already processed together with
''' their MD5 hashes. When that file does not exist its methods do nothing and IsCach returns False.
''' The connection uses ReadWrite mode, which does not create the file.
''' </summary>
Public Class WindowsLocationEnabledCach
    Implements NetConfig.ILocationWindCach
    Public CachFilePath As String = String.Empty
    ''' <summary>
    ''' Pending rows keyed by the short path, filled by AddItem and written by Save.
    ''' </summary>
    Public NewList As New Dictionary(Of String, String)
    ''' <summary>
    ''' Has no work because each query opens and closes its own connection.
    ''' </summary>
    Public Sub Close() Implements NetConfig.ILocationWindCach.Close
    End Sub
    ''' <summary>
    '''  是否已经进入缓存缓存检测
    ''' </summary>
    ''' <param name="FullPath"></param>
    ''' <returns></returns>
    Public Function IsCach(FullPath As String, SortFilePath As String) As Boolean Implements ILocationWindCach.IsCach
        If Not File.Exists(CachFilePath) Then
            Return False
        End If

        Dim MucLangEnabledconnection As Microsoft.Data.Sqlite.SqliteConnection = Nothing
        Try
            If Not File.Exists(FullPath) Then
                Return False
            End If
            Dim TickCountNow As Integer = Environment.TickCount
            '计算MD5
            Dim MD5Values = NetServer.Qt.Security.Md5Hasher.GetFileHashBlack(FullPath)
            Dim msqDbBuilder As New Microsoft.Data.Sqlite.SqliteConnectionStringBuilder
            msqDbBuilder.DataSource = CachFilePath
            msqDbBuilder.Mode = Microsoft.Data.Sqlite.SqliteOpenMode.ReadWrite
            MucLangEnabledconnection = New Microsoft.Data.Sqlite.SqliteConnection("Data Source=" & CachFilePath & ";Mode=ReadWrite")
            MucLangEnabledconnection.Open()
            Dim cmd As SqliteCommand = New Microsoft.Data.Sqlite.SqliteCommand(String.Empty, MucLangEnabledconnection)
            ' A hit needs both the short path and the current hash to match a row, so any change
            ' to the file's content makes it a miss.
            cmd.CommandText = "SELECT COUNT(*) FROM Language WHERE Fil=$fil AND MD5Value=$md5"
            cmd.Parameters.AddWithValue("$fil", SortFilePath)
            cmd.Parameters.AddWithValue("$md5", MD5Values)
            Dim execValue = cmd.ExecuteScalar()
            ' The Nothing check guards an empty scalar result; closing here and again in Finally
            ' is harmless.
            If IsNothing(execValue) Then
                MucLangEnabledconnection.Close()
                Return False
            End If
            Dim numbne = CInt(execValue)
            MucLangEnabledconnection.Close()
            If numbne > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ' Errors are logged and fall through to the final Return False, so a database that
            ' cannot be opened means every file is treated as uncached.
            MLog.WriteLog("本地化数据库打开失败", ex)
        Finally
            Try
                If Not IsNothing(MucLangEnabledconnection) Then
                    MucLangEnabledconnection.Close()
                End If
            Catch ex As Exception

            End Try

        End Try

        Return False
    End Function
    ''' <summary>
    ''' 保存
    ''' </summary>
    Public Sub Save() Implements NetConfig.ILocationWindCach.Save
        If Not File.Exists(CachFilePath) Then
            Exit Sub
        End If
        ' Nothing is written when no items were queued.
        If NewList.Count <= 0 Then Exit Sub
        Dim MucLangEnabledconnection As Microsoft.Data.Sqlite.SqliteConnection = Nothing
        Try
            Dim msqDbBuilder As New Microsoft.Data.Sqlite.SqliteConnectionStringBuilder
            msqDbBuilder.DataSource = CachFilePath
            msqDbBuilder.Mode = Microsoft.Data.Sqlite.SqliteOpenMode.ReadWrite
            MucLangEnabledconnection = New Microsoft.Data.Sqlite.SqliteConnection("Data Source=" & CachFilePath & ";Mode=ReadWrite")
            MucLangEnabledconnection.Open()
            Dim cmd As SqliteCommand = New Microsoft.Data.Sqlite.SqliteCommand(String.Empty, MucLangEnabledconnection)


            ' All inserts run in one transaction: if any insert throws, Commit is skipped and
            ' closing the connection discards the earlier inserts.
            Dim Transaction = MucLangEnabledconnection.BeginTransaction
            cmd.Transaction = Transaction
            For Each uu In NewList

                cmd.CommandText = "INSERT INTO Language (Fil, MD5Value) VALUES ($fil, $md5)"
                ' Parameters are cleared each pass because the same command is reused for every
                ' row.
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("$fil", uu.Key)
                cmd.Parameters.AddWithValue("$md5", uu.Value)
                cmd.ExecuteNonQuery()
            Next
            Transaction.Commit()
            MucLangEnabledconnection.Close()
        Catch ex As Exception
            Try
                If Not IsNothing(MucLangEnabledconnection) Then
                    MucLangEnabledconnection.Close()
                End If
            Catch
            End Try
            MLog.WriteLog("本地化数据库打开失败", ex)
        Finally

        End Try
    End Sub

    Public Sub AddItem(FullPath As String, SortFilePath As String) Implements ILocationWindCach.AddItem
        Try
            If Not File.Exists(CachFilePath) Then
                Exit Sub
            End If
            If Not File.Exists(FullPath) Then
                Exit Sub
            End If
            Dim TickCountNow As Integer = Environment.TickCount
            Dim MD5Values = NetServer.Qt.Security.Md5Hasher.GetFileHashBlack(FullPath)
            ' The hash is taken now, at queue time. Dictionary.Add throws on a repeated short
            ' path; the catch logs it and the first queued hash is kept.
            NewList.Add(SortFilePath, MD5Values)

        Catch ex As Exception
            MLog.WriteLog("增加缓存错误", ex)
        End Try
    End Sub
End Class
