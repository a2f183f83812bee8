' Sets a project's neutral resource language and satellite-language settings, choosing one of two
' routes by project style. An SDK-style project file is edited as XML, setting
' SatelliteResourceLanguages and NeutralLanguage in its first PropertyGroup. Any other project has
' its AssemblyInfo source rewritten through a Roslyn DocumentEditor, which replaces or adds the
' AssemblyCulture and NeutralResourcesLanguage assembly attributes. When no AssemblyInfo document
' is found, one is generated, written to disk and registered as a Compile item. The entry point
' runs the whole update twice, first with empty values and then with the configured ones.
Imports System.Runtime.CompilerServices
Imports Microsoft.Build.Locator
Imports Microsoft.CodeAnalysis
Imports Microsoft.CodeAnalysis.Editing
Imports Microsoft.CodeAnalysis.MSBuild
Imports Microsoft.CodeAnalysis.Text
Imports Microsoft.CodeAnalysis.VisualBasic
Imports Microsoft.CodeAnalysis.VisualBasic.Syntax
Imports NetConfig
Imports System.Xml.Linq

Public Class AddLangAttr
    ''' <summary>
    ''' Starts the update without waiting for it: StartAdd is an Async Sub, so this returns as soon
    ''' as StartAdd's first Await yields.
    ''' </summary>
    Shared Sub AddLangAttrStart()
        Dim instance As New AddLangAttr()
        instance.StartAdd()
    End Sub

    ''' <summary>
    ''' These names go to the syntax generator as written; FindAttributeNode strips the "Attribute"
    ''' suffix before matching existing code.
    ''' </summary>
    Private ReadOnly AttrSatellite As String = "AssemblyCultureAttribute"
    Private ReadOnly AttrNeutral As String = "NeutralResourcesLanguageAttribute"

    ''' <summary>
    ''' Builds the attribute in the project's language, then either swaps it in for the first
    ''' matching assembly attribute list or adds it to the root. Edits are only queued in the
    ''' editor; nothing reaches disk until the caller reads GetChangedDocument.
    ''' </summary>
    Private Sub ProcessAttribute(editor As DocumentEditor, root As SyntaxNode, attrName As String, value As String, isVB As Boolean)
        ' 查找已存在的节点
        Dim existingAttrNode As SyntaxNode = FindAttributeNode(root, attrName, isVB)

        ' 创建互操作性安全的属性节点
        Dim newAttr As SyntaxNode = editor.Generator.GetAttributes(editor.Generator.AddAttributes(editor.Generator.CompilationUnit(),
            editor.Generator.Attribute(attrName,
                editor.Generator.AttributeArgument(editor.Generator.LiteralExpression(value))
            )
        )).First()
        ' newAttr is the list that GetAttributes pulls out of a throwaway compilation unit, so it
        ' already has the assembly target. WithTriviaFrom keeps the comments and line breaks
        ' around the list it replaces.
        If existingAttrNode IsNot Nothing Then
            ' The new list is an assembly attribute list and takes the place of the found list;
            ' without a match, it is added to the compilation unit.
            editor.ReplaceNode(existingAttrNode, newAttr.WithTriviaFrom(existingAttrNode))
        Else
            ' root is the unedited tree, so a later call for the other attribute still searches
            ' the original text; two misses give two separate additions.
            editor.AddAttribute(root, newAttr)
        End If
    End Sub

    ' 判断是否为SDK风格项目
    Public Function IsSdkStyleProject(projectPath As String) As Boolean
        ' Any failure to read or parse the file is logged and counts as not SDK-style, which sends
        ' ExecuteAsync down the AssemblyInfo route.
        Try
            Dim ns As String()
            ' 确保文件存在
            If Not IO.File.Exists(projectPath) Then Return False
            Dim doc As XDocument = XDocument.Load(projectPath)
            Dim projectElement As XElement = doc.Root
            ' 特征1: 根节点有Sdk属性 (最简单的检测方式)
            If projectElement Is Nothing Then Return False
            ' Example: a root written as <Project Sdk="Microsoft.NET.Sdk"> returns True here
            ' without further checks.
            If projectElement.Attribute("Sdk") IsNot Nothing Then
                Return True
            End If
            ' 特征2: 检查顶部的Import节点是否有Sdk属性
            If projectElement.Elements().Any(Function(e) e.Name.LocalName = "Import" AndAlso e.Attribute("Sdk") IsNot Nothing) Then
                Return True
            End If
            ' 特征3: 检查默认命名空间 (SDK风格项目不使用默认命名空间)
            Dim rootNamespace As String = projectElement.Name.NamespaceName
            ' Legacy project files put their root in the MSBuild XML namespace, so a root with no
            ' namespace counts as SDK-style. A namespaced root with no Sdk attribute or Sdk import
            ' goes on below.
            If String.IsNullOrEmpty(rootNamespace) Then Return True

            ' 特征4: 检查Import节点引用的传统目标文件
            ns = {"Compile", "Content", "None"}
            ' This check and the final line both return False, so every namespaced root reaching
            ' this point is reported as not SDK-style, whatever its Import elements reference.
            If projectElement.Elements().Any(Function(e)
                                                 If e.Name.LocalName = "Import" Then
                                                     Dim importProject As String = e.Attribute("Project")?.Value
                                                     If Not String.IsNullOrEmpty(importProject) Then Return ns.Any(Function(t) importProject.Contains(t))
                                                 End If
                                                 Return False
                                             End Function) Then
                Return False
            End If

            ' 默认认为不是SDK风格
            Return False
        Catch ex As Exception
            MLog.WriteLog("IsSdkStyleProject", ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' 为没有AssemblyInfo或语言设置的sdk风格项目创建相关设置
    ''' </summary>
    ''' <param name="project"></param>
    ''' <param name="vValue"></param>
    ''' <param name="lValue"></param>
    Private Sub CreateNewAssemblyInfo(project As Project, vValue As String, lValue As String)
        ' The generator follows the project's language. System.Resources and System.Reflection are
        ' imported because the two attribute types live in them.
        Dim generator As SyntaxGenerator = SyntaxGenerator.GetGenerator(project)
        ' 创建新的程序集信息文档
        Dim isVB As Boolean = project.Language = "Visual Basic"
        Dim systemImport = generator.NamespaceImportDeclaration("System.Resources")
        Dim reflectionImport = generator.NamespaceImportDeclaration("System.Reflection")

        Dim attr1 = generator.Attribute(AttrSatellite, generator.AttributeArgument(generator.LiteralExpression(vValue)))

        Dim attr2 = generator.Attribute(AttrNeutral, generator.AttributeArgument(generator.LiteralExpression(lValue)))

        Dim [imports] As New List(Of SyntaxNode) From {systemImport, reflectionImport}
        ' AddAttributes on a compilation unit yields assembly-level attributes, Assembly: in VB or
        ' [assembly: ] in C#, with the culture attribute first.
        Dim compilationUnit As SyntaxNode = generator.AddAttributes(generator.CompilationUnit([imports]), attr1, attr2)

        ' 构建标准目录路径
        Dim dir = IO.Path.GetDirectoryName(project.FilePath)
        ' 优先选择"My_Project"目录（如果存在）
        If isVB AndAlso IO.Directory.Exists(IO.Path.Combine(dir, "My_Project")) Then
            ' Only VB projects look for a My_Project folder; otherwise the file goes beside the
            ' project file.
            dir = IO.Path.Combine(dir, "My_Project")
        End If
        ' 确定文件名
        Dim fileName As String = IO.Path.Combine(dir, If(isVB, "AssemblyInfo.vb", "AssemblyInfo.cs"))
        ' WriteAllText replaces any existing file of that name, and UTF8Encoding(True) writes a
        ' byte order mark. NormalizeWhitespace gives the generated nodes their spacing and line
        ' breaks.
        IO.File.WriteAllText(fileName, compilationUnit.NormalizeWhitespace().ToFullString(), New System.Text.UTF8Encoding(True))
        ' The file is listed in the project because a legacy project compiles only the items it
        ' names.
        AddCompileItem(project.FilePath, fileName)
        MInfo.Send(InfoType.INFO, "新的程序集信息文档已创建：" & fileName, ShowLogType.None)

    End Sub

    Private Sub AddCompileItem(projectPath As String, fileName As String)
        Dim doc As XDocument = XDocument.Load(projectPath)
        ' The new elements take the root's namespace; bare names under a namespaced root would be
        ' saved with xmlns="" and fall outside the MSBuild namespace.
        Dim ns = doc.Root.Name.Namespace
        Dim include As String = fileName.Substring(IO.Path.GetDirectoryName(projectPath).Length).TrimStart(IO.Path.DirectorySeparatorChar, IO.Path.AltDirectorySeparatorChar)
        ' Each call appends a new ItemGroup at the end of the project and does not look for an
        ' existing Compile item.
        doc.Root.Add(New XElement(ns + "ItemGroup", New XElement(ns + "Compile", New XAttribute("Include", include))))
        doc.Save(projectPath)
    End Sub

    Private Sub UpdateXmlTag(parent As XElement, name As XName, value As String)
        ' Only the first child with that name is examined; setting Value replaces all of its
        ' content with the text.
        Dim element = parent.Element(name)
        If element IsNot Nothing Then
            ' 更新现有元素
            element.Value = value
        Else
            ' 创建新元素
            parent.Add(New XElement(name, value))
        End If
    End Sub

    ''' <summary>
    ''' 修改SDK风格项目文件
    ''' </summary>
    ''' <param name="path"></param>
    ''' <param name="vValue"></param>
    ''' <param name="lValue"></param>
    Private Sub UpdateSdkProjectFile(path As String, vValue As String, lValue As String)
        Dim doc As XDocument = XDocument.Load(path)
        Dim ns = doc.Root.Name.Namespace

        ' 查找或创建PropertyGroup元素
        Dim propertyGroup = doc.Root.Element(ns + "PropertyGroup")
        ' Only the first PropertyGroup is used, even if it carries a Condition. A newly created
        ' one is placed first in the project.
        If propertyGroup Is Nothing Then
            propertyGroup = New XElement(ns + "PropertyGroup")
            doc.Root.AddFirst(propertyGroup)
        End If

        ' 更新所有相关元素
        UpdateXmlTag(propertyGroup, ns + "SatelliteResourceLanguages", vValue)
        ' Empty strings leave empty elements rather than removing them, which is what StartAdd's
        ' first pass writes.
        UpdateXmlTag(propertyGroup, ns + "NeutralLanguage", lValue)

        doc.Save(path)
        MInfo.Send(InfoType.INFO, "已升级项目以支持多语言标签：" & IO.Path.GetFileName(path), ShowLogType.None)

    End Sub

    ' 查找方法：在语法树中定位现有属性节点
    Private Function FindAttributeNode(root As SyntaxNode, attrName As String, isVB As Boolean) As SyntaxNode
        ' 提取纯属性名称（忽略命名空间）
        Dim pureAttrName As String = attrName.Split("."c).Last().Replace("Attribute", String.Empty)
        ' 遍历所有属性：
        ' 1. 转换为目标语言的属性节点
        ' 2. 检查属性目标是否为Assembly（程序集级别）
        ' 3. 检查属性名称是否匹配

        If isVB Then
            ' Example: "NeutralResourcesLanguageAttribute" reduces to "NeutralResourcesLanguage".
            ' Matching is a substring test on the name text, so both NeutralResourcesLanguage and
            ' System.Resources.NeutralResourcesLanguageAttribute match. VB keeps the Assembly:
            ' target on each attribute, so the test runs per attribute, but the whole enclosing
            ' list is returned.
            For Each attrList As AttributeListSyntax In root.DescendantNodes().OfType(Of AttributeListSyntax)()
                For Each attr As VisualBasic.Syntax.AttributeSyntax In attrList.Attributes
                    If attr.Target IsNot Nothing AndAlso
                       Microsoft.CodeAnalysis.VisualBasicExtensions.IsKind(attr.Target.AttributeModifier, Microsoft.CodeAnalysis.VisualBasic.SyntaxKind.AssemblyKeyword) AndAlso
                       attr.Name.ToString().Contains(pureAttrName) Then
                        Return attrList
                    End If
                Next
            Next
        Else
            ' In C# the assembly: target belongs to the list, so each list is tested once and
            ' returned if any of its attributes matches. The first match in document order wins.
            For Each attrList As CSharp.Syntax.AttributeListSyntax In root.DescendantNodes().OfType(Of CSharp.Syntax.AttributeListSyntax)()
                If attrList.Target IsNot Nothing AndAlso
                   CSharpExtensions.IsKind(attrList.Target.Identifier, Microsoft.CodeAnalysis.CSharp.SyntaxKind.AssemblyKeyword) AndAlso
                   attrList.Attributes.Any(Function(toReplace As CSharp.Syntax.AttributeSyntax) toReplace.Name.ToString().Contains(pureAttrName)) Then
                    Return attrList
                End If
            Next
        End If

        ' 未找到匹配节点则返回Nothing
        Return Nothing
    End Function

    ''' <summary>
    ''' The second pass starts only after the first finishes and overwrites what it wrote.
    ''' ExecuteAsync catches every exception, so a failed first pass does not stop the second.
    ''' </summary>
    Async Sub StartAdd()

        ' 处理主项目
        Await ExecuteAsync(MConfig.BaseProjectFilePath, "", "")
        Await ExecuteAsync(MConfig.BaseProjectFilePath, MConfig.BaseCurrentVersionLang, MConfig.BaseCurrentMasterDefaultLang)

    End Sub

    Public Async Function ExecuteAsync(projectPath As String, satelliteVersion As String, neutralLang As String) As Task
        Try
            If IsSdkStyleProject(projectPath) Then
                ' SDK-style项目: 直接修改.csproj/.vbproj文件
                UpdateSdkProjectFile(projectPath, satelliteVersion, neutralLang)
            Else
                ' 传统项目: 修改AssemblyInfo文件
                Await UpdateLegacyProjectAsync(projectPath, satelliteVersion, neutralLang)
            End If
        Catch ex As Exception
            ' The error is logged, reported and printed but not rethrown, so the returned Task
            ' completes normally.
            MLog.WriteLog("ExecuteAsync", ex)
            MInfo.Send(InfoType.INFO, "修改程序集信息文件失败 ：" & ex.Message, ShowLogType.None)
            Console.WriteLine($"处理失败 '{IO.Path.GetFileName(projectPath)}': {ex.Message}")
        End Try
    End Function

    ''' <summary>
    ''' 从项目中查找AssemblyInfo文档
    ''' </summary>
    ''' <param name="project"></param>
    ''' <returns></returns>
    Private Function FindAssemblyInfoDocument(project As Project) As Document
        ' 优先级顺序的路径模式
        Dim possiblePaths = {
                           "My_Project\AssemblyInfo.vb",
                           "My_Project\AssemblyInfo.cs",
                           "AssemblyInfo.vb",
                           "AssemblyInfo.cs"
                           }

        ' 尝试标准路径模式（使用不区分大小写的比较）
        For Each path In possiblePaths
            ' Patterns are tried in array order, each against every document, so a
            ' My_Project\AssemblyInfo.vb anywhere beats a plain AssemblyInfo.cs. EndsWith ignores
            ' case but requires backslashes.
            Dim doc = project.Documents.FirstOrDefault(Function(d) d.FilePath IsNot Nothing AndAlso
                                                                       d.FilePath.EndsWith(path, StringComparison.OrdinalIgnoreCase))
            ' If no pattern matches, the fallback takes the first document whose name contains
            ' "assembly" in any case, such as AssemblyHelpers.vb.
            If doc IsNot Nothing Then Return doc
        Next
        ' 尝试非标准位置（回退方案）
        Return project.Documents.FirstOrDefault(Function(d) d.Name.ToLower.Contains("assembly"))
    End Function

    Private Async Function UpdateLegacyProjectAsync(projectPath As String, vValue As String, lValue As String) As Task

        ' 除了 SDK 风格项目外，查找 所有项目中编辑器支持的文档（VB 或 C#）
        Dim isVB As Boolean = Mproject.Language = "Visual Basic"
        ' The project edited is Mproject, not the one at projectPath. Its Language decides which
        ' syntax FindAttributeNode searches.
        Dim assemblyInfoDoc = FindAssemblyInfoDocument(Mproject)


        ' 创建文件的逻辑（如果不存在则创建）
        If assemblyInfoDoc Is Nothing Then
            ' The new file gets an empty culture, which keeps the built assembly a main rather
            ' than a satellite assembly. Returning skips the editing below.
            CreateNewAssemblyInfo(Mproject, String.Empty, lValue)
            Return
        End If
        ' 使用 Roslyn 的 DocumentEditor 安全修改文件
        Dim editor As DocumentEditor = Await DocumentEditor.CreateAsync(assemblyInfoDoc)
        Dim root As SyntaxNode = Await assemblyInfoDoc.GetSyntaxRootAsync()
        ' 处理两个属性
        ProcessAttribute(editor, root, AttrSatellite, String.Empty, isVB)
        ' AssemblyCulture is always written as an empty string, whatever vValue holds. Both calls
        ' search the same original root and queue their edits on one editor.
        ProcessAttribute(editor, root, AttrNeutral, lValue, isVB)

        ' 应用更改并保存文档
        Dim newDoc = editor.GetChangedDocument()
        Dim text = Await newDoc.GetTextAsync()
        Dim cc As String = text.ToString()
        ' The edited text is written straight to disk rather than applied to a workspace, so
        ' Mproject still holds the old document.
        IO.File.WriteAllText(assemblyInfoDoc.FilePath, cc, New System.Text.UTF8Encoding(True))
        MInfo.Send(InfoType.INFO, "已更新语言信息：" & assemblyInfoDoc.FilePath, ShowLogType.None)

    End Function
End Class
