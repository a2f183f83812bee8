' Settings form that saves everything when it closes. If CheckEdit11 is on and TextEdit2 is blank,
' it fills in BaseCommon's default pattern, writes the bound values back, saves the config and
' passes the log save type to the logger. Other handlers open a resx dialog, pick a folder and
' enable the folder controls.
Partial Class WinFormProjectSysSet
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub ComboBoxEdit4_Properties_CustomItemDisplayText(sender As Object, e As DevExpress.XtraEditors.CustomItemDisplayTextEventArgs) Handles ComboBoxEdit4.Properties.CustomItemDisplayText, ComboBoxEdit5.CustomItemDisplayText
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        ' Using disposes the modal dialog, which a close after ShowDialog leaves undisposed.
        Using resxForm As New WinFormBuildResxSet()
            resxForm.Owner = Me
            resxForm.ShowDialog()
        End Using
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Dim folderPath As String = BaseCommon.OpenFolderBrowserDialog(True)
        ' A blank result leaves the existing path unchanged.
        If String.IsNullOrWhiteSpace(folderPath) Then Return
        TextEdit1.Text = folderPath
    End Sub

    Private Sub WinFormProjectSysSet_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            If CheckEdit11.Checked AndAlso String.IsNullOrWhiteSpace(TextEdit2.Text) Then TextEdit2.Text = BaseCommon.GetDefaultLangRegexStr()
            ' Bound values are written back first so SaveConfig stores the edits.
            VDataBinda.SaveDataBind()
            Module1.MConfig.SaveConfig()
            Module1.Mlog.VSaveLogType = Module1.MConfig.LogSaveType
        Catch ex As Exception
            ' Errors are logged, not rethrown, so closing still proceeds.
            Module1.Mlog.WriteLog(ResourceKeys._2932(), ex, Qt.Config.TextLog.ShowLogType.Normal)
        End Try
    End Sub

    Private Sub CheckEdit57_CheckedChanged(sender As Object, e As EventArgs) Handles CheckEdit57.CheckedChanged
        TextEdit1.Enabled = CheckEdit57.Checked
        SimpleButton2.Enabled = CheckEdit57.Checked
        CheckEdit56.Enabled = CheckEdit57.Checked
    End Sub
End Class
