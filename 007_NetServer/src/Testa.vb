' Opens one fixed VB project through an MSBuild workspace, passes it to a scan routine that yields
' a compilation, runs two WPF setup steps, and waits for Enter before disposing the workspace.
Imports Microsoft.Build.Locator
Imports Microsoft.CodeAnalysis.MSBuild
Imports System.IO

Public Class Testa

    Public Shared Async Sub AnalyzeSolutionOrProject()

        Dim workspace As MSBuildWorkspace = MSBuildWorkspace.Create()
        Try

        ' 1. 确定要分析的解决方案或项目文件路径


        Dim projectFile As String = "G:\VBdome\XmlToVbDemoApp\XmlToVbDemoApp.vbproj"

        ' Result blocks this thread until the project has loaded.
        Mproject = workspace.OpenProjectAsync(projectFile).Result

        MCompilation = ProjectHost.ProjectHnadler.Test_CodeScanUpdate_VBCSharpCompilation(Mproject)
        AWpfNameSpaceAnd.WpfWindowsAddNameSpaceAndMuLoad()
        WpfShowMainSet.WepShowSet()
        ' 等待用户按键退出，以便查看控制台输出
        Console.ReadLine()

        Finally
        ' Finally disposes the workspace even when loading or scanning throws.
        workspace.Dispose()
        End Try

    End Sub

End Class
