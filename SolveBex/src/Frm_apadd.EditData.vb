Imports MySql.Data.MySqlClient
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid


Partial Public Class Frm_apadd
    Inherits Form

#Region "Subs Method"
    ''' <summary>
    ''' Rewrites a saved document from the form in one ReadCommitted transaction. It checks that the
    ''' header exists and reads the old Newall. It then updates the header, deletes and re-inserts
    ''' details, lots, stock card rows, serial numbers and cash rows, adjusts the payable card, logs
    ''' an "E" entry and commits. Account posting runs only after the commit. An exception inside
    ''' the Try shows the error and attempts a rollback, and the Finally resets the form to Add mode
    ''' and closes the connection.
    ''' </summary>
    Private Sub EditData()
        ' These three are declared As Object so the same late-bound statements can set
        ' CommandType, CommandText, Connection and Transaction whichever of the OleDb, SqlClient
        ' or MySql types myConn and myCmd hold. Each is set back to Nothing after use while the
        ' shared fields keep the objects themselves.
        Dim mySqlTrans As Object
        Dim myCmds As Object
        Dim mySqlConns As Object
        Dim strs As String
        Dim myds As DataSet
        Dim i As Integer
        Dim k As Integer
        Dim mRunnumber As Integer
        Dim myItem As Integer
        Dim mOldnewall As Decimal
        Dim mTotalcostin As Decimal
        Dim mMoneycostin As Decimal
        Dim mQuancostin As Decimal
        Dim mCostin As Decimal
        Dim mStock As Decimal
        Dim mMasterCost As Decimal
        Dim mMasterSumCost As Decimal
        Dim mLotCostIn As Decimal

        Dim mTotalpurchasemoney As Decimal
        Dim mTotalpay As Decimal
        Dim mTotalreduce As Decimal
        Dim mTotaladd As Decimal
        Dim mTotalcredit As Decimal

        ' A form without edit rights returns silently, with no message and no change to the mode
        ' text.
        If Me.mCanedit = "N" Then
            Exit Sub
        End If

        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' The receiving document number is required because it is saved in the header and is the
        ' key for the payable card lookup further down.
        If Trim(TxtRecvdoc.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg5, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' A zero Newall blocks the edit before the confirmation prompt, so no connection is opened
        ' and nothing is written.
        If TxtNewall.Value = 0 Then
            MessageBox.Show(mWarningMsg7, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        ' The shared connection and command are recreated on each edit to match the configured
        ' database type. Later steps therefore only rely on the members the three providers have
        ' in common.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        strs = ""
        Try
            mySqlConns = myConn
            ' Closing first lets the connection string be replaced even when another routine left
            ' the shared connection open.
            If mySqlConns.State = ConnectionState.Open Then mySqlConns.Close()
            mySqlConns.ConnectionString = myStrConn
            mySqlConns.Open()
            mySqlConns = Nothing

            strs = "Select * From View_cash Where Refdoc='" & EscSqlText(TxtDocno.Text) & "' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(strs, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(strs, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(strs, myConn)
            End Select
            myds = New DataSet
            myAdapter.Fill(myds, "View_cash")

            ' This existence check runs before the transaction begins. If the document has been
            ' removed meanwhile, the method exits here, and the Finally still runs and resets the
            ' mode.
            strs = "Select * From  Apaddhead Where Docno='" & EscSqlText(TxtDocno.Text) & "' "
            myCmds = myCmd
            myCmds.CommandType = CommandType.Text
            myCmds.CommandText = strs
            myCmds.Connection = myConn
            mySqldr = myCmds.ExecuteReader
            myCmds = Nothing
            mySqldr.Read()
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            mySqldr.Close()

            ' From here on every command sets Transaction to myTr, which the providers require for
            ' commands on a connection with an open transaction. The header update and all
            ' deletes, inserts and the log entry therefore commit or roll back together.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            ' The "CUT" call runs while the old stock card rows still exist. The matching "RECALL"
            ' call near the end runs after the new rows are inserted. Both run inside myTr, so the
            ' stock totals are taken out and put back around the rewrite.
            UpdateStockTotal(TxtDocno.Text, "CUT", myTr)
            RecalcStcardLot(myTr)
            AddCash()
            mOldnewall = 0
            ' The previous Newall is read before the header update overwrites it, because the
            ' payable card adjustment below must back the old value out. With no header row it
            ' stays zero.
            strs = "Select * From Apaddhead Where Docno ='" & EscSqlText(TxtDocno.Text) & "' "
            mySqlTrans = myCmd
            mySqlTrans.CommandType = CommandType.Text
            mySqlTrans.CommandText = strs
            mySqlTrans.Connection = myConn
            mySqlTrans.Transaction = myTr
            mySqldr = mySqlTrans.ExecuteReader
            mySqlTrans = Nothing
            mySqldr.Read()
            If mySqldr.HasRows = True Then mOldnewall = mySqldr.Item("Newall")
            mySqldr.Close()

            strs = "Update Apaddhead Set "
            strs = strs & "Days='" & CheckDate(TxtDays.DateTime) & "',"
            strs = strs & "Times='" & EscSqlText(TxtTimes.Text) & "',"
            strs = strs & "Recvdoc='" & EscSqlText(TxtRecvdoc.Text) & "',"
            strs = strs & "Recvday='" & CheckDate(TxtRecvday.DateTime) & "',"
            strs = strs & "Refdoc='" & EscSqlText(TxtPodoc.Text) & "',"
            strs = strs & "Apcode='" & EscSqlText(TxtApcode.Text) & "',"
            strs = strs & "Aptitle='" & EscSqlText(TxtAptitle.Text) & "',"
            strs = strs & "Apname='" & EscSqlText(TxtApname.Text) & "',"
            strs = strs & "Apaddr1='" & EscSqlText(TxtApaddr1.Text) & "',"
            strs = strs & "Apaddr2='" & EscSqlText(TxtApaddr2.Text) & "',"
            strs = strs & "Apemail='" & EscSqlText(TxtApemail.Text) & "',"
            strs = strs & "Aptel='" & EscSqlText(TxtAptel.Text) & "',"
            strs = strs & "Apfax='" & EscSqlText(TxtApfax.Text) & "',"
            ' Buytype and Taxtype are stored as the first character of each combo's text, not as
            ' the selected index.
            strs = strs & "Buytype='" & Mid(ComboBuytype.Text, 1, 1) & "',"
            strs = strs & "Taxtype='" & Mid(ComboTaxtype.Text, 1, 1) & "',"
            strs = strs & "Taxrate=" & TxtTaxrate.Value & ","
            strs = strs & "Reason='" & EscSqlText(TxtReason.Text) & "',"
            strs = strs & "Comments='" & EscSqlText(TxtComments.Text) & "',"
            strs = strs & "Totalamount=" & TxtTotalamount.Value & ","
            strs = strs & "Totaltrade=" & TxtTotaltrade.Value & ","
            strs = strs & "Totaltax=" & TxtTotaltax.Value & ","
            strs = strs & "Totalall=" & TxtTotalall.Value & ","
            strs = strs & "Oldmoney=" & TxtOldmoney.Value & ","
            strs = strs & "Newmoney=" & TxtNewmoney.Value & ","
            strs = strs & "Newdiff=" & TxtNewdiff.Value & ","
            strs = strs & "Newtax=" & TxtNewtax.Value & ","
            strs = strs & "Newall=" & TxtNewall.Value & ","
            strs = strs & "Usercode='" & myUserCode & "',"
            strs = strs & "Aptaxid='" & LbAptaxid.Text & "',"
            strs = strs & "Apbranchcode='" & Trim(LbApbranchcode.Text) & "',"
            strs = strs & "Totalnovat=" & TxtTotalnovat.Value & " "
            strs = strs & " Where Docno ='" & EscSqlText(TxtDocno.Text) & "' "
            myCmds = myCmd
            myCmds.CommandType = CommandType.Text
            myCmds.CommandText = strs
            myCmds.Connection = myConn
            myCmds.Transaction = myTr
            myCmds.ExecuteNonQuery()
            myCmds = Nothing

            ' Details, lots and this form's stock card rows are deleted and then rebuilt from the
            ' grid and the in-memory lot and serial tables, rather than updated row by row. Rows
            ' removed on screen therefore disappear from the database.
            strs = "Delete From Apadddetail "
            strs = strs & "Where Docno='" & EscSqlText(TxtDocno.Text) & "'"
            mySqlTrans = myCmd
            mySqlTrans.CommandType = CommandType.Text
            mySqlTrans.CommandText = strs
            mySqlTrans.Connection = myConn
            mySqlTrans.Transaction = myTr
            mySqlTrans.ExecuteNonQuery()
            mySqlTrans = Nothing

            strs = "Delete From Apaddlotno "
            strs = strs & "Where Docno='" & EscSqlText(TxtDocno.Text) & "' "
            mySqlTrans = myCmd
            mySqlTrans.CommandType = CommandType.Text
            mySqlTrans.CommandText = strs
            mySqlTrans.Connection = myConn
            mySqlTrans.Transaction = myTr
            mySqlTrans.ExecuteNonQuery()
            mySqlTrans = Nothing

            strs = "Delete From Stcard "
            ' Only stock card rows whose Srcdoc equals this form's Name are removed, so movements
            ' written by other forms under the same Refdoc stay.
            strs = strs & "Where Refdoc='" & EscSqlText(Me.TxtDocno.Text) & "' And Srcdoc= '" & Me.Name & "' "
            mySqlTrans = myCmd
            mySqlTrans.CommandType = CommandType.Text
            mySqlTrans.CommandText = strs
            mySqlTrans.Connection = myConn
            mySqlTrans.Transaction = myTr
            mySqlTrans.ExecuteNonQuery()
            mySqlTrans = Nothing

            ' The loop walks the grid by moving the focus. Every cell read below uses the focused
            ' row, and MoveNext at the end of each pass advances it, so RowCount passes starting
            ' from the first row cover each row once.
            Me.GridView.MoveFirst()

            For i = 0 To Me.GridView.RowCount - 1

                ' Rows with a blank stock code are skipped entirely: they get no detail row and no
                ' stock card row.
                If Trim(Me.GridView.GetFocusedRowCellValue("Stcode")).Length > 0 Then

                    strs = "Insert Into Apadddetail(Docno,Item,Stcode,Stdes,Stgroupcode,Stitem,Usecount,Stcut,Locationcode,Cuttype,"
                    strs = strs & " Costtype,Stminus,SNtype,SNshow,Oldquan,Quan,Stquan,Cost,Oldsumcost,Sumcost,Reduceitempercent,Reduceitemmoney,Amount,Vatcalc)"
                    strs = strs & " Values ('" & EscSqlText(TxtDocno.Text) & "',"
                    strs = strs & "" & SqlNumber(Me.GridView.GetFocusedRowCellValue("Item")) & ","
                    strs = strs & "'" & EscSqlText(Me.GridView.GetFocusedRowCellValue("Stcode")) & "',"
                    strs = strs & "'" & EscSqlText(Me.GridView.GetFocusedRowCellValue("Stdes")) & "',"
                    strs = strs & "'" & EscSqlText(Me.GridView.GetFocusedRowCellValue("Stgroupcode")) & "',"

                    strs = strs & "" & SqlNumber(Me.GridView.GetFocusedRowCellValue("Stitem")) & ","
                    strs = strs & "'" & EscSqlText(Me.GridView.GetFocusedRowCellValue("Usecount")) & "',"
                    strs = strs & "" & SqlNumber(Me.GridView.GetFocusedRowCellValue("Stcut")) & ","
                    strs = strs & "'" & EscSqlText(Me.GridView.GetFocusedRowCellValue("Locationcode")) & "',"
                    ' Cuttype, Costtype, Stminus, SNtype and SNshow are saved as the first
                    ' character of each cell.
                    strs = strs & "'" & EscSqlText(Mid(Me.GridView.GetFocusedRowCellValue("Cuttype"), 1, 1)) & "',"
                    strs = strs & "'" & EscSqlText(Mid(Me.GridView.GetFocusedRowCellValue("Costtype"), 1, 1)) & "',"
                    strs = strs & "'" & EscSqlText(Mid(Me.GridView.GetFocusedRowCellValue("Stminus"), 1, 1)) & "',"
                    strs = strs & "'" & EscSqlText(Mid(Me.GridView.GetFocusedRowCellValue("SNtype"), 1, 1)) & "',"
                    strs = strs & "'" & EscSqlText(Mid(Me.GridView.GetFocusedRowCellValue("SNshow"), 1, 1)) & "',"
                    strs = strs & "" & SqlNumber(Me.GridView.GetFocusedRowCellValue("Oldquan")) & ","
                    strs = strs & "" & SqlNumber(Me.GridView.GetFocusedRowCellValue("Quan")) & ","
                    strs = strs & "" & SqlNumber(Me.GridView.GetFocusedRowCellValue("Stquan")) & ","
                    strs = strs & "" & SqlNumber(Me.GridView.GetFocusedRowCellValue("Cost")) & ","
                    strs = strs & "" & SqlNumber(Me.GridView.GetFocusedRowCellValue("Oldsumcost")) & ","
                    strs = strs & "" & SqlNumber(Me.GridView.GetFocusedRowCellValue("Sumcost")) & ","
                    strs = strs & "" & SqlNumber(Me.GridView.GetFocusedRowCellValue("Reduceitempercent")) & ","
                    strs = strs & "" & SqlNumber(Me.GridView.GetFocusedRowCellValue("Reduceitemmoney")) & ","
                    strs = strs & "" & SqlNumber(Me.GridView.GetFocusedRowCellValue("Amount")) & ","
                    strs = strs & "'" & EscSqlText(Me.GridView.GetFocusedRowCellValue("Vatcalc")) & "')"
                    mySqlTrans = myCmd
                    mySqlTrans.CommandType = CommandType.Text
                    mySqlTrans.CommandText = strs
                    mySqlTrans.Connection = myConn
                    mySqlTrans.Transaction = myTr
                    mySqlTrans.ExecuteNonQuery()
                    mySqlTrans = Nothing


                    ' The running number is reset for each grid row and then reloaded from the
                    ' highest Stcarditem before any insert.
                    mRunnumber = 0

                    ' Stock card rows are written only when Quan is positive, the code is not "-"
                    ' and Cuttype is "Y". SNtype then picks one of three ways: "Y" writes one row
                    ' per serial number, "N" one row for the whole quantity, and "F" one row per
                    ' lot. Any other SNtype writes no stock card row.
                    If Me.GridView.GetFocusedRowCellValue("Quan") > 0 Then
                        If Me.GridView.GetFocusedRowCellValue("Stcode") <> "-" Then
                            myItem = 0
                            If Me.GridView.GetFocusedRowCellValue("Cuttype") = "Y" Then
                                If Me.GridView.GetFocusedRowCellValue("SNtype") = "Y" Then
                                    ' Counts the serial numbers entered for this grid item. A
                                    ' serial-tracked item with none shows the warning and leaves
                                    ' the method before the commit. The Finally then closes the
                                    ' connection with none of this edit's writes committed and
                                    ' returns the form to Add mode.
                                    For k = 0 To myDataset.Tables("mySN").Rows.Count - 1
                                        If Me.GridView.GetFocusedRowCellValue("Item") = myDataset.Tables("mySN").Rows.Item(k).Item("Item") Then
                                            myItem = myItem + 1
                                        End If
                                    Next
                                    If myItem = 0 Then
                                        MessageBox.Show(mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                        Exit Sub
                                    End If
                                    If myDataset.Tables("mySN").Rows.Count > 0 Then
                                        For k = 0 To myDataset.Tables("mySN").Rows.Count - 1
                                            If Me.GridView.GetFocusedRowCellValue("Item") = myDataset.Tables("mySN").Rows.Item(k).Item("Item") Then
                                                ' Max is requested again for each serial inside
                                                ' myTr, so it sees the row inserted for the previous
                                                ' serial and each serial gets the next Stcarditem.
                                                ' An empty Stcard returns DBNull, which leaves the
                                                ' running number at 0 so the first item is 1.
                                                strs = "Select Max(Stcarditem) As Maxitem From Stcard "
                                                mySqlTrans = myCmd
                                                mySqlTrans.CommandType = CommandType.Text
                                                mySqlTrans.CommandText = strs
                                                mySqlTrans.Connection = myConn
                                                mySqlTrans.Transaction = myTr
                                                mySqldr = mySqlTrans.ExecuteReader
                                                mySqlTrans = Nothing
                                                mySqldr.Read()
                                                If mySqldr.HasRows = True Then
                                                    If Not IsDBNull(mySqldr.Item("Maxitem")) Then mRunnumber = mySqldr.Item("Maxitem")
                                                End If
                                                mySqldr.Close()

                                                ' Each serial becomes one incoming unit at the
                                                ' serial's own location. It gets Instock 1, Incost
                                                ' and Insumcost both equal to the line's Cost,
                                                ' Inseries holding the serial and SNstatus "Y".
                                                ' Example: Cost 250 gives Incost 250 and Insumcost
                                                ' 250.
                                                strs = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                                                strs = strs & " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode,Lotremain)"
                                                strs = strs & " Values (" & mRunnumber + 1 & ","
                                                strs = strs & "'" & Me.GridView.GetFocusedRowCellValue("Stcode") & "',"
                                                strs = strs & "'" & myDataset.Tables("mySN").Rows.Item(k).Item("SNLocation") & "',"
                                                strs = strs & "'" & CheckDate(TxtDays.DateTime) & "',"
                                                strs = strs & "'" & Me.TxtTimes.Text & "',"
                                                strs = strs & "'" & Me.Name & "',"
                                                strs = strs & "'" & EscSqlText(Me.TxtDocno.Text) & "',"
                                                strs = strs & "'" & ShowFormText(Me.Text) & "',"
                                                strs = strs & "'" & EscSqlText(myDataset.Tables("mySN").Rows.Item(k).Item("SN")) & "',"
                                                strs = strs & "'" & "Y" & "',"
                                                strs = strs & "" & "1" & ","
                                                strs = strs & "" & SqlNumber(Me.GridView.GetFocusedRowCellValue("Cost")) & ","
                                                strs = strs & "" & SqlNumber(Me.GridView.GetFocusedRowCellValue("Cost")) & ","
                                                strs = strs & "''" & ","
                                                strs = strs & "" & "0.0" & ","
                                                strs = strs & "" & "0.0" & ","
                                                strs = strs & "" & "0.0" & ","
                                                strs = strs & "" & "0.0" & ","
                                                strs = strs & "'" & myUserCode & "',"
                                                strs = strs & "" & "0.0" & ")"
                                                mySqlTrans = myCmd
                                                mySqlTrans.CommandType = CommandType.Text
                                                mySqlTrans.CommandText = strs
                                                mySqlTrans.Connection = myConn
                                                mySqlTrans.Transaction = myTr
                                                mySqlTrans.ExecuteNonQuery()
                                                mySqlTrans = Nothing
                                            End If
                                        Next
                                    End If
                                ElseIf Me.GridView.GetFocusedRowCellValue("SNtype") = "N" Then

                                    strs = "Select Max(Stcarditem) As Maxitem From Stcard "
                                    mySqlTrans = myCmd
                                    mySqlTrans.CommandType = CommandType.Text
                                    mySqlTrans.CommandText = strs
                                    mySqlTrans.Connection = myConn
                                    mySqlTrans.Transaction = myTr
                                    mySqldr = mySqlTrans.ExecuteReader
                                    mySqlTrans = Nothing
                                    mySqldr.Read()
                                    If mySqldr.HasRows = True Then
                                        If Not IsDBNull(mySqldr.Item("Maxitem")) Then mRunnumber = mySqldr.Item("Maxitem")
                                    End If
                                    mySqldr.Close()

                                    ' The unit cost is the line total after the item discount,
                                    ' divided by Stquan. Example: Sumcost 1000, Reduceitemmoney
                                    ' 100 and Stquan 3 give mCostin 900 and mQuancostin 300. A
                                    ' zero Stquan makes this step throw, and the Catch rolls back
                                    ' the whole edit.
                                    mMoneycostin = Me.GridView.GetFocusedRowCellValue("Reduceitemmoney")
                                    mTotalcostin = Me.GridView.GetFocusedRowCellValue("Sumcost")
                                    mCostin = mTotalcostin - mMoneycostin
                                    mQuancostin = mCostin / Me.GridView.GetFocusedRowCellValue("Stquan")

                                    ' One row carries the whole quantity at the grid row's
                                    ' location. Instock is Stquan, Incost is the unit cost and
                                    ' Insumcost is the discounted total.
                                    strs = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                                    strs = strs & " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode,Lotremain)"
                                    strs = strs & " Values (" & mRunnumber + 1 & ","
                                    strs = strs & "'" & Me.GridView.GetFocusedRowCellValue("Stcode") & "',"
                                    strs = strs & "'" & Me.GridView.GetFocusedRowCellValue("Locationcode") & "',"
                                    strs = strs & "'" & CheckDate(TxtDays.DateTime) & "',"
                                    strs = strs & "'" & Me.TxtTimes.Text & "',"
                                    strs = strs & "'" & Me.Name & "',"
                                    strs = strs & "'" & EscSqlText(Me.TxtDocno.Text) & "',"
                                    strs = strs & "'" & ShowFormText(Me.Text) & "',"
                                    strs = strs & "''" & ","
                                    strs = strs & "''" & ","
                                    strs = strs & "" & SqlNumber(Me.GridView.GetFocusedRowCellValue("Stquan")) & ","
                                    strs = strs & "" & mQuancostin & ","
                                    strs = strs & "" & mCostin & ","
                                    strs = strs & "''" & ","
                                    strs = strs & "" & "0.0" & ","
                                    strs = strs & "" & "0.0" & ","
                                    strs = strs & "" & "0.0" & ","
                                    strs = strs & "" & "0.0" & ","
                                    strs = strs & "'" & myUserCode & "',"
                                    strs = strs & "" & "0.0" & ")"
                                    mySqlTrans = myCmd
                                    mySqlTrans.CommandType = CommandType.Text
                                    mySqlTrans.CommandText = strs
                                    mySqlTrans.Connection = myConn
                                    mySqlTrans.Transaction = myTr
                                    mySqlTrans.ExecuteNonQuery()
                                    mySqlTrans = Nothing

                                ElseIf Me.GridView.GetFocusedRowCellValue("SNtype") = "F" Then

                                    ' For lots, Max is read once and the running number is then
                                    ' incremented in memory for each lot of the item, so the lots
                                    ' of one line get consecutive Stcarditem values.
                                    strs = "Select Max(Stcarditem) As Maxitem From Stcard "
                                    mySqlTrans = myCmd
                                    mySqlTrans.CommandType = CommandType.Text
                                    mySqlTrans.CommandText = strs
                                    mySqlTrans.Connection = myConn
                                    mySqlTrans.Transaction = myTr
                                    mySqldr = mySqlTrans.ExecuteReader
                                    mySqlTrans = Nothing
                                    mySqldr.Read()
                                    If mySqldr.HasRows = True Then
                                        If Not IsDBNull(mySqldr.Item("Maxitem")) Then mRunnumber = mySqldr.Item("Maxitem")
                                    End If
                                    mySqldr.Close()

                                    ' myItem was set to zero earlier for this row. A lot-tracked
                                    ' item with no lots shows the warning and exits before the
                                    ' commit, as in the serial case.
                                    For k = 0 To myDsApLot.Tables("Apaddlotno").Rows.Count - 1
                                        If Me.GridView.GetFocusedRowCellValue("Item") = myDsApLot.Tables("Apaddlotno").Rows.Item(k).Item("Item") Then
                                            myItem = myItem + 1
                                        End If
                                    Next
                                    If myItem = 0 Then
                                        MessageBox.Show(mWarningMsg8, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                        Exit Sub
                                    End If
                                    If myDsApLot.Tables("Apaddlotno").Rows.Count > 0 Then
                                        For k = 0 To myDsApLot.Tables("Apaddlotno").Rows.Count - 1
                                            If Me.GridView.GetFocusedRowCellValue("Item") = myDsApLot.Tables("Apaddlotno").Rows.Item(k).Item("Item") Then
                                                ' A lot's unit cost is its amount cost divided by
                                                ' its quantity, rounded to two places. Example:
                                                ' Lotamountcost 1000 and Lotquan 3 give 333.33,
                                                ' while Insumcost keeps the unrounded 1000.
                                                mQuancostin = Math.Round(myDsApLot.Tables("Apaddlotno").Rows.Item(k).Item("Lotamountcost") / myDsApLot.Tables("Apaddlotno").Rows.Item(k).Item("Lotquan"), 2)
                                                mRunnumber = mRunnumber + 1
                                                ' The lot's incoming row starts with Lotremain equal
                                                ' to Lotquan, SNstatus "N" and the lot's own
                                                ' location.
                                                strs = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                                                strs = strs & " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode,Lotremain)"
                                                strs = strs & " Values (" & mRunnumber & ","
                                                strs = strs & "'" & Me.GridView.GetFocusedRowCellValue("Stcode") & "',"
                                                strs = strs & "'" & myDsApLot.Tables("Apaddlotno").Rows.Item(k).Item("Lotlocation") & "',"
                                                strs = strs & "'" & CheckDate(TxtDays.DateTime) & "',"
                                                strs = strs & "'" & Me.TxtTimes.Text & "',"
                                                strs = strs & "'" & Me.Name & "',"
                                                strs = strs & "'" & EscSqlText(Me.TxtDocno.Text) & "',"
                                                strs = strs & "'" & ShowFormText(Me.Text) & "',"
                                                strs = strs & "''" & ","
                                                strs = strs & "'N',"
                                                strs = strs & "" & myDsApLot.Tables("Apaddlotno").Rows.Item(k).Item("Lotquan") & ","
                                                strs = strs & "" & mQuancostin & ","
                                                strs = strs & "" & myDsApLot.Tables("Apaddlotno").Rows.Item(k).Item("Lotamountcost") & ","
                                                strs = strs & "" & "''" & ","
                                                strs = strs & "" & "0" & ","
                                                strs = strs & "" & "0.0" & ","
                                                strs = strs & "" & "0.0" & ","
                                                strs = strs & "" & "0.0" & ","
                                                strs = strs & "'" & myUserCode & "',"
                                                strs = strs & "" & myDsApLot.Tables("Apaddlotno").Rows.Item(k).Item("Lotquan") & ")"
                                                mySqlTrans = myCmd
                                                mySqlTrans.CommandType = CommandType.Text
                                                mySqlTrans.CommandText = strs
                                                mySqlTrans.Connection = myConn
                                                mySqlTrans.Transaction = myTr
                                                mySqlTrans.ExecuteNonQuery()
                                                mySqlTrans = Nothing

                                                mStock = 0
                                                mMasterCost = 0
                                                mLotCostIn = 0
                                                mMasterSumCost = 0
                                                ' Looks up the stock card row whose Inseries holds
                                                ' this lot number. Its values load only when
                                                ' Lotremain is not DBNull. Otherwise all three stay
                                                ' zero, the average below becomes this lot's own
                                                ' cost, and the update matches no row.
                                                strs = "Select Instock,Lotremain,Insumcost From Stcard  "
                                                strs = strs & "  Where Stcode ='" & Me.GridView.GetFocusedRowCellValue("Stcode") & "' "
                                                strs = strs & " And Inseries ='" & EscSqlText(myDsApLot.Tables("Apaddlotno").Rows.Item(k).Item("Lotno")) & "' "
                                                mySqlTrans = myCmd
                                                mySqlTrans.CommandType = CommandType.Text
                                                mySqlTrans.CommandText = strs
                                                mySqlTrans.Connection = myConn
                                                mySqlTrans.Transaction = myTr
                                                mySqldr = mySqlTrans.ExecuteReader
                                                mySqlTrans = Nothing
                                                mySqldr.Read()
                                                If mySqldr.HasRows = True Then
                                                    If Not IsDBNull(mySqldr.Item("Lotremain")) Then
                                                        mStock = mySqldr.Item("Instock")
                                                        mMasterCost = mySqldr.Item("Lotremain")
                                                        mMasterSumCost = mySqldr.Item("Insumcost")
                                                    End If
                                                End If
                                                mySqldr.Close()
                                                ' Weighted average of the existing stock and the
                                                ' incoming lot. Example: Instock 10 and Insumcost
                                                ' 500, plus Lotquan 5 at Lotamountcost 300, give
                                                ' 800/15, stored as 53.33. When the combined
                                                ' quantity is not positive, the cost stays 0.
                                                If mStock + myDsApLot.Tables("Apaddlotno").Rows.Item(k).Item("Lotquan") > 0 Then
                                                    mLotCostIn = (mMasterSumCost + myDsApLot.Tables("Apaddlotno").Rows.Item(k).Item("Lotamountcost")) / (mStock + myDsApLot.Tables("Apaddlotno").Rows.Item(k).Item("Lotquan"))
                                                End If
                                                ' Both branches write the same new Lotremain,
                                                ' Instock, Incost and Insumcost, and only SNstatus
                                                ' differs. A lot whose remainder becomes exactly
                                                ' zero is marked "N", and any other result "Y".
                                                ' Example: Lotremain -5 plus Lotquan 5 gives 0 and
                                                ' "N"; Lotremain 2 plus 5 gives 7 and "Y".
                                                If mMasterCost + myDsApLot.Tables("Apaddlotno").Rows.Item(k).Item("Lotquan") = 0 Then
                                                    strs = "Update Stcard Set Lotremain=" & CDec(mMasterCost + myDsApLot.Tables("Apaddlotno").Rows.Item(k).Item("Lotquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " ,"
                                                    strs = strs & " Instock=" & CDec(mStock + myDsApLot.Tables("Apaddlotno").Rows.Item(k).Item("Lotquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                                                    strs = strs & " Incost=" & Math.Round(mLotCostIn, 2).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                                                    strs = strs & " Insumcost=" & CDec(mMasterSumCost + myDsApLot.Tables("Apaddlotno").Rows.Item(k).Item("Lotamountcost")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                                                    strs = strs & " SNstatus='N' "
                                                    strs = strs & " Where Stcode ='" & Me.GridView.GetFocusedRowCellValue("Stcode") & "' "
                                                    strs = strs & " And Inseries ='" & EscSqlText(myDsApLot.Tables("Apaddlotno").Rows.Item(k).Item("Lotno")) & "' "
                                                    mySqlTrans = myCmd
                                                    mySqlTrans.CommandType = CommandType.Text
                                                    mySqlTrans.CommandText = strs
                                                    mySqlTrans.Connection = myConn
                                                    mySqlTrans.Transaction = myTr
                                                    mySqlTrans.ExecuteNonQuery()
                                                    mySqlTrans = Nothing
                                                Else


                                                    strs = "Update Stcard Set Lotremain=" & CDec(mMasterCost + myDsApLot.Tables("Apaddlotno").Rows.Item(k).Item("Lotquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ", "
                                                    strs = strs & " Instock=" & CDec(mStock + myDsApLot.Tables("Apaddlotno").Rows.Item(k).Item("Lotquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                                                    strs = strs & " Incost=" & Math.Round(mLotCostIn, 2).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                                                    strs = strs & " Insumcost=" & CDec(mMasterSumCost + myDsApLot.Tables("Apaddlotno").Rows.Item(k).Item("Lotamountcost")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                                                    strs = strs & " SNstatus='Y' "
                                                    strs = strs & "  Where Stcode ='" & Me.GridView.GetFocusedRowCellValue("Stcode") & "' "
                                                    strs = strs & " And Inseries ='" & EscSqlText(myDsApLot.Tables("Apaddlotno").Rows.Item(k).Item("Lotno")) & "' "
                                                    mySqlTrans = myCmd
                                                    mySqlTrans.CommandType = CommandType.Text
                                                    mySqlTrans.CommandText = strs
                                                    mySqlTrans.Connection = myConn
                                                    mySqlTrans.Transaction = myTr
                                                    mySqlTrans.ExecuteNonQuery()
                                                    mySqlTrans = Nothing
                                                End If
                                                ' The lot row is written back to Apaddlotno, which
                                                ' was emptied for this document above, taking each
                                                ' column from the in-memory lot table.
                                                strs = "Insert Into Apaddlotno(Docno,Item,Stcode,Lotno,Lotlocation,Lotquan,Lotcost,Lotsumcost,Lotreducemoney,Lotamountcost)"
                                                strs = strs & " Values ('" & EscSqlText(TxtDocno.Text) & "',"
                                                strs = strs & "" & myDsApLot.Tables("Apaddlotno").Rows.Item(k).Item("Item") & ","
                                                strs = strs & "'" & myDsApLot.Tables("Apaddlotno").Rows.Item(k).Item("Stcode") & "',"
                                                strs = strs & "'" & EscSqlText(myDsApLot.Tables("Apaddlotno").Rows.Item(k).Item("Lotno")) & "',"
                                                strs = strs & "'" & myDsApLot.Tables("Apaddlotno").Rows.Item(k).Item("Lotlocation") & "',"
                                                strs = strs & "" & myDsApLot.Tables("Apaddlotno").Rows.Item(k).Item("Lotquan") & ","
                                                strs = strs & "" & myDsApLot.Tables("Apaddlotno").Rows.Item(k).Item("Lotcost") & ","
                                                strs = strs & "" & myDsApLot.Tables("Apaddlotno").Rows.Item(k).Item("Lotsumcost") & ","
                                                strs = strs & "" & myDsApLot.Tables("Apaddlotno").Rows.Item(k).Item("Lotreducemoney") & ","
                                                strs = strs & "" & myDsApLot.Tables("Apaddlotno").Rows.Item(k).Item("Lotamountcost") & ")"
                                                mySqlTrans = myCmd
                                                mySqlTrans.CommandType = CommandType.Text
                                                mySqlTrans.CommandText = strs
                                                mySqlTrans.Connection = myConn
                                                mySqlTrans.Transaction = myTr
                                                mySqlTrans.ExecuteNonQuery()
                                                mySqlTrans = Nothing

                                            End If
                                        Next
                                    End If
                                End If
                            End If
                            ' Cleared so the count for the next grid row's serials or lots starts
                            ' from zero.
                            myItem = 0
                        End If
                    End If
                End If
                Me.GridView.MoveNext()
            Next

            ' Serial numbers are replaced wholesale from the in-memory table, and rows with a
            ' blank SN are not saved.
            strs = "Delete From ApaddSN "
            strs = strs & "Where Docno='" & EscSqlText(TxtDocno.Text) & "'"
            mySqlTrans = myCmd
            mySqlTrans.CommandType = CommandType.Text
            mySqlTrans.CommandText = strs
            mySqlTrans.Connection = myConn
            mySqlTrans.Transaction = myTr
            mySqlTrans.ExecuteNonQuery()
            mySqlTrans = Nothing

            For i = 0 To myDataset.Tables("mySN").Rows.Count - 1
                If Trim(myDataset.Tables("mySN").Rows.Item(i).Item("SN")).Length > 0 Then
                    strs = "Insert Into ApaddSN(Docno,Item,SN,SNLocation)"
                    strs = strs & " Values ('" & EscSqlText(TxtDocno.Text) & "',"
                    strs = strs & "" & myDataset.Tables("mySN").Rows.Item(i).Item("Item") & ","
                    strs = strs & "'" & EscSqlText(myDataset.Tables("mySN").Rows.Item(i).Item("SN")) & "',"
                    strs = strs & "'" & myDataset.Tables("mySN").Rows.Item(i).Item("SNLocation") & "')"
                    mySqlTrans = myCmd
                    mySqlTrans.CommandType = CommandType.Text
                    mySqlTrans.CommandText = strs
                    mySqlTrans.Connection = myConn
                    mySqlTrans.Transaction = myTr
                    mySqlTrans.ExecuteNonQuery()
                    mySqlTrans = Nothing
                End If
            Next
            ' Cash rows this form wrote for the document are removed whatever the buy type, so
            ' switching away from cash leaves none behind.
            strs = "Delete From Cashhead "
            strs = strs & "Where Refdoc='" & EscSqlText(Me.TxtDocno.Text) & "' And Srcdoc= '" & Me.Name & "' "
            mySqlTrans = myCmd
            mySqlTrans.CommandType = CommandType.Text
            mySqlTrans.CommandText = strs
            mySqlTrans.Connection = myConn
            mySqlTrans.Transaction = myTr
            mySqlTrans.ExecuteNonQuery()
            mySqlTrans = Nothing

            strs = "Delete From Cashdetail "
            strs = strs & "Where Refdoc='" & EscSqlText(Me.TxtDocno.Text) & "' And Srcdoc= '" & Me.Name & "' "
            mySqlTrans = myCmd
            mySqlTrans.CommandType = CommandType.Text
            mySqlTrans.CommandText = strs
            mySqlTrans.Connection = myConn
            mySqlTrans.Transaction = myTr
            mySqlTrans.ExecuteNonQuery()
            mySqlTrans = Nothing

            ' Buy type index 0 rebuilds the cash records and index 1 adjusts the payable card
            ' instead. Other indexes do neither.
            If Me.ComboBuytype.SelectedIndex = 0 Then
                ' bCashhead makes the first matching cash row also produce the single Cashhead,
                ' which takes its total, comments and person from that row. Every matching row,
                ' the first included, produces one Cashdetail. Rows whose Refdoc is another
                ' document are ignored.
                Dim bCashhead As Boolean = False
                For i = 0 To myDsCash.Tables("View_cash").Rows.Count - 1
                    If Me.TxtDocno.Text = myDsCash.Tables("View_cash").Rows.Item(i).Item("Refdoc") Then
                        If Not bCashhead Then
                            bCashhead = True
                            strs = "Insert Into Cashhead (Srcdoc,Srcdes,Refdoc,Cashstatus,Transday,Roundcode,Machineno,Totalcashmoney,"
                            strs = strs & " Comments,Personcode,Personname,Usercode,BranchNo) "
                            strs = strs & "Values ('" & Me.Name & "',"
                            strs = strs & "'" & ShowFormText(Me.Text) & "',"
                            strs = strs & "'" & EscSqlText(Me.TxtDocno.Text) & "',"
                            strs = strs & "'" & "2" & "',"
                            strs = strs & "'" & CheckDate(TxtRecvday.DateTime) & "',"
                            strs = strs & "'" & myRoundcode & "',"
                            strs = strs & "'" & myMachineNo & "',"
                            strs = strs & "" & myDsCash.Tables("View_cash").Rows.Item(i).Item("Totalcashmoney") & ","
                            strs = strs & "'" & EscSqlText(myDsCash.Tables("View_cash").Rows.Item(i).Item("Comments")) & "',"
                            strs = strs & "'" & EscSqlText(myDsCash.Tables("View_cash").Rows.Item(i).Item("Personcode")) & "',"
                            strs = strs & "'" & EscSqlText(myDsCash.Tables("View_cash").Rows.Item(i).Item("Personname")) & "',"
                            strs = strs & "'" & myUserCode & "',"
                            strs = strs & "'" & myBranchNo & "')"
                            mySqlTrans = myCmd
                            mySqlTrans.CommandType = CommandType.Text
                            mySqlTrans.CommandText = strs
                            mySqlTrans.Connection = myConn
                            mySqlTrans.Transaction = myTr
                            mySqlTrans.ExecuteNonQuery()
                            mySqlTrans = Nothing
                        End If

                        strs = "Insert Into Cashdetail (Srcdoc,Refdoc,Item,Paytype,Part,Accnumber,Accdays,Cashmoney,Acccode)"
                        strs = strs & "Values ('" & Me.Name & "',"
                        strs = strs & "'" & EscSqlText(Me.TxtDocno.Text) & "',"
                        strs = strs & "" & myDsCash.Tables("View_cash").Rows.Item(i).Item("Item") & ","
                        strs = strs & "'" & EscSqlText(myDsCash.Tables("View_cash").Rows.Item(i).Item("Paytype")) & "',"
                        strs = strs & "'" & EscSqlText(myDsCash.Tables("View_cash").Rows.Item(i).Item("Part")) & "',"
                        strs = strs & "'" & EscSqlText(myDsCash.Tables("View_cash").Rows.Item(i).Item("Accnumber")) & "',"
                        strs = strs & "'" & CheckDate(myDsCash.Tables("View_cash").Rows.Item(i).Item("Accdays")) & "',"
                        strs = strs & "" & myDsCash.Tables("View_cash").Rows.Item(i).Item("Cashmoney") & ","
                        strs = strs & "'" & EscSqlText(myDsCash.Tables("View_cash").Rows.Item(i).Item("Acccode")) & "')"
                        mySqlTrans = myCmd
                        mySqlTrans.CommandType = CommandType.Text
                        mySqlTrans.CommandText = strs
                        mySqlTrans.Connection = myConn
                        mySqlTrans.Transaction = myTr
                        mySqlTrans.ExecuteNonQuery()
                        mySqlTrans = Nothing
                    End If
                Next
            End If


            If Me.ComboBuytype.SelectedIndex = 1 Then
                mTotalpurchasemoney = 0
                mTotalpay = 0
                mTotalreduce = 0
                mTotaladd = 0
                mTotalcredit = 0

                ' The payable card is keyed by the receiving document. Without a row all totals
                ' stay zero and the update matches nothing.
                strs = "Select * From Apcard Where Refdoc='" & EscSqlText(TxtRecvdoc.Text) & "'"
                mySqlTrans = myCmd
                mySqlTrans.CommandType = CommandType.Text
                mySqlTrans.CommandText = strs
                mySqlTrans.Connection = myConn
                mySqlTrans.Transaction = myTr
                mySqldr = mySqlTrans.ExecuteReader
                mySqlTrans = Nothing
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    mTotalpurchasemoney = mySqldr.Item("Totalmoney")
                    mTotalpay = mySqldr.Item("Totalpayment")
                    mTotalreduce = mySqldr.Item("Totalreduce")
                    mTotaladd = mySqldr.Item("Totaladd")

                End If
                mySqldr.Close()

                ' The old Newall is backed out and the new one added, then credit is rebuilt from
                ' all the totals. Example: Totaladd 150, old Newall 50 and new Newall 80 give 180.
                ' With money 1000, payment 300 and reduce 100, credit becomes 1000-300-100+180 =
                ' 780.
                mTotaladd = mTotaladd - mOldnewall + TxtNewall.Value

                mTotalcredit = ((mTotalpurchasemoney - mTotalpay) - mTotalreduce) + mTotaladd
                strs = "Update Apcard Set "
                strs = strs & "Totaladd=" & mTotaladd & ","
                strs = strs & "Totalcredit=" & mTotalcredit & " "
                strs = strs & "Where Refdoc='" & EscSqlText(TxtRecvdoc.Text) & "' "
                mySqlTrans = myCmd
                mySqlTrans.CommandType = CommandType.Text
                mySqlTrans.CommandText = strs
                mySqlTrans.Connection = myConn
                mySqlTrans.Transaction = myTr
                mySqlTrans.ExecuteNonQuery()
                mySqlTrans = Nothing
            End If


            ' The "E" log entry is written through the same command and transaction, so it is kept
            ' or dropped together with the edit.
            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Me.Text, Me.Name, Me.TxtDocno.Text, "E", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer(Me.Text, Me.Name, Me.TxtDocno.Text, "E", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL(Me.Text, Me.Name, Me.TxtDocno.Text, "E", "", myConn, myCmd, myTr)
            End Select

            ' Cleared before the lookup, so a supplier with no Apcode row or a DBNull Acccode
            ' leaves it blank instead of holding an earlier value.
            myFormParameterStrD = ""
            strs = "Select * From Apcode Where Apcode='" & EscSqlText(TxtApcode.Text) & "' "
            mySqlTrans = myCmd
            mySqlTrans.CommandType = CommandType.Text
            mySqlTrans.CommandText = strs
            mySqlTrans.Connection = myConn
            mySqlTrans.Transaction = myTr

            mySqldr = mySqlTrans.ExecuteReader
            mySqlTrans = Nothing
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If IsDBNull(mySqldr.Item("Acccode")) = False Then myFormParameterStrD = mySqldr.Item("Acccode")
            End If
            mySqldr.Close()


            ' Both calls run before the commit. The "RECALL" pass gets myTr and sees the stock
            ' card rows inserted above.
            EdititemFHD()
            UpdateStockTotal(TxtDocno.Text, "RECALL", myTr)
            myTr.Commit()
            myConn.Close()

            ' Account posting happens after the commit and close, so a failure here leaves the
            ' edited document saved. The rollback in the Catch then fails and its error is
            ' discarded. LinkToAccount runs only when RemoveFromAccount returns True.
            Dim Mychk As Boolean = RemoveFromAccount()
            If Mychk = True Then LinkToAccount()

            ' The loop left the focus on the last grid row, and this returns it to the first.
            Me.GridView.MoveFirst()

            ' The form is cleared only when the module setting is "Y". Otherwise the edited
            ' document stays on screen.
            If myModule.myClearText = "Y" Then Call ClearText()
        Catch ex As Exception
            ' The error is shown first. Rollback can itself fail when the transaction never began
            ' or is already committed, and that second error is discarded.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' Runs after success, after an error and after the exits inside the Try alike. The
            ' early exits before the Try do not reach it.
            mChkrundoc = "N"
            Me.Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Makes a value fit inside a single-quoted SQL literal, and Nothing or DBNull becomes blank.
    ''' For database type 2, backslashes are doubled first, then every single quote is doubled.
    ''' Example: O'Neil becomes O''Neil, and on type 2 a\b' becomes a\\b''.
    ''' </summary>
    Private Function EscSqlText(ByVal value As Object) As String
        Dim s As String = ""
        If value IsNot Nothing AndAlso Not IsDBNull(value) Then s = value.ToString()
        If myDatabasetype = 2 Then s = s.Replace("\", "\\")
        Return s.Replace("'", "''")
    End Function


#End Region

    ''' <summary>
    ''' Turns a grid cell into unquoted SQL number text for the insert statements.
    ''' </summary>
    Private Function SqlNumber(ByVal value As Object) As String
        ' An empty numeric cell is saved as 0, the column's default.
        If ("" & value).Length = 0 Then Return "0"
        ' Any other value is inserted as its string form, without quotes.
        Return "" & value
    End Function
End Class
