' Stand-in for DevExpress.XtraCharts: a ChartControl drawing its first series plainly, as a pie or as bars.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Data
Imports System.Drawing
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports DevExpress.Utils

Namespace DevExpress.Charts.Model
    ' The window imports this namespace but uses none of its types.
    Friend Module ChartsModelNamespace
    End Module
End Namespace

Namespace DevExpress.XtraCharts

    Public Enum AxisLabelPosition
        Inside
        Outside
    End Enum

    Public Enum CrosshairContentShowMode
        [Default]
        Legend
        Label
    End Enum

    Public Enum EasingMode
        EaseIn
        EaseOut
        EaseInOut
    End Enum

    Public Enum ElementSelectionMode
        None
        [Single]
        Multiple
        Extended
    End Enum

    Public Enum ResolveOverlappingMode
        None
        [Default]
        HideOverlapped
        JustifyAroundPoint
        JustifyAllAroundPoint
    End Enum

    Public Enum ScaleType
        Qualitative
        Numerical
        DateTime
        Auto
    End Enum

    Public Class QuarticEasingFunction
        Public Property EasingMode As EasingMode
    End Class

    Public Class PieGrowUpAnimation
        Public Property EasingFunction As QuarticEasingFunction
    End Class

    Public Class SeriesViewBase
    End Class

    Public Class PieSeriesView
        Inherits SeriesViewBase
        Public Property Animation As PieGrowUpAnimation
    End Class

    Public Class SeriesLabelBase
        Public Property ResolveOverlappingMode As ResolveOverlappingMode
        Public Property TextPattern As String = ""
        Public Property EnableAntialiasing As DefaultBoolean
    End Class

    Public Class PieSeriesLabel
        Inherits SeriesLabelBase
    End Class

    Public Class SeriesPoint
        Public Sub New(argument As Object, value As Double)
            Me.Argument = argument
            Me.Value = value
        End Sub
        Public Property Argument As Object
        Public Property Value As Double
        Public Property Color As Color
        Public Property ToolTipHint As String
    End Class

    Public Class SeriesPointCollection
        Inherits Collection(Of SeriesPoint)
        Friend Owner As ChartControl
        Public Function AddPoint(argument As Object, value As Double) As SeriesPoint
            Dim p As New SeriesPoint(argument, value)
            Add(p)
            Return p
        End Function
        Protected Overrides Sub InsertItem(index As Integer, item As SeriesPoint)
            MyBase.InsertItem(index, item)
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub
    End Class

    ' A series: points given directly or read from the chart's data source by RefreshData.
    Public Class Series
        Public Property Name As String = ""
        Public Property ArgumentDataMember As String = ""
        Public ReadOnly Property ValueDataMembers As New List(Of String)
        Public Property ColorDataMember As String = ""
        Public Property ValueScaleType As ScaleType = ScaleType.Numerical
        Public Property View As SeriesViewBase
        Public Property Label As SeriesLabelBase = New SeriesLabelBase
        Public Property LabelsVisibility As DefaultBoolean
        Public Property ToolTipEnabled As DefaultBoolean
        Public Property ToolTipPointPattern As String
        Public Property CrosshairLabelPattern As String
        Public Property CrosshairContentShowMode As CrosshairContentShowMode
        Public ReadOnly Property Points As New SeriesPointCollection

        ' Text of a point under Label.TextPattern: {A} argument, {V} value, {VP} share of the total; ":format" allowed.
        Friend Function PointText(p As SeriesPoint, total As Double) As String
            Dim pattern = If(String.IsNullOrEmpty(Label.TextPattern), "{A}: {V}", Label.TextPattern)
            Return Regex.Replace(pattern, "\{(VP|A|V)(?::([^}]*))?\}",
                Function(m)
                    Dim v As Object = If(m.Groups(1).Value = "A", p.Argument, If(m.Groups(1).Value = "V", CObj(p.Value), CObj(If(total = 0, 0, p.Value / total))))
                    If m.Groups(2).Success AndAlso TypeOf v Is IFormattable Then Return DirectCast(v, IFormattable).ToString(m.Groups(2).Value, Nothing)
                    If m.Groups(1).Value = "VP" Then Return CDbl(v).ToString("p0")
                    Return Convert.ToString(v)
                End Function)
        End Function
    End Class

    Public Class SeriesCollection
        Inherits Collection(Of Series)
        Private ReadOnly _owner As ChartControl
        Friend Sub New(owner As ChartControl)
            _owner = owner
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As Series)
            MyBase.InsertItem(index, item)
            item.Points.Owner = _owner
            _owner.Invalidate()
        End Sub
    End Class

    Public Class DefaultBooleanOption
        Public Property Visibility As DefaultBoolean
        Public Property EnableAntialiasing As DefaultBoolean
        Public Property Name As String
    End Class

    Public Class ChartToolTipOptions
        Public Property ShowForPoints As Boolean = True
        Public Property ShowForSeries As Boolean
    End Class

    Public Class GridLines
        Public Property Visible As Boolean = True
    End Class

    Public Class AxisLabel
        Public Property TextPattern As String
    End Class

    Public Class Axis
        Public Property LabelPosition As AxisLabelPosition
        Public Property ShowBehind As Boolean
        Public Property Visibility As DefaultBoolean
        Public ReadOnly Property GridLines As New GridLines
        Public ReadOnly Property Label As New AxisLabel
    End Class

    Public Class XYDiagram
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
    End Class

    ' Draws the first series: a pie when its view is a PieSeriesView, bars otherwise, with the point texts.
    Public Class ChartControl
        Inherits Control

        Private Shared ReadOnly Palette As Color() = {Color.SteelBlue, Color.DarkOrange, Color.SeaGreen, Color.IndianRed, Color.MediumPurple, Color.Goldenrod, Color.CadetBlue, Color.Sienna}

        Public Sub New()
            Series = New SeriesCollection(Me)
            Series.Add(New Series)
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
        End Sub

        Public ReadOnly Property Series As SeriesCollection
        Private VDataSource As Object
        ' A bound list (a DataTable's view, a binding list) redraws the chart when its rows change.
        Public Property DataSource As Object
            Get
                Return VDataSource
            End Get
            Set(value As Object)
                Dim list = TryCast(If(TypeOf VDataSource Is DataTable, DirectCast(VDataSource, DataTable).DefaultView, VDataSource), IBindingList)
                If list IsNot Nothing Then RemoveHandler list.ListChanged, AddressOf DataSourceChanged
                VDataSource = value
                list = TryCast(If(TypeOf value Is DataTable, DirectCast(value, DataTable).DefaultView, value), IBindingList)
                If list IsNot Nothing Then AddHandler list.ListChanged, AddressOf DataSourceChanged
                RefreshData()
            End Set
        End Property
        Private Sub DataSourceChanged(sender As Object, e As ListChangedEventArgs)
            RefreshData()
        End Sub
        Public ReadOnly Property Diagram As New XYDiagram
        Public ReadOnly Property BorderOptions As New DefaultBooleanOption
        Public ReadOnly Property EmptyChartText As New DefaultBooleanOption
        Public ReadOnly Property Legend As New DefaultBooleanOption
        Public ReadOnly Property ToolTipOptions As New ChartToolTipOptions
        Public Property PaletteName As String
        Public Property SelectionMode As ElementSelectionMode
        Public Property ToolTipEnabled As DefaultBoolean

        Public Property SeriesSerializable As Series()
            Get
                Return Series.ToArray()
            End Get
            Set(value As Series())
                Series.Clear()
                For Each s In value
                    Series.Add(s)
                Next
            End Set
        End Property

        ' Reads the bound series' points again from DataSource (a DataTable, DataView or list of objects).
        Public Sub RefreshData()
            For Each s In Series
                If DataSource Is Nothing OrElse String.IsNullOrEmpty(s.ArgumentDataMember) OrElse s.ValueDataMembers.Count = 0 Then Continue For
                s.Points.Clear()
                Dim rows = TryCast(If(TypeOf DataSource Is DataTable, DirectCast(DataSource, DataTable).DefaultView, DataSource), IEnumerable)
                If rows Is Nothing Then Continue For
                For Each row In rows
                    Dim props = TypeDescriptor.GetProperties(row)
                    Dim arg = props(s.ArgumentDataMember)?.GetValue(row)
                    Dim v = props(s.ValueDataMembers(0))?.GetValue(row)
                    Dim num As Double
                    If v Is Nothing OrElse IsDBNull(v) OrElse Not Double.TryParse(Convert.ToString(v), num) Then Continue For
                    Dim p = s.Points.AddPoint(arg, num)
                    Dim col = If(String.IsNullOrEmpty(s.ColorDataMember), Nothing, props(s.ColorDataMember)?.GetValue(row))
                    If TypeOf col Is Color Then
                        p.Color = DirectCast(col, Color)
                    ElseIf col IsNot Nothing AndAlso Not IsDBNull(col) Then
                        Try
                            p.Color = ColorTranslator.FromHtml(col.ToString())
                        Catch ex As Exception
                        End Try
                    End If
                Next
            Next
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If Series.Count = 0 Then Return
            Dim s = Series(0)
            Dim pts = s.Points.Where(Function(x) x.Value >= 0).ToList()
            Dim g = e.Graphics
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            Dim total = pts.Sum(Function(x) x.Value)
            Dim area = Rectangle.Inflate(ClientRectangle, -6, -6)
            If pts.Count = 0 OrElse area.Width <= 10 OrElse area.Height <= 10 Then Return
            Using textBrush As New SolidBrush(If(ForeColor.IsEmpty, Color.Black, ForeColor))
                If TypeOf s.View Is PieSeriesView Then
                    If total <= 0 Then Return
                    Dim size = Math.Min(area.Width, area.Height) * 2 \ 3
                    Dim pie As New Rectangle(area.X + (area.Width - size) \ 2, area.Y + (area.Height - size) \ 2, size, size)
                    Dim start As Single = -90
                    For i = 0 To pts.Count - 1
                        Dim sweep = CSng(360 * pts(i).Value / total)
                        Using b As New SolidBrush(PointColor(pts(i), i))
                            g.FillPie(b, pie, start, sweep)
                        End Using
                        Dim mid = (start + sweep / 2) * Math.PI / 180
                        Dim text = s.PointText(pts(i), total)
                        Dim tsz = g.MeasureString(text, Font)
                        Dim cx = pie.X + pie.Width / 2 + Math.Cos(mid) * (size / 2 + tsz.Width / 2 + 2)
                        Dim cy = pie.Y + pie.Height / 2 + Math.Sin(mid) * (size / 2 + tsz.Height / 2 + 2)
                        g.DrawString(text, Font, textBrush, CSng(cx - tsz.Width / 2), CSng(cy - tsz.Height / 2))
                        start += sweep
                    Next
                Else
                    Dim max = Math.Max(1, pts.Max(Function(x) x.Value))
                    Dim w = area.Width / pts.Count
                    For i = 0 To pts.Count - 1
                        Dim h = CSng((area.Height - Font.Height) * pts(i).Value / max)
                        Dim r As New RectangleF(CSng(area.X + i * w + w * 0.1), area.Bottom - h, CSng(w * 0.8), h)
                        Using b As New SolidBrush(PointColor(pts(i), 0))
                            g.FillRectangle(b, r)
                        End Using
                        If s.LabelsVisibility = DefaultBoolean.True Then g.DrawString(pts(i).Value.ToString(), Font, textBrush, r.X, r.Y - Font.Height)
                    Next
                End If
            End Using
        End Sub

        Private Shared Function PointColor(p As SeriesPoint, index As Integer) As Color
            Return If(p.Color.IsEmpty, Palette(index Mod Palette.Length), p.Color)
        End Function
    End Class

End Namespace
