Imports MultiLangDll.StringExtensions
Imports ElsaNix.Qt.Config
Imports ElsaNix.Qt.Serialization2.Serialization
''' <summary>
''' Marked serializable because the whole object is written to and read back from the XML config
''' file as one unit.
''' </summary>
<Serializable>
Public Class BaseSystemSet

    ''' <summary>
    ''' Kept public and parameterless. Read's fallback builds a default instance through it, and the
    ''' property initializers below supply every default value.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' 读取配置
    ''' </summary>
    Public Sub Read()
        Try
            ' Read does not fill this instance. It replaces the shared MSystemConfig with the
            ' deserialized copy, so callers must read settings from MSystemConfig afterwards.
            MSystemConfig = XmlDeSerialization(MXmlConfig.Read(Lang_System_Config, String.Empty), GetType(BaseSystemSet))
        Catch ex As Exception
            ' Any failure, such as a missing or malformed file, resets every setting to the
            ' defaults below instead of propagating.
            MSystemConfig = New BaseSystemSet
            Mlog.WriteLog(ElsaNix_Res.Class_BaseVerficationModule_Text_ReadCodeInfo, ex, TextLog.ShowLogType.Normal)
        End Try
    End Sub
    ''' <summary>
    ''' 保存配置
    ''' </summary>
    Public Sub Save()
        Try
            ' This always writes MSystemConfig, not this instance, so values set on any other
            ' BaseSystemSet are not saved.
            MXmlConfig.Write(Lang_System_Config, XmlSerialization(MSystemConfig))
        Catch ex As Exception
            ' The failure is shown to the user and logged but not rethrown, so callers cannot tell
            ' that the save did not happen.
            MessageBoxHelper.Show_(Mu(Mul207), MsgBoxStyle.OkOnly, String.Empty, Nothing)
            Mlog.WriteLog(Mul209, ex, TextLog.ShowLogType.Normal)
        End Try
    End Sub
    ''' <summary>
    ''' 当前所选语言
    ''' </summary>
    Public Property ShowLang As String = String.Empty
    ''' <summary>
    ''' 所有输出运行信息
    ''' </summary>
    Public Property RunAllRunInfo As Boolean = False

    ''' <summary>
    ''' 加密账号信息-账号
    ''' </summary>
    Public Property UserName As String = String.Empty
    ''' <summary>
    ''' 加密账号信息-密码
    ''' </summary>
    Public Property UserPassword As String = String.Empty
    ''' <summary>
    ''' 保存加密账号信息-密码
    ''' </summary>
    Public Property UserSavePassword As Boolean = True

    ''' <summary>
    ''' 保存加密账号信息-自动登录
    ''' </summary>
    Public Property UserAutoLong As Boolean = False

    ''' <summary>
    ''' 语言包生成是否关闭窗体
    ''' </summary>
    Public Property MasterLangBuildCloseForm As Boolean = False

    ''' <summary>
    ''' 保存Th数据
    ''' </summary>
    Public Property ThInfoBufferSave As Boolean = True
    ''' <summary>
    ''' 保存日志文件
    ''' </summary>
    Public Property SaveRunInfoLogFile As Boolean = True

    ''' <summary>
    ''' 语言文件更新 是否首先备份
    ''' </summary>
    Public Property Lang_FileUpdateIsBak As Boolean = True

    ''' <summary>
    ''' 同步源文件是否首先备份
    ''' </summary>
    Public Property Bak_SynResxFileBak As Boolean = True

    ''' <summary>
    ''' 代码扫描功能是否备份源代码
    ''' </summary>
    Public Property Bak_SCanContentBak As Boolean = True

    ''' <summary>
    ''' 代码扫描功能是否本地化多语言代码
    ''' </summary>
    Public Property Bak_SCanContentOpt As Boolean = True

    ''' <summary>
    ''' th编辑是否备份源文件
    ''' </summary>
    Public Property Bak_ResxEditBak As Boolean = True

    ''' <summary>
    ''' th注入是否备份源文件
    ''' </summary>
    Public Property Bak_ResxThBak As Boolean = True

    ''' <summary>
    ''' 生成resx文件是否首先备份
    ''' </summary>
    Public Property Bak_ResxBuildBak As Boolean = False
    ''' <summary>
    ''' 是否备份同步文件
    ''' </summary>
    Public Property Bak_ProjSynFileBak As Boolean = False

    ''' <summary>
    ''' 多语言工程配置是否备份
    ''' </summary>
    Public Property Bak_LangProjConfigBak As Boolean = True

    ''' <summary>
    ''' 使用自定义net编译 index
    ''' </summary>
    Public Property Build_UseCustomNetBuildIndex As Integer = 0
    ''' <summary>
    ''' 使用自定义net编译 
    ''' </summary>
    Public Property Build_UseCustomNetBuild As Boolean = False
    ''' <summary>
    ''' 自定义编译路径
    ''' </summary>
    Public Property CustomBuildPath As String = String.Empty

    ''' <summary>
    ''' 使用自定义net core编译 index
    ''' </summary>
    Public Property Build_UseCustomNetCoreBuildindex As Integer = 0

    ''' <summary>
    ''' 使用自定义net core编译 
    ''' </summary>
    Public Property Build_UseCustomNetCoreBuild As Boolean = False

    ''' <summary>
    ''' 自定义net core编译路径
    ''' </summary>
    Public Property CustomNetCoreBuildPath As String = String.Empty
    ''' <summary>
    ''' VisualStudio Version
    ''' </summary>
    Public Property VS_VisualStudioVersuib As String = String.Empty
    ''' <summary>
    ''' VisualStudio Value
    ''' </summary>
    Public Property VS_VisualStudioVersuibValue As String = String.Empty
    ''' <summary>
    ''' DotNet Version
    ''' </summary>
    Public Property VS_DotNetVersion As String = String.Empty
    ''' <summary>
    ''' DotNet Version Value
    ''' </summary>
    Public Property VS_DotNetVersionValue As String = String.Empty
    ''' <summary>
    ''' 工程创建和打开是否验证下载sdk
    ''' </summary>
    Public Property ProjectCreateOpenIsVerifyDownLoadSdk As Boolean = True
End Class
