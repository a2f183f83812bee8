' Stand-in for the DevExpress.XtraBars.Navigation accordion: elements with clickable headers over collapsible content.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.Utils

Namespace DevExpress.XtraBars.Navigation

    Public Enum ExpandElementMode
        [Default]
        [Single]
        Multiple
    End Enum

    Public Enum ElementStyle
        Group
        Item
    End Enum

    Public Enum ScrollBarMode
        [Default]
        Auto
        Fluent
        Touch
        Hidden
    End Enum

    Public Class ExpandStateChangedEventArgs
        Inherits EventArgs
        Public Sub New(element As AccordionControlElement)
            Me.Element = element
        End Sub
        Public ReadOnly Property Element As AccordionControlElement
    End Class

    Public Class HasContentContainerEventArgs
        Inherits EventArgs
        Public Property HasContentContainer As Boolean
    End Class

    Public Class AccordionContentContainer
        Inherits Panel
    End Class

    Public Class AccordionElementAppearance
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property [Default] As New AppearanceObject
    End Class

    Public Class AccordionControlAppearance
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property AccordionControl As New AppearanceObject
    End Class

    ' An element: a header line; clicking it shows or hides the content container below it.
    Public Class AccordionControlElement
        Inherits Component

        Friend Owner As AccordionControl
        Friend ReadOnly Header As New Label With {.Height = 32, .TextAlign = ContentAlignment.MiddleLeft, .Padding = New Padding(8, 0, 0, 0)}
        Private _expanded As Boolean
        Private _headerVisible As Boolean = True
        Private _container As AccordionContentContainer

        Public Sub New()
            AddHandler Header.Click, Sub(s, e)
                                         Expanded = Not Expanded
                                         RaiseEvent Click(Me, e)
                                         If Owner IsNot Nothing Then Owner.OnExpandStateChanged(Me)
                                     End Sub
        End Sub

        Public Event Click As EventHandler

        Public Property Name As String
        Public Property Style As ElementStyle
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Appearance As New AccordionElementAppearance

        Public Property Text As String
            Get
                Return Header.Text
            End Get
            Set(value As String)
                Header.Text = value
            End Set
        End Property

        Public Property Expanded As Boolean
            Get
                Return _expanded
            End Get
            Set(value As Boolean)
                _expanded = value : Relayout()
            End Set
        End Property

        Public Property HeaderVisible As Boolean
            Get
                Return _headerVisible
            End Get
            Set(value As Boolean)
                _headerVisible = value : Relayout()
            End Set
        End Property

        Public Property ContentContainer As AccordionContentContainer
            Get
                Return _container
            End Get
            Set(value As AccordionContentContainer)
                _container = value : Relayout()
            End Set
        End Property

        Public ReadOnly Property Height As Integer
            Get
                Return If(_headerVisible, Header.Height, 0)
            End Get
        End Property

        Private Sub Relayout()
            If Owner IsNot Nothing Then Owner.PerformLayout()
        End Sub
    End Class

    Public Class AccordionElementCollection
        Inherits Collection(Of AccordionControlElement)
        Private ReadOnly _owner As AccordionControl
        Friend Sub New(owner As AccordionControl)
            _owner = owner
        End Sub
        Public Sub AddRange(elements As IEnumerable(Of AccordionControlElement))
            For Each e In elements
                Add(e)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As AccordionControlElement)
            MyBase.InsertItem(index, item)
            item.Owner = _owner
            _owner.Controls.Add(item.Header)
            _owner.PerformLayout()
        End Sub
    End Class

    ' Stacks its elements top to bottom: each header, then its content while expanded.
    Public Class AccordionControl
        Inherits Panel
        Implements ISupportInitialize

        Public Sub New()
            Elements = New AccordionElementCollection(Me)
            AutoScroll = True
        End Sub

        Public Event ExpandStateChanged As EventHandler(Of ExpandStateChangedEventArgs)

        Public ReadOnly Property Elements As AccordionElementCollection
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Appearance As New AccordionControlAppearance
        Public Property ExpandElementMode As ExpandElementMode
        Public Property ScrollBarMode As ScrollBarMode

        Friend Sub OnExpandStateChanged(element As AccordionControlElement)
            RaiseEvent ExpandStateChanged(Me, New ExpandStateChangedEventArgs(element))
        End Sub

        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            If Appearance.AccordionControl.Options.UseBackColor Then BackColor = Appearance.AccordionControl.BackColor
            Dim y = AutoScrollPosition.Y
            For Each el In Elements
                el.Header.Visible = el.HeaderVisible
                el.Header.SetBounds(0, y, ClientSize.Width, el.Header.Height)
                If el.Appearance.Default.Options.UseForeColor Then el.Header.ForeColor = el.Appearance.Default.ForeColor
                y += el.Height
                Dim c = el.ContentContainer
                If c IsNot Nothing Then
                    If c.Parent IsNot Me Then Controls.Add(c)
                    c.Visible = el.Expanded
                    c.SetBounds(0, y, ClientSize.Width, c.Height)
                    If el.Expanded Then y += c.Height
                End If
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            PerformLayout()
        End Sub
    End Class

End Namespace
