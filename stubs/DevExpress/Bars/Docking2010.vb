' Stand-in for DevExpress.XtraBars.Docking2010: a DocumentManager whose WidgetView lays documents out in its container.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraBars.Docking2010.Views

Namespace DevExpress.XtraBars.Docking
    ' The window imports this namespace but uses none of its types.
    Friend Module DockingNamespace
    End Module
End Namespace

Namespace DevExpress.XtraBars.Docking2010

    ' Connects a view to the control its documents are shown in.
    Public Class DocumentManager
        Inherits Component
        Implements ISupportInitialize

        Private _view As BaseView
        Private _container As Control

        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Event DocumentActivate As EventHandler(Of DocumentEventArgs)

        Public ReadOnly Property ViewCollection As New ViewCollection

        Public Property View As BaseView
            Get
                Return _view
            End Get
            Set(value As BaseView)
                If _view IsNot Nothing Then _view.Attach(Nothing)
                _view = value
                If value IsNot Nothing Then
                    If Not ViewCollection.Contains(value) Then ViewCollection.Add(value)
                    value.Manager = Me
                    value.Attach(_container)
                End If
            End Set
        End Property

        Public Property ContainerControl As Control
            Get
                Return _container
            End Get
            Set(value As Control)
                _container = value
                If _view IsNot Nothing Then _view.Attach(value)
            End Set
        End Property

        Friend Sub OnDocumentActivate(doc As BaseDocument)
            RaiseEvent DocumentActivate(Me, New DocumentEventArgs(doc))
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class ViewCollection
        Inherits Collection(Of BaseView)
        Public Sub AddRange(views As IEnumerable(Of BaseView))
            For Each v In views
                Add(v)
            Next
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraBars.Docking2010.Views

    Public Class DocumentEventArgs
        Inherits EventArgs
        Public Sub New(document As BaseDocument)
            Me.Document = document
        End Sub
        Public ReadOnly Property Document As BaseDocument
    End Class

    ' Raised when a document has no control yet; the handler supplies it through Control.
    Public Class QueryControlEventArgs
        Inherits DocumentEventArgs
        Public Sub New(document As BaseDocument)
            MyBase.New(document)
        End Sub
        Public Property Control As Control
    End Class

    Public Class PopupMenuShowingEventArgs
        Inherits CancelEventArgs
        Public Sub New(document As BaseDocument)
            Me.Document = document
        End Sub
        Public ReadOnly Property Document As BaseDocument
    End Class

    ' A document: a control shown by a view, with a caption above it.
    Public Class BaseDocument
        Private _control As Control
        Friend Host As Panel
        Friend View As BaseView

        Public Property Caption As String = ""
        Public Property ControlName As String = ""
        Public Property Tag As Object
        Public Property AllowCaptionColorBlending As Boolean = True

        Public ReadOnly Property Control As Control
            Get
                Return _control
            End Get
        End Property

        Friend Sub SetControl(value As Control)
            _control = value
        End Sub
    End Class

    ' Common part of the views: holds the documents and places their controls in the manager's container.
    Public MustInherit Class BaseView
        Inherits Component
        Implements ISupportInitialize

        Private _container As Control
        Private _updating As Integer

        Public Sub New()
            Documents = New DocumentCollection(Me)
        End Sub

        Public Event QueryControl As EventHandler(Of QueryControlEventArgs)
        Public Event PopupMenuShowing As EventHandler(Of PopupMenuShowingEventArgs)

        Public Property Manager As DocumentManager
        Public ReadOnly Property Documents As DocumentCollection
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Appearance As New AppearanceObject

        Friend Sub Attach(container As Control)
            If _container IsNot Nothing Then
                RemoveHandler _container.Resize, AddressOf ContainerResized
                For Each d In Documents
                    If d.Host IsNot Nothing Then _container.Controls.Remove(d.Host)
                Next
            End If
            _container = container
            If container IsNot Nothing Then
                AddHandler container.Resize, AddressOf ContainerResized
                If Appearance.BackColor <> Color.Empty AndAlso Appearance.BackColor <> Color.Transparent Then container.BackColor = Appearance.BackColor
                For Each d In Documents
                    ShowDocument(d)
                Next
            End If
            PerformLayout()
        End Sub

        Private Sub ContainerResized(sender As Object, e As EventArgs)
            PerformLayout()
        End Sub

        Friend Sub ShowDocument(d As BaseDocument)
            d.View = Me
            If _container Is Nothing Then Return
            If d.Control Is Nothing Then
                Dim e As New QueryControlEventArgs(d)
                RaiseEvent QueryControl(Me, e)
                d.SetControl(e.Control)
            End If
            If d.Host Is Nothing Then
                d.Host = New Panel With {.BackColor = Color.Transparent}
                Dim showMenu As MouseEventHandler = Sub(s, e) If e.Button = MouseButtons.Right Then RaiseEvent PopupMenuShowing(Me, New PopupMenuShowingEventArgs(d))
                AddHandler d.Host.MouseUp, showMenu
                AddHandler d.Host.Click, Sub() If Manager IsNot Nothing Then Manager.OnDocumentActivate(d)
            End If
            If d.Control IsNot Nothing AndAlso d.Control.Parent IsNot d.Host Then
                d.Control.Dock = DockStyle.Fill
                d.Host.Controls.Add(d.Control)
                d.Control.BringToFront()
            End If
            If Not String.IsNullOrEmpty(d.Caption) AndAlso ShowCaptions Then
                Dim cap = d.Host.Controls.OfType(Of Label)().FirstOrDefault()
                If cap Is Nothing Then
                    cap = New Label With {.Dock = DockStyle.Top, .Height = 18, .AutoEllipsis = True}
                    d.Host.Controls.Add(cap)
                End If
                cap.Text = d.Caption
            End If
            If d.Host.Parent IsNot _container Then _container.Controls.Add(d.Host)
        End Sub

        Friend Sub HideDocument(d As BaseDocument)
            If d.Host IsNot Nothing AndAlso d.Host.Parent IsNot Nothing Then d.Host.Parent.Controls.Remove(d.Host)
            d.View = Nothing
            PerformLayout()
        End Sub

        Protected Overridable ReadOnly Property ShowCaptions As Boolean
            Get
                Return True
            End Get
        End Property

        Public Sub BeginUpdateAnimation()
            _updating += 1
        End Sub

        Public Sub EndUpdateAnimation()
            _updating = Math.Max(0, _updating - 1)
            PerformLayout()
        End Sub

        ' Lays the documents out again unless an update is open.
        Friend Sub PerformLayout()
            If _updating > 0 OrElse _container Is Nothing Then Return
            _container.SuspendLayout()
            LayoutDocuments(_container.ClientRectangle)
            _container.ResumeLayout()
        End Sub

        Protected MustOverride Sub LayoutDocuments(bounds As Rectangle)

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            PerformLayout()
        End Sub
    End Class

    Public Class DocumentCollection
        Inherits Collection(Of BaseDocument)
        Private ReadOnly _view As BaseView

        Friend Sub New(view As BaseView)
            _view = view
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As BaseDocument)
            MyBase.InsertItem(index, item)
            _view.ShowDocument(item)
            _view.PerformLayout()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Dim item = Me(index)
            MyBase.RemoveItem(index)
            _view.HideDocument(item)
        End Sub

        Protected Overrides Sub ClearItems()
            Dim items = New List(Of BaseDocument)(Me)
            MyBase.ClearItems()
            For Each d In items
                _view.HideDocument(d)
            Next
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As BaseDocument)
            RemoveItem(index)
            InsertItem(index, item)
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraBars.Docking2010.Views.NoDocuments
    Public Class NoDocumentsView
        Inherits BaseView
        Protected Overrides Sub LayoutDocuments(bounds As Rectangle)
            For Each d In Documents
                If d.Host IsNot Nothing Then d.Host.Bounds = bounds
            Next
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraBars.Docking2010.Views.Widget

    Public Enum LayoutMode
        FlowLayout
        TableLayout
    End Enum

    Public Enum LengthUnitType
        Pixel
        Star
        AutoSize
    End Enum

    Public Class Length
        Public Property UnitType As LengthUnitType = LengthUnitType.Star
        Public Property UnitValue As Double = 1
    End Class

    Public Class RowDefinition
        Public ReadOnly Property Length As New Length
    End Class

    Public Class ColumnDefinition
        Public ReadOnly Property Length As New Length
    End Class

    Public Class DefinitionCollection(Of T As {New, Class})
        Inherits Collection(Of T)
        Friend Owner As WidgetView
        Protected Overrides Sub InsertItem(index As Integer, item As T)
            MyBase.InsertItem(index, item)
            If Owner IsNot Nothing Then Owner.PerformLayout()
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            If Owner IsNot Nothing Then Owner.PerformLayout()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            If Owner IsNot Nothing Then Owner.PerformLayout()
        End Sub
    End Class

    Public Class ColumnDefinitionCollection
        Inherits DefinitionCollection(Of ColumnDefinition)
        Public Sub AddColumn(value As Double, unitType As LengthUnitType)
            Dim c As New ColumnDefinition
            c.Length.UnitValue = value
            c.Length.UnitType = unitType
            Add(c)
        End Sub
    End Class

    Public Class RowDefinitionCollection
        Inherits DefinitionCollection(Of RowDefinition)
    End Class

    Public Class WidgetDocumentProperties
        Public Property AllowFloat As Boolean = True
        Public Property ShowBorders As Boolean = True
        Public Property ShowCloseButton As Boolean = True
        Public Property ShowMaximizeButton As Boolean = True
    End Class

    Public Class StackGroupContainer
        Public Property Orientation As Orientation = Orientation.Horizontal
    End Class

    ' A widget document: its place is a table cell (RowIndex/ColumnIndex) or the next slot of the flow.
    Public Class Document
        Inherits BaseDocument
        Private _row, _column, _width, _height As Integer

        Public Property RowIndex As Integer
            Get
                Return _row
            End Get
            Set(value As Integer)
                _row = value : Relayout()
            End Set
        End Property
        Public Property ColumnIndex As Integer
            Get
                Return _column
            End Get
            Set(value As Integer)
                _column = value : Relayout()
            End Set
        End Property
        Public Property Width As Integer
            Get
                Return _width
            End Get
            Set(value As Integer)
                _width = value : Relayout()
            End Set
        End Property
        Public Property Height As Integer
            Get
                Return _height
            End Get
            Set(value As Integer)
                _height = value : Relayout()
            End Set
        End Property

        Private Sub Relayout()
            If View IsNot Nothing Then View.PerformLayout()
        End Sub
    End Class

    ' Lays documents out as a flow (one after another) or as a table of row and column definitions.
    Public Class WidgetView
        Inherits BaseView

        Private _mode As LayoutMode
        Private _spacing As Integer = 3

        Public Sub New()
            Rows.Owner = Me
            Columns.Owner = Me
        End Sub
        Public Sub New(container As IContainer)
            Me.New()
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public ReadOnly Property Rows As New RowDefinitionCollection
        Public ReadOnly Property Columns As New ColumnDefinitionCollection
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property DocumentProperties As New WidgetDocumentProperties
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property RootContainer As New StackGroupContainer
        Public Property AllowDocumentStateChangeAnimation As DefaultBoolean
        Public Property AllowStartupAnimation As DefaultBoolean
        Public Property UseDocumentSelector As DefaultBoolean

        Public Property LayoutMode As LayoutMode
            Get
                Return _mode
            End Get
            Set(value As LayoutMode)
                _mode = value : PerformLayout()
            End Set
        End Property

        Public Property DocumentSpacing As Integer
            Get
                Return _spacing
            End Get
            Set(value As Integer)
                _spacing = value : PerformLayout()
            End Set
        End Property

        Public Function AddDocument(control As Control, Optional caption As String = Nothing) As Document
            Dim d As New Document With {.Caption = If(caption, "")}
            d.SetControl(control)
            Documents.Add(d)
            Return d
        End Function

        Protected Overrides Sub LayoutDocuments(bounds As Rectangle)
            Dim docs = Documents.Where(Function(x) x.Host IsNot Nothing).ToList()
            If _mode = LayoutMode.FlowLayout Then
                Dim vertical = RootContainer.Orientation = Orientation.Vertical
                Dim pos = If(vertical, bounds.Top, bounds.Left)
                For Each b In docs
                    Dim d = TryCast(b, Document)
                    Dim w = If(d IsNot Nothing AndAlso d.Width > 0, d.Width, If(vertical, bounds.Width, 200))
                    Dim h = If(d IsNot Nothing AndAlso d.Height > 0, d.Height, If(vertical, 120, bounds.Height))
                    If vertical Then
                        b.Host.SetBounds(bounds.Left, pos, w, h) : pos += h + _spacing
                    Else
                        b.Host.SetBounds(pos, bounds.Top, w, h) : pos += w + _spacing
                    End If
                Next
                Return
            End If
            Dim rowSizes = Sizes(Rows.Select(Function(r) r.Length).ToList(), bounds.Height, Function(i) docs.OfType(Of Document)().Where(Function(x) x.RowIndex = i).Select(Function(x) x.Height).DefaultIfEmpty(0).Max())
            Dim colSizes = Sizes(Columns.Select(Function(c) c.Length).ToList(), bounds.Width, Function(i) docs.OfType(Of Document)().Where(Function(x) x.ColumnIndex = i).Select(Function(x) x.Width).DefaultIfEmpty(0).Max())
            For Each b In docs
                Dim d = TryCast(b, Document)
                Dim r = If(d Is Nothing, 0, Math.Max(0, Math.Min(d.RowIndex, rowSizes.Count - 1)))
                Dim c = If(d Is Nothing, 0, Math.Max(0, Math.Min(d.ColumnIndex, colSizes.Count - 1)))
                Dim x = bounds.Left + colSizes.Take(c).Sum()
                Dim y = bounds.Top + rowSizes.Take(r).Sum()
                b.Host.SetBounds(x, y, Math.Max(0, colSizes(c) - _spacing), Math.Max(0, rowSizes(r) - _spacing))
            Next
        End Sub

        ' Pixel lengths are fixed, AutoSize takes the largest document in the line (or its value), Star shares the rest.
        Private Function Sizes(lengths As List(Of Length), total As Integer, content As Func(Of Integer, Integer)) As List(Of Integer)
            If lengths.Count = 0 Then Return New List(Of Integer) From {total}
            Dim result As New List(Of Integer)
            Dim stars As Double = 0
            For i = 0 To lengths.Count - 1
                Select Case lengths(i).UnitType
                    Case LengthUnitType.Pixel : result.Add(CInt(lengths(i).UnitValue) + _spacing)
                    Case LengthUnitType.AutoSize
                        Dim c = content(i)
                        result.Add(If(c > 0, c, CInt(lengths(i).UnitValue)) + _spacing)
                    Case Else : result.Add(0) : stars += lengths(i).UnitValue
                End Select
            Next
            Dim rest = Math.Max(0, total - result.Sum())
            For i = 0 To lengths.Count - 1
                If lengths(i).UnitType = LengthUnitType.Star AndAlso stars > 0 Then result(i) = CInt(rest * lengths(i).UnitValue / stars)
            Next
            Return result
        End Function
    End Class

End Namespace
