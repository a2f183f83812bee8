''' <summary>
''' Form whose controls are bound to MConfig through BaseDataBind. One button fills Textbox1 with a
''' default taken from MConfig, and another appends one line for each file-type project read from
''' the project config file. Edits set VIsUpdate, and closing saves the bindings and, only after an
''' edit, the config.
''' </summary>
Public Class WinFormProjectSysSet_CSharpGlobalNameSapceAdd
    Private VDataBinda As BaseDataBind = Nothing
    Private VIsUpdate As Boolean = False
    Private Sub CheckEdit1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckEdit1.CheckedChanged
        VIsUpdate = True
    End Sub

    Public Sub New()
        InitializeComponent()
        VDataBinda = New BaseDataBind(Me, MConfig, Nothing, Nothing, New Dictionary(Of String, String))
    End Sub

    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        Textbox1.Text = MConfig.GetEnCGoDefautl
    End Sub


    Private Sub WinFormProjectSysSet_CSharpGlobalNameSapceAdd_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Bindings are always saved, but the config file is saved only when VIsUpdate was set by
        ' an edit.
        VDataBinda.SaveDataBind()
        If VIsUpdate Then
            MConfig.SaveConfig()
        End If
    End Sub

    Private Sub WinFormProjectSysSet_CSharpGlobalNameSapceAdd_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    Private Sub Textbox1_EditValueChanged(sender As Object, e As EventArgs) Handles Textbox1.EditValueChanged
        VIsUpdate = True
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Try
            Dim VDoc = New Xml.XmlDocument
            VDoc.LoadXml(IO.File.ReadAllText(MConfig.GetProjectConfigFilePath, System.Text.Encoding.UTF8))
            Dim VContent As String = String.Empty
            Dim VProjectFilinalName As String = String.Empty
            For Each item As Xml.XmlNode In VDoc.SelectNodes("//ListProjectMainConfig/ProjectViewMainConfig[@IsProjectFolderType='FileTypeProject']")
                If item.ChildNodes.Count > 0 Then
                    ' The note is asClass plus the first child's text and a trailing space, or
                    ' empty when the node has no children.
                    VProjectFilinalName = asClass & item.ChildNodes(0).InnerText & " "
                Else
                    VProjectFilinalName = String.Empty
                End If
                VContent &= String.Format("                            <etNote=""{0}"" Value=""{1}"" />", VProjectFilinalName, item.Attributes("Id").Value) & vbCrLf
            Next
            Textbox1.AppendText(VContent)
        Catch e1 As Exception
            ' VContent is appended only after the loop finishes, so on any error Textbox1 is left
            ' unchanged and the error is just logged.
            Mlog.WriteLog("错误1:", e1, Qt.Config.TextLog.ShowLogType.Normal)
        End Try
    End Sub
End Class
