' Deletes a saved document from this form and undoes its effects, then offers print and design
' toolbar actions. DeleteData checks the delete flag, the document number and the user's
' confirmation. It opens a connection of the provider set by myDatabasetype and confirms the
' header exists. Then, in one transaction, it recalls stock totals, recalculates serial and lot
' cards, deletes every row tied to the document, adjusts Arcard for a credit note, writes a log
' entry and commits. The shared fields myConn, myCmd, mySqldr and myTr are reused by each step, so
' each reader is closed before the next command runs on the connection.
Partial Public Class Frm_aradd
    Inherits System.Windows.Forms.Form

    Private Sub DeleteData()
        Dim TmpQuantity As Decimal
        Dim TmpTotaladd As Decimal
        Dim TmpTotalmoney As Decimal
        Dim TmpTotalpayment As Decimal
        Dim TmpTotalreduce As Decimal
        Dim TmpSql As String
        Dim TmpTotalcredit As Decimal
        ' When mCandelete is "N" the method returns with no message, and none of the Finally
        ' cleanup below runs.
        If mCandelete = "N" Then Exit Sub
        ' Trim makes a document number of only spaces count as empty.
        If Trim(Me.TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If MessageBox.Show(mDeleteMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' Picks the connection and command classes for the configured provider, so the same
        ' command code below works for types 0, 1 and 2.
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

        TmpSql = ""
        Try
            If myConn.State = ConnectionState.Open Then myConn.Close()
            With myConn
                .ConnectionString = myStrConn
                .Open()
            End With

            ' This existence check runs before any transaction starts, so a missing document
            ' leaves the data untouched.
            TmpSql = "Select * From  Araddhead Where Docno=@Docno "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = TmpSql
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", Me.TxtDocno.Text)
                mySqldr = .ExecuteReader
                .Parameters.Clear()
            End With
            ' Read is called first; HasRows then tells whether the query matched any header.
            mySqldr.Read()
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            ' The reader is closed before BeginTransaction, because the connection cannot start a
            ' transaction while a reader is still open on it.
            mySqldr.Close()
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            ' UpdateStockTotal runs while the document's rows still exist and inside myTr, so its
            ' changes commit or roll back with the deletes.
            UpdateStockTotal(TxtDocno.Text, "RECALL", myTr)

            TmpQuantity = 0
            ' The header is read again inside the transaction to get Newall. TmpQuantity stays 0
            ' if no row comes back.
            TmpSql = "Select * From Araddhead Where Docno =@Docno "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = TmpSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                mySqldr = .ExecuteReader
                .Parameters.Clear()
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' Item returns Object, which is converted implicitly to Decimal. A DBNull here
                ' throws, and the Catch rolls the transaction back.
                TmpQuantity = mySqldr.Item("Newall")
            End If
            mySqldr.Close()
            ' Both recalculations run before any delete, on the same transaction.
            RecalcStcardSN(myTr)
            RecalcStcardLot(myTr)
            ' Header, detail and lot rows are matched on Docno. The stock card and cash rows below
            ' are matched on Refdoc, using the same document number.
            TmpSql = "Delete From Araddhead "
            TmpSql = TmpSql & "Where Docno=@Docno "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = TmpSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .ExecuteNonQuery()
                .Parameters.Clear()
            End With

            TmpSql = "Delete From Aradddetail "
            TmpSql = TmpSql & "Where Docno=@Docno "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = TmpSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .ExecuteNonQuery()
                .Parameters.Clear()
            End With


            TmpSql = "Delete From Araddlotno "
            TmpSql = TmpSql & "Where Docno=@Docno "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = TmpSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .ExecuteNonQuery()
                .Parameters.Clear()
            End With
            'Delete Stock
            TmpSql = "Delete From Stcard "
            TmpSql = TmpSql & "Where Refdoc=@Docno "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = TmpSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .ExecuteNonQuery()
                .Parameters.Clear()
            End With

            'Delete Cash Ar

            TmpSql = "Delete From Cashhead "
            TmpSql = TmpSql & "Where Refdoc=@Docno "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = TmpSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .ExecuteNonQuery()
                .Parameters.Clear()
            End With

            TmpSql = "Delete From Cashdetail "
            TmpSql = TmpSql & "Where Refdoc=@Docno "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = TmpSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .ExecuteNonQuery()
                .Parameters.Clear()
            End With


            'case Credit note
            If ComboSaletype.SelectedIndex = 1 Then
                TmpTotalmoney = 0
                TmpTotalpayment = 0
                TmpTotalreduce = 0
                TmpTotaladd = 0
                TmpTotalcredit = 0
                TmpSql = "Select * From Arcard Where Refdoc =@Refdoc "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = TmpSql
                    .Connection = myConn
                    .Transaction = myTr
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Refdoc", TxtSaledoc.Text)
                    mySqldr = .ExecuteReader
                    .Parameters.Clear()
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    TmpTotalmoney = mySqldr.Item("Totalmoney")
                    TmpTotalpayment = mySqldr.Item("Totalpayment")
                    TmpTotalreduce = mySqldr.Item("Totalreduce")
                    TmpTotaladd = mySqldr.Item("Totaladd")
                End If
                mySqldr.Close()
                ' Example: Totalmoney 1000, Totalpayment 300, Totalreduce 100, Totaladd 50 and
                ' TmpQuantity 20 give a new Totaladd of 30 and a Totalcredit of 1000 - 300 - 100 +
                ' 30 = 630. With no Arcard row, all totals are 0 and the Update matches nothing.
                TmpTotalcredit = TmpTotalmoney - TmpTotalpayment - TmpTotalreduce + (TmpTotaladd - TmpQuantity)
                TmpSql = "Update Arcard Set "
                ' These values are concatenated into the SQL text rather than passed as
                ' parameters. InvariantCulture keeps the decimal separator a dot whatever the
                ' machine's locale.
                TmpSql = TmpSql & "Totaladd =" & (TmpTotaladd - TmpQuantity).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                TmpSql = TmpSql & "Totalcredit =" & TmpTotalcredit.ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                TmpSql = TmpSql & " Where Refdoc =@Refdoc "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = TmpSql
                    .Connection = myConn
                    .Transaction = myTr
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Refdoc", TxtSaledoc.Text)
                    .ExecuteNonQuery()
                    .Parameters.Clear()
                End With
            End If

            ' The log entry uses action "D" and is written by the routine for the active provider,
            ' inside the same transaction.
            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Me.Text, Me.Name, Me.TxtDocno.Text, "D", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer(Me.Text, Me.Name, Me.TxtDocno.Text, "D", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL(Me.Text, Me.Name, Me.TxtDocno.Text, "D", "", myConn, myCmd, myTr)
            End Select
            ' DeleteitemFHD is called before Commit.
            Call DeleteitemFHD()
            myTr.Commit()
            ' RemoveFromAccount and ClearText run after the commit. If they throw, the Catch tries
            ' to roll back an already committed transaction, and the inner Try swallows that
            ' second error.
            myConn.Close()
            Call RemoveFromAccount()
            Call ClearText()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                ' Rollback is wrapped because it can throw, for example when the failure came
                ' before BeginTransaction or after Commit. Its error is ignored so the first
                ' message is the one shown.
                myTr.Rollback()
            Catch

            End Try
        Finally
            ' The Finally resets mChkrundoc and puts the caption back into Add mode. This happens
            ' on success, on the not-found exit and on failure alike.
            mChkrundoc = "N"
            Me.Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' PrintData receives "P" to print the document and "D" to open the layout designer.
    ''' </summary>
    Private Sub ToolStripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        Call PrintData("P")
    End Sub
    Private Sub ToolStripDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        Call PrintData("D")
    End Sub

End Class
