' Records translation history and resource-file checksums into a SQLite database through a
' background writer. Callers build HisInof_ items and pass them to AddHis, which puts them on a
' synchronized queue and, unless buffered saving is configured, starts WirteHis on a thread-pool
' thread through StratHisAddInitail. WirteHis drains the queue inside an XPO session transaction
' and picks the target table from each item's VOpertionType. It commits every 50000 rows, and
' again on exit once EndHisAddInfoDataSave has marked the input finished. GetResoucesFileSynList
' returns the stored path/MD5 pairs and then empties that table.
Imports System.Data.SQLite
Imports System.Threading
Imports System.Web
Imports DevExpress.XtraGauges.Core.Base
Imports MultiLangDll
Imports ElsaNix.Localization.Data
Imports ElsaNix.Qt.Config

Public Class BaseDatabase
    ''' <summary>
    ''' Selects which table WirteHis writes a queued item into; only HisInof and ResoucesFileSyn
    ''' have an insert branch there.
    ''' </summary>
    Public Enum OpertionType_
        HisInof = 0
        ResoucesFileSyn = 1
        AddBak = 2
    End Enum


    ''' <summary>
    ''' 资源文件同步结构
    ''' </summary>
    Public Class ResoucesFileSyn
        Inherits DevExpress.Xpo.XPObject

        ''' <summary>
        ''' A new XPO-mapped ResoucesFileSyn object from either constructor starts with an empty
        ''' path and MD5 and the current time.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.FilePath = System.String.Empty
            Me.Md5 = System.String.Empty
            Me.AddDate = System.DateTime.Now
        End Sub

        Public Sub New(ByVal session As DevExpress.Xpo.Session)
            MyBase.New(session)
            Me.FilePath = System.String.Empty
            Me.Md5 = System.String.Empty
            Me.AddDate = System.DateTime.Now
        End Sub

        ''' <summary>
        ''' The XPO size attribute limits FilePath to 300 characters; Md5 is sized 32, the length of
        ''' a hex MD5 digest.
        ''' </summary>
        <DevExpress.Xpo.SizeAttribute(300)>
        Public Property FilePath As System.String

        <DevExpress.Xpo.NullValueAttribute(true)>
        <DevExpress.Xpo.SizeAttribute(32)>
        Public Property Md5 As System.String

        Public Property AddDate As System.DateTime
    End Class

    ''' <summary>
    ''' Inserts one million identical en/cn sample rows into HisInof in HisInof.dll in the language
    ''' directory, all inside one transaction. The commit happens only when count is above zero. An
    ''' exception just closes the connection, leaving the transaction uncommitted.
    ''' </summary>
    <MultiLangDll.NoMuSCan(True, True)>
    Public Shared Sub InstlHisTest()
        Dim dbPath As String = Module1.MConfig.GetLangDirPath & "/HisInof.dll"
        Dim conn As New SQLite.SQLiteConnection(String.Format("Data Source={0};Version=3;", dbPath))
        Dim cmd As New SQLiteCommand(conn)
        Dim trans As SQLiteTransaction = Nothing
        Try
            conn.Open()
            trans = conn.BeginTransaction
            cmd.Transaction = trans
            Dim count As Integer = 0
            ' Each INSERT is built by string interpolation, with quotes removed from the content
            ' fields before HTML encoding, the same scheme WirteHis uses.
            For i As Integer = 0 To 1000000 - 1
                Dim his As New HisInof_
                With his
                    .Slang = "en"
                    .Tlang = "cn"
                    .SContent = "test"
                    .TContent = "测试"
                End With
                Dim Sql As String = ($"INSERT INTO HisInof(Slang, Tlang,SContent,TContent,AddDate) VALUES('{his.Slang}','{his.Tlang}','{HttpUtility.HtmlEncode(his.SContent.Replace("'", String.Empty))}','{HttpUtility.HtmlEncode(his.TContent.Replace("'", String.Empty))}','{Now.ToString("yyyy-MM-dd HH:mm:ss")}');")
                cmd.CommandText = Sql
                ' ExecuteNonQuery returns the affected row count, 1 per insert, so a full run ends
                ' with count at 1000000.
                count += cmd.ExecuteNonQuery

            Next
            If count > 0 Then
                trans.Commit()
                conn.Close()
            End If
        Catch ex As Exception
            Try
                If conn.State = ConnectionState.Open Then
                    conn.Close()
                End If
            Catch
            End Try

        End Try

    End Sub


    ''' <summary>
    ''' Follows InstlHisTest but writes 200000 ResoucesFileSyn rows whose FilePath embeds the
    ''' running count. Paths run from "C\0\\sadasd" to "C\199999\\sadasd", because count is read
    ''' before it is incremented. After the commit, a message box shows the time elapsed since dd.
    ''' </summary>
    <MultiLangDll.NoMuSCan(True, True)>
    Public Shared Sub InstlHisTestB()
        Dim dd As Date = Now
        Dim dbPath As String = Module1.MConfig.GetLangDirPath & "/HisInof.dll"
        Dim conn As New SQLite.SQLiteConnection(String.Format("Data Source={0};Version=3;", dbPath))
        Dim cmd As New SQLiteCommand(conn)
        Dim trans As SQLiteTransaction = Nothing
        Try
            conn.Open()
            trans = conn.BeginTransaction
            cmd.Transaction = trans
            Dim count As Integer = 0
            For i As Integer = 0 To 100000 * 2 - 1
                Dim his As New HisInof_
                With his
                    .FilePath = "C\" & count.ToString & "\\sadasd"
                    .Md5 = "asdasd"
                End With
                Dim Sql As String = ($"INSERT INTO ResoucesFileSyn(FilePath, Md5,AddDate) VALUES('{his.FilePath}','{his.Md5}','{Now.ToString("yyyy-MM-dd HH:mm:ss")}');")
                cmd.CommandText = Sql
                count += cmd.ExecuteNonQuery

            Next
            If count > 0 Then
                trans.Commit()
                conn.Close()
                MsgBox((Now - dd).ToString)
            End If
        Catch ex As Exception
            Try
                If conn.State = ConnectionState.Open Then
                    conn.Close()
                End If
            Catch
            End Try

        End Try

    End Sub

    ''' <summary>
    ''' The queue is wrapped as synchronized so AddHis callers and the WirteHis pool thread can
    ''' enqueue and dequeue concurrently; the session stays Nothing until WirteHis obtains one.
    ''' </summary>
    Public Sub New()
        VHisInofList = Queue.Synchronized(New Queue())
        VIsAddRun = False
        VOpertionType = OpertionType_.HisInof
        VDataAddEnd = False
        VSession = Nothing
    End Sub

    ''' <summary>
    ''' XPO-mapped history row: SContent holds up to 1000 characters and TContent up to 2000, and
    ''' both accept null.
    ''' </summary>
    Public Class HisInof
        Inherits DevExpress.Xpo.XPObject

        Public Sub New()
            MyBase.New()
            Me.Slang = String.Empty
            Me.Tlang = String.Empty
            Me.SContent = String.Empty
            Me.TContent = String.Empty
            Me.AddDate = Now
        End Sub

        Public Sub New(ByVal session As DevExpress.Xpo.Session)
            MyBase.New(session)
            Me.Slang = String.Empty
            Me.Tlang = String.Empty
            Me.SContent = String.Empty
            Me.TContent = String.Empty
            Me.AddDate = Now
        End Sub

        Public Property Slang As String

        Public Property Tlang As String

        <DevExpress.Xpo.SizeAttribute(1000)>
        <DevExpress.Xpo.NullValueAttribute(True)>
        Public Property SContent As String

        <DevExpress.Xpo.NullValueAttribute(True)>
        <DevExpress.Xpo.SizeAttribute(2000)>
        Public Property TContent As String


        Public Property AddDate As Date
    End Class
