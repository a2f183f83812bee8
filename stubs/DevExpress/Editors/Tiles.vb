' Stand-in for the DevExpress.XtraEditors tile control family (TileControl, TileGroup, TileItem, TileItemElement) the window uses.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.Utils

Namespace DevExpress.XtraEditors

    Public Enum TileItemContentAlignment
        [Default]
        TopLeft
        TopCenter
        TopRight
        MiddleLeft
        MiddleCenter
        MiddleRight
        BottomLeft
        BottomCenter
        BottomRight
        Manual
    End Enum

    Public Enum TileItemImageScaleMode
        [Default]
        NoScale
        Squeeze
        Stretch
        ZoomInside
        ZoomOutside
    End Enum

    Public Enum TileItemSize
        [Default]
        Small
        Medium
        Wide
        Large
    End Enum

    Public Enum TileControlImageToTextAlignment
        None
        Left
        Top
        Right
        Bottom
    End Enum

    Public Enum TileControlScrollMode
        [Default]
        None
        ScrollBar
        ScrollButtons
    End Enum

    Public Enum TileItemBorderVisibility
        Auto
        Always
        Never
    End Enum

    Public Interface ITileItem
        Property Enabled As Boolean
    End Interface

    ' A collection that tells its owner when it changes.
    Public Class NotifyingCollection(Of T)
        Inherits ObjectModel.Collection(Of T)
        Private ReadOnly _changed As Action(Of T)
        Friend Sub New(changed As Action(Of T))
            _changed = changed
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As T)
            MyBase.InsertItem(index, item)
            _changed(item)
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            _changed(Nothing)
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            _changed(Nothing)
        End Sub
    End Class

    Public Class TileItemAppearances
        Public ReadOnly Property Normal As New AppearanceObject
        Public ReadOnly Property Hovered As New AppearanceObject
        Public ReadOnly Property Pressed As New AppearanceObject
        Public ReadOnly Property Selected As New AppearanceObject
        Public ReadOnly Property Disabled As New AppearanceObject
    End Class

    Public Class TileItemElement
        Private _text As String = ""
        Friend Owner As TileItem
        Public ReadOnly Property Appearance As New TileItemAppearances
        Public ReadOnly Property ImageOptions As New ImageOptions
        Public Property TextAlignment As TileItemContentAlignment
        Public Property ImageToTextAlignment As TileControlImageToTextAlignment
        Public Property ZIndex As Integer

        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = value
                Owner?.Refresh()
            End Set
        End Property

        Public Property Image As Image
            Get
                Return ImageOptions.Image
            End Get
            Set(value As Image)
                ImageOptions.Image = value
                Owner?.Refresh()
            End Set
        End Property

        Public Property ImageAlignment As TileItemContentAlignment
            Get
                Return ImageOptions.ImageAlignment
            End Get
            Set(value As TileItemContentAlignment)
                ImageOptions.ImageAlignment = value
            End Set
        End Property

        Public Property ImageScaleMode As TileItemImageScaleMode
            Get
                Return ImageOptions.ImageScaleMode
            End Get
            Set(value As TileItemImageScaleMode)
                ImageOptions.ImageScaleMode = value
            End Set
        End Property
    End Class

    Public Class TileItem
        Inherits Component
        Implements ITileItem
        Private _enabled As Boolean = True
        Private _checked As Boolean
        Friend View As Control
        Friend Group As TileGroup

        Public ReadOnly Property Elements As NotifyingCollection(Of TileItemElement)
        Public ReadOnly Property AppearanceItem As New TileItemAppearances
        Public ReadOnly Property ImageOptions As New ImageOptions
        Public Property Id As Integer
        Public Property Name As String = ""
        Public Property Tag As Object
        Public Property SuperTip As SuperToolTip
        Public Property ItemSize As TileItemSize = TileItemSize.Medium
        Public Property AllowAnimation As Boolean
        Public Property AllowGlyphSkinning As DefaultBoolean
        Public Property BackgroundImageScaleMode As TileItemImageScaleMode
        Public Property BorderVisibility As TileItemBorderVisibility
        Public Property ImageScaleMode As TileItemImageScaleMode
        Public Property TextAlignment As TileItemContentAlignment
        Public Event ItemClick As EventHandler(Of TileItemEventArgs)
        Public Event RightItemClick As EventHandler(Of TileItemEventArgs)

        Public Sub New()
            Elements = New NotifyingCollection(Of TileItemElement)(Sub(el)
                                                                     If el IsNot Nothing Then el.Owner = Me
                                                                     Refresh()
                                                                 End Sub)
        End Sub

        Public Property Enabled As Boolean Implements ITileItem.Enabled
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value
                Refresh()
            End Set
        End Property

        Public Property Checked As Boolean
            Get
                Return _checked
            End Get
            Set(value As Boolean)
                _checked = value
                Refresh()
            End Set
        End Property

        Public Property Image As Image
            Get
                Return ImageOptions.Image
            End Get
            Set(value As Image)
                ImageOptions.Image = value
                Refresh()
            End Set
        End Property

        ' The item's own text lives in its first element.
        Public Property Text As String
            Get
                Return If(Elements.Count > 0, Elements(0).Text, "")
            End Get
            Set(value As String)
                If Elements.Count = 0 Then Elements.Add(New TileItemElement With {.TextAlignment = TextAlignment})
                Elements(0).Text = value
            End Set
        End Property

        Friend Sub Refresh()
            View?.Invalidate()
        End Sub

        Friend Sub RaiseClick(right As Boolean)
            Dim e As New TileItemEventArgs(Me)
            If right Then RaiseEvent RightItemClick(Me, e) Else RaiseEvent ItemClick(Me, e)
        End Sub
    End Class

    Public Class TileGroup
        Inherits Component
        Friend Owner As TileControl
        Public Property Name As String = ""
        Public Property Text As String = ""
        Public ReadOnly Property Items As NotifyingCollection(Of TileItem)
        Public Sub New()
            Items = New NotifyingCollection(Of TileItem)(Sub(i)
                                                             If i IsNot Nothing Then i.Group = Me
                                                             Owner?.Rebuild()
                                                         End Sub)
        End Sub
    End Class

    Public Class TileItemEventArgs
        Inherits EventArgs
        Public ReadOnly Property Item As TileItem
        Public Sub New(item As TileItem)
            Me.Item = item
        End Sub
    End Class

    Public Class TileItemViewInfo
        Public ReadOnly Property Item As TileItem
        Public ReadOnly Property IsPressed As Boolean
        Friend Sub New(item As TileItem, pressed As Boolean)
            Me.Item = item
            IsPressed = pressed
        End Sub
    End Class

    Public Class TileControlHitInfo
        Public ReadOnly Property ItemInfo As TileItemViewInfo
        Public ReadOnly Property InItem As Boolean
            Get
                Return ItemInfo IsNot Nothing
            End Get
        End Property
        Friend Sub New(info As TileItemViewInfo)
            ItemInfo = info
        End Sub
    End Class

    ' Shows every group's items as painted tiles, left to right and wrapping; clicks raise ItemClick.
    Public Class TileControl
        Inherits FlowLayoutPanel
        Private _selected As TileItem
        Public ReadOnly Property Groups As NotifyingCollection(Of TileGroup)
        Public ReadOnly Property AppearanceGroupText As New AppearanceObject
        Public Property AllowDrag As Boolean = True
        Public Property AllowItemHover As Boolean
        Public Property IndentBetweenGroups As Integer = 56
        Public Property MaxId As Integer
        Friend Property ItemBaseSize As Integer = 120
        Friend Property ItemIndent As Integer = 8
        Friend Property WideWidth As Integer = 0
        Public Event ItemClick As EventHandler(Of TileItemEventArgs)

        Public Sub New()
            AutoScroll = True
            Groups = New NotifyingCollection(Of TileGroup)(Sub(g)
                                                               If g IsNot Nothing Then g.Owner = Me
                                                               Rebuild()
                                                           End Sub)
        End Sub

        Public Property SelectedItem As TileItem
            Get
                Return _selected
            End Get
            Set(value As TileItem)
                _selected = value
                For Each c As Control In Controls
                    c.Invalidate()
                Next
            End Set
        End Property

        Friend Sub Rebuild()
            SuspendLayout()
            Controls.Clear()
            For Each g In Groups
                Dim first = True
                For Each item In g.Items
                    Dim tile As New TileView(Me, item)
                    If first AndAlso Controls.Count > 0 Then tile.Margin = New Padding(IndentBetweenGroups, ItemIndent \ 2, ItemIndent \ 2, ItemIndent \ 2)
                    first = False
                    Controls.Add(tile)
                Next
            Next
            ResumeLayout()
        End Sub

        Public Function CalcHitInfo(pt As Point) As TileControlHitInfo
            Dim tile = TryCast(GetChildAtPoint(pt), TileView)
            Return New TileControlHitInfo(If(tile Is Nothing, Nothing, New TileItemViewInfo(tile.Item, tile.Pressed)))
        End Function

        Friend Sub OnTileClick(item As TileItem, right As Boolean)
            If Not item.Enabled Then Return
            item.RaiseClick(right)
            If Not right Then RaiseEvent ItemClick(Me, New TileItemEventArgs(item))
        End Sub

        Private Class TileView
            Inherits Control
            Private ReadOnly _owner As TileControl
            Public ReadOnly Item As TileItem
            Public Pressed As Boolean
            Private _hover As Boolean

            Public Sub New(owner As TileControl, item As TileItem)
                _owner = owner
                Me.Item = item
                item.View = Me
                SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.SupportsTransparentBackColor, True)
                Dim b = owner.ItemBaseSize, w = If(owner.WideWidth > 0, owner.WideWidth, b * 2 + owner.ItemIndent)
                Select Case item.ItemSize
                    Case TileItemSize.Small : Size = New Size(b \ 2, b \ 2)
                    Case TileItemSize.Wide : Size = New Size(w, b)
                    Case TileItemSize.Large : Size = New Size(w, w)
                    Case Else : Size = New Size(b, b)
                End Select
                Margin = New Padding(owner.ItemIndent \ 2)
                If item.SuperTip IsNot Nothing Then EditorSupport.SetTip(Me, item.SuperTip.ToString())
            End Sub

            Protected Overrides Sub OnMouseEnter(e As EventArgs)
                _hover = True : Invalidate() : MyBase.OnMouseEnter(e)
            End Sub
            Protected Overrides Sub OnMouseLeave(e As EventArgs)
                _hover = False : Pressed = False : Invalidate() : MyBase.OnMouseLeave(e)
            End Sub
            Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
                Pressed = True : Invalidate() : MyBase.OnMouseDown(e)
            End Sub
            Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
                MyBase.OnMouseMove(e)
                Dim p = _owner.PointToClient(PointToScreen(e.Location))
                _owner.OnMouseMove(New MouseEventArgs(e.Button, e.Clicks, p.X, p.Y, e.Delta))
            End Sub
            Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
                Dim was = Pressed
                Pressed = False
                Invalidate()
                MyBase.OnMouseUp(e)
                If was AndAlso ClientRectangle.Contains(e.Location) Then _owner.OnTileClick(Item, e.Button = MouseButtons.Right)
            End Sub

            Private Function State() As AppearanceObject
                If Not Item.Enabled Then Return Item.AppearanceItem.Disabled
                If Pressed Then Return Item.AppearanceItem.Pressed
                If Item.Checked OrElse _owner.SelectedItem Is Item Then Return Item.AppearanceItem.Selected
                If _hover AndAlso _owner.AllowItemHover Then Return Item.AppearanceItem.Hovered
                Return Item.AppearanceItem.Normal
            End Function

            Private Shared Function Align(a As TileItemContentAlignment, area As Rectangle, size As Size) As Point
                Dim col = 1, row = 1
                Select Case a
                    Case TileItemContentAlignment.TopLeft : col = 0 : row = 0
                    Case TileItemContentAlignment.TopCenter : row = 0
                    Case TileItemContentAlignment.TopRight : col = 2 : row = 0
                    Case TileItemContentAlignment.MiddleLeft : col = 0
                    Case TileItemContentAlignment.MiddleRight : col = 2
                    Case TileItemContentAlignment.BottomLeft : col = 0 : row = 2
                    Case TileItemContentAlignment.BottomCenter : row = 2
                    Case TileItemContentAlignment.BottomRight : col = 2 : row = 2
                End Select
                Return New Point(area.X + (area.Width - size.Width) * col \ 2, area.Y + (area.Height - size.Height) * row \ 2)
            End Function

            Protected Overrides Sub OnPaint(e As PaintEventArgs)
                Dim look = State(), normal = Item.AppearanceItem.Normal
                Dim back = If(look.BackColor.IsEmpty, If(normal.BackColor.IsEmpty, Color.FromArgb(0, 120, 215), normal.BackColor), look.BackColor)
                Dim fore = If(look.ForeColor.IsEmpty, If(normal.ForeColor.IsEmpty, Color.White, normal.ForeColor), look.ForeColor)
                If Not Item.Enabled AndAlso look.BackColor.IsEmpty Then back = ControlPaint.Light(back)
                Using br As New SolidBrush(back)
                    e.Graphics.FillRectangle(br, ClientRectangle)
                End Using
                Dim border = If(look.BorderColor.IsEmpty, normal.BorderColor, look.BorderColor)
                If Item.BorderVisibility <> TileItemBorderVisibility.Never AndAlso Not border.IsEmpty Then ControlPaint.DrawBorder(e.Graphics, ClientRectangle, border, ButtonBorderStyle.Solid)
                If Item.Checked Then ControlPaint.DrawBorder(e.Graphics, ClientRectangle, fore, ButtonBorderStyle.Dashed)
                Dim area = Rectangle.Inflate(ClientRectangle, -6, -6)
                If Item.ImageOptions.Image IsNot Nothing Then
                    Dim img = Item.ImageOptions.Image
                    Dim sz = If(img.Width > area.Width OrElse img.Height > area.Height, New Size(Math.Min(area.Width, area.Height), Math.Min(area.Width, area.Height)), img.Size)
                    e.Graphics.DrawImage(img, New Rectangle(Align(TileItemContentAlignment.MiddleCenter, area, sz), sz))
                End If
                For Each el In Item.Elements
                    If el.Image IsNot Nothing Then
                        Dim sz = If(el.ImageOptions.ImageSize.IsEmpty, el.Image.Size, el.ImageOptions.ImageSize)
                        e.Graphics.DrawImage(el.Image, New Rectangle(Align(el.ImageAlignment, area, sz), sz))
                    End If
                    If el.Text <> "" Then
                        Dim ec = el.Appearance.Normal.ForeColor
                        Dim sz = TextRenderer.MeasureText(el.Text, Font, area.Size, TextFormatFlags.WordBreak)
                        sz = New Size(Math.Min(sz.Width, area.Width), Math.Min(sz.Height, area.Height))
                        TextRenderer.DrawText(e.Graphics, el.Text, Font, New Rectangle(Align(el.TextAlignment, area, sz), sz), If(ec.IsEmpty, fore, ec), TextFormatFlags.WordBreak Or TextFormatFlags.EndEllipsis)
                    End If
                Next
            End Sub
        End Class
    End Class

End Namespace
