' Stand-in for the DevExpress.XtraBars.Navigation page containers: NavigationFrame, TabPane and their pages.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.Utils

Namespace DevExpress.XtraBars.Navigation

    Public Enum ItemShowMode
        [Default]
        Image
        Text
        ImageAndText
    End Enum

    Public Class TransitionAnimationProperties
        Public Property FrameCount As Integer = 1000
        Public Property FrameInterval As Integer = 10000
    End Class

    ' A page: a panel the host fills its page area with while the page is selected.
    Public Class NavigationPageBase
        Inherits Panel

        Private _caption As String = ""
        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = value
                If TypeOf Parent Is TabPane Then DirectCast(Parent, TabPane).RefreshHeader()
            End Set
        End Property
    End Class

    Public Class NavigationPage
        Inherits NavigationPageBase
    End Class

    Public Class TabNavigationPageProperties
        Public Property ShowMode As ItemShowMode
    End Class

    Public Class TabNavigationPage
        Inherits NavigationPageBase
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property ImageOptions As New ImageOptions
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Properties As New TabNavigationPageProperties
        Public Property ItemShowMode As ItemShowMode
        Public Property ToolTip As String
    End Class

    ' The ordered pages of a host; every change is passed on to the host so it shows the selected page.
    Public Class NavigationPageCollection
        Inherits Collection(Of NavigationPageBase)
        Private ReadOnly _host As NavigationPageHost

        Friend Sub New(host As NavigationPageHost)
            _host = host
        End Sub

        Public Sub AddRange(pages As IEnumerable(Of NavigationPageBase))
            For Each p In pages
                Add(p)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As NavigationPageBase)
            MyBase.InsertItem(index, item)
            _host.PageAdded(item)
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Dim item = Me(index)
            MyBase.RemoveItem(index)
            _host.PageRemoved(item)
        End Sub

        Protected Overrides Sub ClearItems()
            Dim items = New List(Of NavigationPageBase)(Me)
            MyBase.ClearItems()
            For Each p In items
                _host.PageRemoved(p)
            Next
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As NavigationPageBase)
            Dim old = Me(index)
            MyBase.SetItem(index, item)
            _host.PageRemoved(old)
            _host.PageAdded(item)
        End Sub
    End Class

    ' Shared work of NavigationFrame and TabPane: pages fill the host and only the selected one is visible.
    Public MustInherit Class NavigationPageHost
        Inherits Panel
        Implements ISupportInitialize

        Private _selected As NavigationPageBase

        Public Sub New()
            Pages = New NavigationPageCollection(Me)
        End Sub

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Pages As NavigationPageCollection
        Public Property AllowTransitionAnimation As DefaultBoolean = DefaultBoolean.Default
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property TransitionAnimationProperties As New TransitionAnimationProperties
        Public Property TransitionType As Animation.Transitions

        Public Property SelectedPage As NavigationPageBase
            Get
                Return _selected
            End Get
            Set(value As NavigationPageBase)
                _selected = value
                If value IsNot Nothing AndAlso Not Controls.Contains(value) Then PageAdded(value)
                ShowSelected()
            End Set
        End Property

        Public Property SelectedPageIndex As Integer
            Get
                Return If(_selected Is Nothing, -1, Pages.IndexOf(_selected))
            End Get
            Set(value As Integer)
                If value >= 0 AndAlso value < Pages.Count Then SelectedPage = Pages(value)
            End Set
        End Property

        Friend Sub PageAdded(page As NavigationPageBase)
            page.Dock = DockStyle.Fill
            If Not Controls.Contains(page) Then Controls.Add(page)
            If _selected Is Nothing Then _selected = page
            ShowSelected()
        End Sub

        Friend Sub PageRemoved(page As NavigationPageBase)
            If Pages.Contains(page) Then Return
            Controls.Remove(page)
            If page Is _selected Then _selected = If(Pages.Count > 0, Pages(0), Nothing)
            ShowSelected()
        End Sub

        Protected Overridable Sub ShowSelected()
            For Each p In Pages
                p.Visible = p Is _selected
            Next
            If _selected IsNot Nothing Then _selected.Visible = True : _selected.BringToFront()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Overridable Sub EndInit() Implements ISupportInitialize.EndInit
            ShowSelected()
        End Sub
    End Class

    ' Shows one page at a time with no header; code switches pages through SelectedPage(Index).
    Public Class NavigationFrame
        Inherits NavigationPageHost
    End Class

    ' Pages with a header row of tab buttons above them.
    Public Class TabPane
        Inherits NavigationPageHost

        Private Const HeaderHeight As Integer = 30
        Private ReadOnly _header As New ToolStrip With {.GripStyle = ToolStripGripStyle.Hidden, .Dock = DockStyle.None, .AutoSize = False, .CanOverflow = True}

        Public Sub New()
            Controls.Add(_header)
        End Sub

        Public Property RegularSize As Size

        Public Overrides ReadOnly Property DisplayRectangle As Rectangle
            Get
                Dim r = MyBase.DisplayRectangle
                Return New Rectangle(r.X, r.Y + HeaderHeight, r.Width, Math.Max(0, r.Height - HeaderHeight))
            End Get
        End Property

        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            _header.SetBounds(0, 0, ClientSize.Width, HeaderHeight)
        End Sub

        Friend Sub RefreshHeader()
            _header.Items.Clear()
            For Each p In Pages
                Dim page = p
                Dim text = If(String.IsNullOrEmpty(page.Caption), page.Text, page.Caption)
                Dim b As New ToolStripButton(text) With {.Checked = page Is SelectedPage}
                If TypeOf page Is TabNavigationPage Then
                    Dim tp = DirectCast(page, TabNavigationPage)
                    b.Image = tp.ImageOptions.Image
                    b.ToolTipText = tp.ToolTip
                End If
                AddHandler b.Click, Sub() SelectedPage = page
                _header.Items.Add(b)
            Next
        End Sub

        Protected Overrides Sub ShowSelected()
            MyBase.ShowSelected()
            If _header.Items.Count <> Pages.Count Then RefreshHeader()
            For i = 0 To _header.Items.Count - 1
                DirectCast(_header.Items(i), ToolStripButton).Checked = Pages(i) Is SelectedPage
            Next
        End Sub

        Public Overrides Sub EndInit()
            RefreshHeader()
            MyBase.EndInit()
        End Sub
    End Class

End Namespace
