' Looks up an item entered on the presale grid by stock code or barcode, and fills the focused row
' with its description, location, quantities, price and account fields. A code from a digital
' scale is first split into a stock code and an embedded amount, and the quantity is then worked
' out from that amount and the chosen price. The price comes from one of five price columns, or,
' for the sixth price type, from the customer's latest sale of the item. Once the row is filled,
' the method calls the cost routine chosen by myCalcStockTotal, then CalcAmount, CalcPromotion and
' CalcTax. For non-scale items it then asks whether to keep a duplicate line.
Imports MySql.Data.MySqlClient
Imports System.Data
Imports System.Data.OleDb
Imports DevExpress.Utils
Imports DevExpress.XtraPrinting
Imports Microsoft.Office.Interop.Excel
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Partial Public Class Frm_presale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' SeekCode is a stock code, a barcode or a 13-character scale code, and mQuanstock is the sale
    ''' quantity. mChkLoop ends True whenever the method runs to its end, including when no item
    ''' matched. It stays False after an error or a rejected duplicate.
    ''' </summary>
    Private Sub ShowStcode(ByVal SeekCode As String, ByVal mQuanstock As Decimal)
        Dim sqlstr As String = ""
        Dim sdr1 As OleDbDataReader
        Dim sdr2 As SqlClient.SqlDataReader
        Dim sdr3 As MySqlDataReader
        Dim intPriceWeight As Decimal
        Dim mStcode, mCost As String
        Dim mStitem As Integer
        Dim mPrice As Decimal
        Dim mcut As Decimal

        mChkLoop = False
        ' Creates the provider-specific connection and command; the command made here is the one
        ' used by both queries below, while the connection is replaced again further down.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        mDigitalChk = False
        intPriceWeight = 0
        mPrice = 0
        ' A scale code is recognised only when a scale prefix is configured, the first two
        ' characters match it and the trimmed code is exactly 13 characters long.
        If Trim(myDigitalscale).Length > 0 Then
            If myDigitalscale = Mid(SeekCode, 1, 2) Then
                If Trim(SeekCode).Length = 13 Then
                    Try
                        Dim strStcode, strPrice, strWeight As String
                        ' Example with myDigitalstcode 5 and myDigitalprice 6: "2012345001250"
                        ' gives stock code "12345" (positions 3-7), whole digits "0012" (positions
                        ' 8-11) and decimals "50" (positions 12-13), so intPriceWeight becomes
                        ' 12.50.
                        strStcode = Mid(SeekCode, 3, myDigitalstcode)
                        strPrice = Mid(SeekCode, myDigitalstcode + 3, myDigitalprice - 2)
                        strWeight = Mid(SeekCode, myDigitalstcode + 3 + myDigitalprice - 2, 2)

                        intPriceWeight = CType(strPrice & "." & strWeight, Decimal)

                        SeekCode = strStcode
                        mDigitalChk = True
                    Catch
                        ' A failed conversion replaces the code with a literal placeholder and
                        ' treats the entry as an ordinary code, so the lookup below runs on that
                        ' placeholder.
                        SeekCode = "NO-STCODE"
                        mDigitalChk = False
                    End Try
                End If
            End If
        End If


        ' Only the connection is recreated here; the myCmd built in the first block is attached to
        ' it before each query.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' OleDb binds parameters by position with "?" markers, so for database type 0 the
            ' names given to AddWithValue are ignored and the values must stay in marker order.
            Dim mSeekParam1 As String = "@Seekcode1"
            Dim mSeekParam2 As String = "@Seekcode2"
            If myDatabasetype = 0 Then
                mSeekParam1 = "?"
                mSeekParam2 = "?"
            End If
            ' Both markers receive the same SeekCode, so a match on either the stock code or the
            ' barcode finds the item; sorting by Stitem makes the lowest Stitem the row used.
            sqlstr = "Select * From View_stcode where Stcode =" & mSeekParam1 & " Or Barcodeitem = " & mSeekParam2 & " Order by Stitem"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = sqlstr
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Seekcode1", SeekCode)
                .Parameters.AddWithValue("@Seekcode2", SeekCode)
                mySqldr = .ExecuteReader
                .Parameters.Clear()
            End With
            ' Only the first row is read. If HasRows reports no match, the grid row is left
            ' untouched and only the reader and connection are closed.
            mySqldr.Read()
            mStcode = ""
            mCost = ""
            Dim mStitemNew, mStitemOld As Integer
            mStitem = 0
            If mySqldr.HasRows = True Then
                mStcode = mySqldr("Stcode")
                mStitem = mySqldr("Stitem")

                GridView.SetFocusedRowCellValue(GridView.Columns("Stcode"), mySqldr("Stcode"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Stdes"), mySqldr("Stdes"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Stgroupcode"), mySqldr("Stgroupcode"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Stitem"), mySqldr("Stitem"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), mySqldr("Usecount"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Stcut"), mySqldr("Stcut"))
                ' With no fixed location configured, the item's main location is used.
                If Trim(myLocationcode).Length = 0 Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Locationcode"), mySqldr("Locationmain"))
                Else
                    GridView.SetFocusedRowCellValue(GridView.Columns("Locationcode"), myLocationcode)
                End If
                GridView.SetFocusedRowCellValue(GridView.Columns("Cuttype"), mySqldr("Cuttype"))
                mCost = mySqldr("Costtype")
                GridView.SetFocusedRowCellValue(GridView.Columns("Costtype"), mCost)

                GridView.SetFocusedRowCellValue(GridView.Columns("Stminus"), mySqldr("Stminus"))
                GridView.SetFocusedRowCellValue(GridView.Columns("SNtype"), mySqldr("SNtype"))
                If mySqldr("SNtype") = "Y" Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("SNshow"), "Y")
                Else
                    GridView.SetFocusedRowCellValue(GridView.Columns("SNshow"), "")
                End If
                GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), mQuanstock)
                ' The stock quantity is the sale quantity times the unit factor Stcut; for
                ' example, 3 units with Stcut 12 give 36.
                GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), mQuanstock * mySqldr("Stcut"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Vatcalc"), mySqldr("Vatcalc"))
                Dim mSaleacc As String
                mSaleacc = ""
                ' Link type "1" uses the global sales account, types "2" and "3" use the item's
                ' own account, and any other value leaves it blank.
                If myLinkaccount = "1" Then mSaleacc = mySaleacc
                If myLinkaccount = "2" Or myLinkaccount = "3" Then
                    mSaleacc = mySqldr("Saleacc")
                End If

                GridView.SetFocusedRowCellValue(GridView.Columns("Saleacc"), mSaleacc)
                ' Price type indexes 0 to 4 map to PriceA to PriceE. Index 5 fills the Price cell
                ' further down. For any other index, mPrice stays 0 and no price is written here.
                If ComboArpricetype.SelectedIndex = 0 Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Price"), mySqldr("PriceA"))
                    mPrice = CType(mySqldr("PriceA"), Decimal)
                ElseIf ComboArpricetype.SelectedIndex = 1 Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Price"), mySqldr("PriceB"))
                    mPrice = CType(mySqldr("PriceB"), Decimal)
                ElseIf ComboArpricetype.SelectedIndex = 2 Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Price"), mySqldr("PriceC"))
                    mPrice = CType(mySqldr("PriceC"), Decimal)
                ElseIf ComboArpricetype.SelectedIndex = 3 Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Price"), mySqldr("PriceD"))
                    mPrice = CType(mySqldr("PriceD"), Decimal)
                ElseIf ComboArpricetype.SelectedIndex = 4 Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Price"), mySqldr("PriceE"))
                    mPrice = CType(mySqldr("PriceE"), Decimal)
                End If
                mcut = mySqldr("Stcut")

                Dim mTotalcost As Decimal = 0
                ' Cost quantity is taken from mQuanstock; a scale barcode recomputes it below from
                ' the weighed quantity.
                mTotalcost = mySqldr("Stcut") * mQuanstock
                Dim mTotalprice As Decimal

                ' PriceA is captured before the reader closes because the index-5 path uses it as
                ' its fallback price.
                mTotalprice = CType(mySqldr("PriceA"), Decimal)
                ' The reader must be closed here because the customer-price query reuses the same
                ' connection and command.
                mySqldr.Close()

                If ComboArpricetype.SelectedIndex = 5 Then
                    mPrice = mTotalprice
                    Dim mArcode As String
                    mArcode = TxtArcode.Text
                    If Trim(mArcode).Length > 0 Then
                        Dim mArParam As String = "@Arcode"
                        Dim mStParam As String = "@Stcode"
                        If myDatabasetype = 0 Then
                            mArParam = "?"
                            mStParam = "?"
                        End If
                        ' Stitem is an Integer from the item row and goes into the SQL text
                        ' directly, while the customer and stock codes are parameters. Ordering by
                        ' Days and Times descending puts the most recent sale first.
                        sqlstr = "Select * From View_sale  Where Arcode =" & mArParam & " And Stcode=" & mStParam & " And Stitem = " & mStitem & " Order By Days DESC,Times DESC"
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = sqlstr
                            .Connection = myConn
                            .Parameters.Clear()
                            .Parameters.AddWithValue("@Arcode", mArcode)
                            .Parameters.AddWithValue("@Stcode", mStcode)
                            mySqldr = .ExecuteReader
                            .Parameters.Clear()
                        End With
                        mySqldr.Read()
                        ' Only the newest matching sale's Price is used, replacing the PriceA
                        ' fallback.
                        If mySqldr.HasRows = True Then
                            mTotalprice = mySqldr("Price")
                            mPrice = mTotalprice
                        End If
                        mySqldr.close()
                    End If
                    ' With no customer code or no earlier sale, PriceA is written and is also
                    ' used as mPrice.
                    GridView.SetFocusedRowCellValue(GridView.Columns("Price"), mTotalprice)
                End If
                If mDigitalChk = True Then
                    ' The quantity is the scale amount divided by the unit price, formatted to at
                    ' most two decimals and converted back to Decimal; for example, 12.50 at price
                    ' 3 gives 4.1666..., stored as 4.17. A zero mPrice raises a division error
                    ' that ends in the Catch block.
                    mQuanstock = Format(intPriceWeight / mPrice, "#,###,###,###.##")
                    Dim mReduce As Decimal
                    ' mReduce holds the rounding difference: 4.17 × 3 = 12.51, minus 12.50, leaves
                    ' 0.01, which is written to the row as a money reduction.
                    mReduce = (mQuanstock * mPrice) - intPriceWeight
                    GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), mQuanstock)
                    ' For a scale item, the stock quantity and the cost quantity are recomputed
                    ' from the derived quantity, replacing the values based on mQuanstock.
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), mQuanstock * mcut)
                    mTotalcost = mQuanstock * mcut
                    GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitempercent"), 0.0)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitemmoney"), mReduce)

                End If

                ' myCalcStockTotal "N" selects CalcCost and any other value selects
                ' CalcCostStockTotal; both receive the stock code, the stock-unit quantity and the
                ' item's cost type.
                If myCalcStockTotal = "N" Then
                    CalcCost(mStcode, mTotalcost, mCost)
                Else
                    CalcCostStockTotal(mStcode, mTotalcost, mCost)
                End If
                ' Totals are recomputed in the order amount, promotion, tax, after the row's cost
                ' has been set.
                CalcAmount()
                CalcPromotion(TxtPromotioncode.Text)
                CalcTax()

                ' Scale items skip the duplicate check, so the same weighed item can appear on
                ' several lines.
                If mDigitalChk = False Then
                    Dim ChkDup As Boolean
                    ' CheckDup2Value receives this item's Stcode and Stitem together with the grid
                    ' column names to compare on.
                    ChkDup = CheckDup2Value(mStcode, mStitem, "Stcode", "Stitem", GridView)
                    If ChkDup = True Then
                        ' Answering No resets every column of the focused row to its blank
                        ' defaults, recomputes the totals and leaves early with KeyPreview on and
                        ' mChkLoop still False.
                        If MessageBox.Show(mDupMsg2, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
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
                            GridView.SetFocusedRowCellValue(GridView.Columns("SNtype"), "N")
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
                            GridView.SetFocusedRowCellValue(GridView.Columns("Freestatus"), "N")
                            GridView.SetFocusedRowCellValue(GridView.Columns("Freelink"), 0)
                            GridView.SetFocusedRowCellValue(GridView.Columns("Saleacc"), "")
                            GridView.SetFocusedRowCellValue(GridView.Columns("Vatcalc"), "Y")
                            CalcAmount()
                            CalcPromotion(TxtPromotioncode.Text)
                            CalcTax()
                            KeyPreview = True
                            Exit Sub
                        End If
                    End If
                End If
            End If
            ' On the no-match path this is the only close of the reader; on the other paths it was
            ' already closed above.
            mySqldr.Close()
            myConn.Close()
            mChkLoop = True
        Catch ex As Exception
            ' Any failure in the queries, the conversions or the price division shows the error
            ' text, closes the connection and turns KeyPreview off, and mChkLoop stays False.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
            KeyPreview = False
        End Try
    End Sub
End Class
