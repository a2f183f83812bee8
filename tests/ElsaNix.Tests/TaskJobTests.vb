Imports System.IO
Imports System.Windows.Forms
Imports ElsaNix
Imports Xunit

' The work behind the sync, count, code-scan and backup screens, run through the program's own classes
' behind sign-in begun by the test's own call (ScreenTests). The screens themselves size from the main window (README).
<Collection("Project")>
Public Class TaskJobTests
    Private ReadOnly S As New ScreenTests

    Private Shared Function Resx(ParamArray entries As String()) As String
        Return "<root>" & String.Concat(entries.Select(Function(e, i) $"<data name=""K{i}""><value>{e}</value></data>")) & "</root>"
    End Function

    <Fact>
    Public Sub SyncWritesEachLanguagesResxFromTheBaseResxAsTheRulesSay()
        S.SignedInWithProject()
        Dim dir As String = Path.GetDirectoryName(MConfig.GetProjectConfigFilePath)
        MConfig.LangGenLang = "fr,de" ' as the project settings save it
        MConfig.ResoucesSynType = NetConfig.ResoucesSynMode_.Auto_Default
        MSystemConfig.Lang_FileUpdateIsBak = False
        File.WriteAllText(Path.Combine(MConfig.GetLangDirPath, MConfig.ScanCustom_ResourcesName & ".resx"), Resx("你好", "再见"))
        File.WriteAllText(Path.Combine(dir, "Form1.Designer.resx"), Resx("确定"))
        File.WriteAllText(Path.Combine(dir, "Skip.resx"), Resx("跳过"))
        ' The helper reports the project's resx files by full path; the user's rules drop one file and one text.
        MBuildServer.ProjectInfo = New BaseProjectInfo
        MBuildServer.ProjectInfo.VResxList.AddRange({Path.Combine(dir, "Form1.Designer.resx"), Path.Combine(dir, "Skip.resx")})
        MConfig.ResxAssList.Add(New BaseAssData.ResxAssItem With {.VValue = "Skip.resx"})
        MConfig.ContentAssList.Add(New BaseAssData.ContentAssItem("再见"))
        Dim infos As New List(Of String)
        Dim sync As New BaseTask.ResxFileSyn With {.InfoEvent = Sub(t, k, v, a, o) infos.Add(t.ToString() & ":" & k), .ProgressEvent = Sub(t, a, b, c, o)
                                                                                                                                      End Sub}
        sync.StartSynResxFile()
        Assert.Equal(NetConfig.InfoType.Finish.ToString() & ":", infos.Last()) ' the run's end, by whichever of its names
        For Each lang In {"fr", "de"}
            Dim custom = XDocument.Load(Path.Combine(MConfig.GetLangDirPath, lang, MConfig.ScanCustom_ResourcesName & ".resx"))
            Assert.Equal({"你好"}, custom.Root.Elements("data").Select(Function(e) e.Value))
            ' The project's own resx entries need a sync-type rule, and the rule match reads hidden names (README): none is written.
            Assert.Empty(XDocument.Load(Path.Combine(MConfig.GetLangDirPath, lang, "Form1.Designer.resx")).Root.Elements("data"))
            Assert.False(File.Exists(Path.Combine(MConfig.GetLangDirPath, lang, "Skip.resx")))
        Next
        Assert.Contains("Detail:" & MultiLangDll.StringExtensions.Mu("略过个人资源库内条目：") & "再见", infos)
    End Sub

    <Fact>
    Public Sub CountAddsTranslatedAndUntranslatedCharactersOfEachLanguage()
        S.SignedInWithProject()
        MConfig.LangGenLang = "fr,de"
        Dim entry = Function(th As Boolean, text As String) $"<data name=""{text}"" VHaveTh=""{th}"" {BaseReData.TextFieldCST}=""{text}""><value/></data>"
        For Each d In {"Resx", "fr", "de"}
            Directory.CreateDirectory(Path.Combine(MConfig.GetLangDirPath, d))
            File.WriteAllText(Path.Combine(MConfig.GetLangDirPath, d, "Form1.rs_resx"), "<root>" & entry(d = "fr", "Hello") & entry(False, "Bye") & "</root>")
        Next
        ThCharCount.VResxCountCach = New ResxCountCach ' as StartCount makes it before the count thread
        GetType(ThCharCount).GetMethod("CountHandler", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).Invoke(Nothing, {False})
        Assert.Equal(5L, MConfig.Count_ThCount)
        Assert.Equal(11L, MConfig.Count_NoAllCount)
        ' Translated later the same day: the file is counted again, not taken from the cache.
        File.WriteAllText(Path.Combine(MConfig.GetLangDirPath, "de", "Form1.rs_resx"), "<root>" & entry(True, "Hello") & entry(False, "Bye") & "</root>")
        ThCharCount.VResxCountCach = New ResxCountCach
        GetType(ThCharCount).GetMethod("CountHandler", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).Invoke(Nothing, {False})
        Assert.Equal(10L, MConfig.Count_ThCount)
        Assert.Equal(6L, MConfig.Count_NoAllCount)
    End Sub

    <Fact>
    Public Sub CodeScanResultsAreKeptAndShown()
        S.SignedInWithProject()
        FileCodeScan_ResultData.GetIniSession() ' as the scan screen's Load does
        Dim items = {New WinFormFileCodeScan_ResultInfo.vItem("文件更新结果", "成功, Program.vb", Now)}
        FileCodeScan_ResultData.AddItem(items)
        Assert.Equal(1, FileCodeScan_ResultData.GetColl(Now, Now).Count) ' today's results, asked for today only
        Using all As New WinFormFileCodeScan_ResultInfoAll
            S.Pump(AddressOf all.Show, 3000, Function() all.GridView1.RowCount > 0)
            Assert.Equal("成功, Program.vb", all.GridView1.GetRowCellValue(0, "Value"))
        End Using
        Using one As New WinFormFileCodeScan_ResultInfo(items.ToList(), Nothing), desc As New WinFormFileCodeScan_ResultInfoDesc(items(0).vName, items(0).ItemValue)
            S.Pump(AddressOf one.Show, 200)
            Assert.Equal(1, one.GridView1.RowCount)
            Assert.Equal("成功, Program.vb", desc.MemoEdit1.Text)
        End Using
        Assert.Empty(S.Errors)
    End Sub

    <Fact>
    Public Sub CodeScanViewerOfAFileItCannotReadOffersNoSave()
        S.SignedInWithProject()
        Dim source As String = Path.Combine(Path.GetDirectoryName(MConfig.GetProjectConfigFilePath), "Form1.vb")
        File.WriteAllText(source, "Class Form1" & vbLf & "End Class")
        Dim scan = CType(Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(WinFormFileCodeScan)), WinFormFileCodeScan) ' only numbers the match
        Dim match As New WinFormFileCodeScan.TreeItem(scan) With {.FillPath = source, .Encode_CodePage = 65001}
        ' Another program holds the file open, so the viewer shows the read error instead of the code.
        Using held As New FileStream(source, FileMode.Open, FileAccess.ReadWrite, FileShare.None), viewer As New WinFormFileCodeScan_FileContent(match)
            Assert.False(viewer.SimpleButton4.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub BackupsAreListedComparedAndRestored()
        S.SignedInWithProject()
        MSystemConfig.Lang_FileUpdateIsBak = True
        Dim source As String = Path.Combine(Path.GetDirectoryName(MConfig.GetProjectConfigFilePath), "Form1.vb")
        File.WriteAllText(source, "Class Form1" & vbLf & "End Class")
        Using session = FileBak.GetSession()
            BaseCommon.FileBakHeandler(source, "", session, False, "65001", "65001") ' the code page the helper sends, as code scan records it
        End Using
        File.WriteAllText(source, "Class Form2" & vbLf & "End Class")
        ' The backups screen lists the records of this session and works from them.
        Dim record = FileBak.GetSession().Query(Of FileBak.FileBakData)().Single()
        Using look As New WinFormFileBak_Look(record.GetBakPath, record.BakFileEncoding), com As New WinFormFileBakCom(record.GetSouFilePath, record.GetBakPath, record)
            S.Pump(AddressOf look.Show, 200)
            Assert.Equal("Class Form1" & vbLf & "End Class", look.RichTextBox1.Text)
            Assert.Equal(MultiLangDll.StringExtensions.Mu("不同行数:") & "1, " & MultiLangDll.StringExtensions.Mu("第一处不同行:") & "1", com.LabelControl3.Text)
        End Using
        File.Copy(record.GetBakPath, record.GetSouFilePath, True) ' what WinFormFileBak.FileRe does once the user confirms
        Assert.Equal("Class Form1" & vbLf & "End Class", File.ReadAllText(source))
    End Sub
End Class
