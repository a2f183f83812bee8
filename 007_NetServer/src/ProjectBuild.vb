Imports Microsoft.Build.Execution
Imports Microsoft.Build.Logging
Imports MultiLangDll
Imports System.Collections.Concurrent
Imports System.IO
Imports System.Text

''' <summary>
''' Builds the project at MConfig.BaseProjectFilePath with MSBuild. Console output is forwarded to
''' MInfo as messages through a queue that a timer drains.
''' </summary>
Public Class ProjectBuild
    ''' <summary>
    ''' A StringWriter whose Write(String) calls are queued as Info messages instead of being passed
    ''' to the base writer. Queued messages are sent one per timer tick.
    ''' </summary>
    Class WriteInfo
        Inherits StringWriter


        Private vProjectHnadler As ProjectHost.ProjectHnadler = Nothing

        ''' <summary>
        ''' The constructor starts a timer with a 1 ms interval as soon as the writer is built.
        ''' </summary>
        Public Sub New(ByRef Vout As StringBuilder, ByRef VOp As ProjectHost.ProjectHnadler)
            MyBase.New(Vout)
            vProjectHnadler = VOp
            AddHandler VTime.Elapsed, AddressOf Elapsed_
            VTime.Interval = 1
            VTime.Enabled = True
        End Sub

        Public VQueue As New Queue(Of KeyValuePair(Of NetConfig.InfoType, String))
        Private VTime As New System.Timers.Timer()
        Private ReadOnly vTimeLock As New Object()
        Private vTimeStopped As Boolean = False
        ''' <summary>
        ''' The handler stops the timer on entry and restarts it at the end, so each tick sends at
        ''' most one message before the next one can begin.
        ''' </summary>
        Private Sub Elapsed_(sender As Object, e As System.Timers.ElapsedEventArgs)
            VTime.Stop()
            Try
                ' Count is read outside the lock, but only this handler dequeues, so the queue is
                ' still non-empty at Dequeue. For example, five queued messages need at least five
                ' ticks.
                If VQueue.Count > 0 Then
                    Dim MItem As KeyValuePair(Of NetConfig.InfoType, String)
                    SyncLock VQueue
                        MItem = VQueue.Dequeue
                    End SyncLock
                    ' Only Info, Error_ and Succeed are forwarded. Any other type is dequeued and
                    ' dropped.
                    Select Case MItem.Key
                        Case NetConfig.InfoType.Info
                            MInfo.Send(NetConfig.InfoType.Info, MItem.Value, NetConfig.ShowLogType.Lable)
                        Case NetConfig.InfoType.Error_
                            MInfo.Send(NetConfig.InfoType.Error_, MItem.Value, NetConfig.ShowLogType.Lable)
                        Case NetConfig.InfoType.Succeed
                            MInfo.Send(NetConfig.InfoType.Succeed, MItem.Value, NetConfig.ShowLogType.Lable)
                    End Select

                End If
            Catch ex As Exception

            End Try
            ' The restart is checked under vTimeLock. Once StopTimer has set the flag, a tick
            ' already in progress will not start the disposed timer again.
            SyncLock vTimeLock
                If Not vTimeStopped Then VTime.Start()
            End SyncLock
        End Sub
        ''' <summary>
        ''' Sets the flag before disposing so that Elapsed_ cannot restart the timer.
        ''' </summary>
        Friend Sub StopTimer()
            SyncLock vTimeLock
                vTimeStopped = True
                VTime.Stop()
                VTime.Dispose()
            End SyncLock
        End Sub
        Public Sub AddInfo(Type As NetConfig.InfoType, VContent As String)
            SyncLock VQueue
                VQueue.Enqueue(New KeyValuePair(Of NetConfig.InfoType, String)(Type, VContent))
            End SyncLock
        End Sub
        Public Overrides Sub Write(ByVal value As String)
            SyncLock VQueue
                VQueue.Enqueue(New KeyValuePair(Of NetConfig.InfoType, String)(NetConfig.InfoType.Info, value))
            End SyncLock

        End Sub
    End Class
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Loads the project with toolsets from the registry and points Console.Out at a WriteInfo and
    ''' Console.Error at a StringWriter. It then builds with a ConsoleLogger and queues the outcome.
    ''' </summary>
    Public Shared Sub BuildProject()
        Dim projectCollection As New Microsoft.Build.Evaluation.ProjectCollection(Microsoft.Build.Evaluation.ToolsetDefinitionLocations.Registry)


        Dim project As Microsoft.Build.Evaluation.Project = projectCollection.LoadProject(MConfig.BaseProjectFilePath)

        Dim VOutput As StringBuilder = New StringBuilder()
        Dim VWriteInfo As New WriteInfo(VOutput, ProjectHost.VProjectHnadler)
        Console.SetOut(VWriteInfo)

        Dim errorOutput As StringBuilder = New StringBuilder()
        Dim errorWriter As StringWriter = New StringWriter(errorOutput)
        Console.SetError(errorWriter)

        ' ConsoleLogger writes to the console by default, so after SetOut its text reaches
        ' WriteInfo.Write.
        Dim consoleLogger As New Microsoft.Build.Logging.ConsoleLogger()
        consoleLogger.Verbosity = MConfig.ProjectBuildLogType


        VWriteInfo.AddInfo(NetConfig.InfoType.Info, MessageTexts._342().Mu())
        Dim buildSuccessful As Boolean = project.Build(consoleLogger)

        If buildSuccessful Then

            VWriteInfo.AddInfo(NetConfig.InfoType.Info, VOutput.ToString)
            VWriteInfo.AddInfo(NetConfig.InfoType.Succeed, MessageTexts._343().Mu())
        Else

            ' Error text is queued only when something was written to Console.Error during the
            ' build.
            If Not String.IsNullOrWhiteSpace(errorOutput.ToString) Then
                VWriteInfo.AddInfo(NetConfig.InfoType.Error_, errorOutput.ToString)
            End If
            VWriteInfo.AddInfo(NetConfig.InfoType.Error_, MessageTexts._344().Mu())
        End If

        ' Busy-waits until the timer has taken every queued message, so StopTimer does not drop
        ' the last ones. The final message may still be sending when the loop ends.
        While VWriteInfo.VQueue.Count > 0
            Continue While
        End While
        VWriteInfo.StopTimer()
        projectCollection.UnloadAllProjects()
        projectCollection.Dispose()

    End Sub

End Class
