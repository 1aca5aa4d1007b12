' Builds one of eighteen receive-other reports, picked by which of RadioButton1 to RadioButton18
' is checked, and either previews it or opens its template in the designer. PrintData opens the
' shared connection myConn for the configured provider and fills a DataSet through the shared
' myAdapter. Some reports then enrich or expand those rows with per-row lookups on the shared
' myCmd and mySqldr. Each then loads, compiles and fills a Stimulsoft report with the data and
' header variables. ParamMark and AddParams supply the placeholders and parameter objects for
' user-typed codes, and they must agree on order and naming for each provider.
Imports System.Data.SqlClient
Imports System.Collections.Generic
Partial Public Class Frm_reprecvother
    Inherits System.Windows.Forms.Form
    '#########################################################################################################################################################################################
    Private Sub PrintData(ByVal mChkprintdata As String)
        ' The argument picks the mode. "P" previews the report and stops first when the result is
        ' empty. Any other value opens the template in the designer, with no empty-result check.
        ' Each mode has its own permission flag. A flag of "N" returns before any connection is
        ' created, so nothing is opened.
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then Return
        Else
            If mCandesign = "N" Then Return
        End If
        ' myDatabasetype selects the provider: 0 is OleDb, 1 is SqlClient and 2 is MySql. There is
        ' no Case Else, so any other value leaves myConn as it was from earlier use. Every adapter
        ' Select below likewise leaves myAdapter unchanged for such a value.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        ' One report object serves whichever block runs. Each block loads its own .mrt template
        ' into it, so blocks share no layout, only the object.
        Dim mReport As New Stimulsoft.Report.StiReport
        Dim mSqlstr As String = ""

        ' All database and report work sits inside this Try. A connection failure, an unloadable
        ' template, a non-numeric year or a failed lookup all land in the Catch message. The
        ' Finally still restores the cursor and closes myConn, including after every early Exit
        ' Sub below.
        Try
            ' The wait cursor is set before connecting. Each zero-row exit resets it before
            ' showing its message, and the Finally resets it in every other case.
            Cursor.Current = Cursors.WaitCursor
            With myConn
                ' A connection created just above starts closed. The close only matters when
                ' myConn was not replaced, because providers reject a ConnectionString change on
                ' an open connection.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                ' The connection stays open for the whole call. Every adapter Fill, reader and
                ' lookup below runs on it until the Finally closes it.
                .Open()
            End With
            '------------------------------------------------------------------------------
            ' rec day 
            ' rec person
            ' rec project
            ' rec open
            ' rec item
            ' rec item
            ' rec item group
            ' rec item sn
            ' analysis project
            ' analysis open
            ' analysis person
            '------------------------------------------------------------------------------
            If RadioButton1.Checked = True Then
                ' RadioButton1: document headers in the date range for the current branch, ordered
                ' by day and then document number. The Between bounds are the SeekDate results for
                ' the two date pickers, spliced into the text, and SQL Between includes both ends.
                ' Each report block is its own If rather than an ElseIf, so the tests are
                ' independent.
                mSqlstr = "Select * From Recvotherhead Where Days Between  " & SeekDate(TxtBeginday.DateTime) & ""
                mSqlstr = mSqlstr & " And " & SeekDate(TxtEndday.DateTime) & " "
                mSqlstr = mSqlstr & " And BranchNo='" & myBranchNo & "' "
                mSqlstr = mSqlstr & " Order by Days,Docno"
                ' The adapter type matches myConn's provider. Its command is bound to the already
                ' open myConn, so Fill uses that connection as it is and leaves it open for later
                ' steps.
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSqlstr, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSqlstr, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSqlstr, myConn)
                End Select

                Dim mDataset As New DataSet
                ' The table name given to Fill is the name the row-count check looks up, and it is
                ' also the name under which RegData hands the rows to the template. These names
                ' must stay in step.
                myAdapter.Fill(mDataset, "Recvotherhead")

                ' Only preview mode stops on an empty result. Design mode goes on, so a template
                ' can still be edited when the range holds no documents. The connection is closed
                ' here, and again by the Finally, which still runs after Exit Sub.
                If mChkprintdata = "P" Then
                    If mDataset.Tables("Recvotherhead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                ' The template path joins myReportPath with a fixed file name. A failure in Load
                ' or Compile goes straight to the Catch.
                Dim mRptPath As String = myReportPath & "\Rep_recvotherbyday.mrt"

                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                ' Every block repeats the same order: Load, Compile, set the variables through the
                ' indexer, then RegData and Show or Design. The variables are assigned on the
                ' report only after it is compiled.
                mReport.Load(mRptPath)
                mReport.Compile()
                ' Showcondition is the header line: the begin label, a colon and the short date,
                ' then a run of spaces, then the end label, a colon and its short date. The label
                ' texts come from the form.
                mReport("Showcondition") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString

                mReport("Companyname") = myCompanyName
                mReport("Printname") = myUserName
                ' RegData hands over the whole DataSet. Show or Design therefore sees the rows
                ' exactly as they were filled or built above.
                mReport.RegData(mDataset)
                ' Show previews the report. Design opens the template editor over the same rows,
                ' so layout changes can be checked against live data.
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If

            End If
            '---------------------------------------------------------------------
            If RadioButton2.Checked = True Then
                ' RadioButton2: document headers filtered by person code. The two code boxes form
                ' an optional range: both filled gives Between, one filled gives equality with
                ' that value, and neither adds no person filter. For example, begin "P01" with a
                ' blank end gives Personcode equal to P01. That value is sent as a parameter
                ' rather than spliced into the text.
                mSqlstr = "Select * From Recvotherhead Where Days Between " & SeekDate(TxtBeginday.DateTime) & ""
                mSqlstr = mSqlstr & " And " & SeekDate(TxtEndday.DateTime) & " "
                ' mParams collects the values in placeholder order. Under OleDb the "?" marks are
                ' matched by position, so the Add calls must follow the order in which the marks
                ' appear in the SQL.
                Dim mParams As New List(Of Object)
                If Trim(TxtMultibegin.Text) <> "" And Trim(TxtMultiend.Text) <> "" Then
                    ' ParamMark(0) and ParamMark(1) give two "?" marks for OleDb, or "@p0" and
                    ' "@p1" otherwise. AddParams names its parameters "@p0", "@p1" in list order,
                    ' so the names line up with these marks.
                    mSqlstr = mSqlstr & " And Personcode Between " & ParamMark(0) & " And " & ParamMark(1) & " "
                    mParams.Add(Trim(TxtMultibegin.Text))
                    mParams.Add(Trim(TxtMultiend.Text))
                Else
                    ' Only one box is filled in this branch, so a single parameter at index 0 is
                    ' enough. Whichever box holds the text supplies the value.
                    If Trim(TxtMultibegin.Text) <> "" And Trim(TxtMultiend.Text) = "" Then
                        mSqlstr = mSqlstr & " And Personcode = " & ParamMark(0) & " "
                        mParams.Add(Trim(TxtMultibegin.Text))
                    ElseIf Trim(TxtMultibegin.Text) = "" And Trim(TxtMultiend.Text) <> "" Then
                        mSqlstr = mSqlstr & " And Personcode = " & ParamMark(0) & " "
                        mParams.Add(Trim(TxtMultiend.Text))
                    End If
                End If
                ' The branch filter and ordering are appended after the optional code filter. They
                ' add no placeholders, so they do not shift parameter positions.
                mSqlstr = mSqlstr & " And BranchNo='" & myBranchNo & "' "
                mSqlstr = mSqlstr & " Order by Days,Docno"
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSqlstr, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSqlstr, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSqlstr, myConn)
                End Select
                ' Parameters are attached after the adapter's command is created, because each
                ' block builds a new command. An empty list leaves the command with no parameters.
                AddParams(myAdapter.SelectCommand, mParams)

                Dim mDataset As New DataSet
                myAdapter.Fill(mDataset, "Recvotherhead")

                If mChkprintdata = "P" Then
                    If mDataset.Tables("Recvotherhead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                Dim mRptPath As String = myReportPath & "\Rep_recvotherbypersoncode.mrt"

                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mReport.Load(mRptPath)
                mReport.Compile()
                mReport("Showcondition") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                ' Showcondition2 echoes the code boxes untrimmed. A blank box still prints its
                ' label with nothing after the colon.
                mReport("Showcondition2") = LbMultibegin.Text & " : " & TxtMultibegin.Text & "           " & LbMultiend.Text & " : " & TxtMultiend.Text

                mReport("Companyname") = myCompanyName
                mReport("Printname") = myUserName
                mReport.RegData(mDataset)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If

            End If
            '----------------------------------------------------------------------
            If RadioButton3.Checked = True Then
                ' RadioButton3: the same optional range rules as RadioButton2, applied to
                ' Projectcode and shown with the project template.
                mSqlstr = "Select * From Recvotherhead Where Days Between " & SeekDate(TxtBeginday.DateTime) & ""
                mSqlstr = mSqlstr & " And " & SeekDate(TxtEndday.DateTime) & " "
                Dim mParams As New List(Of Object)
                If Trim(TxtMultibegin.Text) <> "" And Trim(TxtMultiend.Text) <> "" Then
                    mSqlstr = mSqlstr & " And Projectcode Between " & ParamMark(0) & " And " & ParamMark(1) & " "
                    mParams.Add(Trim(TxtMultibegin.Text))
                    mParams.Add(Trim(TxtMultiend.Text))
                Else
                    If Trim(TxtMultibegin.Text) <> "" And Trim(TxtMultiend.Text) = "" Then
                        mSqlstr = mSqlstr & " And Projectcode = " & ParamMark(0) & " "
                        mParams.Add(Trim(TxtMultibegin.Text))
                    ElseIf Trim(TxtMultibegin.Text) = "" And Trim(TxtMultiend.Text) <> "" Then
                        mSqlstr = mSqlstr & " And Projectcode = " & ParamMark(0) & " "
                        mParams.Add(Trim(TxtMultiend.Text))
                    End If
                End If
                mSqlstr = mSqlstr & " And BranchNo='" & myBranchNo & "' "
                mSqlstr = mSqlstr & " Order by Days,Docno"
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSqlstr, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSqlstr, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSqlstr, myConn)
                End Select
                AddParams(myAdapter.SelectCommand, mParams)

                Dim mDataset As New DataSet
                myAdapter.Fill(mDataset, "Recvotherhead")

                If mChkprintdata = "P" Then
                    If mDataset.Tables("Recvotherhead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                Dim mRptPath As String = myReportPath & "\Rep_recvotherbyprojectcode.mrt"

                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mReport.Load(mRptPath)
                mReport.Compile()
                mReport("Showcondition") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                mReport("Showcondition2") = LbMultibegin.Text & " : " & TxtMultibegin.Text & "           " & LbMultiend.Text & " : " & TxtMultiend.Text

                mReport("Companyname") = myCompanyName
                mReport("Printname") = myUserName
                mReport.RegData(mDataset)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If

            End If
            '----------------------------------------------------------------------
            If RadioButton4.Checked = True Then
                ' RadioButton4: the same optional range rules applied to Opencode and shown with
                ' the open-code template.
                mSqlstr = "Select * From Recvotherhead Where Days Between " & SeekDate(TxtBeginday.DateTime) & ""
                mSqlstr = mSqlstr & " And " & SeekDate(TxtEndday.DateTime) & " "
                Dim mParams As New List(Of Object)
                If Trim(TxtMultibegin.Text) <> "" And Trim(TxtMultiend.Text) <> "" Then
                    mSqlstr = mSqlstr & " And Opencode Between " & ParamMark(0) & " And " & ParamMark(1) & " "
                    mParams.Add(Trim(TxtMultibegin.Text))
                    mParams.Add(Trim(TxtMultiend.Text))
                Else
                    If Trim(TxtMultibegin.Text) <> "" And Trim(TxtMultiend.Text) = "" Then
                        mSqlstr = mSqlstr & " And Opencode = " & ParamMark(0) & " "
                        mParams.Add(Trim(TxtMultibegin.Text))
                    ElseIf Trim(TxtMultibegin.Text) = "" And Trim(TxtMultiend.Text) <> "" Then
                        mSqlstr = mSqlstr & " And Opencode = " & ParamMark(0) & " "
                        mParams.Add(Trim(TxtMultiend.Text))
                    End If
                End If
                mSqlstr = mSqlstr & " And BranchNo='" & myBranchNo & "' "
                mSqlstr = mSqlstr & " Order by Days,Docno"
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSqlstr, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSqlstr, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSqlstr, myConn)
                End Select
                AddParams(myAdapter.SelectCommand, mParams)

                Dim mDataset As New DataSet
                myAdapter.Fill(mDataset, "Recvotherhead")

                If mChkprintdata = "P" Then
                    If mDataset.Tables("Recvotherhead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                Dim mRptPath As String = myReportPath & "\Rep_recvotherbyopencode.mrt"

                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mReport.Load(mRptPath)
                mReport.Compile()
                mReport("Showcondition") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                mReport("Showcondition2") = LbMultibegin.Text & " : " & TxtMultibegin.Text & "           " & LbMultiend.Text & " : " & TxtMultiend.Text

                mReport("Companyname") = myCompanyName
                mReport("Printname") = myUserName
                mReport.RegData(mDataset)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If

            End If
            '----------------------------------------------------------------------
            If RadioButton5.Checked = True Then
                ' RadioButton5: totals per item and location over the range, summing Quan and
                ' Amount from the View_recvother lines. The three grouped columns are the only
                ' non-aggregated ones, so each row is one Stcode, Stdes and Locationcode
                ' combination. For example, two lines of item A at location L with Quan 2 and 3
                ' give one row with Quans 5.
                mSqlstr = "Select Stcode,Stdes,Locationcode,Sum(Quan) As Quans,Sum(Amount) As Amounts From View_recvother Where Days Between " & SeekDate(TxtBeginday.DateTime) & ""
                mSqlstr = mSqlstr & " And " & SeekDate(TxtEndday.DateTime) & ""
                ' Index 0 of the location combo stands for all locations, so no filter is added.
                ' Any other index adds the code returned by GetLocationcode as a quoted literal.
                If ComboLocationcode.SelectedIndex <> 0 Then
                    mSqlstr = mSqlstr & " And Locationcode ='" & GetLocationcode() & "' "
                End If
                mSqlstr = mSqlstr & " And BranchNo='" & myBranchNo & "' "
                mSqlstr = mSqlstr & " Group by Stcode,Stdes,Locationcode"
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSqlstr, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSqlstr, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSqlstr, myConn)
                End Select

                Dim mDataset As New DataSet
                ' From this block on, the table is named View_recvother. The zero-row check and
                ' the template use that same name.
                myAdapter.Fill(mDataset, "View_recvother")

                If mChkprintdata = "P" Then
                    If mDataset.Tables("View_recvother").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                Dim mRptPath As String = myReportPath & "\Rep_recvothertotalbystcode.mrt"

                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mReport.Load(mRptPath)
                mReport.Compile()
                mReport("Showcondition") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                ' Showcondition2 shows the combo's displayed text, so choosing index 0 prints
                ' whatever text that entry holds.
                mReport("Showcondition2") = LbLocationcode.Text & " : " & ComboLocationcode.Text

                mReport("Companyname") = myCompanyName
                mReport("Printname") = myUserName
                mReport.RegData(mDataset)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If

            End If
            '----------------------------------------------------------------------
            If RadioButton6.Checked = True Then
                ' RadioButton6: amount totals per item group. Stgroupcode is selected twice so the
                ' result already has a Stgroupdes column. That column starts out holding the code
                ' and is overwritten below with the group description wherever one is found.
                mSqlstr = "Select Stgroupcode,Stgroupcode As Stgroupdes,Sum(Amount) As Amounts From View_recvother Where Days Between " & SeekDate(TxtBeginday.DateTime) & ""
                mSqlstr = mSqlstr & " And " & SeekDate(TxtEndday.DateTime) & ""
                mSqlstr = mSqlstr & " And BranchNo='" & myBranchNo & "' "
                mSqlstr = mSqlstr & " Group by Stgroupcode"
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSqlstr, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSqlstr, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSqlstr, myConn)
                End Select

                Dim mDataset As New DataSet
                myAdapter.Fill(mDataset, "View_recvother")

                If mChkprintdata = "P" Then
                    If mDataset.Tables("View_recvother").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                ' The progress bar spans the row count. With zero rows in design mode, Maximum is
                ' 0 and the loop body never runs.
                ProgressBar.Maximum = mDataset.Tables("View_recvother").Rows.Count
                ProgressBar.Minimum = 0

                Dim I As Integer
                ' One lookup runs per result row on the shared myCmd, over the connection Fill
                ' left open. Each reader is closed before the next ExecuteReader, because
                ' providers such as SqlClient without multiple active result sets allow only one
                ' open reader per connection.
                For I = 0 To mDataset.Tables("View_recvother").Rows.Count - 1
                    mSqlstr = "Select Stgroupdes From Stgroupcode "
                    mSqlstr = mSqlstr & " Where Stgroupcode='" & mDataset.Tables("View_recvother").Rows(I)("Stgroupcode") & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSqlstr
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    ' Read moves to the first row, and HasRows tells whether any row exists. A
                    ' group code with no entry keeps the code in Stgroupdes. When several entries
                    ' exist, only the first description is used.
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        mDataset.Tables("View_recvother").Rows(I)("Stgroupdes") = mySqldr.Item("Stgroupdes")
                    End If
                    mySqldr.Close()

                    ' Value runs from 0 to count minus 1 inside the loop and is set to Maximum
                    ' afterwards, so the bar always ends full.
                    ProgressBar.Value = I
                Next
                ProgressBar.Value = ProgressBar.Maximum

                Dim mRptPath As String = myReportPath & "\Rep_recvothertotalbystgroupcode.mrt"

                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mReport.Load(mRptPath)
                mReport.Compile()
                mReport("Showcondition") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString


                mReport("Companyname") = myCompanyName
                mReport("Printname") = myUserName
                mReport.RegData(mDataset)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If

            End If
            '----------------------------------------------------------------------
            '----------------------------------------------------------------------
            If RadioButton7.Checked = True Then
                ' RadioButton7: one row per serial number. This first select is used only for its
                ' columns: its aliases give the target table an SN column typed like Stdes, and
                ' the rows built below are appended to it. Any existing line whose Stcode equals
                ' the literal in the filter would also be printed.
                mSqlstr = "Select  Days, Stcode, Stdes, Stdes As SN, Locationcode, Amount From View_recvother " & _
                          " Where  Stcode ='XXXXBLANKXXXX' "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSqlstr, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSqlstr, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSqlstr, myConn)
                End Select
                Dim mDataset As New DataSet
                myAdapter.Fill(mDataset, "View_recvother")

                '------------------------------------------------------------------------------
                mSqlstr = "Select  * From View_recvother "
                ' The source lines are every serialised line (SNtype "Y") of the branch in the
                ' date range, ordered by day and item. The output keeps that order.
                mSqlstr = mSqlstr & " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                mSqlstr = mSqlstr & " And SNtype ='Y' "
                mSqlstr = mSqlstr & " And BranchNo='" & myBranchNo & "' "
                mSqlstr = mSqlstr & " Order by Days, Stcode "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSqlstr, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSqlstr, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSqlstr, myConn)
                End Select

                Dim mDatasetSN As New DataSet
                myAdapter.Fill(mDatasetSN, "View_recvother")

                ProgressBar.Maximum = mDatasetSN.Tables("View_recvother").Rows.Count
                ProgressBar.Minimum = 0

                Dim i As Integer

                ' Each line's serial records are read by document number and item, optionally
                ' limited to the chosen serial location, and each serial becomes one output row.
                ' For example, a line with three serials at the chosen location adds three rows,
                ' each carrying the line's Cost as Amount. A line with none there adds nothing.
                For i = 0 To mDatasetSN.Tables("View_recvother").Rows.Count - 1

                    mSqlstr = "Select * From View_recvotherSN "
                    ' Docno and Stcode come from the line row itself, so each lookup ties serials
                    ' to exactly that line.
                    mSqlstr = mSqlstr & " Where Docno='" & mDatasetSN.Tables("View_recvother").Rows(i)("Docno") & "' "
                    mSqlstr = mSqlstr & " And Stcode='" & mDatasetSN.Tables("View_recvother").Rows(i)("Stcode") & "' "
                    If ComboLocationcode.SelectedIndex <> 0 Then
                        mSqlstr = mSqlstr & " And SNLocation ='" & GetLocationcode() & "' "
                    End If
                    mSqlstr = mSqlstr & " Order By Stcode,SN "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSqlstr
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With

                    ' Each Read adds one row per serial record, and an empty reader adds none. The
                    ' reader is closed after the loop, before the next line's lookup.
                    While mySqldr.Read
                        Dim mDataRowSN As DataRow
                        ' NewRow takes the columns of the shaped table, so only columns created by
                        ' the first select can be set. The row joins the table only at Rows.Add.
                        mDataRowSN = mDataset.Tables("View_recvother").NewRow
                        mDataRowSN.Item("Days") = mDatasetSN.Tables("View_recvother").Rows(i)("Days")
                        mDataRowSN.Item("Stcode") = mDatasetSN.Tables("View_recvother").Rows(i)("Stcode")
                        mDataRowSN.Item("Stdes") = mDatasetSN.Tables("View_recvother").Rows(i)("Stdes")
                        ' SN and Locationcode (from SNLocation) come from the serial reader. Day,
                        ' item and description come from the line. Amount is filled from the
                        ' line's Cost column, not from its Amount.
                        mDataRowSN.Item("SN") = mySqldr.Item("SN")
                        mDataRowSN.Item("Locationcode") = mySqldr.Item("SNLocation")
                        mDataRowSN.Item("Amount") = mDatasetSN.Tables("View_recvother").Rows(i)("Cost")
                        mDataset.Tables("View_recvother").Rows.Add(mDataRowSN)
                    End While

                    mySqldr.Close()
                    ProgressBar.Value = i
                Next
                ProgressBar.Value = ProgressBar.Maximum
                '------------------------------------------------------------------------------
                If mChkprintdata = "P" Then
                    ' The zero-row check runs after expansion. Serialised lines in range that have
                    ' no matching serials are therefore reported as not found in preview mode.
                    If mDataset.Tables("View_recvother").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                Dim mRptPath As String = myReportPath & "\Rep_recvotherbySN.mrt"

                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mReport.Load(mRptPath)
                mReport.Compile()
                ' These dates are appended as Date values, not through ToShortDateString, so the
                ' text follows VB's Date-to-string conversion during concatenation.
                mReport("Showcondition") = LbBeginday.Text & " : " & TxtBeginday.DateTime.Date & "       " & LbEndday.Text & " : " & TxtEndday.DateTime.Date
                mReport("Showcondition2") = LbLocationcode.Text & " : " & ComboLocationcode.Text
                mReport("Companyname") = myCompanyName
                ' This template also receives Companytel, which the header and total templates
                ' above are not given.
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName
                mReport.RegData(mDataset)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If

            End If
            '-----------------------------------------------------------------------------
            If RadioButton8.Checked = True Then
                ' RadioButton8: every line of the branch in the range, with no Order By, so row
                ' order is whatever the database returns. Personname is selected a second time as
                ' Username to create the column that the loop below overwrites with the user name.
                mSqlstr = "Select View_recvother.*,View_recvother.Personname As Username From View_recvother "
                mSqlstr = mSqlstr & " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                mSqlstr = mSqlstr & " And BranchNo='" & myBranchNo & "' "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSqlstr, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSqlstr, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSqlstr, myConn)
                End Select
                Dim mDataset As New DataSet
                myAdapter.Fill(mDataset, "View_recvother")
                ProgressBar.Maximum = mDataset.Tables("View_recvother").Rows.Count
                ProgressBar.Minimum = 0

                '-------------------------------------------------------------
                Dim i As Integer
                ' Each line's Usercode is looked up in Usercode. On a match, Username is replaced;
                ' otherwise it keeps the person name copied by the select.
                For i = 0 To mDataset.Tables("View_recvother").Rows.Count - 1
                    mSqlstr = "Select Username From Usercode "
                    mSqlstr = mSqlstr & " Where Usercode='" & mDataset.Tables("View_recvother").Rows(i)("Usercode") & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSqlstr
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        mDataset.Tables("View_recvother").Rows(i)("Username") = mySqldr.Item("Username")
                    End If
                    mySqldr.Close()

                    ProgressBar.Value = i
                Next
                ProgressBar.Value = ProgressBar.Maximum

                '--------------------------------------------------------------
                If mChkprintdata = "P" Then
                    ' The zero-row check follows the lookup loop, which runs zero times when the
                    ' result is empty.
                    If mDataset.Tables("View_recvother").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                Dim mRptPath As String = myReportPath & "\Rep_recvotherdetailbyday.mrt"

                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mReport.Load(mRptPath)
                mReport.Compile()
                mReport("Showcondition") = LbBeginday.Text & " : " & TxtBeginday.DateTime.Date & "  " & LbEndday.Text & " : " & TxtEndday.DateTime.Date
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName
                mReport.RegData(mDataset)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If

            End If
            '-----------------------------------------------------------------------------
            If RadioButton9.Checked = True Then
                ' RadioButton9: full line detail filtered by the same optional person-code range
                ' as RadioButton2, with no Order By clause.
                mSqlstr = "Select * From View_recvother "
                mSqlstr = mSqlstr & " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                Dim mParams As New List(Of Object)
                If Trim(TxtMultibegin.Text) <> "" And Trim(TxtMultiend.Text) <> "" Then
                    mSqlstr = mSqlstr & " And Personcode Between " & ParamMark(0) & " And " & ParamMark(1) & " "
                    mParams.Add(Trim(TxtMultibegin.Text))
                    mParams.Add(Trim(TxtMultiend.Text))
                Else
                    If Trim(TxtMultibegin.Text) <> "" And Trim(TxtMultiend.Text) = "" Then
                        mSqlstr = mSqlstr & " And Personcode = " & ParamMark(0) & " "
                        mParams.Add(Trim(TxtMultibegin.Text))
                    ElseIf Trim(TxtMultibegin.Text) = "" And Trim(TxtMultiend.Text) <> "" Then
                        mSqlstr = mSqlstr & " And Personcode = " & ParamMark(0) & " "
                        mParams.Add(Trim(TxtMultiend.Text))
                    End If
                End If
                mSqlstr = mSqlstr & " And BranchNo='" & myBranchNo & "' "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSqlstr, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSqlstr, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSqlstr, myConn)
                End Select
                AddParams(myAdapter.SelectCommand, mParams)
                Dim mDataset As New DataSet
                myAdapter.Fill(mDataset, "View_recvother")
                If mChkprintdata = "P" Then
                    If mDataset.Tables("View_recvother").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                Dim mRptPath As String = myReportPath & "\Rep_recvotherdetailbypersoncode.mrt"

                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mReport.Load(mRptPath)
                mReport.Compile()
                mReport("Showcondition") = LbBeginday.Text & " : " & TxtBeginday.DateTime.Date & "  " & LbEndday.Text & " : " & TxtEndday.DateTime.Date
                mReport("Showcondition2") = LbMultibegin.Text & " : " & TxtMultibegin.Text & "           " & LbMultiend.Text & " : " & TxtMultiend.Text
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName
                mReport.RegData(mDataset)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If
            '-----------------------------------------------------------------------------
            If RadioButton10.Checked = True Then
                ' RadioButton10: lines grouped by day, item, group, use count, location and cost,
                ' summing Quan and Amount. Stdes is selected again as Stgroupdes to create the
                ' column the loop fills with the group description. Because Cost is in the Group
                ' by, lines of the same item and day with different costs stay as separate rows.
                mSqlstr = "Select Days,Stcode,Stdes,Stgroupcode,Usecount,Locationcode,Sum(Quan) As Quans,Cost,Sum(Amount) As Amounts,View_recvother.Stdes As Stgroupdes From View_recvother "
                mSqlstr = mSqlstr & " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & ""
                ' Index 0 of the group combo means every group. Otherwise the code from
                ' GetStgroupcode is added as a quoted literal.
                If ComboStgroupcode.SelectedIndex <> 0 Then
                    mSqlstr = mSqlstr & " And Stgroupcode ='" & GetStgroupcode() & "' "
                End If
                mSqlstr = mSqlstr & " And BranchNo='" & myBranchNo & "' "
                mSqlstr = mSqlstr & " Group by Days,Stcode,Stdes,Stgroupcode,Usecount,Locationcode,Cost"
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSqlstr, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSqlstr, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSqlstr, myConn)
                End Select
                Dim mDataset As New DataSet
                myAdapter.Fill(mDataset, "View_recvother")


                ProgressBar.Maximum = mDataset.Tables("View_recvother").Rows.Count
                ProgressBar.Minimum = 0

                Dim I As Integer
                ' This is the same per-row description lookup as RadioButton6. Rows whose group
                ' has no entry keep the item description that the alias copied.
                For I = 0 To mDataset.Tables("View_recvother").Rows.Count - 1
                    mSqlstr = "Select Stgroupdes From Stgroupcode "
                    mSqlstr = mSqlstr & " Where Stgroupcode='" & mDataset.Tables("View_recvother").Rows(I)("Stgroupcode") & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSqlstr
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        mDataset.Tables("View_recvother").Rows(I)("Stgroupdes") = mySqldr.Item("Stgroupdes")
                    End If
                    mySqldr.Close()
                    ProgressBar.Value = I
                Next
                ProgressBar.Value = ProgressBar.Maximum

                If mChkprintdata = "P" Then
                    If mDataset.Tables("View_recvother").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                Dim mRptPath As String = myReportPath & "\Rep_recvotherdetailbystgroupcode.mrt"

                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mReport.Load(mRptPath)
                mReport.Compile()
                mReport("Showcondition") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                mReport("Showcondition2") = LbStgroupcode.Text & " : " & ComboStgroupcode.Text

                mReport("Companyname") = myCompanyName
                mReport("Printname") = myUserName
                mReport.RegData(mDataset)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If

            End If
            '-----------------------------------------------------------------------------
            If RadioButton11.Checked = True Then
                ' RadioButton11: full line detail filtered by an optional item-code range. Both
                ' boxes give Between, one box gives equality with that value, and none gives no
                ' item filter.
                mSqlstr = "Select * From View_recvother "
                mSqlstr = mSqlstr & " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                Dim mParams As New List(Of Object)
                If Trim(TxtMultibegin.Text) <> "" And Trim(TxtMultiend.Text) <> "" Then
                    mSqlstr = mSqlstr & " And Stcode Between " & ParamMark(0) & " And " & ParamMark(1) & " "
                    mParams.Add(Trim(TxtMultibegin.Text))
                    mParams.Add(Trim(TxtMultiend.Text))
                Else
                    If Trim(TxtMultibegin.Text) <> "" And Trim(TxtMultiend.Text) = "" Then
                        mSqlstr = mSqlstr & " And Stcode = " & ParamMark(0) & " "
                        mParams.Add(Trim(TxtMultibegin.Text))
                    ElseIf Trim(TxtMultibegin.Text) = "" And Trim(TxtMultiend.Text) <> "" Then
                        mSqlstr = mSqlstr & " And Stcode = " & ParamMark(0) & " "
                        mParams.Add(Trim(TxtMultiend.Text))
                    End If
                End If

                mSqlstr = mSqlstr & " And BranchNo='" & myBranchNo & "' "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSqlstr, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSqlstr, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSqlstr, myConn)
                End Select
                AddParams(myAdapter.SelectCommand, mParams)
                Dim mDataset As New DataSet
                myAdapter.Fill(mDataset, "View_recvother")
                If mChkprintdata = "P" Then
                    If mDataset.Tables("View_recvother").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                Dim mRptPath As String = myReportPath & "\Rep_recvotherdetailbystcode.mrt"

                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mReport.Load(mRptPath)
                mReport.Compile()
                mReport("Showcondition") = LbBeginday.Text & " : " & TxtBeginday.DateTime.Date & "  " & LbEndday.Text & " : " & TxtEndday.DateTime.Date
                mReport("Showcondition2") = LbMultibegin.Text & " : " & TxtMultibegin.Text & "           " & LbMultiend.Text & " : " & TxtMultiend.Text
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName
                mReport.RegData(mDataset)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If
            '-----------------------------------------------------------------------------
            '-----------------------------------------------------------------------------
            If RadioButton12.Checked = True Then
                ' RadioButton12: line detail by project with serials expanded. This first select
                ' only shapes the target table, creating Projectdes and SN as aliases. Its rows
                ' are added below rather than taken from this query.
                mSqlstr = "Select Docno,Days,Projectcode,Stdes As Projectdes,Stcode,Stdes,Locationcode,Usecount,SNtype,Projectcode As SN,Quan,Cost,Sumcost From View_recvother "
                mSqlstr = mSqlstr & " Where Stcode ='XXXXBLANKXXXX' "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSqlstr, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSqlstr, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSqlstr, myConn)
                End Select
                Dim mDataset As New DataSet
                myAdapter.Fill(mDataset, "View_recvother")

                '------------------------------------------------------------------------------
                mSqlstr = "Select * From View_recvother "
                ' The source lines are all lines in range for the branch, narrowed by the optional
                ' project-code range. Each becomes one or more output rows in the loop.
                mSqlstr = mSqlstr & " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                Dim mParams As New List(Of Object)
                If Trim(TxtMultibegin.Text) <> "" And Trim(TxtMultiend.Text) <> "" Then
                    mSqlstr = mSqlstr & " And Projectcode Between " & ParamMark(0) & " And " & ParamMark(1) & " "
                    mParams.Add(Trim(TxtMultibegin.Text))
                    mParams.Add(Trim(TxtMultiend.Text))
                Else
                    If Trim(TxtMultibegin.Text) <> "" And Trim(TxtMultiend.Text) = "" Then
                        mSqlstr = mSqlstr & " And Projectcode = " & ParamMark(0) & " "
                        mParams.Add(Trim(TxtMultibegin.Text))
                    ElseIf Trim(TxtMultibegin.Text) = "" And Trim(TxtMultiend.Text) <> "" Then
                        mSqlstr = mSqlstr & " And Projectcode = " & ParamMark(0) & " "
                        mParams.Add(Trim(TxtMultiend.Text))
                    End If
                End If

                mSqlstr = mSqlstr & " And BranchNo='" & myBranchNo & "' "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSqlstr, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSqlstr, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSqlstr, myConn)
                End Select
                AddParams(myAdapter.SelectCommand, mParams)
                Dim mDatasetSN As New DataSet
                myAdapter.Fill(mDatasetSN, "View_recvother")

                ProgressBar.Maximum = mDatasetSN.Tables("View_recvother").Rows.Count
                ProgressBar.Minimum = 0

                Dim i As Integer
                ' A serialised line (SNtype "Y") expands into one row per serial, with Quan 1 and
                ' both Cost and Sumcost set to the serial's Cost. Any other line is copied once
                ' with an empty SN. For example, a serialised line with two serial records becomes
                ' two rows of quantity 1, while a plain line keeps its own Quan, Cost and Sumcost.
                For i = 0 To mDatasetSN.Tables("View_recvother").Rows.Count - 1
                    '===============================================
                    If mDatasetSN.Tables("View_recvother").Rows(i)("SNtype") = "Y" Then
                        mSqlstr = "Select * From View_recvotherSN "
                        ' Serial records are fetched by document number and item code. Only reader
                        ' rows whose own SNtype is "Y" are kept.
                        mSqlstr = mSqlstr & " Where Docno='" & mDatasetSN.Tables("View_recvother").Rows(i)("Docno") & "' "
                        mSqlstr = mSqlstr & " And Stcode=" & ParamMark(0) & " "
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mSqlstr
                            .Connection = myConn
                            ' AddParams clears myCmd's parameters and adds one named "@p0" holding
                            ' the line's Stcode, matching ParamMark(0) in the text. It runs before
                            ' ExecuteReader so the text and the parameter change together.
                            AddParams(myCmd, New List(Of Object) From {mDatasetSN.Tables("View_recvother").Rows(i)("Stcode")})
                            mySqldr = .ExecuteReader
                        End With
                        ' Each reader row is one serial record for the current line. The line's
                        ' own fields are read from mDatasetSN on every pass.
                        While mySqldr.Read

                            If mySqldr.Item("SNtype") = "Y" Then
                                Dim mDataRowSN As DataRow
                                mDataRowSN = mDataset.Tables("View_recvother").NewRow
                                mDataRowSN.Item("Docno") = mDatasetSN.Tables("View_recvother").Rows(i)("Docno")
                                mDataRowSN.Item("Days") = mDatasetSN.Tables("View_recvother").Rows(i)("Days")
                                mDataRowSN.Item("Projectcode") = mDatasetSN.Tables("View_recvother").Rows(i)("Projectcode")
                                mDataRowSN.Item("Stcode") = mDatasetSN.Tables("View_recvother").Rows(i)("Stcode")
                                mDataRowSN.Item("Stdes") = mDatasetSN.Tables("View_recvother").Rows(i)("Stdes")
                                ' Location, use count and SN type come from the serial record. A
                                ' serial held at a location other than its line's is therefore
                                ' shown at its own location.
                                mDataRowSN.Item("Locationcode") = mySqldr.Item("SNLocation")
                                mDataRowSN.Item("Usecount") = mySqldr.Item("Usecount")
                                mDataRowSN.Item("SNtype") = mySqldr.Item("SNtype")
                                mDataRowSN.Item("SN") = mySqldr.Item("SN")
                                mDataRowSN.Item("Quan") = 1
                                mDataRowSN.Item("Cost") = mySqldr.Item("Cost")
                                ' Sumcost repeats Cost because each serial row stands for a
                                ' quantity of one.
                                mDataRowSN.Item("Sumcost") = mySqldr.Item("Cost")
                                mDataset.Tables("View_recvother").Rows.Add(mDataRowSN)
                            End If
                        End While
                        mySqldr.Close()
                        ' Clearing after the reader closes keeps the Stcode parameter from staying
                        ' on the shared myCmd. Other lookups in this method run on myCmd without
                        ' calling AddParams.
                        myCmd.Parameters.Clear()
                    Else
                        Dim mDataRowSN As DataRow
                        mDataRowSN = mDataset.Tables("View_recvother").NewRow
                        mDataRowSN.Item("Docno") = mDatasetSN.Tables("View_recvother").Rows(i)("Docno")
                        mDataRowSN.Item("Days") = mDatasetSN.Tables("View_recvother").Rows(i)("Days")
                        mDataRowSN.Item("Projectcode") = mDatasetSN.Tables("View_recvother").Rows(i)("Projectcode")
                        mDataRowSN.Item("Stcode") = mDatasetSN.Tables("View_recvother").Rows(i)("Stcode")
                        mDataRowSN.Item("Stdes") = mDatasetSN.Tables("View_recvother").Rows(i)("Stdes")
                        mDataRowSN.Item("Locationcode") = mDatasetSN.Tables("View_recvother").Rows(i)("Locationcode")
                        mDataRowSN.Item("Usecount") = mDatasetSN.Tables("View_recvother").Rows(i)("Usecount")
                        mDataRowSN.Item("SNtype") = mDatasetSN.Tables("View_recvother").Rows(i)("SNtype")
                        ' A plain line gets an empty SN string rather than a null, so that column
                        ' always holds text.
                        mDataRowSN.Item("SN") = ""
                        mDataRowSN.Item("Quan") = mDatasetSN.Tables("View_recvother").Rows(i)("Quan")
                        mDataRowSN.Item("Cost") = mDatasetSN.Tables("View_recvother").Rows(i)("Cost")
                        mDataRowSN.Item("Sumcost") = mDatasetSN.Tables("View_recvother").Rows(i)("Sumcost")
                        mDataset.Tables("View_recvother").Rows.Add(mDataRowSN)
                    End If
                    '===============================================
                    ProgressBar.Value = i
                Next
                ProgressBar.Value = ProgressBar.Maximum
                '------------------------------------------------------------------------------
                If mChkprintdata = "P" Then
                    If mDataset.Tables("View_recvother").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                Dim mRptPath As String = myReportPath & "\Rep_recvotherdetailbyprojectcode.mrt"

                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mReport.Load(mRptPath)
                mReport.Compile()
                mReport("Showcondition") = LbBeginday.Text & " : " & TxtBeginday.DateTime.Date & "  " & LbEndday.Text & " : " & TxtEndday.DateTime.Date
                mReport("Showcondition2") = LbMultibegin.Text & " : " & TxtMultibegin.Text & "           " & LbMultiend.Text & " : " & TxtMultiend.Text
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName
                mReport.RegData(mDataset)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If
            '-----------------------------------------------------------------------------
            If RadioButton13.Checked = True Then
                ' RadioButton13: the same line-and-serial expansion as RadioButton12, over all
                ' lines in range, with no code filter in SQL. The location filter is applied in
                ' memory as rows are added.
                mSqlstr = "Select Docno,Days,Projectcode,Stdes As Projectdes,Stcode,Stdes,Locationcode,Usecount,SNtype,Projectcode As SN,Quan,Cost,Sumcost From View_recvother "
                mSqlstr = mSqlstr & " Where Stcode ='XXXXBLANKXXXX' "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSqlstr, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSqlstr, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSqlstr, myConn)
                End Select
                Dim mDataset As New DataSet
                myAdapter.Fill(mDataset, "View_recvother")

                '------------------------------------------------------------------------------
                mSqlstr = "Select * From View_recvother "
                mSqlstr = mSqlstr & " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                mSqlstr = mSqlstr & " And BranchNo='" & myBranchNo & "' "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSqlstr, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSqlstr, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSqlstr, myConn)
                End Select
                Dim mDatasetSN As New DataSet
                myAdapter.Fill(mDatasetSN, "View_recvother")

                ProgressBar.Maximum = mDatasetSN.Tables("View_recvother").Rows.Count
                ProgressBar.Minimum = 0

                Dim i As Integer
                For i = 0 To mDatasetSN.Tables("View_recvother").Rows.Count - 1
                    '===============================================
                    If mDatasetSN.Tables("View_recvother").Rows(i)("SNtype") = "Y" Then
                        mSqlstr = "Select * From View_recvotherSN "
                        mSqlstr = mSqlstr & " Where Docno='" & mDatasetSN.Tables("View_recvother").Rows(i)("Docno") & "' "
                        mSqlstr = mSqlstr & " And Stcode=" & ParamMark(0) & " "
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mSqlstr
                            .Connection = myConn
                            AddParams(myCmd, New List(Of Object) From {mDatasetSN.Tables("View_recvother").Rows(i)("Stcode")})
                            mySqldr = .ExecuteReader
                        End With
                        While mySqldr.Read

                            If mySqldr.Item("SNtype") = "Y" Then
                                Dim mDataRowSN As DataRow
                                mDataRowSN = mDataset.Tables("View_recvother").NewRow
                                mDataRowSN.Item("Docno") = mDatasetSN.Tables("View_recvother").Rows(i)("Docno")
                                mDataRowSN.Item("Days") = mDatasetSN.Tables("View_recvother").Rows(i)("Days")
                                mDataRowSN.Item("Projectcode") = mDatasetSN.Tables("View_recvother").Rows(i)("Projectcode")
                                mDataRowSN.Item("Stcode") = mDatasetSN.Tables("View_recvother").Rows(i)("Stcode")
                                mDataRowSN.Item("Stdes") = mDatasetSN.Tables("View_recvother").Rows(i)("Stdes")
                                mDataRowSN.Item("Locationcode") = mySqldr.Item("SNLocation")
                                mDataRowSN.Item("Usecount") = mySqldr.Item("Usecount")
                                mDataRowSN.Item("SNtype") = mySqldr.Item("SNtype")
                                mDataRowSN.Item("SN") = mySqldr.Item("SN")
                                mDataRowSN.Item("Quan") = 1
                                mDataRowSN.Item("Cost") = mySqldr.Item("Cost")
                                mDataRowSN.Item("Sumcost") = mySqldr.Item("Cost")

                                ' With a location chosen, a row is kept only when GetLocationcode
                                ' equals its Locationcode, which for serial rows is the serial's
                                ' own location. For example, if a serialised line sits at A but
                                ' one of its serials is at B, choosing B keeps only that serial's
                                ' row.
                                If ComboLocationcode.SelectedIndex <> 0 Then
                                    If GetLocationcode() = mDataRowSN.Item("Locationcode") Then
                                        mDataset.Tables("View_recvother").Rows.Add(mDataRowSN)
                                    End If
                                Else
                                    mDataset.Tables("View_recvother").Rows.Add(mDataRowSN)
                                End If
                            End If
                        End While
                        mySqldr.Close()
                        myCmd.Parameters.Clear()
                    Else
                        Dim mDataRowSN As DataRow
                        mDataRowSN = mDataset.Tables("View_recvother").NewRow
                        mDataRowSN.Item("Docno") = mDatasetSN.Tables("View_recvother").Rows(i)("Docno")
                        mDataRowSN.Item("Days") = mDatasetSN.Tables("View_recvother").Rows(i)("Days")
                        mDataRowSN.Item("Projectcode") = mDatasetSN.Tables("View_recvother").Rows(i)("Projectcode")
                        mDataRowSN.Item("Stcode") = mDatasetSN.Tables("View_recvother").Rows(i)("Stcode")
                        mDataRowSN.Item("Stdes") = mDatasetSN.Tables("View_recvother").Rows(i)("Stdes")
                        mDataRowSN.Item("Locationcode") = mDatasetSN.Tables("View_recvother").Rows(i)("Locationcode")
                        mDataRowSN.Item("Usecount") = mDatasetSN.Tables("View_recvother").Rows(i)("Usecount")
                        mDataRowSN.Item("SNtype") = mDatasetSN.Tables("View_recvother").Rows(i)("SNtype")
                        mDataRowSN.Item("SN") = ""
                        mDataRowSN.Item("Quan") = mDatasetSN.Tables("View_recvother").Rows(i)("Quan")
                        mDataRowSN.Item("Cost") = mDatasetSN.Tables("View_recvother").Rows(i)("Cost")
                        mDataRowSN.Item("Sumcost") = mDatasetSN.Tables("View_recvother").Rows(i)("Sumcost")

                        ' For a plain line the comparison uses the line's own Locationcode. Index
                        ' 0 keeps every row.
                        If ComboLocationcode.SelectedIndex <> 0 Then
                            If GetLocationcode() = mDataRowSN.Item("Locationcode") Then
                                mDataset.Tables("View_recvother").Rows.Add(mDataRowSN)
                            End If
                        Else
                            mDataset.Tables("View_recvother").Rows.Add(mDataRowSN)
                        End If
                    End If
                    '===============================================
                    ProgressBar.Value = i
                Next
                ProgressBar.Value = ProgressBar.Maximum
                '------------------------------------------------------------------------------
                If mChkprintdata = "P" Then
                    If mDataset.Tables("View_recvother").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                Dim mRptPath As String = myReportPath & "\Rep_recvotherdetailbylocationcode.mrt"

                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mReport.Load(mRptPath)
                mReport.Compile()
                mReport("Showcondition") = LbBeginday.Text & " : " & TxtBeginday.DateTime.Date & "  " & LbEndday.Text & " : " & TxtEndday.DateTime.Date
                mReport("Showcondition2") = LbLocationcode.Text & " : " & ComboLocationcode.Text
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName
                mReport.RegData(mDataset)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If
            '-----------------------------------------------------------------------------
            If RadioButton14.Checked = True Then
                ' RadioButton14: full line detail filtered by an optional open-code range,
                ' following the same rules as the other range filters.
                mSqlstr = "Select * From View_recvother "
                mSqlstr = mSqlstr & " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                Dim mParams As New List(Of Object)
                If Trim(TxtMultibegin.Text) <> "" And Trim(TxtMultiend.Text) <> "" Then
                    mSqlstr = mSqlstr & " And Opencode Between " & ParamMark(0) & " And " & ParamMark(1) & " "
                    mParams.Add(Trim(TxtMultibegin.Text))
                    mParams.Add(Trim(TxtMultiend.Text))
                Else
                    If Trim(TxtMultibegin.Text) <> "" And Trim(TxtMultiend.Text) = "" Then
                        mSqlstr = mSqlstr & " And Opencode = " & ParamMark(0) & " "
                        mParams.Add(Trim(TxtMultibegin.Text))
                    ElseIf Trim(TxtMultibegin.Text) = "" And Trim(TxtMultiend.Text) <> "" Then
                        mSqlstr = mSqlstr & " And Opencode = " & ParamMark(0) & " "
                        mParams.Add(Trim(TxtMultiend.Text))
                    End If
                End If
                mSqlstr = mSqlstr & " And BranchNo='" & myBranchNo & "' "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSqlstr, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSqlstr, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSqlstr, myConn)
                End Select
                AddParams(myAdapter.SelectCommand, mParams)
                Dim mDataset As New DataSet
                myAdapter.Fill(mDataset, "View_recvother")
                If mChkprintdata = "P" Then
                    If mDataset.Tables("View_recvother").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                Dim mRptPath As String = myReportPath & "\Rep_recvotherdetailbyopencode.mrt"

                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mReport.Load(mRptPath)
                mReport.Compile()
                mReport("Showcondition") = LbBeginday.Text & " : " & TxtBeginday.DateTime.Date & "  " & LbEndday.Text & " : " & TxtEndday.DateTime.Date
                mReport("Showcondition2") = LbMultibegin.Text & " : " & TxtMultibegin.Text & "           " & LbMultiend.Text & " : " & TxtMultiend.Text
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName
                mReport.RegData(mDataset)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If
            '-----------------------------------------------------------------------------
            If RadioButton15.Checked = True Then
                ' RadioButton15: monthly totals for one project across a year. This select only
                ' shapes the target table, aliasing Personname as Months and Totalall as
                ' Totalalls. The twelve month rows are added below.
                mSqlstr = "Select Personname As Months,Totalall As Totalalls  "
                mSqlstr = mSqlstr & " From Recvotherhead Where Docno= 'Blank' "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSqlstr, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSqlstr, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSqlstr, myConn)
                End Select

                Dim mDataset As New DataSet
                myAdapter.Fill(mDataset, "Recvotherhead")

                '-----------------------------------------------------------------------------
                Dim mProjectDes As String = ""
                ' The trimmed project code is the only parameter. mParams is reused for the
                ' description lookup and for each monthly sum, and AddParams clears old parameters
                ' every time.
                Dim mParams As New List(Of Object)
                mParams.Add(Trim(TxtMulticode.Text))
                mSqlstr = "Select * From Projectcode Where Projectcode = " & ParamMark(0) & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSqlstr
                    .Connection = myConn
                    AddParams(myCmd, mParams)
                    mySqldr = .ExecuteReader
                End With
                ' An unknown project leaves mProjectDes empty, and the report still runs, showing
                ' the code with nothing after "=".
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    mProjectDes = mySqldr.Item("Projectdes")
                End If
                mySqldr.Close()
                myCmd.Parameters.Clear()

                Dim mTotal_Amount As Decimal = 0
                Dim mFindyear As Boolean = False
                '------------------------
                'Check Year 1 - 12
                '---------------------- 
                Dim mY As Integer
                ' Year rule: blank gives 0, which goes straight into the Year(Days) test. A value
                ' above 2500 has 543 subtracted, so 2565 becomes 2022. Anything else is used as
                ' typed. The ">" comparison converts the text to a number, so non-numeric text
                ' raises an error that the Catch reports.
                If Trim(TxtYear.Text) = "" Then
                    mY = 0
                Else
                    If TxtYear.Text > 2500 Then
                        mY = CInt(TxtYear.Text) - 543
                    Else
                        mY = CInt(TxtYear.Text)
                    End If
                End If

                ' Twelve steps, one per month. Value is set to each month number from 1 to 12,
                ' then to Maximum.
                ProgressBar.Maximum = 12
                ProgressBar.Minimum = 0

                Dim i As Integer = 0
                ' Each month runs one aggregate query on the shared myCmd. The year and month are
                ' spliced in as integers, and the project code is the "@p0" or "?" parameter. For
                ' mY 2022 and i 3, the text tests Year(Days) = 2022 and Month(Days) = 3.
                For i = 1 To 12
                    mSqlstr = "Select Sum(Amount) As Totalalls From View_recvother Where Year(Days) = " & mY & " "
                    mSqlstr = mSqlstr & " And Month(Days) =" & i & " And Projectcode = " & ParamMark(0) & " "
                    mSqlstr = mSqlstr & " And BranchNo='" & myBranchNo & "' "
                    '------------------------------------------------------------------
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSqlstr
                        .Connection = myConn
                        AddParams(myCmd, mParams)
                        mySqldr = .ExecuteReader
                    End With
                    ' A Sum with no Group by returns one row even when no line matches, with a
                    ' null total. HasRows is therefore normally true here.
                    mySqldr.Read()
                    Dim mDataRow As DataRow
                    mDataRow = mDataset.Tables("Recvotherhead").NewRow
                    ' Months and Totalalls are preset so the row is complete even if the reader
                    ' returned nothing.
                    mDataRow.Item("Months") = 0
                    mDataRow.Item("Totalalls") = 0.0
                    If mySqldr.HasRows = True Then
                        ' Months gets a leading zero for 1 to 9 and the plain integer for 10 to
                        ' 12, so 3 gives "03" and 11 gives 11. Both are stored in the column typed
                        ' by the aliased Personname.
                        If i < 10 Then
                            mDataRow.Item("Months") = "0" & CStr(i)
                        Else
                            mDataRow.Item("Months") = i
                        End If

                        ' A null sum, as when the project had no lines that month, becomes 0.0 so
                        ' the report shows zero rather than a blank.
                        If IsDBNull(mySqldr("Totalalls")) = False Then
                            mDataRow.Item("Totalalls") = mySqldr("Totalalls")
                        Else
                            mDataRow.Item("Totalalls") = 0.0
                        End If
                    Else
                        mDataRow.Item("Totalalls") = 0.0
                    End If
                    mySqldr.Close()
                    ' Parameters are cleared after each month, so the next AddParams call and any
                    ' later use of myCmd start from none.
                    myCmd.Parameters.Clear()

                    ' A row is added for every month whatever the reader returned, so the table
                    ' ends with twelve rows in month order.
                    mDataset.Tables("Recvotherhead").Rows.Add(mDataRow)

                    ProgressBar.Value = i
                Next
                ProgressBar.Value = ProgressBar.Maximum

                If mChkprintdata = "P" Then
                    If mDataset.Tables("Recvotherhead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                Dim mRptPath As String = myReportPath & "\Rep_recvotheranalysisbyprojectcode.mrt"

                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mReport.Load(mRptPath)
                mReport.Compile()
                ' The header shows the year as typed, not the converted mY, followed by the code
                ' label, the code, " = " and the project description.
                mReport("Showcondition") = LbYear.Text & " : " & TxtYear.Text & "          " & LbMulticode.Text & " : " & TxtMulticode.Text & " = " & mProjectDes
                mReport("Companyname") = myCompanyName
                mReport("Printname") = myUserName
                mReport.RegData(mDataset)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If
            '-----------------------------------------------------------------------------
            If RadioButton16.Checked = True Then
                ' RadioButton16: monthly totals for one open code, built the same way as
                ' RadioButton15.
                mSqlstr = "Select Personname As Months,Totalall As Totalalls  "
                mSqlstr = mSqlstr & " From Recvotherhead Where Docno= 'Blank' "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSqlstr, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSqlstr, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSqlstr, myConn)
                End Select

                Dim mDataset As New DataSet
                myAdapter.Fill(mDataset, "Recvotherhead")

                '-----------------------------------------------------------------------------
                Dim mOpendes As String = ""
                Dim mParams As New List(Of Object)
                mParams.Add(Trim(TxtMulticode.Text))
                mSqlstr = "Select * From Opencode Where Opencode = " & ParamMark(0) & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSqlstr
                    .Connection = myConn
                    AddParams(myCmd, mParams)
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                ' Unlike RadioButton15 and RadioButton17, an unknown open code stops here with the
                ' not-found message, in both preview and design mode. The reader is closed,
                ' parameters are cleared and the connection is closed before returning. The
                ' Finally then resets the cursor.
                If mySqldr.HasRows = False Then
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    mySqldr.Close()
                    myCmd.Parameters.Clear()
                    myConn.Close()
                    Exit Sub
                End If
                ' This line is reached only when a row exists, so Opendes is read from the first
                ' matching row.
                mOpendes = mySqldr.Item("Opendes")
                mySqldr.Close()
                myCmd.Parameters.Clear()

                Dim mTotal_Amount As Decimal = 0
                Dim mFindyear As Boolean = False
                '------------------------
                'Check Year 1 - 12
                '---------------------- 
                Dim mY As Integer
                ' The year rule is the same as in RadioButton15: blank gives 0, a value above 2500
                ' is reduced by 543, and anything else is used as typed.
                If Trim(TxtYear.Text) = "" Then
                    mY = 0
                Else
                    If TxtYear.Text > 2500 Then
                        mY = CInt(TxtYear.Text) - 543
                    Else
                        mY = CInt(TxtYear.Text)
                    End If
                End If

                ProgressBar.Maximum = 12
                ProgressBar.Minimum = 0

                Dim i As Integer = 0
                For i = 1 To 12
                    ' This is the same monthly aggregate as RadioButton15, matched on Opencode
                    ' instead of Projectcode.
                    mSqlstr = "Select Sum(Amount) As Totalalls From View_recvother Where Year(Days) = " & mY & " "
                    mSqlstr = mSqlstr & " And Month(Days) =" & i & " And Opencode = " & ParamMark(0) & " "
                    mSqlstr = mSqlstr & " And BranchNo='" & myBranchNo & "' "
                    '------------------------------------------------------------------
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSqlstr
                        .Connection = myConn
                        AddParams(myCmd, mParams)
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    Dim mDataRow As DataRow
                    mDataRow = mDataset.Tables("Recvotherhead").NewRow
                    mDataRow.Item("Months") = 0
                    mDataRow.Item("Totalalls") = 0.0
                    If mySqldr.HasRows = True Then
                        If i < 10 Then
                            mDataRow.Item("Months") = "0" & CStr(i)
                        Else
                            mDataRow.Item("Months") = i
                        End If

                        If IsDBNull(mySqldr("Totalalls")) = False Then
                            mDataRow.Item("Totalalls") = mySqldr("Totalalls")
                        Else
                            mDataRow.Item("Totalalls") = 0.0
                        End If
                    Else
                        mDataRow.Item("Totalalls") = 0.0
                    End If
                    mySqldr.Close()
                    myCmd.Parameters.Clear()

                    mDataset.Tables("Recvotherhead").Rows.Add(mDataRow)

                    ProgressBar.Value = i
                Next
                ProgressBar.Value = ProgressBar.Maximum

                If mChkprintdata = "P" Then
                    If mDataset.Tables("Recvotherhead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                Dim mRptPath As String = myReportPath & "\Rep_recvotheranalysisbyopencode.mrt"

                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mReport.Load(mRptPath)
                mReport.Compile()
                ' The header joins the typed year, the open code and the description found above.
                mReport("Showcondition") = LbYear.Text & " : " & TxtYear.Text & "          " & LbMulticode.Text & " : " & TxtMulticode.Text & " = " & mOpendes
                mReport("Companyname") = myCompanyName
                mReport("Printname") = myUserName
                mReport.RegData(mDataset)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If
            '-----------------------------------------------------------------------------
            If RadioButton17.Checked = True Then
                ' RadioButton17: monthly totals for one person code, built the same way as
                ' RadioButton15. An unknown person leaves the description empty and the report
                ' continues.
                mSqlstr = "Select Personname As Months,Totalall As Totalalls  "
                mSqlstr = mSqlstr & " From Recvotherhead Where Docno= 'Blank' "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSqlstr, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSqlstr, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSqlstr, myConn)
                End Select

                Dim mDataset As New DataSet
                myAdapter.Fill(mDataset, "Recvotherhead")

                '-----------------------------------------------------------------------------
                Dim mPersondes As String = ""
                Dim mParams As New List(Of Object)
                mParams.Add(Trim(TxtMulticode.Text))
                mSqlstr = "Select * From Personcode Where Personcode = " & ParamMark(0) & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSqlstr
                    .Connection = myConn
                    AddParams(myCmd, mParams)
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    ' The description comes from the Personname column of the first matching row.
                    mPersondes = mySqldr.Item("Personname")
                End If
                mySqldr.Close()
                myCmd.Parameters.Clear()

                Dim mTotal_Amount As Decimal = 0
                Dim mFindyear As Boolean = False
                '------------------------
                'Check Year 1 - 12
                '---------------------- 
                Dim mY As Integer
                If Trim(TxtYear.Text) = "" Then
                    mY = 0
                Else
                    ' The year rule is the same as in RadioButton15: a value above 2500 is reduced
                    ' by 543, so 2567 becomes 2024.
                    If TxtYear.Text > 2500 Then
                        mY = CInt(TxtYear.Text) - 543
                    Else
                        mY = CInt(TxtYear.Text)
                    End If
                End If

                ProgressBar.Maximum = 12
                ProgressBar.Minimum = 0

                Dim i As Integer = 0
                For i = 1 To 12
                    ' This is the same monthly aggregate, matched on Personcode. Each of the
                    ' twelve rows is added whatever the sum returns.
                    mSqlstr = "Select Sum(Amount) As Totalalls From View_recvother Where Year(Days) = " & mY & " "
                    mSqlstr = mSqlstr & " And Month(Days) =" & i & " And Personcode = " & ParamMark(0) & " "
                    mSqlstr = mSqlstr & " And BranchNo='" & myBranchNo & "' "
                    '------------------------------------------------------------------
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSqlstr
                        .Connection = myConn
                        AddParams(myCmd, mParams)
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    Dim mDataRow As DataRow
                    mDataRow = mDataset.Tables("Recvotherhead").NewRow
                    mDataRow.Item("Months") = 0
                    mDataRow.Item("Totalalls") = 0.0
                    If mySqldr.HasRows = True Then
                        If i < 10 Then
                            mDataRow.Item("Months") = "0" & CStr(i)
                        Else
                            mDataRow.Item("Months") = i
                        End If

                        If IsDBNull(mySqldr("Totalalls")) = False Then
                            mDataRow.Item("Totalalls") = mySqldr("Totalalls")
                        Else
                            mDataRow.Item("Totalalls") = 0.0
                        End If
                    Else
                        mDataRow.Item("Totalalls") = 0.0
                    End If
                    mySqldr.Close()
                    myCmd.Parameters.Clear()

                    mDataset.Tables("Recvotherhead").Rows.Add(mDataRow)

                    ProgressBar.Value = i
                Next
                ProgressBar.Value = ProgressBar.Maximum

                If mChkprintdata = "P" Then
                    If mDataset.Tables("Recvotherhead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                Dim mRptPath As String = myReportPath & "\Rep_recvotheranalysisbypersoncode.mrt"

                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mReport.Load(mRptPath)
                mReport.Compile()
                mReport("Showcondition") = LbYear.Text & " : " & TxtYear.Text & "          " & LbMulticode.Text & " : " & TxtMulticode.Text & " = " & mPersondes
                mReport("Companyname") = myCompanyName
                mReport("Printname") = myUserName
                mReport.RegData(mDataset)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If
            '--------------------------------------------------------------------
            'rec lot
            If RadioButton18.Checked = True Then
                ' RadioButton18: one row per lot record. This select only shapes the target table,
                ' using the lot column names as aliases. The rows come from the lot table below.
                mSqlstr = "Select  Days, Stcode, Stdes, Stdes As Lotno, Locationcode As Lotlocation , Quan As Lotquan, " & _
                          " Cost As Lotcost , Cost As Lotreducemoney , Cost As Lotamountcost From View_recvother " & _
                          " Where  Stcode ='XXXXBLANKXXXX' "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSqlstr, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSqlstr, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSqlstr, myConn)
                End Select
                Dim mDataset As New DataSet
                myAdapter.Fill(mDataset, "View_recvother")

                '------------------------------------------------------------------------------
                mSqlstr = "Select  * From View_recvother "
                mSqlstr = mSqlstr & " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                ' Only lines with both SNtype "F" and SNshow "F" are expanded here. Serialised
                ' lines are what RadioButton7 reads.
                mSqlstr = mSqlstr & " And SNtype ='F' "
                mSqlstr = mSqlstr & " And SNshow ='F' "
                mSqlstr = mSqlstr & " And BranchNo='" & myBranchNo & "' "
                mSqlstr = mSqlstr & " Order by Days, Stcode "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSqlstr, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSqlstr, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSqlstr, myConn)
                End Select

                Dim mDatasetSN As New DataSet
                myAdapter.Fill(mDatasetSN, "View_recvother")

                ProgressBar.Maximum = mDatasetSN.Tables("View_recvother").Rows.Count
                ProgressBar.Minimum = 0

                Dim i As Integer

                ' Each source line's lot records are read by document number and item, optionally
                ' limited to the chosen lot location. Every lot record becomes one row carrying
                ' its own quantity, cost, reduction and amount, while day, item and description
                ' come from the line. A line with no lot records adds nothing.
                For i = 0 To mDatasetSN.Tables("View_recvother").Rows.Count - 1

                    mSqlstr = "Select * From Recvotherlotno "
                    mSqlstr = mSqlstr & " Where Docno='" & mDatasetSN.Tables("View_recvother").Rows(i)("Docno") & "' "
                    mSqlstr = mSqlstr & " And Stcode='" & mDatasetSN.Tables("View_recvother").Rows(i)("Stcode") & "' "
                    If ComboLocationcode.SelectedIndex <> 0 Then
                        mSqlstr = mSqlstr & " And Lotlocation ='" & GetLocationcode() & "' "
                    End If
                    mSqlstr = mSqlstr & " Order By Stcode,Lotno "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSqlstr
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With

                    While mySqldr.Read
                        Dim mDataRowSN As DataRow
                        mDataRowSN = mDataset.Tables("View_recvother").NewRow
                        mDataRowSN.Item("Days") = mDatasetSN.Tables("View_recvother").Rows(i)("Days")
                        mDataRowSN.Item("Stcode") = mDatasetSN.Tables("View_recvother").Rows(i)("Stcode")
                        mDataRowSN.Item("Stdes") = mDatasetSN.Tables("View_recvother").Rows(i)("Stdes")
                        ' Lot fields are copied by their own names from Recvotherlotno. The
                        ' aliases in the shaping select match those names, so each value lands in
                        ' its column.
                        mDataRowSN.Item("Lotno") = mySqldr.Item("Lotno")
                        mDataRowSN.Item("Lotlocation") = mySqldr.Item("Lotlocation")
                        mDataRowSN.Item("Lotquan") = mySqldr.Item("Lotquan")
                        mDataRowSN.Item("Lotcost") = mySqldr.Item("Lotcost")
                        mDataRowSN.Item("Lotreducemoney") = mySqldr.Item("Lotreducemoney")
                        mDataRowSN.Item("Lotamountcost") = mySqldr.Item("Lotamountcost")

                        mDataset.Tables("View_recvother").Rows.Add(mDataRowSN)
                    End While

                    mySqldr.Close()

                    ProgressBar.Value = i
                Next
                ProgressBar.Value = ProgressBar.Maximum

                ' As in the other expanding reports, the empty check counts the built rows, not
                ' the source lines.
                If mChkprintdata = "P" Then
                    If mDataset.Tables("View_recvother").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                Dim mRptPath As String = myReportPath & "\Rep_recvotherbylotnumber.mrt"
                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mReport.Load(mRptPath)
                mReport.Compile()
                mReport("Showcondition") = LbBeginday.Text & " : " & TxtBeginday.DateTime.Date & "       " & LbEndday.Text & " : " & TxtEndday.DateTime.Date
                mReport("Showcondition2") = LbLocationcode.Text & " : " & ComboLocationcode.Text
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName
                mReport.RegData(mDataset)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If
            '--------------------------------------------------------------------
            myConn.Close()
        Catch ex As Exception
            ' Any exception from the Try is shown with mErrorMsg as a prefix, and no further
            ' report step runs.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' The Finally runs after normal completion, after each Exit Sub inside the Try, and
            ' after the Catch, so the cursor and connection are reset in every case.
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub
    '#########################################################################################################################################################################################

    Private Function ParamMark(ByVal mIndex As Integer) As String
        ' OleDb uses positional "?" markers, so the index is ignored and only the order of values
        ' in the parameter list counts. SqlClient and MySql get "@p" plus the index, so
        ' ParamMark(1) gives "@p1".
        If myDatabasetype = 0 Then Return "?"
        Return "@p" & mIndex
    End Function

    Private Sub AddParams(ByVal mCmd As IDbCommand, ByVal mParams As List(Of Object))
        ' Clearing first means that calling it again on the shared myCmd replaces the earlier
        ' parameters instead of adding to them.
        mCmd.Parameters.Clear()
        For n As Integer = 0 To mParams.Count - 1
            ' CreateParameter comes from the command itself, so each parameter has the provider's
            ' own type without this code naming it. Its data type follows from the value assigned.
            Dim mParam As IDbDataParameter = mCmd.CreateParameter()
            mParam.ParameterName = "@p" & n
            mParam.Value = mParams(n)
            mCmd.Parameters.Add(mParam)
        Next
    End Sub

End Class
