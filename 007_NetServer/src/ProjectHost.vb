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
                    If MConfig.FileCodeScan_AddDll Then AddDllReference.AddDllReferenceIfMissing(MConfig.BaseProjectFilePath)
                    If MConfig.FileCodeScan_AddGlNameSpan Then AddGlobalNamespace.AddGlobalNamespaceSmart(MConfig.BaseProjectFilePath)
                    If MConfig.FileCodeScan_AssemblyAttr Then AddProjectLangAttr.UpdateProjectDocuments(Mproject, MCompilation)
                    If MConfig.FileCodeScan_IsEnabledWindowsLocation Then WinLocal.WinResxHandler.StartHandler()
                    MInfo.Send(InfoType.Succeed, "Documents: ".Mu() & MList.Count.ToString(), ShowLogType.Debug)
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
                MInfo.Send(InfoType.InputItemFile, "InputItemFileToDll", IO.Path.ChangeExtension(VDoc.FilePath.Replace(".Designer.", "."), ".resx"), ShowLogType.Debug)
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
