Imports System.Data.SQLite
Imports ElsaNix.Qt.Config
Imports ElsaNix.Qt.Methond
Imports ElsaNix.Qt.IniFile
Imports ElsaNix.Qt.Serialization2
Imports System.Data.SqlClient
Imports ElsaNix.Qt.CodeDom
Namespace Localization.Data
''' <summary>
''' Wraps SQLite access to one database file. Every call opens its own connection from the stored
''' connection string, runs its statement and closes the connection again, so the only connection
''' that outlives a method call is the one behind the reader returned by ExecuteReader. Most methods
''' log errors through Mlog and turn them into a sentinel (-1, False, Nothing, an empty array or a
''' caller-supplied default). ExecuteProcedure and Update_Table_Apd let exceptions reach the caller.
''' </summary>
Public Class F_SqlLite

    ''' <summary>
    ''' Empty until SetConn is called or GetConnection first fills it with the default database
    ''' path; every method reads it through GetConnection.
    ''' </summary>
    Public Default_ConnectionString As String = String.Empty
    ''' <summary>
    ''' Wraps the path as given, e.g. C:\data\a.db becomes "Data Source=C:\data\a.db". Call it
    ''' before any query, because GetConnection only applies its default while this field is still
    ''' blank.
    ''' </summary>
    Public Sub SetConn(ByVal FilePath As String)
        Me.Default_ConnectionString = String.Format("Data Source={0}", FilePath)
    End Sub
