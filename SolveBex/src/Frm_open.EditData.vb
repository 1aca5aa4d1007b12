' Saves edits to an existing open-stock document. After checking the form and grid, it rewrites
' the Openhead header, deletes and re-inserts the document's Opendetail, OpenSN and Openlotno
' rows, and rebuilds the Stcard rows that this form posted for the document. All writes share one
' connection, command and transaction (myConn, myCmd, myTr). The provider is picked from
' myDatabasetype: 0 for OleDb, 1 for SQL Server, 2 for MySQL. AddParam creates every placeholder,
' so each SQL string must be built in the same order its parameters are added, and the parameter
' list must be cleared after each command. Grid rows take different paths for serial-numbered
' (SNtype Y), plain (N) and lot (F) items, and the serial and lot paths read from in-memory
' datasets.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Partial Public Class Frm_open
    Private Sub EditData()
        ' A form without edit permission returns silently, with no message.
        If mCanedit = "N" Then
            Exit Sub
        End If
        ' A document number is required, because every statement below selects its rows by Docno.
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Opencode must also be filled before anything is saved.
        If Trim(TxtOpencode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg6, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' myresult counts blank Stcode rows from the top and resets to 0 when it meets the first
        ' filled row. It stays above zero only when every row is blank. Example: rows blank,
        ' blank, A001 give 1, 2, then 0 and exit, so the check passes. Three blank rows end at 3
        ' and the save is refused.
        Dim myresult As Integer
        myresult = 0
        GridView.MoveFirst()
        For j As Integer = 0 To GridView.RowCount - 1
            ' GetFocusedRowCellValue reads the current focused row, so the loop moves the focus
            ' with MoveNext instead of indexing by j. A Nothing cell also equals "" under VB
            ' string comparison.
            If GridView.GetFocusedRowCellValue("Stcode") = "" Then
                myresult = myresult + 1
            Else
                myresult = 0
                Exit For
            End If
            GridView.MoveNext()
        Next
        ' The focus goes back to the first row so later code starts from a known position.
        GridView.MoveFirst()
        If myresult > 0 Then
            MessageBox.Show(mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' An empty grid leaves myresult at 0 in the loop above, so it needs its own check.
        If GridView.RowCount = 0 Then
            MessageBox.Show(mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim myresultSN As Integer
        Dim myresultLotno As Integer
        If MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' myConn and myCmd are replaced with a fresh provider-specific pair on each save. The same
        ' objects carry every statement and the transaction that follows.
        Select Case myDatabasetype
            Case Is = 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case Is = 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case Is = 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Dim myStr As String
        myStr = ""
        Try
            With myConn
                ' The connection is closed if already open so the connection string can be set
                ' before Open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' The header must already exist; edit never creates it. AddParam adds @p0 here (or ?
            ' for OleDb).
            myStr = "Select * From  Openhead Where Docno=" & AddParam(myCmd, TxtDocno.Text) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myStr
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ' Read advances to the first row, and HasRows decides whether the document exists. No
            ' transaction has begun yet, so an unknown Docno only closes and returns.
            mySqldr.Read()
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            ' The reader must be closed, and the Docno parameter removed, before the next command
            ' uses this connection and the numbering restarts at @p0.
            mySqldr.Close()
            myCmd.Parameters.Clear()
            With myConn
                ' Every later statement runs in this ReadCommitted transaction, so nothing is kept
                ' unless Commit is reached.
                myTr = .BeginTransaction(IsolationLevel.ReadCommitted)
            End With
            ' UpdateStockTotal runs in "RECALL" mode inside the transaction before the old detail
            ' and stock-card rows are deleted. Its "CUT" call after the new rows are written
            ' mirrors it.
            UpdateStockTotal(TxtDocno.Text, "RECALL", myTr)
            Dim SumCost1 As Decimal
            SumCost1 = 0.0
            GridView.UpdateTotalSummary()
            SumCost1 = Sumcost.SummaryItem.SummaryValue
            ' Parameters are numbered in the order they are added. Refdoc through Usercode become
            ' @p0 to @p10 and the Where Docno becomes @p11. With OleDb, each one is a positional
            ' ?, so the SET order here must match the add order.
            myStr = "Update Openhead Set "
            myStr = myStr & "Refdoc=" & AddParam(myCmd, TxtRefdoc.Text) & ","
            myStr = myStr & "Days=" & AddParam(myCmd, CheckDate(TxtDays.DateTime)) & ","
            myStr = myStr & "Times=" & AddParam(myCmd, TxtTimes.Text) & ","
            myStr = myStr & "Personcode=" & AddParam(myCmd, TxtPersoncode.Text) & ","
            myStr = myStr & "Personname=" & AddParam(myCmd, TxtPersonname.Text) & ","
            myStr = myStr & "Projectcode=" & AddParam(myCmd, TxtProjectcode.Text) & ","
            myStr = myStr & "Opencode=" & AddParam(myCmd, TxtOpencode.Text) & ","
            myStr = myStr & "Opendes=" & AddParam(myCmd, TxtOpendes.Text) & ","
            myStr = myStr & "Totalall=" & AddParam(myCmd, TxtTotalamount.Value) & ","
            myStr = myStr & "Comments=" & AddParam(myCmd, TxtComments.Text) & ","
            myStr = myStr & "Usercode=" & AddParam(myCmd, myUserCode) & " "
            myStr = myStr & " Where Docno =" & AddParam(myCmd, TxtDocno.Text) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myStr
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
                .Parameters.Clear()
            End With
            ' These two recalculations run before the delete statements below, while the
            ' document's old OpenSN and Openlotno rows still exist in the transaction.
            RecalcStcardSN(myTr)
            RecalcStcardLot(myTr)
            ' The old detail, serial and lot rows are all deleted and rebuilt from the grid and
            ' datasets, not updated in place.
            myStr = "Delete From Opendetail "
            myStr = myStr & "Where Docno=" & AddParam(myCmd, TxtDocno.Text)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myStr
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
                .Parameters.Clear()
            End With
            myStr = "Delete From OpenSN "
            myStr = myStr & "Where Docno=" & AddParam(myCmd, TxtDocno.Text)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myStr
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
                .Parameters.Clear()
            End With
            myStr = "Delete From Openlotno "
            myStr = myStr & "Where Docno=" & AddParam(myCmd, TxtDocno.Text) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myStr
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
                .Parameters.Clear()
            End With
            ' Only stock-card rows whose Srcdoc is this form's name are removed. Rows other forms
            ' wrote under the same document number stay.
            myStr = "Delete From Stcard "
            myStr = myStr & "Where Refdoc=" & AddParam(myCmd, TxtDocno.Text) & " And Srcdoc=" & AddParam(myCmd, Me.Name) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myStr
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
                .Parameters.Clear()
            End With
            Dim myMaxstcarditem As Integer
            myMaxstcarditem = 0
            ' New Stcard keys come from the current maximum plus one per row. An empty table or a
            ' NULL maximum leaves 0, so the first new row gets 1. Example: a maximum of 57 makes
            ' the next rows 58, 59 and so on.
            myStr = "Select Max(Stcarditem) As MaxStcarditem From Stcard "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myStr
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            ' The reader is closed right after the value is read so later commands can run on the
            ' connection.
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("MaxStcarditem")) Then
                    myMaxstcarditem = mySqldr.Item("MaxStcarditem")
                End If
            End If
            mySqldr.Close()
            GridView.MoveFirst()
            For i As Integer = 0 To GridView.RowCount - 1
                ' Rows with a blank Stcode are skipped entirely. Every other row is written to
                ' Opendetail before its stock posting.
                If Trim(GridView.GetFocusedRowCellValue("Stcode")).Length > 0 Then
                    myStr = "Insert Into Opendetail(Docno,Item,Stcode,Stdes,Stgroupcode,Stitem,Usecount,Stcut,Locationcode,Cuttype,"
                    myStr = myStr & "Costtype,Stminus,SNtype,SNshow,Quan,Stquan,Cost,Sumcost,Amount)"
                    myStr = myStr & " Values (" & AddParam(myCmd, TxtDocno.Text) & ","
                    myStr = myStr & "" & AddParam(myCmd, GridView.GetFocusedRowCellValue("Item")) & ","
                    myStr = myStr & "" & AddParam(myCmd, Convert.ToString(GridView.GetFocusedRowCellValue("Stcode"))) & ","
                    myStr = myStr & "" & AddParam(myCmd, Convert.ToString(GridView.GetFocusedRowCellValue("Stdes"))) & ","
                    myStr = myStr & "" & AddParam(myCmd, Convert.ToString(GridView.GetFocusedRowCellValue("Stgroupcode"))) & ","
                    myStr = myStr & "" & AddParam(myCmd, GridView.GetFocusedRowCellValue("Stitem")) & ","
                    myStr = myStr & "" & AddParam(myCmd, Convert.ToString(GridView.GetFocusedRowCellValue("Usecount"))) & ","
                    myStr = myStr & "" & AddParam(myCmd, GridView.GetFocusedRowCellValue("Stcut")) & ","
                    myStr = myStr & "" & AddParam(myCmd, Convert.ToString(GridView.GetFocusedRowCellValue("Locationcode"))) & ","
                    ' Only the first character of each flag column is stored, so a longer display
                    ' value such as "Yes" is saved as "Y".
                    myStr = myStr & "" & AddParam(myCmd, Mid(GridView.GetFocusedRowCellValue("Cuttype"), 1, 1)) & ","
                    myStr = myStr & "" & AddParam(myCmd, Mid(GridView.GetFocusedRowCellValue("Costtype"), 1, 1)) & ","
                    myStr = myStr & "" & AddParam(myCmd, Mid(GridView.GetFocusedRowCellValue("Stminus"), 1, 1)) & ","
                    myStr = myStr & "" & AddParam(myCmd, Mid(GridView.GetFocusedRowCellValue("SNtype"), 1, 1)) & ","
                    myStr = myStr & "" & AddParam(myCmd, Mid(GridView.GetFocusedRowCellValue("SNshow"), 1, 1)) & ","
                    myStr = myStr & "" & AddParam(myCmd, GridView.GetFocusedRowCellValue("Quan")) & ","
                    myStr = myStr & "" & AddParam(myCmd, GridView.GetFocusedRowCellValue("Stquan")) & ","
                    myStr = myStr & "" & AddParam(myCmd, GridView.GetFocusedRowCellValue("Cost")) & ","
                    myStr = myStr & "" & AddParam(myCmd, GridView.GetFocusedRowCellValue("Sumcost")) & ","
                    myStr = myStr & "" & AddParam(myCmd, GridView.GetFocusedRowCellValue("Amount")) & ")"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = myStr
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                        .Parameters.Clear()
                    End With
                    '===UPdate Stcard
                    If GridView.GetFocusedRowCellValue("Stcode") <> "-" Then
                        myresultSN = 0
                        If GridView.GetFocusedRowCellValue("Cuttype") = "Y" Then
                            If GridView.GetFocusedRowCellValue("SNtype") = "Y" Then
                                ' myDsOpenSN holds serials for every grid item, so the rows are
                                ' matched on Item. A serial-tracked row with no serials stops the
                                ' save.
                                For k As Integer = 0 To myDsOpenSN.Tables("mySN").Rows.Count - 1
                                    If GridView.GetFocusedRowCellValue("Item") = myDsOpenSN.Tables("mySN").Rows(k)("Item") Then
                                        myresultSN = myresultSN + 1
                                    End If
                                Next
                                If myresultSN = 0 Then
                                    MessageBox.Show(mWarningMsg3, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                    ' Leaving here skips Commit, but the Finally block still
                                    ' resets the mode and closes the connection.
                                    Exit Sub
                                End If
                                If myDsOpenSN.Tables("mySN").Rows.Count > 0 Then
                                    For j As Integer = 0 To myDsOpenSN.Tables("mySN").Rows.Count - 1
                                        If GridView.GetFocusedRowCellValue("Item") = myDsOpenSN.Tables("mySN").Rows(j)("Item") Then
                                            ' Each serial gets its own outgoing Stcard row with
                                            ' quantity 1. Outcost and Outsumcost are both the
                                            ' row's unit Cost, and Refstcarditem points at the
                                            ' stock-card row the serial came from.
                                            myMaxstcarditem = myMaxstcarditem + 1
                                            myStr = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                                            myStr = myStr & " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode)"
                                            myStr = myStr & " Values (" & AddParam(myCmd, myMaxstcarditem) & ","
                                            myStr = myStr & "" & AddParam(myCmd, Convert.ToString(GridView.GetFocusedRowCellValue("Stcode"))) & ","
                                            myStr = myStr & "" & AddParam(myCmd, Convert.ToString(myDsOpenSN.Tables("mySN").Rows(j)("SNLocation"))) & ","
                                            myStr = myStr & "" & AddParam(myCmd, CheckDate(TxtDays.DateTime)) & ","
                                            myStr = myStr & "" & AddParam(myCmd, TxtTimes.Text) & ","
                                            myStr = myStr & "" & AddParam(myCmd, Me.Name) & ","
                                            myStr = myStr & "" & AddParam(myCmd, TxtDocno.Text) & ","
                                            myStr = myStr & "" & AddParam(myCmd, ShowFormText(Me.Text)) & ","
                                            ' Literal values such as '' and 0.0 are written inline
                                            ' and add no parameter, so the placeholder numbering
                                            ' still follows the order of the AddParam calls.
                                            myStr = myStr & "'',"
                                            myStr = myStr & "'',"
                                            myStr = myStr & "0.0,"
                                            myStr = myStr & "0.0,"
                                            myStr = myStr & "0.0,"
                                            ' The serial goes into Outseries while Inseries stays
                                            ' empty, so this new row cannot match the Inseries
                                            ' lookup used by the SNstatus update below.
                                            myStr = myStr & "" & AddParam(myCmd, Convert.ToString(myDsOpenSN.Tables("mySN").Rows(j)("SN"))) & ","
                                            myStr = myStr & "" & AddParam(myCmd, myDsOpenSN.Tables("mySN").Rows(j)("Stcarditem")) & ","
                                            myStr = myStr & "1,"
                                            myStr = myStr & "" & AddParam(myCmd, GridView.GetFocusedRowCellValue("Cost")) & ","
                                            myStr = myStr & "" & AddParam(myCmd, GridView.GetFocusedRowCellValue("Cost")) & ","
                                            myStr = myStr & "" & AddParam(myCmd, myUserCode) & ")"
                                            With myCmd
                                                .CommandType = CommandType.Text
                                                .CommandText = myStr
                                                .Connection = myConn
                                                .Transaction = myTr
                                                .ExecuteNonQuery()
                                                .Parameters.Clear()
                                            End With
                                            ' The serial is saved again under this document so a
                                            ' later edit or recall can find it.
                                            myStr = "Insert Into OpenSN(Docno,Item,SN,SNLocation,Stcarditem)"
                                            myStr = myStr & " Values (" & AddParam(myCmd, TxtDocno.Text) & ","
                                            myStr = myStr & "" & AddParam(myCmd, myDsOpenSN.Tables("mySN").Rows(j)("Item")) & ","
                                            myStr = myStr & "" & AddParam(myCmd, Convert.ToString(myDsOpenSN.Tables("mySN").Rows(j)("SN"))) & ","
                                            myStr = myStr & "" & AddParam(myCmd, Convert.ToString(myDsOpenSN.Tables("mySN").Rows(j)("SNLocation"))) & ","
                                            myStr = myStr & "" & AddParam(myCmd, myDsOpenSN.Tables("mySN").Rows(j)("Stcarditem")) & ")"
                                            With myCmd
                                                .CommandType = CommandType.Text
                                                .CommandText = myStr
                                                .Connection = myConn
                                                .Transaction = myTr
                                                .ExecuteNonQuery()
                                                .Parameters.Clear()
                                            End With
                                            'Update Stcard Set Snstatus
                                            myStr = "Update Stcard Set SNstatus='N' Where Stcode =" & AddParam(myCmd, Convert.ToString(GridView.GetFocusedRowCellValue("Stcode"))) & " "
                                            myStr = myStr & " And Inseries =" & AddParam(myCmd, Convert.ToString(myDsOpenSN.Tables("mySN").Rows(j)("SN"))) & " And Stcarditem=" & AddParam(myCmd, myDsOpenSN.Tables("mySN").Rows(j)("Stcarditem"))
                                            With myCmd
                                                .CommandType = CommandType.Text
                                                .CommandText = myStr
                                                .Connection = myConn
                                                .Transaction = myTr
                                                .ExecuteNonQuery()
                                                .Parameters.Clear()
                                            End With
                                        End If
                                    Next
                                End If
                            ElseIf GridView.GetFocusedRowCellValue("SNtype") = "N" Then
                                ' Plain items post one outgoing row per grid line, with the unit
                                ' cost taken from the line total. Example: Sumcost 150 and Stquan
                                ' 3 give 50. A zero Stquan raises an exception, which the Catch
                                ' turns into a rollback.
                                Dim myCostone As Decimal
                                Dim myCostunit As Decimal
                                Dim myCosttotal As Decimal
                                myCostone = GridView.GetFocusedRowCellValue("Cost")
                                myCosttotal = GridView.GetFocusedRowCellValue("Sumcost")
                                myCostunit = myCosttotal
                                myCostunit = myCosttotal
                                myCostone = myCostunit / GridView.GetFocusedRowCellValue("Stquan")
                                myMaxstcarditem = myMaxstcarditem + 1
                                myStr = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                                myStr = myStr & " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode)"
                                myStr = myStr & " Values (" & AddParam(myCmd, myMaxstcarditem) & ","
                                myStr = myStr & "" & AddParam(myCmd, Convert.ToString(GridView.GetFocusedRowCellValue("Stcode"))) & ","
                                myStr = myStr & "" & AddParam(myCmd, Convert.ToString(GridView.GetFocusedRowCellValue("Locationcode"))) & ","
                                myStr = myStr & "" & AddParam(myCmd, CheckDate(TxtDays.DateTime)) & ","
                                myStr = myStr & "" & AddParam(myCmd, TxtTimes.Text) & ","
                                myStr = myStr & "" & AddParam(myCmd, Me.Name) & ","
                                myStr = myStr & "" & AddParam(myCmd, TxtDocno.Text) & ","
                                myStr = myStr & "" & AddParam(myCmd, ShowFormText(Me.Text)) & ","
                                myStr = myStr & "'',"
                                myStr = myStr & "'',"
                                myStr = myStr & "0.0,"
                                myStr = myStr & "0.0,"
                                myStr = myStr & "0.0,"
                                ' Plain items carry no series and no source card reference, so
                                ' Outseries is empty and Refstcarditem is 0. Outstock is Stquan,
                                ' and Outsumcost is the full Sumcost.
                                myStr = myStr & "'',"
                                myStr = myStr & "" & 0 & ","
                                myStr = myStr & "" & AddParam(myCmd, GridView.GetFocusedRowCellValue("Stquan")) & ","
                                myStr = myStr & "" & AddParam(myCmd, myCostone) & ","
                                myStr = myStr & "" & AddParam(myCmd, myCostunit) & ","
                                myStr = myStr & "" & AddParam(myCmd, myUserCode) & ")"
                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = myStr
                                    .Connection = myConn
                                    .Transaction = myTr
                                    .ExecuteNonQuery()
                                    .Parameters.Clear()
                                End With
                            ElseIf GridView.GetFocusedRowCellValue("SNtype") = "F" Then
                                ' For lot items, the loop counts this Item's lots in myDsOpenLot
                                ' and adds up their Lotquan.
                                myresultLotno = 0
                                Dim myQquan As Decimal
                                myQquan = 0.0
                                For k As Integer = 0 To myDsOpenLot.Tables("Openlotno").Rows.Count - 1
                                    If GridView.GetFocusedRowCellValue("Item") = myDsOpenLot.Tables("Openlotno").Rows(k)("Item") Then
                                        myresultLotno = myresultLotno + 1
                                        myQquan = myQquan + myDsOpenLot.Tables("Openlotno").Rows(k)("Lotquan")
                                    End If
                                Next
                                If myresultLotno = 0 Then
                                    MessageBox.Show(mWarningMsg9, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                    Exit Sub
                                End If
                                ' The lot total must equal Quan. On a mismatch, the grid's Quan is
                                ' overwritten with the lot total and the save stops. Example: lots
                                ' of 4 and 6 against a Quan of 12 set Quan to 10.
                                If myQquan <> GridView.GetFocusedRowCellValue("Quan") Then
                                    MessageBox.Show(mWarningMsg12, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                    GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), myQquan)
                                    Exit Sub
                                End If
                                If myDsOpenLot.Tables("Openlotno").Rows.Count > 0 Then
                                    For j As Integer = 0 To myDsOpenLot.Tables("Openlotno").Rows.Count - 1
                                        If GridView.GetFocusedRowCellValue("Item") = myDsOpenLot.Tables("Openlotno").Rows(j)("Item") Then
                                            Dim myLotremain As Decimal
                                            myLotremain = 0.0
                                            ' The remaining quantity is read from the lot's source
                                            ' stock-card row, matched by Stcode and Inseries equal
                                            ' to the lot number. A missing row or a NULL value
                                            ' counts as 0.
                                            myStr = "Select Lotremain From Stcard  "
                                            myStr = myStr & "  Where Stcode =" & AddParam(myCmd, Convert.ToString(GridView.GetFocusedRowCellValue("Stcode"))) & " "
                                            myStr = myStr & " And Inseries =" & AddParam(myCmd, Convert.ToString(myDsOpenLot.Tables("Openlotno").Rows(j)("Lotno"))) & " "
                                            With myCmd
                                                .CommandType = CommandType.Text
                                                .CommandText = myStr
                                                .Connection = myConn
                                                .Transaction = myTr
                                                mySqldr = .ExecuteReader
                                            End With
                                            mySqldr.Read()
                                            If mySqldr.HasRows = True Then
                                                If Not IsDBNull(mySqldr.Item("Lotremain")) Then
                                                    myLotremain = mySqldr.Item("Lotremain")
                                                End If
                                            End If
                                            mySqldr.Close()
                                            myCmd.Parameters.Clear()
                                            ' A lot cannot give out more than it has left.
                                            ' Example: 5 remaining and 6 requested gives -1, and
                                            ' the lot number is shown in the warning.
                                            If myLotremain - myDsOpenLot.Tables("Openlotno").Rows(j)("Lotquan") < 0 Then
                                                MessageBox.Show(mWarningMsg11 & " Lot: " & myDsOpenLot.Tables("Openlotno").Rows(j)("Lotno"), "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                                Exit Sub
                                            End If
                                            ' The outgoing lot row stores the lot number as
                                            ' Outseries, Lotquan as Outstock, the lot's costs, and
                                            ' a Lotremain of 0.0 for itself.
                                            myMaxstcarditem = myMaxstcarditem + 1
                                            myStr = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                                            myStr = myStr & " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode,Lotremain)"
                                            myStr = myStr & " Values (" & AddParam(myCmd, myMaxstcarditem) & ","
                                            myStr = myStr & "" & AddParam(myCmd, Convert.ToString(GridView.GetFocusedRowCellValue("Stcode"))) & ","
                                            myStr = myStr & "" & AddParam(myCmd, Convert.ToString(myDsOpenLot.Tables("Openlotno").Rows(j)("Lotlocation"))) & ","
                                            myStr = myStr & "" & AddParam(myCmd, CheckDate(TxtDays.DateTime)) & ","
                                            myStr = myStr & "" & AddParam(myCmd, TxtTimes.Text) & ","
                                            myStr = myStr & "" & AddParam(myCmd, Me.Name) & ","
                                            myStr = myStr & "" & AddParam(myCmd, TxtDocno.Text) & ","
                                            myStr = myStr & "" & AddParam(myCmd, ShowFormText(Me.Text)) & ","
                                            myStr = myStr & "'',"
                                            myStr = myStr & "'',"
                                            myStr = myStr & "0.0,"
                                            myStr = myStr & "0.0,"
                                            myStr = myStr & "0.0,"
                                            myStr = myStr & "" & AddParam(myCmd, Convert.ToString(myDsOpenLot.Tables("Openlotno").Rows(j)("Lotno"))) & ","
                                            myStr = myStr & "" & 0 & ","
                                            myStr = myStr & "" & AddParam(myCmd, myDsOpenLot.Tables("Openlotno").Rows(j)("Lotquan")) & ","
                                            myStr = myStr & "" & AddParam(myCmd, myDsOpenLot.Tables("Openlotno").Rows(j)("Lotcost")) & ","
                                            myStr = myStr & "" & AddParam(myCmd, myDsOpenLot.Tables("Openlotno").Rows(j)("Lotsumcost")) & ","
                                            myStr = myStr & "" & AddParam(myCmd, myUserCode) & ","
                                            myStr = myStr & "0.0)"
                                            With myCmd
                                                .CommandType = CommandType.Text
                                                .CommandText = myStr
                                                .Connection = myConn
                                                .Transaction = myTr
                                                .ExecuteNonQuery()
                                                .Parameters.Clear()
                                            End With
                                            ' An exactly emptied lot gets Lotremain 0 and SNstatus
                                            ' 'N'. Otherwise the remainder is stored and SNstatus
                                            ' is 'Y'. Example: 10 remaining minus 4 leaves 6 and
                                            ' 'Y', while 10 minus 10 leaves 0 and 'N'.
                                            If myLotremain - myDsOpenLot.Tables("Openlotno").Rows(j)("Lotquan") = 0 Then
                                                myStr = "Update Stcard Set Lotremain=" & AddParam(myCmd, myLotremain - myDsOpenLot.Tables("Openlotno").Rows(j)("Lotquan")) & " ,"
                                                myStr = myStr & "SNstatus='N' "
                                                myStr = myStr & " Where Stcode =" & AddParam(myCmd, Convert.ToString(GridView.GetFocusedRowCellValue("Stcode"))) & " "
                                                myStr = myStr & " And Inseries =" & AddParam(myCmd, Convert.ToString(myDsOpenLot.Tables("Openlotno").Rows(j)("Lotno"))) & " "
                                                With myCmd
                                                    .CommandType = CommandType.Text
                                                    .CommandText = myStr
                                                    .Connection = myConn
                                                    .Transaction = myTr
                                                    .ExecuteNonQuery()
                                                    .Parameters.Clear()
                                                End With
                                            Else
                                                myStr = "Update Stcard Set Lotremain=" & AddParam(myCmd, myLotremain - myDsOpenLot.Tables("Openlotno").Rows(j)("Lotquan")) & ", "
                                                myStr = myStr & "SNstatus='Y' "
                                                myStr = myStr & "  Where Stcode =" & AddParam(myCmd, Convert.ToString(GridView.GetFocusedRowCellValue("Stcode"))) & " "
                                                myStr = myStr & " And Inseries =" & AddParam(myCmd, Convert.ToString(myDsOpenLot.Tables("Openlotno").Rows(j)("Lotno"))) & " "
                                                With myCmd
                                                    .CommandType = CommandType.Text
                                                    .CommandText = myStr
                                                    .Connection = myConn
                                                    .Transaction = myTr
                                                    .ExecuteNonQuery()
                                                    .Parameters.Clear()
                                                End With
                                            End If
                                            ' The lot allocation is stored under this document,
                                            ' together with its quantity and cost, for later
                                            ' edits.
                                            myStr = "Insert Into Openlotno(Docno,Item,Stcode,Lotno,Lotlocation,Lotquan,Lotcost,Lotsumcost) "
                                            myStr = myStr & " Values (" & AddParam(myCmd, TxtDocno.Text) & ","
                                            myStr = myStr & "" & AddParam(myCmd, myDsOpenLot.Tables("Openlotno").Rows(j)("Item")) & ","
                                            myStr = myStr & "" & AddParam(myCmd, Convert.ToString(myDsOpenLot.Tables("Openlotno").Rows(j)("Stcode"))) & ","
                                            myStr = myStr & "" & AddParam(myCmd, Convert.ToString(myDsOpenLot.Tables("Openlotno").Rows(j)("Lotno"))) & ","
                                            myStr = myStr & "" & AddParam(myCmd, Convert.ToString(myDsOpenLot.Tables("Openlotno").Rows(j)("Lotlocation"))) & ","
                                            myStr = myStr & "" & AddParam(myCmd, myDsOpenLot.Tables("Openlotno").Rows(j)("Lotquan")) & ","
                                            myStr = myStr & "" & AddParam(myCmd, myDsOpenLot.Tables("Openlotno").Rows(j)("Lotcost")) & ","
                                            myStr = myStr & "" & AddParam(myCmd, myDsOpenLot.Tables("Openlotno").Rows(j)("Lotsumcost")) & ")"
                                            With myCmd
                                                .CommandType = CommandType.Text
                                                .CommandText = myStr
                                                .Connection = myConn
                                                .Transaction = myTr
                                                .ExecuteNonQuery()
                                                .Parameters.Clear()
                                            End With
                                        End If
                                    Next
                                End If
                            End If
                        End If
                        myresultSN = 0
                    End If
                End If
                GridView.MoveNext()
            Next
            ' The stock totals are applied again in "CUT" mode now that the new Stcard rows exist,
            ' still inside the same transaction.
            UpdateStockTotal(TxtDocno.Text, "CUT", myTr)
            ' The audit entry with action "E" goes through the logger for the active provider, on
            ' the same connection and transaction, so it is kept or rolled back with the edit.
            Select Case myDatabasetype
                Case Is = 0
                    SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
                Case Is = 1
                    SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
                Case Is = 2
                    SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
            End Select
            mCreditmoney = 0.0
            EdititemFHD()
            ' Commit happens only after every row, the totals, the log and EdititemFHD have
            ' finished without an exception.
            myTr.Commit()
            myConn.Close()
            GridView.MoveFirst()
            ' The form's inputs are cleared after a save only when myClearText is "Y".
            If myClearText = "Y" Then
                ClearText()
            End If
            mChkrundoc = "N"
        Catch ex As Exception
            ' Any failure after BeginTransaction undoes every statement in this save. The inner
            ' Try discards an error from Rollback itself, so only the original error message is
            ' shown.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' This runs on every exit path, including the early Exit Sub calls inside the Try. It
            ' returns the form title to Add mode and closes the connection.
            Me.Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Adds value to cmd as a new parameter and returns the placeholder text to splice into the
    ''' SQL. Callers must add parameters in the order the placeholders appear and must clear
    ''' cmd.Parameters between statements.
    ''' </summary>
    Private Function AddParam(ByVal cmd As IDbCommand, ByVal value As Object) As String
        Dim prm As IDbDataParameter = cmd.CreateParameter()
        ' The name comes from the current parameter count. The first parameter after a Clear is
        ' @p0, then @p1, and so on, so clearing resets the numbering.
        prm.ParameterName = "@p" & cmd.Parameters.Count
        ' A Nothing value becomes DBNull.Value so the column is stored as SQL NULL.
        prm.Value = If(value Is Nothing, DBNull.Value, value)
        cmd.Parameters.Add(prm)
        ' OleDb matches parameters by position using ?, so the name is not placed in the SQL. SQL
        ' Server and MySQL match the @p names.
        If myDatabasetype = 0 Then
            Return "?"
        End If
        Return prm.ParameterName
    End Function
End Class
