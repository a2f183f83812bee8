Imports System.IO
Imports System.Windows.Forms
Imports ElsaNix
Imports MultiLangDll.StringExtensions
Imports Xunit

' The settings screens driven as a user drives them, behind sign-in begun by the test's own call (ScreenTests).
<Collection("Project")>
Public Class SettingsJobTests
    Private ReadOnly T As New ScreenTests

    Private Shared Sub UserDoes(c As Control, name As String)
        GetType(Control).GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    Private Shared Function Reread() As BaseConfig
        Return LangProject.ReadConfigFile(MConfigFilePath)
    End Function

    <Fact>
    Public Sub ProjectSettingsAddRemoveLanguagesAndSigningKeyAreSaved()
        T.SignedInWithProject()
        Dim key As String = Path.Combine(Path.GetDirectoryName(MConfigFilePath), "key.snk")
        Using rsa As New System.Security.Cryptography.RSACryptoServiceProvider(1024) : File.WriteAllBytes(key, rsa.ExportCspBlob(True)) : End Using
        Using f As New BaseProjectSet
            T.Pump(AddressOf f.Show, 200)
            For Each code In {"fr", "de"}
                f.ComboBoxEdit1.SelectedItem = code
                f.SimpleButton3.PerformClick()
            Next
            UserDoes(f.FlowLayoutPanel1.Controls(0), "OnDoubleClick") ' removes "en"
            f.ToggleSwitch1.IsOn = True
            T.Pump(AddressOf f.SimpleButton4.PerformClick, 300)
            f.TextEdit4_SnkPath.Text = "missing.snk"
            T.Pump(AddressOf f.SimpleButton4.PerformClick, 300)
            f.TextEdit4_SnkPath.Text = "key.snk"
            f.SimpleButton4.PerformClick()
        End Using
        Assert.Equal({Mu("签名文件不能为空,请重新定位(The signature file cannot be empty, please re index.)"),
                      Mu("签名文件不存在找到 请重新定位(The signature file does not exist, please re index.)")}, T.Shown)
        Dim read = Reread()
        Assert.Equal("fr,de", read.LangGenLang)
        Assert.True(read.SngIsEnablde)
        Assert.Equal("key.snk", read.SngFilePath_)
        ' Load stops in MentInitial: the preset lists hold damaged names, not language codes (README).
        Assert.IsType(Of KeyNotFoundException)(T.Errors.Single())
    End Sub

    <Fact>
    Public Sub SavingWithoutASourceLanguageChangesNoLanguageList()
        T.SignedInWithProject()
        Dim before As String = MConfig.LangGenLang
        Using f As New BaseProjectSet
            T.Pump(AddressOf f.Show, 200)
            f.ComboBoxEdit1.SelectedItem = "fr"
            f.SimpleButton3.PerformClick()
            f.ComboBoxEdit2.SelectedIndex = -1
            f.ToggleSwitch1.IsOn = False
            T.Pump(AddressOf f.SimpleButton4.PerformClick, 300)
            Assert.True(f.Visible)
        End Using
        Assert.Equal(before, MConfig.LangGenLang)
        Assert.Equal({Mu("源语言不能为空,请重新选择(The source language cannot be empty, please select it again.)")}, T.Shown)
    End Sub

    <Fact>
    Public Sub UnpaidUserIsCappedAt22TargetLanguages()
        T.SignedInWithProject()
        Using f As New BaseProjectSet
            T.Pump(AddressOf f.Show, 200)
            Dim i As Integer = 0
            While f.FlowLayoutPanel1.Controls.Count < 22
                f.ComboBoxEdit1.SelectedIndex = i : f.SimpleButton3.PerformClick() : i += 1
            End While
            f.ComboBoxEdit1.SelectedIndex = i
            T.Pump(AddressOf f.SimpleButton3.PerformClick, 300)
            Assert.Equal(22, f.FlowLayoutPanel1.Controls.Count)
            Assert.Equal({Mu(StringDecoder.DecodeText188())}, T.Shown)
            MUser._UserVipType = 1 ' a paid user passes the cap
            f.SimpleButton3.PerformClick()
            Assert.Equal(23, f.FlowLayoutPanel1.Controls.Count)
        End Using
    End Sub

    <Fact>
    Public Sub SystemSettingsAreSavedAndReadBackAndTheCustomBuildNeedsAnExistingFile()
        T.SignedInWithProject()
        Using f As New WinFormSystemSet
            T.Pump(AddressOf f.Show, 200)
            f.ComboBoxEdit3.SelectedIndex = f.ComboBoxEdit3.Properties.Items.Count - 1
            Dim sdk As String = CStr(f.ComboBoxEdit3.EditValue)
            f.TabPane1.SelectedPage = f.TabNavigationPage3
            ' The sample-code button shows the project's languages and version in WinFormSystemSet_CodeInfo.
            Dim code As String = Nothing
            T.Pump(AddressOf f.SimpleButton3.PerformClick, 2000, Function() code IsNot Nothing,
                   Sub(c) If TypeOf c Is WinFormSystemSet_CodeInfo Then code = CType(c, WinFormSystemSet_CodeInfo).MemoEdit1.Text : c.Close())
            Assert.Contains(MConfig.LangSourcesLang, code)
            Assert.Contains(MConfig.LangGenVersion, code)
            f.RadioGroup1.SelectedIndex = 1 ' own build tool chosen, no file given: closing is refused
            Dim boxes As Integer = 0
            T.Pump(AddressOf f.Close, 1500, Function() boxes > 0, Sub(c) If c.GetType.Name = "MessageBoxForm" Then boxes += 1 : c.Close())
            Assert.True(f.Visible)
            f.RadioGroup1.SelectedIndex = 0
            f.Close()
            MSystemConfig = New BaseSystemSet
            MSystemConfig.Read()
            Assert.Equal(sdk, MSystemConfig.VS_DotNetVersionValue)
        End Using
    End Sub

    <Fact>
    Public Sub SyncModeAndSyncTypeRulesAreSavedAndReopened()
        T.SignedInWithProject()
        Dim dir As String = Path.GetDirectoryName(MConfig.GetProjectConfigFilePath)
        File.WriteAllText(Path.Combine(dir, "Form1.resx"), "<root><data name=""Button1.Text""><value>OK</value></data></root>")
        Using f As New WinFormResxSynModeSet
            T.Pump(AddressOf f.Show, 200)
            f.ComboBoxEdit1.SelectedItem = "Mode_AllProject"
            f.Close()
        End Using
        MConfig = Reread()
        Using f As New WinFormResxSynModeSet
            T.Pump(AddressOf f.Show, 200)
            Assert.Equal("Mode_AllProject", CStr(f.ComboBoxEdit1.EditValue))
            f.Close()
        End Using
        ' The filter screen lists the project's resx keys; a double click on a full name adds that rule.
        Using u As New UseLangType, c As New UseLangType_Can(u)
            T.Pump(AddressOf u.Show, 200)
            T.Pump(AddressOf c.Show, 500)
            Assert.Equal("Button1.Text", c.VDataList.Single().FullName)
            Dim grid = c.GridControl2.Controls.OfType(Of DataGridView)().Single()
            Dim cell = grid.GetCellDisplayRectangle(0, 0, False)
            grid.CurrentCell = grid.Rows(0).Cells(0)
            Cursor.Position = grid.PointToScreen(New Drawing.Point(cell.X + 5, cell.Y + 5))
            UserDoes(grid, "OnDoubleClick")
            c.Close()
            u.Close()
        End Using
        Dim rule = Reread().ResxSynTypeList.Last()
        Assert.Equal("Button1.Text", rule.VValue)
        Assert.Equal(ResxSynTypeFilterMode.ContrlFullName, rule.FilterMode)
        ' UseLangType's own grid set-up stops at a hidden column name (README).
        Assert.Contains("UseLangType.Initial", T.Errors.Single().StackTrace)
    End Sub

    <Fact>
    Public Sub TranslationRunsAreRecordedAndUnpaidUsersCannotExportThem()
        T.SignedInWithProject()
        MSystemConfig.ThInfoBufferSave = False
        ' As a translation run does: each result is queued, then the end of the run is marked.
        MData.AddHis(New BaseDatabase.HisInof_ With {.Slang = "zh", .Tlang = "en", .SContent = "你好", .TContent = "<Hello>"})
        Threading.Thread.Sleep(200)
        MData.EndHisAddInfoDataSave()
        Dim s = FileBak.GetSession()
        Dim start As Integer = Environment.TickCount
        While s.Query(Of BaseDatabase.HisInof)().Count() = 0 AndAlso Environment.TickCount - start < 5000 : Threading.Thread.Sleep(20) : End While
        Dim run = s.Query(Of BaseDatabase.HisInof)().Single()
        Assert.Equal("en", run.Tlang)
        Assert.Equal("&lt;Hello&gt;", run.TContent)
        Using f As New WinFormHisThHis
            T.Pump(AddressOf f.Show, 500)
            T.Pump(AddressOf f.导出TxtToolStripMenuItem.PerformClick, 300)
            T.Pump(AddressOf f.导出XLSToolStripMenuItem.PerformClick, 300)
        End Using
        Assert.Equal(2, T.Shown.Count)
        Assert.All(T.Shown, Sub(m) Assert.Equal(Mu("当前用户未购买永久VIP,确认立即开通吗?"), m))
    End Sub

    <Fact>
    Public Sub HistoryPagingStaysUsableWhenAPageChangeFails()
        T.SignedInWithProject()
        Using f As New WinFormHisThHis
            UserDoes(f.SimpleButton5, "OnClick") ' last page, pressed before the first page has loaded
            Assert.True(f.PanelControl1.Enabled)
        End Using
    End Sub
End Class
