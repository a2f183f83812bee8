' Shows a vertical stack of ShowInfo tiles inside a scrollable panel, using a DocumentManager with
' a one-column table-layout WidgetView hosted on an inner user control. The constructor builds
' that hierarchy and starts a 300 ms timer, so it must run before either Process method.
' Process_Add creates a tile, records it in VSort and grows rows and host height as needed.
' Process_Set pushes a value to the tile that VSort holds under the given key. On each tick, Sort
' reorders the rows so the newest tile sits on top.
Imports System.Windows.Forms
Imports DevExpress.XtraBars.Docking2010.Views.Widget
Namespace QT.DevExpress_

Public Class DocumentManager_WidgetView_SortCustomLift
    Public VXtraScrollableControl As DevExpress.XtraEditors.XtraScrollableControl = Nothing
    ''' <summary>
    ''' Keys are the 32-character MD5 of each tile key. A repeated key makes Dictionary.Add throw,
    ''' so Process_Add logs the error and returns Nothing.
    ''' </summary>
    Public VSort As New Dictionary(Of String, ShowInfo)
    Public VTimer As New Timer
    Public VXtraUserControl As DevExpress.XtraEditors.XtraUserControl = Nothing
    Public VWidgetView As DevExpress.XtraBars.Docking2010.Views.Widget.WidgetView = Nothing
    Public VDocument As DevExpress.XtraBars.Docking2010.DocumentManager = Nothing
    Public Function Process_Add(ByVal VKey As String, VMaxValue As Integer, VMinValue As Integer) As ShowInfo
        Try
            Dim VShowBar As New ShowInfo(VKey, VMaxValue)
            VShowBar.Tag = VKey
            VShowBar.Dock = DockStyle.Fill
            VSort.Add(ElsaNix.Qt.Security.Md5Hasher.GetMd5(VKey, 32), VShowBar)
            ' Past 20 rows the first finished tile (current equals count) is dropped to make room.
            ' A row is added only when no free row is left for the new tile.
            If VWidgetView.Rows.Count > 20 Then
                ' The loop leaves through GoTo right after one removal, so at most one tile is
                ' dropped per call and the changed collection is not enumerated further.
                For Each VDocument As Document In VWidgetView.Documents
                    If CType(VDocument.Control, ShowInfo).VCurrent = CType(VDocument.Control, ShowInfo).VCount Then
                        VSort.Remove(ElsaNix.Qt.Security.Md5Hasher.GetMd5(CType(CType(VDocument.Control, ShowInfo).Tag, String), 32))
                        VWidgetView.Documents.Remove(VDocument)
                        GoTo Tks
                    End If
                    Application.DoEvents()
                Next
            End If
