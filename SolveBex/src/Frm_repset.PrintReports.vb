' Builds one of eight Stimulsoft reports over set records and either previews it or opens it in
' the report designer. The checked RadioButton decides the SQL, the filters and the .mrt layout
' file. PrintData opens the shared connection myConn for the provider chosen by myDatabasetype and
' fills a DataSet through the shared myAdapter. For some report kinds it also fills extra columns
' or builds one row per month, using the shared myCmd and mySqldr, before handing the data to the
' report. SqlLiteral prepares every text value that is spliced into the SQL between quotes.
Partial Public Class Frm_repset
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Turns a value into text to sit inside single quotes in SQL. Nothing and DBNull give "". Each
    ''' ' becomes '', and only when myDatabasetype is 2 each \ is first doubled as well. Example:
    ''' ab'c gives ab''c; on type 2, a\b'c gives a\\b''c.
    ''' </summary>
    Private Function SqlLiteral(ByVal mValue As Object) As String
        If mValue Is Nothing OrElse IsDBNull(mValue) Then Return ""
        Dim mText As String = CStr(mValue)
        ' Backslashes are doubled only for type 2 (the MySql provider), whose string literals
        ' treat \ as an escape character; the other two providers keep it as a plain character.
        If myDatabasetype = 2 Then mText = mText.Replace("\", "\\")
        Return mText.Replace("'", "''")
    End Function

    ''' <summary>
    ''' An mChkprintdata of "P" previews the report with Show, and any other value opens the
    ''' designer. When mCanprint (for preview) or mCandesign (for design) is "N", the call returns
    ''' before any database work and before the cursor changes.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then Exit Sub
        Else
            If mCandesign = "N" Then Exit Sub
        End If


        ' Chooses the connection class from myDatabasetype: 0 for OleDb (Access), 1 for SqlClient,
        ' 2 for MySql. Every adapter block below repeats the same three cases, so that adapter,
        ' command and connection all belong to one provider.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection 'MICROSOFT ACCESS
            Case 1
                myConn = New SqlClient.SqlConnection 'SQL SERVER
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        ' These are shared by whichever report block runs: mReport is one StiReport that is loaded
        ' from a file, and mSql is rebuilt from scratch inside each block.
        Dim mDataSet As DataSet
        Dim mReport As New Stimulsoft.Report.StiReport
        Dim mSql As String = ""
        Dim mReportFile As String


        Dim i As Integer, myrow As DataRow
        Try
            ' The wait cursor is put back in Finally, which also runs after each early Exit Sub
            ' and after any exception.
            Cursor.Current = Cursors.WaitCursor
            With myConn
                ' Closing first keeps the ConnectionString assignment legal if myConn is already
                ' open. ADO.NET connections refuse a new connection string while they are open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Each report kind is its own If block, tested in turn. Every block follows the same
            ' order: build the SQL, fill mDataSet through a provider-specific adapter, and stop
            ' with mNotFoundMsg when a preview would be empty. Then it loads and compiles the
            ' matching .mrt file, sets its variables, registers the data, and calls Show or
            ' Design.
            If RadioButton1.Checked = True Then
                mSql = "Select * From Sethead "
                ' The date bounds from SeekDate are spliced in without quotes, and Between
                ' includes both end days. Only rows of the current branch myBranchNo are read.
                ' This block adds no Order by, unlike the blocks that follow.
                mSql = mSql & " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                mSql = mSql & " And BranchNo='" & SqlLiteral(myBranchNo) & "' "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)
                End Select
                mDataSet = New DataSet
                ' Fill creates a table named "Sethead" in the new DataSet. The empty check below
                ' looks the table up by this name.
                myAdapter.Fill(mDataSet, "Sethead")

                ' The empty-result message applies only to preview. The design path carries on
                ' with an empty table and still opens the designer.
                If mChkprintdata = "P" Then
                    If mDataSet.Tables("Sethead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                ' A backslash is placed between myReportPath and the file name, so the path must
                ' not already end with one.
                mReportFile = myReportPath & "\Rep_setbyday.mrt"

                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mReport.Load(mReportFile)
                ' Variables are set after Compile, on the compiled report, through its indexer by
                ' variable name. Showcondition receives the label captions and the chosen dates as
                ' the printed filter line.
                mReport.Compile()
                mReport("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & "  " & LbEndday.Text & ": " & TxtEndday.DateTime.Date
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName
                ' RegData passes the filled DataSet to the report before Show or Design renders
                ' it.
                mReport.RegData(mDataSet)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If

            End If
            If RadioButton2.Checked = True Then
                mSql = "Select * From Sethead "
                mSql = mSql & " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                ' Sets the code range from the two text boxes. When both are filled, Between is
                ' used and includes both ends. When only one is filled, the query tests equality
                ' on that one. When both are empty, no code filter is added. Example: begin P01
                ' and an empty end give Projectcode ='P01'.
                If TxtMultibegin.Text <> "" And TxtMultiend.Text <> "" Then
                    mSql = mSql & " And Projectcode Between '" & SqlLiteral(TxtMultibegin.Text) & "' And '" & SqlLiteral(TxtMultiend.Text) & "' "
                Else
                    If TxtMultibegin.Text = "" And TxtMultiend.Text <> "" Then
                        mSql = mSql & " And Projectcode ='" & SqlLiteral(TxtMultiend.Text) & "' "
                    ElseIf TxtMultibegin.Text <> "" And TxtMultiend.Text = "" Then
                        mSql = mSql & " And Projectcode ='" & SqlLiteral(TxtMultibegin.Text) & "' "
                    End If
                End If
                mSql = mSql & " And BranchNo='" & SqlLiteral(myBranchNo) & "' "
                ' Sorting by Days gives the report its rows in date order.
                mSql = mSql & " Order by Days "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)
                End Select
                mDataSet = New DataSet
                myAdapter.Fill(mDataSet, "Sethead")
                If mChkprintdata = "P" Then
                    If mDataSet.Tables("Sethead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                mReportFile = myReportPath & "\Rep_setbyprojectcode.mrt"
                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mReport.Load(mReportFile)
                mReport.Compile()
                ' The code bounds are printed exactly as typed, including empty ones.
                mReport("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & "  " & LbEndday.Text & ": " & TxtEndday.DateTime.Date & "  " & LbMultibegin.Text & ": " & TxtMultibegin.Text & "  " & LbMultiend.Text & ": " & TxtMultiend.Text
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName
                mReport.RegData(mDataSet)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If

            End If


            If RadioButton3.Checked = True Then
                mSql = "Select * From Sethead "
                mSql = mSql & " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                ' Uses the same range rule as the project-code report, here applied to Setcode.
                If TxtMultibegin.Text <> "" And TxtMultiend.Text <> "" Then
                    mSql = mSql & " And Setcode Between '" & SqlLiteral(TxtMultibegin.Text) & "' And '" & SqlLiteral(TxtMultiend.Text) & "' "
                Else
                    If TxtMultibegin.Text = "" And TxtMultiend.Text <> "" Then
                        mSql = mSql & " And Setcode ='" & SqlLiteral(TxtMultiend.Text) & "' "
                    ElseIf TxtMultibegin.Text <> "" And TxtMultiend.Text = "" Then
                        mSql = mSql & " And Setcode ='" & SqlLiteral(TxtMultibegin.Text) & "' "
                    End If
                End If
                mSql = mSql & " And BranchNo='" & SqlLiteral(myBranchNo) & "' "
                mSql = mSql & " Order by Days "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)
                End Select
                mDataSet = New DataSet
                myAdapter.Fill(mDataSet, "Sethead")
                If mChkprintdata = "P" Then
                    If mDataSet.Tables("Sethead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                mReportFile = myReportPath & "\Rep_setbysetcode.mrt"
                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mReport.Load(mReportFile)
                mReport.Compile()
                ' The set-code captions LbStbegin and LbStend label the values from the same
                ' TxtMultibegin and TxtMultiend boxes that the other reports use.
                mReport("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & "  " & LbEndday.Text & ": " & TxtEndday.DateTime.Date & "  " & LbStbegin.Text & ": " & TxtMultibegin.Text & "  " & LbStend.Text & ": " & TxtMultiend.Text
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName
                mReport.RegData(mDataSet)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If

            If RadioButton4.Checked = True Then
                ' Selecting Setdes a second time under the name Locationdes gives the filled table
                ' a Locationdes column. The loop below writes over that column in every row.
                mSql = "Select Sethead.*,Sethead.Setdes As Locationdes From Sethead "
                mSql = mSql & " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                ' Entry 0 of ComboLocationmain adds no location filter. Any other entry filters on
                ' the code returned by GetLocationcode.
                If ComboLocationmain.SelectedIndex <> 0 Then
                    mSql = mSql & " And Setlocationcode ='" & SqlLiteral(GetLocationcode()) & "' "
                End If
                mSql = mSql & " And BranchNo='" & SqlLiteral(myBranchNo) & "' "
                mSql = mSql & " Order by Days "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)
                End Select
                mDataSet = New DataSet
                myAdapter.Fill(mDataSet, "Sethead")
                If mChkprintdata = "P" Then
                    If mDataSet.Tables("Sethead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If


                ' Runs one lookup per Sethead row in the Locationcode table, by that row's
                ' Setlocationcode. A match copies its Locationdes into the row, and no match
                ' stores "". With n rows this makes n extra queries on the same open connection.
                For i = 0 To mDataSet.Tables("Sethead").Rows.Count - 1

                    mSql = " Select * From Locationcode Where Locationcode ='" & SqlLiteral(mDataSet.Tables("Sethead").Rows(i)("Setlocationcode")) & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    ' Read moves to the first row when one exists, and HasRows then chooses
                    ' between the looked-up text and "".
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        mDataSet.Tables("Sethead").Rows(i)("Locationdes") = mySqldr.Item("Locationdes")

                    Else
                        mDataSet.Tables("Sethead").Rows(i)("Locationdes") = ""
                    End If
                    ' The reader is closed on each pass because myCmd runs again on the same
                    ' connection in the next pass, and an open reader would block that.
                    mySqldr.Close()
                Next


                mReportFile = myReportPath & "\Rep_setbylocationcode.mrt"
                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mReport.Load(mReportFile)
                mReport.Compile()
                ' Prints the combo's visible text, so entry 0 prints whatever that entry shows.
                mReport("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & "  " & LbEndday.Text & ": " & TxtEndday.DateTime.Date & "  " & LbLocationmain.Text & ": " & ComboLocationmain.Text
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName
                mReport.RegData(mDataSet)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If

            If RadioButton5.Checked = True Then
                ' Reads View_set into a table of the same name. The empty check and the report
                ' both refer to "View_set" rather than "Sethead".
                mSql = "Select * From View_set "
                mSql = mSql & " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                mSql = mSql & " And BranchNo='" & SqlLiteral(myBranchNo) & "' "
                mSql = mSql & " Order by Days "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)
                End Select
                mDataSet = New DataSet
                myAdapter.Fill(mDataSet, "View_set")
                If mChkprintdata = "P" Then
                    If mDataSet.Tables("View_set").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                mReportFile = myReportPath & "\Rep_setdetailbyday.mrt"
                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mReport.Load(mReportFile)
                mReport.Compile()
                mReport("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & "  " & LbEndday.Text & ": " & TxtEndday.DateTime.Date
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName
                mReport.RegData(mDataSet)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If


            If RadioButton6.Checked = True Then
                mSql = "Select * From View_set "
                mSql = mSql & " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                ' Uses the same code range rule as the earlier blocks, applied to Projectcode in
                ' View_set.
                If TxtMultibegin.Text <> "" And TxtMultiend.Text <> "" Then
                    mSql = mSql & " And Projectcode Between '" & SqlLiteral(TxtMultibegin.Text) & "' And '" & SqlLiteral(TxtMultiend.Text) & "' "
                Else
                    If TxtMultibegin.Text = "" And TxtMultiend.Text <> "" Then
                        mSql = mSql & " And Projectcode ='" & SqlLiteral(TxtMultiend.Text) & "' "
                    ElseIf TxtMultibegin.Text <> "" And TxtMultiend.Text = "" Then
                        mSql = mSql & " And Projectcode ='" & SqlLiteral(TxtMultibegin.Text) & "' "
                    End If
                End If
                mSql = mSql & " And BranchNo='" & SqlLiteral(myBranchNo) & "' "
                mSql = mSql & " Order by Days "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)
                End Select
                mDataSet = New DataSet
                myAdapter.Fill(mDataSet, "View_set")
                If mChkprintdata = "P" Then
                    If mDataSet.Tables("View_set").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                mReportFile = myReportPath & "\Rep_setdetailbyprojectcode.mrt"
                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mReport.Load(mReportFile)
                mReport.Compile()
                mReport("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & "  " & LbEndday.Text & ": " & TxtEndday.DateTime.Date & "  " & LbMultibegin.Text & ": " & TxtMultibegin.Text & "  " & LbMultiend.Text & ": " & TxtMultiend.Text
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName
                mReport.RegData(mDataSet)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If

            If RadioButton7.Checked = True Then
                ' This Fill creates the Sethead table with the three columns Months, Setinputquan
                ' and Totalsetcost, which NewRow below relies on. Any rows matching the Docno
                ' literal would stay ahead of the month rows.
                mSql = "Select Projectcode As Months, Setinputquan, Totalsetcost From Sethead "
                mSql = mSql & " Where Docno ='XXXXXBLANKXXXXX' "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)
                End Select
                mDataSet = New DataSet
                myAdapter.Fill(mDataSet, "Sethead")

                Dim myyyy As Integer = 0
                ' An empty year leaves myyyy at 0. A value above 2500 has 543 subtracted, so 2566
                ' gives 2023, while 2023 is kept as it is. Text that is not a number makes CInt
                ' throw, which ends in the Catch message.
                If Trim(TxtYear.Text).Length > 0 Then
                    If CInt(TxtYear.Text) > 2500 Then
                        myyyy = CInt(TxtYear.Text) - 543
                    Else
                        myyyy = CInt(TxtYear.Text)
                    End If
                End If
                ' The progress bar moves one step per month, from 0 to 12.
                ProgressBar.Maximum = 12
                ProgressBar.Minimum = 0
                Dim j As Integer

                ' Runs one summing query per month j of year myyyy for the single code in
                ' TxtMultibegin; TxtMultiend is not read here. Group By returns at most one row
                ' per month, and each pass adds exactly one row, so the months come out in order
                ' from 1 to 12.
                For j = 1 To 12
                    mSql = "Select  Projectcode As Months ,Sum(Setinputquan) As Setinputquans,Sum(Totalsetcost) As Totalsetcosts From Sethead "
                    mSql = mSql & " Where Month(Days) =" & j & " And  Year(Days)=" & myyyy & " "
                    mSql = mSql & " And Projectcode ='" & SqlLiteral(TxtMultibegin.Text) & "' "
                    mSql = mSql & " And BranchNo='" & SqlLiteral(myBranchNo) & "' "
                    mSql = mSql & " Group By Projectcode "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    Dim mname As String = ""
                    If mySqldr.HasRows = True Then
                        myrow = mDataSet.Tables("Sethead").NewRow
                        ' Months below 10 get a leading zero: j = 3 gives "03", while j = 11 is
                        ' written as 11.
                        If j < 10 Then
                            myrow("Months") = "0" & j
                        Else
                            myrow("Months") = j
                        End If

                        ' A null sum becomes 0.0, so each month row carries numbers for the
                        ' report's totals.
                        If Not IsDBNull(mySqldr.Item("Setinputquans")) Then
                            myrow("Setinputquan") = mySqldr.Item("Setinputquans")
                        Else
                            myrow("Setinputquan") = 0.0
                        End If

                        If Not IsDBNull(mySqldr.Item("Totalsetcosts")) Then
                            myrow("Totalsetcost") = mySqldr.Item("Totalsetcosts")
                        Else
                            myrow("Totalsetcost") = 0.0
                        End If
                        mDataSet.Tables("Sethead").Rows.Add(myrow)
                    Else
                        ' A month with no matching records still gets a row with zero quantity and
                        ' cost, so the report always shows all twelve months.
                        myrow = mDataSet.Tables("Sethead").NewRow
                        If j < 10 Then
                            myrow("Months") = "0" & j
                        Else
                            myrow("Months") = j
                        End If
                        myrow("Setinputquan") = 0.0
                        myrow("Totalsetcost") = 0.0
                        mDataSet.Tables("Sethead").Rows.Add(myrow)
                    End If
                    mySqldr.Close()
                    ' The bar advances after each month's reader is closed.
                    ProgressBar.Value = j
                Next
                ProgressBar.Value = ProgressBar.Maximum

                ' The heading description comes from the Projectcode table for the same code. When
                ' nothing matches, it stays "".
                mSql = " Select * From Projectcode  Where Projectcode ='" & SqlLiteral(TxtMultibegin.Text) & "' "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSql
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                Dim mProjectdes As String = ""
                If mySqldr.HasRows = True Then
                    mProjectdes = mySqldr.Item("Projectdes")
                Else
                    mProjectdes = ""
                End If
                mySqldr.Close()
                ' After the month loop the table holds at least the twelve month rows, so this
                ' check does not stop the preview.
                If mChkprintdata = "P" Then
                    If mDataSet.Tables("Sethead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                mReportFile = myReportPath & "\Rep_setanalysisbyprojectcode.mrt"
                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mReport.Load(mReportFile)
                mReport.Compile()
                ' Prints the code, its description and the year as typed, before the 543
                ' adjustment.
                mReport("Showcondition") = LbMultibegin.Text & ": " & TxtMultibegin.Text & ": " & mProjectdes & "   " & LbYear.Text & ": " & TxtYear.Text
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName
                mReport.RegData(mDataSet)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If


            If RadioButton8.Checked = True Then
                ' Builds the same month-by-month table as the project analysis, keyed on Setcode
                ' instead of Projectcode.
                mSql = "Select Setcode As Months, Setinputquan, Totalsetcost From Sethead "
                mSql = mSql & " Where Docno ='XXXXXBLANKXXXXX' "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)
                End Select
                mDataSet = New DataSet
                myAdapter.Fill(mDataSet, "Sethead")

                ' Uses the same year rule: empty gives 0, and a value above 2500 has 543
                ' subtracted.
                Dim myyyy As Integer = 0
                If Trim(TxtYear.Text).Length > 0 Then
                    If CInt(TxtYear.Text) > 2500 Then
                        myyyy = CInt(TxtYear.Text) - 543
                    Else
                        myyyy = CInt(TxtYear.Text)
                    End If
                End If
                ProgressBar.Maximum = 12
                ProgressBar.Minimum = 0
                Dim j As Integer

                For j = 1 To 12
                    ' Makes one summed row per month for the set code in TxtMultibegin, with null
                    ' sums and missing months stored as 0.0.
                    mSql = "Select Setcode As Months ,Sum(Setinputquan) As Setinputquans,Sum(Totalsetcost) As Totalsetcosts From Sethead "
                    mSql = mSql & " Where Month(Days) =" & j & " And  Year(Days)=" & myyyy & " "
                    mSql = mSql & " And Setcode ='" & SqlLiteral(TxtMultibegin.Text) & "' "
                    mSql = mSql & " And BranchNo='" & SqlLiteral(myBranchNo) & "' "
                    mSql = mSql & " Group By Setcode "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()

                    If mySqldr.HasRows = True Then
                        myrow = mDataSet.Tables("Sethead").NewRow
                        If j < 10 Then
                            myrow("Months") = "0" & j
                        Else
                            myrow("Months") = j
                        End If

                        If Not IsDBNull(mySqldr.Item("Setinputquans")) Then
                            myrow("Setinputquan") = mySqldr.Item("Setinputquans")
                        Else
                            myrow("Setinputquan") = 0.0
                        End If

                        If Not IsDBNull(mySqldr.Item("Totalsetcosts")) Then
                            myrow("Totalsetcost") = mySqldr.Item("Totalsetcosts")
                        Else
                            myrow("Totalsetcost") = 0.0
                        End If
                        mDataSet.Tables("Sethead").Rows.Add(myrow)
                    Else
                        myrow = mDataSet.Tables("Sethead").NewRow
                        If j < 10 Then
                            myrow("Months") = "0" & j
                        Else
                            myrow("Months") = j
                        End If
                        myrow("Setinputquan") = 0.0
                        myrow("Totalsetcost") = 0.0
                        mDataSet.Tables("Sethead").Rows.Add(myrow)
                    End If
                    mySqldr.Close()
                    ProgressBar.Value = j
                Next
                ProgressBar.Value = ProgressBar.Maximum

                ' The heading description comes from Stcodemain, matched on Stcode with the text
                ' from TxtMultibegin. When nothing matches, it stays "".
                mSql = " Select * From Stcodemain  Where Stcode='" & SqlLiteral(TxtMultibegin.Text) & "' "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSql
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                Dim mStdes As String = ""
                If mySqldr.HasRows = True Then
                    mStdes = mySqldr.Item("Stdes")
                Else
                    mStdes = ""
                End If
                mySqldr.Close()

                If mChkprintdata = "P" Then
                    If mDataSet.Tables("Sethead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                mReportFile = myReportPath & "\Rep_setanalysisbysetcode.mrt"
                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mReport.Load(mReportFile)
                mReport.Compile()
                ' Uses the set-code caption LbStbegin together with the description found above.
                mReport("Showcondition") = LbStbegin.Text & ": " & TxtMultibegin.Text & ": " & mStdes & "   " & LbYear.Text & ": " & TxtYear.Text
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName
                mReport.RegData(mDataSet)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If
            ' Closes the connection on the normal path; Finally closes it again on every path.
            myConn.Close()
        Catch ex As Exception
            ' Any exception, such as a failed query, a missing .mrt file or a non-numeric year,
            ' shows mErrorMsg followed by the exception text, and the method then returns
            ' normally.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Runs after a normal finish, an early Exit Sub or a caught exception, so the cursor
            ' and the connection are always reset.
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

End Class
