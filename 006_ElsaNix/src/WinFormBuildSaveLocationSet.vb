Imports MultiLangDll

''' <summary>
''' 语言包（资源 DLL）生成位置：是否使用自定义目录（BuildPath_IsCustom / BuildPath_SavePath），
''' 翻译中生成时是否也用它（BuildPath_IsTh）。保存时写入项目配置。
''' </summary>
Public Class WinFormBuildSaveLocationSet
    Public Sub New()
        InitializeComponent()
        Me.Text = "语言包保存位置".Mu()
        CheckEdit1.Text = "使用自定义生成目录".Mu()
        CheckEdit2.Text = "翻译中生成时也使用自定义目录".Mu()
        SimpleButton2.Text = "保存".Mu()
        SimpleButton3.Text = "取消".Mu()
        CheckEdit1.Checked = MConfig.BuildPath_IsCustom
        TextEdit1.Text = MConfig.BuildPath_SavePath
        CheckEdit2.Checked = MConfig.BuildPath_IsTh
        CheckEdit1_CheckedChanged(Nothing, Nothing)
    End Sub

    Private Sub CheckEdit1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckEdit1.CheckedChanged
        TextEdit1.Enabled = CheckEdit1.Checked
        SimpleButton1.Enabled = CheckEdit1.Checked
        CheckEdit2.Enabled = CheckEdit1.Checked
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Dim VPath = BaseCommon.OpenFolderBrowserDialog()
        If Not String.IsNullOrWhiteSpace(VPath) Then TextEdit1.Text = VPath
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        If CheckEdit1.Checked AndAlso String.IsNullOrWhiteSpace(TextEdit1.Text) Then
            MessageBoxHelper.Show_("请选择生成目录".Mu(), MsgBoxStyle.OkOnly, String.Empty, Me)
            Exit Sub
        End If
        MConfig.BuildPath_IsCustom = CheckEdit1.Checked
        MConfig.BuildPath_SavePath = TextEdit1.Text.Trim
        MConfig.BuildPath_IsTh = CheckEdit2.Checked
        MConfig.SaveConfig()
        Me.DialogResult = DialogResult.Yes
    End Sub

    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        Me.DialogResult = DialogResult.No
    End Sub
End Class
