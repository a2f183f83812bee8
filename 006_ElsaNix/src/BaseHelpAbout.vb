''' <summary>
''' Shows an about dialog whose title label is built when it loads, and whose hyperlink labels and
''' picture controls each launch a target string taken from StringDecoder when clicked. Every click
''' handler follows the same pattern, and each swallows launch errors, so a failed launch leaves the
''' dialog open with no message.
''' </summary>
Public Class BaseHelpAbout

    Private Sub About_Load_1(sender As Object, e As EventArgs) Handles Me.Load
        ' The title is a plain concatenation of MTitle, a decoded string and MVersion, so any
        ' spacing or punctuation between them must come from those values.
        LabelControl1.Text = MTitle & StringDecoder.DecodedText156() & MVersion
    End Sub

    Private Sub HyperlinkLabelControl2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HyperlinkLabelControl2.Click
        Try
            ' Process.Start is given the decoded string, and the empty Catch discards any failure
            ' to start it.
            Process.Start(StringDecoder.DecodeText036())
        Catch ex As Exception

        End Try
    End Sub

    Private Sub PictureEdit5_Click(sender As Object, e As EventArgs) Handles PictureEdit5.Click
        Try
            ' Only the StringDecoder member differs between handlers, so changing a click's target
            ' means changing that member.
            Process.Start(StringDecoder.PictureEdit5Link())
        Catch ex As Exception
        End Try
    End Sub

    Private Sub PictureEdit8_Click(sender As Object, e As EventArgs) Handles PictureEdit8.Click
        Try
            Process.Start(StringDecoder.DecodeText127())
        Catch ex As Exception
        End Try
    End Sub

    Private Sub PictureEdit4_Click(sender As Object, e As EventArgs) Handles PictureEdit4.Click
        Try
            Process.Start(StringDecoder.DecodedText029())
        Catch ex As Exception
        End Try
    End Sub

    Private Sub PictureEdit6_Click(sender As Object, e As EventArgs) Handles PictureEdit6.Click
        Try
            Process.Start(StringDecoder.PictureEdit6Link())
        Catch ex As Exception
        End Try
    End Sub

    Private Sub HyperlinkLabelControl1_Click(sender As Object, e As EventArgs) Handles HyperlinkLabelControl1.Click
        Try
            Process.Start(StringDecoder.HyperlinkLabelControl1Link())
        Catch ex As Exception
        End Try
    End Sub

    Private Sub PictureEdit2_Click(sender As Object, e As EventArgs) Handles PictureEdit2.Click
        Try
            Process.Start(StringDecoder.PictureEdit2Link())
        Catch ex As Exception
        End Try
    End Sub

    Private Sub PictureEdit7_Click(sender As Object, e As EventArgs) Handles PictureEdit7.Click
        Try
            Process.Start(StringDecoder.DecodedText168())
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' InitializeComponent must run here so the designer's controls exist before Load and the
    ''' Handles-bound click events can fire.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
