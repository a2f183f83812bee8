' Stand-in for DevExpress.Utils.Menu, .Layout (TablePanel), .Behaviors and .DragDrop types the window uses.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace DevExpress.Utils.Menu

    Public Class DXMenuItem
        Public Property Caption As String = ""
        Public Property BeginGroup As Boolean
        Public Property Enabled As Boolean = True
        Public Property Visible As Boolean = True
        Public Property Tag As Object
        Public Property SuperTip As SuperToolTip
        Public ReadOnly Property ImageOptions As New ImageOptions
        Public Event Click As EventHandler

        Public Sub New()
        End Sub

        Public Sub New(caption As String, Optional click As EventHandler = Nothing, Optional image As Image = Nothing)
            Me.Caption = caption
            If click IsNot Nothing Then AddHandler Me.Click, click
            ImageOptions.Image = image
        End Sub

        Friend Sub PerformClick()
            RaiseEvent Click(Me, EventArgs.Empty)
        End Sub

        ' Builds the WinForms item that shows this menu item; clicking it raises Click.
        Friend Overridable Function ToToolStripItem() As ToolStripItem
            Dim t As New ToolStripMenuItem(Caption, ImageOptions.Image) With {.Enabled = Enabled, .Tag = Me}
            If SuperTip IsNot Nothing Then t.ToolTipText = SuperTip.ToString()
            AddHandler t.Click, Sub() PerformClick()
            Return t
        End Function
    End Class

    Public Class DXSubMenuItem
        Inherits DXMenuItem
        Public ReadOnly Property Items As New List(Of DXMenuItem)

        Public Sub New()
        End Sub

        Public Sub New(caption As String)
            MyBase.New(caption)
        End Sub

        Friend Sub FillItems(target As ToolStripItemCollection)
            For Each i In Items
                If Not i.Visible Then Continue For
                If i.BeginGroup AndAlso target.Count > 0 Then target.Add(New ToolStripSeparator())
                target.Add(i.ToToolStripItem())
            Next
        End Sub

        Friend Overrides Function ToToolStripItem() As ToolStripItem
            Dim t = DirectCast(MyBase.ToToolStripItem(), ToolStripMenuItem)
            FillItems(t.DropDownItems)
            Return t
        End Function

        ' Shows the items as a context menu at a point of the given control.
        Friend Sub ShowPopup(owner As Control, location As Point)
            Dim menu As New ContextMenuStrip()
            FillItems(menu.Items)
            If menu.Items.Count = 0 Then Return
            AddHandler menu.Closed, Sub() owner.BeginInvoke(New MethodInvoker(AddressOf menu.Dispose))
            menu.Show(owner, location)
        End Sub
    End Class

End Namespace

