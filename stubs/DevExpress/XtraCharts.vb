' Stands in for DevExpress.XtraCharts (ChartControl and its series, points, labels, titles, palettes,
' diagram, legend and enums). The chart holds the series and points the code adds and draws them
' plainly with GDI+: bars side by side per argument (or lines for a LineSeriesView template), the
' first title above, the argument names below. Its Text lists the titles and each series' points.
Imports System.ComponentModel

Namespace DevExpress.XtraCharts

    Public Enum NumericFormat
        General
        Scientific
        Currency
        FixedPoint
        Number
        Percent
    End Enum

    Public Enum ScaleType
        Qualitative
        Numerical
        DateTime
        Auto
    End Enum

    Public Enum ViewType
        Bar
        Line
        Point
        Pie
        Area
    End Enum

    Public Enum MarkerKind
        Square
        Diamond
        Triangle
        InvertedTriangle
        Circle
        Plus
        Cross
        Star
    End Enum

    Public Enum SortingMode
        None
        Ascending
        Descending
    End Enum

    Public Enum PaletteScaleMode
        [Default]
        Repeat
        Extrapolate
        Repetitive = Repeat
    End Enum

    Public Enum LegendAlignmentHorizontal
        LeftOutside
        Left
        Center
        Right
        RightOutside
    End Enum

    Public Enum LegendAlignmentVertical
        TopOutside
        Top
        Center
        Bottom
        BottomOutside
    End Enum

    Public Enum LegendDirection
        TopToBottom
        BottomToTop
        LeftToRight
        RightToLeft
    End Enum

    ' Lets the designers' BeginInit/EndInit casts pass.
    Partial Public Class ChartElement
        Implements ISupportInitialize
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Partial Public Class NumericOptions
        Public Property Format As NumericFormat
    End Class

    Partial Public Class PointOptions
        Inherits ChartElement
        Public Property ArgumentNumericOptions As New NumericOptions
        Public Property ValueNumericOptions As New NumericOptions
    End Class

    Partial Public Class SeriesLabelBase
        Inherits ChartElement
        Public Property LineVisible As Boolean
        Public Property PointOptions As New PointOptions
    End Class

    Partial Public Class SideBySideBarSeriesLabel
        Inherits SeriesLabelBase
    End Class

    Partial Public Class PointSeriesLabel
        Inherits SeriesLabelBase
    End Class

    Partial Public Class SeriesViewBase
        Inherits ChartElement
    End Class

    Partial Public Class SideBySideBarSeriesView
        Inherits SeriesViewBase
    End Class

    Partial Public Class MarkerOptions
        Public Property Kind As MarkerKind = MarkerKind.Circle
        Public Property Size As Integer = 6
    End Class

    Partial Public Class LineSeriesView
        Inherits SeriesViewBase
        Public ReadOnly Property LineMarkerOptions As New MarkerOptions
    End Class

    ' One point: an argument and its value(s).
    Partial Public Class SeriesPoint
        Inherits ChartElement
        Public Property Argument As String
        Public Property Values As Double()

        Public Sub New(argument As Object, ParamArray values As Object())
            Me.Argument = Convert.ToString(argument)
            ' the designer passes New Object() {v}; code passes the value itself
            If values.Length = 1 AndAlso TypeOf values(0) Is Object() Then values = DirectCast(values(0), Object())
            Me.Values = values.Select(Function(v) If(v Is Nothing OrElse IsDBNull(v), 0.0R, Convert.ToDouble(v))).ToArray()
        End Sub

        Public Sub New(argument As Object, values As Double())
            Me.Argument = Convert.ToString(argument)
            Me.Values = values
        End Sub

        Public ReadOnly Property Value As Double
            Get
                Return If(Values IsNot Nothing AndAlso Values.Length > 0, Values(0), 0)
            End Get
        End Property
    End Class

    Partial Public Class SeriesPointCollection
        Inherits System.Collections.ObjectModel.Collection(Of SeriesPoint)
        Friend Owner As SeriesBase

        Public Sub AddRange(points As SeriesPoint())
            For Each p In points
                Add(p)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As SeriesPoint)
            MyBase.InsertItem(index, item)
            If Owner IsNot Nothing Then Owner.Changed()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            If Owner IsNot Nothing Then Owner.Changed()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            If Owner IsNot Nothing Then Owner.Changed()
        End Sub
    End Class

    Partial Public Class SeriesBase
        Inherits ChartElement
        Friend Chart As ChartControl
        Public ReadOnly Property Points As New SeriesPointCollection
        Public Property Label As SeriesLabelBase
        Public Property View As SeriesViewBase
        Public Property ArgumentScaleType As ScaleType
        Public Property ValueScaleType As ScaleType
        Public Property SeriesPointsSorting As SortingMode

        Public Sub New()
            Points.Owner = Me
        End Sub

        Friend Sub Changed()
            If Chart IsNot Nothing Then Chart.Invalidate()
        End Sub
    End Class

    Partial Public Class Series
        Inherits SeriesBase
        Public Property Name As String = ""

        Public Sub New()
        End Sub

        Public Sub New(name As String, view As ViewType)
            Me.Name = name
            ' Every view type other than Line gets a side-by-side bar view, so Pie, Point and Area
            ' series are drawn as bars; DevExpress gives each type its own view.
            Me.View = If(view = ViewType.Line, DirectCast(New LineSeriesView, SeriesViewBase), New SideBySideBarSeriesView)
        End Sub
    End Class

    Partial Public Class SeriesCollection
        Inherits System.Collections.ObjectModel.Collection(Of Series)
        Friend Owner As ChartControl

        Public Sub AddRange(items As Series())
            For Each s In items
                Add(s)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As Series)
            MyBase.InsertItem(index, item)
            item.Chart = Owner
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub
    End Class

    Partial Public Class Title
        Inherits ChartElement
        Public Property Text As String = ""
        Public Property Font As Font
    End Class

    Partial Public Class ChartTitle
        Inherits Title
    End Class

    Partial Public Class ChartTitleCollection
        Inherits System.Collections.ObjectModel.Collection(Of ChartTitle)
        Public Sub AddRange(items As ChartTitle())
            For Each t In items
                Add(t)
            Next
        End Sub
    End Class

    Partial Public Class PaletteEntry
        Public Property Color As Color
        Public Property Color2 As Color

        Public Sub New(color As Color, color2 As Color)
            Me.Color = color
            Me.Color2 = color2
        End Sub
    End Class

    Partial Public Class Palette
        Public Property Name As String
        Public Property ScaleMode As PaletteScaleMode
        Public ReadOnly Property Entries As New List(Of PaletteEntry)

        Public Sub New(name As String, scaleMode As PaletteScaleMode, ParamArray entries As PaletteEntry())
            Me.Name = name
            Me.ScaleMode = scaleMode
            Me.Entries.AddRange(entries)
        End Sub
    End Class

    Partial Public Class PaletteRepository
        Inherits Dictionary(Of String, Palette)
    End Class

    Partial Public Class ScrollingRange
        Public Property SideMarginsEnabled As Boolean
    End Class

    Partial Public Class AxisRange
        Public Property SideMarginsEnabled As Boolean
        Public Property ScrollingRange As New ScrollingRange
    End Class

    Partial Public Class Axis2D
        Public Property NumericOptions As New NumericOptions
        Public Property Range As New AxisRange
        Public Property VisibleInPanesSerializable As String
    End Class

    Partial Public Class AxisX
        Inherits Axis2D
    End Class

    Partial Public Class AxisY
        Inherits Axis2D
    End Class

    Partial Public Class Diagram
        Inherits ChartElement
    End Class

    Partial Public Class XYDiagram
        Inherits Diagram
        Public Property AxisX As New AxisX
        Public Property AxisY As New AxisY
        Public Property Rotated As Boolean
    End Class

    Partial Public Class Legend
        Public Property AlignmentHorizontal As LegendAlignmentHorizontal
        Public Property AlignmentVertical As LegendAlignmentVertical
        Public Property Direction As LegendDirection
        Public Property EquallySpacedItems As Boolean
        Public Property Visible As Boolean = True
    End Class

    Partial Public Class CrosshairOptions
        Public Property ArgumentLineColor As Color
        Public Property ValueLineColor As Color
    End Class

    Partial Public Class EmptyChartText
        Public Property Antialiasing As Boolean
    End Class

    Partial Public Class SeriesTemplate
        Inherits SeriesBase
    End Class

    ' The chart: holds series of points and draws them.
    Partial Public Class ChartControl
        Inherits Control
        Implements ISupportInitialize
        Public ReadOnly Property Series As New SeriesCollection
        Public ReadOnly Property Titles As New ChartTitleCollection
        Public ReadOnly Property PaletteRepository As New PaletteRepository
        Public ReadOnly Property SeriesTemplate As New SeriesTemplate
        Public ReadOnly Property Legend As New Legend
        Public ReadOnly Property CrosshairOptions As New CrosshairOptions
        Public ReadOnly Property EmptyChartText As New EmptyChartText
        Public Property Diagram As Diagram
        Public Property PaletteName As String = ""

        Public Sub New()
            Series.Owner = Me
            DoubleBuffered = True
            BackColor = Color.White
            ResizeRedraw = True
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ' The designer's series: they become the chart's series.
        Public Property SeriesSerializable As Series()
            Get
                Return Series.ToArray()
            End Get
            Set(value As Series())
                Series.Clear()
                Series.AddRange(value)
            End Set
        End Property

        ' What the chart shows, as text: its titles, then each series with its points.
        Public Overrides Property Text As String
            Get
                ' The setter discards any value, unlike Control.Text; the getter gives one line
                ' per title, then one line per series listing each point's argument and its values
                ' joined by "/".
                Dim sb As New System.Text.StringBuilder
                For Each t In Titles
                    sb.AppendLine(t.Text)
                Next
                For Each r In Series
                    sb.AppendLine(r.Name & ": " & String.Join(", ", r.Points.Select(Function(p) p.Argument & " " & String.Join("/", p.Values))))
                Next
                Return sb.ToString()
            End Get
            Set(value As String)
            End Set
        End Property

        Private Function SeriesColor(i As Integer) As Color
            Dim p As Palette = Nothing
            ' The palette's ScaleMode is ignored, and entries repeat by series index: the third
            ' series of a two-entry palette takes the first entry. A name not added to
            ' PaletteRepository falls back to the fixed list below, and so do DevExpress's
            ' built-in palette names.
            If PaletteRepository.TryGetValue(PaletteName, p) AndAlso p.Entries.Count > 0 Then Return p.Entries(i Mod p.Entries.Count).Color
            Dim basic() As Color = {Color.SteelBlue, Color.IndianRed, Color.SeaGreen, Color.Orange, Color.MediumPurple, Color.Goldenrod, Color.Teal, Color.Crimson, Color.OliveDrab, Color.SlateGray, Color.Chocolate, Color.DeepPink}
            Return basic(i Mod basic.Length)
        End Function

        ''' <summary>
        ''' This draws far less than DevExpress does: only the first title, with no legend and no
        ''' point labels. The diagram's axis options and Rotated, the series' scale types and
        ''' SeriesPointsSorting have no effect, and arguments keep the order in which they first
        ''' appear.
        ''' </summary>
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g = e.Graphics
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            Dim area = ClientRectangle
            area.Inflate(-8, -8)
            Dim titleFont = If(Titles.Count > 0 AndAlso Titles(0).Font IsNot Nothing, Titles(0).Font, Font)
            If Titles.Count > 0 Then
                Dim sz = g.MeasureString(Titles(0).Text, titleFont)
                g.DrawString(Titles(0).Text, titleFont, Brushes.Black, area.Left + (area.Width - sz.Width) / 2, area.Top)
                area = Rectangle.FromLTRB(area.Left, area.Top + CInt(sz.Height) + 4, area.Right, area.Bottom)
            End If
            Dim shown = Series.Where(Function(s) s.Points.Count > 0).ToList()
            If shown.Count = 0 Then Return
            ' arguments in the order they first come
            Dim args As New List(Of String)
            For Each s In shown
                For Each p In s.Points
                    If Not args.Contains(p.Argument) Then args.Add(p.Argument)
                Next
            Next
            Dim maxV = Math.Max(0, shown.SelectMany(Function(s) s.Points).Max(Function(p) p.Value))
            Dim minV = Math.Min(0, shown.SelectMany(Function(s) s.Points).Min(Function(p) p.Value))
            If maxV = minV Then maxV = minV + 1
            Dim labelH = CInt(g.MeasureString("A", Font).Height)
            Dim plot = Rectangle.FromLTRB(area.Left + 50, area.Top, area.Right, area.Bottom - labelH - 2)
            If plot.Width <= 0 OrElse plot.Height <= 0 Then Return
            Dim yOf = Function(v As Double) CSng(plot.Bottom - (v - minV) / (maxV - minV) * plot.Height)
            g.DrawLine(Pens.Gray, plot.Left, plot.Top, plot.Left, plot.Bottom)
            g.DrawLine(Pens.Gray, plot.Left, yOf(0), plot.Right, yOf(0))
            g.DrawString(maxV.ToString("#,##0.##"), Font, Brushes.Black, area.Left, plot.Top)
            g.DrawString(minV.ToString("#,##0.##"), Font, Brushes.Black, area.Left, plot.Bottom - labelH)
            Dim slot = plot.Width / CSng(args.Count)
            ' A LineSeriesView on SeriesTemplate turns every series into lines here, although in
            ' DevExpress the template only shapes the series it creates from bound data.
            Dim templateLines = TypeOf SeriesTemplate.View Is LineSeriesView
            For a = 0 To args.Count - 1
                Dim sz = g.MeasureString(args(a), Font)
                g.DrawString(args(a), Font, Brushes.Black, plot.Left + slot * a + (slot - sz.Width) / 2, plot.Bottom + 2)
            Next
            For si = 0 To shown.Count - 1
                Dim s = shown(si)
                Using br As New SolidBrush(SeriesColor(Series.IndexOf(s))), pen As New Pen(SeriesColor(Series.IndexOf(s)), 2)
                    Dim last As PointF? = Nothing
                    Dim asLines = templateLines OrElse TypeOf s.View Is LineSeriesView
                    Dim marker = If(TypeOf s.View Is LineSeriesView, DirectCast(s.View, LineSeriesView).LineMarkerOptions.Size, 6)
                    For Each p In s.Points
                        Dim a = args.IndexOf(p.Argument)
                        If asLines Then
                            Dim pt As New PointF(plot.Left + slot * a + slot / 2, yOf(p.Value))
                            If last.HasValue Then g.DrawLine(pen, last.Value, pt)
                            g.FillEllipse(br, pt.X - marker / 2.0F, pt.Y - marker / 2.0F, marker, marker)
                            last = pt
                        Else
                            ' side by side with the other bar series that have a point at this argument
                            Dim here = shown.Where(Function(o) Not (templateLines OrElse TypeOf o.View Is LineSeriesView) AndAlso o.Points.Any(Function(q) q.Argument = p.Argument)).ToList()
                            Dim w = slot * 0.8F / Math.Max(here.Count, 1)
                            Dim x = plot.Left + slot * a + slot * 0.1F + w * Math.Max(here.IndexOf(s), 0)
                            Dim y0 = yOf(0), y1 = yOf(p.Value)
                            g.FillRectangle(br, x, Math.Min(y0, y1), Math.Max(w - 1, 1), Math.Abs(y1 - y0))
                        End If
                    Next
                End Using
            Next
        End Sub
    End Class

End Namespace
