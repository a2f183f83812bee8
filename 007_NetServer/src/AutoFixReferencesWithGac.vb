' Adds metadata references to a Roslyn project when its compilation reports certain errors. It
' compiles the project and keeps the error diagnostics whose ID contains one of three codes. If
' any remain, it walks a fixed list of assembly names. For each name not already referenced, it
' looks for a DLL first in the runtime directory and then under the GAC_32 and GAC_MSIL folders of
' the Windows directory. In the GAC folders it takes the highest-version subfolder that
' GacDirVersion ranks. Every file found is added in one call.
Imports Microsoft.CodeAnalysis
Imports Microsoft.CodeAnalysis.Diagnostics
Imports System
Imports System.Runtime.InteropServices

Public Class AutoFixReferencesWithGac


    Public Async Function AddGacReferencesAsync(project As Project) As Task(Of Project)
        ' static project-level fix to add missing references quickly

        Dim fixes As List(Of String)
        Dim compilation = Await project.GetCompilationAsync()
        Dim diagnostics = compilation.GetDiagnostics()
        ' Only Error-severity diagnostics count, and Contains matches substrings, so any ID that
        ' includes one of these texts qualifies.
        Dim missing = diagnostics.Where(Function(d) d.Severity = DiagnosticSeverity.Error AndAlso (d.Id.Contains("CS0246") OrElse d.Id.Contains("CS0103") OrElse d.Id.Contains("7026"))).ToList()

        If Not missing.Any() Then Return project

        Console.WriteLine($"Trying static references fix for project {project.Name}: {missing.Count} errors")
        fixes = New List(Of String)()
        fixes.Add("System.Collections.Generic")
        fixes.Add("System.Collections")
        fixes.Add("System")
        fixes.Add("System.Collections")   ' 新增强命名声明
        fixes.Add("System.Collections.Immutable") '  强命名 ImmutableHashSet 在这里' 新增强命名声明


        Dim fixedProject = project


        Dim added As New List(Of MetadataReference)()
        ' This is the runtime directory of the process running this code, not necessarily the one
        ' the project targets.
        Dim runtimeDir As String = RuntimeEnvironment.GetRuntimeDirectory()
        Dim gacPaths As New List(Of String)()
        gacPaths.Add(IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Windows), "Microsoft.NET/assembly/GAC_32"))
        gacPaths.Add(IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Windows), "Microsoft.NET/assembly/GAC_MSIL"))

        ' Distinct collapses the repeated "System.Collections" entry so each name is probed once.
        For Each fixName In fixes.Distinct()
            ' 跳过项目内已引用的程序集
            If fixedProject.MetadataReferences.Any(Function(r) r.Display.Contains(fixName & ".dll")) Then Continue For

            ' An empty path means "not found", and the name is then skipped without adding
            ' anything.
            Dim dllPath As String = String.Empty

            ' 1. 标准运行时目录
            Dim dll = IO.Path.Combine(runtimeDir, fixName & ".dll")
            If IO.File.Exists(dll) Then
                dllPath = dll
            Else

                For Each baseGac In gacPaths
                    If IO.Directory.Exists(baseGac) Then
                        Dim componentPath = IO.Path.Combine(baseGac, fixName)
                        ' Version subfolders are ranked by the version GacDirVersion parses, with
                        ' the folder name as tiebreak.
                        If IO.Directory.Exists(componentPath) Then
                            ' 获取版本目录并按版本号降序排序，取最新的版本目录 (FirstOrDefault 在 Order By 之后选择第一项)
                            Dim latestVersionDir As String = IO.Directory.GetDirectories(componentPath).OrderByDescending(Function(d) GacDirVersion(d)).ThenByDescending(Function(d) d).FirstOrDefault()
                            If latestVersionDir IsNot Nothing Then
                                Dim potentialDllPath = IO.Path.Combine(latestVersionDir, fixName & ".dll")
                                If IO.File.Exists(potentialDllPath) Then
                                    dllPath = potentialDllPath
                                    ' Leaving at the first match means a hit under GAC_32 takes
                                    ' precedence over GAC_MSIL.
                                    Exit For
                                End If
                            End If
                        End If
                    End If
                Next
            End If

            If Not String.IsNullOrEmpty(dllPath) Then
                added.Add(MetadataReference.CreateFromFile(dllPath))
                Console.WriteLine($"  added ref {dllPath}")
            End If
        Next

        ' AddMetadataReferences returns a new Project and leaves the input unchanged, so callers
        ' must use the returned value.
        Return If(added.Any(), fixedProject.AddMetadataReferences(added), fixedProject)
    End Function

    Private Shared Function GacDirVersion(dir As String) As Version
        Dim parts = IO.Path.GetFileName(dir).Split("_"c)
        Dim v As Version = Nothing
        If parts.Length > 1 AndAlso Version.TryParse(parts(1), v) Then Return v
        Return New Version()
    End Function

End Class
