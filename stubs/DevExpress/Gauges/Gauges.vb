' Stand-in for DevExpress.XtraGauges: a GaugeControl drawing circular gauges as a plain progress ring with label texts.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports DevExpress.XtraGauges.Core.Base
Imports DevExpress.XtraGauges.Core.Drawing
Imports Circular = DevExpress.XtraGauges.Win.Gauges.Circular
Imports IGauge = DevExpress.XtraGauges.Base.IGauge

Namespace DevExpress.XtraGauges.Base
    Public Interface IGauge
        Property Name As String
    End Interface
End Namespace

Namespace DevExpress.XtraGauges.Core.Primitive
    ' The window imports this namespace but uses none of its types.
    Friend Module PrimitiveNamespace
    End Module
End Namespace

Namespace DevExpress.XtraGauges.Win.Gauges.Bullet
    Friend Module BulletNamespace
    End Module
End Namespace

Namespace DevExpress.XtraGauges.Win.Gauges.State
    Friend Module StateNamespace
    End Module
End Namespace

Namespace DevExpress.XtraGauges.Core.Base

    Public Structure PointF2D
        Public Sub New(x As Single, y As Single)
            Me.X = x : Me.Y = y
        End Sub
        Public Property X As Single
        Public Property Y As Single
    End Structure

    Public Structure Thickness
        Public Sub New(left As Integer, top As Integer, right As Integer, bottom As Integer)
            Me.Left = left : Me.Top = top : Me.Right = right : Me.Bottom = bottom
        End Sub
        Public Property Left As Integer
        Public Property Top As Integer
        Public Property Right As Integer
        Public Property Bottom As Integer
    End Structure

    <Flags>
    Public Enum TargetElement
        None = 0
        Label = 1
        RangeBar = 2
        ImageIndicator = 4
        ForeColor = 8
        Scale = 16
        All = 255
    End Enum

    ' Common part of the gauge elements: a name, a z-order and a repaint of the owning gauge on change.
    Public MustInherit Class GaugeElement
        Inherits Component
        Implements ISupportInitialize

        Friend Gauge As Circular.CircularGauge
        Public Property Name As String
        Public Property ZOrder As Integer

        Protected Sub Changed()
            If Gauge IsNot Nothing Then Gauge.Changed()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Changed()
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGauges.Core.Drawing

    ' A brush description; the drawing uses its main colour.
    Public MustInherit Class BrushObject
        ' Reads "Name:value" pairs of a brush description string, e.g. "Color:#FF8000".
        Protected Shared Function ReadColor(data As String, key As String, fallback As Color) As Color
            If String.IsNullOrEmpty(data) Then Return fallback
            Dim m = Regex.Match(data, key & ":([#\w]+)")
            If Not m.Success Then Return fallback
            Try
                Return ColorTranslator.FromHtml(m.Groups(1).Value)
            Catch ex As Exception
                Return fallback
            End Try
        End Function
        Friend MustOverride ReadOnly Property MainColor As Color
    End Class

    Public Class SolidBrushObject
        Inherits BrushObject
        Public Sub New()
        End Sub
        Public Sub New(data As String)
            Color = ReadColor(data, "Color", Color.Empty)
        End Sub
        Public Property Color As Color
        Friend Overrides ReadOnly Property MainColor As Color
            Get
                Return Color
            End Get
        End Property
    End Class

    Public Class LinearGradientBrushObject
        Inherits BrushObject
        Public Sub New()
        End Sub
        Public Sub New(data As String)
            StartColor = ReadColor(data, "StartColor", Color.Empty)
            EndColor = ReadColor(data, "EndColor", StartColor)
        End Sub
        Public Property StartColor As Color
        Public Property EndColor As Color
        Public Property StartPoint As PointF2D
        Public Property EndPoint As PointF2D
        Friend Overrides ReadOnly Property MainColor As Color
            Get
                Return StartColor
            End Get
        End Property
    End Class

    Public Class StyleShader
        Public Sub New()
        End Sub
        Public Sub New(data As String)
            Me.Data = data
        End Sub
        Public Property Data As String
    End Class

    Public Class TextAppearance
        Public Property Font As Font
        Public Property TextBrush As BrushObject
    End Class

    Public Class RangeBarAppearance
        Public Property BackgroundBrush As BrushObject
        Public Property BorderBrush As BrushObject
        Public Property ContentBrush As BrushObject
    End Class

    Public Class ScaleAppearance
        Public Property Brush As BrushObject
    End Class

    Public Class TickmarkAppearance
        Public Property BorderBrush As BrushObject
        Public Property ContentBrush As BrushObject
    End Class

