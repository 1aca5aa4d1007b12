' Builds and shows the opening-document reports for this form. PrintData reads the form's filter
' controls and queries Openhead, View_open, View_openSN and Openlotno. It then hands one DataSet
' to a Stimulsoft .mrt template, either to preview it or to open it in the designer. Each checked
' radio button has its own block, which builds query text, fills a DataSet through the adapter
' class matching myDatabasetype, may enrich or expand rows one by one with reader queries, and
' then loads, compiles and fills its template. The connection, adapter, command and reader are
' shared form fields. Every user or row value passes through SqlText before it is spliced into
' query text.
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Partial Public Class Frm_repopen
    Inherits Form

    ''' <summary>
    ''' mChkprintdata sets the mode: "P" previews the report and any other value opens the designer.
    ''' If the matching permission flag (mCanprint for preview, mCandesign for design) is "N", the
    ''' call ends before any connection work. In preview mode a query that returns no rows shows
    ''' mNotFoundMsg and stops. Design mode skips that check, so a template can still be opened and
    ''' edited when the period holds no data.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then
                Exit Sub
            End If
        Else
            If mCandesign = "N" Then
                Exit Sub
            End If
        End If

        ' The connection class follows myDatabasetype: 0 is OleDb, 1 is the SQL Server client and
        ' 2 is MySQL. Every block below uses the same codes to pick its adapter and command
        ' classes. A new database type therefore needs a case in each of those Select blocks as
        ' well as here.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select

        ' One report object serves the whole call, and each block's Load replaces the template it
        ' holds. ds carries the data handed to the report. ds2 holds source rows in the blocks
        ' that build ds row by row, and dr is the row being built.
        Dim rep As New Stimulsoft.Report.StiReport
        Dim ds As DataSet
        Dim ds2 As DataSet
        Dim myReport As String
        Dim mySQL As String = ""
        Dim dr As DataRow
        Try
            ' The wait cursor stays until Finally restores the default. This also happens on the
            ' early returns, because Exit Sub inside Try still runs Finally.
            Cursor.Current = Cursors.WaitCursor

            ' A connection left open by an earlier call is closed first, because ADO.NET
            ' connections do not accept a new ConnectionString while they are open.
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()

            ' The report blocks are separate If statements rather than ElseIf, so every checked
            ' button's block runs, in the order written. Day report: every Openhead header of the
            ' branch whose Days falls between the two dates, with both ends included, ordered by
            ' day and then by document number.
            If RadioButton1.Checked = True Then
                ' SeekDate's result is placed into the text as is, with no quotes added here, so
                ' it must already be a complete date literal for the active database.
                mySQL = "Select * From Openhead Where Days Between  " & SeekDate(TxtBeginday.DateTime) & ""
                mySQL = mySQL & " And " & SeekDate(TxtEndday.DateTime) & " "
                ' Every query in this method is limited to myBranchNo, so rows of other branches
                ' never reach any report.
                mySQL = mySQL & " And BranchNo='" & SqlText(myBranchNo) & "' "
                mySQL = mySQL & " Order by Days,Docno"

                ' The adapter's SelectCommand is bound to myConn, which is already open. Fill
                ' therefore uses that connection and leaves it open for the later steps and
                ' lookups.
                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mySQL, myConn)
                    Case 1 : myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mySQL, myConn)
                    Case 2 : myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mySQL, myConn)
                End Select

                ds = New DataSet
                ' RadioButton1: RegData registers the DataSet's tables, so the table name given to
                ' Fill is the name the template has to use for its data source.
                myAdapter.Fill(ds, "Openhead")

                ' This check runs in preview only: an empty result shows mNotFoundMsg and returns.
                ' The explicit Close matches the one in Finally, which runs anyway.
                If mChkprintdata = "P" Then
                    If ds.Tables("Openhead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                ' myReportPath must name the folder that holds the .mrt templates. A missing file
                ' makes Load throw, and the Catch then reports it with mErrorMsg.
                myReport = myReportPath & "\Rep_openbyday.mrt"
                rep.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                rep.Load(myReport)
                ' Compile runs after Load and before the variables are set, so Showcondition,
                ' Companyname and Printname are written into the compiled report. rep(...) and
                ' rep.Item(...) are the same default indexer.
                rep.Compile()
                ' Showcondition is the printed filter line: each end's label and short date,
                ' joined by " : " and separated by a run of spaces. The dates follow the current
                ' culture's short date format.
                rep.Item("Showcondition") = LbBeginday.Text & " : " & Me.TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & Me.TxtEndday.DateTime.ToShortDateString
                rep("Companyname") = myCompanyName
                rep("Printname") = myUserName
                ' RegData comes after the variables and before Show or Design, so the template has
                ' both its data and its header values when it renders or opens.
                rep.RegData(ds)

                If mChkprintdata = "P" Then
                    rep.Show()
                Else
                    rep.Design()
                End If
            End If

            ' Person report: the same Openhead query and ordering as the day report, narrowed by
            ' Personcode taken from the two range boxes.
            If RadioButton2.Checked = True Then
                mySQL = "Select * From Openhead Where Days Between " & SeekDate(TxtBeginday.DateTime) & ""
                mySQL = mySQL & " And " & SeekDate(TxtEndday.DateTime) & " "

                ' Range rule shared by several blocks. If both boxes are filled, an inclusive
                ' Between is added. If only one is filled, the filter is equality with that value.
                ' If both are empty, no filter is added. Example: begin 'P01' with end blank gives
                ' Personcode = 'P01'. Begin 'P01' with end 'P09' gives Personcode Between 'P01'
                ' And 'P09', compared as text, so 'P1' would also fall inside.
                If Trim(Me.TxtMultibegin.Text) <> "" And Trim(Me.TxtMultiend.Text) <> "" Then
                    mySQL = mySQL & " And Personcode Between '" & SqlText(Trim(Me.TxtMultibegin.Text)) & "' And '" & SqlText(Trim(Me.TxtMultiend.Text)) & "' "
                Else
                    If Trim(Me.TxtMultibegin.Text) <> "" And Trim(Me.TxtMultiend.Text) = "" Then
                        mySQL = mySQL & " And Personcode = '" & SqlText(Trim(Me.TxtMultibegin.Text)) & "' "
                    ElseIf Trim(Me.TxtMultibegin.Text) = "" And Trim(Me.TxtMultiend.Text) <> "" Then
                        mySQL = mySQL & " And Personcode = '" & SqlText(Trim(Me.TxtMultiend.Text)) & "' "
                    End If
                End If

                mySQL = mySQL & " And BranchNo='" & SqlText(myBranchNo) & "' "
                mySQL = mySQL & " Order by Days,Docno"

                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mySQL, myConn)
                    Case 1 : myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mySQL, myConn)
                    Case 2 : myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mySQL, myConn)
                End Select

                ' RadioButton2: The filtered headers go into a table named Openhead, the same name
                ' the day report uses.
                ds = New DataSet
                myAdapter.Fill(ds, "Openhead")

                If mChkprintdata = "P" Then
                    If ds.Tables("Openhead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                ' The person template is loaded only after the data has passed the empty check, so
                ' a preview with no rows never loads or compiles a template.
                myReport = myReportPath & "\Rep_openbypersoncode.mrt"
                rep.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                rep.Load(myReport)
                rep.Compile()
                rep.Item("Showcondition") = LbBeginday.Text & " : " & Me.TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & Me.TxtEndday.DateTime.ToShortDateString
                ' Showcondition2 prints the range boxes exactly as typed, not trimmed, so it can
                ' show spaces that the query ignored.
                rep.Item("Showcondition2") = LbMultibegin.Text & " : " & Me.TxtMultibegin.Text & "           " & LbMultiend.Text & " : " & Me.TxtMultiend.Text
                rep("Companyname") = myCompanyName
                rep("Printname") = myUserName
                rep.RegData(ds)

                If mChkprintdata = "P" Then
                    rep.Show()
                Else
                    rep.Design()
                End If
            End If

            ' Project report: Openhead headers filtered by Projectcode with the same begin/end
            ' rule, ordered by day and document number.
            If RadioButton3.Checked = True Then
                mySQL = "Select * From Openhead Where Days Between " & SeekDate(TxtBeginday.DateTime) & ""
                mySQL = mySQL & " And " & SeekDate(TxtEndday.DateTime) & " "

                If Trim(Me.TxtMultibegin.Text) <> "" And Trim(Me.TxtMultiend.Text) <> "" Then
                    mySQL = mySQL & " And Projectcode Between '" & SqlText(Trim(Me.TxtMultibegin.Text)) & "' And '" & SqlText(Trim(Me.TxtMultiend.Text)) & "' "
                Else
                    If Trim(Me.TxtMultibegin.Text) <> "" And Trim(Me.TxtMultiend.Text) = "" Then
                        mySQL = mySQL & " And Projectcode = '" & SqlText(Trim(Me.TxtMultibegin.Text)) & "' "
                    ElseIf Trim(Me.TxtMultibegin.Text) = "" And Trim(Me.TxtMultiend.Text) <> "" Then
                        mySQL = mySQL & " And Projectcode = '" & SqlText(Trim(Me.TxtMultiend.Text)) & "' "
                    End If
                End If

                mySQL = mySQL & " And BranchNo='" & SqlText(myBranchNo) & "' "
                mySQL = mySQL & " Order by Days,Docno"

                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mySQL, myConn)
                    Case 1 : myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mySQL, myConn)
                    Case 2 : myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mySQL, myConn)
                End Select

                ' RadioButton3: The project report's data also goes into an Openhead table.
                ds = New DataSet
                myAdapter.Fill(ds, "Openhead")

                If mChkprintdata = "P" Then
                    If ds.Tables("Openhead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                myReport = myReportPath & "\Rep_openbyprojectcode.mrt"
                rep.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                rep.Load(myReport)
                rep.Compile()
                rep.Item("Showcondition") = LbBeginday.Text & " : " & Me.TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & Me.TxtEndday.DateTime.ToShortDateString
                rep.Item("Showcondition2") = LbMultibegin.Text & " : " & Me.TxtMultibegin.Text & "           " & LbMultiend.Text & " : " & Me.TxtMultiend.Text
                rep("Companyname") = myCompanyName
                rep("Printname") = myUserName
                rep.RegData(ds)

                If mChkprintdata = "P" Then
                    rep.Show()
                Else
                    rep.Design()
                End If
            End If

            ' Open-code report: the range boxes filter Opencode instead, with the same one-or-both
            ' rule.
            If RadioButton4.Checked = True Then
                mySQL = "Select * From Openhead Where Days Between " & SeekDate(TxtBeginday.DateTime) & ""
                mySQL = mySQL & " And " & SeekDate(TxtEndday.DateTime) & " "

                If Trim(Me.TxtMultibegin.Text) <> "" And Trim(Me.TxtMultiend.Text) <> "" Then
                    mySQL = mySQL & " And Opencode Between '" & SqlText(Trim(Me.TxtMultibegin.Text)) & "' And '" & SqlText(Trim(Me.TxtMultiend.Text)) & "' "
                Else
                    If Trim(Me.TxtMultibegin.Text) <> "" And Trim(Me.TxtMultiend.Text) = "" Then
                        mySQL = mySQL & " And Opencode = '" & SqlText(Trim(Me.TxtMultibegin.Text)) & "' "
                    ElseIf Trim(Me.TxtMultibegin.Text) = "" And Trim(Me.TxtMultiend.Text) <> "" Then
                        mySQL = mySQL & " And Opencode = '" & SqlText(Trim(Me.TxtMultiend.Text)) & "' "
                    End If
                End If

                mySQL = mySQL & " And BranchNo='" & SqlText(myBranchNo) & "' "
                mySQL = mySQL & " Order by Days,Docno"

                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mySQL, myConn)
                    Case 1 : myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mySQL, myConn)
                    Case 2 : myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mySQL, myConn)
                End Select

                ' RadioButton4: The open-code report's data also goes into an Openhead table.
                ds = New DataSet
                myAdapter.Fill(ds, "Openhead")

                If mChkprintdata = "P" Then
                    If ds.Tables("Openhead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                myReport = myReportPath & "\Rep_openbyopencode.mrt"
                rep.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                rep.Load(myReport)
                rep.Compile()
                rep.Item("Showcondition") = LbBeginday.Text & " : " & Me.TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & Me.TxtEndday.DateTime.ToShortDateString
                rep.Item("Showcondition2") = LbMultibegin.Text & " : " & Me.TxtMultibegin.Text & "           " & LbMultiend.Text & " : " & Me.TxtMultiend.Text
                rep("Companyname") = myCompanyName
                rep("Printname") = myUserName
                rep.RegData(ds)

                If mChkprintdata = "P" Then
                    rep.Show()
                Else
                    rep.Design()
                End If
            End If

            ' Item totals: View_open lines in the period are grouped by item code, description and
            ' location, with quantity and amount summed. Example: two lines of item A at location
            ' L1, with quantities 2 and 3 and amounts 20 and 30, give one row with Quans 5 and
            ' Amounts 50.
            If RadioButton5.Checked = True Then
                mySQL = "Select Stcode,Stdes,Locationcode,Sum(Quan) As Quans,Sum(Amount) As Amounts From View_open Where Days Between " & SeekDate(TxtBeginday.DateTime) & ""
                mySQL = mySQL & " And " & SeekDate(TxtEndday.DateTime) & ""

                ' Index 0 of ComboLocationcode means no location filter. Any other index adds the
                ' code that GetLocationcode returns.
                If ComboLocationcode.SelectedIndex <> 0 Then
                    mySQL = mySQL & " And Locationcode ='" & SqlText(GetLocationcode()) & "' "
                End If

                mySQL = mySQL & " And BranchNo='" & SqlText(myBranchNo) & "' "
                ' Group By lists every non-aggregated column in the select list, as standard SQL
                ' requires. Adding a plain column to the select without adding it here makes the
                ' query fail on databases that enforce the rule.
                mySQL = mySQL & " Group by Stcode,Stdes,Locationcode"

                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mySQL, myConn)
                    Case 1 : myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mySQL, myConn)
                    Case 2 : myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mySQL, myConn)
                End Select

                ds = New DataSet
                ' From this report on, most blocks name their table View_open, and their templates
                ' read that name.
                myAdapter.Fill(ds, "View_open")

                If mChkprintdata = "P" Then
                    If ds.Tables("View_open").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                myReport = myReportPath & "\Rep_opentotalbystcode.mrt"
                rep.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                rep.Load(myReport)
                rep.Compile()
                rep.Item("Showcondition") = LbBeginday.Text & " : " & Me.TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & Me.TxtEndday.DateTime.ToShortDateString
                ' Showcondition2 shows the combo text, so the first entry prints as chosen even
                ' though it applies no filter.
                rep("Showcondition2") = LbLocationcode.Text & " : " & ComboLocationcode.Text
                rep("Companyname") = myCompanyName
                rep("Printname") = myUserName
                rep.RegData(ds)

                If mChkprintdata = "P" Then
                    rep.Show()
                Else
                    rep.Design()
                End If
            End If

            ' Group totals: amounts summed per Stgroupcode. Stgroupdes starts as a copy of the
            ' code, which gives the DataSet a column that the loop below overwrites with the group
            ' description.
            If RadioButton6.Checked = True Then
                mySQL = "Select Stgroupcode,Stgroupcode As Stgroupdes,Sum(Amount) As Amounts From View_open Where Days Between " & SeekDate(TxtBeginday.DateTime) & ""
                mySQL = mySQL & " And " & SeekDate(TxtEndday.DateTime) & ""
                mySQL = mySQL & " And BranchNo='" & SqlText(myBranchNo) & "' "
                mySQL = mySQL & " Group by Stgroupcode"

                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mySQL, myConn)
                    Case 1 : myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mySQL, myConn)
                    Case 2 : myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mySQL, myConn)
                End Select

                ' RadioButton6: This report has no location or range filter; only the period and
                ' the branch limit it.
                ds = New DataSet
                myAdapter.Fill(ds, "View_open")

                If mChkprintdata = "P" Then
                    If ds.Tables("View_open").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                ' The bar runs from 0 to the row count. Each pass sets it to the row index, which
                ' stays below Maximum, and the line after the loop fills it.
                ProgressBar.Maximum = ds.Tables("View_open").Rows.Count
                ProgressBar.Minimum = 0

                ' One lookup runs per group row on the shared myCmd, so a period with many groups
                ' means as many round trips. A code with no Stgroupcode row keeps the code itself
                ' as its description.
                For mRow As Integer = 0 To ds.Tables("View_open").Rows.Count - 1
                    mySQL = "Select Stgroupdes From Stgroupcode "
                    ' The cell value is passed as an Object, and SqlText turns it into text before
                    ' doubling any quotes.
                    mySQL = mySQL & " Where Stgroupcode='" & SqlText(ds.Tables("View_open").Rows(mRow)("Stgroupcode")) & "' "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySQL
                        .Connection = myConn
                        ' The reader must be closed before the next command runs on the same
                        ' connection, which is why every pass closes it after use.
                        mySqldr = .ExecuteReader
                    End With

                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        ' Only the DataSet is changed; nothing is written back to the database,
                        ' and the rows only feed the report.
                        ds.Tables("View_open").Rows(mRow)("Stgroupdes") = mySqldr.Item("Stgroupdes")
                    End If

                    mySqldr.Close()
                    ProgressBar.Value = mRow
                Next
                ProgressBar.Value = ProgressBar.Maximum

                ' The group totals template receives no Showcondition2, since this block has no
                ' second filter.
                myReport = myReportPath & "\Rep_opentotalbystgroupcode.mrt"
                rep.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                rep.Load(myReport)
                rep.Compile()
                rep.Item("Showcondition") = LbBeginday.Text & " : " & Me.TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & Me.TxtEndday.DateTime.ToShortDateString
                rep("Companyname") = myCompanyName
                rep("Printname") = myUserName
                rep.RegData(ds)

                If mChkprintdata = "P" Then
                    rep.Show()
                Else
                    rep.Design()
                End If
            End If

            ' Serial-number report: one output row for each serial of each serialized line in the
            ' period.
            If RadioButton7.Checked = True Then
                ' This Fill sets the table layout: the selected columns and aliases become ds's
                ' View_open columns, and SN takes the type of Stdes so it can hold serial text.
                ' The Stcode filter limits the returned rows to lines with that exact item code.
                mySQL = "Select  Days, Stcode, Stdes, Stdes As SN, Locationcode, Amount From View_open "
                mySQL = mySQL & " Where  Stcode ='XXXXBLANKXXXX' "

                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mySQL, myConn)
                    Case 1 : myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mySQL, myConn)
                    Case 2 : myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mySQL, myConn)
                End Select

                ds = New DataSet
                myAdapter.Fill(ds, "View_open")

                ' ds2 holds the source lines: lines of the period and branch whose SNtype is 'Y',
                ' ordered by day and item, so the output rows follow the same order.
                mySQL = "Select  * From View_open "
                mySQL = mySQL & " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                mySQL = mySQL & " And SNtype ='Y' "
                mySQL = mySQL & " And BranchNo='" & SqlText(myBranchNo) & "' "
                mySQL = mySQL & " Order by Days, Stcode "

                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mySQL, myConn)
                    Case 1 : myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mySQL, myConn)
                    Case 2 : myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mySQL, myConn)
                End Select

                ' RadioButton7: The source lines go into a second DataSet so that ds holds only
                ' the rows built for the report.
                ds2 = New DataSet
                myAdapter.Fill(ds2, "View_open")

                ProgressBar.Maximum = ds2.Tables("View_open").Rows.Count
                ProgressBar.Minimum = 0

                ' For each source line, its serials are read from View_openSN by document number
                ' and item code.
                For mRow As Integer = 0 To ds2.Tables("View_open").Rows.Count - 1
                    mySQL = "Select * From View_openSN "
                    mySQL = mySQL & " Where Docno='" & SqlText(ds2.Tables("View_open").Rows(mRow)("Docno")) & "' "
                    mySQL = mySQL & " And Stcode='" & SqlText(ds2.Tables("View_open").Rows(mRow)("Stcode")) & "' "

                    ' The empty Then branch means index 0 keeps serials of every location.
                    ' Otherwise only serials whose SNLocation matches GetLocationcode are read, so
                    ' the location filter applies to serials, not to the source lines.
                    If ComboLocationcode.SelectedIndex = 0 Then
                    Else
                        mySQL = mySQL & " And SNLocation ='" & SqlText(GetLocationcode()) & "' "
                    End If

                    mySQL = mySQL & " Order By Stcode,SN "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySQL
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With

                    ' Each serial becomes one row. Day, code and description come from the line;
                    ' serial number and location come from View_openSN; Amount is the line's Cost.
                    ' Example: a line with 3 serials and Cost 50 gives 3 rows with Amount 50 each.
                    ' A line with no matching serials adds nothing.
                    While mySqldr.Read()
                        dr = ds.Tables("View_open").NewRow
                        dr("Days") = ds2.Tables("View_open").Rows(mRow)("Days")
                        dr("Stcode") = ds2.Tables("View_open").Rows(mRow)("Stcode")
                        dr("Stdes") = ds2.Tables("View_open").Rows(mRow)("Stdes")
                        dr("SN") = mySqldr.Item("SN")
                        dr("Locationcode") = mySqldr.Item("SNLocation")
                        dr("Amount") = ds2.Tables("View_open").Rows(mRow)("Cost")
                        ds.Tables("View_open").Rows.Add(dr)
                    End While
                    mySqldr.Close()

                    ProgressBar.Value = mRow
                Next
                ProgressBar.Value = ProgressBar.Maximum

                ' The empty check comes after the expansion, because before the loop ds holds only
                ' what the layout query returned.
                If mChkprintdata = "P" Then
                    If ds.Tables("View_open").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                myReport = myReportPath & "\Rep_openbySN.mrt"
                rep.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                rep.Load(myReport)
                rep.Compile()
                ' These dates are turned into text by Visual Basic's Date-to-String conversion
                ' rather than ToShortDateString, so their format can differ from the reports
                ' above.
                rep.Item("Showcondition") = LbBeginday.Text & " : " & CDate(Me.TxtBeginday.DateTime.Date) & "       " & LbEndday.Text & " : " & CDate(Me.TxtEndday.DateTime.Date)
                rep("Showcondition2") = LbLocationcode.Text & " : " & ComboLocationcode.Text
                rep("Companyname") = myCompanyName
                ' The serial, detail, lot and location templates also take Companytel.
                rep("Companytel") = myCompanyTel
                rep("Printname") = myUserName
                rep.RegData(ds)

                If mChkprintdata = "P" Then
                    rep.Show()
                Else
                    rep.Design()
                End If
            End If

            ' Detail by day: every View_open column plus Username. Username starts as a copy of
            ' Personname and is then replaced by the user's name, looked up by Usercode.
            If RadioButton8.Checked = True Then
                mySQL = "Select View_open.*,View_open.Personname As Username From View_open "
                mySQL = mySQL & " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                mySQL = mySQL & " And BranchNo='" & SqlText(myBranchNo) & "' "

                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mySQL, myConn)
                    Case 1 : myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mySQL, myConn)
                    Case 2 : myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mySQL, myConn)
                End Select

                ds = New DataSet
                ' RadioButton8: There is no Order By here, so row order comes from the database
                ' and the template.
                myAdapter.Fill(ds, "View_open")

                ProgressBar.Maximum = ds.Tables("View_open").Rows.Count
                ProgressBar.Minimum = 0

                ' A row whose Usercode has no match keeps its Personname copy. Every row runs its
                ' own lookup query.
                For mRow As Integer = 0 To ds.Tables("View_open").Rows.Count - 1
                    mySQL = "Select Username From Usercode "
                    mySQL = mySQL & " Where Usercode='" & SqlText(ds.Tables("View_open").Rows(mRow)("Usercode")) & "' "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySQL
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With

                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        ds.Tables("View_open").Rows(mRow)("Username") = mySqldr.Item("Username")
                    End If

                    mySqldr.Close()

                    ProgressBar.Value = mRow
                Next

                ProgressBar.Value = ProgressBar.Maximum

                ' The empty check runs after the lookup loop. With zero rows the loop body never
                ' runs, and the bar is simply set to a Maximum of 0.
                If mChkprintdata = "P" Then
                    If ds.Tables("View_open").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                ' The day detail template takes the filled View_open table with the Username
                ' column.
                myReport = myReportPath & "\Rep_opendetailbyday.mrt"
                rep.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                rep.Load(myReport)
                rep.Compile()
                rep.Item("Showcondition") = LbBeginday.Text & " : " & CDate(Me.TxtBeginday.DateTime.Date) & "  " & LbEndday.Text & " : " & CDate(Me.TxtEndday.DateTime.Date)
                rep("Companyname") = myCompanyName
                rep("Companytel") = myCompanyTel
                rep("Printname") = myUserName
                rep.RegData(ds)

                If mChkprintdata = "P" Then
                    rep.Show()
                Else
                    rep.Design()
                End If
            End If

            ' Detail by person: View_open lines filtered by Personcode with the begin/end rule.
            ' Unlike the Openhead reports there is no Order By, so row order is left to the
            ' database and the template.
            If RadioButton9.Checked = True Then
                mySQL = "Select * From View_open "
                mySQL = mySQL & " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "

                If Trim(Me.TxtMultibegin.Text) <> "" And Trim(Me.TxtMultiend.Text) <> "" Then
                    mySQL = mySQL & " And Personcode Between '" & SqlText(Trim(Me.TxtMultibegin.Text)) & "' And '" & SqlText(Trim(Me.TxtMultiend.Text)) & "' "
                Else
                    If Trim(Me.TxtMultibegin.Text) <> "" And Trim(Me.TxtMultiend.Text) = "" Then
                        mySQL = mySQL & " And Personcode = '" & SqlText(Trim(Me.TxtMultibegin.Text)) & "' "
                    ElseIf Trim(Me.TxtMultibegin.Text) = "" And Trim(Me.TxtMultiend.Text) <> "" Then
                        mySQL = mySQL & " And Personcode = '" & SqlText(Trim(Me.TxtMultiend.Text)) & "' "
                    End If
                End If

                mySQL = mySQL & " And BranchNo='" & SqlText(myBranchNo) & "' "

                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mySQL, myConn)
                    Case 1 : myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mySQL, myConn)
                    Case 2 : myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mySQL, myConn)
                End Select

                ds = New DataSet
                ' RadioButton9: The person detail rows are handed to the report unchanged, with no
                ' lookups or expansion.
                myAdapter.Fill(ds, "View_open")

                If mChkprintdata = "P" Then
                    If ds.Tables("View_open").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                myReport = myReportPath & "\Rep_opendetailbypersoncode.mrt"
                rep.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                rep.Load(myReport)
                rep.Compile()
                rep.Item("Showcondition") = LbBeginday.Text & " : " & CDate(Me.TxtBeginday.DateTime.Date) & "  " & LbEndday.Text & " : " & CDate(Me.TxtEndday.DateTime.Date)
                rep.Item("Showcondition2") = LbMultibegin.Text & " : " & Me.TxtMultibegin.Text & "           " & LbMultiend.Text & " : " & Me.TxtMultiend.Text
                rep("Companyname") = myCompanyName
                rep("Companytel") = myCompanyTel
                rep("Printname") = myUserName
                rep.RegData(ds)

                If mChkprintdata = "P" Then
                    rep.Show()
                Else
                    rep.Design()
                End If
            End If

            ' Group detail: rows per day, item, group, Usecount, location and Cost, with Quan and
            ' Amount summed. Stgroupdes starts as a copy of Stdes and is replaced by the group
            ' description below.
            If RadioButton10.Checked = True Then
                mySQL = "Select Days,Stcode,Stdes,Stgroupcode,Usecount,Locationcode,Sum(Quan) As Quans,Cost,Sum(Amount) As Amounts,View_open.Stdes As Stgroupdes From View_open Where Days Between " & SeekDate(TxtBeginday.DateTime) & ""
                mySQL = mySQL & " And " & SeekDate(TxtEndday.DateTime) & ""

                ' Index 0 of ComboStgroupcode applies no group filter. Any other index filters by
                ' the code from GetStgroupcode.
                If ComboStgroupcode.SelectedIndex <> 0 Then
                    mySQL = mySQL & " And Stgroupcode ='" & SqlText(GetStgroupcode()) & "'"
                End If

                mySQL = mySQL & " And BranchNo='" & SqlText(myBranchNo) & "' "
                ' Cost is part of the grouping, so the same item on the same day at two different
                ' costs gives two rows.
                mySQL = mySQL & " Group by Days,Stcode,Stdes,Stgroupcode,Usecount,Locationcode,Cost"

                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mySQL, myConn)
                    Case 1 : myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mySQL, myConn)
                    Case 2 : myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mySQL, myConn)
                End Select

                ds = New DataSet
                myAdapter.Fill(ds, "View_open")

                ProgressBar.Maximum = ds.Tables("View_open").Rows.Count
                ProgressBar.Minimum = 0

                ' A row whose group code has no Stgroupcode row keeps the item description in
                ' Stgroupdes.
                For mRow As Integer = 0 To ds.Tables("View_open").Rows.Count - 1
                    mySQL = "Select Stgroupdes From Stgroupcode "
                    mySQL = mySQL & " Where Stgroupcode='" & SqlText(ds.Tables("View_open").Rows(mRow)("Stgroupcode")) & "' "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySQL
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With

                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        ds.Tables("View_open").Rows(mRow)("Stgroupdes") = mySqldr.Item("Stgroupdes")
                    End If

                    mySqldr.Close()

                    ProgressBar.Value = mRow
                Next

                ProgressBar.Value = ProgressBar.Maximum

                If mChkprintdata = "P" Then
                    If ds.Tables("View_open").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                myReport = myReportPath & "\Rep_opendetailbystgroupcode.mrt"
                rep.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                rep.Load(myReport)
                rep.Compile()
                rep.Item("Showcondition") = LbBeginday.Text & " : " & Me.TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & Me.TxtEndday.DateTime.ToShortDateString
                ' Showcondition2 prints the chosen group text, including the first entry that
                ' applies no filter.
                rep("Showcondition2") = LbStgroupcode.Text & " : " & ComboStgroupcode.Text
                rep("Companyname") = myCompanyName
                rep("Printname") = myUserName
                rep.RegData(ds)

                If mChkprintdata = "P" Then
                    rep.Show()
                Else
                    rep.Design()
                End If
            End If

            ' Detail by item: the range boxes filter Stcode with the begin/end rule.
            If RadioButton11.Checked = True Then
                mySQL = "Select * From View_open "
                mySQL = mySQL & " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "

                If Trim(Me.TxtMultibegin.Text) <> "" And Trim(Me.TxtMultiend.Text) <> "" Then
                    mySQL = mySQL & " And Stcode Between '" & SqlText(Trim(Me.TxtMultibegin.Text)) & "' And '" & SqlText(Trim(Me.TxtMultiend.Text)) & "' "
                Else
                    If Trim(Me.TxtMultibegin.Text) <> "" And Trim(Me.TxtMultiend.Text) = "" Then
                        mySQL = mySQL & " And Stcode = '" & SqlText(Trim(Me.TxtMultibegin.Text)) & "' "
                    ElseIf Trim(Me.TxtMultibegin.Text) = "" And Trim(Me.TxtMultiend.Text) <> "" Then
                        mySQL = mySQL & " And Stcode = '" & SqlText(Trim(Me.TxtMultiend.Text)) & "' "
                    End If
                End If

                mySQL = mySQL & " And BranchNo='" & SqlText(myBranchNo) & "' "

                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mySQL, myConn)
                    Case 1 : myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mySQL, myConn)
                    Case 2 : myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mySQL, myConn)
                End Select

                ds = New DataSet
                ' RadioButton11: The item detail rows are handed to the report as read, with no
                ' lookups or expansion.
                myAdapter.Fill(ds, "View_open")

                If mChkprintdata = "P" Then
                    If ds.Tables("View_open").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                myReport = myReportPath & "\Rep_opendetailbystcode.mrt"
                rep.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                rep.Load(myReport)
                rep.Compile()
                rep.Item("Showcondition") = LbBeginday.Text & " : " & CDate(Me.TxtBeginday.DateTime.Date) & "  " & LbEndday.Text & " : " & CDate(Me.TxtEndday.DateTime.Date)
                rep.Item("Showcondition2") = LbMultibegin.Text & " : " & Me.TxtMultibegin.Text & "           " & LbMultiend.Text & " : " & Me.TxtMultiend.Text
                rep("Companyname") = myCompanyName
                rep("Companytel") = myCompanyTel
                rep("Printname") = myUserName
                rep.RegData(ds)

                If mChkprintdata = "P" Then
                    rep.Show()
                Else
                    rep.Design()
                End If
            End If

            ' Project detail with serials: ds gets a fixed column layout. Each source line is then
            ' either expanded into its serials or copied as a single row.
            If RadioButton12.Checked = True Then
                ' SN, an alias of Projectcode here, gives ds a text column of its own. The loop
                ' fills it with the serial number, or with an empty string for lines without
                ' serials.
                mySQL = "Select Docno,Days,Projectcode,Stdes As Projectdes,Stcode,Stdes,Locationcode,Usecount,SNtype,Projectcode As SN,Quan,Cost,Sumcost From View_open "
                mySQL = mySQL & " Where Stcode ='XXXXBLANKXXXX' "

                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mySQL, myConn)
                    Case 1 : myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mySQL, myConn)
                    Case 2 : myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mySQL, myConn)
                End Select

                ds = New DataSet
                myAdapter.Fill(ds, "View_open")

                ' The source lines are every View_open line of the period and branch, filtered by
                ' Projectcode with the begin/end rule.
                mySQL = "Select * From View_open "
                mySQL = mySQL & " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "

                If Trim(Me.TxtMultibegin.Text) <> "" And Trim(Me.TxtMultiend.Text) <> "" Then
                    mySQL = mySQL & " And Projectcode Between '" & SqlText(Trim(Me.TxtMultibegin.Text)) & "' And '" & SqlText(Trim(Me.TxtMultiend.Text)) & "' "
                Else
                    If Trim(Me.TxtMultibegin.Text) <> "" And Trim(Me.TxtMultiend.Text) = "" Then
                        mySQL = mySQL & " And Projectcode = '" & SqlText(Trim(Me.TxtMultibegin.Text)) & "' "
                    ElseIf Trim(Me.TxtMultibegin.Text) = "" And Trim(Me.TxtMultiend.Text) <> "" Then
                        mySQL = mySQL & " And Projectcode = '" & SqlText(Trim(Me.TxtMultiend.Text)) & "' "
                    End If
                End If

                mySQL = mySQL & " And BranchNo='" & SqlText(myBranchNo) & "' "

                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mySQL, myConn)
                    Case 1 : myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mySQL, myConn)
                    Case 2 : myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mySQL, myConn)
                End Select

                ds2 = New DataSet
                ' RadioButton12: ds2 holds these source lines, and ds receives only the rows built
                ' in the loop.
                myAdapter.Fill(ds2, "View_open")

                ProgressBar.Maximum = ds2.Tables("View_open").Rows.Count
                ProgressBar.Minimum = 0

                For mRow As Integer = 0 To ds2.Tables("View_open").Rows.Count - 1
                    ' A line whose SNtype is 'Y' is replaced by one row for each of its serials.
                    ' Any other line is copied once with an empty SN.
                    If ds2.Tables("View_open").Rows(mRow)("SNtype") = "Y" Then
                        mySQL = "Select * From View_openSN "
                        mySQL = mySQL & " Where Docno='" & SqlText(ds2.Tables("View_open").Rows(mRow)("Docno")) & "' "
                        mySQL = mySQL & " And Stcode='" & SqlText(ds2.Tables("View_open").Rows(mRow)("Stcode")) & "' "

                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mySQL
                            .Connection = myConn
                            mySqldr = .ExecuteReader
                        End With

                        While mySqldr.Read()
                            ' Only serial rows that carry SNtype 'Y' themselves are added. Each
                            ' has Quan 1 and a Sumcost equal to its own Cost. Example: a line
                            ' whose serials cost 40, 40 and 45 becomes 3 rows whose Sumcost adds
                            ' to 125, whatever the line's own Sumcost was.
                            If mySqldr.Item("SNtype") = "Y" Then
                                dr = ds.Tables("View_open").NewRow
                                dr("Docno") = ds2.Tables("View_open").Rows(mRow)("Docno")
                                dr("Days") = ds2.Tables("View_open").Rows(mRow)("Days")
                                dr("Projectcode") = ds2.Tables("View_open").Rows(mRow)("Projectcode")
                                dr("Stcode") = ds2.Tables("View_open").Rows(mRow)("Stcode")
                                dr("Stdes") = ds2.Tables("View_open").Rows(mRow)("Stdes")
                                ' Location, Usecount and Cost come from the serial row. Document,
                                ' day, project, item and description come from the line.
                                dr("Locationcode") = mySqldr.Item("SNLocation")
                                dr("Usecount") = mySqldr.Item("Usecount")
                                dr("SNtype") = mySqldr.Item("SNtype")
                                dr("SN") = mySqldr.Item("SN")
                                dr("Quan") = 1
                                dr("Cost") = mySqldr.Item("Cost")
                                dr("Sumcost") = mySqldr.Item("Cost")
                                ds.Tables("View_open").Rows.Add(dr)
                            End If
                        End While

                        mySqldr.Close()

                    Else
                        ' A line without serials keeps its own location, quantity, Cost and
                        ' Sumcost.
                        dr = ds.Tables("View_open").NewRow
                        dr("Docno") = ds2.Tables("View_open").Rows(mRow)("Docno")
                        dr("Days") = ds2.Tables("View_open").Rows(mRow)("Days")
                        dr("Projectcode") = ds2.Tables("View_open").Rows(mRow)("Projectcode")
                        dr("Stcode") = ds2.Tables("View_open").Rows(mRow)("Stcode")
                        dr("Stdes") = ds2.Tables("View_open").Rows(mRow)("Stdes")
                        dr("Locationcode") = ds2.Tables("View_open").Rows(mRow)("Locationcode")
                        dr("Usecount") = ds2.Tables("View_open").Rows(mRow)("Usecount")
                        dr("SNtype") = ds2.Tables("View_open").Rows(mRow)("SNtype")
                        dr("SN") = ""
                        dr("Quan") = ds2.Tables("View_open").Rows(mRow)("Quan")
                        dr("Cost") = ds2.Tables("View_open").Rows(mRow)("Cost")
                        dr("Sumcost") = ds2.Tables("View_open").Rows(mRow)("Sumcost")
                        ds.Tables("View_open").Rows.Add(dr)

                    End If

                    ProgressBar.Value = mRow
                Next
                ProgressBar.Value = ProgressBar.Maximum

                If mChkprintdata = "P" Then
                    If ds.Tables("View_open").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                ' The project detail template gets both the begin/end codes and the period as
                ' headers.
                myReport = myReportPath & "\Rep_opendetailbyprojectcode.mrt"
                rep.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                rep.Load(myReport)
                rep.Compile()
                rep.Item("Showcondition") = LbBeginday.Text & " : " & CDate(Me.TxtBeginday.DateTime.Date) & "  " & LbEndday.Text & " : " & CDate(Me.TxtEndday.DateTime.Date)
                rep.Item("Showcondition2") = LbMultibegin.Text & " : " & Me.TxtMultibegin.Text & "           " & LbMultiend.Text & " : " & Me.TxtMultiend.Text
                rep("Companyname") = myCompanyName
                rep("Companytel") = myCompanyTel
                rep("Printname") = myUserName
                rep.RegData(ds)

                If mChkprintdata = "P" Then
                    rep.Show()
                Else
                    rep.Design()
                End If
            End If

            ' Location detail: the same expansion as the project detail, but over every line of
            ' the period and branch. The location filter is applied to each built row rather than
            ' in the query.
            If RadioButton13.Checked = True Then
                mySQL = "Select Docno,Days,Projectcode,Stdes As Projectdes,Stcode,Stdes,Locationcode,Usecount,SNtype,Projectcode As SN,Quan,Cost,Sumcost From View_open "
                mySQL = mySQL & " Where Stcode ='XXXXBLANKXXXX' "

                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mySQL, myConn)
                    Case 1 : myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mySQL, myConn)
                    Case 2 : myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mySQL, myConn)
                End Select

                ds = New DataSet
                myAdapter.Fill(ds, "View_open")

                mySQL = "Select * From View_open "
                mySQL = mySQL & " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                mySQL = mySQL & " And BranchNo='" & SqlText(myBranchNo) & "' "

                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mySQL, myConn)
                    Case 1 : myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mySQL, myConn)
                    Case 2 : myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mySQL, myConn)
                End Select

                ds2 = New DataSet
                ' RadioButton13: No project or range filter is applied here; only the date, branch
                ' and location rules select rows.
                myAdapter.Fill(ds2, "View_open")

                ProgressBar.Maximum = ds2.Tables("View_open").Rows.Count
                ProgressBar.Minimum = 0

                For mRow As Integer = 0 To ds2.Tables("View_open").Rows.Count - 1
                    ' Lines with SNtype Y are expanded from View_openSN by document and item, and
                    ' other lines are copied as they are.
                    If ds2.Tables("View_open").Rows(mRow)("SNtype") = "Y" Then
                        mySQL = "Select * From View_openSN "
                        mySQL = mySQL & " Where Docno='" & SqlText(ds2.Tables("View_open").Rows(mRow)("Docno")) & "' "
                        mySQL = mySQL & " And Stcode='" & SqlText(ds2.Tables("View_open").Rows(mRow)("Stcode")) & "' "

                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mySQL
                            .Connection = myConn
                            mySqldr = .ExecuteReader
                        End With

                        While mySqldr.Read()
                            If mySqldr.Item("SNtype") = "Y" Then
                                dr = ds.Tables("View_open").NewRow
                                dr("Docno") = ds2.Tables("View_open").Rows(mRow)("Docno")
                                dr("Days") = ds2.Tables("View_open").Rows(mRow)("Days")
                                dr("Projectcode") = ds2.Tables("View_open").Rows(mRow)("Projectcode")
                                dr("Stcode") = ds2.Tables("View_open").Rows(mRow)("Stcode")
                                dr("Stdes") = ds2.Tables("View_open").Rows(mRow)("Stdes")
                                dr("Locationcode") = mySqldr.Item("SNLocation")
                                dr("Usecount") = mySqldr.Item("Usecount")
                                dr("SNtype") = mySqldr.Item("SNtype")
                                dr("SN") = mySqldr.Item("SN")
                                dr("Quan") = 1
                                dr("Cost") = mySqldr.Item("Cost")
                                dr("Sumcost") = mySqldr.Item("Cost")

                                ' When a location is chosen, a serial row is kept only if its
                                ' SNLocation equals GetLocationcode. Otherwise it is built and
                                ' left unattached to the table. The equality compares a String
                                ' with an Object cell, so Visual Basic compares them late-bound.
                                If ComboLocationcode.SelectedIndex <> 0 Then
                                    If GetLocationcode() = dr("Locationcode") Then
                                        ds.Tables("View_open").Rows.Add(dr)
                                    End If
                                Else
                                    ds.Tables("View_open").Rows.Add(dr)
                                End If

                            End If
                        End While

                        mySqldr.Close()

                    Else
                        dr = ds.Tables("View_open").NewRow
                        dr("Docno") = ds2.Tables("View_open").Rows(mRow)("Docno")
                        dr("Days") = ds2.Tables("View_open").Rows(mRow)("Days")
                        dr("Projectcode") = ds2.Tables("View_open").Rows(mRow)("Projectcode")
                        dr("Stcode") = ds2.Tables("View_open").Rows(mRow)("Stcode")
                        dr("Stdes") = ds2.Tables("View_open").Rows(mRow)("Stdes")
                        dr("Locationcode") = ds2.Tables("View_open").Rows(mRow)("Locationcode")
                        dr("Usecount") = ds2.Tables("View_open").Rows(mRow)("Usecount")
                        dr("SNtype") = ds2.Tables("View_open").Rows(mRow)("SNtype")
                        dr("SN") = ""
                        dr("Quan") = ds2.Tables("View_open").Rows(mRow)("Quan")
                        dr("Cost") = ds2.Tables("View_open").Rows(mRow)("Cost")
                        dr("Sumcost") = ds2.Tables("View_open").Rows(mRow)("Sumcost")

                        ' Lines without serials are filtered the same way, using the line's own
                        ' Locationcode. Example: with L2 chosen, a serial stored at L2 from a line
                        ' at L1 is kept, while a non-serial line at L1 is dropped.
                        If ComboLocationcode.SelectedIndex <> 0 Then
                            If GetLocationcode() = dr("Locationcode") Then
                                ds.Tables("View_open").Rows.Add(dr)
                            End If
                        Else
                            ds.Tables("View_open").Rows.Add(dr)
                        End If

                    End If

                    ProgressBar.Value = mRow
                Next
                ProgressBar.Value = ProgressBar.Maximum

                If mChkprintdata = "P" Then
                    If ds.Tables("View_open").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                myReport = myReportPath & "\Rep_opendetailbylocationcode.mrt"
                rep.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                rep.Load(myReport)
                rep.Compile()
                rep.Item("Showcondition") = LbBeginday.Text & " : " & CDate(Me.TxtBeginday.DateTime.Date) & "  " & LbEndday.Text & " : " & CDate(Me.TxtEndday.DateTime.Date)
                ' Showcondition2 prints the chosen location text, or the first entry when no
                ' filter was applied.
                rep("Showcondition2") = LbLocationcode.Text & " : " & ComboLocationcode.Text
                rep("Companyname") = myCompanyName
                rep("Companytel") = myCompanyTel
                rep("Printname") = myUserName
                rep.RegData(ds)

                If mChkprintdata = "P" Then
                    rep.Show()
                Else
                    rep.Design()
                End If
            End If

            ' Detail by open code: Opencode filtered with the begin/end rule.
            If RadioButton14.Checked = True Then
                mySQL = "Select * From View_open "
                mySQL = mySQL & " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "

                If Trim(Me.TxtMultibegin.Text) <> "" And Trim(Me.TxtMultiend.Text) <> "" Then
                    mySQL = mySQL & " And Opencode Between '" & SqlText(Trim(Me.TxtMultibegin.Text)) & "' And '" & SqlText(Trim(Me.TxtMultiend.Text)) & "' "
                Else
                    If Trim(Me.TxtMultibegin.Text) <> "" And Trim(Me.TxtMultiend.Text) = "" Then
                        mySQL = mySQL & " And Opencode = '" & SqlText(Trim(Me.TxtMultibegin.Text)) & "' "
                    ElseIf Trim(Me.TxtMultibegin.Text) = "" And Trim(Me.TxtMultiend.Text) <> "" Then
                        mySQL = mySQL & " And Opencode = '" & SqlText(Trim(Me.TxtMultiend.Text)) & "' "
                    End If
                End If

                mySQL = mySQL & " And BranchNo='" & SqlText(myBranchNo) & "' "

                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mySQL, myConn)
                    Case 1 : myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mySQL, myConn)
                    Case 2 : myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mySQL, myConn)
                End Select

                ds = New DataSet
                myAdapter.Fill(ds, "View_open")

                If mChkprintdata = "P" Then
                    If ds.Tables("View_open").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                ' The open-code detail template receives the rows as read, with the range boxes as
                ' its second header line.
                myReport = myReportPath & "\Rep_opendetailbyopencode.mrt"
                rep.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                rep.Load(myReport)
                rep.Compile()
                rep.Item("Showcondition") = LbBeginday.Text & " : " & CDate(Me.TxtBeginday.DateTime.Date) & "  " & LbEndday.Text & " : " & CDate(Me.TxtEndday.DateTime.Date)
                rep.Item("Showcondition2") = LbMultibegin.Text & " : " & Me.TxtMultibegin.Text & "           " & LbMultiend.Text & " : " & Me.TxtMultiend.Text
                rep("Companyname") = myCompanyName
                rep("Companytel") = myCompanyTel
                rep("Printname") = myUserName
                rep.RegData(ds)

                If mChkprintdata = "P" Then
                    rep.Show()
                Else
                    rep.Design()
                End If
            End If

            ' Monthly analysis for one project: twelve rows, one per month of the chosen year,
            ' each holding that month's summed Amount.
            If RadioButton15.Checked = True Then
                ' This aliased select shapes an Openhead table with the columns Months and
                ' Totalalls, taking their types from Personname and Totalall, so Months holds
                ' text. The Docno filter limits the returned rows to documents with that exact
                ' number.
                mySQL = "Select Personname As Months,Totalall As Totalalls  "
                mySQL = mySQL & " From Openhead Where Docno= 'Blank' "

                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mySQL, myConn)
                    Case 1 : myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mySQL, myConn)
                    Case 2 : myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mySQL, myConn)
                End Select

                ds = New DataSet
                myAdapter.Fill(ds, "Openhead")

                Dim mProjectdes As String = ""
                Dim mYear As Integer
                ' The project description is read only for the heading. An unknown code leaves it
                ' empty, and the report still runs.
                mySQL = "Select * From Projectcode Where Projectcode = '" & SqlText(Trim(Me.TxtMulticode.Text)) & "' "

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySQL
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With

                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    mProjectdes = mySqldr.Item("Projectdes")
                End If

                mySqldr.Close()

                Dim mTotalalls As Decimal = 0
                Dim mHasItem As Boolean = False

                ' Year rule: a blank entry gives 0; a number above 2500 has 543 taken off;
                ' anything else is used as is. Example: 2566 gives 2023, and 2023 stays 2023. Text
                ' that is not a number makes CDbl throw, and the Catch shows the error.
                If Trim(TxtYear.Text) = "" Then
                    mYear = 0
                ElseIf CDbl(TxtYear.Text) > 2500 Then
                    mYear = CInt(TxtYear.Text) - 543
                Else
                    mYear = CInt(TxtYear.Text)
                End If

                ' There are twelve steps, one per month. The bar is set to the month number each
                ' pass, so it ends at Maximum.
                ProgressBar.Maximum = 12
                ProgressBar.Minimum = 0

                For Rec As Integer = 1 To 12
                    ' Year and Month are applied to Days inside the query text. The same text goes
                    ' to all three providers, so each database must accept these function names.
                    mySQL = "Select Sum(Amount) As Totalalls From View_open Where Year(Days) = " & mYear & " "
                    mySQL = mySQL & " And Month(Days) =" & Rec & " And Projectcode = '" & SqlText(Trim(Me.TxtMulticode.Text)) & "' "
                    mySQL = mySQL & " And BranchNo='" & SqlText(myBranchNo) & "' "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySQL
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With

                    ' A Sum with no Group By returns one row even when nothing matches, with a
                    ' null sum, and that null becomes 0.0 below.
                    mySqldr.Read()
                    ' Months is text: "0" plus the number for months below 10, and the number
                    ' itself for 10 to 12. Example: month 3 gives '03' and month 11 gives '11', so
                    ' text order matches month order.
                    dr = ds.Tables("Openhead").NewRow
                    dr("Months") = 0
                    dr("Totalalls") = 0.0

                    If mySqldr.HasRows Then
                        If Rec < 10 Then
                            dr("Months") = "0" & Rec
                        Else
                            dr("Months") = Rec
                        End If

                        If Not (IsDBNull(mySqldr("Totalalls"))) Then
                            dr("Totalalls") = mySqldr("Totalalls")
                        Else
                            dr("Totalalls") = 0.0
                        End If
                    Else
                        dr("Totalalls") = 0.0
                    End If

                    mySqldr.Close()

                    ' The row is added even for a month with no amount, so the report receives
                    ' every month from one to twelve.
                    ds.Tables("Openhead").Rows.Add(dr)

                    ProgressBar.Value = Rec
                Next
                ProgressBar.Value = ProgressBar.Maximum

                If mChkprintdata = "P" Then
                    If ds.Tables("Openhead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                myReport = myReportPath & "\Rep_openanalysisbyprojectcode.mrt"
                rep.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                rep.Load(myReport)
                rep.Compile()
                ' The heading shows the year as typed, not the converted value, so 2566 still
                ' prints as 2566, followed by the code and its description.
                rep.Item("Showcondition") = LbYear.Text & " : " & Me.TxtYear.Text & "          " & LbMulticode.Text & " : " & Me.TxtMulticode.Text & " = " & mProjectdes
                rep("Companyname") = myCompanyName
                rep("Printname") = myUserName
                rep.RegData(ds)

                If mChkprintdata = "P" Then
                    rep.Show()
                Else
                    rep.Design()
                End If
            End If

            ' Monthly analysis for one open code, built like the project analysis with Opencode as
            ' the filter.
            If RadioButton16.Checked = True Then
                mySQL = "Select Personname As Months,Totalall As Totalalls  "
                mySQL = mySQL & " From Openhead Where Docno= 'Blank' "

                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mySQL, myConn)
                    Case 1 : myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mySQL, myConn)
                    Case 2 : myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mySQL, myConn)
                End Select

                ds = New DataSet
                myAdapter.Fill(ds, "Openhead")

                Dim mOpendes As String = ""
                Dim mYear As Integer
                mySQL = "Select * From Opencode Where Opencode = '" & SqlText(Trim(Me.TxtMulticode.Text)) & "' "

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySQL
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With

                mySqldr.Read()
                ' Here an unknown open code stops the report with mNotFoundMsg, in both preview
                ' and design mode. The reader and connection are closed first, and Finally
                ' restores the cursor.
                If mySqldr.HasRows = False Then
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    mySqldr.Close()
                    myConn.Close()
                    Exit Sub
                Else
                    mOpendes = mySqldr.Item("Opendes")
                End If

                mySqldr.Close()

                Dim mTotalalls As Decimal = 0
                Dim mHasItem As Boolean = False

                If Trim(TxtYear.Text) = "" Then
                    mYear = 0
                ElseIf CDbl(TxtYear.Text) > 2500 Then
                    mYear = CInt(TxtYear.Text) - 543
                Else
                    mYear = CInt(TxtYear.Text)
                End If

                ProgressBar.Maximum = 12
                ProgressBar.Minimum = 0

                For Rec As Integer = 1 To 12
                    mySQL = "Select Sum(Amount) As Totalalls From View_open Where Year(Days) = " & mYear & " "
                    ' The open code is trimmed before it is used in the filter, as in the
                    ' description lookup above.
                    mySQL = mySQL & " And Month(Days) =" & Rec & " And Opencode = '" & SqlText(Trim(Me.TxtMulticode.Text)) & "' "
                    mySQL = mySQL & " And BranchNo='" & SqlText(myBranchNo) & "' "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySQL
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With

                    mySqldr.Read()
                    dr = ds.Tables("Openhead").NewRow
                    dr("Months") = 0
                    dr("Totalalls") = 0.0

                    If mySqldr.HasRows Then
                        If Rec < 10 Then
                            dr("Months") = "0" & Rec
                        Else
                            dr("Months") = Rec
                        End If

                        If Not (IsDBNull(mySqldr("Totalalls"))) Then
                            dr("Totalalls") = mySqldr("Totalalls")
                        Else
                            dr("Totalalls") = 0.0
                        End If
                    Else
                        dr("Totalalls") = 0.0
                    End If

                    mySqldr.Close()

                    ds.Tables("Openhead").Rows.Add(dr)

                    ProgressBar.Value = Rec
                Next
                ProgressBar.Value = ProgressBar.Maximum

                If mChkprintdata = "P" Then
                    If ds.Tables("Openhead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                myReport = myReportPath & "\Rep_openanalysisbyopencode.mrt"
                rep.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                rep.Load(myReport)
                rep.Compile()
                ' The heading joins the year, the code as typed and the description read above.
                rep.Item("Showcondition") = LbYear.Text & " : " & Me.TxtYear.Text & "          " & LbMulticode.Text & " : " & Me.TxtMulticode.Text & " = " & mOpendes
                rep("Companyname") = myCompanyName
                rep("Printname") = myUserName
                rep.RegData(ds)

                If mChkprintdata = "P" Then
                    rep.Show()
                Else
                    rep.Design()
                End If
            End If

            ' Monthly analysis for one person. An unknown Personcode leaves the name empty, and
            ' the report still runs.
            If RadioButton17.Checked = True Then
                mySQL = "Select Personname As Months,Totalall As Totalalls  "
                mySQL = mySQL & " From Openhead Where Docno= 'Blank' "

                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mySQL, myConn)
                    Case 1 : myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mySQL, myConn)
                    Case 2 : myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mySQL, myConn)
                End Select

                ds = New DataSet
                myAdapter.Fill(ds, "Openhead")

                Dim mPersonname As String = ""
                Dim mYear As Integer
                mySQL = "Select * From Personcode Where Personcode = '" & SqlText(Trim(Me.TxtMulticode.Text)) & "' "

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySQL
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With

                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    mPersonname = mySqldr.Item("Personname")
                End If

                mySqldr.Close()

                Dim mTotalalls As Decimal = 0
                Dim mHasItem As Boolean = False

                If Trim(TxtYear.Text) = "" Then
                    mYear = 0
                ElseIf CDbl(TxtYear.Text) > 2500 Then
                    mYear = CInt(TxtYear.Text) - 543
                Else
                    mYear = CInt(TxtYear.Text)
                End If

                ProgressBar.Maximum = 12
                ProgressBar.Minimum = 0

                For Rec As Integer = 1 To 12
                    mySQL = "Select Sum(Amount) As Totalalls From View_open Where Year(Days) = " & mYear & " "
                    ' Each month's sum is limited to the person's code, the year and the branch.
                    mySQL = mySQL & " And Month(Days) =" & Rec & " And Personcode = '" & SqlText(Trim(Me.TxtMulticode.Text)) & "' "
                    mySQL = mySQL & " And BranchNo='" & SqlText(myBranchNo) & "' "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySQL
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With

                    mySqldr.Read()
                    dr = ds.Tables("Openhead").NewRow
                    dr("Months") = 0
                    dr("Totalalls") = 0.0

                    If mySqldr.HasRows Then
                        If Rec < 10 Then
                            dr("Months") = "0" & Rec
                        Else
                            dr("Months") = Rec
                        End If

                        If Not (IsDBNull(mySqldr("Totalalls"))) Then
                            dr("Totalalls") = mySqldr("Totalalls")
                        Else
                            dr("Totalalls") = 0.0
                        End If
                    Else
                        dr("Totalalls") = 0.0
                    End If

                    mySqldr.Close()

                    ds.Tables("Openhead").Rows.Add(dr)

                    ProgressBar.Value = Rec
                Next
                ProgressBar.Value = ProgressBar.Maximum

                If mChkprintdata = "P" Then
                    If ds.Tables("Openhead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                myReport = myReportPath & "\Rep_openanalysisbypersoncode.mrt"
                rep.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                rep.Load(myReport)
                rep.Compile()
                ' The heading shows the year and code as typed, together with the looked-up person
                ' name.
                rep.Item("Showcondition") = LbYear.Text & " : " & Me.TxtYear.Text & "          " & LbMulticode.Text & " : " & Me.TxtMulticode.Text & " = " & mPersonname
                rep("Companyname") = myCompanyName
                rep("Printname") = myUserName
                rep.RegData(ds)

                If mChkprintdata = "P" Then
                    rep.Show()
                Else
                    rep.Design()
                End If
            End If

            ' Lot report: one row per lot of each line whose SNtype and SNshow are both 'F'.
            If RadioButton18.Checked = True Then
                ' These aliases shape the lot columns: Lotno from Stdes, Lotlocation from
                ' Locationcode, Lotquan from Quan, and Lotcost and Lotsumcost from Cost. The loop
                ' below fills them from Openlotno.
                mySQL = "Select  Days, Stcode, Stdes, Stdes As Lotno, Locationcode As Lotlocation , Quan As Lotquan,"
                mySQL = mySQL & " Cost As Lotcost , Cost As Lotsumcost From View_open "
                mySQL = mySQL & " Where  Stcode ='XXXXBLANKXXXX' "

                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mySQL, myConn)
                    Case 1 : myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mySQL, myConn)
                    Case 2 : myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mySQL, myConn)
                End Select

                ds = New DataSet
                myAdapter.Fill(ds, "View_open")

                mySQL = "Select  * From View_open "
                mySQL = mySQL & " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                mySQL = mySQL & " And SNtype ='F' "
                mySQL = mySQL & " And SNshow ='F' "
                mySQL = mySQL & " And BranchNo='" & SqlText(myBranchNo) & "' "
                mySQL = mySQL & " Order by Days, Stcode "

                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mySQL, myConn)
                    Case 1 : myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mySQL, myConn)
                    Case 2 : myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mySQL, myConn)
                End Select

                ds2 = New DataSet
                ' RadioButton18: ds2 holds the qualifying lines, ordered by day and item, so the
                ' lot rows follow that order.
                myAdapter.Fill(ds2, "View_open")

                ProgressBar.Maximum = ds2.Tables("View_open").Rows.Count
                ProgressBar.Minimum = 0

                ' Lots are read from Openlotno by document and item, ordered by item and lot
                ' number. When a location is chosen, only lots at that location are read.
                For mRow As Integer = 0 To ds2.Tables("View_open").Rows.Count - 1
                    mySQL = "Select * From Openlotno "
                    mySQL = mySQL & " Where Docno='" & SqlText(ds2.Tables("View_open").Rows(mRow)("Docno")) & "' "
                    mySQL = mySQL & " And Stcode='" & SqlText(ds2.Tables("View_open").Rows(mRow)("Stcode")) & "' "

                    If ComboLocationcode.SelectedIndex = 0 Then
                    Else
                        mySQL = mySQL & " And Lotlocation ='" & SqlText(GetLocationcode()) & "' "
                    End If

                    mySQL = mySQL & " Order By Stcode,Lotno "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySQL
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With

                    ' Each lot adds a row with the line's day, item and description and the lot's
                    ' own number, location, quantity, cost and total. A line without matching lots
                    ' adds nothing.
                    While mySqldr.Read()
                        dr = ds.Tables("View_open").NewRow
                        dr("Days") = ds2.Tables("View_open").Rows(mRow)("Days")
                        dr("Stcode") = ds2.Tables("View_open").Rows(mRow)("Stcode")
                        dr("Stdes") = ds2.Tables("View_open").Rows(mRow)("Stdes")
                        dr("Lotno") = mySqldr.Item("Lotno")
                        dr("Lotlocation") = mySqldr.Item("Lotlocation")
                        dr("Lotquan") = mySqldr.Item("Lotquan")
                        dr("Lotcost") = mySqldr.Item("Lotcost")
                        dr("Lotsumcost") = mySqldr.Item("Lotsumcost")
                        ds.Tables("View_open").Rows.Add(dr)
                    End While
                    mySqldr.Close()

                    ProgressBar.Value = mRow
                Next
                ProgressBar.Value = ProgressBar.Maximum

                If mChkprintdata = "P" Then
                    If ds.Tables("View_open").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                ' The lot template takes the built rows with the period and location as headers.
                myReport = myReportPath & "\Rep_openbylotnumber.mrt"
                rep.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                rep.Load(myReport)
                rep.Compile()
                rep.Item("Showcondition") = LbBeginday.Text & " : " & CDate(Me.TxtBeginday.DateTime.Date) & "       " & LbEndday.Text & " : " & CDate(Me.TxtEndday.DateTime.Date)
                rep("Showcondition2") = LbLocationcode.Text & " : " & ComboLocationcode.Text
                rep("Companyname") = myCompanyName
                rep("Companytel") = myCompanyTel
                rep("Printname") = myUserName
                rep.RegData(ds)

                If mChkprintdata = "P" Then
                    rep.Show()
                Else
                    rep.Design()
                End If
            End If

            ' A normal run closes the connection here. Finally closes it again, and closing a
            ' closed ADO.NET connection has no effect.
            myConn.Close()

        Catch ex As Exception
            ' Any failure in any block, such as a missing template, bad year text or a query
            ' error, ends the whole method with mErrorMsg followed by the exception text. Later
            ' checked blocks do not run.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Prepares a value for placing between single quotes in query text by doubling each quote. On
    ''' MySQL (type 2) it first doubles each backslash, since MySQL reads a backslash inside a
    ''' string literal as an escape character. Example on MySQL: O'Brien\A becomes O''Brien\\A. On
    ''' the other two types only the quote is doubled.
    ''' </summary>
    Private Function SqlText(ByVal value As Object) As String
        ' Concatenating with "" converts the Object to text, and Nothing becomes an empty string.
        Dim text As String = "" & value
        If myDatabasetype = 2 Then text = text.Replace("\", "\\")
        Return text.Replace("'", "''")
    End Function
End Class
