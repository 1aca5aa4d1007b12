Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Repository

Partial Public Class Frm_set
    Inherits Form

#Region "EditData"
    ''' <summary>
    ''' Saves the edits to an existing set document inside one database transaction. It first
    ''' validates the form fields, the grid rows and the lots, then asks the user to confirm. It
    ''' checks that the Sethead row still exists and rewrites that row. It then deletes the
    ''' document's Setdetail, Stcard (from this form only), Setlotno and SetSN rows and rebuilds
    ''' them from the grid, the mySN table and the Setlotno lot table. UpdateStockTotal is called
    ''' with "RECALL" before the old rows go and with "CUT" after the new rows are written.
    ''' </summary>
    Private Sub EditData()

        Dim I, J, K As Integer
        Dim L As Integer
        Dim strSql As String
        ' mNotfound counts leading grid rows with an empty Stcode during the emptiness check
        ' below.
        Dim mNotfound, mCount As Integer
        Dim acMySQLDatareader As MySql.Data.MySqlClient.MySqlDataReader
        Dim acOleDbDataReader As System.Data.OleDb.OleDbDataReader
        Dim acSQLDataReader As System.Data.SqlClient.SqlDataReader
        Dim myTr1 As MySql.Data.MySqlClient.MySqlTransaction
        Dim myTr2 As System.Data.OleDb.OleDbTransaction
        Dim myTr3 As System.Data.SqlClient.SqlTransaction
        Dim mStcarditem As Integer
        ' mLastsum, mCountitem and mLastcost hold the total and the per-unit cost for a non-serial
        ' ("N") row's issue entry.
        Dim mCountitem As Decimal
        Dim mLastcost, mLastsum As Decimal

        ' When editing is not allowed, the method leaves quietly with no message and touches
        ' nothing.
        If mCanedit = "N" Then
            Exit Sub
        End If

        ' Every later query is keyed on Docno, so the edit cannot go on without one.
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If


        ' The set code becomes the Stcode of the stock-card row that receives the finished set, so
        ' it must be present.
        If Trim(TxtSetcode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg6, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' The location combo is resolved through GetLocation for both the header update and the
        ' set's stock-card row.
        If Trim(ComboSetLocationcode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg7, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' For SN type "Y" the FuncChkSN test runs before the blank test, so FuncChkSN also sees an
        ' empty SN when the field is left blank.
        If Mid(ComboSetSNtype.Text, 1, 1) = "Y" Then
            If FuncChkSN(TxtSetSN.Text) = "Y" Then
                MessageBox.Show(mWarningMsg10, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            If Trim(TxtSetSN.Text).Length = 0 Then
                MessageBox.Show(mWarningMsg8, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                TxtSetSN.Focus()
                Exit Sub
            End If
        End If

        ' For SN type "F" a lot number is required, but no FuncChkSN lookup is made.
        If Mid(ComboSetSNtype.Text, 1, 1) = "F" Then
            If Trim(TxtSetSN.Text).Length = 0 Then
                MessageBox.Show(mWarningMsg17, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                TxtSetSN.Focus()
                Exit Sub
            End If
        End If

        ' mNotfound ends above zero only when every row has an empty Stcode. For example, with
        ' rows "", "", "A" it counts 2, then resets to 0 at "A" and stops. With three empty rows
        ' it ends at 3 and the warning is shown.
        mNotfound = 0
        GridView.MoveFirst()
        For I = 0 To GridView.RowCount - 1
            If GridView.GetFocusedRowCellValue("Stcode") = "" Then
                mNotfound += 1
            Else
                mNotfound = 0
                Exit For
            End If
            GridView.MoveNext()
        Next
        ' Focus returns to the first row because the save loop below reads cells through the
        ' focused row.
        GridView.MoveFirst()

        If mNotfound > 0 Then
            MessageBox.Show(mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' ChkLotDoc must pass before any database work starts. The message names the set's lot
        ' number from TxtSetSN.
        If ChkLotDoc() = False Then
            MessageBox.Show(mWarningMsg19 & " Lot: " & TxtSetSN.Text, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            TxtSetSN.Focus()
            Exit Sub
        End If

        ' With zero rows the emptiness loop never runs and leaves mNotfound at 0, so an empty grid
        ' is caught separately here.
        If GridView.RowCount = 0 Then
            MessageBox.Show(mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Nothing has been written yet, so answering No leaves the database untouched.
        If MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then Exit Sub

        ' myConn and myCmd are shared fields whose concrete provider types are chosen here from
        ' myDatabasetype. Everything below uses them only through the common connection and
        ' command members.
        Select Case myDatabasetype
            Case 0                'Access
                myConn = New System.Data.OleDb.OleDbConnection
                myCmd = New System.Data.OleDb.OleDbCommand
            Case 1                'SQL Server
                myConn = New System.Data.SqlClient.SqlConnection
                myCmd = New System.Data.SqlClient.SqlCommand
            Case 2                'MySQL
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        strSql = ""

        Try
            With myConn
                ' An open connection is closed first because ADO.NET does not allow
                ' ConnectionString to be reassigned while the connection is open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With


            ' The header lookup runs before any transaction, so a document deleted by someone else
            ' is reported without changing anything.
            strSql = "Select * From  Sethead Where Docno='" & QuoteSql(TxtDocno.Text) & "' "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()
            ' HasRows is False when no Sethead row matches. The reader and connection are closed
            ' here explicitly, and the Finally block below also runs on this Exit Sub.
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            mySqldr.Close()

            ' Every command after this point sets Transaction to myTr. The "RECALL" stock-total
            ' call that follows runs while the document's old stock-card rows still exist, before
            ' they are deleted.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            '(Begin)Stock Total  
            UpdateStockTotal(TxtDocno.Text, "RECALL", myTr)
            '(End) Stock Total

            Dim mCreditmoney As New Decimal

            mCreditmoney = 0
            ' UpdateTotalSummary forces the grid footer totals to recompute, so the Sumcost
            ' summary value read next reflects the current cell contents.
            GridView.UpdateTotalSummary()
            mCreditmoney = (Sumcost.SummaryItem.SummaryValue)


            '(Begin) Update Sethead 

            strSql = "Update Sethead Set "
            ' CheckDate formats the date for the SQL literal, and text fields pass through
            ' QuoteSql before being placed between quotes.
            strSql += "Days='" & CheckDate(TxtDays.DateTime) & "',"
            strSql += "Times='" & QuoteSql(TxtTimes.Text) & "',"
            strSql += "Projectcode='" & QuoteSql(TxtProjectcode.Text) & "',"
            strSql += "Projectdes='" & QuoteSql(TxtProjectdes.Text) & "',"
            strSql += "Setcode='" & QuoteSql(TxtSetcode.Text) & "',"
            strSql += "Setdes='" & QuoteSql(TxtSetdes.Text) & "',"
            strSql += "Setgroupcode='" & QuoteSql(TxtSetgroupcode.Text) & "',"
            ' The spin-edit values are concatenated unquoted because these columns are numeric.
            strSql += "Setitem=" & TxtSetitem.Value & ","
            strSql += "Setusecount='" & QuoteSql(TxtSetusecount.Text) & "',"
            strSql += "Setcut=" & TxtSetcut.Value & ","
            ' The combo shows a display text, and GetLocation turns it into the stored location
            ' code.
            strSql += "Setlocationcode='" & QuoteSql(GetLocation(ComboSetLocationcode.Text)) & "',"
            ' Only the first character of each option combo is stored, as the one-letter code for
            ' that option.
            strSql += "Setcuttype='" & Mid(ComboSetcuttype.Text, 1, 1) & "',"
            strSql += "Setcosttype='" & Mid(ComboSetcosttype.Text, 1, 1) & "',"
            strSql += "Setminus='" & Mid(ComboSetminus.Text, 1, 1) & "',"
            strSql += "SetSNtype='" & Mid(ComboSetSNtype.Text, 1, 1) & "',"
            strSql += "SetSN='" & QuoteSql(TxtSetSN.Text) & "',"
            strSql += "Setinputquan=" & TxtSetinputquan.Value & ","
            strSql += "Setquan=" & TxtSetquan.Value & ","
            strSql += "Setcost=" & TxtSetcost.Value & ","
            strSql += "Totalsetcost=" & TxtTotalsetcost.Value & ","
            strSql += "Comments='" & QuoteSql(TxtComments.Text) & "',"
            ' myUserCode records the user who made this edit.
            strSql += "Usercode='" & myUserCode & "' "
            strSql += " Where Docno ='" & QuoteSql(TxtDocno.Text) & "' "


            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql
                .Connection = myConn
                .Transaction = myTr
                ' After the header is rewritten, RecalcStcardSN and RecalcStcardLot run inside the
                ' same transaction while the old Stcard and Setlotno rows still exist. Only then
                ' are the old detail, stock-card and lot rows removed so they can be rebuilt.
                .ExecuteNonQuery()
            End With
            '(End) Update Sethead 

            '(Begin) UpdateStLotremain
            RecalcStcardSN(myTr)
            '(End) UpdateStLotremain

            RecalcStcardLot(myTr)

            '(Begin) Delete Setdetail 

            strSql = "Delete From Setdetail "
            ' All of the document's detail lines are removed, and the grid loop below inserts them
            ' again.
            strSql += "Where Docno='" & QuoteSql(TxtDocno.Text) & "' "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            '(End) Delete Setdetail 

            '(Begin) Delete Stcard 

            strSql = "Delete From Stcard "
            ' Only stock-card rows whose Srcdoc equals this form's Name are deleted. Rows with the
            ' same Refdoc that were written by other forms are kept.
            strSql += "Where Refdoc='" & QuoteSql(TxtDocno.Text) & "'" & " And Srcdoc='" & Name & "' "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            '(End) Delete Stcard 

            '(Begin) Delete SetLotno

            strSql = "Delete From Setlotno "
            ' Lot allocations for the document are cleared, and the "F" branch reinserts them from
            ' the Setlotno lot table.
            strSql += "Where Docno='" & QuoteSql(TxtDocno.Text) & "' "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            '(End) Delete SetLotno

            K = 0

            '(Begin) Find Last Transection Stcard

            strSql = "Select Max(Stcarditem) As MaxStcarditem From Stcard "

            ' The maximum is taken over the whole Stcard table, not just this document, because
            ' Stcarditem numbers are shared by all documents. It runs after the deletes, so
            ' numbers freed by this document's old rows can be handed out again.
            With myCmd
                .CommandType = System.Data.CommandType.Text
                .CommandText = strSql
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' An empty Stcard table gives a NULL maximum, in which case K stays 0 and the
                ' first row gets 1.
                If IsDBNull(mySqldr.Item("MaxStcarditem")) = False Then
                    K = mySqldr.Item("MaxStcarditem")
                End If
            End If
            mySqldr.Close()

            ' For example, if the current maximum is 120, the set's receipt row gets 121 and each
            ' later insert raises K first, giving 122, 123 and so on.
            K = K + 1

            '(Begin) Insert Stcard Document

            strSql = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
            strSql += " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode,Lotremain)"
            strSql += " Values (" & K & ","
            strSql += "'" & QuoteSql(TxtSetcode.Text) & "',"
            strSql += "'" & QuoteSql(GetLocation(ComboSetLocationcode.Text)) & "',"
            strSql += "'" & CheckDate(TxtDays.DateTime) & "',"
            strSql += "'" & QuoteSql(TxtTimes.Text) & "',"
            strSql += "'" & Name & "',"
            strSql += "'" & QuoteSql(TxtDocno.Text) & "',"
            ' ShowFormText(Text) is stored in Part.
            strSql += "'" & ShowFormText(Text) & "',"
            strSql += "'" & QuoteSql(TxtSetSN.Text) & "',"
            strSql += "'Y',"
            strSql += "" & TxtSetinputquan.Value & ","
            strSql += "" & TxtSetcost.Value & ","
            strSql += "" & TxtTotalsetcost.Value & ","
            strSql += "'',"
            strSql += "0.0,"
            strSql += "0.0,"
            strSql += "0.0,"
            strSql += "0.0,"
            strSql += "'" & myUserCode & "',"
            ' Lotremain starts equal to the input quantity, so the new set lot is fully available.
            strSql += "" & TxtSetinputquan.Value & ")"

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            '(End) Insert Stcard

            GridView.MoveFirst()
            ' The loop moves the grid focus one row per pass and reads every cell through the
            ' focused row. MoveNext therefore has to run at the end of each pass, including passes
            ' for skipped rows.
            For I = 0 To GridView.RowCount - 1
                ' Rows with a blank Stcode produce no Setdetail or stock-card rows.
                If Trim(GridView.GetFocusedRowCellValue("Stcode")).Length > 0 Then
                    '(Begin) Insert Setdetail 

                    strSql = "Insert Into Setdetail(Docno,Item,Stcode,Stdes,Stgroupcode,Stitem,Usecount,Stcut,Locationcode,Cuttype,"
                    strSql += "Costtype,Stminus,SNtype,SNshow,Quan,Stquan,Cost,Sumcost)"
                    strSql += " Values ('" & QuoteSql(TxtDocno.Text) & "',"
                    ' SqlNumber turns empty numeric cells into 0 so the VALUES list stays well
                    ' formed.
                    strSql += "" & SqlNumber(GridView.GetFocusedRowCellValue("Item")) & ","
                    strSql += "'" & QuoteSql(GridView.GetFocusedRowCellValue("Stcode")) & "',"
                    strSql += "'" & QuoteSql(GridView.GetFocusedRowCellValue("Stdes")) & "',"
                    strSql += "'" & QuoteSql(GridView.GetFocusedRowCellValue("Stgroupcode")) & "',"
                    strSql += "" & SqlNumber(GridView.GetFocusedRowCellValue("Stitem")) & ","
                    strSql += "'" & QuoteSql(GridView.GetFocusedRowCellValue("Usecount")) & "',"
                    strSql += "" & SqlNumber(GridView.GetFocusedRowCellValue("Stcut")) & ","
                    strSql += "'" & QuoteSql(GridView.GetFocusedRowCellValue("Locationcode")) & "',"
                    ' Like the header, each option column stores only the first character of the
                    ' grid text.
                    strSql += "'" & Mid(GridView.GetFocusedRowCellValue("Cuttype"), 1, 1) & "',"
                    strSql += "'" & Mid(GridView.GetFocusedRowCellValue("Costtype"), 1, 1) & "',"
                    strSql += "'" & Mid(GridView.GetFocusedRowCellValue("Stminus"), 1, 1) & "',"
                    strSql += "'" & Mid(GridView.GetFocusedRowCellValue("SNtype"), 1, 1) & "',"
                    strSql += "'" & Mid(GridView.GetFocusedRowCellValue("SNshow"), 1, 1) & "',"
                    strSql += "" & SqlNumber(GridView.GetFocusedRowCellValue("Quan")) & ","
                    strSql += "" & SqlNumber(GridView.GetFocusedRowCellValue("Stquan")) & ","
                    strSql += "" & SqlNumber(GridView.GetFocusedRowCellValue("Cost")) & ","
                    strSql += "" & SqlNumber(GridView.GetFocusedRowCellValue("Sumcost")) & ")"

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = strSql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With

                    '(End) Insert Setdetail 

                    If GridView.GetFocusedRowCellValue("Stcode") <> "-" Then
                        '(Begin) Insert Stcard 
                        J = 0

                        ' Rows whose Stcode is "-" get only a Setdetail line. Other rows get issue
                        ' entries only when Cuttype is "Y", and the SNtype value then picks the
                        ' serial, plain or lot path. Here the whole cell value must equal "Y",
                        ' while the insert above stores only its first character.
                        If GridView.GetFocusedRowCellValue("Cuttype") = "Y" Then
                            If GridView.GetFocusedRowCellValue("SNtype") = "Y" Then
                                ' J counts the mySN rows whose Item matches this grid row, so
                                ' every serial-tracked component must have at least one serial
                                ' chosen.
                                For L = 0 To myDataset.Tables("mySN").Rows.Count - 1
                                    If GridView.GetFocusedRowCellValue("Item") = myDataset.Tables("mySN").Rows(L).Item("Item") Then
                                        J = J + 1
                                    End If
                                Next L

                                ' Exit Sub here skips the Commit at the end, and only the Finally
                                ' block runs.
                                If J = 0 Then
                                    MessageBox.Show(mWarningMsg3, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    Exit Sub
                                End If

                                If myDataset.Tables("mySN").Rows.Count > 0 Then

                                    ' Each matching serial becomes its own issue row of exactly
                                    ' one unit.
                                    For L = 0 To myDataset.Tables("mySN").Rows.Count - 1
                                        If GridView.GetFocusedRowCellValue("Item") = myDataset.Tables("mySN").Rows(L).Item("Item") Then

                                            K = K + 1

                                            '(Begin) Insert Stcard Document

                                            strSql = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                                            strSql += " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode,Lotremain)"
                                            strSql += " Values (" & K & ","
                                            strSql += "'" & GridView.GetFocusedRowCellValue("Stcode") & "',"
                                            ' Each serial is issued from the location recorded
                                            ' with it in mySN, not from the grid row's location.
                                            strSql += "'" & myDataset.Tables("mySN").Rows(L).Item("SNLocation") & "',"
                                            strSql += "'" & CheckDate(TxtDays.DateTime) & "',"
                                            strSql += "'" & TxtTimes.Text & "',"
                                            strSql += "'" & Name & "',"
                                            strSql += "'" & QuoteSql(TxtDocno.Text) & "',"
                                            strSql += "'" & ShowFormText(Text) & "',"
                                            strSql += "'',"
                                            strSql += "'',"
                                            strSql += "0.0,"
                                            strSql += "0.0,"
                                            strSql += "0.0,"
                                            ' Outseries holds the serial, and Refstcarditem points
                                            ' back to the Stcarditem of the receipt row that holds
                                            ' it.
                                            strSql += "'" & myDataset.Tables("mySN").Rows(L).Item("SN") & "',"
                                            strSql += "" & myDataset.Tables("mySN").Rows(L).Item("Stcarditem") & ","
                                            ' The quantity out is 1, so the unit cost and the
                                            ' total cost out are both the row's Cost.
                                            strSql += "1,"
                                            strSql += "" & SqlNumber(GridView.GetFocusedRowCellValue("Cost")) & ","
                                            strSql += "" & SqlNumber(GridView.GetFocusedRowCellValue("Cost")) & ","
                                            strSql += "'" & myUserCode & "',"
                                            strSql += "0.0)"

                                            With myCmd
                                                .CommandType = CommandType.Text
                                                .CommandText = strSql
                                                .Connection = myConn
                                                .Transaction = myTr
                                                .ExecuteNonQuery()
                                            End With

                                            '(End) Insert Stcard

                                            strSql = "Update Stcard Set SNstatus='N' Where Stcode ='" & GridView.GetFocusedRowCellValue("Stcode") & "' "
                                            ' The original receipt row for this serial is found by
                                            ' Stcode, serial and Stcarditem, and is marked 'N' so
                                            ' the serial counts as used.
                                            strSql += " And Inseries ='" & myDataset.Tables("mySN").Rows(L).Item("SN") & "' And Stcarditem=" & myDataset.Tables("mySN").Rows(L).Item("Stcarditem")

                                            With myCmd
                                                .CommandType = CommandType.Text
                                                .CommandText = strSql
                                                .Connection = myConn
                                                .Transaction = myTr
                                                .ExecuteNonQuery()
                                            End With

                                        End If
                                    Next L
                                End If
                            ElseIf GridView.GetFocusedRowCellValue("SNtype") = "N" Then

                                ' For a non-serial row, the unit cost written out is derived as
                                ' Sumcost divided by Stquan. For example, 150 / 3 gives 50. A
                                ' Stquan of zero makes the division throw, and the Catch below
                                ' rolls back.
                                mLastcost = GridView.GetFocusedRowCellValue("Cost")
                                mLastsum = GridView.GetFocusedRowCellValue("Sumcost")
                                mCountitem = mLastsum
                                mCountitem = mLastsum
                                mLastcost = mCountitem / GridView.GetFocusedRowCellValue("Stquan")

                                K = K + 1

                                '(Begin) Insert Stcard Document

                                strSql = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                                strSql += " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode,Lotremain)"
                                strSql += " Values (" & K & ","
                                strSql += "'" & GridView.GetFocusedRowCellValue("Stcode") & "',"
                                ' Plain items are issued from the grid row's own location.
                                strSql += "'" & GridView.GetFocusedRowCellValue("Locationcode") & "',"
                                strSql += "'" & CheckDate(TxtDays.DateTime) & "',"
                                strSql += "'" & TxtTimes.Text & "',"
                                strSql += "'" & Name & "',"
                                strSql += "'" & QuoteSql(TxtDocno.Text) & "',"
                                strSql += "'" & ShowFormText(Text) & "',"
                                strSql += "'',"
                                strSql += "'',"
                                strSql += "0.0,"
                                strSql += "0.0,"
                                strSql += "0.0,"
                                strSql += "'',"
                                ' Refstcarditem is 0 because no particular receipt row is
                                ' referenced. Outstock is Stquan, and Outcost and Outsumcost are
                                ' the derived unit cost and the total.
                                strSql += "0,"
                                strSql += "" & SqlNumber(GridView.GetFocusedRowCellValue("Stquan")) & ","
                                strSql += "" & mLastcost & ","
                                strSql += "" & mCountitem & ","
                                strSql += "'" & myUserCode & "',"
                                strSql += "0.0)"

                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = strSql
                                    .Connection = myConn
                                    .Transaction = myTr
                                    .ExecuteNonQuery()
                                End With

                                '(End) Insert Stcard
                            ElseIf GridView.GetFocusedRowCellValue("SNtype") = "F" Then

                                Dim mCountLot As Integer
                                Dim mTotalLotquan As New Decimal

                                mCountLot = 0
                                mTotalLotquan = 0

                                ' This sums the Lotquan of every lot row allocated to this grid
                                ' item, for the two checks that follow.
                                For L = 0 To myDsStLot.Tables("Setlotno").Rows.Count - 1
                                    If GridView.GetFocusedRowCellValue("Item") = (myDsStLot.Tables("Setlotno").Rows(L).Item("Item")) Then
                                        mCountLot = mCountLot + 1
                                        mTotalLotquan = mTotalLotquan + myDsStLot.Tables("Setlotno").Rows(L).Item("Lotquan")
                                    End If
                                Next L

                                ' A lot-tracked component with no lot allocated stops the save.
                                If mCountLot = 0 Then
                                    MessageBox.Show(mWarningMsg12, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    Exit Sub
                                End If

                                ' The allocated lot total must equal the row's Quan. For example,
                                ' lots of 2 and 3 against a Quan of 4 fail; Quan is then set to 5
                                ' in the grid so the user can see the allocated total, and the
                                ' save stops.
                                If mTotalLotquan <> GridView.GetFocusedRowCellValue("Quan") Then
                                    MessageBox.Show(mWarningMsg15, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), mTotalLotquan)
                                    Exit Sub
                                End If

                                ' Each lot row for this item produces one issue row, one Lotremain
                                ' update and one Setlotno row.
                                If myDsStLot.Tables("Setlotno").Rows.Count > 0 Then

                                    For L = 0 To myDsStLot.Tables("Setlotno").Rows.Count - 1
                                        If GridView.GetFocusedRowCellValue("Item") = (myDsStLot.Tables("Setlotno").Rows(L).Item("Item")) Then

                                            '(Begin) Update Stcard Lotremain 

                                            Dim mLotremain As New Decimal
                                            mLotremain = 0

                                            '(Begin) Find Stcard Instock 

                                            strSql = "Select Lotremain From Stcard  "
                                            ' The remaining balance is read from the stock-card
                                            ' row with this Stcode whose Inseries is the lot
                                            ' number. The read runs inside the transaction, so it
                                            ' sees the effect of RecalcStcardLot. When no row
                                            ' matches, the balance stays 0.
                                            strSql += "  Where Stcode ='" & GridView.GetFocusedRowCellValue("Stcode") & "' "
                                            strSql += " And Inseries ='" & myDsStLot.Tables("Setlotno").Rows(L).Item("Lotno") & "' "

                                            With myCmd
                                                .CommandType = CommandType.Text
                                                .CommandText = strSql
                                                .Connection = myConn
                                                .Transaction = myTr
                                                mySqldr = .ExecuteReader
                                            End With

                                            mySqldr.Read()
                                            If mySqldr.HasRows = True Then
                                                If IsDBNull(mySqldr.Item("Lotremain")) = False Then
                                                    mLotremain = mySqldr.Item("Lotremain")
                                                End If
                                            End If
                                            mySqldr.Close()
                                            '(End) Find Stcard Instock 

                                            If mLotremain - myDsStLot.Tables("Setlotno").Rows(L).Item("Lotquan") < 0 Then
                                                MessageBox.Show(mWarningMsg14 & " Lot: " & myDsStLot.Tables("Setlotno").Rows(L).Item("Lotno"), "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                                Exit Sub
                                            End If

                                            K = K + 1

                                            '(Begin) Insert Stcard Document (Credit)

                                            strSql = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                                            strSql += " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode,Lotremain)"
                                            strSql += " Values (" & K & ","
                                            strSql += "'" & GridView.GetFocusedRowCellValue("Stcode") & "',"
                                            strSql += "'" & myDsStLot.Tables("Setlotno").Rows(L).Item("Lotlocation") & "',"
                                            strSql += "'" & CheckDate(TxtDays.DateTime) & "',"
                                            strSql += "'" & TxtTimes.Text & "',"
                                            strSql += "'" & Name & "',"
                                            strSql += "'" & QuoteSql(TxtDocno.Text) & "',"
                                            strSql += "'" & ShowFormText(Text) & "',"
                                            strSql += "'',"
                                            strSql += "'',"
                                            strSql += "0.0,"
                                            strSql += "0.0,"
                                            strSql += "0.0,"
                                            strSql += "'" & myDsStLot.Tables("Setlotno").Rows(L).Item("Lotno") & "',"
                                            strSql += "" & 0 & ","
                                            strSql += "" & myDsStLot.Tables("Setlotno").Rows(L).Item("Lotquan") & ","
                                            strSql += "" & myDsStLot.Tables("Setlotno").Rows(L).Item("Lotcost") & ","
                                            strSql += "" & myDsStLot.Tables("Setlotno").Rows(L).Item("Lotsumcost") & ","
                                            strSql += "'" & myUserCode & "',"
                                            strSql += "0.0)"

                                            With myCmd
                                                .CommandType = CommandType.Text
                                                .CommandText = strSql
                                                .Connection = myConn
                                                .Transaction = myTr
                                                .ExecuteNonQuery()
                                            End With

                                            '(End) Insert Stcard

                                            If mLotremain - myDsStLot.Tables("Setlotno").Rows(L).Item("Lotquan") = 0 Then
                                                ' InvariantCulture writes the balance with a '.'
                                                ' decimal point whatever the user's locale, so the
                                                ' SQL number parses.
                                                strSql = "Update Stcard Set Lotremain=" & CDec(mLotremain - myDsStLot.Tables("Setlotno").Rows(L).Item("Lotquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " ,"
                                                strSql += "SNstatus='N' "
                                                strSql += " Where Stcode ='" & GridView.GetFocusedRowCellValue("Stcode") & "' "
                                                strSql += " And Inseries ='" & myDsStLot.Tables("Setlotno").Rows(L).Item("Lotno") & "' "

                                                With myCmd
                                                    .CommandType = CommandType.Text
                                                    .CommandText = strSql
                                                    .Connection = myConn
                                                    .Transaction = myTr
                                                    .ExecuteNonQuery()
                                                End With
                                            Else

                                                strSql = "Update Stcard Set Lotremain=" & CDec(mLotremain - myDsStLot.Tables("Setlotno").Rows(L).Item("Lotquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ", "
                                                strSql += "SNstatus='Y' "
                                                strSql += "  Where Stcode ='" & GridView.GetFocusedRowCellValue("Stcode") & "' "
                                                strSql += " And Inseries ='" & myDsStLot.Tables("Setlotno").Rows(L).Item("Lotno") & "' "

                                                With myCmd
                                                    .CommandType = CommandType.Text
                                                    .CommandText = strSql
                                                    .Connection = myConn
                                                    .Transaction = myTr
                                                    .ExecuteNonQuery()
                                                End With

                                            End If

                                            ' The Setlotno rows deleted earlier are rebuilt one by
                                            ' one from the lot table as each lot is issued.
                                            strSql = "Insert Into Setlotno(Docno,Item,Stcode,Lotno,Lotlocation,Lotquan,Lotcost,Lotsumcost) "
                                            strSql += " Values (" & "'" & QuoteSql(TxtDocno.Text) & "',"
                                            strSql += "" & myDsStLot.Tables("Setlotno").Rows(L).Item("Item") & ","
                                            strSql += "'" & myDsStLot.Tables("Setlotno").Rows(L).Item("Stcode") & "',"
                                            strSql += "'" & myDsStLot.Tables("Setlotno").Rows(L).Item("Lotno") & "',"
                                            strSql += "'" & myDsStLot.Tables("Setlotno").Rows(L).Item("Lotlocation") & "',"
                                            strSql += "" & myDsStLot.Tables("Setlotno").Rows(L).Item("Lotquan") & ","
                                            strSql += "" & myDsStLot.Tables("Setlotno").Rows(L).Item("Lotcost") & ","
                                            strSql += "" & myDsStLot.Tables("Setlotno").Rows(L).Item("Lotsumcost") & ")"

                                            With myCmd
                                                .CommandType = CommandType.Text
                                                .CommandText = strSql
                                                .Connection = myConn
                                                .Transaction = myTr
                                                .ExecuteNonQuery()
                                            End With

                                            '(End) Update Stcard Lotremain 

                                        End If
                                    Next L
                                End If
                            End If
                        End If
                        J = 0
                    End If
                End If
                ' This must run on every pass, including blank-Stcode rows, or the focused row
                ' would stop matching I.
                GridView.MoveNext()
            Next

            ' SetSN is rebuilt as a whole, so the saved serial list always matches the mySN table
            ' at the time of saving.
            strSql = "Delete From SetSN "
            strSql += "Where Docno='" & QuoteSql(TxtDocno.Text) & "'"

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            For I = 0 To myDataset.Tables("mySN").Rows.Count - 1
                ' Rows with a blank serial are not saved.
                If Trim(myDataset.Tables("mySN").Rows(I).Item("SN")).Length > 0 Then
                    strSql = "Insert Into SetSN(Docno,Item,SN,SNLocation,Stcarditem)"
                    strSql += " Values ('" & QuoteSql(TxtDocno.Text) & "',"
                    strSql += "" & myDataset.Tables("mySN").Rows(I).Item("Item") & ","
                    strSql += "'" & myDataset.Tables("mySN").Rows(I).Item("SN") & "',"
                    strSql += "'" & myDataset.Tables("mySN").Rows(I).Item("SNLocation") & "',"
                    strSql += "" & myDataset.Tables("mySN").Rows(I).Item("Stcarditem") & ")"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = strSql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                End If
            Next

            '(Begin) Stock Total  
            UpdateStockTotal(TxtDocno.Text, "CUT", myTr)
            '(End) Stock Total

            '(Begin) Save Log 
            Select Case myDatabasetype
                ' The "CUT" stock-total call has just run against the rebuilt rows. The edit log
                ' entry, with action "E", is then written with the same connection, command and
                ' transaction, so it commits or rolls back together with the edit.
                Case 0                'Access   
                    Call SaveLogAccess(Text, Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
                Case 1                'SQL Server
                    Call SaveLogSQLServer(Text, Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
                Case 2                'MySQL
                    Call SaveLogMySQL(Text, Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
            End Select
            '(End) Save Log 

            mCreditmoney = 0
            EdititemFHD()

            ' The commit is reached only when every validation inside the loop has passed and
            ' every statement has succeeded.
            myTr.Commit()
            myConn.Close()

            ' Focus is reset to the first row because the save loop leaves it at the end of the
            ' grid.
            GridView.MoveFirst()

            ' The form is cleared only when myClearText is "Y". mChkrundoc is reset in either
            ' case.
            If myClearText = "Y" Then ClearText()
            mChkrundoc = "N"
            ' Exit Try leaves the Try block, so the Finally block still runs.
            Exit Try

        Catch ex As Exception
            ' The inner Try around Rollback absorbs any error from it. This matters because, if
            ' the failure happened before BeginTransaction, myTr may be Nothing or an already
            ' finished transaction.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                myTr.Rollback()
            Catch
                'Do nothing
            End Try
        Finally
            ' This runs on every exit from the Try, including each Exit Sub inside it. It sets the
            ' caption back to Add mode and closes the connection; the exits before the Try do not
            ' reach it.
            Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try

    End Sub
#End Region

    ''' <summary>
    ''' Concatenating with "" yields the value's text and turns Nothing into an empty string. Only
    ''' the empty case is replaced, and any other value is returned as text exactly as it is.
    ''' </summary>
    Private Function SqlNumber(ByVal value As Object) As String
        ' An empty numeric cell is saved as 0, the column's default.
        If ("" & value).Length = 0 Then Return "0"
        ' The text is returned unquoted because every caller places it in a numeric column
        ' position of an INSERT.
        Return "" & value
    End Function
End Class
