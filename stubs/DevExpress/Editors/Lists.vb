' Stand-in for the DevExpress.XtraEditors list boxes with item templates (.TableLayout, .ViewInfo) the window uses.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.TableLayout
Imports DevExpress.XtraEditors.ViewInfo

Namespace DevExpress.XtraEditors.TableLayout

    Public Class TableDefinitionLength
        Public Property Value As Double
    End Class

    Public Class TableColumnDefinition
        Public ReadOnly Property Length As New TableDefinitionLength
    End Class

    Public Class TableRowDefinition
        Public ReadOnly Property Length As New TableDefinitionLength
    End Class

    Public Class TemplatedItemElement
        Inherits TileItemElement
        Public Property ColumnIndex As Integer
        Public Property RowIndex As Integer
        Public Property FieldName As String
    End Class

    ' A row layout for list items: columns of given widths holding text/image elements.
    Public Class ItemTemplateBase
        Public Property Name As String = ""
        Public ReadOnly Property Columns As New List(Of TableColumnDefinition)
        Public ReadOnly Property Rows As New List(Of TableRowDefinition)
        Public ReadOnly Property Elements As New List(Of TemplatedItemElement)

        Friend Function Copy() As ItemTemplateBase
            Dim t As New ItemTemplateBase With {.Name = Name}
            t.Columns.AddRange(Columns)
            t.Rows.AddRange(Rows)
            For Each el In Elements
                Dim c As New TemplatedItemElement With {.ColumnIndex = el.ColumnIndex, .RowIndex = el.RowIndex, .FieldName = el.FieldName,
                    .Text = el.Text, .TextAlignment = el.TextAlignment, .Image = el.Image, .ImageAlignment = el.ImageAlignment, .ImageScaleMode = el.ImageScaleMode}
                t.Elements.Add(c)
            Next
            Return t
        End Function
    End Class

End Namespace

Namespace DevExpress.XtraEditors.ViewInfo

    Public Class BaseStyleControlViewInfo
    End Class

    ' Decides whether the list shows its vertical scroll bar.
    Public Class BaseListBoxViewInfo
        Inherits BaseStyleControlViewInfo
        Protected ReadOnly Property Owner As BaseListBoxControl
        Public Sub New(owner As BaseListBoxControl)
            Me.Owner = owner
        End Sub
        Protected Overridable Function CalcVScrollVisibility(bounds As Rectangle) As Boolean
            Return Owner.Items.Count * Owner.ItemHeight > bounds.Height
        End Function
        Friend Function ShowsVScroll(bounds As Rectangle) As Boolean
            Return CalcVScrollVisibility(bounds)
        End Function
    End Class

End Namespace

