Partial Public Class Frm_sale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves changes to a sale already in the database. After checks on the form, the grid, credit
    ''' and payment references, one transaction does the work. It may draw a new tax number, updates
    ''' the header in place, and deletes then rewrites the lines, stock rows, serial and lot links,
    ''' cash rows, credit entry and discount rows. It also moves member points, logs the edit and
    ''' commits. Member score and account links are refreshed after the commit.
    ''' </summary>
    Private Sub EditData()
        ' Without edit rights the method returns without a message.
        If mCanedit = "N" Then Exit Sub
        ' A blank or whitespace-only document number stops the save with a warning before any
        ' other check.
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim i As Integer
        Dim j As Integer
        Dim Chkrefdoc As Boolean
        Dim Emptyrow As Integer

        Dim Arcode As String
        Dim Saletype As String
        Dim Totalall As Decimal

        Dim StrTemp As String
        Dim Usecount As Integer
        Dim Myamount As Decimal
        Dim Mycost As Decimal
        Dim Mysumcost As Decimal
        Dim Totalcost As Decimal
        Dim Row As Integer

        ' These hold the counter read from the Docno table plus one, and that value is written
        ' back as the branch's new run.
        Dim Taxdocrun As Integer
        Dim Tempdocrun As Integer

        ' Lottotalquan is the sum of Lotquan over the lots chosen for one grid line. It is
        ' compared with that line's Quan.
        Dim Lottotalquan As Decimal
        Dim xrow As Decimal
        ' Myremain is the Lotremain read from the lot's incoming Stcard row inside the
        ' transaction.
        Dim Myremain As Decimal
        Dim DsCash As DataSet

        Dim Memberscore As Integer
        Dim Reducerates As Integer
        ' MaxItem is the last Stcarditem handed out. Each Stcard insert in the line loop raises it
        ' by one before use.
        Dim MaxItem As Integer
        Dim Maxarcard As Integer

        ' Counts blank rows only until the first row with a Stcode, then resets to 0 and
        ' stops. Emptyrow stays above 0 only when every row is blank: rows ("", "A") give 0,
        ' and rows ("", "") give 2. A grid with no rows gives 0 and is caught by the RowCount
        ' check below.
        Emptyrow = 0
        ' GetFocusedRowCellValue reads only the focused row, so the grid is walked by moving
        ' focus. It is not indexed.
        GridView.MoveFirst()
        For i = 0 To GridView.RowCount - 1
            If GridView.GetFocusedRowCellValue("Stcode") = "" Then
                Emptyrow = Emptyrow + 1
            Else
                Emptyrow = 0
                Exit For
            End If
            GridView.MoveNext()
        Next
        ' Focus goes back to the first row so later code that reads the focused row starts from
        ' the top.
        GridView.MoveFirst()

        ' A tax number must be present even when a new one will be drawn during the save.
        If TxtTaxdoc.Text.Length = 0 Then
            MessageBox.Show(mWarningMsg6, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        '--------------** Check Arcode **----------------------
        If Mid(ComboSaletype.Text, 1, 1) = "2" Then
            ' Sale type "2" needs a customer code, since that type writes a credit entry against
            ' the customer.
            If Trim(TxtArcode.Text).Length = 0 Then
                MessageBox.Show(mWarningMsg7, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If
        If Emptyrow > 0 Then
            MessageBox.Show(mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If GridView.RowCount = 0 Then
            MessageBox.Show(mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' The credit check only warns; saving continues after the message.
        If ComboSaletype.SelectedIndex = 1 Then
            ' ChkCreditAr opens and closes its own connection and replaces myConn and myCmd. It
            ' runs before the objects below are created, so the two don't collide.
            If Not ChkCreditAr() Then
                MessageBox.Show(mWarningMsg9, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If
        ' Answering No leaves everything as it was, since no connection has been opened yet.
        If MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' 0 selects OleDb, 1 SQL Server and 2 MySQL. The same value picks the adapter and the
        ' log call below.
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

        StrTemp = ""
        Try
            With myConn
                ' The connection string can't be changed on an open connection, so an open one
                ' is closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' A document referenced by an Arreducehead row can't be edited; the Araddhead
            ' check below works the same way.
            Chkrefdoc = False
            ' Each statement starts with Parameters.Clear, so SqlParam numbering restarts at
            ' @p0 and the previous statement's values are not sent again.
            myCmd.Parameters.Clear()
            StrTemp = "Select * From Arreducehead Where Saledoc= " & SqlParam(myCmd, TxtDocno.Text) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = StrTemp
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then Chkrefdoc = True
            mySqldr.close()
            If Chkrefdoc = True Then
                MessageBox.Show(mWarningMsg11, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ' This early exit leaves the open connection for Finally to close. No transaction
                ' exists yet.
                Exit Sub
            End If
            ''---------------------Check Refdoc--------------------
            Chkrefdoc = False
            myCmd.Parameters.Clear()
            StrTemp = "Select * From Araddhead Where Saledoc= " & SqlParam(myCmd, TxtDocno.Text) & "  "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = StrTemp
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then Chkrefdoc = True
            mySqldr.close()
            If Chkrefdoc = True Then
                MessageBox.Show(mWarningMsg12, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            ''-------------------------------------------------------
            StrTemp = "Select * From View_cash Where Refdoc=@p0 And Srcdoc='" & Me.Name & "' "
            ' The cash view is filled through a separate adapter command on the same connection.
            ' The text names @p0 directly because SqlParam on a new, empty command also gives @p0.
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(StrTemp, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(StrTemp, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(StrTemp, myConn)
            End Select
            ' The adapter's SelectCommand has no parameters yet, so this call creates @p0, which
            ' matches the name already written into the text.
            SqlParam(myAdapter.SelectCommand, TxtDocno.Text)
            DsCash = New DataSet
            myAdapter.Fill(DsCash, "View_cash")

            myCmd.Parameters.Clear()
            ' Only documents with Salestatus 'X' can be edited, and the update below writes
            ' 'X' back so the document stays editable. The old Totalall, Saletype and Arcode
            ' are kept so the old sale's member score can be removed after commit.
            StrTemp = "Select * From  Salehead Where Docno=" & SqlParam(myCmd, TxtDocno.Text) & " And Salestatus ='X' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = StrTemp
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            Else
                ' These values describe the sale as it was before the edit. After commit they
                ' remove the old sale's member score, and Arcode also receives the returned points
                ' below.
                Totalall = mySqldr.Item("Totalall")
                Saletype = mySqldr.Item("Saletype")
                Arcode = mySqldr.Item("Arcode")
            End If
            mySqldr.Close()

            ' Everything from here to Commit runs in one ReadCommitted transaction. The
            ' reference checks above ran without one.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            myCmd.Parameters.Clear()
            ' RECALL here and CUT after all new Stcard rows bracket the rewrite; both take
            ' myTr.
            UpdateStockTotal(TxtDocno.Text, "RECALL", myTr)
            '---------------------------------------------
            If myRunDoc = "Y" Then
                ' A new tax number is drawn only when both myRunDoc and mChkruntax are "Y".
                ' mChkruntax is reset to "N" after a successful save.
                If mChkruntax = "Y" Then
                    myCmd.Parameters.Clear()
                    ' Locks the branch row first, so only one save at a time reads and bumps the run.
                    StrTemp = "Update Docno Set Tempdocrun=Tempdocrun, Taxdocrun=Taxdocrun Where BranchNo = " & SqlParam(myCmd, myBranchNo)
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = StrTemp
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                    myCmd.Parameters.Clear()
                    ' The counters and prefixes are read after the locking update and on the same
                    ' transaction, so they reflect the locked row.
                    StrTemp = "Select * From Docno Where BranchNo = '" & myBranchNo & "'"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = StrTemp
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    ' With no Docno row for the branch, the tax number already in the box is
                    ' kept.
                    If mySqldr.HasRows = True Then
                        '--------**tax invoice**-----
                        If Mid(ComboTaxtype.Text, 1, 1) = "3" Then
                            ' Tax type "3" draws from Tempdocref and Tempdocrun, and every other
                            ' type from Taxdocref and Taxdocrun. With myWorkBranch "Y", a shared
                            ' run adds "00-" after the prefix, while a separate run adds the
                            ' branch number and "-". For a stored run of 41, each form passes 42
                            ' to RunDigit.
                            If myWorkBranch = "Y" Then
                                If myRunsametaxdoc = "Y" Then
                                    ' The number format depends on the flags:
                                    TxtTaxdoc.Text = Trim(mySqldr.Item("Tempdocref")) & "00-" & RunDigit(mySqldr.Item("Tempdocrun") + 1)
                                Else
                                    TxtTaxdoc.Text = Trim(mySqldr.Item("Tempdocref")) & Trim(myBranchNo) & "-" & RunDigit(mySqldr.Item("Tempdocrun") + 1)
                                End If

                            Else
                                ' Without branch work the number is the prefix followed directly
                                ' by RunDigit of the next run, with no branch part.
                                TxtTaxdoc.Text = Trim(mySqldr.Item("Tempdocref")) & RunDigit(mySqldr.Item("Tempdocrun") + 1)
                            End If
                            ' The stored counter is raised by the same 1 used in the number
                            ' shown, so the two stay equal.
                            Tempdocrun = mySqldr.Item("Tempdocrun")
                            Tempdocrun = Tempdocrun + 1
                            ' The reader is closed before the update runs on the same
                            ' connection, which can't run a command while a reader is open.
                            mySqldr.Close()
                            ' With a shared counter the update has no WHERE and sets every
                            ' branch's row to the same value. Otherwise only this branch's row
                            ' moves.
                            If myRunsametaxdoc = "Y" Then
                                StrTemp = "Update Docno Set Tempdocrun=" & Tempdocrun & ""
                            Else
                                StrTemp = "Update Docno Set Tempdocrun=" & Tempdocrun & " Where BranchNo = '" & myBranchNo & "'"
                            End If

                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = StrTemp
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With
                        Else

                            ' The same three formats as above, built from Taxdocref and Taxdocrun
                            ' for every tax type other than "3".
                            If myWorkBranch = "Y" Then
                                If myRunsametaxdoc = "Y" Then
                                    TxtTaxdoc.Text = Trim(mySqldr.Item("Taxdocref")) & "00-" & RunDigit(mySqldr.Item("Taxdocrun") + 1)
                                Else
                                    TxtTaxdoc.Text = Trim(mySqldr.Item("Taxdocref")) & Trim(myBranchNo) & "-" & RunDigit(mySqldr.Item("Taxdocrun") + 1)
                                End If

                            Else
                                TxtTaxdoc.Text = Trim(mySqldr.Item("Taxdocref")) & RunDigit(mySqldr.Item("Taxdocrun") + 1)
                            End If

                            ' As with Tempdocrun, the stored counter is raised by the same 1 that
                            ' went into the displayed number.
                            Taxdocrun = mySqldr.Item("Taxdocrun")
                            Taxdocrun = Taxdocrun + 1
                            mySqldr.Close()
                            ' The shared-run rule matches the Tempdocrun case: "Y" updates every
                            ' Docno row, and otherwise only this branch's row is updated.
                            If myRunsametaxdoc = "Y" Then
                                StrTemp = "Update Docno Set Taxdocrun=" & Taxdocrun & ""
                            Else
                                StrTemp = "Update Docno Set Taxdocrun=" & Taxdocrun & " Where BranchNo = '" & myBranchNo & "'"
                            End If

                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = StrTemp
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With
                        End If
                    End If
                    ' The reader is still open here only when no Docno row was found. On the other
                    ' paths it is already closed.
                    mySqldr.Close()
                End If
            End If
            '----------------**Check Taxdoc**----------------
            myCmd.Parameters.Clear()
            ' The check excludes this document itself, so saving with its own unchanged tax
            ' number passes. It runs inside the transaction, after any new number was drawn.
            StrTemp = "Select * From  Salehead Where Taxdoc=" & SqlParam(myCmd, TxtTaxdoc.Text) & " And Docno <> " & SqlParam(myCmd, TxtDocno.Text) & "  "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = StrTemp
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' A duplicate tax number stops the save and puts focus on the box so the user can
                ' change it. The transaction, including any counter bump, is not committed.
                MessageBox.Show(mDupTaxMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                TxtTaxdoc.Focus()
                TxtTaxdoc.SelectAll()
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            Else
                mySqldr.Close()
            End If
            '-----------------------------------------------
            myCmd.Parameters.Clear()
            AddCash()

            Totalcost = 0.0        'เก็บยอดต้นทุนรวม
            ' The summary is refreshed first so Sumcost reflects the current rows; its value
            ' becomes the header's Totalcost.
            GridView.UpdateTotalSummary()
            Totalcost = CDec(Sumcost.SummaryItem.SummaryValue)
            '++++ส่วนลด++++
            If myDsreduce.Tables("Salereduce").Rows.Count > 0 Then
                ' When discount rows exist, the money discount becomes the sum of their
                ' Reducemoney and the percent discount becomes zero. For example, rows of 50 and
                ' 20 give 70 and 0%. With no rows the boxes keep what the user entered.
                TxtTotalreducemoney.Value = 0.0
                TxtTotalreducepercent.Value = 0.0
                For Row = 0 To myDsreduce.Tables("Salereduce").Rows.Count - 1
                    TxtTotalreducemoney.Value = TxtTotalreducemoney.Value + myDsreduce.Tables("Salereduce").Rows(Row).Item("Reducemoney")
                Next Row
            End If
            myCmd.Parameters.Clear()
            ' The header is updated in place. Text fields are bound through SqlParam, while
            ' numbers, dates and a few fixed values go straight into the text. Parameter names are
            ' numbered in the order the fields are appended, so the text and the parameter list
            ' stay aligned.
            StrTemp = "Update Salehead Set "
            StrTemp = StrTemp & "Refdoc=" & SqlParam(myCmd, TxtRefdoc.Text) & ","
            ' Dates are formatted by CheckDate and quoted into the SQL text. They are not bound as
            ' parameters.
            StrTemp = StrTemp & "Days='" & CheckDate(TxtDays.DateTime) & "',"
            StrTemp = StrTemp & "Times=" & SqlParam(myCmd, TxtTimes.Text) & ","
            StrTemp = StrTemp & "Arcode=" & SqlParam(myCmd, TxtArcode.Text) & ","
            StrTemp = StrTemp & "Artitle=" & SqlParam(myCmd, TxtArtitle.Text) & ","
            StrTemp = StrTemp & "Arname=" & SqlParam(myCmd, TxtArname.Text) & ","
            StrTemp = StrTemp & "Araddr1=" & SqlParam(myCmd, TxtAraddr1.Text) & ","
            StrTemp = StrTemp & "Araddr2=" & SqlParam(myCmd, TxtAraddr2.Text) & ","
            StrTemp = StrTemp & "Aremail=" & SqlParam(myCmd, TxtAremail.Text) & ","
            StrTemp = StrTemp & "Artel=" & SqlParam(myCmd, TxtArtel.Text) & ","
            StrTemp = StrTemp & "Arfax=" & SqlParam(myCmd, TxtArfax.Text) & ","
            ' Only the first character of a combo's text is stored, because the combos show a code
            ' followed by a description.
            StrTemp = StrTemp & "Arpricetype=" & SqlParam(myCmd, Mid(ComboArpricetype.Text, 1, 1)) & ","
            StrTemp = StrTemp & "Armember=" & SqlParam(myCmd, Mid(ComboArmember.Text, 1, 1)) & ","
            StrTemp = StrTemp & "Promotioncode=" & SqlParam(myCmd, TxtPromotioncode.Text) & ","
            StrTemp = StrTemp & "Saletype=" & SqlParam(myCmd, Mid(ComboSaletype.Text, 1, 1)) & ","
            StrTemp = StrTemp & "Dateline='" & CheckDate(TxtDateline.DateTime) & "',"
            StrTemp = StrTemp & "Sendday='" & CheckDate(TxtSendday.DateTime) & "',"
            StrTemp = StrTemp & "Taxtype=" & SqlParam(myCmd, Mid(ComboTaxtype.Text, 1, 1)) & ","
            StrTemp = StrTemp & "Taxdoc=" & SqlParam(myCmd, TxtTaxdoc.Text) & ","
            ' Numeric box values are concatenated straight into the statement from their Value
            ' property.
            StrTemp = StrTemp & "Taxrate=" & TxtTaxrate.Value & ","
            StrTemp = StrTemp & "Personcode=" & SqlParam(myCmd, TxtPersoncode.Text) & ","
            StrTemp = StrTemp & "Totalamount=" & TxtTotalamount.Value & ","
            StrTemp = StrTemp & "Totalreducepercent=" & TxtTotalreducepercent.Value & ","
            StrTemp = StrTemp & "Totalreducemoney=" & TxtTotalreducemoney.Value & ","
            StrTemp = StrTemp & "Totalpromotion=" & TxtTotalpromotion.Value & ","
            StrTemp = StrTemp & "Totalall=" & TxtTotalall.Value & ","
            StrTemp = StrTemp & "Totaltrade=" & TxtTotaltrade.Value & ","
            StrTemp = StrTemp & "Totaltax=" & TxtTotaltax.Value & ","
            StrTemp = StrTemp & "Refdeposit=" & SqlParam(myCmd, TxtRefdeposit.Text) & ","
            StrTemp = StrTemp & "Totaldeposit=" & TxtTotaldeposit.Value & ","
            StrTemp = StrTemp & "Totalremain=" & TxtTotalremain.Value & ","
            ' Totalcost is the grid summary read just before, not a box value.
            StrTemp = StrTemp & "Totalcost=" & Totalcost & ","
            StrTemp = StrTemp & "Totalnovat=" & TxtTotalnovat.Value & ","
            StrTemp = StrTemp & "Comments=" & SqlParam(myCmd, TxtComments.Text) & ","
            ' Received money is set to the amount due, and change is zero.
            StrTemp = StrTemp & "Recvmoney=" & TxtTotalremain.Value & ","
            StrTemp = StrTemp & "Changemoney=0.0,"
            StrTemp = StrTemp & "Salestatus='X',"
            ' Usercode records the logged-in user taken from myUserCode, quoted into the text.
            StrTemp = StrTemp & "Usercode='" & myUserCode & "',"
            StrTemp = StrTemp & "Artaxid=" & SqlParam(myCmd, TxtArtaxid.Text) & ","
            StrTemp = StrTemp & "Arbranchcode=" & SqlParam(myCmd, Trim(TxtArbranchcode.Text)) & " "
            ' The Docno in the WHERE clause is the last parameter created, after all the SET
            ' values.
            StrTemp = StrTemp & " Where Docno =" & SqlParam(myCmd, TxtDocno.Text) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = StrTemp
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            '***ตรวจสอบ SN***
            myCmd.Parameters.Clear()
            ' These run while the document's old SaleSN, Salelotno and Stcard rows still
            ' exist; the deletes come after.
            RecalcStcardSN(myTr)
            '**ตรวจสอบ Lot ว่าขอดแล้วเท่ากับยอดจำนวนที่สั่งหรือยัง**
            RecalcStcardLot(myTr)
            '++End++
            myCmd.Parameters.Clear()
            ' This document's lines, stock entries, serial links and lot links are deleted and
            ' written again from the grid and the serial and lot tables. Nothing is updated in
            ' place.
            StrTemp = "Delete From Saledetail "
            StrTemp = StrTemp & "Where Docno=" & SqlParam(myCmd, TxtDocno.Text) & ""
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = StrTemp
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            myCmd.Parameters.Clear()
            StrTemp = "Delete From Stcard "
            ' Only stock entries this form wrote are deleted. Entries with the same Refdoc
            ' from other forms stay.
            StrTemp = StrTemp & "Where Refdoc=" & SqlParam(myCmd, TxtDocno.Text) & " And Srcdoc='" & Me.Name & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = StrTemp
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            myCmd.Parameters.Clear()
            StrTemp = "Delete From SaleSN "
            ' Serial links for the document are removed so that the serial path in the line loop
            ' can write them again.
            StrTemp = StrTemp & "Where Docno=" & SqlParam(myCmd, TxtDocno.Text) & ""
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = StrTemp
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            myCmd.Parameters.Clear()
            StrTemp = "Delete From Salelotno "
            ' Lot links are removed in the same way and rebuilt by the lot path.
            StrTemp = StrTemp & "Where Docno=" & SqlParam(myCmd, TxtDocno.Text) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = StrTemp
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            ' The next Stcard number is taken from the whole table, not from this document. It
            ' is read after this document's rows were deleted, so if they held the highest
            ' numbers, those numbers are handed out again. An empty table gives NULL, which is
            ' kept as 0, so the first row is 1. Each out-row below adds 1 before inserting.
            MaxItem = 0
            myCmd.Parameters.Clear()
            StrTemp = "Select Max(Stcarditem) As MaxStcarditem From Stcard "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = StrTemp
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("MaxStcarditem")) Then MaxItem = mySqldr.Item("MaxStcarditem")
            End If
            mySqldr.Close()
            '------------------------
            GridView.MoveFirst()
            ' Each grid row with a Stcode writes one Saledetail row and, depending on Cuttype and
            ' SNtype, its stock rows. Any stop inside the loop leaves the whole transaction
            ' uncommitted.
            For i = 0 To GridView.RowCount - 1
                ' Rows with a blank Stcode write nothing, but MoveNext still runs for them, so
                ' the walk covers every row.
                If Trim(GridView.GetFocusedRowCellValue("Stcode")).Length > 0 Then
                    '--------Add Saledetail
                    myCmd.Parameters.Clear()
                    ' The line row copies the grid cells. Numeric cells go through SqlNumber into
                    ' the text, and text cells are bound. Mid(...,1,1) keeps only the first
                    ' character of the code-style cells.
                    StrTemp = "Insert Into Saledetail(Docno,Item,Stcode,Stdes,Stgroupcode,Stitem,Usecount,Stcut,Locationcode,Cuttype,"
                    StrTemp = StrTemp & " Costtype,Stminus,SNtype,SNshow,Quan,Stquan,Price,Sumprice,Cost,Sumcost,"
                    StrTemp = StrTemp & " Reduceitempercent,Reduceitemmoney,Amount,Freestatus,Freelink,Saleacc,Vatcalc)"
                    StrTemp = StrTemp & " Values (" & SqlParam(myCmd, TxtDocno.Text) & ","
                    StrTemp = StrTemp & "" & "" & SqlNumber(GridView.GetFocusedRowCellValue("Item")) & ","
                    StrTemp = StrTemp & SqlParam(myCmd, GridView.GetFocusedRowCellValue("Stcode")) & ","
                    StrTemp = StrTemp & SqlParam(myCmd, GridView.GetFocusedRowCellValue("Stdes")) & ","
                    StrTemp = StrTemp & SqlParam(myCmd, GridView.GetFocusedRowCellValue("Stgroupcode")) & ","
                    StrTemp = StrTemp & "" & "" & SqlNumber(GridView.GetFocusedRowCellValue("Stitem")) & ","
                    StrTemp = StrTemp & SqlParam(myCmd, GridView.GetFocusedRowCellValue("Usecount")) & ","
                    StrTemp = StrTemp & "" & "" & SqlNumber(GridView.GetFocusedRowCellValue("Stcut")) & ","
                    StrTemp = StrTemp & SqlParam(myCmd, GridView.GetFocusedRowCellValue("Locationcode")) & ","
                    StrTemp = StrTemp & SqlParam(myCmd, Mid(GridView.GetFocusedRowCellValue("Cuttype"), 1, 1)) & ","
                    StrTemp = StrTemp & SqlParam(myCmd, Mid(GridView.GetFocusedRowCellValue("Costtype"), 1, 1)) & ","
                    StrTemp = StrTemp & SqlParam(myCmd, Mid(GridView.GetFocusedRowCellValue("Stminus"), 1, 1)) & ","
                    StrTemp = StrTemp & SqlParam(myCmd, Mid(GridView.GetFocusedRowCellValue("SNtype"), 1, 1)) & ","
                    StrTemp = StrTemp & SqlParam(myCmd, Mid(GridView.GetFocusedRowCellValue("SNshow"), 1, 1)) & ","
                    StrTemp = StrTemp & "" & "" & SqlNumber(GridView.GetFocusedRowCellValue("Quan")) & ","
                    StrTemp = StrTemp & "" & "" & SqlNumber(GridView.GetFocusedRowCellValue("Stquan")) & ","
                    StrTemp = StrTemp & "" & "" & SqlNumber(GridView.GetFocusedRowCellValue("Price")) & ","
                    StrTemp = StrTemp & "" & "" & SqlNumber(GridView.GetFocusedRowCellValue("Sumprice")) & ","
                    StrTemp = StrTemp & "" & "" & SqlNumber(GridView.GetFocusedRowCellValue("Cost")) & ","
                    StrTemp = StrTemp & "" & "" & SqlNumber(GridView.GetFocusedRowCellValue("Sumcost")) & ","
                    StrTemp = StrTemp & "" & "" & SqlNumber(GridView.GetFocusedRowCellValue("Reduceitempercent")) & ","
                    StrTemp = StrTemp & "" & "" & SqlNumber(GridView.GetFocusedRowCellValue("Reduceitemmoney")) & ","
                    StrTemp = StrTemp & "" & "" & SqlNumber(GridView.GetFocusedRowCellValue("Amount")) & ","
                    ' Lines saved here are always stored with Freestatus 'N' and Freelink 0.
                    StrTemp = StrTemp & "'N',"
                    StrTemp = StrTemp & "0,"
                    StrTemp = StrTemp & SqlParam(myCmd, GridView.GetFocusedRowCellValue("Saleacc")) & ","
                    StrTemp = StrTemp & SqlParam(myCmd, GridView.GetFocusedRowCellValue("Vatcalc")) & ")"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = StrTemp
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                    ' A Stcode of "-" gets a line row but no stock movement.
                    If GridView.GetFocusedRowCellValue("Stcode") <> "-" Then
                        '-------------**ตรวจสอบ Saledetail แต่ละบรรทัด**-----------------
                        Usecount = 0
                        ' Only Cuttype "Y" moves stock. SNtype picks the path:
                        If GridView.GetFocusedRowCellValue("Cuttype") = "Y" Then
                            ' SNtype "Y" writes one out-row per chosen serial, "N" writes a single
                            ' averaged-cost out-row, and "F" writes one out-row per chosen lot.
                            ' Any other value writes no stock rows.
                            If GridView.GetFocusedRowCellValue("SNtype") = "Y" Then
                                ' Counts the serials in myDsSaleSN whose Item matches this grid
                                ' line. Serials for other lines are ignored.
                                For j = 0 To myDsSaleSN.Tables("mySN").Rows.Count - 1
                                    If GridView.GetFocusedRowCellValue("Item") = myDsSaleSN.Tables("mySN").Rows(j).Item("Item") Then
                                        Usecount = Usecount + 1
                                    End If
                                Next j
                                ' A serial item with no serial chosen for its Item stops the
                                ' save.
                                If Usecount = 0 Then
                                    MessageBox.Show(mWarningMsg3, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                    Exit Sub
                                End If

                                ' For each serial of this line, three statements run: an Stcard
                                ' out-row, a SaleSN link and a flag on the serial's incoming row.
                                If myDsSaleSN.Tables("mySN").Rows.Count > 0 Then
                                    For j = 0 To myDsSaleSN.Tables("mySN").Rows.Count - 1
                                        If GridView.GetFocusedRowCellValue("Item") = myDsSaleSN.Tables("mySN").Rows(j).Item("Item") Then
                                            ' Each serial takes its own Stcard number.
                                            MaxItem = MaxItem + 1
                                            '*********INSERT Stcard********
                                            myCmd.Parameters.Clear()
                                            ' The incoming-side columns are empty or zero, and
                                            ' Outseries holds the serial, so the row counts only
                                            ' as stock going out.
                                            StrTemp = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                                            StrTemp = StrTemp & " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode)"
                                            ' MaxItem is written unquoted as the row's number. It
                                            ' is the value just raised by one.
                                            StrTemp = StrTemp & " Values (" & MaxItem & ","
                                            StrTemp = StrTemp & SqlParam(myCmd, GridView.GetFocusedRowCellValue("Stcode")) & ","
                                            StrTemp = StrTemp & SqlParam(myCmd, myDsSaleSN.Tables("mySN").Rows(j).Item("SNLocation")) & ","
                                            StrTemp = StrTemp & "'" & CheckDate(TxtDays.DateTime) & "',"
                                            StrTemp = StrTemp & SqlParam(myCmd, TxtTimes.Text) & ","
                                            StrTemp = StrTemp & "'" & Me.Name & "',"
                                            StrTemp = StrTemp & SqlParam(myCmd, TxtDocno.Text) & ","
                                            ' Part holds ShowFormText of the form title, quoted
                                            ' into the text like the other Stcard inserts.
                                            StrTemp = StrTemp & "'" & ShowFormText(Me.Text) & "',"
                                            StrTemp = StrTemp & "'',"
                                            StrTemp = StrTemp & "'',"
                                            StrTemp = StrTemp & "0.0,"
                                            StrTemp = StrTemp & "0.0,"
                                            StrTemp = StrTemp & "0.0,"
                                            StrTemp = StrTemp & SqlParam(myCmd, myDsSaleSN.Tables("mySN").Rows(j).Item("SN")) & ","
                                            ' Refstcarditem points at the serial's incoming
                                            ' Stcard row. Outstock is 1, so Outcost and
                                            ' Outsumcost are both the line's Cost.
                                            StrTemp = StrTemp & "" & myDsSaleSN.Tables("mySN").Rows(j).Item("Stcarditem") & ","
                                            StrTemp = StrTemp & "1,"
                                            StrTemp = StrTemp & "" & SqlNumber(GridView.GetFocusedRowCellValue("Cost")) & ","
                                            StrTemp = StrTemp & "" & SqlNumber(GridView.GetFocusedRowCellValue("Cost")) & ","
                                            StrTemp = StrTemp & "'" & myUserCode & "')"
                                            With myCmd
                                                .CommandType = CommandType.Text
                                                .CommandText = StrTemp
                                                .Connection = myConn
                                                .Transaction = myTr
                                                .ExecuteNonQuery()
                                            End With
                                            myCmd.Parameters.Clear()
                                            ' The SaleSN row records the serial, its location and
                                            ' the incoming Stcard row for this line. It is one of
                                            ' the rows deleted earlier in this method.
                                            StrTemp = "Insert Into SaleSN(Docno,Item,SN,SNLocation,Stcarditem) "
                                            StrTemp = StrTemp & " Values (" & SqlParam(myCmd, TxtDocno.Text) & ","
                                            StrTemp = StrTemp & "" & myDsSaleSN.Tables("mySN").Rows(j).Item("Item") & ","
                                            StrTemp = StrTemp & SqlParam(myCmd, myDsSaleSN.Tables("mySN").Rows(j).Item("SN")) & ","
                                            StrTemp = StrTemp & SqlParam(myCmd, myDsSaleSN.Tables("mySN").Rows(j).Item("SNLocation")) & ","
                                            StrTemp = StrTemp & "" & myDsSaleSN.Tables("mySN").Rows(j).Item("Stcarditem") & ")"
                                            With myCmd
                                                .CommandType = CommandType.Text
                                                .CommandText = StrTemp
                                                .Connection = myConn
                                                .Transaction = myTr
                                                .ExecuteNonQuery()
                                            End With
                                            '************Update Stcard Ref item
                                            myCmd.Parameters.Clear()
                                            ' The match is by Stcode, serial and the incoming
                                            ' row's Stcarditem, so only that one incoming row is
                                            ' flagged. 'N' is the same flag the lot path sets
                                            ' when nothing is left.
                                            StrTemp = "Update Stcard Set SNstatus='N' Where Stcode =" & SqlParam(myCmd, GridView.GetFocusedRowCellValue("Stcode")) & " "
                                            ' The incoming row's Stcarditem comes from the serial
                                            ' table and is concatenated as a number.
                                            StrTemp = StrTemp & " And Inseries =" & SqlParam(myCmd, myDsSaleSN.Tables("mySN").Rows(j).Item("SN")) & " And Stcarditem=" & myDsSaleSN.Tables("mySN").Rows(j).Item("Stcarditem")
                                            With myCmd
                                                .CommandType = CommandType.Text
                                                .CommandText = StrTemp
                                                .Connection = myConn
                                                .Transaction = myTr
                                                .ExecuteNonQuery()
                                            End With
                                        End If
                                    Next
                                End If
                            Else
                                '--------ตัดสต็อก+ทุนถัวเฉลี่ย-----
                                If GridView.GetFocusedRowCellValue("SNtype") = "N" Then
                                    ' The Cost cell read here is replaced two lines later by the
                                    ' recomputed unit cost.
                                    Mycost = GridView.GetFocusedRowCellValue("Cost")
                                    Mysumcost = GridView.GetFocusedRowCellValue("Sumcost")
                                    Myamount = Mysumcost   'เก็บยอดต้นทุนทั้งรายการ
                                    ' The unit cost is recomputed as Sumcost / Stquan,
                                    ' replacing the Cost cell value read above. Sumcost 250
                                    ' over Stquan 10 gives 25. A Stquan of 0 raises an
                                    ' exception, and the Catch rolls the whole save back.
                                    Mycost = Myamount / GridView.GetFocusedRowCellValue("Stquan")

                                    ' A non-serial line takes one new Stcard number, whatever its
                                    ' quantity.
                                    MaxItem = MaxItem + 1
                                    myCmd.Parameters.Clear()
                                    StrTemp = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                                    StrTemp = StrTemp & " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode)"
                                    StrTemp = StrTemp & " Values (" & MaxItem & ","
                                    StrTemp = StrTemp & SqlParam(myCmd, GridView.GetFocusedRowCellValue("Stcode")) & ","
                                    StrTemp = StrTemp & SqlParam(myCmd, GridView.GetFocusedRowCellValue("Locationcode")) & ","
                                    StrTemp = StrTemp & "'" & CheckDate(TxtDays.DateTime) & "',"
                                    StrTemp = StrTemp & SqlParam(myCmd, TxtTimes.Text) & ","
                                    StrTemp = StrTemp & "'" & Me.Name & "',"
                                    StrTemp = StrTemp & SqlParam(myCmd, TxtDocno.Text) & ","
                                    StrTemp = StrTemp & "'" & ShowFormText(Me.Text) & "',"
                                    StrTemp = StrTemp & "'',"
                                    StrTemp = StrTemp & "'',"
                                    StrTemp = StrTemp & "0.0,"
                                    StrTemp = StrTemp & "0.0,"
                                    StrTemp = StrTemp & "0.0,"
                                    StrTemp = StrTemp & "'',"
                                    StrTemp = StrTemp & "0,"
                                    ' Stock goes out by Stquan. This out-row is tied to no
                                    ' incoming row: Refstcarditem is 0 and Outseries is empty.
                                    StrTemp = StrTemp & "" & SqlNumber(GridView.GetFocusedRowCellValue("Stquan")) & ","
                                    ' Mycost and Myamount are Decimals concatenated into the text.
                                    StrTemp = StrTemp & "" & Mycost & ","
                                    StrTemp = StrTemp & "" & Myamount & ","
                                    StrTemp = StrTemp & "'" & myUserCode & "')"
                                    With myCmd
                                        .CommandType = CommandType.Text
                                        .CommandText = StrTemp
                                        .Connection = myConn
                                        .Transaction = myTr
                                        .ExecuteNonQuery()
                                    End With
                                Else
                                    If GridView.GetFocusedRowCellValue("SNtype") = "F" Then
                                        'LOT
                                        Usecount = 0
                                        Lottotalquan = 0.0
                                        ' Walks every chosen lot and keeps those whose Item
                                        ' matches the focused grid line, counting them and adding
                                        ' up their Lotquan.
                                        For j = 0 To myDsSaleLot.Tables("Salelotno").Rows.Count - 1
                                            If GridView.GetFocusedRowCellValue("Item") = myDsSaleLot.Tables("Salelotno").Rows(j).Item("Item") Then
                                                Usecount = Usecount + 1
                                                Lottotalquan = Lottotalquan + myDsSaleLot.Tables("Salelotno").Rows(j).Item("Lotquan")
                                            End If
                                        Next
                                        ' A lot item with no lot chosen for its Item stops the
                                        ' save.
                                        If Usecount = 0 Then
                                            'Can't Request Item Lot No
                                            MessageBox.Show(mWarningMsg14, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                            Exit Sub
                                        End If
                                        ' The lot quantities for this item must add up to
                                        ' Quan. On a mismatch the grid's Quan is set to the
                                        ' lot total so the next save passes. For example, lots
                                        ' of 3 + 2 against Quan 6 set Quan to 5.
                                        If Lottotalquan <> GridView.GetFocusedRowCellValue("Quan") Then
                                            MessageBox.Show(mWarningMsg17, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                            ' After the Quan cell is corrected the method leaves.
                                            ' Earlier lines' inserts in this transaction are not
                                            ' committed, so the user saves again.
                                            GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), Lottotalquan)
                                            Exit Sub
                                        End If
                                        ' For each lot of this line, the code checks the remaining
                                        ' quantity, writes an out-row, lowers the lot's Lotremain
                                        ' and writes a Salelotno link, in that order.
                                        If myDsSaleLot.Tables("Salelotno").Rows.Count > 0 Then
                                            For j = 0 To myDsSaleLot.Tables("Salelotno").Rows.Count - 1
                                                If GridView.GetFocusedRowCellValue("Item") = myDsSaleLot.Tables("Salelotno").Rows(j).Item("Item") Then

                                                    Myremain = 0.0
                                                    myCmd.Parameters.Clear()
                                                    ' Out-rows written below carry the lot number in
                                                    ' Outseries and leave Inseries empty. This lookup
                                                    ' and the Lotremain updates below therefore match
                                                    ' only the lot's incoming rows. The read runs on
                                                    ' myTr, so a second lot line for the same lot sees
                                                    ' the remain already lowered by the first. No
                                                    ' matching row leaves Myremain at 0, which fails the
                                                    ' check below for any positive Lotquan.
                                                    StrTemp = "Select Lotremain From Stcard  "
                                                    StrTemp = StrTemp & "  Where Stcode =" & SqlParam(myCmd, GridView.GetFocusedRowCellValue("Stcode")) & " "

                                                    StrTemp = StrTemp & " And Inseries =" & SqlParam(myCmd, myDsSaleLot.Tables("Salelotno").Rows(j).Item("Lotno")) & " "
                                                    With myCmd
                                                        .CommandType = CommandType.Text
                                                        .CommandText = StrTemp
                                                        .Connection = myConn
                                                        .Transaction = myTr
                                                        mySqldr = .ExecuteReader
                                                    End With
                                                    mySqldr.Read()
                                                    If mySqldr.HasRows = True Then
                                                        If Not IsDBNull(mySqldr.Item("Lotremain")) Then Myremain = mySqldr.Item("Lotremain")
                                                    End If
                                                    mySqldr.Close()
                                                    '--------------------------
                                                    If Myremain - myDsSaleLot.Tables("Salelotno").Rows(j).Item("Lotquan") < 0 Then
                                                        MessageBox.Show(mWarningMsg16 & " Lot: " & myDsSaleLot.Tables("Salelotno").Rows(j).Item("Lotno"), "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                                        Exit Sub
                                                    End If
                                                    '-------**Update Stcard**----------
                                                    MaxItem = MaxItem + 1
                                                    myCmd.Parameters.Clear()
                                                    StrTemp = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                                                    StrTemp = StrTemp & " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode,Lotremain)"
                                                    StrTemp = StrTemp & " Values (" & MaxItem & ","
                                                    StrTemp = StrTemp & SqlParam(myCmd, GridView.GetFocusedRowCellValue("Stcode")) & ","
                                                    StrTemp = StrTemp & SqlParam(myCmd, myDsSaleLot.Tables("Salelotno").Rows(j).Item("Lotlocation")) & ","
                                                    StrTemp = StrTemp & "'" & CheckDate(TxtDays.DateTime) & "',"
                                                    StrTemp = StrTemp & SqlParam(myCmd, TxtTimes.Text) & ","
                                                    StrTemp = StrTemp & "'" & Me.Name & "',"
                                                    StrTemp = StrTemp & SqlParam(myCmd, TxtDocno.Text) & ","
                                                    StrTemp = StrTemp & "'" & ShowFormText(Me.Text) & "',"
                                                    StrTemp = StrTemp & "'',"
                                                    StrTemp = StrTemp & "'',"
                                                    StrTemp = StrTemp & "0.0,"
                                                    StrTemp = StrTemp & "0.0,"
                                                    StrTemp = StrTemp & "0.0,"
                                                    StrTemp = StrTemp & SqlParam(myCmd, myDsSaleLot.Tables("Salelotno").Rows(j).Item("Lotno")) & ","
                                                    ' Refstcarditem is 0, so this out-row is linked to
                                                    ' the lot only by Stcode and lot number.
                                                    StrTemp = StrTemp & "" & 0 & ","
                                                    StrTemp = StrTemp & "" & myDsSaleLot.Tables("Salelotno").Rows(j).Item("Lotquan") & ","
                                                    StrTemp = StrTemp & "" & myDsSaleLot.Tables("Salelotno").Rows(j).Item("Lotcost") & ","
                                                    StrTemp = StrTemp & "" & myDsSaleLot.Tables("Salelotno").Rows(j).Item("Lotsumcost") & ","
                                                    StrTemp = StrTemp & "'" & myUserCode & "',"
                                                    StrTemp = StrTemp & "0.0)"
                                                    With myCmd
                                                        .CommandType = CommandType.Text
                                                        .CommandText = StrTemp
                                                        .Connection = myConn
                                                        .Transaction = myTr
                                                        .ExecuteNonQuery()
                                                    End With
                                                    ' Exactly zero left flags the lot row SNstatus 'N';
                                                    ' anything left keeps 'Y' with the new remain.
                                                    ' Example: remain 10 with Lotquan 4 writes Lotremain
                                                    ' 6 and 'Y', while remain 4 with Lotquan 4 writes 0
                                                    ' and 'N'.
                                                    If Myremain - myDsSaleLot.Tables("Salelotno").Rows(j).Item("Lotquan") = 0 Then
                                                        myCmd.Parameters.Clear()
                                                        ' InvariantCulture writes the decimal with a '.'
                                                        ' whatever the user's culture. In this branch the
                                                        ' value is always 0.
                                                        StrTemp = "Update Stcard Set Lotremain=" & CDec(Myremain - myDsSaleLot.Tables("Salelotno").Rows(j).Item("Lotquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " ,"
                                                        StrTemp = StrTemp & "SNstatus='N' "
                                                        StrTemp = StrTemp & " Where Stcode =" & SqlParam(myCmd, GridView.GetFocusedRowCellValue("Stcode")) & " "
                                                        StrTemp = StrTemp & " And Inseries =" & SqlParam(myCmd, myDsSaleLot.Tables("Salelotno").Rows(j).Item("Lotno")) & " "
                                                        With myCmd
                                                            .CommandType = CommandType.Text
                                                            .CommandText = StrTemp
                                                            .Connection = myConn
                                                            .Transaction = myTr
                                                            .ExecuteNonQuery()
                                                        End With
                                                    Else
                                                        myCmd.Parameters.Clear()
                                                        ' The new remain is written with InvariantCulture,
                                                        ' so a value such as 6.5 reaches the SQL as 6.5 and
                                                        ' not with a comma.
                                                        StrTemp = "Update Stcard Set Lotremain=" & CDec(Myremain - myDsSaleLot.Tables("Salelotno").Rows(j).Item("Lotquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ", "
                                                        StrTemp = StrTemp & "SNstatus='Y' "
                                                        StrTemp = StrTemp & "  Where Stcode =" & SqlParam(myCmd, GridView.GetFocusedRowCellValue("Stcode")) & " "

                                                        StrTemp = StrTemp & " And Inseries =" & SqlParam(myCmd, myDsSaleLot.Tables("Salelotno").Rows(j).Item("Lotno")) & " "
                                                        With myCmd
                                                            .CommandType = CommandType.Text
                                                            .CommandText = StrTemp
                                                            .Connection = myConn
                                                            .Transaction = myTr
                                                            .ExecuteNonQuery()
                                                        End With
                                                    End If
                                                    myCmd.Parameters.Clear()
                                                    ' The Salelotno link is rebuilt from the in-memory
                                                    ' lot row, including its price, cost, discount and
                                                    ' amount.
                                                    StrTemp = "Insert Into Salelotno(Docno,Item,Stcode,Lotno,Lotlocation,Lotquan,Lotprice,Lotsumprice,Lotcost,Lotsumcost,Lotreducemoney,Lotamount) "
                                                    StrTemp = StrTemp & " Values (" & SqlParam(myCmd, TxtDocno.Text) & ","
                                                    ' Item and the money fields come from the lot table
                                                    ' and are concatenated as numbers. The text fields
                                                    ' are bound.
                                                    StrTemp = StrTemp & "" & "" & myDsSaleLot.Tables("Salelotno").Rows(j).Item("Item") & ","
                                                    StrTemp = StrTemp & SqlParam(myCmd, myDsSaleLot.Tables("Salelotno").Rows(j).Item("Stcode")) & ","
                                                    StrTemp = StrTemp & SqlParam(myCmd, myDsSaleLot.Tables("Salelotno").Rows(j).Item("Lotno")) & ","
                                                    StrTemp = StrTemp & SqlParam(myCmd, myDsSaleLot.Tables("Salelotno").Rows(j).Item("Lotlocation")) & ","
                                                    StrTemp = StrTemp & "" & "" & myDsSaleLot.Tables("Salelotno").Rows(j).Item("Lotquan") & ","
                                                    StrTemp = StrTemp & "" & "" & myDsSaleLot.Tables("Salelotno").Rows(j).Item("Lotprice") & ","
                                                    StrTemp = StrTemp & "" & "" & myDsSaleLot.Tables("Salelotno").Rows(j).Item("Lotsumprice") & ","
                                                    StrTemp = StrTemp & "" & "" & myDsSaleLot.Tables("Salelotno").Rows(j).Item("Lotcost") & ","
                                                    StrTemp = StrTemp & "" & "" & myDsSaleLot.Tables("Salelotno").Rows(j).Item("Lotsumcost") & ","
                                                    StrTemp = StrTemp & "" & "" & myDsSaleLot.Tables("Salelotno").Rows(j).Item("Lotreducemoney") & ","
                                                    StrTemp = StrTemp & "" & "" & myDsSaleLot.Tables("Salelotno").Rows(j).Item("Lotamount") & ")"
                                                    With myCmd
                                                        .CommandType = CommandType.Text
                                                        .CommandText = StrTemp
                                                        .Connection = myConn
                                                        .Transaction = myTr
                                                        .ExecuteNonQuery()
                                                    End With
                                                End If
                                            Next
                                        End If
                                    End If
                                End If
                            End If
                        End If
                        ' Usecount is cleared after every stock-moving line, ready for the next
                        ' row.
                        Usecount = 0
                    End If
                End If
                ' MoveNext runs for every row, including blank ones and "-" lines, so the loop's
                ' count and the focus stay in step.
                GridView.MoveNext()
            Next

            '--------------------------
            myCmd.Parameters.Clear()
            ' Cash rows this form wrote for the document are removed for every sale type; only
            ' type "1" writes them again from myDsCash.
            StrTemp = "Delete From Cashhead "
            ' Only cash rows whose Srcdoc is this form's name are deleted, so cash rows from other
            ' forms with the same Refdoc stay.
            StrTemp = StrTemp & "Where Refdoc=" & SqlParam(myCmd, TxtDocno.Text) & " And Srcdoc='" & Me.Name & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = StrTemp
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            myCmd.Parameters.Clear()
            StrTemp = "Delete From Cashdetail "
            StrTemp = StrTemp & "Where Refdoc=" & SqlParam(myCmd, TxtDocno.Text) & " And Srcdoc='" & Me.Name & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = StrTemp
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            'อัพเดท view_cash
            If Mid(ComboSaletype.Text, 1, 1) = "1" Then
                ' The cash rows are rewritten from myDsCash, the form's cash table, not from the
                ' database.
                For i = 0 To myDsCash.Tables("View_cash").Rows.Count - 1
                    ' Only rows whose Refdoc is this document are written. The Cashhead row is
                    ' written only when the matching row is the table's first, and it takes
                    ' its total, comments and person from that row.
                    If TxtDocno.Text = myDsCash.Tables("View_cash").Rows(i).Item("Refdoc") Then
                        If i = 0 Then
                            myCmd.Parameters.Clear()
                            StrTemp = "Insert Into Cashhead (Srcdoc,Srcdes,Refdoc,Cashstatus,Transday,Roundcode,Machineno,Totalcashmoney,"
                            StrTemp = StrTemp & " Comments,Personcode,Personname,Usercode,BranchNo) "
                            StrTemp = StrTemp & "Values ('" & Me.Name & "',"
                            StrTemp = StrTemp & "'" & ShowFormText(Me.Text) & "',"
                            StrTemp = StrTemp & SqlParam(myCmd, TxtDocno.Text) & ","
                            StrTemp = StrTemp & "'1',"
                            StrTemp = StrTemp & "'" & CheckDate(TxtDays.DateTime) & "',"
                            StrTemp = StrTemp & "'" & myRoundcode & "',"
                            StrTemp = StrTemp & "'" & myMachineNo & "',"
                            ' Totalcashmoney is taken from that first row and concatenated as a
                            ' number.
                            StrTemp = StrTemp & "" & "" & myDsCash.Tables("View_cash").Rows(i).Item("Totalcashmoney") & ","
                            StrTemp = StrTemp & SqlParam(myCmd, myDsCash.Tables("View_cash").Rows(i).Item("Comments")) & ","
                            StrTemp = StrTemp & SqlParam(myCmd, myDsCash.Tables("View_cash").Rows(i).Item("Personcode")) & ","
                            StrTemp = StrTemp & SqlParam(myCmd, myDsCash.Tables("View_cash").Rows(i).Item("Personname")) & ","
                            StrTemp = StrTemp & "'" & myUserCode & "',"
                            StrTemp = StrTemp & "'" & myBranchNo & "')"
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = StrTemp
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With
                        End If
                        myCmd.Parameters.Clear()
                        ' One Cashdetail row is written for every row of this document, each
                        ' keeping its own Item, pay type, account and amount.
                        StrTemp = "Insert Into Cashdetail (Srcdoc,Refdoc,Item,Paytype,Part,Accnumber,Accdays,Cashmoney,Acccode)"
                        StrTemp = StrTemp & "Values ('" & Me.Name & "',"
                        StrTemp = StrTemp & SqlParam(myCmd, TxtDocno.Text) & ","
                        StrTemp = StrTemp & "" & "" & myDsCash.Tables("View_cash").Rows(i).Item("Item") & ","
                        StrTemp = StrTemp & SqlParam(myCmd, myDsCash.Tables("View_cash").Rows(i).Item("Paytype")) & ","
                        StrTemp = StrTemp & SqlParam(myCmd, myDsCash.Tables("View_cash").Rows(i).Item("Part")) & ","
                        StrTemp = StrTemp & SqlParam(myCmd, myDsCash.Tables("View_cash").Rows(i).Item("Accnumber")) & ","
                        ' The account date goes through CheckDate and is quoted, like the other
                        ' dates.
                        StrTemp = StrTemp & "'" & CheckDate(myDsCash.Tables("View_cash").Rows(i).Item("Accdays")) & "',"
                        StrTemp = StrTemp & "" & "" & myDsCash.Tables("View_cash").Rows(i).Item("Cashmoney") & ","
                        StrTemp = StrTemp & SqlParam(myCmd, myDsCash.Tables("View_cash").Rows(i).Item("Acccode")) & ")"
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = StrTemp
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                    End If
                Next
            End If
            'Arcard
            myCmd.Parameters.Clear()
            ' Arcard uses the same scheme: the largest Item over the whole table plus 1, or 1
            ' when the table is empty.
            StrTemp = "Select Max(Item) As Maxitem From Arcard "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = StrTemp
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            Maxarcard = 0
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("Maxitem")) Then Maxarcard = mySqldr.Item("Maxitem")
            End If
            mySqldr.Close()
            '--------------------------
            myCmd.Parameters.Clear()
            ' A credit entry written by this method has Totalmoney and Totalcredit both set to
            ' Totalremain, so the difference is 0 until Totalcredit is changed elsewhere. With
            ' no Arcard row for the document, xrow also stays 0. Example: 1000 - 1000 = 0 lets
            ' the entry be rewritten, while 1000 - 600 = 400 leaves it untouched with a
            ' warning.
            StrTemp = "Select (Totalmoney-Totalcredit) As Totalremains From Arcard Where Refdoc =" & SqlParam(myCmd, TxtDocno.Text) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = StrTemp
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            xrow = 0
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("Totalremains")) Then xrow = mySqldr.Item("Totalremains")
            End If
            mySqldr.Close()
            '---------------------ลบรายการ Arcard----------
            If Mid(ComboSaletype.Text, 1, 1) = "2" Then
                ' A credit sale with nothing received replaces its entry: the old row is deleted
                ' and a fresh one is inserted with Status 'X' and an empty Refarinvoice.
                If xrow = 0 Then
                    myCmd.Parameters.Clear()
                    StrTemp = "Delete From Arcard "
                    StrTemp = StrTemp & "Where Refdoc=" & SqlParam(myCmd, TxtDocno.Text) & ""
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = StrTemp
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                    myCmd.Parameters.Clear()
                    StrTemp = "Insert Into Arcard (Arcode,Item,Days,Times,Refdoc,Taxdoc,Dateline,Part,"
                    StrTemp = StrTemp & " Totalmoney,Totalpayment,Totalreduce,Totaladd,Totalcredit,Status,Refarinvoice) "
                    StrTemp = StrTemp & "Values (" & SqlParam(myCmd, TxtArcode.Text) & ","
                    ' Because + binds tighter than &, Maxarcard + 1 is added as a number. With a
                    ' Maxarcard of 57 the item is 58.
                    StrTemp = StrTemp & "" & "" & Maxarcard + 1 & ","
                    StrTemp = StrTemp & "'" & CheckDate(TxtDays.DateTime) & "',"
                    StrTemp = StrTemp & SqlParam(myCmd, TxtTimes.Text) & ","
                    StrTemp = StrTemp & SqlParam(myCmd, TxtDocno.Text) & ","
                    StrTemp = StrTemp & SqlParam(myCmd, TxtTaxdoc.Text) & ","
                    StrTemp = StrTemp & "'" & CheckDate(TxtDateline.DateTime) & "',"
                    StrTemp = StrTemp & "'" & ShowFormText(Me.Text) & "',"
                    ' Totalmoney and Totalcredit both take Totalremain, while payment, reduce and
                    ' add start at 0.0. This is what makes the remain read above come out as zero.
                    StrTemp = StrTemp & "" & "" & TxtTotalremain.Value & ","
                    StrTemp = StrTemp & "0.0,"
                    StrTemp = StrTemp & "0.0,"
                    StrTemp = StrTemp & "0.0,"
                    StrTemp = StrTemp & "" & "" & TxtTotalremain.Value & ","
                    StrTemp = StrTemp & "'X',"
                    StrTemp = StrTemp & "'')"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = StrTemp
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                Else
                    ' With money already received, the old entry stays as it was even if the sale
                    ' amount changed. Only a warning is shown, and the save continues.
                    MessageBox.Show(mWarningMsg10, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Else
                ' For a non-credit sale any credit entry is dropped, so changing a credit sale to
                ' another type removes its entry, unless payments exist.
                If xrow = 0 Then
                    myCmd.Parameters.Clear()
                    StrTemp = "Delete From Arcard "
                    StrTemp = StrTemp & "Where Refdoc=" & SqlParam(myCmd, TxtDocno.Text) & ""
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = StrTemp
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                Else
                    MessageBox.Show(mWarningMsg10, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If

            End If
            'Update Armember
            Reducerates = 0
            ' Returning the old points first: their sum is read from the database's Salereduce
            ' rows with Reducetype '3' before those rows are deleted.
            myCmd.Parameters.Clear()
            StrTemp = "Select Sum(Reducerate) As Reducerates From Salereduce Where Docno =" & SqlParam(myCmd, TxtDocno.Text) & " "
            StrTemp = StrTemp & " And Reducetype ='3' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = StrTemp
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("Reducerates")) Then
                    Reducerates = mySqldr.Item("Reducerates")
                End If
            End If
            mySqldr.Close()
            Memberscore = 0
            myCmd.Parameters.Clear()
            StrTemp = "Select * From Armember Where Arcode =" & SqlParam(myCmd, Arcode) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = StrTemp
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            ' With no Armember row the score stays 0, and the UPDATE below matches no rows, so
            ' a customer without a member row is left as it was.
            If mySqldr.HasRows = True Then
                Memberscore = mySqldr.Item("Memberscore") + Reducerates
            End If
            mySqldr.Close()
            myCmd.Parameters.Clear()
            StrTemp = "Update Armember Set "
            ' The old points are added back to the customer from before the edit. For example, 100
            ' with 30 used becomes 130.
            StrTemp = StrTemp & "Memberscore=Memberscore+(" & Reducerates & ") "
            StrTemp = StrTemp & " Where Arcode =" & SqlParam(myCmd, Arcode) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = StrTemp
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            'ตัด Memberscore
            myCmd.Parameters.Clear()
            ' The stored discount rows go only after their points were read above. They are
            ' rebuilt from myDsreduce further down.
            StrTemp = "Delete From Salereduce "
            StrTemp = StrTemp & "Where Docno=" & SqlParam(myCmd, TxtDocno.Text) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = StrTemp
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            Reducerates = 0
            ' The new points used are summed from the in-memory discount rows of type "3", not
            ' from the database.
            For j = 0 To myDsreduce.Tables("Salereduce").Rows.Count - 1
                If myDsreduce.Tables("Salereduce").Rows(j).Item("Reducetype") = "3" Then
                    Reducerates = Reducerates + myDsreduce.Tables("Salereduce").Rows(j).Item("Reducerate")
                End If
            Next
            Memberscore = 0
            myCmd.Parameters.Clear()
            StrTemp = "Select * From Armember Where Arcode =" & SqlParam(myCmd, TxtArcode.Text) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = StrTemp
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' This read runs on myTr, so for an unchanged customer it sees the score
                ' already raised by the update above.
                Memberscore = mySqldr.Item("Memberscore") - Reducerates
            End If
            mySqldr.Close()
            myCmd.Parameters.Clear()
            StrTemp = "Update Armember Set "
            ' The new points are taken from the current customer. Continuing the example with 20
            ' used, 130 becomes 110. If the customer changed, the old one gains 30 and the new one
            ' loses 20.
            StrTemp = StrTemp & "Memberscore=Memberscore-(" & Reducerates & ") "
            StrTemp = StrTemp & " Where Arcode =" & SqlParam(myCmd, TxtArcode.Text) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = StrTemp
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            ' Every in-memory discount row is written back, of every Reducetype, with its amounts
            ' concatenated as numbers.
            For j = 0 To myDsreduce.Tables("Salereduce").Rows.Count - 1
                myCmd.Parameters.Clear()
                StrTemp = "Insert Into Salereduce(Docno,Item,Reducetype,Refreduce,Amountmoney,Reducerate,Reducemoney,Remainmoney)"
                StrTemp = StrTemp & " Values (" & SqlParam(myCmd, TxtDocno.Text) & ","
                StrTemp = StrTemp & "" & "" & myDsreduce.Tables("Salereduce").Rows(j).Item("Item") & ","
                StrTemp = StrTemp & SqlParam(myCmd, myDsreduce.Tables("Salereduce").Rows(j).Item("Reducetype")) & ","
                StrTemp = StrTemp & SqlParam(myCmd, myDsreduce.Tables("Salereduce").Rows(j).Item("Refreduce")) & ","
                StrTemp = StrTemp & "" & "" & myDsreduce.Tables("Salereduce").Rows(j).Item("Amountmoney") & ","
                StrTemp = StrTemp & "" & "" & myDsreduce.Tables("Salereduce").Rows(j).Item("Reducerate") & ","
                StrTemp = StrTemp & "" & "" & myDsreduce.Tables("Salereduce").Rows(j).Item("Reducemoney") & ","
                StrTemp = StrTemp & "" & "" & myDsreduce.Tables("Salereduce").Rows(j).Item("Remainmoney") & ")"
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = StrTemp
                    .Connection = myConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With
            Next
            myCmd.Parameters.Clear()
            ' The edit is logged with action "E" inside the transaction, so it commits or rolls
            ' back with the save.
            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
            End Select
            ' Set to the customer's Acccode, or left empty when the customer is not found. The
            ' read runs on myTr before commit.
            myFormParameterStrD = ""
            myCmd.Parameters.Clear()
            StrTemp = "Select * From Arcode Where Arcode=" & SqlParam(myCmd, TxtArcode.Text) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = StrTemp
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If IsDBNull(mySqldr.Item("Acccode")) = False Then myFormParameterStrD = mySqldr.Item("Acccode")
            End If
            mySqldr.Close()

            myCmd.Parameters.Clear()
            ' The form-level credit amount is reset before the stock totals are cut again.
            mCreditmoney = 0.0
            ' CUT runs only after every new Stcard row for the document is in place.
            UpdateStockTotal(TxtDocno.Text, "CUT", myTr)
            EdititemFHD()                       'ตรวจสอบสินค้าในชุด
            ' Only this Commit makes the header, line, stock, cash, credit, point and log changes
            ' permanent together.
            myTr.Commit()
            myConn.Close()

            ' The member score is recalculated after commit, outside the transaction. The old
            ' sale is removed using the values read before editing, then the new one is added.
            ' This runs only when the member combo now starts with "Y".
            GridView.MoveFirst()
            If Mid(ComboArmember.Text, 1, 1) = "Y" Then
                CalcMemberscore(Arcode, TxtDays.DateTime, Totalall, "Del", Saletype)
                ' The new sale's score uses the current customer, date, total and sale type, after
                ' the old one was removed.
                CalcMemberscore(TxtArcode.Text, TxtDays.DateTime, TxtTotalall.Value, "Add", Mid(ComboSaletype.Text, 1, 1))
            End If
            ' LinkToAccount runs only when RemoveFromAccount returns True.
            If RemoveFromAccount() = True Then LinkToAccount()
            ' The form is cleared only when myClearText is "Y". Otherwise the saved document stays
            ' on screen.
            If myClearText = "Y" Then ClearText()
            ' The flags are reset so the next save issues no new number unless they are set
            ' again.
            mChkrundoc = "N"
            mChkruntax = "N"
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Rollback itself throws after a failure that follows Commit, or when no
            ' transaction was begun. The empty Catch keeps that from replacing the first error
            ' already shown.
            Try
                myTr.Rollback()
            Catch

            End Try
            Exit Sub
        Finally
            ' Finally runs on every path, including the early Exit Subs inside the Try. The
            ' title always returns to Add mode and the connection is closed.
            Me.Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Builds every bound value in this method. It takes IDbCommand, so the same helper serves all
    ''' three providers and the adapter's SelectCommand.
    ''' </summary>
    Private Function SqlParam(ByVal Cmd As IDbCommand, ByVal Value As Object) As String
        Dim Prm As IDbDataParameter = Cmd.CreateParameter()
        ' Names come from the count already on the command: the first call gives @p0 and the
        ' second @p1. The name goes into the SQL text and the value goes into the parameter.
        ' The command must be cleared before each new statement, or numbering continues and
        ' the old values are sent too.
        Prm.ParameterName = "@p" & Cmd.Parameters.Count
        ' Every value is bound as a string. Convert.ToString turns Nothing and DBNull into an
        ' empty string, so a missing value is written as '' and not as NULL.
        Prm.Value = Convert.ToString(Value)
        Cmd.Parameters.Add(Prm)
        ' The caller splices the returned name into its SQL text at the position the value
        ' belongs.
        Return Prm.ParameterName
    End Function

End Class
