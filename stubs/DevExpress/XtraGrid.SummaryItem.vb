' Stands in for DevExpress XtraGrid (members the purchasing forms call).
Namespace DevExpress.XtraGrid
    Partial Public Class GridColumnSummaryItem
        ' Frm_sntemprecv's designer: a count summary with no display format.
        Public Sub New(ByVal summaryType As DevExpress.Data.SummaryItemType, ByVal fieldName As String)
            MyBase.New(summaryType, fieldName, "")
        End Sub
    End Class
End Namespace
