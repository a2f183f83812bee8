' Stand-in for DevExpress.XtraBars: BarManager wiring, bars shown as tool/status strips, bar items and PopupMenu.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.Utils

Namespace DevExpress.XtraBars

    Public Enum BarDockStyle
        None
        Left
        Top
        Right
        Bottom
        Standalone
    End Enum

    Public Enum BarCanDockStyle
        Floating = 1
        Left = 2
        Top = 4
        Right = 8
        Bottom = 16
        Standalone = 32
        All = 63
    End Enum

    Public Enum BarItemLinkAlignment
        [Default]
        Left
        Right
    End Enum

    Public Enum BarStaticItemSize
        None
        Content
        Spring
    End Enum

    Public Class ItemClickEventArgs
        Inherits EventArgs
        Public Sub New(item As BarItem)
            Me.Item = item
        End Sub
        Public ReadOnly Property Item As BarItem
    End Class

    ' An item a bar or popup menu shows; Caption changes reach the strip item it is shown as.
    Public Class BarItem
        Inherits Component

        Private _caption As String = ""
        Friend ReadOnly Views As New List(Of ToolStripItem)

        Public Event ItemClick As EventHandler(Of ItemClickEventArgs)

        Public Property Id As Integer
        Public Property Name As String
        Public Property Tag As Object
        Private _tip As SuperToolTip
        Public Property SuperTip As SuperToolTip
            Get
                Return _tip
            End Get
            Set(value As SuperToolTip)
                _tip = value
                For Each v In Views
                    v.ToolTipText = If(value Is Nothing, "", value.ToString())
                Next
            End Set
        End Property
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property ImageOptions As New ImageOptions

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = value
                For Each v In Views
                    v.Text = value
                Next
            End Set
        End Property

        Public Sub PerformClick()
            RaiseEvent ItemClick(Me, New ItemClickEventArgs(Me))
        End Sub

        Friend Overridable Function CreateView(forMenu As Boolean) As ToolStripItem
            Dim v As ToolStripItem = If(forMenu, New ToolStripMenuItem(Caption, ImageOptions.Image), New ToolStripButton(Caption, ImageOptions.Image))
            AddHandler v.Click, Sub() PerformClick()
            Return Track(v, forMenu)
        End Function

        ' Strip items stay linked to the item; transient menu items only copy it.
        Friend Function Track(v As ToolStripItem, forMenu As Boolean) As ToolStripItem
            If SuperTip IsNot Nothing Then v.ToolTipText = SuperTip.ToString()
            If Not forMenu Then Views.Add(v)
            Return v
        End Function
    End Class

    Public Class BarButtonItem
        Inherits BarItem
    End Class

    Public Class BarStaticItem
        Inherits BarItem
        Public Property Alignment As BarItemLinkAlignment
        Public Property AllowRightClickInMenu As Boolean = True
        Public Property AutoSize As BarStaticItemSize = BarStaticItemSize.Content
        Public Property ShowImageInToolbar As Boolean = True
        Public Property ShowItemShortcut As DefaultBoolean
        Public Property TextAlignment As StringAlignment
        Public Property VisibleInSearchMenu As Boolean = True

        Friend Overrides Function CreateView(forMenu As Boolean) As ToolStripItem
            Dim v As New ToolStripStatusLabel(Caption) With {.Spring = AutoSize = BarStaticItemSize.Spring}
            If Alignment = BarItemLinkAlignment.Right Then v.Alignment = ToolStripItemAlignment.Right
            v.TextAlign = If(TextAlignment = StringAlignment.Center, ContentAlignment.MiddleCenter, If(TextAlignment = StringAlignment.Far, ContentAlignment.MiddleRight, ContentAlignment.MiddleLeft))
            Return Track(v, forMenu)
        End Function
    End Class

    Public Class LinkPersistInfo
        Public Sub New(item As BarItem)
            Me.Item = item
        End Sub
        Public Sub New(item As BarItem, beginGroup As Boolean)
            Me.New(item)
            Me.BeginGroup = beginGroup
        End Sub
        Public ReadOnly Property Item As BarItem
        Public ReadOnly Property BeginGroup As Boolean
    End Class

    Public Class LinksInfo
        Inherits Collection(Of LinkPersistInfo)
        Public Sub AddRange(links As IEnumerable(Of LinkPersistInfo))
            For Each l In links
                Add(l)
            Next
        End Sub

        Friend Sub Fill(items As ToolStripItemCollection, forMenu As Boolean)
            For Each l In Me
                If l.BeginGroup AndAlso items.Count > 0 Then items.Add(New ToolStripSeparator)
                items.Add(l.Item.CreateView(forMenu))
            Next
        End Sub
    End Class

    Public Class BarOptions
        Public Property AllowQuickCustomization As Boolean = True
        Public Property DrawDragBorder As Boolean = True
        Public Property MultiLine As Boolean
        Public Property UseWholeRow As Boolean
    End Class

    Public Class BarAppearances
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Normal As New AppearanceObject
    End Class

    ' A bar; BarManager shows it on its form as a tool strip (top) or status strip (bottom).
    Public Class Bar
        Public Property BarName As String = ""
        Public Property Text As String = ""
        Public Property DockCol As Integer
        Public Property DockRow As Integer
        Public Property DockStyle As BarDockStyle = BarDockStyle.Top
        Public Property CanDockStyle As BarCanDockStyle = BarCanDockStyle.All
        Public Property HideWhenMerging As DefaultBoolean
        Public Property BarItemHorzIndent As Integer
        Public Property Visible As Boolean = True
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property OptionsBar As New BarOptions
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property BarAppearance As New BarAppearances
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property LinksPersistInfo As New LinksInfo
        Friend Strip As ToolStrip

        Friend Function CreateStrip() As ToolStrip
            Strip = If(DockStyle = BarDockStyle.Bottom, New StatusStrip, New ToolStrip With {.GripStyle = ToolStripGripStyle.Hidden})
            Strip.Dock = If(DockStyle = BarDockStyle.Bottom, System.Windows.Forms.DockStyle.Bottom, System.Windows.Forms.DockStyle.Top)
            If BarAppearance.Normal.Options.UseForeColor Then Strip.ForeColor = BarAppearance.Normal.ForeColor
            LinksPersistInfo.Fill(Strip.Items, False)
            Return Strip
        End Function
    End Class

    Public Class BarDockControl
        Inherits Panel
        Public Property Manager As BarManager
    End Class

    ' Holds the bars and items of a form; at EndInit each visible bar with items is put on the form.
    Public Class BarManager
        Inherits Component
        Implements ISupportInitialize

        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Property Form As Control
        Public ReadOnly Property Bars As New List(Of Bar)
        Public ReadOnly Property Items As New List(Of BarItem)
        Public ReadOnly Property DockControls As New List(Of BarDockControl)
        Public Property MainMenu As Bar
        Public Property StatusBar As Bar
        Public Property MaxItemId As Integer
        Public Property AllowCustomization As Boolean = True
        Public Property AllowMdiChildButtons As Boolean = True
        Public Property AllowMoveBarOnToolbar As Boolean = True
        Public Property AllowQuickCustomization As Boolean = True
        Public Property AllowShowToolbarsPopup As Boolean = True
        Public Property ShowFullMenusAfterDelay As Boolean = True
        Public Property ShowScreenTipsInToolbars As Boolean = True
        Public Property ShowShortcutInScreenTips As Boolean = True

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If Form Is Nothing Then Return
            For Each b In Bars
                If b.Visible AndAlso b.Strip Is Nothing AndAlso b.LinksPersistInfo.Count > 0 Then Form.Controls.Add(b.CreateStrip())
            Next
        End Sub
    End Class

    ' A context menu of bar items, shown at a screen point.
    Public Class PopupMenu
        Inherits Component
        Implements ISupportInitialize

        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Property Manager As BarManager
        Public Property Name As String
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property LinksPersistInfo As New LinksInfo

        Public Sub ShowPopup(screenPoint As Point)
            Dim menu As New ContextMenuStrip
            LinksPersistInfo.Fill(menu.Items, True)
            AddHandler menu.Closed, Sub() menu.BeginInvoke(New MethodInvoker(AddressOf menu.Dispose))
            menu.Show(screenPoint)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
