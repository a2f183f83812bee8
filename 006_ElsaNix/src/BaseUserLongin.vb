Imports ElsaNix.Qt.Security
Imports ElsaNix.Qt.FileAndFolder
Imports ElsaNix.Qt.String
Imports ElsaNix.Qt.Config
Imports ElsaNix.Client
Imports MultiLangDll


''' <summary>
''' Runs the login window: loading fills the inputs from MSystemConfig, the two check boxes write
''' their state back through SaveCheck, and the login button drives the whole sign-in sequence. The
''' sequence checks that the server can be reached, stops the application if the server is in
''' maintenance, and sends the user name with an MD5 hash of the password. On success it saves the
''' settings, hides this form, shows BaseUserInfo modally and then closes. VIsAllowClose links the
''' login button handler and FormClosing, so the window cannot be closed while a login is running.
''' </summary>
Public Class BaseUserLongin

    ''' <summary>
    ''' Centres the progress panel once, using the client size known at construction. For a 400x300
    ''' client: x = (400-258)/2 = 71, and y = CInt(99.5) = 100 (rounded to even), then 10 is
    ''' subtracted, giving (71, 90).
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ProgressPanel1.Parent = Me
        ProgressPanel1.Visible = False
        ProgressPanel1.Size = New System.Drawing.Size(258, 101)
        Dim panelX As Integer = CInt((ClientSize.Width - ProgressPanel1.Width) / 2)
        Dim panelY As Integer = CInt((ClientSize.Height - ProgressPanel1.Height) / 2)
        ProgressPanel1.Location = New System.Drawing.Point(panelX, panelY - 10)
    End Sub

#Region "初始化界面"
    ''' <summary>
    ''' While this is True, the check box handlers only update Enabled states and skip SaveCheck, so
    ''' loading the values does not save them again.
    ''' </summary>
    Public vInitial As Boolean = False
    Public Sub InitialInfo()
        Try


            '初始值
            TextEdit1.Text = MSystemConfig.UserName
            ' The stored password is filled in only when saving passwords is enabled.
            If MSystemConfig.UserSavePassword = True Then
                TextEdit2.Text = MSystemConfig.UserPassword
            End If
            vInitial = True
            CheckEdit1.Checked = MSystemConfig.UserAutoLong
            CheckEdit2.Checked = MSystemConfig.UserSavePassword
            ' Called directly because assigning Checked fires no CheckedChanged event when the
            ' value does not change, and CheckEdit1's Enabled state must still match CheckEdit2.
            CheckEdit2_CheckedChanged(Nothing, Nothing)
            vInitial = False
            ' Clears the selection and puts the caret after the prefilled password.
            TextEdit2.DeselectAll()
            TextEdit2.SelectionStart = TextEdit2.Text.Length

        Catch ex As Exception
            Mlog.WriteLog("BaseUserLogin-InitialInfo", ex, TextLog.ShowLogType.Normal)
        End Try

    End Sub

