Imports System.IO
Imports ElsaNix
Imports Xunit

' The window keeps one project open at a time in Module1 (MConfig, MConfigFilePath), so these tests run one by one.
<Collection("Project")>
Public Class ProjectDataTests
    Friend Shared Function NewProject() As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Dim proj As String = Path.Combine(dir, "App.vbproj")
        File.WriteAllText(proj, "<Project Sdk=""Microsoft.NET.Sdk""></Project>")
        Assert.True(LangProject.CreateLangProject(proj, Path.Combine(dir, "App.Xml"), "Lang", BaseConfig.ProjectTypeEnum.WinForms, BaseConfig.ProjectLangEnum.VB))
        Return dir
    End Function

    <Fact>
    Public Sub NewProjectConfigIsWrittenAndReadBack()
        Dim dir As String = NewProject()
        Assert.True(Directory.Exists(Path.Combine(dir, "Lang")))
        Dim config As BaseConfig = LangProject.ReadConfigFile(Path.Combine(dir, "App.Xml"))
        Assert.Equal("Lang", config.LangDirName)
        Assert.Equal(BaseConfig.ProjectTypeEnum.WinForms, config.ProjectType)
        Assert.True(File.Exists(config.GetProjectConfigFilePath))
        Assert.Null(LangProject.ReadConfigFile(Path.Combine(dir, "missing.Xml")))
    End Sub

    <Fact>
    Public Sub BackupCopiesTheFileAndRecordsIt()
        Dim dir As String = NewProject()
        Dim source As String = Path.Combine(dir, "Form1.vb")
        File.WriteAllText(source, "Public Class Form1" & vbCrLf & "End Class")
        MSystemConfig.Lang_FileUpdateIsBak = True
        ' The screens hand in the backup database's session, where the backups screen lists them.
        Dim session = FileBak.GetSession()
        Dim first As String = BaseCommon.FileBakHeandler(source, "", session)
        Dim second As String = BaseCommon.FileBakHeandler(source, "", session)
        Assert.NotEqual(first, second)
        Assert.Equal(File.ReadAllText(source), File.ReadAllText(first))
        Assert.Equal(File.ReadAllText(source), File.ReadAllText(second))
        Assert.Equal(2, session.Query(Of FileBak.FileBakData)().Count())
        ' With backups turned off in the system settings nothing more is copied or recorded.
        MSystemConfig.Lang_FileUpdateIsBak = False
        BaseCommon.FileBakHeandler(source, "", session)
        Assert.Equal(2, session.Query(Of FileBak.FileBakData)().Count())
    End Sub

    <Fact>
    Public Sub FileHashMatchesMd5AndIsEmptyForAMissingFile()
        Dim file As String = Path.GetTempFileName()
        IO.File.WriteAllText(file, "hello")
        Assert.Equal("5D41402ABC4B2A76B9719D911017C592", Qt.Security.Md5Hasher.GetFileHashBlack(file))
        Assert.Equal("", Qt.Security.Md5Hasher.GetFileHashBlack(file & ".missing"))
    End Sub

    <Fact>
    Public Sub SdkCheckReadsClassicAndSdkStyleProjects()
        Dim dir As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        ' A classic project as Visual Studio writes it: the MSBuild namespace and the version with its "v".
        Dim classic As String = Path.Combine(dir, "Classic.vbproj")
        File.WriteAllText(classic, "<Project ToolsVersion=""15.0"" xmlns=""http://schemas.microsoft.com/developer/msbuild/2003""><PropertyGroup>" &
                          "<TargetFrameworkVersion>v4.0</TargetFrameworkVersion><PlatformTarget>x64</PlatformTarget></PropertyGroup></Project>")
        Assert.Equal({"4.0.x64.", "vs_BuildTools.exe"}, New NetFrameworkFaDown().GetNeedInstallIitem(classic).Select(Function(i) i.DotNetVersion))
        ' An SDK-style project is .NET Core by its TargetFramework, unless that names .NET Framework.
        Dim sdk As String = Path.Combine(dir, "Sdk.csproj")
        File.WriteAllText(sdk, "<Project Sdk=""Microsoft.NET.Sdk""><PropertyGroup><TargetFramework>net8.0</TargetFramework></PropertyGroup></Project>")
        Assert.Equal(NetFrameworkFaDown.NetFramework.NetCore, NetFrameworkFaDown.GetKindForProject(sdk))
        File.WriteAllText(sdk, "<Project Sdk=""Microsoft.NET.Sdk""><PropertyGroup><TargetFramework>net48</TargetFramework></PropertyGroup></Project>")
        Assert.Equal(NetFrameworkFaDown.NetFramework.NetFramework, NetFrameworkFaDown.GetKindForProject(sdk))
    End Sub
End Class
