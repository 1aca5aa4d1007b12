Imports MySql.Data.MySqlClient
Partial Public Class Frm_appay
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' AddData saves a new payment document in one transaction. It can take the next run number,
    ''' then rejects a number that already exists in Appayhead. It inserts the head row and one
    ''' Appaydetail row for each grid line that has a reference and a nonzero payment, and moves
    ''' that payment onto the matching Apcard row. It then writes the cash rows of myDsCash that
    ''' belong to this number and logs the action before committing. An exception in any step
    ''' reaches the Catch, which rolls the transaction back.
    ''' </summary>
    Private Sub AddData()
        Dim mySql As String = ""
        Dim mydrOledb As OleDb.OleDbDataReader
        Dim myTrOledb As OleDb.OleDbTransaction
        Dim mydrSQL As SqlClient.SqlDataReader
        Dim myTrSQL As SqlClient.SqlTransaction
        Dim mydrmysql As MySqlDataReader
        Dim myTrmysql As MySqlTransaction
        Dim I, K, CNT, ITEM, L, mNextrun As Integer
        Dim mTopaymoney, mTotalmoney As Decimal

        ' When mCanadd is "N" the method returns before any prompt or connection is made.
        If mCanadd = "N" Then
            Exit Sub
        End If
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' A zero net total is refused before the confirmation prompt, so a document with nothing
        ' to pay is never written.
        If TxtTotalnetpay.Value = 0 Then
            MessageBox.Show(mWarningMsg5, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' myDatabasetype selects the provider: 0 is OleDb, 1 is SqlClient and 2 is MySQL. myConn
        ' and myCmd are form fields that Rundoc and ShowRecv also replace, so a fresh pair is
        ' built on every save.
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
        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
                ' Every command below sets .Transaction = myTr, and the log routine is passed myTr
                ' as well, so all the writes commit or roll back together.
                myTr = .BeginTransaction(IsolationLevel.ReadCommitted)
            End With
            ' Numbering happens only when automatic numbering is on and the run button was
            ' pressed, because BtnRundoc_Click sets mChkrundoc to "Y" and a successful save resets
            ' it to "N". Otherwise the number typed in TxtDocno is saved as is.
            If myRunDoc = "Y" Then
                If mChkrundoc = "Y" Then
                    ' Locks the branch row first, so only one save at a time reads and bumps the run.
                    mySql = "Update Docno Set Appaydocrun=Appaydocrun Where BranchNo = " & If(myDatabasetype = 0, "?", "@BranchNo")
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySql
                        .Connection = myConn
                        .Transaction = myTr
                        ' Parameters.Clear afterwards keeps this parameter from being sent with
                        ' the later commands that reuse myCmd.
                        .Parameters.AddWithValue("@BranchNo", myBranchNo)
                        .ExecuteNonQuery()
                        .Parameters.Clear()
                    End With
                    ' Reading the row again inside the transaction replaces the number that Rundoc
                    ' only previewed, which another save may have taken in the meantime.
                    mySql = "Select * From Docno Where BranchNo = '" & myBranchNo & "'"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySql
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If myWorkBranch = "Y" Then
                            ' The number is built as the prefix, then the branch and "-" when
                            ' branches are used, then RunDigit of the run plus one. For example, a
                            ' stored run of 41 gives RunDigit(42).
                            TxtDocno.Text = Trim(mySqldr.Item("Appaydocref")) & Trim(myBranchNo) & "-" & RunDigit(mySqldr.Item("Appaydocrun") + 1)
                        Else
                            TxtDocno.Text = Trim(mySqldr.Item("Appaydocref")) & RunDigit(mySqldr.Item("Appaydocrun") + 1)
                        End If
                        ' Writing run + 1 back keeps Appaydocrun holding the last number issued,
                        ' which is what Rundoc and this block expect to read next time.
                        mNextrun = mySqldr.Item("Appaydocrun")
                        mNextrun = mNextrun + 1
                        mySqldr.Close()
                        mySql = "Update Docno Set " & _
                                  "Appaydocrun=" & mNextrun & _
                                  " Where BranchNo = '" & myBranchNo & "'"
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
            ' On a duplicate number the Exit Sub still runs the Finally block. Commit is never
            ' reached, so the run-number update above is not committed.
            mySql = "Select * From  Appayhead Where Docno='" & SqlTextValue(TxtDocno.Text) & "'"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                MessageBox.Show(mDupMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            mySqldr.Close()

            AddCash()

            ' Text fields go through SqlTextValue so that quotes inside them cannot end the
            ' literal. The five totals are written as the text of the controls' values.
            mySql = "Insert Into Appayhead (Docno,Days,Times,Apcode,Aptitle,Apname,Apaddr1,Apaddr2,Apemail,Aptel,Apfax,"
            mySql = mySql & " Totalpaymoney,Totalreduceitem,Totaltaxcost,Totalplusmoney,Totalnetpay,Comments,Usercode,BranchNo) "
            mySql = mySql & " Values ('" & SqlTextValue(TxtDocno.Text) & "',"
            mySql = mySql & "'" & CheckDate(TxtDays.DateTime) & "',"
            mySql = mySql & "'" & SqlTextValue(TxtTimes.Text) & "',"
            mySql = mySql & "'" & SqlTextValue(TxtApcode.Text) & "',"
            mySql = mySql & "'" & SqlTextValue(TxtAptitle.Text) & "',"
            mySql = mySql & "'" & SqlTextValue(TxtApname.Text) & "',"
            mySql = mySql & "'" & SqlTextValue(TxtApaddr1.Text) & "',"
            mySql = mySql & "'" & SqlTextValue(TxtApaddr2.Text) & "',"
            mySql = mySql & "'" & SqlTextValue(TxtApemail.Text) & "',"
            mySql = mySql & "'" & SqlTextValue(TxtAptel.Text) & "',"
            mySql = mySql & "'" & SqlTextValue(TxtApfax.Text) & "',"
            mySql = mySql & "" & TxtTotalpaymoney.Value & ","
            mySql = mySql & "" & TxtTotalreduceitem.Value & ","
            mySql = mySql & "" & TxtTotaltaxcost.Value & ","
            mySql = mySql & "" & TxtTotalplusmoney.Value & ","
            mySql = mySql & "" & TxtTotalnetpay.Value & ","
            mySql = mySql & "'" & SqlTextValue(TxtComments.Text) & "',"
            mySql = mySql & "'" & myUserCode & "',"
            mySql = mySql & "'" & myBranchNo & "')"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            ' The loop reads every row through the focused-row calls, so it starts at MoveFirst
            ' and moves focus once per pass, RowCount times in all.
            GridView.MoveFirst()
            For I = 0 To GridView.RowCount - 1
                ' A row with a blank Refdoc or a zero Paymoney gets no detail row and leaves its
                ' Apcard untouched.
                If Trim(GridView.GetFocusedRowCellValue("Refdoc")).Length > 0 And GridView.GetFocusedRowCellValue("Paymoney") <> 0 Then
                    mySql = "Insert Into Appaydetail(Docno,Item,Refdoc,Podoc,Dateline,Totalmoney,Totalpayment,Totalcredit,Paymoney,"
                    mySql = mySql & " Reduceitempercent,Reduceitemmoney,Taxcostpercent,Taxcostmoney,Plusmoney,Netpay,Remainmoney)"
                    mySql = mySql & " Values ('" & SqlTextValue(TxtDocno.Text) & "',"
                    ' Numeric cells go through SqlNumber, so an empty cell is written as 0 instead
                    ' of leaving a gap in the value list.
                    mySql = mySql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Item")) & ","
                    mySql = mySql & "'" & SqlTextValue(GridView.GetFocusedRowCellValue("Refdoc")) & "',"
                    mySql = mySql & "'" & SqlTextValue(GridView.GetFocusedRowCellValue("Podoc")) & "',"
                    mySql = mySql & "'" & CheckDate(GridView.GetFocusedRowCellValue("Dateline")) & "',"
                    mySql = mySql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Totalmoney")) & ","
                    mySql = mySql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Totalpayment")) & ","
                    mySql = mySql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Totalcredit")) & ","
                    mySql = mySql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Paymoney")) & ","
                    mySql = mySql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Reduceitempercent")) & ","
                    mySql = mySql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Reduceitemmoney")) & ","
                    mySql = mySql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Taxcostpercent")) & ","
                    mySql = mySql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Taxcostmoney")) & ","
                    mySql = mySql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Plusmoney")) & ","
                    mySql = mySql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Netpay")) & ","
                    mySql = mySql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Remainmoney")) & ")"

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                    ' Apcard is found by Refdoc. If no row matches, the detail is still saved but
                    ' no balance changes.
                    mySql = "Select * From  Apcard  Where Refdoc='" & SqlTextValue(GridView.GetFocusedRowCellValue("Refdoc")) & "'"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySql
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        mTopaymoney = 0
                        mTopaymoney = mySqldr.Item("Totalpayment")
                        ' The reader is closed before the update because the same connection and
                        ' command run the next statement while a reader is still open.
                        mySqldr.Close()
                        mySql = "Update Apcard Set "
                        ' Totalcredit takes the row's Remainmoney and Totalpayment adds this
                        ' payment to the stored one. For example, 3000 already paid plus a
                        ' Paymoney of 1000 stores 4000, and a credit of 5000 becomes 4000.
                        mySql = mySql & "Totalcredit=" & SqlNumber(GridView.GetFocusedRowCellValue("Remainmoney")) & ","
                        mySql = mySql & "Totalpayment=" & mTopaymoney + GridView.GetFocusedRowCellValue("Paymoney") & " "
                        mySql = mySql & " Where Refdoc ='" & SqlTextValue(GridView.GetFocusedRowCellValue("Refdoc")) & "' "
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
                GridView.MoveNext()
            Next
            ' bCashhead makes sure one Cashhead row is written per save, built from the first
            ' View_cash row that matches, while every matching row adds a Cashdetail row. Rows
            ' whose Refdoc differs from TxtDocno are skipped.
            Dim bCashhead As Boolean = False
            For I = 0 To myDsCash.Tables("View_cash").Rows.Count - 1
                If TxtDocno.Text = myDsCash.Tables("View_cash").Rows(I).Item("Refdoc") Then
                    If Not bCashhead Then
                        bCashhead = True
                        mySql = "Insert Into Cashhead (Srcdoc,Srcdes,Refdoc,Cashstatus,Transday,Roundcode,Machineno,Totalcashmoney,"
                        mySql = mySql & " Comments,Personcode,Personname,Usercode,BranchNo) "
                        ' Srcdoc is the form's Name, which ties the cash rows to this kind of
                        ' document together with Refdoc.
                        mySql = mySql & "Values ('" & Name & "',"
                        mySql = mySql & "'" & ShowFormText(Text) & "',"
                        mySql = mySql & "'" & SqlTextValue(TxtDocno.Text) & "',"
                        mySql = mySql & "'2',"
                        mySql = mySql & "'" & CheckDate(TxtDays.DateTime) & "',"
                        mySql = mySql & "'" & myRoundcode & "',"
                        mySql = mySql & "'" & myMachineNo & "',"
                        ' Totalcashmoney, Comments and the person fields come from the first
                        ' matching row only.
                        mySql = mySql & "" & myDsCash.Tables("View_cash").Rows(I).Item("Totalcashmoney") & ","
                        mySql = mySql & "'" & SqlTextValue(myDsCash.Tables("View_cash").Rows(I).Item("Comments")) & "',"
                        mySql = mySql & "'" & SqlTextValue(myDsCash.Tables("View_cash").Rows(I).Item("Personcode")) & "',"
                        mySql = mySql & "'" & SqlTextValue(myDsCash.Tables("View_cash").Rows(I).Item("Personname")) & "',"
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
                    mySql = mySql & "Values ('" & Name & "',"
                    mySql = mySql & "'" & SqlTextValue(TxtDocno.Text) & "',"
                    mySql = mySql & "" & myDsCash.Tables("View_cash").Rows(I).Item("Item") & ","
                    mySql = mySql & "'" & SqlTextValue(myDsCash.Tables("View_cash").Rows(I).Item("Paytype")) & "',"
                    mySql = mySql & "'" & SqlTextValue(myDsCash.Tables("View_cash").Rows(I).Item("Part")) & "',"
                    mySql = mySql & "'" & SqlTextValue(myDsCash.Tables("View_cash").Rows(I).Item("Accnumber")) & "',"
                    mySql = mySql & "'" & CheckDate(myDsCash.Tables("View_cash").Rows(I).Item("Accdays")) & "',"
                    mySql = mySql & "" & myDsCash.Tables("View_cash").Rows(I).Item("Cashmoney") & ","
                    mySql = mySql & "'" & SqlTextValue(myDsCash.Tables("View_cash").Rows(I).Item("Acccode")) & "')"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                End If

            Next
            ' The log entry with action "A" goes through the same connection, command and
            ' transaction as the document rows.
            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Text, Me.Name, TxtDocno.Text, "A", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer(Text, Me.Name, TxtDocno.Text, "A", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL(Text, Me.Name, TxtDocno.Text, "A", "", myConn, myCmd, myTr)
            End Select
            AdditemFHD()
            ' Commit comes only after the log and AdditemFHD have run, so an exception in either
            ' rolls back every insert and update above.
            myTr.Commit()
            myConn.Close()
            GridView.MoveFirst()
            ' LinkToAccount and ClearText run after the commit. If they throw, the Catch attempts
            ' a rollback of a transaction that is already finished, the inner Try swallows that
            ' failure, and the saved document stays.
            LinkToAccount()
            If myClearText = "Y" Then ClearText()
            mChkrundoc = "N"
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                ' Rollback can itself throw, for example when the transaction has already ended.
                ' The empty Catch keeps that from replacing the message already shown.
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' This runs on every path, including the early Exit Sub for a duplicate number, so the
            ' title returns to Add mode and the connection is closed.
            Me.Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Convert.ToString turns Nothing and DBNull into an empty string. For MySQL, backslashes are
    ''' doubled because MySQL treats them as an escape inside string literals. Single quotes are
    ''' doubled for every provider, so it's becomes it''s.
    ''' </summary>
    Private Function SqlTextValue(ByVal value As Object) As String
        Dim s As String = Convert.ToString(value)
        If myDatabasetype = 2 Then s = s.Replace("\", "\\")
        Return s.Replace("'", "''")
    End Function
    ''' <summary>
    ''' Concatenating with "" turns Nothing and DBNull into an empty string, which the check below
    ''' maps to 0. Any other value is written in its default string form.
    ''' </summary>
    Private Function SqlNumber(ByVal value As Object) As String
        ' An empty numeric cell is saved as 0, the column's default.
        If ("" & value).Length = 0 Then Return "0"
        Return "" & value
    End Function
End Class
