' Takes a scanned or typed code and adds the matching item to the sale grid, or raises the
' quantity of a row already there, then reruns the cost, amount, promotion and tax calculations
' and saves with UpdateData. ShowStBarcode does all the database work through the form's shared
' myConn, myCmd and mySqldr, so each query must close the previous reader before it runs. Queries
' are built with SqlParamMarker and filled with BindSqlParams, and the markers and the bound
' values must be given in the same order. The outcome is passed on through mChkFoundStcode and
' through the myFormParameterStr fields that the serial and lot forms fill in.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Partial Public Class Frm_main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles one scanned code. SeekCode may be a weighing-scale barcode, which is cut down to the
    ''' item code first. mShowItem above zero pins the lookup to that Stitem. QTYMode and PriceMode
    ''' other than "Normal" make mQTYUpdate and mPriceUpdate replace the row's values instead of
    ''' adding to or keeping them. The method ends with UpdateData("Add") for a new row,
    ''' UpdateData("Edit") for a changed row, or no save when the item is missing, refused for
    ''' stock, or cancelled in a dialog.
    ''' </summary>
    Private Sub ShowStBarcode(ByVal SeekCode As String, ByVal mQTYUpdate As Decimal, ByVal mPriceUpdate As Decimal, ByVal mQTYMode As String, ByVal mPriceMode As String, ByVal mShowItem As Integer)

        ' A status label starting with "N" stops the method before any connection is opened and
        ' returns focus to the input box.
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            TxtInputdata.Focus()

            Exit Sub

        End If

        BtnLotno.Visible = False

        Dim mSqlstr As String = ""
        ' Picks the provider from myDatabasetype: 0 is OLE DB, 1 is SqlClient and 2 is MySQL. The
        ' same myConn and myCmd objects are then reused for every query below. Any other value
        ' leaves the previous objects in place.
        Select Case myModule.myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        ' mDigitalChk is a form-level flag. It is reset here so that a value left over from an
        ' earlier scan never applies to this one.
        mDigitalChk = False
        Dim mDigitalPrice As Decimal = 0
        Dim mDigitalQuan As Decimal = 0

        ' A scale barcode is recognised by its two-character prefix and a length of 13. With
        ' prefix "20", myDigitalstcode 5 and myDigitalprice 5, the code "2012345001505" gives item
        ' code "12345" from positions 3–7, "001" from 8–10 and "50" from 11–12. That parses as
        ' 1.50, and the last digit is ignored.
        If Trim(myDigitalscale).Length > 0 Then
            If myDigitalscale = Mid(SeekCode, 1, 2) Then
                If Trim(SeekCode).Length = 13 Then
                    Try
                        Dim mStcode As String = Mid(SeekCode, 3, myDigitalstcode)
                        Dim mPrice As String = Mid(SeekCode, myDigitalstcode + 3, myDigitalprice - 2)
                        Dim mCent As String = Mid(SeekCode, myDigitalstcode + 3 + myDigitalprice - 2, 2)
                        mDigitalPrice = CDec(mPrice & "." & mCent)
                        SeekCode = mStcode
                        mDigitalChk = True
                    Catch ex As Exception
                        SeekCode = "NO-STCODE"
                        mDigitalChk = False
                    End Try
                End If
            End If
        End If

        Try

            With myConn
                ' ADO.NET does not allow ConnectionString to be changed on an open connection, so
                ' any open connection is closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' A positive mShowItem restricts the search to one Stitem of the code; its integer
            ' value goes straight into the SQL text. Otherwise the code may match either Stcode or
            ' Barcodeitem, and Order by Stitem makes the single row read below the lowest Stitem.
            If mShowItem > 0 Then
                mSqlstr = "Select * From View_stcode Where Stcode =" & SqlParamMarker(0) & " And Stitem=" & mShowItem & " "
                BindSqlParams(myCmd, SeekCode)
            Else
                mSqlstr = "Select * From View_stcode Where Stcode =" & SqlParamMarker(0) & " Or Barcodeitem =" & SqlParamMarker(1) & " Order by Stitem"
                BindSqlParams(myCmd, SeekCode, SeekCode)
            End If

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlstr
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With

            ' Read is called once and only that first row is used. HasRows then tells whether
            ' anything matched at all.
            mySqldr.Read()
            Dim mStockAllow As Boolean = False
            Dim mStcode As String = ""
            Dim mStitem As Integer = 0
            Dim mCosttype As String = ""
            Dim mStminus As String = ""
            Dim mStoreStremain As Decimal = 0
            Dim mSNtype As String = ""
            Dim mStcut As Decimal = 0
            If mySqldr.HasRows = True Then
                mChkFoundStcode = True
                mStcode = mySqldr.Item("Stcode")
                mStminus = mySqldr.Item("Stminus")
                mSNtype = mySqldr.Item("SNtype")
                mStitem = mySqldr.Item("Stitem")
                ' In the "SS" version, a lot-tracked item is dropped here without adding anything.
                ' The Exit Sub still passes through Finally, which closes the connection.
                If mSNtype = "F" Then
                    If myVersion = "SS" Then ' Super Shop
                        mySqldr.Close()
                        TxtInputdata.Text = ""
                        TxtInputdata.Focus()
                        Exit Sub
                    End If
                End If
                ' When CheckDupGrid reports no existing row, a fresh row is appended and filled
                ' from the reader. Otherwise the Else branch further down updates the matching row
                ' in place.
                If CheckDupGrid(mStcode, mStitem, "Stcode", GridView, mSNtype) = False Then
                    GridView.MoveLast()
                    ' The new row's Item number is the last row's Item plus one. For example, if
                    ' the last row holds 4, the new row gets 5.
                    Dim mMaxSeq As Integer = GridView.GetFocusedRowCellValue("Item") + 1
                    GridView.AddNewRow()
                    GridView.SetFocusedRowCellValue(GridView.Columns("Item"), mMaxSeq)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stcode"), mySqldr.Item("Stcode"))
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stdes"), mySqldr.Item("Stdes"))
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stgroupcode"), mySqldr.Item("Stgroupcode"))
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stitem"), mySqldr.Item("Stitem"))
                    GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), mySqldr.Item("Usecount"))
                    ' Stcut converts sale units into stock units. Stquan is always Quan × Stcut,
                    ' so 2 units of an item with Stcut 12 give an Stquan of 24.
                    mStcut = mySqldr.Item("Stcut")
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stcut"), mySqldr.Item("Stcut"))
                    ' Serial-numbered items ("Y") start with no location. Other items use
                    ' myLocationcode when it is set, and otherwise the item's own Locationmain.
                    If mSNtype = "Y" Then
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
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stminus"), mStminus)
                    GridView.SetFocusedRowCellValue(GridView.Columns("SNtype"), mySqldr.Item("SNtype"))
                    GridView.SetFocusedRowCellValue(GridView.Columns("SNshow"), "")
                    GridView.SetFocusedRowCellValue(GridView.Columns("SN"), "")

                    GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), mQTYUpdate)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), mQTYUpdate * mStcut)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Vatcalc"), mySqldr.Item("Vatcalc"))

                    Dim mPrice As Decimal = 0

                    ' In "Normal" mode the price column is chosen by the customer's price type
                    ' A–E. Type "L" starts from PriceA and may be replaced below by the customer's
                    ' last sale price. A letter outside these cases leaves the price at 0.
                    If mPriceMode = "Normal" Then
                        If LabelArpricetype.Text = "A" Then
                            mPrice = mySqldr.Item("PriceA")
                        ElseIf LabelArpricetype.Text = "B" Then
                            mPrice = mySqldr.Item("PriceB")
                        ElseIf LabelArpricetype.Text = "C" Then
                            mPrice = mySqldr.Item("PriceC")
                        ElseIf LabelArpricetype.Text = "D" Then
                            mPrice = mySqldr.Item("PriceD")
                        ElseIf LabelArpricetype.Text = "E" Then
                            mPrice = mySqldr.Item("PriceE")
                        ElseIf LabelArpricetype.Text = "L" Then
                            mPrice = mySqldr.Item("PriceA")
                        End If
                    Else
                        mPrice = mPriceUpdate
                    End If

                    ' The sales account comes from module settings when myLinkaccount is "1", from
                    ' the item row when it is "2" or "3", and stays blank for any other value.
                    Dim mSaleacc As String = ""
                    If myLinkaccount = "1" Then
                        mSaleacc = myModule.mySaleacc
                    End If
                    If myLinkaccount = "2" Or myLinkaccount = "3" Then
                        mSaleacc = mySqldr.Item("Saleacc")
                    End If

                    ' The next query reuses myConn and mySqldr, so this reader has to be closed
                    ' before it runs. Every value still needed from the item row has already been
                    ' copied into locals.
                    mySqldr.Close()
                    If mPriceMode = "Normal" Then

                        If LabelArpricetype.Text = "L" Then
                            Dim mCusttype As String = LabelArcode.Text
                            If Trim(mCusttype).Length > 0 Then
                                ' Sales are sorted by Days and then Times, newest first, so the
                                ' one row read is this customer's most recent price for the item.
                                ' If no sale exists, or Arcode is blank, PriceA stays in place.
                                mSqlstr = "Select * From View_sale  Where Arcode =" & SqlParamMarker(0) & " And Stcode=" & SqlParamMarker(1) & " And Stitem = " & mStitem & " Order By Days DESC,Times DESC"
                                BindSqlParams(myCmd, mCusttype, mStcode)

                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = mSqlstr
                                    .Connection = myConn
                                    mySqldr = .ExecuteReader
                                End With
                                mySqldr.Read()
                                If mySqldr.HasRows = True Then
                                    mPrice = mySqldr.Item("Price")
                                End If
                                mySqldr.close()
                            End If
                        End If
                    End If
                    ' Sumprice and Amount start at one unit's price, and the cost and discount
                    ' fields start at zero. The calculation calls at the end of this branch then
                    ' work from these values.
                    GridView.SetFocusedRowCellValue(GridView.Columns("Price"), mPrice)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Sumprice"), mPrice)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), 0.0)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Sumcost"), 0.0)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitempercent"), 0.0)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitemmoney"), 0.0)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), mPrice)
                    GridView.SetFocusedRowCellValue(GridView.Columns("SNLocation"), "")
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stcarditem"), 0)

                    ' In scale type "P" the barcode holds a total price, and the quantity is that
                    ' total divided by the unit price, rounded to two decimals by Format. With
                    ' unit 3.00 and total 10.00, 10/3 gives 3.33, and Reduceitemmoney becomes
                    ' 3.33×3−10 = −0.01, so the line still totals the printed amount. A unit price
                    ' of 0 makes the division throw, which is caught by the Catch block below.
                    If mDigitalChk = True Then
                        If myDigitaltype = "P" Then
                            mDigitalQuan = mPrice
                            Dim mQuan As Decimal = CDec(Format(mDigitalPrice / mDigitalQuan, "#,###,###,###.##"))
                            Dim mReducePrice As Decimal = mQuan * mDigitalQuan - mDigitalPrice
                            GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), mQuan)
                            GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), mQuan * mStcut)
                            GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitempercent"), 0.0)
                            GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitemmoney"), mReducePrice)
                        Else
                            Dim mQuan As Decimal = CDec(Format(mDigitalPrice, "#,###,###,###.##"))
                            GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), mQuan)
                            GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), mQuan * mStcut)
                            GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitempercent"), 0.0)
                            GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitemmoney"), 0.0)
                        End If


                    End If

                    GridView.SetFocusedRowCellValue(GridView.Columns("Saleacc"), mSaleacc)
                    ' UpdateCurrentRow commits the focused row's edits before the stock check
                    ' reads Stcode and Locationcode back from it.
                    GridView.UpdateCurrentRow()

                    ' The stock check runs only for items whose Stminus is "N", and for the new
                    ' row only when SNtype is "N". myCalcStockTotal chooses where stock is read
                    ' from: the Stcoderemain plus Stcard sums at the row's location, or the single
                    ' Stocklocation row.
                    If mStminus = "N" Then
                        If myCalcStockTotal = "N" Then
                            If mSNtype = "N" Then

                                ' SUM returns NULL when no rows match, which is why each total is
                                ' tested with IsDBNull and left at 0 in that case.
                                mSqlstr = "Select Sum(Stremain) As ChkStremain From Stcoderemain Where Stcode =" & SqlParamMarker(0) & " "
                                mSqlstr = mSqlstr & " And Locationcode =" & SqlParamMarker(1) & " "
                                BindSqlParams(myCmd, Convert.ToString(GridView.GetFocusedRowCellValue("Stcode")), Convert.ToString(GridView.GetFocusedRowCellValue("Locationcode")))

                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = mSqlstr
                                    .Connection = myConn
                                    mySqldr = .ExecuteReader
                                End With
                                mySqldr.Read()


                                If mySqldr.HasRows = True Then
                                    If Not IsDBNull(mySqldr.Item("ChkStremain")) Then
                                        mStoreStremain = mySqldr.Item("ChkStremain")
                                    End If
                                End If

                                mySqldr.Close()
                                mSqlstr = "Select Sum(Instock-Outstock) As Remain From Stcard Where Stcode =" & SqlParamMarker(0) & " "
                                mSqlstr = mSqlstr & " And Locationcode =" & SqlParamMarker(1) & " "
                                BindSqlParams(myCmd, Convert.ToString(GridView.GetFocusedRowCellValue("Stcode")), Convert.ToString(GridView.GetFocusedRowCellValue("Locationcode")))

                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = mSqlstr
                                    .Connection = myConn
                                    mySqldr = .ExecuteReader
                                End With
                                mySqldr.Read()


                                Dim mStcardRemain As Decimal = 0
                                If mySqldr.HasRows = True Then
                                    If Not IsDBNull(mySqldr.Item("Remain")) Then
                                        mStcardRemain = mySqldr.Item("Remain")
                                    End If
                                End If
                                mySqldr.Close()
                                ' The new row needs at least one unit on hand. With Stremain 0.5
                                ' and a card remain of 0, the result 0.5−1 is below zero and the
                                ' row is refused. The test always uses one unit, whatever Quan or
                                ' Stcut is.
                                If mStoreStremain + mStcardRemain - 1 < 0 Then

                                    ' The appended row is the last one, so MoveLast followed by
                                    ' DeleteSelectedRows removes it. Clearing mChkFoundStcode then
                                    ' stops the serial, lot and save steps after the reader is
                                    ' closed.
                                    GridView.MoveLast()
                                    GridView.DeleteSelectedRows()
                                    MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                    mChkFoundStcode = False
                                End If
                            End If
                        Else
                            If mSNtype = "N" Then
                                mSqlstr = "Select * From Stocklocation  Where Stcode =" & SqlParamMarker(0) & " "
                                mSqlstr = mSqlstr & " And Locationcode =" & SqlParamMarker(1) & " "
                                BindSqlParams(myCmd, Convert.ToString(GridView.GetFocusedRowCellValue("Stcode")), Convert.ToString(GridView.GetFocusedRowCellValue("Locationcode")))

                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = mSqlstr
                                    .Connection = myConn
                                    mySqldr = .ExecuteReader
                                End With
                                mySqldr.Read()
                                Dim mAllQuan As Decimal = 0
                                If mySqldr.HasRows = True Then
                                    If Not IsDBNull(mySqldr.Item("Quan")) Then
                                        mAllQuan = mySqldr.Item("Quan")
                                    End If
                                End If
                                mySqldr.Close()
                                ' This is the same one-unit test as above, but it uses only the
                                ' Quan column of the matching Stocklocation row.
                                If mAllQuan - 1 < 0 Then
                                    GridView.MoveLast()
                                    GridView.DeleteSelectedRows()
                                    MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                    mChkFoundStcode = False
                                End If
                            End If
                        End If

                    End If
                    ' Cost is worked out from the item code, Stcut and Costtype, using the routine
                    ' that matches the stock mode in use.
                    If myCalcStockTotal = "N" Then

                        CalcCost(mStcode, mStcut, mCosttype)
                    Else

                        CalcCostStockTotal(mStcode, mStcut, mCosttype)
                    End If

                    ' After any row change, amounts, promotion and tax are always recalculated in
                    ' this order.
                    CalcAmount()
                    CalcPromotion(LabelPromotioncode.Text)
                    CalcTax()
                    TxtInputdata.Text = ""
                    TxtInputdata.Focus()
                Else
                    ' Only non-serial items ("N") are merged into an existing row. For other
                    ' types, nothing in the grid changes here, and mStockAllow stays False.
                    If mSNtype = "N" Then
                        If GridView.RowCount > 0 Then
                            Dim i As Integer = 0
                            GridView.MoveFirst()
                            ' The loop walks the grid from the first row, moving focus one row at
                            ' a time, until Stcode and Stitem both match. All the
                            ' GetFocusedRowCellValue calls inside therefore read the matched row.
                            For i = 0 To GridView.RowCount - 1 ' Check Duplicate RecNo
                                ' mCosttype is refreshed from every row visited, so when the match
                                ' is found it holds the matched row's Costtype.
                                mCosttype = GridView.GetFocusedRowCellValue("Costtype")
                                If mStcode = GridView.GetFocusedRowCellValue("Stcode") And mStitem = GridView.GetFocusedRowCellValue("Stitem") Then
                                    Dim mNewQuan As Decimal = 0
                                    ' "Normal" mode adds to the row's quantity, so 2 on the row
                                    ' plus an update of 1 gives 3. Any other mode replaces it,
                                    ' giving 1.
                                    If mQTYMode = "Normal" Then
                                        mNewQuan = GridView.GetFocusedRowCellValue("Quan") + mQTYUpdate
                                    Else
                                        mNewQuan = mQTYUpdate
                                    End If
                                    Dim mNewPrice As Decimal = 0
                                    ' "Normal" mode keeps the row's price; any other mode takes
                                    ' mPriceUpdate. Customer type "L" then overrides that with the
                                    ' last sale price, falling back to the item's PriceA, or to 0
                                    ' when the item row is gone.
                                    If mPriceMode = "Normal" Then
                                        mNewPrice = GridView.GetFocusedRowCellValue("Price")
                                    Else
                                        mNewPrice = mPriceUpdate
                                        If LabelArpricetype.Text = "L" Then
                                            ' The item lookup's reader is still open at this
                                            ' point, so it is closed before the sale-history query
                                            ' reuses the command.
                                            mySqldr.Close()
                                            Dim mFoundprice As String = False
                                            Dim mCusttype As String = LabelArcode.Text
                                            If Trim(mCusttype).Length > 0 Then
                                                mSqlstr = "Select * From View_sale  Where Arcode =" & SqlParamMarker(0) & " And Stcode=" & SqlParamMarker(1) & " And Stitem = " & mStitem & " Order By Days DESC,Times DESC"
                                                BindSqlParams(myCmd, mCusttype, mStcode)

                                                With myCmd
                                                    .CommandType = CommandType.Text
                                                    .CommandText = mSqlstr
                                                    .Connection = myConn
                                                    mySqldr = .ExecuteReader
                                                End With
                                                mySqldr.Read()
                                                If mySqldr.HasRows = True Then
                                                    mNewPrice = mySqldr.Item("Price")
                                                    mFoundprice = True
                                                Else
                                                    mFoundprice = False
                                                End If
                                                mySqldr.close()
                                                If mFoundprice = False Then
                                                    mSqlstr = "Select * From View_stcode   Where Stcode=" & SqlParamMarker(0) & " And Stitem = " & mStitem & " "
                                                    BindSqlParams(myCmd, mStcode)
                                                    With myCmd
                                                        .CommandType = CommandType.Text
                                                        .CommandText = mSqlstr
                                                        .Connection = myConn
                                                        mySqldr = .ExecuteReader
                                                    End With
                                                    mySqldr.Read()
                                                    If mySqldr.HasRows = True Then
                                                        mNewPrice = mySqldr.Item("PriceA")
                                                    Else
                                                        mNewPrice = 0
                                                    End If
                                                    mySqldr.close()

                                                End If

                                            End If
                                        End If
                                    End If

                                    ' A percentage discount is recalculated on the new price and
                                    ' quantity, while a flat money discount is kept. For example,
                                    ' 10% at price 50 and quantity 3 gives 15.
                                    Dim mOldReducePercent As Decimal = GridView.GetFocusedRowCellValue("Reduceitempercent")
                                    Dim mOldReduceMoney As Decimal = GridView.GetFocusedRowCellValue("Reduceitemmoney")
                                    If mOldReducePercent > 0 Then
                                        mOldReduceMoney = (mNewPrice * mNewQuan * mOldReducePercent) / 100
                                    End If

                                    mySqldr.Close()

                                    ' Stminus is taken from the grid row rather than from the item
                                    ' lookup, so the stock rule follows the value stored on the
                                    ' row.
                                    mStminus = GridView.GetFocusedRowCellValue("Stminus")

                                    If myCalcStockTotal = "N" Then


                                        If mStminus = "N" Then

                                            mSqlstr = "Select Sum(Stremain) As ChkStremain From Stcoderemain Where Stcode =" & SqlParamMarker(0) & " "
                                            mSqlstr = mSqlstr & " And Locationcode =" & SqlParamMarker(1) & " "
                                            BindSqlParams(myCmd, Convert.ToString(GridView.GetFocusedRowCellValue("Stcode")), Convert.ToString(GridView.GetFocusedRowCellValue("Locationcode")))

                                            With myCmd
                                                .CommandType = CommandType.Text
                                                .CommandText = mSqlstr
                                                .Connection = myConn
                                                mySqldr = .ExecuteReader
                                            End With
                                            mySqldr.Read()


                                            If mySqldr.HasRows = True Then
                                                If Not IsDBNull(mySqldr.Item("ChkStremain")) Then
                                                    mStoreStremain = mySqldr.Item("ChkStremain")
                                                End If
                                            End If

                                            mySqldr.Close()
                                            mSqlstr = "Select Sum(Instock-Outstock) As Remain From Stcard Where Stcode =" & SqlParamMarker(0) & " "
                                            mSqlstr = mSqlstr & " And Locationcode =" & SqlParamMarker(1) & " "
                                            BindSqlParams(myCmd, Convert.ToString(GridView.GetFocusedRowCellValue("Stcode")), Convert.ToString(GridView.GetFocusedRowCellValue("Locationcode")))

                                            With myCmd
                                                .CommandType = CommandType.Text
                                                .CommandText = mSqlstr
                                                .Connection = myConn
                                                mySqldr = .ExecuteReader
                                            End With
                                            mySqldr.Read()


                                            Dim mStcardRemain As Decimal = 0
                                            If mySqldr.HasRows = True Then
                                                If Not IsDBNull(mySqldr.Item("Remain")) Then
                                                    mStcardRemain = mySqldr.Item("Remain")
                                                End If
                                            End If
                                            mySqldr.Close()

                                            ' The row's current stock quantity is added back
                                            ' before the new one is subtracted. With 1 on hand,
                                            ' Quan 2 and a new Quan 4 at Stcut 1, the check is
                                            ' 1−4+2 = −1, so the update is refused.
                                            Dim mQuan As Decimal = GridView.GetFocusedRowCellValue("Quan") * GridView.GetFocusedRowCellValue("Stcut")

                                            If (mStoreStremain + mStcardRemain - (mNewQuan * GridView.GetFocusedRowCellValue("Stcut"))) + mQuan < 0 Then
                                                MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                                mChkFoundStcode = False
                                                TxtInputdata.Text = ""
                                                TxtInputdata.Focus()
                                                ' Leaving the loop here keeps the row unchanged.
                                                ' mChkFoundStcode is False and mStockAllow is False,
                                                ' so neither UpdateData call below runs.
                                                Exit For
                                            End If

                                        End If


                                    Else
                                        If mStminus = "N" Then
                                            mSqlstr = "Select * From Stocklocation  Where Stcode =" & SqlParamMarker(0) & " "
                                            mSqlstr = mSqlstr & " And Locationcode =" & SqlParamMarker(1) & " "
                                            BindSqlParams(myCmd, Convert.ToString(GridView.GetFocusedRowCellValue("Stcode")), Convert.ToString(GridView.GetFocusedRowCellValue("Locationcode")))

                                            With myCmd
                                                .CommandType = CommandType.Text
                                                .CommandText = mSqlstr
                                                .Connection = myConn
                                                mySqldr = .ExecuteReader
                                            End With
                                            mySqldr.Read()
                                            Dim mAllQuan As Decimal = 0
                                            If mySqldr.HasRows = True Then
                                                If Not IsDBNull(mySqldr.Item("Quan")) Then
                                                    mAllQuan = mySqldr.Item("Quan")
                                                End If
                                            End If
                                            mySqldr.Close()
                                            ' In this mode mStoreStremain is still 0, so the test
                                            ' is Stocklocation Quan minus the new stock quantity.
                                            ' The row's current quantity is not added back.
                                            Dim mQuan As Decimal = mStoreStremain + mAllQuan - (mNewQuan * GridView.GetFocusedRowCellValue("Stcut"))
                                            If mQuan < 0 Then
                                                MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                                mChkFoundStcode = False
                                                TxtInputdata.Text = ""
                                                TxtInputdata.Focus()
                                                Exit For
                                            End If


                                        End If
                                    End If

                                    ' Sumprice is price × quantity, and Amount is Sumprice minus
                                    ' the discount money. For example, price 50, quantity 3 and
                                    ' discount 15 give an Amount of 135.
                                    mStcut = GridView.GetFocusedRowCellValue("Stcut")
                                    GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), mNewQuan)
                                    GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), mNewQuan * mStcut)
                                    GridView.SetFocusedRowCellValue(GridView.Columns("Price"), mNewPrice)
                                    GridView.SetFocusedRowCellValue(GridView.Columns("Sumprice"), mNewPrice * mNewQuan)
                                    GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), 0.0)
                                    GridView.SetFocusedRowCellValue(GridView.Columns("Sumcost"), 0.0)
                                    GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), (mNewPrice * mNewQuan) - mOldReduceMoney)
                                    GridView.UpdateCurrentRow()

                                    If myCalcStockTotal = "N" Then
                                        CalcCost(mStcode, mStcut, mCosttype)
                                    Else

                                        CalcCostStockTotal(mStcode, mStcut, mCosttype)
                                    End If

                                    CalcAmount()
                                    CalcPromotion(LabelPromotioncode.Text)
                                    CalcTax()
                                    TxtInputdata.Text = ""
                                    ' mStockAllow marks that an existing row was changed, which
                                    ' sends the save below through UpdateData("Edit") instead of
                                    ' "Add".
                                    mStockAllow = True
                                    Exit For
                                End If
                                GridView.MoveNext()
                            Next
                        End If
                    End If
                End If
            Else
                ' No matching item means nothing is added and nothing is saved.
                mChkFoundStcode = False
            End If
            ' Grid work from here on does not touch the database, so the reader and connection are
            ' closed before the dialogs open.
            mySqldr.Close()
            myConn.close()

            ' Only a newly added row, not an updated one, goes through the serial-number and lot
            ' dialogs before it is saved.
            If mChkFoundStcode = True And mStockAllow = False Then
                If mSNtype = "Y" Then ' สินค้า SN
                    ' The serial form is skipped when mSNScan is set. In both cases the result is
                    ' read from myFormParameterStrA, B and C: the serial, its location and the
                    ' stock-card item.
                    If mSNScan = False Then ShowSnForm()

                    If Trim(myFormParameterStrA).Length > 0 And Trim(myFormParameterStrB).Length > 0 Then
                        GridView.SetFocusedRowCellValue(GridView.Columns("SN"), myFormParameterStrA)
                        GridView.SetFocusedRowCellValue(GridView.Columns("SNLocation"), myFormParameterStrB)
                        GridView.SetFocusedRowCellValue(GridView.Columns("Stcarditem"), CDec(myFormParameterStrC))
                    Else
                        GridView.MoveLast()
                        GridView.DeleteSelectedRows()
                        If GridView.RowCount = 0 Then
                            LabelTotalallshow.Text = "0.00"
                            LabelPartNo.Text = "0.00"
                            LabelQuan.Text = "0.00"
                            LabelTotalamount.Text = "0.00"
                            LabelTotalreducemoney.Text = "0.00"
                            LabelTotalreducepercent.Text = "0.00"
                            LabelTotalpromotion.Text = "0.00"
                            LabelTotaltrade.Text = "0.00"
                            LabelTotaltax.Text = "0.00"
                            LabelTotalall.Text = "0.00"
                            TxtInputdata.Focus()
                        End If
                        Exit Sub
                    End If
                End If
                If mSNtype = "F" Then
                    If myVersion = "SS" Then ' Super Shop
                        BtnLotno.Visible = False
                        Exit Sub
                    End If
                    ' The lot form returns its result through the myFormParameterStr fields. A is
                    ' either the quantity or "CANCEL-ADD"; B is the total price, C the total cost,
                    ' D the discount money and E the amount.
                    ShowLotnumberForm()

                    If myFormParameterStrA = "CANCEL-ADD" Then
                        GridView.MoveLast()
                        GridView.DeleteSelectedRows()
                        If GridView.RowCount = 0 Then
                            LabelTotalallshow.Text = "0.00"
                            LabelPartNo.Text = "0.00"
                            LabelQuan.Text = "0.00"
                            LabelTotalamount.Text = "0.00"
                            LabelTotalreducemoney.Text = "0.00"
                            LabelTotalreducepercent.Text = "0.00"
                            LabelTotalpromotion.Text = "0.00"
                            LabelTotaltrade.Text = "0.00"
                            LabelTotaltax.Text = "0.00"
                            LabelTotalall.Text = "0.00"
                        End If
                        TxtInputdata.Focus()
                        Exit Sub
                    End If
                    GridView.SetFocusedRowCellValue(GridView.Columns("Locationcode"), "")
                    ' Lot rows take their location from the lot and store Stquan equal to Quan,
                    ' with no Stcut factor. Unit price and unit cost are the totals divided by the
                    ' quantity: A "4" with E "100" gives a Price of 25.
                    GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), CDec(myFormParameterStrA))
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), CDec(myFormParameterStrA))

                    GridView.SetFocusedRowCellValue(GridView.Columns("Price"), CDec(myFormParameterStrE / myFormParameterStrA))
                    GridView.SetFocusedRowCellValue(GridView.Columns("Sumprice"), CDec(myFormParameterStrB))
                    GridView.SetFocusedRowCellValue(GridView.Columns("Sumcost"), CDec(myFormParameterStrC))
                    GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), CDec(myFormParameterStrC) / CDec(myFormParameterStrA))
                    GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitemmoney"), CDec(myFormParameterStrD))
                    GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), CDec(myFormParameterStrE))

                    ' Amounts already come from the lot form, so only promotion and tax are
                    ' recalculated before the row is saved.
                    CalcPromotion(LabelPromotioncode.Text)
                    CalcTax()

                End If
                UpdateData("Add")

            End If
            If mChkFoundStcode = True And mStockAllow = True Then
                UpdateData("Edit")
            End If

        Catch ex As Exception
            ' Any failure, including a conversion or division error above, is shown with
            ' mErrorMsg. Grid rows already changed stay as they are, and Finally closes the
            ' connection again.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
            Exit Sub
        Finally
            myConn.Close()

        End Try

    End Sub

    Private Function SqlParamMarker(ByVal index As Integer) As String
        If myModule.myDatabasetype = 0 Then Return "?"
        Return "@p" & index
    End Function

    Private Sub BindSqlParams(ByVal cmd As System.Data.IDbCommand, ByVal ParamArray values() As Object)
        cmd.Parameters.Clear()
        For i As Integer = 0 To values.Length - 1
            Dim p As System.Data.IDbDataParameter = cmd.CreateParameter()
            p.ParameterName = "@p" & i
            p.Value = values(i)
            cmd.Parameters.Add(p)
        Next
    End Sub
End Class
