''' <summary>
''' Form that shows a file's name and a "current/total" counter. Tag holds the 32-character MD5 of
''' the path string.
''' </summary>
Public Class ShowInfo

   
    Public Sub New(FilePath As String, VCount As Integer)

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        Me.Tag = Qt.Security.Md5Hasher.GetMd5(FilePath, 32)
        Me.VCount = VCount
        LabelControl1.Text = "0/" + VCount.ToString()
        LabelControl2.Text = IO.Path.GetFileNameWithoutExtension(FilePath)
    End Sub
    Public VCount As Integer = 0
    Public VCurrent As Integer = 0
    Public VAddDate As DateTime = Now()

    Public Sub Update_(VContent As String)
        ' VContent must be numeric text, because it is converted to Integer here.
        VCurrent = VContent
        LabelControl1.Text = VContent + "/" + VCount.ToString()
    End Sub
    Public Sub New(FilePath As String)
        Me.New(FilePath, 0)

    End Sub

    Private Sub ShowInfo_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