#Region "基本操作"
    ' ''' <summary>
    ' ''' Executes a Transact-SQL statement against the connection and returns the number of rows affected.
    ' ''' </summary>
    ' ''' <param name="SqlCommand"></param>
    ' ''' <returns>If an error, return -1</returns>
    Public Function ExecuteNonQuery(ByVal SqlCommand As String) As Integer
        ' Each call opens a fresh connection, runs the statement and disposes the connection. The
        ' count comes straight from SQLite; callers such as CreateTable and DeleteTable ignore it
        ' and check the schema afterwards instead.
        Dim res As Integer = 0
        Try
            Using sqlConnection1 As New SQLiteConnection(Me.GetConnection)
                sqlConnection1.Open()

                Dim cmd As SQLiteCommand
                cmd = New SQLiteCommand(SqlCommand, sqlConnection1)
                res = cmd.ExecuteNonQuery()
            End Using
            Return res
        Catch ex As Exception
            Mlog.WriteLog(NameOf(ExecuteNonQuery), ex, TextLog.ShowLogType.Normal)
            Return -1
        End Try

    End Function
    ''' <summary>
    ''' The returned reader owns its open connection: CommandBehavior.CloseConnection makes closing
    ''' the reader close the connection, so every caller must Close it, as GetColumnName and
    ''' GetAllTableNmae do. On failure the connection is disposed here and Nothing is returned, so
    ''' callers test for Nothing before reading.
    ''' </summary>
    Public Function ExecuteReader(ByVal SqlCommand As String) As SQLiteDataReader
        Dim dataReader As SQLiteDataReader
        Dim mySqlConn As SQLiteConnection = Nothing
        Try
            mySqlConn = New SQLiteConnection(Me.GetConnection)
            mySqlConn.Open()
            Dim command As New SQLiteCommand(SqlCommand, mySqlConn)
            dataReader = command.ExecuteReader(CommandBehavior.CloseConnection)
            Return dataReader
        Catch ex As Exception
            Mlog.WriteLog(NameOf(ExecuteReader), ex, TextLog.ShowLogType.Normal)
            If mySqlConn IsNot Nothing Then mySqlConn.Dispose()
            Return Nothing
        End Try

    End Function
    ''' <summary>
    ''' Works like the parameterised ExecuteNonQuery but has no Try, so open or execution errors
    ''' reach the caller instead of becoming -1. The text runs as plain SQL, not as a stored
    ''' procedure.
    ''' </summary>
    Public Function ExecuteProcedure(ByVal SqlCommand As String, ByVal SqlParam() As SQLiteParameter) As Integer
        Using sqlConnection1 As New SQLiteConnection(Me.GetConnection)
            sqlConnection1.Open()
            Dim cmd As New SQLiteCommand(SqlCommand, sqlConnection1)
            cmd.CommandType = CommandType.Text
            For Each TempParam As SQLiteParameter In SqlParam
                cmd.Parameters.Add(TempParam)
            Next
            Return cmd.ExecuteNonQuery
        End Using
    End Function
    ''' <summary>
    ''' Parameters are added in array order and must match the placeholders named in the SQL text. A
    ''' failure is logged and reported as -1, which is distinct from zero rows affected. Passing
    ''' Nothing for the array also ends in -1, because the For Each throws inside the Try.
    ''' </summary>
    Public Function ExecuteNonQuery(ByVal SqlCommand As String, ByVal SqlParam() As SQLiteParameter) As Integer
        Dim res As Integer = 0
        Try
            Using sqlConnection1 As New SQLiteConnection(Me.GetConnection)
                sqlConnection1.Open()

                Dim cmd As SQLiteCommand
                cmd = New SQLiteCommand(SqlCommand, sqlConnection1)
                For Each TempParam As SQLiteParameter In SqlParam
                    cmd.Parameters.Add(TempParam)
                Next
                res = cmd.ExecuteNonQuery()
            End Using
            Return res
        Catch ex As Exception
            Mlog.WriteLog(NameOf(ExecuteNonQuery), ex, TextLog.ShowLogType.Normal)
            Return -1
        End Try
    End Function
    ''' <summary>
    ''' Counts sqlite_master rows of type table with this name, which is bound as a parameter. A
    ''' Nothing result (failed query) or DBNull counts as not existing.
    ''' </summary>
    Public Function IsTableExists(ByVal TableName As String) As Boolean
        Dim strsql As String = "SELECT count(*) From Sqlite_Master WHERE type='table' and name=@name"
        Dim res As Object = Me.ExecuteScalarWithParams(strsql, New SQLiteParameter("@name", TableName))
        If Not IsNothing(res) AndAlso Not IsDBNull(res) AndAlso Convert.ToInt64(res) > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Expects a clause that starts at FROM, e.g. "FROM t WHERE x=1" becomes "select count(*) FROM
    ''' t WHERE x=1". ExecuteScalar's default of "0" means a failed query yields 0 and therefore
    ''' False.
    ''' </summary>
    Public Function IsDataExists(ByVal SqlSelectString As String) As Boolean
        Dim strsql As String = "select count(*) " & SqlSelectString & ""
        Dim TempTxt As Integer = CInt(Me.ExecuteScalar(strsql, "0"))
        If TempTxt > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' The new table has only the Id column; further columns are added one at a time with
    ''' CreateColumn. The result comes from IsTableExists after the attempt, so a table that already
    ''' existed also returns True even though CREATE TABLE failed and was only logged. Because of
    ''' AUTOINCREMENT, SQLite also keeps its internal sqlite_sequence table, which GetAllTableNmae
    ''' will list.
    ''' </summary>
    Public Function CreateTable(ByVal TableName As String) As Boolean
        Dim sqlCmd As String = "CREATE TABLE " & TableName & "  ( Id INTEGER PRIMARY KEY AUTOINCREMENT  NOT NULL  UNIQUE )"
        Me.ExecuteNonQuery(sqlCmd)
        If Me.IsTableExists(TableName) Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Deletes the table. not return table exists.
    ''' </summary>
    ''' <param name="TabelName"></param>
    Public Function DeleteTable(ByVal TabelName As String) As Boolean
        ' True means the table is absent afterwards. That also holds when the table never existed
        ' and DROP TABLE failed, because the drop's own result is ignored.
        Dim strsql As String = "DROP TABLE " & TabelName
        Me.ExecuteNonQuery(strsql)
        If Me.IsTableExists(TabelName) Then
            Return False
        Else
            Return True
        End If
    End Function
    Public Function GetColumnName(ByVal TableName As String) As String()
        Dim AllNames(-1) As String
        Dim sql As String = "PRAGMA table_info(" & TableName & ")"
        Dim DR As SQLiteDataReader = Me.ExecuteReader(sql)
        If IsNothing(DR) Then
            Return AllNames
        End If
        Do While DR.Read
            ReDim Preserve AllNames(AllNames.Count)
            AllNames(AllNames.Count - 1) = DR("name").ToString
        Loop
        DR.Close()
        Return AllNames
    End Function
    ''' <summary>
    ''' Returns False when no table with exactly this name is found or the drop reports failure.
    ''' Otherwise the outcome depends on the final IsColumnExists check, which is a substring match
    ''' on the table's stored CREATE text.
    ''' </summary>
    Public Function DeleteColumn(ByVal TableName As String, ByVal ColumnName As String) As Boolean
        '删除字段有些复杂
        '查询表，是否存在。
        Dim TemTableName As String = Convert.ToString(Me.ExecuteScalarWithParams("SELECT name FROM sqlite_master WHERE type='table' and name=@name", New SQLiteParameter("@name", TableName)))
        If String.IsNullOrEmpty(TemTableName) Then
            Return False
        End If
        '思路 是查询SQL文，再替换文本 再执行。
        If Me.IsDataExists("FROM sqlite_master WHERE type='table' and name='" & TableName & "' and sql like '%" & ColumnName & "%'") Then
            Dim sql As String = Me.ExecuteScalar("SELECT sql FROM sqlite_master WHERE type='table' and name='" & TableName & "' and sql like '%" & ColumnName & "%'", String.Empty).ToString
            Dim str As String = "ALTER TABLE " & TableName
            str = str + " DROP COLUMN " & ColumnName
            If Not Me.ExecuteNonQuery_Tr(str) Then
                Return False
            End If
        Else
            Dim str As String = "ALTER TABLE " & TableName & " DROP COLUMN " & ColumnName
            If Me.ExecuteNonQuery(str) < 0 Then
                Return False
            End If
        End If
        If IsColumnExists(TableName, ColumnName) Then
            Return False
        End If
        Return True
    End Function
    Public Enum SqlDataType
        Bit_
        Int_
        Float_
        Decimal_
        Time_
        Date_
        DateTime_
        DateTime2_
        DateTimeOffset_
        Money_
        Xml_
        NText_
        NvarChar_
        VarChar_
        Image_
    End Enum
    ''' <summary>
    ''' Translates a SqlDbType into the type text written after the column name, e.g.
    ''' SqlDbType.NChar gives "ALTER TABLE t ADD  Col nvarchar(50)". A type that gets no text here
    ''' leaves TemType empty, so the statement ends at the column name and SQLite adds a column with
    ''' no declared type. Success is judged by IsColumnExists afterwards, not by the ALTER result.
    ''' </summary>
    Public Function CreateColumn(ByVal TableName As String, ByVal ColumnName As String, ByVal Tem_SqlType As SqlDbType) As Boolean

        Dim TemType As String = String.Empty
        Select Case Tem_SqlType
            Case SqlDbType.NText
                TemType = "ntext"
            Case SqlDbType.NChar
                TemType = "nvarchar(50)"
            Case SqlDbType.Int
                TemType = "int"
            Case SqlDbType.Xml
                TemType = "xml"
            Case SqlDbType.Decimal
                TemType = "decimal"
            Case SqlDbType.Float
                TemType = "float"
            Case SqlDbType.Time
                TemType = "time"
            Case SqlDbType.Char
                TemType = "char"
            Case SqlDbType.Money
                TemType = "money"
            Case SqlDbType.Bit
                TemType = "bit"
            Case SqlDbType.Date
                TemType = "Date"
            Case SqlDbType.DateTime
                TemType = "datetime"
            Case SqlDbType.DateTime2
                TemType = "datetime2"
            Case SqlDbType.DateTimeOffset
                TemType = "datetimeoffset"
            Case SqlDbType.Image
        End Select
        Dim strsql As String = "ALTER TABLE " & TableName & " ADD  " & ColumnName & " " & TemType
        Me.ExecuteNonQuery(strsql)
        If IsColumnExists(TableName, ColumnName) Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Reads the table's CREATE statement from sqlite_master and tests it with LIKE '%name%', which
    ''' SQLite compares case-insensitively for ASCII letters. Any occurrence of the text counts, so
    ''' ColumnName "Id" matches every table made by CreateTable. Columns added or dropped later with
    ''' ALTER TABLE are reflected, because SQLite rewrites the stored statement.
    ''' </summary>
    Public Function IsColumnExists(ByVal TableName As String, ByVal ColumnName As String) As Boolean
        '' 应该用元数据来取得，但是这样才是取得SQL命令
        Dim strsql As String = "From sqlite_master WHERE type='table' and name='" & TableName & "' and sql like '%" & ColumnName & "%'"
        If IsDataExists(strsql) Then
            Return True
        Else
            Return False
        End If
    End Function
#End Region

    ''' <summary>
    ''' sqlcmd is the SELECT that defines which table and columns the DataTable maps to. The
    ''' SQLiteCommandBuilder is never referenced again, but it attaches itself to the adapter and
    ''' derives from that SELECT the INSERT, UPDATE and DELETE commands that Update needs for added,
    ''' changed and deleted rows. The adapter opens and closes the unopened connection itself.
    ''' Returns the number of rows written; errors are not caught.
    ''' </summary>
    Public Function Update_Table_Apd(ByVal sqlcmd As String, ByVal nowdatatable As DataTable) As Integer
        '''使用另一个DATATABLE来更新。
        Using sqlConnection1 As New SQLiteConnection(Me.GetConnection)
            Dim dapter As SQLiteDataAdapter = New SQLiteDataAdapter
            dapter.SelectCommand = New SQLiteCommand(sqlcmd, sqlConnection1)
            Dim commandbuld = New SQLiteCommandBuilder(dapter)
            Return dapter.Update(nowdatatable)
        End Using
    End Function
    ''' <summary>
    ''' The adapter receives only the connection string and opens and closes its own connection
    ''' during Fill. On error the same DataTable is returned, empty or partly filled, so a caller
    ''' cannot tell a failure from an empty result.
    ''' </summary>
    Public Function ExecuteReader_Table(ByVal sqlcomd As String) As DataTable
        Dim custSDA As SQLiteDataAdapter
        Dim objTestTable As DataTable
        custSDA = New SQLiteDataAdapter(sqlcomd, Me.GetConnection)
        objTestTable = New DataTable()
        Try
            custSDA.Fill(objTestTable)
            Return objTestTable
        Catch ex As Exception
            Mlog.WriteLog(NameOf(ExecuteReader_Table), ex, TextLog.ShowLogType.Normal)
            Return objTestTable
        End Try
    End Function
    Public Function Update(ByVal tablename As String, ByVal namevalues As Dictionary(Of String, String), Optional ByVal ifwhere As String = "") As Boolean
        Using conn As New SQLiteConnection(Me.GetConnection)
            Try
                conn.Open()
                Dim sql As String = String.Empty
                Dim cmd As SQLiteCommand = New SQLiteCommand(String.Empty, conn)
                Dim index As Integer = 0
                For Each key_value As KeyValuePair(Of String, String) In namevalues
                    Dim paramName As String = "@v" & index.ToString()
                    sql = sql & key_value.Key & "=" & paramName & ","
                    cmd.Parameters.AddWithValue(paramName, key_value.Value)
                    index += 1
                Next
                ' Drops the trailing comma. With an empty dictionary sql is empty, so Substring(0,
                ' -1) throws and the Catch turns that into False.
                sql = sql.Substring(0, sql.Length - 1)
                sql = "Update " & tablename & " set " & sql & " " & ifwhere
                cmd.CommandText = sql
                Dim TempOut As Integer = cmd.ExecuteNonQuery()
                ' True only when at least one row changed, so a WHERE that matches nothing returns
                ' False just like an error does.
                If TempOut > 0 Then
                    Return True
                Else
                    Return False
                End If
            Catch ex As Exception
                Mlog.WriteLog(NameOf(Update), ex, TextLog.ShowLogType.Normal)
                Return False
            End Try
        End Using
    End Function
    Public Function Insert(ByVal tablename As String, ByVal DataColumns() As String, ByVal DataValues() As String) As Boolean
        Using conn As New SQLiteConnection(Me.GetConnection)
            Try
                conn.Open()
                Dim Sqlcmd As String = String.Empty
                Dim column As String = String.Empty
                Dim values As String
                Dim c As String
                For Each c In DataColumns
                    column = column & c & ","
                Next
                column = column.Substring(0, column.Length - 1)
                values = String.Empty
                Dim cmd As SQLiteCommand = New SQLiteCommand(String.Empty, conn)
                Dim index As Integer = 0
                For Each c In DataValues
                    Dim paramName As String = "@v" & index.ToString()
                    values = values & paramName & ","
                    cmd.Parameters.AddWithValue(paramName, c)
                    index += 1
                Next
                values = values.Substring(0, values.Length - 1)
                Sqlcmd = "INSERT INTO " & tablename & "(" & column & ") VALUES (" & values & ")"
                cmd.CommandText = Sqlcmd
                Dim TempOut As Integer = cmd.ExecuteNonQuery()
                If TempOut > 0 Then
                    Return True
                Else
                    Return False
                End If
            Catch ex As Exception
                Mlog.WriteLog(NameOf(Insert), ex, TextLog.ShowLogType.Normal)
                Return False
            End Try
        End Using
    End Function
    ''' <summary>
    ''' Only a Nothing result (no row returned) or an exception yields Error_DefaultValue. A row
    ''' holding NULL returns DBNull.Value unchanged, so callers that convert the result must allow
    ''' for it.
    ''' </summary>
    Public Function ExecuteScalar(ByVal SqlCommand As String, Optional ByVal Error_DefaultValue As String = "") As Object
        Dim res As Object = Nothing
        Try
            Using sqlConnection1 As New SQLiteConnection(Me.GetConnection)
                sqlConnection1.Open()
                Dim cmd As SQLiteCommand
                cmd = New SQLiteCommand(SqlCommand, sqlConnection1)
                res = cmd.ExecuteScalar
            End Using
            If IsNothing(res) Then
                Return Error_DefaultValue
            Else
                Return res
            End If
        Catch ex As Exception
            Mlog.WriteLog(NameOf(ExecuteScalar), ex, TextLog.ShowLogType.Normal)
            Return Error_DefaultValue
        End Try
    End Function
    ''' <summary>
    ''' Lists every name of type table in sqlite_master, including internal ones such as
    ''' sqlite_sequence. A failed reader or a read error yields an empty array. On the success path
    ''' the reader is closed, which also closes its connection.
    ''' </summary>
    Public Function GetAllTableNmae() As String()
        Try
            Dim list_table As New List(Of String)
            Dim sql As String = "SELECT * From Sqlite_Master WHERE type='table'"
            Dim DR As SQLiteDataReader = Me.ExecuteReader(sql)
            If Not IsNothing(DR) Then
                Do While DR.Read
                    list_table.Add(CStr(DR("name")))
                Loop
                DR.Close()
                Return list_table.ToArray()
            Else
                Return New String() {}
            End If
        Catch ex As Exception
            Mlog.WriteLog(NameOf(GetAllTableNmae), ex, TextLog.ShowLogType.Normal)
            Return New String() {}
        End Try
    End Function
    ''' <summary>
    ''' Runs several statements atomically. The text is split at line breaks and blank pieces are
    ''' skipped; each remaining piece runs in order under one transaction, and any failure rolls
    ''' back every earlier piece and returns False. Each statement must therefore fit on one line,
    ''' e.g. "DELETE FROM a" &amp; vbCrLf &amp; "DELETE FROM b" runs as two commands.
    ''' </summary>
    Public Function ExecuteNonQuery_Tr(ByVal Sql As String) As Boolean
        Try
            Using sqlConnection1 As New SQLiteConnection(Me.GetConnection)
                sqlConnection1.Open()
                Dim tra As SQLiteTransaction = sqlConnection1.BeginTransaction()
                Dim cmd As New SQLiteCommand(String.Empty, sqlConnection1)
                cmd.Transaction = tra
                Try
                    Dim sp As String() = Sql.Split(vbCrLf)
                    For Each cmdTxt As String In sp
                        If String.IsNullOrWhiteSpace(cmdTxt) Then
                        Else
                            cmd.CommandText = cmdTxt
                            cmd.ExecuteNonQuery()
                        End If
                    Next
                    tra.Commit()
                    sqlConnection1.Close()
                    Return True
                Catch ex As Exception
                    ' A failed rollback is only logged, and the method still returns False.
                    Try
                        tra.Rollback()
                    Catch ex2 As Exception
                        Mlog.WriteLog("ExecuteNonQuery_Tr_Rollback", ex, TextLog.ShowLogType.Normal)
                    End Try
                    Return False
                End Try
            End Using

        Catch ex As Exception
            Mlog.WriteLog("ExecuteNonQuery_Tr", ex, TextLog.ShowLogType.Normal)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Like ExecuteScalar, but it binds parameters and returns the raw result. That is Nothing for
    ''' no row or any error (logged under the ExecuteScalar name) and DBNull for a NULL value, so
    ''' callers check both, as IsTableExists does.
    ''' </summary>
    Private Function ExecuteScalarWithParams(ByVal SqlCommand As String, ByVal ParamArray SqlParam() As SQLiteParameter) As Object
        Try
            Using sqlConnection1 As New SQLiteConnection(Me.GetConnection)
                sqlConnection1.Open()
                Using cmd As New SQLiteCommand(SqlCommand, sqlConnection1)
                    cmd.Parameters.AddRange(SqlParam)
                    Return cmd.ExecuteScalar
                End Using
            End Using
        Catch ex As Exception
            Mlog.WriteLog(NameOf(ExecuteScalar), ex, TextLog.ShowLogType.Normal)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' When no connection string has been set, falls back to ColumnHead.db in the ZL folder of
    ''' MConfig's language directory and stores it, so later calls reuse it. SetConn must therefore
    ''' be called before the first query to use another file.
    ''' </summary>
    Private Function GetConnection() As String
        If String.IsNullOrWhiteSpace(Me.Default_ConnectionString) Then
            Dim TemPath As String = MConfig.GetLangDirPath & "\ZL\ColumnHead.db"
            Me.Default_ConnectionString = String.Format("Data Source={0}", TemPath)
        End If
        Return Me.Default_ConnectionString
    End Function

End Class
End Namespace
