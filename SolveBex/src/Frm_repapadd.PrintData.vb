' Queries Apaddhead or View_apadd rows for the chosen date range and branch, loads a Stimulsoft
' .mrt template, and then either previews the report or opens it in the report designer. PrintData
' does all of this in one pass. It checks a permission flag, opens one connection for the whole
' run, and then walks a chain of independent If blocks keyed on RadioButton1 to RadioButton9. Each
' block builds its own SQL text, fills a DataSet through the adapter type that matches
' myDatabasetype, and passes header strings to the template. The connection, adapter, command and
' reader objects are form-level fields shared with the rest of the form. The user-code and
' serial-number variants also run one extra lookup query per row before showing the report.
Imports MySql.Data.MySqlClient
Imports Stimulsoft.Report.Components
Imports Stimulsoft.Base.Drawing
Imports Stimulsoft.Report
Imports System.Drawing.Drawing2D
Imports System.Data.SqlClient
Imports System.Data.OleDb

Partial Public Class Frm_repapadd
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' mChkprintdata selects the output: "P" previews the report with Show, and any other value
    ''' opens the same loaded template in the designer with Design. The matching permission flag is
    ''' checked first, so a user whose mCanprint or mCandesign is "N" returns here before any
    ''' connection is made or message is shown.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then Exit Sub
        Else
            If mCandesign = "N" Then Exit Sub
        End If

        ' A new connection object of the provider's type replaces myConn on every call, and the
        ' later adapter casts depend on it. Value 0 pairs with OleDb, 1 with SqlClient and 2 with
        ' MySql, and each Select Case further down must keep the same pairing or CType will throw.
        Select Case myDatabasetype
            Case 0 : myConn = New OleDbConnection
            Case 1 : myConn = New SqlConnection
            Case 2 : myConn = New MySqlConnection
        End Select
        ' A single StiReport instance serves whichever branch runs; Load replaces its template, so
        ' no report state is carried between branches.
        Dim mReport As New StiReport
        Dim mCriteria As String = ""
        Dim mReportFilename As String = ""
        Dim mGrplevel As String = ""
        Dim M_FileReport As String
        Dim M_FileReport1 As String
        Dim M_FileReport2 As String
        Dim M_FileReport3 As String
        Dim M_FileReport4 As String
        Dim M_FileReport5 As String
        Dim M_FileReport6 As String
        Dim M_FileReport7 As String
        Dim mDataSet As DataSet
        Dim mDataSet1 As DataSet
        Dim mSQL As String
        Dim mSQL1 As String
        Dim i As Integer
        Dim i1 As Integer
        Dim mStcode As String
        Dim mDocnolast As String
        Dim mrow As DataRow
        ' Every Exit Sub below sits inside this Try, so the Finally block still restores the
        ' cursor and closes the connection on those early returns as well as on errors.
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                ' ADO.NET does not allow ConnectionString to be changed on an open connection, so
                ' any open state is closed before the string is assigned and the connection is
                ' reopened.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Each report variant is an independent If rather than an ElseIf, so every checked
            ' button among the nine runs its own query and report, one after another, on the same
            ' open connection.
            If RadioButton1.Checked = True Then
                mCriteria = "Select * "
                ' SeekDate's result is spliced in without surrounding quotes, so it must supply
                ' whatever date delimiters the target database needs; Between includes both end
                ' days.
                mCriteria = mCriteria & "From Apaddhead Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                ' Every variant restricts rows to myBranchNo, so a report never mixes branches.
                mCriteria = mCriteria & " And BranchNo='" & myBranchNo & "' "
                mCriteria = mCriteria & "Order By Days,Times,Docno "

                Select Case myDatabasetype
                    ' The adapter is built from the SQL text and the already-open connection, and
                    ' Fill runs it through that connection.
                    Case 0 : myAdapter = New OleDbDataAdapter(mCriteria, CType(myConn, OleDbConnection))
                    Case 1 : myAdapter = New SqlDataAdapter(mCriteria, CType(myConn, SqlConnection))
                    Case 2 : myAdapter = New MySqlDataAdapter(mCriteria, CType(myConn, MySqlConnection))
                End Select
                mDataSet = New DataSet
                ' The table name passed to Fill ("Apaddhead" here, "View_apadd" later) is the name
                ' under which RegData later exposes the rows to the template.
                myAdapter.Fill(mDataSet, "Apaddhead")
                ' The empty-result check applies only to preview. In design mode the template
                ' opens even with zero rows, so it can still be edited when the date range matches
                ' nothing.
                If mChkprintdata = "P" Then
                    If mDataSet.Tables("Apaddhead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                ' Template files are looked up by fixed name under myReportPath; a missing file
                ' makes Load throw, which the Catch below reports.
                M_FileReport = myReportPath & "\Rep_apaddbyday.mrt"
                mReport.ScriptLanguage = StiReportLanguageType.VB
                mReport.Load(M_FileReport)
                ' Compile runs after the template is loaded and ScriptLanguage is set, and the
                ' named values below are assigned only once that has happened.
                mReport.Compile()
                ' The header shows each label's text beside its short date, for example "From :
                ' 01/03/2024           To : 31/03/2024", with the label wording taken from the
                ' form.
                mReport("Showcondition") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                mReport("Companyname") = myCompanyName
                mReport("Printname") = myUserName
                ' Registers the whole DataSet so the template's data source can bind to the filled
                ' table by name.
                mReport.RegData(mDataSet)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If

            ' Same query shape as the by-day report plus an optional Apcode range, printed with
            ' the by-Apcode template.
            If RadioButton2.Checked = True Then
                mCriteria = "Select * "
                mCriteria = mCriteria & "From Apaddhead Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                ' Both boxes filled gives an inclusive Between range. Only one box filled gives
                ' equality with that value, so begin "A001" and end "" yields Apcode='A001'. With
                ' both boxes empty no Apcode condition is added.
                If TxtMultibegin.Text <> "" And TxtMultiend.Text <> "" Then
                    ' Replace doubles each apostrophe, so the input O'Neil becomes the literal
                    ' 'O''Neil' and the quote cannot end the string early.
                    mCriteria = mCriteria & " And Apcode Between '" & Replace(TxtMultibegin.Text, "'", "''") & "' And '" & Replace(TxtMultiend.Text, "'", "''") & "' "
                ElseIf TxtMultibegin.Text = "" And TxtMultiend.Text <> "" Then
                    mCriteria = mCriteria & " And Apcode ='" & Replace(TxtMultiend.Text, "'", "''") & "' "
                ElseIf TxtMultibegin.Text <> "" And TxtMultiend.Text = "" Then
                    mCriteria = mCriteria & " And Apcode ='" & Replace(TxtMultibegin.Text, "'", "''") & "' "
                End If
                mCriteria = mCriteria & " And BranchNo='" & myBranchNo & "' "
                mCriteria = mCriteria & "Order By Days,Times,Docno "

                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDbDataAdapter(mCriteria, CType(myConn, OleDbConnection))
                    Case 1 : myAdapter = New SqlDataAdapter(mCriteria, CType(myConn, SqlConnection))
                    Case 2 : myAdapter = New MySqlDataAdapter(mCriteria, CType(myConn, MySqlConnection))
                End Select
                mDataSet = New DataSet
                myAdapter.Fill(mDataSet, "Apaddhead")
                If mChkprintdata = "P" Then
                    If mDataSet.Tables("Apaddhead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                M_FileReport1 = myReportPath & "\Rep_apaddbyapcode.mrt"
                mReport.ScriptLanguage = StiReportLanguageType.VB
                mReport.Load(M_FileReport1)
                mReport.Compile()
                mReport("Showcondition1") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                ' The second header line shows the raw text from both boxes, unescaped and
                ' possibly empty, exactly as typed.
                mReport("Showcondition2") = LbApcodeBegin.Text & "  " & TxtMultibegin.Text & "    " & LbApcodeEnd.Text & "  " & TxtMultiend.Text
                mReport("Companyname") = myCompanyName
                mReport("Printname") = myUserName
                mReport.RegData(mDataSet)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If

            ' Restricts the date range to one Buytype, the code returned by GetBuytype for the
            ' current combo selection.
            If RadioButton3.Checked = True Then
                mCriteria = "Select * "
                mCriteria = mCriteria & "From Apaddhead Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                mCriteria = mCriteria & "And Buytype = '" & GetBuytype() & "' "
                mCriteria = mCriteria & " And BranchNo='" & myBranchNo & "' "
                mCriteria = mCriteria & "Order By Days,Times,Docno "

                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDbDataAdapter(mCriteria, CType(myConn, OleDbConnection))
                    Case 1 : myAdapter = New SqlDataAdapter(mCriteria, CType(myConn, SqlConnection))
                    Case 2 : myAdapter = New MySqlDataAdapter(mCriteria, CType(myConn, MySqlConnection))
                End Select
                mDataSet = New DataSet
                myAdapter.Fill(mDataSet, "Apaddhead")
                If mChkprintdata = "P" Then
                    If mDataSet.Tables("Apaddhead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                M_FileReport2 = myReportPath & "\Rep_apaddbybuytype.mrt"
                mReport.ScriptLanguage = StiReportLanguageType.VB
                mReport.Load(M_FileReport2)
                mReport.Compile()
                mReport("Showcondition1") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                ' The header shows the combo's display text, while the SQL above uses the code
                ' from GetBuytype.
                mReport("Showcondition2") = LbBuytype.Text & " : " & ComboBuytype.Text
                mReport("Companyname") = myCompanyName
                mReport("Printname") = myUserName
                mReport.RegData(mDataSet)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If
            ' Same pattern as the Buytype report, filtered on Taxtype through GetTaxtype and
            ' showing ComboTaxtype's text.
            If RadioButton4.Checked = True Then
                mCriteria = "Select * "
                mCriteria = mCriteria & "From Apaddhead Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                mCriteria = mCriteria & "And Taxtype = '" & GetTaxtype() & "' "
                mCriteria = mCriteria & " And BranchNo='" & myBranchNo & "' "
                mCriteria = mCriteria & "Order By Days,Times,Docno "
                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDbDataAdapter(mCriteria, CType(myConn, OleDbConnection))
                    Case 1 : myAdapter = New SqlDataAdapter(mCriteria, CType(myConn, SqlConnection))
                    Case 2 : myAdapter = New MySqlDataAdapter(mCriteria, CType(myConn, MySqlConnection))
                End Select
                mDataSet = New DataSet
                myAdapter.Fill(mDataSet, "Apaddhead")
                If mChkprintdata = "P" Then
                    If mDataSet.Tables("Apaddhead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                M_FileReport3 = myReportPath & "\Rep_apaddbytaxtype.mrt"
                mReport.ScriptLanguage = StiReportLanguageType.VB
                mReport.Load(M_FileReport3)
                mReport.Compile()
                mReport("Showcondition1") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                mReport("Showcondition2") = LbTaxtype.Text & " : " & ComboTaxtype.Text
                mReport("Companyname") = myCompanyName
                mReport("Printname") = myUserName
                mReport.RegData(mDataSet)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If
            ' The detail variants read from View_apadd instead of the Apaddhead table, and they
            ' fill and test a table named "View_apadd".
            If RadioButton5.Checked = True Then
                mCriteria = "Select * "
                mCriteria = mCriteria & "From View_apadd Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & "  "
                mCriteria = mCriteria & " And BranchNo='" & myBranchNo & "' "
                mCriteria = mCriteria & "Order By Days,Times,Docno "
                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDbDataAdapter(mCriteria, CType(myConn, OleDbConnection))
                    Case 1 : myAdapter = New SqlDataAdapter(mCriteria, CType(myConn, SqlConnection))
                    Case 2 : myAdapter = New MySqlDataAdapter(mCriteria, CType(myConn, MySqlConnection))
                End Select
                mDataSet = New DataSet
                ' From here on, the empty check and RegData rely on this table name and not
                ' "Apaddhead".
                myAdapter.Fill(mDataSet, "View_apadd")
                If mChkprintdata = "P" Then
                    If mDataSet.Tables("View_apadd").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                M_FileReport4 = myReportPath & "\Rep_apadddetailbyday.mrt"
                mReport.ScriptLanguage = StiReportLanguageType.VB
                mReport.Load(M_FileReport4)
                mReport.Compile()
                mReport("Showcondition") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                mReport("Companyname") = myCompanyName
                mReport("Printname") = myUserName
                mReport.RegData(mDataSet)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If

            ' Detail version of the Apcode-range report, with the same three-way
            ' range/equality/none rule on the two text boxes.
            If RadioButton6.Checked = True Then
                mCriteria = "Select * "
                mCriteria = mCriteria & "From View_apadd Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & "  "
                If TxtMultibegin.Text <> "" And TxtMultiend.Text <> "" Then
                    mCriteria = mCriteria & " And Apcode Between '" & Replace(TxtMultibegin.Text, "'", "''") & "' And '" & Replace(TxtMultiend.Text, "'", "''") & "' "
                ElseIf TxtMultibegin.Text = "" And TxtMultiend.Text <> "" Then
                    mCriteria = mCriteria & " And Apcode ='" & Replace(TxtMultiend.Text, "'", "''") & "' "
                ElseIf TxtMultibegin.Text <> "" And TxtMultiend.Text = "" Then
                    mCriteria = mCriteria & " And Apcode ='" & Replace(TxtMultibegin.Text, "'", "''") & "' "
                End If
                mCriteria = mCriteria & " And BranchNo='" & myBranchNo & "' "
                mCriteria = mCriteria & "Order By Days,Times,Docno "
                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDbDataAdapter(mCriteria, CType(myConn, OleDbConnection))
                    Case 1 : myAdapter = New SqlDataAdapter(mCriteria, CType(myConn, SqlConnection))
                    Case 2 : myAdapter = New MySqlDataAdapter(mCriteria, CType(myConn, MySqlConnection))
                End Select
                mDataSet = New DataSet
                myAdapter.Fill(mDataSet, "View_apadd")
                If mChkprintdata = "P" Then
                    If mDataSet.Tables("View_apadd").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                M_FileReport5 = myReportPath & "\Rep_apadddetailbyapcode.mrt"
                mReport.ScriptLanguage = StiReportLanguageType.VB
                mReport.Load(M_FileReport5)
                mReport.Compile()
                mReport("Showcondition1") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                mReport("Showcondition2") = LbApcodeBegin.Text & "  " & TxtMultibegin.Text & "    " & LbApcodeEnd.Text & "  " & TxtMultiend.Text
                mReport("Companyname") = myCompanyName
                mReport("Printname") = myUserName
                mReport.RegData(mDataSet)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If

            ' Detail report filtered by location, printed with the by-location template.
            If RadioButton7.Checked = True Then
                mCriteria = "Select * "
                mCriteria = mCriteria & "From View_apadd Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & "  "
                ' Index 0 of ComboLocationmain adds no Locationcode condition, so every location
                ' is included; any other index filters on GetLocationcode's result.
                If ComboLocationmain.SelectedIndex <> 0 Then
                    mCriteria = mCriteria & " And Locationcode ='" & GetLocationcode() & "' "
                End If
                mCriteria = mCriteria & " And BranchNo='" & myBranchNo & "' "
                mCriteria = mCriteria & "Order By Days,Times,Docno "
                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDbDataAdapter(mCriteria, CType(myConn, OleDbConnection))
                    Case 1 : myAdapter = New SqlDataAdapter(mCriteria, CType(myConn, SqlConnection))
                    Case 2 : myAdapter = New MySqlDataAdapter(mCriteria, CType(myConn, MySqlConnection))
                End Select
                mDataSet = New DataSet
                myAdapter.Fill(mDataSet, "View_apadd")
                If mChkprintdata = "P" Then
                    If mDataSet.Tables("View_apadd").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                M_FileReport6 = myReportPath & "\Rep_apadddetailbylocationcode.mrt"
                mReport.ScriptLanguage = StiReportLanguageType.VB
                mReport.Load(M_FileReport6)
                mReport.Compile()
                mReport("Showcondition1") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                ' Shows the combo's text whether or not a location filter was applied.
                mReport("Showcondition2") = LbLocationmain.Text & " : " & ComboLocationmain.Text
                mReport("Companyname") = myCompanyName
                mReport("Printname") = myUserName
                mReport.RegData(mDataSet)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If

            ' Detail report filtered by Usercode, reusing TxtMultibegin and TxtMultiend as the
            ' user-code range.
            If RadioButton8.Checked = True Then
                ' Aliasing Apname as Username creates a Username column in the filled table, which
                ' the loop below overwrites with names looked up from the Usercode table.
                mCriteria = "Select View_apadd.*,Apname As Username "
                mCriteria = mCriteria & "From View_apadd Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & "  "
                If TxtMultibegin.Text <> "" And TxtMultiend.Text <> "" Then
                    ' The text boxes feed the same range/equality/none rule as the Apcode reports,
                    ' applied here to Usercode.
                    mCriteria = mCriteria & " And Usercode Between '" & Replace(TxtMultibegin.Text, "'", "''") & "' And '" & Replace(TxtMultiend.Text, "'", "''") & "' "
                ElseIf TxtMultibegin.Text = "" And TxtMultiend.Text <> "" Then
                    mCriteria = mCriteria & " And Usercode ='" & Replace(TxtMultiend.Text, "'", "''") & "' "
                ElseIf TxtMultibegin.Text <> "" And TxtMultiend.Text = "" Then
                    mCriteria = mCriteria & " And Usercode ='" & Replace(TxtMultibegin.Text, "'", "''") & "' "
                End If
                mCriteria = mCriteria & " And BranchNo='" & myBranchNo & "' "
                mCriteria = mCriteria & "Order By Days,Times,Docno "
                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDbDataAdapter(mCriteria, CType(myConn, OleDbConnection))
                    Case 1 : myAdapter = New SqlDataAdapter(mCriteria, CType(myConn, SqlConnection))
                    Case 2 : myAdapter = New MySqlDataAdapter(mCriteria, CType(myConn, MySqlConnection))
                End Select
                mDataSet = New DataSet
                myAdapter.Fill(mDataSet, "View_apadd")
                ' The progress bar is sized to the row count before the lookups; with zero rows
                ' Maximum and Value both end at 0.
                ProgressBar.Maximum = mDataSet.Tables("View_apadd").Rows.Count
                ProgressBar.Minimum = 0
                ' Runs one lookup query per result row, so the time grows with the number of rows
                ' returned. With no rows the loop body never runs and the empty check below
                ' handles the rest.
                For i = 0 To mDataSet.Tables("View_apadd").Rows.Count - 1
                    ' The row's Usercode is concatenated straight into the lookup SQL text.
                    mSQL = "Select * From Usercode Where Usercode='" & mDataSet.Tables("View_apadd").Rows(i)("Usercode") & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSQL
                        .Connection = myConn
                        ' The command also takes myTr as its transaction; whatever myTr holds is
                        ' attached to every lookup query.
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                    End With
                    ' Only the first matching Usercode row is read; HasRows then decides between
                    ' copying its Username and storing an empty string.
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        mDataSet.Tables("View_apadd").Rows(i)("Username") = mySqldr.Item("Username")
                    Else
                        mDataSet.Tables("View_apadd").Rows(i)("Username") = ""
                    End If
                    ' The reader must be closed before the next ExecuteReader on the same
                    ' connection, because a connection allows only one open reader at a time.
                    mySqldr.Close()
                    ' Value follows the zero-based row index, and the line after the loop sets it
                    ' to Maximum so the bar shows complete.
                    ProgressBar.Value = i
                Next
                ProgressBar.Value = ProgressBar.Maximum
                ' Unlike the other variants, this empty check runs after the lookup loop, which
                ' does nothing when there are no rows.
                If mChkprintdata = "P" Then
                    If mDataSet.Tables("View_apadd").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                ' M_FileReport6 is reused here for the user-code template path; only the string it
                ' holds matters for Load.
                M_FileReport6 = myReportPath & "\Rep_apadddetailbyusercode.mrt"
                mReport.ScriptLanguage = StiReportLanguageType.VB
                mReport.Load(M_FileReport6)
                mReport.Compile()
                mReport("Showcondition1") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                mReport("Showcondition2") = LbUsercodeBegin.Text & "  " & TxtMultibegin.Text & "    " & LbUsercodeEnd.Text & "  " & TxtMultiend.Text
                mReport("Companyname") = myCompanyName
                mReport("Printname") = myUserName
                mReport.RegData(mDataSet)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If

            'By SN
            If RadioButton9.Checked = True Then
                ' Locationdes and SN are aliased from Stdes so the table gains those two columns;
                ' the code below then sets Locationdes and SN on every row it adds.
                mCriteria = "Select Days ,Docno, Times, Recvdoc, Stcode, Stdes, Usecount, Locationcode, OldQuan, OldSumcost, Quan, Cost, Sumcost, Reduceitemmoney, Amount, "
                mCriteria = mCriteria & " View_apadd.Stdes As Locationdes, View_apadd.Stdes As SN From View_apadd "
                ' The Where clause compares Docno with a fixed literal. This fill supplies the
                ' View_apadd table and its column set, and the rows that reach the report are
                ' added by hand from the second query.
                mCriteria = mCriteria & " Where Docno ='XXXXBLANKXXXX' "

                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDbDataAdapter(mCriteria, CType(myConn, OleDbConnection))
                    Case 1 : myAdapter = New SqlDataAdapter(mCriteria, CType(myConn, SqlConnection))
                    Case 2 : myAdapter = New MySqlDataAdapter(mCriteria, CType(myConn, MySqlConnection))
                End Select
                mDataSet = New DataSet
                myAdapter.Fill(mDataSet, "View_apadd")
                ' The serial-number rows come from View_apadddetailSN, limited to SNtype 'Y', the
                ' date range, the branch and, optionally, one SNLocation.
                mCriteria = "Select * From View_apadddetailSN "
                mCriteria = mCriteria & " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                ' As in the location report, combo index 0 applies no location filter.
                If ComboLocationmain.SelectedIndex <> 0 Then
                    mCriteria = mCriteria & " And SNLocation ='" & GetLocationcode() & "' "
                End If
                mCriteria = mCriteria & " And SNtype ='Y' "
                mCriteria = mCriteria & " And BranchNo='" & myBranchNo & "' "
                ' This sort order is required by the zeroing logic below: all serials of one
                ' Stcode and Docno must be adjacent for the previous-row comparison to find them.
                mCriteria = mCriteria & " Order by Stcode,Docno,SN "

                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDbDataAdapter(mCriteria, CType(myConn, OleDbConnection))
                    Case 1 : myAdapter = New SqlDataAdapter(mCriteria, CType(myConn, SqlConnection))
                    Case 2 : myAdapter = New MySqlDataAdapter(mCriteria, CType(myConn, MySqlConnection))
                End Select
                mDataSet1 = New DataSet
                ' Clear on a brand-new DataSet has nothing to remove; the Fill that follows
                ' creates the only table.
                mDataSet1.Clear()
                myAdapter.Fill(mDataSet1, "View_apadddetailSN")
                ' Both trackers start as empty strings, so the first row's Stcode differs from
                ' mStcode and that row always receives its amounts.
                mStcode = ""
                mDocnolast = ""
                'Add Items
                For i1 = 0 To mDataSet1.Tables("View_apadddetailSN").Rows.Count - 1
                    ' Each new row is built against View_apadd's column set, so only columns that
                    ' exist there (including the aliased Locationdes and SN) can be assigned.
                    mrow = mDataSet.Tables("View_apadd").NewRow
                    mrow("Days") = mDataSet1.Tables("View_apadddetailSN").Rows(i1)("Days")
                    mrow("Docno") = mDataSet1.Tables("View_apadddetailSN").Rows(i1)("Docno")
                    mrow("Times") = mDataSet1.Tables("View_apadddetailSN").Rows(i1)("Times")
                    mrow("Recvdoc") = mDataSet1.Tables("View_apadddetailSN").Rows(i1)("Recvdoc")
                    mrow("Stcode") = mDataSet1.Tables("View_apadddetailSN").Rows(i1)("Stcode")
                    mrow("Stdes") = mDataSet1.Tables("View_apadddetailSN").Rows(i1)("Stdes")
                    mrow("Usecount") = mDataSet1.Tables("View_apadddetailSN").Rows(i1)("Usecount")
                    ' SNLocation is stored as Locationcode; the location lookup loop further down
                    ' reads it back from there.
                    mrow("Locationcode") = mDataSet1.Tables("View_apadddetailSN").Rows(i1)("SNLocation")
                    ' Amounts are kept only on the first row of each Stcode/Docno group. For rows
                    ' (A,D1,s1), (A,D1,s2), (A,D2,s3), (B,D2,s4), rows 1, 3 and 4 copy their
                    ' quantities and money and row 2 gets zeros, so each line's values appear once
                    ' rather than once per serial number.
                    If mStcode <> mDataSet1.Tables("View_apadddetailSN").Rows(i1)("Stcode") Then
                        mrow("OldQuan") = mDataSet1.Tables("View_apadddetailSN").Rows(i1)("OldQuan")
                        mrow("OldSumcost") = mDataSet1.Tables("View_apadddetailSN").Rows(i1)("OldSumcost")
                        mrow("Quan") = mDataSet1.Tables("View_apadddetailSN").Rows(i1)("Quan")
                        mrow("Cost") = mDataSet1.Tables("View_apadddetailSN").Rows(i1)("Cost")
                        mrow("Sumcost") = mDataSet1.Tables("View_apadddetailSN").Rows(i1)("Sumcost")
                        mrow("Reduceitemmoney") = mDataSet1.Tables("View_apadddetailSN").Rows(i1)("Reduceitemmoney")
                        mrow("Amount") = mDataSet1.Tables("View_apadddetailSN").Rows(i1)("Amount")
                    Else
                        ' This compares only against the previous row, so the zeroing relies on
                        ' the Stcode,Docno,SN order.
                        If mDocnolast <> mDataSet1.Tables("View_apadddetailSN").Rows(i1)("Docno") Then
                            ' Same item as the previous row but a different document, so this row
                            ' starts a new group and its amounts are copied.
                            mrow("OldQuan") = mDataSet1.Tables("View_apadddetailSN").Rows(i1)("OldQuan")
                            mrow("OldSumcost") = mDataSet1.Tables("View_apadddetailSN").Rows(i1)("OldSumcost")
                            mrow("Quan") = mDataSet1.Tables("View_apadddetailSN").Rows(i1)("Quan")
                            mrow("Cost") = mDataSet1.Tables("View_apadddetailSN").Rows(i1)("Cost")
                            mrow("Sumcost") = mDataSet1.Tables("View_apadddetailSN").Rows(i1)("Sumcost")
                            mrow("Reduceitemmoney") = mDataSet1.Tables("View_apadddetailSN").Rows(i1)("Reduceitemmoney")
                            mrow("Amount") = mDataSet1.Tables("View_apadddetailSN").Rows(i1)("Amount")
                        Else
                            ' Same Stcode and Docno as the previous row means another serial of
                            ' the same line, so every money and quantity field is zeroed.
                            mrow("OldQuan") = 0.0
                            mrow("OldSumcost") = 0.0
                            mrow("Quan") = 0.0
                            mrow("Cost") = 0.0
                            mrow("Sumcost") = 0.0
                            mrow("Reduceitemmoney") = 0.0
                            mrow("Amount") = 0.0
                        End If
                    End If
                    ' SN is set on every added row, including rows whose amounts were zeroed.
                    mrow("SN") = mDataSet1.Tables("View_apadddetailSN").Rows(i1)("SN")
                    mDataSet.Tables("View_apadd").Rows.Add(mrow)
                    ' The trackers are updated only after the row is added, so the next iteration
                    ' compares against this row's Docno and Stcode.
                    mDocnolast = mDataSet1.Tables("View_apadddetailSN").Rows(i1)("Docno")
                    mStcode = mDataSet1.Tables("View_apadddetailSN").Rows(i1)("Stcode")
                Next

                ' This check counts rows added from the serial query, including any returned by
                ' the first fill; an empty serial result leaves nothing to preview.
                If mChkprintdata = "P" Then
                    If mDataSet.Tables("View_apadd").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                ' The progress bar tracks the second lookup pass over the assembled rows, not the
                ' serial query.
                ProgressBar.Maximum = mDataSet.Tables("View_apadd").Rows.Count
                ProgressBar.Minimum = 0

                ' Looks up a description for each row's Locationcode, one query per row, filling
                ' the aliased Locationdes column.
                For i1 = 0 To mDataSet.Tables("View_apadd").Rows.Count - 1
                    ' The Locationcode value copied from SNLocation is concatenated directly into
                    ' the lookup SQL text.
                    mSQL1 = "Select * From Locationcode Where Locationcode='" & mDataSet.Tables("View_apadd").Rows(i1)("Locationcode") & "'  "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSQL1
                        .Connection = myConn
                        ' Unlike the Usercode lookup, this command does not set Transaction, so
                        ' myCmd keeps whatever Transaction value it already holds.
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        ' The first matching row supplies Locationdes; with no match the column is
                        ' set to an empty string, so the report never shows the Stdes text that
                        ' the alias first put there.
                        mDataSet.Tables("View_apadd").Rows(i1)("Locationdes") = mySqldr.Item("Locationdes")
                    Else
                        mDataSet.Tables("View_apadd").Rows(i1)("Locationdes") = ""
                    End If
                    mySqldr.Close()
                    ProgressBar.Value = i1
                Next
                ProgressBar.Value = ProgressBar.Maximum

                ' The serial-number template is the only one that also receives Companytel.
                M_FileReport7 = myReportPath & "\Rep_apaddbysn.mrt"
                mReport.ScriptLanguage = StiReportLanguageType.VB
                mReport.Load(M_FileReport7)
                mReport.Compile()
                ' This header concatenates the Date values directly instead of calling
                ' ToShortDateString, and uses shorter spacing and a different separator than the
                ' other variants.
                mReport("Showcondition1") = LbBeginday.Text & " : " & TxtBeginday.DateTime.Date & "  " & LbEndday.Text & ": " & TxtEndday.DateTime.Date & "  "
                mReport("Showcondition2") = LbLocationmain.Text & " : " & ComboLocationmain.Text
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

            ' Normal completion closes the connection here; the Finally block closes it again, and
            ' closing an already closed connection has no effect.
            myConn.Close()
        Catch ex As Exception
            ' Any exception from connecting, filling, lookups or loading and compiling the
            ' template ends the run with mErrorMsg followed by the exception text; no report is
            ' shown.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Runs on every path, including the early Exit Sub returns, so the wait cursor never
            ' stays on after PrintData returns.
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

End Class
