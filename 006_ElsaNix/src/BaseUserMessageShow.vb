' Shows a server-supplied user message as a clickable image popup on its own STA thread.
' UserMessageShow only starts MessageHandler and returns at once. MessageHandler fetches the
' message for the current user token, downloads its image, builds a topmost tool window, waits the
' message's delay, and shows the window modally. FormLoad places the window, a click on the image
' opens its link and closes the window, and FormClosed reports the message Id, taken from the
' form's Tag, as shown. Failures are swallowed without any notice to the user.
Imports System.IO
Imports DevExpress.XtraEditors

Public Class BaseUserMessageShow

    Public Shared Sub UserMessageShow()
        Dim Th As New Threading.Thread(AddressOf MessageHandler)
        ' WinForms dialogs need a single-threaded apartment, so this must be set before Start.
        Th.SetApartmentState(Threading.ApartmentState.STA)
        Th.Start()
    End Sub

    Private Shared Sub MessageHandler()
        Dim VForm As XtraForm = Nothing
        Dim webClient As System.Net.WebClient = Nothing
        Dim VStream As MemoryStream = Nothing
        Dim VImage As Image = Nothing
        Try
            If IsNothing(MUser) OrElse IsNothing(MClient) Then Exit Sub
            Dim VUserMesage As Client.UserMesage = MClient.GetUserMessage(MUser._UserLongToke)
            If IsNothing(VUserMesage) Then Exit Sub
            VForm = New XtraForm() With {
                .TopMost = True,
                .Padding = New Padding(0),
                .Text = VUserMesage._ShowTitle,
                .FormBorderStyle = FormBorderStyle.FixedToolWindow,
                .Icon = MBaseFrom.Icon,
                .MaximizeBox = False,
                .MinimizeBox = False,
                .Tag = VUserMesage,
                .ShowInTaskbar = False
            }

            ' 从HTTP地址获取图片
            webClient = New System.Net.WebClient()
            ' If the download or image decoding throws, no form is shown, FormClosed never runs,
            ' and the message is not reported as shown.
            Dim imageBytes As Byte() = webClient.DownloadData(VUserMesage._HttpImgUrl)
            VStream = New MemoryStream(imageBytes)
            VImage = Image.FromStream(VStream)

            ' 创建一个控件来显示图片，这里使用PictureBox控件
            VForm.LookAndFeel.SkinName = CStr(MSkinSet.GetSetSkinName())
            VForm.LookAndFeel.UseDefaultLookAndFeel = False
            Dim VPictureBox As New PictureBox()
            VForm.Controls.Add(VPictureBox)
            VPictureBox.Image = VImage
            ' The picture box takes the image's pixel size, which AutoSize on the form then grows
            ' to fit.
            VPictureBox.Size = New Size(VImage.Width, VImage.Height)
            VPictureBox.Location = New Point(0, 0) ' 设置PictureBox的位置

            VPictureBox.Tag = VUserMesage._HttpLinkUrl '添加网址链接
            VPictureBox.Cursor = Cursors.Hand
            AddHandler VPictureBox.Click, AddressOf ImageClickHandler

            ' A custom size can be smaller than the image, in which case part of the picture is
            ' cut off.
            If VUserMesage._CustShowSize Then
                VForm.Size = New Size(VUserMesage._CusWidth, VUserMesage._CusHeight)
            Else
                VForm.AutoSize = True
            End If

            ' The delay is in milliseconds and blocks only this background thread.
            Threading.Thread.Sleep(VUserMesage._DeyShow)
            AddHandler VForm.Load, AddressOf FormLoad
            AddHandler VForm.FormClosed, AddressOf FormClosed
            ' ShowDialog runs this thread's message loop until the window closes; only then does
            ' the Finally dispose the form, image, stream and client.
            VForm.ShowDialog()
        Catch ex As Exception

        Finally
            If VForm IsNot Nothing Then VForm.Dispose()
            If VImage IsNot Nothing Then VImage.Dispose()
            If VStream IsNot Nothing Then VStream.Dispose()
            If webClient IsNot Nothing Then webClient.Dispose()
        End Try

    End Sub

    Private Shared Sub FormClosed(ByVal sender As Object, e As FormClosedEventArgs)
        Try
            Dim VForm As XtraForm = CType(sender, XtraForm)
            Dim VUserMesage As Client.UserMesage = CType(VForm.Tag, Client.UserMesage)
            MClient.GetUserMessageShowSucceed(MUser._UserLongToke, VUserMesage._Id)
        Catch ex As Exception

        End Try

    End Sub

    Private Shared Sub ImageClickHandler(ByVal sender As Object, e As EventArgs)
        Try
            Dim VPictureBox As Control = CType(sender, Control)
            Dim VLinkUri As Uri = Nothing
            ' Relative links and links that are not http or https are not opened, but the window
            ' is still closed.
            If Uri.TryCreate(CStr(VPictureBox.Tag), UriKind.Absolute, VLinkUri) AndAlso
                (VLinkUri.Scheme = Uri.UriSchemeHttp OrElse VLinkUri.Scheme = Uri.UriSchemeHttps) Then
                Process.Start(VLinkUri.AbsoluteUri)
            End If
            ' Parent is the form itself, because the picture box was added directly to the form's
            ' Controls.
            Dim VForm As XtraForm = CType(VPictureBox.Parent, XtraForm)
            VForm.Close()
        Catch ex As Exception

        End Try

    End Sub

    Private Shared Sub FormLoad(ByVal sender As Object, e As EventArgs)
        Try
            Dim VForm As XtraForm = CType(sender, XtraForm)
            Dim VUserMesage As Client.UserMesage = CType(VForm.Tag, Client.UserMesage)
            Select Case VUserMesage._ShowLocation
                Case 0 ' 显示在右下角
                    ' The window is placed 2 pixels in from the working area's edges. For example,
                    ' a width of 1920 and a form width of 400 give X = 1518.
                    VForm.Location = New Point(My.Computer.Screen.WorkingArea.Width - VForm.Size.Width - 2, My.Computer.Screen.WorkingArea.Height - VForm.Size.Height - 2)
                Case 1 ' 屏幕中间
                    VForm.StartPosition = FormStartPosition.CenterScreen
            End Select
        Catch ex As Exception

        End Try

    End Sub

End Class
