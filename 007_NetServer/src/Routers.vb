''' <summary>
''' Parameterless Shared subs pass a call down a stack of router classes until it reaches one method
''' of Server.CsvParser or Server.MetricsCollector. Each body is a single call. That call goes
''' either to a method declared earlier in the same class or into one of the one or two classes
''' declared just before it. The calls can never loop, and each entry point ends in exactly one
''' Server call. CommandRouter3 is the only class that calls Server. No method takes arguments,
''' returns a value, touches a field or catches an exception, so anything thrown inside Server
''' surfaces unchanged at the method that started the chain. Retargeting a low method changes the
''' end point of every chain above it.
''' </summary>
Public Class CommandRouter3
    ''' <summary>
    ''' In this class every method with Core in its name goes to Server.CsvParser and every one with
    ''' Session goes to Server.MetricsCollector. QuoteCsvField is reached from above only through
    ''' SessionRouter8.ForwardCoreStart.
    ''' </summary>
    Public Shared Sub RelayCoreInit()
        Server.CsvParser.QuoteCsvField()
    End Sub
    ''' <summary>
    ''' Ends at SnapshotMetrics, the same target SessionRouter8.SessionAbort reaches by calling
    ''' MetricsCollector itself instead of coming through here.
    ''' </summary>
    Public Shared Sub RelaySessionFlush()
        Server.MetricsCollector.SnapshotMetrics()
    End Sub
    Public Shared Sub RelayCoreSync()
        Server.CsvParser.UnquoteCsvField()
    End Sub
    ''' <summary>
    ''' RelaySessionOpen, Ping, Touch and Drain all make the same argument-free TagMetric call, so
    ''' as written the four have the same effect.
    ''' </summary>
    Public Shared Sub RelaySessionOpen()
        Server.MetricsCollector.TagMetric()
    End Sub
    Public Shared Sub RelayCoreStop()
        Server.CsvParser.MapCsvColumns()
    End Sub
    ''' <summary>
    ''' A hub for PercentileMetric. It is entered by ForwardSessionClose,
    ''' SessionRouter8.ForwardSessionOpen and ConnectionRouter2.ConnectionRelayStart, and through
    ''' the last by RequestForwardConnect and every chain built on that.
    ''' </summary>
    Public Shared Sub RelaySessionClose()
        Server.MetricsCollector.PercentileMetric()
    End Sub
    ''' <summary>
    ''' The bottom of the CountCsvRows chains. ConnectionRelayStop calls it, and RequestForwardRead,
    ''' ResponseForwardRead, PacketForwardRead and many higher entry points pass through that.
    ''' </summary>
    Public Shared Sub RelayCoreReset()
        Server.CsvParser.CountCsvRows()
    End Sub
    ''' <summary>
    ''' Adds one frame in front of RelayCoreSync. Both end in the same UnquoteCsvField call.
    ''' </summary>
    Public Shared Sub ForwardCoreSync()
        RelayCoreSync()
    End Sub
    ''' <summary>
    ''' Ends at RecordCounter. Four SessionRouter8 forwards and ConnectionRelayRead call it
    ''' directly.
    ''' </summary>
    Public Shared Sub RelaySessionRead()
        Server.MetricsCollector.RecordCounter()
    End Sub
    Public Shared Sub ForwardSessionClose()
        RelaySessionClose()
    End Sub
    ''' <summary>
    ''' Ends at RecordHistogram. ConnectionRelayReset comes here directly, while ForwardSessionWrite
    ''' in SessionRouter8 is the other way in.
    ''' </summary>
    Public Shared Sub RelaySessionWrite()
        Server.MetricsCollector.RecordHistogram()
    End Sub
    Public Shared Sub RelaySessionPing()
        Server.MetricsCollector.TagMetric()
    End Sub
    Public Shared Sub RelaySessionTouch()
        Server.MetricsCollector.TagMetric()
    End Sub
    Public Shared Sub RelaySessionDrain()
        Server.MetricsCollector.TagMetric()
    End Sub
End Class

''' <summary>
''' SessionAbort, SessionFlushAll, SessionTouchAll and SessionPing call MetricsCollector themselves.
''' The other methods forward into CommandRouter3 or to a method earlier in this class.
''' </summary>
Public Class SessionRouter8
    Public Shared Sub SessionAbort()
        Server.MetricsCollector.SnapshotMetrics()
    End Sub
    ''' <summary>
    ''' Despite Open in its name, this goes through RelaySessionClose to PercentileMetric. That is
    ''' the same end SessionPing reaches in one step.
    ''' </summary>
    Public Shared Sub ForwardSessionOpen()
        CommandRouter3.RelaySessionClose()
    End Sub
    ''' <summary>
    ''' The one caller of ResetMetrics in the whole file. ConnectionForwardDrain,
    ''' RequestForwardStop, ResponseForwardClose, PacketForwardStop, StreamForwardOpen and the
    ''' chains above them all funnel into this method.
    ''' </summary>
    Public Shared Sub SessionFlushAll()
        Server.MetricsCollector.ResetMetrics()
    End Sub
    Public Shared Sub ForwardSessionRead()
        CommandRouter3.RelaySessionRead()
    End Sub
    Public Shared Sub SessionTouchAll()
        Server.MetricsCollector.TagMetric()
    End Sub
    Public Shared Sub ForwardSessionWrite()
        CommandRouter3.RelaySessionWrite()
    End Sub
    Public Shared Sub SessionPing()
        Server.MetricsCollector.PercentileMetric()
    End Sub
    Public Shared Sub ForwardSessionFlush()
        SessionFlushAll()
    End Sub
    ''' <summary>
    ''' Goes through RelayCoreInit to QuoteCsvField. ConnectionForwardWrite, Close, Flush and Touch
    ''' and RequestForwardClose each call it.
    ''' </summary>
    Public Shared Sub ForwardCoreStart()
        CommandRouter3.RelayCoreInit()
    End Sub
    Public Shared Sub ForwardSessionWriteAlt()
        ForwardSessionWrite()
    End Sub
    Public Shared Sub ForwardCoreSyncAlt()
        CommandRouter3.RelayCoreSync()
    End Sub
    Public Shared Sub ForwardSessionReadAlt()
        CommandRouter3.RelaySessionRead()
    End Sub
    ''' <summary>
    ''' ReadAlt, ReadBackup and ReadRetry call RelaySessionRead directly, not through
    ''' ForwardSessionRead, so changing ForwardSessionRead does not affect them.
    ''' </summary>
    Public Shared Sub ForwardSessionReadBackup()
        CommandRouter3.RelaySessionRead()
    End Sub
    Public Shared Sub ForwardSessionReadRetry()
        CommandRouter3.RelaySessionRead()
    End Sub
