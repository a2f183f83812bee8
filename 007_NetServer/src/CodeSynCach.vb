Imports Microsoft.Data.Sqlite
Imports System.IO

''' <summary>
''' Keeps cache rows in a SQLite file at CachFilePath. AddItem queues rows pairing a source file's
''' short path and MD5 with this target's short path and hash, and Save writes them in one
''' transaction. IsCach queries the same file with the source's current hash, so editing either file
''' makes it miss.
''' </summary>
Public Class CodeSynCach
    Implements NetConfig.ICodeSynCach

    Public CodeResxFileMd5 As String              '设计器所在的的代码文件/ 本设计器所在的的代码文件   MD5 (设计器 或者窗体可以使用 本设计器所在的代码文件来识别 窗体是否更新  一般来说
    '必须是更新了代码才可能重新生成 Resx)
    Public CodeResxFileFullPath As String         '设计器所在的的代码文件 路径
    ''' <summary>
    ''' The short form, not the full path, is what gets stored in rows and used in queries.
    ''' </summary>
    Public CodeResxFileSortPath As String         '设计器所在的的代码文件 路径简短
    Public CachFilePath As String                 '缓存的文件 每一个文件夹一个  文件不同文件同一个文件夹共享同一个sqlite文件
    ''' <summary>
    ''' Items queued by AddItem and written by Save. Save leaves the list as it is.
    ''' </summary>
    Public NewList As New List(Of CacheItem)

    Public Sub Close() Implements NetConfig.ICodeSynCach.Close
        Try

        Catch ex As Exception
            MLog.WriteLog(MessageTexts._367(), ex)
        End Try

    End Sub


    ''' <summary>
    ''' Returns False without opening the database when no target hash is set or the file is
    ''' missing. Any error is logged and also yields False.
    ''' </summary>
    Public Function IsCach(FullPath As String, SortFilePath As String) As Boolean Implements NetConfig.ICodeSynCach.IsCach
        If CodeResxFileMd5 = String.Empty Then Return False
        Dim MConnection As SqliteConnection = Nothing
        Try
            If System.IO.File.Exists(FullPath) = False Then Return False
            Dim MTimer As Integer = System.Environment.TickCount
            ' The source file is hashed anew on every call, so a changed source no longer matches
            ' its stored row.
            Dim MHash_ As String = Qt.Security.Md5Hasher.GetFileHashBlack(FullPath)
            Dim builder = New SqliteConnectionStringBuilder()
            builder.DataSource = CachFilePath
            builder.Mode = SqliteOpenMode.ReadWrite

            MConnection = New SqliteConnection(MessageTexts._355() + CachFilePath + MessageTexts._356())
            MConnection.Open()

            Dim Mcommand = New SqliteCommand(String.Empty, MConnection)
            ' Single quotes in the two paths are doubled so they stay inside SQL string literals.
            ' The hashes are inserted as they are.
            Mcommand.CommandText = MessageTexts._357() + SortFilePath.Replace("'", "''") + MessageTexts._358() + MHash_ + MessageTexts._359() + CodeResxFileSortPath.Replace("'", "''") + MessageTexts._360() + CodeResxFileMd5 + MessageTexts._361()
            Dim MValue As Object = Mcommand.ExecuteScalar()



            ' ExecuteScalar gives Nothing when the query returns no row, which counts as not
            ' cached. A DBNull value would fail the Integer conversion and land in the Catch,
            ' which also returns False.
            If IsNothing(MValue) Then MConnection.Close() : Return False
            Dim MIntValue As Integer = CType(MValue, Integer)
            MConnection.Close()
            ' Any value above zero means cached, and 0 means not cached.
            If MIntValue > 0 Then
                Return True
            Else
                Return False
            End If


        Catch ex As Exception
            MLog.WriteLog(MessageTexts._354(), ex)
        Finally
            ' Runs even after the explicit Close calls above. Closing an already closed connection
            ' does nothing, and any error here is ignored.
            Try
                If IsNothing(MConnection) = False Then MConnection.Close()
            Catch ex As Exception

            End Try

        End Try

        Return False
    End Function

    ''' <summary>
    ''' Does nothing when no items are queued or the target file no longer exists.
    ''' </summary>
    Public Sub Save() Implements NetConfig.ICodeSynCach.Save
        If NewList.Count <= 0 Then Return
        Dim MConnection As SqliteConnection = Nothing
        Try
            If System.IO.File.Exists(CodeResxFileFullPath) = False Then Return
            ' The target file is hashed again at save time, so rows record the target as it is on
            ' disk now, not CodeResxFileMd5.
            Dim MHash_2 As String = Qt.Security.Md5Hasher.GetFileHashBlack(CodeResxFileFullPath)
            Dim builder = New SqliteConnectionStringBuilder()
            builder.DataSource = CachFilePath
            builder.Mode = SqliteOpenMode.ReadWrite

            MConnection = New SqliteConnection(MessageTexts._355() + CachFilePath + MessageTexts._356())
            MConnection.Open()
            Dim Mcommand = New SqliteCommand(String.Empty, MConnection)
            ' All inserts and the final statement share one transaction. If any statement throws,
            ' Commit is never reached and the Catch closes the connection, so none of the rows are
            ' kept.
            Dim MTransaction As SqliteTransaction = MConnection.BeginTransaction()
            Mcommand.Transaction = MTransaction
            For Each Item As CacheItem In NewList
                ' Each item supplies its short source path, source hash and target path, with
                ' quotes doubled. MHash_2 is written in place of the item's TragetFileMd5.
                Mcommand.CommandText = MessageTexts._362() + Item.SoucesFile.Replace("'", "''") + MessageTexts._363() + Item.SoucesFileMd5 + MessageTexts._363() + Item.TragetFile.Replace("'", "''") + MessageTexts._363() + MHash_2 + MessageTexts._364()
                Mcommand.ExecuteNonQuery()
            Next

            ' After all items, one more statement runs with only the fresh target hash inside it.
            Mcommand.CommandText = MessageTexts._365() + MHash_2 + MessageTexts._361()
            Mcommand.ExecuteNonQuery()



            MTransaction.Commit()

            MConnection.Close()

        Catch ex As Exception
            Try
                If IsNothing(MConnection) = False Then MConnection.Close()
            Catch xe As Exception

            End Try
            MLog.WriteLog(MessageTexts._366(), ex)
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Queues one item for Save, capturing the target short path and hash as they stand at this
    ''' call. A missing file adds nothing, and errors are logged.
    ''' </summary>
    Public Sub AddItem(FullPath As String, SortFilePath As String) Implements NetConfig.ICodeSynCach.AddItem
        Try


            If System.IO.File.Exists(FullPath) = False Then Return
            Dim MTimer As Integer = System.Environment.TickCount
            Dim MHash_ As String = Qt.Security.Md5Hasher.GetFileHashBlack(FullPath)

            Dim MTragetFileFullPath As String = Me.CodeResxFileSortPath
            Dim MTragetFileMd5 As String = Me.CodeResxFileMd5
            Dim NewItem As New CacheItem With {
                .SoucesFile = SortFilePath,
                .SoucesFileMd5 = MHash_,
                .TragetFile = MTragetFileFullPath,
                .TragetFileMd5 = MTragetFileMd5
                }
            NewList.Add(NewItem)


        Catch ex As Exception
            MLog.WriteLog(MessageTexts._354(), ex)
        End Try

    End Sub

    ''' <summary>
    ''' Every string starts empty, so IsCach returns False until CodeResxFileMd5 is set.
    ''' </summary>
    Public Sub New()
        CachFilePath = String.Empty
        CodeResxFileFullPath = String.Empty
        CodeResxFileSortPath = String.Empty
        CodeResxFileMd5 = String.Empty
    End Sub


    ''' <summary>
    ''' Row shape queued by AddItem. Save's statements do not use Id or CreateDate, and CreateDate
    ''' takes Now when the item is built.
    ''' </summary>
    Public Class CacheItem
        Public Property Id As Integer = 0
        Public Property SoucesFile As String = String.Empty
        Public Property SoucesFileMd5 As String = String.Empty
        Public Property TragetFile As String = String.Empty
        Public Property TragetFileMd5 As String = String.Empty
        Public Property CreateDate As DateTime = Now
    End Class


End Class
