' Runs a staged resource synchronization and shows its output in two grids: one collects errors
' from every stage, the other shows the messages of the list box entry that is selected. Each list
' box entry holds its own message list, and a new entry is added whenever a stage or file starts.
' Loading the form calls MfunStart, which resets the controls, registers InfoEvent as the
' MBuildServer callback and starts the project-info task. InfoEvent sends each message to AddInfo
' or AddErrorInfo by its InfoType. On each Exit message it uses VCurrentTask and
' MConfig.ResoucesSynType to start the next stage, ending with a ResxFileSyn whose progress goes
' to ResxSynProgressEvent.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Drawing
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraGauges.Base
Imports DevExpress.XtraGauges.Core.Base
Imports DevExpress.XtraGauges.Core.Model
Imports DevExpress.XtraGauges.Core.Primitive
Imports DevExpress.XtraGauges.Win.Base
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting
Imports MultiLangDll
Imports NetConfig

Public Class WinFormSynResuces
    ''' <summary>
    ''' Set True by MfunStart and cleared on NoRun or when the final stage ends. While False,
    ''' InfoEvent drops every message and FormClosing leaves MBuildServer alone.
    ''' </summary>
    Public VIsRun As Boolean = False
    ''' <summary>
    ''' Raised by ResxSynProgressEvent when a positive count arrives. FormClosed starts ThCharCount
    ''' only if this flag and MConfig.Count_ResxSyn are both true.
    ''' </summary>
    Public VIsSynCount As Boolean = False
    ''' <summary>
    ''' Stage marker that InfoEvent matches on Exit to pick the next stage. It starts at the same
    ''' value MfunStart resets it to.
    ''' </summary>
    Public VCurrentTask As String = StringDecoder.DecodeText158
    ''' <summary>
    ''' Backing list of GridControl1. It is never replaced, so errors from all stages stay together.
    ''' </summary>
    Private VCurrentErrorList As New List(Of VOptionInfoInfo_)
    ''' <summary>
    ''' Messages of the current stage or file. ListAdd stores this reference in its entry, so it is
    ''' replaced rather than cleared, which keeps earlier entries' messages intact.
    ''' </summary>
    Private VCurrentList As List(Of VOptionInfoInfo_) = Nothing
    ''' <summary>
    ''' Editor for GridView2's message column. Its image changes when the resx stage starts.
    ''' </summary>
    Private VRepLabel As New Repository.RepositoryItemHypertextLabel
    Sub New()
        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        Me.Size = MBaseFrom.Size
    End Sub
    ''' <summary>
    ''' The form is shown and pumped before VIsRun becomes True and before the callback is
    ''' registered, so messages arriving earlier are ignored.
    ''' </summary>
    Public Sub MfunStart()
        Try
            ArcScaleRangeBarComponent1.Value = 0.0
            LabelComponent1.Text = StringDecoder._289
            ListBoxControl1.Items.Clear()
            ProgressBarControl1.Properties.Maximum = 100
            ProgressBarControl1.Properties.Minimum = 0
            ' The bar sits full at 100 until a file start in ResxSynProgressEvent sets the real
            ' maximum and resets the position.
            ProgressBarControl1.Position = 100
            ProgressBarControl1.Properties.PercentView = True
            ProgressBarControl1.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
            ProgressBarControl1.Properties.DisplayFormat.FormatString = (StringDecoder._3295).Mu
            GridControl1.DataSource = VCurrentErrorList
            ' This editor goes only to GridView1's column, so later image changes to the field
            ' editor affect only the message grid.
            Dim VRepLabel As New Repository.RepositoryItemHypertextLabel()
            VRepLabel.ContextImageOptions.Image = My.Resources.index_16x16
            GridView1.Columns(StringDecoder._2576).ColumnEdit = VRepLabel
            PanelControl1.Visible = False
            PanelControl3.Visible = False
            Me.Show()
            Application.DoEvents()
            VIsRun = True
            VCurrentTask = StringDecoder.DecodeText158
            ' A fresh list is created before ListAdd so the first entry owns its own messages.
            VCurrentList = New List(Of VOptionInfoInfo_)
            ListAdd((StringDecoder._1634).Mu)
            ' The handler is registered before the task starts so its first messages can arrive.
            MBuildServer.InfoEvent = AddressOf InfoEvent
            TaskCommon.StartGetProjectInfo()
        Catch ex As Exception
            Mlog.WriteLog(StringDecoder._3296, ex, Qt.Config.TextLog.ShowLogType.Normal)
        End Try
    End Sub
    ''' <summary>
    ''' Shows the selected entry's messages in GridControl2. A negative index means nothing is
    ''' selected, for example after Items.Clear.
    ''' </summary>
    Private Sub ListBoxControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBoxControl1.SelectedIndexChanged
        If ListBoxControl1.SelectedIndex < 0 Then
            Return
        End If
        Try
            GridView1.RefreshData()
            ' Every item is a VListInfo because ListAdd is the only code that adds items. Failures
            ' are ignored here.
            GridControl2.DataSource = CType(ListBoxControl1.SelectedItem, VListInfo).VCurrentList
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Wraps the current VCurrentList reference in a new entry and selects it. Setting the
    ''' selection raises SelectedIndexChanged, which switches GridControl2 to that list. With two
    ''' entries, Count becomes 3 and TopIndex and SelectedIndex both become 2.
    ''' </summary>
    Public Sub ListAdd(FileName As String)
        Dim VItem As New VListInfo
        VItem.FileName = FileName
        VItem.VCurrentList = VCurrentList
        ListBoxControl1.Items.Add(VItem)

        ListBoxControl1.TopIndex = ListBoxControl1.Items.Count - 1
        ListBoxControl1.SelectedIndex = ListBoxControl1.Items.Count - 1

    End Sub
    Private Sub CheckEdit1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckEdit1.CheckedChanged
        ' The setting is saved at once. While checked, AddInfo skips refresh and auto-scroll, and
        ' so does AddErrorInfo once PanelControl1 is visible.
        MConfig.Resx_IsNoMuInfo = CheckEdit1.Checked
        MConfig.SaveConfig()
    End Sub
    ''' <summary>
    ''' The grid is found through the menu's SourceControl, so one menu serves both grids. Only the
    ''' message cell of the first selected row is copied.
    ''' </summary>
    Private Sub 复制信息ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 复制信息ToolStripMenuItem.Click
        Try
            Dim VMenuItem = DirectCast(sender, ToolStripMenuItem)
            Dim VContextMenuStrip = DirectCast(VMenuItem.Owner, ContextMenuStrip)
            Dim VGridContrl = DirectCast(VContextMenuStrip.SourceControl, GridControl)
            Dim VGridView = DirectCast(VGridContrl.DefaultView, GridView)
            If VGridView.SelectedRowsCount > 0 Then
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetText(CStr(VGridView.GetRowCellValue(VGridView.GetSelectedRows.First, StringDecoder._2576)))
            End If
        Catch ex As Exception
            Mlog.WriteLog(StringDecoder._3307, ex, Qt.Config.TextLog.ShowLogType.Normal)
        End Try
    End Sub
    ''' <summary>
    ''' The file name goes into the template's second element, so the template needs at least two
    ''' elements.
    ''' </summary>
    Private Sub ListBoxControl1_CustomItemTemplate(sender As Object, e As CustomItemTemplateEventArgs) Handles ListBoxControl1.CustomItemTemplate
        e.Template.Elements(1).Text = DirectCast(e.Item, VListInfo).FileName
    End Sub
    ''' <summary>
    ''' Exports the grid that opened the menu to XLS. The default file name is the current time
    ''' formatted, and Cancel does nothing.
    ''' </summary>
    Private Sub 导出XLSToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 导出XLSToolStripMenuItem.Click
        Try
            Dim VMenuItem = DirectCast(sender, ToolStripMenuItem)
            Dim VContextMenuStrip = DirectCast(VMenuItem.Owner, ContextMenuStrip)
            Dim VGridContrl = DirectCast(VContextMenuStrip.SourceControl, GridControl)
            Dim VGridView = DirectCast(VGridContrl.DefaultView, GridView)
            Dim SaveFileDialog1 As New SaveFileDialog
            SaveFileDialog1.Filter = (StringDecoder._1306).Mu & StringDecoder.DecodeText195
            SaveFileDialog1.FileName = Now.ToString(StringDecoder.DecodedText183)
            If SaveFileDialog1.ShowDialog = DialogResult.OK Then
                Dim VXlsOption As New XlsExportOptions()
                VGridView.ExportToXls(SaveFileDialog1.FileName, VXlsOption)
            End If
        Catch ex As Exception
            Mlog.WriteLog(StringDecoder._3306, ex, Qt.Config.TextLog.ShowLogType.Normal)
            MessageBoxHelper.Show_((StringDecoder._1309).Mu, MsgBoxStyle.OkOnly, String.Empty, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Progress callback for ResxFileSyn. Type and then arga choose the action, argb carries
    ''' numbers and argc carries text. For example, a file start with argb "40" sets the maximum to
    ''' 40 and the position to 0, and a later report of "10" shows 25%.
    ''' </summary>
    Private Sub ResxSynProgressEvent(ByVal Type As String, arga As String,
                                     argb As String, argc As String,
                                     arge() As String)
        If Type = StringDecoder._1850 Then
            If arga = StringDecoder._391 Then
                ' Once PanelControl1 is visible, AddErrorInfo no longer refreshes on its own and
                ' depends on CheckEdit1.
                PanelControl1.Visible = True
                PanelControl3.Visible = True
                Application.DoEvents()
            End If
            If arga = StringDecoder._1854 Then
            End If
            If arga = StringDecoder._1874 Then
                LabelComponent1.Text = argc
                ' CLng throws on non-numeric argb, and this method has no handler for that.
                ArcScaleRangeBarComponent1.AnchorValue = CLng(argb)
            End If

        End If
        If Type = StringDecoder._1857 Then
            If arga = StringDecoder._1854 Then
                VCurrentList = New List(Of VOptionInfoInfo_)
                ' Each file start gets its own list box entry and message list, and the new entry
                ' becomes the selection.
                ListAdd(argc)
                GridControl2.DataSource = VCurrentList
                ProgressBarControl1.Properties.Maximum = CLng(argb)
                ProgressBarControl1.Position = 0
                ProgressBarControl1.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
                ' The display format adds argc after a fixed prefix, so the bar text names the
                ' current item.
                ProgressBarControl1.Properties.DisplayFormat.FormatString = (StringDecoder.DecodeString173).Mu & argc

            End If
            If arga = StringDecoder._1874 Then
                ProgressBarControl1.Position = CLng(argb)
            End If
        End If
        If Type = StringDecoder._1850 Then
            If arga = StringDecoder._1884 Then
                Try
                    ' A negative or non-numeric argb makes CULng throw, the empty Catch absorbs
                    ' it, and the flag keeps its old value.
                    If CULng(argb) > 0 Then
                        VIsSynCount = True
                    End If
                Catch ex As Exception
                End Try
            End If
        End If
    End Sub
    ''' <summary>
    ''' Resetting the check box saves the config through CheckedChanged only if the value actually
    ''' changes.
    ''' </summary>
    Private Sub ResSyn_Load(sender As Object, e As EventArgs) Handles Me.Load
        CheckEdit1.Checked = False
        MSystemConfig.RunAllRunInfo = True
        MfunStart()
    End Sub
    ''' <summary>
    ''' Drops content that is blank, or blank once a fixed substring is removed. Otherwise it
    ''' appends the content to the current list, creating that list and its editor if none exists
    ''' yet.
    ''' </summary>
    Public Sub AddInfo(ByVal VContent As String)
        If String.IsNullOrWhiteSpace(VContent) OrElse
           String.IsNullOrWhiteSpace(VContent.Replace(StringDecoder._309, String.Empty)) Then
            Return
        End If
        Try
            If IsNothing(VCurrentList) Then
                VCurrentList = New List(Of VOptionInfoInfo_)
                GridControl2.DataSource = VCurrentList

                VRepLabel.ContextImageOptions.Image = My.Resources.productcomparisons_16x16
                GridView2.Columns(StringDecoder._2576).ColumnEdit = VRepLabel
            End If
            VCurrentList.Add(New VOptionInfoInfo_(VContent))
            If Not CheckEdit1.Checked Then
                GridView2.RefreshData()
                ' Scrolls to and focuses the newest row so the latest message stays in view.
                GridView2.TopRowIndex = GridView2.RowCount - 1
                GridView2.FocusedRowHandle = GridView2.RowCount - 1
            End If
        Catch ex As Exception
            Mlog.WriteLog(StringDecoder._3304, ex, Qt.Config.TextLog.ShowLogType.Normal)
        End Try
    End Sub

    ''' <summary>
    ''' Closes MBuildServer only while a run is in progress. Errors are logged so the form can still
    ''' close.
    ''' </summary>
    Private Sub WinFormSynResuces_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            If VIsRun Then
                MBuildServer.Close()
            End If
        Catch ex As Exception
            Mlog.WriteLog(StringDecoder.DecodeText165, ex, Qt.Config.TextLog.ShowLogType.Normal)
        End Try

    End Sub
    Private Sub WinFormSynResuces_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        If MConfig.Count_ResxSyn And VIsSynCount Then
            ThCharCount.StartCount()
        End If
    End Sub
    ''' <summary>
    ''' Row type for both grids. VContetn holds the message text.
    ''' </summary>
    Public Class VOptionInfoInfo_
        Public Property VContetn As String = String.Empty
        Public Sub New(Vinfo As String)
            VContetn = Vinfo
        End Sub

    End Class

    '管理ListBox列表
    Public Class VListInfo
        Public FileName As String = String.Empty
        Public VCurrentList As List(Of VOptionInfoInfo_)
    End Class
    ''' <summary>
    ''' List box whose view info never shows a vertical scroll bar.
    ''' </summary>
    Public Class MyListBoxControl : Inherits ListBoxControl
        Protected Overrides Function CreateViewInfo() As BaseStyleControlViewInfo
            Dim VInfo = MyBase.CreateViewInfo()
            Return New MyBaseListBoxViewInfo(Me)
        End Function
    End Class
    Public Class MyBaseListBoxViewInfo : Inherits BaseListBoxViewInfo
        Public Sub New(ByVal owner As BaseListBoxControl)
            MyBase.New(owner)
        End Sub
        ''' <summary>
        ''' Returning False hides the bar whatever the item count. ListAdd's TopIndex keeps the
        ''' newest entry visible.
        ''' </summary>
        Protected Overrides Function CalcVScrollVisibility(ByVal bounds As Rectangle) As Boolean
            Return False
        End Function
    End Class

    ''' <summary>
    ''' Text export of the grid that opened the menu, written as UTF-8 with a fixed separator.
    ''' </summary>
    Private Sub 导出TxtToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 导出TxtToolStripMenuItem.Click

        Try
            Dim VMenuItem = DirectCast(sender, ToolStripMenuItem)
            Dim VContextMenuStrip = DirectCast(VMenuItem.Owner, ContextMenuStrip)
            Dim VGridContrl = DirectCast(VContextMenuStrip.SourceControl, GridControl)
            Dim VGridView = DirectCast(VGridContrl.DefaultView, GridView)
            Dim SaveFileDialog1 As New SaveFileDialog
            SaveFileDialog1.Filter = (StringDecoder._1300).Mu & StringDecoder._1301
            SaveFileDialog1.FileName = Now.ToString(StringDecoder.DecodedText183)
            If SaveFileDialog1.ShowDialog = DialogResult.OK Then
                Dim VOption As New TextExportOptions
                VOption.Encoding = System.Text.Encoding.UTF8
                VOption.Separator = StringDecoder._1303
                VGridView.ExportToText(SaveFileDialog1.FileName, VOption)
            End If
        Catch ex As Exception
            Mlog.WriteLog(StringDecoder._3305, ex, Qt.Config.TextLog.ShowLogType.Normal)
            MessageBoxHelper.Show_((StringDecoder._1309).Mu, MsgBoxStyle.OkOnly, String.Empty, Me)
        End Try

    End Sub
    ''' <summary>
    ''' Shared callback for MBuildServer, the next-stage tasks and each ResxFileSyn. Nothing is done
    ''' while VIsRun is False.
    ''' </summary>
    Private Sub InfoEvent(OpertionToke As InfoType, Vkey As String, Vvalue As String, Attr As String,
                                 vOther() As String)
        If Not VIsRun Then
            Return
        End If
        Select Case OpertionToke
            Case InfoType.Normal
                AddInfo(Vkey)
            Case InfoType.MZero
                AddInfo(Vkey)
            ' In the first stage, both listed keys and all other keys fall through without action.
            Case InfoType.ProgFreeState
                Select Case VCurrentTask
                    Case StringDecoder.DecodeText158
                        Select Case Vkey
                            Case StringDecoder._2026
                            Case StringDecoder._2027
                            Case Else
                                Exit Select
                        End Select
                        Exit Select
                    Case Else
                End Select
                Exit Select
            Case InfoType.Err
                AddErrorInfo(Vkey)
                Exit Select
            ' Stops the handling of later messages and records the error. The message box here has
            ' no owner.
            Case InfoType.NoRun
                VIsRun = False
                AddErrorInfo(Vkey)
                MessageBoxHelper.Show_((StringDecoder._3297).Mu, MsgBoxStyle.OkOnly, String.Empty, Nothing)
            ' Stage chain on Exit. VS2010/VS2017 go from the first stage to the DLL scan, then to
            ' resx sync, then to a final prompt. RICH2017 skips the scan. Other modes start
            ' nothing after the first stage.
            Case InfoType.Exit
                AddInfo(Vkey)
                Select Case VCurrentTask
                    Case StringDecoder.DecodeText158
                        If MConfig.ResoucesSynType = ResoucesSynMode_.VS2010 Or
                            MConfig.ResoucesSynType = ResoucesSynMode_.VS2017 Then
                            VCurrentTask = StringDecoder.DecodeText045
                            TaskCommon.StartScanDllCodeToResxFile()
                        ElseIf MConfig.ResoucesSynType = ResoucesSynMode_.RICH2017 Then
                            VCurrentTask = StringDecoder._3299
                            VRepLabel.ContextImageOptions.Image = My.Resources.richtext_16x16
                            VRepLabel.ContextImageOptions.Image = My.Resources.contentautoarrange_16x16
                            CheckEdit1.Checked = MConfig.Resx_IsNoMuInfo
                            Dim VC = New BaseTask.ResxFileSyn
                            ' The new ResxFileSyn reports back here, so its Exit reaches the last
                            ' case.
                            VC.InfoEvent = AddressOf InfoEvent
                            VC.ProgressEvent = AddressOf ResxSynProgressEvent
                            Application.DoEvents()
                            VC.StartSynResxFile()
                        End If
                    Case StringDecoder.DecodeText045
                        If MConfig.ResoucesSynType = ResoucesSynMode_.VS2010 Or
                            MConfig.ResoucesSynType = ResoucesSynMode_.VS2017 Then
                            VCurrentTask = StringDecoder._3299
                            VRepLabel.ContextImageOptions.Image = My.Resources.richtext_16x16
                            VRepLabel.ContextImageOptions.Image = My.Resources.contentautoarrange_16x16
                            CheckEdit1.Checked = MConfig.Resx_IsNoMuInfo
                            Dim VC = New BaseTask.ResxFileSyn
                            VC.InfoEvent = AddressOf InfoEvent
                            VC.ProgressEvent = AddressOf ResxSynProgressEvent
                            Application.DoEvents()
                            VC.StartSynResxFile()

                        Else
                            VIsRun = False
                            ' Answering No leaves the form open with VIsRun False, so further
                            ' messages are ignored.
                            If MessageBoxHelper.Show_((StringDecoder._3300).Mu, MsgBoxStyle.YesNo, String.Empty, Me) = DialogResult.Yes Then
                                Me.Close()
                            End If
                        End If

                    Case StringDecoder._3299
                        VIsRun = False
                        If MessageBoxHelper.Show_((StringDecoder._3300).Mu, MsgBoxStyle.YesNo, String.Empty, Me) = DialogResult.Yes Then
                            Me.Close()
                        End If
                End Select
        End Select
        ' Pumps the UI after every message so the grids repaint during long tasks.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Appends to the shared error list, then refreshes GridView1 and scrolls to the last row when
    ''' PanelControl1 is hidden or CheckEdit1 is unchecked.
    ''' </summary>
    Public Sub AddErrorInfo(ByVal VContent As String)
        Try

            VCurrentErrorList.Add(New VOptionInfoInfo_(VContent))
            If Not PanelControl1.Visible Then
                GridView1.RefreshData()
                GridView1.TopRowIndex = GridView1.RowCount - 1
                GridView1.FocusedRowHandle = GridView1.RowCount - 1
            End If
            If Not CheckEdit1.Checked Then
                GridView1.RefreshData()
                GridView1.TopRowIndex = GridView1.RowCount - 1
                GridView1.FocusedRowHandle = GridView1.RowCount - 1
            End If
        Catch ex As Exception
            Mlog.WriteLog(StringDecoder._3303, ex, Qt.Config.TextLog.ShowLogType.Normal)
        End Try
    End Sub
End Class
