' Builds invoices from the View_arcard entries of the customer codes listed in the grid, all
' inside one database transaction. For each grid row, AddData reads that code's open entries and
' gathers up to two phone numbers of other types and up to two of type "4" from Arphone. It then
' either opens a new Arinvoicehead with a number taken from the Docno counter or appends an
' Arinvoicedetail line to the invoice already open. Each entry used is stamped with the invoice
' number in Arcard, and the header total is rewritten after every line. EscapeSqlText prepares
' every text value placed inside the quoted SQL literals, for whichever of the three providers
' myDatabasetype selects.
Partial Public Class Frm_calcinvoice
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Does nothing when mCanadd is "N" or when the user answers No to mAddMsg; both checks return
    ''' before any connection or transaction is created.
    ''' </summary>
    Private Sub AddData()
        Dim ilineno As Integer

        If mCanadd = "N" Then Exit Sub

        If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' Chooses provider objects by myDatabasetype: 0 is OleDb, 1 is the SQL Server client and 2
        ' is MySQL. Any other value leaves myConn and myCmd as they were, so later calls use
        ' whatever objects they already held.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
                myDbType = New OleDb.OleDbType
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
                myDbType = New SqlDbType
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
                myDbType = New MySql.Data.MySqlClient.MySqlDbType
        End Select

        Dim myDS As DataSet
        Dim mySQL, myDocno As String

        mySQL = ""
        myDocno = ""
        Dim myNewdate As New Date
        Dim myDocday As New Date
        ' The document date is taken before any work starts, so the same calendar date can be
        ' written back to TxtDocday after the form is cleared on a successful commit.
        myDocday = Me.TxtDocday.DateTime()
        myNewdate = myDocday.Date
        Try
            With myConn
                ' Closing first lets the shared connection be reopened with the current myStrConn,
                ' even if an earlier run left it open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Every command below is given myTr, so invoice headers, detail lines, card stamps and
            ' counter changes stay uncommitted until the single Commit after both loops.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            Dim myCondateline, myCondateline2 As New Date
            ' If either parameter fails to convert while myFormParameterStrA is "1", the run stops
            ' with an error; otherwise that date keeps its default value. These dates are used only
            ' when myFormParameterStrA is "1".
            Try
                myCondateline = myFormParameterStrB
                myCondateline2 = myFormParameterStrC
            Catch ex As Exception
                If myFormParameterStrA = "1" Then Throw
            End Try

            ' myOldCode holds the Arcode of the last entry handled and decides whether the next
            ' entry opens a new invoice. ilineno and myTotalall hold the open invoice's current
            ' line number and running total.
            Dim myOldCode As String = ""
            Dim NewRemark1 As String = ""
            Dim NewRemark2 As String = ""
            Dim myProcess As Integer
            Dim myDup As Integer
            Dim myLastdocno As Integer
            Dim myTotalall As Decimal = 0

            ' Each grid row supplies one Arcode. Only entries with Status X, an empty Refarinvoice
            ' and a positive Totalcredit are picked, and they are limited to the Dateline range
            ' only when myFormParameterStrA is "1". The empty Refarinvoice test skips entries that
            ' an earlier run has already stamped.
            For r As Integer = 0 To Me.GridView.RowCount - 1
                mySQL = "Select * From View_arcard "
                mySQL &= " Where Arcode ='" & EscapeSqlText(Me.GridView.GetRowCellValue(r, GridView.Columns("Arcode"))) & "' "
                mySQL &= " And Status ='X' "
                If myFormParameterStrA = "1" Then
                    mySQL &= " And Dateline Between " & SeekDate(myCondateline)
                    mySQL &= " And " & SeekDate(myCondateline2) & " "
                End If
                mySQL &= " And Refarinvoice = '' "
                mySQL &= " And Totalcredit >0 "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mySQL, myConn, myTr)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mySQL, myConn, myTr)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySQL, myConn, myTr)
                End Select
                ' The adapter's select command was given myTr because a connection with an open
                ' transaction needs its commands enlisted in that transaction.
                myDS = New DataSet
                myAdapter.Fill(myDS, "View_arcard")

                ' The bar restarts for each grid row and counts that row's entries; with no
                ' entries, both Maximum and Value stay 0.
                ProgressBar.Value = 0
                ProgressBar.Maximum = myDS.Tables("View_arcard").Rows.Count
                For r2 As Integer = 0 To myDS.Tables("View_arcard").Rows.Count - 1
                    ' The contact numbers are reread for every entry, even when it continues the
                    ' invoice already open; only a new invoice's header uses them.
                    mySQL = "Select * From Arphone Where Arcode='" & EscapeSqlText(myDS.Tables("View_arcard").Rows(r2).Item("Arcode")) & "' "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySQL
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                    End With

                    ' Both strings and both counters are reset per entry, so numbers never carry
                    ' over from the previous customer.
                    NewRemark2 = ""
                    NewRemark1 = ""
                    myProcess = 0
                    myDup = 0

                    ' Numbers whose Arphonetype isn't "4" go to NewRemark1, and those of type "4"
                    ' go to NewRemark2. Each string keeps only the first two numbers it meets,
                    ' written as ",number" plus "-ext" when an extension exists. Example: 0211,
                    ' 0222 with extension 5 and then 0233, none of type "4", give ",0211,0222-5";
                    ' the third is counted but dropped.
                    While mySqldr.Read
                        If mySqldr.Item("Arphonetype") <> "4" Then
                            myProcess += 1
                            If myProcess < 3 Then
                                NewRemark1 &= "," + mySqldr.Item("Arphoneno")
                                If mySqldr.Item("Arphoneext").Length <> 0 Then
                                    NewRemark1 &= "-" & mySqldr.Item("Arphoneext")
                                End If
                            End If
                        End If

                        If mySqldr.Item("Arphonetype") = "4" Then
                            myDup += 1
                            If myDup < 3 Then
                                NewRemark2 &= "," + mySqldr.Item("Arphoneno")
                                If mySqldr.Item("Arphoneext").Length <> 0 Then
                                    NewRemark2 &= "-" & mySqldr.Item("Arphoneext")
                                End If
                            End If
                        End If
                    End While
                    mySqldr.Close()

                    ' Mid from position 2 removes the leading comma, so ",0211,0222-5" becomes
                    ' "0211,0222-5"; an empty string is left as it is.
                    If NewRemark1.Length > 0 Then
                        NewRemark1 = Mid(NewRemark1, 2, NewRemark1.Length)
                    End If
                    If NewRemark2.Length > 0 Then
                        NewRemark2 = Mid(NewRemark2, 2, NewRemark2.Length)
                    End If

                    ' A change of Arcode opens a new invoice, while the same Arcode as the
                    ' previous entry adds a line to the open one. Each grid row's query returns a
                    ' single Arcode, so a grid row yields one invoice. The exception is a grid row
                    ' whose code equals the last one handled, since myOldCode is never reset, and
                    ' its entries continue that invoice.
                    If myDS.Tables("View_arcard").Rows(r2).Item("Arcode") <> myOldCode Then
                        ilineno = 1
                        myTotalall = 0

                        ' The counter is read and incremented inside the transaction, so a
                        ' rollback also undoes the increment. For example, a stored run of 41
                        ' gives a number built from 42 and stores 42.
                        ' Locks the Docno rows first, so only one run at a time reads and bumps the run.
                        mySQL = "Update Docno Set Arinvoicedocrun=Arinvoicedocrun"
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mySQL
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                        ' Only the first row of Docno is read, and it supplies both the reference
                        ' prefix and the run counter.
                        mySQL = "Select * From Docno"
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mySQL
                            .Connection = myConn
                            .Transaction = myTr
                            mySqldr = .ExecuteReader
                        End With
                        mySqldr.Read()
                        ' The number is the trimmed company branch code, then the trimmed
                        ' Arinvoicedocref, then RunDigit of the next run value. When Docno returns
                        ' no row, myDocno keeps its previous value (empty before the first
                        ' invoice) and the counter is not advanced.
                        If mySqldr.HasRows = True Then
                            myDocno = Trim(myCompanyBranchcode) & Trim(mySqldr.Item("Arinvoicedocref")) & RunDigit(mySqldr.Item("Arinvoicedocrun") + 1)
                            myLastdocno = mySqldr.Item("Arinvoicedocrun")
                            myLastdocno += 1
                            ' The reader is closed before the update because the same connection
                            ' and myCmd run the next statement.
                            mySqldr.Close()
                            mySQL = "Update Docno Set Arinvoicedocrun=" & myLastdocno & ""
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mySQL
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With
                        End If
                        ' On the no-row path this is the close that releases the reader; on the
                        ' other path the reader was already closed above.
                        mySqldr.Close()

                        ' If the new number already exists in Arinvoicehead, the whole run stops
                        ' with mDupMsg before Commit is reached. Leaving through Exit Sub still
                        ' passes through the Finally block, which resets the title and closes the
                        ' connection.
                        mySQL = "Select * From Arinvoicehead Where Docno='" & EscapeSqlText(myDocno) & "' "
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mySQL
                            .Connection = myConn
                            .Transaction = myTr
                            mySqldr = .ExecuteReader
                        End With
                        mySqldr.Read()
                        If mySqldr.HasRows = True Then
                            MessageBox.Show(mDupMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Exit Sub
                        End If
                        mySqldr.Close()

                        ' The header is inserted with Totalall 0 and an empty Comments value; the
                        ' real total is written after the first detail line. In column order,
                        ' NewRemark1 fills Artel and NewRemark2 fills Arfax.
                        mySQL = "Insert Into Arinvoicehead (Docno,Docday,Docdateline,Arcode,Artitle,Arname,"
                        mySQL &= "Araddr1,Araddr2,Aremail,Artel,Arfax,Artaxid,Arbranchcode,Totalall,Usercode,Comments,BranchNo)"
                        mySQL &= "Values ('" & EscapeSqlText(myDocno) & "',"
                        mySQL &= "'" & CheckDate(Me.TxtDocday.DateTime) & "',"
                        mySQL &= "'" & CheckDate(Me.TxtDocdateline.DateTime) & "',"
                        mySQL &= "'" & EscapeSqlText(myDS.Tables("View_arcard").Rows(r2).Item("Arcode")) & "',"
                        mySQL &= "'" & EscapeSqlText(myDS.Tables("View_arcard").Rows(r2).Item("Artitle")) & "',"
                        mySQL &= "'" & EscapeSqlText(myDS.Tables("View_arcard").Rows(r2).Item("Arname")) & "',"
                        mySQL &= "'" & EscapeSqlText(myDS.Tables("View_arcard").Rows(r2).Item("Araddr1")) & "',"
                        mySQL &= "'" & EscapeSqlText(myDS.Tables("View_arcard").Rows(r2).Item("Araddr2")) & "',"
                        mySQL &= "'" & EscapeSqlText(myDS.Tables("View_arcard").Rows(r2).Item("Aremail")) & "',"
                        mySQL &= "'" & EscapeSqlText(NewRemark1) & "',"
                        mySQL &= "'" & EscapeSqlText(NewRemark2) & "',"
                        mySQL &= "'" & EscapeSqlText(myDS.Tables("View_arcard").Rows(r2).Item("Artaxid")) & "',"
                        mySQL &= "'" & EscapeSqlText(myDS.Tables("View_arcard").Rows(r2).Item("Arbranchcode")) & "',"
                        mySQL &= "" & 0 & ","
                        mySQL &= "'" & EscapeSqlText(myUserCode) & "',"
                        mySQL &= "'',"
                        mySQL &= "'" & EscapeSqlText(myBranchNo) & "')"
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mySQL
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With

                        ' The new invoice's running total starts at this first entry's
                        ' Totalcredit.
                        myTotalall = myDS.Tables("View_arcard").Rows(r2).Item("Totalcredit")

                        ' The first line of a new invoice is Item 1. Days and Dateline go through
                        ' CheckDate like the header dates, and the five amount fields are
                        ' concatenated unquoted as numbers.
                        mySQL = "Insert Into Arinvoicedetail "
                        mySQL &= "(Docno,Item,Days,Times,Refdoc,Taxdoc,Dateline,Part,Totalmoney,Totalpayment,Totalreduce,Totaladd,Totalcredit) "
                        mySQL &= "Values ('" & EscapeSqlText(myDocno) & "',"
                        mySQL &= "" & ilineno & ","
                        mySQL &= "'" & CheckDate(myDS.Tables("View_arcard").Rows(r2).Item("Days")) & "',"
                        mySQL &= "'" & EscapeSqlText(myDS.Tables("View_arcard").Rows(r2).Item("Times")) & "',"
                        mySQL &= "'" & EscapeSqlText(myDS.Tables("View_arcard").Rows(r2).Item("Refdoc")) & "',"
                        mySQL &= "'" & EscapeSqlText(myDS.Tables("View_arcard").Rows(r2).Item("Taxdoc")) & "',"
                        mySQL &= "'" & CheckDate(myDS.Tables("View_arcard").Rows(r2).Item("Dateline")) & "',"
                        mySQL &= "'" & EscapeSqlText(myDS.Tables("View_arcard").Rows(r2).Item("Part")) & "',"
                        mySQL &= "" & myDS.Tables("View_arcard").Rows(r2).Item("Totalmoney") & ","
                        mySQL &= "" & myDS.Tables("View_arcard").Rows(r2).Item("Totalpayment") & ","
                        mySQL &= "" & myDS.Tables("View_arcard").Rows(r2).Item("Totalreduce") & ","
                        mySQL &= "" & myDS.Tables("View_arcard").Rows(r2).Item("Totaladd") & ","
                        mySQL &= "" & myDS.Tables("View_arcard").Rows(r2).Item("Totalcredit") & ")"
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mySQL
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With

                        ' This stamps every Arcard row sharing this Refdoc with the invoice
                        ' number, so those rows no longer pass the empty Refarinvoice filter in
                        ' later runs.
                        mySQL = " Update Arcard Set Refarinvoice='" & EscapeSqlText(myDocno) & "'  "
                        mySQL &= " Where Refdoc='" & EscapeSqlText(myDS.Tables("View_arcard").Rows(r2).Item("Refdoc")) & "' "
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mySQL
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With

                        ' Example: a first entry with Totalcredit 100 leaves the header's Totalall
                        ' at 100.
                        mySQL = " Update Arinvoicehead Set Totalall=" & myTotalall & "  "
                        mySQL &= " Where Docno='" & EscapeSqlText(myDocno) & "' "
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mySQL
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With

                    Else
                        ' Example: a second entry with Totalcredit 250 after one of 100 becomes
                        ' Item 2 and sets Totalall to 350. A third entry of 50 would become Item 3
                        ' with a total of 400.
                        ilineno = ilineno + 1
                        myTotalall += myDS.Tables("View_arcard").Rows(r2).Item("Totalcredit")

                        mySQL = "Insert Into Arinvoicedetail "
                        mySQL &= "(Docno,Item,Days,Times,Refdoc,Taxdoc,Dateline,Part,Totalmoney,Totalpayment,Totalreduce,Totaladd,Totalcredit) "
                        mySQL &= "Values ('" & EscapeSqlText(myDocno) & "',"
                        mySQL &= "" & ilineno & ","
                        mySQL &= "'" & CheckDate(myDS.Tables("View_arcard").Rows(r2).Item("Days")) & "',"
                        mySQL &= "'" & EscapeSqlText(myDS.Tables("View_arcard").Rows(r2).Item("Times")) & "',"
                        mySQL &= "'" & EscapeSqlText(myDS.Tables("View_arcard").Rows(r2).Item("Refdoc")) & "',"
                        mySQL &= "'" & EscapeSqlText(myDS.Tables("View_arcard").Rows(r2).Item("Taxdoc")) & "',"
                        mySQL &= "'" & CheckDate(myDS.Tables("View_arcard").Rows(r2).Item("Dateline")) & "',"
                        mySQL &= "'" & EscapeSqlText(myDS.Tables("View_arcard").Rows(r2).Item("Part")) & "',"
                        mySQL &= "" & myDS.Tables("View_arcard").Rows(r2).Item("Totalmoney") & ","
                        mySQL &= "" & myDS.Tables("View_arcard").Rows(r2).Item("Totalpayment") & ","
                        mySQL &= "" & myDS.Tables("View_arcard").Rows(r2).Item("Totalreduce") & ","
                        mySQL &= "" & myDS.Tables("View_arcard").Rows(r2).Item("Totaladd") & ","
                        mySQL &= "" & myDS.Tables("View_arcard").Rows(r2).Item("Totalcredit") & ")"
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mySQL
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With

                        ' Rewriting the header total after each appended line keeps Totalall equal
                        ' to the sum of the invoice's Totalcredit values at every step.
                        mySQL = " Update Arinvoicehead Set Totalall=" & myTotalall & " "
                        mySQL &= " Where Docno='" & EscapeSqlText(myDocno) & "' "
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mySQL
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With

                        mySQL = " Update Arcard Set Refarinvoice='" & EscapeSqlText(myDocno) & "' "
                        mySQL &= " Where Refdoc='" & EscapeSqlText(myDS.Tables("View_arcard").Rows(r2).Item("Refdoc")) & "' "
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mySQL
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With

                    End If

                    ' This is recorded after both branches, so the next entry, or the first entry
                    ' of the next grid row, is compared against it.
                    myOldCode = myDS.Tables("View_arcard").Rows(r2).Item("Arcode")

                    ' Value follows the zero-based index r2 and is set to Maximum once the loop
                    ' ends.
                    ProgressBar.Value = r2

                Next '-- Next r2

                ProgressBar.Value = ProgressBar.Maximum
            Next '-- Next r

            ' Commit runs only after every grid row and every entry has been processed without an
            ' exception.
            myTr.Commit()
            myConn.Close()
            ClearText()

            ' myNewdate is the date part of the value read before processing, so the user's
            ' document date comes back after ClearText.
            Me.TxtDocday.DateTime = myNewdate
        Catch ex As Exception
            ' Any exception, including a failed date parameter conversion while
            ' myFormParameterStrA is "1", shows mErrorMsg with the exception text and rolls back
            ' everything this run wrote.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Errors from Rollback itself are ignored, for example when the transaction never
            ' started or the connection is gone, so the message already shown is the only one the
            ' user sees.
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' This runs on every exit from the Try, including the duplicate-number Exit Sub, and
            ' resets the form title to its Add mode text.
            Me.Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Turns a field value into text that is placed between single quotes in SQL. Nothing and
    ''' DBNull become "", and any other value is converted with CStr. Example: O'Neil becomes
    ''' O''Neil.
    ''' </summary>
    Private Function EscapeSqlText(ByVal value As Object) As String
        If value Is Nothing OrElse IsDBNull(value) Then Return ""
        Dim text As String = CStr(value)
        ' Backslashes are doubled only for MySQL (myDatabasetype 2), since MySQL treats a
        ' backslash as an escape inside string literals by default. Example: C:\x becomes C:\\x
        ' there and stays unchanged for OleDb and SQL Server.
        If myDatabasetype = 2 Then text = text.Replace("\", "\\")
        Return text.Replace("'", "''")
    End Function

End Class
