' Deletes a transfer document and prints or designs its report on whichever database
' myModule.myDatabasetype selects: 0 uses OLE DB, 1 SQL Server and 2 MySQL. DeleteData confirms
' the document exists and then, in one transaction, calls the stock and card recalculations,
' deletes the header, detail and Stcard rows, and logs the deletion before committing. PrintData
' fills View_transfer rows into a DataSet, loads the Rep_transfer.mrt template, sets the company
' fields, and then shows or designs the report and logs the action. Both methods reuse the
' form-level myConn and myCmd and build the Docno filter through DocnoParameterName and
' AddDocnoParameter. The person handlers load person details from typed text or from a lookup
' dialog.
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Drawing.Printing
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports System.Data.SqlClient

Partial Public Class Frm_transfer
    Inherits System.Windows.Forms.Form

    Private Sub DeleteData()
        ' A user without delete rights leaves silently, before any connection is opened.
        If mCandelete = "N" Then
            Exit Sub
        End If
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Only an explicit No cancels; Yes carries on to the delete.
        If MessageBox.Show(mDeleteMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Select Case myModule.myDatabasetype
            Case 0
                myConn = New Data.OleDb.OleDbConnection
                myCmd = New Data.OleDb.OleDbCommand
            Case 1
                myConn = New Data.SqlClient.SqlConnection
                myCmd = New Data.SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        Dim cSQL As String = ""
        Try
            With myConn
                ' The connection is closed before its ConnectionString is reset, because ADO.NET
                ' does not allow the string to change on an open connection.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myModule.myStrConn
                .Open()
            End With

            ' The reader is opened outside any transaction only to prove the document exists
            ' before anything is deleted.
            cSQL = "Select * From  Transferhead Where Docno=" & DocnoParameterName() & " "
            AddDocnoParameter(myCmd, TxtDocno.Text)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = cSQL
                .Connection = myConn
                mySqldr = .ExecuteReader
                .Parameters.Clear()
            End With
            ' Read is called before HasRows, but only HasRows decides whether the document was
            ' found.
            mySqldr.Read()

            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                With mySqldr
                    .Close()
                End With
                With myConn
                    .Close()
                End With
                Exit Sub
            End If
            ' The reader has to be closed before the next command runs on the same connection.
            With mySqldr
                .Close()
            End With

            ' The transaction starts only after the existence check, so a missing document never
            ' opens a transaction. Every later write and the log entry pass myTr.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            ' UpdateStockLocation with "RECALL" and the two Stcard recalculations run while the
            ' Transferhead and Transferdetail rows still exist in this transaction.
            UpdateStockLocation(TxtDocno.Text, "RECALL", myTr)
            RecalcStcardSN(myTr)
            RecalcStcardLot(myTr)

            cSQL = "Delete From Transferhead "
            cSQL = cSQL & "Where Docno=" & DocnoParameterName() & " "
            ' AddDocnoParameter clears the earlier parameters, so each statement carries exactly
            ' one Docno value.
            AddDocnoParameter(myCmd, TxtDocno.Text)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = cSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()

            End With

            cSQL = "Delete From Transferdetail "
            cSQL = cSQL & "Where Docno=" & DocnoParameterName() & " "
            AddDocnoParameter(myCmd, TxtDocno.Text)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = cSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With


            ' Stcard rows are found by Refdoc, not Docno, using the same document number.
            cSQL = "Delete From Stcard "
            cSQL = cSQL & "Where Refdoc=" & DocnoParameterName() & " "
            AddDocnoParameter(myCmd, TxtDocno.Text)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = cSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
                ' The parameters are cleared so the logging call below gets myCmd without a
                ' leftover Docno parameter.
                .Parameters.Clear()
            End With


            ' The log row uses action "D" and shares myTr, so the deletes and the log either
            ' commit together or are rolled back together.
            Select Case myModule.myDatabasetype
                Case 0
                    myModule.SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "D", "", myConn, myCmd, myTr)
                Case 1
                    myModule.SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "D", "", myConn, myCmd, myTr)
                Case 2
                    myModule.SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "D", "", myConn, myCmd, myTr)
            End Select

            ' DeleteitemFHD runs before the commit, still inside the Try, so any exception it
            ' raises leads to the rollback below.
            DeleteitemFHD()
            myTr.Commit()

            myConn.Close()

            ClearText()
            ' Once the form is cleared, mChkrundoc is reset to "N".
            mChkrundoc = "N"

        Catch ex As Exception
            ' The rollback has its own Try, so a failure while rolling back is swallowed and the
            ' user sees only the first error message.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Try
                myTr.Rollback()
            Catch

            End Try
        Finally
            ' The Finally block sets the title back to Add mode after success, after an error, and
            ' after the not-found exit inside the Try. The checks before the Try skip it.
            Text = myModule.SetMode(mFormtext, "Add")
            myConn.Close()
        End Try
    End Sub

    Private Function DocnoParameterName() As String
        If myModule.myDatabasetype = 0 Then Return "?"
        Return "@Docno"
    End Function

    ''' <summary>
    ''' This works for any provider through IDbCommand. It always clears the command first, so it
    ''' can be called again on the same command without piling up parameters.
    ''' </summary>
    Private Sub AddDocnoParameter(ByVal cmd As IDbCommand, ByVal value As String)
        cmd.Parameters.Clear()
        Dim p As IDbDataParameter = cmd.CreateParameter()
        p.ParameterName = "@Docno"
        p.Value = value
        cmd.Parameters.Add(p)
    End Sub

    Private Sub ToolStripPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        PrintData("P")
    End Sub

    Private Sub ToolStripDesign_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        PrintData("D")
    End Sub

    ''' <summary>
    ''' "P" means print and needs mCanprint. Any other value opens the designer and needs
    ''' mCandesign.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then
                Exit Sub
            End If
        Else
            If mCandesign = "N" Then   'Can Design
                Exit Sub
            End If
        End If

        Select Case myModule.myDatabasetype
            Case 0
                myConn = New Data.OleDb.OleDbConnection
            Case 1
                myConn = New Data.SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        Dim MyReport As New Stimulsoft.Report.StiReport
        ' The report template is read from myReportPath on every call.
        Dim MyMRT As String = myReportPath & "\Rep_transfer.mrt"
        Dim mySQL As String = ""

        Try
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myModule.myStrConn
                .Open()
            End With

            mySQL = "Select * From View_transfer Where Docno=" & DocnoParameterName() & "  "
            Select Case myModule.myDatabasetype
                Case 0
                    myAdapter = New Data.OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New Data.OleDb.OleDbCommand(mySQL, myConn)
                Case 1
                    myAdapter = New Data.SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New Data.SqlClient.SqlCommand(mySQL, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySQL, myConn)
            End Select
            ' The adapter's SelectCommand gets the Docno parameter that matches the placeholder in
            ' mySQL.
            AddDocnoParameter(myAdapter.SelectCommand, TxtDocno.Text)

            Dim myDS As New DataSet
            myAdapter.Fill(myDS, "View_transfer")

            ' Only printing stops when no rows are found. Design mode opens the template even for
            ' an unknown or empty Docno.
            If mChkprintdata = "P" Then
                If myDS.Tables("View_transfer").Rows.Count = 0 Then
                    Windows.Forms.Cursor.Current = Cursors.Default
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                    With myConn
                        .Close()
                    End With
                    Exit Sub
                End If
            End If

            MyReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
            MyReport.Load(MyMRT)
            ' The template is loaded and compiled first, and the company and user values are then
            ' set through the report's indexer.
            MyReport.Compile()


            MyReport("Companyname") = myCompanyName
            MyReport("Companyaddr") = myCompanyAddr1 & " " & myCompanyAddr2
            MyReport("Companytel") = myCompanyTel
            MyReport("Companysname") = myCompanySName
            MyReport("Companyfax") = myCompanyFax
            MyReport("Companymail") = myCompanyMail
            MyReport("Companyreg") = myCompanyReg
            MyReport("Companytax") = myCompanyTax
            MyReport("Companyweb") = myCompanyWeb
            MyReport("Printname") = myUsername

            ' The DataSet is registered under the table name "View_transfer", the same name used
            ' in Fill above.
            MyReport.RegData(myDS)

            If mChkprintdata = "P" Then
                MyReport.Show()
            Else
                MyReport.Design()
            End If


            ' The log entry is written after Show or Design returns, using action "P" for print
            ' and "S" for design. The transaction type depends on the provider, so each case
            ' declares its own myTr.
            Select Case myModule.myDatabasetype
                Case 0
                    Dim myTr As Data.OleDb.OleDbTransaction
                    myCmd = New Data.OleDb.OleDbCommand
                    myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    If mChkprintdata = "P" Then
                        myModule.SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "P", "", myConn, myCmd, myTr)
                    Else
                        myModule.SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "S", "", myConn, myCmd, myTr)
                    End If
                    myTr.Commit()
                Case 1
                    Dim myTr As Data.SqlClient.SqlTransaction
                    myCmd = New Data.SqlClient.SqlCommand
                    myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    If mChkprintdata = "P" Then
                        myModule.SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "P", "", myConn, myCmd, myTr)
                    Else
                        myModule.SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "S", "", myConn, myCmd, myTr)
                    End If
                    myTr.Commit()
                Case 2
                    Dim myTr As MySql.Data.MySqlClient.MySqlTransaction
                    myCmd = New MySql.Data.MySqlClient.MySqlCommand
                    myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    If mChkprintdata = "P" Then
                        myModule.SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "P", "", myConn, myCmd, myTr)
                    Else
                        myModule.SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "S", "", myConn, myCmd, myTr)
                    End If
                    myTr.Commit()
            End Select

            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            Windows.Forms.Cursor.Current = Cursors.Default
            ' The connection is closed again in Finally so that an error or the empty-data exit
            ' never leaves it open. Closing an already closed ADO.NET connection does nothing.
            myConn.Close()
        End Try

    End Sub

    Private Sub TxtPersoncode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPersoncode.Leave
        ' A blank code skips the lookup, so leaving an empty box does not trigger ShowPerson.
        If Trim(TxtPersoncode.Text).Length > 0 Then
            ShowPerson(TxtPersoncode.Text)
        End If
    End Sub

    ''' <summary>
    ''' This handler is wired to BtnSeekPerson.Click, whatever its name says. The dialog returns its
    ''' choice through myModule.myFormParameterStrA.
    ''' </summary>
    Private Sub BtnSeekRefdoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekPerson.Click
        Dim myFrm As New Frm_seekpersoncode

        ' In "ORG" size the dialog opens at the stored screen coordinates, and in "FHD" it is
        ' centred on the screen.
        If myModule.myFormSize = "ORG" Then
            myFrm.Location = New Point(myScreenX, myScreenY)
        End If
        If myModule.myFormSize = "FHD" Then
            myFrm.StartPosition = FormStartPosition.CenterScreen
        End If

        myFrm.ShowDialog(Me)
        myFrm.Dispose()

        ' A blank value, which the dialog leaves when nothing is chosen, keeps the current person
        ' fields unchanged.
        If Trim(myModule.myFormParameterStrA).Length > 0 Then
            ShowPerson(myModule.myFormParameterStrA)
        End If
    End Sub

End Class