End Class

''' <summary>
''' This is the first class to draw on two lower classes, CommandRouter3 and SessionRouter8. A call
''' can therefore skip the session layer.
''' </summary>
Public Class ConnectionRouter2
    Public Shared Sub ConnectionRelayStart()
        CommandRouter3.RelaySessionClose()
    End Sub
    ''' <summary>
    ''' Goes ForwardSessionWrite, then RelaySessionWrite, then RecordHistogram. That is one frame
    ''' deeper than ConnectionRelayReset, which calls RelaySessionWrite itself.
    ''' </summary>
    Public Shared Sub ConnectionForwardSession()
        SessionRouter8.ForwardSessionWrite()
    End Sub
    Public Shared Sub ConnectionRelayStop()
        CommandRouter3.RelayCoreReset()
    End Sub
    Public Shared Sub ConnectionForwardWrite()
        SessionRouter8.ForwardCoreStart()
    End Sub
    Public Shared Sub ConnectionRelayRead()
        CommandRouter3.RelaySessionRead()
    End Sub
    ''' <summary>
    ''' Goes ForwardCoreSyncAlt, then RelayCoreSync, then UnquoteCsvField. ConnectionForwardStop
    ''' gets there one frame later, and RequestForwardPing and ResponseForwardStop build on this
    ''' method.
    ''' </summary>
    Public Shared Sub ConnectionForwardPing()
        SessionRouter8.ForwardCoreSyncAlt()
    End Sub
    Public Shared Sub ConnectionRelayReset()
        CommandRouter3.RelaySessionWrite()
    End Sub
    ''' <summary>
    ''' Forwards to ConnectionRelayStop, so Start and Stop both end at CountCsvRows.
    ''' </summary>
    Public Shared Sub ConnectionForwardStart()
        ConnectionRelayStop()
    End Sub
    ''' <summary>
    ''' Goes through SessionAbort to SnapshotMetrics. RequestForwardHello, the three
    ''' RequestForwardHeader methods and ResponseForwardHello all end here.
    ''' </summary>
    Public Shared Sub ConnectionForwardHello()
        SessionRouter8.SessionAbort()
    End Sub
    Public Shared Sub ConnectionForwardStop()
        ConnectionForwardPing()
    End Sub
    Public Shared Sub ConnectionForwardDrain()
        SessionRouter8.SessionFlushAll()
    End Sub
    ''' <summary>
    ''' Close, Flush and Touch share one body with ConnectionForwardWrite, which ends at
    ''' QuoteCsvField.
    ''' </summary>
    Public Shared Sub ConnectionForwardClose()
        SessionRouter8.ForwardCoreStart()
    End Sub
    Public Shared Sub ConnectionForwardFlush()
        SessionRouter8.ForwardCoreStart()
    End Sub
    Public Shared Sub ConnectionForwardTouch()
        SessionRouter8.ForwardCoreStart()
    End Sub
End Class

