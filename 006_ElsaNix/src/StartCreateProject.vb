' Runs a dialog that collects a VB or C# project file and a path for a new XML language settings
' file, then hands both back to the caller. The caller passes a project type and display title to
' the constructor, shows the form, and reads the public fields once DialogResult is Yes. The
' project path comes in through the browse button or by dragging a file over the form, and both
' routes go through SelectProjectFile. The save button proposes a config file name that does not
' clash with existing files. The confirm handler validates both paths before it fills the fields
' and closes.
Imports ElsaNix.Qt.Config
Imports MultiLangDll

Public Class StartCreateProject
    ''' <summary>
    ''' These public fields keep their defaults until the confirm handler passes every check, so
    ''' callers should read them only after a Yes result.
    ''' </summary>
    Public VProjectFilePath As String = String.Empty '創建為此軟件創建的檔案
    Public VProjectType As BaseConfig.ProjectTypeEnum = BaseConfig.ProjectTypeEnum.WinForms  '專案類型
    Public VShowTypeTitle$ = String.Empty  '顯示專案類型
    Public VLangConfigFilePath As String = String.Empty '語言XML檔案
    Public VLangDirName As String = String.Empty  '多語資料夾的名稱, 用作此專案的資料夾名稱
    Public VProjectLang As BaseConfig.ProjectLangEnum = BaseConfig.ProjectLangEnum.VB  'VB/CHARP

#Disable Warning BC60005 ' Friend 物件無法在非 Friend 物件中露出。
    ''' <summary>
    ''' The project type decides the label text: WpfForm shows the title as given, ASPNET reveals
    ''' LabelControl4, and any other type gets a composed WinForms instruction.
    ''' </summary>
    Public Sub New(VCreateAppConfigSet As BaseConfig.ProjectTypeEnum, ShowTypeTitle As String)
