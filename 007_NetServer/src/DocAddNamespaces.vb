' Adds namespace imports to a Roslyn document, in either C# or Visual Basic. It first tries a
' syntax-tree route: it takes every import already present, removes those nodes, adds them back
' with the new ones after them, and has the Formatter reformat only the import nodes. If any step
' of that route throws, it falls back to editing the raw text. In the fallback, C# gets using
' lines at the very top, and Visual Basic gets Imports lines placed after any Option statements.
' InsertAfterOptions works out where those Visual Basic lines go.
Imports System.Runtime.CompilerServices
Imports Microsoft.CodeAnalysis.Editing
Imports Microsoft.CodeAnalysis
Imports Microsoft.CodeAnalysis.Formatting
Public Class DocAddNamespaces
    Public Shared Function AddUsingDirectives(ByVal document As Document, ByVal newNamespaces As String()) As Document
        ' isCS is read by the text fallback after a failure. It is set from the ".cs" extension
        ' here and later from the tree's language, so it may hold only the extension result if the
        ' failure happens early.
        Dim isCS = False
        Try
            If Not String.IsNullOrWhiteSpace(document.FilePath) Then
                If document.FilePath.ToLower.EndsWith(".cs") Then
                    isCS = True
                End If
            End If
            ' 1. 获取语法树根节点和语法生成器
            Dim root As SyntaxNode = document.GetSyntaxRootAsync.Result
            Dim generator = SyntaxGenerator.GetGenerator(document)


            ' 2. 获取现有的命名空间导入列表
            Dim existingImports As List(Of SyntaxNode) = generator.GetNamespaceImports(root).ToList
            ' Names are compared as exact, case-sensitive strings, so "system.io" does not match
            ' an existing "System.IO".
            Dim existingNamespaces As List(Of String) = existingImports _
            .Select(Function(n) generator.GetName(n)) _
            .ToList

            ' 3. 过滤掉已存在的命名空间
            Dim namespacesToAdd As List(Of String) = newNamespaces _
                .Where(Function(ns) Not existingNamespaces.Contains(ns)) _
                .ToList()

            ' When newNamespaces is empty or every entry is already imported, the input document
            ' is returned untouched and no formatting happens.
            If namespacesToAdd.Count = 0 Then
                Return document ' 没有需要添加的命名空间
            End If

            ' 4. 创建新命名空间导入节点（使用语言对应的换行符）
            Dim indentTrivia As SyntaxTrivia = If(root.Language = "C#",
                                 Microsoft.CodeAnalysis.CSharp.SyntaxFactory.CarriageReturnLineFeed,
                                 Microsoft.CodeAnalysis.VisualBasic.SyntaxFactory.CarriageReturnLineFeed)
            ' This makes the text fallback write C# using lines whenever the tree is C#, even if
            ' the file path has no .cs extension.
            If root.Language = "C#" Then
                isCS = True
            End If
            Dim newImportNodes As List(Of SyntaxNode) = namespacesToAdd _
                .Select(Function(ns) generator _
                    .NamespaceImportDeclaration(ns) _
                    .WithTrailingTrivia(indentTrivia)) _
                .ToList()

            ' 5. 移除所有现有导入（避免重复）
            Dim newRoot As SyntaxNode = root
            ' Existing imports are removed and then re-added ahead of the new ones, so they keep
            ' their order and the new imports follow in newNamespaces order.
            If existingImports.Any() Then
                newRoot = generator.RemoveNodes(root, existingImports)
            End If

            ' 6. 合并现有导入和新导入
            Dim allImports As List(Of SyntaxNode) = existingImports.Concat(newImportNodes).ToList()


            ' 7. 在文件顶部添加导入列表
            newRoot = generator.AddNamespaceImports(newRoot, allImports)


            ' 9. 确保有空行分隔
            ' VB.NET 最后一个 Imports 后应有一个空行
            ' 我们通过确保下一个节点有正确的前导 Trivia 来实现（在 newRoot 中，而不是 root 中）
            Dim firstMember As SyntaxNode = generator.GetMembers(newRoot).FirstOrDefault()
            ' This puts one line break ahead of the first member's existing leading trivia,
            ' separating it from the imports.
            If firstMember IsNot Nothing Then
                ' 在第一个成员前设置换行符作为前导 Trivia
                newRoot = newRoot.ReplaceNode(firstMember,
                    firstMember.WithLeadingTrivia(firstMember.GetLeadingTrivia().Insert(0, indentTrivia)))
            End If


            ' 10. 添加 Formatter 注解以优化格式
            Dim formatterAnnotation = Formatter.Annotation
            ' Only the import nodes carry the annotation, so the FormatAsync call below reformats
            ' those nodes and leaves the rest of the file as written.
            newRoot = newRoot.ReplaceNodes(generator.GetNamespaceImports(newRoot), Function(o, n) n.WithAdditionalAnnotations(formatterAnnotation))

            ' 11. 创建新文档并格式化
            Dim newDocument As Document = document.WithSyntaxRoot(newRoot)
            Dim formattedDocument As Document = Formatter.FormatAsync(newDocument, formatterAnnotation).Result


            Return formattedDocument
        Catch ex As Exception
            MLog.WriteLog("添加命名空间失败", ex)
        End Try

        ' The text fallback is reached only when the syntax route threw an exception.
        Try
            Dim content = document.GetTextAsync.Result.ToString
            Dim usings As New List(Of String)
            For Each ns In newNamespaces
                If String.IsNullOrWhiteSpace(ns) Then
                    Continue For
                End If
                If isCS Then
                    usings.Add("using " & ns & ";" & Environment.NewLine)
                Else
                    usings.Add("Imports " & ns & Environment.NewLine)
                End If

            Next
            ' Each candidate is matched as a whole line including Environment.NewLine, so an
            ' existing import with a different line ending or a trailing comment is not recognised
            ' and gets added again.
            For Each us In usings
                If content.Contains(us) Then
                    Continue For
                End If
                ' Each line is inserted ahead of the earlier ones, so the added imports end up in
                ' reverse order. For example, A then B gives "Imports B" above "Imports A".
                content = If(isCS, us & content, InsertAfterOptions(content, us))
            Next

            ' The whole text is replaced, so any annotations from the syntax route are not carried
            ' over.
            Return document.WithText(Microsoft.CodeAnalysis.Text.SourceText.From(content))
        Catch ex As Exception
            MLog.WriteLog("添加命名空间失败", ex)
            ' If the fallback also fails, the caller gets back the document it passed in.
            Return document
        End Try
    End Function

    ''' <summary>
    ''' Scans lines from the top and remembers the end of the last line starting with "Option ". The
    ''' scan stops at the first line that is not blank and not a ' comment. For example, with
    ''' "Option Strict On\nImports X", insertAt becomes 17, so the new line goes right before
    ''' "Imports X". With no Option lines, insertAt stays 0 and the line goes at the top.
    ''' </summary>
    Private Shared Function InsertAfterOptions(ByVal content As String, ByVal line As String) As String
        Dim pos = 0
        Dim insertAt = 0
        While pos < content.Length
            Dim lineEnd = content.IndexOf(ChrW(10), pos)
            ' A final line without a line feed runs to the end of the content.
            Dim nextPos = If(lineEnd < 0, content.Length, lineEnd + 1)
            Dim text = content.Substring(pos, nextPos - pos).Trim()
            If text.StartsWith("Option ", StringComparison.OrdinalIgnoreCase) Then
                insertAt = nextPos
            ElseIf text.Length > 0 AndAlso Not text.StartsWith("'") Then
                Exit While
            End If
            pos = nextPos
        End While
        ' When the last Option line is also the last line and has no line feed, a newline is put
        ' first so the import does not join that line.
        If insertAt > 0 AndAlso content(insertAt - 1) <> ChrW(10) Then
            line = Environment.NewLine & line
        End If
        Return content.Substring(0, insertAt) & line & content.Substring(insertAt)
    End Function
End Class
