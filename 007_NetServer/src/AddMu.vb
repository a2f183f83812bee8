' Walks each document of the loaded project and, with a Roslyn rewriter chosen by the project's
' language, wraps string literals that match the configured content pattern in a `Forms.FN(...)`
' call when they are the direct argument of a MessageBox call. Each document first passes through
' DocAddNamespaces.AddUsingDirectives with "NetServer" and is then rewritten. A document is
' skipped when the rewriter hands back the very same root. A changed document is formatted, passed
' to Roslyn_Common.UpdateDocument, reported, and written back to disk in its syntax tree's
' encoding.
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports Microsoft.CodeAnalysis
Imports Microsoft.CodeAnalysis.CSharp
Imports Microsoft.CodeAnalysis.Formatting
Imports Microsoft.CodeAnalysis.VisualBasic
Imports CS = Microsoft.CodeAnalysis.CSharp
Imports VB = Microsoft.CodeAnalysis.VisualBasic

Friend Class AddMu
    ''' <summary>
    ''' C# rewriter: only string literals that reach VisitLiteralExpression are ever replaced, and
    ''' every other node is rebuilt by the base rewriter unchanged.
    ''' </summary>
    Public Class MuOnlyCSharpRewriter
        Inherits CSharpSyntaxRewriter

        Private _skipList As List(Of String)

        Public Sub New(skipList As List(Of String))
            ' Passing False means literals inside structured trivia, such as doc comments and
            ' preprocessor directives, are never visited or rewritten.
            MyBase.New(visitIntoStructuredTrivia:=False)
            _skipList = skipList
        End Sub

        ''' <summary>
        ''' Checks run cheapest-first: pattern match, string kind, nearest call is a MessageBox
        ''' target, not already wrapped. Any failed check returns the base visit, so the node stays
        ''' as it was.
        ''' </summary>
        Public Overrides Function VisitLiteralExpression(node As CS.Syntax.LiteralExpressionSyntax) As SyntaxNode
            ' The test runs on the literal's source text, so the surrounding quote characters are
            ' part of what the pattern sees.
            If Not IsChinese(node.ToString()) Then Return MyBase.VisitLiteralExpression(node)
            If Not node.IsKind(CS.SyntaxKind.StringLiteralExpression) Then Return MyBase.VisitLiteralExpression(node)
            ' Only the nearest enclosing call counts. In
            ' `System.Windows.Forms.MessageBox.Show(String.Format("...", x))` the nearest call is
            ' String.Format, so the literal is left alone.
            Dim invocation As CS.Syntax.InvocationExpressionSyntax = node.Ancestors().OfType(Of CS.Syntax.InvocationExpressionSyntax)().FirstOrDefault()
            If invocation Is Nothing OrElse Not IsTargetMethod(invocation) Then Return MyBase.VisitLiteralExpression(node)
            If IsAlreadyWrapped(node) Then Return MyBase.VisitLiteralExpression(node)
            ' The literal's source text is placed inside the call as written. For example, `"abc"`
            ' becomes `Forms.FN("abc")`, parsed as a fresh expression that replaces the literal in
            ' the new tree.
            Return CS.SyntaxFactory.ParseExpression(String.Format("Forms.FN({0})", node.ToString()))
        End Function

        ''' <summary>
        ''' In C# the qualifier must equal the full text exactly.
        ''' `System.Windows.Forms.MessageBox.Show(...)` and a bare `MessageBox(...)` match, while
        ''' `MessageBox.Show(...)` does not, because its qualifier text is just "MessageBox".
        ''' </summary>
        Private Function IsTargetMethod(invocation As CS.Syntax.InvocationExpressionSyntax) As Boolean
            Dim expr = invocation.Expression
            If TypeOf expr Is CS.Syntax.MemberAccessExpressionSyntax Then
                Dim member = DirectCast(expr, CS.Syntax.MemberAccessExpressionSyntax)
                Return member.Expression.ToString() = "System.Windows.Forms.MessageBox" AndAlso member.Name.Identifier.Text = "Show"
            ElseIf TypeOf expr Is CS.Syntax.IdentifierNameSyntax Then
                Dim ident = DirectCast(expr, CS.Syntax.IdentifierNameSyntax)
                Return ident.Identifier.Text = "MessageBox"
            End If
            Return False
        End Function

        ''' <summary>
        ''' Looks upward from the literal for a call named FN or PhoneFixText, by simple name or by
        ''' the last member name. For example, `Forms.FN("x")` yields "FN" and counts as wrapped.
        ''' </summary>
        Private Function IsAlreadyWrapped(node As CS.Syntax.LiteralExpressionSyntax) As Boolean
            For Each ancestor In node.Ancestors(True)
                If TypeOf ancestor Is CS.Syntax.InvocationExpressionSyntax Then
                    Dim inv = DirectCast(ancestor, CS.Syntax.InvocationExpressionSyntax)
                    Dim expr As String = String.Empty

                    If TypeOf inv.Expression Is CS.Syntax.IdentifierNameSyntax Then
                        expr = DirectCast(inv.Expression, CS.Syntax.IdentifierNameSyntax).Identifier.Text
                    ElseIf TypeOf inv.Expression Is CS.Syntax.MemberAccessExpressionSyntax Then
                        Dim memberAccess = DirectCast(inv.Expression, CS.Syntax.MemberAccessExpressionSyntax)
                        expr = memberAccess.Name.Identifier.Text
                    End If
                    ' Calls of any other shape, such as generic names, leave expr empty and never
                    ' match.
                    If expr = "FN" OrElse expr = "PhoneFixText" Then
                        Return True
                    End If
                End If
                ' The search stops at the first enclosing statement, so a wrapping call in an
                ' outer statement, such as around a lambda body, is not seen.
                If TypeOf ancestor Is CS.Syntax.StatementSyntax Then
                    Exit For
                End If
            Next
            Return False
        End Function

        ''' <summary>
        ''' The pattern comes from MConfig.Project_ContentRegex, and any match anywhere in the text
        ''' is enough.
        ''' </summary>
        Private Function IsChinese(v As String) As Boolean
            Return Regex.IsMatch(v.ToString(), MConfig.Project_ContentRegex)
        End Function

        Private Function IsInsideValidDialog(node As SyntaxNode, isCs As Boolean) As Boolean
            Dim invocation = node.Ancestors(True).OfType(Of CS.Syntax.InvocationExpressionSyntax).FirstOrDefault

            If invocation IsNot Nothing Then
                Dim fullExpr = invocation.Expression.ToString()
                Return fullExpr.Contains("MessageBox.Show") OrElse fullExpr.Equals("MessageBox")
            End If
            Return False
        End Function

        Private Function ShouldSkip(node As SyntaxNode) As Boolean
            Return node.Ancestors(True).Any(Function(a) a.ToString().Contains("Forms.FN") OrElse _skipList.Any(Function(s) a.ToString().Contains(s & "(") OrElse a.ToString().Contains(s & ".")))
        End Function
    End Class

    ''' <summary>
    ''' VB counterpart of the C# rewriter, with the same check order and replacement. It differs
    ''' only in how a qualified MessageBox call is recognised.
    ''' </summary>
    Public Class MuOnlyVBRewriter
        Inherits VisualBasicSyntaxRewriter

        Private _skipList As List(Of String)

        Public Sub New(skipList As List(Of String))
            MyBase.New(visitIntoStructuredTrivia:=False)
            _skipList = skipList
        End Sub

        Public Overrides Function VisitLiteralExpression(node As VB.Syntax.LiteralExpressionSyntax) As SyntaxNode
            If Not IsChinese(node.ToString()) Then Return MyBase.VisitLiteralExpression(node)
            If Not node.IsKind(VB.SyntaxKind.StringLiteralExpression) Then Return MyBase.VisitLiteralExpression(node)
            Dim invocation As VB.Syntax.InvocationExpressionSyntax = node.Ancestors().OfType(Of VB.Syntax.InvocationExpressionSyntax)().FirstOrDefault()
            If invocation Is Nothing OrElse Not IsTargetMethod(invocation) Then Return MyBase.VisitLiteralExpression(node)
            If IsAlreadyWrapped(node) Then Return MyBase.VisitLiteralExpression(node)
            Return VB.SyntaxFactory.ParseExpression(String.Format("Forms.FN({0})", node.ToString()))
        End Function

        Private Function IsTargetMethod(invocation As VB.Syntax.InvocationExpressionSyntax) As Boolean
            Dim expr = invocation.Expression
            If TypeOf expr Is VB.Syntax.MemberAccessExpressionSyntax Then
                Dim member = DirectCast(expr, VB.Syntax.MemberAccessExpressionSyntax)
                ' EndsWith is used rather than equality, so
                ' `Global.System.Windows.Forms.MessageBox.Show(...)` matches.
                ' `MessageBox.Show(...)` still does not match, since "MessageBox" does not end
                ' with the full name.
                Return member.Expression.ToString().EndsWith("System.Windows.Forms.MessageBox") AndAlso member.Name.Identifier.Text = "Show"
            ElseIf TypeOf expr Is VB.Syntax.IdentifierNameSyntax Then
                Dim ident = DirectCast(expr, VB.Syntax.IdentifierNameSyntax)
                Return ident.Identifier.Text = "MessageBox"
            End If
            Return False
        End Function

        Private Function IsAlreadyWrapped(node As VB.Syntax.LiteralExpressionSyntax) As Boolean
            For Each ancestor In node.Ancestors(True)
                If TypeOf ancestor Is VB.Syntax.InvocationExpressionSyntax Then
                    Dim inv = DirectCast(ancestor, VB.Syntax.InvocationExpressionSyntax)
                    Dim expr As String = String.Empty

                    If TypeOf inv.Expression Is VB.Syntax.IdentifierNameSyntax Then
                        expr = DirectCast(inv.Expression, VB.Syntax.IdentifierNameSyntax).Identifier.Text
                    ElseIf TypeOf inv.Expression Is VB.Syntax.MemberAccessExpressionSyntax Then
                        Dim memberAccess = DirectCast(inv.Expression, VB.Syntax.MemberAccessExpressionSyntax)
                        expr = memberAccess.Name.Identifier.Text
                    End If
                    If expr = "FN" OrElse expr = "PhoneFixText" Then
                        Return True
                    End If
                End If
                If TypeOf ancestor Is VB.Syntax.StatementSyntax Then
                    Exit For
                End If
            Next
            Return False
        End Function

        Private Function IsChinese(v As String) As Boolean
            Return Regex.IsMatch(v.ToString(), MConfig.Project_ContentRegex)
        End Function

        Private Function IsInsideValidDialog(node As SyntaxNode, isCs As Boolean) As Boolean
            Dim invocation = node.Ancestors(True).OfType(Of VB.Syntax.InvocationExpressionSyntax).FirstOrDefault
            If invocation IsNot Nothing Then
                Dim fullExpr = invocation.Expression.ToString()
                Return fullExpr.Contains("MessageBox.Show") OrElse fullExpr.Equals("MessageBox", StringComparison.OrdinalIgnoreCase)
            End If
            Return False
        End Function

        Private Function ShouldSkip(node As SyntaxNode, isCSharp As Boolean, skipList As List(Of String)) As Boolean
            For Each a In node.Ancestors(True)
                If isCSharp Then
                    Dim member = TryCast(a, CS.Syntax.MemberAccessExpressionSyntax)
                    If member IsNot Nothing AndAlso member.Name.ToString().StartsWith("FN") Then
                        Return True
                    End If
                Else
                    Dim member = TryCast(a, VB.Syntax.MemberAccessExpressionSyntax)
                    If member IsNot Nothing AndAlso member.Name.ToString().StartsWith("FN") Then
                        Return True
                    End If
                End If

                ' 跳过已经进行过参数修改的地方
                Dim isTargetInvocation = False
                If isCSharp Then
                    isTargetInvocation = TypeOf a Is CS.Syntax.InvocationExpressionSyntax
                Else
                    isTargetInvocation = TypeOf a Is VB.Syntax.InvocationExpressionSyntax
                End If

                If isTargetInvocation Then
                    Dim expr As String = a.ToString()
                    For Each s In skipList
                        If expr.Contains(s & "(") OrElse expr.Contains(s & ".") Then
                            If (Not expr.StartsWith("System.Windows.Forms.MessageBox")) AndAlso (Not expr.StartsWith("MessageBox")) Then
                                Return True
                            End If
                        End If
                    Next
                End If

                If isCSharp Then
                    If TypeOf a Is CS.Syntax.StatementSyntax Then Exit For
                Else
                    If TypeOf a Is VB.Syntax.StatementSyntax Then Exit For
                End If
            Next
            Return False
        End Function

    End Class

    Public Shared Async Sub RunRewriteAsync()
        Await MessageAddMu()
    End Sub

    Public Shared Async Function MessageAddMu() As Task
        ' These names are handed to both rewriters.
        Dim skipList As New List(Of String) From {"PhoneFixText", "Const"}

        Dim docResult As Document = Nothing
        Dim documentWhitNS As Document = Nothing

        For Each documentId In Mproject.DocumentIds
            documentWhitNS = Mproject.GetDocument(documentId)
            ' docResult keeps the document as it was before the namespace step; it is passed to
            ' UpdateDocument alongside the final document.
            docResult = documentWhitNS
            documentWhitNS = DocAddNamespaces.AddUsingDirectives(documentWhitNS, {"NetServer"})
            Dim root = Await documentWhitNS.GetSyntaxRootAsync

            ' The language of the document's project picks the rewriter, so both languages go
            ' through the same loop.
            Dim isCsProject As Boolean = documentWhitNS.Project.Language = LanguageNames.CSharp

            Dim newRoot As SyntaxNode
            If isCsProject Then
                newRoot = New MuOnlyCSharpRewriter(skipList).Visit(root)
            Else
                newRoot = New MuOnlyVBRewriter(skipList).Visit(root)
            End If

            ' 无修改的文件
            If newRoot Is root Then
                Continue For
            End If

            ' Formatting runs over the whole rewritten document, which fixes spacing around the
            ' parsed `Forms.FN(...)` expressions.
            Dim updatedDoc As Document = Await Microsoft.CodeAnalysis.Formatting.Formatter.FormatAsync(documentWhitNS.WithSyntaxRoot(newRoot))

            Roslyn_Common.UpdateDocument(docResult, updatedDoc)

            ' The project directory is stripped from the file path for the message. For example,
            ' "dir\src\A.vb" with a base project file in "dir" is shown as "\src\A.vb".
            MInfo.Send(NetConfig.InfoType.Info, "模块 " & documentWhitNS.FilePath.Replace(System.IO.Path.GetDirectoryName(MConfig.BaseProjectFilePath), String.Empty), NetConfig.ShowLogType.Show)

            ' The encoding comes from the tree read from disk, so the file is rewritten in its
            ' original encoding when that is known.
            Dim fileEncoding As Encoding = root.SyntaxTree.Encoding

            If IsNothing(fileEncoding) Then
                ' UTF-8 is the fallback when the tree carries no encoding, and the file path is
                ' logged so the change of encoding can be traced.
                fileEncoding = Encoding.UTF8
                MLog.WriteLog("root.SyntaxTree.Encoding = nothing : " & documentWhitNS.FilePath)
            End If

            ' The code page is passed as text, for example "65001" for UTF-8. The backup call runs
            ' before the source file is overwritten.
            Dim bakPath As String = BaseCommon.FileBak(documentWhitNS.FilePath, CStr(fileEncoding.CodePage))

            ' The formatted text overwrites the source file directly on disk, separately from the
            ' in-memory update above.
            File.WriteAllText(documentWhitNS.FilePath, updatedDoc.GetTextAsync().Result.ToString(), fileEncoding)
            Console.WriteLine(String.Format("FileUpdate: {0}", documentWhitNS.FilePath))
        Next
    End Function
End Class
