' Stand-in for DevExpress.XtraGrid.Views.Grid.GridView: rows, columns, sorting, one-level grouping, find filter, summaries and events over the grid control's DataGridView.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo

Namespace DevExpress.XtraGrid.Views.Grid

    Public Class GridOptionsBehavior
        Public Property AllowAddRows As DefaultBoolean = DefaultBoolean.Default
        Public Property AllowDeleteRows As DefaultBoolean = DefaultBoolean.Default
        Public Property AutoPopulateColumns As Boolean = True
        Public Property CacheValuesOnRowUpdating As CacheRowValuesMode
        Public Property Editable As Boolean = True
    End Class
    Public Class GridOptionsCustomization
        Public Property AllowColumnMoving As Boolean = True
        Public Property AllowFilter As Boolean = True
        Public Property AllowGroup As Boolean = True
        Public Property AllowMergedGrouping As DefaultBoolean = DefaultBoolean.Default
        Public Property AllowQuickHideColumns As Boolean = True
        Public Property AllowRowSizing As Boolean
        Public Property AllowSort As Boolean = True
    End Class
    Public Class GridOptionsEditForm
        Public Property EditFormColumnCount As Integer = 3
        Public Property PopupEditFormWidth As Integer = 800
    End Class
    Public Class GridOptionsFilter
        Public Property AllowFilterEditor As Boolean = True
        Public Property AllowMRUFilterList As Boolean = True
    End Class
    Public Class GridOptionsFind
        Public Property AllowFindPanel As Boolean = True
        Public Property FindNullPrompt As String = ""
    End Class
    Public Class GridOptionsMenu
        Public Property EnableColumnMenu As Boolean = True
        Public Property EnableFooterMenu As Boolean = True
        Public Property EnableGroupPanelMenu As Boolean = True
        Public Property EnableGroupRowMenu As Boolean
        Public Property ShowAutoFilterRowItem As Boolean = True
        Public Property ShowDateTimeGroupIntervalItems As Boolean = True
        Public Property ShowFooterItem As Boolean
        Public Property ShowGroupSortSummaryItems As Boolean = True
        Public Property ShowSplitItem As Boolean = True
    End Class
    Public Class GridOptionsNavigation
        Public Property AutoFocusNewRow As Boolean
    End Class
    Public Class GridOptionsPrint
        Public Property EnableAppearanceEvenRow As Boolean
        Public Property EnableAppearanceOddRow As Boolean
        Public Property PrintFooter As Boolean = True
        Public Property PrintHeader As Boolean = True
    End Class
    Public Class GridOptionsSelection
        Public Property CheckBoxSelectorColumnWidth As Integer
        Public Property CheckBoxSelectorField As String = ""
        Public Property EnableAppearanceFocusedCell As Boolean = True
        Public Property EnableAppearanceFocusedRow As Boolean = True
        Public Property MultiSelect As Boolean
        Public Property MultiSelectMode As GridMultiSelectMode
        Public Property ShowCheckBoxSelectorInColumnHeader As DefaultBoolean = DefaultBoolean.Default
        Public Property ShowCheckBoxSelectorInGroupRow As DefaultBoolean = DefaultBoolean.Default
    End Class
    Public Class GridOptionsView
        Public Property EnableAppearanceEvenRow As Boolean
        Public Property EnableAppearanceOddRow As Boolean
        Public Property RowAutoHeight As Boolean
        Public Property ShowColumnHeaders As Boolean = True
        Public Property ShowDetailButtons As Boolean = True
        Public Property ShowFooter As Boolean
        Public Property ShowGroupPanel As Boolean = True
        Public Property ShowHorizontalLines As DefaultBoolean = DefaultBoolean.Default
        Public Property ShowIndicator As Boolean = True
        Public Property ShowPreviewRowLines As DefaultBoolean = DefaultBoolean.Default
        Public Property ShowVerticalLines As DefaultBoolean = DefaultBoolean.Default
    End Class

    Public Class GridViewAppearances
        Public ReadOnly Property EvenRow As New AppearanceObject
        Public ReadOnly Property FocusedCell As New AppearanceObject
        Public ReadOnly Property FocusedRow As New AppearanceObject
        Public ReadOnly Property FooterPanel As New AppearanceObject
        Public ReadOnly Property GroupFooter As New AppearanceObject
        Public ReadOnly Property HeaderPanel As New AppearanceObject
        Public ReadOnly Property HideSelectionRow As New AppearanceObject
        Public ReadOnly Property HotTrackedRow As New AppearanceObject
        Public ReadOnly Property OddRow As New AppearanceObject
        Public ReadOnly Property Row As New AppearanceObject
        Public ReadOnly Property SelectedRow As New AppearanceObject
    End Class

    Public Class GridColumnSortInfoCollection
        Inherits List(Of GridColumnSortInfo)
        Public Overloads Sub AddRange(items As IEnumerable(Of GridColumnSortInfo))
            For Each i In items
                Add(i)
                i.Column.SortIndex = Count - 1
                i.Column.SortOrder = i.SortOrder
            Next
        End Sub
    End Class

    Public Class GridView
        Inherits BaseView

        Private Class GroupRow
            Public Value As Object
            Public First As Integer
            Public Count As Integer
        End Class

        Private WithEvents G As DataGridView
        Private _list As IList
        Private _props As PropertyDescriptorCollection
        Private _rows As New List(Of Integer)
        Private _groups As List(Of GroupRow)
        Private _display As List(Of Integer)
        Private _groupColumn As GridColumn
        Private ReadOnly _expanded As New Dictionary(Of String, Boolean)
        Private ReadOnly _unbound As New Dictionary(Of String, Object)
        Private _shown As New List(Of GridColumn)
        Private _dirty, _layoutDirty, _gridStale, _posted, _findShown As Boolean
        Private _lock As Integer
        Private _newRow As Integer = -1
        Private _findText As String = ""
        Private _styleRow As Integer = -1
        Private _styleArgs As RowStyleEventArgs

        Public Sub New()
            Columns = New GridColumnCollection(Me)
        End Sub

        Public ReadOnly Property Columns As GridColumnCollection
        Public ReadOnly Property Appearance As New GridViewAppearances
        Public ReadOnly Property OptionsBehavior As New GridOptionsBehavior
        Public ReadOnly Property OptionsCustomization As New GridOptionsCustomization
        Public ReadOnly Property OptionsEditForm As New GridOptionsEditForm
        Public ReadOnly Property OptionsFilter As New GridOptionsFilter
        Public ReadOnly Property OptionsFind As New GridOptionsFind
        Public ReadOnly Property OptionsMenu As New GridOptionsMenu
        Public ReadOnly Property OptionsNavigation As New GridOptionsNavigation
        Public ReadOnly Property OptionsPrint As New GridOptionsPrint
        Public ReadOnly Property OptionsSelection As New GridOptionsSelection
        Public ReadOnly Property OptionsView As New GridOptionsView
        Public ReadOnly Property FormatRules As New List(Of GridFormatRule)
        Public ReadOnly Property GroupSummary As New List(Of GridSummaryItem)
        Public ReadOnly Property SortInfo As New GridColumnSortInfoCollection
        Public Property BorderStyle As BorderStyles
        Public Property DetailHeight As Integer = 350
        Public Property FixedLineWidth As Integer = 2
        Public Property FocusRectStyle As DrawFocusRectStyle = DrawFocusRectStyle.CellFocus
        Public Property GroupCount As Integer
        Public Property IndicatorWidth As Integer = -1
        Public Property RowHeight As Integer = -1
        Public Property RowSeparatorHeight As Integer
        Public Property VertScrollVisibility As ScrollVisibility = ScrollVisibility.Auto
        Public Property ViewCaptionHeight As Integer = -1

        Public Event RowStyle As RowStyleEventHandler
        Public Event RowCellStyle As RowCellStyleEventHandler
        Public Event PopupMenuShowing As PopupMenuShowingEventHandler
        Public Event CustomDrawRowIndicator As RowIndicatorCustomDrawEventHandler
        Public Event CustomColumnDisplayText As CustomColumnDisplayTextEventHandler
        Public Event CustomUnboundColumnData As CustomColumnDataEventHandler
        Public Event CellValueChanged As CellValueChangedEventHandler
        Public Event CustomRowCellEdit As CustomRowCellEditEventHandler
        Public Event CustomSummaryCalculate As CustomSummaryEventHandler
        Public Event MouseDown As MouseEventHandler
        Public Event DoubleClick As EventHandler

