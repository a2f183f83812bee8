' Extension helpers for paths and string arrays, plus file logging. WriteLog appends timestamped
' lines to an hourly file, filtering by level against Arh.VCurrentOpPara.LogSaveType, and both
' overloads swallow write errors.
Imports BNBaseSharedLib
Imports MultiLangDll.StringExtensions
Module StringExtensions
    ''' <summary>
    ''' 获取文件名称，空值自动返回
    ''' </summary>
    ''' <returns></returns>
    <System.Diagnostics.DebuggerStepThrough()>
    <System.Runtime.CompilerServices.Extension>
    Public Function GetFileName(ByVal aString As String) As String
        ' Null or whitespace input is returned unchanged instead of reaching Path.GetFileName.
        If String.IsNullOrWhiteSpace(aString) Then Return aString
        Return IO.Path.GetFileName(aString)
    End Function
    ''' <summary>
    ''' 移除文件名，创建目标目录
    ''' </summary>
    ''' <param name="aString"></param>
    <System.Diagnostics.DebuggerStepThrough()>
    <System.Runtime.CompilerServices.Extension()>
    Public Sub DirRemoveFileNameCreateDir(ByVal aString As String)
        ' aString is read as a file path; only its directory is created, together with any missing
        ' parents.
        Dim dir = IO.Path.GetDirectoryName(aString)
        If Not IO.Directory.Exists(dir) Then IO.Directory.CreateDirectory(dir)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()>
    <System.Runtime.CompilerServices.Extension()>
    Public Function ArrayEndWith(ByVal Path As String, ByRef Str() As String) As Boolean
        If String.IsNullOrWhiteSpace(Path) Then Return False
        For Each str_ In Str
            If Path.ToLower.EndsWith(str_.ToLower) Then Return True
        Next
        Return False
    End Function
    <System.Diagnostics.DebuggerStepThrough()>
    <System.Runtime.CompilerServices.Extension()>
    Public Function ArrayToStr(ByVal aString As String(), Optional Spe As String = ",") As String
        If IsNothing(aString) Then Return ""
        Dim str As String = ""
        For Each ase In aString
            str &= ase & Spe
        Next
        ' Each element gets a trailing separator, so exactly one is cut at the end: {"a","b"}
        ' builds a,b, and then returns a,b.
        If str.EndsWith(Spe) Then str = str.Substring(0, str.Length - Spe.Length)

        Return str
    End Function
    ''' <summary>
    ''' 替换文本前缀为\进行
    ''' </summary>
    ''' <param name="Content"></param>
    ''' <returns></returns>
    Public Function ToPrgPath(Content As String) As String
        ' Removes the project directory plus backslash wherever it occurs, leaving paths inside
        ' the project relative to it.
        Dim pn = IO.Path.GetDirectoryName(Arh.VCurrentOpPara.BaseProjectFilePath) & "\"
        Return Content.Replace(pn, "")
    End Function
    Private Enum SaveTpye
        Minute = 0
        Hour = 1
        Day = 2
    End Enum
    ''' <summary>
    ''' 写入日志
    ''' </summary>
    ''' <param name="Content"></param>
    <System.Diagnostics.DebuggerStepThrough()>
    <System.Runtime.CompilerServices.Extension()>
    Public Sub WriteLog(Content As String, Optional VLogType As ShowLogType = ShowLogType.Info)
        ' Nothing is written when logging is off or when the level's value is above LogSaveType.
        If Not Arh.VCurrentOpPara.IsWriteLog Then Return
        If VLogType > Arh.VCurrentOpPara.LogSaveType Then Return


        ' The 19-character timestamp is padded to 20, which leaves one space before the text.
        Dim str = Now.ToString("yyyy-MM-dd HH:mm:ss").PadRight(20) & Content & vbCrLf
        Try
            IO.File.AppendAllText(GetSaveFilePath(), str, System.Text.Encoding.UTF8)
        Catch ex As Exception
        End Try
    End Sub
    <System.Diagnostics.DebuggerStepThrough()>
    <System.Runtime.CompilerServices.Extension()>
    Public Sub WriteLog(PointTitle As String, ByRef ex As Exception, Optional VLogType As ShowLogType = ShowLogType.Info)
        ' Checks only the level, not IsWriteLog, and writes the message followed by the stack
        ' trace.
        If VLogType > Arh.VCurrentOpPara.LogSaveType Then Return
        Dim str = Now.ToString("yyyy-MM-dd HH:mm:ss").PadRight(20) & PointTitle & ":" & ex.Message & vbCrLf & ex.StackTrace & vbCrLf
        Try
            IO.File.AppendAllText(GetSaveFilePath(), str, System.Text.Encoding.UTF8)
        Catch
        End Try
    End Sub
    Private Function GetSaveFilePath() As String
        Dim pathSaveDir As String = ""
        ' Fixed at Hour, so the name is Code_ plus yyyyMMddHH and a new file starts each hour.
        Dim SaveType = SaveTpye.Hour
        Dim pathSaveFileName As String = ""
        Select Case SaveType
            Case SaveTpye.Minute
                pathSaveFileName = "Code_" & Now.ToString("yyyyMMddHHmm") & ".txt"
            Case SaveTpye.Hour
                pathSaveFileName = "Code_" & Now.ToString("yyyyMMddHH") & ".txt"
            Case SaveTpye.Day
                pathSaveFileName = "Code_" & Now.ToString("yyyyMMdd") & ".txt"
        End Select
        Try
            If Not IsNothing(Arh.VCurrentOpPara) Then
                pathSaveDir = Arh.VCurrentOpPara.LogSaveDir
            Else
                ' Without settings, logs go to a Log folder under the current directory; if folder
                ' creation fails, the error is ignored and the path is still returned.
                pathSaveDir = System.Environment.CurrentDirectory & "\Log"
            End If
            If Not IO.Directory.Exists(pathSaveDir) Then IO.Directory.CreateDirectory(pathSaveDir)
        Catch ex As Exception
        End Try
        Return pathSaveDir & "\" & pathSaveFileName
    End Function
End Module
