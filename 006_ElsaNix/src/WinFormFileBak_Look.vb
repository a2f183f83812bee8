' Shows a file's text in a rich text box titled with the file name, decoding it with a code page
' number given as text, or with UTF-8 otherwise. A separate routine colours every case-insensitive
' pattern match blue while window redraw is frozen.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Text.RegularExpressions
Imports DevExpress.Utils.Extensions
Imports DiffMatchPatch
Imports Newtonsoft.Json
Public Class WinFormFileBak_Look
    Private VFileInfo As String = String.Empty
    Public VIsUpdate As Boolean = False
    ''' <summary>
    ''' A code page number as text; an empty or non-numeric value falls back to UTF-8.
    ''' </summary>
    Private VDocEncoding As String = String.Empty

    Public Sub New(ByVal FileInfo As String, ByVal vEncode As String)

        ' 调用该方法是 Windows 窗体设计器所必需的。
        Me.InitializeComponent()

        VFileInfo = FileInfo
        VDocEncoding = vEncode
    End Sub

    Private Sub WinFormFileCodeScan_FileContent_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim vEncoding As Encoding = Nothing
            If Not String.IsNullOrWhiteSpace(VDocEncoding) Then
                ' GetEncoding only sees numeric values; a numeric but unsupported code page throws
                ' into the Catch.
                If Integer.TryParse(VDocEncoding, 0) Then
                    vEncoding = Encoding.GetEncoding(CInt(VDocEncoding))
                End If
            End If
            If vEncoding Is Nothing Then
                vEncoding = Encoding.UTF8
            End If
            Me.Text = Path.GetFileName(VFileInfo)
            RichTextBox1.Text = IO.File.ReadAllText(VFileInfo, vEncoding)
            RichTextBox1.SelectionStart = 0
            RichTextBox1.DeselectAll()
        Catch ex As Exception
            ' On any failure, such as a bad encoding or an unreadable file, the box shows the
            ' error message instead of the content.
            RichTextBox1.Text = ex.Message
        End Try
    End Sub


    Private Declare Function LockWindowUpdate Lib "user32" (ByVal hWnd As IntPtr) As Integer


    Private Sub RichTextBox1_TextChanged(sender As Object, e As EventArgs)
        Dim Pattern As String = StringDecoder.DecodeText43()
        Dim vRegex = New Regex(Pattern, RegexOptions.IgnoreCase)
        Dim mcs As MatchCollection
        mcs = vRegex.Matches(RichTextBox1.Text)
        Dim position As Integer = RichTextBox1.SelectionStart
        ' Freezing redraw hides the repeated select-and-colour steps; passing zero releases the
        ' lock.
        LockWindowUpdate(RichTextBox1.Handle)
        For Each m As Match In mcs
            Dim s As Integer = m.Index
            Dim l As Integer = m.Length
            RichTextBox1.Select(s, l)
            RichTextBox1.SelectionColor = Color.Blue
            ' After each match, the caret returns to its saved position and the typing colour
            ' resets to black.
            RichTextBox1.Select(position, 0)
            RichTextBox1.SelectionColor = Color.Black
        Next
        LockWindowUpdate(IntPtr.Zero)

    End Sub


End Class
