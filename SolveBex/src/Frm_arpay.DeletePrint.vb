' Deletes a document and prints or designs its report, both keyed on the number in TxtDocno,
' against whichever of three providers myDatabasetype picks (0 OleDb, 1 SqlClient, 2 MySQL).
' DeleteData confirms with the user and checks that the Arpayhead row exists. It then, in one
' ReadCommitted transaction, calls RecalcCard, deletes the Arpayhead and Arpaydetail rows by Docno
' and the Cashhead and Cashdetail rows by Refdoc, logs a "D" entry, calls DeleteitemFHD and
' commits. PrintData fills a Stimulsoft report from View_arpay, shows it or opens its designer,
' then logs the action in a short transaction of its own. Both methods reuse the form-level myConn
' and myCmd, replacing them on each call.
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Partial Public Class Frm_arpay
    Inherits System.Windows.Forms.Form

    Private Sub DeleteData()
        ' A permission flag of "N" ends the delete silently, before any message or connection.
        If mCandelete = "N" Then Exit Sub
        Dim mSql As String
        ' Trim makes a number of only spaces count as empty.
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' Answering No returns before any connection is opened, so nothing is changed.
        If MessageBox.Show(mDeleteMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        ' Any value other than 0 to 2 leaves myConn and myCmd as they were from an earlier call.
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
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' The existence check runs before the transaction starts, so an unknown number stops
            ' the delete with nothing changed.
            mSql = "Select * From  Arpayhead " & _
                        "Where Docno=@Docno "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                mySqldr = .ExecuteReader
                .Parameters.Clear()
            End With
            mySqldr.Read()
            ' HasRows reports whether the result has any row at all, whatever Read returned.
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            ' The reader must be closed before the same connection can run the commands that
            ' follow.
            mySqldr.Close()

            ' Every step up to the Commit shares myTr, so the deletions and the log row are all
            ' kept or all rolled back together. RecalcCard runs first, while the header and detail
            ' rows still exist.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            RecalcCard(myTr)

            ' Header and detail rows are matched on Docno.
            mSql = "Delete From Arpayhead "
            mSql &= "Where Docno=@Docno"


            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .ExecuteNonQuery()
                .Parameters.Clear()
            End With

            mSql = "Delete From Arpaydetail "
            mSql &= "Where Docno=@Docno"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .ExecuteNonQuery()
                .Parameters.Clear()
            End With


            ' The cash tables are matched on Refdoc, so this removes every cash row that refers to
            ' this document number.
            mSql = "Delete From Cashhead "
            mSql &= "Where Refdoc=@Docno"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .ExecuteNonQuery()
                .Parameters.Clear()
            End With

            mSql = "Delete From Cashdetail "
            mSql &= "Where Refdoc=@Docno"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .ExecuteNonQuery()
                .Parameters.Clear()
            End With

            ' The log helper receives the same connection, command and transaction, so the "D"
            ' entry commits or rolls back along with the deletions.
            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "D", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "D", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "D", "", myConn, myCmd, myTr)
            End Select

            DeleteitemFHD()
            myTr.Commit()
            myConn.Close()
            ' RemoveFromAccount runs after the commit and close. If it fails, the Catch shows the
            ' error, but the deletions stay committed, and the Rollback there throws and is
            ' swallowed.
            RemoveFromAccount()
            ClearText()
            ' Reset to "N" once the form has been cleared.
            mChkrundoc = "N"
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' The empty Catch absorbs errors when myTr was never begun in this call, or was
            ' already committed.
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' Runs on every exit from inside the Try, including the not-found return. The three
            ' early exits above come before the Try, so they skip this block.
            Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' "P" means print; any other value means design.
    ''' </summary>
    Private Sub ToolStripPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        PrintData("P")
    End Sub
    Private Sub ToolStripDesign_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        PrintData("D")
    End Sub
    ''' <summary>
    ''' Permission is checked by mode: "P" needs print rights, and every other value needs design
    ''' rights.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then Exit Sub
        Else
            If mCandesign = "N" Then Exit Sub
        End If

        ' Only the connection is created here; the adapter and log command are built for each
        ' provider further down.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select

        Dim MyReport As New Stimulsoft.Report.StiReport
        Dim mRptfile, mSql As String
        Dim myData As DataSet
        ' There is one transaction variable per provider; only the one matching myDatabasetype is
        ' ever assigned.
        Dim mTrAccess As OleDb.OleDbTransaction
        Dim mTrSQLServer As SqlClient.SqlTransaction
        Dim mTrMySQL As MySqlTransaction

        ' A missing template makes Load throw, which the Catch reports as an error.
        mRptfile = myReportPath & "\Rep_arpay.mrt"
        mSql = ""
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mSql = "Select * From View_arpay Where Docno=@Docno  "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mSql, myConn)
            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", TxtDocno.Text)

            myData = New DataSet
            myAdapter.Fill(myData, "View_arpay")

            ' An empty result blocks only printing. Design mode still opens the designer with no
            ' rows, so the template can be edited without a saved document.
            If mChkprintdata = "P" Then
                If myData.Tables("View_arpay").Rows.Count = 0 Then
                    Cursor.Current = Cursors.Default
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    myConn.Close()
                    Exit Sub
                End If
            End If
            ' The script language is set before Load and Compile. Variables are assigned after
            ' Compile, so they go to the compiled report.
            MyReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
            MyReport.Load(mRptfile)
            MyReport.Compile()
            MyReport("Companyname") = myCompanyName
            MyReport("Companysname") = myCompanySName
            ' The two address lines are joined with a single space.
            MyReport("Companyaddr") = myCompanyAddr1 & " " & myCompanyAddr2
            MyReport("Companytel") = myCompanyTel
            MyReport("Companyfax") = myCompanyFax
            MyReport("Companymail") = myCompanyMail
            MyReport("Companyreg") = myCompanyReg
            MyReport("Companytax") = myCompanyTax
            MyReport("Companyweb") = myCompanyWeb

            MyReport("Printname") = myUserName
            MyReport("Artaxid") = TxtTaxid.Text
            MyReport("Arbranchcode") = TxtBranchcode.Text
            ' The amount in words is produced only when the language is TH. Otherwise the variable
            ' is set to an empty string, so it always gets a value.
            If myLanguage = "TH" Then
                MyReport("Thaibaht") = ThaiBaht(TxtTotalreceivemoney.Value)
            Else
                MyReport("Thaibaht") = ""
            End If

            ' The dataset is registered with its single table named View_arpay.
            MyReport.RegData(myData)
            If mChkprintdata = "P" Then
                MyReport.Show()
            Else
                MyReport.Design()
            End If

            'lssavelog
            Select Case myDatabasetype
                ' Logging happens only after Show or Design returns. "P" is logged for print and
                ' "S" for design, each in its own transaction on the still-open connection.
                Case 0
                    myCmd = New OleDb.OleDbCommand
                    mTrAccess = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    If mChkprintdata = "P" Then
                        SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "P", "", myConn, myCmd, mTrAccess)
                    Else
                        SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "S", "", myConn, myCmd, mTrAccess)
                    End If
                    mTrAccess.Commit()
                Case 1
                    myCmd = New SqlClient.SqlCommand
                    mTrSQLServer = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    If mChkprintdata = "P" Then
                        SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "P", "", myConn, myCmd, mTrSQLServer)
                    Else
                        SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "S", "", myConn, myCmd, mTrSQLServer)
                    End If
                    mTrSQLServer.Commit()
                Case 2
                    myCmd = New MySqlCommand
                    mTrMySQL = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    If mChkprintdata = "P" Then
                        SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "P", "", myConn, myCmd, mTrMySQL)
                    Else
                        SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "S", "", myConn, myCmd, mTrMySQL)
                    End If
                    mTrMySQL.Commit()
            End Select
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            ' This always restores the cursor and closes the connection, including after the
            ' not-found return.
            myConn.Close()
        End Try
    End Sub

    Private Sub TxtApcode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtArcode.Leave
        ' Leaving the field blank skips the lookup.
        If TxtArcode.Text.Length > 0 Then
            Call ShowArcode(TxtArcode.Text)
        End If
    End Sub
    Private Sub BtnSeekArcode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSeekArcode.Click
        Dim frm As New Frm_seekarcard
        ' "ORG" places the dialog at the stored screen point and "FHD" centres it; any other value
        ' keeps the dialog's own default position.
        If myFormSize = "ORG" Then
            frm.Location = New Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            frm.StartPosition = FormStartPosition.CenterScreen
        End If
        ' The dialog is modal. Its choice comes back through the shared myFormParameterStrA, not a
        ' return value.
        frm.ShowDialog(Me)
        frm.Dispose()
        ' A blank or whitespace-only value means no code was picked, so no lookup runs.
        If Trim(myFormParameterStrA).Length > 0 Then
            Call ShowArcode(myFormParameterStrA)
        End If
    End Sub
End Class
