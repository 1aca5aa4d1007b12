Imports DevExpress.XtraSplashScreen
Imports MySql.Data
Partial Public Class Frm_recvother
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves changes to an existing document. It first checks the edit right, the document number
    ''' and the grid, then asks the user to confirm. Inside one transaction it rewrites the header.
    ''' It deletes this document's detail, Stcard, serial and lot rows and rebuilds them from the
    ''' grid and the two in-memory tables. Stock totals are handled around that rebuild, a log entry
    ''' is written, and everything is committed together.
    ''' </summary>
    Private Sub EditData()

        ' When mCanedit is "N" the method returns silently, with no message and no database work.
        If mCanedit = "N" Then Exit Sub
        ' A document number that is empty or only spaces gets mWarningMsg1, since every statement
        ' below keys on it.
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim I As Integer = 0
        ' Cells are read from the focused row, so focus starts at row 0 and MoveNext steps it
        ' forward once per pass.
        GridView.MoveFirst()
        For row = 0 To GridView.RowCount - 1
            If GridView.GetFocusedRowCellValue("Stcode") = "" Then
                I = I + 1
            Else
                I = 0
                Exit For
            End If
            GridView.MoveNext()
        Next
        ' Focus is put back on the first row so later code starts from a known position.
        GridView.MoveFirst()

        If I > 0 Then
            MessageBox.Show(mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If GridView.RowCount = 0 Then
            MessageBox.Show(mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Answering No leaves before any connection is opened, so nothing changes.
        If MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        ' myDatabasetype picks the provider: 0 for OleDb, 1 for SqlClient, 2 for MySQL. Any other
        ' value leaves myConn and myCmd as they were.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlClient.MySqlConnection
                myCmd = New MySqlClient.MySqlCommand
        End Select
        Dim mSql As String = ""

        Try


            With myConn
                ' An open connection is closed first so its ConnectionString can be reassigned and
                ' reopened.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' The header must already exist, because this method only updates it. The lookup runs
            ' before the transaction starts.
            mSql = "Select * From  Recvotherhead Where Docno='" & QuoteStockText(TxtDocno.Text) & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With

            ' HasRows reports whether the query returned any row, whatever Read returned.
            mySqldr.Read()
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ' The reader and connection are closed here, and the Finally block closes the
                ' connection again on the way out.
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            ' The reader is closed before BeginTransaction, because the connection cannot run more
            ' commands while a reader is open on it.
            mySqldr.Close()

            ' Every statement from here to Commit is given myTr, so the header update, the
            ' deletions and the reinserts succeed or roll back as one unit. DeleteStockTotal runs
            ' next with this transaction, before the old Stcard rows go. AddStockTotal runs after
            ' the new ones are written.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            'Save to Stcard total
            DeleteStockTotal(TxtDocno.Text, myTr)

            ' Only the header fields are rewritten. Docno stays as the key, and Usercode is set to
            ' the user making the edit.
            mSql = "Update Recvotherhead Set "
            mSql = mSql & "Refdoc='" & QuoteStockText(TxtRefdoc.Text) & "',"
            mSql = mSql & "Days='" & CheckDate(TxtDays.DateTime) & "',"
            mSql = mSql & "Times='" & QuoteStockText(TxtTimes.Text) & "',"
            mSql = mSql & "Personcode='" & QuoteStockText(TxtPersoncode.Text) & "',"
            mSql = mSql & "Personname='" & QuoteStockText(TxtPersonname.Text) & "',"
            mSql = mSql & "Projectcode='" & QuoteStockText(TxtProjectcode.Text) & "',"
            mSql = mSql & "Opencode='" & QuoteStockText(TxtOpencode.Text) & "',"
            mSql = mSql & "Opendes='" & QuoteStockText(TxtOpendes.Text) & "',"
            ' Totalall is written unquoted as a number, taken from the total box that CalcAmount
            ' keeps in step with the grid summary.
            mSql = mSql & "Totalall=" & TxtTotalamount.Value & ","
            mSql = mSql & "Comments='" & QuoteStockText(TxtComments.Text) & "',"
            mSql = mSql & "Usercode='" & myUserCode & "' "
            mSql = mSql & " Where Docno ='" & QuoteStockText(TxtDocno.Text) & "' "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With


            ' Detail, Stcard, serial and lot rows for this document are all removed, so the loop
            ' below can rebuild them from the current grid and tables without leaving stale or
            ' duplicate entries.
            mSql = "Delete From Recvotherdetail "
            mSql = mSql & "Where Docno='" & QuoteStockText(TxtDocno.Text) & "'"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            ' The Srcdoc filter limits the delete to Stcard rows this form wrote. Rows from other
            ' forms that share the same Refdoc stay.
            mSql = "Delete From Stcard "
            mSql = mSql & "Where Refdoc='" & QuoteStockText(TxtDocno.Text) & "' " & _
                          "And Srcdoc= '" & Me.Name & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()

            End With

            ' Serial numbers come back from myDsRecvOtherSN for each serial-tracked line.
            mSql = "Delete From RecvotherSN "
            mSql = mSql & "Where Docno='" & QuoteStockText(TxtDocno.Text) & "'"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            ' Lot rows come back from myDsRecvOtherLot for each lot-tracked line.
            mSql = "Delete From Recvotherlotno "
            mSql = mSql & "Where Docno='" & QuoteStockText(TxtDocno.Text) & "'"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            Dim row As Integer
            ' New Stcarditem keys are taken by counting up from the current maximum, which is read
            ' after the deletions and inside the transaction. For example, a maximum of 120 gives
            ' 121 and then 122 for the next two Stcard rows.
            Dim mMaxStcarditem As Integer = 0
            mSql = "Select Max(Stcarditem) As MaxStcarditem From Stcard "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' Max over an empty table yields a single NULL, so the counter stays 0 and the
                ' first new row gets 1.
                If Not IsDBNull(mySqldr.Item("MaxStcarditem")) Then
                    mMaxStcarditem = mySqldr.Item("MaxStcarditem")
                End If
            End If
            mySqldr.Close()

            ' Focus goes back to row 0 for the second pass, which writes the rows.
            GridView.MoveFirst()

            For row = 0 To GridView.RowCount - 1

                ' Rows with a blank Stcode get no detail row and no Stcard row. The MoveNext at
                ' the end of the loop still advances past them.
                If Trim(GridView.GetFocusedRowCellValue("Stcode")).Length > 0 Then

                    ' Text cells go through QuoteStockText and numeric cells through SqlNumber, so
                    ' an empty numeric cell is written as 0 instead of leaving a gap in the list.
                    mSql = "Insert Into Recvotherdetail(Docno,Item,Stcode,Stdes,Stgroupcode,Stitem,Usecount,Stcut,Locationcode,Cuttype,"
                    mSql = mSql & " Costtype,Stminus,SNtype,SNshow,Quan,Stquan,Cost,Sumcost,Amount)"
                    mSql = mSql & " Values ('" & QuoteStockText(TxtDocno.Text) & "',"
                    mSql = mSql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Item")) & ","
                    mSql = mSql & "'" & QuoteStockText(GridView.GetFocusedRowCellValue("Stcode")) & "',"
                    mSql = mSql & "'" & QuoteStockText(GridView.GetFocusedRowCellValue("Stdes")) & "',"
                    mSql = mSql & "'" & QuoteStockText(GridView.GetFocusedRowCellValue("Stgroupcode")) & "',"
                    mSql = mSql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Stitem")) & ","
                    mSql = mSql & "'" & QuoteStockText(GridView.GetFocusedRowCellValue("Usecount")) & "',"
                    mSql = mSql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Stcut")) & ","
                    mSql = mSql & "'" & QuoteStockText(GridView.GetFocusedRowCellValue("Locationcode")) & "',"
                    ' Only the first character of each flag column is stored. For example, "Yes"
                    ' is written as "Y".
                    mSql = mSql & "'" & Mid(GridView.GetFocusedRowCellValue("Cuttype"), 1, 1) & "',"
                    mSql = mSql & "'" & Mid(GridView.GetFocusedRowCellValue("Costtype"), 1, 1) & "',"
                    mSql = mSql & "'" & Mid(GridView.GetFocusedRowCellValue("Stminus"), 1, 1) & "',"
                    mSql = mSql & "'" & Mid(GridView.GetFocusedRowCellValue("SNtype"), 1, 1) & "',"
                    mSql = mSql & "'" & Mid(GridView.GetFocusedRowCellValue("SNshow"), 1, 1) & "',"
                    mSql = mSql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Quan")) & ","
                    mSql = mSql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Stquan")) & ","
                    mSql = mSql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Cost")) & ","
                    mSql = mSql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Sumcost")) & ","
                    mSql = mSql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Amount")) & ")"


                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With

                    'save to stcard
                    If GridView.GetFocusedRowCellValue("Stcode") <> "-" Then

                        ' This block runs only for a Stcode other than "-". A "-" line keeps its
                        ' detail row but is never posted to Stcard.
                        Dim mSumqty As Integer
                        Dim mInstock As Decimal
                        ' mSumqty counts the serial or lot rows that belong to this line's Item.
                        ' It starts at 0 and is reset again after the line is done.
                        mSumqty = 0
                        ' Only lines with Cuttype "Y" post to Stcard. SNtype then chooses the
                        ' form: "Y" writes one row per serial, "N" one row for the whole quantity,
                        ' "F" one row per lot. Any other SNtype posts nothing.
                        If GridView.GetFocusedRowCellValue("Cuttype") = "Y" Then
                            If GridView.GetFocusedRowCellValue("SNtype") = "Y" Then
                                ' Every serial in mySN is checked, not only this Item's. A serial
                                ' that is already active in Stcard under another document stops
                                ' the save with mWarningMsg5. This document's own rows were
                                ' deleted above and are also excluded by Refdoc.
                                For rowsn = 0 To myDsRecvOtherSN.Tables("mySN").Rows.Count - 1
                                    mSql = "Select * From  Stcard Where Stcode ='" & QuoteStockText(GridView.GetFocusedRowCellValue("Stcode")) & "' "
                                    mSql = mSql & " And Inseries='" & QuoteStockText(myDsRecvOtherSN.Tables("mySN").Rows(rowsn)("SN")) & "' "
                                    mSql = mSql & " And SNstatus='Y' "
                                    mSql = mSql & " And Refdoc<>'" & QuoteStockText(TxtDocno.Text) & "' "

                                    With myCmd
                                        .CommandType = CommandType.Text
                                        .CommandText = mSql
                                        .Connection = myConn
                                        .Transaction = myTr
                                        mySqldr = .ExecuteReader
                                    End With

                                    mySqldr.Read()
                                    If mySqldr.HasRows = True Then
                                        MessageBox.Show(mWarningMsg5, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                        mySqldr.Close()
                                        ' Leaving here skips Commit. The Finally block still
                                        ' resets the title mode and closes the connection.
                                        Exit Sub
                                    End If
                                    mySqldr.Close()

                                    ' Only serials whose Item matches the focused row count toward
                                    ' this line.
                                    If GridView.GetFocusedRowCellValue("Item") = myDsRecvOtherSN.Tables("mySN").Rows(rowsn)("Item") Then
                                        mSumqty = mSumqty + 1
                                    End If
                                Next

                                ' A serial-tracked line with no serial rows cannot be posted, so
                                ' the save stops with mWarningMsg3.
                                If mSumqty = 0 Then
                                    MessageBox.Show(mWarningMsg3, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    Exit Sub
                                End If

                                If myDsRecvOtherSN.Tables("mySN").Rows.Count > 0 Then
                                    For intsnRow = 0 To myDsRecvOtherSN.Tables("mySN").Rows.Count - 1
                                        If GridView.GetFocusedRowCellValue("Item") = myDsRecvOtherSN.Tables("mySN").Rows(intsnRow)("Item") Then
                                            ' The unit cost is Cost. When Reduceitemmoney is above
                                            ' 0 it becomes Amount divided by Quan instead. For
                                            ' example, Amount 90 over Quan 3 gives 30 per serial.
                                            mInstock = GridView.GetFocusedRowCellValue("Cost")
                                            If GridView.GetFocusedRowCellValue("Reduceitemmoney") > 0 Then
                                                mInstock = GridView.GetFocusedRowCellValue("Amount") / GridView.GetFocusedRowCellValue("Quan")
                                            End If

                                            ' Each Stcard row takes the next key from the shared
                                            ' counter, so serial, plain and lot rows never reuse a
                                            ' number within this save.
                                            mMaxStcarditem = mMaxStcarditem + 1

                                            ' A serial row holds one unit: Instock 1, with Incost
                                            ' and Insumcost both equal to the unit cost. Inseries
                                            ' holds the serial and SNstatus is 'Y'. All out
                                            ' columns and Lotremain are 0. The location comes from
                                            ' the serial's SNLocation, not the grid row.
                                            mSql = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                                            mSql = mSql & " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode,Lotremain)"
                                            mSql = mSql & " Values (" & mMaxStcarditem & ","
                                            mSql = mSql & "'" & QuoteStockText(GridView.GetFocusedRowCellValue("Stcode")) & "',"
                                            mSql = mSql & "'" & QuoteStockText(myDsRecvOtherSN.Tables("mySN").Rows(intsnRow)("SNLocation")) & "',"
                                            mSql = mSql & "'" & CheckDate(TxtDays.DateTime) & "',"
                                            mSql = mSql & "'" & TxtTimes.Text & "',"
                                            mSql = mSql & "'" & Me.Name & "',"
                                            mSql = mSql & "'" & QuoteStockText(TxtDocno.Text) & "',"
                                            mSql = mSql & "'" & ShowFormText(Me.Text) & "',"
                                            mSql = mSql & "'" & QuoteStockText(myDsRecvOtherSN.Tables("mySN").Rows(intsnRow)("SN")) & "',"
                                            mSql = mSql & "'Y',"
                                            mSql = mSql & "" & 1 & ","
                                            mSql = mSql & "" & mInstock & ","
                                            mSql = mSql & "" & mInstock & ","
                                            mSql = mSql & "'',"
                                            mSql = mSql & "0,"
                                            mSql = mSql & "0.0,"
                                            mSql = mSql & "0.0,"
                                            mSql = mSql & "0.0,"
                                            mSql = mSql & "'" & myUserCode & "',"
                                            mSql = mSql & "0.0)"


                                            With myCmd
                                                .CommandType = CommandType.Text
                                                .CommandText = mSql
                                                .Connection = myConn
                                                .Transaction = myTr
                                                .ExecuteNonQuery()
                                            End With

                                            ' Each posted serial is also written back to
                                            ' RecvotherSN with its Item and location, so the
                                            ' document keeps its serial list.
                                            mSql = "Insert Into RecvotherSN(Docno,Item,SN,SNLocation)"
                                            mSql = mSql & " Values ('" & QuoteStockText(TxtDocno.Text) & "',"
                                            mSql = mSql & "" & myDsRecvOtherSN.Tables("mySN").Rows(intsnRow)("Item") & ","
                                            mSql = mSql & "'" & QuoteStockText(myDsRecvOtherSN.Tables("mySN").Rows(intsnRow)("SN")) & "',"
                                            mSql = mSql & "'" & QuoteStockText(myDsRecvOtherSN.Tables("mySN").Rows(intsnRow)("SNLocation")) & "')"

                                            With myCmd
                                                .CommandType = CommandType.Text
                                                .CommandText = mSql
                                                .Connection = myConn
                                                .Transaction = myTr
                                                .ExecuteNonQuery()
                                            End With


                                        End If
                                    Next
                                End If
                            ElseIf GridView.GetFocusedRowCellValue("SNtype") = "N" Then

                                Dim mReduce As Decimal
                                Dim mCost As Decimal
                                Dim mSumcost As Decimal
                                Dim mNetsumcost As Decimal

                                ' The net cost is Sumcost minus Reduceitemmoney, spread over
                                ' Stquan, the quantity in stock units. For example, Sumcost 100,
                                ' reduction 10 and Stquan 24 give a net of 90 and a unit cost of
                                ' 3.75. A Stquan of 0 raises an exception, which lands in the
                                ' Catch and rolls back.
                                mReduce = GridView.GetFocusedRowCellValue("Reduceitemmoney")
                                mCost = GridView.GetFocusedRowCellValue("Cost")
                                mSumcost = GridView.GetFocusedRowCellValue("Sumcost")
                                mNetsumcost = mSumcost
                                mNetsumcost = mSumcost - mReduce
                                mCost = mNetsumcost / GridView.GetFocusedRowCellValue("Stquan")

                                ' One row covers the whole line. Instock is Stquan, Incost is the
                                ' net unit cost and Insumcost is the net total. Inseries and
                                ' SNstatus are left empty.
                                mMaxStcarditem = mMaxStcarditem + 1
                                mSql = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                                mSql = mSql & " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode,Lotremain)"
                                mSql = mSql & " Values (" & mMaxStcarditem & ","
                                mSql = mSql & "'" & QuoteStockText(GridView.GetFocusedRowCellValue("Stcode")) & "',"
                                mSql = mSql & "'" & QuoteStockText(GridView.GetFocusedRowCellValue("Locationcode")) & "',"
                                mSql = mSql & "'" & CheckDate(TxtDays.DateTime) & "',"
                                mSql = mSql & "'" & TxtTimes.Text & "',"
                                mSql = mSql & "'" & Me.Name & "',"
                                mSql = mSql & "'" & QuoteStockText(TxtDocno.Text) & "',"
                                mSql = mSql & "'" & ShowFormText(Me.Text) & "',"
                                mSql = mSql & "'',"
                                mSql = mSql & "'',"
                                mSql = mSql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Stquan")) & ","
                                mSql = mSql & "" & mCost & ","
                                mSql = mSql & "" & mNetsumcost & ","
                                mSql = mSql & "'',"
                                mSql = mSql & "0,"
                                mSql = mSql & "0.0,"
                                mSql = mSql & "0.0,"
                                mSql = mSql & "0.0,"
                                mSql = mSql & "'" & myUserCode & "',"
                                mSql = mSql & "0.0)"

                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = mSql
                                    .Connection = myConn
                                    .Transaction = myTr
                                    .ExecuteNonQuery()
                                End With
                            ElseIf GridView.GetFocusedRowCellValue("SNtype") = "F" Then
                                ' Lot-tracked line: mRowLot walks the lot table, and mLotcost
                                ' holds each lot's unit cost.
                                Dim mRowLot As Integer
                                Dim mLotcost As Decimal

                                ' Lots belong to this line when their Item matches the focused
                                ' row.
                                For rowlot = 0 To myDsRecvOtherLot.Tables("Recvotherlotno").Rows.Count - 1
                                    If GridView.GetFocusedRowCellValue("Item") = myDsRecvOtherLot.Tables("Recvotherlotno").Rows(rowlot)("Item") Then
                                        mSumqty = mSumqty + 1
                                    End If
                                Next
                                ' A lot-tracked line with no lot rows stops the save with
                                ' mWarningMsg7.
                                If mSumqty = 0 Then
                                    MessageBox.Show(mWarningMsg7, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    Exit Sub
                                End If

                                If myDsRecvOtherLot.Tables("Recvotherlotno").Rows.Count > 0 Then
                                    For mRowLot = 0 To myDsRecvOtherLot.Tables("Recvotherlotno").Rows.Count - 1
                                        If GridView.GetFocusedRowCellValue("Item") = myDsRecvOtherLot.Tables("Recvotherlotno").Rows(mRowLot)("Item") Then
                                            ' The unit cost is the lot's Lotamountcost divided by
                                            ' Lotquan, rounded to 2 places. For example, 100 over
                                            ' 3 gives 33.33.
                                            mLotcost = Math.Round(myDsRecvOtherLot.Tables("Recvotherlotno").Rows(mRowLot)("Lotamountcost") / myDsRecvOtherLot.Tables("Recvotherlotno").Rows(mRowLot)("Lotquan"), 2)
                                            mMaxStcarditem = mMaxStcarditem + 1
                                            ' A lot row stores Lotno in Inseries, with SNstatus
                                            ' 'Y'. Instock is Lotquan, Incost is the rounded unit
                                            ' cost and Insumcost is the unrounded Lotamountcost.
                                            ' So 3 × 33.33 = 99.99 can sit beside a total of 100.
                                            mSql = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                                            mSql = mSql & " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode,Lotremain)"
                                            mSql = mSql & " Values (" & mMaxStcarditem & ","
                                            mSql = mSql & "'" & QuoteStockText(GridView.GetFocusedRowCellValue("Stcode")) & "',"
                                            mSql = mSql & "'" & QuoteStockText(myDsRecvOtherLot.Tables("Recvotherlotno").Rows(mRowLot)("Lotlocation")) & "',"
                                            mSql = mSql & "'" & CheckDate(TxtDays.DateTime) & "',"
                                            mSql = mSql & "'" & TxtTimes.Text & "',"
                                            mSql = mSql & "'" & Me.Name & "',"
                                            mSql = mSql & "'" & QuoteStockText(TxtDocno.Text) & "',"
                                            mSql = mSql & "'" & ShowFormText(Me.Text) & "',"
                                            mSql = mSql & "'" & QuoteStockText(myDsRecvOtherLot.Tables("Recvotherlotno").Rows(mRowLot)("Lotno")) & "',"
                                            mSql = mSql & "'Y',"
                                            mSql = mSql & "" & myDsRecvOtherLot.Tables("Recvotherlotno").Rows(mRowLot)("Lotquan") & ","
                                            mSql = mSql & "" & mLotcost & ","
                                            mSql = mSql & "" & myDsRecvOtherLot.Tables("Recvotherlotno").Rows(mRowLot)("Lotamountcost") & ","
                                            mSql = mSql & "'',"
                                            mSql = mSql & "0,"
                                            mSql = mSql & "0.0,"
                                            mSql = mSql & "0.0,"
                                            mSql = mSql & "0.0,"
                                            mSql = mSql & "'" & myUserCode & "',"
                                            ' Lotremain starts equal to the full Lotquan received.
                                            mSql = mSql & "" & myDsRecvOtherLot.Tables("Recvotherlotno").Rows(mRowLot)("Lotquan") & ")"


                                            With myCmd
                                                .CommandType = CommandType.Text
                                                .CommandText = mSql
                                                .Connection = myConn
                                                .Transaction = myTr
                                                .ExecuteNonQuery()
                                            End With

                                            ' The lot is written back to Recvotherlotno with all
                                            ' its cost fields, so the document keeps its lot list.
                                            mSql = "Insert Into Recvotherlotno(Docno,Item,Stcode,Lotno,Lotlocation,Lotquan,Lotcost,Lotsumcost,Lotreducemoney,Lotamountcost,Expdate)"
                                            mSql = mSql & " Values ('" & QuoteStockText(TxtDocno.Text) & "',"
                                            mSql = mSql & "" & myDsRecvOtherLot.Tables("Recvotherlotno").Rows(mRowLot)("Item") & ","
                                            mSql = mSql & "'" & QuoteStockText(myDsRecvOtherLot.Tables("Recvotherlotno").Rows(mRowLot)("Stcode")) & "',"
                                            mSql = mSql & "'" & QuoteStockText(myDsRecvOtherLot.Tables("Recvotherlotno").Rows(mRowLot)("Lotno")) & "',"
                                            mSql = mSql & "'" & QuoteStockText(myDsRecvOtherLot.Tables("Recvotherlotno").Rows(mRowLot)("Lotlocation")) & "',"
                                            mSql = mSql & "" & myDsRecvOtherLot.Tables("Recvotherlotno").Rows(mRowLot)("Lotquan") & ","
                                            mSql = mSql & "" & myDsRecvOtherLot.Tables("Recvotherlotno").Rows(mRowLot)("Lotcost") & ","
                                            mSql = mSql & "" & myDsRecvOtherLot.Tables("Recvotherlotno").Rows(mRowLot)("Lotsumcost") & ","
                                            mSql = mSql & "" & myDsRecvOtherLot.Tables("Recvotherlotno").Rows(mRowLot)("Lotreducemoney") & ","
                                            mSql = mSql & "" & myDsRecvOtherLot.Tables("Recvotherlotno").Rows(mRowLot)("Lotamountcost") & ","
                                            mSql = mSql & "'" & myDsRecvOtherLot.Tables("Recvotherlotno").Rows(mRowLot)("Expdate") & "')"


                                            With myCmd
                                                .CommandType = CommandType.Text
                                                .CommandText = mSql
                                                .Connection = myConn
                                                .Transaction = myTr
                                                .ExecuteNonQuery()
                                            End With

                                        End If
                                    Next
                                End If
                            End If
                        End If

                        ' The count is cleared so the next grid line starts from zero.
                        mSumqty = 0


                    End If

                End If

                ' Focus moves forward on every pass, including skipped rows, so the next pass
                ' reads the next row's cells.
                GridView.MoveNext()
            Next

            'Save to Stcard total
            AddStockTotal(TxtDocno.Text, myTr)

            'saveLog
            Select Case myDatabasetype
                ' The log entry uses action "E". Each cast matches the provider objects created
                ' above, and passing myTr makes the log entry part of the same transaction.
                Case 0
                    SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "E", "", DirectCast(myConn, OleDb.OleDbConnection), DirectCast(myCmd, OleDb.OleDbCommand), DirectCast(myTr, OleDb.OleDbTransaction))
                Case 1
                    SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "E", "", DirectCast(myConn, SqlClient.SqlConnection), DirectCast(myCmd, SqlClient.SqlCommand), DirectCast(myTr, SqlClient.SqlTransaction))
                Case 2
                    SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "E", "", DirectCast(myConn, MySqlClient.MySqlConnection), DirectCast(myCmd, MySqlClient.MySqlCommand), DirectCast(myTr, MySqlClient.MySqlTransaction))
            End Select

            ' EdititemFHD runs while the transaction is still open, after logging and before
            ' Commit.
            EdititemFHD()

            ' Commit makes the header update, all deletions, the rebuilt rows and the log entry
            ' permanent together.
            myTr.Commit()

            myConn.Close()

            GridView.MoveFirst()

            ' When myClearText is "Y" the form is emptied after a successful save.
            If myClearText = "Y" Then ClearText()
            ' mChkrundoc goes back to "N". BtnRundoc sets it to "Y" when it generates a fresh
            ' number.
            mChkrundoc = "N"

        Catch ex As Exception
            ' The user sees the error text. The inner Try swallows any failure of Rollback itself,
            ' for example when the error happened before BeginTransaction.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' This runs after success, failure or any Exit Sub inside the Try. It puts the title
            ' back in Add mode and closes the connection.
            Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' The value is turned into text with the &amp; operator, which treats Nothing as empty. So
    ''' Nothing and "" both become "0", and 12.5 becomes "12.5".
    ''' </summary>
    Private Function SqlNumber(ByVal value As Object) As String
        ' An empty numeric cell is saved as 0, the column's default.
        If ("" & value).Length = 0 Then Return "0"
        ' Any other value is returned unchanged and unquoted, so it must already be valid numeric
        ' text for the statement.
        Return "" & value
    End Function
End Class
