' Handles the WPF branch: it finds the startup form's code document and constructor through the
' lookups in SetDefaultShowLang. It then replaces the statement that contains the constructor's
' name text with a ShowLang assignment and writes the file. WepShowSet runs the lookups
' synchronously, each one feeding the next, and then starts SetMainShow, an Async Sub that returns
' to it at its first Await.
Imports Microsoft.CodeAnalysis
Imports NetConfig

Module WpfShowMainSet

    ''' <summary>
    ''' The Catch passes every failure on to the caller, including a Nothing document reaching the next lookup.
    ''' Failures inside the Async Sub below are not caught here.
    ''' </summary>
    Public Sub WepShowSet()
        Try
            ' The lookups reuse the WinForms chain: the Form1 designer document, then its code
            ' document, then its constructor, each blocked on with Result.
            Dim Doc = SetDefaultShowLang.GetStartupFormDocumentByConfig(String.Empty).Result
            Doc = SetDefaultShowLang.GetMainFormDocumentFromApp(Doc).Result
            Dim rr = SetDefaultShowLang.GetOrEnsureConstructorWithValidationWPF(Doc).Result

            ' SetMainShow is an Async Sub, so this call returns at its first Await, and the file
            ' write finishes later without this method seeing the outcome.
            SetMainShow(rr)
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' The constructor's name text is the search key. The first descendant containing it is mapped
    ''' to its enclosing statement, which is replaced with an assignment of the fixed text below
    ''' rather than the configured language. No NetConfig import is added.
    ''' </summary>
    Public Async Sub SetMainShow(ByVal CtorNode As SyntaxNode)
        Dim doc = (Mproject.GetDocument(CtorNode.SyntaxTree))
        Dim root As SyntaxNode = Await doc.GetSyntaxRootAsync()

        Dim result As Document = doc
        Dim byLanguage = CtorNode.Language = "C#"
        Dim constMethodDecl = CtorNode
        ' 1. 获取构造函数的名称
        Dim Dosz As String
        If byLanguage Then
            ' A C# constructor's identifier is the class name, so for public MainWindow() the
            ' first node containing MainWindow is taken.
            Dosz = CType(constMethodDecl, CSharp.Syntax.ConstructorDeclarationSyntax).Identifier.Text
        Else
            Dosz = CType(constMethodDecl, VisualBasic.Syntax.ConstructorBlockSyntax).SubNewStatement.NewKeyword.Text
        End If


        Dim symname As String = Dosz

        Dim ifrS = $"{symname}"
        ' 2. 查找包含该名称的第一个节点
        Dim exprInvocation As SyntaxNode = CtorNode.DescendantNodes.
            FirstOrDefault(Function(d)
                               ' The first descendant whose text contains that name is taken. In
                               ' VB that is any node containing "New" outside the Sub New header.
                               Return d.ToString.Contains(ifrS) AndAlso Not d.AncestorsAndSelf().OfType(Of VisualBasic.Syntax.SubNewStatementSyntax)().Any()
                           End Function)

        If Not exprInvocation Is Nothing Then
            ' 3. 获取外层语句
            Dim containingStatement As SyntaxNode = Nothing
            ' The nearest enclosing statement is the unit that gets replaced, so the whole line
            ' goes, not only the matching expression.
            containingStatement = exprInvocation?.AncestorsAndSelf(True).FirstOrDefault(Function(n)
                                                                                            If byLanguage Then
                                                                                                Return TypeOf n Is Microsoft.CodeAnalysis.CSharp.Syntax.StatementSyntax
                                                                                            Else
                                                                                                Return TypeOf n Is Microsoft.CodeAnalysis.VisualBasic.Syntax.StatementSyntax
                                                                                            End If
                                                                                        End Function)
            Dim adStr = $"{"Your_ShowLanng_Module_Name"}"
            Dim SetShowLanStr = If(byLanguage, $"ShowLang = ""{adStr}"";", $"ShowLang = ""{adStr}""")
            Dim parseOpt = If(byLanguage, Microsoft.CodeAnalysis.CSharp.SyntaxFactory.ElasticCarriageReturnLineFeed, VisualBasic.SyntaxFactory.ElasticCarriageReturnLineFeed)
            Dim setupStatement As SyntaxNode
            ' 创建新的初始化赋值语句（形如: ShowLang = "ShowLang";）
            If byLanguage Then
                ' C# parses the lone statement as a GlobalStatementSyntax, which is unwrapped
                ' below into a plain statement.
                setupStatement = CSharp.SyntaxFactory.ParseSyntaxTree(SetShowLanStr).
                    GetRoot().ChildNodes.First.
                   WithLeadingTrivia(parseOpt).
                   WithTrailingTrivia(parseOpt)
                If TypeOf setupStatement Is Microsoft.CodeAnalysis.CSharp.Syntax.GlobalStatementSyntax Then
                    Dim gget = CType(setupStatement, CSharp.Syntax.GlobalStatementSyntax)
                    setupStatement = gget.Statement
                End If
            Else
                setupStatement = VisualBasic.SyntaxFactory.ParseSyntaxTree(SetShowLanStr).
                    GetRoot().ChildNodes.First.
                   WithLeadingTrivia(parseOpt).
                   WithTrailingTrivia(parseOpt)
            End If


            ' The edit is made in the local result document and its text is written back to the
            ' document's file.
            If Not containingStatement Is Nothing Then
                ' root comes from the document's current tree, so containingStatement, which came
                ' from the same tree, can be found by ReplaceNode; no workspace update is made
                ' here, only the file on disk changes.
                result = doc.WithSyntaxRoot(root.ReplaceNode(containingStatement, setupStatement))
                Dim newText = Await result.GetTextAsync()
                ' UTF-8 is used when the source text carries no encoding.
                System.IO.File.WriteAllText(doc.FilePath, newText.ToString(), If(newText.Encoding, System.Text.Encoding.UTF8))
                WriteLog("已替换 InitializeComponent 模块 : " & doc.FilePath, ShowLogType.Success)
            End If
        End If

    End Sub

End Module
