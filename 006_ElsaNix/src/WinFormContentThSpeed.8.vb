' Code-behind for a DevExpress form that drives a set of navigation pages for project tasks: it
' builds tiles, reacts to page changes and tile clicks, and turns progress callbacks into tile
' text and log lines. Pages are set up by name through StartFrameWorkInitial, while the task of
' the selected page is started by matching the page object against those held on VBase. Progress
' shows up in three ways: tile text through ProjectResxFileSyn_SetTileMentContent, a six-slot
' marquee panel driven by ProjectBuild_UpdateTablePanelState, and text lines through the
' *_VGetSoucesProjectAddinfo methods. Every handler catches its own exceptions and logs them
' through Mlog, so a failure leaves the UI as it was instead of ending the handler's caller.
imports DevExpress.Utils
imports DevExpress.Utils.Layout
imports DevExpress.XtraEditors
imports DevExpress.XtraGrid.Columns
imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
imports DevExpress.XtraBars.Navigation
imports DevExpress.XtraEditors.Controls
imports DevExpress.XtraGrid
imports DevExpress.XtraCharts
imports DevExpress.XtraGauges.Core.Model
imports DevExpress.XtraGauges.Win
imports DevExpress.XtraGauges.Win.Gauges.State
Imports DevExpress.XtraGauges.Base
imports DevExpress.XtraEditors.Repository
Imports MultiLangDll.StringExtensions
Imports SevenZip
Imports ElsaNix.BNServer
Imports ElsaNix.Qt.Config
Partial Public Class WinFormContentThSpeed
	Inherits DevExpress.XtraEditors.XtraForm

	Private Sub ProjectResoucesFileSyn_NavigationPageCustomColumnDisplayText(sender As Object, e As CustomColumnDisplayTextEventArgs)
		Try
			' Only the one configured column is rewritten; other columns keep their default text.
			If e.Column.FieldName = StringDecoder.CustomDisplayFieldName() Then
				' The row is taken from this table by e.ListSourceRowIndex, so the table's row
				' order must match the grid's data source order. If e.Value is Nothing, the
				' ToString call throws, the error is logged and the cell keeps its default text.
				Dim vt = VBase.ProjectResoucesFileSyn_InfoListGet(StringDecoder.DecodeString160())
				' The count plus its suffix is right-aligned to at least five characters. For
				' example, if that string is three characters long, two spaces are added on the
				' left; strings of five or more characters are left as they are.
				e.DisplayText = StringDecoder.CustomDisplayPrefix() + (vt.Rows(e.ListSourceRowIndex)(StringDecoder.InfoListCountColumn()).ToString() + StringDecoder.DecodeText087()).PadLeft(5, " "c) + StringDecoder.DecodedText156() + e.Value.ToString()
			End If
		Catch ex As Exception
			Mlog.WriteLog(StringDecoder.CustomDisplayTextLogKey(), ex, TextLog.ShowLogType.AllLog)
		End Try
	End Sub

	''' <summary>
	''' Each timer tick hands any pending text to the info log once and then clears it, so the same
	''' text is not added twice.
	''' </summary>
	Private Sub ProjectResxFileSyn_Tick(sender As Object, e As EventArgs)
		Try
			If Not String.IsNullOrWhiteSpace(ProjectResxFileSyn_VContent) Then
				ProjectResxFileSyn_VGetSoucesProjectAddinfo(ProjectResxFileSyn_VContent, True)
				ProjectResxFileSyn_VContent = String.Empty
			End If
		Catch ex As Exception
			Mlog.WriteLog(StringDecoder.DecodeText006(), ex, TextLog.ShowLogType.AllLog)
		End Try
	End Sub

	''' <summary>
	''' Builds a tile from the given size, tooltip and elements, and applies the shared skin before
	''' the elements go in. The elements are added in list order and the list itself is only read.
	''' The tag is a string array; ProjectResxFileSyn_ItemClick reads its first two entries. Returns
	''' Nothing on any error, so callers must check the result before adding it.
	''' </summary>
	Public Function FileSyn_CreateTile(ByVal Tooltip As String, ByVal VItemSize As TileItemSize, ByRef vTElment As List(Of TileItemElement), ByVal vTag() As String) As TileItem
		Try
			Dim _TileFileSaveContent = New TileItem
			_TileFileSaveContent.ItemSize = VItemSize
			_TileFileSaveContent.Tag = vTag
			Dim _TileFileSaveContentToopTip = New SuperToolTip()
			_TileFileSaveContentToopTip.Items.Add(Tooltip)
			_TileFileSaveContent.SuperTip = _TileFileSaveContentToopTip
			SkinCommon.WinFormSpeedTh_CreateTile(_TileFileSaveContent)
			Dim _TileFileSaveContentElement01 = New TileItemElement
			For Each _TileFileSaveContentElement In vTElment
				_TileFileSaveContent.Elements.Add(_TileFileSaveContentElement)
			Next
			Return _TileFileSaveContent
		Catch ex As Exception
			Mlog.WriteLog(StringDecoder.FileSynCreateTileLogKey(), ex, TextLog.ShowLogType.Normal)
			Return Nothing
		End Try
	End Function

	''' <summary>
	''' Runs the one-time setup for a page, chosen by the page's Name string. A name that matches
	''' none of the cases does nothing. FrameNextPageTranSelectedPageChanged, by contrast, compares
	''' page objects.
	''' </summary>
	Private Sub StartFrameWorkInitial(ByRef VFrame As DevExpress.XtraBars.Navigation.NavigationPage)
		Try
			Select Case VFrame.Name
				Case StringDecoder.FileSynPageName()
					FileSyn_NavigationPageInitial()
				Case StringDecoder.ProjectInfoPageName()
					ProjectInfo_NavigationPageInitial()
				Case StringDecoder.ProjectBuildPageName()
					ProjectBuild_NavigationPageInitial()
				Case StringDecoder.ProjectScanPageName()
					ProjectScan_NavigationPageInitial()
				Case StringDecoder.ProjectScanAspPageName()
					ProjectScanASP_NavigationPageInitial()
				Case StringDecoder.ProjectScanWpfPageName()
					ProjectScanWPF_NavigationPageInitial()
				Case StringDecoder.ReservedPageName()
				Case StringDecoder.ProjectBuildBPageName()
					ProjectBuildB_NavigationPageInitial()
				Case StringDecoder.ProjectResxFileSynPageName()
					ProjectResxFileSyn_NavigationPageInitial()
				Case StringDecoder.DecodeString185()
					ProjectResoucesBuild_NavigationPageInitial()
				Case StringDecoder.ProjectResoucesFileSynPageName()
					ProjectResoucesFileSyn_NavigationPageInitial()
			End Select
		Catch ex As Exception
			Mlog.WriteLog(StringDecoder.StartFrameWorkLogKey(), ex, TextLog.ShowLogType.Normal)
		End Try
	End Sub

	''' <summary>
	''' Starts the task of the page now selected in the frame. Pages are matched by object, so a
	''' page that is not one of VBase's starts nothing.
	''' </summary>
	Private Sub FrameNextPageTranSelectedPageChanged(ByVal VFrame As DevExpress.XtraBars.Navigation.NavigationFrame)
		Try
			Dim VPage = VFrame.SelectedPage
			' When nothing is selected, no page task is started.
			If VPage Is Nothing Then Exit Sub
			If VPage Is VBase.FileSyn_NavigationPage Then
				FileSyn_NavigationPage()
			ElseIf VPage Is VBase.ProjectInfo_NavigationPage Then
				ProjectInfo_NavigationPage()
			ElseIf VPage Is VBase.ProjectBuild_NavigationPage Then
				ProjectBuild_NavigationPage()
			ElseIf VPage Is VBase.ProjectScan_NavigationPage Then
				ProjectScan_NavigationPage()
			ElseIf VPage Is VBase.ProjectScanASP_NavigationPage Then
				ProjectScanASP_NavigationPage()
			ElseIf VPage Is VBase.ProjectScanWPF_NavigationPage Then
				ProjectScanWPF_NavigationPage()
			ElseIf VPage Is VBase.ProjectBuildB_NavigationPage Then
				ProjectBuildB_NavigationPage()
			ElseIf VPage Is VBase.ProjectResxFileSyn_NavigationPage Then
				ProjectResxFileSyn_NavigationPage()
			ElseIf VPage Is VBase.ProjectTh_NavigationPage Then
				ProjectTh_NavigationPage()
			ElseIf VPage Is VBase.ProjectResoucesBuild_NavigationPage Then
				ProjectResoucesBuild_NavigationPage()
			ElseIf VPage Is VBase.ProjectResoucesFileSyn_NavigationPage Then
				ProjectResoucesFileSyn_NavigationPage()
			End If
		Catch ex As Exception
			Mlog.WriteLog($"FrameNextPageTranSelectedPageChanged", ex, TextLog.ShowLogType.Normal)
		End Try
	End Sub

	Private Sub WinFormSpeedTh_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
		' Shows the form and pumps pending messages so it is painted before NextItemTaskShow runs
		' inside the load handler.
		Me.Show()
		Application.DoEvents()
		NextItemTaskShow()
		' The Th page is set up only when the configuration flag is on.
		If MConfig.FastTh_EnabledTh Then
			ProjectTh_NavigationPageInitial()
		End If
	End Sub

	''' <summary>
	''' The checks are separate Ifs rather than ElseIf, so each (Type, arga) pair is tested
	''' independently. Under type B, state B sets two tiles from argc and argb and adds a finished
	''' line followed by argc, while state C sets a single tile from argb. Under type A, only state
	''' C has an effect.
	''' </summary>
	Private Sub ProjectResxFileSyn_ResxSynProgressEvent(ByVal Type As String, ByVal arga As String, ByVal argb As String, ByVal argc As String, ByVal arge() As String)
		Try
			If Type = StringDecoder.ResxProgressTypeKeyA() AndAlso arga = StringDecoder.ResxProgressStateKeyC() Then
				ProjectResxFileSyn_SetTileMentContent(StringDecoder.DecodeText135(), argb)
			End If

			If Type = StringDecoder.ResxProgressTypeKeyB() AndAlso arga = StringDecoder.ResxProgressStateKeyB() Then
				ProjectResxFileSyn_SetTileMentContent(StringDecoder.ResxTileKeyA(), argc)
				ProjectResxFileSyn_SetTileMentContent(StringDecoder.ResxTileKeyB(), argb)
				ProjectResxFileSyn_VGetSoucesProjectAddinfo(StringDecoder.ResxSynFinishedText().Mu() + argc, True)
			End If

			If Type = StringDecoder.ResxProgressTypeKeyB() AndAlso arga = StringDecoder.ResxProgressStateKeyC() Then
				ProjectResxFileSyn_SetTileMentContent(StringDecoder.ResxTileKeyC(), argb)
			End If
		Catch ex As Exception
			Mlog.WriteLog(StringDecoder.ResxSynProgressLogKey(), ex, TextLog.ShowLogType.Normal)
		End Try
	End Sub

	''' <summary>
	''' Type selects which slot of the six-control panel to refresh. The code assumes at least six
	''' children, each a MarqueeProgressBarControl, in index order 0 to 5. If that does not hold,
	''' the cast or index throws and the error is logged. Types outside 0 to 5 change nothing.
	''' </summary>
	Private Sub ProjectBuild_UpdateTablePanelState(ByVal Type As Integer)
		Try
			Dim tp = VBase.ProjectBuild_TablePanel
			Select Case Type
				Case 0
					' Case 0 resets the whole panel: it shows and animates every bar, then gives
					' each slot its starting text and tooltip.
					For Each _Control As Control In tp.Controls
						_Control.Visible = True
						CType(_Control, MarqueeProgressBarControl).Properties.Stopped = False
					Next
					CType(tp.Controls(0), MarqueeProgressBarControl).Properties.DisplayFormat.FormatString = Now.ToString(StringDecoder.BuildPanelFormat0().Mu())
					CType(tp.Controls(1), MarqueeProgressBarControl).Properties.DisplayFormat.FormatString = Now.ToString(StringDecoder.BuildPanelFormat1().Mu())
					CType(tp.Controls(2), MarqueeProgressBarControl).Properties.DisplayFormat.FormatString = Now.ToString(StringDecoder.BuildPanelFormat2().Mu())
					CType(tp.Controls(3), MarqueeProgressBarControl).Properties.DisplayFormat.FormatString = Now.ToString(StringDecoder.BuildPanelFormat3().Mu())
					CType(tp.Controls(4), MarqueeProgressBarControl).Properties.DisplayFormat.FormatString = Now.ToString(StringDecoder.BuildPanelFormat4().Mu())
					CType(tp.Controls(5), MarqueeProgressBarControl).Properties.DisplayFormat.FormatString = StringDecoder.BuildPanelText5().Mu()
					CType(tp.Controls(0), MarqueeProgressBarControl).ToolTip = StringDecoder.BuildPanelTip0().Mu()
					CType(tp.Controls(1), MarqueeProgressBarControl).ToolTip = StringDecoder.BuildPanelTip1().Mu()
					CType(tp.Controls(2), MarqueeProgressBarControl).ToolTip = StringDecoder.BuildPanelTip2().Mu()
					CType(tp.Controls(3), MarqueeProgressBarControl).ToolTip = StringDecoder.BuildPanelTip3().Mu()
					CType(tp.Controls(4), MarqueeProgressBarControl).ToolTip = StringDecoder.BuildPanelTip4().Mu()
					CType(tp.Controls(5), MarqueeProgressBarControl).ToolTip = StringDecoder.BuildPanelTip5().Mu()
				Case 1
					' The current count is appended to the format before Now.ToString runs, so it
					' becomes part of the displayed text.
					CType(tp.Controls(1), MarqueeProgressBarControl).Properties.DisplayFormat.FormatString = Now.ToString(StringDecoder.DecodeString156().Mu() + VBase.ProjectBuild_InfoCount.ToString())
				Case 2
					CType(tp.Controls(2), MarqueeProgressBarControl).Properties.DisplayFormat.FormatString = Now.ToString(StringDecoder.BuildErrorCountFormat().Mu() + VBase.ProjectBuild_InfoErrorCount.ToString())
				Case 3
					CType(tp.Controls(3), MarqueeProgressBarControl).Properties.DisplayFormat.FormatString = Now.ToString(StringDecoder.BuildPanelFormat3Update().Mu())
				Case 4
					' Elapsed time is formatted as two-digit hours, minutes and seconds. For
					' example, 1 h 5 min 3 s gives 01, 05 and 03 joined by the separator. Hours is
					' the 0 to 23 part of the TimeSpan, so whole days do not appear.
					Dim _ts = Now - VBase.ProjectBuild_StartDate
					CType(tp.Controls(4), MarqueeProgressBarControl).Properties.DisplayFormat.FormatString = StringDecoder.DecodeString041().Mu() + _ts.Hours.ToString().PadLeft(2, "0"c) + StringDecoder.TimeSeparator() + _ts.Minutes.ToString().PadLeft(2, "0"c) + StringDecoder.TimeSeparator() + _ts.Seconds.ToString().PadLeft(2, "0"c)
				Case 5
					' Case 5 ends the run: it stops every bar's animation, gives each bar the same
					' margin and colour, and sets the final text on slot 5.
					For Each _Control As MarqueeProgressBarControl In tp.Controls
						_Control.Margin = New System.Windows.Forms.Padding(2)
						_Control.BackColor = Color.FromArgb(148, 118, 204)
						_Control.Properties.Stopped = True
						_Control.Visible = True
					Next
					CType(tp.Controls(5), MarqueeProgressBarControl).Properties.DisplayFormat.FormatString = Now.ToString(StringDecoder.BuildPanelFormat5Done().Mu())
			End Select
		Catch ex As Exception
			Mlog.WriteLog(StringDecoder.UpdateTablePanelLogKey(), ex, TextLog.ShowLogType.Normal)
		End Try
	End Sub

	''' <summary>
	''' Same construction as FileSyn_CreateTile, except that the tag is a single string.
	''' ProjectResxFileSyn_ItemClick casts tags to String(), so a tile built here would make that
	''' cast throw, and the error would be logged.
	''' </summary>
	Public Function ProjectResoucesBuild_CreateTile(ByVal Tooltip As String, ByVal VItemSize As TileItemSize, ByRef vTElment As List(Of TileItemElement), ByVal vTag As String) As TileItem
		Try
			Dim _TileFileSaveContent = New TileItem
			_TileFileSaveContent.ItemSize = VItemSize
			_TileFileSaveContent.Tag = vTag
			Dim _TileFileSaveContentToopTip = New SuperToolTip()
			_TileFileSaveContentToopTip.Items.Add(Tooltip)
			_TileFileSaveContent.SuperTip = _TileFileSaveContentToopTip
			SkinCommon.WinFormSpeedTh_CreateTile(_TileFileSaveContent)
			Dim _TileFileSaveContentElement01 = New TileItemElement
			For Each _TileFileSaveContentElement In vTElment
				_TileFileSaveContent.Elements.Add(_TileFileSaveContentElement)
			Next
			Return _TileFileSaveContent
		Catch ex As Exception
			Mlog.WriteLog(StringDecoder.ResoucesBuildCreateTileLogKey(), ex, TextLog.ShowLogType.Normal)
			Return Nothing
		End Try
	End Function

	Private Sub ProjectInfo_NavigationPage()
		Try
			ProjectInfo_VGetSoucesProjectAddinfo(StringDecoder.ProjectInfoStartText().Mu(), True)
			' A fresh info object replaces the previous one before the task starts, so results
			' from an earlier run are not mixed in.
			VBase.ProjectInfo_ProjectConfigInfo = New BaseProjectInfo
			Dim _WorkConfig = New NetConfig.WorkConfigItem
			With _WorkConfig
				.Mode = NetConfig.WorkConfigMode.ProjectInfo
				.BaseProjectFilePath = MConfig.GetNewTragetProjectFilePath()
			End With
			' The callback is assigned before the task starts so that events raised from the start
			' of the task reach this form. Assigning replaces any delegate set earlier.
			MBuildServer.InfoEvent = New ElsaNix.BNServer.BuildServer.InofEventDelegate(AddressOf VGetSoucesProjectInfoOpertionInofEvent)
			TaskCommon.StartGetProjectInfo()
		Catch ex As Exception
			Mlog.WriteLog(StringDecoder.ProjectInfoLogKey(), ex, TextLog.ShowLogType.Normal)
			' On failure the error is both logged and shown to the user in a message box.
			MessageBoxHelper.Show_(StringDecoder.ProjectInfoErrorText().Mu(), MsgBoxStyle.OkOnly, String.Empty, Nothing)
		End Try
	End Sub

	Private Sub ProjectResxFileSyn_ItemClick(sender As Object, e As DevExpress.XtraEditors.TileItemEventArgs)
		Try
			' Expects a String() tag with at least two entries: entry 0 marks the speed-mode tile
			' and entry 1 is its base label.
			Dim FTag = CType(e.Item.Tag, String())
			If FTag(0) = StringDecoder.SpeedModeTag() Then
				' Cycles the mode 1 to 2 to 3 and back to 1. Any value other than 1 or 2, such as
				' 0, goes to 1. The speed-mode timer runs only in mode 2. The tile's first element
				' is relabelled with the base label plus the new mode's suffix.
				If VBase.ProjectResxFileSyn_SpeedMode = 1 Then
					VBase.ProjectResxFileSyn_SpeedMode = 2
					VBase.ProjectResxFileSyn_SpeedModeTimer.Enabled = True
					e.Item.Elements(0).Text = FTag(1) + StringDecoder.SpeedModeSuffix2().Mu()
					ProjectResxFileSyn_VGetSoucesProjectAddinfo(StringDecoder.DecodeText83().Mu(), True)
				ElseIf VBase.ProjectResxFileSyn_SpeedMode = 2 Then
					VBase.ProjectResxFileSyn_SpeedMode = 3
					VBase.ProjectResxFileSyn_SpeedModeTimer.Enabled = False
					e.Item.Elements(0).Text = FTag(1) + StringDecoder.SpeedModeSuffix3().Mu()
					ProjectResxFileSyn_VGetSoucesProjectAddinfo(StringDecoder.SpeedModeText3().Mu(), True)
				Else
					VBase.ProjectResxFileSyn_SpeedMode = 1
					VBase.ProjectResxFileSyn_SpeedModeTimer.Enabled = False
					e.Item.Elements(0).Text = FTag(1) + StringDecoder.SpeedModeSuffix1().Mu()
					ProjectResxFileSyn_VGetSoucesProjectAddinfo(StringDecoder.SpeedModeText1().Mu(), True)
				End If
			End If
		Catch ex As Exception
			Mlog.WriteLog(StringDecoder.DecodedText166(), ex, TextLog.ShowLogType.Normal)
		End Try
	End Sub

	Private Sub ProjectInfo_SucceedComleteSet()
		Try
			' The selection colours are forced only for skin index 0; other skins keep their own
			' look. BackColor and BackColor2 are given the same colour, so the highlight is a flat
			' fill.
			If MSkinIndex = 0 Then
				With CType(VBase.ProjectInfo_GridControl.MainView, GridView)
					.Appearance.SelectedRow.ForeColor = Color.White
					.Appearance.FocusedCell.ForeColor = Color.White
					.Appearance.FocusedRow.ForeColor = Color.White
					Dim DfColor = Color.FromArgb(136, 88, 226)
					.Appearance.SelectedRow.BackColor = DfColor
					.Appearance.SelectedRow.BackColor2 = DfColor
					.Appearance.FocusedCell.BackColor = DfColor
					.Appearance.FocusedCell.BackColor2 = DfColor
					.Appearance.FocusedRow.BackColor = DfColor
					.Appearance.FocusedRow.BackColor2 = DfColor
				End With
			End If
			' The completion line is logged whatever the skin.
			ProjectInfo_VGetSoucesProjectAddinfo(StringDecoder.ProjectInfoCompleteText().Mu(), True)
		Catch ex As Exception
			Mlog.WriteLog(StringDecoder.DecodedText036(), ex, TextLog.ShowLogType.Normal)
		End Try
	End Sub

End Class
