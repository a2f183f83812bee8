' Works out which .NET runtime or SDK a project file targets and which installers that target
' needs. GetKindForProject reads the project XML and sorts it into NetCore, NetFramework or Fail.
' GetNeedInstallIitem then reads the target version and hands it to GetDotnetDownloadFile or
' GetFrameworkDownloadFile; for .NET Framework projects it also adds the GetVisualStudioMsbuild
' entry. These builders map exact version strings to DownloadInfo entries, each holding an
' installer URL, a local save path and a marker path whose existence means the item is installed.
' IsNeedInstallFramework and its async wrapper ask each entry whether it is installed and report
' True on the first missing one, reading the project file from disk again on each call.
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Xml
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports ElsaNix.Qt.Config

Public Class NetFrameworkFaDown
    ''' <summary>
    ''' Kinds a project or an install entry can have. GetKindForProject returns only NetCore,
    ''' NetFramework or Fail, and every builder below overwrites the Mono default of
    ''' DownloadInfo.VNetFramework.
    ''' </summary>
    Public Enum NetFramework
        NetCore
        NetFramework
        Mono
        Fail
    End Enum

    ''' <summary>
    ''' One installable item: where to download it, where the download is saved, and how to tell
    ''' whether it is already present. The builders create entries with these constructors, then
    ''' fill the shared fields (FailInstallUrl, VNetFramework, DownLoadSaveFilePath and, for .NET
    ''' Framework, DotNetVersion) in bulk before returning them.
    ''' </summary>
    Public Class DownloadInfo
        ''' <summary>
        ''' Installer URL. It is empty for the .NET 5.0 and 3.1 entries, and then no
        ''' DownLoadSaveFilePath is derived.
        ''' </summary>
        Public Url As String = String.Empty
        ''' <summary>
        ''' The application's Download folder plus the file-name part of Url's path.
        ''' </summary>
        Public DownLoadSaveFilePath As String = String.Empty
        Public InstallDir As String = String.Empty
        ''' <summary>
        ''' Marker path whose presence means installed. For .NET Framework entries it names a file
        ''' (mscorlib.dll, MSBuild.exe), for .NET entries mostly a folder. An empty value is never
        ''' found by either existence check.
        ''' </summary>
        Public FullInstallDir As String = String.Empty
        Public Desction As String = String.Empty
        ''' <summary>
        ''' Chooses which branch IsInstall takes.
        ''' </summary>
        Public VNetFramework As NetFramework = NetFramework.Mono

        ''' <summary>
        ''' For .NET entries, a version label that IsInstall(VList) converts with CInt to compare
        ''' against SDK majors. For .NET Framework entries it is a composite
        ''' "version.platform.profile" text. For the MSBuild entry it is the literal
        ''' "vs_BuildTools.exe", which IsInstall treats as a marker.
        ''' </summary>
        Public DotNetVersion As String = String.Empty
        ''' <summary>
        ''' Set to False only for the fallback .NET entry, which points at a download page instead
        ''' of an installer.
        ''' </summary>
        Public IsAutoInstall As Boolean = True
        ''' <summary>
        ''' Address to use when automatic install fails. The builders set a download page here;
        ''' GetVisualStudioMsbuild sets a direct build-tools installer instead.
        ''' </summary>
        Public FailInstallUrl As String = String.Empty

        Public Sub New()
        End Sub

        Public Sub New(Url As String, SaveDir As String, Desction As String)
            Me.Url = Url
            Me.InstallDir = SaveDir
            Me.Desction = Desction
        End Sub

        Public Sub New(Url As String, SaveDir As String, Desction As String, VerifyIsInstallDir As String)
            Me.Url = Url
            Me.InstallDir = SaveDir
            Me.Desction = Desction
            Me.FullInstallDir = VerifyIsInstallDir
        End Sub
        ''' <summary>
        ''' The argument order differs from the field order: version first, then URL, install
        ''' folder, description and marker path.
        ''' </summary>
        Public Sub New(DotNetVersion As String, Url As String, SaveDir As String, Desction As String, VerifyIsInstallDir As String)
            Me.DotNetVersion = DotNetVersion
            Me.Url = Url
            Me.InstallDir = SaveDir
            Me.Desction = Desction
            Me.FullInstallDir = VerifyIsInstallDir
        End Sub

        ''' <summary>
        ''' Answers whether this entry is already present. .NET Framework entries check only the
        ''' marker path on disk and never read VList, so callers may pass Nothing for them. The
        ''' MSBuild entry also passes when BaseSdkTool.IsVS2022OrNewerInstalled returns True. All
        ''' other entries ignore the disk and look in VList for an SDK with the same major version.
        ''' </summary>
        Public Function IsInstall(ByRef VList() As Version) As Boolean
            If VNetFramework = NetFramework.NetFramework Then
                If DotNetVersion = "vs_BuildTools.exe" Then
                    If BaseSdkTool.IsVS2022OrNewerInstalled() = True Then
                        Return True
                    End If
                End If
                ' Either form counts, because for framework and MSBuild entries the marker is a
                ' file.
                If Directory.Exists(FullInstallDir) OrElse File.Exists(FullInstallDir) Then
                    Return True
                Else
                    Return False
                End If
            Else
                ' VList must not be Nothing on this branch. Example: DotNetVersion "8.0" converts
                ' to 8, so an installed 8.0.404 SDK satisfies it. An empty VList gives False.
                For Each Vt As Version In VList
                    If Vt.Major = CInt(Me.DotNetVersion) Then
                        Return True
                    End If
                Next
                Return False
            End If
        End Function


        ''' <summary>
        ''' Tests only that FullInstallDir exists, as a directory or (for a .NET Framework item, whose
        ''' FullInstallDir names a file) as a file. Neither branch consults the SDK list or the build-tools marker.
        ''' </summary>
        Public Function IsInstall() As Boolean
            If VNetFramework = NetFramework.NetFramework Then
                If Directory.Exists(FullInstallDir) OrElse File.Exists(FullInstallDir) Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return Directory.Exists(Me.FullInstallDir)
            End If
        End Function

        ''' <summary>
        ''' Checks BaseSdkTool.GetAllSdkVersion against VerifyVersion. When the text has a dot, an
        ''' SDK counts only if major and minor both match, so "6.0" accepts 6.0.x but not 6.1.x.
        ''' Version needs at least major.minor, so a dot-free value throws inside the Try and, like
        ''' any other exception, ends in False.
        ''' </summary>
        Private Function NetIsInstall(VerifyVersion As String) As Boolean
            Dim IsMajorOrMinor As Boolean = False
            If VerifyVersion.IndexOf(".") > -1 Then
                IsMajorOrMinor = True
            End If
            Try
                Dim FullVerifVersion As New Version(VerifyVersion)
                Dim Vlist() = BaseSdkTool.GetAllSdkVersion()
                For Each Vt As Version In Vlist
                    If IsMajorOrMinor Then
                        If Vt.Major = FullVerifVersion.Major And Vt.Minor = FullVerifVersion.Minor Then
                            Return True
                        End If
                    Else
                        If Vt.Major = FullVerifVersion.Major Then
                            Return True
                        End If
                    End If
                Next
            Catch ex As Exception
            End Try
            Return False
        End Function

    End Class

    ''' <summary>
    ''' Runs IsNeedInstallFramework on a pool thread, keeping the calling thread free. The result is
    ''' True when some required item is missing; any exception is logged and reported as False.
    ''' </summary>
    Public Shared Async Function IsInstallAsync(vProjectFile As String) As Task(Of Boolean)
        Try
            Return Await Task.Run(Function()
                                      Dim FF As New NetFrameworkFaDown()
                                      Return FF.IsNeedInstallFramework(vProjectFile)
                                  End Function)
        Catch ex As Exception
            Mlog.WriteLog("AsyncIsNeedInstallFramework  ", ex, TextLog.ShowLogType.Normal)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Builds a diagnostic text with four lines per required item (existence check, kind, version
    ''' label, marker path) followed by a blank line. It uses the parameterless IsInstall, so .NET
    ''' entries are judged by their marker folder, not by the SDK list. On any failure, including a
    ''' Fail project whose item list is Nothing, the exception message and stack trace are returned
    ''' instead.
    ''' </summary>
    Public Shared Async Function ReturnInstallInfo(vProjectFile As String) As Task(Of String)
        Dim sb As String = String.Empty
        Try
            Dim Result As String = Await Task.Run(Function()
                                                      Dim FF As New NetFrameworkFaDown()
                                                      Dim DI() = FF.GetNeedInstallIitem(vProjectFile)
                                                      For Each d In DI
                                                          sb &= "IsInstall:" & d.IsInstall().ToString() & vbCrLf
                                                          sb &= d.VNetFramework.ToString() & vbCrLf
                                                          sb &= d.DotNetVersion.ToString() & vbCrLf
                                                          sb &= d.FullInstallDir.ToString() & vbCrLf
                                                          sb &= vbCrLf
                                                      Next
                                                      Return sb
                                                  End Function)
            ' The lambda appends to the captured sb, so after the Await sb holds the same text as
            ' Result.
            Return sb
        Catch ex As Exception
            Return ex.Message & vbCrLf & ex.StackTrace
        End Try
    End Function

    ''' <summary>
    ''' Returns True as soon as one entry reports not installed, and False when all are present.
    ''' Errors are logged and also end in False; this includes an unreadable project, whose Nothing
    ''' item list cannot be iterated.
    ''' </summary>
    Public Function IsNeedInstallFramework(ProjectFilePath As String) As Boolean
        Try
            Dim T As NetFramework = GetKindForProject(ProjectFilePath)
            ' The SDK list is fetched only for .NET projects. .NET Framework and MSBuild entries
            ' never read it, so they receive Nothing.
            Dim Vlist As Object = Nothing
            If T = NetFramework.NetCore Then
                Vlist = BaseSdkTool.GetAllSdkVersion()
            End If
            Dim DF = GetNeedInstallIitem(ProjectFilePath)
            For Each D In DF

                If D.IsInstall(Vlist) = False Then
                    Return True
                End If
            Next
        Catch ex As Exception
            Mlog.WriteLog("IsNeedInstallFramework", ex, TextLog.ShowLogType.Normal)
        End Try
        Return False
    End Function
    ''' <summary>
    ''' Collects the entries the builders produce for a fixed set of framework versions, platforms
    ''' and .NET labels, without reading any project.
    ''' </summary>
    Public Function TestReturnDownloadInfo() As DownloadInfo()
        Dim Toutput As New List(Of DownloadInfo)

        Toutput.AddRange(GetFrameworkDownloadFile("4", "x86", String.Empty))
        Toutput.AddRange(GetFrameworkDownloadFile("4", "x64", String.Empty))
        Toutput.AddRange(GetFrameworkDownloadFile("4.5", "x86", String.Empty))
        Toutput.AddRange(GetFrameworkDownloadFile("4.5", "x64", String.Empty))
        ' An empty profile sends 4.5.1 and 4.5.2 to the reference-assembly branch, where the
        ' platform is ignored. The three 4.5.1 calls therefore add the same single entry three
        ' times, and the two 4.5.2 calls add two identical entries.
        Toutput.AddRange(GetFrameworkDownloadFile("4.5.1", String.Empty, ""))
        Toutput.AddRange(GetFrameworkDownloadFile("4.5.1", "x86", String.Empty))
        Toutput.AddRange(GetFrameworkDownloadFile("4.5.1", "x64", String.Empty))
        Toutput.AddRange(GetFrameworkDownloadFile("4.5.2", String.Empty, ""))
        Toutput.AddRange(GetFrameworkDownloadFile("4.5.2", String.Empty, String.Empty))
        ' Each of these versions ignores platform and profile in GetFrameworkDownloadFile, so each
        ' adds one entry.
        Dim Target() As String = {"4.8", "4.7.2", "4.7.1", "4.7", "4.6.2", "4.6.1", "4.6", "4.5.3", "3.0", "3.5", "2.0"}

        For Each b In Target
            Toutput.AddRange(GetFrameworkDownloadFile(b, String.Empty, String.Empty))
        Next

        ' Labels not in GetDotnetDownloadFile's table, such as "10.0", produce the fallback entry
        ' with IsAutoInstall False.
        Dim TargetDotNet() As String = {
            "6.0",
            "5.0.16",
            "5.0.17",
            "3.1.30",
            "7.0.17",
            "5.0",
            "3.1",
            "6.0.31",
            "7.0",
            "7.0.5",
            "8.0",
            "9.0",
            "9.0.1",
            "10.0"
        }
        For Each b In TargetDotNet
            Toutput.AddRange(GetDotnetDownloadFile(b))
        Next
        Return Toutput.ToArray
    End Function
    ''' <summary>
    ''' Lists SDK versions by running dotnet.exe --list-sdks from the application's own folder, not
    ''' from a system-wide install. When that executable is absent it logs the fact and returns an
    ''' empty array. Each returned string is the raw version token, such as "8.0.404".
    ''' </summary>
    Public Shared Function GetVsVersion() As String()
        '"C:\Program Files\dotnet\dotnet.exe" --list-sdks
        Dim exeFilePath As String = Path.GetDirectoryName(Application.ExecutablePath) & "\dotnet.exe"
        If File.Exists(exeFilePath) = False Then
            Mlog.WriteLog("NotFindDotnetExe", "", TextLog.ShowLogType.Normal)
            Return {}
        End If
        Dim OutputVer As New List(Of String)
        Dim arguments As String = "--list-sdks"
        ' Standard output is read to the end before WaitForExit, so the child cannot stall on a
        ' full output pipe while this thread waits for it to exit.
        Try
            ' 创建一个新的 ProcessStartInfo 实例
            Dim startInfo As New ProcessStartInfo() With {
                   .FileName = exeFilePath,
                   .Arguments = arguments,
                   .UseShellExecute = False,
                   .RedirectStandardOutput = True,
                   .CreateNoWindow = True,
                   .StandardOutputEncoding = System.Text.Encoding.UTF8
               }

            ' 启动进程
            Using process As Process = Process.Start(startInfo)
                ' 读取命令输出
                Dim output As String = process.StandardOutput.ReadToEnd()

                ' 等待进程结束
                process.WaitForExit()

                ' 输出命令结果
                Console.WriteLine("命令执行结果:")
                Console.WriteLine(output)
                ' 解析文本输出 (每行一个 SDK)
                Dim jsonString As String = output
                ' The text is expected to hold one SDK per line, written as "version [path]".
                ' Lines of another shape are skipped. An unexpected error is logged, and the
                ' versions already collected are still returned.
                Try
                    ' 将输出按行拆分
                    Dim sdks() As String = jsonString.Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)

                    ' 遍历并打印每个 SDK 信息
                    Console.WriteLine($"已安装的 .NET SDK 版本 (共 {sdks.Length} 个):")
                    Console.WriteLine(New String("-"c, 40))

                    For Each sdk As String In sdks
                        ' Example: "8.0.404 [C:\Program Files\dotnet\sdk]" gives group 1 "8.0.404"
                        ' and group 2 the bracketed folder. Headers or blank-padded noise without
                        ' the bracket fail the match.
                        Dim SdkM As Match = Regex.Match(sdk, "^\s*(\S+)\s+\[(.*)\]\s*$")
                        If SdkM.Success = False Then
                            Continue For
                        End If
                        ' Only the version token is collected; the values below feed the console
                        ' listing alone.
                        OutputVer.Add(SdkM.Groups(1).Value)

                        Dim versionPath = SdkM.Groups(1).Value
                        Dim versionNumber As String = SdkM.Groups(1).Value
                        Dim fullPath As String = SdkM.Groups(2).Value ' 获取 SDK 路径

                        Console.WriteLine("SDK 版本: " & versionPath)
                        Console.WriteLine("  路径: " & fullPath)
                        Console.WriteLine("  版本号: " & versionNumber)
                        Console.WriteLine(New String("-"c, 40))
                    Next

                Catch jsonEx As JsonException
                    Mlog.WriteLog("解析 JSON 时发生错误", jsonEx, TextLog.ShowLogType.Normal)
                Catch ex As Exception
                    Mlog.WriteLog("处理 JSON 数据时发生意外错误", ex, TextLog.ShowLogType.Normal)
                End Try

            End Using

        Catch ex As Exception
            Mlog.WriteLog("An error occurred while executing the command", ex, TextLog.ShowLogType.Normal)
        End Try
        Return OutputVer.ToArray()
    End Function

    ''' <summary>
    ''' Produces the entries a project needs. For .NET Framework that is the framework entries for
    ''' its version, platform and profile, followed by the MSBuild entry. For .NET it is the single
    ''' entry for its first target. A Fail or Mono kind gives Nothing.
    ''' </summary>
    Public Function GetNeedInstallIitem(ProjectFilePath As String) As DownloadInfo()
        Dim T As NetFramework = GetKindForProject(ProjectFilePath)
        If T = NetFramework.Fail Then
            Return Nothing
        End If
        Dim Xd As XmlDocument = New XmlDocument()
        ' The file is parsed again here with XmlDocument, independently of the XDocument parse in
        ' GetKindForProject.
        Xd.LoadXml(File.ReadAllText(ProjectFilePath))
        Dim Xn As XmlNode = Nothing
        Select Case T
            Case NetFramework.NetFramework
                Dim TargetFramework As String
                Dim TargetPlatformTarget As String
                Dim TargetFrameworkProfile As String = String.Empty
                ' local-name() matches the element whatever its XML namespace, and the first match
                ' in document order wins. For example, " v4.7.2 " becomes "4.7.2".
                Xn = Xd.SelectSingleNode("//*[local-name()='TargetFrameworkVersion']")
                TargetFramework = Xn.InnerText.Trim().TrimStart("v"c, "V"c)
                ' Unlike the profile, TargetFrameworkVersion and PlatformTarget have no null
                ' check. When either is missing, the resulting exception reaches the caller.
                Xn = Xd.SelectSingleNode("//*[local-name()='PlatformTarget']")
                TargetPlatformTarget = Xn.InnerText
                Xn = Xd.SelectSingleNode("//*[local-name()='TargetFrameworkProfile']")
                If IsNothing(Xn) = False Then
                    TargetFrameworkProfile = Xn.InnerText
                End If
                ' The version is passed without its leading 'v', and GetFrameworkDownloadFile matches exact
                ' strings. A value outside its table yields no framework entries, leaving only the
                ' MSBuild entry.
                Return GetFrameworkDownloadFile(TargetFramework, TargetPlatformTarget, TargetFrameworkProfile).Concat(GetVisualStudioMsbuild()).ToArray()
            Case NetFramework.NetCore
                Dim AllDotNetVersion As String = String.Empty
                ' These queries use plain names, so they match only un-namespaced elements, as in
                ' SDK-style projects. TargetFramework takes priority; otherwise the first item of
                ' TargetFrameworks is used, so "net8.0;net6.0" gives "net8.0".
                Xn = Xd.SelectSingleNode("//TargetFramework")
                If IsNothing(Xn) = False Then
                    AllDotNetVersion = Xn.InnerText
                Else
                    Xn = Xd.SelectSingleNode("//TargetFrameworks")
                    If IsNothing(Xn) = False Then
                        AllDotNetVersion = Xn.InnerText.Trim().Split(";"c).First()
                    End If
                End If
                ' Keeps the first digit run together with single-digit dot parts: "net8.0-windows"
                ' gives "8.0", "netcoreapp3.1" gives "3.1" and "net10.0" gives "10.0". Without a
                ' match the raw text is passed on and lands in GetDotnetDownloadFile's fallback.
                Dim DotNetM As Match = Regex.Match(AllDotNetVersion, "\d+(\.\d)*")
                If DotNetM.Success Then
                    AllDotNetVersion = DotNetM.Value
                End If
                Return GetDotnetDownloadFile(AllDotNetVersion)
            ' No entry is built for Mono, so the function ends and returns Nothing.
            Case NetFramework.Mono
        End Select
    End Function

    ''' <summary>
    ''' Reports NetCore, NetFramework or Fail, and never Mono. The first matching rule wins: a
    ''' TargetFramework attribute on the root, a TargetFramework attribute on a PropertyGroup, a
    ''' TargetFramework element anywhere under the root naming .NET Core or .NET 5+ (net8.0,
    ''' netcoreapp3.1; not net48 or netstandard2.0), then, when the root has an Sdk attribute,
    ''' ApplicationIcon or ApplicationManifest in any PropertyGroup. Anything else counts as
    ''' NetFramework.
    ''' </summary>
    Public Shared Function GetKindForProject(ProjectFilePath As String) As NetFramework
        '如果目标框架是.NET [Framework]，则可以轻松地将属性分类如下：

        '    所有 .NET [Framework] 属性都嵌套在元素 PropertyGroup 下，这正是将它们称为“属性组”的原因。 此特定元素可以以级联样式多次出现。 对特定配置（Debug/Release、x86/x64）所做的属性设置按顺序叠加。

        '    一般

        '    OutputType - 指定应用的Type(Exe、WinExe)
        '    RootNamespace - 指定应用的默认命名空间
        '    AssemblyName - 指定编译程序集的名称
        '    TargetFrameworkVersion - 指定应用的目标框架和版本
        '    TargetFrameworkProfile - 指定应用的目标框架配置文件

        '    构建

        '    DebugSymbols - 指定编译期间是否生成程序数据库 (PDB) 文件
        '    DebugType - 指定调试信息的类型(pdbonly、full)
        '    AllowUnsafeBlocks - 指定是否允许代码使用 unsafe 关键字
        '    ApplicationIcon - 指定与程序集关联 Win32 图标
        '    GenerateDocumentationFile - 指定是否基于 XML 文档注释生成 XML 文档文件
        '    Optimize - 指定编译器是否应优化输出代码
        '    PlatformTarget - 指定应用可以在其上运行的处理器的类型(x86、x64)
        '    OutputPath - 指定编译生成输出的输出目录的路径

        '    应用程序

        '    ApplicationManifest - 一个应用程序清单文件，用于定义特定于应用程序的设置
        '    StartupObject - 指定已命名基于此模块的方法的主要单元的起点
        Dim xdoc As XDocument

        Try
            ' The whole file is read into memory and parsed from a stream. Any read or XML error
            ' is logged and gives Fail.
            xdoc = System.Xml.Linq.XDocument.Load(New MemoryStream(IO.File.ReadAllBytes(ProjectFilePath)))
        Catch ex As Exception
            Mlog.WriteLog("Read xml file error", ex, TextLog.ShowLogType.Normal)
            Return NetFramework.Fail
        End Try


        Dim XR = xdoc.Root
        If XR Is Nothing Then
            Return NetFramework.Fail
        End If
        ' Element lookups here use un-namespaced names. In a file whose root declares a default
        ' XML namespace, no PropertyGroup or TargetFramework element is seen, so unless the root
        ' itself carries a TargetFramework attribute, such a project ends as NetFramework.
        Dim LfTargetFramework = xdoc.Root.Attribute("TargetFramework") ' 在 Root 中的属性
        Dim LfGroupTargetFramework = xdoc.Root.Elements("PropertyGroup").Attributes("TargetFramework") ' 在 <PropertyGroup> 中的属性
        ' Descendants looks at every level under the root, so a TargetFramework nested inside a
        ' PropertyGroup is found by this check; only a .NET Core or .NET 5+ value counts below.
        Dim LfTargetFrameworkElement = xdoc.Root.Descendants("TargetFramework")
        If LfTargetFramework IsNot Nothing Then
            Return NetFramework.NetCore
        Else
            If LfGroupTargetFramework.Any Then
                Return NetFramework.NetCore
            Else
                If LfTargetFrameworkElement.Any(Function(i) Regex.IsMatch(i.Value, "^net(coreapp)?\d+\.")) Then
                    Return NetFramework.NetCore
                End If
                Dim Alxelm As IEnumerable(Of XElement) = xdoc.Descendants("PropertyGroup")
                ' On a root with an Sdk attribute, either property anywhere under any PropertyGroup
                ' classes the project as NetCore.
                If XR.Attribute("Sdk") IsNot Nothing AndAlso (Alxelm.Elements("ApplicationIcon").Any OrElse Alxelm.Elements("ApplicationManifest").Any) Then
                    Return NetFramework.NetCore
                End If
                Return NetFramework.NetFramework
            End If


        End If

    End Function

    ''' <summary>
    ''' Maps a .NET version label to one entry, matching labels exactly, so "8.0.1" is not "8.0".
    ''' Known labels get a fixed installer URL and a marker under the system drive's Program
    ''' Files\dotnet; for "8.0" the marker is "C:\Program Files\dotnet\sdk\8.0.100". Any other label
    ''' yields a manual fallback entry. Every entry is then marked NetCore, given the shared
    ''' fallback page and, when it has a URL, a save path.
    ''' </summary>
    Public Function GetDotnetDownloadFile(TargetFrameworkVersion As String) As DownloadInfo()
        Dim Toutput As New List(Of DownloadInfo)

        Dim SdkInstallDir As String = String.Empty
        Dim VerifyInstall As String = String.Empty
        'https://dotnet.microsoft.com/download/dotnet/6.0
        '################ 1.SDKx86
        SdkInstallDir = Path.GetPathRoot(Environment.SystemDirectory) & "Program Files\dotnet"
        ' The root comes from the system directory, so the path follows the drive that holds the
        ' system folder.
        Select Case TargetFrameworkVersion
            Case "6.0"

                VerifyInstall = SdkInstallDir & "\host\fxr\6.0.0"
                Toutput.Add(New DownloadInfo("6.0", "https://aka.ms/dotnet/6.0/dotnet-sdk-win-x86.exe", SdkInstallDir, "6.0", VerifyInstall))
            Case "5.0.16"

                VerifyInstall = SdkInstallDir & "\host\fxr\6.0.0"
                Toutput.Add(New DownloadInfo("5.0.16", "https://aka.ms/dotnet/6.0/dotnet-sdk-win-x86.exe", SdkInstallDir, "6.0", VerifyInstall))
            Case "5.0.17"

                VerifyInstall = SdkInstallDir & "\host\fxr\5.0.17"
                Toutput.Add(New DownloadInfo("5.0.17", "https://aka.ms/dotnet/5.0/5.0.17/net5.0-sdk-win-x86.exe", SdkInstallDir, "5_0_17", VerifyInstall))
            Case "3.1.30"

                VerifyInstall = SdkInstallDir & "\shared\Microsoft.NETCore.App\3.1.30"
                Toutput.Add(New DownloadInfo("3.1.30", "https://aka.ms/dotnet/3.1/3.1.30/dotnet-sdk-win-x86.exe", SdkInstallDir, "3_1_30", VerifyInstall))
            Case "7.0.17"

                VerifyInstall = SdkInstallDir & "\sdk\7.0.410"
                Toutput.Add(New DownloadInfo("7.0.17", "https://aka.ms/dotnet/7.0/7.0.17/dotnet-sdk-win-x86.exe", SdkInstallDir, "7_0_17", VerifyInstall))

            Case "5.0"
                VerifyInstall = SdkInstallDir & "\host\fxr\5.0.17"
                ' The 5.0 and 3.1 entries carry no URL, so the loop below gives them no save path.
                Toutput.Add(New DownloadInfo("5.0", "", SdkInstallDir, "5.0", VerifyInstall))
            Case "3.1"
                VerifyInstall = SdkInstallDir & "\shared\Microsoft.NETCore.App\3.1"
                Toutput.Add(New DownloadInfo("3.1", "", SdkInstallDir, "3.1", VerifyInstall))
            Case "6.0.31"

                VerifyInstall = SdkInstallDir & "\shared\Microsoft.NETCore.App\6.0.31"
                Toutput.Add(New DownloadInfo("6.0.31", "https://aka.ms/dotnet/6.0/6.0.31/dotnet-sdk-win-x64.exe", SdkInstallDir, "6_0_31", VerifyInstall))
            Case "7.0"

                VerifyInstall = SdkInstallDir & "\sdk\7.0.0"
                Toutput.Add(New DownloadInfo("7.0", "https://aka.ms/dotnet/7.0/7.0.5/dotnet-sdk-win-x86.exe", SdkInstallDir, "7.0", VerifyInstall))
            Case "7.0.5"

                VerifyInstall = SdkInstallDir & "\sdk\7.0.5"
                Toutput.Add(New DownloadInfo("7.0.5", "https://aka.ms/dotnet/7.0/7.0.5/dotnet-sdk-win-x86.exe", SdkInstallDir, "7_0_5", VerifyInstall))
            Case "8.0"

                VerifyInstall = SdkInstallDir & "\sdk\8.0.100"
                Toutput.Add(New DownloadInfo("8.0", "https://aka.ms/dotnet/8.0/8.0.14/dotnet-sdk-win-x86.exe", SdkInstallDir, "8.0", VerifyInstall))
            Case "9.0"

                VerifyInstall = SdkInstallDir & "\sdk\9.0.100"
                Toutput.Add(New DownloadInfo("9.0", "https://aka.ms/dotnet/9.0/9.0.4/dotnet-sdk-win-x86.exe", SdkInstallDir, "9.0", VerifyInstall))
            Case "9.0.1"

                VerifyInstall = SdkInstallDir & "\sdk\9.0.101"
                Toutput.Add(New DownloadInfo("9.0.1", "https://aka.ms/dotnet/9.0/9.0.4/dotnet-sdk-win-x86.exe", SdkInstallDir, "9_0_1", VerifyInstall))

            Case Else
                ' Fallback: only the major part is kept as DotNetVersion, so "10.0" gives "10"
                ' with Desction "TargetFrameworkVersion=10.0 ". The marker path is empty, so the
                ' parameterless IsInstall always reports False for this entry.
                Dim DVn As String = TargetFrameworkVersion
                If DVn.IndexOf(".") > -1 Then
                    DVn = DVn.Substring(0, DVn.IndexOf("."))
                End If
                Dim DownInfo = New DownloadInfo(DVn, "https://dotnet.microsoft.com/download/dotnet/Version", String.Empty, "TargetFrameworkVersion=" & TargetFrameworkVersion.Replace("net", String.Empty) & " ", String.Empty)
                DownInfo.IsAutoInstall = False
                Toutput.Add(DownInfo)
        End Select
        ' These loops apply to every entry, the fallback included. The fallback's page URL has a
        ' path ending in "Version", so its save path ends in "\Download\Version".
        Toutput.ForEach(Sub(i) i.FailInstallUrl = "https://dotnet.microsoft.com/download/dotnet/Version")
        Toutput.ForEach(Sub(i) i.VNetFramework = NetFramework.NetCore)
        Toutput.ForEach(Sub(i)
                            If i.Url <> String.Empty Then
                                ' Example: an installer path ending in "/dotnet-sdk-win-x86.exe"
                                ' is saved as StartupPath\Download\dotnet-sdk-win-x86.exe. Labels
                                ' that share one installer, such as 9.0 and 9.0.1, therefore share
                                ' one save path.
                                i.DownLoadSaveFilePath = Application.StartupPath & "\Download\" & Path.GetFileName(New Uri(i.Url).LocalPath)
                            End If
                        End Sub)

        Return Toutput.ToArray()
    End Function


    ''' <summary>
    ''' Returns the major .NET version a project targets. It returns 0 when the project is not
    ''' classed NetCore, and also when anything fails, in which case the error is logged at the Min
    ''' level.
    ''' </summary>
    Public Shared Function GetDotNetProjectTargetFrameworkVersion(ProjectFilePath As String) As Integer
        Try
            Dim T As NetFramework = GetKindForProject(ProjectFilePath)
            If T <> NetFramework.NetCore Then
                Return 0
            End If

            Dim Xd As XmlDocument = New XmlDocument()
            Xd.LoadXml(File.ReadAllText(ProjectFilePath))
            Dim Xn As XmlNode = Nothing
            Dim DotnetV As String = String.Empty
            ' Same lookup order and digit extraction as GetNeedInstallIitem: TargetFramework
            ' first, then the first TargetFrameworks item.
            Xn = Xd.SelectSingleNode("//TargetFramework")
            If IsNothing(Xn) = False Then
                DotnetV = Xn.InnerText
            Else
                Xn = Xd.SelectSingleNode("//TargetFrameworks")
                If IsNothing(Xn) = False Then
                    DotnetV = Xn.InnerText.Trim().Split(";"c).First()
                End If
            End If
            Dim DotNetM As Match = Regex.Match(DotnetV, "\d+(\.\d)*")
            If DotNetM.Success Then
                DotnetV = DotNetM.Value
            End If
            DotnetV = DotnetV.Trim().Replace("net", String.Empty).Replace("framework", String.Empty)
            ' Version needs at least major.minor. "6.0" gives 6, while a bare "6" or an empty
            ' string throws and the method returns 0.
            Dim V As New Version(DotnetV)
            Return V.Major
        Catch ex As Exception
            Mlog.WriteLog("GetDotNetProjectTargetFrameworkVersion", ex, TextLog.ShowLogType.Min)
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Describes the build-tools item added to every .NET Framework project's list. Its marker is
    ''' MSBuild.exe inside the application's own Setup folder; because that is a file, IsInstall
    ''' also tests File.Exists.
    ''' </summary>
    Public Function GetVisualStudioMsbuild() As DownloadInfo()
        Dim SdkInstallDir As String = String.Empty
        Dim VerifyInstall As String = String.Empty
        SdkInstallDir = Application.StartupPath & "\Setup\VisualStudio\MsBuild\Current\Bin"
        VerifyInstall = SdkInstallDir & "\MSBuild.exe"

        Dim inClass As New DownloadInfo

        ' IsInstall(VList) looks for this literal, and for it also accepts a positive
        ' BaseSdkTool.IsVS2022OrNewerInstalled result in place of the bundled MSBuild.
        inClass.DotNetVersion = "vs_BuildTools.exe"
        inClass.Url = "https://go.microsoft.com/fwlink/?linkid=2244367"
        inClass.InstallDir = SdkInstallDir
        inClass.Desction = "build"
        inClass.FullInstallDir = VerifyInstall
        ' Unlike the other builders, this fallback is a direct installer address rather than a
        ' download page.
        inClass.FailInstallUrl = ("https://aka.ms/vs/17/release/vs_BuildTools.exe")
        inClass.VNetFramework = NetFramework.NetFramework
        inClass.DownLoadSaveFilePath = Application.StartupPath & "\Download\" & Path.GetFileName(New Uri(inClass.Url).LocalPath)
        Return {inClass}

    End Function
    ''' <summary>
    ''' Maps a .NET Framework version string, given without the leading 'v', to entries whose marker
    ''' files indicate the runtime or its reference assemblies. Versions 4, 4.0 and 4.5 depend on
    ''' PlatformTarget. 4.5.1 and 4.5.2 depend on whether a profile is set, and 4.5.1 also on the
    ''' platform. Newer and older versions ignore both. Unknown versions return an empty array at
    ''' once.
    ''' </summary>
    Public Function GetFrameworkDownloadFile(TargetFrameworkVersion As String, Optional PlatformTarget As String = "", Optional TargetFrameworkProfile As String = "") As DownloadInfo()
        Dim Toutput As New List(Of DownloadInfo)
        Dim SdkInstallDir As String = String.Empty
        Dim VerifyInstall As String = String.Empty
        '################ 1.VS2010,
        'https://www.microsoft.com/zh-cn/download/details.aspx?id=17718
        'https://www.microsoft.com/zh-cn/download/details.aspx?id=17851
        Select Case TargetFrameworkVersion
            ' x86 or an empty platform checks both the 32-bit and the 64-bit framework folders
            ' (two entries), while x64 checks only the 64-bit one. Any other value, such as
            ' AnyCPU, matches no inner case and yields no entries.
            Case "4", "4.0"
                Select Case PlatformTarget
                    Case "x86", ""
                        SdkInstallDir = Environment.GetFolderPath(Environment.SpecialFolder.Windows) & "\Microsoft.NET\Framework\v4.0.30319"
                        VerifyInstall = SdkInstallDir & "\mscorlib.dll"

                        'https://www.microsoft.com/zh-cn/download/details.aspx?id=17718
                        Toutput.Add(New DownloadInfo("https://download.microsoft.com/download/1/B/E/1BE39E79-7E39-46A3-96FF-047F95396215/dotNetFx40_Full_x86_x64.exe", SdkInstallDir, "4-Fk-x86", VerifyInstall))
                        SdkInstallDir = Environment.GetFolderPath(Environment.SpecialFolder.Windows) & "\Microsoft.NET\Framework64\v4.0.30319"
                        VerifyInstall = SdkInstallDir & "\mscorlib.dll"
                        Toutput.Add(New DownloadInfo("https://download.microsoft.com/download/1/B/E/1BE39E79-7E39-46A3-96FF-047F95396215/dotNetFx40_Full_x86_x64.exe", SdkInstallDir, "4-Fk-x64", VerifyInstall))
                    Case "x64"
                        SdkInstallDir = Environment.GetFolderPath(Environment.SpecialFolder.Windows) & "\Microsoft.NET\Framework64\v4.0.30319"
                        VerifyInstall = SdkInstallDir & "\mscorlib.dll"
                        Toutput.Add(New DownloadInfo("https://download.microsoft.com/download/1/B/E/1BE39E79-7E39-46A3-96FF-047F95396215/dotNetFx40_Full_x86_x64.exe", SdkInstallDir, "4-Fk-x64", VerifyInstall))
                End Select


            Case "4.5"
                Select Case PlatformTarget
                    Case "x86", ""
                        SdkInstallDir = Environment.GetFolderPath(Environment.SpecialFolder.Windows) & "\Microsoft.NET\Framework\v4.0.30319"
                        VerifyInstall = SdkInstallDir & "\mscorlib.dll"
                        Toutput.Add(New DownloadInfo("https://download.microsoft.com/download/1/B/E/1BE39E79-7E39-46A3-96FF-047F95396215/dotNetFx40_Full_x86_x64.exe", SdkInstallDir, "4-Fk-x86", VerifyInstall))
                        SdkInstallDir = Environment.GetFolderPath(Environment.SpecialFolder.Windows) & "\Microsoft.NET\Framework64\v4.0.30319"
                        VerifyInstall = SdkInstallDir & "\mscorlib.dll"
                        Toutput.Add(New DownloadInfo("https://download.microsoft.com/download/1/B/E/1BE39E79-7E39-46A3-96FF-047F95396215/dotNetFx40_Full_x86_x64.exe", SdkInstallDir, "4-Fk-x64", VerifyInstall))

                        ' This third check for 4.5 looks for system.web.dll in the 32-bit
                        ' v4.0.30319 folder. The folder is built from the system drive root, not
                        ' from the Windows folder path.
                        SdkInstallDir = Path.GetPathRoot(Environment.SystemDirectory) & "Windows\Microsoft.NET\Framework\v4.0.30319"
                        VerifyInstall = SdkInstallDir & "\system.web.dll"
                        Toutput.Add(New DownloadInfo("https://go.microsoft.com/fwlink/p/?linkid=225704", SdkInstallDir, "4.5-Fk-4-Fk32", VerifyInstall))
                    Case "x64"
                        SdkInstallDir = Environment.GetFolderPath(Environment.SpecialFolder.Windows) & "\Microsoft.NET\Framework64\v4.0.30319"
                        VerifyInstall = SdkInstallDir & "\mscorlib.dll"
                        Toutput.Add(New DownloadInfo("https://download.microsoft.com/download/1/B/E/1BE39E79-7E39-46A3-96FF-047F95396215/dotNetFx40_Full_x86_x64.exe", SdkInstallDir, "4-Fk-x64", VerifyInstall))

                        SdkInstallDir = Path.GetPathRoot(Environment.SystemDirectory) & "Windows\Microsoft.NET\Framework\v4.0.30319"
                        VerifyInstall = SdkInstallDir & "\system.web.dll"
                        Toutput.Add(New DownloadInfo("https://go.microsoft.com/fwlink/p/?linkid=225704", SdkInstallDir, "4.5-Fk-4-Fk64", VerifyInstall))
                End Select
            Case "4.5.1"
                ' With no profile, the marker is in the 4.5.1 reference assemblies. With a profile
                ' set (for example Client), the runtime folders are checked as for 4.5, with
                ' System.IO.dll as the extra marker.
                If TargetFrameworkProfile = "" Then
                    SdkInstallDir = Path.GetPathRoot(Environment.SystemDirectory) & "Program Files (x86)\Reference Assemblies\Microsoft\Framework\.NETFramework\v4.5.1"
                    VerifyInstall = SdkInstallDir & "\System.Xml.dll"
                    'https://www.microsoft.com/zh-cn/download/details.aspx?id=40773
                    Toutput.Add(New DownloadInfo("https://download.microsoft.com/download/4/1/A/41AD6EDE-9794-44E3-B3D5-A1AF62CD7A6F/NDP452-KB2901907-x86-x64-AllOS-ENU.exe", SdkInstallDir, "NETFramework.v4.5.1", VerifyInstall))
                Else
                    Select Case PlatformTarget
                        Case "x86", ""
                            SdkInstallDir = Environment.GetFolderPath(Environment.SpecialFolder.Windows) & "\Microsoft.NET\Framework\v4.0.30319"
                            VerifyInstall = SdkInstallDir & "\mscorlib.dll"
                            Toutput.Add(New DownloadInfo("https://download.microsoft.com/download/1/B/E/1BE39E79-7E39-46A3-96FF-047F95396215/dotNetFx40_Full_x86_x64.exe", SdkInstallDir, "4-Fk-x86", VerifyInstall))
                            SdkInstallDir = Environment.GetFolderPath(Environment.SpecialFolder.Windows) & "\Microsoft.NET\Framework64\v4.0.30319"
                            VerifyInstall = SdkInstallDir & "\mscorlib.dll"
                            Toutput.Add(New DownloadInfo("https://download.microsoft.com/download/1/B/E/1BE39E79-7E39-46A3-96FF-047F95396215/dotNetFx40_Full_x86_x64.exe", SdkInstallDir, "4-Fk-x64", VerifyInstall))

                            SdkInstallDir = Path.GetPathRoot(Environment.SystemDirectory) & "Windows\Microsoft.NET\Framework\v4.0.30319"
                            VerifyInstall = SdkInstallDir & "\System.IO.dll"
                            Toutput.Add(New DownloadInfo("https://download.microsoft.com/download/4/1/A/41AD6EDE-9794-44E3-B3D5-A1AF62CD7A6F/NDP452-KB2901907-x86-x64-AllOS-ENU.exe", SdkInstallDir, "4.5.1-Fk-4-Fk32", VerifyInstall))
                        Case "x64"
                            SdkInstallDir = Environment.GetFolderPath(Environment.SpecialFolder.Windows) & "\Microsoft.NET\Framework64\v4.0.30319"
                            VerifyInstall = SdkInstallDir & "\mscorlib.dll"
                            Toutput.Add(New DownloadInfo("https://download.microsoft.com/download/1/B/E/1BE39E79-7E39-46A3-96FF-047F95396215/dotNetFx40_Full_x86_x64.exe", SdkInstallDir, "4-Fk-x64", VerifyInstall))

                            SdkInstallDir = Path.GetPathRoot(Environment.SystemDirectory) & "Windows\Microsoft.NET\Framework\v4.0.30319"
                            VerifyInstall = SdkInstallDir & "\System.IO.dll"
                            Toutput.Add(New DownloadInfo("https://download.microsoft.com/download/4/1/A/41AD6EDE-9794-44E3-B3D5-A1AF62CD7A6F/NDP452-KB2901907-x86-x64-AllOS-ENU.exe", SdkInstallDir, "4.5.1-Fk-4-Fk32", VerifyInstall))
                    End Select
                End If

            Case "4.5.2"
                ' 4.5.2 ignores the platform. The profile only chooses between System.Xml.dll in
                ' the v4.5.2 folder and System.IO.dll under it.
                If TargetFrameworkProfile = "" Then
                    SdkInstallDir = Path.GetPathRoot(Environment.SystemDirectory) & "Program Files (x86)\Reference Assemblies\Microsoft\Framework\.NETFramework\v4.5.2"
                    VerifyInstall = SdkInstallDir & "\System.Xml.dll"
                    Toutput.Add(New DownloadInfo("https://download.microsoft.com/download/4/1/A/41AD6EDE-9794-44E3-B3D5-A1AF62CD7A6F/NDP452-KB2901907-x86-x64-AllOS-ENU.exe", SdkInstallDir, "NETFramework.v4.5.2", VerifyInstall))
                Else
                    SdkInstallDir = Path.GetPathRoot(Environment.SystemDirectory) & "Program Files (x86)\Reference Assemblies\Microsoft\Framework\.NETFramework"
                    VerifyInstall = SdkInstallDir & "\v4.5.2\System.IO.dll"
                    Toutput.Add(New DownloadInfo("https://download.microsoft.com/download/4/1/A/41AD6EDE-9794-44E3-B3D5-A1AF62CD7A6F/NDP452-KB2901907-x86-x64-AllOS-ENU.exe", SdkInstallDir, "4.5.2", VerifyInstall))
                End If

            ' From here on each version ignores platform and profile and yields one entry. Its
            ' marker sits under that version's reference-assembly folder, for example
            ' ...\v4.8\System.Xml.dll.
            Case "4.8"
                SdkInstallDir = Path.GetPathRoot(Environment.SystemDirectory) & "Program Files (x86)\Reference Assemblies\Microsoft\Framework\.NETFramework"
                VerifyInstall = SdkInstallDir & "\v4.8\System.Xml.dll"
                Toutput.Add(New DownloadInfo("https://download.visualstudio.microsoft.com/download/pr/2d6bb6b2-226a-4baa-bdec-798822606ff1/8494001c276a4b96804cde7829c04d7f/ndp48-devpack-enu.exe", SdkInstallDir, "NETFramework.v4.8", VerifyInstall))
            Case "4.7.2"
                SdkInstallDir = Path.GetPathRoot(Environment.SystemDirectory) & "Program Files (x86)\Reference Assemblies\Microsoft\Framework\.NETFramework"
                VerifyInstall = SdkInstallDir & "\v4.7.2\System.Xml.dll"
                Toutput.Add(New DownloadInfo("https://download.microsoft.com/download/7/0/6/706BC10A-B335-4482-8669-81DB7C5E347B/NDP472-DevPack-KB4093267-ENU.exe", SdkInstallDir, "NETFramework.v4.7.2", VerifyInstall))
            Case "4.7.1"
                SdkInstallDir = Path.GetPathRoot(Environment.SystemDirectory) & "Program Files (x86)\Reference Assemblies\Microsoft\Framework\.NETFramework"
                VerifyInstall = SdkInstallDir & "\v4.7.1\System.Xml.dll"
                Toutput.Add(New DownloadInfo("https://download.microsoft.com/download/D/6/A/D6A34782-4B36-412B-A0CF-24AC90C4341E/NDP471-DevPack-KB4035788-ENU.exe", SdkInstallDir, "NETFramework.v4.7.1", VerifyInstall))
            Case "4.7"
                SdkInstallDir = Path.GetPathRoot(Environment.SystemDirectory) & "Program Files (x86)\Reference Assemblies\Microsoft\Framework\.NETFramework"
                VerifyInstall = SdkInstallDir & "\v4.7\System.Xml.dll"
                Toutput.Add(New DownloadInfo("https://download.microsoft.com/download/D/5/C/D5C98AB0-35CC-45D9-9048-8B2F30A2DA92/NDP47-DevPack-KB3186951-ENU.exe", SdkInstallDir, "NETFramework.v4.7", VerifyInstall))
            Case "4.6.2"
                SdkInstallDir = Path.GetPathRoot(Environment.SystemDirectory) & "Program Files (x86)\Reference Assemblies\Microsoft\Framework\.NETFramework"
                VerifyInstall = SdkInstallDir & "\v4.6.2\System.Data.Entity.Design.dll"
                Toutput.Add(New DownloadInfo("https://download.microsoft.com/download/F/9/4/F942F07D-F26F-4F30-B4E3-EBD54FABA377/NDP462-DevPack-KB3151934-ENU.exe", SdkInstallDir, "4.6.2", VerifyInstall))
            Case "4.6.1"
                SdkInstallDir = Path.GetPathRoot(Environment.SystemDirectory) & "Program Files (x86)\Reference Assemblies\Microsoft\Framework\.NETFramework"
                VerifyInstall = SdkInstallDir & "\v4.6.1\System.Net.Http.dll"
                Toutput.Add(New DownloadInfo("https://download.microsoft.com/download/F/9/4/F942F07D-F26F-4F30-B4E3-EBD54FABA377/NDP461-DevPack-KB3105179-ENU.exe", SdkInstallDir, "4.6.1-Fk-net", VerifyInstall))
            Case "4.6"
                SdkInstallDir = Path.GetPathRoot(Environment.SystemDirectory) & "Program Files (x86)\Reference Assemblies\Microsoft\Framework\.NETFramework"
                VerifyInstall = SdkInstallDir & "\v4.6\System.Net.Http.dll"
                Toutput.Add(New DownloadInfo("https://download.microsoft.com/download/F/9/4/F942F07D-F26F-4F30-B4E3-EBD54FABA377/NDP461-DevPack-KB3105179-ENU.exe", SdkInstallDir, "4.6-Fk-net", VerifyInstall))
            Case "4.5.3"
                SdkInstallDir = Path.GetPathRoot(Environment.SystemDirectory) & "Program Files (x86)\Reference Assemblies\Microsoft\Framework\.NETFramework"
                VerifyInstall = SdkInstallDir & "\v4.5.3\System.IO.dll"
                Toutput.Add(New DownloadInfo("https://download.microsoft.com/download/4/1/A/41AD6EDE-9794-44E3-B3D5-A1AF62CD7A6F/NDP452-KB2901907-x86-x64-AllOS-ENU.exe", SdkInstallDir, "4.5.3", VerifyInstall))
            Case "3.0"
                SdkInstallDir = Path.GetPathRoot(Environment.SystemDirectory) & "Program Files (x86)\Reference Assemblies\Microsoft\Framework\.NETFramework"
                VerifyInstall = SdkInstallDir & "\v3.0\WPF\System.Printing.dll"
                Toutput.Add(New DownloadInfo("https://aka.ms/netfx3-00", SdkInstallDir, "3.0", VerifyInstall))
            Case "3.5"
                SdkInstallDir = Path.GetPathRoot(Environment.SystemDirectory) & "Program Files (x86)\Reference Assemblies\Microsoft\Framework\.NETFramework"
                VerifyInstall = SdkInstallDir & "\v3.5\System.Windows.Forms.dll"
                Toutput.Add(New DownloadInfo("https://aka.ms/netfx3-35", SdkInstallDir, "3.5", VerifyInstall))
            Case "2.0", "2"
                SdkInstallDir = Path.GetPathRoot(Environment.SystemDirectory) & "Program Files (x86)\Reference Assemblies\Microsoft\Framework\.NETFramework"
                VerifyInstall = SdkInstallDir & "\v2.0.50727\System.dll"
                Toutput.Add(New DownloadInfo("https://aka.ms/netfx20", SdkInstallDir, "2.0", VerifyInstall))

            ' Returning here skips the field fill-in below.
            Case Else
                '未知
                Return {}
        End Select

        Toutput.ForEach(Sub(i) i.FailInstallUrl = "https://dotnet.microsoft.com/download/dotnet/Version")
        Toutput.ForEach(Sub(i) i.VNetFramework = NetFramework.NetFramework)
        ' The composite label keeps empty parts: "4.8" with empty platform and profile gives
        ' "4.8..", and "4.5.1", "x86", "Client" gives "4.5.1.x86.Client".
        Toutput.ForEach(Sub(i) i.DotNetVersion = TargetFrameworkVersion & "." & PlatformTarget & "." & TargetFrameworkProfile)
        ' Every entry built here has a URL, so a save path is always derived. An installer ending
        ' in "ndp48-devpack-enu.exe" becomes StartupPath\Download\ndp48-devpack-enu.exe, and
        ' entries that share an installer share the path.
        Toutput.ForEach(Sub(i) i.DownLoadSaveFilePath = Application.StartupPath & "\Download\" & Path.GetFileName(New Uri(i.Url).LocalPath))
        Return Toutput.ToArray()
    End Function

End Class