''' <summary>
''' Draws on SessionRouter8 and ConnectionRouter2. Several pairs of names here reach the same Server
''' method by routes of different length.
''' </summary>
Public Class RequestRouter15
    Public Shared Sub RequestForwardWrite()
        SessionRouter8.ForwardSessionWrite()
    End Sub
    ''' <summary>
    ''' Goes through ConnectionForwardPing to UnquoteCsvField. RequestForwardFlush reaches the same
    ''' call one frame sooner by going straight to ForwardCoreSyncAlt.
    ''' </summary>
    Public Shared Sub RequestForwardPing()
        ConnectionRouter2.ConnectionForwardPing()
    End Sub
    Public Shared Sub RequestForwardPacket()
        SessionRouter8.SessionPing()
    End Sub
    Public Shared Sub RequestForwardHello()
        ConnectionRouter2.ConnectionForwardHello()
    End Sub
    Public Shared Sub RequestForwardClose()
        SessionRouter8.ForwardCoreStart()
    End Sub
    ''' <summary>
    ''' Goes ConnectionForwardDrain, then SessionFlushAll, then ResetMetrics. StopAlt adds a frame,
    ''' and ResponseForwardPacket and PacketForwardStop call this method.
    ''' </summary>
    Public Shared Sub RequestForwardStop()
        ConnectionRouter2.ConnectionForwardDrain()
    End Sub
    Public Shared Sub RequestForwardFlush()
        SessionRouter8.ForwardCoreSyncAlt()
    End Sub
    Public Shared Sub RequestForwardPacketAlt()
        RequestForwardPacket()
    End Sub
    ''' <summary>
    ''' Goes ConnectionRelayStart, then RelaySessionClose, then PercentileMetric.
    ''' ResponseForwardConnect, the three ResponseForwardTouch methods and PacketForwardConnect
    ''' depend on this route.
    ''' </summary>
    Public Shared Sub RequestForwardConnect()
        ConnectionRouter2.ConnectionRelayStart()
    End Sub
    Public Shared Sub RequestForwardStopAlt()
        RequestForwardStop()
    End Sub
    ''' <summary>
    ''' Goes ConnectionRelayStop, then RelayCoreReset, then CountCsvRows. ResponseForwardRead and
    ''' PacketForwardRead use this path.
    ''' </summary>
    Public Shared Sub RequestForwardRead()
        ConnectionRouter2.ConnectionRelayStop()
    End Sub
    ''' <summary>
    ''' Header, HeaderAlt and HeaderRetry make the same call as RequestForwardHello, so all four end
    ''' at SnapshotMetrics.
    ''' </summary>
    Public Shared Sub RequestForwardHeader()
        ConnectionRouter2.ConnectionForwardHello()
    End Sub
    Public Shared Sub RequestForwardHeaderAlt()
        ConnectionRouter2.ConnectionForwardHello()
    End Sub
    Public Shared Sub RequestForwardHeaderRetry()
        ConnectionRouter2.ConnectionForwardHello()
    End Sub
End Class

''' <summary>
''' Draws on ConnectionRouter2 and RequestRouter15.
''' </summary>
Public Class ResponseRouter
    Public Shared Sub ResponseForwardStop()
        ConnectionRouter2.ConnectionForwardPing()
    End Sub
    Public Shared Sub ResponseForwardPacket()
        RequestRouter15.RequestForwardStop()
    End Sub
    ''' <summary>
    ''' Goes ConnectionRelayReset, then RelaySessionWrite, then RecordHistogram. FlushAlt adds a
    ''' frame, and PacketForwardClose builds on this method.
    ''' </summary>
    Public Shared Sub ResponseForwardFlush()
        ConnectionRouter2.ConnectionRelayReset()
    End Sub
    Public Shared Sub ResponseForwardConnect()
        RequestRouter15.RequestForwardConnect()
    End Sub
    Public Shared Sub ResponseForwardHello()
        ConnectionRouter2.ConnectionForwardHello()
    End Sub
    ''' <summary>
    ''' Ends at CountCsvRows. ResponseForwardWriteAlt forwards here, so WriteAlt ends at
    ''' CountCsvRows while ResponseForwardWrite ends at RecordHistogram.
    ''' </summary>
    Public Shared Sub ResponseForwardRead()
        RequestRouter15.RequestForwardRead()
    End Sub
    Public Shared Sub ResponseForwardClose()
        ConnectionRouter2.ConnectionForwardDrain()
    End Sub
    Public Shared Sub ResponseForwardFlushAlt()
        ResponseForwardFlush()
    End Sub
    Public Shared Sub ResponseForwardWrite()
        RequestRouter15.RequestForwardWrite()
    End Sub
    Public Shared Sub ResponseForwardWriteAlt()
        ResponseForwardRead()
    End Sub
    ''' <summary>
    ''' Goes RequestForwardPacket, then SessionRouter8.SessionPing, then PercentileMetric.
    ''' </summary>
    Public Shared Sub ResponseForwardPing()
        RequestRouter15.RequestForwardPacket()
    End Sub
    ''' <summary>
    ''' The three Touch methods call RequestForwardConnect directly. They reach PercentileMetric one
    ''' frame sooner than ResponseForwardConnect.
    ''' </summary>
    Public Shared Sub ResponseForwardTouch()
        RequestRouter15.RequestForwardConnect()
    End Sub
    Public Shared Sub ResponseForwardTouchAlt()
        RequestRouter15.RequestForwardConnect()
    End Sub
    Public Shared Sub ResponseForwardTouchRetry()
        RequestRouter15.RequestForwardConnect()
    End Sub
End Class

''' <summary>
''' Draws on RequestRouter15 and ResponseRouter.
''' </summary>
Public Class PacketRouter5
    Public Shared Sub PacketForwardStop()
        RequestRouter15.RequestForwardStop()
    End Sub
    Public Shared Sub PacketForwardHeader()
        ResponseRouter.ResponseForwardRead()
    End Sub
    ''' <summary>
    ''' Goes RequestForwardFlush, then ForwardCoreSyncAlt, then RelayCoreSync, then UnquoteCsvField.
    ''' PacketForwardStart and StreamForwardClose come through here.
    ''' </summary>
    Public Shared Sub PacketForwardFlush()
        RequestRouter15.RequestForwardFlush()
    End Sub
    Public Shared Sub PacketForwardWrite()
        ResponseRouter.ResponseForwardWrite()
    End Sub
    Public Shared Sub PacketForwardConnect()
        RequestRouter15.RequestForwardConnect()
    End Sub
    ''' <summary>
    ''' Goes through ResponseForwardPing to PercentileMetric. StartAlt, StreamForwardBody and
    ''' BufferForwardPacket build on it.
    ''' </summary>
    Public Shared Sub PacketForwardBody()
        ResponseRouter.ResponseForwardPing()
    End Sub
    Public Shared Sub PacketForwardRead()
        RequestRouter15.RequestForwardRead()
    End Sub
    Public Shared Sub PacketForwardStart()
        PacketForwardFlush()
    End Sub
    ''' <summary>
    ''' Reaches UnquoteCsvField like PacketForwardFlush, but by the longer ResponseForwardStop and
    ''' ConnectionForwardPing route.
    ''' </summary>
    Public Shared Sub PacketForwardReset()
        ResponseRouter.ResponseForwardStop()
    End Sub
    Public Shared Sub PacketForwardStartAlt()
        PacketForwardBody()
    End Sub
    Public Shared Sub PacketForwardClose()
        ResponseRouter.ResponseForwardFlush()
    End Sub
    ''' <summary>
    ''' The three Ping methods share PacketForwardWrite's target, ResponseForwardWrite. That runs
    ''' through RequestForwardWrite and ForwardSessionWrite to RecordHistogram.
    ''' </summary>
    Public Shared Sub PacketForwardPing()
        ResponseRouter.ResponseForwardWrite()
    End Sub
    Public Shared Sub PacketForwardPingAlt()
        ResponseRouter.ResponseForwardWrite()
    End Sub
    Public Shared Sub PacketForwardPingRetry()
        ResponseRouter.ResponseForwardWrite()
    End Sub
End Class


