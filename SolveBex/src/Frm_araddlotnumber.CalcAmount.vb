' Validates and prices the lot rows of the grid as the user edits them. Any edit to a lot number
' is checked for duplicates, first against the grid and then against the stock code. Any edit to
' quantity, price or reduction recomputes that row and the form totals. The shared flag mChkLoop
' stops the cell writes made by Calcamount from re-entering the change handler.
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Utils
Partial Public Class Frm_araddlotnumber
    Inherits System.Windows.Forms.Form


    Private Sub GridView_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridView.CellValueChanged
        Dim i As Int32
        Dim aFocusedRow As Int32 = 0
        Dim aChkdupgrid As Boolean = False

        ' Calcamount clears this flag while it writes cells, so the CellValueChanged events those
        ' writes raise are ignored here.
        If mChkLoop = True Then

            If e.Column.Name = "Lotno" Then
                aFocusedRow = GridView.FocusedRowHandle
                GridView.MoveFirst()
                ' Walks every row by moving the focus, because ChkDupGrid and the value read both
                ' act on the focused row. On the first hit, focus returns to the edited row and
                ' its lot number is blanked, not the number of the row that matched.
                For i = 0 To GridView.RowCount - 1

                    If ChkDupGrid(CStr(GridView.GetFocusedRowCellValue("Lotno"))) = True Then
                        aChkdupgrid = True
                        MessageBox.Show(GridView.GetFocusedRowCellValue("Lotno") & " " & mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        GridView.FocusedRowHandle = aFocusedRow
                        GridView.SetFocusedRowCellValue(GridView.Columns("Lotno"), "")
                        Exit Sub
                    Else
                        GridView.MoveNext()
                    End If
                Next
                GridView.MoveFirst()
                ' A second pass checks each lot number against the stock code in TxtStcode, with
                ' the same blank-and-exit rule as the first pass.
                For i = 0 To GridView.RowCount - 1

                    If ChkDupLotno(TxtStcode.Text, CStr(GridView.GetFocusedRowCellValue("Lotno"))) = True Then
                        aChkdupgrid = True
                        MessageBox.Show(GridView.GetFocusedRowCellValue("Lotno") & " " & mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        GridView.FocusedRowHandle = aFocusedRow
                        GridView.SetFocusedRowCellValue(GridView.Columns("Lotno"), "")
                        Exit Sub
                    Else
                        GridView.MoveNext()
                    End If
                Next
                ' Restores focus after both passes, so the user stays on the row they edited.
                GridView.FocusedRowHandle = aFocusedRow

            End If
            If e.Column.Name = "Lotquan" Then
                Calcamount()
            End If
            If e.Column.Name = "Lotprice" Then
                Calcamount()
            End If
            If e.Column.Name = "Lotreducemoney" Then
                Calcamount()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Recomputes the focused row and then copies the grid footer totals into the summary boxes.
    ''' </summary>
    Sub Calcamount()
        mChkLoop = False
        Dim aQuan, aPrice, aCost, aamount, areducemoney As Decimal
        aQuan = 0
        aPrice = 0
        aCost = 0
        areducemoney = 0

        aamount = 0
        Try
            ' The remaining-quantity cap applies only when Lotremain is positive. If the quantity
            ' exceeds it, quantity is zeroed and the method calls itself again so the row totals
            ' are rebuilt from 0.
            If GridView.GetFocusedRowCellValue("Lotremain") > 0 Then
                If GridView.GetFocusedRowCellValue("Lotremain") < GridView.GetFocusedRowCellValue("Lotquan") Then
                    MessageBox.Show(mWarningMsg4, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Lotquan"), 0)
                    mChkLoop = True
                    Calcamount()
                    Exit Sub
                End If
            End If
            aQuan = GridView.GetFocusedRowCellValue("Lotquan")
            aPrice = GridView.GetFocusedRowCellValue("Lotprice")
            aCost = GridView.GetFocusedRowCellValue("Lotcost")
            GridView.SetFocusedRowCellValue(GridView.Columns("Lotsumprice"), Math.Round(aPrice * aQuan, 2))
            GridView.SetFocusedRowCellValue(GridView.Columns("Lotsumcost"), Math.Round(aCost * aQuan, 2))
            If Not IsDBNull(GridView.GetFocusedRowCellValue("Lotreducemoney")) Then
                areducemoney = CDec(GridView.GetFocusedRowCellValue("Lotreducemoney"))
            End If
            ' For example, price 12.50, quantity 4 and reduction 5 give Lotsumprice 50.00 and
            ' Lotamount 45.00.
            aamount = (aPrice * aQuan) - areducemoney
            GridView.SetFocusedRowCellValue(GridView.Columns("Lotamount"), Math.Round(aamount, 2))
            ' The summaries must be refreshed before they are read, or the boxes would show totals
            ' from before this edit.
            GridView.UpdateTotalSummary()
            TxtQuan.Value = CDec(Me.Lotquan.SummaryItem.SummaryValue)
            TxtTotallotprice.Value = CDec(Me.Lotsumprice.SummaryItem.SummaryValue)
            TxtTotallotsumcost.Value = CDec(Me.Lotsumcost.SummaryItem.SummaryValue)
            TxtTotallotamount.Value = CDec(Me.Lotamount.SummaryItem.SummaryValue)
            TxtTotallotlotreducemoney.Value = CDec(Me.Lotreducemoney.SummaryItem.SummaryValue)
            mChkLoop = True
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Re-enables the change handler even when an exception was shown.
            mChkLoop = True
        End Try


    End Sub

    ''' <summary>
    ''' Opens the reduction calculator with the current reduction and the gross amount, for example
    ''' price 10 × quantity 3 = 30.
    ''' </summary>
    Private Sub RpLotreducemoney_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpLotreducemoney.ButtonClick
        Dim FrmAddr As New Frm_calcreduce With {.Location = New Point(159, 101)}

        FrmAddr.Calc.Text = Convert.ToString(GridView.GetFocusedRowCellValue("Lotreducemoney"))
        ' The shared parameter strings are saved here and restored after the dialog, so other
        ' users of them see their old values.
        Dim mKeepA As String = myFormParameterStrA
        Dim mKeepC As String = myFormParameterStrC
        myFormParameterStrC = "$"
        FrmAddr.TxtAmount.Value = CDec(GridView.GetFocusedRowCellValue("Lotprice") * GridView.GetFocusedRowCellValue("Lotquan"))
        FrmAddr.ShowDialog(Me)
        FrmAddr.Dispose()
        ' An empty result leaves the reduction unchanged. A value is written to the cell, and that
        ' write fires CellValueChanged, which runs Calcamount.
        If myFormParameterStrA.Length > 0 Then
            GridView.SetFocusedRowCellValue(GridView.Columns("Lotreducemoney"), CDec(myFormParameterStrA))
        End If
        myFormParameterStrA = mKeepA
        myFormParameterStrC = mKeepC
        Me.KeyPreview = False
    End Sub

End Class
