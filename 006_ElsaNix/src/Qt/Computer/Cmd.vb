Namespace Qt.Computer.Cmd
    Public Class ConsoleOutput
        ''' <summary>
        ''' 隐藏窗口执行一条命令行命令（cmd /c），返回其标准输出；启动失败时返回异常文本。
        ''' </summary>
        Public Shared Function ExcuteCmd(ByVal command As String) As String
            Dim result As String = String.Empty
            Using myProcess As New Process
                With myProcess.StartInfo
                    .CreateNoWindow = True
                    .FileName = "cmd.exe"
                    .Arguments = "/c " & command
                    .RedirectStandardOutput = True
                    .UseShellExecute = False
                    .StandardOutputEncoding = System.Text.Encoding.Default
                End With
                Try
                    myProcess.Start()
                    result = myProcess.StandardOutput.ReadToEnd()
                    myProcess.WaitForExit()
                Catch ex As ComponentModel.Win32Exception
                    result = ex.ToString
                    Mlog.WriteLog("ExcuteCmd", ex, Config.TextLog.ShowLogType.Normal)
                End Try
            End Using
            Return result
        End Function
    End Class
End Namespace