''' <summary>
''' Draws on ResponseRouter and PacketRouter5.
''' </summary>
Public Class StreamRouter2
    Public Shared Sub StreamForwardHello()
        ResponseRouter.ResponseForwardRead()
    End Sub
    Public Shared Sub StreamForwardBody()
        PacketRouter5.PacketForwardBody()
    End Sub
    ''' <summary>
    ''' Goes ResponseForwardClose, then ConnectionForwardDrain, then SessionFlushAll, then
    ''' ResetMetrics. OpenAlt and BufferForwardClose come through here.
    ''' </summary>
    Public Shared Sub StreamForwardOpen()
        ResponseRouter.ResponseForwardClose()
    End Sub
    Public Shared Sub StreamForwardChunk()
        PacketRouter5.PacketForwardReset()
    End Sub
    Public Shared Sub StreamForwardFlush()
        ResponseRouter.ResponseForwardWrite()
    End Sub
    ''' <summary>
    ''' Goes PacketForwardClose, then ResponseForwardFlush, then ConnectionRelayReset, then
    ''' RelaySessionWrite, then RecordHistogram.
    ''' </summary>
    Public Shared Sub StreamForwardSeek()
        PacketRouter5.PacketForwardClose()
    End Sub
    Public Shared Sub StreamForwardWrite()
        ResponseRouter.ResponseForwardPing()
    End Sub
    Public Shared Sub StreamForwardOpenAlt()
        StreamForwardOpen()
    End Sub
    Public Shared Sub StreamForwardStop()
        PacketRouter5.PacketForwardStop()
    End Sub
    Public Shared Sub StreamForwardSeekAlt()
        StreamForwardSeek()
    End Sub
    Public Shared Sub StreamForwardClose()
        PacketRouter5.PacketForwardFlush()
    End Sub
    ''' <summary>
    ''' The Read methods and StreamForwardChunk all call PacketForwardReset and end at
    ''' UnquoteCsvField.
    ''' </summary>
    Public Shared Sub StreamForwardRead()
        PacketRouter5.PacketForwardReset()
    End Sub
    Public Shared Sub StreamForwardReadAlt()
        PacketRouter5.PacketForwardReset()
    End Sub
    Public Shared Sub StreamForwardReadRetry()
        PacketRouter5.PacketForwardReset()
    End Sub
End Class

''' <summary>
''' Draws on PacketRouter5 and StreamRouter2.
''' </summary>
Public Class BufferRouter2
    Public Shared Sub BufferForwardPacket()
        PacketRouter5.PacketForwardBody()
    End Sub
    Public Shared Sub BufferForwardResponse()
        StreamRouter2.StreamForwardSeek()
    End Sub
    ''' <summary>
    ''' Goes PacketForwardRead, then RequestForwardRead, then ConnectionRelayStop, then
    ''' RelayCoreReset, then CountCsvRows. StartAlt and QueueForwardHello build on this method.
    ''' </summary>
    Public Shared Sub BufferForwardHeader()
        PacketRouter5.PacketForwardRead()
    End Sub
    Public Shared Sub BufferForwardStream()
        StreamRouter2.StreamForwardStop()
    End Sub
    Public Shared Sub BufferForwardRead()
        PacketRouter5.PacketForwardReset()
    End Sub
    Public Shared Sub BufferForwardWrite()
        StreamRouter2.StreamForwardClose()
    End Sub
    Public Shared Sub BufferForwardFlush()
        PacketRouter5.PacketForwardClose()
    End Sub
    Public Shared Sub BufferForwardStartAlt()
        BufferForwardHeader()
    End Sub
    ''' <summary>
    ''' Goes StreamForwardHello, then ResponseForwardRead, then RequestForwardRead. It ends at
    ''' CountCsvRows like BufferForwardHeader, one frame deeper.
    ''' </summary>
    Public Shared Sub BufferForwardOpen()
        StreamRouter2.StreamForwardHello()
    End Sub
    ''' <summary>
    ''' OpenAlt calls BufferForwardWrite, not BufferForwardOpen. It ends at UnquoteCsvField through
    ''' StreamForwardClose, while BufferForwardOpen ends at CountCsvRows.
    ''' </summary>
    Public Shared Sub BufferForwardOpenAlt()
        BufferForwardWrite()
    End Sub
    Public Shared Sub BufferForwardClose()
        StreamRouter2.StreamForwardOpen()
    End Sub
    ''' <summary>
    ''' The Reset methods and BufferForwardStream all go StreamForwardStop, then PacketForwardStop,
    ''' then RequestForwardStop, ending at ResetMetrics.
    ''' </summary>
    Public Shared Sub BufferForwardReset()
        StreamRouter2.StreamForwardStop()
    End Sub
    Public Shared Sub BufferForwardResetAlt()
        StreamRouter2.StreamForwardStop()
    End Sub
    Public Shared Sub BufferForwardResetRetry()
        StreamRouter2.StreamForwardStop()
    End Sub
End Class

''' <summary>
''' Draws on StreamRouter2 and BufferRouter2.
''' </summary>
Public Class QueueRouter
    Public Shared Sub QueueForwardStream()
        StreamRouter2.StreamForwardSeek()
    End Sub
    Public Shared Sub QueueForwardWrite()
        BufferRouter2.BufferForwardWrite()
    End Sub
    ''' <summary>
    ''' Goes StreamForwardWrite, then ResponseForwardPing, down to PercentileMetric.
    ''' QueueForwardStopAlt forwards here.
    ''' </summary>
    Public Shared Sub QueueForwardOpen()
        StreamRouter2.StreamForwardWrite()
    End Sub
    Public Shared Sub QueueForwardFlush()
        BufferRouter2.BufferForwardOpen()
    End Sub
    Public Shared Sub QueueForwardStop()
        StreamRouter2.StreamForwardStop()
    End Sub
    ''' <summary>
    ''' Goes BufferForwardClose, then StreamForwardOpen, then ResponseForwardClose, then
    ''' ConnectionForwardDrain, then SessionFlushAll, then ResetMetrics. PingAlt routes here, so it
    ''' ends at ResetMetrics while QueueForwardPing ends at PercentileMetric.
    ''' </summary>
    Public Shared Sub QueueForwardRead()
        BufferRouter2.BufferForwardClose()
    End Sub
    Public Shared Sub QueueForwardClose()
        StreamRouter2.StreamForwardClose()
    End Sub
    Public Shared Sub QueueForwardStopAlt()
        QueueForwardOpen()
    End Sub
    Public Shared Sub QueueForwardPing()
        BufferRouter2.BufferForwardPacket()
    End Sub
    Public Shared Sub QueueForwardPingAlt()
        QueueForwardRead()
    End Sub
    Public Shared Sub QueueForwardHello()
        BufferRouter2.BufferForwardHeader()
    End Sub
    ''' <summary>
    ''' HelloAlt, Retry and Backup call BufferForwardOpen, while QueueForwardHello calls
    ''' BufferForwardHeader. Both routes end at CountCsvRows, the first one frame longer.
    ''' </summary>
    Public Shared Sub QueueForwardHelloAlt()
        BufferRouter2.BufferForwardOpen()
    End Sub
    Public Shared Sub QueueForwardHelloRetry()
        BufferRouter2.BufferForwardOpen()
    End Sub
    Public Shared Sub QueueForwardHelloBackup()
        BufferRouter2.BufferForwardOpen()
    End Sub
End Class

