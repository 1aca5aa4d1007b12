' Fills the focused row of the receiving grid from a scanned or typed code. It first decodes a
' digital-scale barcode into a stock code and price if needed. It then queries View_stcode by
' stock code or barcode and copies the first matching item's fields into the row. Next it works
' out stock quantity and cost, recalculates amount and tax, and asks about repeated items. It
' opens the serial-number or lot window when needed. It keeps its state in form fields (myConn,
' myCmd, mySqldr, mShowSN, mShowFIFO, mChkLoop, mDigitalChk), which the cost, total and popup
' routines of the form also use.
Imports System.Drawing.Printing
Imports System.IO.Ports
Imports System.Management

Partial Public Class Frm_recv
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' SeekCode is the scanned stock code or barcode and mQuanstock is the quantity entered in
    ''' package units; the result is written straight into the grid's focused row, with nothing
    ''' returned.
    ''' </summary>
    Private Sub ShowStcode(ByVal SeekCode As String, ByVal mQuanstock As Decimal)
        ' These flags start cleared on every call, so a value left over from the previous item
        ' cannot open the serial or lot window for this one.
        mShowSN = False
        mShowFIFO = False
        mChkLoop = False
        Dim mStcode As String = ""
        ' Database type 0 uses OleDb, 1 uses SQL Server and 2 uses MySQL; only the command created
        ' here is kept, because the connection is created again further down.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        mDigitalChk = False
        Dim mDigitalPrice As Decimal = 0 'Price 4 Digital
        Dim mDigitalQuan As Decimal = 0 'Quan 4 Digital

        ' Scale-barcode decoding runs only when a scale prefix is configured, the first two
        ' characters match it and the trimmed code has exactly 13 characters; any other code is
        ' looked up unchanged.
        If Trim(myDigitalscale).Length > 0 Then
            If myDigitalscale = Mid(SeekCode, 1, 2) Then
                If Trim(SeekCode).Length = 13 Then
                    Try
                        Dim mStcode_Dig As String
                        Dim mPrice_IntDig As String
                        Dim mPrice_FracDig As String
                        ' Example with myDigitalstcode = 5 and myDigitalprice = 5: "2012345001259"
                        ' gives stock code Mid(3,5) = "12345", integer price Mid(8,3) = "001" and
                        ' fraction Mid(11,2) = "25", so mDigitalPrice = CDec("001.25") = 1.25.
                        mStcode_Dig = Mid(SeekCode, 3, myDigitalstcode)
                        mPrice_IntDig = Mid(SeekCode, 3 + myDigitalstcode, myDigitalprice - 2)
                        mPrice_FracDig = Mid(SeekCode, 3 + myDigitalstcode + myDigitalprice - 2, 2)
                        mDigitalPrice = CDec(mPrice_IntDig & "." & mPrice_FracDig)
                        SeekCode = mStcode_Dig
                        mDigitalChk = True
                    Catch ex As Exception
                        ' If the price text will not convert, the code becomes "NO-STCODE" so the
                        ' lookup goes ahead but takes the not-found path instead of raising an
                        ' error.
                        SeekCode = "NO-STCODE"
                        mDigitalChk = False
                    End Try
                End If
            End If
        End If


        ' This connection replaces the one created above; it is opened with myStrConn and closed
        ' again in the Finally block.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn : .Open()
            End With
            Dim mSeekParam1 As String = "@Seek1"
            Dim mSeekParam2 As String = "@Seek2"
            ' OleDb binds parameters by position with "?" placeholders, so both parameters must be
            ' added in the same order as they appear in the SQL; the other providers bind by the @
            ' names.
            If myDatabasetype = 0 Then mSeekParam1 = "?" : mSeekParam2 = "?"
            ' The same SeekCode goes into both parameters, so a row matches on either its stock
            ' code or its item barcode; sorting by Stitem makes the first row read the one with
            ' the lowest Stitem.
            mStcode = "Select * From View_stcode where Stcode =" & mSeekParam1 & " Or " & "Barcodeitem = " & mSeekParam2 & " Order by Stitem"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStcode
                .Connection = myConn
                .Parameters.Clear()
                Dim mParam1 As Object = .CreateParameter()
                mParam1.ParameterName = mSeekParam1
                mParam1.Value = SeekCode
                .Parameters.Add(mParam1)
                Dim mParam2 As Object = .CreateParameter()
                mParam2.ParameterName = mSeekParam2
                mParam2.Value = SeekCode
                .Parameters.Add(mParam2)
                mySqldr = .ExecuteReader
            End With
            ' Read is called without checking its result; the branch below relies on HasRows,
            ' which tells whether the query returned any row at all.
            mySqldr.Read()

            Dim mStcodeFind As String = ""
            Dim mCostType As String = ""
            Dim mStitem As Integer = 0 'mStitem to seek cost
            If mySqldr.HasRows = True Then
                mChkLoop = False
                mStcodeFind = mySqldr.Item("Stcode")
                mStitem = mySqldr.Item("Stitem") 'Stitem to seek Cost
                GridView.SetFocusedRowCellValue(GridView.Columns("Stcode"), mySqldr.Item("Stcode"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Stdes"), mySqldr.Item("Stdes"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Stgroupcode"), mySqldr.Item("Stgroupcode"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Stitem"), mySqldr.Item("Stitem"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), mySqldr.Item("Usecount"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Stcut"), mySqldr.Item("Stcut"))

                ' When myLinkaccount is "1" the form-wide purchase account is used; when it is "2"
                ' or "3" the item's own Buyacc is used; any other value leaves the account empty.
                Dim mBuyacc As String = ""
                If myLinkaccount = "1" Then mBuyacc = myBuyacc

                If myLinkaccount = "2" Or myLinkaccount = "3" Then mBuyacc = mySqldr.Item("Buyacc")

                GridView.SetFocusedRowCellValue(GridView.Columns("Buyacc"), mBuyacc)
                GridView.SetFocusedRowCellValue(GridView.Columns("Vatcalc"), mySqldr.Item("Vatcalc"))
                ' Items tracked by serial number ("Y") or by lot ("F") get an empty location; "N"
                ' items take myLocationcode when one is set, or otherwise the item's Locationmain.
                If mySqldr.Item("SNtype") = "Y" Then GridView.SetFocusedRowCellValue(GridView.Columns("Locationcode"), "")
                If mySqldr.Item("SNtype") = "F" Then GridView.SetFocusedRowCellValue(GridView.Columns("Locationcode"), "")
                If mySqldr.Item("SNtype") = "N" Then
                    If Trim(myLocationcode).Length = 0 Then
                        GridView.SetFocusedRowCellValue(GridView.Columns("Locationcode"), mySqldr.Item("Locationmain"))
                    Else
                        GridView.SetFocusedRowCellValue(GridView.Columns("Locationcode"), myLocationcode)
                    End If
                End If
                GridView.SetFocusedRowCellValue(GridView.Columns("Cuttype"), mySqldr.Item("Cuttype"))
                mCostType = mySqldr.Item("Costtype")
                GridView.SetFocusedRowCellValue(GridView.Columns("Costtype"), mCostType)

                GridView.SetFocusedRowCellValue(GridView.Columns("Stminus"), mySqldr.Item("Stminus"))

                GridView.SetFocusedRowCellValue(GridView.Columns("SNtype"), mySqldr.Item("SNtype"))

                ' SNshow mirrors SNtype and decides which popup opens after the row is filled: "Y"
                ' opens the serial-number window, "F" opens the lot window and "N" opens neither.
                If mySqldr.Item("SNtype") = "Y" Then
                    mShowSN = True : mShowFIFO = False
                    GridView.SetFocusedRowCellValue(GridView.Columns("SNshow"), "Y")
                End If
                If mySqldr.Item("SNtype") = "F" Then
                    mShowSN = False : mShowFIFO = True
                    GridView.SetFocusedRowCellValue(GridView.Columns("SNshow"), "F")
                End If


                If mySqldr.Item("SNtype") = "N" Then
                    mShowSN = False : mShowFIFO = False
                    GridView.SetFocusedRowCellValue(GridView.Columns("SNshow"), "")
                End If

                ' Stquan converts package quantity into stock units, for example Stcut 12 with a
                ' quantity of 2 gives 24; the same product is passed to the cost routine.
                GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), mQuanstock)
                GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), mySqldr.Item("Stcut") * mQuanstock)
                Dim mCutStock As Decimal = 0
                mCutStock = mySqldr.Item("Stcut") * mQuanstock
                ' The reader is closed here, before the cost, amount and tax routines run.
                mySqldr.Close()

                ' When myCalcStockTotal is "N" the cost is worked out for the package only; any
                ' other value uses the stock-total cost calculation.
                If myCalcStockTotal = "N" Then 'Cost only price in pkg
                    CalcCost(mStcodeFind, mCutStock, mCostType)
                Else 'Cost all item stock total
                    CalcCostStockTotal(mStcodeFind, mCutStock, mCostType)
                End If

                CalcAmount()
                CalcTax()
                'Check Upc repeat
                If mDigitalChk = False Then
                    If CheckDup2Value(mStcodeFind, mStitem, "Stcode", "Stitem", GridView) Then 'Upc repeat
                        ' Answering No resets the row to the same defaults as an unknown code and
                        ' recalculates the totals. Exit Sub still passes through the Finally
                        ' block, which sets KeyPreview back to False and mChkLoop to True.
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
                            GridView.SetFocusedRowCellValue(GridView.Columns("SNtype"), "")
                            GridView.SetFocusedRowCellValue(GridView.Columns("SNshow"), "")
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
                            Exit Sub
                        End If
                    End If
                End If


                ' mChkLoop is held False while Stcode is written again and set True before the
                ' popup opens; the flag is read elsewhere in the form, not in this method.
                If mShowSN = True Then
                    mChkLoop = False
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stcode"), mStcodeFind)
                    mChkLoop = True
                    Call ShowSNWindows()
                End If

                If mShowFIFO = True Then
                    mChkLoop = False
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stcode"), mStcodeFind)
                    mChkLoop = True
                    Call ShowRecvlot()
                End If


            Else
                ' When the code is not found, a row whose Stcode is "-" is left untouched; any
                ' other row is reset to defaults (Cuttype "Y", Costtype "1", Stminus "Y", Vatcalc
                ' "Y", quantities and money 0) and the totals are recalculated.
                If GridView.GetFocusedRowCellValue(GridView.Columns("Stcode")) <> "-" Then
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
                    GridView.SetFocusedRowCellValue(GridView.Columns("SNtype"), "")

                    GridView.SetFocusedRowCellValue(GridView.Columns("SNshow"), "")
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
            ' Any failure, whether opening the connection, running the query or reading a missing
            ' column, is shown to the user with mErrorMsg as a prefix, and the grid row keeps
            ' whatever was written before the error.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        Finally
            ' This runs on every exit, including the early Exit Sub: it re-arms mChkLoop, turns
            ' KeyPreview off and closes the connection.
            mChkLoop = True
            KeyPreview = False
            myConn.Close()
        End Try
    End Sub

End Class
