Imports MultiLangDll

''' <summary>
''' 对比源文件与其备份：左右显示两份内容（按备份记录的代码页读取，未记录时自动识别），
''' 并给出不同行的数量及第一处不同的行号。
''' </summary>
Public Class WinFormFileBakCom
    Public Sub New(VSouPath As String, VBakPath As String, VObject As FileBak.FileBakData)
        InitializeComponent()
        Me.Text = "备份对比".Mu()
        SimpleButton1.Text = "关闭".Mu()
        LabelControl1.Text = "源文件:".Mu() & VSouPath
        LabelControl2.Text = "备份文件:".Mu() & VBakPath
        Try
            Dim VSou = ReadText(VSouPath, If(VObject Is Nothing, String.Empty, VObject.SoucesFileEncoding))
            Dim VBak = ReadText(VBakPath, If(VObject Is Nothing, String.Empty, VObject.BakFileEncoding))
            MemoEdit1.Text = VSou
            MemoEdit2.Text = VBak
            Dim VSouLines = VSou.Split({vbCrLf, vbLf}, StringSplitOptions.None)
            Dim VBakLines = VBak.Split({vbCrLf, vbLf}, StringSplitOptions.None)
            Dim VDiffCount As Integer = 0, VFirst As Integer = -1
            For i As Integer = 0 To Math.Max(VSouLines.Length, VBakLines.Length) - 1
                Dim a = If(i < VSouLines.Length, VSouLines(i), Nothing)
                Dim b = If(i < VBakLines.Length, VBakLines(i), Nothing)
                If a <> b Then
                    VDiffCount += 1
                    If VFirst < 0 Then VFirst = i + 1
                End If
            Next
            If VDiffCount = 0 Then
                LabelControl3.Text = "对比完成，该备份文件与源文件一致".Mu()
            Else
                LabelControl3.Text = "不同行数:".Mu() & VDiffCount.ToString & ", " & "第一处不同行:".Mu() & VFirst.ToString
            End If
        Catch ex As Exception
            Mlog.WriteLog("WinFormFileBakCom", ex, Qt.Config.TextLog.ShowLogType.Normal)
            LabelControl3.Text = ex.Message
        End Try
    End Sub

    Private Shared Function ReadText(VPath As String, VEncoding As String) As String
        If Not Integer.TryParse(VEncoding, 0) Then Return IO.File.ReadAllText(VPath)
        Return IO.File.ReadAllText(VPath, System.Text.Encoding.GetEncoding(CInt(VEncoding)))
    End Function

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Me.Close()
    End Sub
End Class