''' <summary>
''' Draws on BufferRouter2 and QueueRouter.
''' </summary>
Public Class TaskRouter
    Public Shared Sub TaskForwardStream()
        BufferRouter2.BufferForwardWrite()
    End Sub
    Public Shared Sub TaskForwardQueueStop()
        QueueRouter.QueueForwardRead()
    End Sub
    ''' <summary>
    ''' Goes BufferForwardFlush, then PacketForwardClose, down to RecordHistogram. BufferRetry and
    ''' JobForwardTaskStop use it.
    ''' </summary>
    Public Shared Sub TaskForwardBuffer()
        BufferRouter2.BufferForwardFlush()
    End Sub
    Public Shared Sub TaskForwardQueueFlush()
        QueueRouter.QueueForwardPing()
    End Sub
    Public Shared Sub TaskForwardBufferFlush()
        BufferRouter2.BufferForwardOpen()
    End Sub
    ''' <summary>
    ''' Reaches CountCsvRows through six router frames: QueueForwardHello, BufferForwardHeader,
    ''' PacketForwardRead, RequestForwardRead, ConnectionRelayStop and RelayCoreReset.
    ''' </summary>
    Public Shared Sub TaskForwardQueueRead()
        QueueRouter.QueueForwardHello()
    End Sub
    Public Shared Sub TaskForwardBufferRead()
        BufferRouter2.BufferForwardClose()
    End Sub
    Public Shared Sub TaskForwardBufferRetry()
        TaskForwardBuffer()
    End Sub
    ''' <summary>
    ''' Goes QueueForwardStream, then StreamForwardSeek, down to RecordHistogram. JobForwardTaskRead
    ''' and the three JobForwardTaskPing methods rely on it.
    ''' </summary>
    Public Shared Sub TaskForwardQueueWrite()
        QueueRouter.QueueForwardStream()
    End Sub
    Public Shared Sub TaskForwardQueueRetry()
        TaskForwardQueueRead()
    End Sub
    Public Shared Sub TaskForwardQueueOpen()
        QueueRouter.QueueForwardOpen()
    End Sub
    ''' <summary>
    ''' The three QueuePing methods and TaskForwardQueueFlush share one target, QueueForwardPing,
    ''' which ends at PercentileMetric.
    ''' </summary>
    Public Shared Sub TaskForwardQueuePing()
        QueueRouter.QueueForwardPing()
    End Sub
    Public Shared Sub TaskForwardQueuePingAlt()
        QueueRouter.QueueForwardPing()
    End Sub
    Public Shared Sub TaskForwardQueuePingRetry()
        QueueRouter.QueueForwardPing()
    End Sub
End Class

''' <summary>
''' Draws on QueueRouter and TaskRouter.
''' </summary>
Public Class JobRouter2
    Public Shared Sub JobForwardQueueRead()
        QueueRouter.QueueForwardRead()
    End Sub
    Public Shared Sub JobForwardTaskFlush()
        TaskRouter.TaskForwardQueueRead()
    End Sub
    ''' <summary>
    ''' Goes QueueForwardClose, StreamForwardClose, PacketForwardFlush, RequestForwardFlush,
    ''' ForwardCoreSyncAlt and RelayCoreSync to UnquoteCsvField. FlushAlt and EventForwardJobRead
    ''' call it.
    ''' </summary>
    Public Shared Sub JobForwardQueueStop()
        QueueRouter.QueueForwardClose()
    End Sub
    Public Shared Sub JobForwardTaskRead()
        TaskRouter.TaskForwardQueueWrite()
    End Sub
    Public Shared Sub JobForwardQueuePing()
        QueueRouter.QueueForwardPing()
    End Sub
    ''' <summary>
    ''' Goes TaskForwardQueueOpen, then QueueForwardOpen, down to PercentileMetric. TaskOpenAlt,
    ''' EventForwardJobOpen and ChannelForwardJobOpen enter here.
    ''' </summary>
    Public Shared Sub JobForwardTaskOpen()
        TaskRouter.TaskForwardQueueOpen()
    End Sub
    Public Shared Sub JobForwardQueueHello()
        QueueRouter.QueueForwardHello()
    End Sub
    Public Shared Sub JobForwardQueueFlushAlt()
        JobForwardQueueStop()
    End Sub
    ''' <summary>
    ''' Goes TaskForwardStream, then BufferForwardWrite, then StreamForwardClose, ending at
    ''' UnquoteCsvField, the same as JobForwardQueueStop.
    ''' </summary>
    Public Shared Sub JobForwardTaskWrite()
        TaskRouter.TaskForwardStream()
    End Sub
    Public Shared Sub JobForwardTaskOpenAlt()
        JobForwardTaskOpen()
    End Sub
    Public Shared Sub JobForwardTaskStop()
        TaskRouter.TaskForwardBuffer()
    End Sub
    Public Shared Sub JobForwardTaskPing()
        TaskRouter.TaskForwardQueueWrite()
    End Sub
    Public Shared Sub JobForwardTaskPingAlt()
        TaskRouter.TaskForwardQueueWrite()
    End Sub
    Public Shared Sub JobForwardTaskPingRetry()
        TaskRouter.TaskForwardQueueWrite()
    End Sub
End Class

''' <summary>
''' Draws on TaskRouter and JobRouter2.
''' </summary>
Public Class EventRouter5
    Public Shared Sub EventForwardTaskRead()
        TaskRouter.TaskForwardQueueRead()
    End Sub
    Public Shared Sub EventForwardJobOpen()
        JobRouter2.JobForwardTaskOpen()
    End Sub
    ''' <summary>
    ''' Goes TaskForwardBufferRead, then BufferForwardClose, down to ResetMetrics. TaskRetry and
    ''' ChannelForwardEventOpen come here.
    ''' </summary>
    Public Shared Sub EventForwardTaskWrite()
        TaskRouter.TaskForwardBufferRead()
    End Sub
    Public Shared Sub EventForwardJobWrite()
        JobRouter2.JobForwardTaskWrite()
    End Sub
    Public Shared Sub EventForwardTaskFlush()
        TaskRouter.TaskForwardQueueWrite()
    End Sub
    ''' <summary>
    ''' Goes JobForwardTaskStop, then TaskForwardBuffer, down to RecordHistogram. JobRetry,
    ''' ChannelForwardEventWrite and ListenerForwardEventWrite use it.
    ''' </summary>
    Public Shared Sub EventForwardJobStop()
        JobRouter2.JobForwardTaskStop()
    End Sub
    Public Shared Sub EventForwardTaskStop()
        TaskRouter.TaskForwardQueueOpen()
    End Sub
    Public Shared Sub EventForwardTaskRetry()
        EventForwardTaskWrite()
    End Sub
    ''' <summary>
    ''' Goes JobForwardQueueRead, then QueueForwardRead, ending at ResetMetrics.
    ''' </summary>
    Public Shared Sub EventForwardJobFlush()
        JobRouter2.JobForwardQueueRead()
    End Sub
    Public Shared Sub EventForwardJobRetry()
        EventForwardJobStop()
    End Sub
    Public Shared Sub EventForwardJobRead()
        JobRouter2.JobForwardQueueStop()
    End Sub
    Public Shared Sub EventForwardJobPing()
        JobRouter2.JobForwardTaskWrite()
    End Sub
    Public Shared Sub EventForwardJobPingAlt()
        JobRouter2.JobForwardTaskWrite()
    End Sub
    Public Shared Sub EventForwardJobPingRetry()
        JobRouter2.JobForwardTaskWrite()
    End Sub
End Class

''' <summary>
''' Draws on JobRouter2 and EventRouter5.
''' </summary>
Public Class ChannelRouter2
    Public Shared Sub ChannelForwardJobOpen()
        JobRouter2.JobForwardTaskOpen()
    End Sub
    Public Shared Sub ChannelForwardEventWrite()
        EventRouter5.EventForwardJobStop()
    End Sub
    ''' <summary>
    ''' Goes JobForwardQueueHello, then QueueForwardHello, down to CountCsvRows.
    ''' ChannelForwardJobPing forwards here.
    ''' </summary>
    Public Shared Sub ChannelForwardJobStop()
        JobRouter2.JobForwardQueueHello()
    End Sub
    Public Shared Sub ChannelForwardEventFlush()
        EventRouter5.EventForwardJobFlush()
    End Sub
    Public Shared Sub ChannelForwardJobRead()
        JobRouter2.JobForwardTaskWrite()
    End Sub
    Public Shared Sub ChannelForwardEventRead()
        EventRouter5.EventForwardJobRead()
    End Sub
    Public Shared Sub ChannelForwardJobFlush()
        JobRouter2.JobForwardTaskStop()
    End Sub
    Public Shared Sub ChannelForwardJobPing()
        ChannelForwardJobStop()
    End Sub
    ''' <summary>
    ''' Ends at CountCsvRows like ChannelForwardJobStop, one frame deeper via EventForwardTaskRead
    ''' and TaskForwardQueueRead.
    ''' </summary>
    Public Shared Sub ChannelForwardEventStop()
        EventRouter5.EventForwardTaskRead()
    End Sub
    Public Shared Sub ChannelForwardEventRetry()
        ChannelForwardEventRead()
    End Sub
    Public Shared Sub ChannelForwardEventOpen()
        EventRouter5.EventForwardTaskWrite()
    End Sub
    ''' <summary>
    ''' The three EventPing methods and EventFlush share EventForwardJobFlush, which ends at
    ''' ResetMetrics.
    ''' </summary>
    Public Shared Sub ChannelForwardEventPing()
        EventRouter5.EventForwardJobFlush()
    End Sub
    Public Shared Sub ChannelForwardEventPingAlt()
        EventRouter5.EventForwardJobFlush()
    End Sub
    Public Shared Sub ChannelForwardEventPingRetry()
        EventRouter5.EventForwardJobFlush()
    End Sub