Namespace DevExpress.XtraEditors

    Public Class CustomItemTemplateEventArgs
        Inherits EventArgs
        Public ReadOnly Property Item As Object
        Public ReadOnly Property Template As ItemTemplateBase
        Public Sub New(item As Object, template As ItemTemplateBase)
            Me.Item = item
            Me.Template = template
        End Sub
    End Class

    Public Class BaseListBoxControl
        Inherits ListBox
        Implements ISupportInitialize
        Private _viewInfo As BaseStyleControlViewInfo
        Public ReadOnly Property Appearance As New AppearanceObject

        Public Shadows Property BorderStyle As BorderStyles
            Get
                Return If(MyBase.BorderStyle = Windows.Forms.BorderStyle.None, BorderStyles.NoBorder, BorderStyles.Default)
            End Get
            Set(value As BorderStyles)
                MyBase.BorderStyle = EditorSupport.Border(value)
            End Set
        End Property

        Protected Overridable Function CreateViewInfo() As BaseStyleControlViewInfo
            Return New BaseListBoxViewInfo(Me)
        End Function

        ' Without a vertical scroll bar when the view info says so.
        Protected Overrides ReadOnly Property CreateParams As CreateParams
            Get
                Dim cp = MyBase.CreateParams
                If _viewInfo Is Nothing Then _viewInfo = CreateViewInfo()
                Dim vi = TryCast(_viewInfo, BaseListBoxViewInfo)
                If vi IsNot Nothing AndAlso Items IsNot Nothing AndAlso Not vi.ShowsVScroll(New Rectangle(0, 0, Width, Height)) Then cp.Style = cp.Style And Not &H200000
                Return cp
            End Get
        End Property

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            EditorSupport.Apply(Me, Appearance)
            MyBase.OnHandleCreated(e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ' Items drawn through Templates when there are any, each copy passed to CustomItemTemplate first.
    Public Class ListBoxControl
        Inherits BaseListBoxControl
        Public ReadOnly Property Templates As New List(Of ItemTemplateBase)
        Public Event CustomItemTemplate As EventHandler(Of CustomItemTemplateEventArgs)

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            If Templates.Count > 0 Then DrawMode = DrawMode.OwnerDrawFixed
            MyBase.OnHandleCreated(e)
        End Sub

        Protected Overrides Sub OnDrawItem(e As DrawItemEventArgs)
            e.DrawBackground()
            If e.Index >= 0 AndAlso e.Index < Items.Count Then
                If Templates.Count = 0 Then
                    TextRenderer.DrawText(e.Graphics, GetItemText(Items(e.Index)), e.Font, e.Bounds, e.ForeColor, TextFormatFlags.VerticalCenter)
                Else
                    Dim t = Templates(0).Copy()
                    RaiseEvent CustomItemTemplate(Me, New CustomItemTemplateEventArgs(Items(e.Index), t))
                    DrawTemplate(e, t)
                End If
            End If
            e.DrawFocusRectangle()
            MyBase.OnDrawItem(e)
        End Sub

        Private Shared Sub DrawTemplate(e As DrawItemEventArgs, t As ItemTemplateBase)
            Dim x = e.Bounds.X
            Dim cells As New List(Of Rectangle)
            For i = 0 To t.Columns.Count - 1
                Dim w = If(i = t.Columns.Count - 1, e.Bounds.Right - x, CInt(t.Columns(i).Length.Value))
                cells.Add(New Rectangle(x, e.Bounds.Y, w, e.Bounds.Height))
                x += w
            Next
            If cells.Count = 0 Then cells.Add(e.Bounds)
            For Each el In t.Elements
                Dim cell = cells(Math.Min(Math.Max(el.ColumnIndex, 0), cells.Count - 1))
                If el.Image IsNot Nothing Then
                    Dim s = Math.Min(Math.Min(cell.Width, cell.Height), Math.Max(el.Image.Width, el.Image.Height))
                    e.Graphics.DrawImage(el.Image, New Rectangle(cell.X + (cell.Width - s) \ 2, cell.Y + (cell.Height - s) \ 2, s, s))
                End If
                If el.Text <> "" Then
                    Dim flags = TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis Or
                        If(el.TextAlignment = TileItemContentAlignment.MiddleCenter, TextFormatFlags.HorizontalCenter, TextFormatFlags.Left)
                    TextRenderer.DrawText(e.Graphics, el.Text, e.Font, cell, e.ForeColor, flags)
                End If
            Next
        End Sub
    End Class

    ' List of ImageListBoxItem: each row shows the item's image and value.
    Public Class ImageListBoxControl
        Inherits BaseListBoxControl

        Public Sub New()
            DrawMode = DrawMode.OwnerDrawFixed
        End Sub

        Public Shadows ReadOnly Property SelectedValue As Object
            Get
                Dim item = TryCast(SelectedItem, ImageListBoxItem)
                Return If(item Is Nothing, SelectedItem, item.Value)
            End Get
        End Property

        Protected Overrides Sub OnDrawItem(e As DrawItemEventArgs)
            e.DrawBackground()
            If e.Index >= 0 AndAlso e.Index < Items.Count Then
                Dim item = TryCast(Items(e.Index), ImageListBoxItem)
                Dim r = e.Bounds
                Dim img = If(item Is Nothing, Nothing, item.ImageOptions.Image)
                If img IsNot Nothing Then
                    Dim s = Math.Min(r.Height - 2, Math.Max(img.Width, img.Height))
                    e.Graphics.DrawImage(img, New Rectangle(r.X + 2, r.Y + (r.Height - s) \ 2, s, s))
                    r = New Rectangle(r.X + s + 6, r.Y, r.Width - s - 6, r.Height)
                End If
                TextRenderer.DrawText(e.Graphics, Convert.ToString(Items(e.Index)), e.Font, r, e.ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            End If
            e.DrawFocusRectangle()
            MyBase.OnDrawItem(e)
        End Sub
    End Class

End Namespace
