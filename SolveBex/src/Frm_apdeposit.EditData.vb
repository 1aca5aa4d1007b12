Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Data.SqlDbType
Imports MySql.Data.MySqlClient
Partial Public Class Frm_apdeposit
    Inherits Form

    ''' <summary>
    ''' Saves changes to an existing deposit document. It checks the input and asks for
    ''' confirmation, then in one transaction rewrites the header, replaces the detail lines and
    ''' this form's cash rows, writes the log and commits. It returns without a message when
    ''' mCanedit is exactly "N"; any other value, including Nothing, lets the edit proceed.
    ''' </summary>
    Private Sub EditData()
        If mCanedit = "N" Then
            Exit Sub
        End If
        If GridView.RowCount = 0 Then
            MessageBox.Show(mWarningMsg3, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        GridView.MoveLast()
        GridView.MoveFirst()
        ' The total is recomputed from the grid summary before it is checked and before it is
        ' written to Totaldeposit, so a stale total box cannot pass or be saved.
        UpdateSummary()
        ' A grid whose deposits sum to zero gets the same warning as an empty grid, so an edit
        ' never saves a zero-total document.
        If TxtTotaldeposit.Value = 0 Then
            MessageBox.Show(mWarningMsg3, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Answering No leaves the database untouched, because no connection has been opened yet.
        If MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        'beggin transaction
        Select Case myDatabasetype
            ' Type 0 uses OleDb, 1 uses SqlClient and 2 uses MySqlClient. Any other value keeps
            ' the connection and command objects already held in the shared fields.
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
                myDbType = New OleDbType
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
                myDbType = New SqlDbType
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
                myDbType = New MySql.Data.MySqlClient.MySqlDbType
        End Select

        Dim mySql As String = ""
        Try

            ' AddCash runs inside Try before the connection opens, so an exception from it goes to
            ' Catch before any write is made.
            Call AddCash()
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Every statement below is bound to myTr. Nothing is kept unless the whole sequence
            ' reaches Commit, and any exception leads to Rollback in Catch.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)


            ' The document must already exist. An edit cannot create a new header row here.
            mySql = "Select * From  Apdeposithead Where Docno='" & SqlText(TxtDocno.Text) & "'"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            ' On a missing document the method exits before any write. The open transaction is
            ' dropped with the connection, and Finally still resets the title to Add mode.
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            Else
                mySqldr.Close()
            End If

            ' Docno is only used in the Where clause, so the document number itself is never
            ' changed. Usercode is overwritten with the current user.
            mySql = "Update Apdeposithead Set "
            mySql = mySql & "Days='" & CheckDate(TxtDays.DateTime) & "', "
            mySql = mySql & "Times='" & SqlText(TxtTimes.Text) & "', "
            mySql = mySql & "Apcode='" & SqlText(TxtApcode.Text) & "', "
            mySql = mySql & "Aptitle='" & SqlText(TxtAptitle.Text) & "', "
            mySql = mySql & "Apname='" & SqlText(TxtApname.Text) & "', "
            mySql = mySql & "Apaddr1='" & SqlText(TxtApaddr1.Text) & "', "
            mySql = mySql & "Apaddr2='" & SqlText(TxtApaddr2.Text) & "', "
            mySql = mySql & "Apemail='" & SqlText(TxtApemail.Text) & "', "
            mySql = mySql & "Aptel='" & SqlText(TxtAptel.Text) & "', "
            mySql = mySql & "Apfax='" & SqlText(TxtApfax.Text) & "', "
            mySql = mySql & "Totaldeposit=" & TxtTotaldeposit.Value & ", "
            mySql = mySql & "Comments='" & SqlText(TxtComments.Text) & "',"
            mySql = mySql & "Usercode='" & myUserCode & "' "
            mySql = mySql & "Where Docno='" & SqlText(TxtDocno.Text) & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            ' Detail lines are deleted and rebuilt from the grid, so rows removed in the grid
            ' disappear from the table.
            mySql = "Delete From Apdepositdetail "
            mySql = mySql & "Where Docno='" & SqlText(TxtDocno.Text) & "'"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            GridView.MoveFirst()
            ' The loop moves the focused row with MoveNext, so GetFocusedRowCellValue reads row
            ' myRow on each pass.
            For myRow = 0 To GridView.RowCount - 1

                ' Rows with a zero or negative deposit are skipped, but Item still uses the grid
                ' position. Deposits 100, 0, 50 are saved as Items 1 and 3.
                If GridView.GetFocusedRowCellValue("Deposit") > 0 Then
                    'insert into Apdepositdetail
                    mySql = "Insert Into Apdepositdetail(Docno,Item,Part,Deposit)"
                    mySql = mySql & " Values ('" & SqlText(TxtDocno.Text) & "',"
                    mySql = mySql & "" & myRow + 1 & ","
                    mySql = mySql & "'" & SqlText(GridView.GetFocusedRowCellValue("Part")) & "',"
                    mySql = mySql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Deposit")) & ")"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySql
                        .connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                End If

                GridView.MoveNext()
            Next
            ' Focus is returned to the first row after the walk left it on the last.
            GridView.MoveFirst()

            'ลบข้อมูลเดิม
            mySql = "Delete From Cashhead "
            ' Cash rows are matched on both Refdoc and this form's Name. Rows another form wrote
            ' for the same number are not deleted.
            mySql = mySql & "Where Refdoc='" & SqlText(TxtDocno.Text) & "' And Srcdoc='" & [Name] & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            mySql = "Delete From Cashdetail "
            mySql = mySql & "Where Refdoc='" & SqlText(TxtDocno.Text) & "' And Srcdoc='" & [Name] & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            ' The flag ensures at most one Cashhead row per save. Its header values come from the
            ' first View_cash row whose Refdoc matches.
            Dim myCashHeadAdded As Boolean = False
            For RCash = 0 To myDsCash.Tables("View_cash").Rows.Count - 1
                ' Only rows whose Refdoc equals the document number exactly are written. If none
                ' match, the document is left with no cash rows after the deletes above.
                If TxtDocno.Text = myDsCash.Tables("View_cash").Rows(RCash)("Refdoc") Then
                    If Not myCashHeadAdded Then
                        myCashHeadAdded = True
                        mySql = "Insert Into Cashhead (Srcdoc,Srcdes,Refdoc,Cashstatus,Transday,Roundcode,Machineno,Totalcashmoney,"
                        mySql = mySql & " Comments,Personcode,Personname,Usercode,BranchNo) "
                        mySql = mySql & "Values ('" & Me.Name & "',"
                        mySql = mySql & "'" & ShowFormText(Me.Text) & "',"
                        mySql = mySql & "'" & SqlText(TxtDocno.Text) & "',"
                        mySql = mySql & "'2',"
                        mySql = mySql & "'" & CheckDate(TxtDays.DateTime) & "',"
                        mySql = mySql & "'" & myRoundcode & "',"
                        mySql = mySql & "'" & myMachineNo & "',"
                        mySql = mySql & "" & myDsCash.Tables("View_cash").Rows(RCash)("Totalcashmoney") & ","
                        mySql = mySql & "'" & SqlText(myDsCash.Tables("View_cash").Rows(RCash)("Comments")) & "',"
                        mySql = mySql & "'" & SqlText(myDsCash.Tables("View_cash").Rows(RCash)("Personcode")) & "',"
                        mySql = mySql & "'" & SqlText(myDsCash.Tables("View_cash").Rows(RCash)("Personname")) & "',"
                        mySql = mySql & "'" & myUserCode & "',"
                        mySql = mySql & "'" & myBranchNo & "')"
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mySql
                            .connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                    End If

                    ' Each matching View_cash row gives one Cashdetail row, keeping that row's own
                    ' Item number.
                    mySql = "Insert Into Cashdetail (Srcdoc,Refdoc,Item,Paytype,Part,Accnumber,Accdays,Cashmoney,Acccode)"
                    mySql = mySql & "Values ('" & Me.Name & "',"
                    mySql = mySql & "'" & SqlText(TxtDocno.Text) & "',"
                    mySql = mySql & "" & myDsCash.Tables("View_cash").Rows(RCash)("Item") & ","
                    mySql = mySql & "'" & SqlText(myDsCash.Tables("View_cash").Rows(RCash)("Paytype")) & "',"
                    mySql = mySql & "'" & SqlText(myDsCash.Tables("View_cash").Rows(RCash)("Part")) & "',"
                    mySql = mySql & "'" & SqlText(myDsCash.Tables("View_cash").Rows(RCash)("Accnumber")) & "',"
                    ' Accdays goes through CDate before CheckDate, so a value that cannot convert
                    ' throws and rolls back the whole edit.
                    mySql = mySql & "'" & CheckDate(CDate(myDsCash.Tables("View_cash").Rows(RCash)("Accdays"))) & "',"
                    mySql = mySql & "" & myDsCash.Tables("View_cash").Rows(RCash)("Cashmoney") & ","
                    mySql = mySql & "'" & SqlText(myDsCash.Tables("View_cash").Rows(RCash)("Acccode")) & "')"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySql
                        .connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                End If
            Next

            ' The log entry uses action "E" and is written on the same connection and transaction,
            ' so it is committed or rolled back together with the edit.
            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Me.Text, [Name], TxtDocno.Text, "E", "", CType(myConn, OleDb.OleDbConnection), CType(myCmd, OleDb.OleDbCommand), CType(myTr, OleDb.OleDbTransaction))
                Case 1
                    SaveLogSQLServer(Me.Text, [Name], TxtDocno.Text, "E", "", CType(myConn, SqlClient.SqlConnection), CType(myCmd, SqlClient.SqlCommand), CType(myTr, SqlClient.SqlTransaction))
                Case 2
                    SaveLogMySQL(Me.Text, [Name], TxtDocno.Text, "E", "", CType(myConn, MySql.Data.MySqlClient.MySqlConnection), CType(myCmd, MySql.Data.MySqlClient.MySqlCommand), CType(myTr, MySqlTransaction))
            End Select

            ' EdititemFHD is called after every write and before Commit. An exception from it
            ' sends control to Catch, which rolls back everything above.
            Call EdititemFHD()

            myTr.Commit()
            myConn.Close()

            GridView.MoveFirst()

            ' The form is cleared after a save only when myClearText is "Y". Otherwise the saved
            ' document stays on screen.
            If myClearText = "Y" Then
                ClearText()
            End If

            mChkrundoc = "N"

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Rollback has its own Try, so a failure while rolling back does not replace the error
            ' already shown.
            Try
                myTr.Rollback()
            Catch

            End Try
        Finally
            ' Finally runs on every path, including the early exit when the document is not found.
            ' The title therefore returns to Add mode after a success, a failure or a not-found
            ' exit.
            Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try

    End Sub

End Class
