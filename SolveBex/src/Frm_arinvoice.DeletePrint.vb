' Deletes, prints or opens the report designer for one receivable invoice chosen by TxtDocno, and
' fills in customer details from a customer code. DeleteData and PrintData both pick provider
' classes from myDatabasetype (0 OleDb, 1 SqlClient, 2 MySql), reopen the shared myConn with
' myStrConn, and write a log entry through the matching SaveLog routine inside a transaction on
' that same connection. Deleting checks that the header row exists, then removes the header and
' detail rows, logs, calls DeleteitemFHD and commits them together. Printing fills a DataSet from
' View_arinvoice, loads and compiles the report file, sets company and customer variables, then
' shows or designs it before logging. Customer fields come from ShowArcard, either when the code
' box is left or after the search dialog closes with a value in myFormParameterStrA.
Imports MySql.Data.MySqlClient
Partial Public Class Frm_arinvoice
    Inherits System.Windows.Forms.Form

#Region "Delete Data"
    ''' <summary>
    ''' Returns without touching the database when mCandelete is "N" or the user answers No to
    ''' mDeleteMsg.
    ''' </summary>
    Private Sub DeleteData()
        If mCandelete = "N" Then
            Exit Sub
        End If
        If MessageBox.Show(mDeleteMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' A myDatabasetype outside 0 to 2 leaves myConn and myCmd holding whatever objects they
        ' held before.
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

        Dim mySQL As String = ""
        Try
            With myConn
                ' Closing first means the shared connection can be reopened here even if an
                ' earlier routine left it open.
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            mySQL = "Select * From  Arinvoicehead  Where Docno=@Docno "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySQL
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                mySqldr = .ExecuteReader
            End With
            With mySqldr
                ' With no matching Docno, Read finds nothing and HasRows is False, so the warning
                ' shows and nothing is deleted.
                .Read()
                If .HasRows = False Then
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    .Close()
                    myConn.Close()
                    Exit Sub
                Else
                    ' The reader must be closed before the transaction starts, because the same
                    ' connection and command are reused for the deletes.
                    .Close()
                End If
            End With
            ' The header delete, detail delete, log entry and DeleteitemFHD all run under myTr, so
            ' they commit or roll back as one unit.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            mySQL = "Delete From Arinvoicehead Where Docno=@Docno "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySQL
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .ExecuteNonQuery()
            End With
            mySQL = "Delete From Arinvoicedetail Where Docno=@Docno "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySQL
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .ExecuteNonQuery()
                ' Clearing the parameters leaves myCmd empty before it is passed to the log
                ' routine.
                .Parameters.Clear()
            End With
            '* Save log

            Select Case myDatabasetype
                Case 0
                    ' The log entry uses action code "D" and the customer code from TxtArcode
                    ' rather than the document number.
                    SaveLogAccess(Me.Text, Me.Name, TxtArcode.Text, "D", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer(Me.Text, Me.Name, TxtArcode.Text, "D", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL(Me.Text, Me.Name, TxtArcode.Text, "D", "", myConn, myCmd, myTr)
            End Select
            DeleteitemFHD()
            ' ClearText runs only after the commit, so when any step fails the form still shows
            ' the invoice.
            myTr.Commit()
            myConn.Close()
            Call ClearText()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Rollback is wrapped because myTr is Nothing when the failure came before
            ' BeginTransaction; any error it raises is ignored.
            Try
                myTr.Rollback()
            Catch
                '* no action
            End Try

        Finally
            ' This also runs on the early Exit Sub for a missing invoice; closing an already
            ' closed connection raises no error.
            myConn.Close()
        End Try

    End Sub
#End Region
#Region "Print Data"
    Private Sub ToolStripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        Call PrintData("P")
    End Sub

    Private Sub ToolStripDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        Call PrintData("D")
    End Sub

    ''' <summary>
    ''' mChkprintdata "P" opens a preview and any other value opens the designer; each path is
    ''' allowed only when mCanprint or mCandesign is not "N".
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        Dim mySQL, myReportName As String
        Dim myTrAccess As OleDb.OleDbTransaction
        Dim myTrSQLServer As SqlClient.SqlTransaction
        Dim myTrMySQL As MySqlTransaction
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then
                Exit Sub
            End If
        Else
            If mCandesign = "N" Then
                Exit Sub
            End If
        End If

        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select
        Dim mySRC As New Stimulsoft.Report.StiReport
        myReportName = myReportPath & "\Rep_arinvoice.mrt"
        mySQL = ""
        Try
            Cursor.Current = Cursors.WaitCursor

            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            mySQL = "Select * From View_arinvoice Where Docno=@Docno "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySQL, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySQL, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mySQL, myConn)
            End Select
            ' The Docno parameter is added once, after the provider-specific adapter and command
            ' are built, so the same query text serves all three databases.
            myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", TxtDocno.Text)
            Dim myDS As New DataSet

            myAdapter.Fill(myDS, "View_arinvoice")

            ' The empty-result check applies only to printing, so the designer still opens when no
            ' invoice matches and a layout can be edited without data.
            If mChkprintdata = "P" Then
                If myDS.Tables("View_arinvoice").Rows.Count = 0 Then
                    Cursor.Current = Cursors.Default
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    myConn.Close()
                    Exit Sub
                End If
            End If
            mySRC.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
            ' The layout is read from Rep_arinvoice.mrt under myReportPath and compiled with VB
            ' script before its variables are assigned by name.
            mySRC.Load(myReportName)
            mySRC.Compile()
            mySRC("Companyname") = myCompanyName
            mySRC("Companyaddr") = myCompanyAddr1 & " " & myCompanyAddr2
            mySRC("Companytel") = myCompanyTel
            mySRC("Companyfax") = myCompanyFax
            mySRC("Printname") = myUserName
            mySRC("Companyreg") = myCompanyReg
            mySRC("Companytax") = myCompanyTax
            mySRC("Artel") = TxtArtel.Text
            mySRC("Arfax") = TxtArfax.Text
            ' The grand total from TxtTotalall is passed through ThaiBaht and stored in the report
            ' as a text variable.
            mySRC("Thaibaht") = ThaiBaht(TxtTotalall.Value)

            ' RegData gives the report the filled DataSet, whose table is named View_arinvoice.
            mySRC.RegData(myDS)
            If mChkprintdata = "P" Then
                mySRC.Show()
            Else
                mySRC.Design()
            End If

            ' Logging runs only after Show or Design returns; the action code is "P" for printing
            ' and "S" for design, and each provider uses its own transaction type.
            Select Case myDatabasetype
                Case 0
                    myCmd = New OleDb.OleDbCommand
                    myTrAccess = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    If mChkprintdata = "P" Then
                        SaveLogAccess(Me.Text, Me.Name, TxtArcode.Text, "P", "", myConn, myCmd, myTrAccess)
                    Else
                        SaveLogAccess(Me.Text, Me.Name, TxtArcode.Text, "S", "", myConn, myCmd, myTrAccess)
                    End If
                    myTrAccess.Commit()
                Case 1
                    myCmd = New SqlClient.SqlCommand
                    myTrSQLServer = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    If mChkprintdata = "P" Then
                        SaveLogSQLServer(Me.Text, Me.Name, TxtArcode.Text, "P", "", myConn, myCmd, myTrSQLServer)
                    Else
                        SaveLogSQLServer(Me.Text, Me.Name, TxtArcode.Text, "S", "", myConn, myCmd, myTrSQLServer)
                    End If
                    myTrSQLServer.Commit()
                Case 2
                    myCmd = New MySqlCommand
                    myTrMySQL = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    If mChkprintdata = "P" Then
                        SaveLogMySQL(Me.Text, Me.Name, TxtArcode.Text, "P", "", myConn, myCmd, myTrMySQL)
                    Else
                        SaveLogMySQL(Me.Text, Me.Name, TxtArcode.Text, "S", "", myConn, myCmd, myTrMySQL)
                    End If
                    myTrMySQL.Commit()
            End Select
            myConn.Close()
        Catch ex As Exception
            ' Errors from the query, loading, compiling or logging are reported with the mErrorMsg
            ' prefix; the Finally block restores the cursor and closes the connection.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub
#End Region
#Region "Control textbox"
    Private Sub TxtArcode_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtArcode.Leave
        ' A blank code is skipped, so leaving an empty box does not trigger a lookup.
        If TxtArcode.Text.Length > 0 Then
            Call ShowArcard(TxtArcode.Text)
        End If
    End Sub
#End Region
#Region "Seek arcode"
    Private Sub BtnSeekArcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekArcode.Click
        Dim mySeekArcard As New Frm_seekarcard

        ' "ORG" places the dialog at myScreenX and myScreenY, "FHD" centres it, and any other
        ' value keeps the form's default position.
        If myFormSize = "ORG" Then
            mySeekArcard.Location = New Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            mySeekArcard.StartPosition = FormStartPosition.CenterScreen
        End If
        mySeekArcard.ShowDialog(Me)
        mySeekArcard.Dispose()
        ' The value is read from myFormParameterStrA after the dialog closes; a blank or
        ' whitespace-only value leaves the customer fields and focus unchanged.
        If Trim(myFormParameterStrA).Length > 0 Then
            Call ShowArcard(myFormParameterStrA)
            GridView.Focus()
        End If
    End Sub
#End Region
End Class
