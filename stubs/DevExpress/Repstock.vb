' Stand-in for DevExpress XtraCharts, additions of part "repstock" (what the stock, purchasing and
' payables report forms call beyond stubs/DevExpress/Codes.vb): a point of one value, Title (the
' base of ChartTitle, which the code casts a chart's titles to), and XYDiagram.Rotated.
Namespace DevExpress.XtraCharts
    Partial Public Class SeriesPoint
        Public Sub New(argument As Object, value As Double)
            Me.Argument = Convert.ToString(argument)
            Me.Values = New Double() {value}
        End Sub
    End Class

    ' What the code casts ChartControl.Titles(i) to (ChartTitle inherits it, as DevExpress has it).
    Public Class Title
        Inherits ChartElement
        Public Property Text As String = ""
    End Class

    Partial Public Class XYDiagram
        Public Property Rotated As Boolean
    End Class
End Namespace
