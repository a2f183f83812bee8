' Appends timestamped text and exception details to UTF-8 log files grouped by minute, hour or
' day. Each WriteLog overload builds one entry and asks GetSaveFilePath for the target. The file
' name is recomputed on every write, so output rolls over to a new file when the time bucket
' changes. Folder, prefix and bucket size are fixed at construction, and failures are silently
' ignored.
Namespace Qt.Config
Public Class TextLog
    Public VSaveFilePrefix, VSaveLogDir As String
    Private VLogFileSaveType As SaveTpye
    Public Sub New(LogFolder As String, Optional SaveFilePrefix As String = "", Optional SaveIntervalType As SaveTpye = SaveTpye.Day)
        VSaveLogDir = AppContext.BaseDirectory + "\Log"
        VLogFileSaveType = SaveTpye.Day
        VSaveFilePrefix = String.Empty

        ' The defaults set above are overwritten here by the arguments.
        VSaveLogDir = LogFolder
        VLogFileSaveType = SaveIntervalType
        VSaveFilePrefix = SaveFilePrefix

        Try
            ' A blank or whitespace-only folder falls back to the Log folder under the application
            ' base directory.
            If String.IsNullOrWhiteSpace(VSaveLogDir) Then VSaveLogDir = AppContext.BaseDirectory + "\Log"
        Catch ex As Exception

        End Try
    End Sub
    Public Sub New()
        VSaveLogDir = AppContext.BaseDirectory + "\Log"
        VLogFileSaveType = SaveTpye.Day
        VSaveFilePrefix = String.Empty
    End Sub
    ''' <summary>
    ''' Entry layout is timestamp, title, full-width colon, exception message and stack trace, each
    ''' line ending in CRLF. A failed append is dropped without notice.
    ''' </summary>
    Public Sub WriteLog(PointTitle As String, ByRef ex As Exception)
        Dim NowTime As String = Now.ToString("[yyyy-MM-dd HH:mm:ss.fff]").PadRight(20)
        Dim Content As String = NowTime + PointTitle + "：" + ex.Message + vbCrLf + ex.StackTrace + vbCrLf
        Try
            System.IO.File.AppendAllText(GetSaveFilePath(), Content, Text.Encoding.UTF8)
        Catch ex2 As Exception

        End Try
    End Sub
    Public Sub WriteLog(PointTitle As String, AppText As String, ByRef ex As Exception)
        Dim NowTime As String = Now.ToString("[yyyy-MM-dd HH:mm:ss.fff]").PadRight(20)
        Dim Content As String = NowTime + PointTitle + "：" + AppText + vbCrLf + ex.Message + vbCrLf + ex.StackTrace + vbCrLf
        Try
            System.IO.File.AppendAllText(GetSaveFilePath(), Content, Text.Encoding.UTF8)
        Catch ex2 As Exception

        End Try
    End Sub
    Public Sub WriteLog(Content As String)
        Dim NowTime As String = Now.ToString("[yyyy-MM-dd HH:mm:ss.fff]").PadRight(20)
        Dim AppText As String = NowTime + Content + vbCrLf
        Try
            System.IO.File.AppendAllText(GetSaveFilePath(), AppText, Text.Encoding.UTF8)
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Same layout, with a caller-supplied message in place of exception details.
    ''' </summary>
    Public Sub WriteLog(PointTitle As String, ByRef ex As String)
        Dim NowTime As String = Now.ToString("[yyyy-MM-dd HH:mm:ss.fff]").PadRight(20)
        Dim Content As String = NowTime + PointTitle + "：" + ex + vbCrLf
        Try
            System.IO.File.AppendAllText(GetSaveFilePath(), Content, Text.Encoding.UTF8)
        Catch ex2 As Exception

        End Try
    End Sub
    Public Function GetSaveFilePath() As String
        Dim SaveFileName As String = String.Empty
        ' With prefix "svc_" and Hour, a write at 14:05 produces svc_yyyy-MM-dd-14.txt, so every
        ' entry in that hour shares one file.
        Select Case VLogFileSaveType
            Case SaveTpye.Minute
                SaveFileName = VSaveFilePrefix + Now.ToString("yyyy-MM-dd-HH-mm") + ".txt"
            Case SaveTpye.Hour
                SaveFileName = VSaveFilePrefix + Now.ToString("yyyy-MM-dd-HH") + ".txt"
            Case SaveTpye.Day
                SaveFileName = VSaveFilePrefix + Now.ToString("yyyy-MM-dd") + ".txt"
        End Select
        Try
            ' The folder is created on demand. If creation fails, the later append also fails and
            ' is ignored by the caller.
            If System.IO.Directory.Exists(VSaveLogDir) = False Then System.IO.Directory.CreateDirectory(VSaveLogDir)
        Catch ex As Exception

        End Try
        Return VSaveLogDir + "\" + SaveFileName
    End Function
    Public Enum SaveTpye
        Minute = 0
        Hour = 1
        Day = 2
    End Enum
End Class
End Namespace
