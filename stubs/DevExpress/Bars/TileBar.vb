' Stand-in for the DevExpress.XtraBars.Navigation tile bar: a one-row TileControl whose tiles fit the bar's height.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraEditors

Namespace DevExpress.XtraBars.Navigation

    Public Enum TileBarItemSize
        [Default]
        Small
        Medium
        Wide
    End Enum

    Public Class TileBarDropDownOptions
        Public Property BeakColor As Color
        Public Property CloseOnOuterClick As DefaultBoolean
    End Class

    Public Class TileBar
        Inherits TileControl

        Private _indent As Integer

        Public Sub New()
            WrapContents = False
            ItemIndent = 0
        End Sub

        Public Shadows Property BorderStyle As XtraEditors.Controls.BorderStyles
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property DropDownOptions As New TileBarDropDownOptions
        Public Property ItemImageAlignment As TileItemContentAlignment
        Public Property ScrollMode As TileControlScrollMode
        Public Property ShowGroupText As Boolean = True

        Public Property IndentBetweenItems As Integer
            Get
                Return _indent
            End Get
            Set(value As Integer)
                _indent = value
                ItemIndent = value
                Rebuild()
            End Set
        End Property

        Public Property WideTileWidth As Integer
            Get
                Return WideWidth
            End Get
            Set(value As Integer)
                WideWidth = value
                Rebuild()
            End Set
        End Property

        ' Tiles are as tall as the bar leaves room for.
        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            Dim b = Math.Max(24, ClientSize.Height - Padding.Vertical - ItemIndent - SystemInformation.HorizontalScrollBarHeight)
            If b <> ItemBaseSize Then
                ItemBaseSize = b
                Rebuild()
            End If
        End Sub

        ' A tile of an item set invisible starts hidden.
        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            For Each g In Groups
                For Each item In g.Items.OfType(Of TileBarItem)()
                    If item.View Is e.Control Then e.Control.Visible = item.Visible
                Next
            Next
        End Sub
    End Class

    Public Class TileBarGroup
        Inherits TileGroup
    End Class

    Public Class TileBarItem
        Inherits TileItem

        Private _visible As Boolean = True
        Private _size As TileBarItemSize

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property DropDownOptions As New TileBarDropDownOptions
        Public Property DropDownControl As TileBarDropDownContainer
        Public Property ShowDropDownButton As DefaultBoolean

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                If View IsNot Nothing Then View.Visible = value
            End Set
        End Property

        Public Shadows Property ItemSize As TileBarItemSize
            Get
                Return _size
            End Get
            Set(value As TileBarItemSize)
                _size = value
                MyBase.ItemSize = If(value = TileBarItemSize.Small, TileItemSize.Small, If(value = TileBarItemSize.Wide, TileItemSize.Wide, TileItemSize.Medium))
            End Set
        End Property
    End Class

    ' The panel an item drops down; the window shows and hides it itself.
    Public Class TileBarDropDownContainer
        Inherits Panel
        Implements ISupportInitialize

        Public Sub New()
            Visible = False
        End Sub

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Appearance As New AppearanceObject

        Protected Overrides Sub OnVisibleChanged(e As EventArgs)
            MyBase.OnVisibleChanged(e)
            If Visible Then BringToFront()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If Appearance.Options.UseBackColor Then BackColor = Appearance.BackColor
        End Sub
    End Class

End Namespace
