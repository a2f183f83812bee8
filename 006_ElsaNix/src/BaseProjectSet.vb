' Provides a settings dialog for one project's language-generation job: the target project file,
' an optional signing key, a version number, a source language and a set of target languages. The
' constructor loads saved values from MConfig and rebuilds the target list from its
' comma-separated LangGenLang, with one tagged button per language code. Adding languages goes
' through the AddLang overloads, which are guarded by IsAllowAdd. Removal happens by double-click,
' the context menu, clearing, or choosing the same language as source. SimpleButton4_Click
' validates everything, writes it back to MConfig and saves. The shared VerificationCer re-checks
' the saved signing file from outside and reopens this dialog when the check fails.
Imports System.IO
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports System.Text.RegularExpressions
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports MultiLangDll.QtLang

Public Class BaseProjectSet
    ''' <summary>
    ''' InitializeComponent must run first because every later step writes into designer controls.
    ''' InitialMent fills both combos before the Load handler calls MentInitial, which reads
    ''' ComboBoxEdit2's item count.
    ''' </summary>
    Sub New()
        InitializeComponent()
        VLang = SysReadLang()
        InitialConfig()
        InitialMent()
        LangInfo()
    End Sub


    ''' <summary>
    ''' Holds the result of SysReadLang at construction; no other member in this class reads it.
    ''' </summary>
    Private VLang As String = String.Empty
    ''' <summary>
    ''' Last target button the mouse entered, set by SubControl_MouseEnter; the remove-menu handler
    ''' acts on it, so it decides which button a right-click removes.
    ''' </summary>
    Private VTemControl As Control = Nothing


    ''' <summary>
    ''' Rebuilds the target buttons from the saved comma-separated list. Each button's Tag keeps the
    ''' raw code, which every later join and comparison reads. The text is the localized name
    ''' followed by the code in parentheses.
    ''' </summary>
    Private Sub LangInfo()

        FlowLayoutPanel1.Controls.Clear()
        ' RemoveEmptyEntries keeps a trailing or doubled comma from producing an empty button.
        Dim ListLangList = MConfig.LangGenLang.Split({Chr(44)}, StringSplitOptions.RemoveEmptyEntries)
        Dim VButton As SimpleButton
        ' Loaded entries are added without the duplicate or count checks that AddLang applies.
        For Each VLangStr As String In ListLangList
            VButton = New SimpleButton()
            VButton.ImageOptions.Image = My.Resources.replace_16x16
            VButton.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
            VButton.Text = BaseCommon.VCurrentThreadLangList(GetEnglishName(VLangStr)) + Chr(40) + VLangStr + Chr(41)
            VButton.ToolTip = VButton.Text + Chr(32) + Chr(45) + Chr(32) + GetEnglishName(VLangStr)
            VButton.Padding = New System.Windows.Forms.Padding(5)
            VButton.Margin = New System.Windows.Forms.Padding(3, 3, 3, 1)
            VButton.Size = New System.Drawing.Size(147, 31)
            VButton.Tag = VLangStr
            AddHandler VButton.DoubleClick, AddressOf VButtonMouseDoubleClickRemover
            AddHandler VButton.MouseEnter, AddressOf SubControl_MouseEnter
            FlowLayoutPanel1.Controls.Add(VButton)
        Next
        ' Keeps the group caption's count in step with the panel after the rebuild.
        GroupUpdateCountInfo()
    End Sub
    Private Sub SystemSet_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim TimeNow As Date = Now
        ' Puts focus on the save button, so Enter confirms the dialog.
        Me.ActiveControl = SimpleButton4
        MentInitial()

        Console.WriteLine()
    End Sub

    ''' <summary>
    ''' Adds one target button unless a button with the same Tag already exists, so repeated adds of
    ''' one code are ignored. Buttons added here use a different image from those loaded by
    ''' LangInfo, which marks languages added in this session.
    ''' </summary>
    Private Sub AddLang(ByVal VStr As String)

        ' The Tag comparison is exact: code case must match for a duplicate to be caught.
        For Each Item As SimpleButton In FlowLayoutPanel1.Controls
            If Item.Tag = VStr Then
                Exit Sub
            End If
        Next
        Dim VButton As New SimpleButton()

        VButton.ImageOptions.Image = My.Resources.replace_16x16__2_
        VButton.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        VButton.Text = BaseCommon.VCurrentThreadLangList(GetEnglishName(VStr)) + Chr(40) + VStr + Chr(41)
        VButton.ToolTip = VButton.Text + Chr(32) + Chr(45) + Chr(32) + GetEnglishName(VStr)
        VButton.Padding = New System.Windows.Forms.Padding(5)
        VButton.Margin = New System.Windows.Forms.Padding(3, 3, 3, 1)
        VButton.Size = New System.Drawing.Size(147, 31)
        VButton.Tag = VStr
        AddHandler VButton.DoubleClick, AddressOf VButtonMouseDoubleClickRemover
        AddHandler VButton.MouseEnter, AddressOf SubControl_MouseEnter

        FlowLayoutPanel1.Controls.Add(VButton)
        GroupUpdateCountInfo()
    End Sub


    ''' <summary>
    ''' Adds a list of codes in order and skips the one equal to the current source language. It
    ''' stops at the first code refused by IsAllowAdd, so a preset larger than the allowance is cut
    ''' off partway.
    ''' </summary>
    Private Sub AddLang(ByVal VStr() As String)
        Try
            For Each good As String In VStr

                Try
                    ' The code is lower-cased before comparing, so this skip only matches when the
                    ' source item is stored in lower case; a failed comparison is swallowed and
                    ' the code is then treated as a normal candidate.
                    If good.ToLower = ComboBoxEdit2.SelectedItem Then


                        Continue For

                    End If
                Catch ex As Exception
                End Try
                If IsAllowAdd() = False Then

                    Exit For
                End If

                AddLang(good)
            Next


        Catch ex As Exception
            Mlog.WriteLog("BaseProjectSet.AddLang", ex, ElsaNix.Qt.Config.TextLog.ShowLogType.Normal)
        End Try
    End Sub

    ''' <summary>
    ''' Caps the target list at 22 buttons, and only when a user object exists and its _UserVipType
    ''' is 0. At the cap it shows a yes/no prompt and returns False either way. Answering yes starts
    ''' a process from a decoded string joined with the user's _UserLongToke, and errors from that
    ''' start are ignored. With no user object there is no cap.
    ''' </summary>
    Public Function IsAllowAdd() As Boolean
        If FlowLayoutPanel1.Controls.Count >= 22 AndAlso Not IsNothing(MUser) AndAlso MUser._UserVipType = 0 Then
            If MessageBoxHelper.Show_(MultiLangDll.StringExtensions.Mu(StringDecoder.DecodeText188()), MsgBoxStyle.YesNo, String.Empty, Me) = DialogResult.Yes Then
                Try
                    Process.Start(StringDecoder.DecodeUpgradeUrl() + MUser._UserLongToke)
                Catch ex As Exception
                End Try
            End If
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Removes a target button whose Tag equals the newly chosen source language, so a language
    ''' cannot be both source and target.
    ''' </summary>
    Private Sub ComboBoxEdit2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxEdit2.SelectedIndexChanged
        Try
            For Each Item As SimpleButton In FlowLayoutPanel1.Controls
                If IsNothing(Item.Tag) Then

                ElseIf Item.Tag.ToString = ComboBoxEdit2.SelectedItem Then
                    FlowLayoutPanel1.Controls.Remove(Item)
                    ' Leaving the loop right after Remove avoids iterating a collection that has
                    ' just changed; only the first match is removed.
                    Exit For
                End If
            Next

            GroupUpdateCountInfo()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Shows the combo's selected value as localized name, code in parentheses, then English name.
    ''' Null values keep the default text, and lookup errors are swallowed.
    ''' </summary>
    Private Sub ComboBoxEdit1_CustomDisplayText(sender As Object, e As CustomDisplayTextEventArgs) Handles ComboBoxEdit1.CustomDisplayText, ComboBoxEdit2.CustomDisplayText
        Try
            If IsNothing(e.Value) Then
                Exit Sub
            End If
            e.DisplayText = BaseCommon.VCurrentThreadLangList(MultiLangDll.QtLang.GetEnglishName(e.Value)) + Chr(40) + e.Value + ") - " + MultiLangDll.QtLang.GetEnglishName(e.Value)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Validates the form before saving, in this order: project path, then signing file when
    ''' signing is on, version, at least one target, and a source language. The first failure shows
    ''' a message and returns without saving anything.
    ''' </summary>
    Private Sub SimpleButton4_Click(sender As Object, e As EventArgs) Handles SimpleButton4.Click
        If String.IsNullOrWhiteSpace(TextEdit1_ProjectConfig.Text) Then
            MessageBoxHelper.Show_(MultiLangDll.StringExtensions.Mu("目标编译项目不能为空,请重新定位(Project for generating versions cannot be empty, please re index.)"), MsgBoxStyle.OkOnly, String.Empty, Me)
            Exit Sub
        End If

        If ToggleSwitch1.IsOn = True Then
            If String.IsNullOrWhiteSpace(TextEdit4_SnkPath.Text) Then
                MessageBoxHelper.Show_(MultiLangDll.StringExtensions.Mu("签名文件不能为空,请重新定位(The signature file cannot be empty, please re index.)"), MsgBoxStyle.OkOnly, String.Empty, Me)
                Exit Sub
            End If
            ' Existence is checked on the path resolved by BaseCommon.GetFilePath, because the
            ' text box may hold a path relative to the config folder.
            Dim filepath = BaseCommon.GetFilePath(TextEdit4_SnkPath.Text)
            If Not File.Exists(filepath) Then
                MessageBoxHelper.Show_(MultiLangDll.StringExtensions.Mu("签名文件不存在找到 请重新定位(The signature file does not exist, please re index.)"), MsgBoxStyle.OkOnly, String.Empty, Me)
                Exit Sub
            End If

            ' A .pfx file is checked by opening it with the typed password and exporting its
            ' private key as a CSP blob. Any other extension is checked by importing the file
            ' bytes directly as a CSP blob.
            If TextEdit4_SnkPath.Text.Trim.ToLower.EndsWith(".pfx") Then
                Try
                    Dim Mcert = New X509Certificate2(BaseCommon.GetFilePath(TextEdit4_SnkPath.Text), TextEdit5.Text, X509KeyStorageFlags.Exportable)
                    Dim BB = CType(Mcert.PrivateKey, RSACryptoServiceProvider).ExportCspBlob(True)


                Catch Ex As Exception
                    ' One specific HResult gets the password message; any other error is logged
                    ' and reported as a general verification failure.
                    If Ex.HResult = -2147024810 Then
                        MessageBoxHelper.Show_(MultiLangDll.StringExtensions.Mu("密码错误，请重新输入(The password is incorrect. Please try entering it again.)"), MsgBoxStyle.OkOnly, String.Empty, Nothing)
                    Else
                        Mlog.WriteLog("BaseProjectSet.SimpleButton4_Click", Ex, ElsaNix.Qt.Config.TextLog.ShowLogType.Normal)
                        MsgBox(MultiLangDll.StringExtensions.Mu("签名文件校验失败,请重新操作(Signature file verification failed, please perform the operation again.)"), MsgBoxStyle.OkOnly, String.Empty)
                    End If
                    Exit Sub
                End Try

            Else
                Dim Mcert As RSACryptoServiceProvider
                Try
                    Mcert = New RSACryptoServiceProvider()
                    Mcert.ImportCspBlob(File.ReadAllBytes(BaseCommon.GetFilePath(TextEdit4_SnkPath.Text)))
                Catch Ex As Exception
                    MessageBoxHelper.Show_(MultiLangDll.StringExtensions.Mu("签名文件校验失败,请重新操作 SNK(Signature file verification failed, please perform the operation again.)"), MsgBoxStyle.OkOnly, String.Empty, Nothing)
                    Exit Sub
                End Try

            End If
        End If

        If String.IsNullOrWhiteSpace(TextEdit3.Text) Then
            MessageBoxHelper.Show_(MultiLangDll.StringExtensions.Mu("版本号不能为空,请重新设置(The version number cannot be empty, please reset it.)"), MsgBoxStyle.OkOnly, String.Empty, Me)
            Exit Sub
        End If
        ' The pattern matches any character other than a digit or dot, so "1.2.3" passes and
        ' "1.2a" is rejected.
        Dim versionPattern = "[^0-9.]"
        Dim bul = Regex.Match(TextEdit3.Text, versionPattern).Success
        If bul = True Then
            MessageBoxHelper.Show_(MultiLangDll.StringExtensions.Mu("版本号格式不正确,请使用数字(The version number format is incorrect. Please use numbers.)"), MsgBoxStyle.OkOnly, String.Empty, Me)
            Exit Sub
        End If

        If FlowLayoutPanel1.Controls.Count <= 0 Then
            MessageBoxHelper.Show_(MultiLangDll.StringExtensions.Mu("无选定的语言版(No language selected for version.)"), MsgBoxStyle.OkOnly, String.Empty, Me)
            Exit Sub
        End If


        If ComboBoxEdit2.SelectedIndex <= -1 Then
            MessageBoxHelper.Show_(MultiLangDll.StringExtensions.Mu("源语言不能为空,请重新选择(The source language cannot be empty, please select it again.)"), MsgBoxStyle.OkOnly, String.Empty, Me)
            Exit Sub
        End If

        ' Joins the button Tags in panel order with commas; the count check above guarantees at
        ' least one entry, so trimming the final comma is safe. For example, tags en and fr give
        ' "en,fr".
        Dim Getvaluename As String = String.Empty
        For Each Item As Control In FlowLayoutPanel1.Controls
            Getvaluename += Item.Tag.ToString + Chr(44)
        Next
        Getvaluename = Getvaluename.Substring(0, Getvaluename.Length - 1)
        MConfig.LangGenLang = Getvaluename
        ' Contains is a substring test on the joined string. If the stored display language is no
        ' longer among the targets, the first target becomes the display language.
        If Not MConfig.LangGenLang.Contains(MConfig.ProjectSyn_IsSetShowLoangValue) Then
            MConfig.ProjectSyn_IsSetShowLoangValue = MConfig.LangGenLang.Split(Chr(44)).First

        End If
        Try
            MConfig.LangSourcesLang = ComboBoxEdit2.SelectedItem
            ' The content regex is regenerated on every save from BaseCommon's default, and the
            ' source language is stored with it.
            MConfig.Project_ContentRegex = BaseCommon.GetDefaultLangRegexStr()
        Catch ex As Exception
            Mlog.WriteLog("SystemSet.SimpleButton4_Click", ex, ElsaNix.Qt.Config.TextLog.ShowLogType.Normal)
        End Try

        MConfig.TragetProjectFilePath_ = TextEdit1_ProjectConfig.Text
        MConfig.SngIsEnablde = ToggleSwitch1.IsOn
        MConfig.SngPfxPassword = TextEdit5.Text
        MConfig.SngFilePath_ = TextEdit4_SnkPath.Text
        ' SaveConfig must come after the MConfig assignments above, because it persists MConfig as
        ' a whole.
        SaveConfig()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Caption shows the current number of buttons in the panel; every add or remove path calls
    ''' this afterwards.
    ''' </summary>
    Public Sub GroupUpdateCountInfo()
        GroupControl1.Text = MultiLangDll.StringExtensions.Mu("语言总数(Total languages)- ") + FlowLayoutPanel1.Controls.Count.ToString + MultiLangDll.StringExtensions.Mu(" ++")
    End Sub
    Private Sub SimpleButton6_Click(sender As Object, e As EventArgs) Handles SimpleButton6.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Lets the user pick a project file and stores it relative to the config file's folder when it
    ''' lies inside that folder.
    ''' </summary>
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Dim fileDialog = New OpenFileDialog
        fileDialog.InitialDirectory = Path.GetDirectoryName(MConfigFilePath)
        fileDialog.Filter = Chr(93) + Chr(124) + Chr(42) + Chr(46) + MultiLangDll.StringExtensions.Mu("csproj") + Chr(59) + Chr(42) + Chr(46) + "fsproj"
        Dim VMessage = fileDialog.ShowDialog()
        If VMessage <> DialogResult.OK Then Exit Sub
        Dim BasedsText = GetConfigRelativePath(fileDialog.FileName)
        ' Drops a single leading backslash so the stored path does not look rooted.
        BasedsText = IIf(BasedsText.StartsWith(Chr(92)), BasedsText.Substring(1, BasedsText.Length - 1), BasedsText)
        TextEdit1_ProjectConfig.Text = BasedsText
    End Sub
    ''' <summary>
    ''' Checks the allowance here as well as in AddLang's callers, because the single-code AddLang
    ''' does not check it.
    ''' </summary>
    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        If IsAllowAdd() = False Then

            Exit Sub
        End If
        AddLang(ComboBoxEdit1.SelectedItem.ToString)
    End Sub
    ''' <summary>
    ''' Removes the last hovered button. VTemControl is not cleared, so repeating this on an already
    ''' removed button has no effect.
    ''' </summary>
    Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.Click
        Try
            If Not IsNothing(VTemControl) Then FlowLayoutPanel1.Controls.Remove(VTemControl)
            GroupUpdateCountInfo()

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Picks a signing file, stores it relative to the config folder, then re-runs the toggle logic
    ''' so the password field's state follows the new extension.
    ''' </summary>
    Private Sub SimpleButton5_Click(sender As Object, e As EventArgs) Handles SimpleButton5.Click
        Dim fileDialog = New OpenFileDialog
        fileDialog.InitialDirectory = Path.GetDirectoryName(MConfigFilePath)
        fileDialog.Filter = MultiLangDll.StringExtensions.Mu("签名文件") + Chr(124) + Chr(42) + Chr(46) + Chr(70) + Chr(105) + Chr(108) + Chr(101) + Chr(115) + Chr(42) + Chr(46) + Chr(112) + Chr(102) + Chr(120)
        Dim VMessage = fileDialog.ShowDialog()
        If VMessage <> DialogResult.OK Then Exit Sub
        TextEdit4_SnkPath.Text = GetConfigRelativePath(fileDialog.FileName)

        If TextEdit4_SnkPath.Text.StartsWith(Chr(92)) Then
            TextEdit4_SnkPath.Text = TextEdit4_SnkPath.Text.Substring(1, TextEdit4_SnkPath.Text.Length - 1)
        End If
        TextEdit4_SnkPath.SelectionStart = TextEdit4_SnkPath.Text.Length
        ToggleSwitch1_Toggled(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Shared check run by callers before they use the configured signing file. It returns True at
    ''' once when signing is off. Otherwise the saved path must exist, and the file must load, as a
    ''' .pfx with the stored password or as a CSP blob. On any failure it shows a message and opens
    ''' this dialog modally over vForm, then disposes it. It still returns False after the dialog
    ''' closes, so callers must run the check again to pick up corrected settings.
    ''' </summary>
    Public Shared Function VerificationCer(ByRef vForm As Form) As Boolean

        If MConfig.SngIsEnablde = False Then
            Return True
        End If
        If System.IO.File.Exists(MConfig.GetSngFilePath) = False Then

            MessageBoxHelper.Show_(MultiLangDll.StringExtensions.Mu("配置文件不存在 请重新定位(The signature file does not exist, please re index.)"), MsgBoxStyle.OkOnly, String.Empty, Nothing)
            Dim VfMe = New BaseProjectSet
            VfMe.ShowDialog(vForm)
            VfMe.Dispose()
            Return False
        End If

        If MConfig.GetSngFilePath.Trim.ToLower.EndsWith(".pfx") Then
            Dim Mcert As X509Certificate2 = Nothing
            Try

                Mcert = New X509Certificate2(MConfig.GetSngFilePath, MConfig.SngPfxPassword, X509KeyStorageFlags.Exportable)
                Dim BB = CType(Mcert.PrivateKey, RSACryptoServiceProvider).ExportCspBlob(True)
            Catch Ex As Exception
                MsgBox(MultiLangDll.StringExtensions.Mu("pfx签名文件校验失败,请检查配置(Pfx signature file verification failed. Please check the configuration.)"), MsgBoxStyle.OkOnly, String.Empty)
                Dim VfMe = New BaseProjectSet
                VfMe.ShowDialog(vForm)
                VfMe.Dispose()
                Return False
            Finally
                ' Reset releases the certificate's resources whether loading succeeded or not.
                If Mcert IsNot Nothing Then Mcert.Reset()
            End Try
            Return True
        Else

            Dim Mcert As RSACryptoServiceProvider
            Try
                Mcert = New RSACryptoServiceProvider()
                Mcert.ImportCspBlob(System.IO.File.ReadAllBytes(MConfig.GetSngFilePath))


            Catch Ex As Exception
                MessageBoxHelper.Show_(MultiLangDll.StringExtensions.Mu("签名文件校验失败,请重新操作 SNK(Signature file verification failed, please perform the operation again.)"), MsgBoxStyle.OkOnly, String.Empty, Nothing)
                Dim VfMe = New BaseProjectSet
                VfMe.ShowDialog(vForm)
                VfMe.Dispose()
                Return False
            End Try

            Return True
        End If


    End Function
    ''' <summary>
    ''' Drops the context menu down directly below the button.
    ''' </summary>
    Private Sub SimpleButton16_Click(sender As Object, e As EventArgs) Handles SimpleButton16.Click
        ContextMenuStrip1.Show(SimpleButton16, New Point(0, SimpleButton16.Size.Height))
    End Sub



    ''' <summary>
    ''' One handler for the preset, add-all, clear and copy menu items, chosen by the sender's Name;
    ''' each branch ends with the caption refresh.
    ''' </summary>
    Private Sub ToolStripMenuItem_5_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemCler.Click, CopyLangNameToolStripMenuItem.Click, ToolStripMenuItem_Addall.Click, ToolStripMenuItem_20.Click, ToolStripMenuItem_10.Click, ToolStripMenuItem_5.Click
        Dim VItem = CType(sender, ToolStripMenuItem)
        Dim VList As String() = {}

        Select Case VItem.Name
            Case ToolStripMenuItem_5.Name
                ' Preset items carry their comma-separated codes in Tag, put there by MentAdd.
                VList = VItem.Tag.ToString.Split({Chr(44)}, StringSplitOptions.RemoveEmptyEntries)
                AddLang(VList)
            Case ToolStripMenuItem_10.Name
                VList = VItem.Tag.ToString.Split({Chr(44)}, StringSplitOptions.RemoveEmptyEntries)
                AddLang(VList)
            Case ToolStripMenuItem_20.Name
                VList = VItem.Tag.ToString.Split({Chr(44)}, StringSplitOptions.RemoveEmptyEntries)
                AddLang(VList)
            Case ToolStripMenuItem_Addall.Name

                ' Add-all walks every source-combo item except the current source and stops once
                ' IsAllowAdd refuses.
                For Each be As String In ComboBoxEdit2.Properties.Items
                    If be = ComboBoxEdit2.SelectedItem Then

                        Continue For
                    End If
                    If IsAllowAdd() = False Then
                        Exit For
                    End If
                    AddLang(be)
                Next

            Case ToolStripMenuItemCler.Name
                FlowLayoutPanel1.Controls.Clear()
            Case CopyLangNameToolStripMenuItem.Name

                ' Builds a quoted string of all targets followed by the source, then swaps each
                ' comma for a two-character separator before copying it. For example, targets
                ' en,fr with source zh yield the quoted "en,fr,zh" with both commas replaced.
                Dim ConteG = GetAddLongName()

                My.Computer.Clipboard.Clear()
                ConteG = Chr(34) + ConteG + Chr(44) + ComboBoxEdit2.SelectedItem + Chr(34)
                ConteG = ConteG.Replace(Chr(44), Chr(92) + Chr(126))
                My.Computer.Clipboard.SetText(ConteG)
                MessageBoxHelper.Show_(MultiLangDll.StringExtensions.Mu("复制成功(Copy successful)") + Chr(10) + ConteG, MsgBoxStyle.OkOnly, String.Empty, Nothing)

        End Select
        GroupUpdateCountInfo()
    End Sub


    ''' <summary>
    ''' Joins button Tags with commas; on an empty panel it returns an empty string rather than
    ''' trimming.
    ''' </summary>
    Private Function GetAddLongName() As String
        Dim Getvaluename As String = String.Empty

        For Each Item As SimpleButton In FlowLayoutPanel1.Controls
            Getvaluename += Item.Tag.ToString + Chr(44)
        Next
        If Getvaluename.Length > 0 Then
            Getvaluename = Getvaluename.Substring(0, Getvaluename.Length - 1)
        End If
        Return Getvaluename
    End Function


    ''' <summary>
    ''' Prefixes each drop-down entry with its 1-based position in GetAllLangName; a value not found
    ''' there gives IndexOf -1 and so shows "0.".
    ''' </summary>
    Private Sub ComboBoxEdit1_Properties_CustomItemDisplayText(sender As Object, e As CustomItemDisplayTextEventArgs) Handles ComboBoxEdit1.Properties.CustomItemDisplayText, ComboBoxEdit2.Properties.CustomItemDisplayText
        Try
            If IsNothing(e.Value) Then
                Exit Sub
            End If
            e.DisplayText = (Array.IndexOf(GetAllLangName, e.Value) + 1).ToString + Chr(46) + BaseCommon.VCurrentThreadLangList(MultiLangDll.QtLang.GetEnglishName(e.Value)) + Chr(40) + e.Value + ") - " + MultiLangDll.QtLang.GetEnglishName(e.Value)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub ToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem4.Click
        FlowLayoutPanel1.Controls.Clear()
        GroupUpdateCountInfo()
    End Sub

    ''' <summary>
    ''' Returns the part of VFile after the config file's folder, compared case-insensitively.
    ''' TrimEnd then appending one backslash makes the prefix end in exactly one separator whether
    ''' or not the folder path did. Paths outside the folder come back unchanged.
    ''' </summary>
    Private Function GetConfigRelativePath(ByVal VFile As String) As String
        Dim VDir = Path.GetDirectoryName(MConfigFilePath).TrimEnd(Chr(92)) + Chr(92)
        If VFile.StartsWith(VDir, StringComparison.OrdinalIgnoreCase) Then Return VFile.Substring(VDir.Length)
        Return VFile
    End Function

    ''' <summary>
    ''' Wired to every target button, so VTemControl always names the button last entered.
    ''' </summary>
    Private Sub SubControl_MouseEnter(sender As Object, e As EventArgs)
        VTemControl = sender
    End Sub

    ''' <summary>
    ''' Fills the three preset menu items with 5, 12 and 22 codes, then labels add-all with the
    ''' source combo's item count.
    ''' </summary>
    Public Sub MentInitial()

        Dim VList As String() = {ChrW(63705) + ChrW(25991), ChrW(20013) + ChrW(25991), ChrW(21360) + ChrW(24230) + ChrW(25991), ChrW(35199) + ChrW(29677) + ChrW(29273) + ChrW(35821), ChrW(39321) + ChrW(25991)}
        MentAdd(VList, ToolStripMenuItem_5)


        VList = {ChrW(63705) + ChrW(25991), ChrW(20013) + ChrW(25991), ChrW(21360) + ChrW(24230) + ChrW(25991), ChrW(35199) + ChrW(29677) + ChrW(29273) + ChrW(35821), ChrW(39321) + ChrW(25991), ChrW(25163) + ChrW(26426) + ChrW(29257) + ChrW(25991), ChrW(24931) + ChrW(29289) + ChrW(25991), ChrW(28155) + ChrW(22269) + ChrW(31185) + ChrW(20307), ChrW(24503) + ChrW(22823) + ChrW(21033) + ChrW(25991), ChrW(32654) + ChrW(25991) + ChrW(32321) + ChrW(20307) + ChrW(29256), ChrW(28786) + ChrW(22269) + ChrW(25991), ChrW(25163) + ChrW(22269) + ChrW(25991)}
        MentAdd(VList, ToolStripMenuItem_10)


        VList = {ChrW(63705) + ChrW(25991), ChrW(20013) + ChrW(25991), ChrW(21360) + ChrW(24230) + ChrW(25991), ChrW(35199) + ChrW(29677) + ChrW(29273) + ChrW(35821), ChrW(39321) + ChrW(25991), ChrW(25163) + ChrW(26426) + ChrW(29257) + ChrW(25991), ChrW(24931) + ChrW(29289) + ChrW(25991), ChrW(28155) + ChrW(22269) + ChrW(31185) + ChrW(20307), ChrW(24503) + ChrW(22823) + ChrW(21033) + ChrW(25991), ChrW(32654) + ChrW(25991) + ChrW(32321) + ChrW(20307) + ChrW(29256), ChrW(28786) + ChrW(22269) + ChrW(25991), ChrW(25163) + ChrW(22269) + ChrW(25991), ChrW(20420) + ChrW(21033) + ChrW(21033) + ChrW(20122), ChrW(21360) + ChrW(23612) + ChrW(35821), ChrW(27875) + ChrW(22269) + ChrW(35821), ChrW(26085) + ChrW(35821), ChrW(23421) + ChrW(29273) + ChrW(29273) + ChrW(26031), ChrW(24352) + ChrW(20811) + ChrW(21033) + ChrW(20122), ChrW(39321) + ChrW(31185) + ChrW(35821), ChrW(27150) + ChrW(22823) + ChrW(21033) + ChrW(20122), ChrW(29916) + ChrW(23089) + ChrW(20122), ChrW(26364) + ChrW(22025) + ChrW(36275)}
        MentAdd(VList, ToolStripMenuItem_20)
        ToolStripMenuItem_Addall.Text = MultiLangDll.StringExtensions.Mu("请加入语言(Please add the language)") + Chr(32) + Chr(45) + Chr(32) + MultiLangDll.StringExtensions.Mu("语言总数(Total languages)") + Chr(40) + ComboBoxEdit2.Properties.Items.Count.ToString() + Chr(41)

    End Sub

    ''' <summary>
    ''' Sets a preset item's text and tooltip to a header with the count, then localized names with
    ''' a line break after every fifth entry, and sets its Tag to the codes joined by commas. VStr
    ''' must hold at least one code, otherwise trimming KT is given a negative length.
    ''' </summary>
    Public Sub MentAdd(ByVal VStr() As String, ByVal Vitem As ToolStripMenuItem)
        Dim KT = String.Empty
        Dim ConteG = MultiLangDll.StringExtensions.Mu("请加入语言(Please add the language)") + Chr(58) + Chr(10) + ChrW(27950) + ChrW(27744) + VStr.Length.ToString() + ") - "
        Dim index As Integer = 0
        For Each Item As String In VStr
            ConteG += BaseCommon.VCurrentThreadLangList(MultiLangDll.QtLang.GetEnglishName(Item)) + Chr(40) + Item + Chr(59)
            index += 1
            ' Every fifth entry appends a newline after its semicolon. With 12 codes, breaks
            ' follow the 5th and 10th.
            If index >= 5 Then
                index = 0
                ConteG += Chr(10)

            End If
            KT += Item + Chr(44)
        Next
        ' Removes the last character: a semicolon normally, but the newline when the count is a
        ' multiple of five, as with 5 or 20 codes.
        ConteG = ConteG.Substring(0, ConteG.Length - 1)
        KT = KT.Substring(0, KT.Length - 1)
        Vitem.Text = ConteG
        Vitem.Tag = KT
        Vitem.ToolTipText = ConteG
    End Sub

    ''' <summary>
    ''' Double-clicking a target button removes it.
    ''' </summary>
    Private Sub VButtonMouseDoubleClickRemover(sender As Object, e As EventArgs)
        FlowLayoutPanel1.Controls.Remove(sender)
        GroupUpdateCountInfo()
    End Sub

    ''' <summary>
    ''' Signing controls follow the switch, and the password field is enabled only when the path
    ''' ends in .pfx. Other members call this with Nothing arguments to refresh the enabled states.
    ''' </summary>
    Private Sub ToggleSwitch1_Toggled(sender As Object, e As EventArgs) Handles ToggleSwitch1.Toggled
        If ToggleSwitch1.IsOn Then

            LabelControl4.Enabled = True
            TextEdit4_SnkPath.Enabled = True
            SimpleButton5.Enabled = True
            If TextEdit4_SnkPath.Text.Trim.ToLower.EndsWith(".pfx") Then
                LabelControl6.Enabled = True
                TextEdit5.Enabled = True
            Else
                LabelControl6.Enabled = False
                TextEdit5.Enabled = False
            End If

        Else

            LabelControl4.Enabled = False
            LabelControl6.Enabled = False
            TextEdit4_SnkPath.Enabled = False
            TextEdit5.Enabled = False
            SimpleButton5.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Copies saved values into the form; the toggle call then sets the signing controls' enabled
    ''' states to match.
    ''' </summary>
    Private Sub InitialConfig()
        TextEdit1_ProjectConfig.Text = MConfig.TragetProjectFilePath_
        TextEdit4_SnkPath.Text = MConfig.SngFilePath_
        TextEdit3.Text = MConfig.LangGenVersion
        LabelControl2.Text = MConfig.ProjectLang.ToString
        LabelControl8.Text = MConfig.ProjectType.ToString
        ToggleSwitch1.IsOn = MConfig.SngIsEnablde
        TextEdit5.Text = MConfig.SngPfxPassword
        ToggleSwitch1_Toggled(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' Both combos list every language from GetAllLangName. The source combo selects the saved
    ''' source language only when an exact match exists and otherwise stays unselected, which makes
    ''' the save check fail until one is picked.
    ''' </summary>
    Private Sub InitialMent()
        ComboBoxEdit1.Properties.TextEditStyle = TextEditStyles.DisableTextEditor
        ComboBoxEdit1.Properties.Items.Clear()
        ComboBoxEdit2.Properties.Items.Clear()
        ComboBoxEdit1.Properties.Items.AddRange(GetAllLangName)
        ComboBoxEdit2.Properties.Items.AddRange(GetAllLangName)
        If ComboBoxEdit1.Properties.Items.Count > 0 Then
            ComboBoxEdit1.SelectedIndex = 0
        End If
        For Each Item As String In ComboBoxEdit2.Properties.Items
            If Item = MConfig.LangSourcesLang Then
                ComboBoxEdit2.SelectedItem = Item

                Exit For
            End If
        Next


    End Sub

    ''' <summary>
    ''' Writes the project path, signing path and version into MConfig, then persists the whole
    ''' configuration.
    ''' </summary>
    Private Sub SaveConfig()
        MConfig.GetProjectConfigFilePath = TextEdit1_ProjectConfig.Text
        MConfig.GetSngFilePath = TextEdit4_SnkPath.Text
        MConfig.LangGenVersion = TextEdit3.Text
        MConfig.SaveConfig()
    End Sub

End Class
