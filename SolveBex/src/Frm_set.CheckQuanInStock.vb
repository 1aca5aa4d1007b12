' Handles edits to the order grid: a stock-code edit loads that code's details, a quantity edit is
' converted to stock units through the Stcut factor and then checked against stock, and a cost
' edit recomputes the amount. Rows with SNtype "F" get quantity and cost from the lot table
' Setlotno, so typed values are replaced by the lot totals. Rows with SNtype "Y" must have a
' quantity equal to their count of serial rows in mySN. The shared flag mChkLoop gates the handler
' and is cleared around programmatic cell writes so those writes skip the checks. CheckQuanInStock
' reads the code's Stminus setting and, when it is "N", rejects a quantity that would take the
' Stcoderemain plus Stcard balance below zero.
Partial Public Class Frm_set
    Inherits System.Windows.Forms.Form

#Region " Order Table GridView "
    ''' <summary>
    ''' Does nothing while mChkLoop is False, which is how the code's own write-backs avoid being
    ''' validated again.
    ''' </summary>
    Private Sub GridView_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridView.CellValueChanged
        If mChkLoop = True Then
            Dim mStcode As String
            Dim mQuan, mLotquan, mSumcost As Decimal
            Dim mSNQuan As Decimal
            Dim i, mSetno As Integer
            If e.Column.Name = "Stcode" Then
                mStcode = e.Value
                ' A code that trims to "-" is treated as a placeholder, so no lookup is made.
                If Trim(mStcode) <> "-" Then
                    Call ShowStcode(mStcode)
                End If
            End If
            If e.Column.Name = "Quan" Then
                ' Quantity on lot-tracked rows cannot be typed; the Lotquan values of every lot
                ' row with the same Item are summed and written back, e.g. lots of 3 and 2 reset
                ' Quan to 5.
                If GridView.GetFocusedRowCellValue("SNtype") = "F" Then
                    mLotquan = 0
                    mSumcost = 0
                    For i = 0 To myDsStLot.Tables("Setlotno").Rows.Count - 1
                        If GridView.GetFocusedRowCellValue("Item") = myDsStLot.Tables("Setlotno").Rows(i).Item("Item") Then
                            mLotquan += myDsStLot.Tables("Setlotno").Rows(i).Item("Lotquan")
                            mSumcost += myDsStLot.Tables("Setlotno").Rows(i).Item("Lotsumcost")
                        End If
                    Next

                    MessageBox.Show(mWarningMsg16, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    ' Cleared around the write so the reset value does not re-enter this handler's
                    ' checks.
                    mChkLoop = False
                    GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), mLotquan)
                    mChkLoop = True
                    Exit Sub
                Else
                    mSNQuan = 0
                    mQuan = 0

                    ' For serial-numbered rows, the quantity must equal the number of mySN rows
                    ' sharing the row's Item.
                    If GridView.GetFocusedRowCellValue("SNtype") = "Y" Then
                        For mSetno = 0 To myDataset.Tables("mySN").Rows.Count - 1
                            If myDataset.Tables("mySN").Rows(mSetno).Item("Item") = GridView.GetFocusedRowCellValue("Item") Then
                                mSNQuan = mSNQuan + 1
                            End If
                        Next
                        If mSNQuan <> GridView.GetFocusedRowCellValue("Quan") Then
                            MessageBox.Show(mWarningMsg4, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            ' mChkLoop stays True here, so if this write raises CellValueChanged,
                            ' the corrected quantity goes on through the Stquan and stock checks.
                            GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), mSNQuan)
                            Exit Sub
                        End If
                    End If
                    ' Stquan is the quantity in stock units, e.g. Quan 2 with Stcut 12 gives
                    ' Stquan 24; that figure, not Quan, is checked against stock.
                    mQuan = e.Value * GridView.GetFocusedRowCellValue("Stcut")
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), mQuan)
                    Call CalcAmount("")
                    ' "N" selects the per-row check; any other value uses the total-based check.
                    If myCalcStockTotal = "N" Then
                        Call CheckQuanInStock(mQuan)
                    Else
                        Call CheckQuanInStockTotal(mQuan)
                    End If
                End If
            End If

            If e.Column.Name = "Cost" Then
                ' For lot rows, cost is taken from the lots: Cost is the summed Lotsumcost over
                ' the summed Lotquan, rounded to 2 places. Sumcost and Amount keep the unrounded
                ' total, e.g. 100 over 3 units gives Cost 33.33 and Amount 100.
                If GridView.GetFocusedRowCellValue("SNtype") = "F" Then
                    mQuan = 0
                    mSumcost = 0
                    For i = 0 To myDsStLot.Tables("Setlotno").Rows.Count - 1
                        If GridView.GetFocusedRowCellValue("Item") = myDsStLot.Tables("Setlotno").Rows(i).Item("Item") Then
                            mQuan += myDsStLot.Tables("Setlotno").Rows(i).Item("Lotquan")
                            mSumcost += myDsStLot.Tables("Setlotno").Rows(i).Item("Lotsumcost")
                        End If
                    Next
                    MessageBox.Show(mWarningMsg13, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    mChkLoop = False
                    GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), mQuan)
                    ' Guards the division, so when no lot rows match the Item, cost, Sumcost and
                    ' Amount are zeroed instead.
                    If mQuan > 0 Then
                        GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), Math.Round(mSumcost / mQuan, 2))
                        GridView.SetFocusedRowCellValue(GridView.Columns("Sumcost"), mSumcost)
                        GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), mSumcost)
                    Else
                        GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), 0)
                        GridView.SetFocusedRowCellValue(GridView.Columns("Sumcost"), 0)
                        GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), 0)
                    End If
                    mChkLoop = True
                    Exit Sub
                Else
                    Call CalcAmount("")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checks the focused row's stock-unit quantity against available stock and, on a shortfall,
    ''' warns and blanks the whole row; it returns nothing and reports only through the grid and
    ''' message boxes.
    ''' </summary>
    Private Sub CheckQuanInStock(ByVal mStquan As Decimal)
        Dim mSqlC As String
        Dim mRemain, mChkStremain As Decimal
        Dim mReturnerp As String
        ' In total mode this method does nothing.
        If myCalcStockTotal = "Y" Then
        Else
            mSqlC = ""
            Try
                ' The shared connection is reopened with myStrConn for each check, and the Finally
                ' block closes it again on every path.
                If myConn.State = ConnectionState.Open Then myConn.Close()
                myConn.ConnectionString = myStrConn
                myConn.Open()
                ' Starts at "Y" so a code with no Stcodemain row skips the stock check.
                mReturnerp = "Y"
                mSqlC = "Select * From Stcodemain Where Stcode =@Stcode "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSqlC
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Stcode", Convert.ToString(GridView.GetFocusedRowCellValue("Stcode")))
                    mySqldr = .ExecuteReader()
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    ' Stminus "Y" allows negative stock and ends the check. Only "N" leads to the
                    ' shortfall test below; other values run the queries but never warn.
                    mReturnerp = mySqldr.Item("Stminus")
                End If
                mySqldr.Close()
                If mReturnerp = "Y" Then
                    Exit Sub
                End If
                mSqlC = "Select Sum(Stremain) As ChkStremain From Stcoderemain Where Stcode =@Stcode "
                ' Serial-numbered rows count stock across all locations; other rows count only the
                ' row's Locationcode. @Locationcode is always added, even when the SQL omits it.
                If GridView.GetFocusedRowCellValue("SNtype") <> "Y" Then
                    mSqlC = mSqlC & " And Locationcode =@Locationcode "
                End If
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSqlC
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Stcode", Convert.ToString(GridView.GetFocusedRowCellValue("Stcode")))
                    .Parameters.AddWithValue("@Locationcode", Convert.ToString(GridView.GetFocusedRowCellValue("Locationcode")))
                    mySqldr = .ExecuteReader()
                End With
                mySqldr.Read()
                ' Zero is kept when Sum returns NULL because no rows matched.
                mChkStremain = 0
                If mySqldr.HasRows = True Then
                    If IsDBNull(mySqldr.Item("ChkStremain")) = False Then
                        mChkStremain = mySqldr.Item("ChkStremain")
                    End If
                End If
                mySqldr.Close()

                ' Remain is the stock-card balance, all Instock minus all Outstock for the code.
                mSqlC = "Select Sum(Instock-Outstock) As Remain From Stcard Where Stcode =@Stcode "
                If GridView.GetFocusedRowCellValue("SNtype") <> "Y" Then
                    mSqlC = mSqlC & " And Locationcode =@Locationcode "
                End If
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSqlC
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Stcode", Convert.ToString(GridView.GetFocusedRowCellValue("Stcode")))
                    .Parameters.AddWithValue("@Locationcode", Convert.ToString(GridView.GetFocusedRowCellValue("Locationcode")))
                    mySqldr = .ExecuteReader()
                End With
                mySqldr.Read()
                mRemain = 0
                If mySqldr.HasRows = True Then
                    If IsDBNull(mySqldr.Item("Remain")) = False Then
                        mRemain = mySqldr.Item("Remain")
                    End If
                End If
                mySqldr.Close()
                If mReturnerp = "N" Then
                    ' Available stock is both balances together, e.g. Remain 10 plus ChkStremain 2
                    ' against mStquan 15 gives -3, so the line is rejected.
                    If mRemain + mChkStremain - mStquan < 0 Then
                        MessageBox.Show(mWarningMsg5, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        ' mChkLoop is cleared while the row is reset to blank defaults, so the
                        ' resets do not trigger the edit handler; it is set back before focus
                        ' returns to the grid.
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
                        GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), 0.0)
                        GridView.SetFocusedRowCellValue(GridView.Columns("Sumcost"), 0.0)
                        mChkLoop = True
                        GridView.Focus()
                        Exit Sub
                    End If
                End If
            Catch ex As Exception
                ' Any query or connection error is shown with mErrorMsg and the check is abandoned
                ' without changing the row.
                MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            Finally
                myConn.Close()
            End Try
        End If
    End Sub
#End Region
End Class
