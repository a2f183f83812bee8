' Shows the signed-in user's account details on a form and offers actions on that account. Every
' value comes from the shared MUser. The form's Load event calls Initial, and Initial calls
' LoadUserInfo to fill the labels. Most link clicks start an external target built from decoded
' text followed by MUser._UserLongToke. Two handlers run asynchronously, one to sign out and one
' to refresh. While they run, VIsAllowClose is cleared so FormClosing cancels any close until the
' awaited call has finished.
Imports MultiLangDll

Public Class BaseUserInfo

    Private Sub PictureEdit2_Click(sender As Object, e As EventArgs) Handles PictureEdit2.Click
        Try
            ' The same pattern is used by each link handler: the decoded text plus the token goes
            ' to Process.Start, and any launch failure is swallowed so the form stays as it is.
            System.Diagnostics.Process.Start($"{StringDecoder.GetText1727()}{MUser._UserLongToke}")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub HyperlinkLabelControl1_Click(sender As Object, e As EventArgs) Handles HyperlinkLabelControl1.Click
        Try
            System.Diagnostics.Process.Start($"{StringDecoder.GetText1730()}{MUser._UserLongToke}")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub HyperlinkLabelControl5_Click(sender As Object, e As EventArgs) Handles HyperlinkLabelControl5.Click
        Try
            System.Diagnostics.Process.Start($"{StringDecoder.GetText1728()}{MUser._UserLongToke}")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub HyperlinkLabelControl7_Click(sender As Object, e As EventArgs) Handles HyperlinkLabelControl7.Click
        Try
            System.Diagnostics.Process.Start($"{StringDecoder.GetText1732()}{MUser._UserLongToke}")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Reads every value from the shared MUser, not from VUser.
    ''' </summary>
    Public Sub LoadUserInfo(ByRef VUser As Client.UserInfo)
        Me.LabelControl7.Text = MUser._ShowName
        LabelControl13.Text = MUser._UserNmae
        ' Negative counts are clamped to zero before the CUInt conversion below, since converting
        ' a negative value to an unsigned type throws an OverflowException; for example, -5 is
        ' stored as 0 and GetCountName receives 0.
        If MUser._UserCharCount < 0 Then MUser._UserCharCount = 0
        LabelControl9.Text = BaseCommon.GetCountName(CInt(CUInt(MUser._UserCharCount))).ToString
        LabelControl11.Text = MUser._UserMoney.ToString
        LabelControl9.ToolTip = $"{MUser._UserCharCount}{StringDecoder.GetText1632().Mu}"
        LabelControl1.Text = $"{MUser._UserUseCharCount}{StringDecoder.GetText1632().Mu}"
        LabelControl10.Text = MUser._UpLongDate.ToString(StringDecoder.GetText877())
        ' The count is also copied to the shared MAllUseThCount for use elsewhere.
        MAllUseThCount = CInt(MUser._UserCharCount)
        ' A VIP type of 0 shows fallback text in dark gray, and any other value shows the type
        ' name in red.
        If MUser._UserVipType <> 0 Then
            LabelControl2.Text = MUser._UserVipTypeName
        Else
            LabelControl2.Text = StringDecoder.GetText1725()
        End If
        If MUser._UserVipType = 0 Then
            LabelControl2.ForeColor = Color.DarkGray
        Else
            LabelControl2.ForeColor = Color.Red
        End If

        ' The head image bytes are decoded from a memory stream and given rounded corners; if
        ' decoding fails, the previous image stays.
        If Not IsNothing(MUser._UserHeadImage_) AndAlso MUser._UserHeadImage_.Length > 0 Then
            Try
                Me.PictureEdit2.Image = QT.Image_.ImageClass.CreateRoundedCorner(Bitmap.FromStream(New IO.MemoryStream(MUser._UserHeadImage_)))
            Catch ex As Exception

            End Try
        Else
            Try
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub LabelControl7_Click(sender As Object, e As EventArgs)
        Try
            System.Diagnostics.Process.Start($"{StringDecoder.GetText1726()}{MUser._UserLongToke}")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' While this is False, FormClosing cancels every close attempt, which keeps the form open
    ''' during an awaited account call.
    ''' </summary>
    Private VIsAllowClose As Boolean = True
    Private Sub BaseUserInfo_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Not VIsAllowClose Then
            e.Cancel = True
        End If
    End Sub
    Sub New()
        InitializeComponent()
        ' The progress panel stays hidden until one of the async actions shows it.
        Me.ProgressPanel1.Visible = False
    End Sub

    Private Sub HyperlinkLabelControl2_Click(sender As Object, e As EventArgs) Handles HyperlinkLabelControl2.Click
        Try
            System.Diagnostics.Process.Start($"{StringDecoder.GetText1729()}{MUser._UserLongToke}")
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' If no user is set, a message is shown and the form closes before LoadUserInfo could
    ''' dereference MUser.
    ''' </summary>
    Public Sub Initial()
        If IsNothing(MUser) Then
            MessageBoxHelper.Show_(StringDecoder.GetText1724().Mu, MsgBoxStyle.OkOnly, String.Empty, Me)
            Me.Close()
            Exit Sub
        End If
        LoadUserInfo(MUser)
    End Sub

    Private Sub BaseUserInfo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Initial()
    End Sub

    Private Sub HyperlinkLabelControl6_Click(sender As Object, e As EventArgs) Handles HyperlinkLabelControl6.Click
        Try
            System.Diagnostics.Process.Start($"{StringDecoder.GetText1731()}{MUser._UserLongToke}")
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Signs out on the server, then clears the local user and refreshes the main form.
    ''' </summary>
    Private Async Sub HyperlinkLabelControl4_Click(sender As Object, e As EventArgs) Handles HyperlinkLabelControl4.Click
        VIsAllowClose = False
        Me.ProgressPanel1.Dock = DockStyle.Fill
        Me.ProgressPanel1.BringToFront()
        Me.ProgressPanel1.Visible = True
        Me.ProgressPanel1.Description = StringDecoder.GetText1700().Mu
        Application.DoEvents()
        Try
            ' Eleven short sleeps, each followed by DoEvents, let the progress panel paint before
            ' the await.
            For i = 0 To 10
                Threading.Thread.Sleep(1)
                Application.DoEvents()
            Next
            Await MClient.UserOutAsync(MUser._UserLongToke)
        Catch ex As Exception
            Mlog.WriteLog(StringDecoder.GetText1701(), ex, Qt.Config.TextLog.ShowLogType.Normal)
        End Try

        ' MUser is cleared even when UserOutAsync threw, because the exception was only logged.
        MUser = Nothing
        MBaseFrom.ShowUserNmae()
        VIsAllowClose = True
        Me.Close()
    End Sub

    Private Async Sub HyperlinkLabelControl3_Click(sender As Object, e As EventArgs) Handles HyperlinkLabelControl3.Click
        VIsAllowClose = False
        Me.ProgressPanel1.Dock = DockStyle.Fill
        Me.ProgressPanel1.BringToFront()
        Me.ProgressPanel1.Visible = True
        Me.ProgressPanel1.Description = StringDecoder.GetText1700().Mu
        Application.DoEvents()
        ' IsGetClient runs on the thread pool with the argument 30; if it returns False, the panel
        ' is hidden, closing is allowed again and the refresh stops.
        Dim VIsGetClient As Boolean = Await Task.Run(Function() BaseClient.IsGetClient(Me, 30))
        If Not VIsGetClient Then
            Me.ProgressPanel1.Dock = DockStyle.Fill
            Me.ProgressPanel1.BringToFront()
            Me.ProgressPanel1.Visible = False
            VIsAllowClose = True
            Exit Sub
        End If

        For i = 0 To 30
            Threading.Thread.Sleep(1)
            Application.DoEvents()
        Next
        Try
        Dim VRet As Client.UserInfo = Await MClient.GetUserInfoAsync(MUser._UserLongToke)
        ' A null result leaves MUser unchanged.
        If Not IsNothing(VRet) Then
            Dim VTmpLong = MUser._UserLongToke
            MUser = VRet
            ' The new object takes the old token, so later calls keep using the same
            ' _UserLongToke.
            MUser._UserLongToke = VTmpLong
            LoadUserInfo(MUser)
            MBaseFrom.ShowUserNmae()
        End If
        Catch ex As Exception
            Mlog.WriteLog(NameOf(HyperlinkLabelControl3_Click), ex, Qt.Config.TextLog.ShowLogType.Normal)
        End Try
        ' Reached on success, on a null result and after a logged exception, so the panel is
        ' always hidden and closing is always re-enabled.
        Me.ProgressPanel1.Dock = DockStyle.Fill
        Me.ProgressPanel1.BringToFront()
        Me.ProgressPanel1.Visible = False
        VIsAllowClose = True
    End Sub
End Class
