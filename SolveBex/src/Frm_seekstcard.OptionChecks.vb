' Handles the form's option controls: one ticks or clears every row of the serial-number grid, one
' shows or hides the main grid's remainder columns and reloads when shown, and one fills the
' barcode box from the focused row plus the current time.
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid
Partial Public Class Frm_seekstcard
    Inherits System.Windows.Forms.Form

    Private Sub ChkAll_CheckedChanged(sender As Object, e As EventArgs) Handles ChkAll.CheckedChanged
        For i As Integer = 0 To GridViewSN.RowCount - 1 Step 1
            If ChkAll.Checked = True Then
                ' The flag is stored as the text "Y" or "N", not a Boolean.
                GridViewSN.SetRowCellValue(i, GridViewSN.Columns("Chkconf"), "Y")
            Else
                GridViewSN.SetRowCellValue(i, GridViewSN.Columns("Chkconf"), "N")
            End If
        Next
    End Sub

    Private Sub ChkCalcstock_CheckedChanged(sender As Object, e As EventArgs) Handles ChkCalcstock.CheckedChanged
        If ChkCalcstock.Checked = True Then
            GridView.Columns("Remainall").Visible = True
            GridView.Columns("Remain").Visible = True
            GridView.Columns("Stremains").Visible = True
            ' The columns are made visible before SeekData runs, so the reload fills them.
            Call SeekData()
        Else
            GridView.Columns("Stremains").Visible = False
            GridView.Columns("Remain").Visible = False
            GridView.Columns("Remainall").Visible = False
        End If

    End Sub

    Private Sub BtnRundoc_Click(sender As Object, e As EventArgs) Handles BtnRundoc.Click
        ' Month and day are padded to two digits and colons are removed from the time, so for code
        ' A1 on 5 March at 14:07:09 (24-hour culture) the result is A1-, then the LbYears text,
        ' then 0305140709.
        TxtBarcode.Text = GridView.GetFocusedRowCellValue("Stcode") & "-" & Me.LbYears.Text &
        IIf(Date.Now.Month < 10, "0" & Date.Now.Month, Date.Now.Month) &
        IIf(Date.Now.Day < 10, "0" & Date.Now.Day, Date.Now.Day) & Replace(Date.Now.ToLongTimeString, ":", "")
        TxtBarcode.Focus()
    End Sub
 
End Class
