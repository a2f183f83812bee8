Namespace Qt
    ''' <summary>
    ''' 界面通用设置：日志/信息窗口字体与时间格式
    ''' </summary>
    Public Class Comm
        Public Const PilotCE As String = "Consolas"

        Public Enum FormatType
            ''' <summary>
            ''' yyyy-MM-dd-HH-mm-ss，可作文件名
            ''' </summary>
            ShortDashTime
            ''' <summary>
            ''' yyyy-MM-dd HH:mm:ss
            ''' </summary>
            LongTime
        End Enum

        ''' <summary>
        ''' 返回 Date.ToString 用的格式串
        ''' </summary>
        Public Shared Function HSTime2Time(VType As FormatType) As String
            Select Case VType
                Case FormatType.ShortDashTime
                    Return "yyyy-MM-dd-HH-mm-ss"
                Case Else
                    Return "yyyy-MM-dd HH:mm:ss"
            End Select
        End Function
    End Class
End Namespace

Namespace Qt.Computer
    ''' <summary>
    ''' 备份文件所在的子目录（备份目录下按用途分开）
    ''' </summary>
    Public Class FileBakType
        Public Const SynResx As String = "同步资源备份"
    End Class
End Namespace

Namespace Security
    ''' <summary>
    ''' BaseGetPathInfo 解析路径用的分隔符与占位符：{StartUp} 为程序目录，{Env:n} 为 Environment.SpecialFolder n，
    ''' 路径映射写作 "别名=路径;别名=路径"。
    ''' </summary>
    Public Class CryptStr
        Public Const VPathSplitString As String = "\"
        Public Const VPathSplitString2 As String = "\\"
        Public Const VSpacePathString As String = ":\"
        Public Const VBackPath As String = "..\"
        Public Const VHD As String = ":"
        Public Const VStartUp As String = "{StartUp}"
        Public Const VEnv As String = "\{Env:\d+\}"
        Public Const RegexNum As String = "\d+"
        Public Const VLine As String = "="
        Public Const SplitSpace As String = ";"
    End Class
End Namespace

''' <summary>
''' 字符串比较方式的显示文本
''' </summary>
Friend Class VBCommon
    Public Const StrCheck_CaseSensitive As String = "(区分大小写)"
    Public Const StrCheck_CaseInSensitive As String = "(不区分大小写)"
    Public Const StrCheck_LargeToSmall As String = "(转换为小写后比较)"
    Public Const StrCheck_SmallToLarge As String = "(转换为大写后比较)"
End Class

''' <summary>
''' 打开文件对话框的文件类型筛选
''' </summary>
Friend Class eFilesTypeSelect
    Public Const exe As String = "exe(*.exe)|*.exe"
End Class

Namespace Language
    ''' <summary>
    ''' 按键取界面文本（LCS_nn）。键的原文未随源码提供（隐藏文本），返回键本身。
    ''' </summary>
    Public Class LC
        Public Shared ReadOnly Instance As New LC
        Default Public ReadOnly Property Item(VKey As String) As String
            Get
                Return VKey
            End Get
        End Property
    End Class
End Namespace