End Class

''' <summary>
''' Draws on EventRouter5 and ChannelRouter2.
''' </summary>
Public Class ListenerRouter2
    Public Shared Sub ListenerForwardEventWrite()
        EventRouter5.EventForwardJobStop()
    End Sub
    Public Shared Sub ListenerForwardChannelOpen()
        ChannelRouter2.ChannelForwardEventRead()
    End Sub
    ''' <summary>
    ''' Goes EventForwardTaskStop, then TaskForwardQueueOpen, down to PercentileMetric. EventRetry
    ''' and ConfigForwardListenerStop build on it.
    ''' </summary>
    Public Shared Sub ListenerForwardEventStop()
        EventRouter5.EventForwardTaskStop()
    End Sub
    Public Shared Sub ListenerForwardChannelRead()
        ChannelRouter2.ChannelForwardEventStop()
    End Sub
    Public Shared Sub ListenerForwardEventFlush()
        EventRouter5.EventForwardJobFlush()
    End Sub
    ''' <summary>
    ''' Goes ChannelForwardEventOpen, then EventForwardTaskWrite, down to ResetMetrics. ChannelPing,
    ''' ConfigForwardListenerWrite and CacheForwardListenerFlush come through here.
    ''' </summary>
    Public Shared Sub ListenerForwardChannelFlush()
        ChannelRouter2.ChannelForwardEventOpen()
    End Sub
    Public Shared Sub ListenerForwardEventRead()
        EventRouter5.EventForwardJobRead()
    End Sub
    Public Shared Sub ListenerForwardEventRetry()
        ListenerForwardEventStop()
    End Sub
    Public Shared Sub ListenerForwardChannelStop()
        ChannelRouter2.ChannelForwardJobOpen()
    End Sub
    Public Shared Sub ListenerForwardChannelPing()
        ListenerForwardChannelFlush()
    End Sub
    ''' <summary>
    ''' OpenAlt goes to ChannelForwardJobStop and ends at CountCsvRows. ListenerForwardChannelOpen
    ''' goes through ChannelForwardEventRead to UnquoteCsvField.
    ''' </summary>
    Public Shared Sub ListenerForwardChannelOpenAlt()
        ChannelRouter2.ChannelForwardJobStop()
    End Sub
    ''' <summary>
    ''' Retry, Backup and Health share ListenerForwardChannelRead's body, ChannelForwardEventStop,
    ''' and end at CountCsvRows.
    ''' </summary>
    Public Shared Sub ListenerForwardChannelRetry()
        ChannelRouter2.ChannelForwardEventStop()
    End Sub
    Public Shared Sub ListenerForwardChannelBackup()
        ChannelRouter2.ChannelForwardEventStop()
    End Sub
    Public Shared Sub ListenerForwardChannelHealth()
        ChannelRouter2.ChannelForwardEventStop()
    End Sub
End Class

''' <summary>
''' Draws on ChannelRouter2 and ListenerRouter2.
''' </summary>
Public Class ConfigRouter
    Public Shared Sub ConfigForwardChannelOpen()
        ChannelRouter2.ChannelForwardEventRead()
    End Sub
    Public Shared Sub ConfigForwardListenerWrite()
        ListenerRouter2.ListenerForwardChannelFlush()
    End Sub
    ''' <summary>
    ''' Runs nine frames down: ChannelForwardJobFlush, JobForwardTaskStop, TaskForwardBuffer,
    ''' BufferForwardFlush, PacketForwardClose, ResponseForwardFlush, ConnectionRelayReset,
    ''' RelaySessionWrite, then RecordHistogram. ChannelStart and CacheForwardConfigStart use it.
    ''' </summary>
    Public Shared Sub ConfigForwardChannelRead()
        ChannelRouter2.ChannelForwardJobFlush()
    End Sub
    Public Shared Sub ConfigForwardListenerOpen()
        ListenerRouter2.ListenerForwardChannelStop()
    End Sub
    Public Shared Sub ConfigForwardChannelFlush()
        ChannelRouter2.ChannelForwardEventStop()
    End Sub
    ''' <summary>
    ''' Goes ListenerForwardChannelOpenAlt, then ChannelForwardJobStop, down to CountCsvRows.
    ''' ListenerStart, CacheForwardConfigRead and LoggerForwardConfigRead enter here.
    ''' </summary>
    Public Shared Sub ConfigForwardListenerRead()
        ListenerRouter2.ListenerForwardChannelOpenAlt()
    End Sub
    Public Shared Sub ConfigForwardChannelStop()
        ChannelRouter2.ChannelForwardEventOpen()
    End Sub
    Public Shared Sub ConfigForwardChannelStart()
        ConfigForwardChannelRead()
    End Sub
    ''' <summary>
    ''' Ends at RecordHistogram like ConfigForwardChannelRead, but through ListenerForwardEventWrite
    ''' and EventForwardJobStop. The four CacheForwardConfig Flush, Write, Retry and Backup methods
    ''' and LoggerForwardConfigStop depend on it.
    ''' </summary>
    Public Shared Sub ConfigForwardListenerFlush()
        ListenerRouter2.ListenerForwardEventWrite()
    End Sub
    Public Shared Sub ConfigForwardListenerStart()
        ConfigForwardListenerRead()
    End Sub
    Public Shared Sub ConfigForwardListenerStop()
        ListenerRouter2.ListenerForwardEventStop()
    End Sub
    Public Shared Sub ConfigForwardListenerPing()
        ListenerRouter2.ListenerForwardChannelStop()
    End Sub
    Public Shared Sub ConfigForwardListenerPingAlt()
        ListenerRouter2.ListenerForwardChannelStop()
    End Sub
    Public Shared Sub ConfigForwardListenerPingRetry()
        ListenerRouter2.ListenerForwardChannelStop()
    End Sub