#Region "binding and layout"
        Friend Overrides Sub Attach()
            G = GridControl.Grid
            _layoutDirty = True
            DataSourceChanged()
        End Sub

        Friend Overrides Sub Detach()
            G.Columns.Clear()
            G = Nothing
        End Sub

        Friend Overrides Sub DataSourceChanged()
            Dim bl = TryCast(_list, IBindingList)
            If bl IsNot Nothing Then RemoveHandler bl.ListChanged, AddressOf ListChanged
            _list = ResolveList(If(GridControl Is Nothing, Nothing, GridControl.DataSource))
            bl = TryCast(_list, IBindingList)
            If bl IsNot Nothing Then AddHandler bl.ListChanged, AddressOf ListChanged
            _props = Nothing
            If TypeOf _list Is ITypedList Then
                _props = DirectCast(_list, ITypedList).GetItemProperties(Nothing)
            ElseIf _list IsNot Nothing Then
                _props = ListBindingHelper.GetListItemProperties(_list)
                If _props.Count = 0 AndAlso _list.Count > 0 AndAlso _list(0) IsNot Nothing Then _props = TypeDescriptor.GetProperties(_list(0))
            End If
            _unbound.Clear()
            If _props IsNot Nothing AndAlso OptionsBehavior.AutoPopulateColumns AndAlso Columns.Count = 0 Then
                Dim cols As New List(Of GridColumn)
                For Each pd As PropertyDescriptor In _props
                    If Not pd.IsBrowsable OrElse (GetType(IList).IsAssignableFrom(pd.PropertyType) AndAlso pd.PropertyType IsNot GetType(Byte())) Then Continue For
                    cols.Add(New GridColumn With {.FieldName = pd.Name, .Caption = pd.DisplayName, .Name = "col" & pd.Name, .VisibleIndex = cols.Count})
                Next
                Columns.AddRange(cols)
            End If
            _dirty = True
            _layoutDirty = True
            RefreshData()
        End Sub

        Private Shared Function ResolveList(ds As Object) As IList
            If ds Is Nothing Then Return Nothing
            If TypeOf ds Is IListSource Then Return DirectCast(ds, IListSource).GetList()
            If TypeOf ds Is IList Then Return DirectCast(ds, IList)
            If TypeOf ds Is IEnumerable Then Return New ArrayList(DirectCast(ds, IEnumerable).Cast(Of Object)().ToArray())
            Return New ArrayList({ds})
        End Function

        Private Sub ListChanged(sender As Object, e As ListChangedEventArgs)
            _dirty = True
            PostSync()
        End Sub

        Friend Sub ColumnChanged(rows As Boolean)
            _layoutDirty = True
            If rows Then _dirty = True
            PostSync()
        End Sub

        Private Sub PostSync()
            If G Is Nothing OrElse _lock > 0 OrElse _posted OrElse Not G.IsHandleCreated Then Return
            _posted = True
            G.BeginInvoke(New MethodInvoker(AddressOf FlushSync))
        End Sub

        Private Sub G_HandleCreated(sender As Object, e As EventArgs) Handles G.HandleCreated
            FlushSync()
        End Sub

        Private Sub EnsureRows()
            If _dirty AndAlso _lock = 0 Then Rebuild() : PostSync()
        End Sub

        ' Brings the DataGridView in line with the rows, columns and options.
        Private Sub FlushSync()
            _posted = False
            EnsureRows()
            If G Is Nothing Then Return
            ApplyOptions()
            If _layoutDirty Then SyncColumns()
            If _gridStale Then
                _gridStale = False
                Dim n = If(G.ColumnCount = 0, 0, DisplayCount)
                If n = 0 Then G.Rows.Clear() Else If G.RowCount <> n Then G.RowCount = n
                G.Invalidate()
            End If
            GridControl.Footer.Visible = OptionsView.ShowFooter
            If OptionsView.ShowFooter Then GridControl.Footer.Text = SummaryText()
        End Sub

        Private Sub ApplyOptions()
            G.ReadOnly = Not OptionsBehavior.Editable
            G.MultiSelect = OptionsSelection.MultiSelect
            G.ColumnHeadersVisible = OptionsView.ShowColumnHeaders
            G.RowHeadersVisible = OptionsView.ShowIndicator
            If IndicatorWidth >= 4 Then G.RowHeadersWidth = IndicatorWidth
            If RowHeight > 0 Then G.RowTemplate.Height = RowHeight
            G.AllowUserToResizeRows = OptionsCustomization.AllowRowSizing
            G.AllowUserToOrderColumns = OptionsCustomization.AllowColumnMoving
            G.ScrollBars = If(VertScrollVisibility = ScrollVisibility.Never, ScrollBars.Horizontal, ScrollBars.Both)
            Dim h = OptionsView.ShowHorizontalLines <> DefaultBoolean.False, v = OptionsView.ShowVerticalLines <> DefaultBoolean.False
            G.CellBorderStyle = If(h AndAlso v, DataGridViewCellBorderStyle.Single, If(h, DataGridViewCellBorderStyle.SingleHorizontal, If(v, DataGridViewCellBorderStyle.SingleVertical, DataGridViewCellBorderStyle.None)))
            G.BorderStyle = If(BorderStyle = BorderStyles.NoBorder, Windows.Forms.BorderStyle.None, If(BorderStyle = BorderStyles.Style3D, Windows.Forms.BorderStyle.Fixed3D, Windows.Forms.BorderStyle.FixedSingle))
            Dim hp = Appearance.HeaderPanel
            If hp.BackColor.A > 0 OrElse hp.ForeColor.A > 0 Then G.EnableHeadersVisualStyles = False
            Apply(hp, G.ColumnHeadersDefaultCellStyle)
            Apply(Appearance.Row, G.DefaultCellStyle)
            ApplySelection(Appearance.SelectedRow, G.DefaultCellStyle)
        End Sub

        Private Sub SyncColumns()
            _layoutDirty = False
            _gridStale = True
            G.Rows.Clear()
            G.Columns.Clear()
            _shown = Columns.Shown()
            For Each c In _shown
                Dim dc As DataGridViewColumn
                If IsCheck(c) Then
                    dc = New DataGridViewCheckBoxColumn()
                ElseIf c.ColumnEdit IsNot Nothing AndAlso c.ColumnEdit.GetType() Is GetType(RepositoryItemButtonEdit) Then
                    Dim b = DirectCast(c.ColumnEdit, RepositoryItemButtonEdit)
                    dc = New DataGridViewButtonColumn With {.Text = If(b.Buttons.Count > 0, b.Buttons(0).Caption, ""), .UseColumnTextForButtonValue = True}
                Else
                    dc = New DataGridViewTextBoxColumn()
                End If
                dc.Name = c.FieldName
                dc.HeaderText = c.ToString()
                dc.ToolTipText = c.ToolTip
                dc.MinimumWidth = Math.Max(2, c.MinWidth)
                dc.Width = Math.Max(dc.MinimumWidth, If(c.MaxWidth > 0, Math.Min(c.Width, c.MaxWidth), c.Width))
                dc.ReadOnly = Not c.Editable
                dc.SortMode = DataGridViewColumnSortMode.Programmatic
                dc.Tag = c
                Apply(c.AppearanceCell, dc.DefaultCellStyle)
                G.Columns.Add(dc)
                If c.SortOrder <> ColumnSortOrder.None AndAlso c.SortIndex >= 0 Then
                    dc.HeaderCell.SortGlyphDirection = If(c.SortOrder = ColumnSortOrder.Descending, SortOrder.Descending, SortOrder.Ascending)
                End If
            Next
        End Sub

        Private Function PropertyOf(fieldName As String) As PropertyDescriptor
            If _props Is Nothing OrElse String.IsNullOrEmpty(fieldName) Then Return Nothing
            Return _props.Find(fieldName, False)
        End Function

        Private Function IsCheck(c As GridColumn) As Boolean
            If TypeOf c.ColumnEdit Is RepositoryItemCheckEdit Then Return True
            If c.ColumnEdit IsNot Nothing Then Return False
            Dim pd = PropertyOf(c.FieldName)
            Dim t = If(pd Is Nothing, c.UnboundDataType, pd.PropertyType)
            Return t Is GetType(Boolean) OrElse t Is GetType(Boolean?)
        End Function

        Public Sub RefreshData()
            _dirty = True
            If _lock > 0 Then Return
            Rebuild()
            If G IsNot Nothing Then FlushSync()
        End Sub

        Public Sub BeginDataUpdate()
            _lock += 1
        End Sub

        Public Sub EndDataUpdate()
            _lock = Math.Max(0, _lock - 1)
            If _lock = 0 Then RefreshData()
        End Sub

        Public Overrides Sub EndInit()
            If IsActive Then FlushSync()
        End Sub
