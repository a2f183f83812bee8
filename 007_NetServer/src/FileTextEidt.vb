''' <summary>
''' Applies a list of text insertions and removals to a held string and can write that string to
''' disk. Each ContentItem records a mode, a start offset, a length and text. StartExecute takes
''' items from the front of vOpertionList in list order and edits VSoucesText. After each edit it
''' shifts the start offsets of the items still waiting, so they keep pointing at the same spot in
''' the changed text. The list is used up as it runs, and Save writes whatever VSoucesText holds at
''' that moment, so edits reach the file only if StartExecute runs before Save.
''' </summary>
Public Class FileTextEidt
    Public VSoucesText As String = String.Empty
    Public vOpertionList As New List(Of ContentItem)
    Public VSaveEncoding As Text.Encoding = Text.Encoding.UTF8

    Public Enum ModeEnum
        Add = 0
        Remove = 1
    End Enum
    ''' <summary>
    ''' Only items that start strictly after StartPoint move, and an item at the same offset keeps
    ''' its position; for example, adding 3 characters at 5 moves a waiting item at 10 to 13 but
    ''' leaves one at 5 where it is.
    ''' </summary>
    Private Sub ItenOffsetSet(Mode As ModeEnum, StartPoint As Integer, VOffset As Integer)
        Select Case Mode
            Case ModeEnum.Add
                For Each Item In vOpertionList
                    If Item.StartPoint > StartPoint Then Item.StartPoint += VOffset
                Next
            Case ModeEnum.Remove
                For Each Item In vOpertionList
                    If Item.StartPoint > StartPoint Then Item.StartPoint -= VOffset
                Next
        End Select
    End Sub

    ''' <summary>
    ''' Despite its name it takes and removes the front element, so items run in list order; First
    ''' throws on an empty list, which StartExecute avoids by checking Count before each call.
    ''' </summary>
    Private Function GetLastItem() As ContentItem
        GetLastItem = vOpertionList.First
        vOpertionList.Remove(GetLastItem)
    End Function

    Public Sub New(ByVal SoucesText As String)
        VSoucesText = SoucesText
    End Sub
    ''' <summary>
    ''' The list reference is kept rather than copied, so StartExecute empties the caller's own
    ''' list.
    ''' </summary>
    Sub New(ByVal SoucesText As String, ByRef OpertionList As List(Of ContentItem))
        VSoucesText = SoucesText
        vOpertionList = OpertionList
    End Sub

    Public Function Save(ByVal FilePath As String, Optional vEncoding As Text.Encoding = Nothing) As Boolean
        Try
            ' Falls back to VSaveEncoding, and then to UTF-8 if that field was set to Nothing; any
            ' exception from writing is swallowed and reported as False.
            If IsNothing(vEncoding) Then vEncoding = VSaveEncoding
            If IsNothing(vEncoding) Then vEncoding = Text.Encoding.UTF8 '默认UTF-8
            Dim SigText = VSoucesText
            IO.File.WriteAllText(FilePath, SigText, vEncoding)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Sub StartExecute()
        Dim SoucesItem As ContentItem = Nothing
        Do While vOpertionList.Count > 0 '不停查找所有对象知道处理完成
            SoucesItem = GetLastItem()
            Select Case SoucesItem.Mode
                Case ModeEnum.Add
                    VSoucesText = VSoucesText.Insert(SoucesItem.StartPoint, SoucesItem.Text)
                Case ModeEnum.Remove
                    VSoucesText = VSoucesText.Remove(SoucesItem.StartPoint, SoucesItem.Lenght)
            End Select
            '传播计算
            ItenOffsetSet(SoucesItem.Mode, SoucesItem.StartPoint, SoucesItem.Lenght)
        Loop
    End Sub

#Region "数据结构"
    Public Class ContentItem
        Implements System.IComparable, IComparer
        Public Mode As ModeEnum = ModeEnum.Add
        Public StartPoint As Integer = 0
        Public Lenght As Integer = 0
        Public Text As String = ""
        ''' <summary>
        ''' Orders by StartPoint descending, the reverse of CompareTo, which orders ascending.
        ''' </summary>
        Public Function Compare(x As Object, y As Object) As Integer Implements IComparer.Compare
            Dim Tx = CType(x, ContentItem)
            Dim Ty = CType(y, ContentItem)
            If Tx.StartPoint > Ty.StartPoint Then
                Return -1
            ElseIf Tx.StartPoint = Ty.StartPoint Then
                Return 0
            Else
                Return 1
            End If
        End Function
        Public Function CompareTo(obj As Object) As Integer Implements IComparable.CompareTo
            Dim t = CType(obj, ContentItem)
            If t.StartPoint > StartPoint Then
                Return -1
            ElseIf t.StartPoint = StartPoint Then
                Return 0
            Else
                Return 1
            End If
        End Function

        Public Sub New()

        End Sub
        Public Sub New(Mode As ModeEnum, StartPoint As Integer, Text As String)
            Me.Mode = Mode
            Me.StartPoint = StartPoint
            Me.Lenght = Text.Length
            Me.Text = Text
        End Sub
        Public Sub New(Mode As ModeEnum, StartPoint As Integer, Lenght As Integer, Optional Text As String = "")
            Me.Mode = Mode
            Me.StartPoint = StartPoint
            Me.Lenght = Lenght
            Me.Text = Text
            ' Non-blank text replaces the passed length with its own length, while empty or
            ' whitespace-only text keeps Lenght as given.
            If Not String.IsNullOrWhiteSpace(Text) Then Me.Lenght = Text.Length
        End Sub
    End Class
#End Region
End Class