End Namespace

Namespace DevExpress.XtraGauges.Core.Model

    Public Enum TickmarkShapeType
        [Default]
    End Enum

    Public Enum LabelOrientation
        [Default]
    End Enum

    Public Class Tickmark
        Public Property FormatString As String
        Public Property ShapeOffset As Single
        Public Property ShapeType As TickmarkShapeType
        Public Property TextOrientation As LabelOrientation
    End Class

    ' A text drawn on the gauge.
    Public Class Label
        Inherits GaugeElement
        Private _text As String = ""
        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = value : Changed()
            End Set
        End Property
        Public Property Position As PointF2D
        Public Property Size As SizeF
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property AppearanceText As New TextAppearance
    End Class

    ' A bar filling the scale between AnchorValue and Value.
    Public Class BaseRangeBar
        Inherits GaugeElement
        Private _anchor, _value As Single
        Public Property AnchorValue As Single
            Get
                Return _anchor
            End Get
            Set(value As Single)
                _anchor = value : Changed()
            End Set
        End Property
        Public Property Value As Single
            Get
                Return _value
            End Get
            Set(value As Single)
                _value = value : Changed()
            End Set
        End Property
        Public Property StartOffset As Single
        Public Property EndOffset As Single
        Public Property RoundedCaps As Boolean
        Public Property ShowBackground As Boolean
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property AppearanceRangeBar As New RangeBarAppearance
        Public ReadOnly Property Appearance As RangeBarAppearance
            Get
                Return AppearanceRangeBar
            End Get
        End Property
    End Class

End Namespace

Namespace DevExpress.XtraGauges.Win.Base

    Public Class LabelComponent
        Inherits Core.Model.Label
    End Class

    Public Class ImageIndicatorComponent
        Inherits GaugeElement
        Public Property Position As PointF2D
        Public Property Image As Image
    End Class

End Namespace

