' Keeps the lot lines of a sale grid consistent as cells are edited. A Lotno edit is checked by
' two scans over every row, first through ChkDupGrid and then through ChkDupLotno with the stock
' code; a hit shows a warning and blanks the edited cell. Quantity, price and reduction edits run
' Calcamount, which fills the row's sums and amount and copies the column summaries into the total
' boxes. The shared flag mChkLoop is False while Calcamount writes cells, so the change handler
' ignores those writes. The reduction button opens Frm_calcreduce and exchanges values with it
' through the shared strings myFormParameterStrA and myFormParameterStrC.
Partial Public Class Frm_salelotnumber
    Inherits System.Windows.Forms.Form

    Private Sub GridView_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridView.CellValueChanged
        Dim ColView As Integer = 0
        Dim Chk As Boolean = False
        ' The handler does nothing while mChkLoop is False, which is the case while Calcamount
        ' writes cells, so its own writes cannot start another calculation.
        If mChkLoop = False Then Exit Sub
        Select Case e.Column.Name
            Case "Lotno"
                ' Both scans move the focus row by row, so the edited row is saved here and
                ' restored afterwards.
                ColView = GridView.FocusedRowHandle
                GridView.MoveFirst()
                ' Each pass checks the focused row's lot number and then steps to the next row, so
                ' every row is checked, not only the edited one.
                For i As Integer = 0 To GridView.RowCount - 1
#Disable Warning BC42016 ' การแปลงโดยนัยจาก "Object" เป็น "String"
                    If (ChkDupGrid(GridView.GetFocusedRowCellValue("Lotno"))) = True Then
#Enable Warning BC42016 ' การแปลงโดยนัยจาก "Object" เป็น "String"
                        Chk = True
