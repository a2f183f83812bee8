' Stand-in for the DevExpress.Utils appearance, format, tooltip and image-collection types the window uses.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Namespace DevExpress.Utils

    Public Enum DefaultBoolean
        [True]
        [False]
        [Default]
    End Enum

    Public Enum HorzAlignment
        [Default]
        Near
        Center
        Far
    End Enum

    Public Enum VertAlignment
        [Default]
        Top
        Center
        Bottom
    End Enum

    Public Enum WordWrap
        [Default]
        Wrap
        NoWrap
    End Enum

    Public Enum Trimming
        [Default]
        None
        Character
        Word
        EllipsisCharacter
        EllipsisWord
        EllipsisPath
    End Enum

    Public Enum FormatType
        None
        Numeric
        DateTime
        Custom
    End Enum

    Public Enum ToolTipAnchor
        [Default]
        BottomRight
        Cursor
        [Object]
    End Enum

    Public Enum SvgImageColorizationMode
        [Default]
        None
        CommonPalette
        Full
    End Enum

    Public Class FormatInfo
        Public Property FormatType As FormatType
        Public Property FormatString As String = ""

        ' Text of a value under this format: "{0...}" strings are composite formats, others a .NET format string.
        Public Function GetDisplayText(value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            If FormatType = FormatType.None OrElse String.IsNullOrEmpty(FormatString) Then Return value.ToString()
            Try
                If FormatString.Contains("{0") Then Return String.Format(FormatString, value)
                If TypeOf value Is IFormattable Then Return DirectCast(value, IFormattable).ToString(FormatString, Nothing)
                Return value.ToString()
            Catch ex As FormatException
                Return FormatString
            End Try
        End Function
    End Class

    Public Class AppearanceOptions
        Public Property UseBackColor As Boolean
        Public Property UseBorderColor As Boolean
        Public Property UseFont As Boolean
        Public Property UseForeColor As Boolean
        Public Property UseTextOptions As Boolean
    End Class

    Public Class TextOptions
        Public Property HAlignment As HorzAlignment
        Public Property VAlignment As VertAlignment
        Public Property WordWrap As WordWrap
        Public Property Trimming As Trimming
    End Class

    Public Class AppearanceObject
        Public Shared Property DefaultFont As Font = Control.DefaultFont
        Public Property BackColor As Color
        Public Property BackColor2 As Color
        Public Property ForeColor As Color
        Public Property BorderColor As Color
        Public Property Font As Font
        Public Property FontSizeDelta As Integer
        Public Property GradientMode As LinearGradientMode
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Options As New AppearanceOptions
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property TextOptions As New TextOptions

        ' Maps the horizontal alignment onto a WinForms content alignment (middle row).
        Friend Function ContentAlign(fallback As ContentAlignment) As ContentAlignment
            Select Case TextOptions.HAlignment
                Case HorzAlignment.Near : Return ContentAlignment.MiddleLeft
                Case HorzAlignment.Center : Return ContentAlignment.MiddleCenter
                Case HorzAlignment.Far : Return ContentAlignment.MiddleRight
            End Select
            Return fallback
        End Function
    End Class

    Public Class SerializableAppearanceObject
        Inherits AppearanceObject
    End Class

    ' Image sub-object shared by buttons, labels, tiles and menu items.
    Public Class ImageOptions
        Public Property Image As Image
        Public Property SvgImage As Svg.SvgImage
        Public Property ImageToTextAlignment As XtraEditors.ImageAlignToText
        Public Property Location As XtraEditors.ImageLocation
        Public Property AllowGlyphSkinning As DefaultBoolean = DefaultBoolean.Default
        Public Property ImageAlignment As XtraEditors.TileItemContentAlignment
        Public Property ImageScaleMode As XtraEditors.TileItemImageScaleMode
        Public Property ImageSize As Size
        Public Property SvgImageColorizationMode As SvgImageColorizationMode
        Public Property Icon As Icon
        Public Property ShowIcon As Boolean = True
    End Class

    Public Class ToolTipItem
        Public Property Text As String = ""
        Public ReadOnly Property ImageOptions As New ImageOptions
    End Class

    Public Class ToolTipTitleItem
        Inherits ToolTipItem
    End Class

    Public Class SuperToolTip
        Public ReadOnly Property Items As New ToolTipItemCollection

        Public Sub Setup(args As SuperToolTipSetupArgs)
            Items.Clear()
            If args.Title.Text <> "" Then Items.Add(args.Title)
            Items.Add(args.Contents)
        End Sub

        Public Overrides Function ToString() As String
            Return String.Join(Environment.NewLine, Items.ConvertAll(Function(i) i.Text))
        End Function
    End Class

    Public Class ToolTipItemCollection
        Inherits List(Of ToolTipItem)
        Public Overloads Function Add(text As String) As ToolTipItem
            Dim item As New ToolTipItem With {.Text = text}
            Add(item)
            Return item
        End Function
    End Class

    Public Class SuperToolTipSetupArgs
        Public ReadOnly Property Title As New ToolTipTitleItem
        Public ReadOnly Property Contents As New ToolTipItem
    End Class

    Public Class ToolTipController
        Inherits Component
        Private ReadOnly Tip As New ToolTip
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub
        Public Sub SetSuperTip(control As Control, superTip As SuperToolTip)
            Tip.SetToolTip(control, superTip.ToString())
        End Sub
    End Class

    Public Class KeyShortcut
        Public ReadOnly Property Key As Keys
        Public Sub New(key As Keys)
            Me.Key = key
        End Sub
    End Class

    <Serializable>
    Public Class ImageCollectionStreamer
    End Class

    ' A list of images with keys, like an ImageList that keeps full-size images.
    Public Class ImageCollection
        Inherits Component
        Implements ISupportInitialize

        Public ReadOnly Property Images As New KeyedImages
        Public Property ImageSize As Size = New Size(16, 16)
        Public Property ImageStream As ImageCollectionStreamer

        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Function AddImage(image As Image) As Integer
            Images.Add(image)
            Return Images.Count - 1
        End Function

        Public Sub InsertImage(image As Image, name As String, resourceType As Type, index As Integer)
            Images.Insert(Math.Min(index, Images.Count), image)
            Images.SetKeyName(Math.Min(index, Images.Count - 1), name)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Class KeyedImages
            Inherits List(Of Image)
            Private ReadOnly _keys As New Dictionary(Of Integer, String)
            Public Sub SetKeyName(index As Integer, name As String)
                _keys(index) = name
            End Sub
        End Class
    End Class

End Namespace

Namespace DevExpress.Utils.Svg
    ' Holds an SVG document's bytes; renders nothing itself.
    <Serializable>
    Public Class SvgImage
        Public Property Data As Byte()
        Public Sub New(stream As IO.Stream)
            Using ms As New IO.MemoryStream()
                stream.CopyTo(ms)
                Data = ms.ToArray()
            End Using
        End Sub
    End Class
End Namespace

Namespace DevExpress.Utils.Drawing
    Public Enum ProgressAnimationMode
        [Default]
        Cycle
        PingPong
    End Enum
End Namespace

Namespace DevExpress.Utils.Animation
    Public Enum Transitions
        Fade
        SlideFade
        Push
        Shape
        Comb
        Cover
        Dissolve
        Clock
    End Enum
End Namespace
