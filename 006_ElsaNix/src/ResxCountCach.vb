' Keeps translation counts for resx files in a SQLite database next to the language directory, so
' that counts can be reused instead of recomputed, using DevExpress XPO sessions. An instance
' opens one shared session; IsCach looks up a stored SourceFileEntry by relative path and
' write-date stamp, and AddItem queues a new entry when there is no hit. SaveAddNewCachList then
' writes the queue and prunes stored entries whose UserCount is zero, and Close releases the
' session. The shared GetCount and the instance SetCount keep a single overall total in the
' CountCach table, and each opens and disconnects its own session.
Public Partial Class ResxCountCach

    ''' <summary>
    ''' Opens a session on the file formed by appending "_CountCach.db" to the language directory
    ''' path. AutoCreateOption.None means XPO will not create the database or its schema. On failure
    ''' it logs and returns Nothing, so callers then fail inside their own Catch blocks when they
    ''' use the result.
    ''' </summary>
    Public Shared Function GetSession() As DevExpress.Xpo.Session
        Try
            Dim conn_str As String = DevExpress.Xpo.DB.SQLiteConnectionProvider.GetConnectionString(MConfig.GetLangDirPath & "_CountCach.db")

            Dim session As DevExpress.Xpo.Session = New DevExpress.Xpo.Session(DevExpress.Xpo.XpoDefault.GetDataLayer(conn_str, DevExpress.Xpo.DB.AutoCreateOption.None))

            Return session

        Catch ex As Exception
            Mlog.WriteLog("WinMainLang GetSession Error", ex, Qt.Config.TextLog.ShowLogType.Normal)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Stored entries that IsCach searches and that SaveAddNewCachList scans for pruning.
    ''' </summary>
    Public Countlist As DevExpress.Xpo.XPCollection

    ''' <summary>
    ''' Saves the queued entries first, then deletes each Countlist entry whose UserCount is 0.
    ''' Entries from AddItem start at 1 and are not in Countlist, so they survive. For example, a
    ''' stored entry hit once by IsCach has UserCount 1 and is kept, while one with 0 is deleted.
    ''' </summary>
    Public Sub SaveAddNewCachList()
        Try

            Dim lStart = Environment.TickCount

            If Me.NewList.Count > 0 Then
                Me.VSession.Save(Me.NewList)
            End If


            Dim DelList As New List(Of ResxCountCach.SourceFileEntry)
            For Each item As ResxCountCach.SourceFileEntry In Me.Countlist
                If item.UserCount = 0 Then
                    DelList.Add(item)
                End If
            Next
            If DelList.Count > 0 Then
                Me.VSession.Delete(DelList)
            End If

            Console.WriteLine("CACH Count cost =" & (Environment.TickCount - lStart).ToString)
        Catch ex As Exception
            Mlog.WriteLog("CachCount Close ", ex, Qt.Config.TextLog.ShowLogType.Normal)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Entries created by AddItem, which reach the database only when SaveAddNewCachList runs.
    ''' </summary>
    Public NewList As New List(Of ResxCountCach.SourceFileEntry)

    ''' <summary>
    ''' Does nothing for a missing file. It does not look for an existing entry with the same key,
    ''' so IsCach reads only the first match it finds.
    ''' </summary>
    Public Sub AddItem(ResxFile As String, ThAllCount As Long, NoThCount As Long)
        Try

            If IO.File.Exists(ResxFile) = False Then Return

            Dim md5 As DateTime = (New IO.FileInfo(ResxFile)).LastWriteTime
            ' Replace removes every occurrence of the directory path, not just a leading one,
            ' which turns an absolute path into the relative key.
            Dim SoucesFile As String = ResxFile.Replace(MConfig.GetLangDirPath, String.Empty)
            ' Only the date part of the write time is kept. IsCach also compares the entry's
            ' CreateDate with the write time, so a later edit on the same day misses.
            Dim SoucesFileMd5 As String = md5.ToString("yyyy-MM-dd")
            Dim item As ResxCountCach.SourceFileEntry = Nothing

            ' The entry is bound to VSession so that SaveAddNewCachList can save it through that
            ' session.
            item = New ResxCountCach.SourceFileEntry(Me.VSession)

            With item
                .SoucesFile = SoucesFile
                .SoucesFileMd5 = SoucesFileMd5
                .ThAllCount = ThAllCount
                .NoThCount = NoThCount
                ' UserCount goes from 0 to 1 here, so the new entry is not treated as unused.
                .UserCount += 1
            End With

            Me.NewList.Add(item)

        Catch ex As Exception
            Mlog.WriteLog("UserCountsCach AddItem ", ex, Qt.Config.TextLog.ShowLogType.Normal)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Updates the first CountCach row, or inserts one when the table is empty, so the table holds
    ''' one overall total.
    ''' </summary>
    Public Sub SetCount(ThAllCount As Long, NoThCount As Long)
        Dim VSession As DevExpress.Xpo.Session = Nothing
        Try
            VSession = GetSession()


            Dim car As DevExpress.Xpo.XPQuery(Of CountCach) = VSession.Query(Of CountCach)()
            Dim Vcount As Integer = car.Count


            If Vcount > 0 Then
                car.First.ThAllCount = ThAllCount
                car.First.NoThCount = NoThCount
                car.First.Save()
            Else
                Dim item As New CountCach(VSession)
                item.ThAllCount = ThAllCount
                item.NoThCount = NoThCount
                item.Save()

            End If

        Catch ex As Exception
            Mlog.WriteLog("CachCount SetCount ", ex, Qt.Config.TextLog.ShowLogType.Normal)
        Finally
            Try
                If Not IsNothing(VSession) Then
                    VSession.Disconnect()
                End If

            Catch ex As Exception
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Returns zeros without opening the database when the file is absent. If the table is empty,
    ''' the ByRef arguments keep whatever the caller passed in.
    ''' </summary>
    Public Shared Sub GetCount(ByRef ThAllCount As Long, ByRef NoThCount As Long)

        Dim VSession As DevExpress.Xpo.Session = Nothing
        Try
            If System.IO.File.Exists(MConfig.GetLangDirPath & "_CountCach.db") = False Then
                ThAllCount = 0
                NoThCount = 0
                Return
            End If

            VSession = GetSession()
            Dim car As DevExpress.Xpo.XPQuery(Of CountCach) = VSession.Query(Of CountCach)()
            Dim Vcount As Integer = car.Count

            If Vcount > 0 Then
                ThAllCount = car.First.ThAllCount
                NoThCount = car.First.NoThCount
            End If
            VSession.Disconnect()

        Catch ex As Exception
            ThAllCount = 0
            NoThCount = 0
            Mlog.WriteLog("CachCount GetCount ", ex, Qt.Config.TextLog.ShowLogType.Normal)

        Finally
            Try
                If Not IsNothing(VSession) Then
                    VSession.Disconnect()
                End If

            Catch ex As Exception
            End Try
        End Try
    End Sub
    Public NewCountList As New List(Of ResxCountCach.CountCach)


    ''' <summary>
    ''' ''//这个 计数的信息.
    ''' </summary>
    Public Class CountCach
        Inherits DevExpress.Xpo.XPLiteObject

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal session As DevExpress.Xpo.Session)
            MyBase.New(session)
        End Sub

        ''' <summary>
        ''' Key(True) lets XPO generate the Id when the row is inserted.
        ''' </summary>
        <DevExpress.Xpo.Persistent, DevExpress.Xpo.Key(True)>
        Public Property Id() As Integer = 0
        Public Property ThAllCount() As Long = 0
        Public Property NoThCount() As Long = 0
        ''' <summary>
        ''' Set to the construction time; it is the timestamp IsCach compares with the file's write
        ''' time.
        ''' </summary>
        Public Property CreateDate() As DateTime = Now
    End Class


    ''' <summary>
    ''' One cached row per resx file, with its counts and a UserCount hit counter used for pruning.
    ''' </summary>
    Public Class SourceFileEntry
        Inherits DevExpress.Xpo.XPLiteObject

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal session As DevExpress.Xpo.Session)
            MyBase.New(session)
        End Sub

        <DevExpress.Xpo.Key(True), DevExpress.Xpo.Persistent>
        Public Property Id() As Integer = 0
        Public Property SoucesFile As String = String.Empty 'As 相对保证..
        ''' <summary>
        ''' Holds the file's last-write date formatted as yyyy-MM-dd, not a hash.
        ''' </summary>
        Public Property SoucesFileMd5 As String = String.Empty
        Public Property ThAllCount() As Long = 0
        Public Property NoThCount() As Long = 0
        Public Property UserCount As Integer = 0
        Public Property CreateDate() As DateTime = Now

    End Class

    ''' <summary>
    ''' A hit copies the counts from the first match and raises its UserCount in memory. A miss or
    ''' an exception returns False and leaves the ByRef arguments unchanged.
    ''' </summary>
    Public Function IsCach(ResxPath As String, ByRef ThAllCount As Long, ByRef NoThCount As Long) As Boolean
        Try

            Dim SoucesFile As String
            Dim SoucesFileMd5 As String
            If IO.File.Exists(ResxPath) = False Then Return False

            Dim md5 As DateTime = (New IO.FileInfo(ResxPath)).LastWriteTime


            SoucesFile = ResxPath.Replace(MConfig.GetLangDirPath, String.Empty)
            SoucesFileMd5 = md5.ToString("yyyy-MM-dd")


            ' The query runs over the in-memory Countlist, and And evaluates all three conditions.
            ' Count() and each First() enumerate it again.
            Dim ff = From x As SourceFileEntry In Me.Countlist
                     Where x.SoucesFile = SoucesFile And x.SoucesFileMd5 = SoucesFileMd5 And x.CreateDate >= md5

            Dim Count = ff.Count()
            If Count > 0 Then
                ThAllCount = ff.First.ThAllCount
                NoThCount = ff.First.NoThCount
                ff.First.UserCount += 1
                Return True
            Else
                Return False
            End If


        Catch ex As Exception
            Mlog.WriteLog("ResxCountCach IsCach ", ex, Qt.Config.TextLog.ShowLogType.Normal)
        Finally

        End Try
        Return False
    End Function

    ''' <summary>
    ''' Call this after SaveAddNewCachList, which still needs VSession.
    ''' </summary>
    Public Sub Close()
        Try
            Me.VSession.Disconnect()

        Catch ex As Exception
            Mlog.WriteLog("CachCount Close ", ex, Qt.Config.TextLog.ShowLogType.Normal)
        End Try
    End Sub

    ''' <summary>
    ''' Session shared by the instance methods; it is opened in the constructor and released by
    ''' Close.
    ''' </summary>
    Public VSession As DevExpress.Xpo.Session

    ''' <summary>
    ''' If GetSession fails, VSession is Nothing and later instance calls fall into their Catch
    ''' blocks.
    ''' </summary>
    Public Sub New()
        Me.VSession = GetSession()
        Me.Countlist = Nothing
        GetIniSession()
    End Sub

End Class
