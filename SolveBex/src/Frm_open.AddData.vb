' Saves a new opening document from the form into the database inside one transaction. It
' validates the header and grid, creates OleDb, SQL Server or MySQL objects according to
' myDatabasetype, and can assign the next running document number. It then inserts the Openhead
' header, one Opendetail row per grid line that has a stock code, and Stcard stock movements
' chosen by each line's SNtype: serial rows from myDsOpenSN, plain quantity rows, or lot rows from
' myDsOpenLot whose remaining quantity is checked and reduced. Every value goes through
' AddCmdParam on the shared myCmd, so each statement clears the parameter collection first and
' appends values in the same order as its placeholders. Serial numbers, stock totals, the log and
' AdditemFHD follow before the commit, and an exception triggers a rollback attempt.
Imports MySql.Data.MySqlClient
Imports System.IO.File
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports VB = Microsoft.VisualBasic

Partial Public Class Frm_open
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs every check and write against the form-level myConn, myCmd and myTr; the checks before
    ''' the Try block leave without touching the database, while any exit inside the Try block still
    ''' passes through Finally, which resets the caption and closes the connection.
    ''' </summary>
    Private Sub AddData()
        Dim myRdr As OleDb.OleDbDataReader
        Dim myOleTr As OleDb.OleDbTransaction
        Dim mySQlRdr As SqlClient.SqlDataReader
        Dim myTrs As SqlClient.SqlTransaction
        Dim myMysqlRdr As MySqlDataReader
        Dim myTrMys As MySqlTransaction
        Dim mystrsql As String
        Dim myN As Integer
        Dim mycancel As Integer
        ' A user without add rights gets no message; the routine simply does nothing.
        If mCanadd = "N" Then
            Exit Sub
        End If
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If Trim(TxtOpencode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg6, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' myN counts leading rows whose Stcode is empty. It resets to 0 and stops at the first row
        ' that has a code, so it stays above zero only when every row is empty. For example, rows
        ' "", "", "A01" give 0, while rows "", "" give 2.
        myN = 0
        ' GetFocusedRowCellValue reads the focused row, so the scan walks the grid by moving the
        ' focus rather than by index, and it is returned to the top afterwards.
        GridView.MoveFirst()
        For i = 0 To GridView.RowCount - 1
            If GridView.GetFocusedRowCellValue("Stcode") = "" Then
                myN = myN + 1
            Else
                myN = 0
                Exit For
            End If
            GridView.MoveNext()
        Next
        GridView.MoveFirst()
        If myN > 0 Then
            MessageBox.Show(mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' An empty grid passes the loop above with myN = 0, so it needs its own check that shows
        ' the same warning.
        If GridView.RowCount = 0 Then
            MessageBox.Show(mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' Only values 0, 1 and 2 create new objects: 0 uses OleDb, 1 SqlClient and 2 MySQL.
        ' AddCmdParam reads the same setting to decide between "?" placeholders and named ones.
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
        mystrsql = ""
        Try
            With myConn
                ' The connection object was just created, so the Close only matters if it is
                ' already open; the connection string is then applied before opening.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' myTr is shared with the helper calls further down (UpdateStockTotal and the SaveLog
            ' routines), which receive it so their writes commit or roll back with this save.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            '-----------------Check Duplicate-----------------
            myCmd.Parameters.Clear()
            ' The typed document number is checked for an existing header before any
            ' auto-numbering below can replace it.
            mystrsql = "Select * From  Openhead Where Docno=" & AddCmdParam(TxtDocno.Text)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mystrsql
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            ' HasRows reports whether the query returned any row, so a single matching Openhead
            ' row is enough to treat the number as taken.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                MessageBox.Show(mDupMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                ' The early exit here leaves the transaction uncommitted; Finally also closes the
                ' connection again.
                myConn.Close()
                Exit Sub
            End If
            mySqldr.Close()
            ' Auto-numbering runs only when both flags are "Y"; mChkrundoc is set back to "N"
            ' after a successful commit.
            If myRunDoc = "Y" Then
                If mChkrundoc = "Y" Then
                    myCmd.Parameters.Clear()
                    ' Locks the branch row first, so only one save at a time reads and bumps the run.
                    mystrsql = "Update Docno Set Opendocrun=Opendocrun Where BranchNo = " & AddCmdParam(myBranchNo)
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mystrsql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                    myCmd.Parameters.Clear()
                    ' This reads the branch's Docno row inside the same transaction, after the
                    ' update above, so the run value read here is the one this save will
                    ' increment.
                    mystrsql = "Select * From Docno Where BranchNo = " & AddCmdParam(CStr(myBranchNo))
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mystrsql
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If myWorkBranch = "Y" Then
                            ' Builds the number from the trimmed prefix, the branch and the next
                            ' run. For example, prefix "OP", branch "01" and run 41 give "OP01-"
                            ' followed by RunDigit(42); without branch mode the branch and dash
                            ' are left out.
                            TxtDocno.Text = Trim(mySqldr.Item("Opendocref")) & Trim(myBranchNo) & "-" & RunDigit(mySqldr.Item("Opendocrun") + 1)
                        Else
                            TxtDocno.Text = Trim(mySqldr.Item("Opendocref")) & RunDigit(mySqldr.Item("Opendocrun") + 1)

                        End If
                        ' The incremented run is written back, so the next save starts from 42 in
                        ' the example above. The new number replaces TxtDocno.Text and is used by
                        ' every insert that follows.
                        myN = mySqldr.Item("Opendocrun")
                        myN = myN + 1
                        mySqldr.Close()
                        myCmd.Parameters.Clear()
                        mystrsql = "Update Docno Set Opendocrun=" & AddCmdParam(myN) & " Where BranchNo = " & AddCmdParam(CStr(myBranchNo)) & " "
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mystrsql
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With

                    End If
                    ' This second Close also covers the case where no Docno row exists for the
                    ' branch; then the number is left as typed and the run is not updated.
                    mySqldr.Close()
                End If
            End If
            'Save To Openhead
            myCmd.Parameters.Clear()
            ' Thirteen values are appended in column order, so with a named provider they become
            ' @p0 to @p12, and with OleDb thirteen "?" marks are bound by position.
            mystrsql = "Insert Into Openhead (Docno,Refdoc,Days,Times,Personcode,Personname,Projectcode,Opencode,Opendes,"
            mystrsql = mystrsql & "Totalall,Comments,Usercode,BranchNo) "
            mystrsql = mystrsql & "Values (" & AddCmdParam(TxtDocno.Text) & ","
            mystrsql = mystrsql & "" & AddCmdParam(TxtRefdoc.Text) & ","
            ' The date is stored as the string form of whatever CheckDate returns for the picker
            ' value. The same expression is reused for every Stcard row below.
            mystrsql = mystrsql & "" & AddCmdParam(CStr(CheckDate(TxtDays.DateTime))) & ","
            mystrsql = mystrsql & "" & AddCmdParam(TxtTimes.Text) & ","
            mystrsql = mystrsql & "" & AddCmdParam(TxtPersoncode.Text) & ","
            mystrsql = mystrsql & "" & AddCmdParam(TxtPersonname.Text) & ","
            mystrsql = mystrsql & "" & AddCmdParam(TxtProjectcode.Text) & ","
            mystrsql = mystrsql & "" & AddCmdParam(TxtOpencode.Text) & ","
            mystrsql = mystrsql & "" & AddCmdParam(TxtOpendes.Text) & ","
            ' The total is passed as the editor's value rather than as text, so the parameter
            ' carries that value's own type.
            mystrsql = mystrsql & "" & AddCmdParam(TxtTotalamount.Value) & ","
            mystrsql = mystrsql & "" & AddCmdParam(TxtComments.Text) & ","
            mystrsql = mystrsql & "" & AddCmdParam(CStr(myUserCode)) & ","
            mystrsql = mystrsql & "" & AddCmdParam(CStr(myBranchNo)) & ")"


            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mystrsql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            Dim myStcardItem As Integer
            myStcardItem = 0
            myCmd.Parameters.Clear()
            ' Stcarditem numbers come from one read of the table maximum, taken inside the
            ' transaction. Each Stcard insert below then adds 1 locally: with a maximum of 120,
            ' the inserts get 121, 122 and so on. An empty table or a NULL maximum starts the
            ' numbering at 1.
            mystrsql = "Select Max(Stcarditem) As MaxStcarditem From Stcard "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mystrsql
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("MaxStcarditem")) Then
                    myStcardItem = mySqldr.Item("MaxStcarditem")
                End If

            End If
            mySqldr.Close()
            'Save To Opendetail
            GridView.MoveFirst()
            For i = 0 To GridView.RowCount - 1
                ' Rows with a blank stock code are skipped entirely, so their Item values never
                ' reach Opendetail, Stcard or the lot tables.
                If Trim(GridView.GetFocusedRowCellValue("Stcode")).Length > 0 Then
                    myCmd.Parameters.Clear()
                    mystrsql = "Insert Into Opendetail(Docno,Item,Stcode,Stdes,Stgroupcode,Stitem,Usecount,Stcut,Locationcode,Cuttype,"
                    mystrsql = mystrsql & " Costtype,Stminus,SNtype,SNshow,Quan,Stquan,Cost,Sumcost,Amount)"
                    mystrsql = mystrsql & " Values (" & AddCmdParam(TxtDocno.Text) & ","
                    mystrsql = mystrsql & "" & AddCmdParam(GridView.GetFocusedRowCellValue("Item")) & ","
                    mystrsql = mystrsql & "" & AddCmdParam(CStr(GridView.GetFocusedRowCellValue("Stcode"))) & ","
                    mystrsql = mystrsql & "" & AddCmdParam(CStr(GridView.GetFocusedRowCellValue("Stdes"))) & ","
                    mystrsql = mystrsql & "" & AddCmdParam(CStr(GridView.GetFocusedRowCellValue("Stgroupcode"))) & ","
                    mystrsql = mystrsql & "" & AddCmdParam(GridView.GetFocusedRowCellValue("Stitem")) & ","
                    mystrsql = mystrsql & "" & AddCmdParam(CStr(GridView.GetFocusedRowCellValue("Usecount"))) & ","
                    mystrsql = mystrsql & "" & AddCmdParam(GridView.GetFocusedRowCellValue("Stcut")) & ","
                    mystrsql = mystrsql & "" & AddCmdParam(CStr(GridView.GetFocusedRowCellValue("Locationcode"))) & ","
                    ' Only the first character of each of these five flag columns is stored;
                    ' "Yes", for example, is saved as "Y".
                    mystrsql = mystrsql & "" & AddCmdParam(Mid(GridView.GetFocusedRowCellValue("Cuttype"), 1, 1)) & ","
                    mystrsql = mystrsql & "" & AddCmdParam(Mid(GridView.GetFocusedRowCellValue("Costtype"), 1, 1)) & ","
                    mystrsql = mystrsql & "" & AddCmdParam(Mid(GridView.GetFocusedRowCellValue("Stminus"), 1, 1)) & ","
                    mystrsql = mystrsql & "" & AddCmdParam(Mid(GridView.GetFocusedRowCellValue("SNtype"), 1, 1)) & ","
                    mystrsql = mystrsql & "" & AddCmdParam(Mid(GridView.GetFocusedRowCellValue("SNshow"), 1, 1)) & ","
                    mystrsql = mystrsql & "" & AddCmdParam(GridView.GetFocusedRowCellValue("Quan")) & ","
                    mystrsql = mystrsql & "" & AddCmdParam(GridView.GetFocusedRowCellValue("Stquan")) & ","
                    mystrsql = mystrsql & "" & AddCmdParam(GridView.GetFocusedRowCellValue("Cost")) & ","
                    mystrsql = mystrsql & "" & AddCmdParam(GridView.GetFocusedRowCellValue("Sumcost")) & ","
                    mystrsql = mystrsql & "" & AddCmdParam(GridView.GetFocusedRowCellValue("Amount")) & ")"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mystrsql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                    ' A row whose stock code is "-" is still written to Opendetail but creates no
                    ' stock movement.
                    If GridView.GetFocusedRowCellValue("Stcode") <> "-" Then
                        'Check Minute Stock And Save Stcard
                        Dim Inseries As Integer
                        Dim huy As Integer
                        ' Stock is deducted only when Cuttype is exactly "Y". The SNtype value
                        ' then selects one of three paths: "Y" serial, "N" plain quantity, "F"
                        ' lot. Any other SNtype writes nothing to Stcard.
                        If GridView.GetFocusedRowCellValue("Cuttype") = "Y" Then
                            If GridView.GetFocusedRowCellValue("SNtype") = "Y" Then
                                'Check Minute Stock
                                myN = 0
                                ' Serial rows belong to a grid line through a matching Item value.
                                ' A line marked for serials with none selected aborts the save
                                ' without a commit.
                                For k = 0 To myDsOpenSN.Tables("mySN").Rows.Count - 1
                                    If GridView.GetFocusedRowCellValue("Item") = myDsOpenSN.Tables("mySN").Rows(k).Item("Item") Then
                                        myN = myN + 1
                                    End If
                                Next
                                If myN = 0 Then
                                    MessageBox.Show(mWarningMsg3, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    Exit Sub
                                End If
                                If myDsOpenSN.Tables("mySN").Rows.Count > 0 Then
                                    ' Each matching serial produces one outgoing Stcard row of
                                    ' quantity 1, with both Outcost and Outsumcost set to the
                                    ' line's unit Cost. Refstcarditem holds the Stcarditem of the
                                    ' stock-card row the serial came from.
                                    For k = 0 To myDsOpenSN.Tables("mySN").Rows.Count - 1
                                        If GridView.GetFocusedRowCellValue("Item") = myDsOpenSN.Tables("mySN").Rows(k).Item("Item") Then
                                            myStcardItem = myStcardItem + 1
                                            myCmd.Parameters.Clear()
                                            mystrsql = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                                            mystrsql = mystrsql & " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode)"
                                            mystrsql = mystrsql & " Values (" & AddCmdParam(myStcardItem) & ","
                                            mystrsql = mystrsql & "" & AddCmdParam(CStr(GridView.GetFocusedRowCellValue("Stcode"))) & ","
                                            mystrsql = mystrsql & "" & AddCmdParam(CStr(myDsOpenSN.Tables("mySN").Rows(k).Item("SNLocation"))) & ","
                                            mystrsql = mystrsql & "" & AddCmdParam(CStr(CheckDate(TxtDays.DateTime))) & ","
                                            mystrsql = mystrsql & "" & AddCmdParam(TxtTimes.Text) & ","
                                            ' Srcdoc records the form's Name, and Part records
                                            ' ShowFormText of the caption. The lot and
                                            ' plain-quantity paths repeat this, so all three can
                                            ' be traced back to this form.
                                            mystrsql = mystrsql & "" & AddCmdParam(Me.Name) & ","
                                            mystrsql = mystrsql & "" & AddCmdParam(TxtDocno.Text) & ","
                                            mystrsql = mystrsql & "" & AddCmdParam(CStr(ShowFormText(Me.Text))) & "," 'Part
                                            ' The literal values here are not parameters, so they
                                            ' add nothing to the parameter count. Only the
                                            ' parameters still have to match the placeholders in
                                            ' order.
                                            mystrsql = mystrsql & "''," 'Inseries
                                            mystrsql = mystrsql & "''," 'SNstatus
                                            mystrsql = mystrsql & "0.0," 'Instock
                                            mystrsql = mystrsql & "0.0," 'Incost
                                            mystrsql = mystrsql & "0.0," 'Insumcost
                                            mystrsql = mystrsql & "" & AddCmdParam(CStr(myDsOpenSN.Tables("mySN").Rows(k).Item("SN"))) & "," 'Outseries
                                            mystrsql = mystrsql & "" & AddCmdParam(myDsOpenSN.Tables("mySN").Rows(k).Item("Stcarditem")) & "," 'Refstcarditem
                                            mystrsql = mystrsql & "1," 'Outstock
                                            mystrsql = mystrsql & "" & AddCmdParam(GridView.GetFocusedRowCellValue("Cost")) & "," 'Outcost
                                            mystrsql = mystrsql & "" & AddCmdParam(GridView.GetFocusedRowCellValue("Cost")) & "," 'Outsumcost
                                            mystrsql = mystrsql & "" & AddCmdParam(CStr(myUserCode)) & ")" 'Usercode

                                            With myCmd
                                                .CommandType = CommandType.Text
                                                .CommandText = mystrsql
                                                .Connection = myConn
                                                .Transaction = myTr
                                                .ExecuteNonQuery()
                                            End With
                                            myCmd.Parameters.Clear()
                                            ' The source row is found by stock code, serial in
                                            ' Inseries and its Stcarditem together, and is marked
                                            ' SNstatus 'N'. This presumably keeps a serial from
                                            ' being used again once it has been issued.
                                            mystrsql = "Update Stcard Set SNstatus='N' Where Stcode =" & AddCmdParam(CStr(GridView.GetFocusedRowCellValue("Stcode"))) & " "

                                            mystrsql = mystrsql & " And Inseries =" & AddCmdParam(CStr(myDsOpenSN.Tables("mySN").Rows(k).Item("SN"))) & " And Stcarditem=" & AddCmdParam(myDsOpenSN.Tables("mySN").Rows(k).Item("Stcarditem"))
                                            With myCmd
                                                .CommandType = CommandType.Text
                                                .CommandText = mystrsql
                                                .Connection = myConn
                                                .Transaction = myTr
                                                .ExecuteNonQuery()
                                            End With
                                        End If
                                    Next
                                End If
                            Else
                                If GridView.GetFocusedRowCellValue("SNtype") = "N" Then
                                    'Insert Stcard
                                    Dim myCost As Decimal
                                    Dim myUprice As Decimal
                                    Dim MySumcost As Decimal
                                    ' The line's cost is reduced by the Reduceitemmoney column
                                    ' before it is written. For example, Sumcost 1000,
                                    ' Reduceitemmoney 100 and Stquan 3 give myPrice 900 and myCost
                                    ' 300.
                                    myUprice = GridView.GetFocusedRowCellValue("Reduceitemmoney")
                                    myCost = GridView.GetFocusedRowCellValue("Cost")
                                    MySumcost = GridView.GetFocusedRowCellValue("Sumcost")
                                    Dim myPrice = MySumcost
                                    myPrice = MySumcost - myUprice
                                    myCost = myPrice / GridView.GetFocusedRowCellValue("Stquan")
                                    myStcardItem = myStcardItem + 1
                                    myCmd.Parameters.Clear()
                                    mystrsql = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                                    mystrsql = mystrsql & " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode)"
                                    mystrsql = mystrsql & " Values (" & AddCmdParam(myStcardItem) & ","
                                    mystrsql = mystrsql & "" & AddCmdParam(CStr(GridView.GetFocusedRowCellValue("Stcode"))) & ","
                                    mystrsql = mystrsql & "" & AddCmdParam(CStr(GridView.GetFocusedRowCellValue("Locationcode"))) & ","
                                    mystrsql = mystrsql & "" & AddCmdParam(CStr(CheckDate(TxtDays.DateTime))) & ","
                                    mystrsql = mystrsql & "" & AddCmdParam(TxtTimes.Text) & ","
                                    mystrsql = mystrsql & "" & AddCmdParam(Me.Name) & ","
                                    mystrsql = mystrsql & "" & AddCmdParam(TxtDocno.Text) & ","
                                    mystrsql = mystrsql & "" & AddCmdParam(CStr(ShowFormText(Me.Text))) & "," 'Part
                                    mystrsql = mystrsql & "''," 'Inseries
                                    mystrsql = mystrsql & "''," 'SNstatus
                                    mystrsql = mystrsql & "0.0," 'Instock
                                    mystrsql = mystrsql & "0.0," 'Incost
                                    mystrsql = mystrsql & "0.0," 'Insumcost
                                    mystrsql = mystrsql & "''," 'Outseries
                                    mystrsql = mystrsql & "0," 'Refstcarditem
                                    ' The outgoing quantity is Stquan, not Quan; Outcost and
                                    ' Outsumcost take the reduced values computed above.
                                    mystrsql = mystrsql & "" & AddCmdParam(GridView.GetFocusedRowCellValue("Stquan")) & "," 'Outstock
                                    mystrsql = mystrsql & "" & AddCmdParam(myCost) & "," 'Outcost
                                    mystrsql = mystrsql & "" & AddCmdParam(myPrice) & "," 'Outsumcost
                                    mystrsql = mystrsql & "" & AddCmdParam(CStr(myUserCode)) & ")" 'Usercode
                                    With myCmd
                                        .CommandType = CommandType.Text
                                        .CommandText = mystrsql
                                        .Connection = myConn
                                        .Transaction = myTr
                                        .ExecuteNonQuery()
                                    End With
                                Else
                                    'Check Minute Stock And Save Stcard
                                    If GridView.GetFocusedRowCellValue("SNtype") = "F" Then
                                        ' mytotqty counts the lot rows chosen for this line, and
                                        ' mytotSNqty adds up their Lotquan.
                                        Dim mytotqty As Integer
                                        Dim mytotSNqty As Decimal
                                        Dim mystockqty As Decimal
                                        mytotqty = 0
                                        mytotSNqty = 0.0
                                        'Check Minute
                                        For k = 0 To myDsOpenLot.Tables("Openlotno").Rows.Count - 1
                                            If GridView.GetFocusedRowCellValue("Item") = myDsOpenLot.Tables("Openlotno").Rows(k).Item("Item") Then
                                                mytotqty = mytotqty + 1
                                                mytotSNqty = mytotSNqty + myDsOpenLot.Tables("Openlotno").Rows(k).Item("Lotquan")
                                            End If
                                        Next
                                        ' The lot total must equal the line's Quan. For example,
                                        ' lots of 2 and 3 against a Quan of 6 show the warning,
                                        ' change Quan to 5 in the grid and stop; the user then has
                                        ' to save again. Nothing is committed by either exit.
                                        If mytotqty = 0 Then
                                            MessageBox.Show(mWarningMsg9, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                            Exit Sub
                                        Else
                                            If mytotSNqty <> GridView.GetFocusedRowCellValue("Quan") Then
                                                MessageBox.Show(mWarningMsg12, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                                GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), mytotSNqty)
                                                Exit Sub
                                            End If
                                        End If
                                        If myDsOpenLot.Tables("Openlotno").Rows.Count > 0 Then
                                            For k = 0 To myDsOpenLot.Tables("Openlotno").Rows.Count - 1
                                                If GridView.GetFocusedRowCellValue("Item") = myDsOpenLot.Tables("Openlotno").Rows(k).Item("Item") Then
                                                    mystockqty = 0.0
                                                    myCmd.Parameters.Clear()
                                                    ' Reads the remaining quantity of the stock-card row
                                                    ' that received this lot, matched by stock code and
                                                    ' lot number in Inseries. If no row is found or the
                                                    ' value is NULL, 0 is used, so any positive Lotquan
                                                    ' then fails the check below.
                                                    mystrsql = "Select Lotremain From Stcard  "
                                                    mystrsql = mystrsql & "  Where Stcode =" & AddCmdParam(CStr(GridView.GetFocusedRowCellValue("Stcode"))) & " "
                                                    mystrsql = mystrsql & " And Inseries =" & AddCmdParam(CStr(myDsOpenLot.Tables("Openlotno").Rows(k).Item("Lotno"))) & " "
                                                    With myCmd
                                                        .CommandType = CommandType.Text
                                                        .CommandText = mystrsql
                                                        .Connection = myConn
                                                        .Transaction = myTr
                                                        mySqldr = .ExecuteReader
                                                    End With
                                                    mySqldr.Read()
                                                    If mySqldr.HasRows = True Then
                                                        If Not IsDBNull(mySqldr.Item("Lotremain")) Then
                                                            mystockqty = mySqldr.Item("Lotremain")
                                                        End If
                                                    End If
                                                    mySqldr.Close()
                                                    ' A lot may not go below zero. For example, a
                                                    ' remaining 4 against a Lotquan of 5 gives -1, shows
                                                    ' the lot number in the warning and aborts the save
                                                    ' without a commit.
                                                    If mystockqty - myDsOpenLot.Tables("Openlotno").Rows(k).Item("Lotquan") < 0 Then
                                                        MessageBox.Show(mWarningMsg11 & " Lot: " & myDsOpenLot.Tables("Openlotno").Rows(k).Item("Lotno"), "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                                        Exit Sub
                                                    End If
                                                    ' The outgoing lot row stores the lot number in
                                                    ' Outseries with Inseries empty, takes its quantity
                                                    ' and costs from the lot row, and writes a Lotremain
                                                    ' of 0 on itself.
                                                    myStcardItem = myStcardItem + 1
                                                    myCmd.Parameters.Clear()
                                                    mystrsql = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                                                    mystrsql = mystrsql & " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode,Lotremain)"
                                                    mystrsql = mystrsql & " Values (" & AddCmdParam(myStcardItem) & ","
                                                    mystrsql = mystrsql & "" & AddCmdParam(CStr(GridView.GetFocusedRowCellValue("Stcode"))) & ","
                                                    mystrsql = mystrsql & "" & AddCmdParam(CStr(myDsOpenLot.Tables("Openlotno").Rows(k).Item("Lotlocation"))) & ","
                                                    mystrsql = mystrsql & "" & AddCmdParam(CStr(CheckDate(TxtDays.DateTime))) & ","
                                                    mystrsql = mystrsql & "" & AddCmdParam(TxtTimes.Text) & ","
                                                    mystrsql = mystrsql & "" & AddCmdParam(Me.Name) & ","
                                                    mystrsql = mystrsql & "" & AddCmdParam(TxtDocno.Text) & ","
                                                    mystrsql = mystrsql & "" & AddCmdParam(CStr(ShowFormText(Me.Text))) & "," 'Part
                                                    mystrsql = mystrsql & "''," 'Inseries
                                                    mystrsql = mystrsql & "''," 'SNstatus
                                                    mystrsql = mystrsql & "0.0," 'Instock
                                                    mystrsql = mystrsql & "0.0," 'Incost
                                                    mystrsql = mystrsql & "0.0," 'Insumcost
                                                    mystrsql = mystrsql & "" & AddCmdParam(CStr(myDsOpenLot.Tables("Openlotno").Rows(k).Item("Lotno"))) & "," 'Outseries
                                                    ' Refstcarditem is concatenated as a literal 0, so
                                                    ' it adds no parameter.
                                                    mystrsql = mystrsql & "" & 0 & "," 'Refstcarditem
                                                    mystrsql = mystrsql & "" & AddCmdParam(myDsOpenLot.Tables("Openlotno").Rows(k).Item("Lotquan")) & "," 'Outstock
                                                    mystrsql = mystrsql & "" & AddCmdParam(myDsOpenLot.Tables("Openlotno").Rows(k).Item("Lotcost")) & "," 'Outcost
                                                    mystrsql = mystrsql & "" & AddCmdParam(myDsOpenLot.Tables("Openlotno").Rows(k).Item("Lotsumcost")) & "," 'Outsumcost
                                                    mystrsql = mystrsql & "" & AddCmdParam(CStr(myUserCode)) & "," 'Usercode
                                                    mystrsql = mystrsql & "0.0)" 'Lotremain
                                                    With myCmd
                                                        .CommandType = CommandType.Text
                                                        .CommandText = mystrsql
                                                        .Connection = myConn
                                                        .Transaction = myTr
                                                        .ExecuteNonQuery()
                                                    End With

                                                    ' The receiving row gets its new remainder. When the
                                                    ' lot is used up exactly (for example 4 - 4), it
                                                    ' gets 0 and SNstatus 'N'. Otherwise it keeps the
                                                    ' remainder with SNstatus 'Y', for example 10 - 4
                                                    ' leaves 6.
                                                    If mystockqty - myDsOpenLot.Tables("Openlotno").Rows(k).Item("Lotquan") = 0 Then
                                                        myCmd.Parameters.Clear()
                                                        mystrsql = "Update Stcard Set Lotremain=" & AddCmdParam(mystockqty - myDsOpenLot.Tables("Openlotno").Rows(k).Item("Lotquan")) & " ,"

                                                        mystrsql = mystrsql & "SNstatus='N' "
                                                        ' The update matches on Inseries, so it changes rows
                                                        ' where the lot was received, not the outgoing row
                                                        ' just inserted, which holds the lot number in
                                                        ' Outseries.
                                                        mystrsql = mystrsql & " Where Stcode =" & AddCmdParam(CStr(GridView.GetFocusedRowCellValue("Stcode"))) & " "
                                                        mystrsql = mystrsql & " And Inseries =" & AddCmdParam(CStr(myDsOpenLot.Tables("Openlotno").Rows(k).Item("Lotno"))) & " "
                                                        With myCmd
                                                            .CommandType = CommandType.Text
                                                            .CommandText = mystrsql
                                                            .Connection = myConn
                                                            .Transaction = myTr
                                                            .ExecuteNonQuery()
                                                        End With
                                                    Else
                                                        myCmd.Parameters.Clear()
                                                        mystrsql = "Update Stcard Set Lotremain=" & AddCmdParam(mystockqty - myDsOpenLot.Tables("Openlotno").Rows(k).Item("Lotquan")) & ", "

                                                        mystrsql = mystrsql & "SNstatus='Y' "
                                                        mystrsql = mystrsql & "  Where Stcode =" & AddCmdParam(CStr(GridView.GetFocusedRowCellValue("Stcode"))) & " "
                                                        mystrsql = mystrsql & " And Inseries =" & AddCmdParam(CStr(myDsOpenLot.Tables("Openlotno").Rows(k).Item("Lotno"))) & " "
                                                        With myCmd
                                                            .CommandType = CommandType.Text
                                                            .CommandText = mystrsql
                                                            .Connection = myConn
                                                            .Transaction = myTr
                                                            .ExecuteNonQuery()
                                                        End With
                                                    End If
                                                    ' Each lot used is also stored against this document
                                                    ' in Openlotno, with values taken from the in-memory
                                                    ' lot row rather than from the grid.
                                                    myCmd.Parameters.Clear()
                                                    mystrsql = "Insert Into Openlotno(Docno,Item,Stcode,Lotno,Lotlocation,Lotquan,Lotcost,Lotsumcost) "
                                                    mystrsql = mystrsql & " Values (" & AddCmdParam(TxtDocno.Text) & ","
                                                    mystrsql = mystrsql & "" & AddCmdParam(myDsOpenLot.Tables("Openlotno").Rows(k).Item("Item")) & ","
                                                    mystrsql = mystrsql & "" & AddCmdParam(CStr(myDsOpenLot.Tables("Openlotno").Rows(k).Item("Stcode"))) & ","
                                                    mystrsql = mystrsql & "" & AddCmdParam(CStr(myDsOpenLot.Tables("Openlotno").Rows(k).Item("Lotno"))) & ","
                                                    mystrsql = mystrsql & "" & AddCmdParam(CStr(myDsOpenLot.Tables("Openlotno").Rows(k).Item("Lotlocation"))) & ","
                                                    mystrsql = mystrsql & "" & AddCmdParam(myDsOpenLot.Tables("Openlotno").Rows(k).Item("Lotquan")) & ","
                                                    mystrsql = mystrsql & "" & AddCmdParam(myDsOpenLot.Tables("Openlotno").Rows(k).Item("Lotcost")) & ","
                                                    mystrsql = mystrsql & "" & AddCmdParam(myDsOpenLot.Tables("Openlotno").Rows(k).Item("Lotsumcost")) & ")"
                                                    With myCmd
                                                        .CommandType = CommandType.Text
                                                        .CommandText = mystrsql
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
                        huy = 0
                    End If
                End If
                ' This advances the focus for the next pass. It also runs for skipped rows, so
                ' every grid row is visited once in display order.
                GridView.MoveNext()
            Next

            '---SaveTo SNDetail
            For k = 0 To myDsOpenSN.Tables("mySN").Rows.Count - 1
                If Trim(myDsOpenSN.Tables("mySN").Rows(k).Item("SN")).Length > 0 Then

                    myCmd.Parameters.Clear()
                    mystrsql = "Insert Into OpenSN(Docno,Item,SN,SNLocation,Stcarditem)"
                    mystrsql = mystrsql & " Values (" & AddCmdParam(TxtDocno.Text) & ","
                    mystrsql = mystrsql & "" & AddCmdParam(myDsOpenSN.Tables("mySN").Rows(k).Item("Item")) & ","
                    mystrsql = mystrsql & "" & AddCmdParam(CStr(myDsOpenSN.Tables("mySN").Rows(k).Item("SN"))) & ","
                    mystrsql = mystrsql & "" & AddCmdParam(CStr(myDsOpenSN.Tables("mySN").Rows(k).Item("SNLocation"))) & ","
                    ' The stored Stcarditem is the source row's item number from the serial table,
                    ' not the number of the outgoing Stcard row created above.
                    mystrsql = mystrsql & "" & AddCmdParam(myDsOpenSN.Tables("mySN").Rows(k).Item("Stcarditem")) & ")"

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mystrsql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With

                End If

            Next
            myCmd.Parameters.Clear()
            ' The stock totals for this document are updated with the "CUT" argument after all
            ' Stcard rows exist and inside the same transaction, so they are rolled back together
            ' with the document.
            UpdateStockTotal(TxtDocno.Text, "CUT", myTr)

            '----Save Log ----------
            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "A", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "A", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "A", "", myConn, myCmd, myTr)
            End Select

            mCreditmoney = 0.0
            ' AdditemFHD runs before Commit, so an exception it raises still reaches the Catch
            ' block and rolls back the save.
            AdditemFHD()
            ' Only after Commit is the grid returned to the top, the form optionally cleared and
            ' the auto-number flag reset, so a failed save keeps the user's entries and the flag.
            myTr.Commit()
            myConn.Close()
            GridView.MoveFirst()
            If myClearText = "Y" Then ClearText()
            mChkrundoc = "N"
        Catch ex As Exception
            ' The provider's message is appended to mErrorMsg so the user sees the reason for the
            ' failure.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                ' Any error from the rollback itself is ignored, so the original error message is
                ' the only one shown.
                myTr.Rollback()
            Catch
            End Try
            Exit Sub
        Finally
            ' Finally runs after success, after this Catch and after each Exit Sub inside Try, so
            ' the caption is always reset to add mode and the connection closed.
            Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try

    End Sub

    Private Function AddCmdParam(ByVal myValue As Object) As String
        Dim myParam As IDbDataParameter = myCmd.CreateParameter()
        myParam.ParameterName = "@p" & myCmd.Parameters.Count
        myParam.Value = If(myValue Is Nothing, DBNull.Value, myValue)
        myCmd.Parameters.Add(myParam)
        ' OleDb binds "?" markers by position rather than by name, so for it the call order must
        ' match the order of the markers in the text. The string building above appends them left
        ' to right to keep that order.
        If myDatabasetype = 0 Then Return "?"
        Return myParam.ParameterName
    End Function
End Class
