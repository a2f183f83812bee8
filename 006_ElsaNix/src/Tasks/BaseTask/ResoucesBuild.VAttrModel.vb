Namespace Tasks.BaseTask
    Partial Public Class ResoucesBuild
        ''' <summary>
        ''' 工作线程经 MBaseFrom.Invoke 回到主线程报告进度（GetDirReturn_）
        ''' </summary>
        Public Delegate Sub GetDirReturn(ByVal InfoType As TaskEnum, ByRef Info As StartTaskInfo)

        ''' <summary>
        ''' HandlerInfo 消息中表示计数的键名（用 NameOf 取名）
        ''' </summary>
        Public Enum VAttrModel
            VHandlerResxCount
            CurrentInfo
            VBuildLangCount
        End Enum
    End Class
End Namespace
