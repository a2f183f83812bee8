Imports DevExpress.Xpo

Namespace Tasks.BaseTask
    ''' <summary>
    ''' 语言包生成缓存：记录已生成的 .resources（及其源 resx）与 DLL 的 MD5，两者未变时跳过重新生成。
    ''' 由多个工作线程同时调用，内存中的表加锁访问；新记录在 SaveAddNewCachList 时写入库。
    ''' </summary>
    Public Class ResoucesBuildCach
        Public VSession As Session
        Public NewList As New List(Of BuildCach)
        Private VCachList As New Dictionary(Of String, BuildCach)(StringComparer.OrdinalIgnoreCase)
        Private ReadOnly VLock As New Object

        Public Class BuildCach
            Inherits XPLiteObject
            Public Sub New()
                MyBase.New()
            End Sub
            Public Sub New(ByVal session As Session)
                MyBase.New(session)
            End Sub
            <Persistent, Key(True)>
            Public Property Id As Integer = 0
            Public Property SoucesFile As String = String.Empty
            Public Property SoucesFileMd5 As String = String.Empty
            Public Property TragetFile As String = String.Empty
            Public Property TragetFileMd5 As String = String.Empty
            Public Property CreateDate As Date = Now
        End Class

        Public Shared Function GetPath() As String
            Return MConfig.GetLangDirPath & "\Cach\ResxBuildCach.db3"
        End Function

        Public Shared Function GetSession() As Session
            Try
                Return New Session(XpoDefault.GetDataLayer(DB.SQLiteConnectionProvider.GetConnectionString(GetPath()), DB.AutoCreateOption.None))
            Catch ex As Exception
                Mlog.WriteLog("ResoucesBuildCach.GetSession", ex, Qt.Config.TextLog.ShowLogType.Normal)
                Return Nothing
            End Try
        End Function

        Public Sub New()
            Try
                IniDb(GetPath(), Sub(s) s.Query(Of BuildCach).Count())
                VSession = GetSession()
                For Each item In VSession.Query(Of BuildCach).ToList()
                    VCachList(item.TragetFile) = item
                Next
            Catch ex As Exception
                Mlog.WriteLog("ResoucesBuildCach.New", ex, Qt.Config.TextLog.ShowLogType.Normal)
            End Try
        End Sub

        Private Shared Function SortPath(VFile As String) As String
            If String.IsNullOrEmpty(VFile) Then Return String.Empty
            Return VFile.Replace(MConfig.GetLangDirPath, String.Empty)
        End Function

        ''' <summary>
        ''' 目标文件存在，且目标与源文件的 MD5 与记录一致时为 True
        ''' </summary>
        Public Function FileIsCach(SouceFile As String, TragetFile As String) As Boolean
            Try
                If Not IO.File.Exists(SouceFile) OrElse Not IO.File.Exists(TragetFile) Then Return False
                Dim VItem As BuildCach = Nothing
                SyncLock VLock
                    If Not VCachList.TryGetValue(SortPath(TragetFile), VItem) Then Return False
                End SyncLock
                Return VItem.SoucesFile = SortPath(SouceFile) AndAlso
                    VItem.SoucesFileMd5 = Qt.Security.Md5Hasher.GetFileHashBlack(SouceFile) AndAlso
                    VItem.TragetFileMd5 = Qt.Security.Md5Hasher.GetFileHashBlack(TragetFile)
            Catch ex As Exception
                Mlog.WriteLog("ResoucesBuildCach.FileIsCach", ex, Qt.Config.TextLog.ShowLogType.Normal)
                Return False
            End Try
        End Function

        Public Function DllIsCach(DllFile As String) As Boolean
            Try
                If Not IO.File.Exists(DllFile) Then Return False
                Dim VItem As BuildCach = Nothing
                SyncLock VLock
                    If Not VCachList.TryGetValue(SortPath(DllFile), VItem) Then Return False
                End SyncLock
                Return VItem.TragetFileMd5 = Qt.Security.Md5Hasher.GetFileHashBlack(DllFile)
            Catch ex As Exception
                Mlog.WriteLog("ResoucesBuildCach.DllIsCach", ex, Qt.Config.TextLog.ShowLogType.Normal)
                Return False
            End Try
        End Function

        Public Sub AddItem(SouceFile As String, TragetFile As String)
            Try
                If Not IO.File.Exists(TragetFile) Then Exit Sub
                Dim SoucesMd5 = If(IO.File.Exists(SouceFile), Qt.Security.Md5Hasher.GetFileHashBlack(SouceFile), String.Empty)
                Dim TragetMd5 = Qt.Security.Md5Hasher.GetFileHashBlack(TragetFile)
                SyncLock VLock
                    Dim VItem As BuildCach = Nothing
                    If Not VCachList.TryGetValue(SortPath(TragetFile), VItem) Then
                        VItem = New BuildCach(VSession)
                        VItem.TragetFile = SortPath(TragetFile)
                        VCachList(VItem.TragetFile) = VItem
                    End If
                    VItem.SoucesFile = SortPath(SouceFile)
                    VItem.SoucesFileMd5 = SoucesMd5
                    VItem.TragetFileMd5 = TragetMd5
                    VItem.CreateDate = Now
                    If Not NewList.Contains(VItem) Then NewList.Add(VItem)
                End SyncLock
            Catch ex As Exception
                Mlog.WriteLog("ResoucesBuildCach.AddItem", ex, Qt.Config.TextLog.ShowLogType.Normal)
            End Try
        End Sub

        Public Sub AddItemDll(DllFile As String)
            AddItem(String.Empty, DllFile)
        End Sub

        Public Sub SaveAddNewCachList()
            SyncLock VLock
                If NewList.Count <= 0 Then Exit Sub
                Try
                    VSession.Save(NewList)
                    NewList.Clear()
                Catch ex As Exception
                    Mlog.WriteLog("ResoucesBuildCach.Save", ex, Qt.Config.TextLog.ShowLogType.Normal)
                End Try
            End SyncLock
        End Sub

        Public Sub Close()
            Try
                VSession.Disconnect()
            Catch ex As Exception
                Mlog.WriteLog("ResoucesBuildCach.Close", ex, Qt.Config.TextLog.ShowLogType.Normal)
            End Try
        End Sub
    End Class
End Namespace
