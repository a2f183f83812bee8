Imports System.Reflection
Imports ElsaNix
Imports ElsaNix.BaseTranslateTask
Imports Xunit
Imports MultiLangDll

' The translate run's request, begun behind sign-in as ScreenTests begins it.
<Collection("Project")>
Public Class TranslateJobTests
    Private ReadOnly S As New ScreenTests

    <Fact>
    Public Sub TranslationRequestFailsWithTheCodesOwnMessage()
        S.SignedInWithProject()
        ' A worker's request as ItemTaskStart makes it: a client from BaseClient, then ThHandler. The vendor's
        ' server is unreachable here (its address and certificates are the vendor's), so no client is made.
        Dim client As Object = BaseClient.GetClient_(30)
        Assert.Null(client)
        Dim args As Object() = {client, New ResxFileElmentItem With {.SContent = "Hello", .SLang = "en", .TragetLang = "de"}, 0UL, False, String.Empty}
        Dim ok = GetType(TranslateTask).GetMethod("ThHandler", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(New TranslateTask(New TaskConfig), args)
        Assert.False(CBool(ok))
        Assert.Equal(StringDecoder._343.Mu(), args(4))
    End Sub

    <Fact>
    Public Sub EveryFileBarOfTheRunGetsARowOfItsOwn()
        ' The screen adds one bar per language file (AddProcessDoc, Right); here none has finished yet.
        Dim bars As New QT.DevExpress_.DocumentManager_WidgetView_Sort(New DevExpress.XtraEditors.XtraScrollableControl, False)
        For i = 1 To 23
            bars.Process_Add("file" & i, 10, 0)
        Next
        Assert.Equal(23, bars.VWidgetView.Rows.Count)
        Assert.Equal(23 * 43, bars.VXtraUserControl.Height)
    End Sub

    <Fact>
    Public Sub AWorkTaskIsCopiedWithItsTextItem()
        Dim node As New BaseFun.WindowsForms_ThXmlNode With {.VTagLang = "de", .XmlNode = New Xml.XmlDocument().CreateElement("data")}
        Dim task As New BaseTaske.WorkTask With {.TaskItem = New BaseTaske.TaskItemInfo With {.ThXmlNode = node}}
        Dim copy = CType(GetType(BaseTaske).GetMethod("CopyWorkTaskInfo", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(New BaseTaske, {task}), BaseTaske.WorkTask)
        Assert.Equal("de", copy.TaskItem.ThXmlNode.VTagLang)
    End Sub
End Class