#End Region

#Region "rows"
        ' Filters by the find text, sorts by the group column and the sorted columns, then groups on one level.
        Private Sub Rebuild()
            _dirty = False
            _gridStale = True
            Dim n = If(_list Is Nothing, 0, _list.Count)
            Dim idx = Enumerable.Range(0, n).ToList()
            If _findText <> "" Then
                Dim cols = Columns.Shown()
                idx.RemoveAll(Function(i) Not cols.Any(Function(c) DisplayTextAt(i, c).IndexOf(_findText, StringComparison.CurrentCultureIgnoreCase) >= 0))
            End If
            _groupColumn = Columns.Where(Function(c) c.GroupIndex >= 0).OrderBy(Function(c) c.GroupIndex).FirstOrDefault()
            If _groupColumn Is Nothing AndAlso GroupCount > 0 AndAlso SortInfo.Count > 0 Then _groupColumn = SortInfo(0).Column
            Dim keys As New List(Of GridColumn)
            If _groupColumn IsNot Nothing Then keys.Add(_groupColumn)
            keys.AddRange(Columns.Where(Function(c) c.SortIndex >= 0 AndAlso c.SortOrder <> ColumnSortOrder.None AndAlso c IsNot _groupColumn).OrderBy(Function(c) c.SortIndex))
            If keys.Count > 0 Then
                Dim kv = idx.ToDictionary(Function(i) i, Function(i) keys.Select(Function(c) ValueAt(i, c.FieldName, c)).ToArray())
                idx.Sort(Function(x, y)
                             For k = 0 To keys.Count - 1
                                 Dim r = CompareValues(kv(x)(k), kv(y)(k))
                                 If keys(k).SortOrder = ColumnSortOrder.Descending Then r = -r
                                 If r <> 0 Then Return r
                             Next
                             Return x.CompareTo(y)
                         End Function)
            End If
            _rows = idx
            _groups = Nothing
            If _groupColumn IsNot Nothing Then
                _groups = New List(Of GroupRow)
                For h = 0 To _rows.Count - 1
                    Dim v = ValueAt(_rows(h), _groupColumn.FieldName, _groupColumn)
                    If _groups.Count = 0 OrElse CompareValues(_groups.Last().Value, v) <> 0 Then _groups.Add(New GroupRow With {.Value = v, .First = h})
                    _groups.Last().Count += 1
                Next
            End If
            BuildDisplay()
        End Sub

        Private Sub BuildDisplay()
            _gridStale = True
            If _groups Is Nothing Then _display = Nothing : Return
            _display = New List(Of Integer)
            For gi = 0 To _groups.Count - 1
                _display.Add(-gi - 1)
                If IsExpanded(gi) Then _display.AddRange(Enumerable.Range(_groups(gi).First, _groups(gi).Count))
            Next
        End Sub

        Private Shared Function CompareValues(a As Object, b As Object) As Integer
            If a Is Nothing OrElse IsDBNull(a) Then Return If(b Is Nothing OrElse IsDBNull(b), 0, -1)
            If b Is Nothing OrElse IsDBNull(b) Then Return 1
            Try
                Return Comparer.Default.Compare(a, b)
            Catch ex As ArgumentException
                Return String.Compare(a.ToString(), b.ToString(), StringComparison.CurrentCulture)
            End Try
        End Function

        Private ReadOnly Property DisplayCount As Integer
            Get
                Return If(_display Is Nothing, _rows.Count, _display.Count)
            End Get
        End Property

        Private Function HandleAt(visibleIndex As Integer) As Integer
            If visibleIndex < 0 OrElse visibleIndex >= DisplayCount Then Return GridControl.InvalidRowHandle
            Return If(_display Is Nothing, visibleIndex, _display(visibleIndex))
        End Function

        Private Function VisibleIndexOf(handle As Integer) As Integer
            If handle = GridControl.NewItemRowHandle Then handle = _rows.IndexOf(_newRow)
            If _display Is Nothing Then Return If(handle >= 0 AndAlso handle < _rows.Count, handle, -1)
            Dim p = GetParentRowHandle(handle)
            If p <> GridControl.InvalidRowHandle AndAlso Not IsExpanded(-p - 1) Then ExpandGroupRow(p)
            Return _display.IndexOf(handle)
        End Function

        Private Function GroupKey(gi As Integer) As String
            Return Convert.ToString(_groups(gi).Value)
        End Function

        Private Function IsExpanded(gi As Integer) As Boolean
            Dim v As Boolean
            Return _expanded.TryGetValue(GroupKey(gi), v) AndAlso v
        End Function

        Private Sub SetExpanded(rowHandle As Integer, value As Boolean)
            EnsureRows()
            If Not IsGroupRow(rowHandle) Then Return
            _expanded(GroupKey(-rowHandle - 1)) = value
            BuildDisplay()
            If G IsNot Nothing Then FlushSync()
        End Sub

        Public ReadOnly Property RowCount As Integer
            Get
                EnsureRows()
                Return DisplayCount
            End Get
        End Property

        Public Function IsGroupRow(rowHandle As Integer) As Boolean
            EnsureRows()
            Return _groups IsNot Nothing AndAlso rowHandle < 0 AndAlso -rowHandle - 1 < _groups.Count
        End Function

        Public Function GetChildRowCount(rowHandle As Integer) As Integer
            Return If(IsGroupRow(rowHandle), _groups(-rowHandle - 1).Count, 0)
        End Function

        Public Function GetChildRowHandle(rowHandle As Integer, childIndex As Integer) As Integer
            Return If(IsGroupRow(rowHandle), _groups(-rowHandle - 1).First + childIndex, GridControl.InvalidRowHandle)
        End Function

        Public Function GetParentRowHandle(rowHandle As Integer) As Integer
            EnsureRows()
            If _groups Is Nothing OrElse rowHandle < 0 Then Return GridControl.InvalidRowHandle
            Dim gi = _groups.FindIndex(Function(g) rowHandle >= g.First AndAlso rowHandle < g.First + g.Count)
            Return If(gi < 0, GridControl.InvalidRowHandle, -gi - 1)
        End Function

        Public Sub ExpandGroupRow(rowHandle As Integer)
            SetExpanded(rowHandle, True)
        End Sub

        Public Sub CollapseGroupRow(rowHandle As Integer)
            SetExpanded(rowHandle, False)
        End Sub

        Public Sub ExpandAllGroups()
            SetAllGroups(True)
        End Sub

        Public Sub CollapseAllGroups()
            SetAllGroups(False)
        End Sub

        Private Sub SetAllGroups(value As Boolean)
            EnsureRows()
            If _groups Is Nothing Then Return
            For gi = 0 To _groups.Count - 1
                _expanded(GroupKey(gi)) = value
            Next
            BuildDisplay()
            If G IsNot Nothing Then FlushSync()
        End Sub

        Public Function GetDataSourceRowIndex(rowHandle As Integer) As Integer
            EnsureRows()
            If rowHandle = GridControl.NewItemRowHandle Then Return _newRow
            Return If(rowHandle >= 0 AndAlso rowHandle < _rows.Count, _rows(rowHandle), -1)
        End Function

        Public Function GetRowHandle(dataSourceIndex As Integer) As Integer
            EnsureRows()
            Dim h = _rows.IndexOf(dataSourceIndex)
            Return If(h < 0, GridControl.InvalidRowHandle, h)
        End Function

        Public Function GetRow(rowHandle As Integer) As Object
            Dim li = GetDataSourceRowIndex(rowHandle)
            Return If(li >= 0 AndAlso li < _list.Count, _list(li), Nothing)
        End Function

        Public Function GetFocusedRow() As Object
            Return GetRow(FocusedRowHandle)
        End Function

        ' A cell value: the row's property, or for unbound columns what CustomUnboundColumnData supplies.
        Private Function ValueAt(listIndex As Integer, fieldName As String, col As GridColumn) As Object
            If _list Is Nothing OrElse listIndex < 0 OrElse listIndex >= _list.Count Then Return Nothing
            Dim row = _list(listIndex)
            Dim pd = PropertyOf(fieldName)
            If pd IsNot Nothing AndAlso (col Is Nothing OrElse col.UnboundDataType Is Nothing OrElse col.UnboundDataType Is GetType(Void)) Then Return pd.GetValue(row)
            Dim stored As Object = Nothing
            _unbound.TryGetValue(listIndex & ChrW(0) & fieldName, stored)
            If col Is Nothing Then Return stored
            Dim e As New CustomColumnDataEventArgs With {.Column = col, .ListSourceRowIndex = listIndex, .Row = row, .IsGetData = True, .Value = stored}
            RaiseEvent CustomUnboundColumnData(Me, e)
            Return e.Value
        End Function

        Private Sub SetValueAt(listIndex As Integer, fieldName As String, col As GridColumn, value As Object)
            If _list Is Nothing OrElse listIndex < 0 OrElse listIndex >= _list.Count Then Return
            Dim row = _list(listIndex)
            Dim pd = PropertyOf(fieldName)
            If pd IsNot Nothing AndAlso (col Is Nothing OrElse col.UnboundDataType Is Nothing) Then
                If pd.IsReadOnly Then Return
                pd.SetValue(row, ConvertTo(value, pd.PropertyType))
                If TypeOf row Is Global.System.Data.DataRowView Then DirectCast(row, Global.System.Data.DataRowView).EndEdit()
            Else
                _unbound(listIndex & ChrW(0) & fieldName) = value
                If col IsNot Nothing Then RaiseEvent CustomUnboundColumnData(Me, New CustomColumnDataEventArgs With {.Column = col, .ListSourceRowIndex = listIndex, .Row = row, .Value = value})
            End If
        End Sub

        Private Shared Function ConvertTo(value As Object, t As Type) As Object
            If value Is Nothing OrElse IsDBNull(value) Then Return If(t.IsValueType AndAlso Nullable.GetUnderlyingType(t) Is Nothing, Activator.CreateInstance(t), Nothing)
            Dim u = If(Nullable.GetUnderlyingType(t), t)
            If u.IsInstanceOfType(value) Then Return value
            Try
                If u.IsEnum Then Return If(TypeOf value Is String, [Enum].Parse(u, CStr(value)), [Enum].ToObject(u, value))
                Return Convert.ChangeType(value, u)
            Catch ex As Exception
                Return value
            End Try
        End Function

        Public Function GetRowCellValue(rowHandle As Integer, column As GridColumn) As Object
            If column Is Nothing Then Return Nothing
            Return ValueAt(GetDataSourceRowIndex(rowHandle), column.FieldName, column)
        End Function

        Public Function GetRowCellValue(rowHandle As Integer, fieldName As String) As Object
            Return ValueAt(GetDataSourceRowIndex(rowHandle), fieldName, Columns.ColumnByFieldName(fieldName))
        End Function

        Public Sub SetRowCellValue(rowHandle As Integer, column As GridColumn, value As Object)
            If column Is Nothing Then Return
            SetValueAt(GetDataSourceRowIndex(rowHandle), column.FieldName, column, value)
            RaiseEvent CellValueChanged(Me, New CellValueChangedEventArgs(rowHandle, column, value))
            If G IsNot Nothing Then G.Invalidate()
        End Sub

        Public Sub SetRowCellValue(rowHandle As Integer, fieldName As String, value As Object)
            Dim col = Columns.ColumnByFieldName(fieldName)
            If col IsNot Nothing Then SetRowCellValue(rowHandle, col, value) Else SetValueAt(GetDataSourceRowIndex(rowHandle), fieldName, Nothing, value)
        End Sub

        ' Text of a cell: the column's display format, then its editor's and the view's CustomDisplayText handlers.
        Private Function DisplayTextAt(listIndex As Integer, col As GridColumn) As String
            Return DisplayTextOf(listIndex, col, ValueAt(listIndex, col.FieldName, col))
        End Function

        Private Function DisplayTextOf(listIndex As Integer, col As GridColumn, value As Object) As String
            Dim text = col.DisplayFormat.GetDisplayText(value)
            If col.ColumnEdit IsNot Nothing Then text = col.ColumnEdit.RaiseCustomDisplayText(New CustomDisplayTextEventArgs(value, text))
            Dim e As New CustomColumnDisplayTextEventArgs With {.Column = col, .ListSourceRowIndex = listIndex, .Value = value, .DisplayText = text}
            RaiseEvent CustomColumnDisplayText(Me, e)
            Return If(e.DisplayText, "")
        End Function

        Public Function GetRowCellDisplayText(rowHandle As Integer, column As GridColumn) As String
            If column Is Nothing Then Return ""
            Return DisplayTextAt(GetDataSourceRowIndex(rowHandle), column)
        End Function

        Public Function GetRowCellDisplayText(rowHandle As Integer, fieldName As String) As String
            Dim col = Columns.ColumnByFieldName(fieldName)
            If col IsNot Nothing Then Return GetRowCellDisplayText(rowHandle, col)
            Return Convert.ToString(ValueAt(GetDataSourceRowIndex(rowHandle), fieldName, Nothing))
        End Function

        Public Function GetFocusedDisplayText() As String
            Dim col = If(G IsNot Nothing AndAlso G.CurrentCell IsNot Nothing AndAlso G.CurrentCell.ColumnIndex < _shown.Count, _shown(G.CurrentCell.ColumnIndex), Columns.Shown().FirstOrDefault())
            Return GetRowCellDisplayText(FocusedRowHandle, col)
        End Function

        Private Function GroupText(rowHandle As Integer) As String
            Dim g = _groups(-rowHandle - 1)
            Dim text = DisplayTextOf(_rows(g.First), _groupColumn, g.Value)
            Return If(IsExpanded(-rowHandle - 1), "▼ ", "► ") & _groupColumn.ToString() & ": " & text & " (" & g.Count & ")"
        End Function

        Public Sub AddNewRow()
            EnsureRows()
            If _list Is Nothing Then Return
            Dim bl = TryCast(_list, IBindingList)
            If bl IsNot Nothing AndAlso bl.AllowNew Then
                Dim item = bl.AddNew()
                _newRow = _list.IndexOf(item)
                If _newRow < 0 Then _newRow = _list.Count - 1
                Try
                    If TypeOf item Is IEditableObject Then DirectCast(item, IEditableObject).EndEdit()
                    If TypeOf _list Is ICancelAddNew Then DirectCast(_list, ICancelAddNew).EndNew(_newRow)
                Catch ex As Exception
                End Try
            Else
                _newRow = _list.Add(Activator.CreateInstance(ListBindingHelper.GetListItemType(_list)))
            End If
            RefreshData()
            If OptionsNavigation.AutoFocusNewRow Then FocusedRowHandle = GetRowHandle(_newRow)
        End Sub

        Public Sub DeleteSelectedRows()
            If _list Is Nothing Then Return
            For Each li In GetSelectedRows().Where(Function(h) h >= 0).Select(Function(h) GetDataSourceRowIndex(h)).Where(Function(i) i >= 0).Distinct().OrderByDescending(Function(i) i).ToList()
                _list.RemoveAt(li)
            Next
            _unbound.Clear()
            RefreshData()
        End Sub

        Private Function SummaryValue(s As GridSummaryItem, col As GridColumn) As Object
            Dim field = If(s.FieldName <> "", s.FieldName, col.FieldName)
            Select Case s.SummaryType
                Case SummaryItemType.Count : Return _rows.Count
                Case SummaryItemType.Custom
                    Dim e As New CustomSummaryEventArgs With {.Item = s, .SummaryProcess = CustomSummaryProcess.Start}
                    RaiseEvent CustomSummaryCalculate(Me, e)
                    e.SummaryProcess = CustomSummaryProcess.Calculate
                    For h = 0 To _rows.Count - 1
                        e.RowHandle = h
                        e.FieldValue = ValueAt(_rows(h), field, Columns.ColumnByFieldName(field))
                        RaiseEvent CustomSummaryCalculate(Me, e)
                    Next
                    e.SummaryProcess = CustomSummaryProcess.Finalize
                    RaiseEvent CustomSummaryCalculate(Me, e)
                    Return e.TotalValue
            End Select
            Dim vals = _rows.Select(Function(i) ValueAt(i, field, Columns.ColumnByFieldName(field))).Where(Function(v) v IsNot Nothing AndAlso Not IsDBNull(v)).ToList()
            If vals.Count = 0 Then Return Nothing
            Select Case s.SummaryType
                Case SummaryItemType.Max : Return vals.Aggregate(Function(a, b) If(CompareValues(a, b) >= 0, a, b))
                Case SummaryItemType.Min : Return vals.Aggregate(Function(a, b) If(CompareValues(a, b) <= 0, a, b))
                Case SummaryItemType.Sum : Return vals.Sum(Function(v) Convert.ToDecimal(v))
                Case Else : Return vals.Average(Function(v) Convert.ToDecimal(v))
            End Select
        End Function

        Private Function SummaryText() As String
            Dim parts As New List(Of String)
            For Each c In Columns.Shown()
                For Each s In c.Summary.Where(Function(x) x.SummaryType <> SummaryItemType.None)
                    Try
                        parts.Add(c.ToString() & ": " & s.Format(SummaryValue(s, c)))
                    Catch ex As Exception
                    End Try
                Next
            Next
            Return String.Join("    ", parts)
        End Function
