Public Class BaseMinRunShow
    Private VRowIindex As Integer = 0
    ''' <summary>
    ''' 在线程显示所需的信息
    ''' </summary>
    ''' <param name="OpertionToke">操作结果</param>
    ''' <param name="Vkey">键</param>
    ''' <param name="Vvalue">值</param>
    ''' <param name="Attr">相关属性</param>
    ''' <param name="vOther">附加文本</param>
    ''' <remarks></remarks>
    Public Overloads Sub Show_(ByVal OpertionToke As NetConfig.InfoType, ByVal Vkey As String, ByVal Vvalue As String, ByVal Attr As String, ByVal vOther() As String)
        Dim buf As String = String.Empty

        ' Each non-blank part gets SpliteText in front; blank parts are skipped.
        If Not (String.IsNullOrWhiteSpace(Vkey)) Then
            buf &= SpliteText
            buf = buf & Vkey
        End If
        If Not (String.IsNullOrWhiteSpace(Vvalue)) Then
            buf &= SpliteText
            buf = buf & Vvalue
        End If
        If Not (String.IsNullOrWhiteSpace(Attr)) Then
            buf &= SpliteText
            buf = buf & Attr
        End If
        ' Line feeds are removed from key, value and attribute only, keeping them on one row;
        ' vOther entries follow, each ending in a line feed.
        buf = buf.Replace(vbLf, String.Empty)
        If Not IsNothing(vOther) Then
            If vOther.Count > 0 Then
                buf = buf & vbLf
            End If
            For Each iOtherStr As String In vOther
                buf = String.Concat(buf, iOtherStr, vbLf)
            Next
        End If
        ' Nothing to show: return without writing or advancing the row number.
        If String.IsNullOrWhiteSpace(buf) AndAlso String.IsNullOrWhiteSpace(buf.Replace(vbLf, String.Empty)) Then
            Exit Sub
        End If
        ' With row 3 and key "A", the line shown is "[3" & SpliteText & "A".
        buf = VRowIindex.ToString & buf

        If (RichTextBox1.TextLength + buf.Length) > (RichTextBox1.MaxLength) Then
            RichTextBox1.SelectionStart = buf.Length
            RichTextBox1.SelectionLength = buf.Length
            RichTextBox1.SelectedText = String.Empty

        End If
        VRowIindex += 1
        RichTextBox1.AppendText(String.Concat("[", buf, vbLf))
        ' Select buf alone: for a 10-character buf, 12 characters were appended, so skipping "["
        ' the selection starts 11 from the end.
        RichTextBox1.SelectionStart = RichTextBox1.TextLength - buf.Length - 1
        RichTextBox1.SelectionLength = buf.Length

        ' Colour follows the suffix of the InfoType member name; renaming a member changes its
        ' colour, and unmatched names are gray.
        If OpertionToke.ToString.EndsWith("_Warning") Then
            RichTextBox1.SelectionColor = Color.Gray
        ElseIf OpertionToke.ToString.EndsWith("_Remarked") Then
            RichTextBox1.SelectionColor = Color.Gray
        ElseIf OpertionToke.ToString.EndsWith("_Info") Then
            RichTextBox1.SelectionColor = System.Drawing.ColorTranslator.FromHtml("#008080")
        ElseIf OpertionToke.ToString.EndsWith("_Error") Then
            RichTextBox1.SelectionColor = Color.DarkRed
        ElseIf OpertionToke.ToString.EndsWith("_OK") Then
            RichTextBox1.SelectionColor = Color.Red
        Else
            RichTextBox1.SelectionColor = Color.Gray
        End If
        ' Collapse the selection at the end and scroll so the newest row is in view.
        RichTextBox1.SelectionStart = RichTextBox1.TextLength
        RichTextBox1.SelectionLength = 0
        RichTextBox1.ScrollToCaret()
        ' Repaints while the UI thread is busy, and may run other handlers, including Show_,
        ' before returning.
        System.Windows.Forms.Application.DoEvents()
    End Sub
    ''' <summary>
    '''  在线程显示所需的信息
    ''' </summary>
    ''' <param name="OpertionToke">操作结果</param>
    ''' <param name="Vkey">键</param>
    ''' <param name="Vvalue">值</param>
    ''' <remarks></remarks>
    Public Overloads Sub Show_(ByVal OpertionToke As NetConfig.InfoType, ByVal Vkey As String, ByVal Vvalue As String)
        Me.Show_(OpertionToke, Vkey, Vvalue, String.Empty, Nothing)
    End Sub
    ''' <summary>
    ''' 在线程显示所需的信息
    ''' </summary>
    ''' <param name="OpertionToke">操作结果</param>
    ''' <param name="vOther">附加文本</param>
    ''' <remarks></remarks>
    Public Overloads Sub Show_(ByVal OpertionToke As NetConfig.InfoType, ByVal vOther() As String)
        Me.Show_(OpertionToke, String.Empty, String.Empty, String.Empty, vOther)
    End Sub
    ''' <summary>
    ''' 在线程显示所需的信息
    ''' </summary>
    ''' <param name="OpertionToke">操作结果</param>
    ''' <param name="Vkey">键</param>
    ''' <remarks></remarks>
    Public Overloads Sub Show_(ByVal OpertionToke As NetConfig.InfoType, ByVal Vkey As String)
        Me.Show_(OpertionToke, Vkey, String.Empty, String.Empty, Nothing)

    End Sub
    Public Sub New()

        ' 此调用是设计器所必需的。
        Application.EnableVisualStyles()
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        RichTextBox1.Font = New Font(Caption_String, 9)
    End Sub

    ''' <summary>
    ''' Closing this window ends the whole process.
    ''' </summary>
    Private Sub BaseMinRunShow_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        End
    End Sub


    Private Sub BaseMinRunShow_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    ''' <summary>
    ''' 在线程显示所需的信息
    ''' </summary>
    ''' <param name="OpertionToke">操作结果</param>
    ''' <param name="Vkey">键</param>
    ''' <param name="Vvalue">值</param>
    ''' <param name="Attr">相关属性</param>
    ''' <remarks></remarks>
    Public Overloads Sub Show_(ByVal OpertionToke As NetConfig.InfoType, ByVal Vkey As String, ByVal Vvalue As String, ByVal Attr As String)
        Me.Show_(OpertionToke, Vkey, Vvalue, Attr, Nothing)
    End Sub

    Private Sub BaseMinRunShow_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub
End Class
