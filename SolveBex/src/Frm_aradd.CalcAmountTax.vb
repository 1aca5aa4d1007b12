' Recalculates line amounts and document totals on a grid-based form, and checks that a requested
' quantity is available in stock. CalcAmountQuan and CalcAmountPrice write Sumcost, Sumprice and
' Amount on the focused grid row. CalcTax then totals the Amount column, separates lines flagged
' Vatcalc = "N", and splits the rest into trade value, tax and grand total by the chosen tax type.
' CheckQuanInStock reads stock balances through the shared myConn, myCmd and mySqldr objects; on a
' shortfall it zeroes the row quantity and reruns CalcAmountPrice and then CalcTax.
' CheckQuanInStock and CalcTax clear the shared flag mChkLoop around their cell writes and row
' walks, then set it again.
Partial Public Class Frm_aradd
    Inherits System.Windows.Forms.Form

#Region "Variable"

#End Region

    ''' <summary>
    ''' Compares mStquan with the item's Stremain plus its Stcard balance, excluding this document's
    ''' own Stcard rows. Example: Stremain 10, balance 5, mStquan 20 gives 15 - 20 = -5, which
    ''' triggers the warning when Stminus is "N".
    ''' </summary>
    Private Sub CheckQuanInStock(ByVal mStquan As Decimal)
        Dim mSql As String = ""
        Try
            Dim mStremain As Decimal
            Dim mStminus As String
            ' Closes the shared connection first if it is open, so the connection string can be
            ' reassigned and reopened.
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' "N" is the default when the item row or its Stminus value is missing, so the stock
            ' check runs unless the item explicitly says otherwise.
            mStminus = "N"
            '-----สินค้า-------
            mSql = "Select * From Stcodemain Where Stcode =@Stcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Stcode", GridView.GetFocusedRowCellValue("Stcode") & "")
                mySqldr = .ExecuteReader
                .Parameters.Clear()
            End With
            mySqldr.Read()
            mStremain = 0
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("Stremain")) Then mStremain = mySqldr.Item("Stremain")
                If Not IsDBNull(mySqldr.Item("Stminus")) Then mStminus = mySqldr.Item("Stminus")
            End If
            mySqldr.Close()
            '*** หายอดจำนวนสินค้าคงเหลือ  ณ ที่เก็บนั้น
            mSql = "Select Sum(Instock-Outstock) As Remain From Stcard Where Stcode =@Stcode "
            ' Rows with SNtype "Y" are balanced across all locations. Other rows are balanced only
            ' at the row's Locationcode.
            If GridView.GetFocusedRowCellValue("SNtype") <> "Y" Then mSql = mSql & " And Locationcode =@Locationcode "
            mSql = mSql & " And Refdoc <>@Refdoc "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Stcode", GridView.GetFocusedRowCellValue("Stcode") & "")
                If GridView.GetFocusedRowCellValue("SNtype") <> "Y" Then .Parameters.AddWithValue("@Locationcode", GridView.GetFocusedRowCellValue("Locationcode") & "")
                .Parameters.AddWithValue("@Refdoc", TxtDocno.Text)
                mySqldr = .ExecuteReader
                .Parameters.Clear()
            End With
            mySqldr.Read()
            Dim mRemain As Decimal = 0
            If mySqldr.HasRows = True Then
                ' SUM over no matching rows yields one row holding NULL, so mRemain stays 0 in
                ' that case.
                If Not IsDBNull(mySqldr.Item("Remain")) Then mRemain = mySqldr.Item("Remain")
            End If
            mySqldr.Close()
            If mStminus = "N" Then
                If (mStremain + mRemain) - mStquan < 0 Then
                    MessageBox.Show(mWarningMsg7, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    mChkLoop = False
                    ' Quantity is zeroed before the recalculation so that the totals no longer
                    ' include the rejected amount.
                    GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), 0.0)
                    ' With an empty grid CalcTax would exit without touching the totals, so they
                    ' are cleared here directly.
                    If GridView.RowCount = 0 Then
                        TxtTotalamount.Value = 0
                        TxtTotalall.Value = 0
                        TxtTotaltrade.Value = 0
                        TxtTotaltax.Value = 0
                        TxtOldmoney.Value = 0
                        TxtNewmoney.Value = 0
                        TxtNewdiff.Value = 0
                        TxtNewtax.Value = 0
                        TxtNewall.Value = 0
                    Else
                        CalcAmountPrice()
                        CalcTax()
                    End If
                    mChkLoop = True
                    ' The early exit skips the explicit close, but the Finally block still closes
                    ' the reader and the connection.
                    Exit Sub
                End If
            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' The reader may still be open if an exception was thrown between ExecuteReader and
            ' Close.
            If mySqldr IsNot Nothing AndAlso Not mySqldr.IsClosed Then mySqldr.Close()
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Same as CalcAmountPrice, with one addition. When Quan is 0 it falls back to Oldquan, and if
    ''' Price also equals Oldprice the row's Amount is forced to 0. Any exception is swallowed
    ''' silently, leaving the cells as they were.
    ''' </summary>
    Private Sub CalcAmountQuan()
        'คำนวณจำนวนเงิน----------------------------
        Dim mOldquan As Decimal = 0
        Dim mQuan As Decimal
        Dim mCostquan As Decimal
        Dim mAmount As Decimal
        Dim mCost As Decimal
        Dim mPrice As Decimal
        Dim mCheke As Boolean = False
        Dim mReduceitemmoney As Decimal
        Try
            mOldquan = GridView.GetFocusedRowCellValue("Oldquan")
            mQuan = GridView.GetFocusedRowCellValue("Quan")
            mCost = GridView.GetFocusedRowCellValue("Cost")
            mPrice = GridView.GetFocusedRowCellValue("Price")
            ' Example: Quan 0, Oldquan 3, Price 50, Reduceitemmoney 10 gives Amount 140. It
            ' becomes 0 if Price still equals Oldprice.
            If mQuan = 0 Then
                mQuan = mOldquan
                mCheke = True
            End If
            ' A zero or negative cost or price writes 0 instead of the product.
            If mCost > 0 Then : GridView.SetFocusedRowCellValue(GridView.Columns("Sumcost"), ConV2Unit(mCost * mQuan))
            Else : GridView.SetFocusedRowCellValue(GridView.Columns("Sumcost"), 0.0)
            End If
            If mPrice > 0 Then : GridView.SetFocusedRowCellValue(GridView.Columns("Sumprice"), ConV2Unit(mPrice * mQuan))
            Else : GridView.SetFocusedRowCellValue(GridView.Columns("Sumprice"), 0.0)
            End If
            mReduceitemmoney = GridView.GetFocusedRowCellValue("Reduceitemmoney")
            mCostquan = mPrice * mQuan
            mAmount = mCostquan - mReduceitemmoney
            GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), ConV2Unit(mAmount))
            If mCheke = True Then
                If GridView.GetFocusedRowCellValue("Price") = GridView.GetFocusedRowCellValue("Oldprice") Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), 0.0)
                End If
            End If
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Writes Sumcost, Sumprice and Amount (price × quantity − Reduceitemmoney, passed through
    ''' ConV2Unit) on the focused row, using Oldquan when Quan is 0. Errors are swallowed with no
    ''' message.
    ''' </summary>
    Private Sub CalcAmountPrice()
        'คำนวณจำนวนเงิน----------------------------
        Dim mOldquan As Decimal = 0
        Dim mQuan As Decimal
        Dim mCostquan As Decimal
        Dim mAmount As Decimal
        Dim mCost As Decimal
        Dim mPrice As Decimal

        Dim mReduceitemmoney As Decimal

        Try
            mOldquan = GridView.GetFocusedRowCellValue("Oldquan")
            mQuan = GridView.GetFocusedRowCellValue("Quan")
            mCost = GridView.GetFocusedRowCellValue("Cost")
            mPrice = GridView.GetFocusedRowCellValue("Price")
            If mQuan = 0 Then
                mQuan = mOldquan
            End If
            If mCost > 0 Then : GridView.SetFocusedRowCellValue(GridView.Columns("Sumcost"), ConV2Unit(mCost * mQuan))
            Else : GridView.SetFocusedRowCellValue(GridView.Columns("Sumcost"), 0.0)
            End If
            If mPrice > 0 Then : GridView.SetFocusedRowCellValue(GridView.Columns("Sumprice"), ConV2Unit(mPrice * mQuan))
            Else : GridView.SetFocusedRowCellValue(GridView.Columns("Sumprice"), 0.0)
            End If
            mReduceitemmoney = GridView.GetFocusedRowCellValue("Reduceitemmoney")
            mCostquan = mPrice * mQuan
            mAmount = mCostquan - mReduceitemmoney
            GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), ConV2Unit(mAmount))
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Derives the document totals from the grid's Amount summary. If the tax type's first
    ''' character is not 1, 2 or 3, the trade, tax and total boxes keep their previous values before
    ''' the final rounding steps.
    ''' </summary>
    Private Sub CalcTax()
        Try
            Dim mTaxtype As String
            Dim mNovat As Decimal
            Dim mLoop As Integer
            ' An empty grid leaves every total untouched.
            If GridView.RowCount = 0 Then Exit Sub
            mChkLoop = False
            ' The summary must be refreshed first, or Amount.SummaryItem could still hold the
            ' value from before the latest cell edit.
            GridView.UpdateTotalSummary()
            TxtTotalamount.Value = Amount.SummaryItem.SummaryValue
            ' The loop moves the focused row to read each line, so the original focus is saved and
            ' restored afterwards.
            Dim mCurrentRow As Integer = GridView.FocusedRowHandle
            mNovat = 0
            'ในกรณีที่เป็น VAT = N ให้บวกรวมเงิน
            GridView.MoveFirst()
            For mLoop = 0 To GridView.RowCount - 1
                ' Rows with a blank Stcode are skipped, so empty entry rows add nothing to the
                ' non-VAT sum.
                If Trim(GridView.GetFocusedRowCellValue("Stcode")).Length > 0 Then
                    If GridView.GetFocusedRowCellValue("Vatcalc") = "N" Then
                        mNovat = mNovat + GridView.GetFocusedRowCellValue("Amount")
                    End If
                End If
                GridView.MoveNext()
            Next
            GridView.FocusedRowHandle = mCurrentRow
            '------------------------------------
            'เอาเงินที่ VAT = N ไปตัด
            TxtTotalamount.Value -= mNovat
            ' The non-VAT sum is kept separately and added back into TxtNewall at the end.
            TxtTotalnovat.Value = mNovat

            '------------------------------------
            mTaxtype = Mid(ComboTaxtype.Text, 1, 1)
            ' Type 1 treats the amount as tax-inclusive. Example: 107 at rate 7 gives tax
            ' 107×7/107 = 7.00 and trade 100.00.
            If mTaxtype = "1" Then
                TxtTotalall.Value = Math.Round(TxtTotalamount.Value, 2, MidpointRounding.AwayFromZero)

                TxtTotaltax.Value = Math.Round((TxtTotalall.Value * TxtTaxrate.Value) / (100 + TxtTaxrate.Value), 2, MidpointRounding.AwayFromZero)
                TxtTotaltrade.Value = Math.Round(ConV2Unit(TxtTotalall.Value - TxtTotaltax.Value), 2, MidpointRounding.AwayFromZero)
            End If
            ' Type 2 treats the amount as tax-exclusive. Example: 100 at rate 7 gives tax 7.00 and
            ' total 107.00.
            If mTaxtype = "2" Then
                TxtTotaltrade.Value = Math.Round(TxtTotalamount.Value, 2, MidpointRounding.AwayFromZero)
                TxtTotaltax.Value = Math.Round((TxtTotaltrade.Value * TxtTaxrate.Value) / 100, 2, MidpointRounding.AwayFromZero)
                TxtTotalall.Value = Math.Round(TxtTotaltrade.Value + TxtTotaltax.Value, 2, MidpointRounding.AwayFromZero)
            End If
            ' Type 3 charges no tax, so total and trade both equal the amount.
            If mTaxtype = "3" Then
                TxtTotalall.Value = Math.Round(TxtTotalamount.Value, 2, MidpointRounding.AwayFromZero)
                TxtTotaltax.Value = 0
                TxtTotaltrade.Value = Math.Round(TxtTotalamount.Value, 2, MidpointRounding.AwayFromZero)
            End If
            ' Re-reads tax and trade from the boxes' displayed text and rounds them, so later
            ' steps use the values as shown.
            TxtTotaltax.Value = Math.Round(CDec(TxtTotaltax.Text), 2, MidpointRounding.AwayFromZero)
            TxtTotaltrade.Value = Math.Round(CDec(TxtTotaltrade.Text), 2, MidpointRounding.AwayFromZero)
            ' The new difference equals the trade value. Adding it to the old money gives the new
            ' money.
            TxtNewdiff.Value = Math.Round(TxtTotaltrade.Value, 2, MidpointRounding.AwayFromZero)

            TxtNewmoney.Value = Math.Round(TxtOldmoney.Value + TxtNewdiff.Value, 2, MidpointRounding.AwayFromZero)
            If mTaxtype = "3" Then
                TxtNewtax.Value = 0
            Else
                TxtNewtax.Value = Math.Round((TxtNewdiff.Value * TxtTaxrate.Value) / 100, 2, MidpointRounding.AwayFromZero)
            End If

            TxtNewtax.Value = Math.Round(TxtTotaltax.Value, 2, MidpointRounding.AwayFromZero)

            ' Adds the non-VAT amount back, so the grand total covers both taxed and untaxed
            ' lines.
            TxtNewall.Value = Math.Round(TxtNewdiff.Value + TxtNewtax.Value + TxtTotalnovat.Value, 2, MidpointRounding.AwayFromZero)
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Runs on success, exception or the early exit, so mChkLoop is always restored to
            ' True.
            mChkLoop = True
        End Try
    End Sub

    ''' <summary>
    ''' Turns off form-level key preview while the grid has focus, so the grid's own KeyDown handler
    ''' processes the function keys.
    ''' </summary>
    Private Sub GridView_GotFocus(sender As Object, e As EventArgs) Handles GridView.GotFocus
        Me.KeyPreview = False
    End Sub

    Private Sub GridView_LostFocus(sender As Object, e As EventArgs) Handles GridView.LostFocus
        Me.KeyPreview = True
    End Sub

    ''' <summary>
    ''' Maps F2–F6, F9 and F12 to form actions while the grid has focus. Ctrl+L opens the language
    ''' dialog.
    ''' </summary>
    Private Sub GridView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView.KeyDown
        If e.KeyCode = Keys.F2 Then SaveData()
        If e.KeyCode = Keys.F3 Then DeleteData()
        If e.KeyCode = Keys.F4 Then ClearText()
        If e.KeyCode = Keys.F5 Then PrintData("P")
        If e.KeyCode = Keys.F6 Then PrintData("D")
        If e.KeyCode = Keys.F9 Then Close()
        If e.KeyCode = Keys.F12 Then
            Me.Text = SwitchMode(Me.Text)
        End If
        ' Passes the form's Name through myFormParameterStrA. The dialog is placed at
        ' myScreenX/myScreenY for "ORG" size, or centered for "FHD". It is never shown when
        ' myVersion is "SS".
        If e.Control = True And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Name
                Dim mPopupform As New Frm_language
                If myFormSize = "ORG" Then mPopupform.Location = New Point(myScreenX, myScreenY)
                If myFormSize = "FHD" Then mPopupform.StartPosition = FormStartPosition.CenterScreen
                mPopupform.ShowDialog()
                mPopupform.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Switches the title to Add mode and sets mChkrundoc to "Y" before calling Rundoc.
    ''' </summary>
    Private Sub BtnRundoc_Click(sender As Object, e As EventArgs) Handles BtnRundoc.Click
        Me.Text = SetMode(mFormtext, "Add")
        mChkrundoc = "Y"
        Call Rundoc()
    End Sub


End Class
