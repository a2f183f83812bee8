' Runs the resource build for the current project inside a progress form and reports each step in
' a log memo. On load the form checks that the language folder exists. It then either fetches
' project information through the MBuildServer.InfoEvent callback or, if that information is
' already cached, starts a ResoucesBuild task directly. Every task event arrives in
' ProjectResoucesBuild_OpertionInofEvent, which updates the shared counter fields, the progress
' bar and the "done/total" label. On completion it lists the accumulated errors, or it offers to
' open the output folder or closes the form.
Imports MultiLangDll
Imports ElsaNix.Tasks.BaseTask

Public Class WinFormResxBuild

    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()
        ' 添加任何初始化代码在 InitializeComponent() 之后。
        MarqueeProgressBarControl1.Size = ProgressBarControl1.Size
        ' The marquee bar is laid exactly over the determinate bar, so calling BringToFront on
        ' either one chooses which bar is visible.
        MarqueeProgressBarControl1.Location = ProgressBarControl1.Location
        LabelControl2.Text = String.Empty
        LabelControl1.Text = String.Empty
    End Sub

    ''' <summary>
    ''' This prefix is removed from every file path before it is logged, so the memo shows paths
    ''' relative to the language folder.
    ''' </summary>
    Dim VLangDirReStr As String = Module1.MConfig.GetLangDirPath & "\"
    Public VProjectConfigInfo As BaseProjectInfo = Nothing
    ''' <summary>
    ''' This counts finished resx files; it is set from HandlerInfo values and incremented on each
    ''' ResxFileBuildEnd.
    ''' </summary>
    Public VHandlerResxCount As Integer = 0
    ''' <summary>
    ''' 本次操作Resx文件总个数
    ''' </summary>
    ''' <remarks></remarks>
    Public VResxFileCount As Integer = 0
    ''' <summary>
    ''' 本次操作已生成过的语言个数
    ''' </summary>
    ''' <remarks></remarks>
    Public VBuildHandLangCount As Integer = 0
    ''' <summary>
    ''' 本次操作需要生成的LangDll总个数
    ''' </summary>
    ''' <remarks></remarks>
    Public VBuildLangCount As Integer = 0
    ''' <summary>
    ''' These failure counts and the error text accumulated with them are reported only when
    ''' AllResxBuildComplete arrives.
    ''' </summary>
    Public VResxFailCount As Integer = 0
    Public VLangFailCount As Integer = 0
    Public VErrorInfo As String = String.Empty

    '获取项目信息事件
    Private Sub VGetSoucesProjectEvent(OpertionToke As NetConfig.InfoType, Vkey As String, Vvalue As String, Attr As String, vOther() As String)
        ' RunInfo logs the project details and chains straight into the build; RunError only logs
        ' and shows a message, so the build never starts.
        Select Case OpertionToke
            Case NetConfig.InfoType.RunInfo
                '获取到项目信息
                AddShow("运行时:".Mu() & MBuildServer.ProjectInfo.TargetedRuntimeVersion)
                AddShow("默认命名空间:".Mu() & MBuildServer.ProjectInfo.RootNamespace)
                AddShow("项目输出:".Mu() & MBuildServer.ProjectInfo.AssemblyName)
                StratResxBuild()
            Case NetConfig.InfoType.RunError
                AddShow("获取项目信息失败!".Mu())
                MemoEdit1.Properties.ScrollBars = System.Windows.Forms.ScrollBars.Both
                MessageBoxHelper.Show_(("获取项目信息失败!发生致命错误,退出." & vbCrLf & vbCrLf &
                              "严重错误,请检查记录信息,报告给开发者解决问题.").Mu() & vbCrLf, MsgBoxStyle.OkOnly, String.Empty, Nothing)
        End Select
        ' This lets the form repaint while the callback is being serviced.
        Application.DoEvents()
    End Sub

#Region "获取项目信息"
    Private Sub GetProjectInfo()
        AddShow("正在获取项目信息...".Mu())
        ' The callback is assigned before the request starts, so no info event can arrive without
        ' a handler.
        MBuildServer.InfoEvent = AddressOf VGetSoucesProjectEvent
        TaskCommon.StartGetProjectInfo()
    End Sub
