' Deletes the document whose number is in TxtDocno, and previews or designs its Stimulsoft report.
' The delete removes rows from Appayhead and Appaydetail, plus the Cashhead and Cashdetail rows
' whose Refdoc holds that number. Both paths pick an OleDb, SQL Server or MySQL provider from
' myDatabasetype, bind the number as a parameter, and log through the matching SaveLog routine on
' the same connection and transaction. They share the form's myConn and myCmd, so each routine
' builds new objects first and closes the connection in Finally. The supplier code lookup calls
' ShowApcode with either the typed code or the value a seek dialog leaves in myFormParameterStrA.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports Stimulsoft.Report
Partial Public Class Frm_appay
    Inherits System.Windows.Forms.Form
#Region "Variable"
#End Region
#Region "Delete Data"
    Private Sub DeleteData()
        ' When delete permission is "N" the routine quits without any message.
        If mCandelete = "N" Then
            Exit Sub
        End If
        ' Trim makes a number of only spaces count as empty, so nothing reaches the database.
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' Only an explicit No cancels; Yes carries on to the delete.
        If MessageBox.Show(mDeleteMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Return
        ' New provider objects on every call keep a previous command's parameters, transaction or
        ' closed connection from being reused.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Dim mySql As String = ""
        ' OleDb binds parameters by position through "?", while SqlClient and MySQL use the named
        ' "@Docno". The same AddWithValue name therefore works for all three.
        Dim myDocParam As String = If(myDatabasetype = 0, "?", "@Docno")
        Try
            With myConn
                ' The connection is closed if still open, because ConnectionString can only be
                ' changed on a closed connection.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mySql = "Select * From  Appayhead Where Docno=" & myDocParam & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                mySqldr = .ExecuteReader
            End With
            ' Read then HasRows acts as an existence check before any transaction starts. On the
            ' not-found path Finally still runs, so the title is reset and the connection closed
            ' again.
            mySqldr.Read()
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            Else
                mySqldr.Close()
            End If
            ' The reader is closed first because a command cannot run on the connection while a
            ' reader is open on it.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            ' RecalcCard receives the transaction before any row is deleted, so it runs while the
            ' document's rows still exist.
            RecalcCard(myTr)
            mySql = "Delete From Appayhead "
            mySql = mySql & "Where Docno=" & myDocParam
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .ExecuteNonQuery()
            End With
            mySql = "Delete From Appaydetail "
            mySql = mySql & "Where Docno=" & myDocParam
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .ExecuteNonQuery()
            End With
            ' Cash rows are matched on Refdoc, not Docno, so every cash record referring to this
            ' document number is removed with it.
            mySql = "Delete From Cashhead "
            mySql = mySql & "Where Refdoc=" & myDocParam
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .ExecuteNonQuery()
            End With
            mySql = "Delete From Cashdetail "
            mySql = mySql & "Where Refdoc=" & myDocParam
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .ExecuteNonQuery()
                .Parameters.Clear()
            End With
            ' The "D" log entry is written inside the same transaction, so it commits or rolls
            ' back together with the deletes.
            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "D", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "D", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "D", "", myConn, myCmd, myTr)
            End Select
            DeleteitemFHD()
            ' Only work done before Commit is covered by the transaction. RemoveFromAccount and
            ' ClearText run after the commit and close, outside it.
            myTr.Commit()
            myConn.Close()
            RemoveFromAccount()
            ClearText()
            mChkrundoc = "N"
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Rollback has its own Try because myTr may not exist yet or may already be finished.
            ' Swallowing that error keeps the original message as the one the user sees.
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' Every exit path, including not-found and errors, returns the form title to Add mode.
            Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try
    End Sub
