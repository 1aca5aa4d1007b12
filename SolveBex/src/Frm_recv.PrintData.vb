' Builds and shows the goods-receipt report, or opens it in the report designer, through the
' provider that myDatabasetype selects. Rows are read with the shared myConn and myAdapter; in
' PO-remaining mode, myCmd and mySqldr then fill in received and remaining quantities for each
' purchase-order line. Form and company values are set on the compiled Stimulsoft report before it
' is shown. Each print or design run is then logged inside a transaction. The two handlers at the
' end pass a supplier code to ShowApcode, either typed in or picked in a modal seek form.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Partial Public Class Frm_recv
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' mChkprintdata "P" previews the report and logs "P"; any other value opens the designer and
    ''' logs "S". Each mode is refused up front when its permission flag (mCanprint or mCandesign)
    ''' is "N".
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        Dim mDataSet As DataSet
        Dim mRepname, mErr As String
        Dim indexQuery, Nrow As Integer
        Dim QcCurrent As Decimal
        Dim ReportDocument1 As Stimulsoft.Report.StiReport
        Dim OleDbtrans As OleDbTransaction
        Dim Sqltrans As SqlTransaction
        Dim Mytrans As MySqlTransaction

        If mChkprintdata = "P" Then
            If mCanprint = "N" Then Exit Sub
        Else
            If mCandesign = "N" Then Exit Sub
        End If

        ' 0 is OleDb, 1 is SqlClient and 2 is MySQL; the same codes choose the adapter, command
        ' and transaction types below.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select

        ReportDocument1 = New Stimulsoft.Report.StiReport
        mRepname = ""
        mErr = ""

        Try
            Cursor.Current = Cursors.WaitCursor

            With myConn
                ' The connection string cannot be changed while the connection is open, so any
                ' open connection is closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Unchecked prints the receipt itself (Buystatus 'X' rows of TxtDocno); checked prints
            ' the purchase order in TxtPodoc with per-line progress.
            If ChkPoremain.Checked = False Then
                mRepname = myReportPath & "\Rep_recv.mrt"
                mErr = "Select * From View_recv Where Docno=@Docno " &
                        " And Buystatus ='X' "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mErr, myConn)

                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mErr, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mErr, myConn)
                End Select
                myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", TxtDocno.Text)
                mDataSet = New DataSet
                myAdapter.Fill(mDataSet, "View_recv")

                ' The empty-result check applies only to printing, so the designer can still open
                ' with no rows to lay out the report.
                If mChkprintdata = "P" Then
                    If mDataSet.Tables("View_recv").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
            Else
                mRepname = myReportPath & "\Rep_recvbyporemain.mrt"
                ' Recvquan and Remainquan are aliases of Quan only to create writable columns of
                ' the same type; the loop below overwrites both.
                mErr = "Select View_po.*,Quan As Recvquan,Quan As Remainquan" &
                        " From View_po Where Docno=@Docno" &
                        " Order By Item"
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mErr, myConn)

                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mErr, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mErr, myConn)
                End Select
                myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", TxtPodoc.Text)
                mDataSet = New DataSet
                myAdapter.Fill(mDataSet, "View_po")

                If mChkprintdata = "P" Then
                    If mDataSet.Tables("View_po").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                ' For each PO line, receipts against this PO with the same Stcode are summed.
                ' Example: Quan 10 with receipts of 3 and 1 gives Recvquan 4 and Remainquan 6;
                ' with no receipts, Sum returns NULL, QcCurrent stays 0 and Remainquan is 10.
                For Nrow = 0 To mDataSet.Tables("View_po").Rows.Count - 1
                    QcCurrent = 0
                    mErr = "Select Sum(Quan) As Quans From View_recv Where Podoc=@Podoc" &
                            " And Buystatus='X' "

                    mErr = mErr & " And Stcode=@Stcode "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mErr
                        .Connection = myConn
                        ' myCmd is reused on every pass, so the previous line's parameters must be
                        ' cleared before these two are added.
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Podoc", TxtPodoc.Text)
                        .Parameters.AddWithValue("@Stcode", mDataSet.Tables("View_po").Rows(Nrow).Item("Stcode"))
                        mySqldr = .ExecuteReader
                    End With
                    ' The aggregate query yields one row, so a single Read positions the reader on
                    ' it; the NULL check covers stock codes with no receipts.
                    mySqldr.Read()

                    If mySqldr.HasRows = True Then
                        If Not IsDBNull(mySqldr.Item("Quans")) Then QcCurrent = mySqldr.Item("Quans")
                    End If
                    ' The reader must be closed before the next ExecuteReader on the same
                    ' connection, and before the logging transaction begins.
                    mySqldr.Close()
                    mDataSet.Tables("View_po").Rows(Nrow).Item("Recvquan") = QcCurrent
                    mDataSet.Tables("View_po").Rows(Nrow).Item("Remainquan") = mDataSet.Tables("View_po").Rows(Nrow).Item("Quan") - QcCurrent
                Next
            End If

            With ReportDocument1
                .ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                .Load(mRepname)
                ' Variables are set after Compile so they apply to the compiled report instance
                ' that Show or Design uses.
                .Compile()

                .Item("Companyname") = myCompanyName
                .Item("Companyaddr") = myCompanyAddr1 & " " & myCompanyAddr2
                .Item("Companytel") = myCompanyTel
                .Item("Printname") = myUserName
                .Item("Recvdoc") = TxtDocno.Text
                ' The amount-in-words variable is filled from TxtTotalremain only for the "TH"
                ' language; otherwise it is an empty string.
                If myLanguage = "TH" Then
                    .Item("Thaibaht") = ThaiBaht(TxtTotalremain.Value)
                Else
                    .Item("Thaibaht") = ""
                End If
                ' The DataSet is registered with its table name (View_recv or View_po), and the
                ' report's data sources match on that name.
                .RegData(mDataSet)
                If mChkprintdata = "P" Then
                    .Show()
                Else
                    .Design()
                End If


                ' Logging runs after the preview or designer call returns. It uses a new command
                ' of the matching provider type inside a ReadCommitted transaction, and the
                ' transaction is passed into the save routine so its insert joins it.
                Select Case myDatabasetype
                    Case 0
                        myCmd = New OleDbCommand
                        OleDbtrans = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                        If mChkprintdata = "P" Then
                            SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "P", "", myConn, myCmd, OleDbtrans)
                        Else
                            SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "S", "", myConn, myCmd, OleDbtrans)
                        End If
                        OleDbtrans.Commit()
                    Case 1
                        myCmd = New SqlCommand
                        Sqltrans = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                        If mChkprintdata = "P" Then
                            SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "P", "", myConn, myCmd, Sqltrans)
                        Else
                            SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "S", "", myConn, myCmd, Sqltrans)
                        End If
                        Sqltrans.Commit()

                    Case 2
                        myCmd = New MySqlCommand
                        Mytrans = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                        If mChkprintdata = "P" Then
                            SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "P", "", myConn, myCmd, Mytrans)
                        Else
                            SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "S", "", myConn, myCmd, Mytrans)
                        End If
                        Mytrans.Commit()
                End Select
                myConn.Close()
            End With

        Catch ex As Exception
            ' Any failure, whether in query, report or log, ends here; an uncommitted transaction
            ' is not committed.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            Cursor.Current = Cursors.Default
            ' This also runs after the early Exit Sub paths, and closing an already-closed
            ' connection has no effect.
            myConn.Close()
        End Try
    End Sub
    Private Sub TxtApcode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtApcode.Leave
        ' An empty code skips the lookup, so leaving the field blank does nothing.
        If TxtApcode.Text.Length > 0 Then ShowApcode(TxtApcode.Text)
    End Sub

    Private Sub BtnSeekApcode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSeekApcode.Click
        Dim myFormSeekapcode As New Frm_seekapcode

        ' "ORG" places the dialog at the stored screen coordinates, "FHD" centres it, and any
        ' other value keeps the form's default position.
        If myFormSize = "ORG" Then myFormSeekapcode.Location = New Point(myScreenX, myScreenY)
        If myFormSize = "FHD" Then myFormSeekapcode.StartPosition = FormStartPosition.CenterScreen

        myFormSeekapcode.ShowDialog(Me)
        myFormSeekapcode.Dispose()
        ' The seek form returns its choice through myFormParameterStrA; a blank or whitespace-only
        ' value means nothing was picked.
        If Trim(myFormParameterStrA).Length > 0 Then ShowApcode(myFormParameterStrA)
    End Sub
End Class
