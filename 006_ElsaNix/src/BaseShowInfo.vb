''' <summary>
''' Routes status messages to listeners and, optionally, to a log. Every Show overload funnels into
''' the five-argument Show. That method hands the message to the shared MProcessShowDetails form
''' when one exists, then raises ShowInfoEvent. If MSystemConfig.SaveRunInfoLogFile is set, it
''' writes the message to Mlog. ShowMinModeForm creates the details form that later Show calls
''' forward to.
''' </summary>
Public Class BaseShowInfo
    ''' <summary>
    ''' Key, value and attribute are passed as empty strings, so only the token and vOther carry
    ''' information.
    ''' </summary>
    Public Sub Show(ByVal OpertionToke As NetConfig.InfoType, vOther As String())
        Me.Show(OpertionToke, String.Empty, String.Empty, String.Empty, vOther)
    End Sub
    Public Sub ShowMinModeForm()

        ' A new form replaces any earlier reference each call, so later messages reach only the
        ' newest form.
        MProcessShowDetails = New BaseShowInfoDetails()
        MProcessShowDetails.StartPosition = FormStartPosition.CenterScreen
        MProcessShowDetails.TopMost = True
        MProcessShowDetails.AccordionControlElement2.Expanded = True
        MProcessShowDetails.Show()

    End Sub
#Region "事件區-------------------------------------------------------------------------------"
    ''' <summary>
    ''' 當顯示訊息時提供給外部處理的事件
    ''' </summary>
    ''' <param name="OpertionToke"></param>
    ''' <param name="Vkey"></param>
    ''' <param name="Vvalue"></param>
    ''' <param name="Attr"></param>
    ''' <param name="vOther"></param>
    ''' <remarks></remarks>
    Public Event ShowInfoEvent(ByVal OpertionToke As NetConfig.InfoType, ByVal Vkey As String, ByVal Vvalue As String, ByVal Attr As String, ByVal vOther As String())
#End Region
    Public Sub Show(ByVal OpertionToke As NetConfig.InfoType, ByVal Vkey As String)
        ' vOther is Nothing here, so the log gets no extra-info section.
        Me.Show(OpertionToke, Vkey, String.Empty, String.Empty, Nothing)
    End Sub
    Public Sub Show(ByVal OpertionToke As NetConfig.InfoType, ByVal Vkey As String, ByVal Vvalue As String, ByVal Attr As String)
        Me.Show(OpertionToke, Vkey, Vvalue, Attr, Nothing)
    End Sub
    Public Sub New()
    End Sub
    Public Sub Show(ByVal OpertionToke As NetConfig.InfoType, ByVal Vkey As String, ByVal Vvalue As String, ByVal Attr As String, ByVal vOther As String())
        '顯示訊息時在這需要觸發事件，給前台的畫面決定要如何處理-------------------
        If IsNothing(MProcessShowDetails) = False Then
            ' Forwarding to the form comes first, so a form that is open sees the message before
            ' any event handler runs.
            MProcessShowDetails.vOpertionInofEvent(OpertionToke, Vkey, Vvalue, Attr, vOther)
        End If

        ' The event is raised outside the Try, so an exception from a handler reaches the caller
        ' and no log line is written.
        RaiseEvent ShowInfoEvent(OpertionToke, Vkey, Vvalue, Attr, vOther)
        '-------------------------------------------------------------------------
        Try
            ' Any failure while building or writing the log is swallowed, so logging never
            ' interrupts the caller.
            If MSystemConfig.SaveRunInfoLogFile = True Then
                Dim vStr As String = String.Empty
                vStr += vbNewLine & Vkey
                vStr += vbNewLine & Vvalue
                vStr += vbNewLine & Attr
                If IsNothing(vOther) = False Then
                    If vOther.Count > 0 Then
                        vStr += vbNewLine & "vOtherInfo"
                    End If
                    ' For vOther {"x","y"}, the tail becomes NL "vOtherInfo" "x" NL "vOtherInfo"
                    ' "y" NL "vOtherInfo", with each item joined to the marker before it.
                    For Each TempS As String In vOther
                        vStr += TempS & vbNewLine & "vOtherInfo"
                    Next
                End If
                Mlog.WriteLog(OpertionToke.ToString() & vbNewLine & vStr, Qt.Config.TextLog.ShowLogType.Normal)
            End If
        Catch ex As Exception

        End Try
    End Sub
    Public Sub Show(ByVal OpertionToke As NetConfig.InfoType, ByVal Vkey As String, ByVal Vvalue As String)
        Me.Show(OpertionToke, Vkey, Vvalue, String.Empty, Nothing)
    End Sub
End Class
