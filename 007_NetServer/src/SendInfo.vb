Imports NetConfig

''' <summary>
''' Reports progress to the window over the client channel (when there is one) and to the log.
''' SendCach holds a message back until the next Send or Flush, so bursts go out together.
''' </summary>
Public Class SendInfo
    Private ReadOnly VCachList As New List(Of KeyValuePair(Of InfoType, String))
    Private ReadOnly VLock As New Object

    Public Sub Send(VType As InfoType, VKey As String, Optional VLogType As ShowLogType = ShowLogType.Normal)
        Send(VType, VKey, String.Empty, String.Empty, New String() {}, VLogType)
    End Sub

    Public Sub Send(VType As InfoType, VKey As String, VValue As String, VLogType As ShowLogType)
        Send(VType, VKey, VValue, String.Empty, New String() {}, VLogType)
    End Sub

    Public Sub Send(VType As InfoType, VKey As String, VValue As String, VAttr As String, VLogType As ShowLogType)
        Send(VType, VKey, VValue, VAttr, New String() {}, VLogType)
    End Sub

    Public Sub Send(VType As InfoType, VKey As String, VValue As String, VAttr As String, VOther As String(), VLogType As ShowLogType)
        Flush()
        Post(VType, VKey, VValue, VAttr, VOther, VLogType)
    End Sub

    Public Sub SendCach(VType As InfoType, VKey As String, Optional VLogType As ShowLogType = ShowLogType.Normal)
        SyncLock VLock
            VCachList.Add(New KeyValuePair(Of InfoType, String)(VType, VKey))
        End SyncLock
        StringExtensions.WriteLog(VType.ToString() & " " & VKey, VLogType)
    End Sub

    ''' <summary>
    ''' Sends every message SendCach held back, in order.
    ''' </summary>
    Public Sub Flush()
        Dim VItems As KeyValuePair(Of InfoType, String)()
        SyncLock VLock
            VItems = VCachList.ToArray()
            VCachList.Clear()
        End SyncLock
        For Each VItem In VItems
            Post(VItem.Key, VItem.Value, String.Empty, String.Empty, New String() {}, ShowLogType.No)
        Next
    End Sub

    Private Sub Post(VType As InfoType, VKey As String, VValue As String, VAttr As String, VOther As String(), VLogType As ShowLogType)
        If VLogType <> ShowLogType.No Then StringExtensions.WriteLog(VType.ToString() & " " & VKey & " " & VValue & " " & VAttr, VLogType)
        If MIsDebug OrElse IsNothing(MClient) Then Return
        Try
            SyncLock VLock
                MClient.OpertionInofEvent(VType, VKey, VValue, VAttr, If(VOther, New String() {}))
            End SyncLock
        Catch ex As Exception
            StringExtensions.WriteLog("SendInfo", ex, ShowLogType.Error)
        End Try
    End Sub
End Class
