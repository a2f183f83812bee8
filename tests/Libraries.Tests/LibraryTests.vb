Imports System.Globalization
Imports System.IO
Imports System.Threading
Imports MultiLangDll
Imports Xunit

' QtLang reads the language file and the satellite resources of the program that runs it (its entry
' assembly), so these tests run this assembly as a program in an application domain of its own.
Public Module Program
    Public Sub Main(args As String())
        QtLang.EanbledCach = args.Length > 3 ' a fourth argument turns the cache on
        If args.Length > 2 Then QtLang.SetShowLang(args(2)) : Call "Hello".Mu() : Call "Hi".Mu("Greeting")
        If args(0) <> "" Then QtLang.SetShowLang(args(0))
        Thread.CurrentThread.CurrentUICulture = CultureInfo.InvariantCulture
        QtLang.ReadLangShow()
        File.WriteAllLines(args(1), {QtLang.SysReadLang(), Thread.CurrentThread.CurrentUICulture.Name,
                           "Hello".Mu(), "Hi".Mu("Greeting"), "Untranslated".Mu()})
    End Sub

    Public Function RunAsProgram(ParamArray langs As String()) As String()
        Dim result As String = Path.GetTempFileName()
        Dim exe As String = New Uri(GetType(Program).Assembly.CodeBase).LocalPath ' the runner may run a shadow copy
        Dim domain = AppDomain.CreateDomain("program", Nothing, New AppDomainSetup With {.ApplicationBase = Path.GetDirectoryName(exe)})
        Try
            Dim args As New List(Of String) From {langs(0), result}
            args.AddRange(langs.Skip(1))
            domain.ExecuteAssembly(exe, args.ToArray())
        Finally
            AppDomain.Unload(domain)
        End Try
        Return File.ReadAllLines(result)
    End Function
End Module

Public Class MultiLangTests
    <Fact>
    Public Sub MuAnswersFromTheProgramsResourcesInTheLanguageSet()
        Assert.Equal({"fr", "fr", "Bonjour", "Salut", "Untranslated"}, RunAsProgram("fr"))
        ' A language with no resources gives the text back unchanged; the choice is kept for the next start.
        Assert.Equal({"de", "de", "Hello", "Hi", "Untranslated"}, RunAsProgram("de"))
        Assert.Equal({"de", "de", "Hello", "Hi", "Untranslated"}, RunAsProgram(""))
    End Sub

    <Fact>
    Public Sub UnknownLanguageKeepsTheOneSetBefore()
        Assert.Equal({"fr", "fr", "Bonjour", "Salut", "Untranslated"}, RunAsProgram("not-a-language-xx", "fr"))
    End Sub

    <Fact>
    Public Sub CachedTextsFollowALanguageSwitch()
        Assert.Equal({"de", "de", "Hello", "Hi", "Untranslated"}, RunAsProgram("de", "fr", "cache"))
    End Sub

    <Fact>
    Public Sub DeletesAKeyDirectlyUnderTheHive()
        Dim key As String = "HKEY_CURRENT_USER\LibrariesTests" & Guid.NewGuid().ToString("N")
        Assert.True(Qt.Computer.Registry.SetALLBitRegistryValue(key, "Value", "1"))
        Assert.True(Qt.Computer.Registry.DeleteALLBitRegistryKey(key))
        Assert.False(Qt.Computer.Registry.IsExists(key))
    End Sub

    <Fact>
    Public Sub NativeNamesForALanguage()
        Assert.Equal(101, QtLang.GetShowName_NativeName("fr").Count)
        Assert.Equal("allemand", QtLang.GetShowName_NativeName("fr", "German").ToLower())
        Assert.Equal("German", QtLang.GetShowName_NativeName("pt-BR", "German"))
    End Sub
End Class

Public Class NetConfigTests
    <Fact>
    Public Sub BuildSettingsAreWrittenAndReadBack()
        Dim file As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"), "Set.xml")
        NetConfig.SetMsBuild.SetFrameworkBuild(file, True, "VS2022", "/opt/msbuild", "17.0")
        Assert.True(NetConfig.SetMsBuild.GetIsCustom(file))
        Assert.Equal("VS2022", NetConfig.SetMsBuild.GetVSNameOrDotNetVersion(file))
        Assert.Equal("/opt/msbuild", NetConfig.SetMsBuild.GetCustomMsBuildPath(file))
        Assert.Equal("17.0", NetConfig.SetMsBuild.GetCustomMsBuildVersion(file))
    End Sub

    <Fact>
    Public Sub MissingSettingsFileFallsBackToTheDefaultFile()
        Dim missing As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".xml")
        Assert.Equal("", NetConfig.SetMsBuild.GetCustomMsBuildPath(missing))
        Assert.False(File.Exists(missing))
    End Sub
End Class
