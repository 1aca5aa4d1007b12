Imports VB = Microsoft.VisualBasic
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Partial Public Class Frm_apreduce
    Inherits System.Windows.Forms.Form


    Private Sub ToolStripSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        SaveData()
    End Sub

    Private Sub SaveData()
        ' Saving stops only when both rights are "N"; either one allows it.
        If mCanadd = "N" And mCanedit = "N" Then Exit Sub
        CalcValue()
        ' Any mode other than "A" is saved as an edit.
        Select Case ChkMode(Me.Text)
            Case "A"
                AddData()
            Case Else
                EditData()
        End Select
    End Sub
    Private Sub CalcValue()
        Dim i As Integer
        mChkLoop = False '// เป็นการปิดการทำงานของ Event ของ Grid (ถ้าต้องการให้ทำงานเปิดเป็น True)
        ' Cell reads below use the focused row, so the loop focuses each row in turn from the last
        ' row.
        GridView.MoveFirst()
        For i = GridView.RowCount - 1 To 0 Step -1
            GridView.FocusedRowHandle = i
            If GridView.GetFocusedRowCellValue("Oldsumcost") = GridView.GetFocusedRowCellValue("Amount") Then
                If GridView.GetFocusedRowCellValue("Quan") = 0 Then
                    GridView.DeleteRow(GridView.FocusedRowHandle)
                    ' Totals and tax are recomputed after each deletion.
                    CalcAmount()
                    CalcTax()
                End If
            End If
            GridView.MoveNext()
        Next
        GridView.MoveFirst()
        mChkLoop = True '// เป็นการเปิดการทำงานของ Event ของ Grid
    End Sub
End Class
