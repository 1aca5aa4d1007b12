' Validates and prices sale lines as cells in the sale grid are edited, and checks stock for the
' item on the focused row. A quantity edit is compared with the serial numbers or lots already
' recorded for that line, is converted to stock units, and triggers recalculation of the amount,
' promotion and tax. It then runs the per-location stock check or the total-stock check, depending
' on myCalcStockTotal. The mChkLoop flag is shared between the two methods: the stock check turns
' it off while it clears a row, so the handler ignores the cell changes it makes, and turns it
' back on afterwards.
Partial Public Class Frm_sale
    Inherits System.Windows.Forms.Form

    Private Sub GridView_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridView.CellValueChanged
        ' Edits are handled only while mChkLoop is True, so programmatic row resets done with the
        ' flag off skip all of this logic.
        If mChkLoop = True Then
            Dim mStcode As String
            Dim mQuan As Decimal
            Dim mChkSN As Decimal
            Dim mTotalQuanPerItem As Decimal
            If e.Column.Name = "Stcode" Then
                mStcode = e.Value
                ' A code of "-" (ignoring spaces) is not looked up.
                If Trim(mStcode) <> "-" Then
                    ShowStcode(mStcode, 1)
                End If
            End If
            ' mQuan is reused as the quantity already accounted for by serial-number rows ("Y") or
            ' lot rows ("F") for this line's Item.
            If e.Column.Name = "Quan" Then
                mQuan = 0
                mChkSN = 0
                ' Each serial-number row counts as one unit, so a Quan of 3 needs exactly three
                ' mySN rows with this Item. On a mismatch, Quan is set back to the counted value
                ' and no pricing or stock check runs.
                If GridView.GetFocusedRowCellValue("SNtype") = "Y" Then
                    For i As Integer = 0 To myDsSaleSN.Tables("mySN").Rows.Count - 1
                        If myDsSaleSN.Tables("mySN").Rows(i).Item("Item") = GridView.GetFocusedRowCellValue("Item") Then
                            mQuan = mQuan + 1
                        End If
                    Next
                    If mQuan <> GridView.GetFocusedRowCellValue("Quan") Then
                        MessageBox.Show(mWarningMsg5, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), mQuan)
                        Exit Sub
                    End If
                End If
                ' For lot-tracked lines the recorded amount is the sum of Lotquan. For example,
                ' lots of 2 and 5 give 7, and a typed Quan of 8 is reverted to 7.
                If GridView.GetFocusedRowCellValue("SNtype") = "F" Then
                    For i As Integer = 0 To myDsSaleLot.Tables("Salelotno").Rows.Count - 1
                        If myDsSaleLot.Tables("Salelotno").Rows(i).Item("Item") = GridView.GetFocusedRowCellValue("Item") Then
                            mQuan = myDsSaleLot.Tables("Salelotno").Rows(i).Item("Lotquan") + mQuan
                        End If
                    Next
                    If mQuan <> GridView.GetFocusedRowCellValue("Quan") Then
                        MessageBox.Show(mWarningMsg17, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), mQuan)
                        Exit Sub
                    End If
                End If
                ' Stquan is the quantity in stock units. For example, Quan 3 with Stcut 12 gives
                ' Stquan 36, and this value is what the stock checks compare against.
                mTotalQuanPerItem = e.Value * GridView.GetFocusedRowCellValue("Stcut")
                GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), mTotalQuanPerItem)
                ' Totals are recalculated before the stock check, so they reflect the new quantity
                ' even if the check later clears the row.
                CalcAmount()
                CalcPromotion(TxtPromotioncode.Text)
                CalcTax()
                If myCalcStockTotal = "N" Then
                    CheckQuanInStock(mTotalQuanPerItem)
                Else
                    CheckQuanInStockTotal(mTotalQuanPerItem)
                End If
            End If
            If e.Column.Name = "Price" Then
                CalcAmount()
                CalcPromotion(TxtPromotioncode.Text)
                CalcTax()
            End If
            If e.Column.Name = "Reduceitemmoney" Then
                CalcAmount()
                CalcPromotion(TxtPromotioncode.Text)
                CalcTax()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Compares mStquan, in stock units, against the stock on hand for the focused row's item. If
    ''' that stock would go negative and the item does not allow it, the row is cleared. Errors are
    ''' shown in a message box rather than raised, and the shared connection is always closed on
    ''' exit.
    ''' </summary>
    Private Sub CheckQuanInStock(ByVal mStquan As Decimal)
        ' This check is for per-location stock only; total-stock mode is handled by
        ' CheckQuanInStockTotal.
        If myCalcStockTotal = "Y" Then
            ' Check Quantity is Stock Total 
            Exit Sub
        End If
        Dim mSql As String = ""
        Dim mStminus As String
        Dim mStquanInStock As Decimal
        Dim mStquanInStockTotal As Decimal
        Try
            ' The shared connection is reopened from myStrConn so the check starts from a known
            ' state.
            If myConn.State = ConnectionState.Open Then
                myConn.Close()
            End If
            myConn.ConnectionString = myStrConn
            myConn.Open()

            ' Defaulting to "Y" means an item with no Stcodemain row is treated as allowed to go
            ' negative, and the check ends without touching the stock tables.
            mStminus = "Y"
            mSql = "Select * From Stcodemain Where Stcode =@Stcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Stcode", Convert.ToString(GridView.GetFocusedRowCellValue("Stcode")))
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mStminus = mySqldr.Item("Stminus")
            End If
            mySqldr.Close()

            ' Leaving from inside Try still runs Finally, so the connection is closed.
            If mStminus = "Y" Then
                Exit Sub
            End If
            mSql = "Select Sum(Stremain) As ChkStremain From Stcoderemain Where Stcode =@Stcode "
            ' Serial-numbered items ("Y") are summed across all locations. Other items are limited
            ' to the row's location. @Locationcode is added either way but is only used when the
            ' filter is appended.
            If GridView.GetFocusedRowCellValue("SNtype") <> "Y" Then
                mSql = mSql & " And Locationcode =@Locationcode "
            End If
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Stcode", Convert.ToString(GridView.GetFocusedRowCellValue("Stcode")))
                .Parameters.AddWithValue("@Locationcode", Convert.ToString(GridView.GetFocusedRowCellValue("Locationcode")))
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            ' A missing or NULL sum counts as zero stock.
            mStquanInStock = 0
            If mySqldr.HasRows = True Then
                If IsDBNull(mySqldr.Item("ChkStremain")) = False Then
                    mStquanInStock = mySqldr.Item("ChkStremain")
                End If
            End If
            mySqldr.Close()
            mStquanInStockTotal = 0
            ' The stock-card balance, and therefore the negative-stock test, applies only to rows
            ' whose SNtype is "N". Other types pass without a warning.
            If GridView.GetFocusedRowCellValue("SNtype") = "N" Then
                mSql = "Select Sum(Instock-Outstock) As Remain From Stcard Where Stcode =@Stcode "
                mSql = mSql & " And Locationcode =@Locationcode "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSql
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Stcode", Convert.ToString(GridView.GetFocusedRowCellValue("Stcode")))
                    .Parameters.AddWithValue("@Locationcode", Convert.ToString(GridView.GetFocusedRowCellValue("Locationcode")))
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    If IsDBNull(mySqldr.Item("Remain")) = False Then
                        mStquanInStockTotal = mySqldr.Item("Remain")
                    End If
                End If
                mySqldr.Close()

                If mStminus = "N" Then
                    ' The two balances are added before subtracting the request. For example,
                    ' Stremain 5 plus stock-card remain 3, minus 10 requested, gives -2, which
                    ' triggers the warning.
                    If (mStquanInStock + mStquanInStockTotal - mStquan) < 0 Then
                        MessageBox.Show(mWarningMsg8, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        ' The flag is turned off so these resets are not handled as user edits by
                        ' GridView_CellValueChanged. It is restored to True once the row and
                        ' totals are reset.
                        mChkLoop = False
                        ' Every field of the focused line is put back to its empty defaults,
                        ' including Stminus "Y" and SNtype "1", so the item has to be chosen
                        ' again.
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
                        ' With no rows left, every total box is zeroed directly instead of being
                        ' recalculated.
                        If GridView.RowCount = 0 Then
                            TxtTotalamount.Value = 0
                            TxtTotalreducepercent.Value = 0
                            TxtTotalreducemoney.Value = 0
                            TxtTotalpromotion.Value = 0
                            TxtRefdeposit.Text = ""
                            TxtTotaldeposit.Value = 0
                            TxtTotalall.Value = 0
                            TxtTotaltrade.Value = 0
                            TxtTotaltax.Value = 0
                            TxtTotalremain.Value = 0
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
            ' Any database or conversion error is reported with the mErrorMsg prefix and the stock
            ' check is abandoned.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            myConn.Close()
        End Try
    End Sub

End Class
