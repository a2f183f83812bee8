' Edits a target project's source through Roslyn so that its startup code sets a display language.
' WepShowSet finds App.xaml.vb or App.xaml.cs, reads a quoted resource name after "Culture：", maps
' it to a project document and passes that document to EnsureLanguageInitInserted.
' EnsureLanguageInitInsertedA instead finds a marker method in the first class and puts a language
' statement and an init statement at its top, adding each only when it is missing.
' DocLangAttrableVisitorVB records assembly-level NeutralResourcesLanguage and ThemeInfo
' attributes into a DocItem's list. All of them read the shared Mproject and
' MConfig.ProjectSyn_IsSetShowLoangValue.
Imports System.ComponentModel
Imports Microsoft.CodeAnalysis
Imports Microsoft.CodeAnalysis.Editing
Imports Microsoft.CodeAnalysis.Formatting
Imports Microsoft.CodeAnalysis.VisualBasic
Imports Microsoft.CodeAnalysis.VisualBasic.Syntax
Imports NetConfig
Imports NetServer.ProjectHost.ProjectHnadler

Public Class WpfShowMainSet
    ''' <summary>
    ''' Returns the document unchanged, with VIsChanged untouched, when there is no class, no
    ''' matching method, or both statements already exist; VIsChanged becomes True only when a
    ''' rewritten, formatted document is returned.
    ''' </summary>
    Public Shared Function EnsureLanguageInitInsertedA(document As Document, ByRef VIsChanged As Boolean) As Document
        ' Async Roslyn calls are blocked on synchronously, so this must not run on a context that
        ' the awaited work needs.
        Dim Root As SyntaxNode = document.GetSyntaxRootAsync().GetAwaiter().GetResult()
        Dim Editor As DocumentEditor = DocumentEditor.CreateAsync(document).GetAwaiter().GetResult()
        Dim Generator As SyntaxGenerator = Editor.Generator
        Dim Lang As String = Mproject.Language
        Dim IsCSharp As Boolean = Lang = MessageTexts._521()
        ' Only the first class in document order is searched; other classes in the file are
        ' ignored.
        Dim ClassNode As SyntaxNode = Root.DescendantNodes().FirstOrDefault(Function(n) Generator.GetDeclarationKind(n) = DeclarationKind.Class)
        If ClassNode Is Nothing Then
            Return document
        Else
            Dim Members As List(Of SyntaxNode) = Generator.GetMembers(ClassNode).ToList()
            Dim TargetMethod As SyntaxNode = Nothing
            For Each Member As SyntaxNode In Members
                If IsCSharp Then
                    ' For C#, a member matches when its whole text, body included, contains both
                    ' marker strings.
                    If Member.ToString().Contains(MessageTexts._635()) AndAlso Member.ToString().Contains(MessageTexts._636()) Then
                        TargetMethod = Member
                        Exit For
                    End If
                Else
                    ' For VB, only method blocks are checked, and only their signature line,
                    ' case-insensitively, so text in the body cannot cause a match.
                    If TypeOf Member Is MethodBlockSyntax Then
                        Dim MethodBlock As MethodBlockSyntax = DirectCast(Member, MethodBlockSyntax)
                        Dim MethodStatement As MethodStatementSyntax = MethodBlock.SubOrFunctionStatement
                        If MethodStatement IsNot Nothing Then
                            Dim Signature As String = MethodStatement.ToString()
                            If Signature.IndexOf(MessageTexts._637(), StringComparison.OrdinalIgnoreCase) >= 0 AndAlso Signature.IndexOf(MessageTexts._638(), StringComparison.OrdinalIgnoreCase) >= 0 Then
                                TargetMethod = Member
                                Exit For
                            End If
                        End If
                    End If
                End If
            Next
            If TargetMethod Is Nothing Then
                MInfo.Send(InfoType.Wrong, MessageTexts._639())
                Return document
            Else
                Dim LangStatementText As String = MessageTexts._640() & MConfig.ProjectSyn_IsSetShowLoangValue & MessageTexts._100()
                Dim InitStatementText As String = If(IsCSharp, MessageTexts._630(), MessageTexts._629())
                Dim NeedLang As Boolean = True
                Dim NeedInit As Boolean = True
                Dim MethodText As String = TargetMethod.ToString()
                ' The language check looks for the configured value wrapped in its own prefix, so
                ' the match depends on that exact text being present in the method.
                If MethodText.Contains(MessageTexts._641() & MConfig.ProjectSyn_IsSetShowLoangValue & MessageTexts._100()) Then NeedLang = False
                If MethodText.Contains(MessageTexts._642()) Then NeedInit = False
                ' When both statements are already present, nothing is written and a message is
                ' sent instead.
                If Not NeedLang And Not NeedInit Then
                    MInfo.Send(InfoType.Wrong, MessageTexts._643())
                    Return document
                Else
                    Dim LangStatement As SyntaxNode
                    Dim InitStatement As SyntaxNode
                    If IsCSharp Then
                        Dim CsLineBreak As SyntaxTrivia = Microsoft.CodeAnalysis.CSharp.SyntaxFactory.ElasticCarriageReturnLineFeed
                        ' C# needs a statement terminator appended before parsing; the VB text
                        ' parses as it is. The elastic line break lets the formatter replace it.
                        LangStatement = Microsoft.CodeAnalysis.CSharp.SyntaxFactory.ParseStatement(LangStatementText & MessageTexts._524()).WithTrailingTrivia(CsLineBreak)
                        InitStatement = Microsoft.CodeAnalysis.CSharp.SyntaxFactory.ParseStatement(InitStatementText).WithTrailingTrivia(CsLineBreak)
                    Else
                        Dim VbLineBreak As SyntaxTrivia = Microsoft.CodeAnalysis.VisualBasic.SyntaxFactory.ElasticCarriageReturnLineFeed
                        LangStatement = Microsoft.CodeAnalysis.VisualBasic.SyntaxFactory.ParseExecutableStatement(LangStatementText).WithTrailingTrivia(VbLineBreak)
                        InitStatement = Microsoft.CodeAnalysis.VisualBasic.SyntaxFactory.ParseExecutableStatement(InitStatementText).WithTrailingTrivia(VbLineBreak)
                    End If
                    ' The formatter annotation marks the new statements so FormatAsync can lay
                    ' them out to match the surrounding code.
                    LangStatement = LangStatement.WithAdditionalAnnotations(Formatter.Annotation)
                    InitStatement = InitStatement.WithAdditionalAnnotations(Formatter.Annotation)
                    Dim Statements As List(Of SyntaxNode) = Generator.GetStatements(TargetMethod).ToList()
                    Dim NewStatements As New List(Of SyntaxNode)
                    For Each Statement As SyntaxNode In Statements
                        ' Uses the full text, trivia included, so a marker inside a comment also
                        ' matches; only the first matching statement is dropped.
                        If Statement.ToFullString().Contains(MessageTexts._644()) Then
                            Statements.Remove(Statement)
                            Exit For
                        End If
                    Next
                    ' Order is language first, then init, then the old body; e.g. body [A, B] with
                    ' NeedLang True and NeedInit False becomes [Lang, A, B].
                    If NeedLang Then NewStatements.Add(LangStatement)
                    If NeedInit Then NewStatements.Add(InitStatement)
                    NewStatements.AddRange(Statements)
                    Dim NewMethod As SyntaxNode = Generator.WithStatements(TargetMethod, NewStatements)
                    ' The editor finds TargetMethod by node identity in the original tree, so
                    ' TargetMethod must come from this document's root.
                    Editor.ReplaceNode(TargetMethod, NewMethod)
                    Dim ChangedDocument As Document = Editor.GetChangedDocument()
                    VIsChanged = True
                    ' Formats the whole changed document, blocking on the result.
                    Return Formatter.FormatAsync(ChangedDocument).Result
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Every failure path sends a message and exits; any exception is caught below and reported
    ''' along with the configured language value.
    ''' </summary>
    Public Shared Sub WepShowSet()
        Try
            ' The App file search starts at the project's folder joined with User_AppxamlcsPath.
            Dim VProjectAppWpfXamlCsPathString As String = IO.Path.GetDirectoryName(Mproject.FilePath) & User_AppxamlcsPath
            Dim VWpfAppXamlPathString As String = String.Empty
            Dim Document As Document = Nothing
            If Mproject.Language = "Visual Basic" Then
                ' Searches subfolders recursively; when several files match, the first one
                ' returned is used.
                Dim Files = IO.Directory.GetFiles(VProjectAppWpfXamlCsPathString, "App.xaml.vb", IO.SearchOption.AllDirectories).Where(Function(i) i.EndsWith("App.xaml.vb"))
                If Files.Count > 0 Then
                    VWpfAppXamlPathString = Files.First()
                Else
                    MInfo.Send(InfoType.Wrong, "未找到指定的App.xaml.vb文件")
                    Exit Sub
                End If
            Else
                Dim Files = IO.Directory.GetFiles(VProjectAppWpfXamlCsPathString, "App.xaml.cs", IO.SearchOption.AllDirectories).Where(Function(i) i.EndsWith("App.xaml.cs"))
                If Files.Count > 0 Then
                    VWpfAppXamlPathString = Files.First()
                Else
                    MInfo.Send(InfoType.Wrong, "未找到指定的App.xaml.cs文件")
                    Exit Sub
                End If
            End If
            Dim VWpfAppXamlLangString As String = IO.File.ReadAllText(VWpfAppXamlPathString)
            ' The marker uses a full-width colon, so a normal colon does not match.
            Dim VAppInResLoction = VWpfAppXamlLangString.IndexOf("Culture：")
            If VAppInResLoction > -1 Then
                ' The first double quote after the marker opens the name, and the next one closes
                ' it; e.g. quotes at 10 and 20 give Substring(11, 9).
                VAppInResLoction = VWpfAppXamlLangString.IndexOf(Chr(34), VAppInResLoction)
                If VAppInResLoction > -1 Then
                    Dim VAppInResLoctionStart = VWpfAppXamlLangString.IndexOf(Chr(34), VAppInResLoction + 1)
                    If VAppInResLoctionStart > -1 Then
                        Dim VLangName As String = VWpfAppXamlLangString.Substring(VAppInResLoction + 1, VAppInResLoctionStart - VAppInResLoction - 1)
                        WriteLog("现行的语言资源名称：" & VLangName)
                        If Mproject.Language = "Visual Basic" Then
                            ' Every dot becomes "Language.", e.g. "a.b" becomes "aLanguage.b",
                            ' which is then matched as a document name suffix.
                            VLangName = VLangName.Replace(".", "Language.")
                        Else
                            VLangName = VLangName.Replace(".", "Language.")
                        End If

                        ' Where returns an empty sequence rather than Nothing, so the Count check
                        ' is what detects a missing file.
                        Dim PDocuments = Mproject.Documents.Where(Function(i) i.Name.EndsWith(VLangName))
                        If IsNothing(PDocuments) OrElse PDocuments.Count <= 0 Then
                            Dim Wrong As String = "工程内未找到指定语言资源文件：" & VLangName & " 你需要手动拖入工程内才可进行后续操作！"
                            MInfo.Send(InfoType.Wrong, Wrong)
                            Exit Sub
                        Else
                            WriteLog("现行的语言资源名称：" & VLangName)
                        End If

                        ' If several documents end with the name, the first one is taken.
                        Dim VLangDocument = PDocuments.First()
                        Dim VChanged As Boolean = False
                        Dim VNewDocument = EnsureLanguageInitInserted(VLangDocument, VChanged)
                        Console.WriteLine()
                    Else
                        ' A missing closing quote and a missing opening quote get the same
                        ' message; a missing marker gets a different ending below.
                        MInfo.Send(InfoType.Wrong, MessageTexts._620() & IO.Path.GetFileName(VWpfAppXamlPathString) & MessageTexts._622())
                        Exit Sub
                    End If
                Else
                    MInfo.Send(InfoType.Wrong, MessageTexts._620() & IO.Path.GetFileName(VWpfAppXamlPathString) & MessageTexts._622())
                    Exit Sub
                End If
            Else
                MInfo.Send(InfoType.Wrong, MessageTexts._620() & IO.Path.GetFileName(VWpfAppXamlPathString) & MessageTexts._621())
                Exit Sub
            End If
        Catch ex As Exception
            Dim MT As String = String.Empty
            If Mproject.Language = "Visual Basic" Then
                MT = "App.xaml.vb"
            Else
                MT = "App.xaml.cs"
            End If
            MInfo.Send(InfoType.Wrong, "目标应用程序项目中的语言资源初始化出错,可能是需要手动设置为：" & MConfig.ProjectSyn_IsSetShowLoangValue & "请检测目标工程中的" & MT)
            WriteLog("目标应用程序项目中的语言资源初始化出错", ex)
        End Try
    End Sub

    '处理
    Public Shared Function EnsureLanguageInitInserted(document As Document, ByRef VIsChanged As Boolean) As Document
        ' 确保ConstructorWithValidation存在
        Dim constructor As SyntaxNode = SetDefaultShowLang.GetOrEnsureConstructorWithValidationWPF(document).Result

        If IsNothing(document) Then
            WriteLog("")
            MInfo.Send(InfoType.Wrong, "未找到主窗口类定义")
            Return document
        Else
            ' Blocks until the configured language is applied to the constructor; the same
            ' document instance passed in is returned, and VIsChanged is not assigned here.
            SetDefaultShowLang.MethodAddOrSetShowLang(MConfig.ProjectSyn_IsSetShowLoangValue, constructor).Wait()
            Return document
        End If
    End Function
End Class

''' <summary>
''' Walks VB syntax only to collect nodes; it returns every node unchanged.
''' </summary>
Public Class DocLangAttrableVisitorVB
    Inherits VisualBasicSyntaxRewriter

    ''' <summary>
    ''' Shared with the caller, which reads the collected entries from VSyntaxList after the visit.
    ''' </summary>
    Public VInfo As DocItem = Nothing


    Public Sub New(ByRef Vitem As DocItem)
        ' False stops the walker from descending into structured trivia such as directives.
        MyBase.New(False)
        VInfo = Vitem
    End Sub

#Region "VB项目"

    ''' <summary>
    ''' Only the first attribute of the first list in each attribute statement is examined.
    ''' </summary>
    Public Overrides Function VisitAttributesStatement(node As AttributesStatementSyntax) As SyntaxNode

        ' The Target check limits this to attributes with a target such as Assembly:, which makes
        ' the modifier lookups below safe.
        If node.AttributeLists.LongCount > 0 AndAlso node.AttributeLists(0).Attributes.Count > 0 AndAlso Not IsNothing(node.AttributeLists(0).Attributes(0).Target) Then
            '  < Assembly: System.Resources.NeutralResourcesLanguage("en-US") >
            If node.AttributeLists(0).Attributes(0).Target.AttributeModifier.ValueText.ToLower = "Assembly".ToLower Then
                ' A case-insensitive substring test on the written name, so it matches only when
                ' the name is written with its System.Resources qualifier.
                If node.AttributeLists(0).Attributes(0).Name.ToFullString.ToLower.IndexOf("system.resources.NeutralResourcesLanguage".ToLower()) > -1 Then
                    VInfo.VSyntaxList.Add(New KeyValuePair(Of String, Object)(ResourceLang, node))
                End If
            End If
            ' ThemeInfo statements are stored under the ResUtilityIsArg key, separate from the
            ' ResourceLang entries.
            If node.AttributeLists(0).Attributes(0).Target.AttributeModifier.ValueText.ToLower = "Assembly".ToLower Then
                If node.AttributeLists(0).Attributes(0).Name.ToFullString.ToLower.IndexOf("System.Windows.ThemeInfo".ToLower()) > -1 Then
                    VInfo.VSyntaxList.Add(New KeyValuePair(Of String, Object)(ResUtilityIsArg, node))
                End If
            End If
        End If
        ' Calling the base visit keeps the traversal going and returns the node as it is.
        Return MyBase.VisitAttributesStatement(node)
    End Function

#End Region
End Class
