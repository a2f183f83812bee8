Imports System.IO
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
        VModule.GetField("MConfigFilePath").SetValue(Nothing, Path.Combine(args(1), "sample.cfg"))
        Dim VConfig = New BaseConfig With {.GetProjectConfigFilePath = Path.GetFileName(Directory.GetFiles(args(1), "*.*proj").Single())}
        VModule.GetField("MConfig").SetValue(Nothing, VConfig)
        Dim VServer = CType(VModule.GetField("MBuildServer").GetValue(Nothing), BNServer.BuildServer)
        Dim VWork As New WorkConfigItem With {.Mode = CType([Enum].Parse(GetType(WorkConfigMode), args(0)), WorkConfigMode), .BaseProjectFilePath = VConfig.GetNewTragetProjectFilePath, .BaseCurrentVersionLang = "zh-CN", .FileBackPath = Path.Combine(args(1), "FileBack")}
        Dim VLines As New List(Of String)
        Dim VDone As New Threading.ManualResetEventSlim
        Select Case VWork.Mode
            Case WorkConfigMode.ProjectInfo : TaskCommon.StartGetProjectInfo()
            Case WorkConfigMode.CodeScan : TaskCommon.StartScanDllCodeToResxFile()
            Case Else : VServer.Strat(VWork, False)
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

    Public Function RunJob(VMode As WorkConfigMode, VSample As String) As String()
        Dim VDir = Path.Combine(Path.GetTempPath(), "join-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(VDir)
        Dim exe As String = New Uri(GetType(Program).Assembly.CodeBase).LocalPath ' the runner may run a shadow copy
        For Each VFile In Directory.GetFiles(Path.Combine(Path.GetDirectoryName(exe), "Samples", VSample))
            File.Copy(VFile, Path.Combine(VDir, Path.GetFileName(VFile)))
        Next
        Using VRestore = Process.Start(New ProcessStartInfo("dotnet", "restore """ & VDir & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            VRestore.StandardOutput.ReadToEnd()
            VRestore.WaitForExit()
        End Using
        Dim result As String = Path.GetTempFileName()
        ' The program's output is read off, not shared with the test host's (sharing it can end the program).
        Using VRun = Process.Start(New ProcessStartInfo("mono", String.Join(" ", {exe, VMode.ToString(), VDir, result}.Select(Function(i) """" & i & """"))) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
            VRun.BeginOutputReadLine()
            VRun.BeginErrorReadLine()
            If Not VRun.WaitForExit(150000) Then VRun.Kill()
        End Using
        Dim VLines = File.ReadAllLines(result)
        Assert.Contains(VLines, Function(i) i.StartsWith("ProjectType|"))
        Return VLines.Select(Function(i) i.Replace(VDir, "<dir>")).ToArray()
    End Function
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
    Public Sub CodeScanRuns()
        Dim VLines = RunJob(WorkConfigMode.CodeScan, "CsApp")
        Assert.Contains(VLines, Function(i) i.StartsWith("Succeed|"))
    End Sub

    <Fact>
    Public Sub ProjectBuildBuildsTheSample()
        Dim VLines = RunJob(WorkConfigMode.ProjectQuoteScanBuild, "CsApp")
        Assert.Contains(VLines, Function(i) i.StartsWith("Success|"))
    End Sub

    <Fact(Skip:="The follow-up steps are not finished yet (issue 11).")>
    Public Sub FollowUpStepsChangeTheProject()
        Dim VLines = RunJob(WorkConfigMode.all_go, "VbApp")
        Assert.Contains(VLines, Function(i) i.StartsWith("Info|") AndAlso i.Contains("Form1"))
    End Sub
End Class
