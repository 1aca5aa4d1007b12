' Deletes grid rows whose Oldsumprice equals Amount and whose Quan is zero, recalculating amount
' and tax after each deletion.
Imports DevExpress.XtraGrid.Views.Grid
Imports UnitInvo.INI
Imports Microsoft.Office.Interop
Imports DevExpress.LookAndFeel
Imports DevExpress.Skins
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraCharts

Partial Public Class Frm_arreduce
    Inherits System.Windows.Forms.Form

    Private Sub CalcValue()
        ' mChkLoop stays False for the whole walk and is set back to True only after focus returns
        ' to the first row.
        mChkLoop = False
        GridView.MoveFirst()
        For i As Integer = 0 To GridView.RowCount - 1
            ' The checks read the focused row, so focus must move row by row.
            If GridView.GetFocusedRowCellValue("Oldsumprice") = GridView.GetFocusedRowCellValue("Amount") Then
                If GridView.GetFocusedRowCellValue("Quan") = 0 Then
                    GridView.DeleteRow(GridView.FocusedRowHandle)
                    CalcAmount()
                    CalcTax()
                    ' MoveNext is skipped after a deletion.
                    Continue For
                End If
            End If
            GridView.MoveNext()
        Next
        GridView.MoveFirst()
        mChkLoop = True
    End Sub
End Class
