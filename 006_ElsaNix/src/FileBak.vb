' Records file backups in a SQLite database file named Ver.data in the language directory, using
' DevExpress XPO for persistence. GetSession opens a session on that database and FileBakData is
' the stored record. AddFileBakDataItem turns absolute source and backup paths into relative ones
' before saving. A source path is stored relative either to the language directory or to the
' project configuration file's folder, and the record's flag says which; GetSouFilePath and
' GetBakPath rebuild absolute paths from the stored values.
Imports DevExpress.Utils.Filtering.Internal
Imports DevExpress.Xpo
Imports DevExpress.Xpo.DB
Imports MultiLangDll

Public Class FileBak

    Public Shared Function GetSession() As Session

        Try
            Dim mConnectionString = SQLiteConnectionProvider.GetConnectionString(MConfig.GetLangDirPath & "\Ver.data")

            ' DatabaseAndSchema lets XPO create the database file and its tables on first use.
            ' Each call builds a new data layer, and a failure is logged and gives Nothing.
            Dim mSession As Session = New Session(XpoDefault.GetDataLayer(mConnectionString, DevExpress.Xpo.DB.AutoCreateOption.DatabaseAndSchema))
            Return mSession
        Catch ex As Exception
            Mlog.WriteLog("获取Session出错", ex)
            Return Nothing
        End Try

    End Function

    Public Class FileBakData
        Inherits DevExpress.Xpo.XPLiteObject
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal session As DevExpress.Xpo.Session)
            MyBase.New(session)
        End Sub
        ''' <summary>
        ''' Key(True) makes XPO generate Id when the record is saved.
        ''' </summary>
        <Persistent, Key(True)>
        Public Property Id As Integer
        ''' <summary>
        ''' checked is excluded from the database and exists only in memory.
        ''' </summary>
        <DevExpress.Xpo.NonPersistent>
        Public Property checked As Boolean
        Public Property Toke As DateTime = Now
        Public Property SoucesFilePath As String = String.Empty
        Public Property SoucesFileIsLandMuDir As Boolean = False
        Public Property SoucesFileEncoding As String = String.Empty
        Public Property BakFileEncoding As String = String.Empty
        Public Property BakFilePath As String = String.Empty
        Public Property CreateDate As DateTime = Now
        Public Function GetSouFilePath() As String
            If SoucesFileIsLandMuDir Then
                Return MConfig.GetLangDirPath & "\" & SoucesFilePath
            Else
                Return IO.Path.GetDirectoryName(MConfig.GetProjectConfigFilePath) & "\" & SoucesFilePath
            End If
        End Function
        Public Function GetBakPath() As String
            Return MConfig.GetLangDirPath & "\" & BakFilePath
        End Function
    End Class
    ''' <summary>
    ''' Set once when the class is first used and not reassigned in this code, so every record saved
    ''' during one run shares this Toke value.
    ''' </summary>
    Private Shared MFileBakToke As DateTime = Now
    Public Shared Sub AddFileBakDataItem(ByVal VSouces As String, ByVal VBakFilePath As String, Optional ByVal SoucesFileIsLandMuDir As Boolean = False, Optional ByVal vSession As Session = Nothing, Optional ByVal SoucesFileEncoding As String = "", Optional ByVal BakFileEncoding As String = "")
        Try
            Mlog.WriteLog("创建备份：" & VSouces & "==>" & VBakFilePath)
            Dim vFileBakData As FileBakData = Nothing
            ' Without a session, the parameterless constructor is used, which XPO binds to its
            ' default session.
            If IsNothing(vSession) Then
                vFileBakData = New FileBakData()

            Else
                vFileBakData = New FileBakData(vSession)
            End If
            vFileBakData.Toke = MFileBakToke
            If SoucesFileIsLandMuDir = False Then
                vFileBakData.SoucesFilePath = VSouces.Replace(IO.Path.GetDirectoryName(MConfig.GetProjectConfigFilePath), String.Empty).TrimStart("\"c, "/"c)
            Else
                vFileBakData.SoucesFilePath = VSouces.Replace(MConfig.GetLangDirPath & "\", String.Empty)

            End If

            vFileBakData.SoucesFileIsLandMuDir = SoucesFileIsLandMuDir
            ' Backup paths are always stored relative to the language directory, which is what
            ' GetBakPath expects.
            vFileBakData.BakFilePath = VBakFilePath.Replace(MConfig.GetLangDirPath & "\", String.Empty)
            vFileBakData.SoucesFileEncoding = SoucesFileEncoding
            vFileBakData.BakFileEncoding = BakFileEncoding
            vFileBakData.Save()
        Catch ex As Exception
            ' Errors are only logged and not rethrown, so a caller cannot tell that a save failed.
            Mlog.WriteLog("创建备份错误" & "资源文件".Mu() & VSouces & "==>" & VBakFilePath, ex)
        End Try


    End Sub

End Class
