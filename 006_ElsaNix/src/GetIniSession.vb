Imports DevExpress.Xpo
Imports DevExpress.Xpo.DB

''' <summary>
''' 缓存库初始化：各缓存类的 GetSession 以 AutoCreateOption.None 打开，库文件和表须先由 GetIniSession 建好。
''' </summary>
Friend Module CachSessionIni
    ''' <summary>
    ''' 库文件所在目录不存在时创建，再以 DatabaseAndSchema 打开并查询一次各缓存表，使库和表存在。失败只记日志。
    ''' </summary>
    Friend Sub IniDb(DbFile As String, Touch As Action(Of Session))
        Dim s As Session = Nothing
        Try
            Dim VDir = IO.Path.GetDirectoryName(DbFile)
            If Not String.IsNullOrEmpty(VDir) AndAlso Not IO.Directory.Exists(VDir) Then IO.Directory.CreateDirectory(VDir)
            s = New Session(XpoDefault.GetDataLayer(SQLiteConnectionProvider.GetConnectionString(DbFile), AutoCreateOption.DatabaseAndSchema))
            Touch(s)
        Catch ex As Exception
            Mlog.WriteLog("GetIniSession", ex, Qt.Config.TextLog.ShowLogType.Normal)
        Finally
            Try
                If s IsNot Nothing Then s.Disconnect()
            Catch ex As Exception
            End Try
        End Try
    End Sub
End Module

Partial Public Class WindowsLocationInfo
    Public Shared Sub GetIniSession()
        IniDb(GetPath(), Sub(s) s.Query(Of WinLocalItem).Count())
    End Sub
End Class

Partial Public Class WindowsLocationEnabledCach
    Public Shared Sub GetIniSession()
        IniDb(GetPath(), Sub(s) s.Query(Of WinLocalCach).Count())
    End Sub
End Class

Partial Public Class CodeSynCach
    Public Shared Sub GetIniSession()
        IniDb(GetPath(), Sub(s) s.Query(Of CodeSyncRecord).Count())
    End Sub
End Class

Partial Public Class FileCodeScan_ResultData
    Public Shared Sub GetIniSession()
        IniDb(MConfig.GetLangDirPath & "FileCodeScan_ResultData.db3", Sub(s) s.Query(Of ResultData).Count())
    End Sub
End Class

Partial Public Class ResxCountCach
    ' Also loads the cached per-file counts that IsCach and SaveAddNewCachList go through.
    Public Sub GetIniSession()
        IniDb(MConfig.GetLangDirPath & "_CountCach.db", Sub(s)
                                                             s.Query(Of CountCach).Count()
                                                             s.Query(Of SourceFileEntry).Count()
                                                         End Sub)
        Countlist = New XPCollection(VSession, GetType(SourceFileEntry))
    End Sub
End Class

Partial Public Class ProjectBuildDllSyn
    Public Shared Sub GetIniSession()
        IniDb(MConfig.GetLangDirPath + "Cach\Cach.db3", Sub(s) s.Query(Of DllSynCach).Count())
    End Sub
End Class

Partial Public Class ResxFileSynCach
    Public Shared Sub GetIniSession()
        IniDb(MConfig.GetLangDirPath & "\ProLangCach.dc", Sub(s) s.Query(Of ResxSynCach).Count())
    End Sub
End Class
