' EditData saves changes to an existing deposit document whose number is in TxtDocno, running
' every write in one transaction. It validates the grid and total, asks the user to confirm, and
' creates a connection and command for the provider chosen by myDatabasetype. It then checks that
' the Ardeposithead row exists, updates the head, and rebuilds Ardepositdetail from the grid. It
' also rebuilds the Cashhead and Cashdetail rows tied to this form and document from the View_cash
' table of myDsCash, logs the edit, and commits. The shared fields myConn, myCmd, myTr and mySqldr
' are reused by every statement in turn.
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Drawing.Printing

Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrinting.Localization

Partial Public Class Frm_ardeposit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal; for example
    ''' O'Neil becomes O''Neil. Convert.ToString turns Nothing and DBNull into an empty string.
    ''' </summary>
    Private Shared Function EscapeSqlText(ByVal value As Object) As String
        Return Replace(Convert.ToString(value), "'", "''")
    End Function

    Private Sub EditData()
        ' When editing is not allowed ("N"), the method returns with no message.
        If mCanedit = "N" Then
            Exit Sub
        End If
        If GridView.RowCount = 0 Then
            MessageBox.Show(mWarningMsg3, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Jumping to the last row and back leaves the first row focused before the totals are
        ' recalculated from the grid.
        GridView.MoveLast() : GridView.MoveFirst()
        UpdateSummary()

        ' A zero total is refused with the same message as an empty grid.
        If TxtTotaldeposit.Value = 0 Then
            MessageBox.Show(mWarningMsg3, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' Each provider gets its own connection and command types; myDbType receives the default
        ' value of that provider's type enum. Any other value of myDatabasetype leaves the
        ' previous objects in place.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
                Dim getvalue As OleDbType
                myDbType = getvalue
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
                Dim getvalue As SqlDbType
                myDbType = getvalue
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
                Dim getvalue As MySqlDbType
                myDbType = getvalue
        End Select

        Dim mySql As String = ""
        Try
            ' AddCash is called before the connection is opened, so an exception from it goes
            ' straight to the Catch block.
            AddCash()
            With myConn
                ' The shared connection may still be open from earlier work, so it is closed
                ' before the connection string is reassigned.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn : .Open()
            End With

            ' Every statement below is bound to this transaction, so a failure at any step rolls
            ' back the head, detail, cash and log changes together.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            mySql = "Select * From  Ardeposithead Where Docno='" & EscapeSqlText(TxtDocno.Text) & "'"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            ' The reader must be closed before the same connection runs its next command, both on
            ' this not-found path and on the success path.
            mySqldr.Read()
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ' Returning here still runs Finally, which resets the caption and closes the
                ' connection.
                mySqldr.Close() : myConn.Close() : Exit Sub
            End If
            mySqldr.Close()

            mySql = "Update Ardeposithead Set "
            mySql &= "Days='" & CheckDate(TxtDays.DateTime) & "', "
            mySql &= "Times='" & EscapeSqlText(TxtTimes.Text) & "', "
            mySql &= "Arcode='" & EscapeSqlText(TxtArcode.Text) & "', "
            mySql &= "Artitle='" & EscapeSqlText(TxtArtitle.Text) & "', "
            mySql &= "Arname='" & EscapeSqlText(TxtArname.Text) & "', "
            mySql &= "Araddr1='" & EscapeSqlText(TxtAraddr1.Text) & "', "
            mySql &= "Araddr2='" & EscapeSqlText(TxtAraddr2.Text) & "', "
            mySql &= "Aremail='" & EscapeSqlText(TxtAremail.Text) & "', "
            mySql &= "Artel='" & EscapeSqlText(TxtArtel.Text) & "', "
            mySql &= "Arfax='" & EscapeSqlText(TxtArfax.Text) & "', "
            ' The total is written unquoted as a number.
            mySql &= "Totaldeposit=" & TxtTotaldeposit.Value & ", "
            mySql &= "Comments='" & EscapeSqlText(TxtComments.Text) & "',"

            mySql &= "Usercode='" & myUserCode & "' "
            mySql &= "Where Docno='" & EscapeSqlText(TxtDocno.Text) & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With


            ' All detail rows for the document are deleted and re-inserted from the grid, so rows
            ' removed in the grid disappear from the table.
            mySql = "Delete From Ardepositdetail "
            mySql &= "Where Docno='" & EscapeSqlText(TxtDocno.Text) & "'"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            Dim n As Integer
            Dim Col As Integer = GridView.RowCount - 1
            GridView.MoveFirst()
            For n = 0 To Col

                ' Rows whose Deposit is not above zero are skipped, but n still counts them, so
                ' Item keeps the grid position. For example, deposits 100, 0 and 50 are saved as
                ' Items 1 and 3.
                If GridView.GetFocusedRowCellValue("Deposit") > 0 Then
                    mySql = "Insert Into Ardepositdetail(Docno,Item,Part,Deposit)"
                    mySql &= " Values ('" & EscapeSqlText(TxtDocno.Text) & "',"
                    mySql &= "" & n + 1 & ","
                    mySql &= "'" & EscapeSqlText(GridView.GetFocusedRowCellValue("Part")) & "',"
                    mySql &= "" & SqlNumber(GridView.GetFocusedRowCellValue("Deposit")) & ")"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                End If
                ' Values are read from the focused row, so the loop walks the grid by moving focus
                ' one row at a time.
                GridView.MoveNext()
            Next
            GridView.MoveFirst()

            ' Only cash rows whose Srcdoc is this form's Name are removed, so cash entries that
            ' other forms wrote under the same document number stay.
            mySql = "Delete From Cashhead "
            mySql &= "Where Refdoc='" & EscapeSqlText(TxtDocno.Text) & "' And Srcdoc='" & Name & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With


            mySql = "Delete From Cashdetail "
            mySql &= "Where Refdoc='" & EscapeSqlText(TxtDocno.Text) & "' And Srcdoc='" & Name & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With


            Dim i As Integer
            Dim headDone As Boolean = False
            ' Only View_cash rows whose Refdoc equals the document number are written; other rows
            ' in the table are ignored.
            For i = 0 To myDsCash.Tables("View_cash").Rows.Count - 1

                If TxtDocno.Text = myDsCash.Tables("View_cash").Rows(i)("Refdoc") Then
                    ' The Cashhead row is inserted for the first View_cash row that matches this
                    ' document, and it takes Totalcashmoney, Comments and the person fields from
                    ' that row alone.
                    If Not headDone Then
                        headDone = True
                        mySql = "Insert Into Cashhead (Srcdoc,Srcdes,Refdoc,Cashstatus,Transday,Roundcode,Machineno,Totalcashmoney,"
                        mySql &= " Comments,Personcode,Personname,Usercode,BranchNo) "
                        mySql &= "Values ('" & Name & "',"
                        mySql &= "'" & ShowFormText(Text) & "',"
                        mySql &= "'" & EscapeSqlText(TxtDocno.Text) & "',"
                        mySql &= "'1',"
                        mySql &= "'" & CheckDate(TxtDays.DateTime) & "',"
                        mySql &= "'" & myRoundcode & "',"
                        mySql &= "'" & myMachineNo & "',"

                        mySql &= "" & myDsCash.Tables("View_cash").Rows(i)("Totalcashmoney") & ","
                        mySql &= "'" & EscapeSqlText(myDsCash.Tables("View_cash").Rows(i)("Comments")) & "',"
                        mySql &= "'" & EscapeSqlText(myDsCash.Tables("View_cash").Rows(i)("Personcode")) & "',"
                        mySql &= "'" & EscapeSqlText(myDsCash.Tables("View_cash").Rows(i)("Personname")) & "',"
                        mySql &= "'" & myUserCode & "',"
                        mySql &= "'" & myBranchNo & "')"
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mySql
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                    End If
                    ' Each matching View_cash row becomes one Cashdetail row, and its Item number
                    ' is copied as it is rather than renumbered.
                    mySql = "Insert Into Cashdetail (Srcdoc,Refdoc,Item,Paytype,Part,Accnumber,Accdays,Cashmoney,Acccode)"
                    mySql &= "Values ('" & Name & "',"
                    mySql &= "'" & EscapeSqlText(TxtDocno.Text) & "',"
                    mySql &= "" & myDsCash.Tables("View_cash").Rows(i)("Item") & ","
                    mySql &= "'" & EscapeSqlText(myDsCash.Tables("View_cash").Rows(i)("Paytype")) & "',"
                    mySql &= "'" & EscapeSqlText(myDsCash.Tables("View_cash").Rows(i)("Part")) & "',"
                    mySql &= "'" & EscapeSqlText(myDsCash.Tables("View_cash").Rows(i)("Accnumber")) & "',"
                    ' Accdays goes through CheckDate, in the same way as the header's Days value.
                    mySql &= "'" & CheckDate(myDsCash.Tables("View_cash").Rows(i)("Accdays")) & "',"
                    mySql &= "" & myDsCash.Tables("View_cash").Rows(i)("Cashmoney") & ","
                    mySql &= "'" & EscapeSqlText(myDsCash.Tables("View_cash").Rows(i)("Acccode")) & "')"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                End If
            Next
            ' The log entry with action "E" is written inside the same transaction, so it is
            ' committed or rolled back together with the edit.
            Select Case myDatabasetype
                Case 0 : SaveLogAccess(Text, Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
                Case 1 : SaveLogSQLServer(Text, Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
                Case 2 : SaveLogMySQL(Text, Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
            End Select

            ' EdititemFHD runs after the commit. If it throws, the Catch block's rollback attempt
            ' fails on the finished transaction and that failure is swallowed.
            myTr.Commit()
            EdititemFHD()

            myConn.Close() : GridView.MoveFirst()
            ' The form is cleared only when myClearText is "Y"; otherwise the saved values stay on
            ' screen.
            If myClearText = "Y" Then ClearText()
            mChkrundoc = "N"
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Rollback is wrapped because the transaction may already be committed or may never
            ' have been started when the error occurred.
            Try : myTr.Rollback() : Catch : End Try
        Finally
            ' The caption is reset to Add mode on every path out of the Try, including the
            ' not-found exit and errors.
            Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try
    End Sub

End Class
