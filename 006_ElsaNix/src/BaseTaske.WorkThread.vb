Imports System.Threading

Partial Public Class BaseTaske
    ''' <summary>
    ''' 工作线程：取得客户端后提交翻译（连接失败最多重试 3 次），结果经 MBaseFrom 回到主线程由 Delegate__ 处理。
    ''' </summary>
    Private Sub ThreadHnadler(ByVal VObject As Object)
        Dim VWorkTask As WorkTask = CType(VObject, WorkTask)
        VWorkTask.Result = ResultEnum.Strat
        ReportWorkTask(VWorkTask)
        Do
            If VIsStop Then Exit Sub
            Try
                VWorkTask.Client = GetClient(VWorkTask.Client)
                If IsNothing(VWorkTask.Client) Then Throw New ServiceModel.CommunicationException()
                Dim VResult = VWorkTask.Client.SubmitThreshold(VWorkTask.TaskItem.ClientResult)
                If IsNothing(VResult) Then
                    VWorkTask.Result = ResultEnum.ClientFail
                Else
                    VWorkTask.TaskItem.ClientResult = VResult
                    VWorkTask.Result = If(VResult.Result = Client.ReturnResultEnum.Souceed OrElse VResult.Result = Client.ReturnResultEnum.UserCharMinAllowUse, ResultEnum.Soucceed, ResultEnum.Fail)
                End If
                Exit Do
            Catch ex As Exception When TypeOf ex Is TimeoutException OrElse TypeOf ex Is ServiceModel.CommunicationException
                VWorkTask.ReCount += 1
                If VWorkTask.ReCount > 3 Then
                    VWorkTask.Result = ResultEnum.ClientConnFail
                    Exit Do
                End If
                VWorkTask.Client = Nothing
                VWorkTask.Result = ResultEnum.ClientConnTimeOutRe
                ReportWorkTask(VWorkTask)
            Catch ex As Exception
                Mlog.WriteLog("ThreadHnadler", ex, Qt.Config.TextLog.ShowLogType.Normal)
                VWorkTask.Result = ResultEnum.ClientFail
                Exit Do
            End Try
        Loop
        ReportWorkTask(VWorkTask)
    End Sub

    Private Sub ReportWorkTask(VWorkTask As WorkTask)
        If IsNothing(MBaseFrom) OrElse Not MBaseFrom.IsHandleCreated Then
            Delegate__(VWorkTask)
        Else
            MBaseFrom.Invoke(Sub() Delegate__(VWorkTask))
        End If
    End Sub
End Class
