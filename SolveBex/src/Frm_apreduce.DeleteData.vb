' Deletes one purchase-reduction document and its linked records after the user confirms.
' DeleteData opens a connection for the configured provider and checks that the document exists.
' Inside one ReadCommitted transaction it recalculates stock, deletes the head, detail, lot,
' serial, stock-card and cash rows, and, for one purchase type, reverses the amount on the payable
' card. It then writes a delete log entry and commits. SetDocParameter gives every statement the
' same single @Docno parameter on the shared myCmd.
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop
Partial Public Class Frm_apreduce
    Inherits System.Windows.Forms.Form


    Private Sub SetDocParameter(ByVal mValue As String)
        Dim mParam As Object
        myCmd.Parameters.Clear()
        mParam = myCmd.CreateParameter()
        mParam.ParameterName = "@Docno"
        mParam.Value = mValue
        myCmd.Parameters.Add(mParam)
    End Sub

    Private Sub DeleteData()
        Dim mySql As String = ""
        ' These checks sit outside the Try, so returning here skips the Finally block and leaves
        ' the form title unchanged.
        If mCandelete = "N" Then Exit Sub
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If MessageBox.Show(mDeleteMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub

        End If
        ' The connection and command are created to match the configured database type. Any other
        ' value leaves the existing myConn and myCmd in place.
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
        mySql = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mySql = "Select * From  Apreducehead Where Docno=@Docno "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                SetDocParameter(TxtDocno.Text)
                mySqldr = .ExecuteReader
                .Parameters.Clear()
            End With
            ' HasRows reports whether the query returned any row, whatever Read returned. A
            ' missing document ends the method before a transaction starts, and the Finally block
            ' still runs.
            mySqldr.Read()
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            mySqldr.Close()
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            ' Newall is read from the head row inside the transaction, before that row is deleted
            ' below. The Apcard reversal further down needs it.
            Dim mNewall As Decimal = 0
            mySql = "Select * From Apreducehead Where Docno =@Docno "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                SetDocParameter(TxtDocno.Text)
                mySqldr = .ExecuteReader
                .Parameters.Clear()
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mNewall = mySqldr.Item("Newall")
            End If
            mySqldr.Close()
            ' These calls receive the transaction. They run while the document's head, detail, lot
            ' and serial rows still exist.
            UpdateStockTotal(TxtDocno.Text, "RECALL", myTr)
            RecalcStcardLot(myTr)
            RecalcStcardSN(myTr)
            mySql = "Delete From Apreducehead "
            mySql = mySql & "Where Docno=@Docno "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                SetDocParameter(TxtDocno.Text)
                .ExecuteNonQuery()
                .Parameters.Clear()
            End With
            mySql = "Delete From Apreducedetail "
            mySql = mySql & "Where Docno=@Docno "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                SetDocParameter(TxtDocno.Text)
                .ExecuteNonQuery()
                .Parameters.Clear()
            End With
            mySql = "Delete From Apreducelotno "
            mySql = mySql & "Where Docno=@Docno"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                SetDocParameter(TxtDocno.Text)
                .ExecuteNonQuery()
                .Parameters.Clear()
            End With
            ' Srcdoc is matched against this form's name, so the delete only removes stock-card
            ' and cash rows that this form created for the document.
            mySql = "Delete From Stcard "
            mySql = mySql & "Where Refdoc=@Docno And Srcdoc='" & Me.Name & "'"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                SetDocParameter(TxtDocno.Text)
                .ExecuteNonQuery()
                .Parameters.Clear()
            End With
            mySql = "Delete From Cashhead "
            mySql = mySql & "Where Refdoc=@Docno And Srcdoc='" & Me.Name & "'"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                SetDocParameter(TxtDocno.Text)
                .ExecuteNonQuery()
                .Parameters.Clear()
            End With
            mySql = "Delete From Cashdetail "
            mySql = mySql & "Where Refdoc=@Docno And Srcdoc='" & Me.Name & "'"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                SetDocParameter(TxtDocno.Text)
                .ExecuteNonQuery()
                .Parameters.Clear()
            End With

            mySql = "Delete From ApreduceSN "
            mySql = mySql & "Where Docno=@Docno "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                SetDocParameter(TxtDocno.Text)
                .ExecuteNonQuery()
                .Parameters.Clear()
            End With

            ' Only this purchase type touches Apcard. The card is looked up by TxtRecvdoc, not by
            ' the document number. If no card row exists, all four totals stay 0.
            If ComboBuytype.SelectedIndex = 1 Then
                Dim mTotalmoney, mTotalpayment, mTotalreduce As Decimal
                Dim mToatladd As Decimal
                Dim mTotalcredit As Decimal = 0
                mTotalmoney = 0
                mTotalpayment = 0
                mTotalreduce = 0
                mToatladd = 0
                mySql = "Select * From Apcard Where Refdoc =@Docno "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySql
                    .Connection = myConn
                    .Transaction = myTr
                    SetDocParameter(TxtRecvdoc.Text)
                    mySqldr = .ExecuteReader
                    .Parameters.Clear()
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    mTotalmoney = mySqldr.Item("Totalmoney")
                    mTotalpayment = mySqldr.Item("Totalpayment")
                    mTotalreduce = mySqldr.Item("Totalreduce")
                    mToatladd = mySqldr.Item("Totaladd")
                End If
                mySqldr.Close()
                ' The document's amount is taken back out of Totalreduce before the balance is
                ' recomputed. For example, money 1000, payment 300, reduce 200, Newall 50 and add
                ' 10 give 700 - 150 + 10 = 560.
                mTotalcredit = (mTotalmoney - mTotalpayment) - (mTotalreduce - mNewall) + mToatladd 'ยอดเงิน ณ ปัจจุบัน
                mySql = "Update Apcard Set "
                ' The computed numbers are concatenated into the SQL text rather than passed as
                ' parameters, so only @Docno is bound.
                mySql = mySql & "Totalreduce =" & mTotalreduce - mNewall & ","
                mySql = mySql & "Totalcredit =" & mTotalcredit & " "
                mySql = mySql & " Where Refdoc =@Docno "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySql
                    .Connection = myConn
                    .Transaction = myTr
                    SetDocParameter(TxtRecvdoc.Text)
                    .ExecuteNonQuery()
                    .Parameters.Clear()
                End With
            End If
            ' The log writer is chosen by the same database type as the connection. It receives
            ' the transaction, so the log entry commits together with the deletes.
            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "D", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "D", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "D", "", myConn, myCmd, myTr)
            End Select
            DeleteitemFHD()
            ' Commit comes before the account removal and clearing of the form, so those steps run
            ' after the connection is closed and outside the transaction.
            myTr.Commit()
            myConn.Close()
            RemoveFromAccount()
            ClearText()
            mChkrundoc = "N"
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' The rollback sits in its own Try and any failure there is swallowed, so the user
            ' sees only the original error message.
            Try
                myTr.Rollback()
            Catch

            End Try
        Finally
            ' Runs on every exit path after the Try begins: success, error, or document not found.
            ' It puts the form title back into Add mode and closes the connection.
            Me.Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try
    End Sub
End Class
