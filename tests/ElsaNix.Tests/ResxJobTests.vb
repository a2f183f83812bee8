Imports System.IO
Imports System.Windows.Forms
Imports ElsaNix
Imports ElsaNix.Tasks.BaseTask
Imports Xunit

' The resx jobs begun behind sign-in as ScreenTests begins them: edit translations, resx associations, resource DLL build.
<Collection("Project")>
Public Class ResxJobTests
    Private ReadOnly S As New ScreenTests

    ' A language's resx as the sync writes it: each entry keeps its source text and whether it is translated.
    Private Function SignedInWithLangResx() As String
        S.SignedInWithProject()
        MConfig.LangGenLang = "de"
        Dim file As String = Path.Combine(MConfig.GetLangDirPath, "de", MConfig.ScanCustom_ResourcesName & ".resx")
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        IO.File.WriteAllText(file, "<root><data name=""A"" IsTh=""False"" VSoures=""Hello""><value>Hello</value></data>" &
                                   "<data name=""B"" IsTh=""False"" VSoures=""Bye""><value>Bye</value></data></root>")
        Return file
    End Function

    <Fact>
    Public Sub EditTranslationsEditsAndSetsValuesAndSavesTheResx()
        Dim file As String = SignedInWithLangResx()
        Using f As New WinFormEditRes
            S.Pump(AddressOf f.Show, 300)
            Assert.Equal(1, f.ListBoxControl1.Items.Count)
            Assert.Equal(2, f.GridView1.RowCount)
            ' Saving with nothing changed is refused with the screen's message.
            S.Pump(AddressOf f.SimpleButton10.PerformClick, 300)
            ' Row A through the edit dialog: it shows the source, the translation is typed and saved.
            f.GridView1.SelectRow(0)
            S.Pump(AddressOf f.编辑ToolStripMenuItem.PerformClick, 300, Nothing,
                   Sub(c)
                       Dim d = TryCast(c, WinFormEditRes_EditValue)
                       If d Is Nothing Then Exit Sub
                       S.Shown.Add(d.MemoEdit1.Text)
                       d.MemoEdit2.Text = "Hallo"
                       d.SimpleButton4.PerformClick()
                       d.Close()
                   End Sub)
            ' Row B through the set-value dialog.
            f.GridView1.ClearSelection()
            f.GridView1.SelectRow(1)
            S.Pump(AddressOf f.置翻译值ToolStripMenuItem.PerformClick, 300, Nothing,
                   Sub(c)
                       Dim d = TryCast(c, WinFormEditRes_AddValue)
                       If d Is Nothing Then Exit Sub
                       d.MemoEdit1.Text = "Tschuess"
                       d.SimpleButton1.PerformClick()
                   End Sub)
            S.Pump(AddressOf f.SimpleButton10.PerformClick, 300)
        End Using
        Assert.Equal({"没有任何更改都不需要本地保存，文件内容将不变。", "Hello", "保存完毕"}, S.Shown)
        Dim saved = XDocument.Load(file).Root.Elements("data").ToDictionary(Function(e) e.@name)
        Assert.Equal({"Hallo", "True", "Hello"}, {saved("A").<value>.Value, saved("A").@IsTh, saved("A").@VSoures})
        Assert.Equal({"Tschuess", "True"}, {saved("B").<value>.Value, saved("B").@IsTh})
        Assert.Equal("preserve", saved("A").Attribute(XNamespace.Xml + "space").Value)
        Assert.Empty(S.Errors)
    End Sub

    <Fact>
    Public Sub EditTranslationsRefusesToSaveWhenTheResxIsGone()
        Dim file As String = SignedInWithLangResx()
        Using f As New WinFormEditRes
            S.Pump(AddressOf f.Show, 300)
            f.GridView1.SetRowCellValue(0, "Value", "Hallo")
            IO.File.Delete(file)
            S.Pump(AddressOf f.SimpleButton10.PerformClick, 300)
            f.VIsEdit = False
        End Using
        Assert.Equal({"本地翻译的resx文件不存在。"}, S.Shown)
    End Sub

    <Fact>
    Public Sub EditTranslationsKeepsTheEntriesTheScreenDoesNotList()
        IO.File.Delete(SignedInWithLangResx())
        Dim file As String = Path.Combine(MConfig.GetLangDirPath, "de", "Form1.resx")
        IO.File.WriteAllText(file, "<root><data name=""Label1.Text""><value>Hallo</value></data></root>")
        Using f As New WinFormEditRes
            S.Pump(AddressOf f.Show, 300)
            Assert.Equal(0, f.GridView1.RowCount)
            f.VIsEdit = True
            S.Pump(AddressOf f.SimpleButton10.PerformClick, 300)
        End Using
        Assert.Equal({"Label1.Text"}, XDocument.Load(file).Root.Elements("data").Select(Function(e) e.@name))
    End Sub
    <Fact>
    Public Sub ResxAssociationsAreAddedRemovedAndKeptInTheProject()
        S.SignedInWithProject()
        MConfig.ResxAssList.Add(New BaseAssData.ResxAssItem With {.VValue = "Res\a.resx"})
        Using f As New WinFormAssResx(WinFormAssResx.AssModeEnum.ResxAss, True)
            S.Pump(AddressOf f.Show, 300)
            Assert.Equal(1, f.GridView1.RowCount)
            S.Pump(AddressOf f.SimpleButton1.PerformClick, 300, Nothing,
                   Sub(c) If TypeOf c Is WinFormAssResx_Add Then CType(c, WinFormAssResx_Add).SimpleButton4.PerformClick())
            Assert.Equal(2, f.GridView1.RowCount)
            f.GridView1.FocusedRowHandle = 1
            f.SimpleButton2.PerformClick()
            Assert.Equal(1, f.GridView1.RowCount)
            f.SimpleButton4.PerformClick()
        End Using
        Assert.Equal({"Res\a.resx"}, LangProject.ReadConfigFile(MConfigFilePath).ResxAssList.Select(Function(i) i.VValue))
        Assert.Empty(S.Errors)
    End Sub

    <Fact>
    Public Sub ResxAssociationMatchesLiterallyIgnoringCaseOrByPattern()
        S.SignedInWithProject()
        MConfig.ResxAssList.Add(New BaseAssData.ResxAssItem With {.VValue = "Res\A.resx", .IsRegexIg = True})
        MConfig.ResxAssList.Add(New BaseAssData.ResxAssItem With {.VValue = "^Form\d+\.resx$", .IsRegex = True})
        Dim bad As New BaseAssData.ResxAssItem With {.VValue = "(", .IsRegex = True}
        MConfig.ResxAssList.Add(bad)
        Assert.True(BaseAssData.ResxAssItemIsExistsVerfiy(Path.GetDirectoryName(MConfig.GetProjectConfigFilePath) & "\res\a.resx"))
        Assert.True(BaseAssData.ResxAssItemIsExistsVerfiy("Form12.resx"))
        Dim VError As String = String.Empty
        Assert.False(BaseAssData.ResxAssItemIsExistsVerfiy("Other.resx", VError))
        ' A pattern that does not parse is switched off with the code's message.
        Assert.Equal("表达式有误,自动关闭:(", VError)
        Assert.False(bad.IsRegex)
    End Sub
    <Fact>
    Public Sub ResourceBuildTakesTheSaveLocationSetAndEnumeratesEachLanguagesResx()
        SignedInWithLangResx()
        Dim out As String = Path.Combine(Path.GetDirectoryName(MConfigFilePath), "Out")
        Using f As New WinFormBuildSaveLocationSet
            f.Show()
            f.CheckEdit1.Checked = True
            S.Pump(AddressOf f.SimpleButton2.PerformClick, 300) ' no folder given: refused
            f.TextEdit1.Text = out
            f.SimpleButton2.PerformClick()
        End Using
        Dim read As BaseConfig = LangProject.ReadConfigFile(MConfigFilePath)
        Assert.Equal({"True", out}, {read.BuildPath_IsCustom.ToString(), read.BuildPath_SavePath})
        ' Built unsigned, as the project settings allow; the build reports where it saves and what it found.
        MConfig.FastTh_AutoUseProjectInSngFile = False
        MConfig.SngIsEnablde = False
        Dim infos As New List(Of String)
        Dim build As New ResoucesBuild
        AddHandler build.HandlerEvent, Sub(t, i) infos.Add(t.ToString() & ":" & i.VAttartKey & i.VAttartValue & i.Error_)
        build.Start(New ResoucesBuild.TaskInfo)
        Assert.Contains("HandlerInfo:结果：程序集资源保存路径：" & out, infos)
        Assert.Contains("HandlerInfo:共枚举有效文件数1", infos)
        Assert.True(Directory.Exists(out))
        ' A custom location without a folder stops the build with the code's message.
        MConfig.BuildPath_SavePath = ""
        build.Start(New ResoucesBuild.TaskInfo)
        Assert.Equal("HandlerErrorStopEnd:设置了Lang生成地址为自定义的，但是自定义生成文件保存文件夹，本次启动不能生成。", infos.Last())
        Assert.Equal({"请选择生成目录"}, S.Shown)
    End Sub

    <Fact>
    Public Sub ResourceBuildScreenStopsWithoutTheLanguageFolder()
        S.SignedInWithProject()
        Directory.Delete(MConfig.GetLangDirPath, True)
        Using f As New WinFormResxBuild
            S.Pump(AddressOf f.Show, 300)
            Assert.EndsWith("语言库目录不存在,不能创建任何语言库." & vbCrLf, f.MemoEdit1.Text)
        End Using
        Assert.Empty(S.Errors)
    End Sub
End Class
