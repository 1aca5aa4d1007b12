' Looks up an entered stock code or barcode, fills the focused sale-grid row with that item's
' details and price, then recalculates cost, amount, promotion and tax. Scale barcodes carry the
' item code and total price inside a 13-character code; these are split out first and the quantity
' is derived from the price. The two helpers build parameter markers and parameters that suit
' whichever provider myDatabasetype selects (OleDb, SQL Server or MySQL), so one query text serves
' all three. ShowStcode works through form-level fields (myConn, myCmd, mySqldr, mShowSN,
' mShowFIFO, mChkLoop), and its Finally block resets mChkLoop and KeyPreview. For serial or
' lot-tracked items it opens the matching window after the row is filled.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors
Imports VB = Microsoft.VisualBasic
Partial Public Class Frm_sale

    Private Function SeekParamMark(ByVal ParamName As String) As String
        If myDatabasetype = 0 Then Return "?"
        Return ParamName
    End Function

    ''' <summary>
    ''' Creates the parameter through the command's own CreateParameter, so it has the right
    ''' provider type for any of the three command classes. Cmd is declared as Object, so these
    ''' calls are resolved at run time.
    ''' </summary>
    Private Sub AddSeekParam(ByVal Cmd As Object, ByVal ParamName As String, ByVal ParamValue As Object)
        Dim Prm As Object = Cmd.CreateParameter()
        Prm.ParameterName = ParamName
        Prm.Value = ParamValue
        Cmd.Parameters.Add(Prm)
    End Sub

    ''' <summary>
    ''' SeekCode is the code typed or scanned on the focused row. mQuanstock is the quantity for the
    ''' row, and it is replaced by a derived weight when SeekCode is a scale barcode.
    ''' </summary>
    Private Sub ShowStcode(ByVal SeekCode As String, ByVal mQuanstock As Decimal)
        mShowSN = False
        mShowFIFO = False
        Dim mSeek, mCosttype, mSaleacc, mStminus As String
        Dim iStitem As Integer
        Dim mSQL As String = ""
        mChkLoop = False

        ' A new connection and command of the configured provider are created on every call. The
        ' second Select below replaces myConn again, and that second connection is the one opened
        ' and attached to myCmd.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        ' mDigitalChk records whether this lookup came from a scale barcode. It controls both the
        ' quantity recalculation and whether the duplicate-line question is skipped.
        mDigitalChk = False
        Dim AmtDig1 As Decimal


        'Digital Scale Code แผนกชั่งของสดลูกค้าจะชั่งเอง
        If Trim(myDigitalscale).Length > 0 Then
            ' A scale barcode is exactly 13 characters and starts with the two-character
            ' myDigitalscale prefix. Example with myDigitalstcode = 5 and myDigitalprice = 5:
            ' "2012345001505" gives stock code "12345" (positions 3-7), whole price "001"
            ' (positions 8-10) and decimals "50" (positions 11-12), so AmtDig1 = 1.50. The last
            ' character is not read.
            If myDigitalscale = Mid(SeekCode, 1, 2) AndAlso Trim(SeekCode).Length = 13 Then
                Dim mStdigital, mPricedigit1, mPricedigit2 As String
                Try
                    mStdigital = Mid(SeekCode, 3, myDigitalstcode)
                    mPricedigit1 = Mid(SeekCode, myDigitalstcode + 3, myDigitalprice - 2)
                    mPricedigit2 = Mid(SeekCode, myDigitalstcode + 3 + myDigitalprice - 2, 2)
                    ' The joined string is converted to Decimal implicitly. A non-numeric slice
                    ' throws here and falls to the Catch.
                    AmtDig1 = mPricedigit1 & "." & mPricedigit2

                    ' The whole barcode is replaced by the embedded stock code so that the lookup
                    ' below matches the item's own Stcode.
                    SeekCode = mStdigital
                    mDigitalChk = True
                Catch
                    ' An unparsable scale barcode is searched as "NO-STCODE" instead, and the row
                    ' is not treated as scale-priced.
                    SeekCode = "NO-STCODE"
                    mDigitalChk = False
                End Try
            End If
        End If

        ' The connection is closed first if open, because ConnectionString cannot be changed on an
        ' open connection.
        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Matches either the stock code or the item barcode. Ordering by Stitem means the row
            ' read first has the lowest Stitem when several rows share the code.
            mSQL = "Select * From View_stcode where Stcode =" & SeekParamMark("@Seek1") & " Or Barcodeitem = " & SeekParamMark("@Seek2") & " Order By Stitem"

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Parameters.Clear()
                AddSeekParam(myCmd, "@Seek1", SeekCode)
                AddSeekParam(myCmd, "@Seek2", SeekCode)
                ' The parameter values are bound when the reader is created. Clearing them
                ' afterwards leaves the shared command empty for the next query.
                mySqldr = .ExecuteReader()
                .Parameters.Clear()
            End With
            ' Only the first row is used. HasRows then chooses between filling the row and
            ' clearing it.
            mySqldr.Read()

            mSeek = ""
            mCosttype = ""
            mStminus = ""
            Dim mQuanstockSt As Decimal = 0.0
            iStitem = 0

            If mySqldr.HasRows = True Then

                mSeek = mySqldr.Item("Stcode")
                iStitem = mySqldr.Item("Stitem")

                GridView.SetFocusedRowCellValue(GridView.Columns("Stcode"), mySqldr.Item("Stcode"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Stdes"), mySqldr.Item("Stdes"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Stgroupcode"), mySqldr.Item("Stgroupcode"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Stitem"), mySqldr.Item("Stitem"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), mySqldr.Item("Usecount"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Stcut"), mySqldr.Item("Stcut"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Vatcalc"), mySqldr.Item("Vatcalc"))



                ' For SNtype "Y" and "F" the location is left blank. For "N" the form's
                ' myLocationcode is used when set, otherwise the item's Locationmain.
                If mySqldr.Item("SNtype") = "Y" Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Locationcode"), "")
                End If
                If mySqldr.Item("SNtype") = "F" Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Locationcode"), "")
                End If
                If mySqldr.Item("SNtype") = "N" Then
                    If Trim(myLocationcode).Length = 0 Then
                        GridView.SetFocusedRowCellValue(GridView.Columns("Locationcode"), mySqldr.Item("Locationmain"))
                    Else
                        GridView.SetFocusedRowCellValue(GridView.Columns("Locationcode"), myLocationcode)
                    End If
                End If

                GridView.SetFocusedRowCellValue(GridView.Columns("Cuttype"), mySqldr.Item("Cuttype"))
                mCosttype = mySqldr.Item("Costtype")
                GridView.SetFocusedRowCellValue(GridView.Columns("Costtype"), mCosttype)
                mStminus = mySqldr.Item("Stminus")
                GridView.SetFocusedRowCellValue(GridView.Columns("Stminus"), mStminus)
                GridView.SetFocusedRowCellValue(GridView.Columns("SNtype"), mySqldr.Item("SNtype"))

                ' These flags decide which window opens at the end of the method. SNshow keeps the
                ' same choice on the row: "Y", "F" or blank.
                If mySqldr.Item("SNtype") = "Y" Then mShowSN = True : mShowFIFO = False : GridView.SetFocusedRowCellValue(GridView.Columns("SNshow"), "Y")
                If mySqldr.Item("SNtype") = "F" Then mShowSN = False : mShowFIFO = True : GridView.SetFocusedRowCellValue(GridView.Columns("SNshow"), "F")
                If mySqldr.Item("SNtype") = "N" Then mShowSN = False : mShowFIFO = False : GridView.SetFocusedRowCellValue(GridView.Columns("SNshow"), "")

                mSaleacc = ""

                ' myLinkaccount "1" uses the single account mySaleacc for every item. "2" or "3"
                ' take the item's own Saleacc. Any other value leaves the account blank.
                If myLinkaccount = "1" Then mSaleacc = mySaleacc
                If myLinkaccount = "2" Or myLinkaccount = "3" Then mSaleacc = mySqldr.Item("Saleacc")

                GridView.SetFocusedRowCellValue(GridView.Columns("Saleacc"), mSaleacc)

                Dim mNormalPrice, mPromotionprice As Decimal

                ' Price-level indexes 0 to 4 map to PriceA through PriceE. Index 5 is handled
                ' below from the customer's last sale. Any other index leaves Price unset and
                ' mNormalPrice at 0.
                If ComboArpricetype.SelectedIndex = 0 Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Price"), mySqldr.Item("PriceA"))
                    mNormalPrice = mySqldr.Item("PriceA")
                ElseIf ComboArpricetype.SelectedIndex = 1 Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Price"), mySqldr.Item("PriceB"))
                    mNormalPrice = mySqldr.Item("PriceB")
                ElseIf ComboArpricetype.SelectedIndex = 2 Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Price"), mySqldr.Item("PriceC"))
                    mNormalPrice = mySqldr.Item("PriceC")
                ElseIf ComboArpricetype.SelectedIndex = 3 Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Price"), mySqldr.Item("PriceD"))
                    mNormalPrice = mySqldr.Item("PriceD")
                ElseIf ComboArpricetype.SelectedIndex = 4 Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Price"), mySqldr.Item("PriceE"))
                    mNormalPrice = mySqldr.Item("PriceE")
                End If

                GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), mQuanstock)

                ' Stquan is the quantity multiplied by the item's Stcut, e.g. 3 × 12 = 36. mSumcut
                ' keeps Stcut for the scale recalculation after the reader is closed.
                GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), mQuanstock * mySqldr.Item("Stcut"))
                Dim mSumcut As Decimal = mySqldr.Item("Stcut")
                Dim mSumprice, mSumCost As Decimal
                mSumCost = 0.0
                ' This is computed from the entered quantity; a scale barcode recomputes it
                ' below from the weighed quantity.
                mSumCost = mySqldr.Item("Stcut") * mQuanstock
                ' PriceA is the fallback for price level 5 when no customer is entered or no
                ' earlier sale is found. The reader is closed before the next query runs on the
                ' same connection.
                mSumprice = mySqldr.Item("PriceA")
                mySqldr.Close()

                ' Price level 5 takes the price from the most recent sale of this item and Stitem
                ' to the customer in TxtArcode, newest first by Days then Times.
                If ComboArpricetype.SelectedIndex = 5 Then
                    Dim mArcode As String
                    mArcode = TxtArcode.Text
                    If Trim(mArcode).Length > 0 Then
                        mSQL = "Select * From View_sale  Where Arcode =" & SeekParamMark("@Arcode") & " And Stcode=" & SeekParamMark("@Stcode") & " And Stitem = " & iStitem & " Order By Days DESC,Times DESC"
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mSQL
                            .Connection = myConn
                            .Parameters.Clear()
                            AddSeekParam(myCmd, "@Arcode", mArcode)
                            AddSeekParam(myCmd, "@Stcode", mSeek)
                            mySqldr = .ExecuteReader()
                            .Parameters.Clear()
                        End With
                        mySqldr.Read()
                        If mySqldr.HasRows = True Then
                            mSumprice = mySqldr.Item("Price")
                        End If
                        mySqldr.close()
                    End If
                    GridView.SetFocusedRowCellValue(GridView.Columns("Price"), mSumprice)
                    mNormalPrice = mSumprice
                End If


                ' For a scale barcode the quantity is the encoded total divided by the unit price,
                ' formatted to two decimals. Example: 1.00 / 0.30 = 3.333… gives 3.33, and 3.33 ×
                ' 0.30 - 1.00 = -0.001 goes to Reduceitemmoney. A unit price of 0 makes the
                ' division throw, which ends in the error message.
                If mDigitalChk = True Then
                    mQuanstock = AmtDig1 / mNormalPrice
                    mQuanstock = Format(mQuanstock, "#,###,###,###.##")

                    mPromotionprice = (mQuanstock * mNormalPrice) - AmtDig1
                    GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), mQuanstock)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), mQuanstock * mSumcut)
                    mSumCost = mSumcut * mQuanstock

                    GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitempercent"), 0.0)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitemmoney"), mPromotionprice)

                End If

                ' myCalcStockTotal chooses between the two stock-check and cost routine pairs.
                ' Each cost routine receives the item code, the Stcut-based quantity and the cost
                ' type.
                If myCalcStockTotal = "N" Then
                    CheckQuanInStock(1)
                    CalcCost(mSeek, mSumCost, mCosttype)
                Else
                    CheckQuanInStockTotal(1)
                    CalcCostStockTotal(mSeek, mSumCost, mCosttype)
                End If

                ' Line amount, promotion and tax are recomputed once the row's cost is set.
                CalcAmount()
                CalcPromotion(TxtPromotioncode.Text)
                CalcTax()

                ' The duplicate question is asked only for non-scale items. If the user answers
                ' No, the row is reset to the same blank defaults as the not-found branch, totals
                ' are recomputed, and the method exits before any window opens; Finally still
                ' runs.
                If mDigitalChk = False Then
                    If CheckDup2Value(mSeek, iStitem, "Stcode", "Stitem", GridView) = True Then
                        If MessageBox.Show(mDupMsg2, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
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
                            GridView.SetFocusedRowCellValue(GridView.Columns("Vatcalc"), "Y")

                            CalcAmount()
                            CalcPromotion(TxtPromotioncode.Text)
                            CalcTax()
                            GridView.Focus()
                            Me.KeyPreview = True
                            Exit Sub
                        End If
                    End If
                    Me.KeyPreview = True
                End If

                ' mChkLoop is False while Stcode is written back as the item's own code in place
                ' of the scanned barcode. It is set True again before the serial-number window
                ' opens.
                If mShowSN = True Then
                    mChkLoop = False
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stcode"), mSeek)
                    mChkLoop = True
                    ShowSNWindows()

                End If

                ' Same sequence as above, but for lot-tracked items, opening the sale-lot window.
                If mShowFIFO = True Then
                    mChkLoop = False
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stcode"), mSeek)
                    mChkLoop = True
                    ShowSalelot()

                End If

            ElseIf Trim(GridView.GetFocusedRowCellValue(GridView.Columns("Stcode"))) <> "-" Then

                ' Not found: unless the row's code is "-", every column is reset to its blank
                ' default and the totals are recomputed. A "-" row is left as typed.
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
                GridView.SetFocusedRowCellValue(GridView.Columns("Vatcalc"), "Y")

                CalcAmount()
                CalcPromotion(TxtPromotioncode.Text)
                CalcTax()
            End If

            ' Closes the reader on the paths that still hold it open. In the found branch it was
            ' already closed earlier.
            mySqldr.Close()
        Catch ex As Exception
            ' Any failure (connection, missing column, conversion or zero price) shows the
            ' message. The row may be left partly filled.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()

        Finally

            ' Runs on every exit, including Exit Sub. It restores mChkLoop and always leaves
            ' KeyPreview False, whatever was set above.
            mChkLoop = True
            Me.KeyPreview = False
            myConn.Close()
        End Try
    End Sub
End Class