End Class

''' <summary>
''' Draws on ListenerRouter2 and ConfigRouter.
''' </summary>
Public Class CacheRouter3
    Public Shared Sub CacheForwardListenerFlush()
        ListenerRouter2.ListenerForwardChannelFlush()
    End Sub
    Public Shared Sub CacheForwardConfigRead()
        ConfigRouter.ConfigForwardListenerRead()
    End Sub
    ''' <summary>
    ''' Goes ListenerForwardEventRead, then EventForwardJobRead, then JobForwardQueueStop, down to
    ''' UnquoteCsvField. ListenerRetry and LoggerForwardCacheOpen use it.
    ''' </summary>
    Public Shared Sub CacheForwardListenerWrite()
        ListenerRouter2.ListenerForwardEventRead()
    End Sub
    Public Shared Sub CacheForwardConfigFlush()
        ConfigRouter.ConfigForwardListenerFlush()
    End Sub
    Public Shared Sub CacheForwardListenerStop()
        ListenerRouter2.ListenerForwardChannelStop()
    End Sub
    ''' <summary>
    ''' Goes ConfigForwardListenerStop, then ListenerForwardEventStop, down to PercentileMetric.
    ''' ConfigPing, LoggerForwardCacheWrite and MetricsForwardCacheFlush enter here.
    ''' </summary>
    Public Shared Sub CacheForwardConfigOpen()
        ConfigRouter.ConfigForwardListenerStop()
    End Sub
    Public Shared Sub CacheForwardListenerRead()
        ListenerRouter2.ListenerForwardChannelOpenAlt()
    End Sub
    Public Shared Sub CacheForwardListenerRetry()
        CacheForwardListenerWrite()
    End Sub
    ''' <summary>
    ''' Goes ConfigForwardChannelOpen, then ChannelForwardEventRead, then EventForwardJobRead,
    ''' reaching the same UnquoteCsvField end as CacheForwardListenerWrite.
    ''' </summary>
    Public Shared Sub CacheForwardConfigStop()
        ConfigRouter.ConfigForwardChannelOpen()
    End Sub
    Public Shared Sub CacheForwardConfigPing()
        CacheForwardConfigOpen()
    End Sub
    Public Shared Sub CacheForwardConfigStart()
        ConfigRouter.ConfigForwardChannelRead()
    End Sub
    Public Shared Sub CacheForwardConfigWrite()
        ConfigRouter.ConfigForwardListenerFlush()
    End Sub
    Public Shared Sub CacheForwardConfigRetry()
        ConfigRouter.ConfigForwardListenerFlush()
    End Sub
    Public Shared Sub CacheForwardConfigBackup()
        ConfigRouter.ConfigForwardListenerFlush()
    End Sub
End Class

''' <summary>
''' Draws on ConfigRouter and CacheRouter3.
''' </summary>
Public Class LoggerRouter
    Public Shared Sub LoggerForwardConfigRead()
        ConfigRouter.ConfigForwardListenerRead()
    End Sub
    Public Shared Sub LoggerForwardCacheWrite()
        CacheRouter3.CacheForwardConfigOpen()
    End Sub
    ''' <summary>
    ''' Goes ConfigForwardChannelStop, then ChannelForwardEventOpen, down to ResetMetrics.
    ''' ConfigPing and MetricsForwardLoggerOpen build on it.
    ''' </summary>
    Public Shared Sub LoggerForwardConfigFlush()
        ConfigRouter.ConfigForwardChannelStop()
    End Sub
    Public Shared Sub LoggerForwardCacheRead()
        CacheRouter3.CacheForwardConfigStop()
    End Sub
    Public Shared Sub LoggerForwardConfigStop()
        ConfigRouter.ConfigForwardListenerFlush()
    End Sub
    ''' <summary>
    ''' Goes CacheForwardConfigStart, then ConfigForwardChannelRead, down to RecordHistogram.
    ''' CacheRetry, MetricsForwardLoggerRead and HealthForwardLoggerOpen come here.
    ''' </summary>
    Public Shared Sub LoggerForwardCacheFlush()
        CacheRouter3.CacheForwardConfigStart()
    End Sub
    Public Shared Sub LoggerForwardConfigStart()
        ConfigRouter.ConfigForwardListenerStop()
    End Sub
    Public Shared Sub LoggerForwardConfigPing()
        LoggerForwardConfigFlush()
    End Sub
    ''' <summary>
    ''' Goes CacheForwardListenerFlush, then ListenerForwardChannelFlush, down to ResetMetrics. Four
    ''' MetricsRouter methods and HealthForwardLoggerStop use it.
    ''' </summary>
    Public Shared Sub LoggerForwardCacheStop()
        CacheRouter3.CacheForwardListenerFlush()
    End Sub
    Public Shared Sub LoggerForwardCacheRetry()
        LoggerForwardCacheFlush()
    End Sub
    Public Shared Sub LoggerForwardCacheOpen()
        CacheRouter3.CacheForwardListenerWrite()
    End Sub
    ''' <summary>
    ''' WriteAlt, ReadAlt and ReadRetry share LoggerForwardCacheRead's body and end at
    ''' UnquoteCsvField.
    ''' </summary>
    Public Shared Sub LoggerForwardCacheWriteAlt()
        CacheRouter3.CacheForwardConfigStop()
    End Sub
    Public Shared Sub LoggerForwardCacheReadAlt()
        CacheRouter3.CacheForwardConfigStop()
    End Sub
    Public Shared Sub LoggerForwardCacheReadRetry()
        CacheRouter3.CacheForwardConfigStop()
    End Sub