#End Region
#Region "Print Data"
    Private Sub ToolStripPrint_Click(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        PrintData("P")
    End Sub

    Private Sub ToolStripDesign_Click(ByVal sender As System.Object, _
                                        ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        PrintData("D")
    End Sub
    ''' <summary>
    ''' "P" previews the report and is gated by print permission. Any other value opens the designer
    ''' and is gated by design permission.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then Exit Sub
        Else
            If mCandesign = "N" Then Exit Sub
        End If
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select
        Dim mReport As New Stimulsoft.Report.StiReport
        Dim mReportfile As String = myReportPath & "\Rep_appay.mrt"
        Dim mySql As String = ""
        Dim myDocParam As String = If(myDatabasetype = 0, "?", "@Docno")
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mySql = "Select * From View_appay Where Docno=" & myDocParam & "  "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mySql, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mySql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mySql, myConn)
            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", TxtDocno.Text)
            Dim myDataset As New DataSet
            myAdapter.Fill(myDataset, "View_appay")
            ' The empty-result check applies only to preview. Design mode continues with an empty
            ' dataset so the layout can still be edited.
            If mChkprintdata = "P" Then
                If myDataset.Tables("View_appay").Rows.Count = 0 Then
                    Cursor.Current = Cursors.Default
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    myConn.Close()
                    Exit Sub
                End If
            End If
            mReport.ScriptLanguage = StiReportLanguageType.VB
            mReport.Load(mReportfile)
            ' The template is loaded and compiled first. The named variables below are then
            ' assigned through the report indexer.
            mReport.Compile()
            mReport("Companyname") = myCompanyName
            mReport("Companysname") = myCompanySName
            mReport("Companyaddr") = myCompanyAddr1 & " " & myCompanyAddr2
            mReport("Companytel") = myCompanyTel
            mReport("Companyfax") = myCompanyFax
            mReport("Companymail") = myCompanyMail
            mReport("Companyreg") = myCompanyReg
            mReport("Companytax") = myCompanyTax
            mReport("Companyweb") = myCompanyWeb
            mReport("Printname") = myUserName
            mReport("Aptaxid") = TxtTaxid.Text
            mReport("Apbranchcode") = TxtBranchcode.Text
            ' The amount in words is filled only for the TH language. Otherwise the variable is
            ' blank so the template still receives a value.
            If myLanguage = "TH" Then
                mReport("Thaibaht") = ThaiBaht(TxtTotalnetpay.Value)
            Else
                mReport("Thaibaht") = ""
            End If
            ' The dataset is registered under the table name "View_appay" used in Fill, which the
            ' template's data source name must match.
            mReport.RegData(myDataset)
            If mChkprintdata = "P" Then
                mReport.Show()
            Else
                mReport.Design()
            End If
            ' The log is written after Show or Design returns, as "P" for preview or "S" for
            ' design, each in its own short transaction. The local myTr shadows the form field.
            Select Case myDatabasetype
                Case 0
                    myCmd = New OleDbCommand
                    Dim myTr As OleDbTransaction = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    If mChkprintdata = "P" Then
                        SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "P", "", myConn, myCmd, myTr)
                    Else
                        SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "S", "", myConn, myCmd, myTr)
                    End If
                    myTr.Commit()
                Case 1
                    myCmd = New SqlCommand
                    Dim myTr As SqlTransaction = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    If mChkprintdata = "P" Then
                        SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "P", "", myConn, myCmd, myTr)
                    Else
                        SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "S", "", myConn, myCmd, myTr)
                    End If
                    myTr.Commit()
                Case 2
                    myCmd = New MySqlCommand
                    Dim myTr As MySqlTransaction = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    If mChkprintdata = "P" Then
                        SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "P", "", myConn, myCmd, myTr)
                    Else
                        SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "S", "", myConn, myCmd, myTr)
                    End If
                    myTr.Commit()
            End Select
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub
#End Region
#Region "Browse Apcode"
    ''' <summary>
    ''' Leaving the box empty skips the lookup, so clearing the code does not trigger a search.
    ''' </summary>
    Private Sub TxtApcode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtApcode.Leave
        If TxtApcode.Text.Length > 0 Then
            ShowApcode(TxtApcode.Text)
        End If
    End Sub

    Private Sub BtnSeekApcode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSeekApcode.Click
        Dim myFrm As New Frm_seekapcard
        ' "ORG" places the dialog at the stored screen coordinates, while "FHD" centres it. Other
        ' values keep the dialog's default position.
        If myFormSize = "ORG" Then myFrm.Location = New System.Drawing.Point(myScreenX, myScreenY)
        If myFormSize = "FHD" Then myFrm.StartPosition = FormStartPosition.CenterScreen
        myFrm.ShowDialog(Me)
        myFrm.Dispose()
        ' The dialog reports its choice through the shared myFormParameterStrA. Blank or
        ' whitespace means nothing was picked, but the untrimmed value is what gets passed on.
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowApcode(myFormParameterStrA)
        End If
    End Sub
#End Region
End Class
