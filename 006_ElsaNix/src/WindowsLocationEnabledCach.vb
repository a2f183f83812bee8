' Records each source file's MD5 hash in a local SQLite database through XPO, so callers can tell
' whether a file with the same path and content was already handled. New opens one long-lived
' session, which AddItem uses to queue records in NewList. Save then writes the queue in one call,
' and Close disconnects. IsCach opens its own short-lived session for each lookup, so it sees only
' saved rows, not queued ones. Timings go to the console, and errors are logged rather than
' thrown.
Imports DevExpress.Xpo
Imports NetConfig
Imports ElsaNix.Module1
Imports ElsaNix.Qt.Config
Imports ElsaNix.Qt.Security

Partial Public Class WindowsLocationEnabledCach
    Implements ILocationWindCach
    Public VSession As Session

    Public NewList As New List(Of WinLocalCach)
    Public Sub Save() Implements ILocationWindCach.Save
        ' An empty queue skips the database round trip.
        If NewList.Count <= 0 Then
            Return
        End If
        Try
            Dim StartTicks As Integer = Environment.TickCount
            ' The elapsed milliseconds printed below cover only this save call.
            VSession.Save(NewList)
            Console.WriteLine(ResourceKeys._897() & (Environment.TickCount - StartTicks).ToString())
        Catch ex As Exception
            Mlog.WriteLog(ResourceKeys._939(), ex, TextLog.ShowLogType.Normal)
        Finally
        End Try
    End Sub

    Public Class WinLocalCach
        Inherits XPLiteObject

        Sub New()
            MyBase.New()
        End Sub

        Sub New(ByVal session As Session)
            MyBase.New(session)
        End Sub


        <KeyAttribute(True), PersistentAttribute>
        Public Property Id As Integer = 0

        Public Property SoucesFile As String = String.Empty
        Public Property SoucesFileMd5 As String = String.Empty

        ''' <summary>
        ''' Defaults to the local time at which the object is constructed.
        ''' </summary>
        Public Property CreateDate As Date = Now

    End Class

    Public Function IsCach(FullPath As String, SortFilePath As String) As Boolean Implements ILocationWindCach.IsCach
        Dim Ses As Session = Nothing
        Try
            ' A missing file counts as not cached and is never hashed.
            If Not IO.File.Exists(FullPath) Then
                Return False
            End If
            Dim StartTicks As Integer = Environment.TickCount
            Dim MdString As String = Md5Hasher.GetFileHashBlack(FullPath)
            Ses = GetSession()
            ' A row matches only when both the short path and the hash agree, so an edited file at
            ' the same path counts as not cached.
            Dim CachCount As Integer = (From x As WinLocalCach In Ses.Query(Of WinLocalCach)() Where x.SoucesFile = SortFilePath And x.SoucesFileMd5 = MdString).Count()
            Ses.Disconnect()
            If CachCount > 0 Then
                Console.WriteLine(ResourceKeys._895() & (Environment.TickCount - StartTicks).ToString())
                Return True
            End If
            Console.WriteLine(ResourceKeys._895() & (Environment.TickCount - StartTicks).ToString())
        Catch ex As Exception
            Mlog.WriteLog(ResourceKeys._938(), ex, TextLog.ShowLogType.Normal)
        Finally
            ' Disconnects again in case the query threw before the earlier disconnect, and any
            ' error here is swallowed.
            Try
                If Not IsNothing(Ses) Then
                    Ses.Disconnect()
                End If
            Catch ex As Exception

            End Try
        End Try
        ' Reached both when nothing matched and after any logged exception.
        Return False
    End Function

    Public Sub Close() Implements ILocationWindCach.Close

        Try
            VSession.Disconnect()
        Catch ex As Exception
            Mlog.WriteLog(ResourceKeys._939(), ex, TextLog.ShowLogType.Normal)
        End Try

    End Sub

    Public Shared Function GetPath() As String
        Return MConfig.GetLangDirPath & ResourceKeys._940()
    End Function

    Public Sub New()
        ' If GetSession returns Nothing, later Save, AddItem and Close calls fail inside their Try
        ' blocks and are only logged.
        VSession = GetSession()
        GetIniSession()
    End Sub
    Public Shared Function GetSession() As Session
        Try
            Dim ConStr As String = DB.SQLiteConnectionProvider.GetConnectionString(MConfig.GetLangDirPath & ResourceKeys._940())
            ' AutoCreateOption.None means the tables must already exist in the database file.
            Dim Ses As New Session(XpoDefault.GetDataLayer(ConStr, DB.AutoCreateOption.None))
            Return Ses
        Catch ex As Exception
            Mlog.WriteLog(ResourceKeys._941(), ex, TextLog.ShowLogType.Normal)
            Return Nothing
        End Try
    End Function

    Public Sub AddItem(FullPath As String, SortFilePath As String) Implements ILocationWindCach.AddItem
        Try
            If Not IO.File.Exists(FullPath) Then
                Return
            End If
            Dim StartTicks As Integer = Environment.TickCount
            Dim MdString As String = Md5Hasher.GetFileHashBlack(FullPath)
            Dim Wlc As WinLocalCach = Nothing
            ' Binding the object to VSession lets Save on that session persist it.
            Wlc = New WinLocalCach(VSession)
            With Wlc
                .SoucesFile = SortFilePath
                .SoucesFileMd5 = MdString
            End With
            NewList.Add(Wlc)
        Catch ex As Exception
            Mlog.WriteLog(ResourceKeys._937(), ex, TextLog.ShowLogType.Normal)
        End Try

    End Sub
End Class
