' Shows one scanned file's text in an editable box, lets the user re-read it under any installed
' encoding, and saves it back in that encoding. The constructor fills the encoding list, selects
' the file's own code page and loads the text through the selection handler. The Shown handler
' then scrolls to the stored match range and highlights it. Saving asks for confirmation, backs up
' the file, writes it and closes the form. Closing saves the bound settings, and also the config
' once the selection handler has run.
Imports System.IO
Imports System.Text
Imports MultiLangDll
Imports ElsaNix.Qt.Config.TextLog

Public Class WinFormFileCodeScan_FileContent
    ''' <summary>
    ''' Supplies the path, the code page, and the match start and length that the other handlers
    ''' use.
    ''' </summary>
    Private VFileInfo As WinFormFileCodeScan.TreeItem
    Private VDataBinda As BaseDataBind = Nothing


    Private Sub ComboBoxEdit1_CustomDisplayText(sender As Object, e As DevExpress.XtraEditors.Controls.CustomDisplayTextEventArgs) Handles ComboBoxEdit1.CustomDisplayText

    End Sub

    Public ReadOnly Property NumberOfVisibleLines As Integer
        Get
            Dim VPoint1 As Integer = Textbox1.GetCharIndexFromPosition(New Point(1, 1))
            Dim VPoint2 As Integer = Textbox1.GetCharIndexFromPosition(New Point(1, Textbox1.Size.Height - 10))
            Dim VStartLine As Integer = Textbox1.GetLineFromCharIndex(VPoint1)
            Dim VEndLine As Integer = Textbox1.GetLineFromCharIndex(VPoint2)
            Dim VLayoutLine As Integer = CInt(VEndLine - VStartLine) + 1
            Return VLayoutLine
        End Get
    End Property

    Private Sub WinFormFileCodeScan_FileContent_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Public Sub New(FileInfo As WinFormFileCodeScan.TreeItem)

        ' 此表單設計工具需要此呼叫。
        InitializeComponent()

        ' 在 InitializeComponent() 呼叫之後加入任何初始設定。
        VFileInfo = FileInfo
        Try

            ComboBoxEdit1.Properties.Items.Clear()

            Dim VEInfos = Encoding.GetEncodings
            Dim VEInfos2 = (From x In VEInfos Select x.Name).ToArray
            Array.Sort(VEInfos2)
            ComboBoxEdit1.Properties.Items.AddRange(VEInfos2)
            Dim VDic As New Dictionary(Of String, String)
            VDic.Add(ComboBoxEdit1.Name, My.Resources.CommonMulLang.comboBoxEditList01)
            VDataBinda = New BaseDataBind(Me, MConfig, Nothing, VDic, Nothing)
            ComboBoxEdit1.EditValue = Encoding.GetEncoding(FileInfo.Encode_CodePage).WebName
            ' Runs the handler directly, because setting EditValue in the constructor is not
            ' relied on to load the text.
            ComboBoxEdit1_SelectedIndexChanged(Nothing, Nothing)
        Catch ex As Exception
            ' On failure the save button stays disabled and the error text replaces the content,
            ' so nothing can be written back.
            Mlog.WriteLog(My.Resources.CommonMulLang.Error_Log02, ex, ShowLogType.Normal)
            SimpleButton4.Enabled = False
            Textbox1.Text = ex.Message

        End Try

    End Sub

    Private Sub ComboBoxEdit1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxEdit1.SelectedIndexChanged
        Try
            ' Makes closing save the config, even if the read below fails.
            VIsUpdateBind = True
            Me.Text = Path.GetFileName(VFileInfo.FillPath)
            ' Each encoding change reloads the file from disk, which discards any unsaved edits in
            ' the box.
            Textbox1.Text = (File.ReadAllText(VFileInfo.FillPath, System.Text.Encoding.GetEncoding(ComboBoxEdit1.EditValue)))
            ' Re-enabled here because the failure paths disable it.
            SimpleButton4.Enabled = True

            ' 設置文本換行
            Textbox1.Properties.WordWrap = True

            ' 設置滾動條顯示
            Textbox1.Properties.ScrollBars = ScrollBars.Vertical
            Textbox1.Properties.HideSelection = False

        Catch ex As Exception
            SimpleButton4.Enabled = False
            Textbox1.Text = ex.Message

        End Try


    End Sub

    Public VIsUpdate As Boolean

    Private Sub SimpleButton4_Click(sender As Object, e As EventArgs) Handles SimpleButton4.Click
        ' Set before the confirmation, so it is true even when the user answers No.
        VIsUpdate = True
        Try
            If MessageBoxHelper.Show_(My.Resources.CommonMulLang.Question_Save01.Mu(), MsgBoxStyle.YesNo, String.Empty, Nothing) = DialogResult.No Then Exit Sub
            ' Backs up the file first; if this throws, the write is skipped and the error is shown
            ' and logged.
            BaseCommon.FileBakHeandler(VFileInfo.FillPath, , Nothing, False, String.Empty, String.Empty)

            File.WriteAllText(VFileInfo.FillPath, Textbox1.Text, System.Text.Encoding.GetEncoding(ComboBoxEdit1.EditValue))
            Me.Close()

        Catch ex As Exception
            MessageBoxHelper.Show_(My.Resources.CommonMulLang.Error_Save01.Mu() & ex.Message, MsgBoxStyle.OkOnly, String.Empty, Nothing)
            Mlog.WriteLog(My.Resources.CommonMulLang.Error_savefile, ex, ShowLogType.Normal)

        End Try
    End Sub

    Private Sub WinFormFileCodeScan_FileContent_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Try

            Textbox1.Focus()

            ' The line that holds the match start decides whether scrolling is needed at all.
            Dim VScollTo As Integer = Textbox1.GetLineFromCharIndex(VFileInfo.VStratLocation)

            Dim VMe As Integer = Me.NumberOfVisibleLines
            ' A match inside the first screenful needs no offset, so the view simply goes to the
            ' top.
            If VScollTo > VMe Then
                Dim VDmNewLocation As Double = VMe / 2

                Dim VCharIndex = Textbox1.GetFirstCharIndexFromLine(CInt(VScollTo + VDmNewLocation))
                While VCharIndex = -1
                    VDmNewLocation -= 1
                    VCharIndex = Textbox1.GetFirstCharIndexFromLine(CInt(VScollTo + VDmNewLocation))
                    ' If no target line is found, the search falls back to the match start itself.
                    If VDmNewLocation <= -1 Then
                        VCharIndex = VFileInfo.VStratLocation
                        Exit While
                    End If
                End While
                Textbox1.SelectionStart = VCharIndex
                Textbox1.SelectionLength = 1
                Textbox1.ScrollToCaret()
            Else

                Textbox1.SelectionStart = 0
                Textbox1.ScrollToCaret()
            End If

            ' Selecting after scrolling highlights the match without moving the view again.
            Textbox1.Select(VFileInfo.VStratLocation, VFileInfo.ContentLenght)
        Catch ex As Exception


        End Try


    End Sub


    Private Sub ComboBoxEdit1_Properties_CustomItemDisplayText(sender As Object, e As DevExpress.XtraEditors.CustomItemDisplayTextEventArgs) Handles ComboBoxEdit1.Properties.CustomItemDisplayText

    End Sub
    Public VIsUpdateBind As Boolean

    Private Sub WinFormFileCodeScan_FileContent_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The bound settings are saved on every close, whether or not the file was written.
        VDataBinda.SaveDataBind()
        If VIsUpdateBind Then
            MConfig.SaveConfig()

        End If
    End Sub
End Class
