Imports System.Threading
Imports System.Xml.Linq
Imports Microsoft.CodeAnalysis
Imports MultiLangDll
Imports NetConfig

''' <summary>
''' Opens the user's project and runs the jobs its WorkConfigItem asks for.
''' </summary>
Public Module ProjectHost
    ''' <summary>
    ''' The handler of the running job; set by Start.
    ''' </summary>
    Public VProjectHnadler As ProjectHnadler = Nothing

    Public Class ProjectHnadler
        ''' <summary>Key in DocItem.VSyntaxList of an assembly NeutralResourcesLanguage attribute.</summary>
        Public Shared ReadOnly ResourceLang As String = "LangAttribute_NeutralResourcesLanguage"
        ''' <summary>Key in DocItem.VSyntaxList of an assembly ThemeInfo attribute.</summary>
        Public Shared ReadOnly ResUtilityIsArg As String = "LangAttribute_ThemeInfo"
        ''' <summary>Folder, below the project's folder, searched for App.xaml.vb / App.xaml.cs.</summary>
        Public Shared ReadOnly User_AppxamlcsPath As String = String.Empty

        ''' <summary>Set to ask the running steps to stop.</summary>
        Public VIsStop As Boolean = False
        Private ReadOnly VCach As CodeSynCach = Nothing

        Public Enum LangEnum
            VB
            CSharp
        End Enum

        ''' <summary>
        ''' One document of the project with its tree, text and the nodes the collectors found.
        ''' </summary>
        Public Class DocItem
            Public Doc As Document
            Public FilePath As String
            Public FileName As String
            Public DocCodeTree As SyntaxTree
            Public DocTreeStr As String
            Public VSyntaxList As New List(Of KeyValuePair(Of String, Object))
            Public ReadOnly Property VSyntaxMuteList As List(Of Object)
                Get
                    Return VSyntaxList.Where(Function(i) i.Key = NameOf(VSyntaxMuteList)).Select(Function(i) i.Value).ToList()
                End Get
            End Property
            Public ReadOnly Property VSyntaxReactiveuiList As List(Of Object)
                Get
                    Return VSyntaxList.Where(Function(i) i.Key = NameOf(VSyntaxReactiveuiList)).Select(Function(i) i.Value).ToList()
                End Get
            End Property
        End Class

        Public Sub New(VCodeCach As CodeSynCach)
            VCach = VCodeCach
        End Sub

        ''' <summary>
        ''' Runs the job and returns when it and every Async Sub it started have ended.
        ''' </summary>
        Public Sub Start()
            VProjectHnadler = Me
            AddHandler Runtime.Loader.AssemblyLoadContext.Default.Resolving, AddressOf Module1.vResolving
            RegisterMSBuild()
            AsyncSubWaiter.Run(AddressOf StartAsync)
            MInfo.Flush()
        End Sub

        ''' <summary>
        ''' MSBuildLocator must register before any MSBuild type loads; Main may have registered a
        ''' chosen instance already.
        ''' </summary>
        Public Shared Sub RegisterMSBuild()
            If Not Microsoft.Build.Locator.MSBuildLocator.IsRegistered Then Microsoft.Build.Locator.MSBuildLocator.RegisterDefaults()
        End Sub

        ''' <summary>
        ''' Opens a .sln (its first VB or C# project), .vbproj or .csproj into MWorkspa and
        ''' Mproject, and builds MCompilation.
        ''' </summary>
        Public Shared Async Function OpenProjectAsync(VPath As String) As Task(Of Project)
            RegisterMSBuild()
            If Not IsNothing(MWorkspa) Then MWorkspa.Dispose()
            MWorkspa = Microsoft.CodeAnalysis.MSBuild.MSBuildWorkspace.Create()
            If VPath.EndsWith(".sln", StringComparison.OrdinalIgnoreCase) Then
                Dim VSolution = Await MWorkspa.OpenSolutionAsync(VPath)
                Mproject = VSolution.Projects.FirstOrDefault(Function(i) i.Language = LanguageNames.VisualBasic OrElse i.Language = LanguageNames.CSharp)
            Else
                Mproject = Await MWorkspa.OpenProjectAsync(VPath)
            End If
            For Each VDiag In MWorkspa.Diagnostics
                MInfo.Send(InfoType.Warning, VDiag.Message, ShowLogType.Debug)
            Next
            If IsNothing(Mproject) Then Throw New InvalidOperationException("No VB or C# project in " & VPath)
            MCompilation = Test_CodeScanUpdate_VBCSharpCompilation(Mproject)
            Return Mproject
        End Function

        ''' <summary>
        ''' The project's compilation plus the language DLL and the runtime references it lacks. The
        ''' references go into the compilation only, so the workspace never writes them to the
        ''' project file, and the trees stay those of the project's documents.
        ''' </summary>
        Public Shared Function Test_CodeScanUpdate_VBCSharpCompilation(VProject As Project) As Compilation
            Dim VCompilation = VProject.GetCompilationAsync().Result
            Dim VRefs = VProject.MetadataReferences.ToList()
            Dim VCount = VRefs.Count
            MetadataReferencesHandler.StartAddRefer(VProject, VRefs)
            Dim VFixed = New AutoFixReferencesWithGac().AddGacReferencesAsync(VProject).Result
            VRefs.AddRange(VFixed.MetadataReferences.Except(VProject.MetadataReferences))
            Return VCompilation.AddReferences(VRefs.Skip(VCount))
        End Function

        ''' <summary>
        ''' Writes the pairs as a .resx file; a key that comes again keeps its first value.
        ''' </summary>
        Public Shared Sub GenResx(VInfo As KeyValuePair(Of String, String)(), VSavePath As String)
            Dim VRoot As New XElement("root",
                New XElement("resheader", New XAttribute("name", "resmimetype"), New XElement("value", "text/microsoft-resx")),
                New XElement("resheader", New XAttribute("name", "version"), New XElement("value", "2.0")),
                New XElement("resheader", New XAttribute("name", "reader"), New XElement("value", "System.Resources.ResXResourceReader, System.Windows.Forms, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089")),
                New XElement("resheader", New XAttribute("name", "writer"), New XElement("value", "System.Resources.ResXResourceWriter, System.Windows.Forms, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089")))
            Dim VKeys As New HashSet(Of String)
            For Each VItem In VInfo
                If Not VKeys.Add(VItem.Key) Then Continue For
                VRoot.Add(New XElement("data", New XAttribute("name", VItem.Key), New XAttribute(XNamespace.Xml + "space", "preserve"), New XElement("value", VItem.Value)))
            Next
            Call New XDocument(New XDeclaration("1.0", "utf-8", Nothing), VRoot).Save(VSavePath)
        End Sub

        Private Async Function StartAsync() As Task
            MUserTime.Restart()
            MInfo.Send(InfoType.Info, "Open: ".Mu() & MConfig.BaseProjectFilePath, ShowLogType.Debug)
            Await OpenProjectAsync(MConfig.BaseProjectFilePath)
            If VIsStop Then Return
            Select Case MConfig.Mode
                Case WorkConfigMode.ProjectInfo, WorkConfigMode.NewYSHO, WorkConfigMode.GetProjectConfigInfo
                    SendProjectInfo()
                    ' The screens that asked go on at these: the project-info page and the build form.
                    MInfo.Send(If(MConfig.Mode = WorkConfigMode.NewYSHO, InfoType.AddIsStart, InfoType.GetProjectClassByInterfaceComplete), Mproject.Name, ShowLogType.Debug)
                Case WorkConfigMode.ProjectQuoteScanBuild, WorkConfigMode.ProjectBuild, WorkConfigMode.Release
                    ProjectBuild.BuildProject()
                Case WorkConfigMode.CodeScan, WorkConfigMode.CodeScanUpdate, WorkConfigMode.FileCodeScan, WorkConfigMode.GenResoucesBase
                    FillDocList()
                    If Not String.IsNullOrWhiteSpace(MConfig.BaseSaveResxFilePath) Then GenBaseResx()
                    If MConfig.FileCodeScan_AddDll Then AddDllReference.AddDllReferenceIfMissing(MConfig.BaseProjectFilePath)
                    If MConfig.FileCodeScan_AddGlNameSpan Then AddGlobalNamespace.AddGlobalNamespaceSmart(MConfig.BaseProjectFilePath)
                    If MConfig.FileCodeScan_AssemblyAttr Then AddProjectLangAttr.UpdateProjectDocuments(Mproject, MCompilation)
                    If MConfig.FileCodeScan_IsEnabledWindowsLocation Then WinLocal.WinResxHandler.StartHandler()
                    MInfo.Send(InfoType.Succeed, "Documents: ".Mu() & MList.Count.ToString(), ShowLogType.Debug)
                Case WorkConfigMode.FileContentScan_解密
                    FillDocList()
                    SendFileContent()
                Case WorkConfigMode.all_go, WorkConfigMode.AddDllReferenced
                    Await RunProjectSyn()
                Case Else
                    MInfo.Send(InfoType.Warning, "No handler for mode ".Mu() & MConfig.Mode.ToString(), ShowLogType.Info)
            End Select
            MInfo.Send(InfoType.Info, "Done in ".Mu() & MUserTime.Elapsed.ToString(), ShowLogType.Debug)
        End Function

        ''' <summary>
        ''' The follow-up steps the ProjectSyn_* settings switch on, in the order they build on each
        ''' other: reference, import, attributes, Mu wrapping, forms, display language, WPF.
        ''' </summary>
        Private Async Function RunProjectSyn() As Task
            Dim VIsWpf As Boolean = MConfig.ProjectType = ProjectTypeEnum.WpfForm
            If MConfig.ProjectSyn_IsAddLandDll Then
                If VIsWpf Then AddDllReference.AddDllReferenceIfMissingWpf(MConfig.BaseProjectFilePath) Else AddDllReference.AddDllReferenceIfMissing(MConfig.BaseProjectFilePath)
            End If
            If VIsStop Then Return
            If MConfig.ProjectSyn_IsAddAppNamespace Then AddGlobalNamespace.AddGlobalNamespaceSmart(MConfig.BaseProjectFilePath)
            If MConfig.ProjectSyn_IsAddLangAttr Then
                Await New AddLangAttr().ExecuteAsync(MConfig.BaseProjectFilePath, MConfig.BaseCurrentVersionLang, MConfig.BaseCurrentMasterDefaultLang)
            End If
            If VIsStop Then Return
            If MConfig.ProjectSyn_IsAddLangMu Then Await AddMu.MessageAddMu()
            If VIsStop Then Return
            If MConfig.ProjectSyn_IsAutoEnabledFormLoaclizable Then WinLocal.WinResxHandler.StartHandler()
            If VIsStop Then Return
            If MConfig.ProjectSyn_IsSetShowLoang Then SetDefaultShowLang.SetShowLang()
            If MConfig.ProjectSyn_IsEanbleWpfMuAdd OrElse MConfig.ProjectSyn_IsEanbleWpfMuContentGet Then AWpfHandler.RunWpfMuProcessing()
        End Function

        ''' <summary>
        ''' One DocItem per document, with the attribute collectors run over it. With the code cache
        ''' on, documents unchanged since the last run are left out.
        ''' </summary>
        Private Sub FillDocList()
            MList.Clear()
            For Each VDoc In Mproject.Documents
                If VIsStop Then Exit For
                If Not IsNothing(VCach) AndAlso VCach.IsCach(VDoc.FilePath, VDoc.FilePath.ToPrgPath()) Then Continue For
                Dim VItem As New DocItem With {.Doc = VDoc, .FilePath = VDoc.FilePath, .FileName = IO.Path.GetFileName(VDoc.FilePath)}
                VItem.DocCodeTree = VDoc.GetSyntaxTreeAsync().Result
                VItem.DocTreeStr = VItem.DocCodeTree.GetRoot().ToFullString()
                If Mproject.Language = LanguageNames.VisualBasic Then
                    Call New DocLangAttrableVisitorVB(VItem).Visit(VItem.DocCodeTree.GetRoot())
                Else
                    Call New DocLangAttrableVisitorCharp(VItem).Visit(VItem.DocCodeTree.GetRoot())
                End If
                MList.Add(VItem)
                If Not IsNothing(VCach) Then VCach.AddItem(VDoc.FilePath, VDoc.FilePath.ToPrgPath())
            Next
            If Not IsNothing(VCach) Then VCach.Save()
            MInfo.Send(InfoType.Info, "Documents: ".Mu() & MList.Count.ToString(), ShowLogType.Debug)
        End Sub

        ''' <summary>
        ''' The project's string literals, each with the text a marked one is looked up by: a literal
        ''' wrapped as "text".Mu(), Mu("text") or Forms.FN("text") gives its text, one starting with
        ''' StringLangToke gives the text after it; other literals give Nothing.
        ''' </summary>
        Private Function GetLiterals(VItem As DocItem) As IEnumerable(Of KeyValuePair(Of SyntaxNode, String))
            Dim VIsVB = Mproject.Language = LanguageNames.VisualBasic
            Return VItem.DocCodeTree.GetRoot().DescendantNodes().Where(Function(i) i.RawKind = If(VIsVB, CInt(VisualBasic.SyntaxKind.StringLiteralExpression), CInt(CSharp.SyntaxKind.StringLiteralExpression))).Select(Function(i)
                Dim VText = i.GetFirstToken().ValueText
                Dim VCall = If(i.Parent?.Parent?.Parent, i.Parent)
                Dim VName = VCall.ChildNodes().FirstOrDefault()?.ToString().Split("."c).Last().Trim()
                If i.Parent.ToString().EndsWith(".Mu") OrElse (i.Parent.Parent?.Parent Is VCall AndAlso (VName = "Mu" OrElse VName = "FN")) Then Return New KeyValuePair(Of SyntaxNode, String)(i, VText)
                If Not String.IsNullOrEmpty(MConfig.StringLangToke) AndAlso VText.StartsWith(MConfig.StringLangToke) Then Return New KeyValuePair(Of SyntaxNode, String)(i, VText.Substring(MConfig.StringLangToke.Length))
                Return New KeyValuePair(Of SyntaxNode, String)(i, Nothing)
            End Function)
        End Function

        ''' <summary>
        ''' Gathers the marked strings into the base resx (BaseSaveResxFilePath), keyed as the
        ''' language DLL looks them up: the upper-case MD5 of the text. Entries already there stay.
        ''' </summary>
        Private Sub GenBaseResx()
            Dim VPairs As New List(Of KeyValuePair(Of String, String))
            If IO.File.Exists(MConfig.BaseSaveResxFilePath) Then
                VPairs.AddRange(XDocument.Load(MConfig.BaseSaveResxFilePath).Root.Elements("data").Select(Function(i) New KeyValuePair(Of String, String)(i.@name, i.Element("value")?.Value)))
            End If
            Using VMd5 = Security.Cryptography.MD5.Create()
                For Each VItem In MList
                    For Each VLiteral In GetLiterals(VItem).Where(Function(i) Not String.IsNullOrEmpty(i.Value))
                        VPairs.Add(New KeyValuePair(Of String, String)(String.Concat(VMd5.ComputeHash(System.Text.Encoding.UTF8.GetBytes(VLiteral.Value)).Select(Function(b) b.ToString("X2"))), VLiteral.Value))
                    Next
                Next
            End Using
            StringExtensions.DirRemoveFileNameCreateDir(MConfig.BaseSaveResxFilePath)
            GenResx(VPairs.ToArray(), MConfig.BaseSaveResxFilePath)
            MInfo.Send(InfoType.Info, "Base resx: ".Mu() & MConfig.BaseSaveResxFilePath, VPairs.Count.ToString(), ShowLogType.Debug)
        End Sub

        ''' <summary>
        ''' For the window's review grid: each unmarked literal whose text matches the scan pattern
        ''' (FileCodeScan_RgexStr when regex scanning is on, else Chinese text), as FileContent
        ''' "FileContentInfo" {count, path, start, length, literal, statement, end of the imports,
        ''' line start, line length, line, code page}. The run's end message is the screen's Stop.
        ''' </summary>
        Private Sub SendFileContent()
            Dim VRegex = If(MConfig.FileCodeScan_EnabledRegexScan AndAlso Not String.IsNullOrWhiteSpace(MConfig.FileCodeScan_RgexStr), MConfig.FileCodeScan_RgexStr, "[\u4e00-\u9fa5]")
            Dim VCount = 0
            For Each VItem In MList
                If VIsStop Then Exit For
                Dim VRoot = VItem.DocCodeTree.GetRoot()
                Dim VImports = VRoot.DescendantNodes().LastOrDefault(Function(i) i.GetType().Name = "ImportsStatementSyntax" OrElse i.GetType().Name = "UsingDirectiveSyntax")
                Dim VCodePage = If(VItem.DocCodeTree.Encoding?.CodePage, 65001)
                For Each VLiteral In GetLiterals(VItem).Where(Function(i) i.Value Is Nothing AndAlso System.Text.RegularExpressions.Regex.IsMatch(i.Key.GetFirstToken().ValueText, VRegex))
                    Dim VNode = VLiteral.Key
                    Dim VLine = VItem.DocCodeTree.GetText().Lines.GetLineFromPosition(VNode.SpanStart)
                    Dim VStatement = VNode.Ancestors().FirstOrDefault(Function(i) i.GetType().Name.EndsWith("StatementSyntax") OrElse i.GetType().Name.EndsWith("DeclarationSyntax"))
                    VCount += 1
                    MInfo.Send(InfoType.FileContent, "FileContentInfo", String.Empty, String.Empty, {VCount.ToString(), VItem.FilePath, VNode.SpanStart.ToString(), VNode.Span.Length.ToString(), VNode.ToString(), If(VStatement, VNode).ToString(), If(VImports?.Span.End, 0).ToString(), VLine.Start.ToString(), VLine.Span.Length.ToString(), VLine.ToString(), VCodePage.ToString()}, ShowLogType.Debug)
                Next
            Next
        End Sub

        ''' <summary>
        ''' Reports the project's names and target framework, then each form's resource file.
        ''' </summary>
        Private Sub SendProjectInfo()
            Dim VFramework = System.Text.RegularExpressions.Regex.Match(IO.File.ReadAllText(Mproject.FilePath), "<TargetFrameworks?(Version)?>([^<;]*)").Groups(2).Value
            Dim VNameSpace = If(Mproject.DefaultNamespace, TryCast(Mproject.CompilationOptions, Microsoft.CodeAnalysis.VisualBasic.VisualBasicCompilationOptions)?.RootNamespace)
            ' The window keeps these in its settings (ProjectRunInfo) and in BaseProjectInfo (InputItemFile).
            MInfo.Send(InfoType.InputItemFile, "FormCreateItem", "ProjectRunInfo", String.Empty, {VNameSpace, Mproject.AssemblyName}, ShowLogType.Debug)
            For Each VProp As String() In New String()() {New String() {"TargetFrameworkVersion", VFramework}, New String() {"AssemblyName", Mproject.AssemblyName}, New String() {"RootNamespace", VNameSpace}, New String() {"TargetDir", IO.Path.GetDirectoryName(Mproject.OutputFilePath)}}
                MInfo.Send(InfoType.InputItemFile, "InputItemFile", VProp(0), VProp(1), ShowLogType.Debug)
            Next
            Dim VToke = Now.ToString("yyyyMMddHHmmss")
            For Each VDoc In Mproject.Documents.Where(Function(i) i.Name.Contains(".Designer."))
                If VIsStop Then Exit For
                MInfo.Send(InfoType.InputItemFile, "InputItemFileToDll", WinLocal.WinResxHandler.GetResxPath(VDoc.FilePath), ShowLogType.Debug)
                WinLocal.WinResxHandler.StartSynHandler(Mproject, VDoc, VDoc.GetSyntaxTreeAsync().Result, Mproject.Language = LanguageNames.VisualBasic, VToke)
            Next
        End Sub
    End Class

    ''' <summary>
    ''' Counts the Async Subs started under it, runs their continuations on the thread pool, and lets
    ''' Run wait until the last one has ended. An exception escaping an Async Sub is logged.
    ''' </summary>
    Private Class AsyncSubWaiter
        Inherits SynchronizationContext
        Private VCount As Integer = 0
        Private ReadOnly VDone As New ManualResetEventSlim(False)

        Public Overrides Sub Post(d As SendOrPostCallback, state As Object)
            ThreadPool.QueueUserWorkItem(Sub(s)
                                             SetSynchronizationContext(Me)
                                             Try
                                                 d(state)
                                             Catch ex As Exception
                                                 StringExtensions.WriteLog("Async step failed", ex, ShowLogType.Error)
                                             End Try
                                         End Sub)
        End Sub

        Public Overrides Function CreateCopy() As SynchronizationContext
            Return Me
        End Function

        Public Overrides Sub OperationStarted()
            Interlocked.Increment(VCount)
        End Sub

        Public Overrides Sub OperationCompleted()
            If Interlocked.Decrement(VCount) = 0 Then VDone.Set()
        End Sub

        Public Shared Sub Run(VWork As Func(Of Task))
            Dim VOld = Current
            Dim VWaiter As New AsyncSubWaiter
            SetSynchronizationContext(VWaiter)
            VWaiter.OperationStarted()
            Try
                VWork().GetAwaiter().GetResult()
            Finally
                VWaiter.OperationCompleted()
                VWaiter.VDone.Wait()
                SetSynchronizationContext(VOld)
            End Try
        End Sub
    End Class
End Module