#Disable Warning BC42016 ' การแปลงโดยนัยจาก "Object" เป็น "String"
                        System.Windows.Forms.MessageBox.Show(GridView.GetFocusedRowCellValue("Lotno") & " " & mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
#Enable Warning BC42016 ' การแปลงโดยนัยจาก "Object" เป็น "String"
                        ' Focus goes back to the edited row before Lotno is blanked, so the
                        ' cleared cell is the one just typed, not the row where the duplicate was
                        ' found.
                        GridView.FocusedRowHandle = ColView
                        GridView.SetFocusedRowCellValue(GridView.Columns("Lotno"), "")
                        Exit Sub
                    End If
                    GridView.MoveNext()
                Next
                GridView.MoveFirst()
                For i As Integer = 0 To GridView.RowCount - 1
#Disable Warning BC42016 ' การแปลงโดยนัยจาก "Object" เป็น "String"
                    ' The second scan passes TxtStcode.Text with each row's lot number to
                    ' ChkDupLotno, and it runs only when the first scan found nothing.
                    If (ChkDupLotno(TxtStcode.Text, GridView.GetFocusedRowCellValue("Lotno"))) = True Then
#Enable Warning BC42016 ' การแปลงโดยนัยจาก "Object" เป็น "String"
                        Chk = True
#Disable Warning BC42016 ' การแปลงโดยนัยจาก "Object" เป็น "String"
                        System.Windows.Forms.MessageBox.Show(GridView.GetFocusedRowCellValue("Lotno") & " " & mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
#Enable Warning BC42016 ' การแปลงโดยนัยจาก "Object" เป็น "String"
                        GridView.FocusedRowHandle = ColView
                        GridView.SetFocusedRowCellValue(GridView.Columns("Lotno"), "")
                        Exit Sub
                    End If
                    GridView.MoveNext()
                Next
                ' With no hit in either scan, focus returns to the edited row.
                GridView.FocusedRowHandle = ColView
            Case "Lotquan" : Call Calcamount()
            Case "Lotprice" : Call Calcamount()
            Case "Lotreducemoney" : Call Calcamount()
        End Select
    End Sub
    Sub Calcamount()
        ' Cleared first so the cell writes below do not run the change handler again; the Finally
        ' block sets it back even when an error is raised.
        mChkLoop = False
#Disable Warning BC42016 ' การแปลงโดยนัยจาก "Object" เป็น "Decimal"
        Dim LotquanValue, LotpriceValue, LotcostValue, TotalAmount As Decimal
        Dim TotalReduce As Decimal
        LotquanValue = 0 : LotpriceValue = 0 : LotcostValue = 0 : TotalAmount = 0 : TotalReduce = 0
        Try
            ' A positive Lotremain caps the quantity: Lotremain 5 with Lotquan 8 warns and resets
            ' Lotquan to 0. A remain of 0 or less skips the check.
            If GridView.GetFocusedRowCellValue("Lotremain") > 0 Then
                If GridView.GetFocusedRowCellValue("Lotremain") < GridView.GetFocusedRowCellValue("Lotquan") Then
                    MessageBox.Show(mWarningMsg4, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Lotquan"), 0)
                    ' The rejected quantity is reset to 0 and the totals are worked out again.
                    mChkLoop = True : Calcamount() : Exit Sub
                End If
            End If

            LotquanValue = GridView.GetFocusedRowCellValue("Lotquan") : LotpriceValue = GridView.GetFocusedRowCellValue("Lotprice")
            LotcostValue = GridView.GetFocusedRowCellValue("Lotcost")
            ' Both sums are rounded to two places; with Lotprice 12.5, Lotcost 10 and Lotquan 3,
            ' Lotsumprice is 37.5 and Lotsumcost is 30.
            GridView.SetFocusedRowCellValue(GridView.Columns("Lotsumprice"), Math.Round(LotpriceValue * LotquanValue, 2))
            GridView.SetFocusedRowCellValue(GridView.Columns("Lotsumcost"), Math.Round(LotcostValue * LotquanValue, 2))
            ' A DBNull reduction leaves TotalReduce at 0, so the amount is the plain price times
            ' quantity.
            If IsDBNull(GridView.GetFocusedRowCellValue("Lotreducemoney")) = False Then TotalReduce = GridView.GetFocusedRowCellValue("Lotreducemoney")

            ' The amount is worked from the unrounded product and rounded only when stored; price
            ' 12.5, quantity 3 and reduction 2.5 give 35.
            TotalAmount = LotpriceValue * LotquanValue - TotalReduce
            GridView.SetFocusedRowCellValue(GridView.Columns("Lotamount"), Math.Round(TotalAmount, 2))
            ' Summaries are recalculated before they are read, so the totals below include this
            ' row's new values.
            GridView.UpdateTotalSummary()
            TxtQuan.Value = CDec(Lotquan.SummaryItem.SummaryValue) : TxtTotallotprice.Value = CDec(Lotsumprice.SummaryItem.SummaryValue)
            TxtTotallotsumcost.Value = CDec(Lotsumcost.SummaryItem.SummaryValue) : TxtTotallotamount.Value = CDec(Lotamount.SummaryItem.SummaryValue)
            TxtTotallotlotreducemoney.Value = CDec(Lotreducemoney.SummaryItem.SummaryValue)
            mChkLoop = True
        Catch ex As Exception
            ' Writes made before the failure stay in the grid; the message joins mErrorMsg with
            ' the exception text.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            mChkLoop = True
        End Try
    End Sub
    Private Sub RpLotreducemoney_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpLotreducemoney.ButtonClick
        Dim formnew As New Frm_calcreduce
        With formnew
            .Location = New Point(159, 101)
#Disable Warning BC42016 ' การแปลงโดยนัยจาก "Object" เป็น "String"
            .Calc.Text = Convert.ToString(GridView.GetFocusedRowCellValue("Lotreducemoney"))
#Enable Warning BC42016 ' การแปลงโดยนัยจาก "Object" เป็น "String"
            ' The shared strings are saved so the dialog can use them and they can be put back
            ' after it closes.
            Dim mKeepA As String = myFormParameterStrA
            Dim mKeepC As String = myFormParameterStrC
            myFormParameterStrC = "$"
#Disable Warning BC42016 ' การแปลงโดยนัยจาก "Object" เป็น "Decimal"
            ' The dialog gets the gross amount before reduction, price times quantity.
            .TxtAmount.Value = GridView.GetFocusedRowCellValue("Lotprice") * GridView.GetFocusedRowCellValue("Lotquan")
#Enable Warning BC42016 ' การแปลงโดยนัยจาก "Object" เป็น "Decimal"
            .ShowDialog(Me)
            ' The dialog returns its result in myFormParameterStrA; an empty string keeps the
            ' current reduction, otherwise the Decimal value is written to Lotreducemoney, which
            ' raises the change handler and so Calcamount.
            If myFormParameterStrA.Length > 0 Then
                GridView.SetFocusedRowCellValue(GridView.Columns("Lotreducemoney"), CDec(myFormParameterStrA))
            End If
            ' Both shared strings are restored so callers that set them before this click see
            ' their own values again.
            myFormParameterStrA = mKeepA
            myFormParameterStrC = mKeepC
            Me.KeyPreview = False
        End With
        formnew.Dispose()


    End Sub
End Class