#End Region

    Private Sub AddShow(VCotent As String)
        MemoEdit1.AppendText(VCotent & vbCrLf)
        ' Moving the caret to the end keeps the newest log line in view.
        MemoEdit1.SelectionStart = MemoEdit1.Text.Length
    End Sub

    Private Sub MemoEdit1_Properties_BeforeShowMenu(sender As Object, e As DevExpress.XtraEditors.Controls.BeforeShowMenuEventArgs) Handles MemoEdit1.Properties.BeforeShowMenu
        ' Each caption of the memo's context menu has its fixed fragments replaced with the Mu()
        ' result for a keyed string and is then echoed to the console.
        For Each m As DevExpress.Utils.Menu.DXMenuItem In CType(e.Menu, DevExpress.Utils.Menu.DXSubMenuItem).Items
            m.Caption = m.Caption.Replace("_剪切_T", "_ff8ce9a3-3ed5-461c-b5a4-45e900d5bc3a".Mu())
            m.Caption = m.Caption.Replace("_复制_C", "_eedc3419-af2c-415b-9046-7b73cecc2a32".Mu())
            m.Caption = m.Caption.Replace("_粘贴_P", "_6bea3aad-a0c4-4d1a-b0f4-8d90a41d9823".Mu())
            m.Caption = m.Caption.Replace("_删除_D", "_4d76c1b1-27fe-42da-adf4-a2f7862e3823".Mu())
            m.Caption = m.Caption.Replace("_全选_A", "_79dbd38b-d686-40a7-904f-40077ce2f57b".Mu())
            m.Caption = m.Caption.Replace("_撤消_U", "_d8ec4981-fdb6-4f6a-bb1d-c4b902b7d315".Mu())

            Console.WriteLine(m.Caption)
        Next

    End Sub

