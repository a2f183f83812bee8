''' <summary>
''' 文档常用操作封装类
''' </summary>
''' <remarks></remarks>
Public Class FileTextEidt
    ''' <summary>
    ''' 源文本
    ''' </summary>
    ''' <remarks></remarks>
    Public VSoucesText As String = ""
    ''' <summary>
    ''' 处理行为
    ''' </summary>
    ''' <remarks></remarks>
    Public vOpertionList As New List(Of ContentItem)
    ''' <summary></summary>
    ''' <param name="SoucesText">源文本</param>
    ''' <param name="OpertionList">操作集合</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal SoucesText As String, ByRef OpertionList As List(Of ContentItem))
        ' The operation list is stored by reference, not copied, so StartExecute empties the very
        ' list the caller passed in.
        VSoucesText = SoucesText
        vOpertionList = OpertionList
    End Sub
    ''' <summary>
    ''' 执行
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub StartExecute()
        ' Applies the operations in list order, each against the text as already changed by the
        ' earlier ones, then shifts the start points of those still waiting; e.g. on "abcdef", Add
        ' at 2 of "XY" gives "abXYcdef", a following Remove at 4 of length 1 moves to 6 and
        ' removes "e", ending with "abXYcdf".
        Dim VItem As ContentItem = Nothing
        Do While vOpertionList.Count > 0
            VItem = GetLastItem()
            Select Case VItem.Mode
                Case ModeEnum.Add
                    VSoucesText = VSoucesText.Insert(VItem.StartPoint, VItem.Text)
                Case ModeEnum.Remove
                    VSoucesText = VSoucesText.Remove(VItem.StartPoint, VItem.Lenght)
            End Select
            ' Without this shift, later start points would still refer to positions in the text
            ' before this edit.
            ItenOffsetSet(VItem.Mode, VItem.StartPoint, VItem.Lenght)
        Loop
    End Sub
    ''' <summary>
    ''' 根据偏移
    ''' </summary>
    ''' <param name="Mode">操作模式</param>
    ''' <param name="StartPoint">起始位置</param>
    ''' <param name="VOffset">偏移数</param>
    ''' <remarks></remarks>
    Private Sub ItenOffsetSet(ByVal Mode As ModeEnum, ByVal StartPoint As Integer, ByVal VOffset As Integer)
        ' Only items starting strictly after StartPoint move, so an item at the same position
        ' keeps its index and acts at the start of the text just inserted; VOffset is the applied
        ' item's Lenght, which the constructors set to the text length for inserts with non-blank
        ' text.
        Select Case Mode
            Case ModeEnum.Add
                For Each VItem In vOpertionList
                    If VItem.StartPoint > StartPoint Then
                        VItem.StartPoint += VOffset
                    End If
                Next
            Case ModeEnum.Remove
                For Each VItem In vOpertionList
                    If VItem.StartPoint > StartPoint Then
                        VItem.StartPoint -= VOffset
                    End If
                Next
        End Select
    End Sub
    ''' <summary>
    ''' 获取第一个操作
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetLastItem() As ContentItem
        ' Takes and removes the front item, so operations run in the order they were added; the
        ' loop in StartExecute ensures the list is non-empty when First is called, and Remove
        ' matches by reference because ContentItem does not override Equals.
        Dim VTempItem As ContentItem = vOpertionList.First
        vOpertionList.Remove(VTempItem)
        Return VTempItem
    End Function
    ''' <summary>
    ''' 写入文件
    ''' </summary>
    ''' <param name="FilePath">文件路径</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Save(ByVal FilePath As String) As Boolean
        ' Writes the current text as UTF-8 and turns any failure, such as a bad path or denied
        ' access, into False instead of an exception.
        Try
            IO.File.WriteAllText(FilePath, VSoucesText, Text.Encoding.UTF8)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' 行为模式
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum ModeEnum
        ''' <summary>
        ''' 添加
        ''' </summary>
        ''' <remarks></remarks>
        Add
        ''' <summary>
        ''' 删除
        ''' </summary>
        ''' <remarks></remarks>
        Remove
    End Enum

    ''' <summary>
    ''' 编辑行为
    ''' </summary>
    ''' <remarks></remarks>
    Public Class ContentItem
        Implements IComparer, IComparable
        ''' <summary>
        ''' 操作模式
        ''' </summary>
        ''' <remarks></remarks>
        Public Mode As ModeEnum = ModeEnum.Add
        ''' <summary>
        ''' 起始位置
        ''' </summary>
        ''' <remarks></remarks>
        Public StartPoint As Integer = 0
        ''' <summary>
        ''' 长度
        ''' </summary>
        ''' <remarks></remarks>
        Public Lenght As Integer = 0
        ''' <summary>
        ''' 新的文本
        ''' </summary>
        ''' <remarks></remarks>
        Public Text As String = ""
        ''' <summary></summary>
        ''' <param name="Mode">操作模式</param>
        ''' <param name="StartPoint">起始位置</param>
        ''' <param name="Lenght">长度</param>
        ''' <param name="Text">新字符</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal Mode As ModeEnum, ByVal StartPoint As Integer, ByVal Lenght As Integer, Optional ByVal Text As String = "")
            Me.Mode = Mode
            Me.StartPoint = StartPoint
            Me.Lenght = Lenght
            Me.Text = Text
            ' A non-blank Text overrides the passed length with Text.Length; for a blank or
            ' whitespace-only Text the passed Lenght is kept, which is what Remove items use.
            If Not String.IsNullOrWhiteSpace(Text) Then
                Me.Lenght = Text.Length
            End If
        End Sub
        ''' <summary></summary>
        ''' <param name="Mode">行为模式</param>
        ''' <param name="StartPoint">起始位置</param>
        ''' <param name="Text">新文本</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal Mode As ModeEnum, ByVal StartPoint As Integer, ByVal Text As String)
            Me.Mode = Mode
            Me.StartPoint = StartPoint
            ' Length always comes from Text here, so Text must not be Nothing.
            Lenght = Text.Length
            Me.Text = Text
        End Sub
        ''' <summary></summary>
        ''' <remarks></remarks>
        Public Sub New()
        End Sub
        ''' <summary>
        ''' Orders larger StartPoint first (descending); items with equal StartPoint compare as 0.
        ''' </summary>
        Public Function Compare(x As Object, y As Object) As Integer Implements IComparer.Compare
            Dim Vx = CType(x, ContentItem)
            Dim Vy = CType(y, ContentItem)
            If Vx.StartPoint > Vy.StartPoint Then
                Return -1
            ElseIf Vx.StartPoint = Vy.StartPoint Then
                Return 0
            Else
                Return 1
            End If
        End Function

        ''' <summary>
        ''' Orders the opposite way to Compare: this item comes before any item whose StartPoint is
        ''' larger, giving ascending order.
        ''' </summary>
        Public Function CompareTo(obj As Object) As Integer Implements IComparable.CompareTo
            Dim Vx = CType(obj, ContentItem)
            If Vx.StartPoint > StartPoint Then
                Return -1
            ElseIf Vx.StartPoint = StartPoint Then
                Return 0
            Else
                Return 1
            End If
        End Function
    End Class
End Class
