' Writes a ShowLang assignment that carries the configured language value into a project's startup
' code, using Roslyn. SetShowLang branches on the configured project type and language. VB
' WinForms goes through VB_WinForm, which finds the Form1 designer document, follows its
' _defaultInstance assignment to the form's code file, and gets or creates that file's
' constructor. C# WinForms and ASP.NET projects use the compilation's entry point instead, and WPF
' is handed to WpfShowMainSet. The WinForms and ASP.NET paths end in MethodAddOrSetShowLang, which
' edits the target method, formats the result, updates the document and overwrites the file.
' Mproject, MCompilation and MConfig are shared state that every step reads, and the async helpers
' are blocked on with Result or Wait.
Imports Microsoft.CodeAnalysis
Imports Microsoft.CodeAnalysis.Editing
Imports Microsoft.CodeAnalysis.Formatting
Imports NetConfig

Public Class SetDefaultShowLang

    ''' <summary>
    ''' Any exception from the branches, including one rethrown by the WPF path, is logged by the
    ''' Catch and not passed on. A WCF application project matches a branch that does nothing, and
    ''' project types not listed fall through without any change.
    ''' </summary>
    Public Shared Sub SetShowLang()
        Try
            ' The configured display language string travels unchanged down to the generated
            ' statement text; for example, a value of en ends up as ShowLang = "en".
            Dim VShwoLang = MConfig.ProjectSyn_IsSetShowLoangValue
            WriteLog("获取目前项目设置的默认显示语言值为:" & VShwoLang, ShowLogType.Debug)

            ' 根据配置的项目类型进行分支处理
            If MConfig.ProjectType = ProjectTypeEnum.WinForms AndAlso MConfig.ProjectLang = ProjectLangEnum.VB Then
                ' VB 项目：定位窗体文件
                VB_WinForm(VShwoLang)

            ElseIf MConfig.ProjectType = ProjectTypeEnum.WinForms AndAlso MConfig.ProjectLang = ProjectLangEnum.Charp Then
                ' C# 项目：基于语法分析
                Dim entryPoint As IMethodSymbol = MCompilation.GetEntryPoint(System.Threading.CancellationToken.None)
                ' GetEntryPoint gives Nothing when the compilation has no entry point, and in that
                ' case nothing is written.
                If Not IsNothing(entryPoint) Then
                    WriteLog("入口点为:" & entryPoint.ToDisplayString, ShowLogType.Debug)
                    ProcessMethodNodeFull(VShwoLang, entryPoint)
                End If
            ElseIf MConfig.ProjectType = ProjectTypeEnum.ASPNET Then
                ' ASP.NET projects take the same entry-point route whatever their language;
                ' ProcessMethodNodeFull then chooses how to handle the node from its syntax
                ' language.
                Dim entryPoint As IMethodSymbol = MCompilation.GetEntryPoint(System.Threading.CancellationToken.None)
                If Not IsNothing(entryPoint) Then
                    WriteLog("入口点为:" & entryPoint.ToDisplayString, ShowLogType.Debug)
                    ProcessMethodNodeFull(VShwoLang, entryPoint)
                End If
            ElseIf MConfig.ProjectType = ProjectTypeEnum.WpfForm Then
                ' This path does not use the configured language value; see SetMainShow for the
                ' text it writes.
                WpfShowMainSet.WepShowSet()
            ElseIf MConfig.ProjectType = ProjectTypeEnum.WCFApplication Then

            End If
        Catch ex As Exception
            WriteLog("SetShowLang发生错误:", ex, ShowLogType.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Three lookups run in order, and each needs the result of the one before: the Form1 designer
    ''' document, then the form's code document found through its _defaultInstance assignment, then
    ''' that document's constructor, which is created if missing. A Nothing at any stage logs a
    ''' message and returns before any edit is made. Every helper is blocked on with Result or Wait,
    ''' so this Sub runs synchronously.
    ''' </summary>
    Public Shared Sub VB_WinForm(ByVal VShwoLang As String)
        Dim appDoc = GetStartupFormDocumentByConfig(String.Empty).Result
        If IsNothing(appDoc) Then
            WriteLog("未找到应用程序或窗体入口", ShowLogType.Debug)
            Return
        End If
        ' The designer document is searched for the _defaultInstance assignment whose right side
        ' names the form's type.
        Dim formDoc = GetMainFormDocumentFromApp(appDoc).Result
        If IsNothing(formDoc) Then
            WriteLog("未找到主窗体.vb文件", ShowLogType.Error)
            Return
        End If
        ' aa is the first constructor of the form class; when the class had none, it is a newly
        ' generated constructor read back from the updated document.
        Dim aa = GetOrEnsureConstructorWithValidation(formDoc).Result
        If IsNothing(aa) Then
            WriteLog("无法解析窗体的 InitializeComponent 调用。", ShowLogType.Error)
            Return
        End If
        MethodAddOrSetShowLang(VShwoLang, aa).Wait()
    End Sub


    ''' <summary>
    ''' Walks up the base-type chain, starting at the direct base, so the type itself is never
    ''' tested. It returns True at the first ancestor whose display name contains
    ''' System.Windows.Forms. For example, a class deriving from System.Windows.Forms.Form matches
    ''' on the first step, while one deriving only from Object ends with False once BaseType becomes
    ''' Nothing.
    ''' </summary>
    Private Shared Function IsWinFormsComponent(symbol As INamedTypeSymbol) As Boolean
        Dim current = symbol.BaseType
        While current IsNot Nothing
            Dim fullName = current.ToDisplayString()
            If fullName.Contains("System.Windows.Forms") Then
                Return True
            End If
            current = current.BaseType
        End While
        Return False
    End Function

    ''' <summary>
    ''' An instance function that reads the shared Mproject; all four checks must pass in sequence.
    ''' The reference check is also met by the presence of any project reference, whatever it points
    ''' to.
    ''' </summary>
    Public Function IsVbWinFormsProject() As Boolean
        ' 1. 语言必须是 VB
        If Mproject.Language <> "Visual Basic" Then Return False

        ' 2. 项目文件类型必须匹配
        If Not Mproject.FilePath.EndsWith("PROJECT_FILE_EXTENSION", StringComparison.OrdinalIgnoreCase) Then Return False

        ' 3. 检查是否包含 Windows Forms 引用或项目引用
        Dim hasWinFormsReference = Mproject.MetadataReferences _
        .Any(Function(r) r.Display.Contains("System.Windows.Forms")) _
        OrElse Mproject.AllProjectReferences.Any()

        ' 4. 输出类型：可执行文件 或 含有主窗体文件
        Dim isExecutable = (Mproject.CompilationOptions.OutputKind = OutputKind.WindowsApplication)
        ' The match is on a name suffix, so a document named MainForm1.vb counts as well.
        Dim hasMainForm = Mproject.Documents.Any(Function(d) d.Name.EndsWith("Form1.vb"))

        ' For example, a project with a System.Windows.Forms reference and a Form1.vb passes even
        ' with a library output kind, while a WindowsApplication with neither that reference nor
        ' any project reference fails.
        Return hasWinFormsReference AndAlso (isExecutable OrElse hasMainForm)
    End Function

    ''' <summary>
    ''' Maps the entry-point symbol back to its declaring syntax and passes a method node of the
    ''' right language to MethodAddOrSetShowLang, blocking until the edit finishes. Only the first
    ''' declaring reference is used; a symbol with none exits without change, and a node of any
    ''' other kind is left untouched.
    ''' </summary>
    Public Shared Sub ProcessMethodNodeFull(ByVal ShowLang As String, ByVal methodSymbol As IMethodSymbol)


        Dim syntaxRef = methodSymbol.DeclaringSyntaxReferences.FirstOrDefault
        If IsNothing(syntaxRef) Then
            Exit Sub
        End If
        Dim mSxyn = syntaxRef.GetSyntax()
        ' Language holds the Roslyn language name, either "C#" or "Visual Basic".
        If mSxyn.Language = "C#" Then

            ' 检查语法节点类型
            If TypeOf mSxyn Is Microsoft.CodeAnalysis.CSharp.Syntax.MethodDeclarationSyntax Then
                Dim csMethodDecl = CType(mSxyn, Microsoft.CodeAnalysis.CSharp.Syntax.MethodDeclarationSyntax)

                ' 获取方法名
                Dim methodName = csMethodDecl.Identifier.Text
                Console.WriteLine("方法名: " & methodName)

                MethodAddOrSetShowLang(ShowLang, csMethodDecl).Wait()
            End If

        ElseIf mSxyn.Language = "Visual Basic" Then
            ' In VB the declaring reference may point at the whole Sub block or only at its header
            ' statement, so both shapes are handled here.
            If TypeOf mSxyn Is Microsoft.CodeAnalysis.VisualBasic.Syntax.MethodBlockSyntax Then

                Dim vbMethodBlock = CType(mSxyn, Microsoft.CodeAnalysis.VisualBasic.Syntax.MethodBlockSyntax)

                Dim methodName = vbMethodBlock.SubOrFunctionStatement.Identifier.Text()
                Console.WriteLine("方法名: " & methodName)
                MethodAddOrSetShowLang(ShowLang, vbMethodBlock).Wait()

            ElseIf TypeOf mSxyn Is Microsoft.CodeAnalysis.VisualBasic.Syntax.MethodStatementSyntax Then

                Dim vbMethodStatement = CType(mSxyn, Microsoft.CodeAnalysis.VisualBasic.Syntax.MethodStatementSyntax)

                Console.WriteLine("方法名: " & vbMethodStatement.Identifier.Text)

                Dim vbMethodBlock = vbMethodStatement.Parent ' MethodStatementSyntax 的父节点可能是 MethodBlockSyntax

                ' Only Sub and Function blocks are passed on; a header whose parent is of another
                ' kind leaves the file unchanged.
                If vbMethodBlock.IsKind(Microsoft.CodeAnalysis.VisualBasic.SyntaxKind.SubBlock) Or
                  vbMethodBlock.IsKind(Microsoft.CodeAnalysis.VisualBasic.SyntaxKind.FunctionBlock) Then
                    MethodAddOrSetShowLang(ShowLang, vbMethodBlock).Wait()
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Callers wait for the task, so the file is written before the next step runs. TargetNode
    ''' must come from a syntax tree of Mproject.
    ''' </summary>
    Public Shared Async Function MethodAddOrSetShowLang(ByVal ShowLang As String, TargetNode As SyntaxNode) As Task

        ' The language of the target node, not that of the project, decides both the statement
        ' syntax and the anchor rules below.
        Dim IsCSharp = TargetNode.Language = "C#"

        ' The edit, the backup and the final file write all go through this one document, and its
        ' FilePath is the file that gets overwritten.
        Dim Document = Mproject.GetDocument(TargetNode.SyntaxTree)
        ' 1. 获取 DocumentEditor 和 SyntaxGenerator
        Dim Compilation = (Document.GetSemanticModelAsync()).Result.Compilation
        ' The editor records every edit (import, replacement or insertion) against the original
        ' tree, so each node handed to it must come from Root or TargetNode of this same document.
        Dim Editor As DocumentEditor = Await DocumentEditor.CreateAsync(Document)
        ' Root is the unedited tree; besides the import scan, its encoding is reused for the
        ' backup and the final write.
        Dim Root As SyntaxNode = (Await Document.GetSyntaxRootAsync())
        Dim Generator As SyntaxGenerator = SyntaxGenerator.GetGenerator(Document)

        ' 2. 确保存在命名空间导入指令
        ' 收集所有已有的 using/imports 指令
        Dim [Imports] As New List(Of SyntaxNode)()
        ' Only top-level using or Imports directives are collected; a using inside a C# namespace
        ' block is not seen, so NetConfig could be added a second time at the top.
        If Root.Language = "C#" Then
            Dim CSharpUnit = CType(Root, CSharp.Syntax.CompilationUnitSyntax)
            For Each CSharpUsing In CSharpUnit.Usings
                [Imports].Add(CSharpUsing)
            Next
        ElseIf Root.Language = "Visual Basic" Then
            Dim VbUnit = CType(Root, VisualBasic.Syntax.CompilationUnitSyntax)
            For Each VbImport In VbUnit.Imports
                [Imports].Add(VbImport)
            Next
        End If

        ' 检查是否已有相同的 using/imports
        Dim HasImport As Boolean = False
        Dim LastImport As SyntaxNode = Nothing
        ' When no match is found, LastImport ends on the final directive, which is where the new
        ' import is inserted.
        For Each CurrentImport In [Imports]
            LastImport = CurrentImport
            ' GetName yields the imported namespace name, so only an exact NetConfig import
            ' counts; NetConfig.Something does not match.
            If Generator.GetName(CurrentImport).ToString() = "NetConfig" Then
                HasImport = True
                Exit For
            End If
        Next

        Dim PrependImports As Boolean = False
        Dim ImportPrefix As String = String.Empty
        If Not HasImport Then
            Dim NewImport = Generator.NamespaceImportDeclaration("NetConfig")
            If Not LastImport Is Nothing Then
                Editor.InsertAfter(LastImport, NewImport)
            Else
                ' A file with no directives has no node to insert after, so the import line is
                ' instead prepended to the final text after formatting. For example, a VB file
                ' starting with Public Class Form1 then starts with Imports NetConfig on its own
                ' line.
                PrependImports = True
                If Root.Language = "C#" Then ImportPrefix = "using NetConfig;" & vbCrLf Else ImportPrefix = "Imports NetConfig" & vbCrLf
            End If
        End If

        ' 4. 查找构造函数内是否已有 ShowLang 赋值语句
        ' The last node in document order that holds the text is the innermost one (the
        ' assignment itself), not the method body that also contains it.
        Dim FoundNode = TargetNode.
            DescendantNodes().
            LastOrDefault(Function(d) d.ToString().Contains("ShowLang ="))

        Dim ReplaceTarget As SyntaxNode = Nothing
        ' The search is a substring test on node text. MyShowLang = 1 therefore also matches,
        ' while ShowLang=1 written without spaces does not.
        If FoundNode IsNot Nothing Then
            ' Climbs from the matched node to the nearest enclosing statement of the file's
            ' language, so the whole assignment line is replaced rather than just an expression
            ' inside it.
            ReplaceTarget = FoundNode.AncestorsAndSelf(True).
                FirstOrDefault(Function(a)
                                   If IsCSharp Then
                                       Return TypeOf a Is CSharp.Syntax.StatementSyntax
                                   Else
                                       Return TypeOf a Is VisualBasic.Syntax.StatementSyntax
                                   End If
                               End Function)
        End If

        ' 5. 生成并插入 ShowLang 赋值语句
        Dim QuotedName = """" & ShowLang & """"
        ' The value is wrapped in double quotes as given. For example, en becomes ShowLang = "en"
        ' in VB and ShowLang = "en"; in C#.
        Dim SnippetText = If(IsCSharp, String.Format("ShowLang = {0};", QuotedName), String.Format("ShowLang = {0}", QuotedName))
        ' Elastic line breaks let the Formatter reshape the surrounding whitespace later on.
        Dim LineBreak = If(IsCSharp, CSharp.SyntaxFactory.ElasticCarriageReturnLineFeed, VisualBasic.SyntaxFactory.ElasticCarriageReturnLineFeed)
        Dim NewStatement As SyntaxNode

        If IsCSharp Then
            ' Parsing a lone statement as a C# file yields a top-level GlobalStatementSyntax,
            ' which is unwrapped below so that it can sit inside a method body.
            NewStatement = CSharp.CSharpSyntaxTree.ParseText(SnippetText).
                GetRoot().ChildNodes().First().
                WithLeadingTrivia(LineBreak).
                WithTrailingTrivia(LineBreak)
            If TypeOf NewStatement Is CSharp.Syntax.GlobalStatementSyntax Then
                Dim GlobalStatement = CType(NewStatement, CSharp.Syntax.GlobalStatementSyntax)
                NewStatement = GlobalStatement.Statement
            End If
        Else
            ' The first child of the parsed VB compilation unit is used as it stands, with no
            ' unwrapping step.
            NewStatement = VisualBasic.VisualBasicSyntaxTree.ParseText(SnippetText).
                GetRoot().ChildNodes().First().
                WithLeadingTrivia(LineBreak).
                WithTrailingTrivia(LineBreak)
        End If

        ' Replacing an existing assignment means that running this again on the same file leaves
        ' one assignment instead of adding another.
        If ReplaceTarget IsNot Nothing Then
            Editor.ReplaceNode(ReplaceTarget, NewStatement)
            WriteLog("已替换构造函数中的 ShowLang 赋值 : " & Document.FilePath, ShowLogType.Success)
        Else
            Dim InsertAnchor As SyntaxNode = Nothing

            If IsCSharp Then
                ' For a C# method the anchor is the first body statement; an expression-bodied
                ' method or an empty body gives Nothing.
                If TargetNode.IsKind(Microsoft.CodeAnalysis.CSharp.SyntaxKind.MethodDeclaration) Then
                    InsertAnchor = CType(TargetNode, Microsoft.CodeAnalysis.CSharp.Syntax.BaseMethodDeclarationSyntax).Body?.Statements.FirstOrDefault
                ElseIf TargetNode.IsKind(Microsoft.CodeAnalysis.CSharp.SyntaxKind.ConstructorDeclaration) Then
                    InsertAnchor = CType(TargetNode, Microsoft.CodeAnalysis.CSharp.Syntax.ConstructorDeclarationSyntax).Body?.Statements.FirstOrDefault
                End If

            Else
                If TargetNode.IsKind(Microsoft.CodeAnalysis.VisualBasic.SyntaxKind.SubBlock) Or TargetNode.IsKind(Microsoft.CodeAnalysis.VisualBasic.SyntaxKind.FunctionBlock) Then
                    ' The Sub or Function header is not part of Statements, so First returns the
                    ' first body statement. A body with no statements throws here, before the Try,
                    ' so the exception goes to the caller.
                    InsertAnchor = CType(TargetNode, Microsoft.CodeAnalysis.VisualBasic.Syntax.MethodBlockSyntax).
                            Statements.First(Function(i) Not i.IsKind(Microsoft.CodeAnalysis.VisualBasic.SyntaxKind.SubStatement) And Not i.IsKind(Microsoft.CodeAnalysis.VisualBasic.SyntaxKind.FunctionStatement))
                ElseIf TargetNode.IsKind(Microsoft.CodeAnalysis.VisualBasic.SyntaxKind.ConstructorBlock) Then
                    ' This is where a constructor from GetOrEnsureConstructorWithValidation lands.
                    ' For a generated constructor the anchor is its InitializeComponent() call, so
                    ' the assignment is placed before that call.
                    InsertAnchor = CType(TargetNode, Microsoft.CodeAnalysis.VisualBasic.Syntax.ConstructorBlockSyntax).Statements.FirstOrDefault
                End If

            End If

            ' With no anchor, C# leaves without writing anything, while VB still goes on to the
            ' write step, so an added import is saved even though no assignment was placed.
            If Not InsertAnchor Is Nothing Then
                Editor.InsertBefore(InsertAnchor, NewStatement)
                WriteLog("已在构造函数中添加默认 ShowLang 赋值 : " & Document.FilePath, ShowLogType.Success)
            ElseIf IsCSharp Then
                Exit Function
            End If

        End If


        ' The order matters: the editor's changes are formatted, the prepended import is added,
        ' the document is updated, a backup is taken, and only then is the file overwritten.
        Try
            Dim ChangedDocument = Editor.GetChangedDocument()
            Dim FormattedDocument = Await Formatter.FormatAsync(Editor.GetChangedDocument())
            Dim SourceTextValue = Await FormattedDocument.GetTextAsync()
            Dim FinalText = SourceTextValue.ToString()
            If PrependImports Then
                FinalText = ImportPrefix & FinalText
            End If
            Roslyn_Common.UpdateDocument(Document, FinalText)
            ' The backup is taken before WriteAllText, so it holds the content from before the
            ' edit; the encoding's code page is passed to it as a string.
            Dim BackupPath = BaseCommon.FileBak(Document.FilePath, CStr(Root.SyntaxTree.Encoding.CodePage))
            ' Writing with the original tree's encoding keeps the file in the same code page it
            ' was read with.
            IO.File.WriteAllText(Document.FilePath, FinalText, Root.SyntaxTree.Encoding)
            ' The message shows the path relative to the base project's folder, made by removing
            ' that folder's directory text from the document path.
            MInfo.Send(InfoType.ProjectBuildComplete, "在" & ShowLang & "中写入ShowLanng完成:" & Document.FilePath.Replace(IO.Path.GetDirectoryName(MConfig.BaseProjectFilePath), String.Empty) &
                       "于" & MConfig.ProjectSyn_IsSetShowLoangValue & "完毕", ShowLogType.Info)
        Catch [Error] As Exception
            ' Failures while formatting or writing are logged and not rethrown, so an awaiting
            ' caller continues as if the edit had succeeded.
            MLog.WriteLog("在MethodAddOrSetShowLang发生错误:", [Error])
        End Try

    End Function

    ''' <summary>
    ''' Scans every document for a class whose full display name equals the namespace plus .Form1,
    ''' and returns the first such document whose name contains Designer. The namespace is
    ''' DefaultNamespace for VB and AssemblyName for C#; for example, MyApp gives MyApp.Form1. The
    ''' scan returns Nothing as soon as any class yields no declared symbol, and also when nothing
    ''' matches.
    ''' </summary>
    Public Shared Async Function GetStartupFormDocumentByConfig(Optional ByVal StartupObject As String = "") As Task(Of Document)
        Dim IsCSharp As Boolean = (Mproject.Language = "C#")
        Dim RootNamespace As String = Mproject.DefaultNamespace & ".Form1"

        If Not IsCSharp Then
            RootNamespace = Mproject.DefaultNamespace & ".Form1"
        Else
            RootNamespace = Mproject.AssemblyName & ".Form1"
        End If
        WriteLog("配置的启动窗体: " & RootNamespace, ShowLogType.Error)

        ' 遍历项目文档，查找匹配的文档
        For Each CurrentDocumentId In Mproject.DocumentIds
            Dim CurrentDocument = Mproject.GetDocument(CurrentDocumentId)
            Dim CurrentRoot = Await CurrentDocument.GetSyntaxRootAsync()
            ' Semantic models come from the shared MCompilation, so each document's tree must
            ' belong to that compilation.
            Dim Model As SemanticModel = MCompilation.GetSemanticModel(CurrentRoot.SyntaxTree)

            ' Typing this as Object lets one loop serve both languages; the calls on it below are
            ' bound late.
            Dim ClassCandidates As Object = Nothing
            If IsCSharp Then
                ClassCandidates = CurrentRoot.DescendantNodes().OfType(Of CSharp.Syntax.ClassDeclarationSyntax)
            Else
                ClassCandidates = CurrentRoot.DescendantNodes().OfType(Of VisualBasic.Syntax.ClassBlockSyntax)
            End If
            ' 检查每个类并获取其符号
            For Each CurrentClass In ClassCandidates
                Dim ClassNameValue As Object = Nothing

                If IsCSharp Then
                    ' C# 的处理方式
                    ClassNameValue = Microsoft.CodeAnalysis.CSharp.CSharpExtensions.GetDeclaredSymbol(Model, CurrentClass)
                Else
                    ' VB.NET 的处理方式
                    ClassNameValue = Microsoft.CodeAnalysis.VisualBasic.VisualBasicExtensions.GetDeclaredSymbol(Model, CurrentClass)
                End If

                If ClassNameValue IsNot Nothing Then
                    Dim ProjectNameValue = ClassNameValue.ToDisplayString()
                    If ProjectNameValue = RootNamespace Then
                        WriteLog("当前文件名:
                    " & CurrentDocument.Name, ShowLogType.Error)

                        ' A partial form class matches in both of its files; only the Designer
                        ' file is returned, and for the other one the scan simply continues.
                        If CurrentDocument.Name.Contains("Designer") Then ' 带回成功匹配的文档
                            Return CurrentDocument
                        End If
                    End If
                Else
                    Return Nothing
                End If

            Next

        Next
        Return Nothing

    End Function


    ''' <summary>
    ''' Looks for a VB pattern in the given document. It takes the first Sub or Function block named
    ''' New (ignoring case), then the first assignment in it whose left side mentions
    ''' _defaultInstance, and resolves the type of that assignment's right side. It returns the
    ''' first declaring document of that type that is not a Designer file, falls back to a match by
    ''' file name, and otherwise returns Nothing.
    ''' </summary>
    Public Shared Async Function GetMainFormDocumentFromApp(AppDocument As Document) As Task(Of Document)
        ' 1. 获取语法树和语义模型
        Dim Root = Await AppDocument.GetSyntaxRootAsync()
        Dim Model As SemanticModel = MCompilation.GetSemanticModel(Root.SyntaxTree)

        ' 2. 定位包含 _defaultInstance 赋值语句的方法
        Dim MainFormMethod = Root.DescendantNodes().
        OfType(Of VisualBasic.Syntax.MethodBlockSyntax).
        FirstOrDefault(Function(m) m.SubOrFunctionStatement.Identifier.ValueText.Equals("New", StringComparison.OrdinalIgnoreCase))

        If MainFormMethod Is Nothing Then
            Return Nothing  ' 方法未找到
        End If

        ' 3. 查找对 _defaultInstance 的赋值语句
        Dim AssignmentNode = MainFormMethod.DescendantNodes().
        OfType(Of VisualBasic.Syntax.AssignmentStatementSyntax).
        FirstOrDefault(Function(a) a.Left.ToString().Contains("_defaultInstance"))

        If AssignmentNode Is Nothing Then
            Return Nothing
        End If

        ' 4. 获取右侧表达式的类型符号
        Dim Info = Model.GetSymbolInfo(AssignmentNode.Right)
        ' For a New expression, GetSymbolInfo gives the constructor rather than a type, so TryCast
        ' yields Nothing and the type is taken from GetTypeInfo instead.
        Dim ResolvedType As ITypeSymbol = TryCast(Info.Symbol, ITypeSymbol)

        If ResolvedType Is Nothing Then
            ResolvedType = Model.GetTypeInfo(AssignmentNode.Right).Type
        End If

        If ResolvedType IsNot Nothing Then
            ' 5. 遍历类型的所有声明语法节点
            For Each CurrentReference In ResolvedType.DeclaringSyntaxReferences
                Dim CurrentTree = CurrentReference.SyntaxTree
                Dim CandidateDocument = Mproject.GetDocument(CurrentTree)
                If CandidateDocument IsNot Nothing AndAlso Not CandidateDocument.Name.Contains("Designer") Then
                    Return CandidateDocument  ' 返回第一个非 Designer 文档
                End If
            Next
        End If
        ' 6. 按类名匹配文件名
        Dim BaseName As String = AssignmentNode.Right.ToString().Split("."c).Last()
        ' This is the fallback match by file name: for example, a right side written as
        ' App.MainForm splits to MainForm, which matches MainForm.vb or MainForm.cs ignoring case.
        Return Mproject.Documents.
            FirstOrDefault(Function(d) d.Name.Equals(BaseName & ".vb", StringComparison.OrdinalIgnoreCase) OrElse
                           d.Name.Equals(BaseName & ".cs", StringComparison.OrdinalIgnoreCase))  ' 如果都没找到，返回 Nothing
    End Function


    ''' <summary>
    ''' Returns the first constructor in the form's document, adding one when there is none. The
    ''' first class in the file must derive, at some level, from a System.Windows.Forms type, or
    ''' Nothing is returned. A new constructor is public, calls InitializeComponent and is inserted
    ''' as the class's first member. The formatted result is passed to Roslyn_Common.UpdateDocument,
    ''' and the constructor is read back from the document it returns.
    ''' </summary>
    Public Shared Async Function GetOrEnsureConstructorWithValidation(Document As Document) As Task(Of SyntaxNode)
        ' 1. 获取语义模型
        Dim Model As SemanticModel = MCompilation.GetSemanticModel((Document.GetSyntaxTreeAsync).Result)

        ' 2. 确定文档类型（语言）和目标节点
        Dim Root = Await Document.GetSyntaxRootAsync()
        Dim IsCSharp As Boolean = (Document.Project.Language = "C#")
        ' Only the first class node in document order is considered; if a file's first class is
        ' not a form, the file is rejected even when a form class follows.
        Dim ClassNode = Root.DescendantNodes.
            FirstOrDefault(Function(n)
                               If IsCSharp Then
                                   Return TypeOf n Is CSharp.Syntax.ClassDeclarationSyntax
                               Else
                                   Return TypeOf n Is VisualBasic.Syntax.ClassBlockSyntax
                               End If
                           End Function)

        If ClassNode Is Nothing Then
            Return Nothing
        End If

        Dim ClassSymbol As INamedTypeSymbol = TryCast(Model.GetDeclaredSymbol(ClassNode), INamedTypeSymbol)

        If ClassSymbol Is Nothing OrElse Not IsWinFormsComponent(ClassSymbol) Then
            Console.WriteLine($"路径不是 WinForms 窗体或组件: {If(ClassSymbol?.Name, "null")}")
            Return Nothing
        End If

        ' 3. 查找构造函数（C#和VB.NET略有不同）
        Dim ConstructorNode As SyntaxNode = Nothing
        If IsCSharp Then
            ConstructorNode = Root.DescendantNodes.
            OfType(Of CSharp.Syntax.ConstructorDeclarationSyntax).
            FirstOrDefault()
        Else
            ConstructorNode = Root.DescendantNodes.
            OfType(Of VisualBasic.Syntax.ConstructorBlockSyntax).
            FirstOrDefault()
        End If

        ' An existing constructor is returned unchanged, with nothing added or formatted.
        If ConstructorNode IsNot Nothing Then Return ConstructorNode

        ' 4. 生成构造函数的默认名称（如果不存在）
        Dim ClassName = ClassSymbol.Name
        Dim ConstructorText As String = If(IsCSharp,
                                        $"public {ClassName}()",
                                        "Public Sub New()")

        ' 5. 添加构造函数并格式化文档
        Dim AddedDocument = AddVbConstructorAsync(Document).Result

        AddedDocument = Await Formatter.FormatAsync(AddedDocument)

        Dim UpdatedDocument = Roslyn_Common.UpdateDocument(Document, AddedDocument)
        ' First takes the first constructor of the updated document, which is the one just
        ' inserted at member index 0 when the class had none; it throws if no constructor is
        ' found.
        ConstructorNode = GetConstructorsInDocumentAsync(UpdatedDocument).Result.First()
        Return ConstructorNode
    End Function
    ''' <summary>
    ''' Works like GetOrEnsureConstructorWithValidation, but without the WinForms base-type check,
    ''' so any first class in the document is accepted.
    ''' </summary>
    Public Shared Async Function GetOrEnsureConstructorWithValidationWPF(Document As Document) As Task(Of SyntaxNode)
        ' 1. 获取语义模型
        Dim Model As SemanticModel = MCompilation.GetSemanticModel((Document.GetSyntaxTreeAsync).Result)

        ' 2. 确定文档类型（语言）和目标节点
        Dim Root = Await Document.GetSyntaxRootAsync()
        Dim IsCSharp As Boolean = (Document.Project.Language = "C#")
        Dim ClassNode = Root.DescendantNodes.
            FirstOrDefault(Function(n)
                               If IsCSharp Then
                                   Return TypeOf n Is CSharp.Syntax.ClassDeclarationSyntax
                               Else
                                   Return TypeOf n Is VisualBasic.Syntax.ClassBlockSyntax
                               End If
                           End Function)

        If ClassNode Is Nothing Then
            Return Nothing
        End If

        Dim ClassSymbol As INamedTypeSymbol = TryCast(Model.GetDeclaredSymbol(ClassNode), INamedTypeSymbol)

        ' 3. 查找构造函数（C#和VB.NET略有不同）
        Dim ConstructorNode As SyntaxNode = Nothing
        If IsCSharp Then
            ConstructorNode = Root.DescendantNodes.
            OfType(Of CSharp.Syntax.ConstructorDeclarationSyntax).
            FirstOrDefault()
        Else
            ConstructorNode = Root.DescendantNodes.
            OfType(Of VisualBasic.Syntax.ConstructorBlockSyntax).
            FirstOrDefault()
        End If

        If ConstructorNode IsNot Nothing Then Return ConstructorNode

        ' 4. 生成构造函数的默认名称（如果不存在）
        Dim ClassName = ClassSymbol.Name
        Dim ConstructorText As String = If(IsCSharp,
                                        $"public {ClassName}()",
                                        "Public Sub New()")

        ' 5. 添加构造函数并格式化文档
        Dim AddedDocument = AddVbConstructorAsync(Document).Result

        AddedDocument = Await Formatter.FormatAsync(AddedDocument)

        Dim UpdatedDocument = Roslyn_Common.UpdateDocument(Document, AddedDocument)
        ConstructorNode = GetConstructorsInDocumentAsync(UpdatedDocument).Result.First()
        Return ConstructorNode
    End Function

    ''' <summary>
    ''' Uses SyntaxGenerator, so it serves either language. The first node declared as a class gets
    ''' a public parameterless constructor whose only statement is InitializeComponent(), inserted
    ''' at member index 0. A document without a class is returned unchanged, and the result is a new
    ''' document snapshot.
    ''' </summary>
    Public Shared Async Function AddVbConstructorAsync(Document As Document) As Task(Of Document)

        Dim Root = Await Document.GetSyntaxRootAsync()
        Dim Generator = SyntaxGenerator.GetGenerator(Document)

        ' 查找类声明
        Dim ClassNode = Root.DescendantNodes.
        FirstOrDefault(Function(m) Generator.GetDeclarationKind(m) = DeclarationKind.Class)

        If ClassNode Is Nothing Then
            Return Document
        End If

        ' 创建调用 InitializeComponent 的默认构造函数
        Dim InvocationNode = Generator.InvocationExpression(
            Generator.IdentifierName("InitializeComponent"))
        Dim ConstructorNode = Generator.ConstructorDeclaration(
            accessibility:=Accessibility.Public,
            statements:={InvocationNode}
        )
        ' InsertMembers returns a new class node, which is swapped into the original root; syntax
        ' nodes are immutable, so the passed Document is left as it was.
        Dim UpdatedRoot = Generator.InsertMembers(ClassNode, 0, {ConstructorNode})


        Return Document.WithSyntaxRoot(
            Root.ReplaceNode(ClassNode, UpdatedRoot))
    End Function

    ''' <summary>
    ''' Returns a lazy sequence of every constructor declaration in the document, nested types
    ''' included, in document order; the Where runs only when the sequence is enumerated.
    ''' </summary>
    Public Shared Async Function GetConstructorsInDocumentAsync(Document As Document) As Task(Of IEnumerable(Of SyntaxNode))
        ' 使用 SyntaxGenerator 获取构造函数声明
        Dim Root = Await Document.GetSyntaxRootAsync()
        Dim Generator = SyntaxGenerator.GetGenerator(Document)
        Dim Descendants = Root.DescendantNodes().Where(
            Function(n) Generator.GetDeclarationKind(n) = DeclarationKind.Constructor
            )
        Return Descendants
    End Function

End Class
