''' <summary>
''' Hosts a window of progress panels, one ShowInfo control per key, each shown as a widget
''' document. AddDoc creates a panel the first time it sees a key and updates that panel afterward.
''' Update_ and Delete act on keys that already exist, and QueryControl gives the widget view the
''' control stored under a document's ControlName. The form refuses to close until Close_ sets
''' VIsAllowClose.
''' </summary>
Public Class ShowProcess
    Public VIsAllowClose As Boolean = False
    Public Vlist As New Dictionary(Of String, ShowInfo)

    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()
        Me.Size = New Size(542, Me.Height)
        Me.Location = New Point(10, 10)
        ' 在 InitializeComponent() 调用之后添加任何初始化。
    End Sub

    Private Sub WidgetView1_QueryControl_1(sender As Object, e As DevExpress.XtraBars.Docking2010.Views.QueryControlEventArgs) Handles WidgetView1.QueryControl
        e.Control = Vlist(e.Document.ControlName)
    End Sub

    Public Sub AddDoc(ByVal KeyId As String, ByVal VContent As String)
        If Not Vlist.ContainsKey(KeyId) Then
            Dim VDoc1 As New DevExpress.XtraBars.Docking2010.Views.Widget.Document()
            VDoc1.Caption = KeyId.Replace(MConfig.GetLangDirPath, String.Empty)
            VDoc1.Width = 532
            Dim VDataVersionDao1 As New ShowInfo(KeyId)
            VDataVersionDao1.Update_(VContent)
            VDataVersionDao1.Dock = DockStyle.Fill
            ' The dictionary entry must exist before the document is added, because the view's
            ' QueryControl looks up the control by ControlName.
            Vlist.Add(KeyId, VDataVersionDao1)
            VDoc1.ControlName = KeyId
            VDoc1.Tag = KeyId
            Me.WidgetView1.Documents.Add(VDoc1)
        Else
            Vlist(KeyId).Update_(VContent)
        End If
    End Sub

    Private Sub OpertionProcessShow_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If VIsAllowClose = False Then
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' Throws KeyNotFoundException if KeyId was never added through AddDoc.
    ''' </summary>
    Public Sub Update_(ByVal KeyId As String, ByVal VContent As String)
        Vlist(KeyId).Update_(VContent)
    End Sub
    Public Sub Delete(ByVal KeyId As String)
        For Each Doc As DevExpress.XtraBars.Docking2010.Views.Widget.Document In Me.WidgetView1.Documents
            If Doc.ControlName = KeyId Then
                Console.WriteLine(Me.WidgetView1.Documents.Remove(Doc))
                Vlist.Remove(KeyId)
                ' Leaving the loop at once stops it from enumerating Documents after the
                ' collection has been changed.
                Exit For
            End If
        Next
    End Sub


    Private Sub ShowProcess_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Public Sub Close_()
        VIsAllowClose = True
        Me.Close()
    End Sub

    Private Sub DocumentManager1_DocumentActivate(sender As Object, e As DevExpress.XtraBars.Docking2010.Views.DocumentEventArgs) Handles DocumentManager1.DocumentActivate

    End Sub
End Class
