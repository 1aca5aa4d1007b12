' Saves a new stock-transfer document from the form. It first checks the grid lines and asks the
' user to confirm. Then, in one ReadCommitted transaction, it writes a Transferhead row, one
' Transferdetail row per line, and paired out and in Stcard rows that move each item from its
' source location to its destination. The provider classes are picked from myDatabasetype (OleDb,
' SqlClient or MySQL). Each statement built here runs through the shared myCmd, and AddParam
' appends parameters to it, so myCmd.Parameters must be cleared before each statement text is
' built. Grid lines are read by moving the focused row, and the stock-location update, logging and
' AdditemFHD all run before the commit.
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Data

Partial Public Class Frm_transfer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds value as a new parameter of the shared myCmd and returns the placeholder to splice into
    ''' the SQL text, so each placeholder and its parameter are created together, in text order.
    ''' Callers clear myCmd.Parameters before starting each statement; otherwise numbering would
    ''' carry on from the previous statement and its old values would be sent along with the new
    ''' ones.
    ''' </summary>
    Private Function AddParam(ByVal value As Object) As String
        Dim p As IDbDataParameter = myCmd.CreateParameter()
        ' The name follows the current count, so after a Clear the first call yields @p0, the
        ' second @p1 and so on, and no two parameters of one statement share a name.
        p.ParameterName = "@p" & myCmd.Parameters.Count
        ' A Nothing value becomes DBNull.Value, which providers send as SQL NULL. Callers that
        ' append "" to a value turn Nothing into an empty string first, so those columns receive
        ' "" rather than NULL.
        If value Is Nothing Then p.Value = DBNull.Value Else p.Value = value
        myCmd.Parameters.Add(p)
        ' OleDb (type 0) uses positional "?" markers, bound in the order the parameters were
        ' added, so the calls must happen in the same order as the markers appear in the text.
        ' SqlClient and MySQL (types 1 and 2) bind by the returned name.
        If myDatabasetype = 0 Then Return "?"
        Return p.ParameterName
    End Function

    ''' <summary>
    ''' Saves the form's document as a new transfer. Nothing is written until the user confirms.
    ''' After that, every insert and update built here shares myTr, so a failure or an early Exit
    ''' Sub inside the Try leaves nothing committed.
    ''' </summary>
    Private Sub AddData()
        Dim I, RowCount, Result As Integer
        Dim sqlStr As String
        Dim OtherRd As OleDb.OleDbDataReader
        Dim OtherTr As OleDb.OleDbTransaction
        Dim OtherRdS As SqlClient.SqlDataReader
        Dim OtherTrS As SqlClient.SqlTransaction
        Dim OtherRdM As MySql.Data.MySqlClient.MySqlDataReader
        Dim OtherTrM As MySql.Data.MySqlClient.MySqlTransaction
        Dim RunDocno, Stquan, Inlot As Integer
        Dim Qty, InCost As Decimal
        Dim Inserial As String
        Dim ex As Exception
        Dim TRID As Integer
        ' mCanadd "N" makes the save a silent no-op, with no message shown.
        If mCanadd = "N" Then Exit Sub
        ' A number made only of spaces counts as empty. These early exits come before the Try, so
        ' the Finally that resets the caption does not run for them.
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' The validation walk moves the grid's focus, so the handle of the row focused now is kept
        ' to restore once every line passes.
        TRID = GridView.FocusedRowHandle
        GridView.MoveFirst()
        ' Visits RowCount rows through focus: MoveFirst, then MoveNext after each check, with
        ' every value read through GetFocusedRowCellValue.
        For I = 0 To Me.GridView.RowCount - 1
            ' Lines with a blank Stcode count as empty and are not checked. The save loop skips
            ' them the same way.
            If Trim(Me.GridView.GetFocusedRowCellValue("Stcode")).Length > 0 Then
                ' A zero quantity stops the save, and the offending line stays focused, because
                ' focus is restored only after the whole walk passes.
                If Me.GridView.GetFocusedRowCellValue("Quan") = 0 Then
                    MessageBox.Show(mWarningMsg5, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
                ' Source and destination must differ; for example, Locationsrc "A1" with
                ' Locationdes "A1" stops the save. Blank locations are not caught here but later,
                ' inside the transaction.
                If Me.GridView.GetFocusedRowCellValue("Locationsrc") = Me.GridView.GetFocusedRowCellValue("Locationdes") Then
                    MessageBox.Show(mWarningMsg6, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
            End If
            Me.GridView.MoveNext()
        Next
        ' Reached only when every line passed, so the user's original row gets focus back before
        ' the confirmation prompt.
        Me.GridView.FocusedRowHandle = TRID
        ' Answering No returns before any connection is opened or anything is written.
        If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Exit Sub
        End If
        ' Chooses the provider classes: 0 is OleDb, 1 SqlClient and 2 MySQL. AddParam branches on
        ' the same myDatabasetype to pick its placeholder style, so the two stay in step.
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
        sqlStr = ""
        Try
            With myConn
                ' ConnectionString can only be changed while the connection is closed, so an open
                ' one is closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Each command below is given this transaction. ADO.NET providers such as SqlClient
            ' and OleDb reject a command that runs on a connection with a pending local
            ' transaction but does not carry it.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            ' The first AddParam after this Clear returns @p0, or the first "?" for OleDb.
            myCmd.Parameters.Clear()
            ' The duplicate check uses the number as typed. When running numbering is on, TxtDocno
            ' is replaced further down, after this check.
            sqlStr = "Select * From  Transferhead Where Docno=" & AddParam(TxtDocno.Text)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = sqlStr
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            ' HasRows reports whether the result has any row, whatever Read returned, so one
            ' existing header with this number is enough to stop.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                MessageBox.Show(mDupMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                mySqldr.Close()
                ' The connection is closed before returning. The Finally closes it again, and
                ' Close on a closed ADO.NET connection does nothing.
                myConn.Close()
                Exit Sub
            End If
            mySqldr.Close()

            ' A new number is generated only when both myRunDoc and mChkrundoc are "Y". mChkrundoc
            ' is set back to "N" only after a successful commit, so a failed save generates a
            ' number again on the next attempt.
            If myRunDoc = "Y" Then
                If mChkrundoc = "Y" Then
                    myCmd.Parameters.Clear()
                    ' Locks the branch row first, so only one save at a time reads and bumps the run.
                    sqlStr = "Update Docno Set Transferdocrun=Transferdocrun Where BranchNo = " & AddParam(myBranchNo)
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = sqlStr
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                    myCmd.Parameters.Clear()
                    ' Reads the branch's numbering row inside the transaction, after the update
                    ' above has touched that row.
                    sqlStr = "Select * From Docno Where BranchNo = " & AddParam(myBranchNo)
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = sqlStr
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If myWorkBranch = "Y" Then
                            ' Builds the number from the trimmed Transferdocref prefix, the branch
                            ' number, a dash, and RunDigit of the next run. For example, prefix
                            ' "TR", branch "01" and stored run 41 give "TR01-" followed by
                            ' RunDigit(42). The result overwrites TxtDocno, so the header, lines
                            ' and stock-card rows below all carry it.
                            TxtDocno.Text = Trim(mySqldr.Item("Transferdocref")) & Trim(myBranchNo) & "-" & RunDigit(mySqldr.Item("Transferdocrun") + 1)
                        Else
                            ' Without the work-branch setting the branch part is left out: prefix
                            ' "TR" and run 41 give "TR" followed by RunDigit(42).
                            TxtDocno.Text = Trim(mySqldr.Item("Transferdocref")) & RunDigit(mySqldr.Item("Transferdocrun") + 1)
                        End If
                        ' Keeps the stored run plus one, 42 in the example, for the write-back
                        ' below.
                        RunDocno = mySqldr.Item("Transferdocrun")
                        RunDocno = RunDocno + 1
                        mySqldr.Close()
                        myCmd.Parameters.Clear()
                        ' Writes the new run back, spliced in as an integer rather than a
                        ' parameter. Because this is part of myTr, a rollback also undoes it, and
                        ' the same number comes up again on the next save.
                        sqlStr = "Update Docno Set Transferdocrun=" & RunDocno & " Where BranchNo = " & AddParam(myBranchNo) & " "
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = sqlStr
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                    End If
                    ' Closes the reader when the branch has no Docno row; in that case the typed
                    ' number is kept and no run is consumed. On the other path the reader is
                    ' already closed, and closing it again does nothing.
                    mySqldr.Close()
                End If
            End If

            myCmd.Parameters.Clear()
            ' Header insert. Only Days is spliced in as a quoted literal built by CheckDate; every
            ' other value is a parameter, added in the same order as the column list.
            sqlStr = "Insert Into Transferhead (Docno,Days,Times,Refdoc,Personcode,Personname,Comments,Usercode,BranchNo) "
            sqlStr = sqlStr & "Values (" & AddParam(TxtDocno.Text) & ","
            sqlStr = sqlStr & "'" & CheckDate(TxtDays.DateTime) & "',"
            sqlStr = sqlStr & AddParam(TxtTimes.Text) & ","
            sqlStr = sqlStr & AddParam(TxtRefdoc.Text) & ","
            sqlStr = sqlStr & AddParam(TxtPersoncode.Text) & ","
            sqlStr = sqlStr & AddParam(TxtPersonname.Text) & ","
            sqlStr = sqlStr & AddParam(TxtComments.Text) & ","
            ' Appending "" turns a Nothing user code or branch into an empty string, so the column
            ' gets "" instead of NULL.
            sqlStr = sqlStr & AddParam(myUserCode & "") & ","
            sqlStr = sqlStr & AddParam(myBranchNo & "") & ")"

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = sqlStr
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            ' Second walk over the grid, now inside the transaction, writing each non-empty line.
            ' Focus ends wherever the walk stops, and MoveFirst after the commit resets it.
            GridView.MoveFirst()
            For I = 0 To Me.GridView.RowCount - 1
                If Trim(GridView.GetFocusedRowCellValue("Stcode")).Length > 0 Then
                    ' A blank source or destination stops the save after the header, and possibly
                    ' earlier lines, have been written. Commit is never reached, so none of it is
                    ' committed, and the Finally closes the connection.
                    If Trim(GridView.GetFocusedRowCellValue("Locationsrc")).Length = 0 Or Trim(GridView.GetFocusedRowCellValue("Locationdes")).Length = 0 Then
                        MessageBox.Show(mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                    ' Cleared for each line so this statement's parameters start again at @p0 and
                    ' nothing from the previous line's statements is attached.
                    myCmd.Parameters.Clear()
                    sqlStr = "Insert Into Transferdetail(Docno,Item,Stcode,Stdes,Stgroupcode,Stitem,Usecount,Stcut,"
                    sqlStr = sqlStr & " Stminus,Cuttype,Costtype,Stdcost,SNtype,SN,Quan,Stquan,Locationsrc,Locationdes,Refstcarditem)"
                    sqlStr = sqlStr & " Values (" & AddParam(TxtDocno.Text) & ","
                    ' Item, Stitem, Stcut, Stdcost, Quan, Stquan and Refstcarditem go in as raw
                    ' cell objects, so a Nothing becomes NULL. Text columns get "" appended, so a
                    ' Nothing becomes an empty string.
                    sqlStr = sqlStr & "" & AddParam(Me.GridView.GetFocusedRowCellValue("Item")) & ","
                    sqlStr = sqlStr & AddParam(Me.GridView.GetFocusedRowCellValue("Stcode") & "") & ","
                    sqlStr = sqlStr & AddParam(Me.GridView.GetFocusedRowCellValue("Stdes") & "") & ","
                    sqlStr = sqlStr & AddParam(Me.GridView.GetFocusedRowCellValue("Stgroupcode") & "") & ","
                    sqlStr = sqlStr & "" & AddParam(Me.GridView.GetFocusedRowCellValue("Stitem")) & ","
                    sqlStr = sqlStr & AddParam(Me.GridView.GetFocusedRowCellValue("Usecount") & "") & ","
                    sqlStr = sqlStr & "" & AddParam(Me.GridView.GetFocusedRowCellValue("Stcut")) & ","
                    ' Mid keeps only the first character of each flag column, so a cell holding
                    ' "Yes" is stored as "Y".
                    sqlStr = sqlStr & AddParam(Mid(Me.GridView.GetFocusedRowCellValue("Stminus"), 1, 1) & "") & ","
                    sqlStr = sqlStr & AddParam(Mid(Me.GridView.GetFocusedRowCellValue("Cuttype"), 1, 1) & "") & ","
                    sqlStr = sqlStr & AddParam(Mid(Me.GridView.GetFocusedRowCellValue("Costtype"), 1, 1) & "") & ","
                    sqlStr = sqlStr & "" & AddParam(Me.GridView.GetFocusedRowCellValue("Stdcost")) & ","
                    sqlStr = sqlStr & AddParam(Mid(Me.GridView.GetFocusedRowCellValue("SNtype"), 1, 1) & "") & ","
                    sqlStr = sqlStr & AddParam(Me.GridView.GetFocusedRowCellValue("SN") & "") & ","
                    sqlStr = sqlStr & "" & AddParam(Me.GridView.GetFocusedRowCellValue("Quan")) & ","
                    sqlStr = sqlStr & "" & AddParam(Me.GridView.GetFocusedRowCellValue("Stquan")) & ","
                    sqlStr = sqlStr & AddParam(Me.GridView.GetFocusedRowCellValue("Locationsrc") & "") & ","
                    sqlStr = sqlStr & AddParam(Me.GridView.GetFocusedRowCellValue("Locationdes") & "") & ","
                    sqlStr = sqlStr & "" & AddParam(Me.GridView.GetFocusedRowCellValue("Refstcarditem")) & ")"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = sqlStr
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With

                    ' Reset for each line. When Stcard is empty and MAX returns NULL, the first
                    ' card number is then 1 rather than following on from the previous line's
                    ' value.
                    Inlot = 0
                    ' Only a positive Quan leads to stock-card rows; a line with a negative Quan
                    ' gets its detail row and nothing else. Zero was already rejected during
                    ' validation.
                    If Me.GridView.GetFocusedRowCellValue("Quan") > 0 Then
                        '------------------------Stock OUT----------------------------
                        If Me.GridView.GetFocusedRowCellValue("Stcode") <> "-" Then
                            ' A line whose Stcode is "-" skips all stock-card work and keeps only
                            ' its detail row.
                            Stquan = 0
                            ' Only Cuttype "Y" lines touch Stcard. Within them SNtype picks the
                            ' pattern: "Y" moves a single unit named by SN, "N" moves Stquan
                            ' units, and "F" draws Stquan units from the existing card row named
                            ' by Refstcarditem. Any other SNtype writes no card rows.
                            If Me.GridView.GetFocusedRowCellValue("Cuttype") = "Y" Then
                                If Me.GridView.GetFocusedRowCellValue("SNtype") = "Y" Then
                                    'Check Max Item Stcard
                                    myCmd.Parameters.Clear()
                                    ' Card numbers are MAX(Stcarditem)+1, read inside the
                                    ' transaction; a maximum of 120 gives 121. The query is
                                    ' repeated before each insert because each insert raises the
                                    ' maximum.
                                    sqlStr = "Select Max(Stcarditem) As Maxitem From Stcard "
                                    With myCmd
                                        .CommandType = CommandType.Text
                                        .CommandText = sqlStr
                                        .Connection = myConn
                                        .Transaction = myTr
                                        mySqldr = .ExecuteReader
                                    End With
                                    mySqldr.Read()
                                    If mySqldr.HasRows = True Then
                                        ' On an empty table the single result row has a NULL
                                        ' Maxitem. Inlot then keeps its current value (0 at the
                                        ' start of a line), so numbering starts at 1.
                                        If Not IsDBNull(mySqldr.Item("Maxitem")) Then
                                            Inlot = mySqldr.Item("Maxitem")
                                        End If
                                    End If
                                    mySqldr.Close()
                                    myCmd.Parameters.Clear()
                                    ' Sets SNstatus 'N' on every existing card row for this Stcode
                                    ' and serial (Inseries = SN). This runs before the destination
                                    ' row is inserted; run afterwards, it would also flip that new
                                    ' row's 'Y' to 'N', since it carries the same Inseries.
                                    sqlStr = "Update Stcard Set SNstatus='N' Where Stcode =" & AddParam(Me.GridView.GetFocusedRowCellValue("Stcode") & "") & " "
                                    sqlStr = sqlStr & " And Inseries =" & AddParam(Me.GridView.GetFocusedRowCellValue("SN") & "") & " "
                                    'OUT
                                    With myCmd
                                        .CommandType = CommandType.Text
                                        .CommandText = sqlStr
                                        .Connection = myConn
                                        .Transaction = myTr
                                        .ExecuteNonQuery()
                                    End With
                                    myCmd.Parameters.Clear()
                                    ' OUT row at the source location. The value list must line up
                                    ' with these twenty columns: the In columns are zero or empty,
                                    ' SN goes into Outseries, one unit goes out at Stdcost, and
                                    ' Lotremain is 0.
                                    sqlStr = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                                    sqlStr = sqlStr & " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode,Lotremain)"
                                    ' Stcarditem is concatenated as a number; with Inlot 120 the
                                    ' row gets 121.
                                    sqlStr = sqlStr & " Values (" & Inlot + 1 & ","
                                    sqlStr = sqlStr & AddParam(Me.GridView.GetFocusedRowCellValue("Stcode") & "") & ","
                                    sqlStr = sqlStr & AddParam(Me.GridView.GetFocusedRowCellValue("Locationsrc") & "") & ","
                                    sqlStr = sqlStr & "'" & CheckDate(TxtDays.DateTime) & "',"
                                    sqlStr = sqlStr & AddParam(TxtTimes.Text) & ","
                                    ' Srcdoc and Part are spliced in as quoted literals taken from
                                    ' the form's Name and ShowFormText(Me.Text), not passed as
                                    ' parameters.
                                    sqlStr = sqlStr & "'" & Me.Name & "',"
                                    sqlStr = sqlStr & AddParam(TxtDocno.Text) & ","
                                    sqlStr = sqlStr & "'" & ShowFormText(Me.Text) & "',"
                                    sqlStr = sqlStr & "'',"
                                    sqlStr = sqlStr & "'',"
                                    sqlStr = sqlStr & "0.0,"
                                    sqlStr = sqlStr & "0.0,"
                                    sqlStr = sqlStr & "0.0,"
                                    sqlStr = sqlStr & AddParam(Me.GridView.GetFocusedRowCellValue("SN") & "") & ","
                                    ' In this single-unit branch the Refstcarditem column receives
                                    ' the line's Item value.
                                    sqlStr = sqlStr & "" & AddParam(Me.GridView.GetFocusedRowCellValue("Item")) & ","
                                    ' Outstock is fixed at 1.0, so Outcost and Outsumcost both
                                    ' take Stdcost; Stdcost 250 writes 250 and 250.
                                    sqlStr = sqlStr & "1.0,"
                                    sqlStr = sqlStr & "" & AddParam(Me.GridView.GetFocusedRowCellValue("Stdcost")) & ","
                                    sqlStr = sqlStr & "" & AddParam(Me.GridView.GetFocusedRowCellValue("Stdcost")) & ","
                                    sqlStr = sqlStr & AddParam(myUserCode & "") & ","
                                    sqlStr = sqlStr & "0.0)"
                                    With myCmd
                                        .CommandType = CommandType.Text
                                        .CommandText = sqlStr
                                        .Connection = myConn
                                        .Transaction = myTr
                                        .ExecuteNonQuery()
                                    End With
                                    '------------ Stock IN ----------------------
                                    'Check Max Item Stcard
                                    myCmd.Parameters.Clear()
                                    ' MAX is read again after the OUT insert. Without it, the IN
                                    ' row would reuse the OUT row's number, for example 121 twice
                                    ' instead of 121 and 122.
                                    sqlStr = "Select Max(Stcarditem) As Maxitem From Stcard "
                                    With myCmd
                                        .CommandType = CommandType.Text
                                        .CommandText = sqlStr
                                        .Connection = myConn
                                        .Transaction = myTr
                                        mySqldr = .ExecuteReader
                                    End With
                                    mySqldr.Read()
                                    If mySqldr.HasRows = True Then
                                        If Not IsDBNull(mySqldr.Item("Maxitem")) Then
                                            Inlot = mySqldr.Item("Maxitem")
                                        End If
                                    End If
                                    mySqldr.Close()
                                    myCmd.Parameters.Clear()
                                    ' IN row at the destination, carrying the same serial in
                                    ' Inseries with SNstatus 'Y'. One unit comes in at Stdcost,
                                    ' and the Out columns and Refstcarditem are zero.
                                    sqlStr = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                                    sqlStr = sqlStr & " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode,Lotremain)"
                                    sqlStr = sqlStr & " Values (" & Inlot + 1 & ","
                                    sqlStr = sqlStr & AddParam(Me.GridView.GetFocusedRowCellValue("Stcode") & "") & ","
                                    sqlStr = sqlStr & AddParam(Me.GridView.GetFocusedRowCellValue("Locationdes") & "") & ","
                                    sqlStr = sqlStr & "'" & CheckDate(TxtDays.DateTime) & "',"
                                    sqlStr = sqlStr & AddParam(TxtTimes.Text) & ","
                                    sqlStr = sqlStr & "'" & Me.Name & "',"
                                    sqlStr = sqlStr & AddParam(TxtDocno.Text) & ","
                                    sqlStr = sqlStr & "'" & ShowFormText(Me.Text) & "',"
                                    sqlStr = sqlStr & AddParam(Me.GridView.GetFocusedRowCellValue("SN") & "") & ","
                                    sqlStr = sqlStr & "'Y',"
                                    sqlStr = sqlStr & "1.0,"
                                    sqlStr = sqlStr & "" & AddParam(Me.GridView.GetFocusedRowCellValue("Stdcost")) & ","
                                    sqlStr = sqlStr & "" & AddParam(Me.GridView.GetFocusedRowCellValue("Stdcost")) & ","
                                    sqlStr = sqlStr & "'',"
                                    sqlStr = sqlStr & "0.0,"
                                    sqlStr = sqlStr & "0.0,"
                                    sqlStr = sqlStr & "0.0,"
                                    sqlStr = sqlStr & "0.0,"
                                    sqlStr = sqlStr & AddParam(myUserCode & "") & ","
                                    sqlStr = sqlStr & "0.0)"
                                    'IN
                                    With myCmd
                                        .CommandType = CommandType.Text
                                        .CommandText = sqlStr
                                        .Connection = myConn
                                        .Transaction = myTr
                                        .ExecuteNonQuery()
                                    End With
                                Else
                                    ' Plain quantity: the same OUT-then-IN pair, with no serial
                                    ' fields, moving Stquan units at Stdcost. Entry to this block
                                    ' was gated on Quan, but the card rows carry Stquan.
                                    If Me.GridView.GetFocusedRowCellValue("SNtype") = "N" Then
                                        'Check Max Item Stcard
                                        myCmd.Parameters.Clear()
                                        ' Fresh maximum for the OUT row. Inlot may still hold 0
                                        ' from the reset above if the table is empty.
                                        sqlStr = "Select Max(Stcarditem) As Maxitem From Stcard "
                                        With myCmd
                                            .CommandType = CommandType.Text
                                            .CommandText = sqlStr
                                            .Connection = myConn
                                            .Transaction = myTr
                                            mySqldr = .ExecuteReader
                                        End With
                                        mySqldr.Read()
                                        If mySqldr.HasRows = True Then
                                            If Not IsDBNull(mySqldr.Item("Maxitem")) Then
                                                Inlot = mySqldr.Item("Maxitem")
                                            End If
                                        End If
                                        mySqldr.Close()
                                        'OUT
                                        myCmd.Parameters.Clear()
                                        ' OUT row at the source: Inseries, SNstatus and Outseries
                                        ' are empty, the In columns are zero, Outstock is Stquan
                                        ' and Outcost is Stdcost.
                                        sqlStr = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                                        sqlStr = sqlStr & " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode,Lotremain)"
                                        sqlStr = sqlStr & " Values (" & Inlot + 1 & ","
                                        sqlStr = sqlStr & AddParam(Me.GridView.GetFocusedRowCellValue("Stcode") & "") & ","
                                        sqlStr = sqlStr & AddParam(Me.GridView.GetFocusedRowCellValue("Locationsrc") & "") & ","
                                        sqlStr = sqlStr & "'" & CheckDate(TxtDays.DateTime) & "',"
                                        sqlStr = sqlStr & AddParam(TxtTimes.Text) & ","
                                        sqlStr = sqlStr & "'" & Me.Name & "',"
                                        sqlStr = sqlStr & AddParam(TxtDocno.Text) & ","
                                        sqlStr = sqlStr & "'" & ShowFormText(Me.Text) & "',"
                                        sqlStr = sqlStr & "'',"
                                        sqlStr = sqlStr & "'',"
                                        sqlStr = sqlStr & "0.0,"
                                        sqlStr = sqlStr & "0.0,"
                                        sqlStr = sqlStr & "0.0,"
                                        sqlStr = sqlStr & "'',"
                                        sqlStr = sqlStr & "0.0,"
                                        sqlStr = sqlStr & "" & AddParam(Me.GridView.GetFocusedRowCellValue("Stquan")) & ","
                                        sqlStr = sqlStr & "" & AddParam(Me.GridView.GetFocusedRowCellValue("Stdcost")) & ","
                                        ' Outsumcost is Stdcost times Stquan, multiplied in VB
                                        ' before binding; Stdcost 12.5 and Stquan 4 give 50.
                                        sqlStr = sqlStr & "" & AddParam(Me.GridView.GetFocusedRowCellValue("Stdcost") * Me.GridView.GetFocusedRowCellValue("Stquan")) & ","
                                        sqlStr = sqlStr & AddParam(myUserCode & "") & ","
                                        sqlStr = sqlStr & "0.0)"
                                        With myCmd
                                            .CommandType = CommandType.Text
                                            .CommandText = sqlStr
                                            .Connection = myConn
                                            .Transaction = myTr
                                            .ExecuteNonQuery()
                                        End With
                                        'Check Max Item Stcard
                                        myCmd.Parameters.Clear()
                                        ' Read again because the OUT insert just raised the
                                        ' maximum.
                                        sqlStr = "Select Max(Stcarditem) As Maxitem From Stcard "
                                        With myCmd
                                            .CommandType = CommandType.Text
                                            .CommandText = sqlStr
                                            .Connection = myConn
                                            .Transaction = myTr
                                            mySqldr = .ExecuteReader
                                        End With
                                        mySqldr.Read()
                                        If mySqldr.HasRows = True Then
                                            If Not IsDBNull(mySqldr.Item("Maxitem")) Then
                                                Inlot = mySqldr.Item("Maxitem")
                                            End If
                                        End If
                                        mySqldr.Close()
                                        'IN
                                        myCmd.Parameters.Clear()
                                        ' IN row at the destination, mirroring the OUT row, with
                                        ' Stquan, Stdcost and their product moved to the In
                                        ' columns and the Out columns zero.
                                        sqlStr = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                                        sqlStr = sqlStr & " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode,Lotremain)"
                                        sqlStr = sqlStr & " Values (" & Inlot + 1 & ","
                                        sqlStr = sqlStr & AddParam(Me.GridView.GetFocusedRowCellValue("Stcode") & "") & ","
                                        sqlStr = sqlStr & AddParam(Me.GridView.GetFocusedRowCellValue("Locationdes") & "") & ","
                                        sqlStr = sqlStr & "'" & CheckDate(TxtDays.DateTime) & "',"
                                        sqlStr = sqlStr & AddParam(TxtTimes.Text) & ","
                                        sqlStr = sqlStr & "'" & Me.Name & "',"
                                        sqlStr = sqlStr & AddParam(TxtDocno.Text) & ","
                                        sqlStr = sqlStr & "'" & ShowFormText(Me.Text) & "',"
                                        sqlStr = sqlStr & "'',"
                                        sqlStr = sqlStr & "'',"
                                        ' Instock 4 with Incost 12.5 gives Insumcost 50 in the
                                        ' example, the same amount that left the source.
                                        sqlStr = sqlStr & "" & AddParam(Me.GridView.GetFocusedRowCellValue("Stquan")) & ","
                                        sqlStr = sqlStr & "" & AddParam(Me.GridView.GetFocusedRowCellValue("Stdcost")) & ","
                                        sqlStr = sqlStr & "" & AddParam(Me.GridView.GetFocusedRowCellValue("Stdcost") * Me.GridView.GetFocusedRowCellValue("Stquan")) & ","
                                        sqlStr = sqlStr & "'',"
                                        sqlStr = sqlStr & "0.0,"
                                        sqlStr = sqlStr & "0.0,"
                                        sqlStr = sqlStr & "0.0,"
                                        sqlStr = sqlStr & "0.0,"
                                        sqlStr = sqlStr & AddParam(myUserCode & "") & ","
                                        sqlStr = sqlStr & "0.0)"
                                        'In 
                                        With myCmd
                                            .CommandType = CommandType.Text
                                            .CommandText = sqlStr
                                            .Connection = myConn
                                            .Transaction = myTr
                                            .ExecuteNonQuery()
                                        End With
                                    Else
                                        ' Lot draw: the source is the existing card row whose
                                        ' Stcarditem equals the line's Refstcarditem. Cost comes
                                        ' from that row's Incost instead of Stdcost, and that
                                        ' row's Lotremain is reduced.
                                        If Me.GridView.GetFocusedRowCellValue("SNtype") = "F" Then
                                            'Check Max Item Stcard
                                            myCmd.Parameters.Clear()
                                            sqlStr = "Select Max(Stcarditem) As Maxitem From Stcard "
                                            With myCmd
                                                .CommandType = CommandType.Text
                                                .CommandText = sqlStr
                                                .Connection = myConn
                                                .Transaction = myTr
                                                mySqldr = .ExecuteReader
                                            End With
                                            mySqldr.Read()
                                            If mySqldr.HasRows = True Then
                                                If Not IsDBNull(mySqldr.Item("Maxitem")) Then
                                                    Inlot = mySqldr.Item("Maxitem")
                                                End If
                                            End If
                                            mySqldr.Close()

                                            ' Defaults used when the referenced row is missing.
                                            ' Qty 0 then makes the shortage check below fail for
                                            ' any positive Stquan.
                                            Qty = 0
                                            Inserial = ""
                                            InCost = 0
                                            myCmd.Parameters.Clear()
                                            ' Finds the source row by Stcode together with
                                            ' Refstcarditem, both passed as parameters.
                                            sqlStr = "Select * From Stcard  "
                                            sqlStr = sqlStr & "  Where Stcode =" & AddParam(Me.GridView.GetFocusedRowCellValue("Stcode") & "") & " "
                                            sqlStr = sqlStr & " And Stcarditem =" & AddParam(Me.GridView.GetFocusedRowCellValue("Refstcarditem")) & " "
                                            With myCmd
                                                .CommandType = CommandType.Text
                                                .CommandText = sqlStr
                                                .Connection = myConn
                                                .Transaction = myTr
                                                mySqldr = .ExecuteReader
                                            End With
                                            mySqldr.Read()
                                            If mySqldr.HasRows = True Then
                                                ' Qty and InCost are taken only when Lotremain is
                                                ' not NULL; Inseries is read whenever the row
                                                ' exists.
                                                If Not IsDBNull(mySqldr.Item("Lotremain")) Then
                                                    Qty = mySqldr.Item("Lotremain")
                                                    InCost = mySqldr.Item("Incost")
                                                End If
                                                Inserial = mySqldr.Item("Inseries")
                                            End If
                                            mySqldr.Close()

                                            ' Stops when the draw exceeds what is left. Lotremain
                                            ' 10 with Stquan 4 leaves 6 and carries on; Stquan 12
                                            ' gives -2, shows mWarningMsg8 and returns with
                                            ' nothing committed.
                                            If Qty - Me.GridView.GetFocusedRowCellValue("Stquan") < 0 Then
                                                MessageBox.Show(mWarningMsg8, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                                Exit Sub
                                            End If

                                            'OUT
                                            myCmd.Parameters.Clear()
                                            ' OUT row at the source. Outseries is the source row's
                                            ' Inseries and Refstcarditem points at the source row.
                                            ' Outstock is Stquan, priced at the source's Incost.
                                            sqlStr = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                                            sqlStr = sqlStr & " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode,Lotremain)"
                                            sqlStr = sqlStr & " Values (" & Inlot + 1 & ","
                                            sqlStr = sqlStr & AddParam(Me.GridView.GetFocusedRowCellValue("Stcode") & "") & ","
                                            sqlStr = sqlStr & AddParam(Me.GridView.GetFocusedRowCellValue("Locationsrc") & "") & ","
                                            sqlStr = sqlStr & "'" & CheckDate(TxtDays.DateTime) & "',"
                                            sqlStr = sqlStr & AddParam(TxtTimes.Text) & ","
                                            sqlStr = sqlStr & "'" & Me.Name & "',"
                                            sqlStr = sqlStr & AddParam(TxtDocno.Text) & ","
                                            sqlStr = sqlStr & "'" & ShowFormText(Me.Text) & "',"
                                            sqlStr = sqlStr & "'',"
                                            sqlStr = sqlStr & "'',"
                                            sqlStr = sqlStr & "0.0,"
                                            sqlStr = sqlStr & "0.0,"
                                            sqlStr = sqlStr & "0.0,"
                                            sqlStr = sqlStr & AddParam(Inserial & "") & ","
                                            sqlStr = sqlStr & "" & AddParam(Me.GridView.GetFocusedRowCellValue("Refstcarditem")) & ","
                                            sqlStr = sqlStr & "" & AddParam(Me.GridView.GetFocusedRowCellValue("Stquan")) & ","
                                            sqlStr = sqlStr & "" & AddParam(InCost) & ","
                                            ' Outsumcost is InCost times Stquan; InCost 8 and
                                            ' Stquan 5 give 40.
                                            sqlStr = sqlStr & "" & AddParam(InCost * Me.GridView.GetFocusedRowCellValue("Stquan")) & ","
                                            sqlStr = sqlStr & AddParam(myUserCode & "") & ","
                                            sqlStr = sqlStr & "0.0)"
                                            'Out 
                                            With myCmd
                                                .CommandType = CommandType.Text
                                                .CommandText = sqlStr
                                                .Connection = myConn
                                                .Transaction = myTr
                                                .ExecuteNonQuery()
                                            End With
                                            ' Updates the source row after the OUT row is written.
                                            ' Both branches store Qty minus Stquan as Lotremain. A
                                            ' row drawn down to zero gets SNstatus 'N' (4 of 4
                                            ' leaves 0), and a remainder keeps 'Y' (4 of 10 leaves
                                            ' 6).
                                            If Qty - Me.GridView.GetFocusedRowCellValue("Stquan") = 0 Then
                                                myCmd.Parameters.Clear()
                                                sqlStr = "Update Stcard Set Lotremain=" & AddParam(Qty - Me.GridView.GetFocusedRowCellValue("Stquan")) & " ,"
                                                sqlStr = sqlStr & "SNstatus='N' "
                                                sqlStr = sqlStr & " Where Stcode =" & AddParam(Me.GridView.GetFocusedRowCellValue("Stcode") & "") & " "
                                                sqlStr = sqlStr & " And Stcarditem =" & AddParam(Me.GridView.GetFocusedRowCellValue("Refstcarditem")) & " "
                                                'In
                                                With myCmd
                                                    .CommandType = CommandType.Text
                                                    .CommandText = sqlStr
                                                    .Connection = myConn
                                                    .Transaction = myTr
                                                    .ExecuteNonQuery()
                                                End With
                                            Else
                                                myCmd.Parameters.Clear()
                                                sqlStr = "Update Stcard Set Lotremain=" & AddParam(Qty - Me.GridView.GetFocusedRowCellValue("Stquan")) & ", "
                                                sqlStr = sqlStr & "SNstatus='Y' "
                                                sqlStr = sqlStr & "  Where Stcode =" & AddParam(Me.GridView.GetFocusedRowCellValue("Stcode") & "") & " "
                                                sqlStr = sqlStr & " And Stcarditem =" & AddParam(Me.GridView.GetFocusedRowCellValue("Refstcarditem")) & " "
                                                'In
                                                With myCmd
                                                    .CommandType = CommandType.Text
                                                    .CommandText = sqlStr
                                                    .Connection = myConn
                                                    .Transaction = myTr
                                                    .ExecuteNonQuery()
                                                End With
                                            End If

                                            'Check Max Item Stcard
                                            myCmd.Parameters.Clear()
                                            ' The update did not change the maximum, but the OUT
                                            ' insert did, so MAX is read again before the IN row.
                                            sqlStr = "Select Max(Stcarditem) As Maxitem From Stcard "
                                            With myCmd
                                                .CommandType = CommandType.Text
                                                .CommandText = sqlStr
                                                .Connection = myConn
                                                .Transaction = myTr
                                                mySqldr = .ExecuteReader
                                            End With
                                            mySqldr.Read()
                                            If mySqldr.HasRows = True Then
                                                If Not IsDBNull(mySqldr.Item("Maxitem")) Then
                                                    Inlot = mySqldr.Item("Maxitem")
                                                End If
                                            End If
                                            mySqldr.Close()

                                            'IN
                                            myCmd.Parameters.Clear()
                                            ' IN row at the destination. Instock and Lotremain are
                                            ' both Stquan, so the new row carries its own
                                            ' Lotremain, the field the lookup above reads when a
                                            ' later line names this row in Refstcarditem.
                                            sqlStr = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                                            sqlStr = sqlStr & " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode,Lotremain)"
                                            sqlStr = sqlStr & " Values (" & Inlot + 1 & ","
                                            sqlStr = sqlStr & AddParam(Me.GridView.GetFocusedRowCellValue("Stcode") & "") & ","
                                            sqlStr = sqlStr & AddParam(Me.GridView.GetFocusedRowCellValue("Locationdes") & "") & ","
                                            sqlStr = sqlStr & "'" & CheckDate(TxtDays.DateTime) & "',"
                                            sqlStr = sqlStr & AddParam(TxtTimes.Text) & ","
                                            sqlStr = sqlStr & "'" & Me.Name & "',"
                                            sqlStr = sqlStr & AddParam(TxtDocno.Text) & ","
                                            sqlStr = sqlStr & "'" & ShowFormText(Me.Text) & "',"
                                            ' Inseries here comes from the line's SN cell, while
                                            ' the OUT row's Outseries used the source row's
                                            ' Inseries.
                                            sqlStr = sqlStr & AddParam(Me.GridView.GetFocusedRowCellValue("SN") & "") & ","
                                            sqlStr = sqlStr & "'Y',"
                                            sqlStr = sqlStr & "" & AddParam(Me.GridView.GetFocusedRowCellValue("Stquan")) & ","
                                            sqlStr = sqlStr & "" & AddParam(InCost) & ","
                                            sqlStr = sqlStr & "" & AddParam(InCost * Me.GridView.GetFocusedRowCellValue("Stquan")) & ","
                                            sqlStr = sqlStr & "'',"
                                            ' Refstcarditem links the destination row back to the
                                            ' source row it was drawn from.
                                            sqlStr = sqlStr & "" & AddParam(Me.GridView.GetFocusedRowCellValue("Refstcarditem")) & ","
                                            sqlStr = sqlStr & "0.0,"
                                            sqlStr = sqlStr & "0.0,"
                                            sqlStr = sqlStr & "0.0,"
                                            sqlStr = sqlStr & AddParam(myUserCode & "") & ","
                                            sqlStr = sqlStr & "" & AddParam(Me.GridView.GetFocusedRowCellValue("Stquan")) & ")"
                                            'In 
                                            With myCmd
                                                .CommandType = CommandType.Text
                                                .CommandText = sqlStr
                                                .Connection = myConn
                                                .Transaction = myTr
                                                .ExecuteNonQuery()
                                            End With
                                        End If
                                    End If
                                End If
                            End If
                            Stquan = 0
                        End If
                    End If
                End If
                ' Advances focus to the next line. This comes after all writes for the line
                ' because every value above is read from the focused row.
                GridView.MoveNext()
            Next

            'Check Location
            myCmd.Parameters.Clear()
            ' Runs once, after every line's card rows are written, and receives the open
            ' transaction.
            UpdateStockLocation(TxtDocno.Text, "CUT", myTr)

            ' The log writer is chosen by the same database type and given "A", the final document
            ' number and the shared connection, command and transaction.
            Select Case myDatabasetype
                Case 0 : SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "A", "", myConn, myCmd, myTr)     '----- SAVE LOG ACCESS -----
                Case 1 : SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "A", "", myConn, myCmd, myTr) '----- SAVE LOG SERVER -----
                Case 2 : SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "A", "", myConn, myCmd, myTr)     '----- SAVE LOG MYSQL -----
            End Select

            ' The last call before Commit. An exception thrown from it is caught below and rolls
            ' back the whole save.
            AdditemFHD()

            ' Header, lines, card rows and the numbering update all become durable together here.
            myTr.Commit()
            myConn.Close()
            GridView.MoveFirst()
            ' The form is cleared only when myClearText is "Y"; otherwise the saved values stay on
            ' screen.
            If myClearText = "Y" Then ClearText()
            ' After a successful save no new number is generated until mChkrundoc is set to "Y"
            ' again.
            mChkrundoc = "N"
        Catch ex
            ' The message is mErrorMsg followed directly by the exception text.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' If the failure came before BeginTransaction, or the transaction has already ended,
            ' Rollback itself throws. The empty Catch keeps that second exception from escaping
            ' the handler.
            Try : myTr.Rollback() : Catch : End Try
        Finally
            ' The Finally runs for every exit inside the Try, including the duplicate,
            ' blank-location and lot-shortage returns, so the caption is reset and the connection
            ' closed on each of them.
            Me.Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try
    End Sub

End Class