End Class

''' <summary>
''' Draws on CacheRouter3 and LoggerRouter.
''' </summary>
Public Class MetricsRouter
    Public Shared Sub MetricsForwardCacheFlush()
        CacheRouter3.CacheForwardConfigOpen()
    End Sub
    Public Shared Sub MetricsForwardLoggerRead()
        LoggerRouter.LoggerForwardCacheFlush()
    End Sub
    Public Shared Sub MetricsForwardCacheStop()
        CacheRouter3.CacheForwardListenerRead()
    End Sub
    Public Shared Sub MetricsForwardLoggerStop()
        LoggerRouter.LoggerForwardCacheStop()
    End Sub
    Public Shared Sub MetricsForwardCacheRead()
        CacheRouter3.CacheForwardConfigStop()
    End Sub
    ''' <summary>
    ''' Goes LoggerForwardCacheOpen, then CacheForwardListenerWrite, down to UnquoteCsvField.
    ''' LoggerStart and HealthForwardMetricsWrite enter here.
    ''' </summary>
    Public Shared Sub MetricsForwardLoggerFlush()
        LoggerRouter.LoggerForwardCacheOpen()
    End Sub
    Public Shared Sub MetricsForwardCacheOpen()
        CacheRouter3.CacheForwardConfigStart()
    End Sub
    Public Shared Sub MetricsForwardCacheRetry()
        MetricsForwardCacheStop()
    End Sub
    ''' <summary>
    ''' Goes LoggerForwardConfigRead, then ConfigForwardListenerRead, down to CountCsvRows.
    ''' HealthForwardMetricsFlush, Start, Retry and Backup all use it.
    ''' </summary>
    Public Shared Sub MetricsForwardLoggerWrite()
        LoggerRouter.LoggerForwardConfigRead()
    End Sub
    Public Shared Sub MetricsForwardLoggerStart()
        MetricsForwardLoggerFlush()
    End Sub
    Public Shared Sub MetricsForwardLoggerOpen()
        LoggerRouter.LoggerForwardConfigFlush()
    End Sub
    ''' <summary>
    ''' Reset, ReadAlt and ReadRetry share MetricsForwardLoggerStop's target and end at
    ''' ResetMetrics.
    ''' </summary>
    Public Shared Sub MetricsForwardLoggerReset()
        LoggerRouter.LoggerForwardCacheStop()
    End Sub
    Public Shared Sub MetricsForwardLoggerReadAlt()
        LoggerRouter.LoggerForwardCacheStop()
    End Sub
    Public Shared Sub MetricsForwardLoggerReadRetry()
        LoggerRouter.LoggerForwardCacheStop()
    End Sub
End Class

''' <summary>
''' Draws on LoggerRouter and MetricsRouter.
''' </summary>
Public Class HealthRouter
    Public Shared Sub HealthForwardLoggerOpen()
        LoggerRouter.LoggerForwardCacheFlush()
    End Sub
    Public Shared Sub HealthForwardMetricsWrite()
        MetricsRouter.MetricsForwardLoggerFlush()
    End Sub
    ''' <summary>
    ''' Goes LoggerForwardConfigStart, then ConfigForwardListenerStop, then
    ''' ListenerForwardEventStop, down to PercentileMetric. HealthForwardLoggerWrite forwards here.
    ''' </summary>
    Public Shared Sub HealthForwardLoggerRead()
        LoggerRouter.LoggerForwardConfigStart()
    End Sub
    Public Shared Sub HealthForwardMetricsFlush()
        MetricsRouter.MetricsForwardLoggerWrite()
    End Sub
    Public Shared Sub HealthForwardLoggerStop()
        LoggerRouter.LoggerForwardCacheStop()
    End Sub
    ''' <summary>
    ''' Goes MetricsForwardLoggerOpen, then LoggerForwardConfigFlush, down to ResetMetrics.
    ''' MetricsPing adds one frame in front.
    ''' </summary>
    Public Shared Sub HealthForwardMetricsRead()
        MetricsRouter.MetricsForwardLoggerOpen()
    End Sub
    Public Shared Sub HealthForwardLoggerFlush()
        LoggerRouter.LoggerForwardCacheOpen()
    End Sub
    Public Shared Sub HealthForwardLoggerWrite()
        HealthForwardLoggerRead()
    End Sub
    Public Shared Sub HealthForwardMetricsStop()
        MetricsRouter.MetricsForwardCacheFlush()
    End Sub
    Public Shared Sub HealthForwardMetricsPing()
        HealthForwardMetricsRead()
    End Sub
    Public Shared Sub HealthForwardMetricsOpen()
        MetricsRouter.MetricsForwardCacheStop()
    End Sub
    ''' <summary>
    ''' Worked trace of 13 router frames: MetricsForwardLoggerWrite, LoggerForwardConfigRead,
    ''' ConfigForwardListenerRead, ListenerForwardChannelOpenAlt, ChannelForwardJobStop,
    ''' JobForwardQueueHello, QueueForwardHello, BufferForwardHeader, PacketForwardRead,
    ''' RequestForwardRead, ConnectionRelayStop, RelayCoreReset, then CountCsvRows. The chain skips
    ''' the Cache, Event, Task, Stream, Response and Session layers.
    ''' </summary>
    Public Shared Sub HealthForwardMetricsStart()
        MetricsRouter.MetricsForwardLoggerWrite()
    End Sub
    Public Shared Sub HealthForwardMetricsRetry()
        MetricsRouter.MetricsForwardLoggerWrite()
    End Sub
    Public Shared Sub HealthForwardMetricsBackup()
        MetricsRouter.MetricsForwardLoggerWrite()
    End Sub
End Class