#End Region
    ''' <summary>
    ''' Set to False during a login attempt so FormClosing cancels any close request.
    ''' </summary>
    Private VIsAllowClose As Boolean = True
    Private Sub Base_FormClosing(ByVal sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If VIsAllowClose = False Then
            e.Cancel = True
        End If
    End Sub

    Private Sub VRegister_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' With a remembered user name, focus goes straight to the password box.
        If String.IsNullOrWhiteSpace(TextEdit1.Text) = False Then
            TextEdit2.Focus()
        End If
    End Sub
    ''' <summary>
    ''' 圆角函数
    ''' </summary>
    ''' <param name="control"></param>
    ''' <param name="radius"></param>
    Private Sub SetControlRoundedCorners(ByVal control As Control, ByVal radius As Integer)
        Try


            ' Each arc is drawn in a radius-by-radius box, so the visible corner radius is half
            ' the value passed. With 15 the arcs fit 15x15 boxes, traced clockwise from the
            ' top-left corner.
            Dim path As New Drawing2D.GraphicsPath()
            Dim rect As New Rectangle(0, 0, control.Width, control.Height)

            path.AddArc(rect.X, rect.Y, radius, radius, 180, 90)
            path.AddArc(rect.Right - radius, rect.Y, radius, radius, 270, 90)
            path.AddArc(rect.Right - radius, rect.Bottom - radius, radius, radius, 0, 90)
            path.AddArc(rect.X, rect.Bottom - radius, radius, radius, 90, 90)
            path.CloseFigure()

            ' The previous region is disposed only after the new one is assigned, so the control
            ' always has a valid region.
            Dim oldRegion As Region = control.Region
            control.Region = New Region(path)
            path.Dispose()
            If oldRegion IsNot Nothing Then oldRegion.Dispose()
        Catch ex As Exception
            Mlog.WriteLog("BaseUserLogin-SetControlRoundedCorners", ex, TextLog.ShowLogType.Normal)
        End Try

    End Sub
    Private Sub CheckEdit1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckEdit1.CheckedChanged
        Try


            ' Changes made by InitialInfo are not saved.
            If vInitial Then Exit Sub
            SaveCheck()
        Catch

        End Try

    End Sub
    ''' <summary>
    ''' The clipping region depends on the size, so it is rebuilt on every resize.
    ''' </summary>
    Private Sub ProgressPanel1_Resize(sender As Object, e As EventArgs) Handles ProgressPanel1.Resize
        SetControlRoundedCorners(ProgressPanel1, 15)
    End Sub
    ''' <summary>
    ''' Writes both check box states and saves the configuration immediately.
    ''' </summary>
    Public Sub SaveCheck()
        Try


            MSystemConfig.UserSavePassword = CheckEdit2.Checked
            MSystemConfig.UserAutoLong = CheckEdit1.Checked
            MSystemConfig.Save()
        Catch ex As Exception
            Mlog.WriteLog("BaseLongin-SaveCheck", ex, TextLog.ShowLogType.Normal)
        End Try

    End Sub
    Private Sub HyperlinkLabelControl1_Click(sender As Object, e As EventArgs) Handles HyperlinkLabelControl1.Click
        Try


            ' Opens the link with the shell's default handler. Any failure is ignored.
            System.Diagnostics.Process.Start("https://code.example/project/bugs.git")
        Catch
        End Try

    End Sub
    Private Sub CheckEdit2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckEdit2.CheckedChanged
        Try


            ' Auto-login can only be selected while saving the password is on. This runs before
            ' the vInitial check, so it also applies during loading.
            If CheckEdit2.Checked Then
                CheckEdit1.Enabled = True
            Else
                CheckEdit1.Enabled = False
            End If
            If vInitial Then Exit Sub
            SaveCheck()
        Catch ex As Exception
            Mlog.WriteLog("BaseUserLongin-CheckEdit2_CheckChanged", ex, TextLog.ShowLogType.Normal)
        End Try

    End Sub
    Private Sub VRegister_Load(sender As Object, e As EventArgs) Handles Me.Load
        InitialInfo()
    End Sub
    Private Async Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Try
            ' Both fields must hold non-blank text before any network call is made.
            If String.IsNullOrWhiteSpace(TextEdit1.Text) OrElse String.IsNullOrWhiteSpace(TextEdit2.Text) Then
                MessageBoxHelper.Show_(StringDecoder.LoginInputEmptyText().Mu(), vbOKOnly, String.Empty, Me)
                Exit Sub
            End If

            ' Hides the inputs, blocks closing, and pumps messages so the progress panel paints
            ' before the first await.
            Panel1.Visible = False
            VIsAllowClose = False
            ProgressPanel1.BringToFront()
            ProgressPanel1.Visible = True
            Application.DoEvents()

            ' 创建一个CancellationTokenSource对象
            Dim cts As New Threading.CancellationTokenSource()

            ' 设置超时时间为5000毫秒（即5秒）
            cts.CancelAfter(5000)

            Dim serverStateCheckResult As Boolean = False
            ' The reachability check runs on the thread pool so the form stays responsive. A False
            ' result puts the form back to input mode.
            serverStateCheckResult = Await Task.Run(Function() BaseClient.IsGetClient(Nothing, 5))

            If serverStateCheckResult = False Then

                Panel1.Visible = True
                VIsAllowClose = True
                ProgressPanel1.Visible = False
                MessageBoxHelper.Show_(StringDecoder.DecodedText098().Mu(), vbOKOnly, String.Empty, Me)
                Exit Sub
            End If

            ' 使用异步操作，在独立线程上判断服务器的状态
            Dim serverStateResult As Boolean = Await MClient.ServerIsmaintainStateAsync()
            ' When maintenance is reported, End terminates the whole application after the message
            ' is closed.
            If serverStateResult = True Then
                MessageBoxHelper.Show_(StringDecoder.DecodedText049().Mu(), vbOKOnly, String.Empty, Me)
                End
            End If

            ' 如果服务器状态检查完成且成功，则继续进行以下内容  
            Try

                '检查是否完成登录
                Dim UserLSR As UserInfo = Await MClient.UserLongAsync(TextEdit1.Text, Md5Hasher.GetMd5(TextEdit2.Text, 32), String.Empty)
                ' The password is sent as a 32-character MD5 hash. Each failure result only shows
                ' a message and then falls through to the UI restore below. A result not listed
                ' here shows nothing.
                Select Case UserLSR.Result
                    Case ReturnResultEnum.UserNoExist
                        MessageBoxHelper.Show_(StringDecoder.UserNotExistText().Mu(), vbOKOnly, String.Empty, Me)

                    Case ReturnResultEnum.UserPasswordError
                        MessageBoxHelper.Show_(StringDecoder.UserPasswordErrorText().Mu(), vbOKOnly, String.Empty, Me)
                    Case ReturnResultEnum.UserNoAllowLogin
                        MessageBoxHelper.Show_(StringDecoder.UserNotAllowedText().Mu(), vbOKOnly, String.Empty, Me)

                    Case ReturnResultEnum.UserTokeFail
                        MessageBoxHelper.Show_(StringDecoder.DecodedText054().Mu(), vbOKOnly, String.Empty, Me)

                    Case ReturnResultEnum.Souceed
                        '登录成功
                        '登录成功保存帐号信息

                        MUser = UserLSR
                        MSystemConfig.UserName = Me.TextEdit1.Text
                        ' The plain password is kept only when saving is checked. Otherwise it is
                        ' cleared.
                        MSystemConfig.UserPassword = If(Me.CheckEdit2.Checked, Me.TextEdit2.Text, String.Empty)
                        MSystemConfig.UserSavePassword = Me.CheckEdit2.Checked
                        MSystemConfig.UserAutoLong = Me.CheckEdit1.Checked
                        MSystemConfig.Save()

                        '记录本机信息于服务器
                        If MUser._LoginInfoId > -1 Then
                            ' Machine information is recorded only when the server returned a
                            ' login record id of 0 or more.
                            QT.Computer.Computer_info.GetPcBaseInfoTr()
                        End If

                        ' This form is hidden, not closed, while BaseUserInfo runs modally, owned
                        ' by MBaseFrom. The code continues only after that dialog closes.
                        Me.Visible = False
                        MBaseFrom.ShowUserNmae()

                        '弹出办公桌面
                        Dim TUserInfo As New BaseUserInfo
                        TUserInfo.ShowDialog(MBaseFrom)

                        ProgressPanel1.Visible = False
                        BaseUserMessageShow.UserMessageShow()
                        ' Closing must be allowed before Close, or FormClosing would cancel it.
                        VIsAllowClose = True
                        Me.Close()
                End Select


            Catch ex As Exception
                Mlog.WriteLog("UserLogin-PictureEdit2", ex, TextLog.ShowLogType.Normal)
            End Try
            ' Reached after a failed login result or an exception in the inner block, and returns
            ' the form to input mode.
            Panel1.Visible = True
            VIsAllowClose = True
            ProgressPanel1.Visible = False
        Catch ex As Exception
            Mlog.WriteLog("Base-SimpleButton1", ex, TextLog.ShowLogType.Normal)
        End Try

    End Sub

    ''' <summary>
    ''' 弹出系统图片
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub HyperlinkLabelControl2_Click(sender As Object, e As EventArgs) Handles HyperlinkLabelControl2.Click
        Try
            ' Opens the image link. Any failure is ignored.
            System.Diagnostics.Process.Start("https://code.example/project/tree/main/Image/SoftInfo")
        Catch ex As Exception

        End Try

    End Sub
End Class
