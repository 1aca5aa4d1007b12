' Deletes, prints and designs reports for one account card keyed by the code in TxtApcode, and
' wires the grid's keyboard shortcuts and the code lookup that load that card. Each database
' action builds a connection object for the provider chosen by myDatabasetype (0 OLE DB, 1 SQL
' Server, 2 MySQL). It binds the code through ApcodeMarker and AddApcodeParameter, so one SQL
' string serves all three providers. The shared myConn, myCmd, myTr, mySqldr and myAdapter fields
' are overwritten on each call. Every delete, print or design run writes a log entry through the
' SaveLog routine that matches the provider.
Partial Public Class Frm_apcard
    Inherits System.Windows.Forms.Form

    '-------- Delete Data ---------
    Private Sub DeleteData()
        Dim mSql As String
        Dim mDataReader As OleDb.OleDbDataReader
        Dim mTrans As OleDb.OleDbTransaction
        Dim mDataReader1 As SqlClient.SqlDataReader
        Dim mTrans1 As SqlClient.SqlTransaction
        Dim mDataReader2 As MySql.Data.MySqlClient.MySqlDataReader
        Dim mTrans2 As MySql.Data.MySqlClient.MySqlTransaction
        ' Permission, a non-blank code and a Yes answer must all pass before any connection is
        ' opened, so a refused delete touches no database.
        If mCandelete = "N" Then
            Exit Sub
        End If

        If Trim(TxtApcode.Text).Length = 0 Then
            Dim mmsg As String = mWarningMsg1
            MessageBox.Show(mmsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If MessageBox.Show(mDeleteMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' A fresh connection and command of the matching provider type are assigned to the shared
        ' fields; other myDatabasetype values leave whatever objects the fields already hold.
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
        mSql = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' The existence check, the delete, the log entry and DeleteitemFHD all run in this one
            ' ReadCommitted transaction, so the commit on success or the rollback in the catch
            ' applies to all of them together.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            mSql = "Select * From  Apcard Where Apcode=" & ApcodeMarker()
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
            End With
            ' The @Apcode parameter added here stays on myCmd for the delete below;
            ' Parameters.Clear runs only after ExecuteNonQuery, so the delete reuses this same
            ' bound value.
            AddApcodeParameter(myCmd)
            mySqldr = myCmd.ExecuteReader()
            ' Read is called before HasRows, but the test depends only on HasRows, so a code with
            ' no matching Apcard row stops here with the not-found message.
            mySqldr.Read()
            If mySqldr.HasRows = False Then
                Dim mmsg As String = mNotFoundMsg
                MessageBox.Show(mmsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            ' The reader must be closed before the same connection can run the delete command.
            mySqldr.Close()

            mSql = "Delete From Apcard "
            mSql = mSql & "Where Apcode=" & ApcodeMarker()
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
                .Parameters.Clear()
            End With

            ' The log call receives the same connection, command and transaction as the delete, so
            ' the log row is committed or rolled back with it.
            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Text, Name, TxtApcode.Text, "D", "", CType(myConn, OleDb.OleDbConnection), CType(myCmd, OleDb.OleDbCommand), CType(myTr, OleDb.OleDbTransaction))
                Case 1
                    SaveLogSQLServer(Text, Name, TxtApcode.Text, "D", "", CType(myConn, SqlClient.SqlConnection), CType(myCmd, SqlClient.SqlCommand), CType(myTr, SqlClient.SqlTransaction))
                Case 2
                    SaveLogMySQL(Text, Name, TxtApcode.Text, "D", "", CType(myConn, MySql.Data.MySqlClient.MySqlConnection), CType(myCmd, MySql.Data.MySqlClient.MySqlCommand), CType(myTr, MySql.Data.MySqlClient.MySqlTransaction))
            End Select
            ' DeleteitemFHD runs before Commit while the transaction is still open.
            DeleteitemFHD()
            myTr.Commit()
            myConn.Close()

            ' The form is cleared only after a successful commit; on an error the entered code and
            ' fields stay on screen.
            ClearText()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Rollback errors are swallowed so that the error message already shown is the only
            ' one the user sees.
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' The Finally block resets mChkrundoc and closes the connection on every path,
            ' including the early not-found exit.
            mChkrundoc = "N"
            myConn.Close()
        End Try
    End Sub

    Private Function ApcodeMarker() As String
        If myDatabasetype = 0 Then
            Return "?"
        End If
        Return "@Apcode"
    End Function

    Private Sub AddApcodeParameter(ByVal mCommand As Object)
        Dim mParameter As Object = mCommand.CreateParameter()
        mParameter.ParameterName = "@Apcode"
        mParameter.Value = TxtApcode.Text
        mCommand.Parameters.Add(mParameter)
    End Sub

    '-------- Print Data ---------
    Private Sub ToolStripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        PrintData("P")
    End Sub

    '-------- Design ---------
    Private Sub ToolStripDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        PrintData("D")
    End Sub

    '====================== Print Data ========================
    Private Sub PrintData(ByVal mChkprintdata As String)
        Dim mDs As DataSet

        ' "P" shows the report and is gated by mCanprint; any other value opens the designer and
        ' is gated by mCandesign.
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then Exit Sub
        Else
            If mCandesign = "N" Then Exit Sub
        End If

        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        Dim mReport As New Stimulsoft.Report.StiReport
        Dim mReportPath As String
        Dim mCondition As String

        ' The report layout file is always Rep_apcard.mrt under the configured report folder.
        mReportPath = myReportPath & "\Rep_apcard.mrt"
        mCondition = ""

        Try
            Cursor.Current = Cursors.WaitCursor

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' The first character of ComboShow picks the filter. For example, "2..." selects rows
            ' with Status 'X' and a non-zero Totalcredit, "1" selects all Status 'X' rows, and "3"
            ' selects Status 'C' rows.
            If Mid(ComboShow.Text, 1, 1) = "1" Then
                mCondition = "Select * From View_apcard Where Apcode=" & ApcodeMarker() & " And  Status = 'X' "
            End If
            If Mid(ComboShow.Text, 1, 1) = "2" Then
                mCondition = "Select * From View_apcard Where Apcode=" & ApcodeMarker() & " And Totalcredit <> 0 And Status = 'X' "
            End If
            If Mid(ComboShow.Text, 1, 1) = "3" Then
                mCondition = "Select * From View_apcard Where Apcode=" & ApcodeMarker() & " And  Status = 'C' "
            End If

            ' Only the account code is a bound parameter; the date range is inserted into the SQL
            ' text as whatever SeekDate returns for the two date pickers.
            mCondition = mCondition & " And Dateline Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
            mCondition = mCondition & " Order by Dateline,Times,Refdoc"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mCondition, CType(myConn, OleDb.OleDbConnection))
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mCondition, CType(myConn, SqlClient.SqlConnection))
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mCondition, CType(myConn, MySql.Data.MySqlClient.MySqlConnection))
            End Select
            ' SelectCommand is typed per provider, and the late-bound AddApcodeParameter handles
            ' whichever one was created.
            AddApcodeParameter(myAdapter.SelectCommand)

            mDs = New DataSet
            myAdapter.Fill(mDs, "View_apcard")

            ' The empty-result check applies only to printing; the designer still opens with an
            ' empty dataset so the layout can be edited.
            If mChkprintdata = "P" Then
                If mDs.Tables("View_apcard").Rows.Count = 0 Then
                    Cursor.Current = Cursors.Default
                    Dim mmsg As String = mNotFoundMsg
                    MessageBox.Show(mmsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    myConn.Close()
                    Exit Sub
                End If
            End If

            mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
            mReport.Load(mReportPath)
            ' The layout must be compiled before the named report variables below can be assigned
            ' through the indexer.
            mReport.Compile()

            mReport("Companyname") = CType(myCompanyName, String)
            mReport("Companyaddr") = CType(myCompanyAddr1 & " " & myCompanyAddr2, String)
            mReport("Companytel") = CType(myCompanyTel, String)
            mReport("Companyfax") = CType(myCompanyFax, String)
            mReport("Printname") = CType(myUserName, String)
            mReport("Companyreg") = CType(myCompanyReg, String)
            mReport("Companytax") = CType(myCompanyTax, String)
            ' Aside from the data set, these variables come from form fields and global company
            ' and user settings, not from the query.
            mReport("Totalcreditmoney") = TxtTotalcredit.Value
            mReport("Aptel") = TxtAptel.Text
            mReport("Apfax") = TxtApfax.Text
            mReport.RegData(mDs)
            If mChkprintdata = "P" Then
                mReport.Show()
            Else
                mReport.Design()
            End If
            ' Logging happens after Show or Design returns. It uses its own short transaction on
            ' the still-open connection and records "P" for a print or "S" for a design session.
            Select Case myDatabasetype
                Case 0
                    myCmd = New OleDb.OleDbCommand
                    Dim myTr1 As OleDb.OleDbTransaction
                    myTr1 = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    If mChkprintdata = "P" Then
                        SaveLogAccess(Text, Name, TxtApcode.Text, "P", "", CType(myConn, OleDb.OleDbConnection), CType(myCmd, OleDb.OleDbCommand), myTr1)
                    Else
                        SaveLogAccess(Text, Name, TxtApcode.Text, "S", "", CType(myConn, OleDb.OleDbConnection), CType(myCmd, OleDb.OleDbCommand), myTr1)
                    End If
                    myTr1.Commit()
                Case 1
                    myCmd = New SqlClient.SqlCommand
                    Dim myTr1 As SqlClient.SqlTransaction
                    myTr1 = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    If mChkprintdata = "P" Then
                        SaveLogSQLServer(Text, Name, TxtApcode.Text, "P", "", CType(myConn, SqlClient.SqlConnection), CType(myCmd, SqlClient.SqlCommand), myTr1)
                    Else
                        SaveLogSQLServer(Text, Name, TxtApcode.Text, "S", "", CType(myConn, SqlClient.SqlConnection), CType(myCmd, SqlClient.SqlCommand), myTr1)
                    End If
                    myTr1.Commit()
                Case 2
                    myCmd = New MySql.Data.MySqlClient.MySqlCommand
                    Dim myTr1 As MySql.Data.MySqlClient.MySqlTransaction
                    myTr1 = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    If mChkprintdata = "P" Then
                        SaveLogMySQL(Text, Name, TxtApcode.Text, "P", "", CType(myConn, MySql.Data.MySqlClient.MySqlConnection), CType(myCmd, MySql.Data.MySqlClient.MySqlCommand), myTr1)
                    Else
                        SaveLogMySQL(Text, Name, TxtApcode.Text, "S", "", CType(myConn, MySql.Data.MySqlClient.MySqlConnection), CType(myCmd, MySql.Data.MySqlClient.MySqlCommand), myTr1)
                    End If
                    myTr1.Commit()
            End Select
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' The cursor is restored and the connection is closed on every exit, including after
            ' an error.
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

    Private Sub GridView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView.KeyDown
        ' Each F-key check is a separate If, not ElseIf, but only one KeyCode matches per
        ' keystroke, so at most one of these actions runs.
        If e.KeyCode = Keys.F2 Then SaveData()
        If e.KeyCode = Keys.F3 Then DeleteData()
        If e.KeyCode = Keys.F4 Then ClearText()
        If e.KeyCode = Keys.F5 Then PrintData("P")
        If e.KeyCode = Keys.F6 Then PrintData("D")
        If e.KeyCode = Keys.F9 Then Me.Close()
        If e.KeyCode = Keys.F12 Then Text = SwitchMode(Text)
        ' Ctrl+L opens the language form unless myVersion is "SS". The form's Name is handed over
        ' through the global myFormParameterStrA.
        If e.Control = True And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Name
                Dim frm As New Frm_language
                ' "ORG" places the dialog at the stored screen coordinates; "FHD" centres it on
                ' screen.
                If myFormSize = "ORG" Then
                    frm.Location = New Point(myScreenX, myScreenY)
                End If
                If myFormSize = "FHD" Then
                    frm.StartPosition = FormStartPosition.CenterScreen
                End If
                frm.ShowDialog()
                frm.Dispose()
            End If
        End If
    End Sub

    Private Sub BtnSeekApcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekApcode.Click
        Dim mform As New Frm_seekapcard
        If myFormSize = "ORG" Then
            mform.Location = New Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            mform.StartPosition = FormStartPosition.CenterScreen
        End If
        mform.ShowDialog(Me)
        mform.Dispose()
        ' The lookup dialog returns its choice through globals: StrA holds the picked code, and a
        ' blank value means nothing was chosen. StrB holds the show mode "1" to "3", which maps to
        ' combo index 0 to 2.
        If Trim(myFormParameterStrA).Length > 0 Then
            mShowall = myFormParameterStrB
            If myFormParameterStrB = "1" Then ComboShow.SelectedIndex = 0
            If myFormParameterStrB = "2" Then ComboShow.SelectedIndex = 1
            If myFormParameterStrB = "3" Then ComboShow.SelectedIndex = 2
            ShowApcard(myFormParameterStrA)
            GridView.Focus()
        End If
    End Sub

    '============================== Header ==============================
    Private Sub TxtApcode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtApcode.Leave
        ' A blank code is ignored, so leaving an empty box does not trigger a lookup.
        If Trim(TxtApcode.Text).Length > 0 Then
            ShowApcard(TxtApcode.Text)
        End If
    End Sub

End Class
