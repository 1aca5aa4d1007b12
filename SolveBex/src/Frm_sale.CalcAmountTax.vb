' Recalculates the sale form's line amounts and document totals, checks stock for the focused grid
' row, and handles the grid's keys. CalcAmount turns the focused row's quantity, price, cost and
' item discount into Sumprice, Sumcost and Amount. CalcTax then walks every row to total the
' non-taxed amounts, reads the grid's Amount summary and fills the discount, tax, total and
' remaining boxes by the first character of ComboTaxtype. CheckQuanInStockTotal queries the item
' and its location stock; when the quantity would push stock below zero and the item does not
' allow it, it blanks the row and reruns CalcAmount, CalcPromotion and CalcTax in that order. Each
' calculation sets the shared mChkLoop flag to False while it writes cells, and its Finally block
' sets it back to True.
Imports System.Data.OleDb
Imports Stimulsoft.Report
Imports System.Drawing.Printing
Partial Public Class Frm_sale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks mStquan against the stock held at the focused row's location. A shortage counts only
    ''' when the item's Stminus flag is "N". On a shortage it warns, resets every cell of the row to
    ''' its empty default and recomputes the totals.
    ''' </summary>
    Private Sub CheckQuanInStockTotal(ByVal mStquan As Decimal)
        ' The whole check is switched off when myCalcStockTotal is "N".
        If myCalcStockTotal = "N" Then
            Exit Sub
        End If
        Dim mSql As String
        mSql = ""
        Dim mStMinus As String
        Dim mQuanInstock As Decimal
        Try
            ' The shared connection is closed if it is still open, then reopened with the current
            ' connection string. The Finally block closes it again on every exit path, including
            ' the Exit Sub calls inside the Try.
            If myConn.State = ConnectionState.Open Then
                myConn.Close()
            End If
            myConn.ConnectionString = myStrConn
            myConn.Open()
            ' Defaults to "Y", so an Stcode with no Stcodemain row leaves the method below without
            ' any stock check.
            mStMinus = "Y"
            mSql = "Select * From Stcodemain Where Stcode ='" & Replace(GridView.GetFocusedRowCellValue("Stcode") & "", "'", "''") & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mStMinus = mySqldr.Item("Stminus")
            End If
            mySqldr.Close()
            ' Any flag other than "Y" goes on to the stock lookup, but only "N" can trigger the
            ' shortage branch further down.
            If mStMinus = "Y" Then
                Exit Sub
            End If
            mQuanInstock = 0
            ' Location stock is looked up only for rows whose SNtype is "N". Other rows pass
            ' without a check.
            If GridView.GetFocusedRowCellValue("SNtype") = "N" Then
                mSql = "Select * From Stocklocation Where Stcode ='" & Replace(GridView.GetFocusedRowCellValue("Stcode") & "", "'", "''") & "' "
                mSql = mSql & " And Locationcode ='" & Replace(GridView.GetFocusedRowCellValue("Locationcode") & "", "'", "''") & "' "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSql
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    ' A missing Stocklocation row or a null Quan counts as zero stock. Any
                    ' positive request then fails the check when Stminus is "N".
                    If Not IsDBNull(mySqldr.Item("Quan")) Then
                        mQuanInstock = mySqldr.Item("Quan")
                    End If
                End If
                mySqldr.Close()
                If mStMinus = "N" Then
                    ' Example: 5 in stock and mStquan 8 gives 5 - 8 = -3, which is below zero, so
                    ' the row is rejected. With mStquan 5 the result is exactly 0, and the row is
                    ' accepted.
                    If mQuanInstock - mStquan < 0 Then
                        MessageBox.Show(mWarningMsg8, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        ' mChkLoop stays False while the cells are reset. It is set back to True
                        ' only after the totals have been recomputed.
                        mChkLoop = False
                        GridView.SetFocusedRowCellValue(GridView.Columns("Stcode"), "")
                        GridView.SetFocusedRowCellValue(GridView.Columns("Stdes"), "")
                        GridView.SetFocusedRowCellValue(GridView.Columns("Stgroupcode"), "")
                        GridView.SetFocusedRowCellValue(GridView.Columns("Stitem"), 0.0)
                        GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), "")
                        GridView.SetFocusedRowCellValue(GridView.Columns("Stcut"), 0.0)
                        GridView.SetFocusedRowCellValue(GridView.Columns("Locationcode"), "")
                        GridView.SetFocusedRowCellValue(GridView.Columns("Cuttype"), "Y")
                        GridView.SetFocusedRowCellValue(GridView.Columns("Costtype"), "1")
                        GridView.SetFocusedRowCellValue(GridView.Columns("Stminus"), "Y")
                        GridView.SetFocusedRowCellValue(GridView.Columns("SNtype"), "1")
                        GridView.SetFocusedRowCellValue(GridView.Columns("SNshow"), "")
                        GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), 0.0)
                        GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), 0.0)
                        GridView.SetFocusedRowCellValue(GridView.Columns("Price"), 0.0)
                        GridView.SetFocusedRowCellValue(GridView.Columns("Sumprice"), 0.0)
                        GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), 0.0)
                        GridView.SetFocusedRowCellValue(GridView.Columns("Sumcost"), 0.0)
                        GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitempercent"), 0.0)
                        GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitemmoney"), 0.0)
                        GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), 0.0)
                        GridView.SetFocusedRowCellValue(GridView.Columns("Saleacc"), "")
                        ' When the grid has no rows left, the total boxes are zeroed directly.
                        ' Otherwise the totals are rebuilt in this order: line amount, promotion,
                        ' then tax. CalcTax reads the TxtTotalpromotion value that CalcPromotion
                        ' leaves behind.
                        If GridView.RowCount = 0 Then
                            TxtTotalamount.Value = 0.0
                            TxtTotalreducepercent.Value = 0.0
                            TxtTotalreducemoney.Value = 0.0
                            TxtTotalpromotion.Value = 0.0
                            TxtRefdeposit.Text = ""
                            TxtTotaldeposit.Value = 0.0
                            TxtTotalall.Value = 0.0
                            TxtTotaltrade.Value = 0.0
                            TxtTotaltax.Value = 0.0
                            TxtTotalremain.Value = 0.0
                        Else
                            CalcAmount()
                            CalcPromotion(TxtPromotioncode.Text)
                            CalcTax()
                        End If
                        mChkLoop = True
                        GridView.Focus()
                        Exit Sub
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Computes the focused row only: Sumcost and Sumprice as rounded quantity × unit value, then
    ''' Amount as Sumprice less the item discount. Example: Price 12.50 × Quan 3 = 37.50; with
    ''' Reduceitempercent 10 the discount is 3.75, so Amount is 33.75.
    ''' </summary>
    Private Sub CalcAmount()
        mChkLoop = False
        Dim mQuan, mCost, mPrice, mAmount, mReduceitemmoney, mSumPrice, mReduceitempercent As Decimal
        Try
            mQuan = 0.0
            mCost = 0.0
            mPrice = 0.0
            mReduceitemmoney = 0.0
            mAmount = 0.0
            mSumPrice = 0.0
            mQuan = GridView.GetFocusedRowCellValue("Quan")
            mCost = GridView.GetFocusedRowCellValue("Cost")
            mPrice = GridView.GetFocusedRowCellValue("Price")
            ' Sumcost is left untouched on rows whose SNtype is "F".
            If GridView.GetFocusedRowCellValue("SNtype") <> "F" Then
                If mCost > 0 Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Sumcost"), Math.Round(mCost * mQuan, 2))
                Else
                    GridView.SetFocusedRowCellValue(GridView.Columns("Sumcost"), 0.0)
                End If
            End If
            ' A zero or negative price gives a Sumprice of 0 rather than a negative line value.
            If mPrice > 0 Then
                GridView.SetFocusedRowCellValue(GridView.Columns("Sumprice"), Math.Round(mPrice * mQuan, 2))
            Else
                GridView.SetFocusedRowCellValue(GridView.Columns("Sumprice"), 0.0)
            End If
            ' The value is read back from the cell just written, so the discount and Amount use
            ' the rounded Sumprice.
            mSumPrice = GridView.GetFocusedRowCellValue("Sumprice")
            If Not IsDBNull(GridView.GetFocusedRowCellValue("Reduceitemmoney")) Then
                mReduceitemmoney = GridView.GetFocusedRowCellValue("Reduceitemmoney")
                mReduceitempercent = GridView.GetFocusedRowCellValue("Reduceitempercent")
                ' A positive percentage overrides the money discount and recomputes it from
                ' Sumprice. The new discount is stored unrounded. With a percentage of zero, the
                ' Reduceitemmoney already in the cell is kept as entered.
                If mReduceitempercent > 0 Then
                    mReduceitemmoney = (mSumPrice * mReduceitempercent) / 100
                    GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitemmoney"), mReduceitemmoney)
                End If
            End If
            mAmount = mSumPrice - mReduceitemmoney
            GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), Math.Round(mAmount, 2))
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            mChkLoop = True
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the document totals from all grid rows. Amounts of rows with Vatcalc "N" are kept
    ''' out of the taxable base and added back after tax is worked out. A negative taxable base gets
    ''' no tax, and a ComboTaxtype starting with anything other than 1, 2 or 3 leaves the total
    ''' boxes as they were.
    ''' </summary>
    Private Sub CalcTax()
        Dim mTotalamount As Decimal
        Dim mSumSale As String
        Dim mCurrentRow As Integer
        Dim mTotalnovat As Decimal
        Try
            ' An empty grid leaves the totals unchanged. The Finally block still sets mChkLoop to
            ' True.
            If GridView.RowCount = 0 Then
                Exit Sub
            End If
            mChkLoop = False
            mCurrentRow = GridView.FocusedRowHandle
            mTotalnovat = 0.0
            ' The loop moves the focused row to read each row's cells, so the original row handle
            ' is saved first and restored after the loop.
            GridView.MoveFirst()
            For k As Integer = 0 To GridView.RowCount - 1
                ' Rows with a blank Stcode are skipped, so half-entered lines add nothing to the
                ' non-taxed total.
                If Trim(CType(GridView.GetFocusedRowCellValue("Stcode"), String)).Length > 0 Then
                    If GridView.GetFocusedRowCellValue("Vatcalc") = "N" Then
                        mTotalnovat = mTotalnovat + GridView.GetFocusedRowCellValue("Amount")
                    End If
                End If
                GridView.MoveNext()
            Next k
            GridView.FocusedRowHandle = mCurrentRow
            TxtTotalnovat.Value = mTotalnovat
            GridView.UpdateTotalSummary()
            ' The Amount column's footer summary gives the grid total. Subtracting the non-taxed
            ' part leaves the taxable amount in TxtTotalamount.
            TxtTotalamount.Value = Amount.SummaryItem.SummaryValue
            TxtTotalamount.Value = TxtTotalamount.Value - TxtTotalnovat.Value
            If TxtTotalreducepercent.Value > 0 Then
                ' The document discount percentage applies to taxable plus non-taxed amounts
                ' together, but it is later subtracted only from the taxable base. When nothing
                ' taxable remains, the percentage and the discount money are cleared.
                TxtTotalreducemoney.Value = ((TxtTotalamount.Value + TxtTotalnovat.Value) * TxtTotalreducepercent.Value) / 100
                If TxtTotalamount.Value = 0 Then
                    TxtTotalreducemoney.Value = 0.0
                    TxtTotalreducepercent.Value = 0.0
                End If
            End If
            ' Taxable base after the document discount and promotion. Example: 200 taxable, 10
            ' discount and 83 promotion give 107.
            mTotalamount = TxtTotalamount.Value - TxtTotalreducemoney.Value - TxtTotalpromotion.Value
            mSumSale = Mid(ComboTaxtype.Text, 1, 1)
            ' Type "1" treats the base as already including tax and extracts it: 107 × 7 / (100 +
            ' 7) = 7.00 tax and 100.00 trade. With 50 non-taxed the total is 157.00; with a
            ' deposit of 20 the remaining amount is 137.00.
            If mSumSale = "1" Then
                ' A negative base sets tax and trade to zero. The grand total is then the
                ' non-taxed amount plus the negative base, which is the same sum as the expression
                ' written out.
                If mTotalamount < 0 Then
                    TxtTotaltax.Value = 0.0
                    TxtTotaltrade.Value = 0.0
                    TxtTotalall.Value = Math.Round(TxtTotalnovat.Value - TxtTotalreducemoney.Value - TxtTotalpromotion.Value + TxtTotalamount.Value, 2, MidpointRounding.AwayFromZero)
                    TxtTotalremain.Value = Math.Round(TxtTotalall.Value - TxtTotaldeposit.Value, 2, MidpointRounding.AwayFromZero)
                Else
                    TxtTotaltax.Value = Math.Round(mTotalamount * TxtTaxrate.Value / (100 + TxtTaxrate.Value), 2, MidpointRounding.AwayFromZero)
                    TxtTotaltrade.Value = Math.Round(mTotalamount - TxtTotaltax.Value, 2, MidpointRounding.AwayFromZero)
                    TxtTotalall.Value = Math.Round(TxtTotaltrade.Value + TxtTotaltax.Value + TxtTotalnovat.Value, 2, MidpointRounding.AwayFromZero)
                    TxtTotalremain.Value = Math.Round(TxtTotalall.Value - TxtTotaldeposit.Value, 2, MidpointRounding.AwayFromZero)
                End If
            End If
            ' Type "2" adds tax on top of the base: a base of 100 at a 7 rate gives 7.00 tax and
            ' 107.00 before the non-taxed amounts are added.
            If mSumSale = "2" Then
                If mTotalamount < 0 Then
                    TxtTotaltax.Value = 0.0
                    TxtTotaltrade.Value = 0.0
                    TxtTotalall.Value = Math.Round(TxtTotalnovat.Value - TxtTotalreducemoney.Value - TxtTotalpromotion.Value + TxtTotalamount.Value, 2, MidpointRounding.AwayFromZero)
                    TxtTotalremain.Value = Math.Round(TxtTotalall.Value - TxtTotaldeposit.Value, 2, MidpointRounding.AwayFromZero)
                Else
                    TxtTotaltrade.Value = Math.Round(mTotalamount, 2, MidpointRounding.AwayFromZero)
                    TxtTotaltax.Value = Math.Round(TxtTotaltrade.Value * TxtTaxrate.Value / 100, 2, MidpointRounding.AwayFromZero)
                    TxtTotalall.Value = Math.Round(TxtTotaltrade.Value + TxtTotaltax.Value + TxtTotalnovat.Value, 2, MidpointRounding.AwayFromZero)
                    TxtTotalremain.Value = Math.Round(TxtTotalall.Value - TxtTotaldeposit.Value, 2, MidpointRounding.AwayFromZero)
                End If
            End If
            ' Type "3" charges no tax; the whole base becomes the trade amount.
            If mSumSale = "3" Then
                If mTotalamount < 0 Then
                    TxtTotaltax.Value = 0.0
                    TxtTotaltrade.Value = 0.0
                    TxtTotalall.Value = Math.Round(TxtTotalnovat.Value - TxtTotalreducemoney.Value - TxtTotalpromotion.Value + TxtTotalamount.Value, 2, MidpointRounding.AwayFromZero)
                    TxtTotalremain.Value = Math.Round(TxtTotalall.Value - TxtTotaldeposit.Value, 2, MidpointRounding.AwayFromZero)
                Else
                    TxtTotaltrade.Value = Math.Round(mTotalamount, 2, MidpointRounding.AwayFromZero)
                    TxtTotaltax.Value = 0.0
                    TxtTotalall.Value = Math.Round(TxtTotaltrade.Value + TxtTotaltax.Value + TxtTotalnovat.Value, 2, MidpointRounding.AwayFromZero)
                    TxtTotalremain.Value = Math.Round(TxtTotalall.Value - TxtTotaldeposit.Value, 2, MidpointRounding.AwayFromZero)
                End If
            End If
            ' Parses the displayed text back into Value and rounds it again, so the stored value
            ' matches the two-decimal figure shown.
            TxtTotaltax.Value = Math.Round(CDec(TxtTotaltax.Text), 2, MidpointRounding.AwayFromZero)
            TxtTotaltrade.Value = Math.Round(CDec(TxtTotaltrade.Text), 2, MidpointRounding.AwayFromZero)
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            mChkLoop = True
        End Try
    End Sub
    ''' <summary>
    ''' While the grid has focus the form stops previewing keys, so the function keys are handled
    ''' only by GridView_KeyDown below. Previewing resumes when the grid loses focus.
    ''' </summary>
    Private Sub GridView_GotFocus(sender As Object, e As EventArgs) Handles GridView.GotFocus
        Me.KeyPreview = False
    End Sub
    Private Sub GridView_LostFocus(sender As Object, e As EventArgs) Handles GridView.LostFocus
        Me.KeyPreview = True
    End Sub
    Private Sub GridView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView.KeyDown
        ' Down sends a Tab and then a Shift+Tab; Up sends them in the reverse order. All other
        ' keys go through the shortcut checks that follow.
        If e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
            SendKeys.SendWait("{Tab}")
        Else
            If e.KeyCode = Keys.F2 Then
                SaveData()
            End If
            If e.KeyCode = Keys.F3 Then
                DeleteData()
            End If
            If e.KeyCode = Keys.F4 Then
                ClearText()
            End If
            If e.KeyCode = Keys.F5 Then
                ' "P" and "D" are the two modes passed to PrintData for F5 and F6.
                PrintData("P")
            End If
            If e.KeyCode = Keys.F6 Then
                PrintData("D")
            End If
            If e.KeyCode = Keys.F9 Then
                Me.Close()
            End If
            If e.KeyCode = Keys.F12 Then
                Me.Text = SwitchMode(Me.Text)
            End If
            ' Equality binds tighter than And, so this tests the Control modifier together with
            ' the L key. It does nothing when myVersion is "SS".
            If e.Control And e.KeyCode = Keys.L Then
                If myVersion <> "SS" Then
                    ' The form name is handed to Frm_language through the shared
                    ' myFormParameterStrA before the dialog opens.
                    myFormParameterStrA = Me.Name
                    Dim Frm_language As New Frm_language
                    ' myFormSize "ORG" places the dialog at the stored screen coordinates; "FHD"
                    ' centres it. The dialog is disposed once its modal loop returns.
                    If myFormSize = "ORG" Then
                        Frm_language.Location = New Point(myScreenX, myScreenY)
                    End If
                    If myFormSize = "FHD" Then
                        Frm_language.StartPosition = FormStartPosition.CenterScreen
                    End If
                    Frm_language.ShowDialog()
                    Frm_language.Dispose()
                End If
            End If
        End If
    End Sub
    Private Sub BtnRundoc_Click(sender As Object, e As EventArgs) Handles BtnRundoc.Click
        ' The caption is switched to "Add" mode and mChkrundoc is set to "Y" before Rundoc runs,
        ' so Rundoc sees both.
        Me.Text = SetMode(mFormtext, "Add")
        mChkrundoc = "Y"
        Rundoc()
    End Sub
End Class
