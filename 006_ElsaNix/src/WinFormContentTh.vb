' Shows the progress of a translation run and of an optional resource build that follows it. On
' load it starts a BaseTranslateTask.TranslateTask. Its UIShowInfoEvent drives
' UIShowInfoEventHandler, which sends each message to three log grids, per-file progress widgets,
' a pie chart of files in progress, a line chart of counts per time bucket and a gauge. When the
' task reports AllComplete, the user is offered to close the form, or, when
' MConfig.AllThOrNewAddThBuild is set, StartGenResources runs. It loads project info through
' MBuildServer if needed and starts a ResoucesBuild task, whose HandlerEvent feeds
' ProjectResoucesBuild_OpertionInofEvent. The handlers call Application.DoEvents so the window
' keeps painting while they work.
Imports System.IO
Imports System.Reflection
Imports System.Text
Imports DevExpress.XtraBars.Docking2010.Views
Imports DevExpress.XtraGauges.Core.Base
Imports DevExpress.XtraGauges.Core.Model
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraWaitForm
Imports Newtonsoft.Json.Linq
Imports ElsaNix.BaseTranslateTask.TranslateTask
Imports ElsaNix.BNServer
Imports ElsaNix.QT
Imports ElsaNix.Qt.Config
Imports ElsaNix.Tasks.BaseTask

