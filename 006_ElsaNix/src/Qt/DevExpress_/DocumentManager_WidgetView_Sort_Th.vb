' Shows a stack of progress bars, one per key, as documents of a single-column table WidgetView.
' The view sits in a user control hosted by a scrollable control. Process_Add builds a panel
' holding a bar, records the panel in VSort by key, adds a 40-pixel row when none is free, and
' stamps the document with the current time. Process_Set moves a bar found through VSort. A 300 ms
' timer reorders rows by the stamps, newest at the top. VSort, the view's documents and the host
' height must change together.
Imports DevExpress.XtraBars.Docking2010.Views
Imports DevExpress.XtraBars.Docking2010.Views.Widget
Imports DevExpress.XtraEditors

Namespace QT.DevExpress_
    Public Class DocumentManager_WidgetView_Sort_Th
        Public VXtraScrollableControl As XtraScrollableControl
        ''' <summary>
        ''' Key to panel. Process_Set and the removal loop rely on the bar being the panel's first
        ''' child control.
        ''' </summary>
        Public VSort As New Dictionary(Of String, Panel)
        Public VTimer As New Timer
        Public VXtraUserControl As XtraUserControl
        Public VWidgetView As WidgetView
        Public VDocument As DevExpress.XtraBars.Docking2010.DocumentManager
        ''' <summary>
        ''' Returns the new bar, or Nothing on any error. A key already in VSort makes
        ''' Dictionary.Add throw before anything reaches the view, so duplicates are logged and
        ''' rejected.
        ''' </summary>
        Public Function Process_Add(ByVal VKey As String, ByVal FileName As String, ByVal VMaxValue As Integer, ByVal VMinValue As Integer) As DevExpress.XtraEditors.ProgressBarControl
            Try
                Dim VPanel As New Panel With {.Tag = VKey, .Dock = DockStyle.Fill, .BorderStyle = BorderStyle.None, .Padding = New Padding(2)}
                Dim VProcess As New ProgressBarControl With {.Tag = VKey}
                VProcess.Properties.Maximum = VMaxValue
                VProcess.Properties.Minimum = VMinValue
                VProcess.Properties.ShowTitle = True
                VProcess.Dock = DockStyle.Fill
                VProcess.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
                ' With the custom format type, the bar's title is Lang_Load followed by the file
                ' name without its extension.
                VProcess.Properties.DisplayFormat.FormatString = My.Resources.Lang.Lang_Load + IO.Path.GetFileNameWithoutExtension(FileName)
                VProcess.BackColor = Color.White
                VProcess.ForeColor = Color.FromArgb(112, 75, 180)
                VProcess.ToolTip = VKey
                VPanel.Controls.Add(VProcess)
                Me.VSort.Add(VKey, VPanel)

                ' Rows are added one 40-pixel row at a time. Past 20 rows, a finished entry has to
                ' make room; a row is added only when no free row is left.
                If VWidgetView.Rows.Count > 20 Then
                    ' Only the first document whose bar has reached Maximum is removed. The loop
                    ' exits at once because the collection was just changed.
                    For Each VDocument As Widget.Document In VWidgetView.Documents
                        ' Reads the bar as the first child of the document's panel, matching the
                        ' layout built above.
                        Dim VView As ProgressBarControl = VDocument.Control.Controls(0)
                        If VView.Position = VView.Properties.Maximum Then
                            ' The panel's Tag holds the key, so the dictionary entry is dropped
                            ' together with the document.
                            Me.VSort.Remove(VDocument.Control.Tag)
                            VWidgetView.Documents.Remove(VDocument)
                            Exit For
                        End If
                        Application.DoEvents()
                    Next
                End If
                ' For example, with 3 documents in 3 rows a fourth row is added. With 21 rows,
                ' after one finished document is removed, 20 documents remain and no row is added.
                Dim VRowAdded As Boolean = VWidgetView.Documents.Count >= VWidgetView.Rows.Count
                If VRowAdded Then
                    VWidgetView.Rows.Add(New RowDefinition)
                    VWidgetView.Rows(VWidgetView.Rows.Count - 1).Length.UnitType = LengthUnitType.Pixel
                    VWidgetView.Rows(VWidgetView.Rows.Count - 1).Length.UnitValue = 40
                End If
                Dim VDo As Widget.Document = VWidgetView.AddDocument(VPanel)
                VDo.Caption = VKey
                ' This timestamp is the sort key that Sort reads back as a Date.
                VDo.Tag = Now
                VDo.Width = VXtraUserControl.Size.Width
                VDo.Height = 40
                VDo.ControlName = VKey
                ' The last row is a provisional slot; the next timer tick reassigns every
                ' RowIndex.
                VDo.RowIndex = VWidgetView.Rows.Count - 1
                ' The host grows 43 pixels per added row: 40 for the row plus 3 for spacing.
                If VRowAdded Then VXtraUserControl.Size = New Size(VXtraUserControl.Size.Width, VXtraUserControl.Size.Height + VDo.Height + 3)
                Return VProcess
            Catch ex As Exception
                Mlog.WriteLog(My.Resources.Lang.Lang_Error, ex, ElsaNix.QT.Config.TextLog.ShowLogType.AllLog)
            End Try
            Return Nothing
        End Function
        ''' <summary>
        ''' Stopping around Sort keeps ticks from piling up, so the next interval counts from the
        ''' end of each sort.
        ''' </summary>
        Private Sub VTimer_Tick(sender As Object, e As EventArgs)
            Me.VTimer.Stop()
            Sort()
            Me.VTimer.Start()
        End Sub
        Private Sub WidgetView1_QueryControl(sender As Object, e As QueryControlEventArgs)
            e.Control = Me.VSort(e.Document.ControlName)
        End Sub
        ''' <summary>
        ''' The empty catch still lets EndUpdateAnimation run, so the begin/end update calls stay
        ''' paired even on error.
        ''' </summary>
        Private Sub Sort()
            VWidgetView.BeginUpdateAnimation()
            Try
                ' Documents stamped with the same time get keys one tick apart, in collection
                ' order, so each has its own key.
                Dim VSs As New SortedDictionary(Of Date, Widget.Document)
                For Each VD As Widget.Document In VWidgetView.Documents
                    Dim VKeyTime As Date = VD.Tag
                    While VSs.ContainsKey(VKeyTime)
                        VKeyTime = VKeyTime.AddTicks(1)
                    End While
                    VSs.Add(VKeyTime, VD)
                Next
                Dim VIx As Integer = 0
                ' Ascending dates reversed put the newest at row 0. Stamps 10:00, 10:01 and 10:02
                ' land in rows 2, 1 and 0.
                For Each VK In VSs.Reverse
                    VK.Value.RowIndex = VIx
                    VIx += 1
                Next
            Catch ex As Exception
            End Try
            VWidgetView.EndUpdateAnimation()
        End Sub
        ''' <summary>
        ''' Suppresses the view's context menu entirely.
        ''' </summary>
        Private Sub WidgetView3_PopupMenuShowing(sender As Object, e As PopupMenuShowingEventArgs)
            e.Cancel = True
        End Sub
        Sub New(ByVal VParent As XtraScrollableControl)
            Me.VXtraScrollableControl = VParent
            VXtraScrollableControl.Appearance.BackColor = Color.Transparent
            Me.VXtraScrollableControl.Dock = DockStyle.Fill
            VXtraScrollableControl.RightToLeft = RightToLeft.Yes
            VXtraScrollableControl.AutoScroll = False
            VXtraScrollableControl.BackColor = Color.Transparent
            Me.VXtraUserControl = New DevExpress.XtraEditors.XtraUserControl
            VXtraUserControl.Appearance.BackColor = Color.Transparent
            Me.VXtraScrollableControl.Controls.Add(VXtraUserControl)
            Me.VXtraUserControl.Location = New Point(0, 0)
            ' Starts at zero height and grows only as Process_Add adds rows.
            Me.VXtraUserControl.Size = New Size(Me.VXtraScrollableControl.Size.Width, 0)
            VXtraUserControl.RightToLeft = RightToLeft.No
            VXtraUserControl.BackColor = Color.Transparent
            Me.VDocument = New DevExpress.XtraBars.Docking2010.DocumentManager
            VWidgetView = New WidgetView
            AddHandler VWidgetView.PopupMenuShowing, AddressOf WidgetView3_PopupMenuShowing
            VWidgetView.Appearance.BackColor = Color.Transparent
            Me.VDocument.ViewCollection.Add(VWidgetView)
            Me.VDocument.View = VWidgetView
            VWidgetView.LayoutMode = LayoutMode.TableLayout
            Me.VWidgetView.Columns.Clear()
            Me.VWidgetView.Columns.Add(New ColumnDefinition())
            ' With no rows, the first Process_Add adds one, since 0 documents >= 0 rows.
            Me.VWidgetView.Rows.Clear()
            VWidgetView.DocumentProperties.ShowBorders = False
            VWidgetView.AllowDocumentStateChangeAnimation = DevExpress.Utils.DefaultBoolean.True
            VWidgetView.AllowStartupAnimation = DevExpress.Utils.DefaultBoolean.True
            VWidgetView.Appearance.BackColor = Color.Transparent
            ' The manager renders its view inside the user control, whose height grows as rows are
            ' added.
            Me.VDocument.ContainerControl = VXtraUserControl
            Me.VTimer.Interval = 300
            AddHandler Me.VTimer.Tick, AddressOf VTimer_Tick
            ' The timer runs from construction on, sorting even while no documents exist.
            Me.VTimer.Enabled = True
        End Sub
        ''' <summary>
        ''' Unknown keys are ignored. The value is passed straight to the bar's Position with no
        ''' range check here.
        ''' </summary>
        Public Sub Process_Set(ByVal VKey As String, ByVal VValue As Integer)
            If Me.VSort.ContainsKey(VKey) Then
                Dim VP As ProgressBarControl = Me.VSort(VKey).Controls(0)
                VP.Position = VValue
            End If
        End Sub
    End Class
End Namespace
