Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports System.Data.SqlClient

Partial Public Class Frm_arpay
    Inherits Form


    ''' <summary>
    ''' Rewrites a saved receipt in one transaction. It confirms the head exists, runs AddCash and
    ''' RecalcCard, updates the head, replaces the detail rows, recomputes each referenced Arcard
    ''' balance, rebuilds the cash rows from myDsCash and writes an "E" log. After commit it relinks
    ''' the receipt to the accounts.
    ''' </summary>
    Private Sub EditData()

        ' Only "N" blocks editing. Any other value, including empty, lets the edit go ahead.
        If mCanEdit = "N" Then Exit Sub
        ' Whitespace-only input is treated as empty, but every query below uses the untrimmed text
        ' through EscapeSqlText.
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Only an exact zero is refused here, so a negative total still reaches the confirmation.
        If TxtTotalreceivemoney.Value = 0 Then
            MessageBox.Show(mWarningMsg4, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Answering No exits before the Try, so the title keeps its current mode. Answering Yes
        ' always ends in Finally, which sets it to Add.
        If MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub

        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        Dim mySqlView, mySql As String
        mySqlView = ""
        Try

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' The document number is placed straight into the SQL text, so it goes through
            ' EscapeSqlText to keep its quotes inside the literal.
            mySqlView = "Select * From View_cash "
            mySqlView += "Where Refdoc='" & EscapeSqlText(TxtDocno.Text) & "' "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mySqlView, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mySqlView, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mySqlView, myConn)
            End Select

            Dim myDS As New DataSet
            myAdapter.Fill(myDS, "View_cash")

            mySql = "Select * From  Arpayhead "
            mySql += "Where Docno='" & EscapeSqlText(TxtDocno.Text) & "' "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ' The reader only tests whether the head row exists. The not-found exit is still
            ' inside the Try, so Finally resets the title to Add on that path too.
            Call mySqldr.Read()

            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If

            mySqldr.Close()

            ' The transaction starts only after the reader is closed. Every later write shares
            ' myTr, so a failure anywhere up to Commit undoes all of it.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            Call AddCash()

            ' RecalcCard runs before the old Arpaydetail rows are deleted, so it still sees the
            ' receipt's previous detail lines.
            Call RecalcCard(myTr)

            ' Docno is only used to find the row and is never changed. Usercode is overwritten
            ' with the current user, so the head records whoever last edited it.
            mySql = "Update Arpayhead Set "
            mySql += "Days='" & CheckDate(TxtDays.DateTime) & "',"
            mySql += "Times='" & EscapeSqlText(TxtTimes.Text) & "',"
            mySql += "Arcode='" & EscapeSqlText(TxtArcode.Text) & "',"
            mySql += "Artitle='" & EscapeSqlText(TxtArtitle.Text) & "',"
            mySql += "Arname='" & EscapeSqlText(TxtArname.Text) & "',"
            mySql += "Araddr1='" & EscapeSqlText(TxtAraddr1.Text) & "',"
            mySql += "Araddr2='" & EscapeSqlText(TxtAraddr2.Text) & "',"
            mySql += "Aremail='" & EscapeSqlText(TxtAremail.Text) & "',"
            mySql += "Artel='" & EscapeSqlText(TxtArtel.Text) & "',"
            mySql += "Arfax='" & EscapeSqlText(TxtArfax.Text) & "',"
            mySql += "Totalpaymoney=" & TxtTotalpaymoney.Value & ","
            mySql += "Totalreduceitem=" & TxtTotalreduceitem.Value & ","
            mySql += "Totaltaxcost=" & TxtTotaltaxcost.Value & ","
            mySql += "Totalplusmoney=" & TxtTotalplusmoney.Value & ","
            mySql += "Totalreceivemoney=" & TxtTotalreceivemoney.Value & ","
            mySql += "Comments='" & EscapeSqlText(TxtComments.Text) & "',"
            mySql += "Usercode='" & myUserCode & "',"
            mySql += "Refarinvoice='" & EscapeSqlText(TxtRefarinvoice.Text) & "' "
            mySql += " Where Docno ='" & EscapeSqlText(TxtDocno.Text) & "' "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            ' Details are replaced rather than updated: all old lines are deleted and the
            ' qualifying grid rows are inserted again. A line removed from the grid therefore
            ' disappears from the receipt.
            mySql = "Delete From Arpaydetail "
            mySql += "Where Docno='" & EscapeSqlText(TxtDocno.Text) & "'"

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            ' Rows are read through the focused row. MoveFirst and then one MoveNext per pass
            ' visit RowCount rows, and each GetFocusedRowCellValue call reads the row currently in
            ' focus.
            With GridView
                .MoveFirst()
                For n As Integer = 0 To GridView.RowCount - 1

                    ' A grid row is saved only if it has a non-blank Refdoc and a non-zero
                    ' Paymoney. For example, a row with a reference but Paymoney 0 is left out of
                    ' the rewritten receipt.
                    If Trim(GridView.GetFocusedRowCellValue("Refdoc")).Length > 0 And GridView.GetFocusedRowCellValue("Paymoney") <> 0 Then
                        mySql = "Insert Into Arpaydetail(Docno,Item,Refdoc,Taxdoc,Dateline,Totalmoney,Totalpayment,Totalcredit,Paymoney,"
                        mySql += " Reduceitempercent,Reduceitemmoney,Taxcostpercent,Taxcostmoney,Plusmoney,Receivemoney,Remainmoney)"
                        mySql += " Values ('" & EscapeSqlText(TxtDocno.Text) & "',"
                        mySql += "" & SqlNumber(GridView.GetFocusedRowCellValue("Item")) & ","
                        mySql += "'" & GridView.GetFocusedRowCellValue("Refdoc") & "',"
                        mySql += "'" & GridView.GetFocusedRowCellValue("Taxdoc") & "',"
                        mySql += "'" & CheckDate(GridView.GetFocusedRowCellValue("Dateline")) & "',"
                        mySql += "" & SqlNumber(GridView.GetFocusedRowCellValue("Totalmoney")) & ","
                        mySql += "" & SqlNumber(GridView.GetFocusedRowCellValue("Totalpayment")) & ","
                        mySql += "" & SqlNumber(GridView.GetFocusedRowCellValue("Totalcredit")) & ","
                        mySql += "" & SqlNumber(GridView.GetFocusedRowCellValue("Paymoney")) & ","
                        mySql += "" & SqlNumber(GridView.GetFocusedRowCellValue("Reduceitempercent")) & ","
                        mySql += "" & SqlNumber(GridView.GetFocusedRowCellValue("Reduceitemmoney")) & ","
                        mySql += "" & SqlNumber(GridView.GetFocusedRowCellValue("Taxcostpercent")) & ","
                        mySql += "" & SqlNumber(GridView.GetFocusedRowCellValue("Taxcostmoney")) & ","
                        mySql += "" & SqlNumber(GridView.GetFocusedRowCellValue("Plusmoney")) & ","
                        mySql += "" & SqlNumber(GridView.GetFocusedRowCellValue("Receivemoney")) & ","
                        mySql += "" & SqlNumber(GridView.GetFocusedRowCellValue("Remainmoney")) & ")"

                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mySql
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With

                        ' Each saved line updates its Arcard row. The sum below runs inside the
                        ' same transaction, so it already includes the line inserted just above.
                        mySql = "Select * From  Arcard "
                        mySql += "Where Refdoc='" & GridView.GetFocusedRowCellValue("Refdoc") & "'"

                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mySql
                            .Connection = myConn
                            .Transaction = myTr
                            mySqldr = .ExecuteReader
                        End With
                        Call mySqldr.Read()

                        If mySqldr.HasRows = True Then
                            Dim Paymoney As Decimal = 0
                            Dim Payoff As Decimal = 0
                            Dim Totalreduce As Decimal = 0
                            Dim Totalpayment As Decimal = 0


                            ' The four values are copied out before the reader closes, because the
                            ' next query reuses the same command and connection.
                            Paymoney = mySqldr.Item("Totalmoney")
                            Payoff = mySqldr.Item("Totaladd")
                            Totalreduce = mySqldr.Item("Totalreduce")
                            Totalpayment = mySqldr.Item("Totalpayment")
                            mySqldr.Close()

                            Dim Paymoneys As Decimal = 0
                            mySql = "Select Sum(Paymoney) As  Paymoneys From Arpaydetail "
                            mySql += " Where  Refdoc='" & GridView.GetFocusedRowCellValue("Refdoc") & "' "

                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mySql
                                .Connection = myConn
                                .Transaction = myTr
                                mySqldr = .ExecuteReader
                            End With
                            Call mySqldr.Read()
                            If mySqldr.HasRows = True Then
                                ' Sum returns NULL when no rows match, and in that case Paymoneys
                                ' stays 0.
                                If Not IsDBNull(mySqldr.Item("Paymoneys")) Then Paymoneys = mySqldr.Item("Paymoneys")
                            End If
                            mySqldr.Close()

                            mySql = "Update Arcard Set "
                            ' The credit is Totalmoney + Totaladd - Totalreduce - the summed
                            ' Paymoney. For example, 1000 + 50 - 20 - 300 gives 730, and
                            ' Totalpayment becomes 300.
                            mySql += "Totalcredit=" & (Paymoney + Payoff - Totalreduce - Paymoneys) & ", "
                            mySql += "Totalpayment=" & Paymoneys & " "
                            mySql += " Where Refdoc ='" & GridView.GetFocusedRowCellValue("Refdoc") & "' "

                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mySql
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With

                        End If

                        ' On the no-match path this closes the still-open Arcard reader. On the
                        ' other path it closes the sum reader, which is already closed.
                        mySqldr.Close()

                    End If
                    .MoveNext()
                Next
            End With

            ' Cash rows are matched by Refdoc, which holds this receipt's Docno. They are deleted
            ' here and rebuilt below from myDsCash.
            mySql = "Delete From Cashhead "
            mySql += "Where Refdoc='" & EscapeSqlText(TxtDocno.Text) & "'"

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            mySql = "Delete From Cashdetail "
            mySql += "Where Refdoc='" & EscapeSqlText(TxtDocno.Text) & "'"

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            ' bCashhead limits the loop to one Cashhead insert, built from the first myDsCash row
            ' whose Refdoc equals the Docno. Every matching row still gets its own Cashdetail
            ' line. If no row matches, no cash rows are written at all.
            Dim bCashhead As Boolean = False
            For n As Integer = 0 To myDsCash.Tables("View_cash").Rows.Count - 1
                If TxtDocno.Text = myDsCash.Tables("View_cash").Rows(n).Item("Refdoc") Then
                    If Not bCashhead Then
                        bCashhead = True
                        mySql = "Insert Into Cashhead (Srcdoc,Srcdes,Refdoc,Cashstatus,Transday,Roundcode,Machineno,Totalcashmoney,"
                        mySql += " Comments,Personcode,Personname,Usercode,BranchNo) "
                        ' Srcdoc takes the form's Name and Cashstatus is fixed at '1', the same as
                        ' in the detail insert below.
                        mySql += "Values ('" & Me.Name & "',"
                        mySql += "'" & ShowFormText(Me.Text) & "',"
                        mySql += "'" & EscapeSqlText(TxtDocno.Text) & "',"
                        mySql += "'1',"
                        mySql += "'" & CheckDate(TxtDays.DateTime) & "',"
                        mySql += "'" & myRoundcode & "',"
                        mySql += "'" & myMachineNo & "',"
                        mySql += "" & myDsCash.Tables("View_cash").Rows(n).Item("Totalcashmoney") & ","
                        mySql += "'" & myDsCash.Tables("View_cash").Rows(n).Item("Comments") & "',"
                        mySql += "'" & myDsCash.Tables("View_cash").Rows(n).Item("Personcode") & "',"
                        mySql += "'" & myDsCash.Tables("View_cash").Rows(n).Item("Personname") & "',"
                        mySql += "'" & myUserCode & "',"
                        mySql += "'" & myBranchNo & "')"

                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mySql
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                    End If

                    ' Item, Paytype, Part, the account fields and Cashmoney are copied unchanged
                    ' from the matching myDsCash row.
                    mySql = "Insert Into Cashdetail (Srcdoc,Refdoc,Item,Paytype,Part,Accnumber,Accdays,Cashmoney,Acccode)"
                    mySql += "Values ('" & Me.Name & "',"
                    mySql += "'" & EscapeSqlText(TxtDocno.Text) & "',"
                    mySql += "" & myDsCash.Tables("View_cash").Rows(n).Item("Item") & ","
                    mySql += "'" & myDsCash.Tables("View_cash").Rows(n).Item("Paytype") & "',"
                    mySql += "'" & myDsCash.Tables("View_cash").Rows(n).Item("Part") & "',"
                    mySql += "'" & myDsCash.Tables("View_cash").Rows(n).Item("Accnumber") & "',"
                    mySql += "'" & CheckDate(myDsCash.Tables("View_cash").Rows(n).Item("Accdays")) & "',"
                    mySql += "" & myDsCash.Tables("View_cash").Rows(n).Item("Cashmoney") & ","
                    mySql += "'" & myDsCash.Tables("View_cash").Rows(n).Item("Acccode") & "')"

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                End If
            Next

            ' The "E" log is written inside the transaction, so it persists only if the edit
            ' commits.
            Select Case myDatabasetype
                Case 0 : Call SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
                Case 1 : Call SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
                Case 2 : Call SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
            End Select

            ' EdititemFHD runs before Commit. If it throws, the catch handler rolls back the whole
            ' edit.
            Call EdititemFHD()

            myTr.Commit()
            myConn.Close()

            ' Everything from here on runs after commit, outside the transaction. LinkToAccount
            ' runs only when RemoveFromAccount returns True. An error at this point shows a
            ' message, the rollback attempt fails silently, and the edit stays saved.
            GridView.MoveFirst()
            If RemoveFromAccount() = True Then Call LinkToAccount()

            ' The form is cleared only when myClearText is "Y", so otherwise the edited receipt
            ' stays on screen. mChkrundoc is reset in both cases.
            If myClearText = "Y" Then Call ClearText()
            mChkrundoc = "N"


        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' The rollback error is swallowed because the failure may have come before
            ' BeginTransaction or after Commit.
            Try
                myTr.Rollback()
            Catch
            End Try
            ' Exit Sub inside Catch still runs Finally, so the connection is closed and the title
            ' is reset.
            Exit Sub
        Finally
            ' The title returns to Add mode on every path inside the Try, whether the edit
            ' succeeded, failed or found no receipt.
            Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Nothing becomes an empty string. Single quotes are doubled, so O'Neil becomes O''Neil. For
    ''' MySQL (type 2), where a backslash escapes characters inside string literals, backslashes are
    ''' doubled first, so a\b becomes a\\b.
    ''' </summary>
    Private Function EscapeSqlText(ByVal s As String) As String
        If s Is Nothing Then Return ""
        If myDatabasetype = 2 Then s = s.Replace("\", "\\")
        Return s.Replace("'", "''")
    End Function

End Class
