''' <summary>
''' Start page form that turns a click on one of the project buttons into a creation dialog and,
''' when confirmed, a new language project. One shared click handler picks the project kind from the
''' clicked button's Tag and builds a StartCreateProject dialog for that kind. It shows the dialog
''' modally over this form while the form is disabled. On a Yes result, it passes the file paths,
''' directory name and language gathered by the dialog to LangProject.CreateLangProject. Success
''' sets this form's DialogResult to Yes for whoever opened it.
''' </summary>
Public Class StartNewProject

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs)
        BaseShowInfoDetails.ShowDialog(Me)
    End Sub

    Private Sub StartNewProject_DragEnter(sender As Object, e As DragEventArgs) Handles MyBase.DragEnter

    End Sub

    Private Sub StartNewProject_DragOver(sender As Object, e As DragEventArgs) Handles MyBase.DragOver
        ' Marks any drag over the form as a link, whatever data is being dragged.
        e.Effect = DragDropEffects.Link
    End Sub

    Private Sub SimpleButton6_Click(sender As Object, e As EventArgs) Handles SimpleButton6.Click

    End Sub

    Private Sub SimpleButton1_Click_1(sender As Object, e As EventArgs) Handles SimpleButton5.Click, SimpleButton4.Click, SimpleButton3.Click, SimpleButton2.Click, SimpleButton1.Click
        Dim clickType As StartCreateProject = Nothing
        Dim btn As DevExpress.XtraEditors.SimpleButton = DirectCast(sender, DevExpress.XtraEditors.SimpleButton)
        ' ASPNET is only the starting value; each matched case overwrites it with the same kind
        ' handed to the dialog, so the two always agree.
        Dim projectType As BaseConfig.ProjectTypeEnum = BaseConfig.ProjectTypeEnum.ASPNET
        ' Tag is compared as text, so each wired button's Tag must match one of these strings for
        ' a dialog to be built.
        Select Case btn.Tag
            Case "WinFromProject"
                clickType = New StartCreateProject(BaseConfig.ProjectTypeEnum.WinForms, btn.Text)
                projectType = BaseConfig.ProjectTypeEnum.WinForms
            Case "AspNetWebMvc"
                clickType = New StartCreateProject(BaseConfig.ProjectTypeEnum.ASPNET, btn.Text)
                projectType = BaseConfig.ProjectTypeEnum.ASPNET
            Case "PythonProject"
                clickType = New StartCreateProject(BaseConfig.ProjectTypeEnum.NetLib, btn.Text)
                projectType = BaseConfig.ProjectTypeEnum.NetLib
            Case "ClassLibrary"
                clickType = New StartCreateProject(BaseConfig.ProjectTypeEnum.WpfForm, btn.Text)
                projectType = BaseConfig.ProjectTypeEnum.WpfForm
            Case "WPFProject"
                clickType = New StartCreateProject(BaseConfig.ProjectTypeEnum.AspNetWebMvc, btn.Text)
                projectType = BaseConfig.ProjectTypeEnum.AspNetWebMvc
            Case "ConsoleProject"
                clickType = New StartCreateProject(BaseConfig.ProjectTypeEnum.Console, btn.Text)
                projectType = BaseConfig.ProjectTypeEnum.Console
        End Select
        ' Owner and CenterParent make the dialog open centred over this form.
        clickType.Owner = Me
        clickType.StartPosition = FormStartPosition.CenterParent
        ' The form is disabled while the dialog is open and re-enabled on both branches, whether
        ' creation succeeds or not.
        Me.Enabled = False
        If clickType.ShowDialog() = DialogResult.Yes Then
            ' Creation relies on values the dialog filled in, which is why it runs only after a
            ' Yes result.
            If LangProject.CreateLangProject(clickType.VProjectFilePath, clickType.VLangConfigFilePath, clickType.VLangDirName, projectType, clickType.VProjectLang) Then

                Me.DialogResult = DialogResult.Yes
                ' The progress window is closed and its reference cleared only when creation
                ' reports success.
                MProcessShowDetails.Close()
                MProcessShowDetails = Nothing

            End If
            Me.Enabled = True
        Else
            Me.Enabled = True
        End If
    End Sub

    Private Sub StartNewProject_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
