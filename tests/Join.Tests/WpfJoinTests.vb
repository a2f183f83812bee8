Imports System.IO
Imports NetConfig
Imports Xunit

' Part of JoinTests, so the helper jobs run one at a time.
Partial Public Class JoinTests
    ' The follow-up job on a WPF project (Main sets it up as WPF with both XAML steps on): the display
    ' language written into the module App.xaml.cs names, the XAML marked with lang:Key, the windows'
    ' code given the WPF imports and a Loaded handler; each file backed up before it changes.
    <Fact>
    Public Sub WpfFollowUpStepsChangeTheXamlAndCode()
        Dim VDir As String = Nothing
        Dim VLines = RunJob(WorkConfigMode.all_go, "WpfApp", VDir)
        Dim VSample = Path.Combine(Path.GetDirectoryName(New Uri(GetType(Program).Assembly.CodeBase).LocalPath), "Samples", "WpfApp")
        For Each VName In {"LangLanguage.cs", "App.xaml", "MainWindow.xaml", "MainWindow.xaml.cs"}
            Assert.Equal(File.ReadAllText(Path.Combine(VSample, VName)), File.ReadAllText(Path.Combine(VDir, "FileBack", VName)))
            Dim VBak = Array.FindIndex(VLines, Function(i) i.StartsWith("FileBak|<dir>/" & VName & "|"))
            Assert.InRange(VBak, 0, Array.FindIndex(VLines, Function(i) i.StartsWith(InfoType.ProjectType.ToString() & "|")))
        Next
        Assert.Contains("ShowLang = ""zh-CN"";", File.ReadAllText(Path.Combine(VDir, "LangLanguage.cs")))
        Dim VWindow = File.ReadAllText(Path.Combine(VDir, "MainWindow.xaml"))
        Assert.Contains("xmlns:lang=""http://multilang.com""", VWindow)
        Assert.Contains("<TextBlock Text=""你好"" lang:Key=""Text"" />", VWindow)
        Assert.Contains("<Button Content=""确定"" lang:Key=""Content"" />", VWindow)
        Dim VCode = File.ReadAllText(Path.Combine(VDir, "MainWindow.xaml.cs"))
        Assert.StartsWith("using System.Windows;", VCode)
        Assert.Contains("private void MainWindow_Loaded(object sender, RoutedEventArgs e)", VCode)
    End Sub
End Class
