' Shows a running, color-coded text log inside an accordion panel, with a progress panel that
' repeats the latest entry. vOpertionInofEvent builds each entry, numbers it with a row counter
' and trims the oldest text when the box would overflow. ShowExpAanded grows or shrinks the window
' by the remembered container height, and the expand handler calls it unless the form is
' maximized. Menu handlers copy, select all, or save the log as UTF-8. Loading registers the form
' in ElsaNix.Module1.MForm, and closing in MinShow mode ends the process.
Imports System.Text
Imports MultiLangDll

Public Class BaseShowInfoDetails

    Private Sub AccordionControlElement2_Click(sender As Object, e As EventArgs) Handles AccordionControlElement2.Click

    End Sub

    Private Sub 保存到文件ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 保存到文件ToolStripMenuItem.Click
        Try
            Dim MSfileDialog = New SaveFileDialog
            MSfileDialog.FileName = Now.ToString(Qt.Comm.HSTime2Time(Qt.Comm.FormatType.ShortDashTime))
            MSfileDialog.Filter = "文本文件(*.txt)".Mu + "|*.txt"
            Dim result = MSfileDialog.ShowDialog()
            ' Cancelling the dialog writes nothing.
            If result <> DialogResult.OK Then
                Return
            End If
            System.IO.File.WriteAllText(MSfileDialog.FileName, RichTextBox1.Text, Encoding.UTF8)
        Catch ex As Exception
            ' Failures from the dialog or the write are reported in a message box instead of being
            ' thrown to the caller.
            MessageBoxHelper.Show_("提示信息：".Mu + ex.Message, MsgBoxStyle.OkCancel, String.Empty, Me)
        End Try
    End Sub

    Public Sub New()
        Application.EnableVisualStyles()
        InitializeComponent()
        ' Moving the text box into the second content container makes it fill that element's
        ' expanded area.
        RichTextBox1.Parent = Me.AccordionContentContainer2
        RichTextBox1.Dock = DockStyle.Fill
        RichTextBox1.Font = New System.Drawing.Font(Qt.Comm.PilotCE, 9)
        Me.ProgressPanel1.Appearance.Font = New System.Drawing.Font(Qt.Comm.PilotCE, 8.7!)
        ' Sizes the content container at once instead of waiting for the first Resize event.
        AccordionControl1_Resize(Nothing, Nothing)
    End Sub

    Private Sub ProcessShowDetails_Resize(sender As Object, e As EventArgs) Handles Me.Resize
    End Sub

    Private Sub AccordionControl1_ExpandStateChanged(sender As Object, e As DevExpress.XtraBars.Navigation.ExpandStateChangedEventArgs) Handles AccordionControl1.ExpandStateChanged
        ' When maximized, a collapse is undone by re-expanding, so the window size never changes
        ' there.
        If Not Me.WindowState = FormWindowState.Maximized Then
            ShowExpAanded(e.Element.Expanded)
        Else
            If Not e.Element.Expanded Then
                e.Element.Expanded = True
            End If
        End If
    End Sub

    Private Sub AccordionControl1_HasContentContainer(sender As Object, e As DevExpress.XtraBars.Navigation.HasContentContainerEventArgs)
        Debug.WriteLine(CStr(e.HasContentContainer))
    End Sub

    ''' <summary>
    ''' Container height captured at the last collapse. It stays 0 until the first collapse, so
    ''' expanding before then leaves the size unchanged.
    ''' </summary>
    Private VHeight As Integer = 0
    Public Sub ShowExpAanded(IsExpand As Boolean)
        If IsExpand = False Then
            VHeight = Me.AccordionContentContainer2.Height
        End If
        If IsExpand = True Then
            Me.AccordionControlElement2.Expanded = True
            Me.Size = New System.Drawing.Size(Me.Size.Width, Me.Size.Height + VHeight)
            ' Half the height shift moves the top edge, keeping the window centered vertically.
            ' For example, with VHeight 300 and Y 200, the new Y is 50.
            Me.Location = New Point(Me.Location.X, CInt(Me.Location.Y - VHeight / 2))
        Else
            Me.AccordionControlElement2.Expanded = False
            Me.Size = New System.Drawing.Size(Me.Size.Width, Me.Size.Height - VHeight)
            Me.Location = New Point(Me.Location.X, CInt(Me.Location.Y + VHeight / 2))
        End If
    End Sub
    Private Sub ProcessShowDetails_MaximumSizeChanged(sender As Object, e As EventArgs) Handles Me.MaximumSizeChanged
        Me.ShowExpAanded(True)
    End Sub

    Private VRowIindex As Integer = 0


    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Show()
        ElsaNix.Module1.MForm = Me
    End Sub

    Private Sub BaseShowInfoDetails_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' End stops the whole application, not only this form.
        If MRunMode = RunMode.MinShow Then
            End
        End If
    End Sub

    Sub HiddHead()
        Me.PanelControl1.Visible = False
        Me.AccordionControlElement2.HeaderVisible = False
        ' The container takes over the hidden header's height so the content fills the freed
        ' space.
        Me.AccordionContentContainer2.Height = Me.AccordionContentContainer2.Height + Me.AccordionControlElement2.Height
        If Me.AccordionControlElement2.Expanded = False Then
            Me.AccordionControlElement2.Expanded = True
        End If
    End Sub


    Private Sub 全选ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 全选ToolStripMenuItem.Click
        RichTextBox1.SelectAll()
    End Sub
    Private Sub AccordionControl1_Resize(sender As Object, e As EventArgs) Handles AccordionControl1.Resize
        ' The height is the accordion height minus the element header minus a fixed 27. For
        ' example, 400 - 30 - 27 gives 343.
        Me.AccordionContentContainer2.Size = New System.Drawing.Size(Me.AccordionContentContainer2.Size.Width, Me.AccordionControl1.Size.Height - Me.AccordionControlElement2.Height - 27)
    End Sub

    Private Sub 复制ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 复制ToolStripMenuItem.Click
        ' Without a selection the clipboard is left untouched.
        If Me.RichTextBox1.SelectionLength > 0 Then
            My.Computer.Clipboard.Clear()
            My.Computer.Clipboard.SetText(Me.RichTextBox1.SelectedText)
        End If
    End Sub

    ''' <summary>
    ''' Each non-blank part is joined with a leading "-". A key "A", a value "B" and a blank
    ''' attribute give "-A-B".
    ''' </summary>
    Public Sub vOpertionInofEvent(OpertionToke As NetConfig.InfoType, Vkey As String, Vvalue As String, Attr As String, vOther() As String)
        Dim rStr As String = String.Empty
        If Not String.IsNullOrWhiteSpace(Vkey) Then
            rStr = rStr & "-" & Vkey
        End If
        If Not String.IsNullOrWhiteSpace(Vvalue) Then
            rStr = rStr & "-" & Vvalue
        End If
        If Not String.IsNullOrWhiteSpace(Attr) Then
            rStr = rStr & "-" & Attr
        End If
        ' Line breaks are removed from the header part only. Each vOther line is kept and followed
        ' by a CRLF.
        rStr = rStr.Replace(vbCrLf, String.Empty)
        If Not IsNothing(vOther) Then
            If vOther.Count > 0 Then
                rStr = rStr & vbCrLf
            End If
            For Each itItem As String In vOther
                rStr = rStr & itItem & vbCrLf
            Next
        End If
        ' Whitespace-only entries are dropped before the row counter advances.
        If String.IsNullOrWhiteSpace(rStr) Then
            If String.IsNullOrWhiteSpace(rStr.Replace(vbCrLf, String.Empty)) Then
                Exit Sub
            End If
        End If
        rStr = VRowIindex.ToString() & rStr
        ' The description shows the text after the first "-". For example, "7-A-B" shows "A-B".
        ' With no key, value or attribute, IndexOf returns -1, so the whole string, number
        ' included, is shown.
        Dim rIndex As Integer = rStr.IndexOf("-") + 1
        ProgressPanel1.Description = rStr.Substring(rIndex, rStr.Length - rIndex)
        ' Deletes from the start a span equal to the entry length plus 4, which covers the "( "
        ' prefix and the CRLF added below.
        If RichTextBox1.TextLength + rStr.Length > RichTextBox1.MaxLength Then
            RichTextBox1.SelectionStart = 0
            RichTextBox1.SelectionLength = rStr.Length + 4
            RichTextBox1.SelectedText = String.Empty
        End If
        VRowIindex += 1
        ' Adding 2 skips the "( " prefix, so only the entry text gets colored.
        Dim VStart As Integer = RichTextBox1.TextLength + 2
        RichTextBox1.AppendText("( " & rStr)
        Dim VEnd As Integer = RichTextBox1.TextLength
        RichTextBox1.AppendText(vbCrLf)
        RichTextBox1.SelectionStart = VStart '选中换行的前方一个字符
        RichTextBox1.SelectionLength = VEnd - VStart
        ' The color is chosen by the suffix of the enum name. Alarm, Trace and any unmatched type
        ' are gray.
        If OpertionToke.ToString().EndsWith("Alarm") Then
            RichTextBox1.SelectionColor = Color.Gray
        ElseIf OpertionToke.ToString().EndsWith("Trace") Then
            RichTextBox1.SelectionColor = Color.Gray
        ElseIf OpertionToke.ToString().EndsWith("Info") Then
            RichTextBox1.SelectionColor = ColorTranslator.FromHtml("#339933")
        ElseIf OpertionToke.ToString().EndsWith("Warn") Then
            RichTextBox1.SelectionColor = Color.DarkRed
        ElseIf OpertionToke.ToString().EndsWith("Error") Then
            RichTextBox1.SelectionColor = Color.Red
        Else
            RichTextBox1.SelectionColor = Color.Gray
        End If
        RichTextBox1.SelectionStart = RichTextBox1.TextLength
        RichTextBox1.SelectionLength = 0
        RichTextBox1.ScrollToCaret()
        ' DoEvents lets the form repaint between entries while the caller keeps logging.
        Application.DoEvents()
    End Sub

End Class
