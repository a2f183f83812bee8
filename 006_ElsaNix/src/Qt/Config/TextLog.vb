Namespace Qt.Config
''' <summary>
''' 将日志写入文本文件；每条日志带一个级别，只写入级别不高于 VSaveLogType 的日志（VSaveLogType 为 No 时不写）。
''' 未给级别的日志按 Normal 处理。
''' </summary>
Public Class TextLog
    Public VSaveLogDir As String = Application.StartupPath & "\Log"
    Public VSaveFilePrefix As String = ""
    Private VLogFileSaveType As SaveTpye = SaveTpye.Day
    ''' <summary>
    ''' 写入日志的最高级别（由 MConfig.LogSaveType 设置）
    ''' </summary>
    Public Property VSaveLogType As ShowLogType = ShowLogType.Normal

    Public Sub New()
    End Sub

    Public Sub New(LogFolder As String, Optional SaveFilePrefix As String = "", Optional SaveIntervalType As SaveTpye = SaveTpye.Day, Optional LogType As ShowLogType = ShowLogType.Normal)
        If Not String.IsNullOrWhiteSpace(LogFolder) Then VSaveLogDir = LogFolder
        VSaveFilePrefix = SaveFilePrefix
        VLogFileSaveType = SaveIntervalType
        VSaveLogType = LogType
    End Sub

    Public Enum SaveTpye
        Minute = 0
        Hour = 1
        Day = 2
    End Enum

    ''' <summary>
    ''' 日志级别，与 NetConfig.ShowLogType 取值一致
    ''' </summary>
    Public Enum ShowLogType
        Min = 0
        Normal = 1
        MuLog = 2
        AllLog = 3
        No = 100
    End Enum

    Public Function GetSaveFilePath() As String
        Dim SaveFileName As String = String.Empty
        Select Case VLogFileSaveType
            Case SaveTpye.Minute
                SaveFileName = VSaveFilePrefix + Now.ToString("yyyy-MM-dd-HH-mm") + ".txt"
            Case SaveTpye.Hour
                SaveFileName = VSaveFilePrefix + Now.ToString("yyyy-MM-dd-HH") + ".txt"
            Case Else
                SaveFileName = VSaveFilePrefix + Now.ToString("yyyy-MM-dd") + ".txt"
        End Select
        Try
            If System.IO.Directory.Exists(VSaveLogDir) = False Then System.IO.Directory.CreateDirectory(VSaveLogDir)
        Catch ex As Exception
        End Try
        Return VSaveLogDir + "\" + SaveFileName
    End Function

    Private Sub Append(Content As String, LogType As ShowLogType)
        If VSaveLogType = ShowLogType.No OrElse LogType > VSaveLogType Then Exit Sub
        Try
            System.IO.File.AppendAllText(GetSaveFilePath(), Now.ToString("[yyyy-MM-dd HH:mm:ss.fff]").PadRight(20) + Content + vbCrLf, Text.Encoding.UTF8)
        Catch ex As Exception
        End Try
    End Sub

    Private Shared Function ExText(ex As Exception) As String
        If ex Is Nothing Then Return ""
        Return ex.Message + vbCrLf + ex.StackTrace
    End Function

    Public Sub WriteLog(Content As String, Optional LogType As ShowLogType = ShowLogType.Normal)
        Append(Content, LogType)
    End Sub
    Public Sub WriteLog(PointTitle As String, AppText As String, Optional LogType As ShowLogType = ShowLogType.Normal)
        Append(PointTitle + "：" + AppText, LogType)
    End Sub
    Public Sub WriteLog(PointTitle As String, ex As Exception, Optional LogType As ShowLogType = ShowLogType.Normal)
        Append(PointTitle + "：" + ExText(ex), LogType)
    End Sub
    Public Sub WriteLog(PointTitle As String, AppText As String, ex As Exception, Optional LogType As ShowLogType = ShowLogType.Normal)
        Append(PointTitle + "：" + AppText + vbCrLf + ExText(ex), LogType)
    End Sub
End Class
End Namespace
