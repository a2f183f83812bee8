Imports System.IO
Imports NetConfig
Imports NetServer
Imports Xunit

''' <summary>
''' Each test writes a small project to a temp folder, opens it as ProjectHnadler does, and runs one
''' handler job on it.
''' </summary>
<Collection("NetServer")>
Public Class HandlerTests
    Private Shared Function NewProject(VName As String, VProjXml As String, ParamArray VFiles As String()) As String
        Dim VDir = Path.Combine(Path.GetTempPath(), "ns7-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(VDir)
        Dim VProj = Path.Combine(VDir, VName)
        File.WriteAllText(VProj, "<Project Sdk=""Microsoft.NET.Sdk""><PropertyGroup>" & VProjXml & "</PropertyGroup></Project>")
        For i = 0 To VFiles.Length - 1 Step 2
            File.WriteAllText(Path.Combine(VDir, VFiles(i)), VFiles(i + 1))
        Next
        Using VRestore = Process.Start(New ProcessStartInfo("dotnet", "restore """ & VProj & """") With {.RedirectStandardOutput = True})
            VRestore.StandardOutput.ReadToEnd()
            VRestore.WaitForExit()
        End Using
        Module1.MIsDebug = True
        Module1.MLog = New NetServer.Qt.Config.TextLog(Path.Combine(VDir, "log"))
        Module1.MConfig = New WorkConfigItem With {.BaseProjectFilePath = VProj, .FileBackPath = Path.Combine(VDir, "bak"),
            .Project_ContentRegex = "你好", .BaseProjectLangDllPath = Path.Combine(VDir, "lib", "Lang.dll"), .LogSaveType = ShowLogType.Debug}
        ProjectHost.ProjectHnadler.OpenProjectAsync(VProj).GetAwaiter().GetResult()
        Return VProj
    End Function

    <Theory>
    <InlineData("A.vbproj", "M.vb", "Module M" & vbLf & "Sub S()" & vbLf & "System.Windows.Forms.MessageBox.Show(""你好"")" & vbLf & "End Sub" & vbLf & "End Module")>
    <InlineData("A.csproj", "M.cs", "class M { void S() { System.Windows.Forms.MessageBox.Show(""你好""); } }")>
    Public Sub AddMuWrapsMessageText(VProjName As String, VFile As String, VCode As String)
        Dim VProj = NewProject(VProjName, "<TargetFramework>net10.0</TargetFramework>", VFile, VCode)
        AddMu.MessageAddMu().GetAwaiter().GetResult()
        Assert.Contains("Forms.FN(""你好"")", File.ReadAllText(Path.Combine(Path.GetDirectoryName(VProj), VFile)))
    End Sub

    <Fact>
    Public Sub AddGlobalNamespaceAddsImport()
        Dim VProj = NewProject("A.vbproj", "<TargetFramework>net10.0</TargetFramework>", "M.vb", "Module M" & vbLf & "End Module")
        AddGlobalNamespace.AddGlobalNamespaceSmart(VProj)
        Dim VDoc = XDocument.Load(VProj)
        Assert.Contains(VDoc.Descendants(), Function(i) i.Attributes().Any(Function(a) a.Value = MessageTexts._195))
    End Sub

    <Fact>
    Public Sub AddDllReferenceAddsHintPath()
        Dim VProj = NewProject("A.vbproj", "<TargetFramework>net10.0</TargetFramework>", "M.vb", "Module M" & vbLf & "End Module")
        AddDllReference.AddDllReferenceIfMissing(VProj)
        Dim VRef = XDocument.Load(VProj).Descendants().Single(Function(i) i.Attributes().Any(Function(a) a.Value = MessageTexts._195))
        Assert.Equal(Module1.MConfig.BaseProjectLangDllPath, VRef.Elements().Single().Value)
    End Sub

    <Fact>
    Public Sub AddLangAttrKeepsLegacyAssemblyNeutral()
        Dim VProj = NewProject("A.csproj", "<TargetFramework>net10.0</TargetFramework>", "AssemblyInfo.cs", "using System.Reflection;" & vbLf & "[assembly: AssemblyCulture("""")]")
        File.WriteAllText(VProj, "<Project xmlns=""http://schemas.microsoft.com/developer/msbuild/2003""><ItemGroup><Compile Include=""AssemblyInfo.cs"" /></ItemGroup><Import Project=""$(MSBuildToolsPath)\Microsoft.CSharp.targets"" /></Project>")
        ProjectHost.ProjectHnadler.OpenProjectAsync(VProj).GetAwaiter().GetResult()
        Call New AddLangAttr().ExecuteAsync(VProj, "1.0", "en").GetAwaiter().GetResult()
        Dim VText = File.ReadAllText(Path.Combine(Path.GetDirectoryName(VProj), "AssemblyInfo.cs")).Replace(" ", "")
        Assert.Contains("[assembly:AssemblyCultureAttribute("""")]", VText)
        Assert.Contains("[assembly:NeutralResourcesLanguageAttribute(""en"")]", VText)
    End Sub

    <Fact>
    Public Sub AddLangAttrCompilesNewAssemblyInfo()
        Dim VProj = NewProject("A.csproj", "<TargetFramework>net10.0</TargetFramework>")
        File.WriteAllText(VProj, "<Project xmlns=""http://schemas.microsoft.com/developer/msbuild/2003""><Import Project=""$(MSBuildToolsPath)\Microsoft.CSharp.targets"" /></Project>")
        ProjectHost.ProjectHnadler.OpenProjectAsync(VProj).GetAwaiter().GetResult()
        Call New AddLangAttr().ExecuteAsync(VProj, "1.0", "en").GetAwaiter().GetResult()
        Assert.Contains(XDocument.Load(VProj).Descendants(), Function(i) i.Name.LocalName = "Compile" AndAlso i.Attribute("Include")?.Value = "AssemblyInfo.cs")
    End Sub

    <Fact>
    Public Sub WinResxHandlerMakesFormLocalizable()
        Dim VProj = NewProject("A.vbproj", "<TargetFramework>net48</TargetFramework><MyType>Empty</MyType></PropertyGroup><ItemGroup><Reference Include=""System.Windows.Forms"" /><PackageReference Include=""Microsoft.NETFramework.ReferenceAssemblies.net48"" Version=""1.0.3"" /></ItemGroup><PropertyGroup>",
            "Form1.vb", "Public Class Form1" & vbLf & "End Class",
            "Form1.Designer.vb", "Partial Class Form1" & vbLf & "Inherits System.Windows.Forms.Form" & vbLf &
            "Private Sub InitializeComponent()" & vbLf & "Me.Button1 = New System.Windows.Forms.Button()" & vbLf & "Me.SuspendLayout()" & vbLf &
            "Me.Button1.Text = ""你好""" & vbLf & "Label1.Text = ""你好吗""" & vbLf &
            "Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1})" & vbLf & "Me.ResumeLayout(False)" & vbLf & "End Sub" & vbLf &
            "Friend WithEvents Button1 As System.Windows.Forms.Button" & vbLf & "Friend WithEvents Label1 As System.Windows.Forms.Label" & vbLf &
            "Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView" & vbLf & "Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn" & vbLf & "End Class")
        Module1.MConfig.FileCodeScan_WinLocal_EnabledCachSet = False
        NetServer.WinLocal.WinResxHandler.StartHandler()
        Dim VDir = Path.GetDirectoryName(VProj)
        Assert.Contains("你好", File.ReadAllText(Path.Combine(VDir, "form1.Designer.resx")))
        Dim VDesigner = File.ReadAllText(Path.Combine(VDir, "Form1.Designer.vb"))
        Assert.Contains("ComponentResourceManager(GetType(Form1))", VDesigner)
        Assert.DoesNotContain("""你好""", VDesigner)
        ' A text set without Me is applied to its object; the designer's column list stays as written.
        Assert.Contains("resources.ApplyResources(Label1, ""Label1"")", VDesigner)
        Assert.Contains("{Me.Column1})", VDesigner)
    End Sub

    <Fact>
    Public Sub AddUsingDirectivesKeepsLeadingComments()
        Dim VDoc = New Microsoft.CodeAnalysis.AdhocWorkspace().AddProject("P", Microsoft.CodeAnalysis.LanguageNames.VisualBasic).AddDocument("M.vb",
            "Option Strict On" & vbCrLf & "' Keep me" & vbCrLf & "Module M" & vbCrLf & "End Module" & vbCrLf)
        Dim VText = DocAddNamespaces.AddUsingDirectives(VDoc, {"NetServer"}).GetTextAsync().Result.ToString()
        Assert.Contains("Imports NetServer", VText)
        Assert.Contains("' Keep me", VText)
    End Sub

    <Theory>
    <InlineData("""a"" & ""b"" & ""c""", "abc")>
    <InlineData("Chr(66) & ""c""", "Bc")>
    Public Sub ConcatenateValueKeepsTextInOrder(VExpr As String, VExpected As String)
        Dim VConcate = DirectCast(Microsoft.CodeAnalysis.VisualBasic.SyntaxFactory.ParseExpression(VExpr), Microsoft.CodeAnalysis.VisualBasic.Syntax.BinaryExpressionSyntax)
        Dim VValue = String.Empty
        Assert.True(NetServer.WinLocal.ConcatenateExpressionVB.GetConcatenateExpressionValue(VConcate, VValue))
        Assert.Equal(VExpected, VValue)
    End Sub

    <Fact>
    Public Sub WinResxHandlerProcessesCSharpForm()
        Dim VProj = NewProject("A.csproj", "<TargetFramework>net48</TargetFramework></PropertyGroup><ItemGroup><Reference Include=""System.Windows.Forms"" /><PackageReference Include=""Microsoft.NETFramework.ReferenceAssemblies.net48"" Version=""1.0.3"" /></ItemGroup><PropertyGroup>",
            "Form1.cs", "public partial class Form1 : System.Windows.Forms.Form { public Form1() { InitializeComponent(); } }",
            "Form1.Designer.cs", "partial class Form1 {" & vbLf & "private void InitializeComponent() {" & vbLf & "this.button1 = new System.Windows.Forms.Button();" & vbLf & "this.SuspendLayout();" & vbLf &
            "this.button1.Text = ""你好"";" & vbLf & "label1.Text = ""你好吗"";" & vbLf & "this.ResumeLayout(false);" & vbLf & "}" & vbLf &
            "private System.Windows.Forms.Button button1;" & vbLf & "private System.Windows.Forms.Label label1;" & vbLf & "}")
        Module1.MConfig.FileCodeScan_WinLocal_EnabledCachSet = False
        NetServer.WinLocal.WinResxHandler.StartHandler()
        Assert.Contains("你好", File.ReadAllText(Path.Combine(Path.GetDirectoryName(VProj), "form1.Designer.resx")))
        Assert.Contains("resources.ApplyResources(label1, ""label1"");", File.ReadAllText(Path.Combine(Path.GetDirectoryName(VProj), "Form1.Designer.cs")))
    End Sub

    <Fact>
    Public Sub ShowLangReplacesOnlyTheAssignmentOfAnEarlierRun()
        Dim VProj = NewProject("A.csproj", "<TargetFramework>net10.0</TargetFramework><OutputType>Exe</OutputType>",
            "P.cs", "class P { static string ShowLang; static void Main() { System.Console.WriteLine(1); ShowLang = ""de""; } }")
        Module1.MConfig.ProjectType = ProjectTypeEnum.WinForms
        Module1.MConfig.ProjectLang = ProjectLangEnum.Charp
        Module1.MConfig.ProjectSyn_IsSetShowLoangValue = "en"
        SetDefaultShowLang.SetShowLang()
        Dim VText = File.ReadAllText(Path.Combine(Path.GetDirectoryName(VProj), "P.cs"))
        Assert.Contains("WriteLine(1)", VText)
        Assert.Contains("ShowLang = ""en"";", VText)
    End Sub

    <Theory>
    <InlineData("Visual Basic", "Class MainWindow" & vbLf & "Private Sub MainWindow_Loaded(sender As Object, e As Object)" & vbLf & "Dim a = 1" & vbLf & "End Sub" & vbLf & "End Class", "Me.InitializeComponent()")>
    <InlineData("C#", "class MainWindow { void MainWindow_Loaded(object sender, object e) { int a = 1; } }", "this.InitializeComponent();")>
    <InlineData("Visual Basic", "Class MainWindow" & vbLf & "Private Sub Button1_Loaded(sender As Object, e As Object)" & vbLf & "End Sub" & vbLf & "End Class", "Sub MainWindow_Loaded(")>
    Public Sub WpfLoadedHandlerOfTheWindowCallsInitializeComponent(VLanguage As String, VCode As String, VExpected As String)
        Dim VDoc = New Microsoft.CodeAnalysis.AdhocWorkspace().AddProject("P", VLanguage).AddDocument("MainWindow", VCode)
        Module1.Mproject = VDoc.Project
        Dim VText = WPFAddLoaded.EnsureLoadedEventAsync(VDoc, Nothing).GetTextAsync().Result.ToString()
        Assert.Contains(VExpected, VText)
    End Sub
End Class
