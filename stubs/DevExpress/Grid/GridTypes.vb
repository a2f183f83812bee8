' Stand-in for DevExpress.Data and the small DevExpress.XtraGrid types (enums, columns, summaries, event args, localizer, menu).
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid

Namespace DevExpress.Data
    Public Enum CacheRowValuesMode
        CacheAll
        Disabled
    End Enum

    Public Enum ColumnSortOrder
        None
        Ascending
        Descending
    End Enum

    Public Enum SummaryItemType
        Sum
        Min
        Max
        Count
        Average
        Custom
        None
    End Enum

    Public Enum CustomSummaryProcess
        Start
        Calculate
        Finalize
    End Enum

    Public Class CustomSummaryEventArgs
        Inherits EventArgs
        Public Property SummaryProcess As CustomSummaryProcess
        Public Property Item As Object
        Public Property RowHandle As Integer
        Public Property FieldValue As Object
        Public Property TotalValue As Object
    End Class

    Public Delegate Sub CustomSummaryEventHandler(sender As Object, e As CustomSummaryEventArgs)
End Namespace

Namespace DevExpress.Data.Mask
    ' Named by type in mask settings; the regular-expression check itself belongs to the editor.
    Public Class RegExpMaskManager
    End Class
End Namespace

Namespace DevExpress.XtraGrid
    Public Enum ColumnGroupInterval
        [Default]
        Value
        [Date]
        DisplayText
    End Enum

    Public Enum ColumnSortMode
        [Default]
        Value
        DisplayText
        Custom
    End Enum

    Public Class GridSummaryItem
        Public Property SummaryType As Data.SummaryItemType = Data.SummaryItemType.None
        Public Property FieldName As String = ""
        Public Property DisplayFormat As String = ""
        Public Property Tag As Object
        Public Sub New()
        End Sub
        Public Sub New(summaryType As Data.SummaryItemType, Optional fieldName As String = "", Optional displayFormat As String = "")
            Me.SummaryType = summaryType
            Me.FieldName = fieldName
            Me.DisplayFormat = displayFormat
        End Sub
        Friend Function Format(value As Object) As String
            Dim f = If(String.IsNullOrEmpty(DisplayFormat), "{0}", DisplayFormat)
            Try
                Return String.Format(f, value)
            Catch ex As FormatException
                Return f
            End Try
        End Function
    End Class

    Public Class GridColumnSummaryItem
        Inherits GridSummaryItem
        Public Sub New()
        End Sub
        Public Sub New(summaryType As Data.SummaryItemType, Optional fieldName As String = "", Optional displayFormat As String = "")
            MyBase.New(summaryType, fieldName, displayFormat)
        End Sub
    End Class

    Public Class GridColumnSummaryItemCollection
        Inherits List(Of GridSummaryItem)
        Private ReadOnly _column As GridColumn
        Friend Sub New(column As GridColumn)
            _column = column
        End Sub
        Public Overloads Function Add(summaryType As Data.SummaryItemType) As GridColumnSummaryItem
            Dim item As New GridColumnSummaryItem(summaryType, _column.FieldName)
            Add(item)
            Return item
        End Function
    End Class

    ' A conditional-format rule: Rule is painted in ColumnApplyTo from the values of Column.
    Public Class GridFormatRule
        Public Property Name As String = ""
        Public Property Column As GridColumn
        Public Property ColumnApplyTo As GridColumn
        Public Property Rule As XtraEditors.FormatConditionRuleDataBar
    End Class

    Public Class GridNavigator
        Public Property Margin As Padding
        Public Property TextStringFormat As String = ""
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Columns
    Public Class OptionsColumn
        Public Property AllowEdit As Boolean = True
        Public Property [ReadOnly] As Boolean
        Public Property Printable As DefaultBoolean = DefaultBoolean.Default
    End Class

    ' A grid column: FieldName names the row's property (or an unbound value); the rest shapes how the view shows it.
    <DesignTimeVisible(False), ToolboxItem(False)>
    Public Class GridColumn
        Inherits Component
        Friend View As GridView
        Private _caption As String = ""
        Private _fieldName As String = ""
        Private _visibleIndex As Integer = -1
        Private _width As Integer = 75
        Private _groupIndex As Integer = -1
        Private _sortIndex As Integer = -1
        Private _sortOrder As Data.ColumnSortOrder

        Public Sub New()
            Summary = New GridColumnSummaryItemCollection(Me)
        End Sub

        Public Property Name As String = ""
        Public Property ToolTip As String = ""
        Public Property MinWidth As Integer = 20
        Public Property MaxWidth As Integer
        Public Property ColumnEdit As RepositoryItem
        Public Property UnboundDataType As Type
        Public Property UnboundExpression As String = ""
        Public Property GroupInterval As ColumnGroupInterval
        Public Property ShowButtonMode As Views.Base.ShowButtonModeEnum
        Public Property Tag As Object
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property AppearanceCell As New AppearanceObject
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property AppearanceHeader As New AppearanceObject
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property DisplayFormat As New FormatInfo
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property GroupFormat As New FormatInfo
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property OptionsColumn As New OptionsColumn
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Summary As GridColumnSummaryItemCollection

        ' The column's first summary, made on first use.
        Public ReadOnly Property SummaryItem As GridColumnSummaryItem
            Get
                If Summary.Count = 0 Then Summary.Add(New GridColumnSummaryItem(Data.SummaryItemType.None, FieldName))
                Return TryCast(Summary(0), GridColumnSummaryItem)
            End Get
        End Property

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = value : Changed(False)
            End Set
        End Property

        Public Property FieldName As String
            Get
                Return _fieldName
            End Get
            Set(value As String)
                _fieldName = If(value, "") : Changed(True)
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return _width
            End Get
            Set(value As Integer)
                _width = value : Changed(False)
            End Set
        End Property

        ' VisibleIndex -1 hides the column; the view renumbers the shown columns 0..n-1.
        Public Property VisibleIndex As Integer
            Get
                Return _visibleIndex
            End Get
            Set(value As Integer)
                _visibleIndex = value
                If View IsNot Nothing Then View.Columns.Renumber(Me) : Changed(False)
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visibleIndex >= 0
            End Get
            Set(value As Boolean)
                If value = Visible Then Return
                VisibleIndex = If(value, If(View Is Nothing, 0, View.Columns.VisibleCount), -1)
            End Set
        End Property

        Public Property GroupIndex As Integer
            Get
                Return _groupIndex
            End Get
            Set(value As Integer)
                _groupIndex = value : Changed(True)
            End Set
        End Property

        Public Property SortIndex As Integer
            Get
                Return _sortIndex
            End Get
            Set(value As Integer)
                _sortIndex = value : Changed(True)
            End Set
        End Property

        Public Property SortOrder As Data.ColumnSortOrder
            Get
                Return _sortOrder
            End Get
            Set(value As Data.ColumnSortOrder)
                _sortOrder = value
                If value <> Data.ColumnSortOrder.None AndAlso _sortIndex < 0 AndAlso View IsNot Nothing Then
                    _sortIndex = View.Columns.Where(Function(c) c.SortIndex >= 0).Count()
                End If
                Changed(True)
            End Set
        End Property

        Friend ReadOnly Property Editable As Boolean
            Get
                Return OptionsColumn.AllowEdit AndAlso Not OptionsColumn.ReadOnly
            End Get
        End Property

        Friend Sub SetVisibleIndex(index As Integer)
            _visibleIndex = index
        End Sub

        Private Sub Changed(rows As Boolean)
            If View IsNot Nothing Then View.ColumnChanged(rows)
        End Sub

        Public Overrides Function ToString() As String
            Return If(_caption <> "", _caption, _fieldName)
        End Function
    End Class

    Public Class GridColumnCollection
        Inherits List(Of GridColumn)
        Private ReadOnly _view As GridView
        Friend Sub New(view As GridView)
            _view = view
        End Sub

        ' A column by field name (or, failing that, by Name); Nothing when there is none.
        Default Public Overloads ReadOnly Property Item(fieldName As String) As GridColumn
            Get
                Return If(ColumnByFieldName(fieldName), Find(Function(c) c.Name = fieldName))
            End Get
        End Property

        Public Function ColumnByFieldName(fieldName As String) As GridColumn
            Return Find(Function(c) String.Equals(c.FieldName, fieldName, StringComparison.Ordinal))
        End Function

        Public Overloads Sub Add(column As GridColumn)
            AddRange({column})
        End Sub

        Public Overloads Sub AddRange(columns As IEnumerable(Of GridColumn))
            For Each c In columns
                c.View = _view
                MyBase.Add(c)
            Next
            Renumber(Nothing)
            _view.ColumnChanged(True)
        End Sub

        Public Overloads Sub Clear()
            For Each c In Me
                c.View = Nothing
            Next
            MyBase.Clear()
            _view.ColumnChanged(True)
        End Sub

        Friend ReadOnly Property VisibleCount As Integer
            Get
                Return Where(Function(c) c.Visible).Count()
            End Get
        End Property

        Friend Function Shown() As List(Of GridColumn)
            Return Where(Function(c) c.Visible).OrderBy(Function(c) c.VisibleIndex).ToList()
        End Function

        ' Gives the shown columns consecutive indexes; the column just moved takes its asked place.
        Friend Sub Renumber(moved As GridColumn)
            Dim shownCols = Where(Function(c) c.Visible AndAlso c IsNot moved).OrderBy(Function(c) c.VisibleIndex).ToList()
            If moved IsNot Nothing AndAlso moved.Visible Then shownCols.Insert(Math.Min(moved.VisibleIndex, shownCols.Count), moved)
            For i = 0 To shownCols.Count - 1
                shownCols(i).SetVisibleIndex(i)
            Next
        End Sub
    End Class

    Public Class GridColumnSortInfo
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property SortOrder As Data.ColumnSortOrder
        Public Sub New(column As GridColumn, sortOrder As Data.ColumnSortOrder)
            Me.Column = column
            Me.SortOrder = sortOrder
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Extensions
    ' Named by type as the drag source of a behaviour; the dragging itself is the behaviour's.
    Public Class ColumnViewDragDropSource
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Localization
    Public Enum GridStringId
        FindControlFindButton
        FindControlClearButton
        FindControlFindNavigateBack
        FindControlFindNavigateForward
        ColumnFindFilterButton
    End Enum

    ' Captions the grid shows; a derived class set as Active replaces them.
    Public Class GridLocalizer
        Public Shared Property Active As GridLocalizer = New GridLocalizer
        Public Overridable Function GetLocalizedString(id As GridStringId) As String
            Select Case id
                Case GridStringId.FindControlFindButton : Return "Find"
                Case GridStringId.FindControlClearButton : Return "Clear"
                Case GridStringId.FindControlFindNavigateBack : Return "<"
                Case GridStringId.FindControlFindNavigateForward : Return ">"
                Case Else : Return "Find"
            End Select
        End Function
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Menu
    ' A popup menu of a grid view; shown by the view when PopupMenuShowing leaves it in e.Menu.
    Public Class GridViewMenu
        Inherits Utils.Menu.DXSubMenuItem
        Public ReadOnly Property View As GridView
        Public Sub New(view As GridView)
            Me.View = view
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Base
    Public Enum ScrollVisibility
        Never
        Always
        Auto
    End Enum

    Public Enum ShowButtonModeEnum
        [Default]
        ShowAlways
        ShowForFocusedRow
        ShowForFocusedCell
        ShowOnlyInEditor
    End Enum

    Public Class CellValueChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property Value As Object
        Public Sub New(rowHandle As Integer, column As GridColumn, value As Object)
            Me.RowHandle = rowHandle : Me.Column = column : Me.Value = value
        End Sub
    End Class
    Public Delegate Sub CellValueChangedEventHandler(sender As Object, e As CellValueChangedEventArgs)

    Public Class CustomColumnDataEventArgs
        Inherits EventArgs
        Public Property Column As GridColumn
        Public Property ListSourceRowIndex As Integer
        Public Property Row As Object
        Public Property IsGetData As Boolean
        Public ReadOnly Property IsSetData As Boolean
            Get
                Return Not IsGetData
            End Get
        End Property
        Public Property Value As Object
    End Class
    Public Delegate Sub CustomColumnDataEventHandler(sender As Object, e As CustomColumnDataEventArgs)

    Public Class CustomColumnDisplayTextEventArgs
        Inherits EventArgs
        Public Property Column As GridColumn
        Public Property ListSourceRowIndex As Integer
        Public Property GroupRowHandle As Integer
        Public Property IsForGroupRow As Boolean
        Public Property Value As Object
        Public Property DisplayText As String
    End Class
    Public Delegate Sub CustomColumnDisplayTextEventHandler(sender As Object, e As CustomColumnDisplayTextEventArgs)