Public Class WinFormContentTh

    ''' <summary>
    ''' Set to True only when the translate task reports UserAllowUseCount; FormClosed then calls
    ''' ThCharCount.StartCount if MConfig.Count_AllNewTh is also on.
    ''' </summary>
    Public VIsSynCount As Boolean = False
    ''' <summary>
    ''' Progress widgets keyed by a hash of the file path, hosted in XtraScrollableControl1; created
    ''' in StartHnadler, filled by AddProcessDoc Right and updated by DocSetFileProcess index 2.
    ''' </summary>
    Private VDocManager As QT.DevExpress_.DocumentManager_WidgetView_Sort = Nothing
    ''' <summary>
    ''' Second widget manager, on XtraScrollableControl2 and created with the True flag in
    ''' StartHnadler; AddProcessDoc Left adds to it and DocSetFileProcess index 1 updates it.
    ''' </summary>
    Private VDocManager_Custom As QT.DevExpress_.DocumentManager_WidgetView_SortCustomLift = Nothing
    ''' <summary>
    ''' Cleared when the translate task starts, and set back to True whenever the project load or
    ''' the build ends, whether it succeeded or failed.
    ''' </summary>
    Private VIsAllowClose As Boolean = True
    Public VThCharCount As Long = 0
    Public ThContentLong As Long = 0
    ''' <summary>
    ''' True until the first FileThStart removes the loading placeholders from the pie table;
    ''' StartHnadler sets it again for each run.
    ''' </summary>
    Public PinIsFristLoad As Boolean = True
    ''' <summary>
    ''' Owned by this form: created and started in StartHnadler, and stopped from FormClosing if it
    ''' is still running.
    ''' </summary>
    Private VTranslateTask As BaseTranslateTask.TranslateTask = Nothing

    Public VProjectConfigInfo As BaseProjectInfo = Nothing
    ''' <summary>
    ''' Build counters updated from ResoucesBuild events: HandlerInfo values overwrite the
    ''' handled-resx, file and language totals, while end and fail events increment them; only the
    ''' two fail counters decide the outcome at AllResxBuildComplete.
    ''' </summary>
    Public VHandlerResxCount As Integer = 0
    Public VResxFileCount As Integer = 0
    Public VBuildHandLangCount As Integer = 0
    Public VBuildLangCount As Integer = 0
    Public VResxFailCount As Integer = 0
    Public VLangFailCount As Integer = 0
    ''' <summary>
    ''' Collects one line per failed resx or language build; it is written to the process grid when
    ''' the build completes with failures.
    ''' </summary>
    Public VBuildErrorInfo As String = String.Empty
    ''' <summary>
    ''' Selects which log grid AddInfo appends to: OptionInfo goes to GridView1, ProcessInfo to
    ''' GridView2, ErrorInfo to GridView3.
    ''' </summary>
    Public Enum AddInfoTypeEnum
        OptionInfo = 1
        ProcessInfo = 2
        ErrorInfo = 3
    End Enum

    ''' <summary>
    ''' Target for AddProcessDoc: Right adds a progress bar to VDocManager, Left adds a widget to
    ''' VDocManager_Custom, and User styles the user and quota labels.
    ''' </summary>
    Public Enum AddProcessDocEnum
        Left = 2
        Right = 1
        User = 3
    End Enum



    ''' <summary>
    ''' Row type for the three log grids; the lists below are their DataSource, so each instance is
    ''' one grid row and VContetn is its only value.
    ''' </summary>
    Public Class AddContentInfo_
        Public Property VContetn As String = String.Empty
        Sub New(Vinfo As String)
            VContetn = Vinfo
        End Sub
    End Class

    ''' <summary>
    ''' Backing lists for GridControl1, 2 and 3; a plain List(Of T) raises no change notifications,
    ''' so AddInfo calls RefreshData after every append.
    ''' </summary>
    Private AddOptionInfo As New List(Of AddContentInfo_)
    Private AddProcessInfo As New List(Of AddContentInfo_)
    Private AddErrorInfo As New List(Of AddContentInfo_)
    ''' <summary>
    ''' Counts per time bucket for the line chart: the key is Now formatted with LineTimeFormat and
    ''' the value is the total added in that bucket. LineProcessTimer2Add writes and trims it, and
    ''' the Timer2 tick reads it.
    ''' </summary>
    Private VLine As New Dictionary(Of String, Integer)

    ''' <summary>
    ''' Data behind the pie chart: one row per file being translated, plus two loading placeholders
    ''' at start. A field initializer builds it, so it exists before the constructor body calls
    ''' Initial.
    ''' </summary>
    Private VCharPieTable As DataTable = VCharPieCreate()
    ''' <summary>
    ''' Initial must follow InitializeComponent because it configures the designer-created controls.
    ''' The real work starts later in the Load handler, so the progress panel covers the form until
    ''' StartHnadler hides it.
    ''' </summary>
    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()
        Initial()
        Me.WindowState = FormWindowState.Maximized
        '显示加载画面
        Me.ProgressPanel1.Parent = Me
        Me.ProgressPanel1.BringToFront()
        Me.ProgressPanel1.Dock = DockStyle.Fill
        Me.ProgressPanel1.Visible = True
        ' 在 InitializeComponent() 调用之后添加任何初始化。

    End Sub

    ''' <summary>
    ''' Column order matters: Rows.Add in UIShowInfoEventHandler passes values by position as key,
    ''' name, value, color, total and done, and FileThEnd reads the key by index 0.
    ''' </summary>
    Private Function VCharPieCreate() As DataTable
        Dim VTable As New DataTable(StringDecoder.PieTableName())
        VTable.Columns.Add(StringDecoder.PieColumnKey(), GetType(String))
        VTable.Columns.Add(StringDecoder.PieColumnName(), GetType(String))
        VTable.Columns.Add(StringDecoder.PieColumnValue(), GetType(Integer))
        VTable.Columns.Add(StringDecoder.PieColumnColor(), GetType(String))
        VTable.Columns.Add(StringDecoder.PieColumnTotal(), GetType(Integer))
        VTable.Columns.Add(StringDecoder.PieColumnDone(), GetType(Boolean))
        Return VTable
    End Function

    ''' <summary>
    ''' Runs once the translation reports AllComplete. Without the build option the user chooses
    ''' between closing and staying. Staying attaches the export context menu to all three grids and
    ''' turns on pie tooltips and grid scrollbars. With the option, the line chart timer stops and
    ''' the resource build starts.
    ''' </summary>
    Private Sub AllCompleteHandler()
        If Not MConfig.AllThOrNewAddThBuild Then
            If MessageBoxHelper.Show_(MultiLangDll.StringExtensions.Mu(StringDecoder.AllCompletePrompt()), Microsoft.VisualBasic.MsgBoxStyle.YesNo, String.Empty, Me) = DialogResult.Yes Then
                Me.Close()
            Else
                GridControl1.ContextMenuStrip = ContextMenuStrip1
                GridControl2.ContextMenuStrip = ContextMenuStrip1
                GridControl3.ContextMenuStrip = ContextMenuStrip1
                Me.ChartControl1.ToolTipOptions.ShowForPoints = True
                Me.GridView1.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Auto
                Me.GridView2.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Auto
            End If
        Else
            ' Stopping Timer2 freezes the line chart before the build phase, which adds no further
            ' points to it.
            Me.Timer2.Enabled = False


            Me.AddInfo(AddInfoTypeEnum.OptionInfo, MultiLangDll.StringExtensions.Mu(StringDecoder.TranslationFinishedText()))
            Me.AddInfo(AddInfoTypeEnum.OptionInfo, MultiLangDll.StringExtensions.Mu(StringDecoder.StartBuildText()))
            Me.StartGenResources()
        End If
    End Sub

    ''' <summary>
    ''' Appends a line to the chosen grid, refreshes the bound list, and scrolls to and focuses the
    ''' last row so the newest entry is visible. DoEvents lets the grid repaint while callers stay
    ''' busy on the UI thread. An InfoType outside the enum adds nothing, and exceptions are logged,
    ''' not rethrown.
    ''' </summary>
    Public Sub AddInfo(InfoType As AddInfoTypeEnum, VContent As String)
        Try
            Select Case InfoType
                Case AddInfoTypeEnum.OptionInfo
                    Me.AddOptionInfo.Add(New AddContentInfo_(VContent))
                    Me.GridView1.RefreshData()
                    ' With one earlier row plus the new one, RowCount is 2, so row index 1 becomes
                    ' both the top row and the focused row.
                    Me.GridView1.TopRowIndex = Me.GridView1.RowCount - 1
                    Me.GridView1.FocusedRowHandle = Me.GridView1.RowCount - 1
                Case AddInfoTypeEnum.ProcessInfo
                    Me.AddProcessInfo.Add(New AddContentInfo_(VContent))
                    Me.GridView2.RefreshData()
                    Me.GridView2.TopRowIndex = Me.GridView2.RowCount - 1
                    Me.GridView2.FocusedRowHandle = Me.GridView2.RowCount - 1
                Case AddInfoTypeEnum.ErrorInfo
                    Me.AddErrorInfo.Add(New AddContentInfo_(VContent))
                    Me.GridView3.RefreshData()
                    Me.GridView3.TopRowIndex = Me.GridView3.RowCount - 1
                    Me.GridView3.FocusedRowHandle = Me.GridView3.RowCount - 1
            End Select
            Application.DoEvents()
        Catch ex As Exception
            MLog.WriteLog(StringDecoder.DecodeText062(), ex, TextLog.ShowLogType.Normal)
        End Try
    End Sub


    ''' <summary>
    ''' Closing during a run asks for confirmation: No cancels the close, and Yes stops the
    ''' translate task and lets the form close. Closing is not blocked when no task exists or when
    ''' VIsRun is False.
    ''' </summary>
    Private Sub WinFormLangHandProcess_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Me.VTranslateTask IsNot Nothing AndAlso Me.VTranslateTask.VIsRun Then
            If MessageBoxHelper.Show_(MultiLangDll.StringExtensions.Mu(StringDecoder.CloseWhileRunningPrompt()), Microsoft.VisualBasic.MsgBoxStyle.YesNo, String.Empty, Me) = DialogResult.No Then
                e.Cancel = True
            Else
                Me.VTranslateTask.Stop_()
            End If
        End If
    End Sub

    Private Sub WinFormLangHandProcess_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' And evaluates both operands; the sync runs only if the config enables counting and
            ' the task reported a usage count. Errors are swallowed because the form is already
            ' closed.
            If MConfig.Count_AllNewTh And Me.VIsSynCount Then
                ThCharCount.StartCount()
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Work starts on Load rather than in the constructor, so the form and its controls exist
    ''' before task messages begin to arrive.
    ''' </summary>
    Private Sub LangHandProcess_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.StartHnadler()

    End Sub

    ''' <summary>
    ''' Adds VCount to the bucket for the current time. Once 30 buckets exist, it drops the key for
    ''' the time 29 seconds earlier; if no bucket has that exact key, Remove does nothing and the
    ''' dictionary grows past 30. Example: ThEnd values 5, 2 and 4 in the same bucket leave that key
    ''' at 11.
    ''' </summary>
    Private Sub LineProcessTimer2Add(Optional VCount As Integer = 1)
        Try
            Dim NowTime As Date = Now
            Dim VTimeLine As String = NowTime.ToString(StringDecoder.LineTimeFormat())
            If Me.VLine.Count >= 30 Then
                Me.VLine.Remove(NowTime.AddSeconds(-29).ToString(StringDecoder.LineTimeFormat()))
            End If
            If Not Me.VLine.ContainsKey(VTimeLine) Then
                Me.VLine.Add(VTimeLine, VCount)
            Else
                Me.VLine(VTimeLine) += VCount
            End If
            Application.DoEvents()
        Catch ex As Exception
            MLog.WriteLog(StringDecoder.LineAddLogText(), ex, TextLog.ShowLogType.AllLog)
        End Try
    End Sub

    ''' <summary>
    ''' Handles each ResoucesBuild event in two passes: the first Select logs the event and updates
    ''' counters, and the second acts only on AllResxBuildComplete to report the outcome. The order
    ''' matters because the fail counters and VBuildErrorInfo filled by earlier events decide the
    ''' final branch.
    ''' </summary>
    Private Sub ProjectResoucesBuild_OpertionInofEvent(InfoType As ResoucesBuild.TaskEnum, Info As ResoucesBuild.RetInfo)

        Select Case InfoType
            Case ResoucesBuild.TaskEnum.HandlerErrorStopEnd
                Me.AddInfo(AddInfoTypeEnum.ProcessInfo, Info.Error_)
                Me.VIsAllowClose = True
                ' A fatal handler error ends the build: the close flag is released and the user is
                ' told, but the form stays open.
                MessageBoxHelper.Show_(MultiLangDll.StringExtensions.Mu(StringDecoder.BuildStoppedPrompt()) + StringDecoder.LineBreakText(), Microsoft.VisualBasic.MsgBoxStyle.OkOnly, String.Empty, Nothing)
            Case ResoucesBuild.TaskEnum.HandlerInfo
                ' Values whose key matches the log key, compared case-insensitively, are plain log
                ' text; any other key carries a counter value.
                If Info.VAttartKey.ToLower = StringDecoder.LogKey().ToLower Then
                    Me.AddInfo(AddInfoTypeEnum.ProcessInfo, Info.VAttartValue)
                Else
                    ' CInt throws on a non-numeric value; the empty Catch then keeps the previous
                    ' counter value and ignores the event.
                    Try
                        Select Case Info.VAttartKey
                            Case StringDecoder.HandledResxCountKey()
                                Me.VHandlerResxCount = CInt(Info.VAttartValue)
                            Case StringDecoder.ResxFileCountKey()
                                Me.VResxFileCount = CInt(Info.VAttartValue)
                            Case StringDecoder.BuildLangCountKey()
                                Me.VBuildLangCount = CInt(Info.VAttartValue)
                        End Select
                    Catch ex As Exception
                    End Try
                End If
            Case ResoucesBuild.TaskEnum.ResxFileBuildStart
                ' The path is shown relative to the language directory by removing the
                ' directory-plus-separator prefix.
                Me.AddInfo(AddInfoTypeEnum.ProcessInfo, MultiLangDll.StringExtensions.Mu(StringDecoder.ResxBuildStartText()) + Info.ResxFile.Replace(MConfig.GetLangDirPath + StringDecoder.PathSeparator(), String.Empty))
            Case ResoucesBuild.TaskEnum.ResxFileBuildEnd
                Me.VHandlerResxCount += 1
                Me.AddInfo(AddInfoTypeEnum.ProcessInfo, MultiLangDll.StringExtensions.Mu(StringDecoder.ResxBuildEndText()) + Info.ResxFileSaveFile.Replace(MConfig.GetLangDirPath + StringDecoder.PathSeparator(), String.Empty))

            Case ResoucesBuild.TaskEnum.ResxFileBuildFail
                ' Each failure is logged and also added to VBuildErrorInfo, so the full list can
                ' be shown again at completion.
                VResxFailCount += 1
                Dim VString As String = MultiLangDll.StringExtensions.Mu(StringDecoder.ResxBuildFailText()) + Info.ResxFile.Replace(MConfig.GetLangDirPath, String.Empty) + StringDecoder.ResxBuildFailJoinText() + MultiLangDll.StringExtensions.Mu(StringDecoder.ResxBuildFailReasonText()) + Info.ResxFileSaveFile.Replace(MConfig.GetLangDirPath, String.Empty)
                Me.AddInfo(AddInfoTypeEnum.ProcessInfo, VString)
                Me.VBuildErrorInfo += VString + StringDecoder.LineBreakText()

            Case ResoucesBuild.TaskEnum.LangDllBuildStart
                Me.AddInfo(AddInfoTypeEnum.ProcessInfo, MultiLangDll.StringExtensions.Mu(StringDecoder.LangDllBuildStartText()) + ResoucesBuild.GetLocalhostShowNmae(Info.ResxLang) + StringDecoder.InfoSeparator() + Info.DllSavePath.Replace(MConfig.GetLangDirPath + StringDecoder.PathSeparator(), String.Empty))
            Case ResoucesBuild.TaskEnum.LangDllBuildEnd
                '完成此事件后编号
                Me.VBuildHandLangCount = Info.LangCurrentCount
                Me.AddInfo(AddInfoTypeEnum.ProcessInfo, MultiLangDll.StringExtensions.Mu(StringDecoder.LangDllBuildEndText()) + ResoucesBuild.GetLocalhostShowNmae(Info.ResxLang) + StringDecoder.InfoSeparator() + Info.DllSavePath.Replace(MConfig.GetLangDirPath + StringDecoder.PathSeparator(), String.Empty))


            Case ResoucesBuild.TaskEnum.LangDllBuildFail
                Me.VLangFailCount += 1
                Dim VString As String = MultiLangDll.StringExtensions.Mu(StringDecoder.LangDllBuildFailText()) + ResoucesBuild.GetLocalhostShowNmae(Info.ResxLang) + StringDecoder.InfoSeparator() + Info.DllSavePath.Replace(MConfig.GetLangDirPath + StringDecoder.PathSeparator(), String.Empty)
                Me.AddInfo(AddInfoTypeEnum.ProcessInfo, VString)
                Me.VBuildErrorInfo += VString + StringDecoder.LineBreakText()
            ' Nothing is logged for this event here; the second Select below handles completion.
            Case ResoucesBuild.TaskEnum.AllResxBuildComplete

        End Select

        '除全部完成操作，都需要异常判断，但是异常标记后，不能直接关闭软件，需要询问


        Select Case InfoType
            Case ResoucesBuild.TaskEnum.AllResxBuildComplete
                ' Any resx or language failure takes this branch: the collected error lines are
                ' shown and the user is only informed. Example: one resx failure and no language
                ' failures give VResxFailCount = 1, so this runs and no close prompt appears.
                If Me.VResxFailCount > 0 OrElse Me.VLangFailCount > 0 Then
                    Me.AddInfo(AddInfoTypeEnum.ProcessInfo, Me.VBuildErrorInfo)
                    Me.VIsAllowClose = True
                    MessageBoxHelper.Show_(MultiLangDll.StringExtensions.Mu(StringDecoder.BuildFailedPrompt()), Microsoft.VisualBasic.MsgBoxStyle.OkOnly, String.Empty, Nothing)
                Else
                    '编译完毕，判断操作
                    If Me.VResxFailCount > 0 Then
                        Me.AddInfo(AddInfoTypeEnum.ProcessInfo, MultiLangDll.StringExtensions.Mu(StringDecoder.ResxFailCountText()) + Me.VResxFailCount.ToString)
                    End If
                    If Me.VLangFailCount > 0 Then
                        Me.AddInfo(AddInfoTypeEnum.ProcessInfo, MultiLangDll.StringExtensions.Mu(StringDecoder.LangFailCountText()) + Me.VLangFailCount.ToString)
                    End If
                    Me.AddInfo(AddInfoTypeEnum.ProcessInfo, MultiLangDll.StringExtensions.Mu(StringDecoder.BuildCompleteHintText()))
                    Me.VIsAllowClose = True
                    ' Only a build with no failures offers to close the form; the user can decline
                    ' and keep reading the logs.
                    If MessageBoxHelper.Show_(MultiLangDll.StringExtensions.Mu(StringDecoder.DecodeString152()), Microsoft.VisualBasic.MsgBoxStyle.YesNo, String.Empty, Nothing) = Windows.Forms.DialogResult.Yes Then
                        Me.Close()
                    End If
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Callback from MBuildServer while the project info loads: TaskEnd reports that loading
    ''' failed, and AddIsStart starts the resource build. Other info types are ignored.
    ''' </summary>
    Private Sub VGetSoucesProjectEvent(OpertionToke As NetConfig.InfoType, Vkey As String, Vvalue As String, Attr As String, vOther() As String)
        Select Case OpertionToke
            Case NetConfig.InfoType.TaskEnd
                Me.VIsAllowClose = True
                Me.AddInfo(AddInfoTypeEnum.ErrorInfo, MultiLangDll.StringExtensions.Mu(StringDecoder.ProjectLoadFailedText()))
                MessageBoxHelper.Show_(MultiLangDll.StringExtensions.Mu(StringDecoder.ProjectLoadFailedPrompt()) + StringDecoder.LineBreakText(), Microsoft.VisualBasic.MsgBoxStyle.OkOnly, String.Empty, Nothing)
            Case NetConfig.InfoType.AddIsStart
                Me.StratResxBuild()
        End Select
    End Sub
    ''' <summary>
    ''' Starts a ResoucesBuild in ThBuild mode; its HandlerEvent is how build progress reaches this
    ''' form.
    ''' </summary>
    Private Sub StratResxBuild()
        Dim TaskInfo As New Tasks.BaseTask.ResoucesBuild.TaskInfo
        TaskInfo.VOpertionType = Tasks.BaseTask.ResoucesBuild.TaskInfo.OutTpyeEnum.ThBuild
        Dim Task As New Tasks.BaseTask.ResoucesBuild
        AddHandler Task.HandlerEvent, AddressOf ProjectResoucesBuild_OpertionInofEvent
        Task.Start(TaskInfo)
    End Sub
    ''' <summary>
    ''' Loads the target project through MBuildServer in NewYSHO mode. The result comes back through
    ''' VGetSoucesProjectEvent, which starts the build on AddIsStart. A new BaseProjectInfo replaces
    ''' any earlier one first.
    ''' </summary>
    Private Sub GetProjectInfo()
        Me.AddInfo(AddInfoTypeEnum.ProcessInfo, MultiLangDll.StringExtensions.Mu(StringDecoder.ProjectInfoLoadingText()))
        '获取要显示的信息资源
        Me.VProjectConfigInfo = New BaseProjectInfo

        Dim VCStart As New NetConfig.WorkConfigItem

        With VCStart
            .Mode = NetConfig.WorkConfigMode.NewYSHO
            .BaseProjectFilePath = MConfig.GetNewTragetProjectFilePath()
        End With
        ' The callback is set before Strat so that events raised by Strat reach this form.
        MBuildServer.InfoEvent = AddressOf Me.VGetSoucesProjectEvent
        MBuildServer.Strat(VCStart, False)

    End Sub

    ''' <summary>
    ''' Each tick plots the current bucket from VLine if it holds data, and keeps at most 30 points
    ''' by dropping the oldest. Example: with 30 points shown, a new point makes 31, so point 0 is
    ''' removed.
    ''' </summary>
    Private Sub LineProcessTimer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick

        '在charts里面创建和显示一个新的point p
        Try
            Dim NowTime As Date = Now
            Dim VTimeLine As String = NowTime.ToString(StringDecoder.LineTimeFormat())
            If VLine.ContainsKey(VTimeLine) Then
                Me.ChartControl2.Series(0).Points.AddPoint(NowTime, VLine(VTimeLine))
                Me.ChartControl2.Series(0).Points(Me.ChartControl2.Series(0).Points.Count - 1).ToolTipHint = VLine(VTimeLine).ToString
                If Me.ChartControl2.Series(0).Points.Count > 30 Then
                    Me.ChartControl2.Series(0).Points.Remove(Me.ChartControl2.Series(0).Points(0))
                End If
                Application.DoEvents()
            End If
        Catch ex As Exception
            MLog.WriteLog(StringDecoder.LineTickLogText(), ex, TextLog.ShowLogType.AllLog)
        End Try


    End Sub

    ''' <summary>
    ''' Removes every loading placeholder row from the pie table. After each RemoveAt the scan
    ''' restarts from index 0 because the indices have shifted, and the loop ends when a full pass
    ''' finds none. With the two placeholders from Initial, this takes three passes.
    ''' </summary>
    Public Sub RemowLoadDefault()
        Dim VIsOk As Boolean = True
        While VIsOk
            VIsOk = False
            For i As Integer = 0 To Me.VCharPieTable.Rows.Count - 1
                If Me.VCharPieTable.Rows(i)(StringDecoder.PieColumnKey()) = StringDecoder.PieLoadingText() Then
                    Me.VCharPieTable.Rows.RemoveAt(i)
                    VIsOk = True
                    Exit For
                End If
                Application.DoEvents()
            Next
            Application.DoEvents()

        End While
    End Sub

    ''' <summary>
    ''' Dispatches the translate task's UI messages. Key, VValue and the two attribute strings carry
    ''' different data per ShowMode, as the cases show. Strings are converted implicitly to Integer
    ''' where a count is expected.
    ''' </summary>
    <Obfuscation(ApplyToMembers:=True, Exclude:=True, Feature:="all", StripAfterObfuscation:=False)>
    Private Sub UIShowInfoEventHandler(State As BaseTranslateTask.TranslateTask.ShowMode, Key As String, VValue As String, VAttrable As String, VAttrableB As String)
        Select Case State
            Case BaseTranslateTask.TranslateTask.ShowMode.ResxInfo
                Me.AddInfo(AddInfoTypeEnum.OptionInfo, Key)

            Case BaseTranslateTask.TranslateTask.ShowMode.CommonInfo
                Me.AddInfo(AddInfoTypeEnum.ProcessInfo, Key)

            Case BaseTranslateTask.TranslateTask.ShowMode.FileThStart
                ' A new file gets a pie row with value 0, done False and its total from VValue,
                ' plus a progress widget in each manager.
                Me.VCharPieTable.Rows.Add(Key, System.IO.Path.GetFileNameWithoutExtension(Key), 0, Nothing, CInt(VValue), False)
                Me.AddProcessDoc(AddProcessDocEnum.Right, Key, VValue)
                Me.AddProcessDoc(AddProcessDocEnum.Left, Key, VValue)
                ' The first real file removes the two loading placeholders, so they are not drawn
                ' beside file slices.
                If PinIsFristLoad Then
                    PinIsFristLoad = False
                    Me.RemowLoadDefault()
                End If

            Case BaseTranslateTask.TranslateTask.ShowMode.ThStart
                Me.AddInfo(AddInfoTypeEnum.ProcessInfo, Key)

            Case BaseTranslateTask.TranslateTask.ShowMode.FileThProgress
                ' VValue is the file's current progress: both widget managers are updated, then
                ' the file's pie slice is set to the same value.
                Me.DocSetFileProcess(1, Key, VValue, VAttrable)
                Me.DocSetFileProcess(2, Key, VValue, VAttrable)
                For r As Integer = 0 To Me.VCharPieTable.Rows.Count - 1
                    If Me.VCharPieTable.Rows(r)(StringDecoder.PieColumnKey()) = Key Then
                        Me.VCharPieTable.Rows(r)(StringDecoder.PieColumnValue()) = CInt(VValue)
                        Exit For
                    End If
                    Application.DoEvents()
                Next

            Case BaseTranslateTask.TranslateTask.ShowMode.UserAllowUseCount
                ' Marks that a usage count arrived; FormClosed needs this before it runs the
                ' character count sync.
                Me.VIsSynCount = True
                Me.Label4.Text = Key
                Me.Label3.Text = VValue
            Case BaseTranslateTask.TranslateTask.ShowMode.ThEnd
                Me.AddInfo(AddInfoTypeEnum.ProcessInfo, Key)
                ' VValue is converted to Integer and added to the current line chart bucket.
                Me.LineProcessTimer2Add(VValue)
                Me.AddInfo(AddInfoTypeEnum.ErrorInfo, Now.ToString(StringDecoder.TimeStampFormat()) + MultiLangDll.StringExtensions.Mu(StringDecoder.TaskEndText()))

            Case BaseTranslateTask.TranslateTask.ShowMode.FileThEnd
                For r As Integer = 0 To Me.VCharPieTable.Rows.Count - 1
                    ' Column 0 is the key column, the first one created in VCharPieCreate.
                    If Me.VCharPieTable.Rows(r)(0) = Key Then
                        Me.VCharPieTable.Rows(r)(StringDecoder.PieColumnDone()) = True
                        Exit For
                    End If
                    Application.DoEvents()
                Next
                ' Trimming runs after the done flag is set, so the finished file counts.
                ' UpdateChar removes the smallest finished slice once 12 or more are done;
                ' RemowChar then removes this file's slice if more than 10 done rows remain.
                Me.UpdateChar()
                Me.RemowChar(System.IO.Path.GetFileNameWithoutExtension(Key))

            Case BaseTranslateTask.TranslateTask.ShowMode.AllThProgress
                ' VAttrable carries overall progress: the label shows it rounded by CInt and the
                ' range bar takes its ceiling. Example: 42.3 shows 42 on the label and sets the
                ' bar to 43.
                CType(Me.LabelComponent1, DevExpress.XtraGauges.Core.Model.Label).Text = CInt(CSng(VAttrable)).ToString + StringDecoder.GaugeCountSuffix()
                CType(Me.ArcScaleRangeBarComponent1, DevExpress.XtraGauges.Core.Model.BaseRangeBar).AnchorValue = Math.Ceiling(CSng(VAttrable))
            Case BaseTranslateTask.TranslateTask.ShowMode.ErrorInfo
                Me.AddInfo(AddInfoTypeEnum.ErrorInfo, Now.ToString(StringDecoder.TimeStampFormat()) + StringDecoder.InfoSeparator() + Key)
            Case BaseTranslateTask.TranslateTask.ShowMode.ErrorStopTask
                Me.AddInfo(AddInfoTypeEnum.ErrorInfo, Key)
                ' A stopping error is logged and also shown in a blocking message box owned by
                ' this form.
                MessageBoxHelper.Show_(Key, Microsoft.VisualBasic.MsgBoxStyle.OkOnly, String.Empty, Me)
            Case BaseTranslateTask.TranslateTask.ShowMode.AllComplete
                Me.AllCompleteHandler()


        End Select
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Prepares every control before a run. It resets texts and the gauge, sets the three widget
    ''' views to flow layout with one star-width column, binds the pie chart to VCharPieTable and
    ''' the grids to their lists, styles the line chart and applies skin colors. No task is started
    ''' here.
    ''' </summary>
    Public Sub Initial()
        MData.VOpertionType = BaseDatabase.OpertionType_.HisInof
        CType(Me.TablePanel1, Control).Dock = DockStyle.Fill


        CType(Me.LabelComponent1, DevExpress.XtraGauges.Core.Model.Label).Text = StringDecoder.GaugeWaitingText()
        ' The gauge starts at 1 with the waiting text until the first AllThProgress message
        ' replaces both.
        CType(Me.ArcScaleRangeBarComponent1, DevExpress.XtraGauges.Core.Model.BaseRangeBar).AnchorValue = 1

        Me.LabelControl1.Text = String.Empty
        Me.LabelControl2.Text = String.Empty
        Me.Label4.Text = String.Empty
        Me.Label3.Text = String.Empty
        Me.Label2.Text = String.Empty
        Me.Label1.Text = String.Empty

        Me.WidgetView1.Documents.Clear()
        Me.WidgetView2.Documents.Clear()
        Me.WidgetView3.Documents.Clear()

        Me.WidgetView1.LayoutMode = DevExpress.XtraBars.Docking2010.Views.Widget.LayoutMode.FlowLayout
        Me.WidgetView2.LayoutMode = DevExpress.XtraBars.Docking2010.Views.Widget.LayoutMode.FlowLayout
        Me.WidgetView3.LayoutMode = DevExpress.XtraBars.Docking2010.Views.Widget.LayoutMode.FlowLayout


        Me.WidgetView1.Columns.Clear()
        Me.WidgetView2.Columns.Clear()
        Me.WidgetView3.Columns.Clear()

        Me.WidgetView1.Columns.AddColumn(1, DevExpress.XtraBars.Docking2010.Views.Widget.LengthUnitType.Star)
        Me.WidgetView2.Columns.AddColumn(1, DevExpress.XtraBars.Docking2010.Views.Widget.LengthUnitType.Star)
        Me.WidgetView3.Columns.AddColumn(1, DevExpress.XtraBars.Docking2010.Views.Widget.LengthUnitType.Star)

        Me.WidgetView1.Rows.Clear()
        Me.WidgetView2.Rows.Clear()
        Me.WidgetView3.Rows.Clear()

        Me.WidgetView1.DocumentProperties.ShowBorders = True
        Me.WidgetView2.DocumentProperties.ShowBorders = False
        Me.WidgetView3.DocumentProperties.ShowBorders = False

        Me.WidgetView1.DocumentSpacing = 3
        Me.WidgetView2.DocumentSpacing = 3
        Me.WidgetView3.DocumentSpacing = 3

        Me.WidgetView1.Appearance.BackColor = Color.Transparent
        Me.WidgetView2.Appearance.BackColor = Color.Transparent
        Me.WidgetView3.Appearance.BackColor = Color.Transparent


        Me.ChartControl1.DataSource = Me.VCharPieTable
        Me.ChartControl1.Series(0).ArgumentDataMember = StringDecoder.PieColumnName()
        Me.ChartControl1.Series(0).ValueScaleType = DevExpress.XtraCharts.ScaleType.Numerical
        Me.ChartControl1.Series(0).ValueDataMembers.AddRange(New String() {StringDecoder.PieColumnValue()})
        Me.ChartControl1.Series(0).ColorDataMember = StringDecoder.PieColumnColor()

        Me.ChartControl1.ToolTipOptions.ShowForPoints = False
        ' Two placeholder slices of 10 each give the pie something to draw before any file starts.
        ' Their other columns are left unset, and RemowLoadDefault finds them by key.
        Me.VCharPieTable.Rows.Add(StringDecoder.PieLoadingText(), StringDecoder.PieLoadingText(), 10)
        Me.VCharPieTable.Rows.Add(StringDecoder.PieLoadingText(), StringDecoder.PieLoadingText(), 10)

        Me.GridControl1.DataSource = Me.AddOptionInfo
        Me.GridControl2.DataSource = Me.AddProcessInfo
        Me.GridControl3.DataSource = Me.AddErrorInfo

        Me.GridView1.Columns(0).Caption = MultiLangDll.StringExtensions.Mu(StringDecoder.OptionColumnCaption())
        Me.GridView2.Columns(0).Caption = MultiLangDll.StringExtensions.Mu(StringDecoder.ProcessColumnCaption())
        Me.GridView3.Columns(0).Caption = MultiLangDll.StringExtensions.Mu(StringDecoder.ErrorColumnCaption())
        ' All three grids read the same property of AddContentInfo_, so each one's single column
        ' gets the same FieldName.
        Me.GridView1.Columns(0).FieldName = StringDecoder.InfoFieldName()
        Me.GridView2.Columns(0).FieldName = StringDecoder.InfoFieldName()
        Me.GridView3.Columns(0).FieldName = StringDecoder.InfoFieldName()

        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl3.Dock = System.Windows.Forms.DockStyle.Fill
        CType(Me.XtraScrollableControl2, Control).Dock = System.Windows.Forms.DockStyle.Fill

        Me.XtraScrollableControl1.Dock = System.Windows.Forms.DockStyle.Fill
        '
        Me.ChartControl2.Series(0).Label.EnableAntialiasing = DevExpress.Utils.DefaultBoolean.True
        Me.ChartControl2.Series(0).LabelsVisibility = DevExpress.Utils.DefaultBoolean.True
        Me.ChartControl2.Series(0).ToolTipEnabled = DevExpress.Utils.DefaultBoolean.True
        Me.ChartControl2.Series(0).ToolTipPointPattern = StringDecoder.LineToolTipPattern()
        Me.ChartControl2.Series(0).CrosshairLabelPattern = StringDecoder.LineCrosshairPattern()

        ' Only the time axis is shown; the Y axis and its grid lines are hidden, and the point
        ' labels carry the values.
        Dim VXYDiagram As DevExpress.XtraCharts.XYDiagram = Me.ChartControl2.Diagram
        VXYDiagram.AxisX.LabelPosition = DevExpress.XtraCharts.AxisLabelPosition.Outside
        VXYDiagram.AxisY.ShowBehind = True
        VXYDiagram.AxisY.GridLines.Visible = False
        VXYDiagram.AxisY.Visibility = DevExpress.Utils.DefaultBoolean.False
        VXYDiagram.AxisX.Label.TextPattern = StringDecoder.AxisTimePattern()
        ' Hidden until StartHnadler makes it visible when the run starts.
        Me.TablePanel2.Visible = False
        ' Only skin 1 overrides the backgrounds here; other skin indexes keep the designer colors.
        Select Case MSkinIndex
            Case 1
                Me.GaugeControl1.BackColor = Color.Transparent
                Me.ChartControl1.BackColor = Color.Transparent
                Me.GridView1.Appearance.Row.BackColor = System.Drawing.ColorTranslator.FromHtml(StringDecoder.DecodedText037())
                Me.GridView2.Appearance.Row.BackColor = System.Drawing.ColorTranslator.FromHtml(StringDecoder.DecodedText037())
                Me.GridView3.Appearance.Row.BackColor = System.Drawing.ColorTranslator.FromHtml(StringDecoder.DecodedText037())

                Me.GridView1.Appearance.FocusedCell.BackColor = System.Drawing.ColorTranslator.FromHtml(StringDecoder.DecodedText037())
                Me.GridView2.Appearance.FocusedCell.BackColor = System.Drawing.ColorTranslator.FromHtml(StringDecoder.DecodedText037())
                Me.GridView3.Appearance.FocusedCell.BackColor = System.Drawing.ColorTranslator.FromHtml(StringDecoder.DecodedText037())


                Me.GridView1.Appearance.SelectedRow.BackColor = System.Drawing.ColorTranslator.FromHtml(StringDecoder.DecodedText037())
                Me.GridView2.Appearance.SelectedRow.BackColor = System.Drawing.ColorTranslator.FromHtml(StringDecoder.DecodedText037())
                Me.GridView3.Appearance.SelectedRow.BackColor = System.Drawing.ColorTranslator.FromHtml(StringDecoder.DecodedText037())

                Me.GridControl1.BackColor = System.Drawing.ColorTranslator.FromHtml(StringDecoder.DecodedText037())
                Me.GridControl2.BackColor = System.Drawing.ColorTranslator.FromHtml(StringDecoder.DecodedText037())
                Me.GridControl3.BackColor = System.Drawing.ColorTranslator.FromHtml(StringDecoder.DecodedText037())

                Me.GridView1.Columns(0).AppearanceCell.BackColor = System.Drawing.ColorTranslator.FromHtml(StringDecoder.DecodedText037())
                Me.GridView2.Columns(0).AppearanceCell.BackColor = System.Drawing.ColorTranslator.FromHtml(StringDecoder.DecodedText037())
                Me.GridView3.Columns(0).AppearanceCell.BackColor = System.Drawing.ColorTranslator.FromHtml(StringDecoder.DecodedText037())

                Me.ChartControl2.BackColor = Color.Transparent
        End Select

    End Sub

    ''' <summary>
    ''' Removes a finished file's slice, found by its name without extension, once more than 10 rows
    ''' are done. Example: with 11 done rows and VFilePath matching one of them, the first matching
    ''' done row is removed, leaving 10. With exactly 10 done rows nothing changes.
    ''' </summary>
    Public Sub RemowChar(VFilePath As String)
        Dim VCount As Integer = 0
        For x As Integer = 0 To Me.VCharPieTable.Rows.Count - 1
            If Me.VCharPieTable.Rows(x)(StringDecoder.PieColumnDone()) = True Then
                VCount += 1
            End If
            Application.DoEvents()
        Next
        If VCount > 10 Then
            Dim VIndex As Integer = -1
            For i As Integer = 0 To Me.VCharPieTable.Rows.Count - 1
                If Me.VCharPieTable.Rows(i)(StringDecoder.PieColumnName()) = VFilePath AndAlso Me.VCharPieTable.Rows(i)(StringDecoder.PieColumnDone()) = True Then
                    VIndex = i
                    Exit For
                End If
                Application.DoEvents()
            Next
            If VIndex <> -1 Then
                Me.VCharPieTable.Rows.RemoveAt(VIndex)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Stops finished files from filling the pie: among done rows it finds the one with the
    ''' smallest value and removes it once 12 or more rows are done. Example: if 3 is the lowest
    ''' done value among twelve, that row goes. Ties keep the first row found because the comparison
    ''' is strict. Errors are swallowed.
    ''' </summary>
    Public Sub UpdateChar()
        Try
            Dim VMin As Integer = 999999999
            Dim VMinIndex As Integer = -1
            Dim VFileCount As Integer = 0
            For i As Integer = 0 To Me.VCharPieTable.Rows.Count - 1
                If Me.VCharPieTable.Rows(i)(StringDecoder.PieColumnDone()) = True Then
                    VFileCount += 1
                    If Me.VCharPieTable.Rows(i)(StringDecoder.PieColumnValue()) < VMin Then
                        VMin = CInt(Me.VCharPieTable.Rows(i)(StringDecoder.PieColumnValue()))
                        VMinIndex = i
                    End If
                End If
                Application.DoEvents()
            Next
            If VFileCount >= 12 Then
                Me.VCharPieTable.Rows.RemoveAt(VMinIndex)
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Cancelling suppresses the widget context menu for WidgetView3.
    ''' </summary>
    Private Sub WidgetView3_PopupMenuShowing(sender As Object, e As DevExpress.XtraBars.Docking2010.Views.PopupMenuShowingEventArgs) Handles WidgetView3.PopupMenuShowing
        e.Cancel = True
    End Sub

    Private Sub WidgetView_QueryControl(sender As Object, e As DevExpress.XtraBars.Docking2010.Views.QueryControlEventArgs) Handles WidgetView1.QueryControl, WidgetView2.QueryControl, WidgetView3.QueryControl
        If WidgetView1.Equals(sender) Then

        End If
        If WidgetView2.Equals(sender) Then

        End If
        If WidgetView3.Equals(sender) Then


        End If
    End Sub

    ''' <summary>
    ''' Starts a run from scratch: it resets the first-load and close flags and VLine, creates both
    ''' widget managers, styles the user labels, and starts both timers and the translate task. The
    ''' handler is attached before Start so early UI messages reach the form. If a step throws, the
    ''' error is logged and the loading overlay stays visible.
    ''' </summary>
    Private Sub StartHnadler()
        Try
            Me.PinIsFristLoad = True
            Me.VIsAllowClose = False
            Me.VLine = New Dictionary(Of String, Integer)
            Me.VDocManager = New QT.DevExpress_.DocumentManager_WidgetView_Sort(Me.XtraScrollableControl1, False)
            Me.VDocManager_Custom = New QT.DevExpress_.DocumentManager_WidgetView_SortCustomLift(Me.XtraScrollableControl2, True)
            Me.AddProcessDoc(AddProcessDocEnum.User, String.Empty, 0)


            Me.TablePanel2.Visible = True
            Me.Timer2.Enabled = True
            Me.Timer_Float.Enabled = True
            Dim ConfigA As New BaseTranslateTask.TaskConfig With {.ParentForm = Me}
            Me.VTranslateTask = New BaseTranslateTask.TranslateTask(ConfigA)
            AddHandler Me.VTranslateTask.UIShowInfoEvent, AddressOf Me.UIShowInfoEventHandler
            VTranslateTask.Start()
            Me.ProgressPanel1.Visible = False

        Catch ex As Exception
            MLog.WriteLog(StringDecoder.DecodedText083(), ex, TextLog.ShowLogType.Normal)
        End Try
    End Sub

    ''' <summary>
    ''' Each tick reverses the order of WidgetView2's documents by clearing the view and adding them
    ''' back. This runs inside two nested BeginUpdateAnimation and EndUpdateAnimation pairs.
    ''' </summary>
    Private Sub Timer_Float_Tick(sender As Object, e As EventArgs) Handles Timer_Float.Tick
        Try
            '添加文档
            Me.WidgetView2.BeginUpdateAnimation()
            ' ToList copies the documents into a new list first, so Clear does not empty the
            ' collection that is about to be added back.
            Dim Docs As List(Of BaseDocument) = Me.WidgetView2.Documents.ToList()

            Me.WidgetView2.Documents.Clear()
            Docs.Reverse()

            Me.WidgetView2.BeginUpdateAnimation()
            For Each Doc As BaseDocument In Docs
                Me.WidgetView2.Documents.Add(Doc)
            Next
            Me.WidgetView2.EndUpdateAnimation()
            Me.WidgetView2.EndUpdateAnimation()
            Application.DoEvents()
        Catch ex As Exception
            MLog.WriteLog(StringDecoder.FloatTimerLogText(), ex, TextLog.ShowLogType.AllLog)
        End Try

    End Sub

    ''' <summary>
    ''' Creates the visual for one target. Right adds a progress bar to VDocManager keyed by the
    ''' path hash, passing VCount, and sets its display text to a prefix plus the path relative to
    ''' the language directory. Left adds a widget to VDocManager_Custom with the path itself as the
    ''' key. User ignores the path and styles the labels by skin. Errors are logged.
    ''' </summary>
    Public Sub AddProcessDoc(ByRef Wid As AddProcessDocEnum, FilePath As String, VCount As Integer)
        Try
            Select Case Wid
                Case AddProcessDocEnum.Left
                    Dim FileMd5 As String = Qt.Security.Md5Hasher.GetMd5(FilePath, 32)
                    Dim Vinfo As ShowInfo = Me.VDocManager_Custom.Process_Add(FilePath, VCount, 0)
                Case AddProcessDocEnum.Right
                    Dim FileMd5 As String = Qt.Security.Md5Hasher.GetMd5(FilePath, 32)
                    Dim Vinfo As DevExpress.XtraEditors.ProgressBarControl = Me.VDocManager.Process_Add(FileMd5, VCount, 0)
                    Vinfo.Properties.DisplayFormat.FormatString = StringDecoder.DecodeText075() + FilePath.Replace(MConfig.GetLangDirPath + StringDecoder.DocPathSeparator(), String.Empty)
                Case AddProcessDocEnum.User
                    Select Case MSkinIndex
                        Case 0
                            ' Skins 0 and 2 use a purple text color and skin 1 uses dark gray;
                            ' other indexes leave the color as it was, and the block below still
                            ' copies it.
                            CType(Me.LabelControl1, DevExpress.XtraEditors.BaseStyleControl).ForeColor = Color.FromArgb(138, 104, 199)
                            Me.LabelControl1.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.True
                        Case 1
                            CType(Me.LabelControl1, DevExpress.XtraEditors.BaseStyleControl).ForeColor = Color.DarkGray
                            Me.LabelControl1.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.True
                        Case 2
                            CType(Me.LabelControl1, DevExpress.XtraEditors.BaseStyleControl).ForeColor = Color.FromArgb(138, 104, 199)
                            Me.LabelControl1.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.True
                    End Select
                    ' The other five labels copy LabelControl1's color, so they match whatever the
                    ' skin switch chose.
                    CType(Me.LabelControl2, DevExpress.XtraEditors.BaseStyleControl).ForeColor = CType(Me.LabelControl1, DevExpress.XtraEditors.BaseStyleControl).ForeColor
                    CType(Me.Label4, DevExpress.XtraEditors.BaseStyleControl).ForeColor = CType(Me.LabelControl1, DevExpress.XtraEditors.BaseStyleControl).ForeColor
                    CType(Me.Label3, DevExpress.XtraEditors.BaseStyleControl).ForeColor = CType(Me.LabelControl1, DevExpress.XtraEditors.BaseStyleControl).ForeColor
                    CType(Me.Label2, DevExpress.XtraEditors.BaseStyleControl).ForeColor = CType(Me.LabelControl1, DevExpress.XtraEditors.BaseStyleControl).ForeColor
                    CType(Me.Label1, DevExpress.XtraEditors.BaseStyleControl).ForeColor = CType(Me.LabelControl1, DevExpress.XtraEditors.BaseStyleControl).ForeColor

                    ' Icons depend on the skin, and any index other than 0 or 1 uses the third
                    ' set.
                    Select Case MSkinIndex
                        Case 0
                            CType(Me.LabelControl1, DevExpress.XtraEditors.LabelControl).ImageOptions.Image = My.Resources.showproduct_32x321
                            CType(Me.LabelControl2, DevExpress.XtraEditors.LabelControl).ImageOptions.Image = My.Resources.employee_32x321
                        Case 1
                            CType(Me.LabelControl1, DevExpress.XtraEditors.LabelControl).ImageOptions.Image = My.Resources.showproduct_32x3221
                            CType(Me.LabelControl2, DevExpress.XtraEditors.LabelControl).ImageOptions.Image = My.Resources.employee_32x326
                        Case Else
                            CType(Me.LabelControl1, DevExpress.XtraEditors.LabelControl).ImageOptions.Image = My.Resources.showproduct_32x322
                            CType(Me.LabelControl2, DevExpress.XtraEditors.LabelControl).ImageOptions.Image = My.Resources.employee_32x323
                    End Select


                    Me.Label2.Text = MultiLangDll.StringExtensions.Mu(StringDecoder.Label2Text())
                    CType(Me.Label2, DevExpress.XtraEditors.BaseControl).ToolTip = MultiLangDll.StringExtensions.Mu(StringDecoder.Label2ToolTipText())
                    Me.Label1.Text = MultiLangDll.StringExtensions.Mu(StringDecoder.Label1Text())

                    CType(Me.Label1, DevExpress.XtraEditors.BaseControl).ToolTip = MultiLangDll.StringExtensions.Mu(StringDecoder.DecodeString104())
                    Application.DoEvents()
            End Select
        Catch ex As Exception
            MLog.WriteLog(StringDecoder.AddProcessDocLogText(), ex, TextLog.ShowLogType.Normal)
        End Try
    End Sub

    ''' <summary>
    ''' Moves a file's widget to VCurrent. Index 1 updates VDocManager_Custom and index 2 updates
    ''' VDocManager, both looked up by the path hash; any other index only pumps messages.
    ''' </summary>
    Private Sub DocSetFileProcess(vTypeIndex As Integer, FileName As String, VCurrent As Integer, VCount As Integer)
        Try
            Select Case vTypeIndex
                Case 1
                    Dim FileMd5 As String = Qt.Security.Md5Hasher.GetMd5(FileName, 32)
                    Me.VDocManager_Custom.Process_Set(FileMd5, VCurrent)
                Case 2
                    Dim FileMd5 As String = Qt.Security.Md5Hasher.GetMd5(FileName, 32)
                    Me.VDocManager.Process_Set(FileMd5, VCurrent)
            End Select

            Application.DoEvents()
        Catch ex As Exception
            MLog.WriteLog(StringDecoder.DocSetProcessLogText(), ex, TextLog.ShowLogType.Normal)
        End Try

    End Sub

    ''' <summary>
    ''' Exports the grid that opened the context menu: the menu item's owner is the
    ''' ContextMenuStrip, and its SourceControl is the right-clicked GridControl. Errors are logged
    ''' and reported in a message box.
    ''' </summary>
    Private Sub 导出XLSToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 导出XLSToolStripMenuItem.Click
        Try
            Dim VMenuItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
            Dim VMenu As ContextMenuStrip = CType(VMenuItem.Owner, ContextMenuStrip)
            Dim VGrid As DevExpress.XtraGrid.GridControl = CType(VMenu.SourceControl, DevExpress.XtraGrid.GridControl)
            Dim VView As DevExpress.XtraGrid.Views.Grid.GridView = CType(VGrid.DefaultView, DevExpress.XtraGrid.Views.Grid.GridView)
            Using VSaveDialog As New SaveFileDialog
            VSaveDialog.Filter = MultiLangDll.StringExtensions.Mu(StringDecoder.XlsFilterText()) + StringDecoder.DecodeText195()
            ' The default file name is the current time formatted with a fixed pattern.
            VSaveDialog.FileName = Now.ToString(StringDecoder.DecodedText183())
            If VSaveDialog.ShowDialog() = DialogResult.OK Then
                Dim VOptions As New XlsExportOptions
                VView.ExportToXls(VSaveDialog.FileName, VOptions)
            End If
            End Using
        Catch ex As Exception
            MLog.WriteLog(StringDecoder.DecodeString107(), ex, TextLog.ShowLogType.Normal)
            MessageBoxHelper.Show_(MultiLangDll.StringExtensions.Mu(StringDecoder.ExportFailedText()), Microsoft.VisualBasic.MsgBoxStyle.OkOnly, String.Empty, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Finds the grid the same way as the XLS export, but writes plain text in UTF-8 with the
    ''' configured separator.
    ''' </summary>
    Private Sub 导出TxtToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 导出TxtToolStripMenuItem.Click
        Try
            Dim VMenuItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
            Dim VMenu As ContextMenuStrip = CType(VMenuItem.Owner, ContextMenuStrip)
            Dim VGrid As DevExpress.XtraGrid.GridControl = CType(VMenu.SourceControl, DevExpress.XtraGrid.GridControl)
            Dim VView As DevExpress.XtraGrid.Views.Grid.GridView = CType(VGrid.DefaultView, DevExpress.XtraGrid.Views.Grid.GridView)
            Using VSaveDialog As New SaveFileDialog
            VSaveDialog.Filter = MultiLangDll.StringExtensions.Mu(StringDecoder.TxtFilterText()) + StringDecoder.TxtFilterPattern()
            VSaveDialog.FileName = Now.ToString(StringDecoder.DecodedText183())
            If VSaveDialog.ShowDialog() = DialogResult.OK Then
                Dim VOptions As New TextExportOptions
                VOptions.Encoding = Encoding.UTF8
                VOptions.Separator = StringDecoder.TxtSeparator()
                VView.ExportToText(VSaveDialog.FileName, VOptions)
            End If
            End Using
        Catch ex As Exception
            MLog.WriteLog(StringDecoder.ExportTxtLogText(), ex, TextLog.ShowLogType.Normal)
            MessageBoxHelper.Show_(MultiLangDll.StringExtensions.Mu(StringDecoder.ExportFailedText()), Microsoft.VisualBasic.MsgBoxStyle.OkOnly, String.Empty, Me)
        End Try
    End Sub

#Region "生成resx,并显示信息"
    ''' <summary>
    ''' Starts the build phase. If MBuildServer has no project info yet, it is loaded first and
    ''' VGetSoucesProjectEvent starts the build once loading reports AddIsStart; otherwise the build
    ''' starts at once.
    ''' </summary>
    Private Sub StartGenResources()

        Me.AddInfo(AddInfoTypeEnum.OptionInfo, MultiLangDll.StringExtensions.Mu(StringDecoder.GenResourcesStartText()))

        If IsNothing(MBuildServer.ProjectInfo) Then
            Me.AddInfo(AddInfoTypeEnum.OptionInfo, MultiLangDll.StringExtensions.Mu(StringDecoder.ProjectInfoMissingText()))
            Me.GetProjectInfo()
        Else
            Me.AddInfo(AddInfoTypeEnum.OptionInfo, MultiLangDll.StringExtensions.Mu(StringDecoder.DecodeText86()))
            Me.StratResxBuild()
        End If

    End Sub


#End Region

End Class
