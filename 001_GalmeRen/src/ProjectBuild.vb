''' <summary>
''' Builds the project at info.BaseProjectFilePath through the MSBuild evaluation API and relays
''' build output to the project handler. Console.Out is redirected to a WriteInfo writer, which
''' queues each string written as an Info entry. Console.Error is redirected to a separate builder,
''' which is reported only on failure. A 1 ms timer in WriteInfo forwards queued entries to
''' OpertionInfo one per tick on a thread-pool thread. Build spins until the queue is empty, then
''' disposes the writer, which stops the timer.
''' </summary>
Public Class ProjectBuild
    Public Shared Sub Build(ByRef info As BNBaseSharedLib.WorkConfigItem)

        Dim projectCollection As New Microsoft.Build.Evaluation.ProjectCollection(Microsoft.Build.Evaluation.ToolsetDefinitionLocations.ConfigurationFile Or Microsoft.Build.Evaluation.ToolsetDefinitionLocations.Registry)
        Dim Project As Microsoft.Build.Evaluation.Project = projectCollection.LoadProject(info.BaseProjectFilePath)
        Dim output As New System.Text.StringBuilder
        Dim winfo As New WriteInfo(output, Arh.VProjectHnadler)
        Dim oldOut As System.IO.TextWriter = Console.Out
        Dim oldErr As System.IO.TextWriter = Console.Error
        ' ConsoleLogger writes to Console.Out, so this swap routes the build log into winfo; the
        ' originals are restored right after the build.
        Console.SetOut(winfo)
        Dim err As New System.Text.StringBuilder
        Console.SetError(New System.IO.StringWriter(err))
        Dim log As New Microsoft.Build.Logging.ConsoleLogger
        log.Verbosity = info.ProjectBuildLogType
        winfo.AddInfo(BNBaseSharedLib.OpertaionInfo.Info, MultiLangDll.StringExtensions.Mu("开始编译..........."))
        Dim value = Project.Build(log)
        Console.SetOut(oldOut)
        Console.SetError(oldErr)
        If value Then
            winfo.AddInfo(BNBaseSharedLib.OpertaionInfo.Info, output.ToString)
            winfo.AddInfo(BNBaseSharedLib.OpertaionInfo.Succeed, MultiLangDll.StringExtensions.Mu("编译成功..........."))
        Else
            If Not String.IsNullOrWhiteSpace(err.ToString) Then
                winfo.AddInfo(BNBaseSharedLib.OpertaionInfo.Fail, err.ToString)
            End If
            winfo.AddInfo(BNBaseSharedLib.OpertaionInfo.Fail, MultiLangDll.StringExtensions.Mu("编译失败..........."))
        End If
        ' Waits until the timer has forwarded every entry, including the summary lines just
        ' queued, before the timer is disposed.
        While winfo.VQueue.Count > 0
        End While
        winfo.Dispose()


    End Sub
    Public Class WriteInfo
        Inherits System.IO.StringWriter
        Private vProjectHnadler As Arh.ProjectHnadler = Nothing
        Public VQueue As New Queue(Of KeyValuePair(Of BNBaseSharedLib.OpertaionInfo, String))
        Private VTime As New System.Timers.Timer
        Private VDisposed As Boolean = False
        Public Sub New(ByRef Vout As System.Text.StringBuilder, ByRef VOp As Arh.ProjectHnadler)
            MyBase.New(Vout)
            vProjectHnadler = VOp
            AddHandler VTime.Elapsed, AddressOf Elapsed_
            ' Elapsed fires on a thread-pool thread, so every Enqueue and Dequeue takes the lock
            ' on VQueue.
            VTime.Interval = 1
            VTime.Enabled = True
        End Sub
        Private Sub Elapsed_(sender As Object, e As System.Timers.ElapsedEventArgs)
            ' Stopping first keeps ticks from overlapping; each tick forwards at most one entry,
            ' then restarts the timer.
            VTime.Stop()
            Try
                If VQueue.Count > 0 Then
                    Dim Vinfo As KeyValuePair(Of BNBaseSharedLib.OpertaionInfo, String)
                    SyncLock VQueue
                        Vinfo = VQueue.Dequeue
                    End SyncLock
                    ' Only Info, Fail and Succeed are forwarded, all at ShowLogType.Info; other
                    ' keys are dropped, and forwarding exceptions are discarded.
                    Select Case Vinfo.Key
                        Case BNBaseSharedLib.OpertaionInfo.Info
                            vProjectHnadler.OpertionInfo(BNBaseSharedLib.OpertaionInfo.Info, Vinfo.Value, BNBaseSharedLib.ShowLogType.Info)
                        Case BNBaseSharedLib.OpertaionInfo.Fail
                            vProjectHnadler.OpertionInfo(BNBaseSharedLib.OpertaionInfo.Fail, Vinfo.Value, BNBaseSharedLib.ShowLogType.Info)
                        Case BNBaseSharedLib.OpertaionInfo.Succeed
                            vProjectHnadler.OpertionInfo(BNBaseSharedLib.OpertaionInfo.Succeed, Vinfo.Value, BNBaseSharedLib.ShowLogType.Info)
                    End Select

                End If
            Catch ex As Exception
            End Try
            SyncLock VQueue
                ' Checked under the lock Dispose takes, so a disposed timer is never restarted.
                If Not VDisposed Then VTime.Start()
            End SyncLock

        End Sub
        Protected Overrides Sub Dispose(disposing As Boolean)
            SyncLock VQueue
                VDisposed = True
                VTime.Dispose()
            End SyncLock
            MyBase.Dispose(disposing)
        End Sub
        Public Sub AddInfo(Type As BNBaseSharedLib.OpertaionInfo, VContent As String)
            SyncLock VQueue
                VQueue.Enqueue(New KeyValuePair(Of BNBaseSharedLib.OpertaionInfo, String)(Type, VContent))
            End SyncLock
        End Sub
        ''' <summary>
        ''' Without a base call, strings written here are queued but not appended to the
        ''' constructor's StringBuilder.
        ''' </summary>
        Public Overrides Sub Write(value As String)
            SyncLock VQueue
                VQueue.Enqueue(New KeyValuePair(Of BNBaseSharedLib.OpertaionInfo, String)(BNBaseSharedLib.OpertaionInfo.Info, value))
            End SyncLock
        End Sub
    End Class
End Class