Namespace DevExpress.Utils.Layout

    Public Enum TablePanelEntityStyle
        Absolute
        Relative
        AutoSize
        Separator
    End Enum

    Public MustInherit Class TablePanelEntity
        Private _style As TablePanelEntityStyle = TablePanelEntityStyle.Relative
        Private _size As Single = 1
        Friend Owner As Control

        Protected Sub New(style As TablePanelEntityStyle, size As Single)
            _style = style
            _size = size
        End Sub

        Public Property Style As TablePanelEntityStyle
            Get
                Return _style
            End Get
            Set(value As TablePanelEntityStyle)
                _style = value
                Owner?.PerformLayout()
            End Set
        End Property

        Protected Property Size As Single
            Get
                Return _size
            End Get
            Set(value As Single)
                _size = value
                Owner?.PerformLayout()
            End Set
        End Property

        Friend ReadOnly Property Length As Single
            Get
                Return _size
            End Get
        End Property
    End Class

    Public Class TablePanelColumn
        Inherits TablePanelEntity
        Public Sub New()
            MyBase.New(TablePanelEntityStyle.Relative, 1)
        End Sub
        Public Sub New(style As TablePanelEntityStyle, width As Single)
            MyBase.New(style, width)
        End Sub
        Public Property Width As Single
            Get
                Return Size
            End Get
            Set(value As Single)
                Size = value
            End Set
        End Property
    End Class

    Public Class TablePanelRow
        Inherits TablePanelEntity
        Public Sub New()
            MyBase.New(TablePanelEntityStyle.Relative, 1)
        End Sub
        Public Sub New(style As TablePanelEntityStyle, height As Single)
            MyBase.New(style, height)
        End Sub
        Public Property Height As Single
            Get
                Return Size
            End Get
            Set(value As Single)
                Size = value
            End Set
        End Property
    End Class

    Public Class TablePanelEntityCollection(Of T As TablePanelEntity)
        Inherits ObjectModel.Collection(Of T)
        Private ReadOnly _owner As Control
        Friend Sub New(owner As Control)
            _owner = owner
        End Sub
        Public Sub AddRange(items As IEnumerable(Of T))
            For Each i In items
                Add(i)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As T)
            item.Owner = _owner
            MyBase.InsertItem(index, item)
            _owner.PerformLayout()
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            Me(index).Owner = Nothing
            MyBase.RemoveItem(index)
            _owner.PerformLayout()
        End Sub
    End Class

    Public Class XtraLayoutPanelBase
        Inherits Panel
    End Class

    ' Lays its child controls out in a grid of absolute / relative / auto-sized columns and rows.
    Public Class TablePanel
        Inherits XtraLayoutPanelBase
        Implements ISupportInitialize

        Private ReadOnly _cells As New Dictionary(Of Control, Point)
        Public ReadOnly Property Columns As TablePanelEntityCollection(Of TablePanelColumn)
        Public ReadOnly Property Rows As TablePanelEntityCollection(Of TablePanelRow)
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Property UseSkinIndents As Boolean = True

        Public Sub New()
            Columns = New TablePanelEntityCollection(Of TablePanelColumn)(Me)
            Rows = New TablePanelEntityCollection(Of TablePanelRow)(Me)
        End Sub

        Public Shadows Property BorderStyle As XtraEditors.Controls.BorderStyles
            Get
                Return If(MyBase.BorderStyle = Windows.Forms.BorderStyle.None, XtraEditors.Controls.BorderStyles.NoBorder, XtraEditors.Controls.BorderStyles.Simple)
            End Get
            Set(value As XtraEditors.Controls.BorderStyles)
                MyBase.BorderStyle = If(value = XtraEditors.Controls.BorderStyles.NoBorder, Windows.Forms.BorderStyle.None, Windows.Forms.BorderStyle.FixedSingle)
            End Set
        End Property

        Public Sub SetColumn(control As Control, column As Integer)
            _cells(control) = New Point(column, GetRow(control))
            PerformLayout()
        End Sub

        Public Sub SetRow(control As Control, row As Integer)
            _cells(control) = New Point(GetColumn(control), row)
            PerformLayout()
        End Sub

        Public Sub SetCell(control As Control, row As Integer, column As Integer)
            _cells(control) = New Point(column, row)
            PerformLayout()
        End Sub

        Friend Function GetColumn(control As Control) As Integer
            Dim p As Point
            Return If(_cells.TryGetValue(control, p), p.X, 0)
        End Function

        Friend Function GetRow(control As Control) As Integer
            Dim p As Point
            Return If(_cells.TryGetValue(control, p), p.Y, 0)
        End Function

        ' Splits total among the entities: absolute sizes first, auto sizes from the largest child, the rest by relative weight.
        Private Function Sizes(Of T As TablePanelEntity)(items As IList(Of T), total As Integer, auto As Func(Of Integer, Integer)) As Integer()
            If items.Count = 0 Then Return {total}
            Dim result(items.Count - 1) As Integer
            Dim fixedSum = 0, relSum As Single = 0
            For i = 0 To items.Count - 1
                Select Case items(i).Style
                    Case TablePanelEntityStyle.Relative : relSum += items(i).Length
                    Case TablePanelEntityStyle.AutoSize : result(i) = auto(i) : fixedSum += result(i)
                    Case Else : result(i) = CInt(items(i).Length) : fixedSum += result(i)
                End Select
            Next
            Dim rest = Math.Max(0, total - fixedSum)
            For i = 0 To items.Count - 1
                If items(i).Style = TablePanelEntityStyle.Relative AndAlso relSum > 0 Then result(i) = CInt(rest * items(i).Length / relSum)
            Next
            Return result
        End Function

        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            If Columns Is Nothing Then Return
            Dim area = ClientRectangle
            area = New Rectangle(area.X + Padding.Left, area.Y + Padding.Top, area.Width - Padding.Horizontal, area.Height - Padding.Vertical)
            Dim widths = Sizes(Columns, area.Width, Function(c) MaxChild(Function(k) GetColumn(k) = c, Function(k) k.Width + k.Margin.Horizontal))
            Dim heights = Sizes(Rows, area.Height, Function(r) MaxChild(Function(k) GetRow(k) = r, Function(k) k.Height + k.Margin.Vertical))
            For Each child As Control In Controls
                If Not child.Visible Then Continue For
                Dim c = Math.Min(Math.Max(GetColumn(child), 0), widths.Length - 1)
                Dim r = Math.Min(Math.Max(GetRow(child), 0), heights.Length - 1)
                Dim x = area.X, y = area.Y
                For i = 0 To c - 1 : x += widths(i) : Next
                For i = 0 To r - 1 : y += heights(i) : Next
                Dim cell As New Rectangle(x + child.Margin.Left, y + child.Margin.Top, Math.Max(0, widths(c) - child.Margin.Horizontal), Math.Max(0, heights(r) - child.Margin.Vertical))
                child.Bounds = Place(child, cell)
            Next
        End Sub

        Private Function MaxChild(match As Func(Of Control, Boolean), size As Func(Of Control, Integer)) As Integer
            Dim m = 0
            For Each k As Control In Controls
                If k.Visible AndAlso match(k) Then m = Math.Max(m, size(k))
            Next
            Return m
        End Function

        ' Stretches along both anchored sides, else keeps the control's size at the anchored side (centred when neither).
        Private Shared Function Place(child As Control, cell As Rectangle) As Rectangle
            Dim a = If(child.Dock = DockStyle.Fill, AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right, child.Anchor)
            Dim w = child.Width, h = child.Height, x = cell.X, y = cell.Y
            Dim l = (a And AnchorStyles.Left) <> 0, rt = (a And AnchorStyles.Right) <> 0
            Dim t = (a And AnchorStyles.Top) <> 0, b = (a And AnchorStyles.Bottom) <> 0
            If l AndAlso rt Then w = cell.Width Else If rt Then x = cell.Right - w Else If Not l Then x = cell.X + (cell.Width - w) \ 2
            If t AndAlso b Then h = cell.Height Else If b Then y = cell.Bottom - h Else If Not t Then y = cell.Y + (cell.Height - h) \ 2
            Return New Rectangle(x, y, w, h)
        End Function

        Protected Overrides Sub OnControlRemoved(e As ControlEventArgs)
            _cells.Remove(e.Control)
            MyBase.OnControlRemoved(e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            SuspendLayout()
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ResumeLayout()
        End Sub
    End Class

End Namespace

Namespace DevExpress.Utils.Behaviors

    Public Class Behavior
        Public ReadOnly Property Kind As Type
        Public ReadOnly Property Settings As Object()
        Friend Sub New(kind As Type, ParamArray settings As Object())
            Me.Kind = kind
            Me.Settings = settings
        End Sub
    End Class

    ' Keeps the behaviours attached to each component.
    Public Class BehaviorManager
        Inherits Component
        Implements ISupportInitialize
        Private ReadOnly _map As New Dictionary(Of Object, Behavior())

        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Sub SetBehaviors(component As Object, behaviors As Behavior())
            _map(component) = behaviors
        End Sub

        Friend Function GetBehaviors(component As Object) As Behavior()
            Dim b As Behavior() = Nothing
            Return If(_map.TryGetValue(component, b), b, New Behavior() {})
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace DevExpress.Utils.Behaviors.Common
    Public Enum FileIconSize
        Small
        Large
    End Enum

    Public Class FileIconBehavior
        Public Shared Function Create(sourceType As Type, size As FileIconSize, defaultImage As Object, defaultFolderImage As Object) As Behavior
            Return New Behavior(GetType(FileIconBehavior), sourceType, size, defaultImage, defaultFolderImage)
        End Function
    End Class
End Namespace

Namespace DevExpress.Utils.DragDrop
    Public Class DragDropEvents
        Inherits Component
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub
    End Class

    Public Class DragDropBehavior
        Public Shared Function Create(sourceType As Type, allowDrop As Boolean, allowDrag As Boolean, previewVisible As Boolean, insertIndicatorVisible As Boolean, events As DragDropEvents) As Behaviors.Behavior
            Return New Behaviors.Behavior(GetType(DragDropBehavior), sourceType, allowDrop, allowDrag, previewVisible, insertIndicatorVisible, events)
        End Function
    End Class
End Namespace
