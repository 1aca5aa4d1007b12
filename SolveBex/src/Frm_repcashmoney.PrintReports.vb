Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports Stimulsoft.Report

Partial Public Class Frm_repcashmoney
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the report chosen by the checked radio button. "P" renders it in the viewer; any
    ''' other value opens it in the Stimulsoft designer. When the matching permission flag is
    ''' "N", the method returns without any message.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        ' The mode letter is read twice. Here it picks which permission flag applies. In every
        ' report block it chooses between viewer and designer and decides whether an empty result
        ' stops the run. Any value other than "P", an empty string included, takes the design path
        ' in both places.
        If mChkprintdata = "P" Then
            ' This return comes before the connection is replaced and before the wait cursor is
            ' set, so a refused preview leaves myConn, the cursor and every other shared field as
            ' they were. Only the exact value "N" blocks; any other flag value lets the call go
            ' on.
            If mCanprint = "N" Then Exit Sub
        Else
            ' Design access has its own flag, so a user can be allowed to preview without being
            ' allowed to edit templates, or the other way round. As with printing, the method
            ' returns silently and nothing on screen changes.
            If mCandesign = "N" Then Exit Sub
        End If

        ' The provider follows myDatabasetype: 0 is OleDb, 1 is SQL Server, 2 is MySQL. Any
        ' other value keeps whatever connection object myConn already holds.
        Select Case myDatabasetype
            Case 0
                ' Types 0 to 2 get a fresh, closed connection object on every call. The open-state
                ' check further down therefore only finds an open connection when myDatabasetype
                ' is outside that range and the previous object stays in place.
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                ' myCmd is not replaced here. The header lookups and the per-day Sum queries
                ' further down assign myConn to it, so it must already be a command of the same
                ' provider as the connection chosen in this Select Case.
                myConn = New MySqlConnection
        End Select

        ' Whichever block runs gives mDs a new DataSet and then registers it with the report; no
        ' two blocks share one.
        Dim mDs As DataSet
        ' mstr is reused for every SQL statement in turn, and each block overwrites it from
        ' scratch. Filename receives the full template path just before that block loads its .mrt
        ' file.
        Dim mstr, Filename As String
        ' One StiReport instance serves all fifteen blocks. If more than one radio button is
        ' checked, each block loads its own template into this same object and shows or designs it
        ' before the next block runs.
        Dim mReport As New StiReport

        ' If no radio button is checked, none of the blocks below runs. The connection is opened
        ' and closed again, and the method ends without any message or report.
        mstr = ""

        ' Everything from opening the connection to showing the report sits inside this Try. An
        ' exception at any step therefore ends in the Catch message and the Finally cleanup rather
        ' than propagating to the caller.
        Try
            ' Because the wait cursor is set inside the Try, the Finally below restores it on
            ' every way out, including the early returns for empty results.
            Cursor.Current = Cursors.WaitCursor

            With myConn
                ' ADO.NET refuses a ConnectionString change on an open connection, so an open
                ' one is closed first.
                If .State = ConnectionState.Open Then .Close()
                ' myStrConn must suit the provider picked above. A string written for another
                ' provider is rejected either when it is assigned or when the connection opens,
                ' and the Catch then reports the error.
                .ConnectionString = myStrConn
                ' The connection stays open across every query of the chosen block, and the
                ' adapters and readers below rely on that. Fill leaves an already open connection
                ' open, so the later ExecuteReader calls find it ready.
                .Open()
            End With

            ' Each report block is a separate If. All blocks share myConn, myAdapter and the
            ' single mReport instance.
            If RadioButton1.Checked = True Then

                ' Per-day totals by shift, person, status and pay type. Every selected column
                ' that is not aggregated must appear in Group By, or SQL Server rejects the
                ' query.
                mstr = "Select Transday,Roundcode,Personcode,Personname,Cashstatus,Paytype,Sum(Cashmoney) As Totalcash "
                ' SeekDate's result is inserted without quotes, so it has to produce a
                ' complete date literal for the active database. Between includes both the
                ' begin day and the end day.
                mstr = mstr & "From View_cash Where Transday Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                ' Every query on this screen is limited to the current branch, myBranchNo.
                mstr = mstr & " And BranchNo='" & myBranchNo & "' "
                ' Each output row is one combination of day, shift, person, status and pay type,
                ' and Totalcash adds up Cashmoney over every entry sharing that combination. For
                ' example, two entries of 100 and 50 by the same person on the same shift, day,
                ' status and pay type give one row with 150.
                mstr = mstr & "Group By Transday,Roundcode,Personcode,Personname,Cashstatus,Paytype "

                ' The adapter must come from the same provider as myConn. Each case pairs an
                ' adapter and a command of one provider, because a command of another provider
                ' does not accept this connection object.
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        ' The command carries no parameters; every value, the branch number
                        ' included, is already written into the text of mstr.
                        myAdapter.SelectCommand = New OleDbCommand(mstr, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mstr, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        ' For a myDatabasetype outside 0 to 2, none of these cases runs. myAdapter
                        ' then keeps whatever adapter and command it held from an earlier call,
                        ' and Fill runs that older query.
                        myAdapter.SelectCommand = New MySqlCommand(mstr, myConn)
                End Select

                ' A new DataSet per block keeps tables from any earlier fill out of the report
                ' data.
                mDs = New DataSet

                ' The table name "View_cash" must match the data source the .mrt binds to, and
                ' the row-count checks read the table by the same name.
                myAdapter.Fill(mDs, "View_cash")

                ' Only preview mode stops on an empty result. Design mode opens the designer
                ' even with no rows, so the layout stays editable.
                If mChkprintdata = "P" Then
                    ' Fill creates the View_cash table even when the query returns no rows, so
                    ' this lookup by name still succeeds and sees a count of zero.
                    If mDs.Tables("View_cash").Rows.Count = 0 Then
                        ' The cursor is reset before the message box, so the dialog does not
                        ' appear under the wait cursor.
                        System.Windows.Forms.Cursor.Current = Cursors.Default
                        ' No report window opens on this path; the user only sees mNotFoundMsg,
                        ' which every block shares.
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        ' The Finally block closes the connection again after this Exit Sub, and
                        ' the second Close has no effect.
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                ' myReportPath is used without a trailing backslash; the file name supplies
                ' its own.
                Filename = myReportPath & "\Rep_cashbydaypersoncode.mrt"

                ' The steps on mReport run in a fixed order: script language, Load, Compile,
                ' variables, data registration, then Show or Design. The variables are assigned
                ' only after Compile, so they go to the compiled report.
                With mReport
                    .ScriptLanguage = StiReportLanguageType.VB
                    ' A missing or unreadable .mrt throws here and goes to Catch.
                    .Load(Filename)
                    ' The names assigned below must match variables declared in the .mrt file;
                    ' every template here expects Showcondition, Companyname and Printname.
                    .Compile()
                    ' ToShortDateString follows the current culture, so the header's date
                    ' format changes with the Windows regional settings.
                    .Item("Showcondition") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                    ' Companyname and Printname come straight from the shared fields myCompanyName
                    ' and myUserName, so the header shows whatever those fields held when the
                    ' report was run.
                    .Item("Companyname") = myCompanyName
                    .Item("Printname") = myUserName
                    ' RegData hands mDs to the report as its data. The template finds the table by
                    ' the name View_cash given to Fill, so that name and the template's data
                    ' source must stay the same.
                    .RegData(mDs)
                    ' The mode letter that chose the permission flag decides here as well. "P"
                    ' renders the report in the viewer. Anything else opens the designer with mDs
                    ' already registered, so the layout can be edited against real columns.
                    If mChkprintdata = "P" Then
                        .Show()
                    Else
                        .Design()
                    End If
                End With
            End If

            ' The second report follows the first step for step. Only the columns change:
            ' Machineno takes the place of Personcode and Personname.
            If RadioButton2.Checked = True Then

                ' Per-day totals by shift and terminal instead of by person.
                mstr = "Select Transday,Roundcode,Machineno,Cashstatus,Paytype,Sum(Cashmoney) As Totalcash "
                ' All blocks read the same TxtBeginday and TxtEndday controls, so every report on
                ' this screen shares one date range.
                mstr = mstr & "From View_cash Where Transday Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                mstr = mstr & " And BranchNo='" & myBranchNo & "' "
                ' Each row is one day, shift, terminal, status and pay type, with Totalcash summed
                ' across all persons who used that terminal in that shift.
                mstr = mstr & "Group By Transday,Roundcode,Machineno,Cashstatus,Paytype "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mstr, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mstr, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mstr, myConn)
                End Select

                mDs = New DataSet

                ' The table name must again be View_cash, because both the emptiness check and
                ' this report's template refer to it.
                myAdapter.Fill(mDs, "View_cash")

                If mChkprintdata = "P" Then
                    If mDs.Tables("View_cash").Rows.Count = 0 Then
                        System.Windows.Forms.Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                ' Each block names its own template. Only the file name differs; the folder is
                ' always myReportPath.
                Filename = myReportPath & "\Rep_cashbydaymachineno.mrt"

                With mReport
                    .ScriptLanguage = StiReportLanguageType.VB
                    .Load(Filename)
                    .Compile()
                    ' The header text joins the two date labels and dates with a run of spaces
                    ' between them. Every block except the last builds this same string.
                    .Item("Showcondition") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                    .Item("Companyname") = myCompanyName
                    .Item("Printname") = myUserName
                    .RegData(mDs)
                    ' As in the first block, preview and design share every step up to this point.
                    If mChkprintdata = "P" Then
                        .Show()
                    Else
                        .Design()
                    End If
                End With
            End If

            ' This block lists single entries rather than totals. It selects Cashmoney and
            ' Totalcashmoney as they are stored and adds no Sum.
            If RadioButton3.Checked = True Then

                ' Group By lists every selected column and no aggregate, so the result is a
                ' distinct list: two identical entries with the same amounts print as one row.
                mstr = "Select Transday,Roundcode,Machineno,Personcode,Personname,Cashstatus,Refdoc,Srcdes,Part,Accdays,Accnumber,Cashmoney,Totalcashmoney "
                ' The filter uses the code from GetPaytype, while the header below shows
                ' ComboPaytype.Text as displayed.
                mstr = mstr & "From View_cash Where Transday Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " And Paytype = '" & EscapeSqlText(GetPaytype()) & "' "
                ' As in every query here, the branch filter follows the date and pay type
                ' conditions, and all of them are joined with And.
                mstr = mstr & " And BranchNo='" & myBranchNo & "' "
                mstr = mstr & "Group By Transday,Roundcode,Machineno,Personcode,Personname,Cashstatus,Refdoc,Srcdes,Part,Accdays,Accnumber,Cashmoney,Totalcashmoney "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mstr, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mstr, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mstr, myConn)
                End Select

                mDs = New DataSet

                ' The emptiness check that follows counts only entries of the chosen pay type. A
                ' range that holds entries of other pay types still counts as empty.
                myAdapter.Fill(mDs, "View_cash")

                If mChkprintdata = "P" Then
                    If mDs.Tables("View_cash").Rows.Count = 0 Then
                        System.Windows.Forms.Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                ' The pay-type template is one of the filtered layouts that read Showcondition2 as
                ' a second header line.
                Filename = myReportPath & "\Rep_cashbydaypaytype.mrt"

                With mReport
                    .ScriptLanguage = StiReportLanguageType.VB
                    ' Load reads the template file from disk on every run, so a changed .mrt takes
                    ' effect the next time this report is run.
                    .Load(Filename)
                    .Compile()
                    .Item("Showcondition") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                    ' Showcondition2 is an extra header variable that only the filtered
                    ' templates use.
                    .Item("Showcondition2") = LbPaytype.Text & " : " & ComboPaytype.Text
                    .Item("Companyname") = myCompanyName
                    .Item("Printname") = myUserName
                    .RegData(mDs)
                    If mChkprintdata = "P" Then
                        .Show()
                    Else
                        .Design()
                    End If
                End With
            End If

            ' This block lists single entries for one shift across the date range.
            If RadioButton4.Checked = True Then

                ' Roundcode is left out of the columns because every row shares the shift chosen
                ' in the filter; the header names the shift instead. Unlike the pay-type list,
                ' this list includes Srcdoc.
                mstr = "Select Transday,Machineno,Personcode,Personname,Cashstatus,Srcdoc,Srcdes,Refdoc,Part,Accdays,Accnumber,cashmoney "
                ' The shift filter uses the code from GetRoundcode; the header shows the combo
                ' text.
                mstr = mstr & "From View_cash Where Transday Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " And Roundcode = '" & EscapeSqlText(GetRoundcode()) & "' "
                mstr = mstr & " And BranchNo='" & myBranchNo & "' "
                ' The Group By repeats the select list word for word, so identical entries in the
                ' same shift collapse into one row, as in the pay-type list.
                mstr = mstr & "Group By Transday,Machineno,Personcode,Personname,Cashstatus,Srcdoc,Srcdes,Refdoc,Part,Accdays,Accnumber,cashmoney "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mstr, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mstr, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mstr, myConn)
                End Select

                mDs = New DataSet

                myAdapter.Fill(mDs, "View_cash")

                If mChkprintdata = "P" Then
                    If mDs.Tables("View_cash").Rows.Count = 0 Then
                        System.Windows.Forms.Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                Filename = myReportPath & "\Rep_cashbyroundcode.mrt"

                With mReport
                    .ScriptLanguage = StiReportLanguageType.VB
                    .Load(Filename)
                    .Compile()
                    .Item("Showcondition") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                    .Item("Showcondition2") = LbRoundcode.Text & " : " & ComboRoundcode.Text
                    .Item("Companyname") = myCompanyName
                    .Item("Printname") = myUserName
                    .RegData(mDs)
                    If mChkprintdata = "P" Then
                        .Show()
                    Else
                        .Design()
                    End If
                End With
            End If

            ' This block lists single entries for one terminal. Machineno is left out of the
            ' columns for the same reason Roundcode is left out of the shift list.
            If RadioButton5.Checked = True Then

                mstr = "Select Transday,Roundcode,Personcode,Personname,Cashstatus,Srcdoc,Srcdes,Refdoc,Part,Accdays,Accnumber,cashmoney "
                ' The terminal filter uses the combo text directly, with no code lookup.
                mstr = mstr & "From View_cash Where Transday Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " And Machineno = '" & EscapeSqlText(ComboMachineno.Text) & "' "
                mstr = mstr & " And BranchNo='" & myBranchNo & "' "
                ' Because the filter fixes the terminal, grouping without Machineno still yields
                ' one row per distinct entry.
                mstr = mstr & "Group By Transday,Roundcode,Personcode,Personname,Cashstatus,Srcdoc,Srcdes,Refdoc,Part,Accdays,Accnumber,cashmoney "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mstr, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mstr, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mstr, myConn)
                End Select

                mDs = New DataSet

                myAdapter.Fill(mDs, "View_cash")

                If mChkprintdata = "P" Then
                    If mDs.Tables("View_cash").Rows.Count = 0 Then
                        System.Windows.Forms.Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                Filename = myReportPath & "\Rep_cashbymachineno.mrt"

                With mReport
                    .ScriptLanguage = StiReportLanguageType.VB
                    .Load(Filename)
                    .Compile()
                    .Item("Showcondition") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                    ' The header shows the combo text, which is also the exact value the query
                    ' compared, since no code lookup sits between the two.
                    .Item("Showcondition2") = LbMachineno.Text & " : " & ComboMachineno.Text
                    .Item("Companyname") = myCompanyName
                    .Item("Printname") = myUserName
                    .RegData(mDs)
                    If mChkprintdata = "P" Then
                        .Show()
                    Else
                        .Design()
                    End If
                End With
            End If

            ' This block lists single entries for one person code. Personcode and Personname are
            ' not selected; the person's title and name are fetched separately for the header.
            If RadioButton6.Checked = True Then

                mstr = "Select Transday,Roundcode,Machineno,Cashstatus,Srcdoc,Srcdes,Refdoc,Part,Accdays,Accnumber,cashmoney "
                ' The entered code is trimmed before it is compared with Personcode.
                mstr = mstr & "From View_cash Where Transday Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " And Personcode = '" & EscapeSqlText(Trim(TxtMulticode.Text)) & "' "
                mstr = mstr & " And BranchNo='" & myBranchNo & "' "
                mstr = mstr & "Group By Transday,Roundcode,Machineno,Cashstatus,Srcdoc,Srcdes,Refdoc,Part,Accdays,Accnumber,cashmoney "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mstr, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mstr, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mstr, myConn)
                End Select

                mDs = New DataSet

                myAdapter.Fill(mDs, "View_cash")

                Dim mShowpersoncode As String

                ' Because the name starts empty, an unknown code leaves the name part of the
                ' header blank rather than carrying over text from an earlier run.
                mShowpersoncode = ""
                ' This lookup only builds the header text; it does not change the report data.
                mstr = "Select * From Personcode Where Personcode = '" & EscapeSqlText(Trim(TxtMulticode.Text)) & "' "

                ' myCmd is also used by the chart code in this class. Here only its type, text,
                ' connection and transaction are set; anything else it carries stays as it was.
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mstr
                    .Connection = myConn
                    ' myTr must be Nothing or a transaction opened on myConn. A transaction
                    ' that belongs to another connection makes ExecuteReader throw.
                    .Transaction = myTr
                    ' Fill has already finished and released its own reader, so this is the only
                    ' reader open on myConn while the lookup runs.
                    mySqldr = .ExecuteReader
                End With

                ' Read returns False for an unknown code. HasRows then guards the Item calls,
                ' and the header ends with " = " and nothing after it.
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    ' Title and name are joined with two spaces. The header below then places this
                    ' text after the typed code and " = ".
                    mShowpersoncode = mySqldr.Item("Persontitle") & "  " & mySqldr.Item("Personname")
                End If
                ' Closing the reader before the emptiness check means no reader is left open on
                ' the early return either.
                mySqldr.Close()

                ' This check comes after the header lookup, so the lookup query runs even when
                ' there are no entries to print.
                If mChkprintdata = "P" Then
                    If mDs.Tables("View_cash").Rows.Count = 0 Then
                        System.Windows.Forms.Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                Filename = myReportPath & "\Rep_cashbypersoncode.mrt"

                With mReport
                    .ScriptLanguage = StiReportLanguageType.VB
                    .Load(Filename)
                    .Compile()
                    .Item("Showcondition") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                    ' If several Personcode rows match, only the first one read supplies the
                    ' title and name.
                    .Item("Showcondition2") = LbPersoncode.Text & " : " & TxtMulticode.Text & " = " & mShowpersoncode
                    .Item("Companyname") = myCompanyName
                    .Item("Printname") = myUserName
                    .RegData(mDs)
                    If mChkprintdata = "P" Then
                        .Show()
                    Else
                        .Design()
                    End If
                End With
            End If

            ' The user-code list mirrors the person list above, using the Usercode table and
            ' column instead.
            If RadioButton7.Checked = True Then

                ' The column list is identical to the person list's. Only the filter column in
                ' View_cash and the lookup table differ.
                mstr = "Select Transday,Roundcode,Machineno,Cashstatus,Srcdoc,Srcdes,Refdoc,Part,Accdays,Accnumber,cashmoney "
                ' Same layout as the person report, but filtered on Usercode.
                mstr = mstr & "From View_cash Where Transday Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " And Usercode = '" & EscapeSqlText(Trim(TxtMulticode.Text)) & "' "
                mstr = mstr & " And BranchNo='" & myBranchNo & "' "
                mstr = mstr & "Group By Transday,Roundcode,Machineno,Cashstatus,Srcdoc,Srcdes,Refdoc,Part,Accdays,Accnumber,cashmoney "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mstr, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mstr, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mstr, myConn)
                End Select

                mDs = New DataSet

                myAdapter.Fill(mDs, "View_cash")

                Dim mShowusercode As String

                mShowusercode = ""
                ' Looks up the title and name in Usercode for the header only.
                mstr = "Select * From Usercode Where Usercode = '" & EscapeSqlText(Trim(TxtMulticode.Text)) & "' "

                ' This lookup reuses myCmd and myTr exactly as the person lookup does, so the same
                ' rule on myTr applies.
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mstr
                    .Connection = myConn
                    .Transaction = myTr
                    mySqldr = .ExecuteReader
                End With

                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    ' This reads the Usertitle and Username columns of the Usercode table, whereas
                    ' the person lookup reads Persontitle and Personname.
                    mShowusercode = mySqldr.Item("Usertitle") & "  " & mySqldr.Item("Username")
                End If
                mySqldr.Close()

                If mChkprintdata = "P" Then
                    If mDs.Tables("View_cash").Rows.Count = 0 Then
                        System.Windows.Forms.Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                Filename = myReportPath & "\Rep_cashbyusercode.mrt"

                With mReport
                    .ScriptLanguage = StiReportLanguageType.VB
                    .Load(Filename)
                    .Compile()
                    .Item("Showcondition") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                    ' The header reuses LbPersoncode as its label, so person and user reports show
                    ' the same caption before the code.
                    .Item("Showcondition2") = LbPersoncode.Text & " : " & TxtMulticode.Text & " = " & mShowusercode
                    .Item("Companyname") = myCompanyName
                    .Item("Printname") = myUserName
                    .RegData(mDs)
                    If mChkprintdata = "P" Then
                        .Show()
                    Else
                        .Design()
                    End If
                End With
            End If

            If RadioButton8.Checked = True Then
                ' Totals per day, status and pay type across the whole branch, with no shift,
                ' terminal or person filter.
                mstr = "Select Transday,Cashstatus,Paytype,Sum(Cashmoney) As Totalcash "
                mstr = mstr & "From View_cash Where Transday Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                mstr = mstr & " And BranchNo='" & myBranchNo & "' "
                ' Example: on a day where pay types '1' and '3' were each used with both
                ' Cashstatus values, this yields four rows for that day, one per status and pay
                ' type pair.
                mstr = mstr & "Group By Transday,Cashstatus,Paytype "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mstr, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mstr, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mstr, myConn)
                End Select

                mDs = New DataSet

                myAdapter.Fill(mDs, "View_cash")

                If mChkprintdata = "P" Then
                    If mDs.Tables("View_cash").Rows.Count = 0 Then
                        System.Windows.Forms.Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                ' This layout gets no Showcondition2, since no filter beyond date and branch
                ' applies.
                Filename = myReportPath & "\Rep_cashdetailbyday.mrt"

                With mReport
                    .ScriptLanguage = StiReportLanguageType.VB
                    .Load(Filename)
                    .Compile()
                    .Item("Showcondition") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                    .Item("Companyname") = myCompanyName
                    .Item("Printname") = myUserName
                    .RegData(mDs)
                    If mChkprintdata = "P" Then
                        .Show()
                    Else
                        .Design()
                    End If
                End With
            End If

            ' The next four reports repeat this daily-total query, each with one added filter:
            ' shift, terminal, person code and user code, in that order.
            If RadioButton9.Checked = True Then

                mstr = "Select Transday,Cashstatus,Paytype,Sum(Cashmoney) As Totalcash "
                mstr = mstr & "From View_cash Where Transday Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                ' Same daily totals, restricted to one shift.
                mstr = mstr & "And Roundcode = '" & EscapeSqlText(GetRoundcode()) & "' "
                mstr = mstr & " And BranchNo='" & myBranchNo & "' "
                ' Grouping stays by day, status and pay type. The shift filter only narrows which
                ' entries feed each total.
                mstr = mstr & "Group By Transday,Cashstatus,Paytype "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mstr, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mstr, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mstr, myConn)
                End Select

                mDs = New DataSet

                myAdapter.Fill(mDs, "View_cash")

                If mChkprintdata = "P" Then
                    If mDs.Tables("View_cash").Rows.Count = 0 Then
                        System.Windows.Forms.Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                Filename = myReportPath & "\Rep_cashdetailbyroundcode.mrt"

                With mReport
                    .ScriptLanguage = StiReportLanguageType.VB
                    .Load(Filename)
                    .Compile()
                    .Item("Showcondition") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                    ' The header names the shift with the combo text, not with the code that
                    ' filtered the query.
                    .Item("Showcondition2") = LbRoundcode.Text & " : " & ComboRoundcode.Text
                    .Item("Companyname") = myCompanyName
                    .Item("Printname") = myUserName
                    .RegData(mDs)
                    If mChkprintdata = "P" Then
                        .Show()
                    Else
                        .Design()
                    End If
                End With
            End If

            If RadioButton10.Checked = True Then

                mstr = "Select Transday,Cashstatus,Paytype,Sum(Cashmoney) As Totalcash "
                mstr = mstr & "From View_cash Where Transday Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                ' Same daily totals, restricted to one terminal.
                mstr = mstr & "And Machineno = '" & EscapeSqlText(ComboMachineno.Text) & "' "
                mstr = mstr & " And BranchNo='" & myBranchNo & "' "
                mstr = mstr & "Group By Transday,Cashstatus,Paytype "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mstr, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mstr, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mstr, myConn)
                End Select

                mDs = New DataSet

                myAdapter.Fill(mDs, "View_cash")

                If mChkprintdata = "P" Then
                    If mDs.Tables("View_cash").Rows.Count = 0 Then
                        System.Windows.Forms.Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                Filename = myReportPath & "\Rep_cashdetailbymachineno.mrt"

                With mReport
                    .ScriptLanguage = StiReportLanguageType.VB
                    .Load(Filename)
                    .Compile()
                    .Item("Showcondition") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                    ' The terminal header and the filter use the same combo text.
                    .Item("Showcondition2") = LbMachineno.Text & " : " & ComboMachineno.Text
                    .Item("Companyname") = myCompanyName
                    .Item("Printname") = myUserName
                    .RegData(mDs)
                    If mChkprintdata = "P" Then
                        .Show()
                    Else
                        .Design()
                    End If
                End With
            End If

            ' These are daily totals for one person code. Unlike the person detail list, this
            ' query selects no person column at all.
            If RadioButton11.Checked = True Then

                mstr = "Select Transday,Cashstatus,Paytype,Sum(Cashmoney) As Totalcash "
                mstr = mstr & "From View_cash Where Transday Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                ' Same daily totals, restricted to one person code.
                mstr = mstr & "And Personcode = '" & EscapeSqlText(Trim(TxtMulticode.Text)) & "' "
                mstr = mstr & " And BranchNo='" & myBranchNo & "' "
                mstr = mstr & "Group By Transday,Cashstatus,Paytype "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mstr, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mstr, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mstr, myConn)
                End Select

                mDs = New DataSet

                ' The header lookup follows the fill and uses the same trimmed code, so the header
                ' and the data refer to the same person.
                myAdapter.Fill(mDs, "View_cash")

                Dim mShowpersoncode As String

                mShowpersoncode = ""
                ' Title and name for the header come from the Personcode table, queried with the
                ' trimmed code as in the person detail list.
                mstr = "Select * From Personcode Where Personcode = '" & EscapeSqlText(Trim(TxtMulticode.Text)) & "' "

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mstr
                    .Connection = myConn
                    .Transaction = myTr
                    mySqldr = .ExecuteReader
                End With

                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    mShowpersoncode = mySqldr.Item("Persontitle") & "  " & mySqldr.Item("Personname")
                End If
                mySqldr.Close()

                If mChkprintdata = "P" Then
                    If mDs.Tables("View_cash").Rows.Count = 0 Then
                        System.Windows.Forms.Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                Filename = myReportPath & "\Rep_cashdetailbypersoncode.mrt"

                With mReport
                    .ScriptLanguage = StiReportLanguageType.VB
                    .Load(Filename)
                    .Compile()
                    .Item("Showcondition") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                    ' TxtMulticode.Text is shown untrimmed here, while the query and the lookup
                    ' used the trimmed value. Leading or trailing spaces therefore appear in the
                    ' header only.
                    .Item("Showcondition2") = LbPersoncode.Text & " : " & TxtMulticode.Text & " = " & mShowpersoncode
                    .Item("Companyname") = myCompanyName
                    .Item("Printname") = myUserName
                    .RegData(mDs)
                    If mChkprintdata = "P" Then
                        .Show()
                    Else
                        .Design()
                    End If
                End With
            End If

            ' These are daily totals for one user code. The filter uses Usercode in View_cash, and
            ' the header label comes from the Usercode table.
            If RadioButton12.Checked = True Then

                mstr = "Select Transday,Cashstatus,Paytype,Sum(Cashmoney) As Totalcash "
                mstr = mstr & "From View_cash Where Transday Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                ' Same daily totals, restricted to one user code.
                mstr = mstr & "And Usercode = '" & EscapeSqlText(Trim(TxtMulticode.Text)) & "' "
                mstr = mstr & " And BranchNo='" & myBranchNo & "' "
                mstr = mstr & "Group By Transday,Cashstatus,Paytype "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mstr, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mstr, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mstr, myConn)
                End Select

                mDs = New DataSet

                myAdapter.Fill(mDs, "View_cash")

                Dim mShowusercode As String

                mShowusercode = ""
                ' The lookup uses the same trimmed code as the filter above.
                mstr = "Select * From Usercode Where Usercode = '" & EscapeSqlText(Trim(TxtMulticode.Text)) & "' "

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mstr
                    .Connection = myConn
                    .Transaction = myTr
                    mySqldr = .ExecuteReader
                End With

                mySqldr.Read()
                ' If the code matches no Usercode row, Read returns False, and the header shows
                ' the code followed by " = " alone.
                If mySqldr.HasRows = True Then
                    mShowusercode = mySqldr.Item("Usertitle") & "  " & mySqldr.Item("Username")
                End If
                mySqldr.Close()

                If mChkprintdata = "P" Then
                    If mDs.Tables("View_cash").Rows.Count = 0 Then
                        System.Windows.Forms.Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                Filename = myReportPath & "\Rep_cashdetailbyusercode.mrt"

                With mReport
                    .ScriptLanguage = StiReportLanguageType.VB
                    .Load(Filename)
                    .Compile()
                    .Item("Showcondition") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                    .Item("Showcondition2") = LbPersoncode.Text & " : " & TxtMulticode.Text & " = " & mShowusercode
                    .Item("Companyname") = myCompanyName
                    .Item("Printname") = myUserName
                    .RegData(mDs)
                    If mChkprintdata = "P" Then
                        .Show()
                    Else
                        .Design()
                    End If
                End With
            End If

            If RadioButton13.Checked = True Then
                ' Transday, shift, terminal and person columns are all left out. Each row carries
                ' Accdays, the column the date range applies to.
                mstr = "Select Cashstatus,Srcdoc,Srcdes,Refdoc,Part,Accdays,Accnumber,Cashmoney "
                ' The date range applies to Accdays instead of Transday, and only Paytype '3'
                ' rows are kept. As with the other detail lists, grouping by every column
                ' collapses identical entries.
                mstr = mstr & "From View_cash Where Accdays Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " And Paytype = '3' "
                mstr = mstr & " And BranchNo='" & myBranchNo & "' "
                ' Entries with the same status, document fields, Accdays, Accnumber and amount
                ' fold into one row.
                mstr = mstr & "Group By Cashstatus,Srcdoc,Srcdes,Refdoc,Part,Accdays,Accnumber,Cashmoney "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mstr, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mstr, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mstr, myConn)
                End Select

                mDs = New DataSet

                myAdapter.Fill(mDs, "View_cash")

                If mChkprintdata = "P" Then
                    If mDs.Tables("View_cash").Rows.Count = 0 Then
                        System.Windows.Forms.Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                Filename = myReportPath & "\Rep_cashbyaccdays.mrt"

                With mReport
                    .ScriptLanguage = StiReportLanguageType.VB
                    .Load(Filename)
                    .Compile()
                    ' The header still uses the begin and end day labels, even though in this
                    ' report the range applies to Accdays.
                    .Item("Showcondition") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                    .Item("Companyname") = myCompanyName
                    .Item("Printname") = myUserName
                    .RegData(mDs)
                    If mChkprintdata = "P" Then
                        .Show()
                    Else
                        .Design()
                    End If
                End With
            End If

            If RadioButton14.Checked = True Then

                ' This query only supplies the table's columns for the rows built in the loop
                ' below. Every amount alias is a copy of Cashmoney, so every amount column
                ' takes Cashmoney's data type, and the 0.0 values written later are converted
                ' to that type.
                mstr = "Select Transday,Cashmoney As mRcash,Cashmoney As mRcredit,Cashmoney As mRcheque,Cashmoney As mRtransfer,Cashmoney As mRother "
                mstr = mstr & " ,Cashmoney As mPcash,Cashmoney As mPcredit,Cashmoney As mPcheque,Cashmoney As mPtransfer,Cashmoney As mPother,Cashmoney As mRsum,"
                mstr = mstr & "Cashmoney As mPsum,Cashmoney As mTotal  "
                ' Any View_cash row whose Srcdoc equals this literal would also be filled and
                ' would stay in the table next to the computed rows.
                mstr = mstr & "From View_cash Where Srcdoc = 'XXXXBLACKXXXX'"

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mstr, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mstr, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mstr, myConn)
                End Select

                mDs = New DataSet

                ' Filling this template normally gives an empty table of fourteen columns:
                ' Transday followed by thirteen amount columns. NewRow in the loop copies exactly
                ' this layout.
                myAdapter.Fill(mDs, "View_cash")

                ' X indexes the day list and also drives the progress bar.
                Dim X As Integer
                ' mCash collects the five receipt sums (Cashstatus '1') and mCash2 the five
                ' payout sums (Cashstatus '2'). Both are reset for every day.
                Dim mCash As Decimal
                Dim mCash2 As Decimal
                ' The day list lives in its own DataSet, so only the computed rows in mDs are
                ' registered with the report.
                Dim mDs2 As DataSet

                ' Each day gets a fresh row. It is built from the mDs table but only joins that
                ' table at Rows.Add.
                Dim mDr As DataRow

                ' The distinct transaction days in the range and branch drive the loop. A
                ' calendar day with no View_cash row in this branch gets no line in the
                ' report.
                mstr = "Select Transday "
                ' The day list applies no shift filter. When a shift is chosen, a day with entries
                ' only in other shifts still gets a line, with all its amounts zero.
                mstr = mstr & "From View_cash Where Transday Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                mstr = mstr & " And BranchNo='" & myBranchNo & "' "
                ' Grouping by Transday alone makes each day appear once, however many entries it
                ' holds.
                mstr = mstr & "Group By Transday "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mstr, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mstr, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mstr, myConn)
                End Select

                mDs2 = New DataSet

                myAdapter.Fill(mDs2, "View_cash")

                ' Maximum is count - 1 because Value follows X from 0: with 5 days, Maximum is
                ' 4 and Value steps 0 to 4. With no days the bar keeps its previous settings
                ' and the loop never runs.
                If mDs2.Tables("View_cash").Rows.Count > 0 Then
                    ProgressBar.Maximum = mDs2.Tables("View_cash").Rows.Count - 1
                    ProgressBar.Value = 0
                End If

                ' Each day costs ten round trips: Paytype '1' to '5' with Cashstatus '1', then
                ' the same five with Cashstatus '2'. A 30-day range runs 300 Sum queries on
                ' top of the two fills.
                For X = 0 To mDs2.Tables("View_cash").Rows.Count - 1

                    mCash = 0
                    mCash2 = 0

                    ' NewRow comes from mDs, so the row has exactly the aliased columns of the
                    ' template query. A column name used below that is not among those aliases
                    ' throws and lands in Catch.
                    mDr = mDs.Tables("View_cash").NewRow
                    ' Transday is copied as stored. Both tables take it from View_cash.Transday,
                    ' so the types agree.
                    mDr("Transday") = mDs2.Tables("View_cash").Rows(X)("Transday")

                    'Receive
                    'Case 1
                    mstr = "Select Sum(Cashmoney) As mCashmoney From View_cash "
                    ' The day value goes back through SeekDate, so this equality uses the same
                    ' literal form as the range filters.
                    mstr = mstr & " Where Transday = " & SeekDate(mDs2.Tables("View_cash").Rows(X)("Transday")) & " "
                    ' The receipt columns pair Paytype '1' to '5' with Cashstatus '1', in the
                    ' order mRcash, mRcredit, mRcheque, mRtransfer, mRother.
                    mstr = mstr & " And Paytype='1' And Cashstatus='1' "
                    mstr = mstr & " And BranchNo='" & myBranchNo & "' "
                    ' The shift filter is skipped only when the combo text equals "ALL"
                    ' exactly; any other text is resolved through GetRoundcode.
                    If ComboRoundcode.Text <> "ALL" Then
                        ' GetRoundcode is called again for each of the ten queries, so it runs ten
                        ' times per day in this report.
                        mstr = mstr & " And Roundcode='" & EscapeSqlText(GetRoundcode()) & "' "
                    End If
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mstr
                        .Connection = myConn
                        ' SqlClient without MARS, and MySQL, allow only one open reader per
                        ' connection. Each reader is therefore closed before myCmd runs the
                        ' next Sum on the same connection.
                        mySqldr = .ExecuteReader
                    End With

                    ' A Sum without Group By always returns exactly one row, even when nothing
                    ' matches, and its value is then NULL. The IsDBNull branch turns that NULL
                    ' into 0; the outer Else is only a fallback.
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If IsDBNull(mySqldr.Item("mCashmoney")) = False Then
                            ' The sum is written into the row as the database returned it, so the
                            ' column shows that exact value.
                            mDr("mRcash") = mySqldr.Item("mCashmoney")
                            ' Only a non-null sum is added, so a pay type with no entries that
                            ' day leaves mCash unchanged while its column shows 0.
                            mCash = mCash + mySqldr.Item("mCashmoney")
                        Else
                            mDr("mRcash") = 0.0
                        End If
                    Else
                        mDr("mRcash") = 0.0
                    End If

                    mySqldr.Close()
                    'Case 2
                    mstr = "Select Sum(Cashmoney) As mCashmoney From View_cash "
                    mstr = mstr & " Where Transday = " & SeekDate(mDs2.Tables("View_cash").Rows(X)("Transday")) & " "
                    ' Paytype '2' feeds mRcredit, and the running total mCash keeps growing across
                    ' all five receipt queries of the day.
                    mstr = mstr & " And Paytype='2' And Cashstatus='1' "
                    mstr = mstr & " And BranchNo='" & myBranchNo & "' "
                    If ComboRoundcode.Text <> "ALL" Then
                        mstr = mstr & " And Roundcode='" & EscapeSqlText(GetRoundcode()) & "' "
                    End If
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mstr
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With

                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If IsDBNull(mySqldr.Item("mCashmoney")) = False Then
                            mDr("mRcredit") = mySqldr.Item("mCashmoney")
                            ' The reader value is an Object, so this addition is resolved at run
                            ' time and the result is converted back to Decimal.
                            mCash = mCash + mySqldr.Item("mCashmoney")
                        Else
                            mDr("mRcredit") = 0.0
                        End If
                    Else
                        mDr("mRcredit") = 0.0
                    End If

                    mySqldr.Close()

                    'Case 3
                    mstr = "Select Sum(Cashmoney) As mCashmoney From View_cash "
                    mstr = mstr & " Where Transday = " & SeekDate(mDs2.Tables("View_cash").Rows(X)("Transday")) & " "
                    ' Paytype '3' with Cashstatus '1' feeds mRcheque.
                    mstr = mstr & " And Paytype='3' And Cashstatus='1' "
                    mstr = mstr & " And BranchNo='" & myBranchNo & "' "
                    If ComboRoundcode.Text <> "ALL" Then
                        mstr = mstr & " And Roundcode='" & EscapeSqlText(GetRoundcode()) & "' "
                    End If
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mstr
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With

                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If IsDBNull(mySqldr.Item("mCashmoney")) = False Then
                            mDr("mRcheque") = mySqldr.Item("mCashmoney")
                            mCash = mCash + mySqldr.Item("mCashmoney")
                        Else
                            mDr("mRcheque") = 0.0
                        End If
                    Else
                        mDr("mRcheque") = 0.0
                    End If

                    mySqldr.Close()
                    'Case 4
                    mstr = "Select Sum(Cashmoney) As mCashmoney From View_cash "
                    mstr = mstr & " Where Transday = " & SeekDate(mDs2.Tables("View_cash").Rows(X)("Transday")) & " "
                    ' Paytype '4' with Cashstatus '1' feeds mRtransfer.
                    mstr = mstr & " And Paytype='4' And Cashstatus='1' "
                    mstr = mstr & " And BranchNo='" & myBranchNo & "' "
                    If ComboRoundcode.Text <> "ALL" Then
                        mstr = mstr & " And Roundcode='" & EscapeSqlText(GetRoundcode()) & "' "
                    End If
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mstr
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With

                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If IsDBNull(mySqldr.Item("mCashmoney")) = False Then
                            mDr("mRtransfer") = mySqldr.Item("mCashmoney")
                            mCash = mCash + mySqldr.Item("mCashmoney")
                        Else
                            mDr("mRtransfer") = 0.0
                        End If
                    Else
                        mDr("mRtransfer") = 0.0
                    End If

                    mySqldr.Close()
                    'Case 5
                    mstr = "Select Sum(Cashmoney) As mCashmoney From View_cash "
                    mstr = mstr & " Where Transday = " & SeekDate(mDs2.Tables("View_cash").Rows(X)("Transday")) & " "
                    ' Paytype '5' is the last receipt query and feeds mRother. After it, mCash
                    ' holds the day's full receipt total.
                    mstr = mstr & " And Paytype='5' And Cashstatus='1' "
                    mstr = mstr & " And BranchNo='" & myBranchNo & "' "
                    If ComboRoundcode.Text <> "ALL" Then
                        mstr = mstr & " And Roundcode='" & EscapeSqlText(GetRoundcode()) & "' "
                    End If
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mstr
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With

                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If IsDBNull(mySqldr.Item("mCashmoney")) = False Then
                            mDr("mRother") = mySqldr.Item("mCashmoney")
                            mCash = mCash + mySqldr.Item("mCashmoney")
                        Else
                            mDr("mRother") = 0.0
                        End If
                    Else
                        mDr("mRother") = 0.0
                    End If
                    mySqldr.Close()

                    'Payout
                    'Case 1

                    mstr = "Select Sum(Cashmoney) As mCashmoney From View_cash "
                    ' The payout half mirrors the receipt half with Cashstatus '2' and adds
                    ' into mCash2.
                    mstr = mstr & " Where Transday = " & SeekDate(mDs2.Tables("View_cash").Rows(X)("Transday")) & " "
                    ' The payout columns pair Paytype '1' to '5' with Cashstatus '2', in the order
                    ' mPcash, mPcredit, mPcheque, mPtransfer, mPother.
                    mstr = mstr & " And Paytype='1' And Cashstatus='2' "
                    mstr = mstr & " And BranchNo='" & myBranchNo & "' "
                    If ComboRoundcode.Text <> "ALL" Then
                        mstr = mstr & " And Roundcode='" & EscapeSqlText(GetRoundcode()) & "' "
                    End If
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mstr
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With

                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If IsDBNull(mySqldr.Item("mCashmoney")) = False Then
                            mDr("mPcash") = mySqldr.Item("mCashmoney")
                            ' From here on only mCash2 changes, so the receipt total is already
                            ' final.
                            mCash2 = mCash2 + mySqldr.Item("mCashmoney")
                        Else
                            mDr("mPcash") = 0.0
                        End If
                    Else
                        mDr("mPcash") = 0.0
                    End If

                    mySqldr.Close()
                    'Case 2
                    mstr = "Select Sum(Cashmoney) As mCashmoney From View_cash "
                    mstr = mstr & " Where Transday = " & SeekDate(mDs2.Tables("View_cash").Rows(X)("Transday")) & " "
                    mstr = mstr & " And Paytype='2' And Cashstatus='2' "
                    mstr = mstr & " And BranchNo='" & myBranchNo & "' "
                    If ComboRoundcode.Text <> "ALL" Then
                        mstr = mstr & " And Roundcode='" & EscapeSqlText(GetRoundcode()) & "' "
                    End If
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mstr
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With

                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If IsDBNull(mySqldr.Item("mCashmoney")) = False Then
                            mDr("mPcredit") = mySqldr.Item("mCashmoney")
                            mCash2 = mCash2 + mySqldr.Item("mCashmoney")
                        Else
                            mDr("mPcredit") = 0.0
                        End If
                    Else
                        mDr("mPcredit") = 0.0
                    End If

                    mySqldr.Close()
                    'Case 3
                    mstr = "Select Sum(Cashmoney) As mCashmoney From View_cash "
                    mstr = mstr & " Where Transday = " & SeekDate(mDs2.Tables("View_cash").Rows(X)("Transday")) & " "
                    mstr = mstr & " And Paytype='3' And Cashstatus='2' "
                    mstr = mstr & " And BranchNo='" & myBranchNo & "' "
                    If ComboRoundcode.Text <> "ALL" Then
                        mstr = mstr & " And Roundcode='" & EscapeSqlText(GetRoundcode()) & "' "
                    End If
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mstr
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With

                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If IsDBNull(mySqldr.Item("mCashmoney")) = False Then
                            mDr("mPcheque") = mySqldr.Item("mCashmoney")
                            mCash2 = mCash2 + mySqldr.Item("mCashmoney")
                        Else
                            mDr("mPcheque") = 0.0
                        End If
                    Else
                        mDr("mPcheque") = 0.0
                    End If

                    mySqldr.Close()
                    'Case 4
                    mstr = "Select Sum(Cashmoney) As mCashmoney From View_cash "
                    mstr = mstr & " Where Transday = " & SeekDate(mDs2.Tables("View_cash").Rows(X)("Transday")) & " "
                    mstr = mstr & " And Paytype='4' And Cashstatus='2' "
                    mstr = mstr & " And BranchNo='" & myBranchNo & "' "
                    If ComboRoundcode.Text <> "ALL" Then
                        mstr = mstr & " And Roundcode='" & EscapeSqlText(GetRoundcode()) & "' "
                    End If
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mstr
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With

                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If IsDBNull(mySqldr.Item("mCashmoney")) = False Then
                            mDr("mPtransfer") = mySqldr.Item("mCashmoney")
                            mCash2 = mCash2 + mySqldr.Item("mCashmoney")
                        Else
                            mDr("mPtransfer") = 0.0
                        End If
                    Else
                        mDr("mPtransfer") = 0.0
                    End If

                    mySqldr.Close()
                    'Case 5
                    mstr = "Select Sum(Cashmoney) As mCashmoney From View_cash "
                    mstr = mstr & " Where Transday = " & SeekDate(mDs2.Tables("View_cash").Rows(X)("Transday")) & " "
                    mstr = mstr & " And Paytype='5' And Cashstatus='2' "
                    mstr = mstr & " And BranchNo='" & myBranchNo & "' "
                    If ComboRoundcode.Text <> "ALL" Then
                        mstr = mstr & " And Roundcode='" & EscapeSqlText(GetRoundcode()) & "' "
                    End If
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mstr
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With

                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If IsDBNull(mySqldr.Item("mCashmoney")) = False Then
                            mDr("mPother") = mySqldr.Item("mCashmoney")
                            ' After this last payout query, mCash2 holds the day's full payout
                            ' total.
                            mCash2 = mCash2 + mySqldr.Item("mCashmoney")
                        Else
                            mDr("mPother") = 0.0
                        End If
                    Else
                        mDr("mPother") = 0.0
                    End If
                    mySqldr.Close()

                    ' Worked example: mRcash 1,000 and mRcheque 250 received, with mPcash 300
                    ' paid out, give mRsum 1,250, mPsum 300 and mTotal 950. mTotal goes
                    ' negative when payouts exceed receipts.
                    mDr("mRsum") = mCash
                    mDr("mPsum") = mCash2
                    ' A day with only payouts, for example 200 in mPcash, gives mRsum 0, mPsum 200
                    ' and mTotal -200.
                    mDr("mTotal") = mCash - mCash2

                    ' The row is added only after all ten amount columns and the three totals
                    ' are set. Every day in mDs2 yields exactly one row, even when all its
                    ' sums are zero.
                    mDs.Tables("View_cash").Rows.Add(mDr)

                    ' Value never exceeds Maximum, since X stops at count - 1.
                    ProgressBar.Value = X
                Next

                ' One row is added per day found, so this check is true only when the range
                ' held no View_cash row for this branch at all.
                If mChkprintdata = "P" Then
                    If mDs.Tables("View_cash").Rows.Count = 0 Then
                        System.Windows.Forms.Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                ' The template must declare every aliased amount column of the template query,
                ' with the table named View_cash.
                Filename = myReportPath & "\Rep_receivemoneybydaypaytype.mrt"

                With mReport
                    .ScriptLanguage = StiReportLanguageType.VB
                    ' This template receives the day rows built above, not rows read from
                    ' View_cash.
                    .Load(Filename)
                    .Compile()
                    .Item("Showcondition") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                    .Item("Companyname") = myCompanyName
                    .Item("Printname") = myUserName
                    ' mDs2 is not registered, so the report sees only the computed table.
                    .RegData(mDs)
                    If mChkprintdata = "P" Then
                        .Show()
                    Else
                        .Design()
                    End If
                End With
            End If

            ' This report builds one row per person and day instead of per day. It uses the same
            ' ten-query pattern with a Personcode filter added.
            If RadioButton15.Checked = True Then

                ' This is the same column template as the daily report, plus Personcode,
                ' Personname and Transday taken directly from View_cash. Their types therefore
                ' match the values copied in from mDs1.
                mstr = "Select Personcode,Personname,Transday,Cashmoney As mRcash,Cashmoney As mRcredit,Cashmoney As mRcheque,Cashmoney As mRtransfer,Cashmoney As mRother "
                mstr = mstr & " ,Cashmoney As mPcash,Cashmoney As mPcredit,Cashmoney As mPcheque,Cashmoney As mPtransfer,Cashmoney As mPother,Cashmoney As mRsum,"
                mstr = mstr & "Cashmoney As mPsum,Cashmoney As mTotal  "
                ' The same Srcdoc literal as in the daily report supplies the layout, here sixteen
                ' columns with the person and day fields first.
                mstr = mstr & "From View_cash Where Srcdoc = 'XXXXBLACKXXXX'"

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mstr, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mstr, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mstr, myConn)
                End Select

                mDs = New DataSet

                myAdapter.Fill(mDs, "View_cash")

                ' Returns one row per code, name and day in the range. The code bounds below
                ' only narrow which persons appear.
                mstr = "Select Personcode,Personname,Transday From View_cash "
                mstr = mstr & " Where Transday Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                ' Both codes set gives an inclusive range compared as text, so "10" falls
                ' between "1" and "2". If only one code is set, it must match exactly. If
                ' neither is set, every person in the branch is listed.
                If TxtMulticode.Text <> "" And TxtMulticodeend.Text <> "" Then
                    mstr = mstr & " And Personcode Between '" & EscapeSqlText(TxtMulticode.Text) & "' And '" & EscapeSqlText(TxtMulticodeend.Text) & "'  "
                ElseIf TxtMulticode.Text <> "" And TxtMulticodeend.Text = "" Then
                    mstr = mstr & " And Personcode = '" & EscapeSqlText(TxtMulticode.Text) & "' "
                ElseIf TxtMulticode.Text = "" And TxtMulticodeend.Text <> "" Then
                    mstr = mstr & " And Personcode = '" & EscapeSqlText(TxtMulticodeend.Text) & "' "
                End If
                mstr = mstr & " And BranchNo='" & myBranchNo & "' "
                ' A code stored with two different names becomes two rows for the same day.
                ' Because the Sum queries filter on Personcode only, both rows receive identical
                ' amounts.
                mstr = mstr & " Group By Personcode,Personname,Transday "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mstr, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mstr, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mstr, myConn)
                End Select

                ' mDs1 holds the person-day list and, like mDs2 in the daily report, is never
                ' registered with the report.
                Dim mDs1 As DataSet

                mDs1 = New DataSet

                myAdapter.Fill(mDs1, "View_cash")

                ' Maximum is count - 1 for the same reason as in the daily report; the bar is
                ' left as it was when no rows come back.
                If mDs1.Tables("View_cash").Rows.Count > 0 Then
                    ProgressBar.Maximum = mDs1.Tables("View_cash").Rows.Count - 1
                    ProgressBar.Value = 0
                End If

                Dim mDr As DataRow
                ' Z indexes the person-day list and drives the progress bar.
                Dim Z As Integer
                ' These variables hold the receipt and payout totals for one person-day. The
                ' mRcash and mPcash columns hold only the Paytype '1' part of those totals.
                Dim mRcash As Decimal
                Dim mPcash As Decimal

                ' Each person-day costs ten Sum queries. With 20 persons active on each of 30
                ' days, that is 600 round trips.
                For Z = 0 To mDs1.Tables("View_cash").Rows.Count - 1

                    ' Resetting here keeps the previous person-day's amounts out of this row's
                    ' totals.
                    mRcash = 0 : mPcash = 0

                    ' Each row starts detached from the mDs table and is added only after all its
                    ' columns are filled.
                    mDr = mDs.Tables("View_cash").NewRow
                    mDr("Personcode") = mDs1.Tables("View_cash").Rows(Z)("Personcode")
                    mDr("Personname") = mDs1.Tables("View_cash").Rows(Z)("Personname")
                    ' Code, name and day are copied as stored, so the printed name is the one
                    ' returned by the list query, not one looked up in the Personcode table.
                    mDr("Transday") = mDs1.Tables("View_cash").Rows(Z)("Transday")

                    'Receive
                    'Case 1
                    mstr = "Select Sum(Cashmoney) As mCashmoney From View_cash "
                    mstr = mstr & " Where Transday = " & SeekDate(mDs1.Tables("View_cash").Rows(Z)("Transday")) & " "
                    ' ToString turns a DBNull Personcode into an empty string. Such a row then
                    ' sums only entries whose Personcode is ''.
                    mstr = mstr & " And Personcode = '" & EscapeSqlText(mDs1.Tables("View_cash").Rows(Z)("Personcode").ToString()) & "' "
                    ' The receipt queries pair Paytype '1' to '5' with Cashstatus '1', as in the
                    ' daily report, but now also per person.
                    mstr = mstr & " And Paytype='1' And Cashstatus='1' "
                    mstr = mstr & " And BranchNo='" & myBranchNo & "' "
                    ' The shift filter is the same as in the daily report; the person filter
                    ' comes on top of it.
                    If ComboRoundcode.Text <> "ALL" Then
                        ' The person-day list was not filtered by shift. When a shift is chosen, a
                        ' person who worked only other shifts that day still gets a row of zeros.
                        mstr = mstr & " And Roundcode='" & EscapeSqlText(GetRoundcode()) & "' "
                    End If
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mstr
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With

                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If IsDBNull(mySqldr.Item("mCashmoney")) = False Then
                            mDr("mRcash") = mySqldr.Item("mCashmoney")
                            mRcash = mRcash + mySqldr.Item("mCashmoney")
                        Else
                            mDr("mRcash") = 0.0
                        End If
                    Else
                        mDr("mRcash") = 0.0
                    End If

                    mySqldr.Close()
                    'Case 2
                    mstr = "Select Sum(Cashmoney) As mCashmoney From View_cash "
                    mstr = mstr & " Where Transday = " & SeekDate(mDs1.Tables("View_cash").Rows(Z)("Transday")) & " "
                    ' Each of the ten queries repeats the same day, person, branch and shift
                    ' conditions; only Paytype and Cashstatus change between them.
                    mstr = mstr & " And Personcode = '" & EscapeSqlText(mDs1.Tables("View_cash").Rows(Z)("Personcode").ToString()) & "' "
                    mstr = mstr & " And Paytype='2' And Cashstatus='1' "
                    mstr = mstr & " And BranchNo='" & myBranchNo & "' "
                    If ComboRoundcode.Text <> "ALL" Then
                        mstr = mstr & " And Roundcode='" & EscapeSqlText(GetRoundcode()) & "' "
                    End If

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mstr
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With

                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If IsDBNull(mySqldr.Item("mCashmoney")) = False Then
                            mDr("mRcredit") = mySqldr.Item("mCashmoney")
                            mRcash = mRcash + mySqldr.Item("mCashmoney")
                        Else
                            mDr("mRcredit") = 0.0
                        End If
                    Else
                        mDr("mRcredit") = 0.0
                    End If

                    mySqldr.Close()

                    'Case 3
                    mstr = "Select Sum(Cashmoney) As mCashmoney From View_cash "
                    mstr = mstr & " Where Transday = " & SeekDate(mDs1.Tables("View_cash").Rows(Z)("Transday")) & " "
                    mstr = mstr & " And Personcode = '" & EscapeSqlText(mDs1.Tables("View_cash").Rows(Z)("Personcode").ToString()) & "' "
                    mstr = mstr & " And Paytype='3' And Cashstatus='1' "
                    mstr = mstr & " And BranchNo='" & myBranchNo & "' "
                    If ComboRoundcode.Text <> "ALL" Then
                        mstr = mstr & " And Roundcode='" & EscapeSqlText(GetRoundcode()) & "' "
                    End If

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mstr
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With

                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If IsDBNull(mySqldr.Item("mCashmoney")) = False Then
                            mDr("mRcheque") = mySqldr.Item("mCashmoney")
                            mRcash = mRcash + mySqldr.Item("mCashmoney")
                        Else
                            mDr("mRcheque") = 0.0
                        End If
                    Else
                        mDr("mRcheque") = 0.0
                    End If

                    mySqldr.Close()
                    'Case 4
                    mstr = "Select Sum(Cashmoney) As mCashmoney From View_cash "
                    mstr = mstr & " Where Transday = " & SeekDate(mDs1.Tables("View_cash").Rows(Z)("Transday")) & " "
                    mstr = mstr & " And Personcode = '" & EscapeSqlText(mDs1.Tables("View_cash").Rows(Z)("Personcode").ToString()) & "' "
                    mstr = mstr & " And Paytype='4' And Cashstatus='1' "
                    mstr = mstr & " And BranchNo='" & myBranchNo & "' "
                    If ComboRoundcode.Text <> "ALL" Then
                        mstr = mstr & " And Roundcode='" & EscapeSqlText(GetRoundcode()) & "' "
                    End If

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mstr
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With

                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If IsDBNull(mySqldr.Item("mCashmoney")) = False Then
                            mDr("mRtransfer") = mySqldr.Item("mCashmoney")
                            mRcash = mRcash + mySqldr.Item("mCashmoney")
                        Else
                            mDr("mRtransfer") = 0.0
                        End If
                    Else
                        mDr("mRtransfer") = 0.0
                    End If

                    mySqldr.Close()
                    'Case 5
                    mstr = "Select Sum(Cashmoney) As mCashmoney From View_cash "
                    mstr = mstr & " Where Transday = " & SeekDate(mDs1.Tables("View_cash").Rows(Z)("Transday")) & " "
                    mstr = mstr & " And Personcode = '" & EscapeSqlText(mDs1.Tables("View_cash").Rows(Z)("Personcode").ToString()) & "' "
                    mstr = mstr & " And Paytype='5' And Cashstatus='1' "
                    mstr = mstr & " And BranchNo='" & myBranchNo & "' "
                    If ComboRoundcode.Text <> "ALL" Then
                        mstr = mstr & " And Roundcode='" & EscapeSqlText(GetRoundcode()) & "' "
                    End If

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mstr
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With

                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If IsDBNull(mySqldr.Item("mCashmoney")) = False Then
                            mDr("mRother") = mySqldr.Item("mCashmoney")
                            ' After this query, the variable mRcash holds the person's full
                            ' receipt total for the day.
                            mRcash = mRcash + mySqldr.Item("mCashmoney")
                        Else
                            mDr("mRother") = 0.0
                        End If
                    Else
                        mDr("mRother") = 0.0
                    End If
                    mySqldr.Close()

                    'Payout
                    'Case 1

                    mstr = "Select Sum(Cashmoney) As mCashmoney From View_cash "
                    mstr = mstr & " Where Transday = " & SeekDate(mDs1.Tables("View_cash").Rows(Z)("Transday")) & " "
                    mstr = mstr & " And Personcode = '" & EscapeSqlText(mDs1.Tables("View_cash").Rows(Z)("Personcode").ToString()) & "' "
                    ' The payout half mirrors the receipts with Cashstatus '2' and adds into
                    ' mPcash.
                    mstr = mstr & " And Paytype='1' And Cashstatus='2' "
                    mstr = mstr & " And BranchNo='" & myBranchNo & "' "
                    If ComboRoundcode.Text <> "ALL" Then
                        mstr = mstr & " And Roundcode='" & EscapeSqlText(GetRoundcode()) & "' "
                    End If

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mstr
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With

                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If IsDBNull(mySqldr.Item("mCashmoney")) = False Then
                            mDr("mPcash") = mySqldr.Item("mCashmoney")
                            mPcash = mPcash + mySqldr.Item("mCashmoney")
                        Else
                            mDr("mPcash") = 0.0
                        End If
                    Else
                        mDr("mPcash") = 0.0
                    End If

                    mySqldr.Close()
                    'Case 2
                    mstr = "Select Sum(Cashmoney) As mCashmoney From View_cash "
                    mstr = mstr & " Where Transday = " & SeekDate(mDs1.Tables("View_cash").Rows(Z)("Transday")) & " "
                    mstr = mstr & " And Personcode = '" & EscapeSqlText(mDs1.Tables("View_cash").Rows(Z)("Personcode").ToString()) & "' "
                    mstr = mstr & " And Paytype='2' And Cashstatus='2' "
                    mstr = mstr & " And BranchNo='" & myBranchNo & "' "
                    If ComboRoundcode.Text <> "ALL" Then
                        mstr = mstr & " And Roundcode='" & EscapeSqlText(GetRoundcode()) & "' "
                    End If

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mstr
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With

                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If IsDBNull(mySqldr.Item("mCashmoney")) = False Then
                            mDr("mPcredit") = mySqldr.Item("mCashmoney")
                            mPcash = mPcash + mySqldr.Item("mCashmoney")
                        Else
                            mDr("mPcredit") = 0.0
                        End If
                    Else
                        mDr("mPcredit") = 0.0
                    End If

                    mySqldr.Close()
                    'Case 3
                    mstr = "Select Sum(Cashmoney) As mCashmoney From View_cash "
                    mstr = mstr & " Where Transday = " & SeekDate(mDs1.Tables("View_cash").Rows(Z)("Transday")) & " "
                    mstr = mstr & " And Personcode = '" & EscapeSqlText(mDs1.Tables("View_cash").Rows(Z)("Personcode").ToString()) & "' "
                    mstr = mstr & " And Paytype='3' And Cashstatus='2' "
                    mstr = mstr & " And BranchNo='" & myBranchNo & "' "
                    If ComboRoundcode.Text <> "ALL" Then
                        mstr = mstr & " And Roundcode='" & EscapeSqlText(GetRoundcode()) & "' "
                    End If

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mstr
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With

                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If IsDBNull(mySqldr.Item("mCashmoney")) = False Then
                            mDr("mPcheque") = mySqldr.Item("mCashmoney")
                            mPcash = mPcash + mySqldr.Item("mCashmoney")
                        Else
                            mDr("mPcheque") = 0.0
                        End If
                    Else
                        mDr("mPcheque") = 0.0
                    End If

                    mySqldr.Close()
                    'Case 4
                    mstr = "Select Sum(Cashmoney) As mCashmoney From View_cash "
                    mstr = mstr & " Where Transday = " & SeekDate(mDs1.Tables("View_cash").Rows(Z)("Transday")) & " "
                    mstr = mstr & " And Personcode = '" & EscapeSqlText(mDs1.Tables("View_cash").Rows(Z)("Personcode").ToString()) & "' "
                    mstr = mstr & " And Paytype='4' And Cashstatus='2' "
                    mstr = mstr & " And BranchNo='" & myBranchNo & "' "
                    If ComboRoundcode.Text <> "ALL" Then
                        mstr = mstr & " And Roundcode='" & EscapeSqlText(GetRoundcode()) & "' "
                    End If

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mstr
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With

                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If IsDBNull(mySqldr.Item("mCashmoney")) = False Then
                            mDr("mPtransfer") = mySqldr.Item("mCashmoney")
                            mPcash = mPcash + mySqldr.Item("mCashmoney")
                        Else
                            mDr("mPtransfer") = 0.0
                        End If
                    Else
                        mDr("mPtransfer") = 0.0
                    End If

                    mySqldr.Close()
                    'Case 5
                    mstr = "Select Sum(Cashmoney) As mCashmoney From View_cash "
                    mstr = mstr & " Where Transday = " & SeekDate(mDs1.Tables("View_cash").Rows(Z)("Transday")) & " "
                    mstr = mstr & " And Personcode = '" & EscapeSqlText(mDs1.Tables("View_cash").Rows(Z)("Personcode").ToString()) & "' "
                    mstr = mstr & " And Paytype='5' And Cashstatus='2' "
                    mstr = mstr & " And BranchNo='" & myBranchNo & "' "
                    If ComboRoundcode.Text <> "ALL" Then
                        mstr = mstr & " And Roundcode='" & EscapeSqlText(GetRoundcode()) & "' "
                    End If

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mstr
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With

                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If IsDBNull(mySqldr.Item("mCashmoney")) = False Then
                            mDr("mPother") = mySqldr.Item("mCashmoney")
                            ' After this last payout query, the variable mPcash holds the person's
                            ' full payout total for the day.
                            mPcash = mPcash + mySqldr.Item("mCashmoney")
                        Else
                            mDr("mPother") = 0.0
                        End If
                    Else
                        mDr("mPother") = 0.0
                    End If
                    mySqldr.Close()

                    ' Worked example: 400 in mRcash plus 100 in mRtransfer, against 50 in
                    ' mPother, give mRsum 500, mPsum 50 and mTotal 450 for this person on this
                    ' day.
                    mDr("mRsum") = mRcash
                    mDr("mPsum") = mPcash
                    ' A person who only paid out, for example 75 spread over mPcredit and mPother,
                    ' ends with mRsum 0, mPsum 75 and mTotal -75.
                    mDr("mTotal") = mRcash - mPcash

                    mDs.Tables("View_cash").Rows.Add(mDr)

                    ' Value follows Z from 0 up to the Maximum set before the loop, so it stays
                    ' within the bar's range.
                    ProgressBar.Value = Z
                Next

                If mChkprintdata = "P" Then
                    ' The loop adds one row per person-day, so the count is zero only when the
                    ' list query found no person-day at all.
                    If mDs.Tables("View_cash").Rows.Count = 0 Then
                        System.Windows.Forms.Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                Filename = myReportPath & "\Rep_receivemoneybydayperson.mrt"

                With mReport
                    .ScriptLanguage = StiReportLanguageType.VB
                    .Load(Filename)
                    .Compile()
                    ' The header lists both code bounds and the shift text as entered, even
                    ' when they are blank.
                    .Item("Showcondition") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "  " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString & "  " & LbPersoncode.Text & " :" & TxtMulticode.Text & " " & LbPersoncodeend.Text & " :" & TxtMulticodeend.Text & " " & LbRoundcode.Text & " :" & ComboRoundcode.Text
                    .Item("Companyname") = myCompanyName
                    .Item("Printname") = myUserName
                    .RegData(mDs)
                    If mChkprintdata = "P" Then
                        .Show()
                    Else
                        .Design()
                    End If
                End With
            End If

            ' Normal end of every report. Finally closes the connection again, which has no
            ' effect once it is closed.
            myConn.Close()

            ' Finally still runs after this Exit Sub.
            Exit Sub

        Catch ex As Exception
            ' Any failure while querying, or while loading, compiling or showing a report,
            ' ends here. The user sees mErrorMsg followed by the exception text, and no report
            ' opens.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Leaving here still passes through Finally, which restores the cursor and closes the
            ' connection.
            Exit Sub
        Finally
            ' Finally runs on every path, including each Exit Sub inside Try. The cursor is
            ' therefore always restored and the connection closed; closing an already closed
            ' connection does nothing.
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Prepares text for placement inside a single-quoted SQL literal: each ' becomes '', so
    ''' O'Neil becomes O''Neil.
    ''' </summary>
    Private Function EscapeSqlText(ByVal mText As String) As String
        ' MySQL treats a backslash inside a string literal as an escape character by default,
        ' so for type 2 it is doubled as well: a\b becomes a\\b. Neither replacement creates
        ' the other's character, so their order does not change the result.
        If myDatabasetype = 2 Then mText = Replace(mText, "\", "\\")
        ' For types 0 and 1 only quotes are doubled, and a backslash passes through unchanged.
        ' With type 2 both replacements apply, so it's\ becomes it''s\\.
        Return Replace(mText, "'", "''")
    End Function

End Class
