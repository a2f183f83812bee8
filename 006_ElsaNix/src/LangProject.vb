Imports DevExpress.Xpo
Imports DevExpress.Xpo.DB
Imports ElsaNix.Qt.Serialization2

''' <summary>
''' 多语言项目：读取项目配置文件，创建新项目（配置文件、语言目录与项目数据库）。
''' </summary>
Public Class LangProject
    ''' <summary>
    ''' 读取配置文件，失败时记录日志并返回 Nothing。
    ''' </summary>
    Public Shared Function ReadConfigFile(FilePath As String) As BaseConfig
        Try
            Return CType(Serialization.DataDeSerialization(IO.File.ReadAllText(FilePath), GetType(BaseConfig)), BaseConfig)
        Catch ex As Exception
            Mlog.WriteLog("LangProject.ReadConfigFile:" & FilePath, ex, Qt.Config.TextLog.ShowLogType.Normal)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' 为工程文件 ProjectFilePath 创建多语言项目：配置写入 ConfigFilePath，语言目录 LangDirName 建在配置文件旁，
    ''' 并建好项目数据库。成功后 MConfig/MConfigFilePath 指向新项目。工程文件在配置文件目录之下时保存相对路径。
    ''' </summary>
    Public Shared Function CreateLangProject(ProjectFilePath As String, ConfigFilePath As String, LangDirName As String,
                                             ProjectType As BaseConfig.ProjectTypeEnum, ProjectLang As BaseConfig.ProjectLangEnum) As Boolean
        Try
            ' 创建过程显示在明细窗口中，StartNewProject 在创建成功后关闭它
            MShowInfo.ShowMinModeForm()
            MConfigFilePath = ConfigFilePath
            Dim VConfig As New BaseConfig
            With VConfig
                .ProjectType = ProjectType
                .ProjectLang = ProjectLang
                .LangDirName = LangDirName
                .CreateDate = Now
                .ConfigVersion = MVersion
                Dim VConfigDir = IO.Path.GetDirectoryName(ConfigFilePath)
                If ProjectFilePath.StartsWith(VConfigDir & IO.Path.DirectorySeparatorChar, StringComparison.OrdinalIgnoreCase) Then
                    .GetProjectConfigFilePath = ProjectFilePath.Substring(VConfigDir.Length + 1)
                Else
                    .GetProjectConfigFilePath = ProjectFilePath
                End If
            End With
            If Not IO.Directory.Exists(VConfig.GetLangDirPath) Then IO.Directory.CreateDirectory(VConfig.GetLangDirPath)
            MConfig = VConfig
            VConfig.VersionSynTableFramWork()
            VConfig.SaveConfig()
            ' 与打开项目相同：MConfig 与默认会话指向新项目
            Return IO.File.Exists(ConfigFilePath) AndAlso BaseCommon.ReadConfigFile(ConfigFilePath)
        Catch ex As Exception
            Mlog.WriteLog("LangProject.CreateLangProject", ex, Qt.Config.TextLog.ShowLogType.Normal)
            MessageBoxHelper.Show_(MultiLangDll.StringExtensions.Mu("创建多语言项目失败") & ":" & ex.Message, MsgBoxStyle.OkOnly, String.Empty, Nothing)
            Return False
        End Try
    End Function
End Class

Partial Public Class BaseConfig
    ''' <summary>
    ''' 项目数据库的完整路径（语言目录下）
    ''' </summary>
    Public Function GetLangDataPath() As String
        Return GetLangDirPath & BaseCommon.BaseLangData_Sqlite
    End Function

    ''' <summary>
    ''' 按当前程序版本建好项目数据库与备份库（Ver.data）中的表（库不存在时创建），已有数据保留。
    ''' </summary>
    Public Sub VersionSynTableFramWork()
        Dim s As Session = Nothing
        Try
            s = New Session(XpoDefault.GetDataLayer(SQLiteConnectionProvider.GetConnectionString(GetLangDataPath()), AutoCreateOption.DatabaseAndSchema))
            s.Query(Of DataLang).Count()
            s.Query(Of DataLangContent).Count()
            s.Query(Of BaseDatabase.ResoucesFileSyn).Count()
            s.Query(Of BaseDatabase.HisInof).Count()
            s.Disconnect()
            ' 备份与翻译记录库（Ver.data）：BaseDatabase 以 SQL 直接写入其中的表
            s = FileBak.GetSession()
            s.Query(Of FileBak.FileBakData).Count()
            s.Query(Of BaseDatabase.ResoucesFileSyn).Count()
            s.Query(Of BaseDatabase.HisInof).Count()
        Catch ex As Exception
            Mlog.WriteLog("VersionSynTableFramWork", ex, Qt.Config.TextLog.ShowLogType.Normal)
        Finally
            Try
                If s IsNot Nothing Then s.Disconnect()
            Catch ex As Exception
            End Try
        End Try
    End Sub
End Class
