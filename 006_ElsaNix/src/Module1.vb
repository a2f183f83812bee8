''' <summary>
''' Holds the application-wide shared state: title and version strings, the text logger, XML
''' configuration, skin settings, the active project configuration, main forms, and single instances
''' of helpers, tasks, database, SQLite and build server. It also keeps the run mode, the
''' translation mode, counters, the service client and the user. Field initializers run in
''' declaration order when the module is first used. MUserBakPath is therefore fixed while MTitle
''' and MVersion still hold their empty initial values, and later assignments to them do not change
''' it. RunMode tells the standard display apart from the minimal one.
''' </summary>
Module Module1
    Public MTitle As String = ""
    Public MVersion As String = ""
    Public MIsDebug As Boolean = False
    Public MWebAppVerion As String = ""
    Public MWebAppToke As String = ""
    Public MUpdateVersion As String = ""
    Public MUpdateId As String = ""
    Public Mlog As New Qt.Config.TextLog(String.Empty, "", Qt.Config.TextLog.SaveTpye.Hour, Qt.Config.TextLog.ShowLogType.Normal)
    Public MXmlConfig As New Qt.Config.Xml_Config(String.Empty)
    Public MSkinSet As New QT.DevExpress_.SkinSet("", "")
    Public MConfigFilePath As String = String.Empty
    Public MConfig As BaseConfig = Nothing
    Public MGetPath As New BaseGetPathInfo
    Public MBaseFrom As BaseForm = Nothing
    Public MForm As Form = Nothing
    Public MSkinIndex As Integer = 0
    Public MShowInfo As New BaseShowInfo
    Public FunHelper As New BaseFun
    Public MTask As New BaseTaske
    Public MData As New BaseDatabase
    Public MSqllite As New ElsaNix.Localization.Data.F_SqlLite
    Public MBuildServer As New BNServer.BuildServer
    Public MProcessShowDetails As BaseShowInfoDetails = Nothing
    Public MOptionMode As BaseFun.LangThMode = BaseFun.LangThMode.None
    Public MRunMode As RunMode = RunMode.Standard
    Public MSysDefaultLang As String = ""
    Public MSystemConfig As New BaseSystemSet
    Public MAllUseThCount As Integer = 0
    Public MThCount As ULong = 0
    Public MClient As Client.MuLangManageV00Client = Nothing
    Public MUser As Client.UserInfo = Nothing
    Public MSystemDefaultCul As Globalization.CultureInfo = Nothing
    Public MCreateOpenProjectSdkDownLoad As Boolean = False
    Public MProjectSdkAutoDownLoad As ProjectSdkAutoDownLoad = Nothing
    Public MUserBakPath As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\" & MTitle & MVersion

    Public Enum RunMode
        Standard
        MinShow
    End Enum
End Module
