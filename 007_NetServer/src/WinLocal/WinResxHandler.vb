' Scans the current project's source files for Windows Forms forms and components, reports each
' one's resx path and names to the host, and rewrites the designer file of each class that is not
' yet localized. StartHandler queues every document id and starts worker tasks that run
' StratHandler until the queue is empty. Each worker filters classes by base type, sends an
' AddItem message, then hands the class's designer document to EnabledLocaliable.
' EnabledLocaliable walks the designer syntax, generates the resx, edits and saves the source,
' then pushes the text into the shared Mproject, workspace and MCompilation through UpdateDocument
' under VObjectLock. StartSynHandler only reports one document and edits nothing.
Imports System.Collections.Concurrent
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Threading
Imports System.Xml
Imports Microsoft.CodeAnalysis
Imports Microsoft.CodeAnalysis.CodeActions
Imports Microsoft.CodeAnalysis.CodeFixes
Imports Microsoft.CodeAnalysis.Editing
Imports Microsoft.CodeAnalysis.Formatting
Imports Microsoft.CodeAnalysis.Text
Imports Microsoft.CodeAnalysis.VisualBasic
Imports Microsoft.CodeAnalysis.VisualBasic.Syntax
Imports MultiLangDll
Imports NetConfig


Namespace WinLocal
    Public Class WinResxHandler
        ''' <summary>
        ''' The resx a form's code or designer file gets: "Form1.vb" and "Form1.Designer.vb" both give
        ''' "form1.Designer.resx" beside them. What is reported for a form is this file.
        ''' </summary>
        Public Shared Function GetResxPath(VCodeFilePath As String) As String
            ' Because the name is lowered before Replace, ".Designer" in any casing is removed,
            ' and the returned base name is always lower case while the ".Designer.resx" suffix
            ' keeps its casing.
            Return IO.Path.GetDirectoryName(VCodeFilePath) & IO.Path.DirectorySeparatorChar & IO.Path.GetFileNameWithoutExtension(VCodeFilePath).ToLower.Replace(".designer", String.Empty) & ".Designer.resx"
        End Function

        ''' <summary>
        ''' Timestamp tag set once per StartHandler run and sent with every AddItem report, so all
        ''' reports from one scan share it.
        ''' </summary>
        Public Shared VTimerToke As String
        ''' <summary>
        ''' StartHandler creates this only when the cache setting is on; otherwise it keeps its
        ''' previous value (Nothing before any run) and is passed to EnabledLocaliable as it is.
        ''' </summary>
        Public Shared WindowsLocalCach As WindowsLocationEnabledCach
        ''' <summary>
        ''' Starts at the direct base type, so the class itself is never tested, and matches by
        ''' substring of each display name. Example: a UserControl subclass climbs past
        ''' ContainerControl and Control until Component matches, so it returns True with IsForm
        ''' still False.
        ''' </summary>
        Private Shared Function IsWinFormsComponent(symbol As INamedTypeSymbol, ByRef IsForm As Boolean) As Boolean
            Dim baseType = symbol.BaseType
            While baseType IsNot Nothing
                Dim baseTypeName = baseType.ToDisplayString()
                StringExtensions.WriteLog(baseTypeName, ShowLogType.Debug)
                If baseTypeName.Contains("System.Windows.Forms.Form") Then
                    IsForm = True
                    Return True
                End If
                If baseTypeName.Contains("System.ComponentModel.Component") Then Return True
                baseType = baseType.BaseType
            End While
            Return False
        End Function
        ''' <summary>
        ''' StartHandler fills this once before any worker starts, and the workers only drain it, so
        ''' an empty queue means all work is taken.
        ''' </summary>
        Public Shared installQueue As System.Collections.Concurrent.ConcurrentQueue(Of Microsoft.CodeAnalysis.DocumentId)
        Public Shared Sub StratHandler()

            ' IsEmpty and TryDequeue are separate steps, so another worker can take the last id in
            ' between; a failed dequeue waits 10 ms and checks again.
            While installQueue.IsEmpty = False
                Try
                    Dim docId As DocumentId = Nothing
                    If Not installQueue.TryDequeue(docId) Then
                        Thread.Sleep(10)
                        Continue While
                    End If
                    Dim obj_Doc = Mproject.GetDocument(docId)

                    ' Designer halves are skipped because each form is reached through its code
                    ' file; the designer file is found later from the class's partial
                    ' declarations.
                    If obj_Doc.Name.EndsWith(".Designer.vb") OrElse obj_Doc.Name.EndsWith(".Designer.cs") Then Continue While
                    Dim root = obj_Doc.GetSyntaxRootAsync.Result
                    Dim tree = obj_Doc.GetSyntaxTreeAsync.Result
                    If IsNothing(root) OrElse IsNothing(tree) Then StringExtensions.WriteLog("获取空白的语法树" & obj_Doc.FilePath, ShowLogType.Debug) : Continue While
                    ' The model comes from the shared MCompilation, which UpdateDocument keeps in
                    ' step with rewritten trees.
                    Dim Vsmodel As SemanticModel = MCompilation.GetSemanticModel(tree)
                    Dim IsCharp As Boolean = Mproject.Language = "C#"
                    ' Only the first class found in document order is examined, so any later class
                    ' in the same file is ignored.
                    Dim classDeclaration = root.DescendantNodes().OfType(Of SyntaxNode).FirstOrDefault(Function(n) If(IsCharp, TypeOf n Is Microsoft.CodeAnalysis.CSharp.Syntax.ClassDeclarationSyntax, TypeOf n Is Microsoft.CodeAnalysis.VisualBasic.Syntax.ClassBlockSyntax))
                    If IsNothing(classDeclaration) Then StringExtensions.WriteLog("获取空白的class定义" & obj_Doc.FilePath, ShowLogType.Debug) : Continue While
                    Dim symbol As ISymbol = Nothing
                    If IsCharp Then
                        symbol = Microsoft.CodeAnalysis.CSharp.CSharpExtensions.GetDeclaredSymbol(Vsmodel, CType(classDeclaration, Microsoft.CodeAnalysis.CSharp.Syntax.ClassDeclarationSyntax))
                    Else
                        symbol = Vsmodel.GetDeclaredSymbol(CType(classDeclaration, ClassBlockSyntax))
                    End If
                    If IsNothing(symbol) Then StringExtensions.WriteLog("获取不到语义树" & obj_Doc.FilePath, ShowLogType.Debug) : Continue While
                    Dim IsForm As Boolean = False
                    ' A class that is neither a form nor a component ends here with only a debug
                    ' log, so it is never reported.
                    If Not IsWinFormsComponent(symbol, IsForm) Then StringExtensions.WriteLog("不是form之类的，无事发生" & obj_Doc.FilePath, ShowLogType.Debug) : Continue While

                    Dim VfullName As String = symbol.ToDisplayString().ToString
                    Dim VnameSpace As String = symbol.ContainingNamespace.ToString
                    Dim VClass As String = symbol.Name
                    ' Built from the code file, the same file EnabledLocaliable writes from the designer file.
                    Dim VFullPath As String = GetResxPath(obj_Doc.FilePath)
                    ' The report goes out before the already-localized check and carries the resx
                    ' path, display name, containing namespace, simple name and run token, in that
                    ' order.
                    MInfo.Send(InfoType.InputItemFile, "FormCreateItem", "AddItem", String.Empty, {VFullPath, VfullName, VnameSpace, VClass, VTimerToke}, ShowLogType.Debug)

                    If IsNothing(symbol.DeclaringSyntaxReferences) Then StringExtensions.WriteLog("获取空白的语法符号" & obj_Doc.FilePath, ShowLogType.Debug) : Continue While
                    ' Skips the class when the source of any of its declarations already contains
                    ' a localization call. Since this runs after the report above, the host still
                    ' hears about such classes; they just are not rewritten.
                    If IsLocalizationEnabledInSymbol_(symbol) Then StringExtensions.WriteLog("已处理过:" & obj_Doc.FilePath, ShowLogType.Debug) : Continue While
                    Dim targetDocument As Document = Nothing
                    ' If several partial declarations sit in files whose names contain
                    ' ".Designer", the last one enumerated becomes the target.
                    For Each syntaxRef In symbol.DeclaringSyntaxReferences
                        Dim syntaxTree = syntaxRef.SyntaxTree
                        Dim Vadd = Mproject.GetDocument(syntaxTree)
                        If Vadd IsNot Nothing AndAlso Vadd.Name.Contains(".Designer") Then targetDocument = Vadd
                    Next
                    If IsNothing(targetDocument) Then StringExtensions.WriteLog("不存在定义文件:" & obj_Doc.FilePath, ShowLogType.Debug) : Continue While
                    ' The designer document, not the code file, is passed, so the resx generation
                    ' and text edits work on the file that holds InitializeComponent.
                    EnabledLocaliable(targetDocument, VTimerToke, WindowsLocalCach)

                Catch ex As Exception
                    ' A failure is logged for that document only, and the loop goes on to the next
                    ' id, so one bad file does not stop the worker.
                    MLog.WriteLog("修复线程分发、扫描线程出现问题", ex)
                End Try
            End While
        End Sub
        ''' <summary>
        ''' 为form窗体执行国际化准备工作，并创建该窗体的resx空文件
        ''' </summary>
        Public Shared Sub EnabledLocaliable(ByRef i As Document, VTimerToke As String, WindowsLocalCach As WindowsLocationEnabledCach)

            ' Steps run in a fixed order: walk the designer tree, build the resx, back up and edit
            ' the source, compact InitializeComponent, write the file, then sync the project. A
            ' resx failure returns before the source is backed up or changed.
            Dim Vmodel As SemanticModel = Nothing
            Dim VcontentTag As String = MConfig.Project_ContentRegex
            Dim FileName As String = String.Empty
            Dim fileContent As String = String.Empty
            Dim VnameSpace As String = String.Empty
            Dim ClassName As String = String.Empty
            Dim VfullFilePath As String = String.Empty
            Dim VFullName As String = String.Empty
            Dim VrestxNmae As String = String.Empty
            Dim ControlingPropertyItem As Dictionary(Of String, String) = Nothing
            Dim VFieldType As New Dictionary(Of String, String)
            Dim contentItems As New List(Of FileTextEidt.ContentItem)()
            ''用于遍历修改表单中字段的，目前看来不需要这一步，暂时留着吧
            Dim VDoc As XmlDocument = Nothing
            Dim syntaxTree As SyntaxTree = i.GetSyntaxTreeAsync.Result
            ' For "Form1.Designer.vb" this gives "form1"; it is used only in the completion
            ' message.
            Dim VCurrentName As String = IO.Path.GetFileNameWithoutExtension(syntaxTree.FilePath).ToLower.Replace(".designer", String.Empty)
            Try
                FileName = IO.Path.GetFileName(syntaxTree.FilePath)
                contentItems.Clear()
                fileContent = syntaxTree.GetRoot.ToFullString
                ControlingPropertyItem = New Dictionary(Of String, String)
                Vmodel = MCompilation.GetSemanticModel(syntaxTree)
                ''获取字段定义，作用是为输出resx文件
                ' 使用VB语法遍历器遍历语法树并获取字段类型
                If Mproject.Language = "Visual Basic" Then
                    ' The dictionary and list passed in are the ones later given to GenResx and
                    ' FileTextEidt, so whatever the walker puts into them decides both the resx
                    ' content and the source edits.
                    Dim VFieldWalker As New WindowsVisitVB(Vmodel, ControlingPropertyItem, contentItems, VcontentTag)
                    VFieldWalker.Visit(syntaxTree.GetRoot)
                    VFieldWalker.InitialAllValue()
                    VFieldWalker.InitailAllControlInsertPoint()
                    VnameSpace = VFieldWalker.VNameSpace
                    ClassName = VFieldWalker.ClassName
                    VFieldType = VFieldWalker.VFieldType
                Else
                    Dim VFieldWalker As New WindowsVisitCharp(Vmodel, ControlingPropertyItem, contentItems, VcontentTag)
                    VFieldWalker.Visit(syntaxTree.GetRoot)
                    VFieldWalker.InitialAllValue()
                    VFieldWalker.InitailAllControlInsertPoint()
                    VnameSpace = VFieldWalker.VNameSpace
                    ClassName = VFieldWalker.ClassName
                    VFieldType = VFieldWalker.VFieldType
                End If
                ' "Form1.Designer.vb" gives "form1.Designer.resx" next to the designer file.
                VrestxNmae = IO.Path.GetFileName(GetResxPath(syntaxTree.FilePath))
                Dim RootNamespace As String = Mproject.DefaultNamespace '获取项目命名空间
                VFullName = String.Empty  '这里生成的是设计窗体类的全名，注意了
                ' VB adds the project root namespace to compiled type names, but C# declares every
                ' namespace in source. Example: root "App", namespace "UI", class "Form1" gives
                ' "App.UI.Form1" for VB and "UI.Form1" for C#.
                If Mproject.Language = "Visual Basic" Then
                    If Not String.IsNullOrWhiteSpace(RootNamespace) Then VFullName = VFullName & RootNamespace & "."
                    If Not String.IsNullOrWhiteSpace(VnameSpace) Then VFullName = VFullName & VnameSpace & "."
                    VFullName = VFullName & ClassName
                Else
                    If Not String.IsNullOrWhiteSpace(VnameSpace) Then VFullName = VFullName & VnameSpace & "."
                    VFullName = VFullName & ClassName
                End If
                VfullFilePath = IO.Path.GetDirectoryName(syntaxTree.FilePath) & IO.Path.DirectorySeparatorChar & VrestxNmae
                ' Backs up any existing resx at this path before GenResx writes it, passing the
                ' file's code page as text.
                BaseCommon.FileBak(VfullFilePath, syntaxTree.Encoding.CodePage.ToString)
                '上面这里是走完完所有，开始生成resx文件

                Dim N3 As New Dictionary(Of String, String)
                ' Builds N3, which maps each property key to "TypeName, assembly display name",
                ' the assembly-qualified form for that type.
                For Each Ks As KeyValuePair(Of String, String) In VFieldType
                    Dim typeSymbol As INamedTypeSymbol
                    Try
                        ' If the metadata name is not found, typeSymbol is Nothing and the display
                        ' calls below throw; the catch logs this and the entry stays out of N3.
                        typeSymbol = MCompilation.GetTypeByMetadataName(Ks.Value)
                        StringExtensions.WriteLog("查找到：" & Ks.Key & ",取值" & Ks.Value, ShowLogType.Debug)
                        ' Keys "name" and "setname" are matched case-insensitively and skipped.
                        If Ks.Key.ToLower = "setname" Or Ks.Key.ToLower = "name" Then StringExtensions.WriteLog("名称属性不用处理：" & Ks.Key, ShowLogType.Debug) : Continue For
                        ' A value with fewer than two dot-separated parts, such as "Button", is
                        ' skipped, so only namespace-qualified type names reach N3.
                        If Ks.Value.Split({"."}, StringSplitOptions.RemoveEmptyEntries).Count <= 1 Then StringExtensions.WriteLog("属性值无点号分割：" & Ks.Key & ",取值" & Ks.Value, ShowLogType.Debug) : Continue For
                        StringExtensions.WriteLog("查找到：" & Ks.Key & ",取值" & typeSymbol.ToDisplayString(), ShowLogType.Debug)
                        StringExtensions.WriteLog("查找到：" & Ks.Key & ",取值" & typeSymbol.ContainingAssembly.ToDisplayString(), ShowLogType.Debug)
                        If String.IsNullOrWhiteSpace(typeSymbol.ContainingAssembly.ToDisplayString) Then StringExtensions.WriteLog("属性值搜索程序集为空：" & Ks.Key & ",取值" & Ks.Value, ShowLogType.Debug) : Continue For
                        ' Keys come from a dictionary, so Add never meets a duplicate here.
                        N3.Add(Ks.Key, Ks.Value & "," & typeSymbol.ContainingAssembly.ToDisplayString())
                    Catch ex As Exception
                        StringExtensions.WriteLog("获取失败的：" & Ks.Key & ",取值" & Ks.Value & ex.Message, ShowLogType.Debug)
                    End Try

                Next
                ' On failure the method returns before the designer file is backed up or edited,
                ' so the source stays as it was.
                If Not Common.GenResx(ControlingPropertyItem, VfullFilePath, VDoc, N3) Then
                    StringExtensions.WriteLog(("生成resx失败" & FileName).Mu, ShowLogType.Info) : MInfo.Send(InfoType.Info, ("生成resx失败" & FileName & ",不计入当前扫描结果。255升级体验VIP可以保留改目录的处理结果。").Mu, ShowLogType.Info) : Return
                Else
                    StringExtensions.WriteLog(("生成resx成功" & FileName).Mu, ShowLogType.Info)
                End If
                ' The designer source is backed up only after the resx has been written, just
                ' before its text is edited.
                Dim FileToken As String = BaseCommon.FileBak(syntaxTree.FilePath, syntaxTree.Encoding.CodePage.ToString)
                Dim VDocResule As String = String.Empty
                VDocResule = fileContent
                '如果采用NEW语法写法，这里需要同步修改
                Dim contentItem As List(Of FileTextEidt.ContentItem) = New List(Of FileTextEidt.ContentItem)()
                contentItem.AddRange(contentItems)
                ' The editor applies the collected content items to the original full text; it
                ' gets a shallow copy of the list rather than contentItems itself.
                Dim editTx As New FileTextEidt(fileContent, contentItem)
                editTx.StartExecute()
                VDocResule = editTx.VSoucesText
                Try
                    ' The file's original encoding is kept both in the SourceText and in
                    ' WriteAllText.
                    Dim targetSourceText As SourceText = SourceText.From(VDocResule, syntaxTree.Encoding)
                    Dim updatedDocument = i.WithText(targetSourceText)
                    ' Collapses blank lines in InitializeComponent and reformats the document
                    ' before the text is written.
                    updatedDocument = RemoveEmptyLinesInMethodAsync(updatedDocument, "InitializeComponent").Result
                    VDocResule = updatedDocument.GetTextAsync.Result.ToString
                    IO.File.WriteAllText(i.FilePath, VDocResule, syntaxTree.Encoding)
                Catch ex As Exception
                    ' If the Roslyn path fails, the editor saves its own unformatted text, and
                    ' that text is what gets pushed into the project.
                    editTx.Save(syntaxTree.FilePath, Nothing)
                    VDocResule = editTx.VSoucesText
                End Try

                '重新加载回到项目中再保存文件
                SyncLock VObjectLock
                    UpdateDocument(i, VDocResule)
                End SyncLock
                MInfo.Send(InfoType.Info, ("完成处理" & VCurrentName).Mu, ShowLogType.Info)

            Catch ex As Exception
                ' Failures here may come after the resx or a backup has already been written; they
                ' are logged and reported but not rolled back.
                StringExtensions.WriteLog("处理数据出现错误" & syntaxTree.FilePath, ex, ShowLogType.Error)
                MInfo.Send(InfoType.Error, "处理数据出现错误" & syntaxTree.FilePath, ShowLogType.Info)
            End Try
        End Sub

        Public Shared VObjectLock As New Object()
        ''' <summary>
        ''' 判断指定的类是否启用了国际化,只要判断initiaze方法中有mu5特征即可认定为已处理过一轮的程序
        ''' </summary>
        ''' <param name="symbol"></param>
        ''' <returns></returns>
        Private Shared Function IsLocalizationEnabledInSymbol_(symbol As INamedTypeSymbol) As Boolean

            ' 遍历符号的所有声明语法引用
            For Each syntaxRef In symbol.DeclaringSyntaxReferences
                Dim syntaxNode = syntaxRef.GetSyntax()
                ' Searches the whole file text of each declaration, not just the class body or
                ' InitializeComponent. The check is case-sensitive, so ".mu(" or "mu5(" anywhere
                ' in that file, comments included, counts.
                Dim Vstring = syntaxNode.SyntaxTree.ToString
                If Vstring.Contains(".mu(") OrElse Vstring.Contains("mu5(") Then Return True
            Next
            Return False
        End Function
        ''' <summary>
        ''' Returns True when any declaration's syntax holds an IdentifierName node, in C# or VB,
        ''' whose text is exactly "InitializeComponent".
        ''' </summary>
        Private Shared Function IsLocalizationEnabledInSymbol(symbol As INamedTypeSymbol) As Boolean

            ' 遍历符号的所有声明语法引用
            For Each syntaxRef In symbol.DeclaringSyntaxReferences
                ' A failure on one declaration is logged and the next declaration is tried.
                Try
                    Dim syntaxNode = syntaxRef.GetSyntax()

                    ' 遍历语法树的所有节点
                    Dim usesInitializeComponent = syntaxNode.DescendantNodesAndSelf().Any(Function(node)
                                                                                              Dim IdentifierName As String = String.Empty
                                                                                              If TypeOf node Is Microsoft.CodeAnalysis.CSharp.Syntax.IdentifierNameSyntax Then
                                                                                                  IdentifierName = CType(node, Microsoft.CodeAnalysis.CSharp.Syntax.IdentifierNameSyntax).Identifier.ValueText
                                                                                              ElseIf TypeOf node Is Microsoft.CodeAnalysis.VisualBasic.Syntax.IdentifierNameSyntax Then
                                                                                                  IdentifierName = CType(node, Microsoft.CodeAnalysis.VisualBasic.Syntax.IdentifierNameSyntax).Identifier.ValueText
                                                                                              End If
                                                                                              ' The comparison is exact and case-sensitive; nodes
                                                                                              ' of other kinds leave the name empty and never
                                                                                              ' match.
                                                                                              Return IdentifierName = "InitializeComponent"
                                                                                          End Function)

                    ' 如果找到调用了 InitializeComponent 的节点，则返回 True
                    If usesInitializeComponent Then
                        Return True
                    End If
                Catch ex As Exception
                    StringExtensions.WriteLog("尽管声明失败了。", ex, ShowLogType.Debug)
                End Try
            Next

            Return False
        End Function

        ''' <summary>
        ''' 更新文档的内容
        ''' </summary>
        ''' <param name="VDoc">文档对象</param>
        ''' <param name="NewDocContent">新的文档内容</param>
        ''' <returns>更新后的文档</returns>
        Public Shared Function UpdateDocument(ByRef VDoc As Document, NewDocContent As String) As Document
            Try
                ' Re-fetches the document by id from the current Mproject, so the new text is
                ' applied to the latest snapshot even if VDoc came from an earlier one.
                Dim oldDocument As Document = Mproject.GetDocument(VDoc.Id)
                ' 创建一个新的文档实例，只更新文本内容，而不更新文档 ID
                Dim oldTree As SyntaxTree = oldDocument.GetSyntaxTreeAsync.Result
                Dim newSourceText = Microsoft.CodeAnalysis.Text.SourceText.From(NewDocContent, oldTree.Encoding)
                Dim newDocument = oldDocument.WithText(newSourceText)
                Dim newArgSolu As Solution = newDocument.Project.Solution
                ' Mproject switches to the new project before TryApplyChanges, so it holds the new
                ' text whatever the workspace apply returns.
                Mproject = newDocument.Project
                Dim Ret = MWorkspa.TryApplyChanges(newArgSolu)
                ' Swaps only this one tree in MCompilation, so later semantic models see the
                ' rewritten file; oldTree must be one of the compilation's trees.
                MCompilation = MCompilation.ReplaceSyntaxTree(oldTree, newDocument.GetSyntaxTreeAsync.Result) '在这里要重发里编译目前已经加载的语法树列表
                Return newDocument
            Catch ex As Exception
                MLog.WriteLog("更新文档时发生错误", ex)
            End Try
            ' Nothing is returned only after an exception has been logged.
            Return Nothing
        End Function


        ''' <summary>
        ''' Reports one document to the host without editing it. The namespace-only walkers give the
        ''' namespace and class, and the same resx path and full-name rules as EnabledLocaliable
        ''' apply.
        ''' </summary>
        Public Shared Sub StartSynHandler(ByRef project As Project, ByRef VDoc As Document, ByRef VDocTree As SyntaxTree, IsVB As Boolean, VTimerToke As String)
            ' 文档标识符和属性
            Dim VCurrentName As String = String.Empty
            Dim FileName As String = String.Empty
            Dim VnameSpace As String = String.Empty
            Dim ClassName As String = String.Empty
            Dim VFullName As String = String.Empty
            Dim VrestxNmae As String = String.Empty
            ' The stop flag is checked once on entry; a call already past this point runs to the
            ' end.
            If ProjectHost.VProjectHnadler.VIsStop Then Return  '强制停止线程的运行
            Try
                VCurrentName = IO.Path.GetFileName(VDocTree.FilePath)
                ' 使用VB语法遍历器遍历语法树并获取字段类型
                If IsVB Then
                    Dim VFieldWalker As New WindowsVisitVBNameSpace
                    VFieldWalker.Visit(VDocTree.GetRoot)
                    VnameSpace = VFieldWalker.VNameSpace
                    ClassName = VFieldWalker.ClassName
                Else
                    Dim VFieldWalker As New WindowsVisitCharpNameSpace
                    VFieldWalker.Visit(VDocTree.GetRoot)
                    VnameSpace = VFieldWalker.VNameSpace
                    ClassName = VFieldWalker.ClassName
                End If

                VrestxNmae = IO.Path.GetFileName(GetResxPath(VDocTree.FilePath))
                Dim RootNamespace As String = project.DefaultNamespace '获取项目命名空间
                VFullName = String.Empty  '这里生成的是设计窗体类的全名，注意了
                If IsVB Then
                    If Not String.IsNullOrWhiteSpace(RootNamespace) Then VFullName = VFullName & RootNamespace & "."
                    If Not String.IsNullOrWhiteSpace(VnameSpace) Then VFullName = VFullName & VnameSpace & "."
                    VFullName = VFullName & ClassName
                Else
                    If Not String.IsNullOrWhiteSpace(VnameSpace) Then VFullName = VFullName & VnameSpace & "."
                    VFullName = VFullName & ClassName
                End If
                Dim VfullFilePath As String = IO.Path.GetDirectoryName(VDocTree.FilePath) & IO.Path.DirectorySeparatorChar & VrestxNmae
                ' Unlike StratHandler's report, the full name here is built from the walker's
                ' namespace and class, with the VB root namespace added, rather than from a
                ' semantic symbol.
                MInfo.Send(InfoType.InputItemFile, "FormCreateItem", "AddItem", String.Empty, {VfullFilePath, VFullName, VnameSpace, ClassName, VTimerToke}, ShowLogType.Debug)
            Catch ex As Exception
                StringExtensions.WriteLog("生成线程出现错误" & VCurrentName, ex, ShowLogType.Error)
            End Try

        End Sub

        '生产者/消费者，生产者在找，找完了通过线程通知消费者处理。
        ''' <summary>
        ''' 启动处理Designer节国际化的处理程序
        ''' </summary>
        Public Shared Async Sub StartHandler()
            ' Though declared Async it contains no Await, so it runs to the end on the calling
            ' thread and blocks at WaitAll; as a Sub it cannot be awaited.
            Try
                ' Timestamp to the second, so two runs started within the same second share a
                ' token.
                VTimerToke = Now.ToString("yyyyMMddHHmmss")
                If MConfig.FileCodeScan_WinLocal_EnabledCachSet = True Then
                    WindowsLocalCach = New WindowsLocationEnabledCach
                    WindowsLocalCach.CachFilePath = MConfig.FileCodeScan_WinLocal_EnabledCachSetFilePath
                End If

                installQueue = New ConcurrentQueue(Of DocumentId)()
                ' The queue is filled completely before any worker starts, which StratHandler's
                ' exit condition relies on.
                Mproject.DocumentIds.ToList.ForEach(Sub(i) installQueue.Enqueue(i))
                Dim installs = New List(Of Task)()
                ' One worker per processor minus one, but at least one: 8 processors give 7
                ' workers, 1 processor gives 1.
                For i = 1 To Math.Max(1, Environment.ProcessorCount - 1)
                    ' New Task creates cold tasks; they all start together in the next step.
                    installs.Add(New Task(AddressOf StratHandler))
                Next

                installs.ForEach(Sub(I) I.Start())
                Task.WaitAll(installs.ToArray())
            Catch ex As Exception
                ' Only failures in setup or in WaitAll land here; per-document errors are caught
                ' inside StratHandler.
                MLog.WriteLog("建立一个线程失败", ex)
            End Try
        End Sub

        Public Shared Async Function RemoveEmptyLinesInMethodAsync(document As Document, methodName As String) As Task(Of Document)
            Dim syntaxRoot As SyntaxNode = Await document.GetSyntaxRootAsync()
            Dim generator = SyntaxGenerator.GetGenerator(document)

            ' 找到目标方法的节点
            Dim methodNode = syntaxRoot.DescendantNodes().FirstOrDefault(Function(n) generator.GetDeclarationKind(n) = DeclarationKind.Method AndAlso generator.GetName(n) = methodName)

            If methodNode Is Nothing Then
                ' 如果没有找到方法，返回原始文档
                Return document
            End If

            ' 使用正则表达式移除空行
            Dim methodText As String = methodNode.ToFullString()
            ' Each line break followed by one or more lines holding only spaces or tabs becomes a
            ' single line break. The Formatter pass below then reflows the
            ' whitespace.
            Dim cleanedMethodText As String = Regex.Replace(methodText, "(?:\r\n|\n|\r)(?:[\u0020\t]*(?:\r\n|\n|\r))+", Environment.NewLine)

            ' 重新创建一个方法节点
            Dim newMethodNode As SyntaxNode = If(document.Project.Language = "C#", Microsoft.CodeAnalysis.CSharp.CSharpSyntaxTree.ParseText(cleanedMethodText).GetRoot.ChildNodes.FirstOrDefault, VisualBasicSyntaxTree.ParseText(cleanedMethodText).GetRoot.ChildNodes.FirstOrDefault)

            If newMethodNode Is Nothing Then
                ' 如果生成的新节点为空，返回原始文档
                Return document
            End If

            ' 替换原方法节点
            Dim newRoot As SyntaxNode = syntaxRoot.ReplaceNode(methodNode, newMethodNode)

            ' 生成新的文档
            Dim newDocument As Document = document.WithSyntaxRoot(newRoot)

            ' 格式化文档
            Dim formattedDocument As Document = Await Formatter.FormatAsync(newDocument)

            Return formattedDocument
        End Function


        ''' <summary>
        ''' Alternative that edits trivia in place instead of reparsing the method text; the output
        ''' is formatted the same way.
        ''' </summary>
        Public Shared Async Function RemoveEmptyLinesInMethodAsync1(document As Document, methodName As String) As Task(Of Document)
            Dim syntaxRoot As SyntaxNode = Await document.GetSyntaxRootAsync()
            Dim generator = SyntaxGenerator.GetGenerator(document)

            ' 找到目标方法的节点
            Dim methodNode = syntaxRoot.DescendantNodes().FirstOrDefault(Function(n) generator.GetDeclarationKind(n) = DeclarationKind.Method AndAlso generator.GetName(n) = methodName)

            If methodNode Is Nothing Then
                ' 如果没有找到方法，返回原始文档
                Return document
            End If

            ' 获取方法体内的空白
            Dim trivia As IEnumerable(Of SyntaxTrivia) = methodNode.DescendantTrivia()

            ' 移除空白
            Dim newTrivia As SyntaxNode = methodNode.ReplaceTrivia(trivia, Function(oldTrivia, newTriviaParam)
                                                                               ' Each descendant trivia whose raw kind equals 13
                                                                               ' becomes empty whitespace; all other trivia are
                                                                               ' kept as the rewriter hands them in.
                                                                               If oldTrivia.RawKind = 13 Then
                                                                                   Return SyntaxFactory.Whitespace(String.Empty)
                                                                               Else
                                                                                   Return newTriviaParam
                                                                               End If
                                                                           End Function)

            ' 替换原方法节点
            Dim newRoot As SyntaxNode = syntaxRoot.ReplaceNode(methodNode, newTrivia)

            ' 生成新的文档
            Dim newDocument As Document = document.WithSyntaxRoot(newRoot)

            ' 格式化文档
            Dim formattedDocument As Document = Await Formatter.FormatAsync(newDocument)

            ' Returns the formatted document built from the trivia-edited method.
            Return formattedDocument
        End Function

    End Class
End Namespace
