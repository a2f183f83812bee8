' Keeps a SQLite cache, accessed through DevExpress XPO, of which source files have already been
' synced into the x_code_resx.xml target. A record pairs a source file's short path and MD5 with
' the target's short path and MD5. IsCach looks for an exact match of all four values, AddItem
' queues new records in NewList, and Save writes them. The intended order is construct, then
' IsCach and AddItem per file, then Save, then Close. The constructor hashes the target once; Save
' hashes it again and applies that hash to every stored row.
Imports DevExpress.Xpo
Imports DevExpress.Xpo.DB

Partial Public Class CodeSynCach
    Implements NetConfig.ICodeSynCach
    Public CodeResxFileSortPath As String = String.Empty
    Public NewList As New List(Of CodeSyncRecord)
    Public CodeResxFileMd5 As String = String.Empty
    Public CodeResxFileFullPath As String = String.Empty
    ''' <summary>
    ''' The field initializer runs before the constructor body, so this session exists before any
    ''' path is set; it is Nothing if GetSession failed.
    ''' </summary>
    Public VSession As Session = GetSession()

    Public Shared Function GetCodeResxFileMd5() As String
        Dim VFullPath As String = GetCodeResxFileFullPath()
        Dim md5 = ElsaNix.Qt.Security.Md5Hasher.GetFileHashBlack(VFullPath)
        Return md5
    End Function

    Public Shared Function GetCodeResxFileSortPath() As String
        ' For example, with a language directory of C:\L the full path is
        ' C:\L\_FuncOther\DbData\x_code_resx.xml and the result is
        ' \_FuncOther\DbData\x_code_resx.xml.
        Dim VFullPath As String = MConfig.GetLangDirPath & "\_FuncOther\DbData\x_code_resx.xml"
        Return VFullPath.Replace(MConfig.GetLangDirPath, String.Empty)
    End Function

    Public Shared Function GetSession() As Session

        Try
            Dim connstr As String
            ' AutoCreateOption.None means the database file and CodeSynData table must already
            ' exist; XPO will not create them.
            connstr = SQLiteConnectionProvider.GetConnectionString(MConfig.GetLangDirPath & "\_FuncOther\DbData\" & NetConfig.CachCodeFileName)
            Dim objLayer = XpoDefault.GetDataLayer(connstr, AutoCreateOption.None)
            Dim session1 As Session = New Session(objLayer)
            Return session1
        Catch ex As Exception
            Mlog.WriteLog("获取Session出错", ex, ElsaNix.Qt.Config.TextLog.ShowLogType.Normal)
            ' Callers receive Nothing on failure, so a later use of the session throws instead.
            Return Nothing
        End Try


    End Function

    Public Sub AddItem(FullPath As String, SortFilePath As String) Implements NetConfig.ICodeSynCach.AddItem
        Try
            ' A missing source file is skipped without logging, so no record is queued for it.
            If IO.File.Exists(FullPath) = False Then
                Exit Sub
            End If
            Dim T_ms1 As Integer = Environment.TickCount
            Dim SoucesFileMd5 = ElsaNix.Qt.Security.Md5Hasher.GetFileHashBlack(FullPath)

            Dim TragetFile = Me.CodeResxFileSortPath
            ' This constructor-time hash is provisional; Save replaces it with a fresh one.
            Dim TragetFileMd5 = Me.CodeResxFileMd5
            ' The record is bound to VSession, which is why Save must persist it through that same
            ' session.
            Dim Xdata = New CodeSyncRecord(VSession)
            With Xdata
                .SoucesFile = SortFilePath
                .SoucesFileMd5 = SoucesFileMd5
                .TragetFile = TragetFile
                .TragetFileMd5 = TragetFileMd5
            End With
            Me.NewList.Add(Xdata)
        Catch ex As Exception
            Mlog.WriteLog("添加数据出错", ex, ElsaNix.Qt.Config.TextLog.ShowLogType.Normal)
        End Try
    End Sub

    Public Function IsCach(FullPath As String, SortFilePath As String) As Boolean Implements NetConfig.ICodeSynCach.IsCach
        Dim VSession1 As Session = Nothing
        ' Without a target hash, nothing can match, so every file counts as not cached.
        If Me.CodeResxFileMd5 = String.Empty Then
            Return False
        End If
        Try
            If IO.File.Exists(FullPath) = False Then
                Return False
            End If
            Dim t_ms1 As Integer = Environment.TickCount
            Dim SoucesFileMd5 = ElsaNix.Qt.Security.Md5Hasher.GetFileHashBlack(FullPath)

            Dim TragetFile = Me.CodeResxFileSortPath
            Dim TragetFileMd5 = Me.CodeResxFileMd5

            ' Opens a separate session per check rather than reusing VSession, and disconnects it
            ' before returning.
            VSession1 = GetSession()
            ' All four columns must match, so editing either the source file or the target changes
            ' a hash and forces a miss.
            Dim qurey = VSession1.Query(Of CodeSyncRecord)().Where(Function(s) s.SoucesFile = SortFilePath And s.SoucesFileMd5 = SoucesFileMd5 And s.TragetFile = TragetFile And s.TragetFileMd5 = TragetFileMd5).Count
            VSession1.Disconnect()
            If qurey > 0 Then
                Console.WriteLine("TExistsitemByMd5 Time." & (Environment.TickCount - t_ms1).ToString)
                Return True
            End If
            Console.WriteLine("TExistsitemByMd5 Time." & (Environment.TickCount - t_ms1).ToString)
            Return False
        Catch ex As Exception
            Mlog.WriteLog("查询数据是否存在出错", ex, ElsaNix.Qt.Config.TextLog.ShowLogType.Normal)
        Finally
            Try
                ' Disconnect may already have run above; the empty Catch absorbs any error from
                ' disconnecting a second time.
                If Not IsNothing(VSession1) Then
                    VSession1.Disconnect()
                End If
            Catch

            End Try
        End Try
        ' Reached only after an exception, so a failed lookup is treated as not cached.
        Return False
    End Function
    Public Shared Function GetCodeResxFileFullPath() As String
        Dim VFullPath As String = MConfig.GetLangDirPath & "\_FuncOther\DbData\x_code_resx.xml"
        Return VFullPath
    End Function
    Public Sub Save() Implements NetConfig.ICodeSynCach.Save
        If Me.NewList.Count <= 0 Then
            Exit Sub
        End If
        Try
            Dim t_ms1 As Integer = Environment.TickCount
            ' Rehashes the target now, because it may have been rewritten after this object
            ' computed CodeResxFileMd5.
            Dim xmd5 = ElsaNix.Qt.Security.Md5Hasher.GetFileHashBlack(Me.CodeResxFileFullPath)
            For Each item In Me.NewList
                item.TragetFileMd5 = xmd5
            Next

            Me.VSession.Save(Me.NewList)
            ' Sets every row's target hash to the current one, so records saved earlier still
            ' match the new target file on the next IsCach.
            Me.VSession.ExecuteNonQuery("update CodeSynData  set TragetFileMd5 = @TragetFileMd5", New String() {"@TragetFileMd5"}, New Object() {xmd5})

            Console.WriteLine("Save Time." & (Environment.TickCount - t_ms1).ToString)
        Catch ex As Exception
            Mlog.WriteLog("保存数据出错", ex, ElsaNix.Qt.Config.TextLog.ShowLogType.Normal)
        Finally

        End Try
    End Sub

    Public Shared Function GetPath() As String
        Dim VFullPath As String = MConfig.GetLangDirPath & "\_FuncOther\DbData\" & NetConfig.CachCodeFileName
        Return VFullPath
    End Function

    ''' <summary>
    ''' Order matters: the paths must be set before the target is hashed, since GetCodeResxFileMd5
    ''' hashes the full path.
    ''' </summary>
    Sub New()
        GetIniSession()
        Me.CodeResxFileFullPath = GetCodeResxFileFullPath()
        Me.CodeResxFileSortPath = GetCodeResxFileSortPath()
        Me.CodeResxFileMd5 = GetCodeResxFileMd5()

    End Sub

    ''' <summary>
    ''' Maps to the CodeSynData table that the raw UPDATE in Save also names.
    ''' </summary>
    <Persistent("CodeSynData")>
    Public Class CodeSyncRecord
        Inherits XPLiteObject
        Sub New()
        End Sub
        Sub New(ByVal session As Session)
            MyBase.New(session)
        End Sub
        ''' <summary>
        ''' Key(True) lets the database generate Id on insert.
        ''' </summary>
        <Key(True), Persistent> Public Property Id() As Integer = 0
        Public Property SoucesFile As String = String.Empty
        Public Property SoucesFileMd5 As String = String.Empty

        Public Property TragetFile As String = String.Empty
        Public Property TragetFileMd5 As String = String.Empty

        ''' <summary>
        ''' The timestamp is taken when the object is created in memory, not when it is saved.
        ''' </summary>
        Public Property CreateDate As DateTime = Now

    End Class


    ''' <summary>
    ''' Releases the shared VSession; errors are only logged, so Close never throws.
    ''' </summary>
    Public Sub Close() Implements NetConfig.ICodeSynCach.Close
        Try

            Me.VSession.Disconnect()
        Catch ex As Exception
            Mlog.WriteLog("Close Error", ex, ElsaNix.Qt.Config.TextLog.ShowLogType.Normal)
        End Try

    End Sub
End Class
