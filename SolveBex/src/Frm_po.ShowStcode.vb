' Fills the focused row of the purchase-order grid from one stock lookup, entered either as a
' stock code, as a barcode or as a 13-character scale label. Scale labels are split into an item
' code and a price before the query. The first match from View_stcode fills the item columns, and
' Stcodecount supplies the unit multiplier. CalcCost or CalcCostStockTotal, then CalcAmount and
' CalcTax, recompute the row and totals. A duplicate item the user declines, or a code that is not
' found, resets the row to blanks; mChkLoop stays False until the Finally block sets it True.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository

Partial Public Class Frm_po
    Inherits System.Windows.Forms.Form

    Private Sub ShowStcode(ByVal SeekCode As String, ByVal mQuanstock As Decimal)

        Dim str_sql As String = ""
        Dim dr1 As System.Data.OleDb.OleDbDataReader
        Dim dr2 As System.Data.SqlClient.SqlDataReader
        Dim dr3 As MySql.Data.MySqlClient.MySqlDataReader
        mChkLoop = False
        ' A myDatabasetype of 0, 1 or 2 picks the OleDb, SQL Server or MySQL classes; any other
        ' value leaves myConn and myCmd as they were.
        Select Case myDatabasetype
            Case Is = 0
                myConn = New System.Data.OleDb.OleDbConnection
                myCmd = New System.Data.OleDb.OleDbCommand
            Case 1
                myConn = New System.Data.SqlClient.SqlConnection
                myCmd = New System.Data.SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        mDigitalChk = False

        Dim mPrice As Decimal = 0
        Dim mQuan As Decimal = 0

        ' Scale handling applies only when a scale prefix is configured, the code starts with that
        ' two-character prefix and the trimmed code is exactly 13 characters; any other input is
        ' searched as typed.
        If Trim(myDigitalscale).Length > 0 Then
            If myDigitalscale = Mid(SeekCode, 1, 2) Then
                If Trim(SeekCode).Length = 13 Then
                    Try
                        ' The layout is prefix, myDigitalstcode item characters, then
                        ' myDigitalprice price digits whose last two are decimals. With both set
                        ' to 5, "21123450025" plus two more characters gives item "12345",
                        ' mNewPrice1 "002" and mNewPrice2 "50", so mPrice is 2.50.
                        Dim mNewStcode As String = Mid(SeekCode, 3, myDigitalstcode)
                        Dim mNewPrice1 As String = Mid(SeekCode, myDigitalstcode + 3, myDigitalprice - 2)
                        Dim mNewPrice2 As String = Mid(SeekCode, myDigitalstcode + 3 + myDigitalprice - 2, 2)
                        mPrice = CDec(mNewPrice1 & "." & mNewPrice2)
                        SeekCode = mNewStcode
                        mDigitalChk = True
                    Catch
                        ' A non-numeric price or negative lengths land here, and the lookup then
                        ' searches for this literal code instead of the raw input.
                        SeekCode = "NO-STCODE"
                        mDigitalChk = False
                    End Try
                End If
            End If
        End If

        Select Case myDatabasetype
            Case Is = 0
                myConn = New System.Data.OleDb.OleDbConnection
            Case 1
                myConn = New System.Data.SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        Try
            With myConn
                ' Closing first lets a connection object that is already open be reused with the
                ' current myStrConn.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' OleDb binds "?" placeholders by position, so it ignores the names and takes the two
            ' AddWithValue values in order. The same value goes to both, so a row matches on
            ' either its Stcode or its Barcodeitem.
            Dim mParam1 As String = "@Seek1"
            Dim mParam2 As String = "@Seek2"
            If myDatabasetype = 0 Then
                mParam1 = "?"
                mParam2 = "?"
            End If

            str_sql = "Select * From View_stcode where Stcode =" & mParam1 & " Or Barcodeitem = " & mParam2 & " Order by Stitem"

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = str_sql
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Seek1", SeekCode)
                .Parameters.AddWithValue("@Seek2", SeekCode)
                ' Only the first row is read, so when a code matches several rows, the ordering by
                ' Stitem means the lowest Stitem fills the grid.
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()
            Dim mStcode As String = ""
            Dim mCosttype As String = ""
            Dim mStitem As Integer = 0

            If mySqldr.HasRows = True Then
                mChkLoop = False
                mStcode = mySqldr.Item("Stcode")
                mStitem = mySqldr.Item("Stitem")
                GridView.SetFocusedRowCellValue(GridView.Columns("Stcode"), mStcode)
                GridView.SetFocusedRowCellValue(GridView.Columns("Stdes"), mySqldr.Item("Stdes"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Stgroupcode"), mySqldr.Item("Stgroupcode"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Stitem"), mySqldr.Item("Stitem"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), mySqldr.Item("Usecount"))
                ' Rows with SNtype "Y" get a blank location; otherwise the configured
                ' myLocationcode wins, and the item's Locationmain is used only when no location
                ' is configured.
                If mySqldr.Item("SNtype") = "Y" Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Locationcode"), "")
                Else
                    If Trim(myLocationcode).Length = 0 Then
                        GridView.SetFocusedRowCellValue(GridView.Columns("Locationcode"), mySqldr.Item("Locationmain"))
                    Else
                        GridView.SetFocusedRowCellValue(GridView.Columns("Locationcode"), myLocationcode)
                    End If
                End If

                GridView.SetFocusedRowCellValue(GridView.Columns("Cuttype"), mySqldr.Item("Cuttype"))
                mCosttype = mySqldr.Item("Costtype")
                GridView.SetFocusedRowCellValue(GridView.Columns("Costtype"), mCosttype)
                GridView.SetFocusedRowCellValue(GridView.Columns("Stminus"), mySqldr.Item("Stminus"))
                GridView.SetFocusedRowCellValue(GridView.Columns("SNtype"), mySqldr.Item("SNtype"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), mQuanstock)

                Dim mBuyacc As String = ""
                ' A myLinkaccount of "1" takes the global purchase account, "2" or "3" takes the
                ' item's Buyacc, and any other value leaves the account blank.
                If myLinkaccount = "1" Then
                    mBuyacc = myBuyacc
                End If

                If myLinkaccount = "2" Or myLinkaccount = "3" Then
                    mBuyacc = mySqldr.Item("Buyacc")
                End If

                GridView.SetFocusedRowCellValue(GridView.Columns("Buyacc"), mBuyacc)
                GridView.SetFocusedRowCellValue(GridView.Columns("Vatcalc"), mySqldr.Item("Vatcalc"))
                ' The reader must be closed before myCmd runs its second query on the same
                ' connection.
                mySqldr.Close()

                Dim mStcut As Decimal = 0
                mChkLoop = False
                ' This query reuses the mParam1 placeholder with a single parameter, which is
                ' bound to the resolved Stcode rather than to the typed barcode.
                str_sql = "Select * From Stcodecount  Where Stcode=" & mParam1 & " And Stitem=" & mStitem & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = str_sql
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Seek1", mStcode)
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stcut"), mySqldr.Item("Stcut"))
                    ' Stquan is the unit multiplier times the entered quantity; for example, Stcut
                    ' 12 and mQuanstock 2 give 24. If Stcodecount has no row, Stcut and Stquan
                    ' keep their current cell values, while mStcut stays 0 for the cost call.
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), mySqldr.Item("Stcut") * mQuanstock)
                    mStcut = mySqldr.Item("Stcut") * mQuanstock
                End If
                mySqldr.Close()

                ' Only the exact value "N" selects CalcCost; any other value selects
                ' CalcCostStockTotal. Cost is computed before CalcAmount and CalcTax, which run on
                ' the row after the cost step.
                If myCalcStockTotal = "N" Then
                    CalcCost(mStcode, mStcut, mCosttype)
                Else
                    CalcCostStockTotal(mStcode, mStcut, mCosttype)
                End If

                CalcAmount()
                CalcTax()

                ' Scale-label entries skip the duplicate check, so the same item can be added on
                ' several lines without a prompt.
                If mDigitalChk = False Then
                    If myModule.CheckDup2Value(mStcode, mStitem, "Stcode", "Stitem", GridView) = True Then
                        ' Answering No blanks every item column, restores Stitem 1 and Vatcalc
                        ' "Y", and recalculates so the totals drop this line.
                        If MessageBox.Show(mDupMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                            GridView.SetFocusedRowCellValue(GridView.Columns("Stcode"), "")
                            GridView.SetFocusedRowCellValue(GridView.Columns("Stdes"), "")
                            GridView.SetFocusedRowCellValue(GridView.Columns("Stgroupcode"), "")
                            GridView.SetFocusedRowCellValue(GridView.Columns("Stitem"), 1)
                            GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), "")
                            GridView.SetFocusedRowCellValue(GridView.Columns("Stcut"), 0.0)
                            GridView.SetFocusedRowCellValue(GridView.Columns("Locationcode"), "")
                            GridView.SetFocusedRowCellValue(GridView.Columns("Cuttype"), "")
                            GridView.SetFocusedRowCellValue(GridView.Columns("Costtype"), "")
                            GridView.SetFocusedRowCellValue(GridView.Columns("Stminus"), "")
                            GridView.SetFocusedRowCellValue(GridView.Columns("SNtype"), "")
                            GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), 0.0)
                            GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), 0.0)
                            GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), 0.0)
                            GridView.SetFocusedRowCellValue(GridView.Columns("Sumcost"), 0.0)
                            GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitempercent"), 0.0)
                            GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitemmoney"), 0.0)
                            GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), 0.0)
                            GridView.SetFocusedRowCellValue(GridView.Columns("Buyacc"), "")
                            GridView.SetFocusedRowCellValue(GridView.Columns("Vatcalc"), "Y")
                            CalcAmount()
                            CalcTax()
                            GridView.Focus()
                            Me.KeyPreview = True
                            ' Leaving here still runs the Finally block, which closes the
                            ' connection and sets mChkLoop and KeyPreview.
                            Exit Sub
                        End If
                    End If
                End If
            Else
                ' A row whose Stcode is "-" is left untouched when nothing is found; any other
                ' unmatched code clears the row the same way as a declined duplicate.
                If GridView.GetFocusedRowCellValue(GridView.Columns("Stcode")) <> "-" Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stcode"), "")
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stdes"), "")
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stgroupcode"), "")
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stitem"), 1)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), "")
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stcut"), 0.0)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Locationcode"), "")
                    GridView.SetFocusedRowCellValue(GridView.Columns("Cuttype"), "")
                    GridView.SetFocusedRowCellValue(GridView.Columns("Costtype"), "")
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stminus"), "")
                    GridView.SetFocusedRowCellValue(GridView.Columns("SNtype"), "")
                    GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), 0.0)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), 0.0)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), 0.0)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Sumcost"), 0.0)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitempercent"), 0.0)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitemmoney"), 0.0)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), 0.0)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Buyacc"), "")
                    GridView.SetFocusedRowCellValue(GridView.Columns("Vatcalc"), "Y")
                    CalcAmount()
                    CalcTax()
                End If
            End If

            mySqldr.Close()

        Catch ex As Exception
            ' Errors from opening the connection, running either query or reading a column are
            ' shown with mErrorMsg as the prefix, and the row keeps whatever values were already
            ' written.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        Finally
            ' mChkLoop returns to True and KeyPreview to False on every path out of the Try,
            ' including the early Exit Sub and the error path.
            mChkLoop = True
            Me.KeyPreview = False
            myConn.Close()
        End Try

    End Sub

End Class
