' Posts a finished sale from this form as a journal entry into an accounting database reached
' through OleDb, SQL Server or MySQL, chosen by myDatabasetype. LinkToAccount opens its own
' connection and transaction and takes the next entry number. It then stages debit and credit
' lines in the GJtempdetail table of mDsTemp, writes the GJtemphead header and each staged line,
' and commits only after all inserts succeed. Each account is looked up in the Acccode table
' first, and a code that is not found adds no line. AccParam appends values to the shared myCmd,
' so each statement clears myCmd.Parameters before its text is built and binds values in the order
' they appear.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.IO
Imports System.Data.OleDb
Partial Public Class Frm_sale
    Inherits Form

    Private Function AccParam(ByVal mValue As Object) As String
        ' The parameter is held as Object and used late-bound, so the same code works with
        ' whichever provider's command myCmd holds at the time.
        Dim mParam As Object = myCmd.CreateParameter()
        mParam.ParameterName = "@p" & myCmd.Parameters.Count
        mParam.Value = mValue
        myCmd.Parameters.Add(mParam)
        If myDatabasetype = 0 Then Return "?"
        Return mParam.ParameterName
    End Function

    Private Sub LinkToAccount()
        Dim mStrCmd As String
        Dim da As OleDbDataReader
        Dim tr1 As OleDbTransaction
        Dim da5 As SqlDataReader
        Dim tr2 As SqlTransaction
        Dim da7 As MySqlDataReader
        Dim tr3 As MySqlTransaction
        Dim mAcccode, mAccdes, mAccgroup, mAccmaincode, mAccmaindes, mAcctype As String
        Dim mDabit, mCredit As Decimal
        Dim myAccok As Boolean
        Dim mNo, dCnt As Integer
        Dim mHeadStr As String
        Dim dsrow As DataRow
        Dim mNetsale, mAllpay, mTaxall As Decimal
        Dim myCnt, mItem, mAddItem As Integer
        Dim mItemStr As String
        Dim mTotalSale As Decimal
        Dim mTaxAmt As Decimal
        ' myLinkaccount "0" turns posting off. "1" credits the sale to the single account
        ' mySaleacc, and any other value credits each grid row to that row's Saleacc account, as
        ' chosen further down.
        If myLinkaccount = "0" Or myAccStrConn = "N" Then Exit Sub
        '///////Add Head record to head file//////
        SetDsTemp()
        ' A new connection and command of the matching provider replace the shared myAccConn and
        ' myCmd on each call. A type other than 0, 1 or 2 leaves both as they were.
        Select Case myDatabasetype
            Case 0
                myAccConn = New System.Data.OleDb.OleDbConnection
                myCmd = New System.Data.OleDb.OleDbCommand
            Case 1
                myAccConn = New System.Data.SqlClient.SqlConnection
                myCmd = New System.Data.SqlClient.SqlCommand
            Case 2

                myAccConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        mStrCmd = ""
        Try

            With myAccConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myAccStrConn
                .Open()
            End With
            ' Every command below sets Transaction to myTr, which SqlClient requires for commands
            ' on a connection with a pending local transaction; the ID read and all inserts then
            ' commit or roll back together.
            myTr = myAccConn.BeginTransaction(IsolationLevel.ReadCommitted)

            '===================Insert Head table=========================
            mNo = 0
            ' The new entry number is Max(ID) + 1. It is read inside the transaction that then
            ' inserts it, under a lock held until commit, so another terminal's posting waits for
            ' it. An empty table, or a NULL maximum, gives entry 1.
            mStrCmd = "Select Max(ID) As mMax From GJtemphead "
            ' SQL Server takes the hint as a table hint after the table name, and MySQL takes FOR
            ' UPDATE at the end of the statement. The OleDb case appends nothing.
            If myDatabasetype = 1 Then mStrCmd = mStrCmd & "With (Updlock, Holdlock) "
            If myDatabasetype = 2 Then mStrCmd = mStrCmd & "For Update "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStrCmd
                .Connection = myAccConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            With mySqldr
                ' Max returns a single row even on an empty table, so one Read positions on it.
                .Read()
                If .HasRows = True Then
                    If Not IsDBNull(.Item("mMax")) Then
                        mNo = CInt((.Item("mMax")))
                    End If

                End If

                ' The reader must be closed before the next command runs on the same connection.
                .Close()
            End With
            mNo = mNo + 1

            ' dCnt numbers the debit lines and becomes part of each line's Item code.
            dCnt = 1
            mAcccode = ""
            mAccdes = ""
            mAccgroup = ""
            mAccmaincode = ""
            mAccmaindes = ""
            mAcctype = ""
            mDabit = 0.0
            mCredit = 0.0

            mNetsale = 0.0
            mAllpay = 0.0
            mTaxall = 0.0
            myAccok = True
            '============ Add account Debit========================
            If Mid(ComboSaletype.Text, 1, 1) = "1" Then
                ' dCnt advances for every View_cash row, including rows with a blank Acccode and
                ' rows merged into an existing line, so item numbers can skip. For example, rows
                ' blank, A, B give items 1002 and 1003.
                For myCnt = 0 To myDsCash.Tables("View_cash").Rows.Count - 1
                    If Trim(myDsCash.Tables("View_cash").Rows(myCnt).Item("Acccode")).Length > 0 Then
                        mAcccode = myDsCash.Tables("View_cash").Rows(myCnt).Item("Acccode")
                        myCmd.Parameters.Clear()
                        mStrCmd = "Select * From  Acccode Where Acccode = " & AccParam(mAcccode) & " "

                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mStrCmd
                            .Connection = myAccConn
                            .Transaction = myTr
                            mySqldr = .ExecuteReader
                        End With

                        With mySqldr
                            .Read()
                            ' A code missing from Acccode sets myAccok False, so that row adds
                            ' nothing to mAllpay or to the staged lines.
                            If .HasRows = True Then
                                ' The stored code, description, group and main-account fields
                                ' replace the local values and are copied into the staged line.
                                mAcccode = .Item("Acccode")
                                mAccdes = .Item("Accdes")
                                mAccgroup = .Item("Accgroup")
                                mAccmaincode = .Item("Accmaincode")
                                mAccmaindes = .Item("Accmaindes")
                                mAcctype = "D"
                                ' Cashmoney becomes the debit and is also added to mAllpay, the
                                ' header's Totaldabit.
                                mDabit = myDsCash.Tables("View_cash").Rows(myCnt).Item("Cashmoney")
                                mAllpay = mAllpay + mDabit
                                mCredit = 0.0
                                myAccok = True
                            Else
                                myAccok = False

                            End If

                            .Close()
                        End With
                        If myAccok = True Then
                            Dim myCntCr As Integer
                            Dim myAccCrfound As Boolean
                            Dim myAccCrdabit As Decimal
                            myCntCr = 0
                            myAccCrfound = False
                            myAccCrdabit = 0.0
                            ' Rows for the same account collapse into one line. The search runs
                            ' over all staged rows, debit or credit, and adds the amount to each
                            ' row with that code. For example, 500 then 300 to one code leave a
                            ' single line with Dabit 800.
                            For myCntCr = 0 To mDsTemp.Tables("GJtempdetail").Rows.Count - 1
                                If mAcccode = mDsTemp.Tables("GJtempdetail").Rows(myCntCr).Item("Acccode") Then
                                    myAccCrdabit = mDsTemp.Tables("GJtempdetail").Rows(myCntCr).Item("Dabit")
                                    myAccCrfound = True
                                    mDsTemp.Tables("GJtempdetail").Rows(myCntCr).Item("Dabit") = myAccCrdabit + mDabit
                                End If
                            Next

                            If myAccCrfound = False Then

                                dsrow = mDsTemp.Tables("GJtempdetail").NewRow
                                dsrow.Item("ID") = mNo
                                mItemStr = ""
                                ' Item is 1 followed by dCnt padded to three digits. dCnt 3 gives
                                ' "1003", 12 gives "1012" and 123 gives "1123"; from 1000 the code
                                ' grows a digit, for example "11000".
                                If dCnt < 10 Then
                                    mItemStr = "100" & dCnt
                                ElseIf dCnt >= 10 And dCnt < 100 Then
                                    mItemStr = "10" & dCnt
                                Else
                                    mItemStr = "1" & dCnt
                                End If
                                dsrow.Item("Item") = CInt(mItemStr)
                                dsrow.Item("Acccode") = mAcccode
                                dsrow.Item("Accdes") = mAccdes
                                dsrow.Item("Accgroup") = mAccgroup
                                dsrow.Item("Accmaincode") = mAccmaincode
                                dsrow.Item("Accmaindes") = mAccmaindes
                                dsrow.Item("Acctype") = mAcctype
                                dsrow.Item("Comments") = ""
                                dsrow.Item("Dabit") = mDabit
                                dsrow.Item("Credit") = mCredit

                                mDsTemp.Tables("GJtempdetail").Rows.Add(dsrow)

                            End If
                        End If
                    End If
                    dCnt = dCnt + 1
                Next


            ElseIf Mid(ComboSaletype.Text, 1, 1) = "2" Then
                ' myFormParameterStrD is read once and cleared here, so the account code passed in
                ' from elsewhere on the form serves a single posting.
                mAcccode = myFormParameterStrD
                myFormParameterStrD = ""
                myCmd.Parameters.Clear()
                mStrCmd = "Select * From  Acccode Where Acccode = " & AccParam(mAcccode) & " "


                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mStrCmd
                    .Connection = myAccConn
                    .Transaction = myTr
                    mySqldr = .ExecuteReader
                End With

                With mySqldr
                    .Read()
                    If .HasRows = True Then
                        mAcccode = .Item("Acccode")
                        mAccdes = .Item("Accdes")
                        mAccgroup = .Item("Accgroup")
                        mAccmaincode = .Item("Accmaincode")
                        mAccmaindes = .Item("Accmaindes")
                        mAcctype = "D"
                        ' The whole TxtTotalall becomes one debit line, added without checking for
                        ' an existing line of that account.
                        mDabit = TxtTotalall.Value
                        mAllpay = mAllpay + mDabit
                        mCredit = 0.0
                        myAccok = True
                    Else
                        myAccok = False

                    End If

                    .Close()
                End With
                If myAccok = True Then

                    dsrow = mDsTemp.Tables("GJtempdetail").NewRow
                    dsrow.Item("ID") = mNo
                    mItemStr = ""
                    If dCnt < 10 Then
                        mItemStr = "100" & dCnt
                    ElseIf dCnt >= 10 And dCnt < 100 Then
                        mItemStr = "10" & dCnt
                    Else
                        mItemStr = "1" & dCnt
                    End If
                    dsrow.Item("Item") = CInt(mItemStr)
                    dsrow.Item("Acccode") = mAcccode
                    dsrow.Item("Accdes") = mAccdes
                    dsrow.Item("Accgroup") = mAccgroup
                    dsrow.Item("Accmaincode") = mAccmaincode
                    dsrow.Item("Accmaindes") = mAccmaindes
                    dsrow.Item("Acctype") = mAcctype
                    dsrow.Item("Comments") = ""
                    dsrow.Item("Dabit") = mDabit
                    dsrow.Item("Credit") = mCredit

                    mDsTemp.Tables("GJtempdetail").Rows.Add(dsrow)

                End If
                ' dCnt moves on, so a discount line that follows gets item 1002.
                dCnt = dCnt + 1

            Else
                Exit Sub
            End If

            ' A discount above zero adds one more debit line on mySalediscountacc, numbered with
            ' the current dCnt. Its amount joins mAllpay, so the header's debit total includes it.
            If TxtTotalreducemoney.Value > 0 Then
                '============ Add account Reduce if have========================
                myCmd.Parameters.Clear()
                mStrCmd = "Select * From  Acccode Where Acccode = " & AccParam(mySalediscountacc) & " "


                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mStrCmd
                    .Connection = myAccConn
                    .Transaction = myTr
                    mySqldr = .ExecuteReader
                End With

                With mySqldr
                    .Read()
                    If .HasRows = True Then
                        mAcccode = .Item("Acccode")
                        mAccdes = .Item("Accdes")
                        mAccgroup = .Item("Accgroup")
                        mAccmaincode = .Item("Accmaincode")
                        mAccmaindes = .Item("Accmaindes")
                        mAcctype = "D"
                        mDabit = TxtTotalreducemoney.Value
                        mAllpay = mAllpay + mDabit
                        mCredit = 0.0
                        myAccok = True
                    Else
                        myAccok = False

                    End If

                    .Close()
                End With


                If myAccok = True Then
                    dsrow = mDsTemp.Tables("GJtempdetail").NewRow
                    dsrow.Item("ID") = mNo
                    mItemStr = ""
                    If dCnt < 10 Then
                        mItemStr = "100" & dCnt
                    ElseIf dCnt >= 10 And dCnt < 100 Then
                        mItemStr = "10" & dCnt
                    Else
                        mItemStr = "1" & dCnt
                    End If
                    dsrow.Item("Item") = CInt(mItemStr)
                    dsrow.Item("Acccode") = mAcccode
                    dsrow.Item("Accdes") = mAccdes
                    dsrow.Item("Accgroup") = mAccgroup
                    dsrow.Item("Accmaincode") = mAccmaincode
                    dsrow.Item("Accmaindes") = mAccmaindes
                    dsrow.Item("Acctype") = mAcctype
                    dsrow.Item("Comments") = ""
                    dsrow.Item("Dabit") = mDabit
                    dsrow.Item("Credit") = mCredit

                    mDsTemp.Tables("GJtempdetail").Rows.Add(dsrow)
                End If

            End If
            ' On the single-account path the credit total comes from the form totals, not from the
            ' grid.
            If myLinkaccount = "1" Then
                mTotalSale = 0.0
                ' Tax types 1 and 2 both credit TxtTotaltrade plus the discount, and any other tax
                ' type credits TxtTotalall plus the discount. For example, trade 1000 and discount
                ' 50 give a credit of 1050, matching the discount debited above.
                If Mid(ComboTaxtype.Text, 1, 1) = "1" Then
                    mTotalSale = TxtTotaltrade.Value + TxtTotalreducemoney.Value
                ElseIf Mid(ComboTaxtype.Text, 1, 1) = "2" Then
                    mTotalSale = TxtTotaltrade.Value + TxtTotalreducemoney.Value
                Else
                    mTotalSale = TxtTotalall.Value + TxtTotalreducemoney.Value
                End If
                ' dCnt restarts at 1, so credit items begin at 2001.
                dCnt = 1
                '============ Add account Trade=======================
                myCmd.Parameters.Clear()
                mStrCmd = "Select * From  Acccode Where Acccode = " & AccParam(mySaleacc) & " "


                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mStrCmd
                    .Connection = myAccConn
                    .Transaction = myTr
                    mySqldr = .ExecuteReader
                End With

                With mySqldr
                    .Read()
                    If .HasRows = True Then
                        myAccok = True
                        mAcccode = .Item("Acccode")
                        mAccdes = .Item("Accdes")
                        mAccgroup = .Item("Accgroup")
                        mAccmaincode = .Item("Accmaincode")
                        mAccmaindes = .Item("Accmaindes")
                        mAcctype = "C"
                        mDabit = 0.0
                    Else
                        myAccok = False
                    End If

                    .Close()
                End With


                ' The single sales line is item 2001 and carries mTotalSale as its credit.
                If myAccok = True Then


                    dsrow = mDsTemp.Tables("GJtempdetail").NewRow
                    dsrow.Item("ID") = mNo
                    mItemStr = ""
                    If dCnt < 10 Then
                        mItemStr = "200" & dCnt
                    ElseIf dCnt >= 10 And dCnt < 100 Then
                        mItemStr = "20" & dCnt
                    Else
                        mItemStr = "2" & dCnt
                    End If
                    dsrow.Item("Item") = CInt(mItemStr)
                    dsrow.Item("Acccode") = mAcccode
                    dsrow.Item("Accdes") = mAccdes
                    dsrow.Item("Accgroup") = mAccgroup
                    dsrow.Item("Accmaincode") = mAccmaincode
                    dsrow.Item("Accmaindes") = mAccmaindes
                    dsrow.Item("Acctype") = mAcctype
                    dsrow.Item("Comments") = ""
                    dsrow.Item("Dabit") = mDabit
                    dsrow.Item("Credit") = mTotalSale

                    mDsTemp.Tables("GJtempdetail").Rows.Add(dsrow)
                End If
                ' mNetsale, the header's Totalcredit, is increased outside the found check, so it
                ' counts mTotalSale whether or not mySaleacc exists.
                mNetsale = mNetsale + mTotalSale
            Else
                dCnt = 1
                ' Values are read through GetFocusedRowCellValue, so the loop walks the grid by
                ' moving its focused row. MoveFirst makes it start at the top, MoveNext runs for
                ' every row, and the grid's focus ends up moved as a side effect.
                GridView.MoveFirst()
                For mItem = 0 To GridView.RowCount - 1

                    ' Only rows with a Saleacc advance dCnt here, so blank rows leave no gap in
                    ' the 2xxx item numbers, unlike the View_cash loop.
                    If Trim(GridView.GetFocusedRowCellValue("Saleacc")).Length > 0 Then
                        mAcccode = GridView.GetFocusedRowCellValue("Saleacc")
                        myCmd.Parameters.Clear()
                        mStrCmd = "Select * From  Acccode Where Acccode = " & AccParam(mAcccode) & " "


                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mStrCmd
                            .Connection = myAccConn
                            .Transaction = myTr
                            mySqldr = .ExecuteReader
                        End With

                        With mySqldr
                            .Read()
                            If .HasRows = True Then
                                myAccok = True
                                mAcccode = .Item("Acccode")
                                mAccdes = .Item("Accdes")
                                mAccgroup = .Item("Accgroup")
                                mAccmaincode = .Item("Accmaincode")
                                mAccmaindes = .Item("Accmaindes")
                                mAcctype = "C"
                                mDabit = 0.0
                                mCredit = GridView.GetFocusedRowCellValue("Amount")
                                mTaxAmt = 0.0

                                If Mid(ComboTaxtype.Text, 1, 1) = "1" Then
                                    ' With tax type 1 each Amount is split: the tax is Amount ×
                                    ' rate ÷ (100 + rate) and the credit keeps the rest. For
                                    ' example, Amount 107 at myTaxrate 7 gives tax 749 / 107 = 7
                                    ' and a credit of 100.
                                    mTaxAmt = (GridView.GetFocusedRowCellValue("Amount") * myTaxrate) / (100 + myTaxrate)
                                    ' The "0.##" format rounds each step to two decimals, so the
                                    ' net and tax parts are rounded per row.
                                    mTaxall = Format(mTaxall + mTaxAmt, "0.##")
                                    mCredit = Format(mCredit - mTaxAmt, "0.##")

                                End If

                                ' Only the net part is added to mNetsale here; the tax reaches
                                ' mNetsale through the tax line below.
                                mNetsale = mNetsale + mCredit
                            Else
                                myAccok = False

                            End If

                            .Close()
                        End With
                        If myAccok = True Then
                            Dim myCntCr As Integer
                            Dim myAccCrfound As Boolean
                            Dim myAccCrcredit As Decimal
                            myCntCr = 0
                            myAccCrfound = False
                            myAccCrcredit = 0.0
                            ' Grid rows that share a sales account are summed into one credit
                            ' line. For example, rows crediting 100 and 50 to the same code leave
                            ' one line of 150, though dCnt still advances for both.
                            For myCntCr = 0 To mDsTemp.Tables("GJtempdetail").Rows.Count - 1
                                If mAcccode = mDsTemp.Tables("GJtempdetail").Rows(myCntCr).Item("Acccode") Then
                                    myAccCrcredit = mDsTemp.Tables("GJtempdetail").Rows(myCntCr).Item("Credit")
                                    myAccCrfound = True
                                    mDsTemp.Tables("GJtempdetail").Rows(myCntCr).Item("Credit") = myAccCrcredit + mCredit
                                End If
                            Next

                            If myAccCrfound = False Then

                                dsrow = mDsTemp.Tables("GJtempdetail").NewRow
                                dsrow.Item("ID") = mNo
                                mItemStr = ""
                                If dCnt < 10 Then
                                    mItemStr = "200" & dCnt
                                ElseIf dCnt >= 10 And dCnt < 100 Then
                                    mItemStr = "20" & dCnt
                                Else
                                    mItemStr = "2" & dCnt
                                End If
                                dsrow.Item("Item") = CInt(mItemStr)
                                dsrow.Item("Acccode") = mAcccode
                                dsrow.Item("Accdes") = mAccdes
                                dsrow.Item("Accgroup") = mAccgroup
                                dsrow.Item("Accmaincode") = mAccmaincode
                                dsrow.Item("Accmaindes") = mAccmaindes
                                dsrow.Item("Acctype") = mAcctype
                                dsrow.Item("Comments") = ""
                                dsrow.Item("Dabit") = mDabit
                                dsrow.Item("Credit") = mCredit

                                mDsTemp.Tables("GJtempdetail").Rows.Add(dsrow)

                            End If
                        End If
                        dCnt = dCnt + 1
                    End If
                    GridView.MoveNext()
                Next
            End If
            '============ End Add account detail========================

            If Mid(ComboTaxtype.Text, 1, 1) <> "3" Then
                '============ Add account Tax========================
                mTaxall = TxtTotaltax.Value

                ' Any tax type other than 3 adds a tax credit of TxtTotaltax on mySaletaxacc. dCnt
                ' is bumped first, so after the single-account path (dCnt 1) the tax line is 2002,
                ' and after two grid lines (dCnt 3) it is 2004.
                dCnt = dCnt + 1
                myCmd.Parameters.Clear()
                mStrCmd = "Select * From  Acccode Where Acccode = " & AccParam(mySaletaxacc) & " "


                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mStrCmd
                    .Connection = myAccConn
                    .Transaction = myTr
                    mySqldr = .ExecuteReader
                End With

                With mySqldr
                    .Read()
                    If .HasRows = True Then
                        myAccok = True
                        mAcccode = .Item("Acccode")
                        mAccdes = .Item("Accdes")
                        mAccgroup = .Item("Accgroup")
                        mAccmaincode = .Item("Accmaincode")
                        mAccmaindes = .Item("Accmaindes")
                        mAcctype = "C"
                        mDabit = 0.0
                    Else
                        myAccok = False

                    End If

                    .Close()
                End With
                If myAccok = True Then


                    dsrow = mDsTemp.Tables("GJtempdetail").NewRow
                    dsrow.Item("ID") = mNo
                    mItemStr = ""
                    If dCnt < 10 Then
                        mItemStr = "200" & dCnt
                    ElseIf dCnt >= 10 And dCnt < 100 Then
                        mItemStr = "20" & dCnt
                    Else
                        mItemStr = "2" & dCnt
                    End If
                    dsrow.Item("Item") = CInt(mItemStr)
                    dsrow.Item("Acccode") = mAcccode
                    dsrow.Item("Accdes") = mAccdes
                    dsrow.Item("Accgroup") = mAccgroup
                    dsrow.Item("Accmaincode") = mAccmaincode
                    dsrow.Item("Accmaindes") = mAccmaindes
                    dsrow.Item("Acctype") = mAcctype
                    dsrow.Item("Comments") = ""
                    dsrow.Item("Dabit") = mDabit
                    dsrow.Item("Credit") = mTaxall

                    mDsTemp.Tables("GJtempdetail").Rows.Add(dsrow)

                End If
                ' The tax amount is counted in mNetsale whether or not the tax account was found.
                mNetsale = mNetsale + mTaxall


            End If

            ' Description1 is mSaleMsg1 or mSaleMsg2 followed by TxtArtitle and TxtArname. Other
            ' sale types never reach this point, since they exit above.
            mHeadStr = ""
            If Mid(ComboSaletype.Text, 1, 1) = "1" Then
                mHeadStr = mSaleMsg1 & " " & TxtArtitle.Text & " " & TxtArname.Text

            End If
            If Mid(ComboSaletype.Text, 1, 1) = "2" Then
                mHeadStr = mSaleMsg2 & " " & TxtArtitle.Text & " " & TxtArname.Text

            End If

            ' Clearing the parameters restarts the header's markers at @p0, so for OleDb they line
            ' up with the values added while the text is built. ID, the two totals and the fixed
            ' flags are written into the text as literals, while typed and looked-up values go
            ' through AccParam.
            myCmd.Parameters.Clear()
            mStrCmd = "Insert Into GJtemphead (ID,Days,Times,Mapcode,Description1,Description2,Sourcedoc,Refdoc,Beginacc,Totaldabit,Totalcredit,Usercode,Postdata) "
            mStrCmd = mStrCmd & "Values (" & mNo & ","
            ' CheckDate's result is quoted straight into the text rather than passed as a
            ' parameter.
            mStrCmd = mStrCmd & "'" & CheckDate(TxtDays.DateTime) & "',"
            mStrCmd = mStrCmd & AccParam(TxtTimes.Text) & ","
            mStrCmd = mStrCmd & "'" & "" & "',"
            mStrCmd = mStrCmd & AccParam(mHeadStr) & ","
            mStrCmd = mStrCmd & "'" & "" & "',"
            mStrCmd = mStrCmd & AccParam(mSourcedoc) & ","
            mStrCmd = mStrCmd & AccParam(TxtDocno.Text) & ","
            mStrCmd = mStrCmd & "'" & "T" & "',"
            mStrCmd = mStrCmd & "" & mAllpay & ","
            mStrCmd = mStrCmd & "" & mNetsale & ","
            mStrCmd = mStrCmd & AccParam(myUserCode) & ","
            mStrCmd = mStrCmd & "'" & "N" & "')"

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStrCmd
                .Connection = myAccConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            '===============Insert Detail File==========================
            myCnt = 0

            ' Each staged line becomes its own INSERT in the same transaction. Clearing the
            ' parameters each time restarts the names at @p0, so the OleDb ? markers match this
            ' statement only.
            For myCnt = 0 To mDsTemp.Tables("GJtempdetail").Rows.Count - 1
                myCmd.Parameters.Clear()
                mStrCmd = "Insert Into GJtempdetail(ID,Item,Acccode,Accdes,Accgroup,Accmaincode,Accmaindes,Acctype,Comments,Dabit,Credit)"
                mStrCmd = mStrCmd & "Values (" & mDsTemp.Tables("GJtempdetail").Rows(myCnt).Item("ID") & ","
                mStrCmd = mStrCmd & "" & mDsTemp.Tables("GJtempdetail").Rows(myCnt).Item("Item") & ","
                mStrCmd = mStrCmd & AccParam(mDsTemp.Tables("GJtempdetail").Rows(myCnt).Item("Acccode")) & ","
                mStrCmd = mStrCmd & AccParam(mDsTemp.Tables("GJtempdetail").Rows(myCnt).Item("Accdes")) & ","
                mStrCmd = mStrCmd & AccParam(mDsTemp.Tables("GJtempdetail").Rows(myCnt).Item("Accgroup")) & ","
                mStrCmd = mStrCmd & AccParam(mDsTemp.Tables("GJtempdetail").Rows(myCnt).Item("Accmaincode")) & ","
                mStrCmd = mStrCmd & AccParam(mDsTemp.Tables("GJtempdetail").Rows(myCnt).Item("Accmaindes")) & ","
                mStrCmd = mStrCmd & AccParam(mDsTemp.Tables("GJtempdetail").Rows(myCnt).Item("Acctype")) & ","
                mStrCmd = mStrCmd & "'" & "" & "',"
                mStrCmd = mStrCmd & "" & mDsTemp.Tables("GJtempdetail").Rows(myCnt).Item("Dabit") & ","
                mStrCmd = mStrCmd & "" & mDsTemp.Tables("GJtempdetail").Rows(myCnt).Item("Credit") & ")"

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mStrCmd
                    .Connection = myAccConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With

            Next
            ' The commit comes only after the header and every detail line are inserted, so a
            ' failure on any of them leaves none committed.
            myTr.Commit()
            myAccConn.Close()
        Catch ex As Exception
            ' A failed Rollback, for instance when the connection dropped or no transaction was
            ' begun, is swallowed so that the Finally block still closes the connection.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' Closing here also covers the Exit Sub path for an unknown sale type, where no commit
            ' was made.
            myAccConn.Close()
        End Try

    End Sub
End Class
