Imports System.IO
Imports System.Xml.Linq
Imports ElsaNix
Imports NetConfig
Imports Xunit

' The window looks for the helper beside the program that runs it (Application.ExecutablePath, under
' Mono the process's own exe), so each job runs this assembly as a program in a process of its own: it
' starts the job the way the window does (BuildServer.Strat: host opened, helper launched) and writes
' down what the helper reports until the message that ends the run.
Public Module Program
    ' The window's globals live in its Friend module.
    Private ReadOnly VModule As Type = GetType(TaskCommon).Assembly.GetType("ElsaNix.Module1")

    Public Sub Main(args As String())
        If Environment.GetEnvironmentVariable("JOIN_START") IsNot Nothing Then StartAsTheUserDoes(Environment.GetEnvironmentVariable("JOIN_START")) : Return
        ' A project made as the create dialog makes one, in a process of its own (it shows a progress window).
        If args(0) = "create" Then Environment.Exit(If(LangProject.CreateLangProject(args(1), args(2), "Lang", BaseConfig.ProjectTypeEnum.WinForms, BaseConfig.ProjectLangEnum.VB), 0, 1))
        ' The project is opened as the window opens one (its config file read back, the databases set).
        VModule.GetField("MConfigFilePath").SetValue(Nothing, Path.Combine(args(1), "sample.cfg"))
        ' A WPF sample is set up as the project-settings page sets a WPF project: its type and its XAML steps.
        Dim VIsWpf = File.Exists(Path.Combine(args(1), "App.xaml"))
        VModule.GetField("MConfig").SetValue(Nothing, New BaseConfig With {.GetProjectConfigFilePath = Path.GetFileName(Directory.GetFiles(args(1), "*.*proj").Single()),
            .ProjectType = If(VIsWpf, BaseConfig.ProjectTypeEnum.WpfForm, BaseConfig.ProjectTypeEnum.WinForms), .ProjectLang = If(VIsWpf, BaseConfig.ProjectLangEnum.Charp, BaseConfig.ProjectLangEnum.VB),
            .ProjectSyn_IsEanbleWpfMuAdd = VIsWpf, .ProjectSyn_IsEanbleWpfMuContentGet = VIsWpf})
        CType(VModule.GetField("MConfig").GetValue(Nothing), BaseConfig).SaveConfig()
        BaseCommon.ReadConfigFile(Path.Combine(args(1), "sample.cfg"))
        Dim VConfig = CType(VModule.GetField("MConfig").GetValue(Nothing), BaseConfig)
        Dim VServer = CType(VModule.GetField("MBuildServer").GetValue(Nothing), BNServer.BuildServer)
        Dim VMode = CType([Enum].Parse(GetType(WorkConfigMode), args(0)), WorkConfigMode)
        Dim VLines As New List(Of String)
        Dim VDone As New Threading.ManualResetEventSlim
        Select Case VMode
            Case WorkConfigMode.ProjectInfo : TaskCommon.StartGetProjectInfo()
            Case WorkConfigMode.CodeScan : TaskCommon.StartScanDllCodeToResxFile()
            Case WorkConfigMode.FileContentScan_解密 : TaskCommon.StartScanFileContent()
            Case Else
                ' Built as the window's scan page (WinFormContentThSpeed.5.vb) builds its job.
                VServer.Strat(New WorkConfigItem With {.Mode = VMode, .ResoucesSynMode = VConfig.ResoucesSynType, .BaseProjectFilePath = VConfig.GetNewTragetProjectFilePath,
                    .BaseSaveResxFilePath = VConfig.GetLangDirPath & "LangResx\" & VConfig.ScanCustom_ResourcesName & ".resx", .BaseCurrentMasterDefaultLang = VConfig.LangSourcesLang,
                    .BaseCurrentVersionLang = VConfig.LangGenVersion, .IsEnabledFileBack = True, .FileBackPath = VConfig.GetLangDirPath & "FileBack", .IsProjDelteMuLangResxFile = VConfig.FastTh_IsProjDelteMuLangResxFile}, False)
        End Select
        If VServer.VServicehost Is Nothing Then File.WriteAllLines(args(2), {"not started"}) : Return
        AddHandler CType(VServer.VServicehost.SingletonInstance, BNServer.IServerMan).OpertionInofEvent,
            Sub(VType, VKey, VValue, VAttr, VOther)
                SyncLock VLines
                    VLines.Add(String.Join("|", {VType.ToString(), VKey, VValue, VAttr, String.Join(",", If(VOther, {}))}))
                End SyncLock
                If VType = InfoType.ProjectType OrElse VType = InfoType.RunInfo Then VDone.Set()
            End Sub
        VDone.Wait(TimeSpan.FromSeconds(120))
        If VServer.ProjectInfo IsNot Nothing Then VLines.Add("BaseProjectInfo|" & VServer.ProjectInfo.AssemblyName & "|" & VServer.ProjectInfo.TargetFrameworkVersion)
        File.WriteAllLines(args(2), VLines)
    End Sub

    Public Function RunJob(VMode As WorkConfigMode, VSample As String, Optional ByRef VDir As String = Nothing) As String()
        VDir = CopySample(VSample)
        Dim result As String = Path.GetTempFileName()
        RunProgram({VMode.ToString(), VDir, result}, VDir)
        Dim VLines = File.ReadAllLines(result)
        Assert.Contains(VLines, Function(i) i.StartsWith(InfoType.ProjectType.ToString() & "|")) ' the run's end, by whichever of its names
        Dim VDirText = VDir
        Return VLines.Select(Function(i) i.Replace(VDirText, "<dir>")).ToArray()
    End Function

    Public Function CopySample(VSample As String) As String
        Dim VDir = Path.Combine(Path.GetTempPath(), "join-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(VDir)
        For Each VFile In Directory.GetFiles(Path.Combine(Path.GetDirectoryName(ProgramPath()), "Samples", VSample))
            File.WriteAllBytes(Path.Combine(VDir, Path.GetFileName(VFile)), File.ReadAllBytes(VFile)) ' Mono's File.Copy can loop on sendfile here
        Next
        Using VRestore = Process.Start(New ProcessStartInfo("dotnet", "restore """ & VDir & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            VRestore.StandardOutput.ReadToEnd()
            VRestore.WaitForExit()
        End Using
        Return VDir
    End Function

    Public Function ProgramPath() As String
        Return New Uri(GetType(Program).Assembly.CodeBase).LocalPath ' the runner may run a shadow copy
    End Function

    ' Runs this assembly as a program with the arguments and environment given, as the README starts the window (its locale included).
    Public Sub RunProgram(VArgs As String(), VDir As String, ParamArray VEnvironment As String())
        ' The program's output is read off, not shared with the test host's (sharing it can end the program).
        Dim VStart = New ProcessStartInfo("mono", String.Join(" ", {ProgramPath()}.Concat(VArgs).Select(Function(i) """" & i & """"))) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        ' The user's-data backups (LocalApplicationData) go into the sample's folder.
        VStart.EnvironmentVariables("XDG_DATA_HOME") = VDir
        VStart.EnvironmentVariables("LANG") = "en_US.UTF-8"
        VStart.EnvironmentVariables("MONO_IOMAP") = "all"
        For Each VPair In VEnvironment.Select(Function(i) i.Split({"="c}, 2))
            VStart.EnvironmentVariables(VPair(0)) = VPair(1)
        Next
        Using VRun = Process.Start(VStart)
            VRun.BeginOutputReadLine()
            VRun.BeginErrorReadLine()
            If Not VRun.WaitForExit(150000) Then VRun.Kill()
        End Using
    End Sub
End Module

Public Class JoinTests
    <Fact>
    Public Sub ProjectInfoReportsNamesAndForms()
        Dim VLines = RunJob(WorkConfigMode.ProjectInfo, "VbApp")
        Assert.Contains("InputItemFile|FormCreateItem|ProjectRunInfo||VbApp,VbApp", VLines)
        Assert.Contains(VLines, Function(i) i.StartsWith("InputItemFile|FormCreateItem|AddItem||") AndAlso i.Contains("VbApp.Form1"))
        Assert.Contains(VLines, Function(i) i.StartsWith("GetProjectClassByInterfaceComplete|"))
        Assert.Contains("BaseProjectInfo|VbApp|net48", VLines)
    End Sub

    <Fact>
    Public Sub CodeScanWritesTheBaseResx()
        Dim VDir As String = Nothing
        Dim VLines = RunJob(WorkConfigMode.CodeScan, "CsApp", VDir)
        Assert.Contains(VLines, Function(i) i.StartsWith("Succeed|"))
        ' The marked string, keyed by the MD5 the language DLL looks it up by.
        Dim VResx = XDocument.Load(Directory.GetFiles(Path.Combine(VDir, "LangResx"), "*.resx").Single())
        Assert.Contains(VResx.Root.Elements("data"), Function(i) i.@name = "BE5FBBE34CE9979BFB6576D9EDDC5612" AndAlso i.Element("value").Value = "保存")
    End Sub

    <Fact>
    Public Sub FileContentScanFillsTheReviewGrid()
        Dim VLines = RunJob(WorkConfigMode.FileContentScan_解密, "VbApp")
        Assert.Contains(VLines, Function(i) i.StartsWith("FileContent|FileContentInfo|||") AndAlso i.Contains("<dir>/Program.vb") AndAlso i.Contains("""你好"""))
    End Sub

    <Fact>
    Public Sub ProjectBuildBuildsTheSample()
        Dim VLines = RunJob(WorkConfigMode.ProjectQuoteScanBuild, "CsApp")
        Assert.Contains(VLines, Function(i) i.StartsWith("Succeed|"))
    End Sub

    <Fact>
    Public Sub FollowUpStepsChangeTheProject()
        Dim VDir As String = Nothing
        Dim VLines = RunJob(WorkConfigMode.all_go, "VbApp", VDir)
        Dim VSample = Path.Combine(Path.GetDirectoryName(New Uri(GetType(Program).Assembly.CodeBase).LocalPath), "Samples", "VbApp")
        ' Backups first: the copies hold the files as they were.
        Assert.Equal(File.ReadAllText(Path.Combine(VSample, "Program.vb")), File.ReadAllText(Path.Combine(VDir, "FileBack", "Program.vb")))
        Assert.Equal(File.ReadAllText(Path.Combine(VSample, "Form1.Designer.vb")), File.ReadAllText(Path.Combine(VDir, "FileBack", "Form1.Designer.vb")))
        Assert.NotEmpty(Directory.GetFiles(VDir, "Program.vb*MuLangBak*", SearchOption.AllDirectories))
        ' Mu wrapping of the message text; the form made localizable, its texts moved to the resx it reports.
        Assert.Contains("Forms.FN(""你好"")", File.ReadAllText(Path.Combine(VDir, "Program.vb")))
        Dim VDesigner = File.ReadAllText(Path.Combine(VDir, "Form1.Designer.vb"))
        Assert.Contains("resources.ApplyResources(Me.Button1, ""Button1"")", VDesigner)
        Assert.DoesNotContain("""确定""", VDesigner)
        Assert.Contains("InputItemFile|FormCreateItem|AddItem||<dir>/form1.Designer.resx,VbApp.Form1,VbApp,Form1,", String.Join(vbLf, VLines))
        Assert.Contains("确定", File.ReadAllText(Path.Combine(VDir, "form1.Designer.resx")))
    End Sub
End Class
