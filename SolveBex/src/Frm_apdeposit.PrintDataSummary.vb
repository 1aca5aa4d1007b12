' Shows or opens in the designer the report for one deposit document, fills supplier fields from a
' lookup, and keeps the deposit total in step with the grid. PrintData reads the header and detail
' rows for the number in TxtDocno into a DataSet, passes it and company and user values to a
' report template, then writes a log entry inside a transaction. Function keys pressed on the grid
' route to save, delete, clear, print, design, close, mode switch and a language dialog. The
' supplier lookup dialog returns its choice through the shared myFormParameterStrA, which
' ShowApcode uses to query the Apcode and Apphone tables. Database work uses the shared myConn,
' myCmd, myAdapter and mySqldr fields, rebuilt on each call for the provider chosen by
' myDatabasetype: 0 OleDb, 1 SQL Server, 2 MySQL.
Partial Class Frm_apdeposit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' mChkprintdata "P" shows the report; any other value opens the designer and is logged as "S".
    ''' Each mode is gated by its own permission flag, where "N" means denied and returns before any
    ''' database work.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        '-------------------------------------------------------
        '         Print Data to Stimulsoft Program
        '-------------------------------------------------------
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then
                Exit Sub
            End If
        Else
            If mCandesign = "N" Then
                Exit Sub
            End If
        End If

        ' A myDatabasetype outside 0 to 2 leaves myConn and myAdapter holding whatever objects
        ' they held before.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1

                myConn = New SqlClient.SqlConnection
            Case 2

                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        Dim Myds As New DataSet
        Dim rp As New Stimulsoft.Report.StiReport

        Dim RptFileName As String
        Dim RptProgram As String

        Dim myTrans As OleDb.OleDbTransaction
        Dim mySQLTrans As SqlClient.SqlTransaction
        Dim myMysqlTrans As MySql.Data.MySqlClient.MySqlTransaction

        ' The template is loaded only after both queries run, so a missing file shows up as an
        ' error in the Catch once the data has been read.
        RptFileName = myReportPath & "\Rep_apdeposit.mrt"
        RptProgram = ""

        Try
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Both queries filter on the same document number; the names given to Fill become the
            ' DataSet table names that RegData exposes to the template.
            RptProgram = "Select * From Apdeposithead Where Docno=@Docno"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(RptProgram, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(RptProgram, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(RptProgram, myConn)
            End Select
            ' The document number is passed as a parameter value rather than spliced into the SQL
            ' text.
            myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", TxtDocno.Text)
            myAdapter.Fill(Myds, "Apdeposithead")

            RptProgram = "Select * From Apdepositdetail Where Docno=@Docno"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(RptProgram, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(RptProgram, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(RptProgram, myConn)
            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", TxtDocno.Text)
            myAdapter.Fill(Myds, "Apdepositdetail")
            ' Only print mode requires detail rows; design mode opens the template even when
            ' nothing matches, so a layout can be edited without a saved document.
            If mChkprintdata = "P" Then
                If Myds.Tables("Apdepositdetail").Rows.Count = 0 Then
                    Cursor.Current = System.Windows.Forms.Cursors.Default
                    MessageBox.Show(mNotFoundMsg, "Message", _
                           MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                    ' Finally closes the connection again on this path, and Close on an already
                    ' closed connection does nothing.
                    myConn.Close()

                    Exit Sub
                End If
            End If
            ' The script language is set before Load and Compile; the values below are then
            ' assigned on the compiled report.
            rp.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB

            rp.Load(RptFileName)

            rp.Compile()

            '----------------------------------------
            '     Add some value to report display
            '----------------------------------------
            rp.Item("Companyname") = myCompanyName
            rp.Item("Companyaddr") = myCompanyAddr1 & " " & myCompanyAddr2
            rp.Item("Companytel") = myCompanyTel
            rp.Item("Printname") = myUserName
            ' The amount comes from TxtTotaldeposit, as last set by UpdateSummary, not from the
            ' detail rows just read.
            rp.Item("Thaibath") = ThaiBaht(TxtTotaldeposit.Value)

            rp.RegData(Myds)     '--  RegData must place after DataBase connection

            ' The report is shown or designed before the log entry is written on the same open
            ' connection.
            If mChkprintdata = "P" Then
                rp.Show()
            Else
                rp.Design()
            End If

            '----------------------------------------
            '    Save Log
            '----------------------------------------
            Select Case myDatabasetype
                ' Each provider branch follows the same steps: start a ReadCommitted transaction
                ' on myConn, pass the typed connection, a fresh command and the transaction to its
                ' SaveLog routine with action "P" for print or "S" for design, then commit. An
                ' exception from SaveLog skips Commit and is reported by the Catch.
                Case 0
                    '---------------------------------------------------------------------------
                    '    BeginTrans
                    '     - Not use Grid Update
                    '---------------------------------------------------------------------------
                    myCmd = New OleDb.OleDbCommand
                    myTrans = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    If mChkprintdata = "P" Then
                        Call SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "P", "", CType(myConn, OleDb.OleDbConnection), CType(myCmd, OleDb.OleDbCommand), myTrans)
                    Else
                        Call SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "S", "", CType(myConn, OleDb.OleDbConnection), CType(myCmd, OleDb.OleDbCommand), myTrans)
                    End If
                    myTrans.Commit()
                Case 1
                    '---------------------------------------------------------------------------
                    '    BeginTrans
                    '     - Not use Grid Update
                    '---------------------------------------------------------------------------
                    myCmd = New SqlClient.SqlCommand
                    mySQLTrans = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    If mChkprintdata = "P" Then
                        Call SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "P", "", CType(myConn, SqlClient.SqlConnection), CType(myCmd, SqlClient.SqlCommand), mySQLTrans)
                    Else
                        Call SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "S", "", CType(myConn, SqlClient.SqlConnection), CType(myCmd, SqlClient.SqlCommand), mySQLTrans)
                    End If
                    mySQLTrans.Commit()
                Case 2
                    '---------------------------------------------------------------------------
                    '    BeginTrans
                    '     - Not use Grid Update
                    '---------------------------------------------------------------------------
                    myCmd = New MySql.Data.MySqlClient.MySqlCommand
                    myMysqlTrans = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    If mChkprintdata = "P" Then
                        Call SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "P", "", CType(myConn, MySql.Data.MySqlClient.MySqlConnection), CType(myCmd, MySql.Data.MySqlClient.MySqlCommand), myMysqlTrans)
                    Else
                        Call SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "S", "", CType(myConn, MySql.Data.MySqlClient.MySqlConnection), CType(myCmd, MySql.Data.MySqlClient.MySqlCommand), myMysqlTrans)
                    End If
                    myMysqlTrans.Commit()
            End Select
            myConn.Close()
            '----------------------------------------------------------------
            '     open = show report   design=edit report
            '----------------------------------------------------------------
        Catch ex As Exception
            ' Errors from any step, including a missing template or a failed log write, are shown
            ' with the mErrorMsg prefix and not rethrown.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", _
           MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' Finally runs on every path, including the early Exit Sub when no detail rows are
            ' found, so the wait cursor is always reset.
            Cursor.Current = System.Windows.Forms.Cursors.Default
            myConn.Close()
        End Try

    End Sub


    ''' <summary>
    ''' F2 save, F3 delete, F4 clear, F5 print, F6 design, F9 close, F12 switch mode. Each key is
    ''' tested separately, but any KeyCode matches at most one of these branches.
    ''' </summary>
    Private Sub GridView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView.KeyDown
        If e.KeyCode = Keys.F2 Then
            Call SaveData()
        End If
        If e.KeyCode = Keys.F3 Then
            Call DeleteData()
        End If
        If e.KeyCode = Keys.F4 Then
            Call ClearText()
        End If
        If e.KeyCode = Keys.F5 Then
            Call PrintData("P")
        End If
        If e.KeyCode = Keys.F6 Then
            Call PrintData("D")
        End If
        If e.KeyCode = Keys.F9 Then
            Me.Close()
        End If
        If e.KeyCode = Keys.F12 Then
            Me.Text = SwitchMode(Me.Text)
        End If

        ' Ctrl+L is tested apart from the function keys because it combines a modifier with a
        ' letter.
        If (e.Control = True And e.KeyCode = Keys.L) Then
            '-----------------------------------------------------------------
            'Change  language
            '-----------------------------------------------------------------
            If myVersion = "SS" Then
                '--not apply this version
            Else
                ' The form name reaches Frm_language through myFormParameterStrA, the same shared
                ' field the supplier lookup uses to return its choice.
                myFormParameterStrA = Me.Name
                Dim obj As New Frm_language
                obj.Location = New Point(myScreenX, myScreenY)
                obj.ShowDialog()
                obj.Dispose()
            End If
        End If
    End Sub

    Private Sub BtnSeekApcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekApcode.Click
        Dim obj As New Frm_seekapcode
        ' "ORG" places the dialog at myScreenX, myScreenY and "FHD" centres it; any other value
        ' keeps the dialog's own start position.
        If myFormSize = "ORG" Then
            obj.Location = New Point(myScreenX, myScreenY)               'Set form to top-left
        End If
        If myFormSize = "FHD" Then
            obj.StartPosition = FormStartPosition.CenterScreen
        End If
        obj.ShowDialog(Me)
        obj.Dispose()
        ' The selection is read from myFormParameterStrA after the dialog closes; a blank or
        ' whitespace-only value skips the lookup, and the untrimmed value is passed on.
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowApcode(myFormParameterStrA)
        End If

    End Sub
    Private Sub ShowApcode(ByVal SeekCode As String)
        ' An empty code returns before opening a connection, leaving all fields as they were.
        If SeekCode.Length = 0 Then
            Exit Sub
        End If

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

        Dim Sql, Apphoneno, Apfaxno As String
        Dim i, j As Integer

        Sql = ""

        Apphoneno = ""
        Apfaxno = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            Sql = "Select * From Apcode Where Apcode=@Apcode"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Sql
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Apcode", SeekCode)
                mySqldr = .ExecuteReader
            End With

            ' Only the first matching row is read. With no match the supplier fields keep their
            ' previous values and focus does not move.
            mySqldr.Read()    'read header data
            If mySqldr.HasRows = True Then

                ' Values go straight into Text, so a DBNull column raises a cast error that the
                ' Catch below reports, leaving the remaining fields unset.
                TxtApcode.Text = mySqldr.Item("Apcode")
                TxtAptitle.Text = mySqldr.Item("Aptitle")
                TxtApname.Text = mySqldr.Item("Apname")
                TxtApaddr1.Text = mySqldr.Item("Apaddr1")
                TxtApaddr2.Text = mySqldr.Item("Apaddr2")
                TxtApemail.Text = mySqldr.Item("Apemail")

                ' The reader must be closed before myCmd runs another query on the same
                ' connection.
                mySqldr.Close()

                'read phone and fax numbers
                TxtAptel.Text = ""
                TxtApfax.Text = ""
                Sql = "Select * From Apphone Where Apcode=@Apcode"
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = Sql
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Apcode", SeekCode)
                    mySqldr = .ExecuteReader
                End With

                Apphoneno = ""
                Apfaxno = ""
                ' At most two phones and two faxes are kept, since i < 3 and j < 3 pass only for
                ' counts 1 and 2. Example: rows phone 111 ext 22, phone 333, phone 555, fax 777
                ' give Apphoneno ",111-22,333" and Apfaxno ",777".
                i = 0   'number of phone
                j = 0   'number of fax
                While mySqldr.Read()
                    If mySqldr.Item("Apphonetype") <> "4" Then    'Phone
                        i = i + 1
                        If i < 3 Then
                            ' Every number is prefixed with a comma, including the first, and the
                            ' extension is appended after a hyphen only when it is non-empty.
                            Apphoneno = Apphoneno & "," + mySqldr.Item("Apphoneno")
                            If mySqldr.Item("Apphoneext").Length <> 0 Then
                                Apphoneno = Apphoneno & "-" & mySqldr.Item("Apphoneext")
                            End If
                        End If
                    End If
                    If mySqldr.Item("Apphonetype") = "4" Then    'Fax
                        j = j + 1
                        If j < 3 Then
                            Apfaxno = Apfaxno & "," + mySqldr.Item("Apphoneno")
                            If mySqldr.Item("Apphoneext").Length <> 0 Then
                                Apfaxno = Apfaxno & "-" & mySqldr.Item("Apphoneext")
                            End If
                        End If
                    End If
                End While
                mySqldr.Close()
                If Apphoneno.Length > 0 Then
                    ' Mid from position 2 drops the leading comma, so ",111-22,333" becomes
                    ' "111-22,333"; a length past the end of the string is accepted.
                    TxtAptel.Text = Mid(Apphoneno, 2, Apphoneno.Length)
                End If

                If Apfaxno.Length > 0 Then
                    TxtApfax.Text = Mid(Apfaxno, 2, Apfaxno.Length)
                    ' This close runs only when faxes were found; the close after the If covers
                    ' every other path.
                    myConn.Close()

                End If
                TxtAptitle.Focus()
            End If
            ' When the supplier was found the second reader is already closed here; when it was
            ' not, this closes the first reader.
            mySqldr.Close()
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", _
            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' The reader is not closed on this path, only the connection.
            myConn.Close()
        End Try
    End Sub

    Private Sub GridView_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridView.CellValueChanged
        '-------------------------------------------------------------------------------------
        'Handles Calculation when Data in Grid Changed
        '-------------------------------------------------------------------------------------
        If mChkLoop = True Then
            ' The test is on the column's Name, so only the grid column named Deposit triggers the
            ' recalculation.
            If e.Column.Name = "Deposit" Then
                Call UpdateSummary()
            End If
        End If
    End Sub

    Private Sub UpdateSummary()
        ' The grid's total summaries are refreshed first, so the SummaryValue read next includes
        ' the latest cell edit.
        GridView.UpdateTotalSummary()
        TxtTotaldeposit.Value = CDec(Deposit.SummaryItem.SummaryValue)
    End Sub


End Class
