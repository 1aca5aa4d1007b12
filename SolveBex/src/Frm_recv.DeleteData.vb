' Deletes a receiving document from a form that can run against OleDb, SQL Server or MySQL, with
' the provider chosen by myDatabasetype, and sends the print and design toolbar buttons to
' PrintData. DeleteData builds a connection and command for that provider. It refuses the delete
' while Apreducehead or Apaddhead rows still reference the document. Otherwise, in one
' transaction, it marks the header, removes the form's stock card and cash rows, removes the
' payable card when nothing remains owed, and logs the delete. SetDocnoParameter binds the
' document number for every statement, and the form's shared myConn, myCmd, mySqlDr and myTr carry
' state between the steps.
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Drawing.Printing
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Data.SqlClient

Partial Public Class Frm_recv
    Inherits System.Windows.Forms.Form


    Private Sub SetDocnoParameter(ByVal myCommand As Object, ByVal myValue As String)
        Dim myParam As Object
        myCommand.Parameters.Clear()
        myParam = myCommand.CreateParameter()
        myParam.ParameterName = "@Docno"
        myParam.Value = myValue
        myCommand.Parameters.Add(myParam)
    End Sub

    Private Sub DeleteData()
        Dim mySql As String
        Dim myOleDbDr As OleDb.OleDbDataReader
        Dim myOleDbTr As OleDb.OleDbTransaction
        Dim mySqlServerDr As SqlClient.SqlDataReader
        Dim mySqlServerTr As SqlClient.SqlTransaction
        Dim myMySQLDr As MySql.Data.MySqlClient.MySqlDataReader
        Dim myMySQLTr As MySql.Data.MySqlClient.MySqlTransaction
        Dim myFound As Boolean
        Dim myTotal As Decimal
        Dim ex As Exception

        ' These exits come before the Try, so unlike the later exits they skip the Finally and
        ' leave the form title and connection as they were.
        If mCandelete = "N" Then Exit Sub
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If MessageBox.Show(mDeleteMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then Exit Sub

        ' There is no Case Else, so any other type value keeps whatever myConn and myCmd held from
        ' before.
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

        mySql = ""

        Try
            With myConn
                ' Closing first allows ConnectionString to be reassigned, which the providers
                ' reject while the connection is open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            'CHECK ADDING
            myFound = False
            ' Any matching Apreducehead row blocks the delete. Only existence matters, so a single
            ' Read is enough.
            mySql = "Select * From Apreducehead Where Recvdoc= @Docno  "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                SetDocnoParameter(myCmd, TxtDocno.Text)
                mySqlDr = .ExecuteReader
            End With

            mySqlDr.Read()
            If mySqlDr.HasRows = True Then
                myFound = True
            End If
            ' Each reader is closed before the command is reused, because the connection cannot
            ' run another command while a reader is still open.
            mySqlDr.close()
            If myFound Then
                MessageBox.Show(mWarningMsg9, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ' Exit Sub inside the Try still runs the Finally, which resets the title to Add
                ' mode and closes the connection.
                Exit Sub
            End If

            myFound = False
            mySql = "Select * From Apaddhead Where Recvdoc= @Docno  "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                SetDocnoParameter(myCmd, TxtDocno.Text)
                mySqlDr = .ExecuteReader
            End With

            mySqlDr.Read()
            If mySqlDr.HasRows = True Then
                myFound = True
            End If
            mySqlDr.close()
            If myFound Then
                MessageBox.Show(mWarningMsg10, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            mySql = "Select * From  Recvhead Where Docno=@Docno "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                SetDocnoParameter(myCmd, TxtDocno.Text)
                mySqlDr = .ExecuteReader
            End With

            mySqlDr.Read()
            ' A missing header ends the delete before any transaction starts, so nothing needs
            ' rolling back.
            If mySqlDr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqlDr.Close()
                myConn.Close()
                Exit Sub
            End If
            mySqlDr.Close()

            ' Every write from here to Commit shares myTr, so a failure in any of them, including
            ' logging and DeleteStockTotal, is rolled back in the Catch.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            'UPDATE STATUS IN MAINDOCS
            mySql = "Update Recvhead Set Buystatus='C' Where Docno =@Docno "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                SetDocnoParameter(myCmd, TxtDocno.Text)
                .ExecuteNonQuery()
            End With

            mySql = "Delete From Stcard "
            ' Srcdoc is matched to the form's Name, so only rows this form wrote for the document
            ' are removed. The same filter applies to both cash tables.
            mySql = mySql & "Where Refdoc=@Docno And Srcdoc= '" & Me.Name & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                SetDocnoParameter(myCmd, TxtDocno.Text)
                .ExecuteNonQuery()
            End With
            mySql = "Delete From Cashhead "
            mySql = mySql & "Where Refdoc=@Docno And Srcdoc= '" & Me.Name & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                SetDocnoParameter(myCmd, TxtDocno.Text)
                .ExecuteNonQuery()
            End With
            mySql = "Delete From Cashdetail "
            mySql = mySql & "Where Refdoc=@Docno And Srcdoc= '" & Me.Name & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                SetDocnoParameter(myCmd, TxtDocno.Text)
                .ExecuteNonQuery()
            End With

            'Check Credits
            mySql = "Select (Totalmoney-Totalcredit) As Totalremains From Apcard Where Refdoc =@Docno "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                SetDocnoParameter(myCmd, TxtDocno.Text)
                mySqlDr = .ExecuteReader
            End With

            ' Only the first Apcard row is read, and a missing row or null remainder leaves
            ' myTotal at 0. For example, Totalmoney 1000 and Totalcredit 1000 give 0, so the card
            ' is deleted. Totalmoney 1000 and Totalcredit 400 give 600, so a warning shows and the
            ' card stays, yet the rest of the delete still commits.
            mySqlDr.Read()
            myTotal = 0
            If mySqlDr.HasRows = True Then
                If Not IsDBNull(mySqlDr.Item("Totalremains")) Then
                    myTotal = mySqlDr.Item("Totalremains")
                End If
            End If
            mySqlDr.Close()
            If myTotal = 0 Then
                mySql = "Delete From Apcard "
                mySql = mySql & "Where Refdoc=@Docno"
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySql
                    .Connection = myConn
                    .Transaction = myTr
                    SetDocnoParameter(myCmd, TxtDocno.Text)
                    .ExecuteNonQuery()
                End With
            Else
                MessageBox.Show(mWarningMsg8, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            ' Removes the leftover @Docno parameter before the shared command is handed to the
            ' logging routine.
            myCmd.Parameters.Clear()

            ' Records action "D" with the routine for the active provider, on the same connection,
            ' command and transaction.
            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "D", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "D", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "D", "", myConn, myCmd, myTr)
            End Select
            DeleteStockTotal(TxtDocno.Text, myTr)

            DeleteitemFHD()
            myTr.Commit()

            myConn.Close()

            ClearText()
            ' Reached only after Commit. Exit Sub here still passes through the Finally.
            mChkrundoc = "N"
            Exit Sub

        Catch ex
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' When the failure came before BeginTransaction, myTr may be Nothing or a transaction
            ' from an earlier call. Any error from Rollback is swallowed so the Finally still
            ' runs.
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' Runs on success, on failure and on each early Exit Sub inside the Try.
            Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Both toolbar handlers delegate to PrintData, passing "P" from the print button and "D" from
    ''' the design button.
    ''' </summary>
    Private Sub ToolStripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        Call PrintData("P")
    End Sub

    Private Sub ToolStripDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        Call PrintData("D")
    End Sub

End Class
