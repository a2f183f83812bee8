Imports System.Data.SQLite
Imports ElsaNix.Qt.Config
Imports ElsaNix.Qt.Security

Partial Public Class ProjectBuildDllSyn

    ''' <summary>
    ''' Long-lived session opened by the constructor; AddItem creates and edits cache objects in it,
    ''' SaveCachList writes them and Close disconnects it, so Close should come after SaveCachList.
    ''' </summary>
    Public VSession As DevExpress.Xpo.Session
    ''' <summary>
    ''' Cache objects created or changed by AddItem, held until SaveCachList writes them through
    ''' VSession.
    ''' </summary>
    Public NewList As New List(Of DllSynCach)
    Public UpdateList As New List(Of UpdateItem)

    ''' <summary>
    ''' One row of table "Cach": a source file and its target file, each stored as a path relative
    ''' to the language directory together with the file's MD5, so the row matches only while both
    ''' files keep the stored contents.
    ''' </summary>
    <DevExpress.Xpo.Persistent("Cach")>
    Public Class DllSynCach
        Inherits DevExpress.Xpo.XPLiteObject
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(session As DevExpress.Xpo.Session)
            MyBase.New(session)
        End Sub

        <DevExpress.Xpo.Persistent(),
         DevExpress.Xpo.Key(AutoGenerate:=True)>
        Public Property Id As Integer = 0


        Public Property SoucesFile As String = String.Empty

        Public Property SoucesFileMd5 As String = String.Empty

        Public Property TragetFile As String = String.Empty

        Public Property TragetFileMd5 As String = String.Empty

        ''' <summary>
        ''' Defaults to the moment the object is constructed, so new rows from AddItem carry their
        ''' creation time.
        ''' </summary>
        Public Property CreateDate As Date = Now
    End Class


    ''' <summary>
    ''' Returns True only when both files exist and a row holds both relative paths and both current
    ''' hashes; a missing file, no matching row or any exception gives False. It uses its own
    ''' short-lived session, not VSession, so objects still waiting in NewList are not seen.
    ''' </summary>
    Public Function IsCach(ByVal SouceFile As String, ByVal TragetFile As String) As Boolean
        Dim sess As DevExpress.Xpo.Session = Nothing
        Try
            If System.IO.File.Exists(SouceFile) = False Then
                Return False
            End If

            If System.IO.File.Exists(TragetFile) = False Then
                Return False
            End If
            Dim starttime = Environment.TickCount

            ' The source path loses the language directory and then the project config directory,
            ' while the target path loses only the language directory; AddItem and UpateItem use
            ' the same steps, and changing one side alone stops lookups from finding saved rows.
            ' Example: with language directory "C:\p\lang\", "C:\p\lang\a\b.vb" becomes "a\b.vb".
            Dim SoucesFile As String = SouceFile.Replace(MConfig.GetLangDirPath, String.Empty)
            SoucesFile = SoucesFile.Replace(System.IO.Path.GetDirectoryName(MConfig.GetProjectConfigFilePath), String.Empty)
            Dim soucesMd5 As String = Md5Hasher.GetFileHashBlack(SouceFile)

            Dim tragetMd5 As String = Md5Hasher.GetFileHashBlack(TragetFile)
            Dim Traget As String = TragetFile.Replace(MConfig.GetLangDirPath, String.Empty)

            sess = GetSession()
            Dim xp = (From xq In sess.Query(Of DllSynCach)
                      Where xq.SoucesFile = SoucesFile AndAlso
                      xq.SoucesFileMd5 = soucesMd5 AndAlso
                      xq.TragetFile = Traget AndAlso
                      xq.TragetFileMd5 = tragetMd5).Count

            ' Disconnected here and again in Finally; the second call is wrapped so any error from
            ' it is swallowed.
            sess.Disconnect()

            If xp > 0 Then
                Console.WriteLine("文件已经缓存⇒" + (Environment.TickCount - starttime).ToString)
                Return True
            End If
            Console.WriteLine("文件不存在缓存⇒" + (Environment.TickCount - starttime).ToString)
            Return False

        Catch ex As Exception
            Mlog.WriteLog("CheckDll:" & ex.Message, ex)
        Finally
            Try
                If IsNothing(sess) = False Then
                    sess.Disconnect()
                End If
            Catch ex As Exception

            End Try
        End Try
        Return False
    End Function
    ''' <summary>
    ''' Errors from disconnecting are logged, not thrown.
    ''' </summary>
    Public Sub Close()
        Try
            VSession.Disconnect()
        Catch ex As Exception
            Mlog.WriteLog("Close:", ex, TextLog.ShowLogType.Normal)
        End Try
    End Sub
    ''' <summary>
    ''' Writes directly to the database, not through NewList: for rows with this relative source
    ''' path whose stored target hash equals the SoucesMd5 argument, it sets the source hash to the
    ''' file's current hash and empties the target hash.
    ''' </summary>
    Public Sub UpateItem(ByVal vSouceFile As String, ByVal SoucesMd5 As String)
        If System.IO.File.Exists(vSouceFile) = False Then
            Return
        End If
        Dim newItem As UpdateItem = Nothing
        ' Hashing runs before the Try, so an error while reading the file reaches the caller
        ' instead of the log.
        Dim newMd5 As String = Md5Hasher.GetFileHashBlack(vSouceFile)

        Dim sess As DevExpress.Xpo.Session = Nothing
        Try
            Dim SoucesFile As String = vSouceFile.Replace(MConfig.GetLangDirPath, String.Empty)
            SoucesFile = SoucesFile.Replace(System.IO.Path.GetDirectoryName(MConfig.GetProjectConfigFilePath), String.Empty)
            sess = GetSession()
            Dim Count = sess.ExecuteNonQuery("Update Cach set SoucesFileMd5 =@NewMd5,TragetFileMd5 ='' where SoucesFile =@SoucesFile and TragetFileMd5 =@SoucesMd5",
                                             New String() {"@NewMd5", "@SoucesFile", "@SoucesMd5"},
                                             New Object() {newMd5, SoucesFile, SoucesMd5})
            sess.Disconnect()
        Catch ex As Exception
            Mlog.WriteLog("UpateItem:", ex, TextLog.ShowLogType.Normal)
        Finally
            Try
                If IsNothing(sess) = False Then
                    sess.Disconnect()
                End If
            Catch ex As Exception

            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Nothing is written here. If rows for this source and target path pair already exist,
    ''' whatever their hashes, their hashes are refreshed; otherwise a new object is made in
    ''' VSession. Either way the objects go to NewList for SaveCachList.
    ''' </summary>
    Public Sub AddItem(ByVal vSouceFile As String, ByVal TragetFile As String)
        Try
            If System.IO.File.Exists(vSouceFile) = False Then
                Return
            End If
            If System.IO.File.Exists(TragetFile) = False Then
                Return
            End If
            Dim starttime = Environment.TickCount
            Dim SoucesFile As String = vSouceFile.Replace(MConfig.GetLangDirPath, String.Empty)
            SoucesFile = SoucesFile.Replace(System.IO.Path.GetDirectoryName(MConfig.GetProjectConfigFilePath), String.Empty)
            Dim soucesMd5 As String = Md5Hasher.GetFileHashBlack(vSouceFile)

            Dim Traget As String = TragetFile.Replace(MConfig.GetLangDirPath, String.Empty)
            Dim tragetMd5 As String = Md5Hasher.GetFileHashBlack(TragetFile)

            Dim xp = (From xq In VSession.Query(Of DllSynCach)
                      Where xq.SoucesFile = SoucesFile AndAlso
                      xq.TragetFile = Traget).Count
            If xp > 0 Then
                Dim ItemR = (From xq In VSession.Query(Of DllSynCach)
                             Where xq.SoucesFile = SoucesFile AndAlso
                      xq.TragetFile = Traget).ToArray

                For Each item In ItemR
                    item.SoucesFileMd5 = soucesMd5
                    item.TragetFileMd5 = tragetMd5
                Next

                NewList.AddRange(ItemR)

            Else
                Dim newItem As DllSynCach = Nothing
                newItem = New DllSynCach(VSession)

                With newItem
                    .SoucesFile = SoucesFile
                    .SoucesFileMd5 = soucesMd5
                    .TragetFile = Traget
                    .TragetFileMd5 = tragetMd5
                End With

                NewList.Add(newItem)

            End If

        Catch ex As Exception
            Mlog.WriteLog("AddItem:" & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' VSession is opened before GetIniSession runs.
    ''' </summary>
    Sub New()

        VSession = GetSession()
        GetIniSession()

    End Sub

    ''' <summary>
    ''' Opens a new session on the SQLite file Cach\Cach.db3 under the language directory.
    ''' AutoCreateOption.None means the file and the Cach table are expected to exist already. On
    ''' failure it logs and returns Nothing, so callers then fail on first use and log that error.
    ''' </summary>
    Public Shared Function GetSession() As DevExpress.Xpo.Session
        Try
            Dim connectionStr = DevExpress.Xpo.DB.SQLiteConnectionProvider.GetConnectionString(MConfig.GetLangDirPath + "Cach\Cach.db3")


            Return New DevExpress.Xpo.Session(DevExpress.Xpo.XpoDefault.GetDataLayer(connectionStr, DevExpress.Xpo.DB.AutoCreateOption.None))

        Catch ex As Exception
            Mlog.WriteLog("GetMd5File:", ex, TextLog.ShowLogType.Normal)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Saves every object in NewList in one call. The list is not cleared, so a later call saves
    ''' the same objects again along with any added since.
    ''' </summary>
    Public Sub SaveCachList()
        If NewList.Count <= 0 Then Return
        Try
            Dim starttime = Environment.TickCount

            VSession.Save(NewList)

            Console.WriteLine("保存数据==>" + (Environment.TickCount - starttime).ToString)
        Catch ex As Exception
            Mlog.WriteLog("SaveCach:", ex, TextLog.ShowLogType.Normal)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Holds a source path with an old and a new hash value.
    ''' </summary>
    Public Class UpdateItem
        Public SoucesFile As String
        Public SoucesMd5 As String
        Public NewMd5 As String
    End Class
End Class
