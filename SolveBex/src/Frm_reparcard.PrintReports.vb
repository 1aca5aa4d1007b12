' Produces Stimulsoft reports for the form. PrintData opens a connection for the provider selected
' by myDatabasetype. For each checked option button it builds a SQL string, fills a DataSet
' through the shared myAdapter, and sometimes patches columns row by row through myCmd and
' mySqldr. It then loads a .mrt template from myReportPath, sets the template's variables, and
' either previews or designs it. SqlQuoteText handles every code taken from the text boxes or from
' fetched rows before that code goes into a single-quoted SQL literal. The connection opens before
' any query runs and is closed on every exit path, including the early returns for empty results
' and errors.
Partial Public Class Frm_reparcard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Makes a value fit inside a single-quoted SQL literal. Concatenating with "" turns Nothing
    ''' into an empty string and any other object into its string form. For myDatabasetype 2 (MySQL)
    ''' backslashes are doubled first, because that server treats a backslash inside a literal as an
    ''' escape by default. Every provider then gets each single quote doubled. Example: AB'C\1
    ''' becomes AB''C\\1 on MySQL and AB''C\1 on the other two providers.
    ''' </summary>
    Private Function SqlQuoteText(ByVal mText As Object) As String
        Dim myText As String = mText & ""
        If myDatabasetype = 2 Then myText = myText.Replace("\", "\\")
        Return myText.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Shared entry point for preview and design. The option buttons are tested one after another
    ''' in a fixed order, and each checked one runs its own query, its own row fix-ups and its own
    ''' template. mystimulreport is loaded from that branch's .mrt file before being shown or
    ''' designed.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        ' "P" means preview and is gated by mCanprint; any other value means design and is gated
        ' by mCandesign. Only the exact value "N" in the matching flag stops the call, and it does
        ' so before any connection or cursor change, so nothing needs cleaning up.
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then Exit Sub
        Else
            If mCandesign = "N" Then Exit Sub
        End If
        Dim myStrSql, myReportFile As String
        Dim mySr As String
        Dim mySrdos As String
        Dim myDataSet, myDataSet2 As DataSet
        Dim j As Integer
        ' Loop counters for the per-row passes. k is used by both the summary-by-code option and
        ' the credit-limit option, and ix walks the second DataSet in the credit-limit option.
        Dim k, l, m, v, ix As Integer
        ' Running Totalcredit sum for the credit-limit option, reset to zero for each code.
        Dim myTotalamt As Decimal

        ' Creates a fresh connection object of the matching provider: 0 OleDb, 1 SqlClient, 2
        ' MySQL. Any other value leaves myConn holding whatever object it had before the call.
        ' Every branch below makes the same three-way choice for its adapter and command, so the
        ' three must stay in step. myCmd is not re-created, so it has to be a command of the same
        ' provider for the per-row lookups to accept this connection.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection  'STARTUP DATABASE
            Case 1
                myConn = New SqlClient.SqlConnection  'STARTUP DATABASE
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection 'STARTUP DATABASE
        End Select
        ' One report object serves the whole call. Each branch loads its own template into it,
        ' which replaces whatever layout it held before.
        Dim mystimulreport As New Stimulsoft.Report.StiReport()

        myStrSql = "" : mySr = "" : mySrdos = ""
        ' Everything from here on sits inside Try, so every exit passes through Finally, which
        ' restores the cursor and closes the connection. That includes the Exit Sub on an empty
        ' result.
        Try
            ' The wait cursor is reset in Finally and again just before each not-found message
            ' box, so the box never appears under a busy cursor.
            Cursor.Current = Cursors.WaitCursor
            With myConn
                ' For a connection created just above, this is already closed. The check matters
                ' only when myDatabasetype fell outside 0 to 2 and myConn kept an earlier,
                ' possibly open, object; the connection string of an open connection cannot be
                ' changed.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Document listing filtered on Days within the chosen range and optionally by Arcode.
            ' Arname and Araddr are selected as copies of Arcode only to create string columns in
            ' the DataTable. The loop below replaces Arname with the title and name from the
            ' Arcode table, and Araddr keeps holding the code.
            If RadioButton1.Checked = True Then
                myStrSql = "Select Arcode,Arcode As Arname,Arcode As Araddr,Days,Dateline,Times,Refdoc,Taxdoc,Totalmoney,Totalpayment,Totalreduce,Totaladd,Totalcredit "
                myStrSql = myStrSql + "From Arcard " & _
                                "Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                ' Both boxes filled gives an inclusive Between range compared as text. Only one
                ' box filled matches that single code exactly. Both empty adds no code condition.
                ' Example: begin A001 and end A010 select by string order, so a code such as A0015
                ' falls inside while A0100 does not.
                If TxtMultibegin.Text <> "" And TxtMultiend.Text <> "" Then
                    myStrSql = myStrSql + " And Arcode Between '" & SqlQuoteText(TxtMultibegin.Text) & "' And '" & SqlQuoteText(TxtMultiend.Text) & "' "
                ElseIf TxtMultibegin.Text = "" And TxtMultiend.Text <> "" Then
                    myStrSql = myStrSql + " And Arcode ='" & SqlQuoteText(TxtMultiend.Text) & "' "
                ElseIf TxtMultibegin.Text <> "" And TxtMultiend.Text = "" Then
                    myStrSql = myStrSql + " And Arcode ='" & SqlQuoteText(TxtMultibegin.Text) & "' "
                End If
                ' There is no leading space here; this relies on every earlier fragment ending
                ' with a space. Only rows whose Status is X take part.
                myStrSql = myStrSql + "And Status='X' "
                ' The Group By lists every real selected column, and the aliases are just Arcode
                ' again. Rows identical in all of these collapse into one, which acts like a
                ' DISTINCT without summing anything.
                myStrSql = myStrSql + "Group By Arcode,Days,Dateline,Times,Refdoc,Taxdoc,Totalmoney,Totalpayment,Totalreduce,Totaladd,Totalcredit "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(myStrSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myStrSql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(myStrSql, myConn)
                End Select
                myDataSet = New DataSet
                ' myConn is already open, so Fill runs on it and leaves it open for the lookups
                ' that follow. The table name Arcard given here is the name under which the report
                ' later finds the data.
                myAdapter.Fill(myDataSet, "Arcard")
                ' One extra query per row: the Arcode table is read for that row's code through
                ' the shared myCmd. The reader must be closed before the next iteration, because a
                ' provider may refuse a new command on a connection that still has an open reader.
                For j = 0 To myDataSet.Tables("Arcard").Rows.Count - 1
                    myStrSql = "Select * From Arcode Where Arcode='" & SqlQuoteText(myDataSet.Tables("Arcard").Rows(j).Item("Arcode")) & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = myStrSql
                        .Connection = myConn
                        ' Whatever transaction object myTr currently holds is attached to the
                        ' command; these lookups only read.
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                    End With
                    ' Read moves to the first row, and HasRows then tells whether the code was
                    ' found. Only that first row is used. With no match, Arname keeps the code the
                    ' query copied into it.
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        ' Title and name are joined with two spaces; a title T and a name N give
                        ' "T  N". The two values are concatenated as objects, so a null in either
                        ' part joins as text rather than stopping the loop.
                        myDataSet.Tables("Arcard").Rows(j).Item("Arname") = mySqldr.Item("Artitle") & "  " & mySqldr.Item("Arname")
                    End If
                    mySqldr.Close()
                Next

                ' Only preview refuses an empty result. In design mode an empty DataSet is still
                ' registered, so the template can be opened and edited with no matching data.
                If mChkprintdata = "P" Then   'IF PRINT DATA
                    If myDataSet.Tables("Arcard").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        ' Exit Sub inside Try still runs Finally, which closes the connection a
                        ' second time. Closing an already closed ADO.NET connection raises no
                        ' error.
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                ' Each branch names a fixed template file inside myReportPath. The template's
                ' field names must match the columns this branch selects, including the aliased
                ' ones.
                myReportFile = myReportPath + "\" + "Rep_arcardbyarcodeday.mrt"
                mystimulreport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                ' The script language is set before Load, and Compile follows Load. The variable
                ' assignments below come after Compile, so they act on the compiled report rather
                ' than on the defaults stored in the file.
                mystimulreport.Load(myReportFile)
                mystimulreport.Compile()
                ' Showcondition is the date caption: each label's text followed by its date in the
                ' current culture's short format, separated by a run of spaces.
                mystimulreport("Showcondition") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & _
                                                  LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                ' Showcondition2 repeats the raw text box contents, not the quoted form sent to
                ' SQL. An empty box therefore shows as just its label.
                mystimulreport("Showcondition2") = LbArcodeBegin.Text & "  " & TxtMultibegin.Text & "    " & _
                                                    LbArcodeEnd.Text & "  " & TxtMultiend.Text
                mystimulreport("Companyname") = myCompanyName
                mystimulreport("Printname") = myUserName
                ' RegData hands the filled DataSet to the report. Its single table, named in Fill
                ' above, is what the template's data source has to reference.
                mystimulreport.RegData(myDataSet)
                ' The same flag that chose the permission check chooses the viewer: Show previews,
                ' and Design opens the template designer with the data attached.
                If mChkprintdata = "P" Then
                    mystimulreport.Show()
                Else
                    mystimulreport.Design()
                End If
            End If

            ' Summary per Arcode over all dates and all codes; this option ignores the form's date
            ' and code boxes. Each total column is summed over rows with Status X.
            If RadioButton2.Checked = True Then
                myStrSql = "Select Arcode,Arcode As Arname,Sum(Totalmoney) As Totalmoneys,Sum(Totalpayment) As Totalpayments,Sum(Totalreduce) As Totalreduces,Sum(Totaladd) As Totaladds,Sum(Totalcredit) As Totalcredits "
                myStrSql = myStrSql + "From Arcard " & _
                                "Where Status='X' "
                myStrSql = myStrSql + "Group By Arcode "
                ' Having keeps only codes whose summed Totalcredit is above zero. Example: credits
                ' of 300 and -300 add up to 0, so that code is dropped, while 300 and -100 leave
                ' 200 and it stays.
                myStrSql = myStrSql + "Having Sum(Totalcredit)  > 0"
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(myStrSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myStrSql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(myStrSql, myConn)
                End Select
                myDataSet = New DataSet
                myAdapter.Fill(myDataSet, "Arcard")
                ' Same title-and-name lookup as the first option, run once per grouped code
                ' instead of once per document.
                For k = 0 To myDataSet.Tables("Arcard").Rows.Count - 1
                    myStrSql = "Select * From Arcode Where Arcode='" & SqlQuoteText(myDataSet.Tables("Arcard").Rows(k).Item("Arcode")) & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = myStrSql
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        myDataSet.Tables("Arcard").Rows(k).Item("Arname") = mySqldr.Item("Artitle") & "  " & mySqldr.Item("Arname")
                    End If
                    mySqldr.Close()
                Next

                If mChkprintdata = "P" Then   'IF PRINT DATA
                    If myDataSet.Tables("Arcard").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                ' This template receives only the company and printer name variables. No condition
                ' caption is set, because this query takes no range from the form.
                myReportFile = myReportPath + "\" + "Rep_arcardbyarcode.mrt"
                mystimulreport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mystimulreport.Load(myReportFile)
                mystimulreport.Compile()
                mystimulreport("Companyname") = myCompanyName
                mystimulreport("Printname") = myUserName
                mystimulreport.RegData(myDataSet)
                If mChkprintdata = "P" Then
                    mystimulreport.Show()
                Else
                    mystimulreport.Design()
                End If
            End If

            ' Same as the first option, except that the date range applies to Dateline instead of
            ' Days and a different template is loaded.
            If RadioButton4.Checked = True Then
                myStrSql = "Select Arcode,Arcode As Arname,Arcode As Araddr,Days,Dateline,Times,Refdoc,Taxdoc,Totalmoney,Totalpayment,Totalreduce,Totaladd,Totalcredit "
                myStrSql = myStrSql + "From Arcard " & _
                                "Where Dateline Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                If TxtMultibegin.Text <> "" And TxtMultiend.Text <> "" Then
                    myStrSql = myStrSql + " And Arcode Between '" & SqlQuoteText(TxtMultibegin.Text) & "' And '" & SqlQuoteText(TxtMultiend.Text) & "' "
                ElseIf TxtMultibegin.Text = "" And TxtMultiend.Text <> "" Then
                    myStrSql = myStrSql + " And Arcode ='" & SqlQuoteText(TxtMultiend.Text) & "' "
                ElseIf TxtMultibegin.Text <> "" And TxtMultiend.Text = "" Then
                    myStrSql = myStrSql + " And Arcode ='" & SqlQuoteText(TxtMultibegin.Text) & "' "
                End If
                myStrSql = myStrSql + "And Status='X' "
                myStrSql = myStrSql + "Group By Arcode,Days,Dateline,Times,Refdoc,Taxdoc,Totalmoney,Totalpayment,Totalreduce,Totaladd,Totalcredit "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(myStrSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myStrSql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(myStrSql, myConn)
                End Select
                myDataSet = New DataSet
                myAdapter.Fill(myDataSet, "Arcard")
                For l = 0 To myDataSet.Tables("Arcard").Rows.Count - 1
                    ' Same title-and-name lookup as the first option, applied to the rows selected
                    ' by Dateline.
                    myStrSql = "Select * From Arcode Where Arcode='" & SqlQuoteText(myDataSet.Tables("Arcard").Rows(l).Item("Arcode")) & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = myStrSql
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        myDataSet.Tables("Arcard").Rows(l).Item("Arname") = mySqldr.Item("Artitle") & "  " & mySqldr.Item("Arname")
                    End If
                    mySqldr.Close()
                Next

                If mChkprintdata = "P" Then   'IF PRINT DATA
                    If myDataSet.Tables("Arcard").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                myReportFile = myReportPath + "\" + "Rep_arcardbydateline.mrt"
                mystimulreport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mystimulreport.Load(myReportFile)
                mystimulreport.Compile()
                mystimulreport("Showcondition") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & _
                                                  LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                mystimulreport("Showcondition2") = LbArcodeBegin.Text & "  " & TxtMultibegin.Text & "    " & _
                                                    LbArcodeEnd.Text & "  " & TxtMultiend.Text
                mystimulreport("Companyname") = myCompanyName
                mystimulreport("Printname") = myUserName
                mystimulreport.RegData(myDataSet)
                If mChkprintdata = "P" Then
                    mystimulreport.Show()
                Else
                    mystimulreport.Design()
                End If
            End If

            ' Reads every column of Arpayhead in the Days range with no code or status condition.
            ' Nothing is patched row by row, so the filled table goes straight to the report.
            If RadioButton5.Checked = True Then
                myStrSql = "Select * "
                myStrSql = myStrSql + "From Arpayhead " & _
                                    "Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & "  "
                ' Days, then Times, then Docno fix the print order; the template receives rows
                ' already in this sequence.
                myStrSql = myStrSql + "Order By Days,Times,Docno "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(myStrSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myStrSql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(myStrSql, myConn)
                End Select
                myDataSet = New DataSet
                ' The table is registered as Arpayhead, which is the name the template must use
                ' for its data source.
                myAdapter.Fill(myDataSet, "Arpayhead")

                If mChkprintdata = "P" Then   'IF PRINT DATA
                    If myDataSet.Tables("Arpayhead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                myReportFile = myReportPath + "\" + "Rep_arpaybydays.mrt"
                mystimulreport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mystimulreport.Load(myReportFile)
                mystimulreport.Compile()
                mystimulreport("Showcondition") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & _
                                                  LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                mystimulreport("Companyname") = myCompanyName
                mystimulreport("Printname") = myUserName
                mystimulreport.RegData(myDataSet)
                If mChkprintdata = "P" Then
                    mystimulreport.Show()
                Else
                    mystimulreport.Design()
                End If
            End If

            ' View_arpay rows in the Days range, optionally narrowed by Arcode with the same
            ' three-way box rule as the first option. Taxdoc is the last tiebreak in the ordering.
            If RadioButton6.Checked = True Then
                myStrSql = "Select * "
                myStrSql = myStrSql + "From View_arpay " & _
                                    "Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & "  "
                If TxtMultibegin.Text <> "" And TxtMultiend.Text <> "" Then
                    myStrSql = myStrSql + " And Arcode Between '" & SqlQuoteText(TxtMultibegin.Text) & "' And '" & SqlQuoteText(TxtMultiend.Text) & "' "
                ElseIf TxtMultibegin.Text = "" And TxtMultiend.Text <> "" Then
                    myStrSql = myStrSql + " And Arcode ='" & SqlQuoteText(TxtMultiend.Text) & "' "
                ElseIf TxtMultibegin.Text <> "" And TxtMultiend.Text = "" Then
                    myStrSql = myStrSql + " And Arcode ='" & SqlQuoteText(TxtMultibegin.Text) & "' "
                End If
                myStrSql = myStrSql + "Order By Days,Times,Docno,Taxdoc "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(myStrSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myStrSql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(myStrSql, myConn)
                End Select
                myDataSet = New DataSet
                ' The table name here is View_arpay, and the not-found check below must look up
                ' the same name.
                myAdapter.Fill(myDataSet, "View_arpay")

                If mChkprintdata = "P" Then   'IF PRINT DATA
                    If myDataSet.Tables("View_arpay").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                myReportFile = myReportPath + "\" + "Rep_arpaybyarcode.mrt"
                mystimulreport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mystimulreport.Load(myReportFile)
                mystimulreport.Compile()
                mystimulreport("Showcondition") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & _
                                                  LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                mystimulreport("Showcondition2") = LbArcodeBegin.Text & "  " & TxtMultibegin.Text & "    " & _
                                                    LbArcodeEnd.Text & "  " & TxtMultiend.Text
                mystimulreport("Companyname") = myCompanyName
                mystimulreport("Printname") = myUserName
                mystimulreport.RegData(myDataSet)
                If mChkprintdata = "P" Then
                    mystimulreport.Show()
                Else
                    mystimulreport.Design()
                End If
            End If

            ' Same view, but the two boxes filter on Usercode instead of Arcode. Username starts
            ' as a copy of the view's Arname, so the column exists, and is then replaced row by
            ' row.
            If RadioButton7.Checked = True Then
                myStrSql = "Select View_arpay.*,Arname As Username "
                myStrSql = myStrSql + "From View_arpay " & _
                                    "Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & "  "
                If TxtMultibegin.Text <> "" And TxtMultiend.Text <> "" Then
                    myStrSql = myStrSql + " And Usercode Between '" & SqlQuoteText(TxtMultibegin.Text) & "' And '" & SqlQuoteText(TxtMultiend.Text) & "' "
                ElseIf TxtMultibegin.Text = "" And TxtMultiend.Text <> "" Then
                    myStrSql = myStrSql + " And Usercode ='" & SqlQuoteText(TxtMultiend.Text) & "' "
                ElseIf TxtMultibegin.Text <> "" And TxtMultiend.Text = "" Then
                    myStrSql = myStrSql + " And Usercode ='" & SqlQuoteText(TxtMultibegin.Text) & "' "
                End If
                myStrSql = myStrSql + "Order By Days,Times,Docno "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(myStrSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myStrSql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(myStrSql, myConn)
                End Select
                myDataSet = New DataSet
                myAdapter.Fill(myDataSet, "View_arpay")
                ' For each row, the Usercode table is read for that row's Usercode through the
                ' shared myCmd. A row whose Usercode has no match keeps the Arname value in
                ' Username.
                For m = 0 To myDataSet.Tables("View_arpay").Rows.Count - 1
                    myStrSql = "Select * From Usercode Where Usercode='" & SqlQuoteText(myDataSet.Tables("View_arpay").Rows(m).Item("Usercode")) & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = myStrSql
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        ' Only the first matching row's Username is used, and it overwrites the
                        ' Arname copy.
                        myDataSet.Tables("View_arpay").Rows(m).Item("Username") = mySqldr.Item("Username")
                    End If
                    mySqldr.Close()
                Next

                If mChkprintdata = "P" Then   'IF PRINT DATA
                    If myDataSet.Tables("View_arpay").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                myReportFile = myReportPath + "\" + "Rep_arpaybyusercode.mrt"
                mystimulreport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mystimulreport.Load(myReportFile)
                mystimulreport.Compile()
                mystimulreport("Showcondition") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & _
                                                  LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                ' The caption uses the Usercode labels, because the boxes hold user codes in this
                ' option.
                mystimulreport("Showcondition2") = LbUsercodeBegin.Text & "  " & TxtMultibegin.Text & "    " & _
                                                    LbUsercodeEnd.Text & "  " & TxtMultiend.Text
                mystimulreport("Companyname") = myCompanyName
                mystimulreport("Printname") = myUserName
                mystimulreport.RegData(myDataSet)
                If mChkprintdata = "P" Then
                    mystimulreport.Show()
                Else
                    mystimulreport.Design()
                End If
            End If


            ' Every View_arpay row in the Days range, with no code condition and no per-row
            ' changes.
            If RadioButton8.Checked = True Then
                myStrSql = "Select * "
                myStrSql = myStrSql + "From View_arpay " & _
                                    "Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & "  "
                myStrSql = myStrSql + "Order By Days,Times,Docno,Taxdoc "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(myStrSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myStrSql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(myStrSql, myConn)
                End Select
                myDataSet = New DataSet
                myAdapter.Fill(myDataSet, "View_arpay")

                If mChkprintdata = "P" Then   'IF PRINT DATA
                    If myDataSet.Tables("View_arpay").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                myReportFile = myReportPath + "\" + "Rep_arpaydetailbyday.mrt"
                mystimulreport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mystimulreport.Load(myReportFile)
                mystimulreport.Compile()
                mystimulreport("Showcondition") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & _
                                                  LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                mystimulreport("Companyname") = myCompanyName
                mystimulreport("Printname") = myUserName
                mystimulreport.RegData(myDataSet)
                If mChkprintdata = "P" Then
                    mystimulreport.Show()
                Else
                    mystimulreport.Design()
                End If
            End If

            ' Same query and ordering as the View_arpay option filtered by Arcode; only the
            ' template file that receives the data differs.
            If RadioButton9.Checked = True Then
                myStrSql = "Select * "
                myStrSql = myStrSql + "From View_arpay " & _
                                    "Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & "  "
                If TxtMultibegin.Text <> "" And TxtMultiend.Text <> "" Then
                    myStrSql = myStrSql + " And Arcode Between '" & SqlQuoteText(TxtMultibegin.Text) & "' And '" & SqlQuoteText(TxtMultiend.Text) & "' "
                ElseIf TxtMultibegin.Text = "" And TxtMultiend.Text <> "" Then
                    myStrSql = myStrSql + " And Arcode ='" & SqlQuoteText(TxtMultiend.Text) & "' "
                ElseIf TxtMultibegin.Text <> "" And TxtMultiend.Text = "" Then
                    myStrSql = myStrSql + " And Arcode ='" & SqlQuoteText(TxtMultibegin.Text) & "' "
                End If
                myStrSql = myStrSql + "Order By Days,Times,Docno,Taxdoc "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(myStrSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myStrSql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(myStrSql, myConn)
                End Select
                myDataSet = New DataSet
                myAdapter.Fill(myDataSet, "View_arpay")

                If mChkprintdata = "P" Then   'IF PRINT DATA
                    If myDataSet.Tables("View_arpay").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                myReportFile = myReportPath + "\" + "Rep_arpaydetailbyarcode.mrt"
                mystimulreport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mystimulreport.Load(myReportFile)
                mystimulreport.Compile()
                mystimulreport("Showcondition") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & _
                                                  LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                mystimulreport("Showcondition2") = LbArcodeBegin.Text & "  " & TxtMultibegin.Text & "    " & _
                                                    LbArcodeEnd.Text & "  " & TxtMultiend.Text
                mystimulreport("Companyname") = myCompanyName
                mystimulreport("Printname") = myUserName
                mystimulreport.RegData(myDataSet)
                If mChkprintdata = "P" Then
                    mystimulreport.Show()
                Else
                    mystimulreport.Design()
                End If
            End If

            ' Joins Arcard with View_arpay on Refdoc and filters by document number instead of
            ' date; the two boxes hold Refdoc values here. Select * over a join brings columns
            ' that exist in both sources twice. Fill keeps the first under its own name and gives
            ' the later one a numeric suffix, such as Refdoc1, which the template must use.
            If RadioButton10.Checked = True Then
                myStrSql = "Select * From Arcard inner join View_arpay on Arcard.Refdoc = View_arpay.Refdoc "
                ' With both boxes empty no Where is added at all, and every joined row is
                ' returned.
                If TxtMultibegin.Text <> "" And TxtMultiend.Text <> "" Then
                    myStrSql = myStrSql + " Where Arcard.Refdoc Between '" & SqlQuoteText(TxtMultibegin.Text) & "' And '" & SqlQuoteText(TxtMultiend.Text) & "' "
                ElseIf TxtMultibegin.Text = "" And TxtMultiend.Text <> "" Then
                    myStrSql = myStrSql + " Where Arcard.Refdoc ='" & SqlQuoteText(TxtMultiend.Text) & "' "
                ElseIf TxtMultibegin.Text <> "" And TxtMultiend.Text = "" Then
                    myStrSql = myStrSql + " Where Arcard.Refdoc ='" & SqlQuoteText(TxtMultibegin.Text) & "' "
                End If
                ' Order By is appended whether or not a Where was added. This works because the
                ' join text and each Where fragment end with a space.
                myStrSql = myStrSql + "Order By Arcard.Days,Arcard.Refdoc "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(myStrSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myStrSql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(myStrSql, myConn)
                End Select
                myDataSet = New DataSet
                ' The joined result is registered under the name Arcard even though it also
                ' carries View_arpay columns.
                myAdapter.Fill(myDataSet, "Arcard")

                If mChkprintdata = "P" Then   'IF PRINT DATA
                    If myDataSet.Tables("Arcard").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                myReportFile = myReportPath + "\" + "Rep_arpayhistorybydoc.mrt"
                mystimulreport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mystimulreport.Load(myReportFile)
                mystimulreport.Compile()
                ' Showcondition uses the Refdoc labels here, and there is no date caption because
                ' no date filter is applied.
                mystimulreport("Showcondition") = LbRefdocBegin.Text & "  " & TxtMultibegin.Text & "    " & _
                                                    LbRefdocEnd.Text & "  " & TxtMultiend.Text
                mystimulreport("Companyname") = myCompanyName
                mystimulreport("Printname") = myUserName
                mystimulreport.RegData(myDataSet)
                If mChkprintdata = "P" Then
                    mystimulreport.Show()
                Else
                    mystimulreport.Design()
                End If
            End If

            ' View_arpay rows optionally narrowed by Arcode. With both boxes empty there is no
            ' Where and every row of the view is read. Item is selected again as CountDays only to
            ' create the column that the loop below overwrites.
            If RadioButton11.Checked = True Then
                myStrSql = "Select View_arpay.*,Item As CountDays From View_arpay "
                If TxtMultibegin.Text <> "" And TxtMultiend.Text <> "" Then
                    myStrSql = myStrSql + " Where Arcode Between '" & SqlQuoteText(TxtMultibegin.Text) & "' And '" & SqlQuoteText(TxtMultiend.Text) & "' "
                ElseIf TxtMultibegin.Text = "" And TxtMultiend.Text <> "" Then
                    myStrSql = myStrSql + " Where Arcode ='" & SqlQuoteText(TxtMultiend.Text) & "' "
                ElseIf TxtMultibegin.Text <> "" And TxtMultiend.Text = "" Then
                    myStrSql = myStrSql + " Where Arcode ='" & SqlQuoteText(TxtMultibegin.Text) & "' "
                End If
                ' Rows are ordered by Docno first, so each document's entries stay together in
                ' date and time order.
                myStrSql = myStrSql + "Order By Docno,Days,Times "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(myStrSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myStrSql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(myStrSql, myConn)
                End Select
                myDataSet = New DataSet
                myAdapter.Fill(myDataSet, "View_arpay")
                ' CountDays becomes the number of days from Dateline to Days, positive when Days
                ' is later. Example: a Dateline on the 5th and Days on the 12th of the same month
                ' give 7, and Days two days before Dateline gives -2. A null in either column
                ' makes CDate throw, which the Catch below reports.
                For v = 0 To myDataSet.Tables("View_arpay").Rows.Count - 1
                    myDataSet.Tables("View_arpay").Rows(v).Item("CountDays") = DateDiff(DateInterval.Day, CDate(myDataSet.Tables("View_arpay").Rows(v).Item("Dateline")), CDate(myDataSet.Tables("View_arpay").Rows(v).Item("Days")))
                Next

                If mChkprintdata = "P" Then   'IF PRINT DATA
                    If myDataSet.Tables("View_arpay").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                myReportFile = myReportPath + "\" + "Rep_arpayanalysisbyarcode.mrt"
                mystimulreport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mystimulreport.Load(myReportFile)
                mystimulreport.Compile()
                mystimulreport("Showcondition") = LbArcodeBegin.Text & "  " & TxtMultibegin.Text & "    " & _
                                                    LbArcodeEnd.Text & "  " & TxtMultiend.Text
                mystimulreport("Companyname") = myCompanyName
                mystimulreport("Printname") = myUserName
                mystimulreport.RegData(myDataSet)
                If mChkprintdata = "P" Then
                    mystimulreport.Show()
                Else
                    mystimulreport.Design()
                End If
            End If

            ' Credit check over every row of Arcode, with no filter from the form. Arcreditremain
            ' starts as a copy of Arcreditmoney and Status as a copy of Arcode. Both are
            ' overwritten in the loop, and the copies only give the table those columns.
            If RadioButton12.Checked = True Then
                myStrSql = "Select Arcode,Artitle,Arname,Arcreditmoney,Arcreditmoney As Arcreditremain,Arcode As Status From Arcode "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(myStrSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myStrSql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(myStrSql, myConn)
                End Select
                myDataSet = New DataSet
                myAdapter.Fill(myDataSet, "Arcode")
                ' For each code, all Arcard rows with that code are filled into a second DataSet.
                ' Unlike the other Arcard queries there is no Status condition, so every row
                ' counts toward the total. Replacing myAdapter here does not affect the outer
                ' table, which was filled before the loop.
                For k = 0 To myDataSet.Tables("Arcode").Rows.Count - 1
                    myTotalamt = 0
                    myStrSql = "Select * From Arcard Where Arcode='" & SqlQuoteText(myDataSet.Tables("Arcode").Rows(k).Item("Arcode")) & "' "
                    Select Case myDatabasetype
                        Case 0
                            myAdapter = New OleDb.OleDbDataAdapter
                            myAdapter.SelectCommand = New OleDb.OleDbCommand(myStrSql, myConn)
                        Case 1
                            myAdapter = New SqlClient.SqlDataAdapter
                            myAdapter.SelectCommand = New SqlClient.SqlCommand(myStrSql, myConn)
                        Case 2
                            myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                            myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(myStrSql, myConn)
                    End Select
                    myDataSet2 = New DataSet
                    myAdapter.Fill(myDataSet2, "Arcard")
                    For ix = 0 To myDataSet2.Tables("Arcard").Rows.Count - 1
                        ' This equality repeats the query's Where condition on the client side,
                        ' and only matching rows add their Totalcredit.
                        If myDataSet.Tables("Arcode").Rows(k).Item("Arcode") = myDataSet2.Tables("Arcard").Rows(ix).Item("Arcode") Then
                            myTotalamt += myDataSet2.Tables("Arcard").Rows(ix).Item("Totalcredit")
                        End If
                    Next
                    myDataSet.Tables("Arcode").Rows(k).Item("Arcreditremain") = myTotalamt
                    ' Example: an Arcreditmoney of 5000 with Totalcredit rows of 3000 and 2500
                    ' gives 5500, so Status becomes [ OVER ]. A total exactly equal to the limit
                    ' is not over and leaves Status empty.
                    If myTotalamt > myDataSet.Tables("Arcode").Rows(k).Item("Arcreditmoney") Then
                        myDataSet.Tables("Arcode").Rows(k).Item("Status") = "[ OVER ]"
                    Else
                        myDataSet.Tables("Arcode").Rows(k).Item("Status") = ""
                    End If
                Next

                If mChkprintdata = "P" Then   'IF PRINT DATA
                    If myDataSet.Tables("Arcode").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                myReportFile = myReportPath + "\" + "Rep_arpaycreditover.mrt"
                mystimulreport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mystimulreport.Load(myReportFile)
                mystimulreport.Compile()
                mystimulreport("Companyname") = myCompanyName
                mystimulreport("Printname") = myUserName
                mystimulreport.RegData(myDataSet)
                If mChkprintdata = "P" Then
                    mystimulreport.Show()
                Else
                    mystimulreport.Design()
                End If
            End If

            ' Cash totals from View_cash for the Transday range, limited to the branch in
            ' myBranchNo. Rows are grouped so that Totalcash is the sum of Cashmoney per day,
            ' round, person, cash status and pay type.
            If RadioButton13.Checked = True Then
                myStrSql = "Select Transday,Roundcode,Personcode,Personname,Cashstatus,Paytype,Sum(Cashmoney) As Totalcash,BranchNo "
                myStrSql = myStrSql + "From View_cash " & _
                                    "Where Transday Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                ' Combo index 0 accepts all three source forms, and 1 to 3 pick one form each. Any
                ' other index, such as -1 with nothing selected, adds no Srcdoc condition, so
                ' every source in the range is included.
                If ComboTypedoc.SelectedIndex = 0 Then
                    myStrSql = myStrSql + " And (Srcdoc = 'Frm_arpay' or Srcdoc = 'Frm_arreduce' or Srcdoc = 'Frm_aradd') "
                ElseIf ComboTypedoc.SelectedIndex = 1 Then
                    myStrSql = myStrSql + " And Srcdoc = 'Frm_arpay' "
                ElseIf ComboTypedoc.SelectedIndex = 2 Then
                    myStrSql = myStrSql + " And Srcdoc = 'Frm_arreduce' "
                ElseIf ComboTypedoc.SelectedIndex = 3 Then
                    myStrSql = myStrSql + " And Srcdoc = 'Frm_aradd' "
                End If
                ' myBranchNo goes into the literal as it stands, unlike the box values, which pass
                ' through SqlQuoteText.
                myStrSql = myStrSql + " And BranchNo='" & myBranchNo & "' "
                myStrSql = myStrSql + "Group By Transday,Roundcode,Personcode,Personname,Cashstatus,Paytype,BranchNo "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(myStrSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myStrSql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(myStrSql, myConn)
                End Select
                myDataSet = New DataSet
                myAdapter.Fill(myDataSet, "View_cash")
                If mChkprintdata = "P" Then   'IF PRINT DATA
                    If myDataSet.Tables("View_cash").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                myReportFile = myReportPath + "\" + "Rep_arcardbydaytypedoc.mrt"
                mystimulreport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mystimulreport.Load(myReportFile)
                mystimulreport.Compile()
                ' The caption adds the document-type label and the combo's visible text after the
                ' two dates, so the printout shows which Srcdoc choice produced it.
                mystimulreport("Showcondition") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "      " & _
                                                  LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString & "  " & LbTypedoc.Text & ": " & ComboTypedoc.Text
                mystimulreport("Companyname") = myCompanyName
                mystimulreport("Printname") = myUserName
                mystimulreport.RegData(myDataSet)
                If mChkprintdata = "P" Then
                    mystimulreport.Show()
                Else
                    mystimulreport.Design()
                End If
            End If

            ' Detail version of the cash totals, with the same Transday, Srcdoc and branch
            ' conditions. Branchname is a copy of BranchNo, and nothing in this method replaces
            ' it.
            If RadioButton14.Checked = True Then
                myStrSql = "Select Transday,Srcdoc,Roundcode,Machineno,Personcode,Personname,Cashstatus,Refdoc,Srcdes,Part,Accdays,Accnumber,Cashmoney,Totalcashmoney,BranchNo,BranchNo As Branchname "
                myStrSql = myStrSql + "From View_cash " & _
                                    "Where Transday Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                If ComboTypedoc.SelectedIndex = 0 Then
                    myStrSql = myStrSql + " And (Srcdoc = 'Frm_arpay' or Srcdoc = 'Frm_arreduce' or Srcdoc = 'Frm_aradd') "
                ElseIf ComboTypedoc.SelectedIndex = 1 Then
                    myStrSql = myStrSql + " And Srcdoc = 'Frm_arpay' "
                ElseIf ComboTypedoc.SelectedIndex = 2 Then
                    myStrSql = myStrSql + " And Srcdoc = 'Frm_arreduce' "
                ElseIf ComboTypedoc.SelectedIndex = 3 Then
                    myStrSql = myStrSql + " And Srcdoc = 'Frm_aradd' "
                End If
                myStrSql = myStrSql + " And BranchNo='" & myBranchNo & "' "
                ' Grouping on every selected column makes each distinct row appear once instead of
                ' summing; two identical cash lines would print as one.
                myStrSql = myStrSql + "Group By Transday,Srcdoc,Roundcode,Machineno,Personcode,Personname,Cashstatus,Refdoc,Srcdes,Part,Accdays,Accnumber,Cashmoney,Totalcashmoney,BranchNo "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(myStrSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myStrSql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(myStrSql, myConn)
                End Select
                myDataSet = New DataSet
                myAdapter.Fill(myDataSet, "View_cash")

                If mChkprintdata = "P" Then   'IF PRINT DATA
                    If myDataSet.Tables("View_cash").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                ' The template path goes through mySrdos rather than myReportFile. It is loaded,
                ' compiled and filled exactly like the other branches.
                mySrdos = myReportPath + "\" + "Rep_arcarddetailbydaytypedoc.mrt"
                mystimulreport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mystimulreport.Load(mySrdos)
                mystimulreport.Compile()
                mystimulreport("Showcondition") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "      " & _
                                                  LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString & "  " & LbTypedoc.Text & ": " & ComboTypedoc.Text
                mystimulreport("Companyname") = myCompanyName
                mystimulreport("Printname") = myUserName
                mystimulreport.RegData(myDataSet)
                If mChkprintdata = "P" Then
                    mystimulreport.Show()
                Else
                    mystimulreport.Design()
                End If
            End If

            ' Open items from View_arcard: rows with Status X and a Totalcredit above zero,
            ' optionally narrowed by Arcode. No date range applies. The Order By keeps each code's
            ' rows together in Days order.
            If RadioButton15.Checked = True Then
                myStrSql = "Select Days,Refdoc,Dateline,Arcode,Artitle,Arname,Totalmoney,Totalpayment,Totalreduce,Totaladd,Totalcredit "
                ' The Where here is always present, so each optional code condition below starts
                ' with And.
                myStrSql = myStrSql + " From View_arcard Where Totalcredit > 0 And Status = 'X'"
                If TxtMultibegin.Text <> "" And TxtMultiend.Text <> "" Then
                    myStrSql = myStrSql + " And Arcode Between '" & SqlQuoteText(TxtMultibegin.Text) & "' And '" & SqlQuoteText(TxtMultiend.Text) & "' "
                ElseIf TxtMultibegin.Text = "" And TxtMultiend.Text <> "" Then
                    myStrSql = myStrSql + " And Arcode ='" & SqlQuoteText(TxtMultiend.Text) & "' "
                ElseIf TxtMultibegin.Text <> "" And TxtMultiend.Text = "" Then
                    myStrSql = myStrSql + " And Arcode ='" & SqlQuoteText(TxtMultibegin.Text) & "' "
                End If
                myStrSql = myStrSql + " Order by Arcode,Days"
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(myStrSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myStrSql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(myStrSql, myConn)
                End Select
                myDataSet = New DataSet
                myAdapter.Fill(myDataSet, "View_arcard")

                If mChkprintdata = "P" Then   'IF PRINT DATA
                    If myDataSet.Tables("View_arcard").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                ' The backslash is written into the literal. The resulting path has the same shape
                ' as myReportPath + "\" + file in the other branches.
                myReportFile = myReportPath + "\Rep_arcarddetailbyarcode.mrt"
                mystimulreport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mystimulreport.Load(myReportFile)
                mystimulreport.Compile()
                ' This caption uses a colon after each Arcode label, where the other code captions
                ' use two spaces.
                mystimulreport("Showcondition") = LbArcodeBegin.Text & ": " & TxtMultibegin.Text & "    " & _
                                                  LbArcodeEnd.Text & ": " & TxtMultiend.Text
                mystimulreport("Companyname") = myCompanyName
                mystimulreport("Printname") = myUserName
                mystimulreport.RegData(myDataSet)
                If mChkprintdata = "P" Then
                    mystimulreport.Show()
                Else
                    mystimulreport.Design()
                End If
            End If

            ' Normal-path close after all checked options have run. Finally then closes again,
            ' which does no harm on a closed connection.
            myConn.Close()
        Catch myException As Exception
            ' Any exception from any branch lands here and is shown with mErrorMsg in front of the
            ' exception text. Examples are a failed connection, a rejected query, or a bad cast in
            ' one of the row loops.
            MessageBox.Show(mErrorMsg & myException.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Runs on every exit: after success, after the Catch, and after each Exit Sub on an
            ' empty result. The cursor is always restored and the connection always closed.
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

End Class
