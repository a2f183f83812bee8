Partial Public Class WinFormContentThSpeed
    ''' <summary>
    ''' 工程扫描信息行的状态
    ''' </summary>
    Public Enum ProjectScan_InfoType
        Fail
        Succeed
        ItemBuildError
        ItemNoBuild
        FileBuildError
        NoteError
    End Enum

    ''' <summary>
    ''' 工程信息中显示在磁贴上的键
    ''' </summary>
    Public Enum ProjectInfo_ProjectThShowFile
        TVersion
        TPackge
        TLanguageFileVersion
        TBuildErrorEnd
    End Enum

    ''' <summary>
    ''' 以此结尾的 InfoType 名称视为错误或提示消息
    ''' </summary>
    Public Enum InfoStr
        ErrorInfo
        TipInfo
    End Enum

    ''' <summary>
    ''' 资源文件同步表的列名（NameOf）
    ''' </summary>
    Public Class SourceItem
        Public VSucceed As Boolean
        Public VCount As Integer
    End Class
End Class

''' <summary>
''' 界面显示格式
''' </summary>
Friend Class UserInterface
    Public Const DateForMatStr As String = "yyyy-MM-dd HH:mm:ss"
End Class