#Enable Warning BC60005 ' Friend 物件無法在非 Friend 物件中露出。
        ' 此為設計工具所需的呼叫。
        InitializeComponent()

        ' 在 InitializeComponent() 呼叫之後加入任何初始設定。
        Me.VProjectType = VCreateAppConfigSet
        Me.VShowTypeTitle = ShowTypeTitle

        Select Case VProjectType
            Case BaseConfig.ProjectTypeEnum.WpfForm
                LabelControl2.Text = VShowTypeTitle  ' 標識要創建專案為WPF WFORM
            Case BaseConfig.ProjectTypeEnum.ASPNET
                LabelControl4.Visible = True ' 設置語言設定檔案路段
            Case Else
                LabelControl2.Text = "標識要創建專案為".Mu() & VShowTypeTitle & "的WinForms專案 起開專案檔案後, 點擊保存".Mu()
        End Select
        LabelControl5.Text = String.Empty

    End Sub

    ''' <summary>
    ''' Both the browse button and drag-over use this method; moving the caret to the end keeps the
    ''' file name in view when the path is long.
    ''' </summary>
    Public Sub SelectProjectFile(FilePath As String)
        TextEdit2.Text = FilePath
        TextEdit2.SelectionStart = TextEdit2.Text.Length
        LabelControl5.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order: the project path is filled in, the file exists (checked through
    ''' BaseCommon.GetFilePath), the config path is filled in, it lies outside the project folder,
    ''' and no file is there yet. Each failure shows a message and focuses the field to fix.
    ''' </summary>
    Private Sub SimpleButton4_Click(sender As Object, e As EventArgs) Handles SimpleButton4.Click
        If String.IsNullOrWhiteSpace(TextEdit2.Text) Then
            MessageBoxHelper.Show_("程序沒有檢測到你的專案檔案.".Mu(), MsgBoxStyle.OkOnly, String.Empty, Me)
            TextEdit2.Focus()
        ElseIf Not System.IO.File.Exists(BaseCommon.GetFilePath(TextEdit2.Text)) Then
            MessageBoxHelper.Show_("此檔案 ".Mu() & TextEdit2.Text & "並不存在, 請選擇正確的檔案.".Mu(), MsgBoxStyle.OkOnly, String.Empty, Me)
            TextEdit2.Focus()
        Else
            Dim ConfigFilePath$ = TextEdit3_LangDir.Text
            If String.IsNullOrWhiteSpace(TextEdit3_LangDir.Text) Then
                MessageBoxHelper.Show_("你沒輸入這專案要使用的語言設定檔存放位置.".Mu(), MsgBoxStyle.OkOnly, String.Empty, Me)
                TextEdit3_LangDir.Focus()
            Else
                ' The trailing backslash limits the match to that folder: for C:\A\p.vbproj,
                ' C:\A\sub\x.Xml is rejected but C:\AB\x.Xml is not.
                Dim ProjectDir$ = System.IO.Path.GetDirectoryName(TextEdit2.Text) & "\"
                If TextEdit3_LangDir.Text.IndexOf(ProjectDir) > -1 Then
                    MessageBoxHelper.Show_("為了多語資源檔及設定檔安全, 不能將語言檔及設定檔保存在專案目錄中, 最好防止多語資料夾被專案選取..".Mu(), MsgBoxStyle.OkOnly, String.Empty, Me)
                    TextEdit3_LangDir.Focus()
                ElseIf System.IO.File.Exists(ConfigFilePath) Then
                    MessageBoxHelper.Show_("保存的檔案: ".Mu() & vbCrLf & System.IO.Path.GetFileName(TextEdit3_LangDir.Text) & " 已經存在, 請更改檔案名. 防止檔案覆蓋.".Mu(), MsgBoxStyle.OkOnly, String.Empty, Me)
                    TextEdit3_LangDir.Focus()
                Else
                    ' The extension test ignores case; a path ending in neither extension leaves
                    ' VProjectLang at its previous value.
                    If TextEdit2.Text.ToLower.EndsWith(".vbproj".ToLower) Then '檢測專案的語言
                        VProjectLang = BaseConfig.ProjectLangEnum.VB
                    ElseIf TextEdit2.Text.ToLower.EndsWith(".csproj".ToLower) Then '檢測專案的語言
                        VProjectLang = BaseConfig.ProjectLangEnum.Charp
                    End If
                    Me.VProjectFilePath = TextEdit2.Text
                    ' For C:\L\App.config.Xml this gives "App.config", because only the last
                    ' extension is removed.
                    VLangDirName = System.IO.Path.GetFileNameWithoutExtension(TextEdit3_LangDir.Text.Trim)
                    Me.VLangConfigFilePath = ConfigFilePath
                    MConfigFilePath = ConfigFilePath '語言設定檔案地址
                    Me.DialogResult = DialogResult.Yes
                    Me.Close()
                End If
            End If


        End If
    End Sub
    ''' <summary>
    ''' The second round of assignments wins, so the form opens with both boxes empty and focus on
    ''' the project path box.
    ''' </summary>
    Private Sub NewCreateProject_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TextEdit2.Text = String.Empty
        Me.ActiveControl = TextEdit3_LangDir
        Me.Text = "創建".Mu() & VShowTypeTitle & "多語專案".Mu()
        TextEdit2.Text = String.Empty
        Me.ActiveControl = TextEdit2
        TextEdit3_LangDir.Text = String.Empty
        TextEdit3_LangDir.DeselectAll()
        TextEdit3_LangDir.SelectionStart = TextEdit3_LangDir.Text.Length

    End Sub
    Private Sub StartCreateProject_DragEnter(sender As Object, e As DragEventArgs) Handles MyBase.DragEnter
        e.Effect = DragDropEffects.Link
    End Sub
    ''' <summary>
    ''' Only the first dropped item is read, and only .vbproj or .csproj files are taken; data that
    ''' is not a file list throws here and is logged.
    ''' </summary>
    Private Sub StartCreateProject_DragOver(sender As Object, e As DragEventArgs) Handles MyBase.DragOver
        Try
            Dim selectedFile As String = CType(e.Data.GetData(DataFormats.FileDrop), String())(0)
            Dim ExtensionExt As String = System.IO.Path.GetExtension(selectedFile)
            If Not ExtensionExt.ToLower = ".vbproj".ToLower And Not ExtensionExt.ToLower = ".csproj".ToLower Then

            Else
                SelectProjectFile(selectedFile)
            End If
        Catch ex As Exception
            Mlog.WriteLog("StartCreateProject_DragOver" & vbCrLf & vbCrLf & e.Data.ToString, ex)
        End Try

    End Sub

    ''' <summary>
    ''' For C:\Src\App\App.vbproj the proposal is C:\Src\App.config.Xml; if that exists, the loop
    ''' tries App.config1.Xml, then App.config2.Xml, and so on.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Dim defalutFileName$ = String.Empty
        If Not String.IsNullOrWhiteSpace(TextEdit2.Text) Then
            defalutFileName = System.IO.Path.GetFileNameWithoutExtension(TextEdit2.Text) & ".config.Xml"
        Else
            defalutFileName = "config.Xml"
        End If
        '創建 config.Xml 到你的專案同一級資料夾, 類似"langVB" (與"langCsharp")
        Dim MoveFixedPath As String = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop)

        ' Going up two levels puts the file beside the project's folder; if parsing the path
        ' throws, the desktop stays as the start folder.
        Try
            If Not String.IsNullOrWhiteSpace(TextEdit2.Text) Then
                MoveFixedPath = System.IO.Path.GetDirectoryName(TextEdit2.Text)
                MoveFixedPath = System.IO.Path.GetDirectoryName(MoveFixedPath) '相對路徑同一級文件夾
            End If
        Catch

        End Try
        Dim fullPath$ = MoveFixedPath & "\" & defalutFileName

        '檢測檔案重複, 重命名
        Dim Counter As Integer = 0
        While System.IO.File.Exists(fullPath)
            Counter += 1
            fullPath = MoveFixedPath & "\" & System.IO.Path.GetFileNameWithoutExtension(defalutFileName) & Counter.ToString & ".Xml"
        End While
        defalutFileName = System.IO.Path.GetFileName(fullPath)

        TextEdit3_LangDir.Text = BaseCommon.SaveFileDialog("創建語言設定檔案".Mu() & "(.Xml)|*.Xml", MoveFixedPath, defalutFileName)

    End Sub
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Dim ofd As New OpenFileDialog
        ofd.Filter = "VB/CSHARP" & "專案檔案".Mu() & "(*.vbproj, *.csproj)|*.vbproj;*.csproj"
        If ofd.ShowDialog = Windows.Forms.DialogResult.OK Then
            SelectProjectFile(ofd.FileName)
        End If
    End Sub

    ''' <summary>
    ''' A No result tells the caller that nothing was chosen.
    ''' </summary>
    Private Sub SimpleButton5_Click(sender As Object, e As EventArgs) Handles SimpleButton5.Click
        Me.DialogResult = DialogResult.No
        Me.Close()
    End Sub

End Class
