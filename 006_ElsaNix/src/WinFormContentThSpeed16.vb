' Updates and builds tiles for the form's progress views, and declares the control references and
' per-page DataTable lookups that the form's code reads. FileSyn_UpdateTablePanelState rewrites
' tile captions chosen by a numeric code, reading counters and the start time from VBase. A
' System.Timers callback runs off the UI thread. It compares a pair stamped with a second against
' the previous second, and on a match it passes the stored value to a UI update through Invoke.
' ProjectInfo_CreateTile assembles a tile from a tooltip, size, tag and element list. The nested
' WinFormSpeedThBase holds the per-page control references and case-insensitive table lookups.
Imports DevExpress.XtraEditors
Imports MultiLangDll

Partial Public Class WinFormContentThSpeed
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Type picks what changes. 0 writes the starting captions of all seven tiles, and each other
    ''' handled code rewrites one or three tiles with a prefix plus a live value. VVableA and
    ''' VVableB are read only by case 1.
    ''' </summary>
    Private Sub FileSyn_UpdateTablePanelState(Type As Integer, Optional VVableA As Integer = 0, Optional VVableB As Integer = 0)
        Try
            ' Every case uses group 0 with fixed item indexes 0 to 6. A tile bar with fewer items
            ' raises an exception, which the Catch below logs.
            Dim vTile As DevExpress.XtraBars.Navigation.TileBar = VBase.FileSyn_TileBar

            Select Case Type
                Case 0
                    Dim vMultiStr As String() = {StringDecoder._3001().Mu(), StringDecoder._3002().Mu(), StringDecoder._3003().Mu(), StringDecoder._3004().Mu(), StringDecoder._3005().Mu(), StringDecoder._3006().Mu(), StringDecoder._3042().Mu()}
                    Dim vMultiToolTip As String() = {StringDecoder._3008().Mu(), StringDecoder.DecodeString097().Mu(), StringDecoder._3010().Mu(), StringDecoder.DecodeString097().Mu(), StringDecoder.DecodeText083().Mu(), StringDecoder._3012().Mu(), StringDecoder.DecodeString097().Mu()}
                    Dim vElementText As String() = {StringDecoder._3013().Mu(), StringDecoder._3014().Mu(), StringDecoder._3015().Mu(), StringDecoder._3016().Mu(), StringDecoder.DecodeString200().Mu(), StringDecoder._3018().Mu(), StringDecoder._3043().Mu()}

                    vTile.Groups(0).Items.Item(0).Elements(0).Text = StringDecoder._3001().Mu()
                    vTile.Groups(0).Items.Item(1).Elements(0).Text = StringDecoder._3002().Mu()
                    vTile.Groups(0).Items.Item(2).Elements(0).Text = StringDecoder._3003().Mu()
                    vTile.Groups(0).Items.Item(3).Elements(0).Text = StringDecoder._3004().Mu()
                    vTile.Groups(0).Items.Item(4).Elements(0).Text = StringDecoder._3005().Mu()
                    vTile.Groups(0).Items.Item(5).Elements(0).Text = StringDecoder._3006().Mu()
                    vTile.Groups(0).Items.Item(6).Elements(0).Text = StringDecoder._3007().Mu()

                    ' Control index 5 must be a MarqueeProgressBarControl. Any other control type
                    ' throws InvalidCastException, which is logged rather than raised.
                    DirectCast(vTile.Controls.Item(5), DevExpress.XtraEditors.MarqueeProgressBarControl).ToolTip = StringDecoder._3044().Mu()

                Case 1
                    ' Item 2 shows VVableB minus VVableA: A = 3 and B = 10 display 7. Item 3 shows
                    ' both values joined by a separator.
                    vTile.Groups(0).Items.Item(1).Elements(0).Text = StringDecoder.DecodeString097().Mu() & VVableA.ToString
                    vTile.Groups(0).Items.Item(2).Elements(0).Text = StringDecoder._3010().Mu() & (VVableB - VVableA).ToString
                    vTile.Groups(0).Items.Item(3).Elements(0).Text = StringDecoder.DecodeString097().Mu() & VVableA.ToString & StringDecoder._395() & VVableB.ToString

                Case 2
                    vTile.Groups(0).Items.Item(4).Elements(0).Text = StringDecoder.DecodeText083().Mu() & VBase.FileSyn_SucceedFileCount.ToString
                ' No case handles 3, so 3, negative values and values above 6 leave every tile
                ' unchanged.
                Case 4
                    vTile.Groups(0).Items.Item(5).Elements(0).Text = StringDecoder._3012().Mu() & VBase.FileSyn_FailFileCount.ToString
                Case 5
                    ' Hours is only the hour component and drops whole days. A run of 1 day 2 h 5
                    ' min 9 s displays 02, 05, 09, each padded to two digits.
                    Dim vTimeSpan = Now - VBase.FileSyn_StartDate

                    vTile.Groups(0).Items.Item(6).Elements(0).Text = StringDecoder.DecodeString041().Mu() & vTimeSpan.Hours.ToString.PadLeft(2, "0") & StringDecoder._299() & vTimeSpan.Minutes.ToString.PadLeft(2, "0") & StringDecoder._299() & vTimeSpan.Seconds.ToString.PadLeft(2, "0")
                Case 6
                    vTile.Groups(0).Items.Item(0).Elements(0).Text = StringDecoder._3008().Mu() & VBase.FileSyn_StartDate.ToString(StringDecoder._1359())
            End Select

        Catch ex As Exception
            ' Failures are logged and not rethrown, so the caller carries on and the tile keeps
            ' its previous text.
            Mlog.WriteLog(StringDecoder._3045(), ex, Qt.Config.TextLog.ShowLogType.Normal)
        End Try

    End Sub

    ''' <summary>
    ''' Handles one Elapsed event of ProjectTh_MasterTop_SpeedTimer. It runs on a pool thread, so UI
    ''' work must go through Invoke.
    ''' </summary>
    Private Sub ProjectTh_MasterTop_SpeedTimerElapsed(sender As Object, e As System.Timers.ElapsedEventArgs)
        Try
            ' Stopping first keeps another Elapsed from starting while this one is still running.
            VBase.ProjectTh_MasterTop_SpeedTimer.Stop()
            ' At clock second 15, vNowS is 14, so a pair stamped "14" counts as the previous
            ' second.
            Dim vNowS As Integer = Now.Second - 1
            ' The String key is compared with the Integer. At second 0, vNowS is -1 and never
            ' equals "59", so the value held under second 59 is dropped.
            If VBase.ProjectTh_MasterTop_SpeedTimerShow.Key = vNowS Then

                ' Invoke runs the update on the form's thread and waits for it, so the pair is
                ' reset only after the value has been passed to ProjectTh_UpdateTablePanelState.
                Invoke(Sub()
                           ProjectTh_UpdateTablePanelState(5, VBase.ProjectTh_MasterTop_SpeedTimerShow.Value, 0)

                       End Sub)
                ' Both branches restamp the pair with the current second and a value of 0. A
                ' second Elapsed within the same second therefore finds no match and clears the
                ' value.
                VBase.ProjectTh_MasterTop_SpeedTimerShow = New KeyValuePair(Of String, Integer)((vNowS + 1).ToString, 0)
            Else
                VBase.ProjectTh_MasterTop_SpeedTimerShow = New KeyValuePair(Of String, Integer)((vNowS + 1).ToString, 0)

            End If

            ' The restart is the last step. An exception above skips it and leaves the timer
            ' stopped.
            VBase.ProjectTh_MasterTop_SpeedTimer.Start()

        Catch ex As Exception
            Mlog.WriteLog(StringDecoder._3198(), ex, Qt.Config.TextLog.ShowLogType.Normal)
        End Try
    End Sub

    ''' <summary>
    ''' Returns a configured TileItem, or Nothing if any step throws, so callers must check for
    ''' Nothing before adding the result.
    ''' </summary>
    Public Function ProjectInfo_CreateTile(Tooltip As String, VItemSize As TileItemSize, ByRef vTElment As List(Of TileItemElement), vTag As String) As TileItem
        Try
            Dim VTile As New TileItem
            VTile.ItemSize = VItemSize
            VTile.Tag = vTag

            Dim vSper As New DevExpress.Utils.SuperToolTip()
            vSper.Items.Add(Tooltip)
            VTile.SuperTip = vSper

            ' SkinCommon gets the tile after size, tag and tooltip are set but before elements are
            ' added.
            SkinCommon.WinFormSpeedTh_CreateTile(VTile)

            Dim Vte As New TileItemElement
            ' Elements are appended in list order. The ByRef list itself is never reassigned or
            ' changed here.
            For Each vTel In vTElment
                VTile.Elements.Add(vTel)
            Next

            Return VTile
        Catch ex As Exception
            Mlog.WriteLog(StringDecoder.DecodeString070(), ex, Qt.Config.TextLog.ShowLogType.Normal)
            Return Nothing
        End Try
    End Function

    Partial Public Class WinFormSpeedThBase
        ''' <summary>
        ''' Control references for each navigation page, grouped by prefix. Nothing in this class
        ''' assigns them, so they are Nothing until set from outside.
        ''' </summary>
        Public FileSyn_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
        Public FileSyn_TileBar As DevExpress.XtraBars.Navigation.TileBar
        Public FileSyn_GridControl As DevExpress.XtraGrid.GridControl
        Public FileSyn_Gridview As DevExpress.XtraGrid.Views.Grid.GridView
        Public ProjectInfo_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
        Public ProjectInfo_GridControl As DevExpress.XtraGrid.GridControl
        Public ProjectInfo_TileBar As DevExpress.XtraBars.Navigation.TileBar
        Public ProjectInfo_Gridview As DevExpress.XtraGrid.Views.Grid.GridView
        Public ProjectInfo_ProjectConfigInfo As BaseProjectInfo
        Public ProjectBuild_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
        Public ProjectBuild_TablePanel As DevExpress.Utils.Layout.TablePanel
        Public ProjectBuild_GridControl As DevExpress.XtraGrid.GridControl
        Public ProjectBuild_Gridview As DevExpress.XtraGrid.Views.Grid.GridView
        Public ProjectScan_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
        Public ProjectScan_TileBar As DevExpress.XtraBars.Navigation.TileBar
        Public ProjectScan_GridControl As DevExpress.XtraGrid.GridControl
        Public ProjectScan_Gridview As DevExpress.XtraGrid.Views.Grid.GridView
        Public ProjectScanASP_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
        Public ProjectScanWPF_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
        Public ProjectBuildB_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
        Public ProjectBuildB_TablePanel As DevExpress.Utils.Layout.TablePanel
        Public ProjectBuildB_GridControl As DevExpress.XtraGrid.GridControl
        Public ProjectBuildB_Gridview As DevExpress.XtraGrid.Views.Grid.GridView
        Public ProjectResxFileSyn_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
        Public ProjectResxFileSyn_GridControl As DevExpress.XtraGrid.GridControl
        ''' <summary>
        ''' This is a Windows Forms timer, so its Tick runs on the UI thread. The System.Timers
        ''' timer below needs Invoke instead.
        ''' </summary>
        Public ProjectResxFileSyn_SpeedModeTimer As System.Windows.Forms.Timer
        Public ProjectResxFileSyn_TileBar As DevExpress.XtraBars.Navigation.TileBar
        Public ProjectResxFileSyn_Gridview As DevExpress.XtraGrid.Views.Grid.GridView
        Public ProjectResxFileSyn_ProjectConfigInfo As BaseProjectInfo
        Public ProjectTh_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
        Public ProjectTh_MasterGridControl As DevExpress.XtraGrid.GridControl
        Public ProjectTh_MasterGridcControl_Gridview As DevExpress.XtraGrid.Views.Grid.GridView
        Public ProjectTh_MasterTop_TablePanel As DevExpress.Utils.Layout.TablePanel
        ''' <summary>
        ''' The Elapsed handler above stops and restarts this timer, so its callbacks do not
        ''' overlap.
        ''' </summary>
        Public ProjectTh_MasterTop_SpeedTimer As System.Timers.Timer
        ''' <summary>
        ''' Key is the clock second as text, and Value is the number passed as speed when that
        ''' second is matched as the previous one.
        ''' </summary>
        Public ProjectTh_MasterTop_SpeedTimerShow As KeyValuePair(Of String, Integer)
        Public ProjectTh_Panel_Left As DevExpress.XtraEditors.PanelControl
        Public ProjectTh_Panel_Left_User As DevExpress.Utils.Layout.TablePanel
        Public ProjectTh_Panel_Left_FileList As DevExpress.XtraEditors.XtraScrollableControl
        Public ProjectTh_Panel_Right As DevExpress.XtraEditors.PanelControl
        Public ProjectTh_Panel_Right_GaugeControl As DevExpress.XtraGauges.Win.GaugeControl
        Public ProjectTh_Panel_Right_LabelComponent1 As DevExpress.XtraGauges.Win.Base.LabelComponent
        Public ProjectTh_Panel_Right_ArcScaleRangeBarComponent1 As DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleRangeBarComponent
        Public ProjectTh_Panel_Right_ArcScaleComponent1 As DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleComponent
        Public ProjectTh_Panel_Right_ChartControl As DevExpress.XtraCharts.ChartControl
        Public ProjectTh_Panel_Right_GridControl_Gridview As DevExpress.XtraGrid.Views.Grid.GridView
        Public ProjectTh_VLeftUserButton As DevExpress.XtraEditors.LabelControl
        Public ProjectTh_VLeftUserButtonAllowUseCount As DevExpress.XtraEditors.LabelControl
        Public ProjectTh_DocumentManager_WidgetView_Sort_Th As QT.DevExpress_.DocumentManager_WidgetView_Sort_Th
        Public ProjectResoucesBuild_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
        Public ProjectResoucesBuild_GridControl As DevExpress.XtraGrid.GridControl
        Public ProjectResoucesBuild_TileBar As DevExpress.XtraBars.Navigation.TileBar
        Public ProjectResoucesBuild_Gridview As DevExpress.XtraGrid.Views.Grid.GridView
        Public ProjectResoucesBuild_ProjectConfigInfo As BaseProjectInfo
        Public ProjectResoucesFileSyn_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
        Public ProjectResoucesFileSyn_TileBar As DevExpress.XtraBars.Navigation.TileBar
        Public ProjectResoucesFileSyn_GridControl As DevExpress.XtraGrid.GridControl
        Public ProjectResoucesFileSyn_Gridview As DevExpress.XtraGrid.Views.Grid.GridView

        ''' <summary>
        ''' Linear search that lowercases both sides, so "Main" and "MAIN" match. It returns the
        ''' first matching DataTable, or Nothing when none matches or the list is empty. A Nothing
        ''' KeyStr throws on ToLower.
        ''' </summary>
        Public Function FileSyn_InfoListGet(KeyStr As String) As DataTable
            For Each info In FileSyn_InfoList
                If info.Key.ToLower = KeyStr.ToLower Then
                    Return info.Value
                End If
            Next
            Return Nothing
        End Function
        ''' <summary>
        ''' Same rule as FileSyn_InfoListGet, applied to ProjectInfo_InfoList.
        ''' </summary>
        Public Function ProjectInfo_InfoListGet(KeyStr As String) As DataTable
            For Each info In ProjectInfo_InfoList
                If info.Key.ToLower = KeyStr.ToLower Then
                    Return info.Value
                End If
            Next
            Return Nothing
        End Function
        Public Function ProjectBuild_InfoListGet(KeyStr As String) As DataTable
            For Each info In ProjectBuild_InfoList
                If info.Key.ToLower = KeyStr.ToLower Then
                    Return info.Value
                End If
            Next
            Return Nothing
        End Function
        Public Function ProjectScan_InfoListGet(KeyStr As String) As DataTable
            For Each info In ProjectScan_InfoList
                If info.Key.ToLower = KeyStr.ToLower Then
                    Return info.Value
                End If
            Next
            Return Nothing
        End Function
        Public Function ProjectBuildB_InfoListGet(KeyStr As String) As DataTable
            For Each info In ProjectBuildB_InfoList
                If info.Key.ToLower = KeyStr.ToLower Then
                    Return info.Value
                End If
            Next
            Return Nothing
        End Function

        Public Function ProjectResxFileSyn_InfoListGet(KeyStr As String) As DataTable
            For Each info In ProjectResxFileSyn_InfoList
                If info.Key.ToLower = KeyStr.ToLower Then
                    Return info.Value
                End If
            Next
            Return Nothing
        End Function
        ''' <summary>
        ''' Same matching rule for ProjectTh_InfoList. Duplicate keys that differ only in case
        ''' return the earliest entry.
        ''' </summary>
        Public Function ProjectTh_InfoListGet(KeyStr As String) As DataTable
            For Each info In ProjectTh_InfoList
                If info.Key.ToLower = KeyStr.ToLower Then
                    Return info.Value
                End If
            Next
            Return Nothing
        End Function
        Public Function ProjectResoucesBuild_InfoListGet(KeyStr As String) As DataTable
            For Each info In ProjectResoucesBuild_InfoList
                If info.Key.ToLower = KeyStr.ToLower Then
                    Return info.Value
                End If
            Next
            Return Nothing
        End Function
        ''' <summary>
        ''' Same rule for the resources sync list. Each lookup reads only its own collection.
        ''' </summary>
        Public Function ProjectResoucesFileSyn_InfoListGet(KeyStr As String) As DataTable
            For Each info In ProjectResoucesFileSyn_InfoList
                If info.Key.ToLower = KeyStr.ToLower Then
                    Return info.Value
                End If
            Next
            Return Nothing
        End Function
    End Class

End Class
