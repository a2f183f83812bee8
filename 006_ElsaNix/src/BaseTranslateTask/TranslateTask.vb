' Translates the translatable text nodes of each target-language resx file through a remote
' service and writes the results back into the file. Start launches a message-pump thread that
' owns the synchronization context for status messages, then a loader thread that parses each
' eligible file into a ResxFileItem and queues it as soon as it is read. Worker tasks, capped at
' VConfig.TaskThreadCount, share the file at the head of the queue and each claim one element at a
' time. Each worker translates its element with a pooled client, and the last worker to leave a
' finished file saves it. Status flows from ShowInfo to the pump thread and then to the parent
' form, which raises UIShowInfoEvent. An AllComplete or ErrorStopTask message clears VIsRun, which
' stops the workers, the pump and any later messages.
Imports System.Collections.Concurrent
Imports System.IO
Imports System.Threading
Imports System.Xml
Imports ElsaNix.Client
Imports ElsaNix.QT.Computer
Imports ElsaNix.Qt.Config
Imports ElsaNix.Qt.Config.TextLog

Namespace BaseTranslateTask
    Public Class TranslateTask

        ''' <summary>
        ''' Supplies the parent form for event marshaling, the worker cap TaskThreadCount and the
        ''' consecutive-failure limit FailStopCount.
        ''' </summary>
        Public VConfig As TaskConfig = Nothing
        ''' <summary>
        ''' Pool of service clients. A worker takes one per element and enqueues it again
        ''' afterwards; when the pool is empty a new client is created, so the pool grows to about
        ''' the number of concurrent workers.
        ''' </summary>
        Private VNetClientList As New ConcurrentQueue(Of MuLangManageV00Client)
        Private VNetClientListLock As New Object
        ''' <summary>
        ''' Files loaded and not yet started. The loader enqueues, and workers dequeue one file at a
        ''' time into VCurrentWorkResxFileItem while holding VResxFileListLock.
        ''' </summary>
        Private VResxFileList As New ConcurrentQueue(Of ResxFileItem)
        Private VResxFileListLock As New Object
        Private VLoadResxFileWorkCountLock As New Object
        Private VAllLoadElmentWorkCountLock As New Object
        Private VAllContentWorkCountLock As New Object
        ''' <summary>
        ''' Files saved so far. The run completes only when this equals VAllLoadResxFileCount and
        ''' VIsLoadResxEnd is set, so an early match while files are still loading does not end it.
        ''' </summary>
        Private VLoadResxFileWorkCount As Integer = 0
        Private VAllLoadResxFileCount As Integer = 0
        ''' <summary>
        ''' The file whose elements are being handed out. It is cleared when its last element is
        ''' claimed, so the next worker dequeues a new file even while others still work on this
        ''' one.
        ''' </summary>
        Private VCurrentWorkResxFileItem As ResxFileItem = Nothing
        Private VCurrentWorkResxFileItemLock As New Object
        ''' <summary>
        ''' Shared stop flag, read by workers at each pass and by the message handlers; once False,
        ''' queued status messages are dropped.
        ''' </summary>
        Public VIsRun As Boolean = False
        Private VIsLoadResxEnd As Boolean = False
        ''' <summary>
        ''' Total source characters loaded, written only by the loader. Its difference from
        ''' VAllContentWorkCount is reported as the remaining character count.
        ''' </summary>
        Private VAllLoadContentCount As ULong = 0
        Private VAllContentWorkCount As ULong = 0
        Private VAllLoadElmentCount As Integer = 0
        Private VAllLoadElmentWorkCount As Integer = 0
        ''' <summary>
        ''' Worker tasks started and not yet exited. New workers start only while this is below
        ''' VConfig.TaskThreadCount, and each worker decrements it when it leaves.
        ''' </summary>
        Private CurrentWorkThreadCount As Integer = 0
        Private CurrentWorkThreadCountLockOjb As New Object
        ''' <summary>
        ''' Consecutive failures across all workers. Any success resets it to 0, and reaching
        ''' FailStopCount stops the whole task.
        ''' </summary>
        Private ErrorCoun As Integer = 0
        Private ErrorCountLockOjb As New Object
        ''' <summary>
        ''' Receives each saved file's hash when CachSet_EnabledResxSyn is on and is closed when the
        ''' run ends.
        ''' </summary>
        Private VResxCach As New ResxFileSynCach

        ''' <summary>
        ''' Assigned by RunInfo on its own thread. Every ShowInfo call posts or sends into it, so it
        ''' must exist before the loader begins reporting.
        ''' </summary>
        Private VInfoSynContext As SynchronizationContext = Nothing

        ''' <summary>
        ''' Creating the WindowsFormsSynchronizationContext here binds it to this thread, so
        ''' callbacks posted to it run here when DoEvents pumps messages. The loop polls until
        ''' VIsRun is cleared, after which this thread ends.
        ''' </summary>
        Private Sub RunInfo(state As Object)
            VInfoSynContext = New WindowsFormsSynchronizationContext
            Mlog.WriteLog(StringDecoder.DecodeString031, ShowLogType.Min)
            Do While VIsRun
                Application.DoEvents()
            Loop
        End Sub


        ''' <summary>
        ''' Records the source and translated text pair through MData.AddHis. A failure is only
        ''' logged, so it never turns a completed translation into a failed one.
        ''' </summary>
        Private Sub AddHisInof(ByRef Item As ResxFileElmentItem)
            Try
                Dim VHis As New BaseDatabase.HisInof_ With {
                    .Slang = Item.SLang,
                    .Tlang = Item.TragetLang,
                    .SContent = Item.SContent,
                    .TContent = Item.TragetContent
                }
                MData.AddHis(VHis)
            Catch ex As Exception
                Mlog.WriteLog(StringDecoder._379, ex, ShowLogType.AllLog)
            End Try
        End Sub


        ''' <summary>
        ''' Runs on the pump thread. It is the final step before the event is raised and is where
        ''' terminal states stop the run.
        ''' </summary>
        Private Sub UIShowInfo(State As ShowMode, Key As String, VValue As String, VAttrable As String, VAttrableB As String)
            If VIsRun = False Then Exit Sub
            Try
                Select Case State
                    Case ShowMode.AllComplete
                        ' VIsRun is cleared before the event is raised, so this message still goes
                        ' out, but every later message is dropped by the checks here and in
                        ' ShowInfoEventHandler.
                        VIsRun = False
                        '等待完全关闭后再将所有的源文件设定为关闭
                        MData.EndHisAddInfoDataSave()
                    Case ShowMode.ErrorStopTask
                        VIsRun = False
                        '等待完全关闭后再将所有的源文件设定为关闭
                        MData.EndHisAddInfoDataSave()
                    Case Else
                End Select
                ' Invoke blocks the pump thread until the form's UI thread has raised the event,
                ' so handlers of UIShowInfoEvent run on the UI thread and see messages in posting
                ' order.
                VConfig.ParentForm.Invoke(Sub() RaiseEvent UIShowInfoEvent(State, Key, VValue, VAttrable, VAttrableB))
            Catch ex As Exception
                Mlog.WriteLog(StringDecoder._317 + State.ToString + StringDecoder._299 + Key + StringDecoder._299 + VValue, ex, ShowLogType.AllLog)
            End Try
        End Sub

        Private Sub VAllLoadElmentWorkCountLockAdd(VCount As Integer)
            SyncLock VAllLoadElmentWorkCountLock : VAllLoadElmentWorkCount += VCount : End SyncLock
        End Sub

        Private Sub VAllContentWorkCountLockAdd(VCount As Integer)
            SyncLock VAllContentWorkCountLock : VAllContentWorkCount += VCount : End SyncLock
        End Sub


        ''' <summary>
        ''' Convenience overload that fills VAttrableB with an empty string. All overloads funnel
        ''' into the six-parameter ShowInfo.
        ''' </summary>
        Private Overloads Sub ShowInfo(ByVal State As ShowMode, ByVal Key As String, ByVal VValue As String, ByVal VAttrable As String, Optional IsPost As Boolean = True)
            Me.ShowInfo(State, Key, VValue, VAttrable, String.Empty, IsPost)
        End Sub


        Public Event UIShowInfoEvent(State As ShowMode, Key As String, VValue As String, VAttrable As String, VAttrableB As String)


        ''' <summary>
        ''' One worker loop. Each pass claims the next element of the current file, translates it
        ''' with retries, reports progress, releases the client and file, and jumps back to
        ''' NextStart. The worker leaves when VIsRun is False, when no file is current and the queue
        ''' is empty, or when the last file is saved.
        ''' </summary>
        Private Sub ItemTaskStart()
NextStart:
            ' Freeing the slot lets StartItemTaskThread or StartItemTaskThreadItem start another
            ' worker later.
            If VIsRun = False Then
                '标记
                CurrentWorkThreadCountAdd(-1)
                Exit Sub
            End If
            '开始调用接口并处理数据
            Dim VResxFileItem As ResxFileItem = Nothing
            ' This local shadows the field and is set to the same object below. The nested
            ' SyncLock therefore re-enters a lock this thread already holds, which Monitor allows.
            Dim VResxFileListLock As Object = Nothing
            Dim VIsSetComplete As Boolean = False
            Dim VWorkNodeIndex As Integer = 0
            Dim VIsItemReleased As Boolean = False
            SyncLock Me.VResxFileListLock '获取工作任务
                If IsNothing(VCurrentWorkResxFileItem) Then
                    If VResxFileList.Count > 0 Then
                        SyncLock VLoadResxFileWorkCountLock
                            ' Exit Sub inside the SyncLock blocks releases both locks before the
                            ' worker leaves.
                            If VIsLoadResxEnd = True AndAlso VLoadResxFileWorkCount = VAllLoadResxFileCount Then
                                CurrentWorkThreadCountAdd(-1)
                                '没有工作任务了退出线程
                                Exit Sub
                            End If

                        End SyncLock
                        '攒取一个任务
                        Mlog.WriteLog(StringDecoder._322 + VResxFileList.TryDequeue(VCurrentWorkResxFileItem).ToString + StringDecoder._299 + VResxFileList.Count.ToString + StringDecoder._299 + VCurrentWorkResxFileItem.FileFullPath, ShowLogType.AllLog)
                    Else
                        ' No current file and nothing queued. The worker ends here, and the
                        ' loader's next StartItemTaskThread call starts a fresh one when another
                        ' file is enqueued.
                        CurrentWorkThreadCountAdd(-1)
                        Exit Sub
                    End If
                End If
                VResxFileItem = VCurrentWorkResxFileItem
                VResxFileListLock = Me.VResxFileListLock
                SyncLock VResxFileListLock
                    ' WorkNodeIndex counts the elements claimed so far and is 1-based. The value
                    ' read here picks this worker's element as NodeList(index - 1); for example,
                    ' the third claimant of a file gets NodeList(2).
                    VResxFileItem.WorkNodeIndex += 1
                    VResxFileItem.WorkThreadCount += 1
                    VWorkNodeIndex = CInt(VResxFileItem.WorkNodeIndex)
                    ' Only the first claimant of a file reports that the file has started.
                    If VResxFileItem.WorkNodeIndex = 1 Then
                        '提交工作信息
                        ShowInfo(ShowMode.ResxInfo, MultiLangDll.StringExtensions.Mu(StringDecoder._323) + VResxFileItem.FileFullPath.Replace(MConfig.GetLangDirPath + StringDecoder._324, String.Empty), True)
                        ShowInfo(ShowMode.FileThStart, VResxFileItem.FileFullPath, VResxFileItem.NodeList.Count.ToString, True)
                        Mlog.WriteLog(StringDecoder._325 + VResxFileItem.FileFullPath, ShowLogType.AllLog)
                    End If
                    '设定已完成
                    If VResxFileItem.WorkNodeIndex = VResxFileItem.NodeList.Count Then
                        ' This worker took the last element, so the file is no longer handed out.
                        ' Whether this worker also saves it is decided again at ReleaseItem,
                        ' because other workers may still hold earlier elements.
                        VIsSetComplete = True
                        VCurrentWorkResxFileItem = Nothing
                    End If
                End SyncLock
            End SyncLock
            ' Once an element is claimed, one more worker may be started for the remaining
            ' elements. This lets the worker count ramp up one element at a time until it reaches
            ' the cap.
            StartItemTaskThreadItem()
            Dim VRequestResultStr As String = String.Empty
            Dim VItem As ResxFileElmentItem = VResxFileItem.NodeList(VWorkNodeIndex - 1)
            ShowInfo(ShowMode.ThStart, MultiLangDll.StringExtensions.Mu(StringDecoder.DecodeText018) + VItem.SContent, String.Empty, True)
' Retry target. A failed element is sent again from here with a pooled or fresh client, without
' claiming a new element.
NextUse:
            VRequestResultStr = String.Empty
            Try
                '获取一个连接客户端
                Dim VClient As MuLangManageV00Client = Nothing
                SyncLock VNetClientListLock
                    If VNetClientList.IsEmpty Then
                        ' The pool is checked and drained under its lock, so two workers never
                        ' take the same client.
                        VClient = BaseClient.GetClient_(30)
                    Else
                        VNetClientList.TryDequeue(VClient)
                    End If
                End SyncLock
                Try
                    ' Debug_ acts as a health check. If the reply does not match, or the call
                    ' throws, the old client is closed where possible and replaced with a new one.
                    If IsNothing(VClient) OrElse VClient.Debug_() <> StringDecoder._327 Then
                        If IsNothing(VClient) = False Then VClient.Close()
                        VClient = BaseClient.GetClient_(30)
                    End If
                Catch ex As Exception
                    VClient = BaseClient.GetClient_(30)
                End Try

                Dim VUseCharCount As ULong = 0I
                Dim VVIsFinish As Boolean = False
                Dim VUserCharMinAllowUse As Boolean = False
                '有权限则翻译数据
                VVIsFinish = ThHandler(VClient, VItem, VUseCharCount, VUserCharMinAllowUse, VRequestResultStr)
                '错误计数，达到设定的次数后停止所有的
                If VUserCharMinAllowUse = False AndAlso VVIsFinish = False Then
                    ' Failures caused by an exhausted character allowance are excluded here,
                    ' because ThHandler has already posted a stop for them. When the count reaches
                    ' exactly FailStopCount, ErrorStopTask is posted, VIsRun is cleared, and
                    ' execution falls through with the element counted as processed but not
                    ' translated.
                    SyncLock ErrorCountLockOjb
                        ErrorCoun += 1
                        If ErrorCoun < VConfig.FailStopCount Then
                            '小于停止的错误计数
                            ShowInfo(ShowMode.ErrorInfo, VRequestResultStr + MultiLangDll.StringExtensions.Mu(StringDecoder._328) + ErrorCoun.ToString, True)
                            '1S后再请求
                            Thread.Sleep(1000)
                            Mlog.WriteLog(StringDecoder._329 + MultiLangDll.StringExtensions.Mu(StringDecoder._330) + ErrorCoun.ToString + StringDecoder._299 + VRequestResultStr + StringDecoder.DecodedText156 + VItem.SContent, ShowLogType.AllLog)
                            If IsNothing(VClient) = False Then
                                SyncLock VNetClientListLock
                                    VNetClientList.Enqueue(VClient)
                                End SyncLock
                            End If
                            ' The jump leaves the SyncLock and releases it. The client goes back
                            ' to the pool first, so the retry may pick a different client.
                            GoTo NextUse
                        ElseIf ErrorCoun = VConfig.FailStopCount Then
                            '错误次数达到设定值 停止任务
                            ShowInfo(ShowMode.ErrorStopTask, MultiLangDll.StringExtensions.Mu(StringDecoder._331), StringDecoder._319, True)
                        End If
                    End SyncLock
                End If
                '是否处理完成
                If VVIsFinish Then
                    ' On success the history is recorded and the failure count is reset, so
                    ' FailStopCount limits consecutive failures rather than total failures.
                    AddHisInof(VItem)
                    ShowInfo(ShowMode.ThEnd, MultiLangDll.StringExtensions.Mu(StringDecoder._332) + VItem.TragetContent, VItem.TragetContent.Length.ToString, True)
                    SyncLock ErrorCountLockOjb
                        ErrorCoun = 0
                    End SyncLock
                Else ''否则记录错误，继续工作
                    ' After a stop, a failing element is no longer reported individually.
                    If VIsRun Then
                        ShowInfo(ShowMode.ErrorInfo, MultiLangDll.StringExtensions.Mu(StringDecoder._333) + VConfig.FailStopCount.ToString + StringDecoder._299 + VRequestResultStr + StringDecoder.DecodedText156 + VItem.SContent, True)
                    End If
                End If
                '更新使用账户的文字数量
                SyncLock VAllContentWorkCountLock
                    ' Characters are counted whether or not the element succeeded, so the
                    ' remaining figure shrinks either way.
                    VAllContentWorkCount += VItem.SContent.Length
                    Try
                        ' The surrounding Try keeps an error in building this message from
                        ' aborting the element's bookkeeping.
                        ShowInfo(ShowMode.UserAllowUseCount, (VAllLoadContentCount - VAllContentWorkCount).ToString, VUseCharCount.ToString, True)
                    Catch ex As Exception
                        Mlog.WriteLog(StringDecoder._334, ex, ShowLogType.AllLog)
                    End Try
                End SyncLock
                '通知进展业务
                VAllLoadElmentWorkCountLockAdd(1)
                ShowInfo(ShowMode.FileThProgress, VResxFileItem.FileFullPath, VResxFileItem.WorkNodeIndex.ToString, VResxFileItem.NodeList.Count.ToString, True)
                ' The fourth value is the percentage computed by GetShowPic from elements
                ' processed versus elements loaded.
                ShowInfo(ShowMode.AllThProgress, VAllLoadElmentWorkCount.ToString, VAllLoadElmentCount.ToString, GetShowPic(VAllLoadElmentWorkCount, VAllLoadElmentCount).ToString, VLoadResxFileWorkCount.ToString, True)
' Reached after normal processing, or from the catch block when the element has not yet been
' released.
ReleaseItem:
                '在归还客户端
                SyncLock VNetClientListLock
                    ' Fresh clients are added to the pool here too, so later elements reuse them.
                    VNetClientList.Enqueue(VClient)
                End SyncLock
                '完成此任务继续下一个任务
                SyncLock VResxFileListLock
                    VResxFileItem.WorkThreadCount -= 1
                    VIsItemReleased = True
                    ' Decides which worker saves the file. Example with three elements: A, B and C
                    ' claim elements 1, 2 and 3, and C is marked complete at claim time. If C
                    ' finishes first, the count is 2 and C's flag is cleared. A leaves at 1 and is
                    ' not marked. B leaves at 0 with all three claimed and saves. Any other
                    ' combination keeps the value set at claim time.
                    If Not VIsRun And VResxFileItem.WorkThreadCount <= 0 Then
                        VIsSetComplete = True
                    ElseIf VIsRun And VResxFileItem.WorkThreadCount > 0 Then
                        VIsSetComplete = False
                    ElseIf VIsRun And VResxFileItem.WorkThreadCount = 0 And VResxFileItem.WorkNodeIndex = VResxFileItem.NodeList.Count Then
                        VIsSetComplete = True
                    End If
                End SyncLock
                If VIsSetComplete Then
                    '设定完成 保存文件
                    ShowInfo(ShowMode.FileThEnd, VResxFileItem.FileFullPath, String.Empty, True)
                    SyncLock VLoadResxFileWorkCountLock
                        ' The backup is taken before the file is overwritten, and only when both
                        ' backup settings are on.
                        If MSystemConfig.Lang_FileUpdateIsBak And MSystemConfig.Bak_ResxThBak Then BaseCommon.FileBakHeandler(VResxFileItem.FileFullPath, StringDecoder._335, MData.VSession, True, String.Empty, String.Empty)
                        ResxXmlSaveToFile(VResxFileItem.FileFullPath, VResxFileItem.XmlDoc)
                        ' The hash stored is the one computed when the file was loaded, before any
                        ' translation changed it.
                        If MConfig.CachSet_EnabledResxSyn Then VResxCach.UpateItem(VResxFileItem.FileFullPath, VResxFileItem.FileMd5)
                        ShowInfo(ShowMode.ResxInfo, MultiLangDll.StringExtensions.Mu(StringDecoder._336) + VResxFileItem.FileFullPath.Replace(MConfig.GetLangDirPath + StringDecoder._324, String.Empty), True)
                        '文件已完成的计数
                        VLoadResxFileWorkCount += 1
                        ' The file that completes the set posts AllComplete and the worker returns
                        ' immediately. VIsRun is cleared by that message, so the thread count no
                        ' longer matters.
                        If VIsLoadResxEnd AndAlso VLoadResxFileWorkCount = VAllLoadResxFileCount Then
                            '全部完成
                            If MConfig.CachSet_EnabledResxSyn Then VResxCach.Close()
                            ShowInfo(ShowMode.AllComplete, True)
                            Exit Sub
                        End If
                    End SyncLock
                End If
                ' Goes on to claim the next element without leaving the task, so one task serves
                ' many elements.
                GoTo NextStart
            Catch ex As Exception
                ' Any unexpected exception counts as one failure toward FailStopCount. The element
                ' is not retried. A worker that has not yet returned its client and left the file
                ' does so and goes on; otherwise it leaves the loop.
                Mlog.WriteLog(StringDecoder._337, ex, ShowLogType.AllLog)
                ErrorCounAdd(1)
                ShowInfo(ShowMode.ErrorInfo, MultiLangDll.StringExtensions.Mu(StringDecoder._338) + ErrorCoun.ToString + StringDecoder._299 + VRequestResultStr, String.Empty, True)
                ' The stop is posted only on exact equality, so failures beyond the limit do not
                ' post it again.
                If ErrorCoun = VConfig.FailStopCount Then
                    ShowInfo(ShowMode.ErrorStopTask, MultiLangDll.StringExtensions.Mu(StringDecoder._339), StringDecoder._319, True)
                    If MConfig.CachSet_EnabledResxSyn Then VResxCach.Close()
                End If
                If VIsItemReleased = False Then
                    VIsItemReleased = True
                    GoTo ReleaseItem
                End If
            End Try
            ' Reached only from the catch block when the element had already been released. The
            ' worker stops and frees its slot.
            CurrentWorkThreadCountAdd(-1)
        End Sub



        ''' <summary>
        ''' Thin wrapper over ResxSaveXmlToFile without the error-text output.
        ''' </summary>
        Private Function ResxXmlSaveToFile(VSavePath As String, ByRef VXmlDoc As XmlDocument) As Boolean
            Return ResxSaveXmlToFile(VSavePath, VXmlDoc)
        End Function

        ''' <summary>
        ''' Packs the five values into an array in a fixed order that ShowInfoEventHandler unpacks.
        ''' Post returns at once; Send blocks the caller until the pump thread has handled the
        ''' message. If VInfoSynContext is still Nothing, the call throws and the catch only logs
        ''' it.
        ''' </summary>
        Private Overloads Sub ShowInfo(ByVal State As ShowMode, ByVal Key As String, ByVal VValue As String, ByVal VAttrable As String, ByVal VAttrableB As String, Optional IsPost As Boolean = True)
            Try
                Select Case State
                    Case ShowMode.FileThProgress
                        Console.WriteLine()
                End Select
                If IsPost Then
                    VInfoSynContext.Post(AddressOf ShowInfoEventHandler, New Object() {State, Key, VValue, VAttrable, VAttrableB})
                Else
                    VInfoSynContext.Send(AddressOf ShowInfoEventHandler, New Object() {State, Key, VValue, VAttrable, VAttrableB})
                End If
            Catch ex As Exception
                Mlog.WriteLog(StringDecoder.DecodedText050, ex, ShowLogType.Normal)
            End Try
            '线程安全访问不卡
        End Sub


        ''' <summary>
        ''' Returns a whole-number percentage. For example, Current 37 and VCount 250 give VPic 2.5
        ''' and 37 / 2.5 = 14.8, which CInt rounds to 15. If the arithmetic or conversion throws, 0
        ''' is returned.
        ''' </summary>
        Private Function GetShowPic(Current As Integer, VCount As Integer) As Single
            Try
                Dim VPic As Single = VCount / 100
                Return CInt(Current / VPic)
            Catch ex As Exception
            End Try
            Return 0
        End Function


        ''' <summary>
        ''' Runs on its own thread. It selects target-language directories, parses each eligible
        ''' resx file, and queues each file with at least one translatable node, starting workers as
        ''' it goes. Its final checks handle the case where nothing was loaded or all files finished
        ''' before loading ended.
        ''' </summary>
        Private Sub StartResxLoad()
            Mlog.WriteLog(StringDecoder._357, ShowLogType.Min)
            ShowInfo(ShowMode.ResxInfo, MultiLangDll.StringExtensions.Mu(StringDecoder._358), String.Empty, True)
            ShowInfo(ShowMode.ResxInfo, MultiLangDll.StringExtensions.Mu(StringDecoder._359), String.Empty, True)
            ShowInfo(ShowMode.ResxInfo, MultiLangDll.StringExtensions.Mu(StringDecoder._360), String.Empty, True)
            Mlog.WriteLog(StringDecoder._361, ShowLogType.AllLog)
            ' A lowercased copy of the known language names makes the membership test below
            ' case-insensitive.
            Dim VAllLangEx(MultiLangDll.QtLang.GetAllLangName.Count - 1) As String
            Array.Copy(MultiLangDll.QtLang.GetAllLangName, VAllLangEx, MultiLangDll.QtLang.GetAllLangName.Length)
            For I = 0 To VAllLangEx.Count - 1
                VAllLangEx(I) = VAllLangEx(I).ToLower
            Next
            Dim VLangDirPath As String = MConfig.GetLangDirPath + StringDecoder._324
            ' Target languages come from a delimited setting, and empty entries between delimiters
            ' are dropped.
            Dim VLangList() As String = MConfig.LangGenLang.Split(New String() {StringDecoder.DecodeText32}, StringSplitOptions.RemoveEmptyEntries)
            For Each VLangType As String In VLangList
                Dim VCurrentLangDirPath As String = MConfig.GetLangDirPath + StringDecoder._324 + VLangType
                ' A language is skipped when it is not a known language, when its directory is
                ' missing, or when it is the source language itself.
                If Not VAllLangEx.Contains(VLangType.ToLower) Then
                ElseIf Not Directory.Exists(VCurrentLangDirPath) Then
                ElseIf VLangType.ToLower = MConfig.LangSourcesLang.ToLower Then
                Else
                    ' When this check is True the whole language directory is skipped.
                    If BaseAssData.ThLangVerifyAssItemIsExists(VLangType) Then
                    Else
                        For Each LangPath In Directory.GetFiles(VCurrentLangDirPath, StringDecoder._363, SearchOption.AllDirectories)
                            ' User-custom resource files are excluded unless their use is enabled.
                            If Not TaskCommon.IsEnabledUseUserCustomResx AndAlso LangPath.ToLower.EndsWith(MConfig.ScanCustom_ResourcesName.ToString.ToLower + StringDecoder.DecodeString127.ToLower) Then
                                '判断资源文件是否被禁用
                                Continue For
                            End If
                            ' Per-file checks receive the path relative to the language root.
                            If BaseAssData.ThVerifyAssItemIsExists(LangPath.Replace(VLangDirPath, String.Empty)) Then
                                ShowInfo(ShowMode.ResxInfo, MultiLangDll.StringExtensions.Mu(StringDecoder._365) + LangPath.Replace(VLangDirPath, String.Empty), True)
                            ElseIf MConfig.ResxThAssMulangResxFile AndAlso TaskCommon.IsMuLangResxFile(LangPath) Then
                                ShowInfo(ShowMode.ResxInfo, MultiLangDll.StringExtensions.Mu(StringDecoder._366) + LangPath.Replace(VLangDirPath, String.Empty), String.Empty, True)
                            Else
                                ShowInfo(ShowMode.ResxInfo, MultiLangDll.StringExtensions.Mu(StringDecoder._367) + LangPath.Replace(VLangDirPath, String.Empty), True)
                                '开始加载文件
                                ShowInfo(ShowMode.LoadResxStart, LangPath, True)
                                '加载文件成功，载入所有的文本节点
                                Dim VItem As New ResxFileItem
                                VItem.Lang = VLangType
                                VItem.FileFullPath = LangPath
                                VItem.FileShortPath = LangPath.ReplaceLangDirPath
                                Try
                                    ' The hash is taken from the file as read, before any
                                    ' translation. It is the value later stored in VResxCach.
                                    VItem.FileMd5 = ElsaNix.Qt.Security.Md5Hasher.GetFileHashBlack(LangPath)
                                    VItem.XmlDoc = New XmlDocument
                                    ' The file is read as UTF-8 text and parsed with LoadXml. A
                                    ' read or parse failure logs the path and skips only this
                                    ' file.
                                    VItem.XmlDoc.LoadXml(File.ReadAllText(LangPath, System.Text.Encoding.UTF8))
                                Catch ex As Exception
                                    Mlog.WriteLog(StringDecoder._368 & LangPath, ex, ShowLogType.AllLog)
                                    Continue For
                                End Try
                                Mlog.WriteLog(StringDecoder._368 & LangPath, ShowLogType.AllLog)
                                ' Only the nodes returned by GetResxAllowSynTypeThList become work
                                ' items, each carrying its own XmlNode so the translation is
                                ' written into this file's document.
                                For Each ResxNode In ElsaNix.BaseTask.ResxFileAllowSynType.GetResxAllowSynTypeThList(VItem.XmlDoc)

                                    Dim ResxItem As New ResxFileElmentItem
                                    ResxItem.XmlNode = ResxNode
                                    ' The attribute value is HTML-decoded first, so the character
                                    ' count uses the decoded text. For example, "&amp;" counts as
                                    ' 1 character.
                                    ResxItem.SContent = System.Web.HttpUtility.HtmlDecode(ResxNode.Attributes.GetNamedItem(StringDecoder._369).Value)
                                    ResxItem.SLang = MConfig.LangSourcesLang
                                    ResxItem.TragetLang = VLangType
                                    ' Totals are written only by this loader thread. Workers read
                                    ' them while loading continues, so progress figures can grow
                                    ' during the run.
                                    VAllLoadContentCount += ResxItem.SContent.Length
                                    VItem.NodeList.Add(ResxItem)
                                Next
                                ' Files without translatable nodes are neither queued nor counted,
                                ' so completion never waits for them to be saved.
                                If VItem.NodeList.Count > 0 Then
                                    VAllLoadResxFileCount += 1
                                    VAllLoadElmentCount += VItem.NodeList.Count
                                    ' Each file is queued and a worker is offered at once, so
                                    ' translation begins while later files are still loading.
                                    SyncLock VResxFileListLock : VResxFileList.Enqueue(VItem) : End SyncLock
                                    StartItemTaskThread()
                                    ShowInfo(ShowMode.ResxLoadProgress, VAllLoadContentCount.ToString, VAllLoadElmentCount.ToString, VAllLoadResxFileCount.ToString, True)
                                    ShowInfo(ShowMode.LoadResxEnd, LangPath, True)
                                    ShowInfo(ShowMode.ResxInfo, MultiLangDll.StringExtensions.Mu(StringDecoder._370) + LangPath.Replace(VLangDirPath, String.Empty), True)
                                    Mlog.WriteLog(StringDecoder._371 + VItem.NodeList.Count.ToString + StringDecoder._299 + VAllLoadResxFileCount.ToString, ShowLogType.AllLog)
                                Else
                                    Mlog.WriteLog(StringDecoder._371 + VItem.NodeList.Count.ToString + StringDecoder._299 + VAllLoadResxFileCount.ToString, ShowLogType.AllLog)
                                End If
                            End If
                        Next
                    End If
                End If
            Next
            ' Set only after every file is queued. Until then, workers cannot declare the run
            ' complete.
            VIsLoadResxEnd = True
            ShowInfo(ShowMode.ResxInfo, MultiLangDll.StringExtensions.Mu(StringDecoder._372) + VAllLoadResxFileCount.ToString + MultiLangDll.StringExtensions.Mu(StringDecoder._373) + VAllLoadElmentCount.ToString + MultiLangDll.StringExtensions.Mu(StringDecoder._374) + VAllLoadContentCount.ToString, True)
            Debug.WriteLine(StringDecoder._372 + VAllLoadResxFileCount.ToString + StringDecoder._373 + VAllLoadElmentCount.ToString + StringDecoder._374 + VAllLoadContentCount.ToString)
            If VAllLoadResxFileCount > 0 Then StartItemTaskThread()
            ' With nothing loaded, the run ends right away.
            If VAllLoadResxFileCount <= 0 Then
                ShowInfo(ShowMode.CommonInfo, MultiLangDll.StringExtensions.Mu(StringDecoder.DecodedText018), True)
                ShowInfo(ShowMode.AllComplete, True)
            Else
                ' Workers may save every queued file before VIsLoadResxEnd becomes True. Their
                ' completion check then fails and none of them posts AllComplete, so the loader
                ' checks again under the same lock and posts it here.
                SyncLock VLoadResxFileWorkCountLock ' 作用 处理多个工作线程的时候平凡的访问会出现连续2次的只完成工作 导致不会回写到文件中的bug
                    If VLoadResxFileWorkCount = VAllLoadResxFileCount Then
                        ShowInfo(ShowMode.AllComplete, True)
                    End If
                End SyncLock
            End If
        End Sub

        Private Overloads Sub ShowInfo(ByVal State As ShowMode, ByVal Key As String, VValue As String, Optional IsPost As Boolean = True)
            Me.ShowInfo(State, Key, VValue, String.Empty, String.Empty, IsPost)
        End Sub


        ''' <summary>
        ''' Order matters. VIsRun is set first, so the pump loop and handlers run, and history
        ''' capture begins before any translation. The pump thread starts before the loader so its
        ''' context exists.
        ''' </summary>
        Public Sub Start()
            VIsRun = True
            MData.StratHisAddInitail()
            Try
                Dim VThread As New Thread(AddressOf RunInfo)
                VThread.SetApartmentState(ApartmentState.MTA)
                VThread.Start()
                ' Gives RunInfo time to assign VInfoSynContext before the loader starts posting
                ' messages.
                Thread.Sleep(100)
                VThread = New Thread(AddressOf StartResxLoad)
                VThread.SetApartmentState(ApartmentState.MTA)
                VThread.Start()
            Catch ex As Exception
                ShowInfo(ShowMode.ThStart, StringDecoder.DecodedText071, True)
                ShowInfo(ShowMode.ErrorInfo, StringDecoder.DecodedText071, True)
                ShowInfo(ShowMode.ErrorStopTask, String.Empty, StringDecoder._319, True)
                Mlog.WriteLog(StringDecoder._320, ex, ShowLogType.Min)
            End Try
        End Sub

        ''' <summary>
        ''' Falls back to MBaseFrom when the configuration has no form, because UIShowInfo always
        ''' invokes through ParentForm.
        ''' </summary>
        Public Sub New(ByRef Config As TaskConfig)
            VConfig = Config
            If IsNothing(VConfig.ParentForm) Then
                VConfig.ParentForm = MBaseFrom
            End If
        End Sub

        ''' <summary>
        ''' Overload for state-only messages, with all text fields empty.
        ''' </summary>
        Private Overloads Sub ShowInfo(ByVal State As ShowMode, Optional IsPost As Boolean = True)
            Me.ShowInfo(State, String.Empty, String.Empty, String.Empty, String.Empty, IsPost)
        End Sub

        ''' <summary>
        ''' Clearing VIsRun makes each worker leave at its next NextStart, ends the pump loop, and
        ''' causes queued messages to be dropped. The history save is finished here because
        ''' UIShowInfo does not run for later messages.
        ''' </summary>
        Public Sub Stop_()
            VIsRun = False
            MData.EndHisAddInfoDataSave()
        End Sub

        ''' <summary>
        ''' Overload for messages that carry only a key.
        ''' </summary>
        Private Overloads Sub ShowInfo(ByVal State As ShowMode, ByVal Key As String, Optional IsPost As Boolean = True)
            Me.ShowInfo(State, Key, String.Empty, String.Empty, String.Empty, IsPost)
        End Sub

        ''' <summary>
        ''' Adds to the shared failure count under its lock.
        ''' </summary>
        Private Sub ErrorCounAdd(vCount As Integer)
            Try
                SyncLock ErrorCountLockOjb
                    ErrorCoun += vCount
                End SyncLock
            Catch ex As Exception
                Mlog.WriteLog(StringDecoder.DecodeString083 & vCount.ToString, ex, ShowLogType.AllLog)
                ErrorCoun += vCount
            End Try
        End Sub

        ''' <summary>
        ''' Writes the document to VSavePath and returns True on success. On failure it logs,
        ''' reports an ErrorInfo message, and returns False.
        ''' </summary>
        Private Function ResxSaveXmlToFile(VSavePath As String, ByRef VXmlDoc As XmlDocument, Optional ByRef ReturnErrorInfo As String = Nothing) As Boolean
            Try
                Dim VxML As New XmlDocument
                VXmlDoc.Save(VSavePath)
                Mlog.WriteLog(MultiLangDll.StringExtensions.Mu(StringDecoder.DecodedText177) + VSavePath, ShowLogType.Normal)
                Return True
            Catch ex As Exception
                ' The error text is written back only when the caller passed a non-Nothing string
                ' to receive it.
                If IsNothing(ReturnErrorInfo) = False Then ReturnErrorInfo = ex.Message
                Mlog.WriteLog(StringDecoder.DecodeText85, ex, ShowLogType.Min)
                ShowInfo(ShowMode.ErrorInfo, MultiLangDll.StringExtensions.Mu(StringDecoder._378) + VSavePath.ReplaceLangDirPath + StringDecoder._299 + ex.Message, String.Empty, True)
            End Try
            Return False
        End Function

        Private Sub VLoadResxFileWorkCountLockAdd(VCount As Integer)
            SyncLock VLoadResxFileWorkCountLock : VLoadResxFileWorkCount += VCount : End SyncLock
        End Sub


        ''' <summary>
        ''' Called by the loader after each enqueue and once after loading ends. It starts at most
        ''' one worker per call, and only while files are queued and the running count is below
        ''' TaskThreadCount.
        ''' </summary>
        Private Sub StartItemTaskThread()
            '判断是否已启动，如果已启动并没达到指定数量则再启动一个并执行一次 如果已经都在执行，在此处不掉任何的数据
            Try
                If VResxFileList.IsEmpty Then Exit Sub
                SyncLock CurrentWorkThreadCountLockOjb
                    If CurrentWorkThreadCount < VConfig.TaskThreadCount Then
                        CurrentWorkThreadCount += 1
                    Else
                        Exit Sub
                    End If
                End SyncLock
                Task.Run(AddressOf ItemTaskStart)
            Catch ex As Exception
                Mlog.WriteLog(StringDecoder.DecodeString119, ex, ShowLogType.Normal)
            End Try
        End Sub

        ''' <summary>
        ''' Changes the running worker count under the same lock that the two start methods use when
        ''' deciding to spawn.
        ''' </summary>
        Private Sub CurrentWorkThreadCountAdd(vCount As Integer)
            Try
                SyncLock CurrentWorkThreadCountLockOjb
                    CurrentWorkThreadCount += vCount
                End SyncLock
            Catch ex As Exception
                Mlog.WriteLog(StringDecoder._340 & vCount.ToString, ex, ShowLogType.AllLog)
                CurrentWorkThreadCount += vCount
            End Try
        End Sub


        ''' <summary>
        ''' Unpacks the array built by ShowInfo in order: state, key, value, then the two attribute
        ''' strings. It then passes them to UIShowInfo. Messages that arrive after VIsRun is cleared
        ''' are discarded.
        ''' </summary>
        Private Sub ShowInfoEventHandler(ByVal stateOjb As Object)
            Dim VState As ShowMode = ShowMode.Start
            Dim VKey As String = String.Empty
            Dim VValue As String = String.Empty
            Try
                If VIsRun = False Then Exit Sub
                VState = CType(stateOjb(0), ShowMode)
                VKey = CType(stateOjb(1), String)
                VValue = CType(stateOjb(2), String)
                Dim VAttrable As String = CType(stateOjb(3), String)
                Dim VAttrableB As String = CType(stateOjb(4), String)
                Select Case VState
                    Case ShowMode.ErrorStopTask
                    Case Else
                End Select
                UIShowInfo(VState, VKey, VValue, VAttrable, VAttrableB)
            Catch ex As Exception
                Mlog.WriteLog(StringDecoder._316 & VState.ToString + StringDecoder._299 + VKey + StringDecoder._299 + VValue, ex, ShowLogType.AllLog)
            End Try
        End Sub


        ''' <summary>
        ''' Starts one extra worker only while the cap allows it and the current file still has
        ''' unclaimed elements, so no task starts that would find nothing to claim in this file.
        ''' </summary>
        Private Sub StartItemTaskThreadItem()
            Try
                SyncLock CurrentWorkThreadCountLockOjb
                    If CurrentWorkThreadCount < VConfig.TaskThreadCount Then
                        '判断是否还有数据
                        SyncLock VCurrentWorkResxFileItemLock
                            If IsNothing(VCurrentWorkResxFileItem) Then
                                Exit Sub
                            End If
                            ' Every element of the current file is already claimed, so an extra
                            ' worker would have no element here.
                            If VCurrentWorkResxFileItem.WorkNodeIndex >= VCurrentWorkResxFileItem.NodeList.Count Then
                                '当前线程要开始工作的文件已经都在工作中了，此文件跳过
                                Exit Sub
                            End If
                        End SyncLock
                        CurrentWorkThreadCount += 1
                    Else
                        Exit Sub
                    End If
                End SyncLock
                Task.Run(AddressOf ItemTaskStart)
            Catch ex As Exception
                Mlog.WriteLog(StringDecoder.DecodeString119, ex, ShowLogType.Normal)
            End Try
        End Sub


        ''' <summary>
        ''' Returns True when the element needs no further work: translated, blank, or source and
        ''' target languages equal. Returns False with a message in VError otherwise.
        ''' UserAllowUseCount and vUserCharMinAllowUse are written back for the caller's usage
        ''' display and retry decision.
        ''' </summary>
        Private Function ThHandler(ByRef Client As MuLangManageV00Client, ByRef Item As ResxFileElmentItem, ByRef UserAllowUseCount As ULong, ByRef vUserCharMinAllowUse As Boolean, ByRef VError As String) As Boolean
            ' Blank text and same-language pairs count as finished without a request, so they
            ' never raise the failure count.
            If String.IsNullOrWhiteSpace(Item.SContent) Then Return True '空内容不处理
            If Item.SLang = Item.TragetLang Then Return True '源和目标语言要相同不算错误
            Try
                '开始请求
                Dim VThSendInfo As New ThResult With {
                .VSoucesLang = Item.SLang,
                .VTragetLang = Item.TragetLang,
                .VSouces = Item.SContent,
                .UserToke = MUser._UserLongToke
            }
                Dim VReturn As ThResult = Nothing
                ' A missing client is a failure for this attempt, and the caller retries it with a
                ' new client.
                If IsNothing(Client) Then
                    Mlog.WriteLog(StringDecoder._342, ShowLogType.Normal)
                    VError = MultiLangDll.StringExtensions.Mu(StringDecoder._343)
                    '无连接
                    Return False
                End If
                Try
                    VReturn = Client.SubmitThreshold(VThSendInfo)
                Catch exz As TimeoutException
                    VError = MultiLangDll.StringExtensions.Mu(StringDecoder._344)
                    Return False
                Catch ex As Exception
                    Mlog.WriteLog(StringDecoder._345, ex, ShowLogType.Normal)
                    VError = MultiLangDll.StringExtensions.Mu(StringDecoder._346)
                    Return False
                End Try
                '检查返回是否是错误
                If IsNothing(VReturn) Then
                    Mlog.WriteLog(StringDecoder._347, ShowLogType.Normal)
                    VError = MultiLangDll.StringExtensions.Mu(StringDecoder.DecodedText130)
                    Return False
                End If
                Select Case VReturn.Result
                    ' VError results set no message and fall through to return False.
                    Case ReturnResultEnum.VError
                    Case ReturnResultEnum.Fail
                        VError = MultiLangDll.StringExtensions.Mu(StringDecoder._349)
                    Case ReturnResultEnum.ThFail
                        VError = MultiLangDll.StringExtensions.Mu(StringDecoder._350)
                    Case ReturnResultEnum.UserTokeFail
                        VError = MultiLangDll.StringExtensions.Mu(StringDecoder._351)
                    ' A stop is posted, but vUserCharMinAllowUse stays False, so the caller still
                    ' counts this as a failure.
                    Case ReturnResultEnum.UserNoAllowLogin
                        VError = MultiLangDll.StringExtensions.Mu(StringDecoder._352)
                        ShowInfo(ShowMode.ErrorStopTask, VError, StringDecoder._319, True)
                    ' An exhausted allowance sets the flag that makes the caller skip failure
                    ' counting and retry. It also posts the remaining count and a stop.
                    Case ReturnResultEnum.UserCharMinAllowUse
                        UserAllowUseCount = VReturn.UserAllUseCharCounta
                        VError = MultiLangDll.StringExtensions.Mu(StringDecoder._353)
                        vUserCharMinAllowUse = True
                        ShowInfo(ShowMode.UserAllowUseCount, (VAllLoadContentCount - VAllContentWorkCount).ToString, VReturn.UserAllUseCharCounta.ToString, True)
                        ShowInfo(ShowMode.ErrorStopTask, VError, StringDecoder.DecodedText133, VReturn.UserAllUseCharCounta.ToString, True)
                    Case ReturnResultEnum.Souceed
                        ' The node's existing children are replaced by a single new element
                        ' holding the translated text. InnerText escapes the text, so no markup is
                        ' introduced.
                        Dim VTragetElement As XmlElement = Item.XmlNode.OwnerDocument.CreateElement(StringDecoder._355)
                        VTragetElement.InnerText = VReturn.VTragetStr '这个不需要处理
                        While Item.XmlNode.ChildNodes.Count > 0
                            Item.XmlNode.RemoveChild(Item.XmlNode.FirstChild)
                        End While
                        Item.XmlNode.AppendChild(VTragetElement)
                        Item.TragetContent = VReturn.VTragetStr
                        UserAllowUseCount = VReturn.UserAllUseCharCounta
                        ' Marks the updated node in the document through LanguageGen before
                        ' success is returned.
                        LanguageGen.ResxXmlFileSyn_AddSetAttr(Item.XmlNode, True)
                        Return True
                    Case Else
                End Select
            Catch ex As Exception
                Mlog.WriteLog(StringDecoder._356, ex, ShowLogType.AllLog)
            End Try
            ' Any result not handled above, or an exception while building or applying the reply,
            ' ends as False.
            Return False
        End Function

        ''' <summary>
        ''' Message kinds carried by ShowInfo and UIShowInfoEvent. AllComplete and ErrorStopTask are
        ''' the only values that UIShowInfo treats as ending the run.
        ''' </summary>
        Public Enum ShowMode
            Start = 0
            ResxInfo = 1
            LoadResxStart = 2
            LoadResxElmentCount = 3
            LoadResxEnd = 4
            ResxLoadProgress = 5
            UserAllowUseCount = 6
            CommonInfo = 7
            FileThStart = 8
            ThStart = 9
            FileThProgress = 10
            ThElmentFail = 11
            ThEnd = 12
            FileThEnd = 13
            AllThProgress = 14
            ErrorInfo = 15
            ErrorStopTask = 16
            AllComplete = 17
        End Enum

    End Class

End Namespace