End Namespace

Namespace DevExpress.XtraGrid.Views.Grid
    Public Enum DrawFocusRectStyle
        None
        CellFocus
        RowFocus
        RowFullFocus
    End Enum

    Public Enum GridMenuType
        User
        Column
        Footer
        Row
        Group
        Summary
    End Enum

    Public Enum GridMultiSelectMode
        RowSelect
        CellSelect
        CheckBoxRowSelect
    End Enum

    Public Class RowStyleEventArgs
        Inherits EventArgs
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Property HighPriority As Boolean
        Public Sub New(rowHandle As Integer)
            Me.RowHandle = rowHandle
        End Sub
    End Class
    Public Delegate Sub RowStyleEventHandler(sender As Object, e As RowStyleEventArgs)

    Public Class RowCellStyleEventArgs
        Inherits EventArgs
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property CellValue As Object
        Public Property Appearance As New AppearanceObject
        Public Sub New(rowHandle As Integer, column As GridColumn, cellValue As Object)
            Me.RowHandle = rowHandle : Me.Column = column : Me.CellValue = cellValue
        End Sub
        ' Takes over every colour and font the given appearance sets.
        Public Sub CombineAppearance(appearance As AppearanceObject)
            If appearance Is Me.Appearance Then Return
            GridView.Merge(appearance, Me.Appearance)
        End Sub
    End Class
    Public Delegate Sub RowCellStyleEventHandler(sender As Object, e As RowCellStyleEventArgs)

    Public Class IndicatorObjectInfoArgs
        Public Property DisplayText As String = ""
        Public Property IsRowIndicator As Boolean = True
        Public ReadOnly Property Appearance As New AppearanceObject
    End Class

    Public Class RowIndicatorCustomDrawEventArgs
        Inherits EventArgs
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Info As New IndicatorObjectInfoArgs
        Public ReadOnly Property Graphics As Graphics
        Public ReadOnly Property Bounds As Rectangle
        Public Property Handled As Boolean
        Public Sub New(rowHandle As Integer, graphics As Graphics, bounds As Rectangle)
            Me.RowHandle = rowHandle : Me.Graphics = graphics : Me.Bounds = bounds
        End Sub
    End Class
    Public Delegate Sub RowIndicatorCustomDrawEventHandler(sender As Object, e As RowIndicatorCustomDrawEventArgs)

    Public Class CustomRowCellEditEventArgs
        Inherits EventArgs
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public Property RepositoryItem As RepositoryItem
        Public Sub New(rowHandle As Integer, column As GridColumn, item As RepositoryItem)
            Me.RowHandle = rowHandle : Me.Column = column : RepositoryItem = item
        End Sub
    End Class
    Public Delegate Sub CustomRowCellEditEventHandler(sender As Object, e As CustomRowCellEditEventArgs)

    Public Class PopupMenuShowingEventArgs
        Inherits EventArgs
        Public Property Menu As Menu.GridViewMenu
        Public ReadOnly Property MenuType As GridMenuType
        Public ReadOnly Property HitInfo As ViewInfo.GridHitInfo
        Public Property Allow As Boolean = True
        Public Property Point As Point
        Public Sub New(menuType As GridMenuType, hitInfo As ViewInfo.GridHitInfo, point As Point)
            Me.MenuType = menuType : Me.HitInfo = hitInfo : Me.Point = point
        End Sub
    End Class
    Public Delegate Sub PopupMenuShowingEventHandler(sender As Object, e As PopupMenuShowingEventArgs)
End Namespace

Namespace DevExpress.XtraGrid.Views.Grid.ViewInfo
    Public Class GridHitInfo
        Public Property RowHandle As Integer = GridControl.InvalidRowHandle
        Public Property Column As GridColumn
        Public Property InRowCell As Boolean
        Public Property InColumnHeader As Boolean
        Public ReadOnly Property InRow As Boolean
            Get
                Return RowHandle <> GridControl.InvalidRowHandle
            End Get
        End Property
    End Class
End Namespace
