' Saves a new deposit document from the form in a single database transaction. After guard checks
' on permission, grid contents, total and document number, it opens the shared module connection
' for the configured provider. It can then take the next running number from the Docno table, and
' it rejects a number that already exists. It then writes the header, one detail row per grid line
' with a positive deposit, and the cash header and lines from View_cash rows whose Refdoc matches.
' The module-level connection, command, transaction and reader are reused by each statement, and
' SqlText and SqlNumber turn values into literals for the concatenated SQL.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Partial Public Class Frm_apdeposit
    Inherits Form

    ''' <summary>
    ''' Returns without saving on a failed guard, a No answer, a duplicate number or an error. On
    ''' success the form is cleared only when myClearText is "Y".
    ''' </summary>
    Private Sub AddData()
        ' Exits silently, with no message, when mCanadd is "N".
        If mCanadd = "N" Then
            Exit Sub
        End If
        If GridView.RowCount = 0 Then
            MessageBox.Show(mWarningMsg3, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' Focus moves to the last row and back to the first before UpdateSummary recomputes
        ' TxtTotaldeposit, which the next check reads. The detail loop below also starts from the
        ' first row.
        GridView.MoveLast()
        GridView.MoveFirst()
        UpdateSummary()
        ' A grid that has rows but a zero total is rejected with the same message as an empty
        ' grid.
        If TxtTotaldeposit.Value = 0 Then
            MessageBox.Show(mWarningMsg3, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' A number made only of spaces counts as empty. Some text is needed even when running
        ' numbers are on, because the number is generated only later.
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub

        End If
        ' Provider codes are 0 for OleDb, 1 for SqlClient and 2 for MySQL. Any other code leaves
        ' whatever objects the module already holds.
        Select Case myModule.myDatabasetype
            Case 0
                myModule.myConn = New OleDbConnection
                myModule.myCmd = New OleDbCommand
                myModule.myDbType = New OleDbType
            Case 1
                myModule.myConn = New SqlConnection
                myModule.myCmd = New SqlCommand
                myModule.myDbType = New SqlDbType
            Case 2
                myModule.myConn = New MySqlConnection
                myModule.myCmd = New MySqlCommand
                myModule.myDbType = New MySqlDbType

        End Select

        Dim mySql As String = ""
        Try
            ' The shared connection may still be open from earlier code, so it is closed before
            ' its connection string is reset.
            If myConn.State = ConnectionState.Open Then
                myConn.Close()
            End If
            myConn.ConnectionString = myStrConn
            myConn.Open()
            ' Each statement issued here is attached to this transaction, so the run increment and
            ' the inserts are committed or dropped together.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            If myRunDoc = "Y" Then
                If mChkrundoc = "Y" Then
                    ' ****************อ่าน  Running ตารางเลขที่เอกสาร ***************** 
                    ' Locks the branch row first, so only one save at a time reads and bumps the run.
                    mySql = "Update Docno Set Apdepositdocrun=Apdepositdocrun Where BranchNo = " & If(myDatabasetype = 0, "?", "@BranchNo")
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySql
                        .Connection = myConn
                        .Transaction = myTr
                        ' OleDb binds "?" by position, so the one "@BranchNo" parameter name
                        ' serves both placeholder styles. The parameters are cleared so that later
                        ' commands start empty.
                        .Parameters.AddWithValue("@BranchNo", myBranchNo)
                        .ExecuteNonQuery()
                        .Parameters.Clear()
                    End With
                    mySql = "Select * From Docno Where BranchNo = '" & myBranchNo & "'"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySql
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    ' When the branch has no Docno row, TxtDocno keeps the typed value and no run
                    ' is consumed.
                    If mySqldr.HasRows = True Then
                        ' Example: with Apdepositdocref "AD", branch "01" and a stored run of 41,
                        ' a work-branch number is "AD01-" followed by RunDigit(42); otherwise it
                        ' is "AD" followed by RunDigit(42).
                        If myWorkBranch = "Y" Then
                            TxtDocno.Text = Trim(mySqldr.Item("Apdepositdocref")) & Trim(myBranchNo) & "-" & myModule.RunDigit(mySqldr.Item("Apdepositdocrun") + 1)
                        Else
                            TxtDocno.Text = Trim(mySqldr.Item("Apdepositdocref")) & myModule.RunDigit(mySqldr.Item("Apdepositdocrun") + 1)
                        End If

                        Dim v_RunChr As Integer = mySqldr.Item("Apdepositdocrun")
                        v_RunChr = v_RunChr + 1
                        ' The reader is closed before the same connection runs the update.
                        mySqldr.Close()
                        mySql = "Update Docno Set Apdepositdocrun=" & v_RunChr & " Where BranchNo = '" & myBranchNo & "'"
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mySql
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                    End If
                    mySqldr.Close()
                End If
            End If
            ' ************ตรวจสอบหัวซ้ำ ************
            mySql = "Select * From  Apdeposithead Where Docno='" & SqlText(TxtDocno.Text) & "'"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            ' An existing header with this number stops the save. The transaction is left
            ' uncommitted when the connection closes, and the Finally block still runs.
            If mySqldr.HasRows = True Then
                MessageBox.Show(mDupMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            mySqldr.Close()
            ' ********** บันทึก Cash
            AddCash()
            ' The total is written as a bare number, while each text field passes through SqlText.
            mySql = "Insert Into Apdeposithead (Docno,Days,Times,Apcode,Aptitle,Apname,Apaddr1,Apaddr2,Apemail,"
            mySql = mySql & "Aptel,Apfax,Totaldeposit,Comments,Usercode,BranchNo) "
            mySql = mySql & " Values( '" & SqlText(TxtDocno.Text) & "', "
            mySql = mySql & "'" & CheckDate(TxtDays.DateTime) & "', "
            mySql = mySql & "'" & SqlText(TxtTimes.Text) & "', "
            mySql = mySql & "'" & SqlText(TxtApcode.Text) & "', "
            mySql = mySql & "'" & SqlText(TxtAptitle.Text) & "', "
            mySql = mySql & "'" & SqlText(TxtApname.Text) & "', "
            mySql = mySql & "'" & SqlText(TxtApaddr1.Text) & "', "
            mySql = mySql & "'" & SqlText(TxtApaddr2.Text) & "', "
            mySql = mySql & "'" & SqlText(TxtApemail.Text) & "', "
            mySql = mySql & "'" & SqlText(TxtAptel.Text) & "', "
            mySql = mySql & "'" & SqlText(TxtApfax.Text) & "', "
            mySql = mySql & "" & TxtTotaldeposit.Value & ", "
            mySql = mySql & "'" & SqlText(TxtComments.Text) & "', "
            mySql = mySql & "'" & myUserCode & "',"
            mySql = mySql & "'" & myBranchNo & "') "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            GridView.MoveFirst()
            ' Rows are walked by moving focus, so GetFocusedRowCellValue reads row i. Item is the
            ' grid position plus one, not a running count: deposits of 100, 0 and 50 are saved as
            ' items 1 and 3.
            For i = 0 To GridView.RowCount - 1
                If GridView.GetFocusedRowCellValue("Deposit") > 0 Then
                    mySql = "Insert Into Apdepositdetail(Docno,Item,Part,Deposit)"
                    mySql = mySql & " Values ('" & SqlText(TxtDocno.Text) & "',"
                    mySql = mySql & "" & i + 1 & ","
                    mySql = mySql & "'" & SqlText(GridView.GetFocusedRowCellValue("Part")) & "',"
                    mySql = mySql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Deposit")) & ")"

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                End If
                GridView.MoveNext()
            Next

            GridView.MoveFirst()
            ' ********************************* Save Cash ******************************
            Dim bCashhead As Boolean = False
            ' Only View_cash rows whose Refdoc equals the document number are written. With no
            ' match, no cash rows are inserted.
            For m As Integer = 0 To myDsCash.Tables("View_cash").Rows.Count - 1
                If TxtDocno.Text = myDsCash.Tables("View_cash").Rows(m)("Refdoc") Then

                    ' Cashhead is inserted only for the first matching row of the table.
                    ' Every matching row gets its own Cashdetail line.
                    If Not bCashhead Then
                        bCashhead = True
                        ' The header takes Totalcashmoney, Comments and the person fields from the
                        ' first matching row. It uses Cashstatus "2" and the form's name as
                        ' Srcdoc.
                        mySql = "Insert Into Cashhead (Srcdoc,Srcdes,Refdoc,Cashstatus,Transday,Roundcode,Machineno,Totalcashmoney,"
                        mySql = mySql & " Comments,Personcode,Personname,Usercode,BranchNo) "
                        mySql = mySql & "Values ('" & Me.Name & "',"
                        mySql = mySql & "'" & myModule.ShowFormText(Me.Text) & "',"
                        mySql = mySql & "'" & SqlText(TxtDocno.Text) & "',"
                        mySql = mySql & "'" & "2" & "',"
                        mySql = mySql & "'" & myModule.CheckDate(TxtDays.DateTime) & "',"
                        mySql = mySql & "'" & myRoundcode & "',"
                        mySql = mySql & "'" & myMachineNo & "',"
                        mySql = mySql & "" & myDsCash.Tables("View_cash").Rows(m)("Totalcashmoney") & ","
                        mySql = mySql & "'" & SqlText(myDsCash.Tables("View_cash").Rows(m)("Comments")) & "',"
                        mySql = mySql & "'" & SqlText(myDsCash.Tables("View_cash").Rows(m)("Personcode")) & "',"
                        mySql = mySql & "'" & SqlText(myDsCash.Tables("View_cash").Rows(m)("Personname")) & "',"
                        mySql = mySql & "'" & myUserCode & "',"
                        mySql = mySql & "'" & myBranchNo & "')"

                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mySql
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                    End If
                    mySql = "Insert Into Cashdetail (Srcdoc,Refdoc,Item,Paytype,Part,Accnumber,Accdays,Cashmoney,Acccode)"
                    mySql = mySql & "Values ('" & Me.Name & "',"
                    mySql = mySql & "'" & SqlText(TxtDocno.Text) & "',"
                    mySql = mySql & "" & myDsCash.Tables("View_cash").Rows(m)("Item") & ","
                    mySql = mySql & "'" & SqlText(myDsCash.Tables("View_cash").Rows(m)("Paytype")) & "',"
                    mySql = mySql & "'" & SqlText(myDsCash.Tables("View_cash").Rows(m)("Part")) & "',"
                    mySql = mySql & "'" & SqlText(myDsCash.Tables("View_cash").Rows(m)("Accnumber")) & "',"
                    ' Accdays goes through CDate, so it must hold a date or a date string. Any
                    ' other value raises an error, which sends the save to the rollback path.
                    mySql = mySql & "'" & CheckDate(CDate(myDsCash.Tables("View_cash").Rows(m)("Accdays"))) & "',"
                    mySql = mySql & "" & myDsCash.Tables("View_cash").Rows(m)("Cashmoney") & ","
                    mySql = mySql & "'" & SqlText(myDsCash.Tables("View_cash").Rows(m)("Acccode")) & "')"

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With

                End If
            Next
            ' The log routines take provider-specific connection, command and transaction types,
            ' so the shared objects are cast to the types created above, with "A" passed as the
            ' action code.
            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "A", "", CType(myConn, System.Data.OleDb.OleDbConnection), CType(myCmd, System.Data.OleDb.OleDbCommand), CType(myTr, System.Data.OleDb.OleDbTransaction))
                Case 1
                    SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "A", "", CType(myConn, System.Data.SqlClient.SqlConnection), CType(myCmd, System.Data.SqlClient.SqlCommand), CType(myTr, System.Data.SqlClient.SqlTransaction))
                Case 2
                    SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "A", "", CType(myConn, MySql.Data.MySqlClient.MySqlConnection), CType(myCmd, MySql.Data.MySqlClient.MySqlCommand), CType(myTr, MySql.Data.MySqlClient.MySqlTransaction))

            End Select
            ' AdditemFHD runs after every insert and before the commit.
            AdditemFHD()

            myTr.Commit()
            myConn.Close()
            GridView.MoveFirst()
            If myClearText = "Y" Then
                ClearText()
            End If
            ' mChkrundoc is reset to "N", so a later save skips number generation until it is set
            ' to "Y" again.
            mChkrundoc = "N"

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Errors from the rollback are swallowed, so the original error message is the only
            ' one shown.
            Try
                myTr.Rollback()


            Catch

            End Try
            Exit Sub

        Finally
            ' Finally runs on every exit from the Try, including the duplicate and error paths. It
            ' resets the title to Add mode and closes the connection.
            Me.Text = myModule.SetMode(mFormtext, "Add")
            myConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Nothing and DBNull become an empty string. MySQL treats a backslash as an escape inside
    ''' quotes, so it is doubled there, and single quotes are doubled for every provider. For
    ''' example, it's becomes it''s, and on MySQL a\b becomes a\\b.
    ''' </summary>
    Private Function SqlText(ByVal value As Object) As String
        Dim s As String = ""
        If value IsNot Nothing AndAlso Not IsDBNull(value) Then
            s = value.ToString()
        End If
        If myDatabasetype = 2 Then
            s = s.Replace("\", "\\")
        End If
        Return s.Replace("'", "''")
    End Function


    ''' <summary>
    ''' Concatenating with an empty string turns Nothing into "" and any other value into its text,
    ''' so 12.5 gives "12.5".
    ''' </summary>
    Private Function SqlNumber(ByVal value As Object) As String
        ' An empty numeric cell is saved as 0, the column's default.
        If ("" & value).Length = 0 Then Return "0"
        Return "" & value
    End Function
End Class
