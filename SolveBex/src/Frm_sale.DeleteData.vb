Imports MySql.Data.MySqlClient
Partial Public Class Frm_sale
    Inherits Form

    ''' <summary>
    ''' Cancels a sale in place. After the permission, document-number, confirmation and
    ''' payment-reference checks, it marks the Salehead row 'C'. It then removes the stock, cash,
    ''' discount and credit rows this form wrote for the document, gives back the member points the
    ''' sale used and logs the delete, all in one transaction. Member score and account links are
    ''' handled after the commit.
    ''' </summary>
    Private Sub DeleteData()
        Dim mSql As String
        Dim qr1 As Boolean
        Dim mMemberscore, mOldmember As Integer
        Dim mArcode, mSaletype As String
        Dim mTotalall As Decimal
        Dim mUsedScoreRate As Integer
        Dim mRemains As Decimal

        Dim qr1a As OleDb.OleDbDataReader
        Dim qr2a As OleDb.OleDbTransaction
        Dim qr1b As SqlClient.SqlDataReader
        Dim qr2b As SqlClient.SqlTransaction
        Dim qr1c As MySqlDataReader
        Dim qr2c As MySqlTransaction

        ' Without delete rights the method returns silently, before any prompt is shown or any
        ' connection is opened.
        If mCandelete = "N" Then
            Exit Sub
        End If

        ' A blank or whitespace-only document number stops here with a warning.
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Answering No leaves everything untouched. The provider objects are only created after
        ' the user confirms.
        If MessageBox.Show(mDeleteMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
        ' 0 selects OleDb, 1 SQL Server and 2 MySQL, the same as the other methods. Any other
        ' value leaves myConn and myCmd as they were.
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
        mSql = ""
        Try
            With myConn
                ' The connection string can't be changed on an open connection, so an open one is
                ' closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            'CHECK RECEIVE PAYMENT
            qr1 = False
            ' A sale that an Arreducehead row already refers to can't be cancelled. The user is
            ' warned and nothing changes. The reference checks run before the transaction starts.
            mSql = "Select * From Arreducehead Where Saledoc= @Saledoc  "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Saledoc", TxtDocno.Text)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                qr1 = True
            End If
            mySqldr.Close()
            If qr1 = True Then
                MessageBox.Show(mWarningMsg11, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            'CHECK RECEIVE PAYMENT ARADD
            qr1 = False
            ' The Araddhead reference check works the same way but shows its own message.
            mSql = "Select * From Araddhead Where Saledoc= @Saledoc  "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Saledoc", TxtDocno.Text)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                qr1 = True
            End If
            mySqldr.Close()
            If qr1 = True Then
                MessageBox.Show(mWarningMsg12, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            ' The header gives the old Totalall, Saletype and Arcode that the member score step
            ' uses after commit. This query has no Salestatus filter, so a document already marked
            ' 'C' is also found.
            mSql = "Select * From  Salehead Where Docno=@Docno "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            ' For a missing document the reader and connection are closed before leaving. Finally
            ' still runs and resets the title.
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            mTotalall = CType(mySqldr.Item("Totalall"), Decimal)
            mSaletype = CType(mySqldr.Item("Saletype"), String)
            mArcode = CType(mySqldr.Item("Arcode"), String)
            mySqldr.Close()

            ' Every write from here to Commit shares one ReadCommitted transaction. If a later
            ' step fails, the Catch rolls back the status change as well.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)


            'CLOSE SALE
            mSql = "Update Salehead Set Salestatus='C' Where Docno =@Docno "
            ' The header row is kept and only its Salestatus is set to 'C'. The header is not
            ' deleted.
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .ExecuteNonQuery()
            End With
            myCmd.Parameters.Clear()

            'STCHECK
            RecalcStcardSN(myTr)
            ' The serial and lot recalculations run while this document's Stcard rows still exist,
            ' before the delete below, in the same order EditData uses.
            RecalcStcardLot(myTr)

            mSql = "Delete From Stcard "
            ' Only Stcard rows whose Srcdoc is this form's name are removed, so rows with the same
            ' Refdoc written by other forms stay.
            mSql = mSql & "Where Refdoc=@Refdoc And Srcdoc='" & Me.Name & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Refdoc", TxtDocno.Text)
                .ExecuteNonQuery()
            End With

            'CASHHEAD
            mSql = "Delete From Cashhead "
            mSql = mSql & "Where Refdoc=@Refdoc And Srcdoc='" & Me.Name & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Refdoc", TxtDocno.Text)
                .ExecuteNonQuery()
            End With

            'CASHDETAIL
            mSql = "Delete From Cashdetail "
            mSql = mSql & "Where Refdoc=@Refdoc And Srcdoc='" & Me.Name & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Refdoc", TxtDocno.Text)
                .ExecuteNonQuery()
            End With

            'ARCARD CHECK REMAIN
            mSql = "Select (Totalmoney-Totalcredit) As Totalremains From Arcard Where Refdoc =@Refdoc "
            ' Totalmoney minus Totalcredit is read from the first Arcard row of the document. No
            ' row or a NULL gives 0, which lets the Arcard delete further down go ahead.
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Refdoc", TxtDocno.Text)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            mRemains = 0
            If mySqldr.HasRows = True Then
                If IsDBNull(mySqldr.Item("Totalremains")) = False Then
                    mRemains = CType(mySqldr.Item("Totalremains"), Decimal)
                End If
            End If
            mySqldr.Close()

            'RESET MEMBER SCORE
            mUsedScoreRate = 0
            ' The points the sale used are the summed Reducerate of its Salereduce rows with
            ' Reducetype '3'. When there are none, Sum gives NULL, which is kept as 0.
            mSql = "Select Sum(Reducerate) As Reducerates From Salereduce Where Docno =@Docno "
            mSql = mSql & " And Reducetype ='3' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If IsDBNull(mySqldr.Item("Reducerates")) = False Then
                    mUsedScoreRate = CType(mySqldr.Item("Reducerates"), Integer)
                End If
            End If
            mySqldr.Close()

            mOldmember = 0
            mSql = "Select * From Armember Where Arcode =@Arcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Arcode", mArcode)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mOldmember = CType(mySqldr.Item("Memberscore") + mUsedScoreRate, Integer)
            End If
            mySqldr.Close()

            ' The used points go back to the customer in a single UPDATE. For example, a score of
            ' 120 with 30 used becomes 150. A customer without an Armember row matches nothing, so
            ' no row changes.
            mSql = "Update Armember Set "
            ' The Integer is written into the SQL text, and the parentheses keep the statement
            ' valid if the sum is negative.
            mSql = mSql & "Memberscore=Memberscore+(" & CType(mUsedScoreRate, String) & ") "
            mSql = mSql & " Where Arcode =@Arcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Arcode", mArcode)
                .ExecuteNonQuery()
            End With

            'DELETE FROM SALEREDUCE
            mSql = "Delete From Salereduce "
            ' The discount rows are deleted only after their points were read and returned above.
            mSql = mSql & "Where Docno=@Docno "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .ExecuteNonQuery()
            End With

            ' The credit entry is removed only when nothing has been received against it. For
            ' example, 1000 - 1000 = 0 deletes it, while 1000 - 600 = 400 keeps it with a warning.
            ' The rest of the cancel still commits.
            If mRemains = 0 Then
                'DELETE FROM ARCARD
                mSql = "Delete From Arcard "
                mSql = mSql & "Where Refdoc=@Refdoc"

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSql
                    .Connection = myConn
                    .Transaction = myTr
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Refdoc", TxtDocno.Text)
                    .ExecuteNonQuery()
                End With
            Else
                MessageBox.Show(mWarningMsg10, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            myCmd.Parameters.Clear()

            ' The delete is logged with action "D" inside the same transaction. Each provider
            ' routine gets the connection, command and transaction cast to its concrete types.
            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "D", "", CType(myConn, OleDb.OleDbConnection), CType(myCmd, OleDb.OleDbCommand), CType(myTr, OleDb.OleDbTransaction))
                Case 1
                    SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "D", "", CType(myConn, SqlClient.SqlConnection), CType(myCmd, SqlClient.SqlCommand), CType(myTr, SqlClient.SqlTransaction))
                Case 2
                    SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "D", "", CType(myConn, MySqlConnection), CType(myCmd, MySqlCommand), CType(myTr, MySqlTransaction))
            End Select
            ' The form-level credit amount is reset before the document's stock totals are
            ' recalled.
            mCreditmoney = 0
            ' "RECALL" runs on myTr, so the stock total change commits or rolls back together with
            ' the deletes.
            UpdateStockTotal(TxtDocno.Text, "RECALL", myTr)

            DeleteitemFHD()
            ' Only after this Commit are the status change and all deletes kept.
            myTr.Commit()

            myConn.Close()

            ' The score recalculation uses the Arcode, Totalall and Saletype read before the
            ' transaction, and it runs outside it. If it throws, the Catch's Rollback on the
            ' committed transaction fails quietly.
            If Mid(ComboArmember.Text, 1, 1) = "Y" Then
                Call CalcMemberscore(mArcode, TxtDays.DateTime, mTotalall, "Del", mSaletype)
            End If

            RemoveFromAccount()

            ' The form is cleared and mChkrundoc reset only on the successful path.
            ClearText()
            mChkrundoc = "N"
            Exit Sub
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Rollback is wrapped because it throws when no transaction was begun or the
            ' transaction was already committed.
            Try
                myTr.Rollback()
            Catch

            End Try
        Finally
            ' Finally runs on every exit, including the early warning exits inside the Try, so the
            ' title always returns to Add mode and the connection is closed.
            Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try


    End Sub
End Class