Tks:
            ' A row is added when documents already fill every row; for example, 3 rows holding 3
            ' documents gain a fourth row. If the drop above freed a slot, the existing last row
            ' is reused.
            Dim VRowAdded As Boolean = VWidgetView.Documents.Count >= VWidgetView.Rows.Count
            If VRowAdded Then
                VWidgetView.Rows.Add(New RowDefinition)
                VWidgetView.Rows(VWidgetView.Rows.Count - 1).Length.UnitType = LengthUnitType.AutoSize
                VWidgetView.Rows(VWidgetView.Rows.Count - 1).Length.UnitValue = 120
            End If
            ' The tile starts in the last row at the host's full width; Sort rewrites its row
            ' index on the next tick.
            Dim VDocument1 As Document = CType(VWidgetView.AddDocument(VShowBar, Nothing), Document)
            VDocument1.Caption = VKey
            VDocument1.Width = VXtraUserControl.Size.Width
            VDocument1.Height = 120
            VDocument1.ControlName = VKey
            VDocument1.RowIndex = VWidgetView.Rows.Count - 1
            VDocument1.AllowCaptionColorBlending = False
            ' The host grows by 123 per added row (120 tile plus 3 gap). Four rows from zero
            ' height give 492.
            If VRowAdded Then VXtraUserControl.Size = New Size(VXtraUserControl.Size.Width, VXtraUserControl.Size.Height + 120 + 3)
            Process_Add = VShowBar
            Exit Function
        Catch ex As Exception
            Mlog.WriteLog(StringDecoder.DecodeText034(), ex, Qt.Config.TextLog.ShowLogType.AllLog)
        End Try
        Process_Add = Nothing
    End Function
    ''' <summary>
    ''' Runs every 300 ms once the constructor enables the timer, so row order is reapplied
    ''' continuously and not only on add.
    ''' </summary>
    Private Sub VTimer_Tick(sender As Object, e As EventArgs)
        Sort()
    End Sub

    Private Sub WidgetView1_QueryControl(sender As Object, e As DevExpress.XtraBars.Docking2010.Views.QueryControlEventArgs)
        e.Control = VSort(e.Document.ControlName)
    End Sub

    Public Sub Process_Set(ByVal VKey As String, VValue As Integer)
        If VSort.ContainsKey(VKey) Then
            VSort(VKey).Update_(CType(VValue, String))
        End If
    End Sub

    Private Sub WidgetView1_QueryControl_1(sender As Object, e As DevExpress.XtraBars.Docking2010.Views.QueryControlEventArgs)

    End Sub

    ''' <summary>
    ''' VScrollIsRight sets right-to-left on the outer panel only; the inner host is reset to
    ''' left-to-right, so the tiles themselves are not mirrored.
    ''' </summary>
    Public Sub New(VParent As DevExpress.XtraEditors.XtraScrollableControl, VScrollIsRight As Boolean)
        VXtraScrollableControl = VParent
        If VScrollIsRight Then
            VXtraScrollableControl.RightToLeft = RightToLeft.Yes
        End If

        VXtraUserControl = New DevExpress.XtraEditors.XtraUserControl
        VXtraUserControl.Appearance.BackColor = Color.Transparent
        VXtraScrollableControl.Controls.Add(VXtraUserControl)
        VXtraScrollableControl.Appearance.BackColor = Color.Transparent
        VXtraUserControl.Location = New Point(0, 0)
        ' The host starts at zero height and only Process_Add grows it, so the panel's scroll
        ' range follows the number of added rows.
        VXtraUserControl.Size = New Size(VXtraScrollableControl.Size.Width - 20, 0)
        VXtraUserControl.RightToLeft = RightToLeft.No
        VDocument = New DevExpress.XtraBars.Docking2010.DocumentManager
        VWidgetView = New DevExpress.XtraBars.Docking2010.Views.Widget.WidgetView
        AddHandler VWidgetView.PopupMenuShowing, AddressOf WidgetView1_PopupMenuShowing
        VWidgetView.Appearance.BackColor = Color.Transparent
        VDocument.ViewCollection.Add(VWidgetView)
        VDocument.View = VWidgetView
        VWidgetView.LayoutMode = DevExpress.XtraBars.Docking2010.Views.Widget.LayoutMode.TableLayout
        VWidgetView.Columns.Clear()
        VWidgetView.Columns.Add(New DevExpress.XtraBars.Docking2010.Views.Widget.ColumnDefinition())
        VWidgetView.Rows.Clear()
        VWidgetView.DocumentProperties.ShowBorders = False
        VWidgetView.AllowDocumentStateChangeAnimation = DevExpress.Utils.DefaultBoolean.True
        VWidgetView.AllowStartupAnimation = DevExpress.Utils.DefaultBoolean.True
        VDocument.ContainerControl = VXtraUserControl
        VTimer.Interval = 300
        AddHandler VTimer.Tick, AddressOf VTimer_Tick
        VTimer.Enabled = True

    End Sub
    ''' <summary>
    ''' Documents go into a SortedDictionary by add time, ascending, and are read in reverse, so
    ''' tiles added at times t1 &lt; t2 &lt; t3 land in rows 2, 1 and 0. The work sits between
    ''' BeginUpdateAnimation and EndUpdateAnimation so the moves animate together. The empty catch
    ''' lets EndUpdateAnimation still run after an error.
    ''' </summary>
    Private Sub Sort()
        VWidgetView.BeginUpdateAnimation()
        Try
            Dim VValue As Integer = VWidgetView.Documents.Count * -1, VCode As Integer = 0
            ' Keyed by add time. Tiles with the same time get keys one tick apart, in collection
            ' order, so each has its own key.
            Dim VSortList As New SortedDictionary(Of DateTime, Document)
            For Each VDocument As Document In VWidgetView.Documents
                VCode = CType(VDocument.Control, ShowInfo).VCurrent
                Dim VKeyTime As DateTime = CType(VDocument.Control, ShowInfo).VAddDate
                While VSortList.ContainsKey(VKeyTime)
                    VKeyTime = VKeyTime.AddTicks(1)
                End While
                VSortList.Add(VKeyTime, VDocument)
                Application.DoEvents()
            Next
            Dim VRow As Integer = 0
            For Each VItem As KeyValuePair(Of DateTime, Document) In VSortList.Reverse
                VItem.Value.RowIndex = VRow
                VRow += 1
            Next

        Catch vEx As Exception

        End Try
        VWidgetView.EndUpdateAnimation()
    End Sub
    ''' <summary>
    ''' Cancelling here suppresses every popup menu the widget view would show.
    ''' </summary>
    Private Sub WidgetView1_PopupMenuShowing(sender As Object, e As DevExpress.XtraBars.Docking2010.Views.PopupMenuShowingEventArgs)
        e.Cancel = True
    End Sub
End Class
End Namespace