#End Region

#Region "focus, selection, find"
        Public Property FocusedRowHandle As Integer
            Get
                EnsureRows()
                If G IsNot Nothing AndAlso G.CurrentCell IsNot Nothing AndAlso G.CurrentCell.RowIndex < DisplayCount Then Return HandleAt(G.CurrentCell.RowIndex)
                Return HandleAt(0)
            End Get
            Set(value As Integer)
                EnsureRows()
                Dim vis = VisibleIndexOf(value)
                If G Is Nothing OrElse vis < 0 Then Return
                FlushSync()
                If vis < G.RowCount AndAlso G.ColumnCount > 0 Then
                    Try
                        G.CurrentCell = G.Rows(vis).Cells(0)
                    Catch ex As InvalidOperationException
                    End Try
                End If
            End Set
        End Property

        Public Property TopRowIndex As Integer
            Get
                Return If(G Is Nothing, 0, Math.Max(0, G.FirstDisplayedScrollingRowIndex))
            End Get
            Set(value As Integer)
                If G Is Nothing Then Return
                FlushSync()
                If G.RowCount = 0 Then Return
                Try
                    G.FirstDisplayedScrollingRowIndex = Math.Max(0, Math.Min(value, G.RowCount - 1))
                Catch ex As InvalidOperationException
                End Try
            End Set
        End Property

        Public Function GetSelectedRows() As Integer()
            EnsureRows()
            If G Is Nothing Then Return If(DisplayCount > 0, {HandleAt(0)}, New Integer() {})
            FlushSync()
            Dim rows = G.SelectedRows.Cast(Of DataGridViewRow)().Select(Function(r) r.Index).Where(Function(i) i >= 0 AndAlso i < DisplayCount).OrderBy(Function(i) i).Select(Function(i) HandleAt(i)).ToArray()
            If rows.Length = 0 AndAlso Not OptionsSelection.MultiSelect AndAlso DisplayCount > 0 Then rows = {FocusedRowHandle}
            Return rows
        End Function

        Public ReadOnly Property SelectedRowsCount As Integer
            Get
                Return GetSelectedRows().Length
            End Get
        End Property

        Public Sub SelectRow(rowHandle As Integer)
            Dim vis = VisibleIndexOf(rowHandle)
            If G Is Nothing OrElse vis < 0 Then Return
            FlushSync()
            If vis < G.RowCount Then G.Rows(vis).Selected = True
        End Sub

        Public Sub SelectAll()
            If G IsNot Nothing Then FlushSync() : G.SelectAll()
        End Sub

        Public Sub ClearSelection()
            If G IsNot Nothing Then G.ClearSelection()
        End Sub

        Public Sub MoveNext()
            Dim vis = VisibleIndexOf(FocusedRowHandle)
            If vis + 1 < DisplayCount Then FocusedRowHandle = HandleAt(vis + 1)
        End Sub

        Public Sub MovePrev()
            Dim vis = VisibleIndexOf(FocusedRowHandle)
            If vis > 0 Then FocusedRowHandle = HandleAt(vis - 1)
        End Sub

        ' Rows whose shown cells contain this text (any case) stay; the rest are filtered out.
        Public Property FindFilterText As String
            Get
                Return _findText
            End Get
            Set(value As String)
                _findText = If(value, "")
                If GridControl IsNot Nothing AndAlso GridControl.FindBox.Text <> _findText Then GridControl.FindBox.Text = _findText
                RefreshData()
            End Set
        End Property

        Public ReadOnly Property IsFindPanelVisible As Boolean
            Get
                Return _findShown
            End Get
        End Property

        Public Sub ShowFindPanel()
            _findShown = True
            If GridControl IsNot Nothing Then GridControl.ShowFind(True)
        End Sub

        Public Sub HideFindPanel()
            _findShown = False
            If GridControl IsNot Nothing Then GridControl.ShowFind(False)
        End Sub

        Public Sub ClearFindFilter()
            FindFilterText = ""
        End Sub

        ' Hit test at a point of the grid's client area.
        Public Function CalcHitInfo(pt As Point) As GridHitInfo
            Dim hi As New GridHitInfo
            If G Is Nothing Then Return hi
            FlushSync()
            Dim ht = G.HitTest(pt.X, pt.Y)
            If ht.RowIndex >= 0 Then hi.RowHandle = HandleAt(ht.RowIndex)
            If ht.ColumnIndex >= 0 AndAlso ht.ColumnIndex < _shown.Count Then hi.Column = _shown(ht.ColumnIndex)
            hi.InRowCell = ht.Type = DataGridViewHitTestType.Cell AndAlso Not IsGroupRow(hi.RowHandle)
            hi.InColumnHeader = ht.Type = DataGridViewHitTestType.ColumnHeader
            Return hi
        End Function
