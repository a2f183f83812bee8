''' <summary>
''' 程序中各处使用的常量（文件扩展名、目录名、配置键、分隔符等）
''' </summary>
Module BaseConstants
    ''' <summary>
    ''' 运行信息行号与内容之间的分隔符：显示为 "[3]内容"
    ''' </summary>
    Public Const SpliteText As String = "]"
    ''' <summary>
    ''' 运行信息窗口的字体
    ''' </summary>
    Public Const Caption_String As String = "Consolas"
End Module

Partial Public Class BaseCommon
    ''' <summary>
    ''' 多语言配置文件扩展名
    ''' </summary>
    Public Const ConfigTitle As String = ".Xml"
    ''' <summary>
    ''' Config.xml 中记录上次打开项目目录的节点
    ''' </summary>
    Public Const cOpenProjectName As String = "OpenProjectDir"
    ''' <summary>
    ''' 项目数据库（XPO）相对语言目录的路径
    ''' </summary>
    Public Const BaseLangData_Sqlite As String = "\LangFram.FrameworkApp"
    ''' <summary>
    ''' 备份文件名中的时间格式
    ''' </summary>
    Public Const cFormatToken As String = "yyyyMMddHHmmss"
    ''' <summary>
    ''' 备份目录（相对语言目录）
    ''' </summary>
    Public Const BakDir As String = "\Bak\"
    ''' <summary>
    ''' 拼接路径时产生的双反斜杠，替换为单个
    ''' </summary>
    Public Const cp As String = "\\"
    ''' <summary>
    ''' 语言目录下：各语言文件夹所在的子目录（空为语言目录本身），语言资源生成的 .resources 与 DLL 目录
    ''' </summary>
    Public Const VLangTypeResxString As String = ""
    Public Const VTaskBuildLangDirName As String = ""
    Public Const VTaskBuildLangSystemDirName As String = "System"
    Public Const VTaskBuildLangResxDirName As String = "Resx"
    Public Const VTaskBuildLangResoucesDirName As String = "Resources"
    ''' <summary>
    ''' 项目编译临时目录（.resources）
    ''' </summary>
    Public Const BaseLangDir_Resx As String = "\" & VTaskBuildLangResxDirName
End Class

Partial Public Class BaseConfig
    ''' <summary>
    ''' LangGenLang 等多值配置项的分隔符
    ''' </summary>
    Public Const QtConfigSplitString As String = "|"
End Class

Partial Public Class BaseSystemSet
    Private Const Lang_System_Config As String = "SystemSet"
    Private Const Mul207 As String = "保存系统设置失败！"
    Private Const Mul209 As String = "保存系统设置出错"
End Class

Friend Class ElsaNix_Res
    Public Const Class_BaseVerficationModule_Text_ReadCodeInfo As String = "读取系统设置出错"
End Class

Partial Public Class BaseSdkTool
    ''' <summary>
    ''' dotnet --list-sdks 输出的行分隔符与行尾，及路径末尾的 "]"
    ''' </summary>
    Private Const DLine As String = vbLf
    Private Const DLine2 As String = vbCr
    Private Const DLine3 As Char = "]"c
End Class

Partial Public Class WinFormResxBuild
    ''' <summary>
    ''' 语言库目录（相对语言目录）
    ''' </summary>
    Private Const Community As String = BaseCommon.VTaskBuildLangDirName
End Class

Friend Class ConstInfo
    ''' <summary>
    ''' resx 中 data 节点的名称属性
    ''' </summary>
    Public Const XmlElementAttributeName_Name As String = "name"
End Class

Friend Class BaseConst
    ''' <summary>
    ''' data 节点上保存源文本的属性（与 LanguageGen 写入的属性相同）
    ''' </summary>
    Public Shared ReadOnly Property GetXmlAttName As String
        Get
            Return StringDecoder._369
        End Get
    End Property
End Class

Friend Class BaseReData
    Public Shared ReadOnly Property TextFieldCST As String
        Get
            Return BaseConst.GetXmlAttName
        End Get
    End Property
End Class

Partial Public Class WinFormFileCodeScan
    Private Const VbEndString As String = ".vb"
    Private Const CSharpEndString As String = ".cs"
    ''' <summary>
    ''' 设计器文件不列入扫描结果
    ''' </summary>
    Private Const TextString As String = ".Designer.vb"
    ''' <summary>
    ''' 服务端 FileContent 消息的键
    ''' </summary>
    Private Const ScanHandlerResultInfo As String = "ScanHandlerResultInfo"
    Private Const FileContentInfo As String = "FileContentInfo"
    ''' <summary>
    ''' 扫描模式：先读取工程信息再扫描，或直接扫描
    ''' </summary>
    Private Const VCurrentMode_ReadFileAndScanContent As String = "ReadFileAndScanContent"
    Private Const VCurrentMode_ReadFile As String = "ReadFile"
    Private Const VErrorMsgID_成功 As String = "成功"
    Private Const VErrorMsgID_失败 As String = "失败"
    Private Const Vprp_Utf8 As String = "UTF-8"
    Private Const Vprp_AutoDetect As String = "AutoDetect"
End Class

Partial Public Class WinFormResxSynModeSet
    Private Const GetDefaultResxNeverTranTipLangRegexStr As String = "已启用：默认语言资源按正则匹配判断是否需要翻译"
    Private Const GetNoneDefaultResxNeverTranTipLangRegexStr As String = "未启用：默认语言资源不按正则匹配判断"
End Class

Partial Public Class WinFormProjectSysSet_CSharpGlobalNameSapceAdd
    Private Const asClass As String = "Project: "
End Class

Namespace Qt
    ''' <summary>
    ''' 代码扫描时插入的名称空间引用行（MultiLangDll 提供 Mu 扩展）
    ''' </summary>
    Module ImportsNameSpace
        Public Const VbImportsNameSpace As String = "Imports MultiLangDll"
        Public Const CSharpImportsNameSpace As String = "using MultiLangDll;"
    End Module
End Namespace