#Region "新版"

    ''' <summary>
    ''' Plain queue item that carries fields for every operation type. WirteHis reads Slang, Tlang,
    ''' SContent and TContent for HisInof, and FilePath and Md5 for ResoucesFileSyn; the Bak*
    ''' properties are not read in this class.
    ''' </summary>
    Public Class HisInof_
        Public VOpertionType As OpertionType_ = OpertionType_.HisInof
        Public Property Slang As String = String.Empty

        Public Property Tlang As String = String.Empty

        Public Property SContent As String = String.Empty

        Public Property TContent As String = String.Empty

        Public Property AddDate As Date = Now
        Public Property FilePath As String = String.Empty
        Public Property Md5 As String = String.Empty


        Public Property BakSouToke As String = String.Empty
        Public Property BakSouFile As String = String.Empty
        Public Property BakBakFile As String = String.Empty
        Public Property BakBakIsSouLangDir As Boolean = False
        Public Property BakBakDate As Date = Now

        ''' <summary>
        ''' Constructor for file-sync items; the ByRef parameter is only read.
        ''' </summary>
        Public Sub New(ByRef VOpertionType As OpertionType_, FilePath As String, Md5 As String)
            Me.VOpertionType = VOpertionType
            Me.FilePath = FilePath
            Me.Md5 = Md5
        End Sub

        Public Sub New()

        End Sub
    End Class
    '记录新翻译结果
    Public VHisInofList As Queue
    ''' <summary>
    ''' WirteHis replaces this session each time it passes the Retry label, including after every
    ''' batch commit.
    ''' </summary>
    Public VSession As DevExpress.Xpo.Session
    ''' <summary>
    ''' 添加一条新内容 翻译内容
    ''' 文件内容同步
    ''' HisInof_
    ''' Bakzip_
    ''' </summary>
    ''' <remarks></remarks>
    Public VOpertionType As OpertionType_
    ''' <summary>
    ''' A set flag stops StratHisAddInitail from queuing another writer, and clearing it makes the
    ''' outer loop in WirteHis finish.
    ''' </summary>
    Private VIsAddRun As Boolean
    ''' <summary>
    ''' Marks that no more items will arrive, so WirteHis commits the open transaction when it
    ''' exits.
    ''' </summary>
    Private VDataAddEnd As Boolean
    '标记数据后续不会添加了 退出队列清理程序
    Public Sub EndHisAddInfoDataSave()
        VDataAddEnd = True
        VIsAddRun = False
    End Sub


    ''' <summary>
    ''' Resets the end flag and queues WirteHis on the thread pool unless the run flag already shows
    ''' a writer.
    ''' </summary>
    Public Sub StratHisAddInitail()
        VDataAddEnd = False
        If VIsAddRun = False Then
            VIsAddRun = True
            Call Threading.ThreadPool.QueueUserWorkItem(AddressOf WirteHis)
        End If
    End Sub

    ''' <summary>
    ''' With ThInfoBufferSave off, each add tries to start the writer; with it on, items accumulate
    ''' until StratHisAddInitail is called.
    ''' </summary>
    Public Sub AddHis(ByRef HisItem As HisInof_)
        VHisInofList.Enqueue(HisItem)
        VDataAddEnd = False
        If MSystemConfig.ThInfoBufferSave = False Then
            StratHisAddInitail()
        End If
    End Sub

    ''' <summary>
    ''' Runs on a pool thread: opens a session and transaction, then executes one INSERT per
    ''' dequeued item while VIsAddRun is set.
    ''' </summary>
    Private Sub WirteHis()
Retry:
        Try
            VSession = FileBak.GetSession()
            VSession.BeginTransaction()
            Dim AddOkCount As Integer = 0
            Do While VIsAddRun
                ' When the queue is empty and VIsAddRun stays true, the outer loop re-checks the
                ' queue without waiting.
                Do While VHisInofList.Count > 0
                    Dim TempHis As HisInof_ = VHisInofList.Dequeue
                    ' Nothing entries are skipped.
                    If IsNothing(TempHis) Then
                        Continue Do
                    End If
                    Dim Sql As String = String.Empty
                    If TempHis.VOpertionType = OpertionType_.ResoucesFileSyn Then
                        Sql = ($"INSERT INTO ResoucesFileSyn(FilePath, Md5,AddDate) VALUES('{Replace(TempHis.FilePath, "'", "''")}','{Replace(TempHis.Md5, "'", "''")}','{Now.ToString("yyyy-MM-dd HH:mm:ss")}');")
                    ElseIf TempHis.VOpertionType = OpertionType_.HisInof Then
                        ' Language codes keep their quotes by doubling them. For the content
                        ' fields, quotes are removed and then HTML-encoded, so "it's <b>" is
                        ' stored as "its &lt;b&gt;".
                        Sql = ($"INSERT INTO HisInof(Slang, Tlang,SContent,TContent,AddDate) VALUES('{Replace(TempHis.Slang, "'", "''")}','{Replace(TempHis.Tlang, "'", "''")}','{HttpUtility.HtmlEncode(TempHis.SContent.Replace("'", String.Empty))}','{HttpUtility.HtmlEncode(TempHis.TContent.Replace("'", String.Empty))}','{Now.ToString("yyyy-MM-dd HH:mm:ss")}');")
                    End If
                    AddOkCount += VSession.ExecuteNonQuery(Sql)
                    ' AddOkCount counts rows in the current transaction. At 50000 it commits and
                    ' jumps to Retry, which takes a new session and transaction. For example,
                    ' 120000 queued items give two commits of 50000 rows, leaving 20000 rows for
                    ' the exit path.
                    If AddOkCount < 50000 Then
                        Continue Do
                    End If
                    AddOkCount = 0
                    Dim dbs As Date = Now
                    Try
                        VSession.CommitTransaction()
                        Debug.WriteLine("保存花费时间毫秒 :".Mu & (Now - dbs).TotalMilliseconds.ToString)
                        GoTo Retry
                    Catch ex As Exception
                        Try
                        Catch

                        End Try
                        ' A failed commit is rethrown to the outer handler, which logs it, stops
                        ' the writer and disconnects the session.
                        Throw
                    End Try

                    '分段插入

                Loop
            Loop
            ' On exit, the transaction commits when buffering is off or the end flag is set. With
            ' buffering on and no end signal, it commits only if at least 100 rows are pending;
            ' otherwise those rows stay uncommitted in the session.
            If MSystemConfig.ThInfoBufferSave = False Or VDataAddEnd = True Then
                VSession.CommitTransaction()
                VIsAddRun = False
            ElseIf VIsAddRun = False AndAlso AddOkCount >= 100 Then
                VSession.CommitTransaction()
                VIsAddRun = False
            End If
        Catch ex As Exception
            Mlog.WriteLog("添加HIS", ex, TextLog.ShowLogType.Normal)
            VIsAddRun = False
            Try
                VSession.Disconnect()
            Catch

            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Reads all FilePath/md5 pairs into a dictionary keyed by path, then deletes every row, so
    ''' each stored pair is returned once. Any error returns an empty dictionary. A duplicate path
    ''' makes Add throw; the reader is closed, the outer Catch swallows the error, and the table is
    ''' not deleted.
    ''' </summary>
    Public Function GetResoucesFileSynList() As Dictionary(Of String, String)
        Try
            Dim dd As Date = Now
            Dim Back As New Dictionary(Of String, String)
            Dim odr As SQLiteDataReader = MSqllite.ExecuteReader("Select FilePath,md5 From ResoucesFileSyn")
            ' An empty table returns early with an empty dictionary and leaves the table
            ' untouched.
            If IsNothing(odr) = False Then
                If odr.HasRows = False Then
                    odr.Close()
                    Return New Dictionary(Of String, String)
                End If
            End If

            Try
                Do While odr.Read
                    Back.Add(odr("FilePath"), odr("md5"))
                Loop
            Catch
                odr.Close()
                Throw
            End Try

            odr.Close()
            ' The reader is closed before the delete runs; the deleted-row count is not used.
            Dim ffs As Integer = MSqllite.ExecuteNonQuery("Delete  From  ResoucesFileSyn")
            Return Back
        Catch

        End Try
        Return New Dictionary(Of String, String)
    End Function

#End Region
End Class
