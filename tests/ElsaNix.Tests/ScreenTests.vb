Imports System.IO
Imports System.Windows.Forms
Imports ElsaNix
Imports Xunit

' The screens opened as the top bar and the content tiles open them. The tiles sit behind sign-in: the test
' leaves the state a sign-in leaves (Module1.MUser, a plain unpaid user) by its own call.
<Collection("Project")>
Public Class ScreenTests
    Friend ReadOnly Shown As New List(Of String)
    Friend ReadOnly Errors As New List(Of Exception)

    ' Does act, then runs the message loop; a modal message box is answered No as a user would, and its text kept.
    Friend Sub Pump(act As Action, ms As Integer, Optional done As Func(Of Boolean) = Nothing, Optional onForm As Action(Of Form) = Nothing)
        Dim start As Integer = Environment.TickCount
        Using t As New Timer With {.Interval = 100}
            AddHandler t.Tick, Sub()
                                   For Each f In Application.OpenForms.Cast(Of Form).ToList()
                                       If TypeOf f Is MessageBoxHelper AndAlso f.Visible AndAlso f.DialogResult = DialogResult.None Then
                                           Shown.Add(CType(f, MessageBoxHelper).LabelControl1.Text)
                                           f.DialogResult = DialogResult.No
                                       ElseIf onForm IsNot Nothing Then
                                           onForm(f)
                                       End If
                                   Next
                               End Sub
            t.Start()
            act()
            While Environment.TickCount - start < ms AndAlso Not (done IsNot Nothing AndAlso done())
                Application.DoEvents()
                Threading.Thread.Sleep(10)
            End While
        End Using
    End Sub

    Friend Sub SignedInWithProject()
        ProjectDataTests.NewProject()
        MUser = New Client.UserInfo With {.Result = Client.ReturnResultEnum.Souceed, ._UserNmae = "user", ._UserVipType = 0}
        ' BaseForm's constructor fills the language names the screens show.
        BaseCommon.UpdateLangList()
        While BaseCommon.VCurrentThreadLangList Is Nothing : Threading.Thread.Sleep(10) : End While
        AddHandler Application.ThreadException, Sub(s, e) Errors.Add(e.Exception)
    End Sub

    <Theory>
    <InlineData("BaseUserInfo"), InlineData("BaseHelpAbout"), InlineData("WinFormContentThSpeed"),
        InlineData("UseLangType_Can"), InlineData("WinFormAssResx"), InlineData("WinFormResxSynModeSet"),
        InlineData("WinFormContentTh"), InlineData("WinFormEditRes"), InlineData("WinFormBuildResxSet"),
        InlineData("WinFormBuildSaveLocationSet"), InlineData("WinFormHisThHis"), InlineData("WinFormProjectSysSet"), InlineData("WinFormSystemSet")>
    Public Sub ScreenOpensAndLoads(name As String)
        SignedInWithProject()
        MOptionMode = BaseFun.LangThMode.All ' set by the translate-all tile before WinFormContentTh
        Dim f As Form
        Select Case name
            Case "WinFormAssResx" : f = New WinFormAssResx(WinFormAssResx.AssModeEnum.ResxAss, True)
            Case "UseLangType_Can" : f = New UseLangType_Can(New UseLangType)
            Case Else : f = CType(Activator.CreateInstance(GetType(BaseConfig).Assembly.GetType("ElsaNix." & name)), Form)
        End Select
        Pump(AddressOf f.Show, 1500)
        f.Close()
        f.Dispose()
        Assert.Empty(Errors)
    End Sub

    <Fact>
    Public Sub DetailsWindowColoursTheWholeMessageWithItsExtraLines()
        Using f As New BaseShowInfoDetails
            Pump(AddressOf f.Show, 200)
            f.vOpertionInofEvent(NetConfig.InfoType.Info, "Start", String.Empty, String.Empty, Nothing)
            f.vOpertionInofEvent(NetConfig.InfoType.Error, "Load", String.Empty, String.Empty, {"first", "second"})
            Dim box = f.RichTextBox1
            Dim text As String = box.Text
            For Each i In {text.IndexOf("1-Load"), text.LastIndexOf("second") + 5}
                box.Select(i, 1)
                Assert.Equal(Drawing.Color.Red.ToArgb, box.SelectionColor.ToArgb)
            Next
            ' The "( " before the message and the line above keep their own colours.
            box.Select(text.IndexOf("1-Load") - 2, 1)
            Assert.NotEqual(Drawing.Color.Red.ToArgb, box.SelectionColor.ToArgb)
        End Using
    End Sub

    <Fact>
    Public Sub SignInFailsWithTheProgramsOwnMessage()
        SignedInWithProject()
        MUser = Nothing
        Using f As New BaseUserLongin
            f.Show()
            f.TextEdit1.Text = "user"
            f.TextEdit2.Text = "password"
            Pump(AddressOf f.SimpleButton1.PerformClick, 60000, Function() Shown.Count > 0)
        End Using
        Assert.Equal({MultiLangDll.StringExtensions.Mu(StringDecoder.DecodedText098())}, Shown)
        Assert.Null(MUser)
        Assert.Empty(Errors)
    End Sub

    <Fact>
    Public Sub NewProjectFromTheCreateDialogIsReadBack()
        SignedInWithProject()
        Dim dir As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(dir, "src"))
        Dim proj As String = Path.Combine(dir, "src", "App.csproj")
        File.WriteAllText(proj, "<Project Sdk=""Microsoft.NET.Sdk""></Project>")
        Dim config As String = Path.Combine(dir, "AppLang.Xml")
        Using f As New StartNewProject
            f.Show()
            ' The WinForms project button opens StartCreateProject, filled in and saved as a user does.
            Pump(AddressOf f.SimpleButton1.PerformClick, 5000, Function() f.DialogResult = DialogResult.Yes,
                 Sub(c)
                     Dim create = TryCast(c, StartCreateProject)
                     If create Is Nothing OrElse create.TextEdit3_LangDir.Text = config Then Exit Sub
                     create.SelectProjectFile(proj)
                     create.TextEdit3_LangDir.Text = config
                     create.BeginInvoke(New Action(AddressOf create.SimpleButton4.PerformClick))
                 End Sub)
        End Using
        Dim read As BaseConfig = LangProject.ReadConfigFile(config)
        Assert.Equal("AppLang", read.LangDirName)
        Assert.Equal(BaseConfig.ProjectLangEnum.Charp, read.ProjectLang)
        Assert.Equal(BaseConfig.ProjectTypeEnum.WinForms, read.ProjectType)
        Assert.True(File.Exists(BaseCommon.GetFilePath(read.GetProjectConfigFilePath)))
        Assert.Empty(Errors)
    End Sub
End Class