Namespace DevExpress.XtraGauges.Win.Gauges.Circular

    ' A value scale over an arc: MinValue..MaxValue map onto StartAngle..EndAngle (degrees, clockwise from 3 o'clock).
    Public Class ArcScaleComponent
        Inherits GaugeElement
        Private _value As Single
        Public Property Value As Single
            Get
                Return _value
            End Get
            Set(value As Single)
                _value = value : Changed()
            End Set
        End Property
        Public Property MinValue As Single
        Public Property MaxValue As Single = 100
        Public Property StartAngle As Single = -225
        Public Property EndAngle As Single = 45
        Public Property Center As PointF2D
        Public Property RadiusX As Single
        Public Property RadiusY As Single
        Public Property MajorTickCount As Integer
        Public Property MinorTickCount As Integer
        Public Property Shader As Core.Drawing.StyleShader
        Public ReadOnly Property MajorTickmark As New Core.Model.Tickmark
        Public ReadOnly Property MinorTickmark As New Core.Model.Tickmark
        Public ReadOnly Property AppearanceMajorTickmark As New TickmarkAppearance
        Public ReadOnly Property AppearanceMinorTickmark As New TickmarkAppearance
        Public ReadOnly Property AppearanceScale As New ScaleAppearance
        Public ReadOnly Property AppearanceTickmarkText As New TextAppearance

        Friend Function Angle(v As Single) As Single
            Dim span = If(MaxValue = MinValue, 1, MaxValue - MinValue)
            Dim f = Math.Max(0, Math.Min(1, (v - MinValue) / span))
            Return StartAngle + (EndAngle - StartAngle) * f
        End Function
    End Class

    Public Class ArcScaleRangeBarComponent
        Inherits Core.Model.BaseRangeBar
        Public Property ArcScale As ArcScaleComponent
        Public Property StartAngle As Single = -225
        Public Property EndAngle As Single = 45
    End Class

    Public Class GaugeElementCollection(Of T As GaugeElement)
        Inherits Collection(Of T)
        Private ReadOnly _gauge As CircularGauge
        Friend Sub New(gauge As CircularGauge)
            _gauge = gauge
        End Sub
        Public Sub AddRange(items As IEnumerable(Of T))
            For Each i In items
                Add(i)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As T)
            MyBase.InsertItem(index, item)
            item.Gauge = _gauge
            _gauge.Changed()
        End Sub
    End Class

    Public Class GaugeToolTipOptions
        Public Property TooltipTitle As String
        Public Property TooltipFormat As String
        Public Property TooltipTitleFormat As String
    End Class

    ' A round gauge: range bars drawn as a ring over their scale, labels as centred lines of text.
    Public Class CircularGauge
        Inherits Component
        Implements IGauge, ISupportInitialize

        Friend Control As Win.GaugeControl

        Public Sub New()
            Labels = New GaugeElementCollection(Of Win.Base.LabelComponent)(Me)
            Scales = New GaugeElementCollection(Of ArcScaleComponent)(Me)
            RangeBars = New GaugeElementCollection(Of ArcScaleRangeBarComponent)(Me)
            Images = New GaugeElementCollection(Of Win.Base.ImageIndicatorComponent)(Me)
        End Sub

        Public Property Name As String Implements IGauge.Name
        Public Property Bounds As Rectangle
        Public Property AutoSize As Utils.DefaultBoolean
        Public ReadOnly Property Labels As GaugeElementCollection(Of Win.Base.LabelComponent)
        Public ReadOnly Property Scales As GaugeElementCollection(Of ArcScaleComponent)
        Public ReadOnly Property RangeBars As GaugeElementCollection(Of ArcScaleRangeBarComponent)
        Public ReadOnly Property Images As GaugeElementCollection(Of Win.Base.ImageIndicatorComponent)
        Public ReadOnly Property OptionsToolTip As New GaugeToolTipOptions

        Public Function AddLabel() As Win.Base.LabelComponent
            Dim l As New Win.Base.LabelComponent
            Labels.Add(l)
            Return l
        End Function

        Public Function AddRangeBar() As ArcScaleRangeBarComponent
            Dim b As New ArcScaleRangeBarComponent
            RangeBars.Add(b)
            Return b
        End Function

        Friend Sub Changed()
            If Control IsNot Nothing Then Control.Invalidate()
        End Sub

        Friend Sub Draw(g As Graphics, area As Rectangle, scheme As Win.ColorScheme)
            If Bounds.Width > 0 AndAlso Bounds.Height > 0 AndAlso AutoSize <> Utils.DefaultBoolean.True Then area = Bounds
            Dim size = Math.Min(area.Width, area.Height)
            If size <= 4 Then Return
            Dim thick = Math.Max(3, size \ 12)
            Dim ring As New RectangleF(area.X + (area.Width - size) / 2.0F + thick / 2.0F, area.Y + (area.Height - size) / 2.0F + thick / 2.0F, size - thick, size - thick)
            For Each bar In RangeBars.OrderByDescending(Function(x) x.ZOrder)
                Dim scale = If(bar.ArcScale, Scales.FirstOrDefault())
                Dim a0, a1 As Single
                If scale Is Nothing Then
                    Dim s As New ArcScaleComponent With {.StartAngle = bar.StartAngle, .EndAngle = bar.EndAngle}
                    a0 = s.Angle(bar.AnchorValue) : a1 = s.Angle(bar.Value)
                Else
                    a0 = scale.Angle(bar.AnchorValue) : a1 = scale.Angle(bar.Value)
                End If
                If bar.ShowBackground Then
                    Using p As New Pen(Color.FromArgb(40, Color.Gray), thick)
                        Dim sa = If(scale Is Nothing, bar.StartAngle, scale.StartAngle)
                        g.DrawArc(p, ring, sa, If(scale Is Nothing, bar.EndAngle, scale.EndAngle) - sa)
                    End Using
                End If
                Dim c = If(bar.AppearanceRangeBar.ContentBrush?.MainColor, Color.Empty)
                If (scheme.TargetElements And TargetElement.RangeBar) <> 0 AndAlso scheme.Color <> Color.Empty Then c = scheme.Color
                If c.IsEmpty OrElse c.A = 0 Then c = Color.SteelBlue
                If Math.Abs(a1 - a0) > 0.01 Then
                    Using p As New Pen(c, thick)
                        If bar.RoundedCaps Then p.StartCap = LineCap.Round : p.EndCap = LineCap.Round
                        g.DrawArc(p, ring, Math.Min(a0, a1), Math.Abs(a1 - a0))
                    End Using
                End If
            Next
            Dim texts = Labels.Where(Function(x) Not String.IsNullOrEmpty(x.Text)).OrderBy(Function(x) x.Position.Y).ToList()
            Dim inner = RectangleF.Inflate(ring, -thick, -thick)
            Dim heights As New List(Of SizeF)
            Dim fonts As New List(Of Font)
            For Each l In texts
                Dim f = If(l.AppearanceText.Font, SystemFonts.DefaultFont)
                Dim sz = g.MeasureString(l.Text, f)
                If sz.Width > inner.Width AndAlso inner.Width > 0 Then
                    f = New Font(f.FontFamily, Math.Max(6, f.Size * inner.Width / sz.Width), f.Style, f.Unit)
                    sz = g.MeasureString(l.Text, f)
                End If
                fonts.Add(f) : heights.Add(sz)
            Next
            Dim y = inner.Y + (inner.Height - heights.Sum(Function(s) s.Height)) / 2
            For i = 0 To texts.Count - 1
                Dim c = If(texts(i).AppearanceText.TextBrush?.MainColor, Color.Empty)
                If c.IsEmpty OrElse c.A = 0 Then c = Color.Black
                Using b As New SolidBrush(c)
                    g.DrawString(texts(i).Text, fonts(i), b, inner.X + (inner.Width - heights(i).Width) / 2, y)
                End Using
                y += heights(i).Height
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Changed()
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGauges.Win

    Public Class ColorScheme
        Public Property Color As Color
        Public Property TargetElements As TargetElement
    End Class

    Public Class GaugeCollection
        Inherits Collection(Of IGauge)
        Private ReadOnly _owner As GaugeControl
        Friend Sub New(owner As GaugeControl)
            _owner = owner
        End Sub
        Public Sub AddRange(gauges As IEnumerable(Of IGauge))
            For Each g In gauges
                Add(g)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As IGauge)
            MyBase.InsertItem(index, item)
            If TypeOf item Is Circular.CircularGauge Then DirectCast(item, Circular.CircularGauge).Control = _owner
            _owner.Invalidate()
        End Sub
    End Class

    ' Hosts the gauges and paints them.
    Public Class GaugeControl
        Inherits Control
        Implements ISupportInitialize

        Public Sub New()
            Gauges = New GaugeCollection(Me)
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
        End Sub

        Public ReadOnly Property Gauges As GaugeCollection
        Public ReadOnly Property ColorScheme As New ColorScheme
        Public Property BorderStyle As XtraEditors.Controls.BorderStyles
        Public Property LayoutPadding As Thickness
        Public Property ShowToolTips As Boolean
        Public ReadOnly Property ToolTipController As New Utils.ToolTipController

        Public Function AddCircularGauge() As Circular.CircularGauge
            Dim g As New Circular.CircularGauge
            Gauges.Add(g)
            Return g
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
            Dim area = New Rectangle(LayoutPadding.Left, LayoutPadding.Top, Math.Max(0, ClientSize.Width - LayoutPadding.Left - LayoutPadding.Right), Math.Max(0, ClientSize.Height - LayoutPadding.Top - LayoutPadding.Bottom))
            For Each g In Gauges.OfType(Of Circular.CircularGauge)()
                g.Draw(e.Graphics, area, ColorScheme)
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub
    End Class

End Namespace
