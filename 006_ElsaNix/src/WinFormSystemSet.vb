' A settings window whose event handlers edit shared configuration held in Module1 (MConfig for
' the loaded project, MSystemConfig for the application) and act on the file system and external
' processes. The constructor fills the Visual Studio and SDK combo boxes from BaseSdkTool, wires
' the language selector to ChangedLang, and creates a BaseDataBind over MSystemConfig. Two radio
' groups each pick a page in a NavigationFrame by index. Several buttons build matching VB and C#
' sample snippets from MConfig values and show them in a WinFormSystemSet_CodeInfo dialog. Closing
' the form first checks the chosen executable paths, then saves the bindings and MSystemConfig.
Imports MultiLangDll

Public Class WinFormSystemSet
    ''' <summary>
    ''' Lets the user pick an exe file for TextEdit1. A cancelled dialog returns an empty or
    ''' whitespace path, and the existing text is then left unchanged.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Dim VFilePath As String = BaseCommon.OpenFileDialog(eFilesTypeSelect.exe, String.Empty, String.Empty)
        If String.IsNullOrWhiteSpace(VFilePath) Then
            Return
        End If
        TextEdit1.Text = VFilePath
        ' Putting the caret after the last character keeps the end of a long path (the file name)
        ' in view.
        TextEdit1.SelectionStart = TextEdit1.Text.Length
    End Sub


    ''' <summary>
    ''' Starts the process named by Resources3430, passing Resources47 followed by the folder that
    ''' holds the running executable. Any exception is caught and nothing is reported to the user.
    ''' </summary>
    Private Sub SimpleButton5_Click(sender As Object, e As EventArgs) Handles SimpleButton5.Click
        Try
            Dim VApplicationFile As String = System.IO.Path.GetDirectoryName(Application.ExecutablePath) & ""
            Process.Start(My.Resources.Resources3430, My.Resources.Resources47 & VApplicationFile)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Handler for AddLangSelect.ChangedLang, which the constructor wires up. It shows a notice,
    ''' stores the new language through QtLang.SetShowLang, and then restarts the application so the
    ''' interface is built again in that language. The language has to be stored before Restart,
    ''' because Restart ends the current run.
    ''' </summary>
    Private Sub ChangedLang(Lang As String)
        MsgBox(QtLang.F(My.Resources.Resources.Lang))
        QtLang.SetShowLang(Lang)
        Application.Restart()
        Return
    End Sub

    ''' <summary>
    ''' Builds two parallel samples, VB in VModifyText and C# in VCsModifyText, and shows them
    ''' together in the code dialog. Each sample has three blocks separated by two blank lines, and
    ''' each block embeds the project's source and generated languages and VSample.
    ''' </summary>
    Private Sub SimpleButton4_Click(sender As Object, e As EventArgs) Handles SimpleButton4.Click
        Try
            Dim VModifyText As String = String.Empty
            Dim VCsModifyText As String = String.Empty

            Dim VModifyClassName As String = StringExtensions.Mu(My.Resources.Resources.ModifyClassName)
            Dim VSample As String = My.Resources.Resources.DefaultDemoValue

            ' VSample starts as DefaultDemoValue and is replaced by the first non-empty part of
            ' LangGenLang split on MainGroupSplic. For example, "a" + separator + "b" gives "a". A
            ' value made only of separators leaves zero parts under RemoveEmptyEntries, so the
            ' default stays. If MConfig is Nothing, the exception raised here goes to the Catch,
            ' which logs it and shows no dialog.
            Dim VSplit = Module1.MConfig.LangGenLang.Split(New String() {My.Resources.Resources.MainGroupSplic}, StringSplitOptions.RemoveEmptyEntries)
            If VSplit.Count > 0 Then
                VSample = VSplit.First
            End If

            ' First VB block: two declarations, then a construction line and an assignment line
            ' built around VSample.
            VModifyText &= "    Friend WithEvents " & StringExtensions.Mu(My.Resources.Resources.DemoString) & vbCrLf
            VModifyText &= "    Friend WithEvents " & Module1.MConfig.LangSourcesLang & My.Resources.Resources.MainGroupSplic & Module1.MConfig.LangGenLang & vbCrLf
            VModifyText &= My.Resources.Resources.OpenSplicFlag & VSample & My.Resources.Resources.CloseSplicFlag & StringExtensions.Mu(StringDecoder.DemoNewControlText()) & vbCrLf
            VModifyText &= StringDecoder.VbDemoAssignText() & StringExtensions.Mu(StringDecoder.DemoTextValue()) & vbCrLf
            VModifyText &= vbCrLf
            VModifyText &= vbCrLf
            ' Second VB block: the same two declaration lines, followed by two binding lines that
            ' wrap VSample.
            VModifyText &= "    Friend WithEvents " & StringExtensions.Mu(StringDecoder.DemoSecondString()) & vbCrLf
            VModifyText &= "    Friend WithEvents " & Module1.MConfig.LangSourcesLang & My.Resources.Resources.MainGroupSplic & Module1.MConfig.LangGenLang & vbCrLf
            VModifyText &= StringDecoder.VbBindStartText() & VSample & StringDecoder.DecodedText059()
            VModifyText &= StringDecoder.DecodeText1032() & VSample & StringDecoder.DecodedText059()
            VModifyText &= vbCrLf
            VModifyText &= vbCrLf
            ' Third VB block: one declaration, a lead-in line, then four binding lines, each
            ' wrapping VSample.
            VModifyText &= "    Friend WithEvents " & StringExtensions.Mu(StringDecoder.DecodeString157()) & vbCrLf
            VModifyText &= StringDecoder.DecodeText66()
            VModifyText &= StringDecoder.VbBindStartText() & VSample & StringDecoder.DecodedText059()
            VModifyText &= StringDecoder.DecodeText1032() & VSample & StringDecoder.DecodedText059()
            VModifyText &= StringDecoder.VbDevBindStartText() & VSample & StringDecoder.DecodedText059()
            VModifyText &= StringDecoder.VbDevBindingText() & VSample & StringDecoder.DecodedText059()

            ' The C# sample follows the VB sample line for line. It uses the CsDeclareText prefix
            ' where the VB sample uses "Friend WithEvents", and C# endings on the binding lines.
            VCsModifyText &= StringDecoder.CsDeclareText() & StringExtensions.Mu(My.Resources.Resources.DemoString) & vbCrLf
            VCsModifyText &= StringDecoder.CsDeclareText() & Module1.MConfig.LangSourcesLang & My.Resources.Resources.MainGroupSplic & Module1.MConfig.LangGenLang & vbCrLf
            VCsModifyText &= My.Resources.Resources.OpenSplicFlag & VSample & StringDecoder.DecodeText143() & StringExtensions.Mu(StringDecoder.DemoNewControlText()) & vbCrLf
            VCsModifyText &= StringDecoder.CsDemoAssignText() & StringExtensions.Mu(StringDecoder.DemoTextValue()) & vbCrLf
            VCsModifyText &= vbCrLf
            VCsModifyText &= vbCrLf
            VCsModifyText &= StringDecoder.CsDeclareText() & StringExtensions.Mu(StringDecoder.DemoSecondString()) & vbCrLf
            VCsModifyText &= StringDecoder.CsDeclareText() & Module1.MConfig.LangSourcesLang & My.Resources.Resources.MainGroupSplic & Module1.MConfig.LangGenLang & vbCrLf
            VCsModifyText &= StringDecoder.DecodeText24() & VSample & StringDecoder.CsBindEndText()
            VCsModifyText &= StringDecoder.CsBindingText() & VSample & StringDecoder.CsBindEndText()
            VCsModifyText &= vbCrLf
            VCsModifyText &= vbCrLf
            VCsModifyText &= StringDecoder.CsDeclareText() & StringExtensions.Mu(StringDecoder.DecodeString157()) & vbCrLf
            VCsModifyText &= StringDecoder.CsBindBlockText()
            VCsModifyText &= StringDecoder.DecodeText24() & VSample & StringDecoder.CsBindEndText()
            VCsModifyText &= StringDecoder.CsBindingText() & VSample & StringDecoder.CsBindEndText()
            VCsModifyText &= StringDecoder.CsDevBindStartText() & VSample & StringDecoder.CsBindEndText()
            VCsModifyText &= StringDecoder.DecodeString138() & VSample & StringDecoder.CsBindEndText()

            ' The dialog receives both samples, a caption, and the class name read at the start of
            ' the method.
            Dim VWinFormCodeInfo As New WinFormSystemSet_CodeInfo(VModifyText, VCsModifyText, StringExtensions.Mu(My.Resources.Resources.GoToLabel), VModifyClassName)
            VWinFormCodeInfo.ShowDialog()
        Catch ex As Exception
            ' The resource named after this handler identifies where the failure happened in the
            ' log.
            Module1.Mlog.WriteLog(My.Resources.Resources.SimpleButton4_Click, ex, Qt.Config.TextLog.ShowLogType.Normal)
        End Try

        Return
    End Sub


    ''' <summary>
    ''' Opens the loaded project's language folder with the same process and argument prefix as
    ''' SimpleButton5. It stops with a message when no project is loaded.
    ''' </summary>
    Private Sub SimpleButton8_Click(sender As Object, e As EventArgs) Handles SimpleButton8.Click
        Try
            If IsNothing(MConfig) Then
                MessageBoxHelper.Show_(StringExtensions.Mu(My.Resources.Resources.NoLoadProjects), MsgBoxStyle.OkOnly, String.Empty, Me)
                Return
            End If

            Dim VDirPath As String = MConfig.GetLangDirPath
            Process.Start(My.Resources.Resources3430, My.Resources.Resources47 & VDirPath)
        Catch ex As Exception

        End Try
        Return
    End Sub


    ''' <summary>
    ''' Builds a two-line VB sample and a two-line C# sample from the project's source language and
    ''' generated version. There is no Try here, so an exception from building the text or from the
    ''' dialog reaches the caller.
    ''' </summary>
    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        If IsNothing(MConfig) Then
            MessageBoxHelper.Show_(StringExtensions.Mu(My.Resources.Resources.NoLoadProjects), MsgBoxStyle.OkOnly, String.Empty, Me)
            Return
        End If

        Dim VModifyText As String = String.Empty
        Dim VCsModifyText As String = String.Empty

        Dim VModifyClassName As String = StringExtensions.Mu(My.Resources.Resources.WinModifyClassName)


        VModifyText &= My.Resources.Resources.multiplication & Module1.MConfig.LangSourcesLang & My.Resources.Resources.CheckWin
        VModifyText &= My.Resources.Resources.version & Module1.MConfig.LangGenVersion & My.Resources.Resources.CheckWinHelp

        VCsModifyText &= My.Resources.Resources.WinGoSplic & Module1.MConfig.LangSourcesLang & My.Resources.Resources.WinFromSplic
        VCsModifyText &= StringDecoder.WinGenGoSplic() & Module1.MConfig.LangGenVersion & My.Resources.Resources.WinGenSplic


        Dim VWinFormCodeInfo As New WinFormSystemSet_CodeInfo(VModifyText, VCsModifyText, StringExtensions.Mu(My.Resources.Resources.WinGo), VModifyClassName)
        VWinFormCodeInfo.ShowDialog()
    End Sub

    ''' <summary>
    ''' Asks for confirmation and then deletes four fixed subfolders of the project's language
    ''' folder. It needs a loaded project.
    ''' </summary>
    Private Sub SimpleButton6_Click(sender As Object, e As EventArgs) Handles SimpleButton6.Click
        If IsNothing(MConfig) Then
            MessageBoxHelper.Show_(StringExtensions.Mu(StringDecoder.DecodeString036()), MsgBoxStyle.OkOnly, String.Empty, Me)
            Return
        End If

        If MessageBoxHelper.Show_(StringExtensions.Mu(My.Resources.Resources.IsClearLang), MsgBoxStyle.YesNo, String.Empty, Me) = DialogResult.No Then
            Return
        End If


        Try
            ' The Exists check skips a subfolder that is missing instead of raising an exception,
            ' and Delete with True removes each folder together with everything inside it.
            If System.IO.Directory.Exists(MConfig.GetLangDirPath & My.Resources.Resources572) = True Then
                System.IO.Directory.Delete(MConfig.GetLangDirPath & My.Resources.Resources572, True)
            End If

            If System.IO.Directory.Exists(MConfig.GetLangDirPath & My.Resources.Resources537) = True Then
                System.IO.Directory.Delete(MConfig.GetLangDirPath & My.Resources.Resources537, True)
            End If

            If System.IO.Directory.Exists(MConfig.GetLangDirPath & My.Resources.Resources539) = True Then
                System.IO.Directory.Delete(MConfig.GetLangDirPath & My.Resources.Resources539, True)
            End If

            If System.IO.Directory.Exists(MConfig.GetLangDirPath & My.Resources.Resources398) = True Then
                System.IO.Directory.Delete(MConfig.GetLangDirPath & My.Resources.Resources398, True)
            End If

            ' This message appears only if all four checks and deletes finish. The first failure
            ' skips the remaining folders, but folders already deleted stay deleted, and the error
            ' text is added to the message.
            MessageBoxHelper.Show_(StringExtensions.Mu(My.Resources.Resources.ClearLangSuccess), MsgBoxStyle.OkOnly, String.Empty, Me)
        Catch ex As Exception
            Module1.Mlog.WriteLog(My.Resources.Resources.SimpleButton6_Click, ex, Qt.Config.TextLog.ShowLogType.Normal)
            MessageBoxHelper.Show_(StringExtensions.Mu(My.Resources.Resources.ClearLangError) & vbCrLf & ex.Message, MsgBoxStyle.OkOnly, String.Empty, Me)
        End Try

        Return
    End Sub

    ''' <summary>
    ''' Keeps the page shown in NavigationFrame1 matched to the selected radio item, so the pages
    ''' must be in the same order as the items. An index of -1 (nothing selected) leaves the current
    ''' page in place.
    ''' </summary>
    Private Sub RadioGroup1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RadioGroup1.SelectedIndexChanged
        Try
            If RadioGroup1.SelectedIndex = -1 Then
                Return
            End If
            NavigationFrame1.SelectedPageIndex = RadioGroup1.SelectedIndex
        Catch

        End Try
    End Sub


    ''' <summary>
    ''' Turns every direct child control of TabNavigationPage4 on or off to match CheckEdit6. It
    ''' skips the check box itself, which stays clickable so it can be switched back, and it skips
    ''' PictureEdit1. The constructor calls it with Nothing arguments to set the starting state, and
    ''' sender and e are not used.
    ''' </summary>
    Private Sub CheckEdit6_CheckedChanged(sender As Object, e As EventArgs) Handles CheckEdit6.CheckedChanged
        For Each VObj In TabNavigationPage4.Controls
            Dim VItem = CType(VObj, System.Windows.Forms.Control)
            If VItem.Name = CheckEdit6.Name Then
                Continue For
            End If
            If VItem.Name = PictureEdit1.Name Then
                Continue For
            End If
            VItem.Enabled = CheckEdit6.Checked
        Next
    End Sub

    ''' <summary>
    ''' Writes the chosen skin index into the shared MSkinIndex and then calls Skin on
    ''' MBaseFrom.VReImage.
    ''' </summary>
    Private Sub ComboBoxEdit1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxEdit1.SelectedIndexChanged
        MSkinIndex = ComboBoxEdit1.SelectedIndex
        MBaseFrom.VReImage.Skin()
        Return
    End Sub
    ''' <summary>
    ''' Created in the constructor and used by FormClosing to save the bound values.
    ''' </summary>
    Dim VDataBinda As BaseDataBind = Nothing
    ''' <summary>
    ''' When option 1 is selected in a radio group, its path box must name an existing file.
    ''' Otherwise the close is cancelled and the box gets focus. For example, RadioGroup1 on option
    ''' 0 with an empty TextEdit1 closes normally.
    ''' </summary>
    Private Sub WinFormProjectSysSet_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If RadioGroup1.SelectedIndex = 1 Then
            If String.IsNullOrWhiteSpace(TextEdit1.Text) OrElse System.IO.File.Exists(TextEdit1.Text) = False Then
                MsgBox(My.Resources.ExeFileNoExist)
                TextEdit1.Focus()
                e.Cancel = True
                Return
            End If
        End If
        If RadioGroup2.SelectedIndex = 1 Then
            If String.IsNullOrWhiteSpace(TextEdit2.Text) OrElse System.IO.File.Exists(TextEdit2.Text) = False Then
                MsgBox(My.Resources.ExeFileNoExist)
                TextEdit2.Focus()
                e.Cancel = True
                Return
            End If
        End If
        ' Reached only after both checks pass, so a cancelled close saves nothing.
        Me.VDataBinda.SaveDataBind()
        Module1.MSystemConfig.Save()
    End Sub

    ''' <summary>
    ''' Same as RadioGroup1_SelectedIndexChanged, for RadioGroup2 and NavigationFrame2.
    ''' </summary>
    Private Sub RadioGroup2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RadioGroup2.SelectedIndexChanged
        Try
            If RadioGroup2.SelectedIndex = -1 Then
                Return
            End If
            NavigationFrame2.SelectedPageIndex = RadioGroup2.SelectedIndex
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Opens a subfolder of the application's own folder, with the same process and argument prefix
    ''' as SimpleButton5. Exceptions are caught without action.
    ''' </summary>
    Private Sub SimpleButton7_Click(sender As Object, e As EventArgs) Handles SimpleButton7.Click
        Try
            Dim VApplicationFile As String = System.IO.Path.GetDirectoryName(Application.ExecutablePath) & StringDecoder.AppSubFolderText()
            Process.Start(My.Resources.Resources3430, My.Resources.Resources47 & VApplicationFile)
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Same as SimpleButton1_Click, except that it fills TextEdit2 and takes its filter from
    ''' DecodedText155. FormClosing checks TextEdit2 when RadioGroup2 is on option 1.
    ''' </summary>
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Dim VFilePath As String = BaseCommon.OpenFileDialog(StringDecoder.DecodedText155(), String.Empty, String.Empty)
        If String.IsNullOrWhiteSpace(VFilePath) Then
            Return
        End If
        TextEdit2.Text = VFilePath
        TextEdit2.SelectionStart = TextEdit2.Text.Length
    End Sub

    Private Sub WinFormProjectSysSet_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    ''' <summary>
    ''' This link is shown only when the constructor finds no SDK versions. It starts Resources995.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Try
            Process.Start(My.Resources.Resources995)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub SimpleButton9_Click(sender As Object, e As EventArgs) Handles SimpleButton9.Click
        WinFormLookLangFile.LoadLangFile(Me, True)
        Return
    End Sub

    Private Sub LabelControl5_Click(sender As Object, e As EventArgs) Handles LabelControl5.Click

    End Sub

    ''' <summary>
    ''' This link is shown only when the constructor finds no Visual Studio versions. It starts
    ''' Resources1158.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            Process.Start(My.Resources.Resources1158)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The choice is stored before the Try, so it is kept even if the SDK path lookup fails. Index
    ''' 0 is the "no value" entry added by the constructor, and selecting it clears the path label.
    ''' </summary>
    Private Sub ComboBoxEdit3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxEdit3.SelectedIndexChanged
        Module1.MSystemConfig.VS_DotNetVersionValue = CStr(ComboBoxEdit3.EditValue)
        Try
            If ComboBoxEdit3.SelectedIndex = 0 Then
                LabelControl4.Text = String.Empty
                Return
            End If
            LabelControl4.Text = BaseSdkTool.GetSDKFilePath(Module1.MSystemConfig.VS_DotNetVersionValue, False)
        Catch ex As Exception
        End Try

        Return
    End Sub

    ''' <summary>
    ''' Stores the selected Visual Studio version text in MSystemConfig.
    ''' </summary>
    Private Sub ComboBoxEdit2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxEdit2.SelectedIndexChanged
        Module1.MSystemConfig.VS_VisualStudioVersuibValue = CStr(ComboBoxEdit2.EditValue)
    End Sub

    Public Sub New()

        ' 此调用是设计器所必需的.
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化.
        Module1.MSkinSet.SetCombox(Me.ComboBoxEdit1)
        ' The list is rebuilt from BaseSdkTool. An empty result shows LinkLabel1.
        ComboBoxEdit2.Properties.Items.Clear()
        ComboBoxEdit2.Properties.Items.AddRange(BaseSdkTool.GetVsVersion)
        If ComboBoxEdit2.Properties.Items.Count <= 0 Then
            LinkLabel1.Visible = True
        End If
        ComboBoxEdit3.Properties.Items.Clear()
        ' The placeholder entry takes index 0, so a count of one or less means that no SDK
        ' versions were found.
        ComboBoxEdit3.Properties.Items.Add(StringExtensions.Mu(My.Resources.NoValueSelect))
        ComboBoxEdit3.Properties.Items.AddRange(BaseSdkTool.GetAllSdkVersionStr)
        If ComboBoxEdit3.Properties.Items.Count <= 1 Then
            LinkLabel2.Visible = True
        End If
        ' When the system language is not zh_CN, the window is set to a fixed size of 688 by 496.
        If QtLang.SysReadLang <> My.Resources.zh_CN Then
            Me.Size = New System.Drawing.Size(688, 496)
        End If
        ' Fills ImageComboBoxEdit1 with the listed language codes. Choosing one raises
        ' ChangedLang, which restarts the application.
        Dim VLang As New AddLangSelect
        VLang.AddLangShow(ImageComboBoxEdit1, My.Resources.Resources.DefaultDemoValue, StringDecoder.DecodeText29(), StringDecoder.LangCode03(), StringDecoder.LangCode04(), StringDecoder.DecodeString046(), StringDecoder.LangCode06(), StringDecoder.LangCode07(), StringDecoder.LangCode08(), StringDecoder.LangCode09(), StringDecoder.LangCode10(), StringDecoder.LangCode11(), StringDecoder.LangCode12(), StringDecoder.LangCode13(), StringDecoder.LangCode14(), StringDecoder.LangCode15(), StringDecoder.LangCode16(), StringDecoder.LangCode17(), StringDecoder.LangCode18(), StringDecoder.LangCode19(), StringDecoder.DecodeString206(), StringDecoder.LangCode21(), My.Resources.zh_CN)
        AddHandler VLang.ChangedLang, AddressOf ChangedLang
        Dim VDataBindMap As New Dictionary(Of String, String)
        ' The data binding is created with an empty map, and it is created before the default
        ' selections below.
        Me.VDataBinda = New BaseDataBind(Me, MSystemConfig, Nothing, Nothing, VDataBindMap)
        ' Applies CheckEdit6's current state to the page's controls once at start-up.
        CheckEdit6_CheckedChanged(Nothing, Nothing)
        ' When nothing is selected, the first item is chosen. Setting SelectedIndex raises
        ' SelectedIndexChanged, which writes the value into MSystemConfig. For ComboBoxEdit3,
        ' index 0 also clears LabelControl4.
        If Me.ComboBoxEdit2.SelectedIndex <= -1 AndAlso ComboBoxEdit2.Properties.Items.Count > 0 Then
            Me.ComboBoxEdit2.SelectedIndex = 0
        End If
        If Me.ComboBoxEdit3.SelectedIndex <= -1 AndAlso ComboBoxEdit3.Properties.Items.Count > 0 Then
            Me.ComboBoxEdit3.SelectedIndex = 0
        End If
    End Sub
End Class