#Region "构建流程起始"

    ''' <summary>
    ''' 切换到构建页面之后调用
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ProjectResoucesBuild_NavigationPage()
        LabelControl2.Text = String.Empty
        AddShow("开始构建...".Mu())
        ' Without the Community subfolder under the language path nothing can be built, so the
        ' method stops after logging.
        If Not IO.Directory.Exists(Module1.MConfig.GetLangDirPath & "\" & Community) Then
            AddShow("语言库目录不存在,不能创建任何语言库.".Mu())
            Return
        End If
        MemoEdit1.DeselectAll()
        LabelControl1.Visible = False
        ' When cached project info exists, the fetch and the marquee phase are skipped.
        If IsNothing(Module1.MBuildServer.ProjectInfo) Then '获取项目信息
            LabelControl2.Text = "获取项目信息...".Mu()
            LabelControl1.Text = String.Empty
            MarqueeProgressBarControl1.BringToFront()
            GetProjectInfo()
        Else '直接开始构建
            LabelControl2.Text = "项目信息已经获取,开始构建...".Mu()
            ProgressBarControl1.BringToFront()
            StratResxBuild()   '开始构建Resx文件                                
        End If

    End Sub
#End Region

    Private Sub WinFormResxBuild_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The form is shown and pumped before the build begins, so it is visible while the first
        ' steps run.
        Me.Show()
        Application.DoEvents()
        ProjectResoucesBuild_NavigationPage()
    End Sub

#Region "开始构建Resx生成本地化Resx文件"

    ''' <summary>
    ''' 开始构建Resx生成本地化Resx文件
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub StratResxBuild()
        Dim MInputInfo As New ResoucesBuild.TaskInfo
        MInputInfo.VOpertionType = ResoucesBuild.TaskInfo.OutTpyeEnum.MainBuild
        Dim mTask As New ResoucesBuild
        ' The handler is attached before Start so that early events are received.
        AddHandler mTask.HandlerEvent, AddressOf ProjectResoucesBuild_OpertionInofEvent
        mTask.Start(MInputInfo)
    End Sub

#End Region

#Region "构建事件"

    Private Sub ProjectResoucesBuild_OpertionInofEvent(InfoType As ResoucesBuild.TaskEnum, Info As ResoucesBuild.RetInfo)
        Select Case InfoType
            Case ResoucesBuild.TaskEnum.HandlerErrorStopEnd
                AddShow(Info.Error_)
                MemoEdit1.Properties.ScrollBars = System.Windows.Forms.ScrollBars.Both
                MessageBoxHelper.Show_(("项目构建失败!发生致命错误,退出." & vbCrLf & vbCrLf &
                              "严重错误,请检查记录信息,报告给开发者解决问题.").Mu() & vbCrLf, MsgBoxStyle.OkOnly, String.Empty, Nothing)
            Case ResoucesBuild.TaskEnum.HandlerInfo
                ' Key names are compared case-insensitively in this branch; a key matching
                ' VHandlerResxCount switches the display to the determinate bar and the counting
                ' label.
                If Info.VAttartKey.ToLower = NameOf(ResoucesBuild.VAttrModel.VHandlerResxCount).ToLower Then
                    LabelControl1.Visible = True
                    ProgressBarControl1.BringToFront()
                    LabelControl2.Text = "项目信息已经获取,开始构建...".Mu()
                ElseIf Info.VAttartKey.ToLower = NameOf(ResoucesBuild.VAttrModel.CurrentInfo).ToLower Then
                    AddShow(Info.VAttartValue)
                Else

                    ' Count values arrive as strings; a value that CInt cannot parse is ignored
                    ' and the previous count is kept. This Select compares the key
                    ' case-sensitively.
                    Try
                        Select Case Info.VAttartKey
                            Case NameOf(ResoucesBuild.VAttrModel.VHandlerResxCount)
                                VHandlerResxCount = CInt(Info.VAttartValue)
                            Case NameOf(VResxFileCount)
                                VResxFileCount = CInt(Info.VAttartValue)
                            Case NameOf(ResoucesBuild.VAttrModel.VBuildLangCount)
                                VBuildLangCount = CInt(Info.VAttartValue)
                        End Select
                    Catch ex As Exception

                    End Try

                    ' The total is language DLLs plus resx files, for example 3 languages and 10
                    ' resx files give a maximum of 13.
                    ProgressBarControl1.Properties.Maximum = VBuildLangCount + VResxFileCount
                End If
            Case ResoucesBuild.TaskEnum.ResxFileBuildStart   'resx文件构建开始
                AddShow("_2587".Mu() & Info.ResxFile.Replace(VLangDirReStr, String.Empty))
            Case ResoucesBuild.TaskEnum.ResxFileBuildEnd     'resx文件构建完成
                ' Each finished resx file adds one step to the progress.
                VHandlerResxCount += 1
                AddShow("_707".Mu() & Info.ResxFileSaveFile.Replace(VLangDirReStr, String.Empty) & IIf(Info.ResxFileChach, "_708", String.Empty))
                ProgressBarControl1.BringToFront()
                ProgressBarControl1.Position = 100

            Case ResoucesBuild.TaskEnum.ResxFileBuildFail    'resx文件构建失败
                VResxFailCount += 1
                Dim VError As String = "_2591".Mu() & Info.ResxFile.Replace(VLangDirReStr, String.Empty) & "_2594" & "_2595".Mu() & Info.ResxFileSaveFile.Replace(VLangDirReStr, String.Empty)
                AddShow(VError)
                VErrorInfo &= VError & vbCrLf
            Case ResoucesBuild.TaskEnum.LangDllBuildStart    'Lang.dll构建开始
                AddShow("_2587".Mu() & ResoucesBuild.GetLocalhostShowNmae(Info.ResxLang) & "_2597" & Info.DllSavePath.Replace(VLangDirReStr, String.Empty))
            Case ResoucesBuild.TaskEnum.LangDllBuildEnd      'Lang.dll构建成功
                ' The task reports its own running count of languages, so the value is assigned
                ' rather than incremented.
                VBuildHandLangCount = Info.LangCurrentCount
                AddShow("_2599".Mu() & ResoucesBuild.GetLocalhostShowNmae(Info.ResxLang) & "_2597" & Info.DllSavePath.Replace(VLangDirReStr, String.Empty) & IIf(Info.DllCach, "_708", String.Empty))
            Case ResoucesBuild.TaskEnum.LangDllBuildFail    'Lang.dll构建失败
                ' Failed language builds are counted and their messages are appended to VErrorInfo
                ' for the final summary.
                VLangFailCount += 1
                Dim mErrorInof As String = "_2600".Mu() & ResoucesBuild.GetLocalhostShowNmae(Info.ResxLang) & "_2597" & Info.DllSavePath.Replace(VLangDirReStr, String.Empty)
                AddShow(mErrorInof)
                VErrorInfo &= mErrorInof & vbCrLf
            Case ResoucesBuild.TaskEnum.AllResxBuildComplete
        End Select
        ' This runs after every event, for example 4 resx files and 1 language done out of 10 and
        ' 3 shows "5/13" and sets the position to 5.
        LabelControl1.Text = CStr(VHandlerResxCount + VBuildHandLangCount) & "/" & CStr(VBuildLangCount + VResxFileCount)
        ProgressBarControl1.Position = VHandlerResxCount + VBuildHandLangCount
        '完成
        Select Case InfoType
            Case ResoucesBuild.TaskEnum.AllResxBuildComplete
                LabelControl2.Text = "恭喜您!所有翻译任务已顺利完成.".Mu()

                ' If any resx file or DLL failed, the collected error lines are dumped and a
                ' warning is shown, and the form stays open for inspection.
                If VResxFailCount > 0 OrElse VLangFailCount > 0 Then
                    AddShow(vbCrLf & VErrorInfo)
                    MessageBoxHelper.Show_(("在处理Resx配置文件或者生成语言包时发生错误." & vbCrLf & vbCrLf &
                                  "可参考列表及日志,先还原Resx配置文件,然后重新检查项目自动生成语言包.").Mu(), MsgBoxStyle.OkOnly, String.Empty, Nothing)
                    MemoEdit1.Properties.ScrollBars = System.Windows.Forms.ScrollBars.Both
                Else
                    If VResxFailCount > 0 Then AddShow("Resx配置文件处理失败:".Mu() & VResxFailCount.ToString)
                    If VLangFailCount > 0 Then AddShow("LangDLL语言包生成失败:".Mu() & VLangFailCount.ToString)

                    AddShow("所有翻译任务已顺利完成.".Mu())
                    ' With MasterLangBuildCloseForm set, the prompt is skipped and the form closes
                    ' right away.
                    If Not Module1.MSystemConfig.MasterLangBuildCloseForm Then
                        If MessageBoxHelper.Show_("所有翻译任务已顺利完成,是否马上打开语言库目录地址？".Mu(), MsgBoxStyle.YesNo, String.Empty, Nothing) = DialogResult.Yes Then
                            ' A custom output path is opened only when it is enabled and exists;
                            ' otherwise the default Community folder is created if needed and
                            ' opened.
                            If Module1.MConfig.BuildPath_IsCustom AndAlso IO.Directory.Exists(Module1.MConfig.BuildPath_SavePath) Then
                                Process.Start(Module1.MConfig.BuildPath_SavePath)
                            Else
                                If Not IO.Directory.Exists(Module1.MConfig.GetLangDirPath & "\" & Community) Then '如果文件夹不存在，就创建文件夹
                                    System.IO.Directory.CreateDirectory(Module1.MConfig.GetLangDirPath & "\" & Community)
                                End If
                                Process.Start(Module1.MConfig.GetLangDirPath & "\" & Community)
                            End If
                        End If
                    End If
                    If Module1.MSystemConfig.MasterLangBuildCloseForm Then
                        Me.Close()
                    Else
                        MemoEdit1.Properties.ScrollBars = System.Windows.Forms.ScrollBars.Both
                    End If

                End If
        End Select
    End Sub

#End Region

End Class
