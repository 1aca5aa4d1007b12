' Mirrors the form's Days, Docno, Apname and Totalremain fields into the GridViewSeekrecv grid,
' matching rows by Docno. The grid can gain a row, have matching rows rewritten, or lose the first
' matching row. Every routine does nothing while myFormSize is "ORG". The toolbar delete button
' hands off to DeleteData.
Partial Public Class Frm_recv
    Inherits System.Windows.Forms.Form

    Private Sub AdditemFHD()
        If myFormSize = "ORG" Then Exit Sub

        GridViewSeekrecv.AddNewRow()

        GridViewSeekrecv.SetFocusedRowCellValue(GridViewSeekrecv.Columns("Days"), TxtDays.Text)
        GridViewSeekrecv.SetFocusedRowCellValue(GridViewSeekrecv.Columns("Docno"), TxtDocno.Text)
        GridViewSeekrecv.SetFocusedRowCellValue(GridViewSeekrecv.Columns("Apname"), TxtApname.Text)
        GridViewSeekrecv.SetFocusedRowCellValue(GridViewSeekrecv.Columns("Totalremain"), TxtTotalremain.Value)

        ' Starting a second new row moves focus off the filled one, ending its entry; the blank
        ' row just started is then deleted.
        GridViewSeekrecv.AddNewRow()
        GridViewSeekrecv.DeleteRow(GridViewSeekrecv.FocusedRowHandle)
    End Sub

    Private Sub EdititemFHD()
        If myFormSize = "ORG" Then Exit Sub

        ' Every row whose Docno equals TxtDocno is overwritten, so duplicate document numbers are
        ' all updated.
        For i As Integer = 0 To GridViewSeekrecv.RowCount - 1
            If GridViewSeekrecv.GetRowCellValue(i, GridViewSeekrecv.Columns("Docno")) = TxtDocno.Text Then
                GridViewSeekrecv.SetRowCellValue(i, GridViewSeekrecv.Columns("Days"), TxtDays.Text)
                GridViewSeekrecv.SetRowCellValue(i, GridViewSeekrecv.Columns("Apname"), TxtApname.Text)
                GridViewSeekrecv.SetRowCellValue(i, GridViewSeekrecv.Columns("Totalremain"), TxtTotalremain.Value)
            End If

        Next

        ' A row is added only when the grid is empty, so an unmatched Docno in a non-empty grid
        ' gets no row.
        If GridViewSeekrecv.RowCount = 0 Then
            GridViewSeekrecv.AddNewRow()

            GridViewSeekrecv.SetFocusedRowCellValue(GridViewSeekrecv.Columns("Days"), TxtDays.Text)
            GridViewSeekrecv.SetFocusedRowCellValue(GridViewSeekrecv.Columns("Docno"), TxtDocno.Text)
            GridViewSeekrecv.SetFocusedRowCellValue(GridViewSeekrecv.Columns("Apname"), TxtApname.Text)
            GridViewSeekrecv.SetFocusedRowCellValue(GridViewSeekrecv.Columns("Totalremain"), TxtTotalremain.Value)

            GridViewSeekrecv.AddNewRow()
            GridViewSeekrecv.DeleteRow(GridViewSeekrecv.FocusedRowHandle)
        End If
    End Sub

    Private Sub DeleteitemFHD()
        If myFormSize = "ORG" Then Exit Sub

        For i As Integer = 0 To GridViewSeekrecv.RowCount - 1
            If GridViewSeekrecv.GetRowCellValue(i, GridViewSeekrecv.Columns("Docno")) = TxtDocno.Text Then
                ' Exiting right after deleting stops the loop from running on with row indices
                ' that have shifted down by one.
                GridViewSeekrecv.DeleteRow(i)
                Exit Sub
            End If

        Next
    End Sub

    Private Sub ToolStripDel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripDel.Click
        DeleteData()
    End Sub

End Class
