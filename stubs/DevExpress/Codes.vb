' Stand-in for DevExpress XtraCharts (part "codes": what Frm_repbasiccode's charts call).
' ChartControl is a plain Control that keeps its titles and series and paints them as text (title,
' then each series with its points "argument: value"), so a user sees what the code put in; it
' renders no chart. The diagram, legend, palette, label and option objects only hold what the
' designer sets.
Imports System.ComponentModel
Imports System.Collections.ObjectModel
Imports System.Linq

Namespace DevExpress.XtraCharts
    Public Enum ViewType
        Bar
        Line
        Pie
    End Enum
    Public Enum ScaleType
        Qualitative
        Numerical
        DateTime
        Auto
    End Enum
    Public Enum NumericFormat
        General
        Number
        Percent
        Currency
    End Enum
    Public Enum LegendAlignmentHorizontal
        Left
        Center
        Right
        LeftOutside
        RightOutside
    End Enum
    Public Enum LegendAlignmentVertical
        Top
        Center
        Bottom
        TopOutside
        BottomOutside
    End Enum
    Public Enum LegendDirection
        TopToBottom
        LeftToRight
    End Enum
    Public Enum PaletteScaleMode
        Repeat
        Extrapolate
    End Enum
    Public Enum MarkerKind
        Square
        Circle
        Diamond
        Triangle
    End Enum

    ' Something the designer casts to ISupportInitialize.
    Public MustInherit Class ChartElement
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
        Public ReadOnly Property ArgumentNumericOptions As New NumericOptions
        Public ReadOnly Property ValueNumericOptions As New NumericOptions
    End Class
    Partial Public Class SeriesLabelBase
        Inherits ChartElement
        Public Property LineVisible As Boolean
        Public Property PointOptions As PointOptions
    End Class
    Partial Public Class SideBySideBarSeriesLabel
        Inherits SeriesLabelBase
    End Class
    Partial Public Class PointSeriesLabel
        Inherits SeriesLabelBase
    End Class
    Partial Public Class MarkerOptions
        Public Property Kind As MarkerKind
        Public Property Size As Integer
    End Class
    Partial Public Class SeriesViewBase
        Inherits ChartElement
    End Class
    Partial Public Class LineSeriesView
        Inherits SeriesViewBase
        Public ReadOnly Property LineMarkerOptions As New MarkerOptions
    End Class
    Partial Public Class SideBySideBarSeriesView
        Inherits SeriesViewBase
    End Class

    Partial Public Class SeriesPoint
        Public Property Argument As String
        Public Property Values As Double()
        Public Sub New(argument As Object)
            Me.Argument = Convert.ToString(argument)
            Values = New Double() {}
        End Sub
        Public Sub New(argument As Object, values As Double())
            Me.Argument = Convert.ToString(argument)
            Me.Values = values
        End Sub
        Public Sub New(argument As Object, values As Object())
            Me.Argument = Convert.ToString(argument)
            Me.Values = Array.ConvertAll(values, Function(v) Convert.ToDouble(v))
        End Sub
    End Class
    Partial Public Class SeriesPointCollection
        Inherits Collection(Of SeriesPoint)
        Friend Owner As Series
        Public Sub AddRange(points As SeriesPoint())
            For Each p In points
                Add(p)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As SeriesPoint)
            MyBase.InsertItem(index, item)
            Owner?.Changed()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Owner?.Changed()
        End Sub
    End Class

    Partial Public Class Series
        Inherits ChartElement
        Friend Chart As ChartControl
        Private mName As String = ""
        Public ReadOnly Property Points As New SeriesPointCollection With {.Owner = Me}
        Public Property Label As SeriesLabelBase
        Public Property View As SeriesViewBase
        Public Property ArgumentScaleType As ScaleType
        Public Property ValueScaleType As ScaleType
        Public Sub New()
            View = New SideBySideBarSeriesView
        End Sub
        Public Sub New(name As String, viewType As ViewType)
            mName = name
            If viewType = ViewType.Line Then View = New LineSeriesView Else View = New SideBySideBarSeriesView
        End Sub
        Public Property Name As String
            Get
                Return mName
            End Get
            Set(value As String)
                mName = value
                Changed()
            End Set
        End Property
        Friend Sub Changed()
            Chart?.Invalidate()
        End Sub
    End Class
    Partial Public Class SeriesCollection
        Inherits Collection(Of Series)
        Friend Owner As ChartControl
        Protected Overrides Sub InsertItem(index As Integer, item As Series)
            item.Chart = Owner
            MyBase.InsertItem(index, item)
            Owner?.Invalidate()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Owner?.Invalidate()
        End Sub
    End Class

    Partial Public Class ChartTitle
        Inherits ChartElement
        Public Property Text As String = ""
        Public Property Font As Font
    End Class
    Partial Public Class ChartTitleCollection
        Inherits Collection(Of ChartTitle)
        Public Sub AddRange(titles As ChartTitle())
            For Each t In titles
                Add(t)
            Next
        End Sub
    End Class

    Partial Public Class RangeOptions
        Public Property SideMarginsEnabled As Boolean
        Public ReadOnly Property ScrollingRange As RangeOptions
            Get
                If mScrolling Is Nothing Then mScrolling = New RangeOptions
                Return mScrolling
            End Get
        End Property
        Private mScrolling As RangeOptions
    End Class
    Partial Public Class Axis
        Public ReadOnly Property NumericOptions As New NumericOptions
        Public ReadOnly Property Range As New RangeOptions
        Public Property VisibleInPanesSerializable As String
    End Class
    Partial Public Class XYDiagram
        Inherits ChartElement
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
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
        Public Property Entries As PaletteEntry()
        Public Sub New(name As String, scaleMode As PaletteScaleMode, entries As PaletteEntry())
            Me.Name = name
            Me.ScaleMode = scaleMode
            Me.Entries = entries
        End Sub
    End Class
    Partial Public Class PaletteRepository
        Inherits Dictionary(Of String, Palette)
    End Class
    Partial Public Class SeriesTemplate
        Public Property Label As SeriesLabelBase
        Public Property View As SeriesViewBase
    End Class

    Partial Public Class ChartControl
        Inherits Control
        Implements ISupportInitialize
        Public ReadOnly Property Series As New SeriesCollection With {.Owner = Me}
        Public ReadOnly Property Titles As New ChartTitleCollection
        Public ReadOnly Property Legend As New Legend
        Public ReadOnly Property CrosshairOptions As New CrosshairOptions
        Public ReadOnly Property EmptyChartText As New EmptyChartText
        Public ReadOnly Property PaletteRepository As New PaletteRepository
        Public ReadOnly Property SeriesTemplate As New SeriesTemplate
        Public Property Diagram As Object
        Public Property PaletteName As String
        Public Sub New()
            BackColor = Color.White
            DoubleBuffered = True
        End Sub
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
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
        ' The titles, then each series and its points as text.
        Public Overrides Property Text As String
            Get
                Dim s As New System.Text.StringBuilder
                For Each t In Titles
                    s.AppendLine(t.Text)
                Next
                For Each r In Series
                    s.Append(r.Name & ": ")
                    s.AppendLine(String.Join(", ", r.Points.Select(Function(p) p.Argument & " " & String.Join("/", p.Values))))
                Next
                Return s.ToString()
            End Get
            Set(value As String)
            End Set
        End Property
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, ForeColor, TextFormatFlags.WordBreak)
        End Sub
    End Class
End Namespace
