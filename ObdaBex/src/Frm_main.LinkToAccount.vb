' Posts one finished sale into the accounting database as a pending journal voucher: a GJtemphead
' header plus its GJtempdetail lines, written inside one transaction. LinkToAccount first builds
' the lines in the in-memory mDsTemp table, looking each account code up in the Acccode table. It
' then inserts the header and every buffered line, and commits. Debit lines come from the cash
' rows in mDsCash or from one account for the whole total, plus an optional discount line. Credit
' lines come from either one sales account or the grid's per-product sales accounts, plus a tax
' line. Totals are read from form labels, so those labels must be filled before the call.
Imports Winsock2007
Imports System.IO.Ports

Partial Public Class Frm_main
    Inherits System.Windows.Forms.Form

#Region " Method|Function " 

    ''' <summary>
    ''' LinkToAccount 連線至帳務
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LinkToAccount()
        ' The account strings hold the fields of the most recent Acccode row read; each lookup
        ' overwrites them before a buffered line copies them.
        Dim strSql, mAcccode, mAccdes, mAccgroup, mAccmaincode, mAccmaindes As String
        ' mAccDabit and mAccCredit are the running totals written to the header's Totaldabit and
        ' Totalcredit; mAddTotaltax ends up holding the amount of the tax credit line.
        Dim mAccDabit, mAccCredit, mAddTotaltax As Decimal

        ' Posting is skipped when linking is switched off ("0") or when the accounting connection
        ' string holds the flag "N".
        If myLinkaccount = "0" Or myAccStrConn = "N" Then : Exit Sub
        End If

        ' The buffer must be reset first, because the merge loops below search GJtempdetail by
        ' account code. Rows left from an earlier sale would absorb this sale's amounts and be
        ' inserted again.
        Call SetDsTemp() ' 清除 dsTemp 資料

        Call SetDsCash() ' 清除 dsCash 資料

        ''連線帳務 
        Select Case myDatabasetype

            ' myDatabasetype selects the provider: 0 is OleDb, 1 is SQL Server and 2 is MySQL. Any
            ' other value leaves myAccConn and myCmd holding whatever objects they already had.
            Case 0
                myAccConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myAccConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myAccConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        strSql = ""
        Try

            With myAccConn
                ' A connection string can only be replaced on a closed connection, so an open
                ' connection is closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myAccStrConn
                .Open()
            End With

            ' Every read and write below is bound to this transaction, so the reserved voucher
            ' number, the header and the detail lines commit or roll back together.
            myTr = myAccConn.BeginTransaction(IsolationLevel.ReadCommitted)

            ' ''====================================================================================
            Dim mDocno As Integer = 0

            ' ''==檢查總帳檔 單號是否有
            strSql = "Select Max(ID) As mMax From GJtemphead "
            ' SQL Server gets update locks held until commit, and MySQL gets FOR UPDATE.
            ' Concurrent postings reading the maximum ID are serialized, so they cannot compute
            ' the same next ID. OleDb (type 0) gets no hint.
            If myDatabasetype = 1 Then strSql = strSql & "With (Updlock, Holdlock) "
            If myDatabasetype = 2 Then strSql = strSql & "For Update "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql
                .Connection = myAccConn
                .Transaction = myTr
                mySqldr = .ExecuteReader()
            End With

            ' An aggregate query returns one row. On an empty table Max(ID) is NULL, so mDocno
            ' stays 0 and the first voucher gets ID 1; a current maximum of 57 gives 58.
            mySqldr.Read()

            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("mMax")) Then mDocno = CInt(mySqldr.Item("mMax"))
            End If
            mySqldr.Close()
            mDocno = mDocno + 1


            ''該文件內 項次
            Dim mItem As Integer = 1

            Dim mAcctype As String
            Dim mCashDabit, mCashCredit As Decimal
            Dim mCheck As Boolean


            mAcccode = "" : mAccdes = "" : mAccgroup = "" : mAccmaincode = "" : mAccmaindes = "" : mAcctype = ""

            mCashDabit = 0 : mCashCredit = 0 : mAccDabit = 0 : mAccCredit = 0 : mAddTotaltax = 0

            ' mCheck records whether the latest Acccode lookup found a row. A line is buffered
            ' only when it did, so an unknown account code drops that line without an error.
            mCheck = True

            ' The first character of LabelSaletype picks the debit side. "1" debits each cash
            ' payment's account, "2" debits one account for the whole total, and anything else
            ' leaves without posting.
            If Mid(LabelSaletype.Text, 1, 1) = "1" Then
                ''====新增 Dabit
                ''--如果需增加 total 再寫入 dsTemp AccTemptable

                For i As Integer = 0 To mDsCash.Tables("View_cash").Rows.Count - 1

                    ''--現金 大於 0
                    If Trim(mDsCash.Tables("View_cash").Rows(i).Item("Acccode")).Length > 0 Then

                        ''現金科目 在 AccCode 查詢 Code名稱 科目類型
                        mAcccode = CStr(mDsCash.Tables("View_cash").Rows(i).Item("Acccode"))

                        ''==資料
                        strSql = "Select * From  Acccode Where Acccode = '" & Replace(mAcccode, "'", "''") & "' "
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = strSql
                            .Connection = myAccConn
                            .Transaction = myTr
                            mySqldr = .ExecuteReader()
                        End With

                        ' Only the first matching row is read; HasRows decides whether the code
                        ' exists at all.
                        mySqldr.Read()
                        If mySqldr.HasRows = True Then
                            mAcccode = CStr(mySqldr.Item("Acccode"))
                            mAccdes = CStr(mySqldr.Item("Accdes"))
                            mAccgroup = CStr(mySqldr.Item("Accgroup"))
                            mAccmaincode = CStr(mySqldr.Item("Accmaincode"))
                            mAccmaindes = CStr(mySqldr.Item("Accmaindes"))
                            mAcctype = "D"

                            ' This payment row's Cashmoney becomes the line's debit and is also
                            ' added to the header's debit total.
                            mCashDabit = CDec(mDsCash.Tables("View_cash").Rows(i).Item("Cashmoney")) ' 借方
                            mAccDabit = mAccDabit + mCashDabit '借方 +

                            mCashCredit = 0 '貸方
                            mCheck = True
                            '======如有相同的科目 貸方 加 對應科目***不能相同
                        Else
                            mCheck = False
                        End If
                        mySqldr.Close()


                        If mCheck = True Then

                            Dim mj As Integer = 0
                            Dim mTempCheck As Boolean = False
                            Dim mTCredit As Decimal = 0

                            ' Payments on the same account are merged by adding to the existing
                            ' line's Dabit. Two rows on one account for 300 and 200 give a single
                            ' line with Dabit 500.
                            For mj = 0 To mDsTemp.Tables("GJtempdetail").Rows.Count() - 1
                                If mAcccode = mDsTemp.Tables("GJtempdetail").Rows(mj).Item("Acccode") Then
                                    ' Despite its name, mTCredit holds the matched line's current
                                    ' Dabit here.
                                    mTCredit = CDec(mDsTemp.Tables("GJtempdetail").Rows(mj).Item("Dabit"))
                                    mTempCheck = True
                                    mDsTemp.Tables("GJtempdetail").Rows(mj).Item("Dabit") = mTCredit + mCashDabit

                                End If
                            Next

                            If mTempCheck = False Then
                                Dim newRow As DataRow
                                newRow = mDsTemp.Tables("GJtempdetail").NewRow()
                                newRow.Item("ID") = mDocno
                                Dim mIDs As String = ""
                                ' A debit line number is 1 followed by mItem padded to three
                                ' digits. mItem 3 gives 1003, 12 gives 1012 and 123 gives 1123;
                                ' from 1000 upward no padding applies, so 1000 gives 11000.
                                If mItem < 10 Then
                                    mIDs = "100" & mItem
                                ElseIf mItem >= 10 And mItem < 100 Then
                                    mIDs = "10" & mItem
                                Else
                                    mIDs = "1" & mItem
                                End If

                                newRow.Item("Item") = CInt(mIDs)
                                newRow.Item("Acccode") = mAcccode
                                newRow.Item("Accdes") = mAccdes
                                newRow.Item("Accgroup") = mAccgroup
                                newRow.Item("Accmaincode") = mAccmaincode
                                newRow.Item("Accmaindes") = mAccmaindes
                                newRow.Item("Acctype") = mAcctype
                                newRow.Item("Comments") = ""

                                ' A new debit line carries the voucher ID, Acctype D and a zero
                                ' credit.
                                newRow.Item("Dabit") = CDec(mCashDabit)
                                newRow.Item("Credit") = CDec(mCashCredit)
                                mDsTemp.Tables("GJtempdetail").Rows.Add(newRow)

                            End If

                        End If
                    End If
                    ' mItem advances for every cash row, including rows with a blank account,
                    ' failed lookups and merged rows, so debit line numbers can have gaps.
                    mItem += 1

                Next

            ElseIf Mid(LabelSaletype.Text, 1, 1) = "2" Then

                ''==資料
                strSql = "Select * From  Acccode Where Acccode = '" & Replace(mArShowacccode, "'", "''") & "' "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = strSql
                    .Connection = myAccConn
                    .Transaction = myTr
                    mySqldr = .ExecuteReader()
                End With

                ' In sale type "2", the account named by mArShowacccode receives the whole
                ' LabelTotalall amount as a single debit line.
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    mAcccode = CStr(mySqldr.Item("Acccode"))
                    mAccdes = CStr(mySqldr.Item("Accdes"))
                    mAccgroup = CStr(mySqldr.Item("Accgroup"))
                    mAccmaincode = CStr(mySqldr.Item("Accmaincode"))
                    mAccmaindes = CStr(mySqldr.Item("Accmaindes"))
                    mAcctype = "D"

                    ' The label text is converted implicitly to Decimal. Non-numeric text throws,
                    ' and the Catch below then rolls the posting back.
                    mCashDabit = LabelTotalall.Text
                    mAccDabit = mAccDabit + mCashDabit '借方 +
                    mCashCredit = 0
                    mCheck = True
                Else
                    mCheck = False
                End If
                mySqldr.Close()
                If mCheck = True Then


                    Dim newRow As DataRow
                    newRow = mDsTemp.Tables("GJtempdetail").NewRow()
                    newRow.Item("ID") = mDocno
                    Dim mIDs As String = ""
                    If mItem < 10 Then
                        mIDs = "100" & mItem
                    ElseIf mItem >= 10 And mItem < 100 Then
                        mIDs = "10" & mItem
                    Else
                        mIDs = "1" & mItem
                    End If
                    newRow.Item("Item") = CInt(mIDs)
                    newRow.Item("Acccode") = mAcccode
                    newRow.Item("Accdes") = mAccdes
                    newRow.Item("Accgroup") = mAccgroup
                    newRow.Item("Accmaincode") = mAccmaincode
                    newRow.Item("Accmaindes") = mAccmaindes
                    newRow.Item("Acctype") = mAcctype
                    newRow.Item("Comments") = ""
                    newRow.Item("Dabit") = CDec(mCashDabit)
                    newRow.Item("Credit") = CDec(mCashCredit)
                    mDsTemp.Tables("GJtempdetail").Rows.Add(newRow)

                End If
                ' Advancing mItem here gives the discount line the next number.
                mItem += 1
            Else
                ' This exit happens inside the Try, so Finally closes the connection and Commit is
                ' never reached. Only the ID query has run at this point.
                Exit Sub
            End If

            ''==折讓
            If CDec(LabelTotalreducemoney.Text) > 0 Then
                '''有折讓
                strSql = "Select * From  Acccode Where Acccode = '" & Replace(mySalediscountacc, "'", "''") & "' "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = strSql
                    .Connection = myAccConn
                    .Transaction = myTr
                    mySqldr = .ExecuteReader()
                End With

                ' A discount greater than zero becomes one more debit line on mySalediscountacc
                ' for the LabelTotalreducemoney amount, and that amount is added to the debit
                ' total.
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    mAcccode = CStr(mySqldr.Item("Acccode"))
                    mAccdes = CStr(mySqldr.Item("Accdes"))
                    mAccgroup = CStr(mySqldr.Item("Accgroup"))
                    mAccmaincode = CStr(mySqldr.Item("Accmaincode"))
                    mAccmaindes = CStr(mySqldr.Item("Accmaindes"))
                    mAcctype = "D"

                    mCashDabit = CDec(LabelTotalreducemoney.Text) ' 折讓
                    mAccDabit = mAccDabit + mCashDabit '借方 +

                    mCashCredit = 0 '貸方
                    mCheck = True

                Else
                    mCheck = False
                End If
                mySqldr.Close()


                If mCheck = True Then
                    Dim newRow As DataRow
                    newRow = mDsTemp.Tables("GJtempdetail").NewRow()
                    newRow.Item("ID") = mDocno
                    Dim mIDs As String = ""
                    ' The discount line takes the current mItem without advancing it. Credit lines
                    ' restart at 1 under the 2 prefix, so its number cannot collide with theirs.
                    If mItem < 10 Then
                        mIDs = "100" & mItem
                    ElseIf mItem >= 10 And mItem < 100 Then
                        mIDs = "10" & mItem
                    Else
                        mIDs = "1" & mItem
                    End If
                    newRow.Item("Item") = CInt(mIDs)
                    newRow.Item("Acccode") = mAcccode
                    newRow.Item("Accdes") = mAccdes
                    newRow.Item("Accgroup") = mAccgroup
                    newRow.Item("Accmaincode") = mAccmaincode
                    newRow.Item("Accmaindes") = mAccmaindes
                    newRow.Item("Acctype") = mAcctype
                    newRow.Item("Comments") = ""
                    newRow.Item("Dabit") = CDec(mCashDabit)
                    newRow.Item("Credit") = CDec(mCashCredit)
                    mDsTemp.Tables("GJtempdetail").Rows.Add(newRow)
                End If

            End If

            ''==進項
            If myLinkaccount = "1" Then

                ''====臨時性
                Dim mTotalTax As Decimal = 0
                ' In linking mode "1", sales are credited as one line. Tax types "1" and "2"
                ' credit LabelTotaltrade plus the discount, and any other tax type credits
                ' LabelTotalall plus the discount.
                If Mid(LabelTaxtype.Text, 1, 1) = "1" Then
                    '===外加型
                    mTotalTax = CDec(LabelTotaltrade.Text) + CDec(LabelTotalreducemoney.Text)
                ElseIf Mid(LabelTaxtype.Text, 1, 1) = "2" Then
                    '=內扣
                    mTotalTax = CDec(LabelTotaltrade.Text) + CDec(LabelTotalreducemoney.Text)
                Else
                    mTotalTax = CDec(LabelTotalall.Text) + CDec(LabelTotalreducemoney.Text)
                End If

                ' Credit lines restart at 1 and use the 2 prefix, so the single sales line becomes
                ' Item 2001.
                mItem = 1
                strSql = "Select * From  Acccode Where Acccode = '" & Replace(mySaleacc, "'", "''") & "' "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = strSql
                    .Connection = myAccConn
                    .Transaction = myTr
                    mySqldr = .ExecuteReader()
                End With

                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    mCheck = True

                    mAcccode = CStr(mySqldr.Item("Acccode"))
                    mAccdes = CStr(mySqldr.Item("Accdes"))
                    mAccgroup = CStr(mySqldr.Item("Accgroup"))
                    mAccmaincode = CStr(mySqldr.Item("Accmaincode"))
                    mAccmaindes = CStr(mySqldr.Item("Accmaindes"))
                    mAcctype = "C"

                    mCashDabit = 0
                Else
                    mCheck = False
                End If
                mySqldr.Close()

                If mCheck = True Then
                    Dim newRow As DataRow
                    newRow = mDsTemp.Tables("GJtempdetail").NewRow()
                    newRow.Item("ID") = mDocno
                    Dim mIDs As String = ""
                    If mItem < 10 Then
                        mIDs = "200" & mItem
                    ElseIf mItem >= 10 And mItem < 100 Then
                        mIDs = "20" & mItem
                    Else
                        mIDs = "2" & mItem
                    End If
                    ' The sales line credits mTotalTax and carries a zero debit.
                    newRow.Item("Item") = CInt(mIDs)
                    newRow.Item("Acccode") = mAcccode
                    newRow.Item("Accdes") = mAccdes
                    newRow.Item("Accgroup") = mAccgroup
                    newRow.Item("Accmaincode") = mAccmaincode
                    newRow.Item("Accmaindes") = mAccmaindes
                    newRow.Item("Acctype") = mAcctype
                    newRow.Item("Comments") = ""
                    newRow.Item("Dabit") = CDec(mCashDabit)
                    newRow.Item("Credit") = CDec(mTotalTax)
                    mDsTemp.Tables("GJtempdetail").Rows.Add(newRow)

                End If

                ' This addition sits outside the mCheck branch, so the credit total includes
                ' mTotalTax even when mySaleacc is not found and no line was buffered.
                mAccCredit = mAccCredit + mTotalTax ' 貸方合計                 

            Else
                ''=====內含
                mItem = 1

                ' Other linking modes credit each grid line's Saleacc. The loop walks the grid by
                ' moving the focused row, so GetFocusedRowCellValue reads the current line.
                GridView.MoveFirst()

                ' The pass count comes from RowCount while values are read by focus. The two stay
                ' in step because MoveNext runs once per pass, including passes skipped for a
                ' blank Saleacc.
                For mi As Integer = 0 To GridView.RowCount - 1

                    ''要賣出的商品存在的話
                    If Trim(GridView.GetFocusedRowCellValue("Saleacc")).Length > 0 Then
                        '==資料
                        mAcccode = GridView.GetFocusedRowCellValue("Saleacc")
                        strSql = "Select * From  Acccode Where Acccode = '" & Replace(mAcccode, "'", "''") & "' "
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = strSql
                            .Connection = myAccConn
                            .Transaction = myTr
                            mySqldr = .ExecuteReader()
                        End With

                        mySqldr.Read()
                        If mySqldr.HasRows = True Then
                            mCheck = True

                            mAcccode = CStr(mySqldr.Item("Acccode"))
                            mAccdes = CStr(mySqldr.Item("Accdes"))
                            mAccgroup = CStr(mySqldr.Item("Accgroup"))
                            mAccmaincode = CStr(mySqldr.Item("Accmaincode"))
                            mAccmaindes = CStr(mySqldr.Item("Accmaindes"))
                            mAcctype = "C"

                            mCashDabit = 0
                            ' For tax type "1", Amount is treated as including tax, and the share
                            ' Amount × rate / (100 + rate) is removed. An Amount of 105 at rate 5
                            ' gives tax 5 and a credit of 100.
                            mCashCredit = GridView.GetFocusedRowCellValue("Amount")  ' 貸方 現金相對科目
                            Dim mAnothertax As Decimal = 0


                            If Mid(LabelTaxtype.Text, 1, 1) = "1" Then
                                '===外加型
                                mAnothertax = CDec(GridView.GetFocusedRowCellValue("Amount") * myTaxrate / (100 + myTaxrate))
                                ' Format rounds to at most two decimals and returns a string,
                                ' which is converted back to Decimal on assignment.
                                mAddTotaltax = Format(mAddTotaltax + mAnothertax, "0.##")
                                mCashCredit = Format(mCashCredit - mAnothertax, "0.##")
                            End If

                            ' On this path only lines whose account was found add to the credit
                            ' total.
                            mAccCredit = mAccCredit + mCashCredit

                        Else
                            mCheck = False
                        End If
                        mySqldr.Close()

                        If mCheck = True Then

                            Dim mj As Integer = 0
                            Dim mTempCheck As Boolean = False
                            Dim mTCredit As Decimal = 0

                            ' Lines on the same account are merged into one Credit amount. The
                            ' search covers every buffered row, debit lines included, so a sales
                            ' account that also appears as a debit gets its credit added to that
                            ' debit line.
                            For mj = 0 To mDsTemp.Tables("GJtempdetail").Rows.Count() - 1
                                If mAcccode = mDsTemp.Tables("GJtempdetail").Rows(mj).Item("Acccode") Then

                                    mTCredit = CDec(mDsTemp.Tables("GJtempdetail").Rows(mj).Item("Credit"))
                                    mTempCheck = True
                                    mDsTemp.Tables("GJtempdetail").Rows(mj).Item("Credit") = mTCredit + mCashCredit

                                End If
                            Next

                            If mTempCheck = False Then

                                Dim newRow As DataRow
                                newRow = mDsTemp.Tables("GJtempdetail").NewRow()
                                newRow.Item("ID") = mDocno
                                Dim mIDs As String = ""
                                If mItem < 10 Then
                                    mIDs = "200" & mItem
                                ElseIf mItem >= 10 And mItem < 100 Then
                                    mIDs = "20" & mItem
                                Else
                                    mIDs = "2" & mItem
                                End If
                                newRow.Item("Item") = CInt(mIDs)
                                newRow.Item("Acccode") = mAcccode
                                newRow.Item("Accdes") = mAccdes
                                newRow.Item("Accgroup") = mAccgroup
                                newRow.Item("Accmaincode") = mAccmaincode
                                newRow.Item("Accmaindes") = mAccmaindes
                                newRow.Item("Acctype") = mAcctype
                                newRow.Item("Comments") = ""
                                newRow.Item("Dabit") = CDec(mCashDabit)
                                newRow.Item("Credit") = CDec(mCashCredit)
                                mDsTemp.Tables("GJtempdetail").Rows.Add(newRow)

                            End If
                        End If

                        ' mItem advances only for grid lines that have a Saleacc, whether they
                        ' were merged or added.
                        mItem += 1
                    End If
                    GridView.MoveNext()

                Next


            End If


            ''====營業稅 不等於無      
            If Mid(LabelTaxtype.Text, 1, 1) <> "3" Then

                ' The tax line always takes LabelTotaltax, replacing anything the grid loop
                ' accumulated in mAddTotaltax. Tax type "3" posts no tax line.
                mAddTotaltax = CDec(LabelTotaltax.Text)

                ' The tax line skips one number after the sales lines; in linking mode "1" it
                ' becomes Item 2002.
                mItem += 1
                strSql = "Select * From  Acccode Where Acccode = '" & Replace(mySaletaxacc, "'", "''") & "' "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = strSql
                    .Connection = myAccConn
                    .Transaction = myTr
                    mySqldr = .ExecuteReader()
                End With

                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    mCheck = True

                    mAcccode = CStr(mySqldr.Item("Acccode"))
                    mAccdes = CStr(mySqldr.Item("Accdes"))
                    mAccgroup = CStr(mySqldr.Item("Accgroup"))
                    mAccmaincode = CStr(mySqldr.Item("Accmaincode"))
                    mAccmaindes = CStr(mySqldr.Item("Accmaindes"))
                    mAcctype = "C"

                    mCashDabit = 0

                Else
                    mCheck = False
                End If
                mySqldr.Close()


                If mCheck = True Then
                    Dim newRow As DataRow
                    newRow = mDsTemp.Tables("GJtempdetail").NewRow()
                    newRow.Item("ID") = mDocno
                    Dim mIDs As String = ""
                    If mItem < 10 Then
                        mIDs = "200" & mItem
                    ElseIf mItem >= 10 And mItem < 100 Then
                        mIDs = "20" & mItem
                    Else
                        mIDs = "2" & mItem
                    End If
                    newRow.Item("Item") = CInt(mIDs)
                    newRow.Item("Acccode") = mAcccode
                    newRow.Item("Accdes") = mAccdes
                    newRow.Item("Accgroup") = mAccgroup
                    newRow.Item("Accmaincode") = mAccmaincode
                    newRow.Item("Accmaindes") = mAccmaindes
                    newRow.Item("Acctype") = mAcctype
                    newRow.Item("Comments") = ""
                    newRow.Item("Dabit") = CDec(mCashDabit)
                    newRow.Item("Credit") = CDec(mAddTotaltax)
                    mDsTemp.Tables("GJtempdetail").Rows.Add(newRow)

                End If

                ' Tax is added to the credit total whether or not mySaletaxacc was found.
                mAccCredit = mAccCredit + mAddTotaltax
            End If

            Dim mComments As String = ""

            ' Description1 is a message chosen by sale type, followed by the text of LabelArname.
            ' Other sale types never reach this point.
            If Mid(LabelSaletype.Text, 1, 1) = "1" Then
                mComments = mSaleMsg1 & " " & LabelArname.Text
            End If

            If Mid(LabelSaletype.Text, 1, 1) = "2" Then
                mComments = mSaleMsg2 & " " & LabelArname.Text
            End If

            ' Header values are spliced into the SQL text with single quotes doubled. The ID and
            ' both totals are written unquoted, Beginacc is fixed at "T" and Postdata at "N".
            strSql = "Insert Into GJtemphead (ID,Days,Times,Mapcode,Description1,Description2,Sourcedoc,Refdoc,Beginacc,Totaldabit,Totalcredit,Usercode,Postdata) "
            strSql = strSql & "Values (" & mDocno & ","
            strSql = strSql & "'" & CheckDate(TxtDays.DateTime) & "',"
            strSql = strSql & "'" & Replace(LabelTimes.Text, "'", "''") & "',"
            strSql = strSql & "'" & "" & "',"
            strSql = strSql & "'" & Replace(mComments, "'", "''") & "',"
            strSql = strSql & "'" & "" & "',"
            strSql = strSql & "'" & Replace(mSourcedoc, "'", "''") & "',"
            strSql = strSql & "'" & Replace(LabelDocno.Text, "'", "''") & "',"
            strSql = strSql & "'" & "T" & "',"
            strSql = strSql & "" & mAccDabit & ","
            strSql = strSql & "" & mAccCredit & ","
            strSql = strSql & "'" & Replace(myUserCode, "'", "''") & "',"
            strSql = strSql & "'" & "N" & "')"

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql
                .Connection = myAccConn
                .Transaction = myTr
                .ExecuteNonQuery()

            End With

            Dim mRecord As Integer = 0

            ''==Show AccTemp資料出來
            For mRecord = 0 To mDsTemp.Tables("GJtempdetail").Rows.Count - 1
                ' Each buffered line becomes one insert, in table order. The Comments column is
                ' always written as an empty string, whatever the row holds.
                strSql = "Insert Into GJtempdetail(ID,Item,Acccode,Accdes,Accgroup,Accmaincode,Accmaindes,Acctype,Comments,Dabit,Credit)"
                strSql = strSql & "Values (" & mDsTemp.Tables("GJtempdetail").Rows(mRecord).Item("ID") & ","
                strSql = strSql & "" & mDsTemp.Tables("GJtempdetail").Rows(mRecord).Item("Item") & ","
                strSql = strSql & "'" & Replace(CStr(mDsTemp.Tables("GJtempdetail").Rows(mRecord).Item("Acccode")), "'", "''") & "',"
                strSql = strSql & "'" & Replace(CStr(mDsTemp.Tables("GJtempdetail").Rows(mRecord).Item("Accdes")), "'", "''") & "',"
                strSql = strSql & "'" & Replace(CStr(mDsTemp.Tables("GJtempdetail").Rows(mRecord).Item("Accgroup")), "'", "''") & "',"
                strSql = strSql & "'" & Replace(CStr(mDsTemp.Tables("GJtempdetail").Rows(mRecord).Item("Accmaincode")), "'", "''") & "',"
                strSql = strSql & "'" & Replace(CStr(mDsTemp.Tables("GJtempdetail").Rows(mRecord).Item("Accmaindes")), "'", "''") & "',"

                strSql = strSql & "'" & Replace(CStr(mDsTemp.Tables("GJtempdetail").Rows(mRecord).Item("Acctype")), "'", "''") & "',"
                strSql = strSql & "'',"
                ' Dabit and Credit are concatenated as unquoted numeric literals.
                strSql = strSql & "" & mDsTemp.Tables("GJtempdetail").Rows(mRecord).Item("Dabit") & ","
                strSql = strSql & "" & mDsTemp.Tables("GJtempdetail").Rows(mRecord).Item("Credit") & ")"

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = strSql
                    .Connection = myAccConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With
            Next

            ' Commit runs only after the header and every line have been inserted, so a failing
            ' statement leaves no partial voucher.
            myTr.Commit()

            myAccConn.Close()
        Catch ex As Exception
            ' Any exception shows the message and attempts a rollback. The inner Try swallows a
            ' failing rollback, for example when the error happened before BeginTransaction.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally

            ' The connection is closed on every exit path, including the early Exit Sub. Closing
            ' an already closed connection does not throw.
            myAccConn.Close()

        End Try

    End Sub

#End Region

End Class