#End Region

#Region "export"
        Private Function ExportTable(asText As Boolean) As List(Of Object())
            EnsureRows()
            Dim cols = Columns.Shown()
            Dim t As New List(Of Object()) From {cols.Select(Function(c) CObj(c.ToString())).ToArray()}
            For Each li In _rows
                t.Add(cols.Select(Function(c) If(asText, DisplayTextAt(li, c), ValueAt(li, c.FieldName, c))).ToArray())
            Next
            Return t
        End Function

        Public Sub ExportToText(filePath As String, Optional options As XtraPrinting.TextExportOptions = Nothing)
            If options Is Nothing Then options = New XtraPrinting.TextExportOptions
            Dim sep = If(options.Separator, vbTab)
            Dim lines = ExportTable(True).Select(Function(r) String.Join(sep, r.Select(Function(v) Quote(CStr(v), sep))))
            IO.File.WriteAllText(filePath, String.Join(vbCrLf, lines) & vbCrLf, If(options.Encoding, Global.System.Text.Encoding.UTF8))
        End Sub

        Private Shared Function Quote(s As String, sep As String) As String
            If sep <> "" AndAlso (s.Contains(sep) OrElse s.Contains("""") OrElse s.Contains(vbLf)) Then Return """" & s.Replace("""", """""") & """"
            Return s
        End Function

        Public Sub ExportToXls(filePath As String, Optional options As XtraPrinting.XlsExportOptions = Nothing)
            WriteSpreadsheet(filePath, ExportTable(options IsNot Nothing AndAlso options.TextExportMode = XtraPrinting.TextExportMode.Text))
        End Sub

        ' Writes rows as an Excel XML spreadsheet (which Excel opens as .xls); numbers stay numbers.
        Friend Shared Sub WriteSpreadsheet(filePath As String, rows As IEnumerable(Of Object()))
            Dim sb As New Global.System.Text.StringBuilder("<?xml version=""1.0""?><?mso-application progid=""Excel.Sheet""?>")
            sb.Append("<Workbook xmlns=""urn:schemas-microsoft-com:office:spreadsheet"" xmlns:ss=""urn:schemas-microsoft-com:office:spreadsheet""><Worksheet ss:Name=""Sheet1""><Table>")
            For Each r In rows
                sb.Append("<Row>")
                For Each v In r
                    Dim num = v IsNot Nothing AndAlso (TypeOf v Is Integer OrElse TypeOf v Is Long OrElse TypeOf v Is Double OrElse TypeOf v Is Decimal OrElse TypeOf v Is Single OrElse TypeOf v Is Short)
                    Dim s = If(num, Convert.ToString(v, Globalization.CultureInfo.InvariantCulture), Convert.ToString(v))
                    sb.Append("<Cell><Data ss:Type=""").Append(If(num, "Number", "String")).Append(""">").Append(Security.SecurityElement.Escape(s)).Append("</Data></Cell>")
                Next
                sb.Append("</Row>")
            Next
            sb.Append("</Table></Worksheet></Workbook>")
            IO.File.WriteAllText(filePath, sb.ToString(), Global.System.Text.Encoding.UTF8)
        End Sub
#End Region

#Region "grid events"
        Private Function ColumnAt(index As Integer) As GridColumn
            Return If(index >= 0 AndAlso index < _shown.Count, _shown(index), Nothing)
        End Function

        Private Sub G_CellValueNeeded(sender As Object, e As DataGridViewCellValueEventArgs) Handles G.CellValueNeeded
            Try
                Dim h = HandleAt(e.RowIndex), col = ColumnAt(e.ColumnIndex)
                If col Is Nothing Then Return
                If IsGroupRow(h) Then
                    If e.ColumnIndex = 0 Then e.Value = GroupText(h)
                Else
                    e.Value = GetRowCellValue(h, col)
                End If
            Catch ex As Exception
                e.Value = Nothing
            End Try
        End Sub

        Private Sub G_CellValuePushed(sender As Object, e As DataGridViewCellValueEventArgs) Handles G.CellValuePushed
            Dim h = HandleAt(e.RowIndex)
            If Not IsGroupRow(h) Then SetRowCellValue(h, ColumnAt(e.ColumnIndex), e.Value)
        End Sub

        Private Sub G_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles G.CellBeginEdit
            Dim col = ColumnAt(e.ColumnIndex)
            e.Cancel = col Is Nothing OrElse Not col.Editable OrElse IsGroupRow(HandleAt(e.RowIndex))
        End Sub

        Private Sub G_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles G.CurrentCellDirtyStateChanged
            If TypeOf G.CurrentCell Is DataGridViewCheckBoxCell AndAlso G.IsCurrentCellDirty Then G.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End Sub

        Private Sub G_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles G.DataError
            e.ThrowException = False
        End Sub

        Private Sub G_Paint(sender As Object, e As PaintEventArgs) Handles G.Paint
            _styleRow = -1
        End Sub

        ' The editor a cell uses: the column's, or the one CustomRowCellEdit hands back.
        Private Function EditorFor(rowHandle As Integer, col As GridColumn) As RepositoryItem
            Dim e As New CustomRowCellEditEventArgs(rowHandle, col, col.ColumnEdit)
            RaiseEvent CustomRowCellEdit(Me, e)
            Return e.RepositoryItem
        End Function

        Private Sub G_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles G.CellFormatting
            Dim h = HandleAt(e.RowIndex), col = ColumnAt(e.ColumnIndex)
            If col Is Nothing OrElse h = GridControl.InvalidRowHandle Then Return
            Dim st = e.CellStyle
            If IsGroupRow(h) Then
                st.BackColor = SystemColors.Control
                e.Value = If(e.ColumnIndex = 0, e.Value, Nothing)
                Return
            End If
            Dim raw = e.Value
            Dim li = GetDataSourceRowIndex(h)
            If Not IsCheck(col) AndAlso Not TypeOf G.Columns(e.ColumnIndex) Is DataGridViewButtonColumn Then
                e.Value = DisplayTextOf(li, col, raw)
                e.FormattingApplied = True
            End If
            If OptionsView.EnableAppearanceOddRow AndAlso e.RowIndex Mod 2 = 1 Then Apply(Appearance.OddRow, st)
            If OptionsView.EnableAppearanceEvenRow AndAlso e.RowIndex Mod 2 = 0 Then Apply(Appearance.EvenRow, st)
            If G.CurrentCell IsNot Nothing AndAlso G.CurrentCell.RowIndex = e.RowIndex Then
                If OptionsSelection.EnableAppearanceFocusedRow Then ApplySelection(Appearance.FocusedRow, st)
                If OptionsSelection.EnableAppearanceFocusedCell AndAlso G.CurrentCell.ColumnIndex = e.ColumnIndex Then ApplySelection(Appearance.FocusedCell, st)
            End If
            If _styleRow <> e.RowIndex Then
                _styleRow = e.RowIndex
                _styleArgs = New RowStyleEventArgs(h)
                RaiseEvent RowStyle(Me, _styleArgs)
            End If
            Apply(_styleArgs.Appearance, st)
            If _styleArgs.HighPriority Then ApplySelection(_styleArgs.Appearance, st)
            Dim rc As New RowCellStyleEventArgs(h, col, raw)
            RaiseEvent RowCellStyle(Me, rc)
            Apply(rc.Appearance, st)
        End Sub

        ' Draws a cell's editor image before its text, and data bars of format rules.
        Private Sub G_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles G.CellPainting
            If e.RowIndex < 0 Then Return
            Dim h = HandleAt(e.RowIndex), col = ColumnAt(e.ColumnIndex)
            If col Is Nothing OrElse IsGroupRow(h) OrElse TypeOf G.Columns(e.ColumnIndex) Is DataGridViewButtonColumn Then Return
            Dim ed = EditorFor(h, col)
            Dim img = If(ed Is Nothing, Nothing, ed.ContextImageOptions.Image)
            Dim rule = FormatRules.FirstOrDefault(Function(fr) fr.ColumnApplyTo Is col AndAlso fr.Rule IsNot Nothing AndAlso fr.Column IsNot Nothing)
            If img Is Nothing AndAlso rule Is Nothing Then Return
            e.Paint(e.CellBounds, DataGridViewPaintParts.Background Or DataGridViewPaintParts.SelectionBackground) ' Mono's PaintBackground leaves out the selection colour
            Dim r = e.CellBounds
            If rule IsNot Nothing Then
                Dim v = ToDecimal(GetRowCellValue(h, rule.Column))
                Dim max = If(rule.Rule.Maximum > rule.Rule.Minimum, rule.Rule.Maximum, _rows.Select(Function(i) Math.Abs(ToDecimal(ValueAt(i, rule.Column.FieldName, rule.Column)))).DefaultIfEmpty(0D).Max())
                If max > 0 Then
                    Dim app = If(v < 0, rule.Rule.AppearanceNegative, rule.Rule.Appearance)
                    Using b As New SolidBrush(If(app.BackColor.A > 0, app.BackColor, Color.SteelBlue))
                        e.Graphics.FillRectangle(b, r.X + 1, r.Y + 2, CInt((r.Width - 2) * Math.Min(1D, Math.Abs(v) / max)), r.Height - 4)
                    End Using
                End If
                If rule.Rule.ShowBarOnly Then e.Handled = True : Return
            End If
            If img IsNot Nothing Then
                Dim s = Math.Min(16, r.Height - 4)
                e.Graphics.DrawImage(img, r.X + 2, r.Y + (r.Height - s) \ 2, s, s)
                r = New Rectangle(r.X + s + 4, r.Y, Math.Max(0, r.Width - s - 4), r.Height)
            End If
            Dim selected = (e.State And DataGridViewElementStates.Selected) <> 0 AndAlso rule Is Nothing
            TextRenderer.DrawText(e.Graphics, Convert.ToString(e.FormattedValue), If(e.CellStyle.Font, G.Font), r,
                                  If(selected, e.CellStyle.SelectionForeColor, e.CellStyle.ForeColor), TextFormatFlags.Left Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            e.Paint(e.CellBounds, DataGridViewPaintParts.Border)
            e.Handled = True
        End Sub

        Private Shared Function ToDecimal(v As Object) As Decimal
            Try
                Return If(v Is Nothing OrElse IsDBNull(v), 0D, Convert.ToDecimal(v))
            Catch ex As Exception
                Return 0D
            End Try
        End Function

        Private Sub G_RowPostPaint(sender As Object, e As DataGridViewRowPostPaintEventArgs) Handles G.RowPostPaint
            If Not G.RowHeadersVisible Then Return
            Dim a As New RowIndicatorCustomDrawEventArgs(HandleAt(e.RowIndex), e.Graphics, New Rectangle(e.RowBounds.Left, e.RowBounds.Top, G.RowHeadersWidth, e.RowBounds.Height))
            a.Info.Appearance.ForeColor = G.RowHeadersDefaultCellStyle.ForeColor
            RaiseEvent CustomDrawRowIndicator(Me, a)
            If a.Info.DisplayText <> "" Then
                TextRenderer.DrawText(e.Graphics, a.Info.DisplayText, G.Font, a.Bounds, a.Info.Appearance.ForeColor, TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)
            End If
        End Sub

        Private Sub G_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles G.CellContentClick
            Dim h = HandleAt(e.RowIndex), col = ColumnAt(e.ColumnIndex)
            If col Is Nothing OrElse e.RowIndex < 0 OrElse IsGroupRow(h) OrElse Not TypeOf G.Columns(e.ColumnIndex) Is DataGridViewButtonColumn Then Return ' a group row has no cells
            Dim ed = TryCast(EditorFor(h, col), RepositoryItemButtonEdit)
            If ed IsNot Nothing AndAlso ed.Buttons.Count > 0 Then ed.RaiseButtonClick(ed.Buttons(0))
        End Sub

        Private Sub G_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles G.CellDoubleClick
            Dim h = HandleAt(e.RowIndex)
            If IsGroupRow(h) Then SetExpanded(h, Not IsExpanded(-h - 1))
        End Sub

        Private Sub G_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles G.ColumnHeaderMouseClick
            Dim col = ColumnAt(e.ColumnIndex)
            If col Is Nothing OrElse e.Button <> MouseButtons.Left OrElse Not OptionsCustomization.AllowSort Then Return
            Dim order = If(col.SortOrder = ColumnSortOrder.Ascending, ColumnSortOrder.Descending, ColumnSortOrder.Ascending)
            BeginDataUpdate()
            For Each c In Columns.Where(Function(x) x IsNot col AndAlso x IsNot _groupColumn)
                c.SortIndex = -1 : c.SortOrder = ColumnSortOrder.None
            Next
            col.SortIndex = 0 : col.SortOrder = order
            EndDataUpdate()
        End Sub

        Private Sub G_MouseDown(sender As Object, e As MouseEventArgs) Handles G.MouseDown
            RaiseEvent MouseDown(Me, e)
        End Sub

        Private Sub G_DoubleClick(sender As Object, e As EventArgs) Handles G.DoubleClick
            RaiseEvent DoubleClick(Me, e)
        End Sub

        ' A right click asks PopupMenuShowing for a menu and shows the one it leaves in e.Menu.
        Private Sub G_MouseUp(sender As Object, e As MouseEventArgs) Handles G.MouseUp
            If e.Button <> MouseButtons.Right Then Return
            Dim hi = CalcHitInfo(e.Location)
            Dim vis = VisibleIndexOf(hi.RowHandle)
            If hi.InRow AndAlso vis >= 0 AndAlso vis < G.RowCount AndAlso Not G.Rows(vis).Selected Then
                G.ClearSelection()
                FocusedRowHandle = hi.RowHandle
            End If
            Dim type = If(hi.InColumnHeader, GridMenuType.Column, If(hi.InRow, If(IsGroupRow(hi.RowHandle), GridMenuType.Group, GridMenuType.Row), GridMenuType.User))
            Dim a As New PopupMenuShowingEventArgs(type, hi, e.Location)
            RaiseEvent PopupMenuShowing(Me, a)
            If a.Allow AndAlso a.Menu IsNot Nothing Then a.Menu.ShowPopup(G, e.Location)
        End Sub
#End Region

        Friend Shared Sub Apply(app As AppearanceObject, st As DataGridViewCellStyle)
            If app.BackColor.A > 0 Then st.BackColor = app.BackColor
            If app.ForeColor.A > 0 Then st.ForeColor = app.ForeColor
            If app.Font IsNot Nothing Then st.Font = app.Font
            Select Case app.TextOptions.HAlignment
                Case HorzAlignment.Near : st.Alignment = DataGridViewContentAlignment.MiddleLeft
                Case HorzAlignment.Center : st.Alignment = DataGridViewContentAlignment.MiddleCenter
                Case HorzAlignment.Far : st.Alignment = DataGridViewContentAlignment.MiddleRight
            End Select
        End Sub

        Private Shared Sub ApplySelection(app As AppearanceObject, st As DataGridViewCellStyle)
            If app.BackColor.A > 0 Then st.SelectionBackColor = app.BackColor
            If app.ForeColor.A > 0 Then st.SelectionForeColor = app.ForeColor
        End Sub

        Friend Shared Sub Merge(src As AppearanceObject, dst As AppearanceObject)
            If src.BackColor.A > 0 Then dst.BackColor = src.BackColor
            If src.BackColor2.A > 0 Then dst.BackColor2 = src.BackColor2
            If src.ForeColor.A > 0 Then dst.ForeColor = src.ForeColor
            If src.BorderColor.A > 0 Then dst.BorderColor = src.BorderColor
            If src.Font IsNot Nothing Then dst.Font = src.Font
        End Sub
    End Class

End Namespace
