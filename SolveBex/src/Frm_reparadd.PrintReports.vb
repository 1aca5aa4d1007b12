' PrintData turns the form's filter controls into one SQL query over the Araddhead table or the
' View_aradd view. It fills a DataSet through the adapter type that matches myDatabasetype and
' passes it to a Stimulsoft .mrt template, which is either previewed or opened in the designer.
' RadioButton1 to RadioButton9 choose among nine report kinds; every kind filters by the date
' range in TxtBeginday and TxtEndday and by myBranchNo, and orders its rows before the report
' receives them. Two kinds enrich the fetched rows afterwards by running one lookup query per row
' on the shared myCmd and mySqldr over the same open myConn. The connection is opened once at the
' start and closed on every exit path, including the early exits for empty results.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Microsoft.Office
Imports Microsoft.Office.Interop
Imports Stimulsoft
Imports Stimulsoft.Report
Imports MySql.Data.MySqlClient

Partial Public Class Frm_reparadd
    Inherits System.Windows.Forms.Form

#Region "Print data(Normal)"
    ''' <summary>
    ''' Runs the report chosen by the checked radio button. mChkprintdata "P" previews the report
    ''' after checking that rows were found. Any other value opens the template in the Stimulsoft
    ''' designer without an empty-result check, so a layout can be edited even when the range holds
    ''' no data. Each mode is blocked when its permission flag, mCanprint or mCandesign, is "N".
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        ' The permission for the requested mode is checked before any connection work, so a
        ' refused call touches neither the database nor the cursor.
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then Exit Sub
        Else
            If mCandesign = "N" Then Exit Sub
        End If
        '---------------------------------------------------------------------
        Select Case myDatabasetype
            ' myDatabasetype selects the provider: 0 is OleDb, 1 is the SQL Server client and 2 is
            ' MySQL. The same codes pick the adapter and command classes in every report block
            ' below, so the connection and its commands belong to the same provider.
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select
        '--------------------------------------------------
        Dim RpName, RpName1, RpName2, RpName3, RpName4, RpName5, RpName6, RpName7, RpName8, RpName9 As String
        Dim RpPath As String
        Dim strsql As String = ""
        Dim mydataset As DataSet
        ' One StiReport instance serves whichever report block runs; Load replaces its template
        ' with the chosen .mrt file.
        Dim report As New StiReport
        Dim myRow As DataRow
        ' Escapes typed text for a single-quoted SQL literal by doubling single quotes. For MySQL,
        ' where a backslash starts an escape inside string literals, backslashes are doubled
        ' first. Example: O'Neil becomes O''Neil on every engine, and a\b'c becomes a\\b''c on
        ' MySQL but a\b''c elsewhere.
        Dim SqlValue As Func(Of String, String) = Function(mValue As String) If(myDatabasetype = 2, mValue.Replace("\", "\\"), mValue).Replace("'", "''")
        '-------------------------------------------------
        '--------------------------------------------------
        strsql = ""
        RpPath = ""
        RpName = ""
        '------------------------------------------------
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                ' A connection string can only be replaced while the connection is closed, so a
                ' connection left open by earlier work is closed before myStrConn is assigned and
                ' the connection reopened.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
#Region "Report by Day"
            ' Summary report over Araddhead headers, filtered only by the date range and branch;
            ' the Days, Times, Docno order is the one every report kind uses.
            If RadioButton1.Checked = True Then
                strsql = "Select * "
                ' The text from SeekDate is concatenated without surrounding quotes, so it has to
                ' be a complete date literal in the syntax of the current engine. Between includes
                ' both end dates.
                strsql &= "From Araddhead Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                strsql &= " And BranchNo='" & myBranchNo & "' "
                strsql &= "Order By Days,Times,Docno "
                '----------------------------------------------
                Select Case myDatabasetype
                    ' The adapter goes into the shared myAdapter field, and its select command
                    ' runs on the connection opened above.
                    Case 0
                        myAdapter = New OleDbDataAdapter With {.SelectCommand = New OleDbCommand(strsql, myConn)}
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter With {.SelectCommand = New SqlCommand(strsql, myConn)}
                    Case 2
                        myAdapter = New MySqlDataAdapter With {.SelectCommand = New MySqlCommand(strsql, myConn)}
                End Select
                mydataset = New DataSet
                ' The table name given to Fill is the name RegData exposes to the template, so it
                ' has to match the data source name used inside the .mrt file.
                myAdapter.Fill(mydataset, "Araddhead")
                If mChkprintdata = "P" Then
                    ' With no rows the preview stops here with a warning. The Finally block still
                    ' runs on this Exit Sub, so the cursor reset and close are repeated there
                    ' without harm.
                    If mydataset.Tables("Araddhead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                '------------------------------------------------------
                RpName1 = myReportPath & "\" & "Rep_araddbyday.mrt"
                ' The script language is set before Load, and Compile runs before the variables
                ' are assigned. Showcondition, Companyname and Printname are set on the compiled
                ' instance that Show or Design then uses.
                report.ScriptLanguage = StiReportLanguageType.VB
                report.Load(RpName1)
                report.Compile()
                ' Filter caption for the report header: the begin label and short start date, a
                ' wide gap, then the end label and short end date.
                report("Showcondition") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                report("Companyname") = myCompanyName
                report("Printname") = myUserName
                report.RegData(mydataset)
                If mChkprintdata = "P" Then
                    report.Show()
                Else
                    report.Design()
                End If
            End If
#End Region
#Region "Report by Product"
            ' Header report narrowed by an Arcode range as well as the dates.
            If RadioButton2.Checked = True Then
                strsql = "Select * "
                strsql &= "From Araddhead Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                ' Arcode filter from the two text boxes. When both are filled the code uses an
                ' inclusive Between; when only one is filled it uses an exact match on that value;
                ' when both are empty no Arcode filter is added. Example: A001 and A050 give
                ' Between 'A001' And 'A050', while A010 in the end box alone gives Arcode ='A010'.
                ' Values are quoted, so the range compares text.
                If TxtMultibegin.Text <> "" And TxtMultiend.Text <> "" Then
                    strsql &= " And Arcode Between '" & SqlValue(TxtMultibegin.Text) & "' And '" & SqlValue(TxtMultiend.Text) & "' "
                ElseIf TxtMultibegin.Text = "" And TxtMultiend.Text <> "" Then
                    strsql &= " And Arcode ='" & SqlValue(TxtMultiend.Text) & "' "
                ElseIf TxtMultibegin.Text <> "" And TxtMultiend.Text = "" Then
                    strsql &= " And Arcode ='" & SqlValue(TxtMultibegin.Text) & "' "
                End If
                strsql &= " And BranchNo='" & myBranchNo & "' "
                strsql &= "Order By Days,Times,Docno "
                '----------------------------------------------
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter With {.SelectCommand = New OleDbCommand(strsql, myConn)}
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter With {.SelectCommand = New SqlCommand(strsql, myConn)}
                    Case 2
                        myAdapter = New MySqlDataAdapter With {.SelectCommand = New MySqlCommand(strsql, myConn)}
                End Select
                mydataset = New DataSet
                myAdapter.Fill(mydataset, "Araddhead")
                If mChkprintdata = "P" Then
                    If mydataset.Tables("Araddhead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                '------------------------------------------------------
                RpName2 = myReportPath & "\" & "Rep_araddbyarcode.mrt"
                report.ScriptLanguage = StiReportLanguageType.VB
                report.Load(RpName2)
                report.Compile()
                report("Showcondition1") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                ' The caption shows the raw box contents, so an empty box appears as a gap after
                ' its label.
                report("Showcondition2") = LbArcodeBegin.Text & "  " & TxtMultibegin.Text & "    " & LbArcodeEnd.Text & "  " & TxtMultiend.Text
                report("Companyname") = myCompanyName
                report("Printname") = myUserName
                report.RegData(mydataset)
                If mChkprintdata = "P" Then
                    report.Show()
                Else
                    report.Design()
                End If
            End If
#End Region
#Region "Report by Saletype"
            ' Header report limited to one sale type.
            If RadioButton3.Checked = True Then
                strsql = "Select * "
                strsql &= "From Araddhead Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                ' The filter uses the code returned by GetSaletype, while the caption below shows
                ' the combo's display text, so their wording can differ.
                strsql &= "And Saletype = '" & GetSaletype() & "' "
                strsql &= " And BranchNo='" & myBranchNo & "' "
                strsql &= "Order By Days,Times,Docno "
                '----------------------------------------------
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter With {.SelectCommand = New OleDbCommand(strsql, myConn)}
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter With {.SelectCommand = New SqlCommand(strsql, myConn)}
                    Case 2
                        myAdapter = New MySqlDataAdapter With {.SelectCommand = New MySqlCommand(strsql, myConn)}
                End Select
                mydataset = New DataSet
                myAdapter.Fill(mydataset, "Araddhead")
                If mChkprintdata = "P" Then
                    If mydataset.Tables("Araddhead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                '------------------------------------------------------
                RpName3 = myReportPath & "\" & "Rep_araddbysaletype.mrt"
                report.ScriptLanguage = StiReportLanguageType.VB
                report.Load(RpName3)
                report.Compile()
                report("Showcondition1") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                report("Showcondition2") = LbSaletype.Text & " : " & ComboSaletype.Text
                report("Companyname") = myCompanyName
                report("Printname") = myUserName
                report.RegData(mydataset)
                If mChkprintdata = "P" Then
                    report.Show()
                Else
                    report.Design()
                End If
            End If
#End Region
#Region "Report by Taxtype"
            ' Header report limited to one tax type.
            If RadioButton4.Checked = True Then
                strsql = "Select * "
                strsql &= "From Araddhead Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                ' Same pattern as the sale type report, using the code from GetTaxtype against the
                ' Taxtype column.
                strsql &= "And Taxtype = '" & GetTaxtype() & "' "
                strsql &= " And BranchNo='" & myBranchNo & "' "
                strsql &= "Order By Days,Times,Docno "
                '----------------------------------------------
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter With {.SelectCommand = New OleDbCommand(strsql, myConn)}
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter With {.SelectCommand = New SqlCommand(strsql, myConn)}
                    Case 2
                        myAdapter = New MySqlDataAdapter With {.SelectCommand = New MySqlCommand(strsql, myConn)}
                End Select
                mydataset = New DataSet
                myAdapter.Fill(mydataset, "Araddhead")
                If mChkprintdata = "P" Then
                    If mydataset.Tables("Araddhead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                '------------------------------------------------------
                RpName4 = myReportPath & "\" & "Rep_araddbytaxtype.mrt"
                report.ScriptLanguage = StiReportLanguageType.VB
                report.Load(RpName4)
                report.Compile()
                report("Showcondition1") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                report("Showcondition2") = LbTaxtype.Text & " : " & ComboTaxtype.Text
                report("Companyname") = myCompanyName
                report("Printname") = myUserName
                report.RegData(mydataset)
                If mChkprintdata = "P" Then
                    report.Show()
                Else
                    report.Design()
                End If
            End If
#End Region
#Region "Report Detail by Day"
            ' The detail reports read View_aradd instead of Araddhead, and their templates expect
            ' a data source named View_aradd, so the filled table name changes with the source.
            If RadioButton5.Checked = True Then
                strsql = "Select * "
                strsql &= "From View_aradd Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & "  "
                strsql &= " And BranchNo='" & myBranchNo & "' "
                strsql &= "Order By Days,Times,Docno "
                '----------------------------------------------
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter With {.SelectCommand = New OleDbCommand(strsql, myConn)}
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter With {.SelectCommand = New SqlCommand(strsql, myConn)}
                    Case 2
                        myAdapter = New MySqlDataAdapter With {.SelectCommand = New MySqlCommand(strsql, myConn)}
                End Select
                mydataset = New DataSet
                myAdapter.Fill(mydataset, "View_aradd")
                If mChkprintdata = "P" Then
                    If mydataset.Tables("View_aradd").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                '------------------------------------------------------
                RpName5 = myReportPath & "\" & "Rep_aradddetailbyday.mrt"
                report.ScriptLanguage = StiReportLanguageType.VB
                report.Load(RpName5)
                report.Compile()
                report("Showcondition") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                report("Companyname") = myCompanyName
                report("Printname") = myUserName
                report.RegData(mydataset)
                If mChkprintdata = "P" Then
                    report.Show()
                Else
                    report.Design()
                End If
            End If
#End Region
#Region "Report Detail by Product"
            ' Detail version of the Arcode range report, with the same begin and end rules applied
            ' to View_aradd.
            If RadioButton6.Checked = True Then
                strsql = "Select * "
                strsql &= "From View_aradd Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & "  "
                If TxtMultibegin.Text <> "" And TxtMultiend.Text <> "" Then
                    strsql &= " And Arcode Between '" & SqlValue(TxtMultibegin.Text) & "' And '" & SqlValue(TxtMultiend.Text) & "' "
                ElseIf TxtMultibegin.Text = "" And TxtMultiend.Text <> "" Then
                    strsql &= " And Arcode ='" & SqlValue(TxtMultiend.Text) & "' "
                ElseIf TxtMultibegin.Text <> "" And TxtMultiend.Text = "" Then
                    strsql &= " And Arcode ='" & SqlValue(TxtMultibegin.Text) & "' "
                End If
                strsql &= " And BranchNo='" & myBranchNo & "' "
                strsql &= "Order By Days,Times,Docno "
                '----------------------------------------------
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter With {.SelectCommand = New OleDbCommand(strsql, myConn)}
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter With {.SelectCommand = New SqlCommand(strsql, myConn)}
                    Case 2
                        myAdapter = New MySqlDataAdapter With {.SelectCommand = New MySqlCommand(strsql, myConn)}
                End Select
                mydataset = New DataSet
                myAdapter.Fill(mydataset, "View_aradd")
                If mChkprintdata = "P" Then
                    If mydataset.Tables("View_aradd").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                '------------------------------------------------------
                RpName6 = myReportPath & "\" & "Rep_aradddetailbyarcode.mrt"
                report.ScriptLanguage = StiReportLanguageType.VB
                report.Load(RpName6)
                report.Compile()
                report("Showcondition1") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                report("Showcondition2") = LbArcodeBegin.Text & "  " & TxtMultibegin.Text & "    " & LbArcodeEnd.Text & "  " & TxtMultiend.Text
                report("Companyname") = myCompanyName
                report("Printname") = myUserName
                report.RegData(mydataset)
                If mChkprintdata = "P" Then
                    report.Show()
                Else
                    report.Design()
                End If
            End If
#End Region
#Region "Report Detail by Locationcode"
            ' Detail report limited to one stock location, or covering all of them.
            If RadioButton7.Checked = True Then
                strsql = "Select * "
                strsql &= "From View_aradd Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & "  "
                ' Index 0 of ComboLocationmain adds no location filter. Any other entry restricts
                ' Locationcode to the code from GetLocationcode, escaped like typed input.
                If ComboLocationmain.SelectedIndex <> 0 Then
                    strsql &= " And Locationcode ='" & SqlValue(GetLocationcode()) & "' "
                End If
                strsql &= " And BranchNo='" & myBranchNo & "' "
                strsql &= "Order By Days,Times,Docno "
                '----------------------------------------------
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter With {.SelectCommand = New OleDbCommand(strsql, myConn)}
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter With {.SelectCommand = New SqlCommand(strsql, myConn)}
                    Case 2
                        myAdapter = New MySqlDataAdapter With {.SelectCommand = New MySqlCommand(strsql, myConn)}
                End Select
                mydataset = New DataSet
                myAdapter.Fill(mydataset, "View_aradd")
                If mChkprintdata = "P" Then
                    If mydataset.Tables("View_aradd").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                '------------------------------------------------------
                RpName7 = myReportPath & "\" & "Rep_aradddetailbylocationcode.mrt"
                report.ScriptLanguage = StiReportLanguageType.VB
                report.Load(RpName7)
                report.Compile()
                report("Showcondition1") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                report("Showcondition2") = LbLocationmain.Text & " : " & ComboLocationmain.Text
                report("Companyname") = myCompanyName
                report("Printname") = myUserName
                report.RegData(mydataset)
                If mChkprintdata = "P" Then
                    report.Show()
                Else
                    report.Design()
                End If
            End If
#End Region
#Region "Report Detail by Usercode"
            ' Detail report by Usercode range, with each row's user name looked up separately.
            If RadioButton8.Checked = True Then
                ' Arname is selected under the alias Username so that the filled table has a
                ' Username column. Its values are replaced by the lookup loop below.
                strsql = "Select View_aradd.*,Arname As Username "
                strsql &= "From View_aradd Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & "  "
                ' Same begin and end rules as the Arcode filter, applied to Usercode.
                If TxtMultibegin.Text <> "" And TxtMultiend.Text <> "" Then
                    strsql &= " And Usercode Between '" & SqlValue(TxtMultibegin.Text) & "' And '" & SqlValue(TxtMultiend.Text) & "' "
                ElseIf TxtMultibegin.Text = "" And TxtMultiend.Text <> "" Then
                    strsql &= " And Usercode ='" & SqlValue(TxtMultiend.Text) & "' "
                ElseIf TxtMultibegin.Text <> "" And TxtMultiend.Text = "" Then
                    strsql &= " And Usercode ='" & SqlValue(TxtMultibegin.Text) & "' "
                End If
                strsql &= " And BranchNo='" & myBranchNo & "' "
                strsql &= "Order By Days,Times,Docno "
                '----------------------------------------------
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter With {.SelectCommand = New OleDbCommand(strsql, myConn)}
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter With {.SelectCommand = New SqlCommand(strsql, myConn)}
                    Case 2
                        myAdapter = New MySqlDataAdapter With {.SelectCommand = New MySqlCommand(strsql, myConn)}
                End Select
                mydataset = New DataSet
                myAdapter.Fill(mydataset, "View_aradd")
                ' The bar runs from 0 to the row count. Inside the loop it shows the index of the
                ' row being processed, and it is set to the maximum after the last row. With zero
                ' rows the loop does not run and the bar ends at 0.
                ProgressBar.Maximum = mydataset.Tables("View_aradd").Rows.Count
                ProgressBar.Minimum = 0
                For ix As Integer = 0 To mydataset.Tables("View_aradd").Rows.Count - 1
                    ' One query per fetched row looks up its Usercode in the Usercode table.
                    ' Convert.ToString turns a null Usercode into a string before escaping.
                    strsql = "Select * From Usercode Where Usercode='" & SqlValue(Convert.ToString(mydataset.Tables("View_aradd").Rows(ix)("Usercode"))) & "' "
                    ' The shared myCmd is reused for every lookup and is attached to myTr along
                    ' with the connection.
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = strsql
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                    End With
                    '----------------------------------------------
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        mydataset.Tables("View_aradd").Rows(ix)("Username") = mySqldr.Item("Username")
                    Else
                        mydataset.Tables("View_aradd").Rows(ix)("Username") = ""
                    End If
                    ' The reader is closed before the next iteration, because the next
                    ' ExecuteReader on the same connection needs the previous reader closed first.
                    mySqldr.Close()
                    ProgressBar.Value = ix
                Next ix
                ProgressBar.Value = ProgressBar.Maximum()
                ' Here the empty check comes after the lookups. With no rows the loop was skipped,
                ' so the outcome matches checking first.
                If mChkprintdata = "P" Then
                    If mydataset.Tables("View_aradd").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                '------------------------------------------------------
                RpName8 = myReportPath & "\" & "Rep_aradddetailbyusercode.mrt"
                report.ScriptLanguage = StiReportLanguageType.VB
                report.Load(RpName8)
                report.Compile()
                report("Showcondition1") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                report("Showcondition2") = LbUsercodeBegin.Text & "  " & TxtMultibegin.Text & "    " & LbUsercodeEnd.Text & "  " & TxtMultiend.Text
                report("Companyname") = myCompanyName
                report("Printname") = myUserName
                report.RegData(mydataset)
                If mChkprintdata = "P" Then
                    report.Show()
                Else
                    report.Design()
                End If
            End If
#End Region
#Region "Report Detail by SN"
            ' Serial-number report: builds one report row per serial number, then adds location
            ' descriptions.
            If RadioButton9.Checked = True Then
                ' The column list fixes the layout of this report's View_aradd table. Locationdes
                ' and SN are aliases of Stdes so that the table gets string columns under those
                ' names; rows added below set their own SN, and the second loop sets Locationdes.
                strsql = "Select Days ,Docno, Times, Saledoc, Stcode, Stdes, Usecount, Locationcode, OldQuan, OldSumprice, Quan, Price, Sumprice, Reduceitemmoney, Amount, "
                strsql &= " View_aradd.Stdes As Locationdes, View_aradd.Stdes As SN From View_aradd "
                ' The Docno condition is a fixed marker value, so this fill normally yields only
                ' the columns and no rows. The real rows come from View_aradddetailSN and are
                ' appended by the copy loop.
                strsql &= " Where Docno ='XXXXBLANKXXXX' "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter With {.SelectCommand = New OleDbCommand(strsql, myConn)}
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter With {.SelectCommand = New SqlCommand(strsql, myConn)}
                    Case 2
                        myAdapter = New MySqlDataAdapter With {.SelectCommand = New MySqlCommand(strsql, myConn)}
                End Select
                mydataset = New DataSet
                myAdapter.Fill(mydataset, "View_aradd")
                '--------------------
                strsql = "Select * From View_aradddetailSN "
                strsql &= " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                If ComboLocationmain.SelectedIndex <> 0 Then
                    strsql &= " And SNLocation ='" & SqlValue(GetLocationcode()) & "' "
                End If
                strsql &= " And BranchNo='" & myBranchNo & "' "
                ' Only rows with SNtype 'Y' are taken. The location filter applies to SNLocation,
                ' which also becomes the Locationcode of each report row.
                strsql &= " And SNtype ='Y' "
                ' Ordering by Stcode, then Docno keeps rows of one item and document next to each
                ' other, which the zeroing rule in the copy loop relies on.
                strsql &= " Order by Stcode,Docno,SN "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter With {.SelectCommand = New OleDbCommand(strsql, myConn)}
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter With {.SelectCommand = New SqlCommand(strsql, myConn)}
                    Case 2
                        myAdapter = New MySqlDataAdapter With {.SelectCommand = New MySqlCommand(strsql, myConn)}
                End Select
                Dim mydataset1 As DataSet = New DataSet
                mydataset1.Clear()
                myAdapter.Fill(mydataset1, "View_aradddetailSN")
                ' These hold the Stcode and Docno of the previous SN row and are updated at the
                ' end of each iteration. They decide whether a row carries the quantity and money
                ' values or zeros.
                Dim mRstcode As String = ""
                Dim mRsDocno As String = ""
                ' Copies each serial-number row into the View_aradd table. Quantity and money
                ' columns are copied only on the first row of each Stcode and Docno pair and set
                ' to zero on the others, so a line listed once per serial number still counts once
                ' in report totals. Example with rows (S1,D1,sn1), (S1,D1,sn2), (S1,D2,sn3),
                ' (S2,D2,sn4): sn1 gets full values, sn2 gets zeros, sn3 gets full values because
                ' Docno changed, and sn4 gets full values because Stcode changed.
                For ix1 As Integer = 0 To (mydataset1.Tables("View_aradddetailSN").Rows.Count - 1)
                    myRow = mydataset.Tables("View_aradd").NewRow
                    myRow("Days") = mydataset1.Tables("View_aradddetailSN").Rows(ix1)("Days")
                    myRow("Docno") = mydataset1.Tables("View_aradddetailSN").Rows(ix1)("Docno")
                    myRow("Times") = mydataset1.Tables("View_aradddetailSN").Rows(ix1)("Times")
                    myRow("Saledoc") = mydataset1.Tables("View_aradddetailSN").Rows(ix1)("Saledoc")
                    myRow("Stcode") = mydataset1.Tables("View_aradddetailSN").Rows(ix1)("Stcode")
                    myRow("Stdes") = mydataset1.Tables("View_aradddetailSN").Rows(ix1)("Stdes")
                    myRow("Usecount") = mydataset1.Tables("View_aradddetailSN").Rows(ix1)("Usecount")
                    myRow("Locationcode") = mydataset1.Tables("View_aradddetailSN").Rows(ix1)("SNLocation")
                    ' The Stcode test and the Docno test copy the same columns. Either change
                    ' starts a new item-and-document run.
                    If mRstcode <> mydataset1.Tables("View_aradddetailSN").Rows(ix1)("Stcode") Then
                        myRow("OldQuan") = mydataset1.Tables("View_aradddetailSN").Rows(ix1)("OldQuan")
                        myRow("OldSumprice") = mydataset1.Tables("View_aradddetailSN").Rows(ix1)("OldSumprice")
                        myRow("Quan") = mydataset1.Tables("View_aradddetailSN").Rows(ix1)("Quan")
                        myRow("Price") = mydataset1.Tables("View_aradddetailSN").Rows(ix1)("Price")
                        myRow("Sumprice") = mydataset1.Tables("View_aradddetailSN").Rows(ix1)("Sumprice")
                        myRow("Reduceitemmoney") = mydataset1.Tables("View_aradddetailSN").Rows(ix1)("Reduceitemmoney")
                        myRow("Amount") = mydataset1.Tables("View_aradddetailSN").Rows(ix1)("Amount")
                    ElseIf mRsDocno <> mydataset1.Tables("View_aradddetailSN").Rows(ix1)("Docno") Then
                        myRow("OldQuan") = mydataset1.Tables("View_aradddetailSN").Rows(ix1)("OldQuan")
                        myRow("OldSumprice") = mydataset1.Tables("View_aradddetailSN").Rows(ix1)("OldSumprice")
                        myRow("Quan") = mydataset1.Tables("View_aradddetailSN").Rows(ix1)("Quan")
                        myRow("Price") = mydataset1.Tables("View_aradddetailSN").Rows(ix1)("Price")
                        myRow("Sumprice") = mydataset1.Tables("View_aradddetailSN").Rows(ix1)("Sumprice")
                        myRow("Reduceitemmoney") = mydataset1.Tables("View_aradddetailSN").Rows(ix1)("Reduceitemmoney")
                        myRow("Amount") = mydataset1.Tables("View_aradddetailSN").Rows(ix1)("Amount")
                    Else
                        ' A further serial number of the same item on the same document gets
                        ' zeros, so sums in the report do not count the line again.
                        myRow("OldQuan") = 0.0
                        myRow("OldSumprice") = 0.0
                        myRow("Quan") = 0.0
                        myRow("Price") = 0.0
                        myRow("Sumprice") = 0.0
                        myRow("Reduceitemmoney") = 0.0
                        myRow("Amount") = 0.0
                    End If
                    ' The serial number is set on every row, including those with zeroed amounts,
                    ' so each serial number still appears.
                    myRow("SN") = mydataset1.Tables("View_aradddetailSN").Rows(ix1)("SN")
                    mydataset.Tables("View_aradd").Rows.Add(myRow)
                    mRsDocno = mydataset1.Tables("View_aradddetailSN").Rows(ix1)("Docno")
                    mRstcode = mydataset1.Tables("View_aradddetailSN").Rows(ix1)("Stcode")
                Next ix1
                ' The empty check follows the copy, because View_aradd starts without rows and
                ' gets them only from the SN query.
                If mChkprintdata = "P" Then
                    If mydataset.Tables("View_aradd").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                '---------------------------------------
                ProgressBar.Maximum = mydataset.Tables("View_aradd").Rows.Count
                ProgressBar.Minimum = 0
                For ix As Integer = 0 To mydataset.Tables("View_aradd").Rows.Count - 1
                    strsql = "Select * From Locationcode Where Locationcode='" & SqlValue(Convert.ToString(mydataset.Tables("View_aradd").Rows(ix)("Locationcode"))) & "'  "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = strsql
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    '----------------------------------------------
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        mydataset.Tables("View_aradd").Rows(ix)("Locationdes") = mySqldr.Item("Locationdes")
                    Else
                        mydataset.Tables("View_aradd").Rows(ix)("Locationdes") = ""
                    End If
                    ' The reader is closed before the next lookup for the same reason as in the
                    ' user loop.
                    mySqldr.Close()
                    ProgressBar.Value = ix
                Next ix
                ProgressBar.Value = ProgressBar.Maximum()
                '----------------------------------------------
                RpName9 = myReportPath & "\" & "Rep_araddbysn.mrt"
                report.ScriptLanguage = StiReportLanguageType.VB
                report.Load(RpName9)
                report.Compile()
                ' This template also receives Companytel, which only the SN report sets.
                report("Showcondition1") = LbBeginday.Text & " : " & TxtBeginday.DateTime.Date & "  " & LbEndday.Text & ": " & TxtEndday.DateTime.Date & "  "
                report("Showcondition2") = LbLocationmain.Text & " : " & ComboLocationmain.Text
                report("Companyname") = myCompanyName
                report("Companytel") = myCompanyTel
                report("Printname") = myUserName
                report.RegData(mydataset)
                If mChkprintdata = "P" Then
                    report.Show()
                Else
                    report.Design()
                End If
            End If
#End Region

            ' Closes once the chosen report has been shown or opened in the designer. The Finally
            ' block closes again, which is allowed on an already closed connection.
            myConn.Close()
        Catch ex As Exception
            ' Any failure in opening, querying, loading or compiling ends here, with mErrorMsg
            ' placed before the exception text.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Runs on every path, including the Exit Sub on empty results and any exception, so
            ' the wait cursor is always reset.
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub
#End Region

End Class
