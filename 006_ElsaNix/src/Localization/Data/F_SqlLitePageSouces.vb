' Pages through one SQLite table by key ranges instead of offsets, reading each page from an
' F_SqlLite connection into DataTable. The constructor seeds VkeyEndIdIndex with the first key in
' display order, then InitialLoad reads page one. The first, previous, next and last page methods
' share the same state: the current DataTable, CurrentPageIndex and the key bounds
' VkeyStartIdIndex and VkeyEndIdIndex. FindContent sets FindFillContent, a SQL condition that each
' query adds to its own filter. GetPageCount and GetDataCount query the database again on every
' call.
Namespace Localization.Data
Public Class F_SqlLitePageSouces

'针对 表希望记录的内容，根据字段排列的顺序

    Public VPageSizeSet As Integer = 100
    ''' <summary>
    ''' Table name, date column and key column are decoded at construction; the key values are
    ''' written into comparisons unquoted and stored as Integer, so the key column must hold
    ''' numbers.
    ''' </summary>
    Public VTableName As String = StringDecoder.DecodedText108()
    ''' <summary>
    ''' Keys of the first and last rows of the current page in display order: the next page reads
    ''' past the end key and the previous page reads past the start key.
    ''' </summary>
    Public VkeyStartIdIndex As Integer = 0
    Public VkeyEndIdIndex As Integer = 0
    ''' <summary>
    ''' One-based page number, set to 0 when no rows match.
    ''' </summary>
    Public CurrentPageIndex As Integer = 1
    Public VDateColumn As String = StringDecoder.DecodeText840()

    ''' <summary>
    ''' Replaced by each query, so it always holds the last result read.
    ''' </summary>
    Public DataTable As New DataTable
    ''' <summary>
    ''' Condition added to every query; empty means no filter. VFindContent keeps the last condition
    ''' built, even after FindFillContent is cleared.
    ''' </summary>
    Public FindFillContent As String = String.Empty
    Public VDataShowIsAsc As Boolean = False
    Public VFindContent As String = String.Empty
    Public Database As F_SqlLite = Nothing

    Public VkeyId As String = StringDecoder.DecodeText839()

    ''' <summary>
    ''' 获取上一页
    ''' </summary>

    Public Sub GetUpperPage()
        '当前页数  StartIdkey 不变
        If CurrentPageIndex <= 1 Then
            Exit Sub
        End If

        If GetPageCount() <= 1 Then
            Exit Sub
        End If

        Dim VFindContentW As String = String.Empty
        If Not String.IsNullOrWhiteSpace(FindFillContent) Then
            ' The paging query already has its own WHERE clause, so the filter is joined with AND.
            VFindContentW = " and " & FindFillContent
        End If


        Dim VGetExecuteSql = String.Empty
        If VDataShowIsAsc = True Then
            ' Ascending display: takes the page-size keys just below the start key, largest first,
            ' then puts them back in ascending order. Example: with page size 100 and start key
            ' 201, contiguous keys 101 to 200 come back.
            VGetExecuteSql = String.Format("select * from (select * from {1} where {0} < {2} {4} order by {0} desc limit {3}) order by {0} asc", VkeyId, VTableName, VkeyStartIdIndex, VPageSizeSet, VFindContentW)
        Else
            ' Descending display is the mirror case: it takes the keys just above the start key,
            ' smallest first, then shows them largest first.
            VGetExecuteSql = String.Format("select * from (select * from {1} where {0} > {2} {4} order by {0} asc limit {3}) order by {0} desc", VkeyId, VTableName, VkeyStartIdIndex, VPageSizeSet, VFindContentW)
        End If


        DataTable = Database.ExecuteReader_Table(VGetExecuteSql)
        ' The bounds and page number move only when a full page returns. A short result still
        ' replaces DataTable.
        If DataTable.Rows.Count >= VPageSizeSet Then
            VkeyStartIdIndex = DataTable.Rows(0)(VkeyId)
            VkeyEndIdIndex = DataTable.Rows(DataTable.Rows.Count - 1)(VkeyId)
            CurrentPageIndex -= 1
        End If


    End Sub

    ''' <summary>
    ''' 获取数据总数
    ''' </summary>

    Public Function GetDataCount() As Integer
        '需要根据vaka进行过滤

        Dim VTmpFilter = String.Empty
        ' Has no AND, because this query has no other WHERE clause.
        If Not String.IsNullOrWhiteSpace(FindFillContent) Then
            VTmpFilter = " where " & FindFillContent
        End If

        Return Database.ExecuteScalar("select count(0) from " & VTableName & VTmpFilter, "0")
    End Function

    ''' <summary>
    ''' 查找
    ''' </summary>
    Public Sub FindContent(ByVal VContent As String, ByVal VColumnName As String)
        ' Doubling single quotes keeps the text inside the SQL string literal; Nothing is treated
        ' as empty.
        Dim VSafeContent As String = If(VContent, String.Empty).Replace("'", "''")
        ' Substring match: the column must contain the text anywhere.
        VFindContent = String.Format("{1} like '%{0}%'", VSafeContent, QuoteIdentifier(VColumnName))
        FindFillContent = VFindContent
        ' Blank search text clears the filter, so the reload shows all rows.
        If String.IsNullOrWhiteSpace(VContent) Then
            FindFillContent = String.Empty
        End If

        ' InitialLoad starts from the current VkeyEndIdIndex. That bound is not seeded again here.
        InitialLoad()
    End Sub

    Private Shared Function QuoteIdentifier(ByVal VName As String) As String
        ' Wraps the name in double quotes and doubles any quote inside it, so my"col becomes
        ' "my""col".
        Return """" & If(VName, String.Empty).Replace("""", """""") & """"
    End Function

    ''' <summary>
    ''' 获取首页
    ''' </summary>

    Public Sub GetFristPage()
        ' Reruns InitialLoad, so it starts from whatever VkeyEndIdIndex holds now.
        InitialLoad()
    End Sub

    ''' <summary>
    ''' 获取下一页
    ''' </summary>
    Public Sub GetNextPage()
        '如果当前页数  小于  总共页数 ，则得到下一页的数据

        If CurrentPageIndex >= GetPageCount() Then
            Exit Sub
        End If

        Dim VFindContentW As String = String.Empty
        If Not String.IsNullOrWhiteSpace(FindFillContent) Then
            VFindContentW = " and " & FindFillContent
        End If


        '需要判断 移动后  到第几页
        Dim VGetExecuteSql = String.Empty
        If VDataShowIsAsc = True Then
            ' Ascending display: the next page is the keys just above the end key.
            VGetExecuteSql = String.Format("select * from (select * from {1} where {0} > {2} {4} order by {0} asc limit {3}) order by {0} asc", VkeyId, VTableName, VkeyEndIdIndex, VPageSizeSet, VFindContentW)
        Else
            ' Descending display: the next page is the keys just below the end key.
            VGetExecuteSql = String.Format("select * from (select * from {1} where {0} < {2} {4} order by {0} desc limit {3}) order by {0} desc", VkeyId, VTableName, VkeyEndIdIndex, VPageSizeSet, VFindContentW)
        End If

        DataTable = Database.ExecuteReader_Table(VGetExecuteSql)
        ' A full page moves both bounds. A partial page moves only the start key, leaving the end
        ' key from the page before. The page number goes up in either case.
        If DataTable.Rows.Count >= VPageSizeSet Then
            VkeyStartIdIndex = DataTable.Rows(0)(VkeyId)
            VkeyEndIdIndex = DataTable.Rows(DataTable.Rows.Count - 1)(VkeyId)
        ElseIf (DataTable.Rows.Count > 0) Then
            VkeyStartIdIndex = DataTable.Rows(0)(VkeyId)
        End If
        CurrentPageIndex += 1

    End Sub


    ''' <summary>
    ''' 获取尾页
    ''' </summary>

    Public Sub GetEndPaget()
        If CurrentPageIndex >= GetPageCount() Then
            Exit Sub
        End If


        Dim VFindContentW As String = String.Empty
        If Not String.IsNullOrWhiteSpace(FindFillContent) Then
            VFindContentW = " and " & FindFillContent
        End If


        '需要判断 移动后  到第几页
        Dim VGetExecuteSql = String.Empty
        '还是只需要最后的ID  便利即可
        If VDataShowIsAsc = True Then
            ' Example: 250 rows, page size 100 gives 3 pages, so 250 - 2 * 100 = 50, and the
            ' last 50 rows by key are taken.
            Dim VLastPageRows As Integer = GetDataCount() - (GetPageCount() - 1) * VPageSizeSet
            ' LIMIT keeps only the rows of the last page.
            VGetExecuteSql = String.Format("select * from (select * from {1} where 1 = 1 {3} order by {0} desc limit {2}) order by {0} asc", VkeyId, VTableName, VLastPageRows, VFindContentW)
            DataTable = Database.ExecuteReader_Table(VGetExecuteSql)
            If DataTable.Rows.Count >= VPageSizeSet Then
                VkeyStartIdIndex = DataTable.Rows(0)(VkeyId)
                VkeyEndIdIndex = DataTable.Rows(DataTable.Rows.Count - 1)(VkeyId)
            ElseIf (DataTable.Rows.Count > 0) Then
                VkeyStartIdIndex = DataTable.Rows(0)(VkeyId)
            End If
            ' The page number is set to the computed count, not counted up.
            CurrentPageIndex = GetPageCount()
        Else
            ' If the row count is a multiple of the page size, the last page is full: 200 rows at
            ' size 100 gives 200 - 1 * 100 = 100.
            Dim VLastPageRows As Integer = GetDataCount() - (GetPageCount() - 1) * VPageSizeSet
            ' Takes the smallest keys in ascending order, then reverses them for descending
            ' display; "1 = 1" lets the filter be added with a leading AND.
            VGetExecuteSql = String.Format("select * from (select * from {1} where 1 = 1 {3} order by {0} asc limit {2}) order by {0} desc", VkeyId, VTableName, VLastPageRows, VFindContentW)
            DataTable = Database.ExecuteReader_Table(VGetExecuteSql)
            If DataTable.Rows.Count >= VPageSizeSet Then
                VkeyStartIdIndex = DataTable.Rows(0)(VkeyId)
                VkeyEndIdIndex = DataTable.Rows(DataTable.Rows.Count - 1)(VkeyId)
            ElseIf (DataTable.Rows.Count > 0) Then
                VkeyStartIdIndex = DataTable.Rows(0)(VkeyId)
            End If
            CurrentPageIndex = GetPageCount()
        End If
    End Sub

    Private Sub InitialkeyIdIndex()

        ' With no matching rows there is no key to seed, so the table is emptied and the page
        ' number is set to 0.
        If GetDataCount() <= 0 Then
            DataTable = New DataTable
            CurrentPageIndex = 0
            Exit Sub
        End If
        Dim VTmpFilter = String.Empty
        If Not String.IsNullOrWhiteSpace(FindFillContent) Then
            VTmpFilter = " where " & FindFillContent
        End If

        Dim VGetExecuteSql = String.Empty
        If VDataShowIsAsc = True Then
            ' Ascending display seeds from the smallest matching key.
            VGetExecuteSql = String.Format("select {0} from {1}{2} order by {0} asc limit 1", VkeyId, VTableName, VTmpFilter)
        Else
            ' Descending display seeds from the largest matching key.
            VGetExecuteSql = String.Format("select {0} from {1}{2} order by {0} desc limit 1", VkeyId, VTableName, VTmpFilter)
        End If

        ' The scalar result is stored as an Integer bound for InitialLoad.
        VkeyEndIdIndex = Database.ExecuteScalar(VGetExecuteSql, String.Empty)
    End Sub

    ''' <summary>
    ''' 获取总页数
    ''' </summary>

    Public Function GetPageCount() As Integer
        Dim VcurrentPageCount = 0

        ' Ceiling division: 250 rows at page size 100 gives 2.5, rounded up to 3; 0 rows gives 0.
        VcurrentPageCount = CInt(Math.Ceiling(GetDataCount() / VPageSizeSet))
        Return VcurrentPageCount
    End Function

    Public Sub New(ByRef Vsql As F_SqlLite)

        Database = Vsql
        ' Must run before InitialLoad, whose query starts from VkeyEndIdIndex.
        InitialkeyIdIndex()

        InitialLoad()

    End Sub

    Public Sub InitialLoad()

        '看一下   ID 起步 是多少

        If GetDataCount() <= 0 Then
            DataTable = New DataTable
            CurrentPageIndex = 0
            Exit Sub
        End If

        CurrentPageIndex = 1


        Dim VFindContentW As String = String.Empty
        If Not String.IsNullOrWhiteSpace(FindFillContent) Then
            VFindContentW = " and " & FindFillContent
        End If
        Dim VGetExecuteSql = String.Empty
        If VDataShowIsAsc = True Then
            ' Ascending display: keys at or above the seed, up to one page, then sorted ascending.
            VGetExecuteSql = String.Format("select * from (select * from {1} where {0} >= {2} {4} limit {3}) order by {0} asc", VkeyId, VTableName, VkeyEndIdIndex, VPageSizeSet, VFindContentW)
        Else
            ' Descending display: keys at or below the seed, largest first, up to one page.
            VGetExecuteSql = String.Format("select * from (select * from {1} where {0} <= {2} {4} order by {0} desc limit {3}) order by {0} desc", VkeyId, VTableName, VkeyEndIdIndex, VPageSizeSet, VFindContentW)
        End If


        DataTable = Database.ExecuteReader_Table(VGetExecuteSql)
        ' The bounds are set only when a full page returns, so a table with fewer rows than the
        ' page size keeps its earlier bounds.
        If DataTable.Rows.Count >= VPageSizeSet Then
            VkeyStartIdIndex = DataTable.Rows(0)(VkeyId)
            VkeyEndIdIndex = DataTable.Rows(DataTable.Rows.Count - 1)(VkeyId)
        End If


    End Sub


End Class
End Namespace
