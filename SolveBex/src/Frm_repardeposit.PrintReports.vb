' Builds the deposit reports for this form. PrintData first checks the caller's permission flag.
' It then opens myConn for the configured database kind and, for each checked radio button,
' queries Ardeposithead or View_ardeposit by date range and myBranchNo, optionally narrowed by a
' code range from TxtMultibegin and TxtMultiend. The filled DataSet is registered with a
' Stimulsoft report loaded from myReportPath, which is then either previewed or opened in the
' designer. Three of the six branches run one extra query per row to fill a Username column. The
' connection, adapter, command and reader are shared form fields reused by every branch, and the
' Finally block closes the connection and restores the cursor.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Partial Public Class Frm_repardeposit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' mChkprintdata selects the mode. "P" previews the report with Show and stops when the query
    ''' returns no rows. Any other value opens the report designer, which goes ahead even with an
    ''' empty result, so the template can still be edited against the table's columns.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        ' Each mode has its own permission flag. "N" in mCanprint or mCandesign returns before any
        ' connection is made; any other value, including an empty one, lets the method continue.
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then Exit Sub
        Else
            If mCandesign = "N" Then Exit Sub
        End If
        ' 0 picks OleDb, 1 SqlClient and 2 MySQL, and the same numbering chooses the adapter type
        ' in every branch below. Any other value creates no new connection, so myConn keeps
        ' whatever object it already held.
        Select Case myDatabasetype
            Case 0 : myConn = New OleDbConnection
            Case 1 : myConn = New SqlConnection
            Case 2 : myConn = New MySqlConnection
        End Select
        Dim mReport As New Stimulsoft.Report.StiReport
        Dim strSql As String = ""
        Dim mReportFilename, mReportFilename1, mReportFilename2, mReportFilename3, mReportFilename4, mReportFilename5 As String
        Dim dsprint As DataSet
        ' OleDb binds parameters by position with bare "?" placeholders, while SqlClient and MySQL
        ' bind by name, so the named placeholders must match the "@Multibegin" and "@Multiend"
        ' names given to AddWithValue below. Because OleDb is positional, the parameters must also
        ' be added in the order their placeholders appear in the SQL: begin before end.
        Dim mParambegin As String = If(myDatabasetype = 0, "?", "@Multibegin")
        Dim mParamend As String = If(myDatabasetype = 0, "?", "@Multiend")

        Try
            ' The wait cursor is reset before every message box and again in Finally, so the user
            ' never sees it while reading a message.
            Cursor.Current = Cursors.WaitCursor
            With myConn
                ' ConnectionString cannot be changed on an open connection, so a connection left
                ' open by earlier work is closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Each radio button is tested with its own If rather than ElseIf. Options 1 to 3 read
            ' Ardeposithead and options 4 to 6 read View_ardeposit.
            If RadioButton1.Checked = True Then
                strSql = "Select * From Ardeposithead "
                ' Only the date range and branch filter this summary; the code range boxes play no
                ' part in it.
                strSql = strSql & " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " And BranchNo='" & myBranchNo & "' "
                strSql = strSql & " Order By Days,Docno "
                Select Case myDatabaseType
                    Case 0 : myAdapter = New OleDbDataAdapter(New OleDbCommand(strSql, myConn))
                    Case 1 : myAdapter = New SqlDataAdapter(New SqlCommand(strSql, myConn))
                    Case 2 : myAdapter = New MySqlDataAdapter(New MySqlCommand(strSql, myConn))
                End Select
                dsprint = New DataSet
                ' The table name given to Fill is the name the report template finds its data
                ' under after RegData, so it has to match the data source used inside the .mrt
                ' file.
                myAdapter.Fill(dsprint, "Ardeposithead")

                ' Empty results are rejected only in preview mode. The connection is closed
                ' explicitly before Exit Sub, and Finally closes it again, which does nothing on
                ' an already closed connection.
                If mChkprintdata = "P" Then
                    If dsprint.Tables("Ardeposithead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                ' The template path is myReportPath joined to a fixed file name with a backslash,
                ' e.g. a report path of "C:\Reports" gives "C:\Reports\Rep_ardepositbyday.mrt".
                mReportFilename = myReportPath & "\Rep_ardepositbyday.mrt"
                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mReport.Load(mReportFilename)
                ' The variables below are set only after Load and Compile, so they apply to the
                ' template just loaded and are not discarded by a later Load.
                mReport.Compile()
                ' Showcondition is a caption built from the on-screen label texts and the date
                ' part of each picker, giving "<begin label>: <date>  <end label>: <date>". The
                ' date text follows the current culture because it comes from plain string
                ' concatenation.
                mReport("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & "  " & LbEndday.Text & ": " & TxtEndday.DateTime.Date
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName
                ' RegData registers every table in dsprint, which is how the template receives the
                ' rows filled above.
                mReport.RegData(dsprint)
                ' This uses the same switch as the permission check: "P" previews, and any other
                ' value opens the designer.
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If
            ' The second summary adds an optional Arcode filter on top of the date and branch
            ' filters.
            If RadioButton2.Checked = True Then
                strSql = "Select * From Ardeposithead "
                strSql = strSql & " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                ' The code boxes give three cases. If both are filled, the filter is a Between
                ' range. If only one is filled, it becomes an equality on that value. If both are
                ' empty, no code filter is added. Example with SqlClient, begin "A01" and end
                ' empty: the clause is " And Arcode=@Multibegin " and only @Multibegin is added
                ' below. With OleDb it is " And Arcode=? " and that single positional parameter
                ' receives "A01".
                If TxtMultibegin.Text <> "" And TxtMultiend.Text <> "" Then
                    strSql = strSql & " And Arcode Between " & mParambegin & " And " & mParamend & " "
                ElseIf TxtMultibegin.Text = "" And TxtMultiend.Text <> "" Then
                    strSql = strSql & " And Arcode =" & mParamend & " "
                ElseIf TxtMultibegin.Text <> "" And TxtMultiend.Text = "" Then
                    strSql = strSql & " And Arcode=" & mParambegin & " "
                End If
                strSql = strSql & " And BranchNo='" & myBranchNo & "' "
                strSql = strSql & " Order By Days,Docno "
                Select Case myDatabaseType
                    Case 0 : myAdapter = New OleDbDataAdapter(New OleDbCommand(strSql, myConn))
                    Case 1 : myAdapter = New SqlDataAdapter(New SqlCommand(strSql, myConn))
                    Case 2 : myAdapter = New MySqlDataAdapter(New MySqlCommand(strSql, myConn))
                End Select
                ' A parameter is added only for a non-empty box, so the parameter count matches
                ' the placeholders written above. Multibegin is added first so that OleDb's
                ' positional "?" order lines up with "Between begin And end". Both values are
                ' passed as text.
                If TxtMultibegin.Text <> "" Then myAdapter.SelectCommand.Parameters.AddWithValue("@Multibegin", TxtMultibegin.Text)
                If TxtMultiend.Text <> "" Then myAdapter.SelectCommand.Parameters.AddWithValue("@Multiend", TxtMultiend.Text)
                dsprint = New DataSet
                myAdapter.Fill(dsprint, "Ardeposithead")

                If mChkprintdata = "P" Then
                    If dsprint.Tables("Ardeposithead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                mReportFilename1 = myReportPath & "\Rep_ardepositbyarcode.mrt"
                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mReport.Load(mReportFilename1)
                mReport.Compile()
                ' This caption also shows the code range boxes; a blank box prints an empty value
                ' after its label.
                mReport("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & "  " & LbEndday.Text & ": " & TxtEndday.DateTime.Date & "  " & LbMultibegin.Text & ": " & TxtMultibegin.Text & "  " & LbMultiend.Text & ": " & TxtMultiend.Text
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName
                mReport.RegData(dsprint)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If
            ' The third summary filters on Usercode instead of Arcode and then fills each row's
            ' Username from the Usercode table.
            If RadioButton3.Checked = True Then
                ' Arname is aliased as Username to give the DataTable a Username column. Every
                ' value in that column is overwritten by the lookup loop below before the report
                ' receives the data.
                strSql = "Select Ardeposithead.*,Arname As Username From Ardeposithead "
                strSql = strSql & " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                If TxtMultibegin.Text <> "" And TxtMultiend.Text <> "" Then
                    strSql = strSql & " And Usercode Between " & mParambegin & " And " & mParamend & " "
                ElseIf TxtMultibegin.Text = "" And TxtMultiend.Text <> "" Then
                    strSql = strSql & " And Usercode =" & mParamend & " "
                ElseIf TxtMultibegin.Text <> "" And TxtMultiend.Text = "" Then
                    strSql = strSql & " And Usercode =" & mParambegin & " "
                End If
                strSql = strSql & " And BranchNo='" & myBranchNo & "' "
                strSql = strSql & " Order By Days,Docno "
                Select Case myDatabaseType
                    Case 0 : myAdapter = New OleDbDataAdapter(New OleDbCommand(strSql, myConn))
                    Case 1 : myAdapter = New SqlDataAdapter(New SqlCommand(strSql, myConn))
                    Case 2 : myAdapter = New MySqlDataAdapter(New MySqlCommand(strSql, myConn))
                End Select
                If TxtMultibegin.Text <> "" Then myAdapter.SelectCommand.Parameters.AddWithValue("@Multibegin", TxtMultibegin.Text)
                If TxtMultiend.Text <> "" Then myAdapter.SelectCommand.Parameters.AddWithValue("@Multiend", TxtMultiend.Text)
                dsprint = New DataSet
                myAdapter.Fill(dsprint, "Ardeposithead")

                If mChkprintdata = "P" Then
                    If dsprint.Tables("Ardeposithead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                ' One lookup query runs per row, so N deposit rows cost N extra round trips on the
                ' same open connection. The edits change only the in-memory DataSet and are never
                ' written back.
                For jj As Integer = 0 To dsprint.Tables("Ardeposithead").Rows.Count - 1
                    strSql = "Select * From Usercode Where Usercode='" & dsprint.Tables("Ardeposithead").Rows(jj).Item("Usercode") & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = strSql
                        .Connection = myConn
                        ' myCmd is a shared form field, so its text, type and connection are set
                        ' again for each row before ExecuteReader.
                        mySqldr = .ExecuteReader
                    End With
                    ' Read moves to the first matching row. HasRows then decides between copying
                    ' that row's Username and writing an empty string when the code has no match.
                    ' If several rows match, only the first is used.
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        dsprint.Tables("Ardeposithead").Rows(jj).Item("Username") = mySqldr.Item("Username")
                    Else
                        dsprint.Tables("Ardeposithead").Rows(jj).Item("Username") = ""
                    End If
                    ' The reader is closed before the next ExecuteReader, since SqlClient and
                    ' MySQL connections allow only one open reader at a time by default.
                    mySqldr.Close()
                Next
                mReportFilename2 = myReportPath & "\Rep_ardepositbyusercode.mrt"
                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mReport.Load(mReportFilename2)
                mReport.Compile()
                ' LbUserbegin and LbUserend label the same TxtMultibegin and TxtMultiend boxes,
                ' which in this branch hold Usercode values rather than Arcode values.
                mReport("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & "  " & LbEndday.Text & ": " & TxtEndday.DateTime.Date & "  " & LbUserbegin.Text & ": " & TxtMultibegin.Text & "  " & LbUserend.Text & ": " & TxtMultiend.Text
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName
                mReport.RegData(dsprint)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If
            ' The detail-by-day report reads View_ardeposit with only the date and branch filters,
            ' yet it still runs the Username lookup for each row.
            If RadioButton4.Checked = True Then
                strSql = "Select View_ardeposit.*,Arname As Username From View_ardeposit "
                strSql = strSql & " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                strSql = strSql & " And BranchNo='" & myBranchNo & "' "
                strSql = strSql & " Order By Days,Docno "
                Select Case myDatabaseType
                    Case 0 : myAdapter = New OleDbDataAdapter(New OleDbCommand(strSql, myConn))
                    Case 1 : myAdapter = New SqlDataAdapter(New SqlCommand(strSql, myConn))
                    Case 2 : myAdapter = New MySqlDataAdapter(New MySqlCommand(strSql, myConn))
                End Select
                dsprint = New DataSet
                ' Branches 4 to 6 fill and check a table named View_ardeposit, so their templates
                ' bind to that name rather than to Ardeposithead.
                myAdapter.Fill(dsprint, "View_ardeposit")

                If mChkprintdata = "P" Then
                    If dsprint.Tables("View_ardeposit").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                ' This is the same per-row lookup as the third summary: a Usercode with no match
                ' leaves Username as an empty string.
                For jj As Integer = 0 To dsprint.Tables("View_ardeposit").Rows.Count - 1
                    strSql = "Select * From Usercode Where Usercode='" & dsprint.Tables("View_ardeposit").Rows(jj).Item("Usercode") & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = strSql
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        dsprint.Tables("View_ardeposit").Rows(jj).Item("Username") = mySqldr.Item("Username")
                    Else
                        dsprint.Tables("View_ardeposit").Rows(jj).Item("Username") = ""
                    End If
                    mySqldr.Close()
                Next

                mReportFilename3 = myReportPath & "\Rep_ardepositdetailbyday.mrt"
                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mReport.Load(mReportFilename3)
                mReport.Compile()
                mReport("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & "  " & LbEndday.Text & ": " & TxtEndday.DateTime.Date
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName
                mReport.RegData(dsprint)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If
            ' The detail-by-Arcode report applies the same three-way code filter as option 2, but
            ' against the view and with no Username lookup.
            If RadioButton5.Checked = True Then
                strSql = "Select * From View_ardeposit "
                strSql = strSql & " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                If TxtMultibegin.Text <> "" And TxtMultiend.Text <> "" Then
                    strSql = strSql & " And Arcode Between " & mParambegin & " And " & mParamend & " "
                ElseIf TxtMultibegin.Text = "" And TxtMultiend.Text <> "" Then
                    strSql = strSql & " And Arcode =" & mParamend & " "
                ElseIf TxtMultibegin.Text <> "" And TxtMultiend.Text = "" Then
                    strSql = strSql & " And Arcode=" & mParambegin & " "
                End If
                strSql = strSql & " And BranchNo='" & myBranchNo & "' "
                strSql = strSql & " Order By Days,Docno "
                Select Case myDatabaseType
                    Case 0 : myAdapter = New OleDbDataAdapter(New OleDbCommand(strSql, myConn))
                    Case 1 : myAdapter = New SqlDataAdapter(New SqlCommand(strSql, myConn))
                    Case 2 : myAdapter = New MySqlDataAdapter(New MySqlCommand(strSql, myConn))
                End Select
                ' The same order rule applies here: begin is added before end so that OleDb's
                ' positional placeholders receive the right values.
                If TxtMultibegin.Text <> "" Then myAdapter.SelectCommand.Parameters.AddWithValue("@Multibegin", TxtMultibegin.Text)
                If TxtMultiend.Text <> "" Then myAdapter.SelectCommand.Parameters.AddWithValue("@Multiend", TxtMultiend.Text)
                dsprint = New DataSet
                myAdapter.Fill(dsprint, "View_ardeposit")

                If mChkprintdata = "P" Then
                    If dsprint.Tables("View_ardeposit").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                mReportFilename4 = myReportPath & "\Rep_ardepositdetailbyarcode.mrt"
                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mReport.Load(mReportFilename4)
                mReport.Compile()
                mReport("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & "  " & LbEndday.Text & ": " & TxtEndday.DateTime.Date & "  " & LbMultibegin.Text & ": " & TxtMultibegin.Text & "  " & LbMultiend.Text & ": " & TxtMultiend.Text
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName
                mReport.RegData(dsprint)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If
            ' The detail-by-Usercode report combines the Usercode filter of option 3 with the view
            ' and the per-row Username lookup.
            If RadioButton6.Checked = True Then
                strSql = "Select  View_ardeposit.*,Arname As Username  From View_ardeposit "
                strSql = strSql & " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                If TxtMultibegin.Text <> "" And TxtMultiend.Text <> "" Then
                    strSql = strSql & " And Usercode Between " & mParambegin & " And " & mParamend & " "
                ElseIf TxtMultibegin.Text = "" And TxtMultiend.Text <> "" Then
                    strSql = strSql & " And Usercode =" & mParamend & " "
                ElseIf TxtMultibegin.Text <> "" And TxtMultiend.Text = "" Then
                    strSql = strSql & " And Usercode =" & mParambegin & " "
                End If
                strSql = strSql & " And BranchNo='" & myBranchNo & "' "
                strSql = strSql & " Order By Days,Docno "
                Select Case myDatabaseType
                    Case 0 : myAdapter = New OleDbDataAdapter(New OleDbCommand(strSql, myConn))
                    Case 1 : myAdapter = New SqlDataAdapter(New SqlCommand(strSql, myConn))
                    Case 2 : myAdapter = New MySqlDataAdapter(New MySqlCommand(strSql, myConn))
                End Select
                If TxtMultibegin.Text <> "" Then myAdapter.SelectCommand.Parameters.AddWithValue("@Multibegin", TxtMultibegin.Text)
                If TxtMultiend.Text <> "" Then myAdapter.SelectCommand.Parameters.AddWithValue("@Multiend", TxtMultiend.Text)
                dsprint = New DataSet
                myAdapter.Fill(dsprint, "View_ardeposit")

                If mChkprintdata = "P" Then
                    If dsprint.Tables("View_ardeposit").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                ' The rows are those of the view, so a deposit with several detail rows triggers
                ' one lookup per detail row, not one per document.
                For jj As Integer = 0 To dsprint.Tables("View_ardeposit").Rows.Count - 1
                    strSql = "Select * From Usercode Where Usercode='" & dsprint.Tables("View_ardeposit").Rows(jj).Item("Usercode") & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = strSql
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        dsprint.Tables("View_ardeposit").Rows(jj).Item("Username") = mySqldr.Item("Username")
                    Else
                        dsprint.Tables("View_ardeposit").Rows(jj).Item("Username") = ""
                    End If
                    mySqldr.Close()
                Next

                mReportFilename5 = myReportPath & "\Rep_ardepositdetailbyusercode.mrt"
                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mReport.Load(mReportFilename5)
                mReport.Compile()
                mReport("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & "  " & LbEndday.Text & ": " & TxtEndday.DateTime.Date & "  " & LbUserbegin.Text & ": " & TxtMultibegin.Text & "  " & LbUserend.Text & ": " & TxtMultiend.Text
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName
                mReport.RegData(dsprint)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If
            ' On normal completion the connection is closed here. Finally closes it again on every
            ' path, including the early Exit Sub returns and errors.
            myConn.Close()
        Catch ex As Exception
            ' Any exception from opening the connection, filling, the lookups or the report calls
            ' ends up here. It is shown with mErrorMsg before the exception text, and no report is
            ' displayed after the failure point.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            Cursor.Current = Cursors.Default
            ' This runs on every path, so the wait cursor is reset and the connection released
            ' even after an early Exit Sub.
            myConn.Close()
        End Try
    End Sub
End Class
