' Previews or designs a Stimulsoft report of the View_recvother rows for the current document
' number and logs that action. It also fills the person code and name from the Personcode table,
' and opens serial-number, lot and count dialogs from grid buttons, writing their results into the
' focused row. Every database routine builds a fresh form-level connection, command or adapter for
' provider 0, 1 or 2 from myDatabasetype. Each dialog hands its result back through the shared
' myFormParameterStrA, StrB and StrC values, which are read only after ShowDialog returns.
Imports System.Math
Imports Stimulsoft.Report
Partial Public Class Frm_recvother
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A mChkprintdata of "P" previews the report and any other value opens the designer. Each path
    ''' is gated by its own permission flag and is logged under code "P" or "S".
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        Dim myds As DataSet
        Dim mReportName As String
        Dim myRpt As StiReport
        Dim mSQL As String

        Dim myTransactionOLD As OleDb.OleDbTransaction
        Dim myTransactionSQL As SqlClient.SqlTransaction
        Dim myTransactionMySQL As MySql.Data.MySqlClient.MySqlTransaction

        If mChkprintdata = "P" Then
            If mCanprint = "N" Then Exit Sub
        Else
            If mCandesign = "N" Then Exit Sub
        End If

        ' The provider is 0 for OleDb, 1 for SQL Server and 2 for MySQL. The same value later
        ' chooses the adapter, the transaction type and the log routine, so all of these switches
        ' must stay in step.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        myRpt = New StiReport
        mReportName = myReportPath & "\Rep_recvother.mrt"

        mSQL = ""
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mSQL = "Select * From View_recvother Where Docno=@Docno "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mSQL, myConn)
                    myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", TxtDocno.Text)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mSQL, myConn)
                    myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", TxtDocno.Text)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSQL, myConn)
                    myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", TxtDocno.Text)
            End Select

            myds = New DataSet
            ' The filled table is named View_recvother, and RegData hands the report the whole
            ' dataset under that table name.
            myAdapter.Fill(myds, "View_recvother")

            ' Only the preview needs rows, so the designer still opens with an empty table. Exit
            ' Sub here still runs Finally, which resets the cursor and closes the connection
            ' again.
            If mChkprintdata = "P" Then
                If myds.Tables("View_recvother").Rows.Count = 0 Then
                    Cursor.Current = Cursors.Default
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    myConn.Close()
                    Exit Sub
                End If
            End If

            myRpt.ScriptLanguage = StiReportLanguageType.VB
            myRpt.Load(mReportName)
            ' Report variables are assigned through the indexer only after Load and Compile.
            myRpt.Compile()
            myRpt("Companyname") = myCompanyName
            ' The two address lines are joined with one space, so two empty lines still give a
            ' single space.
            myRpt("Companyaddr") = myCompanyAddr1 & " " & myCompanyAddr2
            myRpt("Companytel") = myCompanyTel
            myRpt("Printname") = myUserName
            ' The amount-in-words text is built only for TH. Other languages get an empty string,
            ' so the variable is set either way.
            If myLanguage = "TH" Then
                myRpt("Thaibaht") = ThaiBaht(TxtTotalamount.Value)
            Else
                myRpt("Thaibaht") = ""
            End If
            myRpt.RegData(myds)

            If mChkprintdata = "P" Then
                myRpt.Show()
            Else
                myRpt.Design()
            End If

            ' The log row is written after Show or Design returns, in its own ReadCommitted
            ' transaction on the still-open connection. If logging throws, Commit is never
            ' reached, Catch shows the message and Finally closes the connection.
            Select Case myDatabasetype
                Case 0
                    myCmd = New OleDb.OleDbCommand
                    myTransactionOLD = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    If mChkprintdata = "P" Then
                        SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "P", "", myConn, myCmd, myTransactionOLD)
                    Else
                        SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "S", "", myConn, myCmd, myTransactionOLD)
                    End If
                    myTransactionOLD.Commit()
                Case 1
                    myCmd = New SqlClient.SqlCommand
                    myTransactionSQL = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    If mChkprintdata = "P" Then
                        SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "P", "", myConn, myCmd, myTransactionSQL)
                    Else
                        SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "S", "", myConn, myCmd, myTransactionSQL)
                    End If
                    myTransactionSQL.Commit()
                Case 2
                    myCmd = New MySql.Data.MySqlClient.MySqlCommand
                    myTransactionMySQL = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    If mChkprintdata = "P" Then
                        SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "P", "", myConn, myCmd, myTransactionMySQL)
                    Else
                        SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "S", "", myConn, myCmd, myTransactionMySQL)
                    End If
                    myTransactionMySQL.Commit()
            End Select
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub
    '-----------------------   TxtPersoncode  ---------------------------
    Private Sub TxtPersoncode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPersoncode.Leave
        ' Only non-empty text triggers a lookup, so clearing the box leaves the name as it was.
        If TxtPersoncode.Text.Length > 0 Then
            Call ShowPersoncode(TxtPersoncode.Text)
        End If
    End Sub
    Private Sub BtnSeekPersoncode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekPersoncode.Click
        Dim FormSeek As New Frm_seekpersoncode
        ' "ORG" places the dialog at the shared screen coordinates and "FHD" centres it. Any other
        ' value keeps the dialog's own default position.
        If myFormSize = "ORG" Then FormSeek.Location = New Point(myScreenX, myScreenY)
        If myFormSize = "FHD" Then FormSeek.StartPosition = FormStartPosition.CenterScreen
        FormSeek.ShowDialog(Me)
        FormSeek.Dispose()
        ' The chosen code comes back through myFormParameterStrA, and blank or whitespace means
        ' nothing was picked.
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowPersoncode(myFormParameterStrA)
        End If
    End Sub

    ''' <summary>
    ''' Fills both boxes from the first matching Personcode row. An unmatched code leaves both boxes
    ''' unchanged. A new command is made on each call, so the parameter added here is never stacked
    ''' onto one from an earlier call.
    ''' </summary>
    Private Sub ShowPersoncode(ByVal SeekCode As String)
        Dim mSQL As String
        If SeekCode.Length = 0 Then Exit Sub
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
        mSQL = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mSQL = "Select * From Personcode Where Personcode=@Personcode"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Parameters.AddWithValue("@Personcode", SeekCode)
                mySqldr = .ExecuteReader
            End With
            ' Read moves to the first row, and HasRows then decides whether Item may be read at
            ' all.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                TxtPersoncode.Text = mySqldr.Item("Personcode")
                TxtPersonname.Text = mySqldr.Item("Personname")
            End If
            mySqldr.Close()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
    '-----------------------   RpSN ButtonClick  ---------------------------
    Private Sub RpSN_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpSN.ButtonClick
        ' An SNshow of "F" opens the lot dialog and "Y" opens the serial-number dialog, while
        ' other values do nothing. Each called method also requires SNtype to hold the same
        ' letter.
        If GridView.GetRowCellValue(GridView.FocusedRowHandle, GridView.Columns("SNshow")) = "F" Then
            ShowRecvlot()
        ElseIf GridView.GetRowCellValue(GridView.FocusedRowHandle, GridView.Columns("SNshow")) = "Y" Then
            ShowSNWindows()
        End If
    End Sub
    Private Sub ShowSNWindows()
        ' When SNtype is not "Y", no dialog opens, but KeyPreview is still switched off below.
        If GridView.GetFocusedRowCellValue("SNtype") = "Y" Then
            Dim FormSeek As New Frm_sntemprecvother
            If myFormSize = "ORG" Then FormSeek.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then FormSeek.StartPosition = FormStartPosition.CenterScreen
            FormSeek.TxtStcode.Text = GridView.GetFocusedRowCellValue("Stcode")
            FormSeek.TxtStdes.Text = GridView.GetFocusedRowCellValue("Stdes")
            FormSeek.TxtStcode.ForeColor = Color.Red
            FormSeek.TxtItem.Value = CStr(GridView.GetFocusedRowCellValue("Item"))
            ' The form name and document number are passed to the dialog on its labels.
            FormSeek.LbSrcdoc.Text = Me.Name
            FormSeek.LbDocno.Text = TxtDocno.Text
            FormSeek.ShowDialog(Me)
            ' A non-blank result goes through CDec into both Quan and Stquan, so "5" sets both
            ' cells to 5.
            If Trim(myFormParameterStrA).Length > 0 Then
                GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), CDec(myFormParameterStrA))
                GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), CDec(myFormParameterStrA))
            End If
        End If
        ' KeyPreview is turned off on every exit path, whichever branch ran.
        KeyPreview = False
    End Sub
    Private Sub ShowRecvlot()
        ' The escaped slash stays a literal "/" whatever the culture's date separator is.
        ' Split("/")(2) is therefore the yyyy part, written in the current culture's calendar.
        Dim mDate As String = TxtDays.DateTime.ToString("dd\/MM\/yyyy")
        Dim mUnitcost As Decimal
        If GridView.GetFocusedRowCellValue("SNtype") = "F" Then
            Dim FormSeek As New Frm_recvotherlotnumber
            If myFormSize = "ORG" Then FormSeek.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then FormSeek.StartPosition = FormStartPosition.CenterScreen
            FormSeek.TxtStcode.Text = GridView.GetFocusedRowCellValue("Stcode")
            FormSeek.TxtStdes.Text = GridView.GetFocusedRowCellValue("Stdes")
            FormSeek.TxtStcode.ForeColor = Color.Red
            FormSeek.TxtItem.Value = CStr(GridView.GetFocusedRowCellValue("Item"))

            FormSeek.LbSrcdoc.Text = Me.Name
            FormSeek.LbRefdoc.Text = TxtDocno.Text
            FormSeek.LbYears.Text = mDate.Split("/")(2)
            FormSeek.TxtDays.DateTime = TxtDays.DateTime
            FormSeek.ShowDialog(Me)

            ' StrA is the quantity, StrB the amount and StrC the lot discount, and the row changes
            ' only when the quantity is above zero. For example, A=4, B=90 and C=10 give Cost
            ' (90+10)/4 = 25.00, Reduceitemmoney 10 and Amount 90.
            If CDec(myFormParameterStrA) > 0 Then
                mUnitcost = 0
                ' Unit cost is the total before the lot discounts (StrB plus StrC) divided by
                ' quantity, rounded to 2 places. For example, 100 / 3 gives 33.33. Amount stays
                ' 100, so Cost times Quan need not equal Amount exactly.
                If CDec(myFormParameterStrA) > 0 Then mUnitcost = Round((CDec(myFormParameterStrB) + CDec(myFormParameterStrC)) / CDec(myFormParameterStrA), 2)
                GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), CDec(myFormParameterStrA))
                GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), mUnitcost)
                GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitemmoney"), CDec(myFormParameterStrC))
                GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), CDec(myFormParameterStrB))
            End If
        End If
        KeyPreview = False
    End Sub
    Private Sub RpUscount_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpUscount.ButtonClick
        Dim FormSeek As New Frm_seekstcount
        ' This dialog always opens at a fixed point and ignores myFormSize.
        FormSeek.Location = New Point(159, 101)
        FormSeek.TxtStcode.Text = GridView.GetFocusedRowCellValue("Stcode")
        FormSeek.TxtStdes.Text = GridView.GetFocusedRowCellValue("Stdes")
        FormSeek.ShowDialog(Me)
        FormSeek.Dispose()
        If Trim(myFormParameterStrA).Length > 0 Then
            ' ShowStcount receives the chosen value before that value is written into the Stitem
            ' cell.
            Call ShowStcount(myFormParameterStrA)
            ' mChkLoop is False only while Stitem is written and is set back to True right after.
            ' Any code that reads mChkLoop during that write therefore sees False.
            mChkLoop = False
            GridView.SetFocusedRowCellValue(GridView.Columns("Stitem"), myFormParameterStrA)
            mChkLoop = True
        End If
        KeyPreview = False
    End Sub
    '----------------------------------------------------------------------------------------------------------
End Class
