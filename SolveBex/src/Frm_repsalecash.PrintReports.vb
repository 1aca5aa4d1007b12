' Builds and shows cash-sales reports for one branch and one day, drawn from the View_cash view.
' PrintData first checks the user's print or design right. It then opens the shared connection
' myConn for the provider chosen by myDatabasetype. For each checked option button it builds a
' SELECT string from the form's filters, fills a DataSet table named View_cash through myAdapter,
' and hands that table to a Stimulsoft template loaded from myReportPath. SqlValue escapes the
' free-text filter values before they are spliced into those strings. Options 1 to 4 and 9 return
' totals per Paytype, options 5 to 8 return detail rows ordered by Refdoc, and option 9 reads
' Frm_ardeposit rows while the others read Frm_sale rows.
Partial Public Class Frm_repsalecash
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prepares a text value to sit inside a single-quoted SQL literal by doubling each single
    ''' quote, so ab'c becomes ab''c; the caller still adds the surrounding quotes itself.
    ''' </summary>
    Private Function SqlValue(ByVal value As String) As String
        ' When myDatabasetype is 2, which is the MySQL connection in PrintData, each backslash is
        ' doubled as well, because MySQL reads a backslash inside a string literal as an escape
        ' character.
        If myDatabasetype = 2 Then value = Replace(value, "\", "\\")
        Return Replace(value, "'", "''")
    End Function

    ''' <summary>
    ''' Runs the report picked by the option buttons. An mChkprintdata of "P" previews it with Show,
    ''' and any other value opens the template in the Stimulsoft designer with Design. The
    ''' connection, the adapter and the single report object are shared by all branches, and each
    ''' branch that runs reloads that report object with its own template before registering fresh
    ''' data.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        Dim mm_adapter As DataSet
        Dim report As Stimulsoft.Report.StiReport
        Dim mSqlstr As String = ""
        Dim myDataRow As DataRow
        Dim mPathName, mPathName1, mPathName2, mPathName3, mPathName4, mPathName5, mPathName6, mPathName7, mPathName8 As String

        ' The right checked depends on the mode: preview needs mCanprint and every other mode
        ' needs mCandesign. A value of "N" leaves before any connection or report object is
        ' created, and any other value lets the call go on.
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then Exit Sub
        Else
            If mCandesign = "N" Then Exit Sub
        End If

        ' Picks the provider from myDatabasetype: 0 is OleDb, 1 is the SQL Server client and 2 is
        ' MySQL. With any other value myConn is not replaced and keeps whatever object it held
        ' before.
        Select Case myDatabasetype
            Case 0 : myConn = New System.Data.OleDb.OleDbConnection
            Case 1 : myConn = New System.Data.SqlClient.SqlConnection
            Case 2 : myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        ' One report object serves the whole call and is reused by whichever option block runs.
        report = New Stimulsoft.Report.StiReport()

        Try
            ' The wait cursor is set back to Default in the Finally block as well as before each
            ' no-data message, so it does not stay on after the method ends.
            Cursor.Current = Cursors.WaitCursor
            With myConn
                ' Closing first lets a connection left open by earlier code take myStrConn, since
                ' ADO.NET connections refuse a new ConnectionString while they are open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Daily summary: the GROUP BY yields one row per Paytype, with Cashmoney summed into
            ' Cashmoneys. For example, rows (A,100), (A,50) and (B,200) give (A,150) and (B,200).
            If RadioButton1.Checked = True Then '-- สรุปยอดขายแต่ละวัน
                mSqlstr = "Select Paytype,Sum(Cashmoney) As Cashmoneys From View_cash "
                ' The value from SeekDate is inserted with no quotes added here, so it must
                ' already be a complete date literal for the connected database.
                mSqlstr = mSqlstr & " Where Transday=" & SeekDate(TxtBeginday.DateTime) & " "
                ' ComboDoctype index 0 adds no filter, index 1 drops rows whose Srcdes starts with
                ' POS, and index 2 keeps only those rows. LIKE 'POS%' is a prefix match, so any
                ' Srcdes beginning with POS counts.
                If ComboDoctype.SelectedIndex = 1 Then
                    mSqlstr = mSqlstr & " And Srcdes Not Like 'POS%' "
                ElseIf ComboDoctype.SelectedIndex = 2 Then
                    mSqlstr = mSqlstr & " And Srcdes Like 'POS%' "
                End If
                mSqlstr = mSqlstr & " And Srcdoc ='Frm_sale' "
                ' Every query is limited to myBranchNo, the same branch whose number and name are
                ' passed to the template as BranchNo and Branchname.
                mSqlstr = mSqlstr & " And BranchNo='" & myBranchNo & "' "
                mSqlstr = mSqlstr & " Group By Paytype "

                ' The command type must match myConn's provider, so both are chosen from the same
                ' myDatabasetype switch; a command from one provider cannot run on another
                ' provider's connection.
                Select Case myDatabasetype
                    Case 0 : myAdapter = New System.Data.OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New System.Data.OleDb.OleDbCommand(mSqlstr, myConn)
                    Case 1
                        myAdapter = New System.Data.SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New System.Data.SqlClient.SqlCommand(mSqlstr, myConn)
                    Case 2 : myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSqlstr, myConn)
                End Select

                mm_adapter = New DataSet
                ' The rows land in a table named View_cash inside a new DataSet, and RegData later
                ' exposes that table to the template under this name. Because myConn is already
                ' open, Fill leaves it open.
                myAdapter.Fill(mm_adapter, "View_cash")

                ' The empty-result check runs only when previewing. In design mode an empty
                ' DataSet is still registered, so the template can be opened and edited even when
                ' no rows match.
                If mChkprintdata = "P" Then
                    If mm_adapter.Tables("View_cash").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        ' Exit Sub inside the Try still runs the Finally block, which closes
                        ' myConn a second time; closing an already closed connection is allowed.
                        Exit Sub
                    End If
                End If

                ' The template is loaded and compiled, and only then given its values:
                ' Showcondition plus the company, user and branch texts go through the report's
                ' indexer. RegData then attaches the rows, and Show or Design comes last.
                mPathName = myReportPath & "\Rep_salecashbyday.mrt"
                report.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                report.Load(mPathName)
                report.Compile()
                ' Showcondition is the filter summary shown on the report, built from each label's
                ' caption and the matching control's current text. The .Date call removes the time
                ' part, and VB's conversion of a midnight date to text prints only the date.
                report("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & "  " & LbDoctype.Text & ": " & ComboDoctype.Text
                report("Companyname") = myCompanyName
                report("Companytel") = myCompanyTel
                report("Printname") = myUserName
                report("BranchNo") = myBranchNo
                report("Branchname") = myBranchName
                report.RegData(mm_adapter)
                ' Show opens a preview window, while Design opens the same compiled template, with
                ' its data registered, in the designer.
                If mChkprintdata = "P" Then
                    report.Show()
                Else
                    report.Design()
                End If
            End If

            ' Summary for one sales round. Unlike options 3 and 4, this block adds the Roundcode
            ' filter whatever ComboRoundcode's index is, using the code returned by GetRoundcode.
            If RadioButton2.Checked = True Then '-- สรุปยอดขายแต่ละรอบการขาย
                mSqlstr = "Select Paytype,Sum(Cashmoney) As Cashmoneys From View_cash "
                mSqlstr = mSqlstr & " Where Transday=" & SeekDate(TxtBeginday.DateTime) & " "
                If ComboDoctype.SelectedIndex = 1 Then
                    mSqlstr = mSqlstr & " And Srcdes Not Like 'POS%' "
                ElseIf ComboDoctype.SelectedIndex = 2 Then
                    mSqlstr = mSqlstr & " And Srcdes Like 'POS%' "
                End If
                mSqlstr = mSqlstr & " And Roundcode='" & GetRoundcode() & "' "
                mSqlstr = mSqlstr & " And Srcdoc ='Frm_sale' "
                mSqlstr = mSqlstr & " And BranchNo='" & myBranchNo & "' "
                mSqlstr = mSqlstr & " Group By Paytype "

                Select Case myDatabasetype
                    Case 0 : myAdapter = New System.Data.OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New System.Data.OleDb.OleDbCommand(mSqlstr, myConn)
                    Case 1
                        myAdapter = New System.Data.SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New System.Data.SqlClient.SqlCommand(mSqlstr, myConn)
                    Case 2 : myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSqlstr, myConn)
                End Select

                mm_adapter = New DataSet
                myAdapter.Fill(mm_adapter, "View_cash")

                If mChkprintdata = "P" Then
                    If mm_adapter.Tables("View_cash").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                mPathName1 = myReportPath & "\Rep_salecashbyroundcode.mrt"
                report.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                report.Load(mPathName1)
                report.Compile()
                ' Adds the round label and ComboRoundcode's text to the shown conditions, so the
                ' printout states which round was summed.
                report("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & "  " & LbDoctype.Text & ": " & ComboDoctype.Text & "  " & LbRoundcode.Text & ": " & ComboRoundcode.Text
                report("Companyname") = myCompanyName
                report("Companytel") = myCompanyTel
                report("Printname") = myUserName
                report("BranchNo") = myBranchNo
                report("Branchname") = myBranchName
                report.RegData(mm_adapter)

                If mChkprintdata = "P" Then
                    report.Show()
                Else
                    report.Design()
                End If
            End If

            ' Per-seller summary within a round, grouped by Paytype like the other summaries.
            ' Personcode must equal TxtMultibegin's text exactly.
            If RadioButton3.Checked = True Then '-- สรุปยอดขายแต่ละคนขาย ภายในรอบการขาย
                mSqlstr = "Select Paytype,Sum(Cashmoney) As Cashmoneys From View_cash "
                mSqlstr = mSqlstr & " Where Transday=" & SeekDate(TxtBeginday.DateTime) & " "
                If ComboDoctype.SelectedIndex = 1 Then
                    mSqlstr = mSqlstr & " And Srcdes Not Like 'POS%' "
                ElseIf ComboDoctype.SelectedIndex = 2 Then
                    mSqlstr = mSqlstr & " And Srcdes Like 'POS%' "
                End If
                ' Index 0 of ComboRoundcode is treated as no round chosen, so the Roundcode
                ' condition is left out and every round of the day is summed.
                If Not ComboRoundcode.SelectedIndex = 0 Then
                    mSqlstr = mSqlstr & " And Roundcode='" & GetRoundcode() & "' "
                End If
                ' The typed code passes through SqlValue, so a quote in it stays inside the
                ' literal.
                mSqlstr = mSqlstr & " And Personcode='" & SqlValue(TxtMultibegin.Text) & "' "
                mSqlstr = mSqlstr & " And Srcdoc ='Frm_sale' "
                mSqlstr = mSqlstr & " And BranchNo='" & myBranchNo & "' "
                mSqlstr = mSqlstr & " Group By Paytype "

                Select Case myDatabasetype
                    Case 0 : myAdapter = New System.Data.OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New System.Data.OleDb.OleDbCommand(mSqlstr, myConn)
                    Case 1
                        myAdapter = New System.Data.SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New System.Data.SqlClient.SqlCommand(mSqlstr, myConn)
                    Case 2 : myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSqlstr, myConn)
                End Select

                mm_adapter = New DataSet
                myAdapter.Fill(mm_adapter, "View_cash")

                If mChkprintdata = "P" Then
                    If mm_adapter.Tables("View_cash").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                mPathName2 = myReportPath & "\Rep_salecashbypersoncode.mrt"
                report.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                report.Load(mPathName2)
                report.Compile()
                ' The shown conditions list the seller code exactly as typed, not the escaped form
                ' sent to the database.
                report("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & "  " & LbDoctype.Text & ": " & ComboDoctype.Text & "  " & LbRoundcode.Text & ": " & ComboRoundcode.Text & "  " & LbMultibegin.Text & ": " & TxtMultibegin.Text
                report("Companyname") = myCompanyName
                report("Companytel") = myCompanyTel
                report("Printname") = myUserName
                report("BranchNo") = myBranchNo
                report("Branchname") = myBranchName
                report.RegData(mm_adapter)

                If mChkprintdata = "P" Then
                    report.Show()
                Else
                    report.Design()
                End If
            End If

            ' Per-machine summary, built like the per-seller block, but the exact-match filter is
            ' on Machineno, taken from ComboMachineno's text.
            If RadioButton4.Checked = True Then '-- สรุปยอดขายแต่ละเครื่อง ภายในรอบการขาย
                mSqlstr = "Select Paytype,Sum(Cashmoney) As Cashmoneys From View_cash "
                mSqlstr = mSqlstr & " Where Transday=" & SeekDate(TxtBeginday.DateTime) & " "
                If ComboDoctype.SelectedIndex = 1 Then
                    mSqlstr = mSqlstr & " And Srcdes Not Like 'POS%' "
                ElseIf ComboDoctype.SelectedIndex = 2 Then
                    mSqlstr = mSqlstr & " And Srcdes Like 'POS%' "
                End If
                If Not ComboRoundcode.SelectedIndex = 0 Then
                    mSqlstr = mSqlstr & " And Roundcode='" & GetRoundcode() & "' "
                End If
                ' ComboMachineno's text, not its index, supplies the value, after escaping through
                ' SqlValue.
                mSqlstr = mSqlstr & " And Machineno='" & SqlValue(ComboMachineno.Text) & "' "
                mSqlstr = mSqlstr & " And Srcdoc ='Frm_sale' "
                mSqlstr = mSqlstr & " And BranchNo='" & myBranchNo & "' "
                mSqlstr = mSqlstr & " Group By Paytype "

                Select Case myDatabasetype
                    Case 0 : myAdapter = New System.Data.OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New System.Data.OleDb.OleDbCommand(mSqlstr, myConn)
                    Case 1
                        myAdapter = New System.Data.SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New System.Data.SqlClient.SqlCommand(mSqlstr, myConn)
                    Case 2 : myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSqlstr, myConn)
                End Select

                mm_adapter = New DataSet
                myAdapter.Fill(mm_adapter, "View_cash")

                If mChkprintdata = "P" Then
                    If mm_adapter.Tables("View_cash").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                mPathName3 = myReportPath & "\Rep_salecashbymachineno.mrt"
                report.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                report.Load(mPathName3)
                report.Compile()
                report("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & "  " & LbDoctype.Text & ": " & ComboDoctype.Text & "  " & LbRoundcode.Text & ": " & ComboRoundcode.Text & "  " & LbMachineno.Text & ": " & ComboMachineno.Text
                report("Companyname") = myCompanyName
                report("Companytel") = myCompanyTel
                report("Printname") = myUserName
                report("BranchNo") = myBranchNo
                report("Branchname") = myBranchName
                report.RegData(mm_adapter)

                If mChkprintdata = "P" Then
                    report.Show()
                Else
                    report.Design()
                End If
            End If

            ' Detail for the day: Select * returns every View_cash column row by row, sorted by
            ' Refdoc, instead of totals, and a separate detail template reads it.
            If RadioButton5.Checked = True Then '-- สรุปยอดขายรวม
                mSqlstr = "Select * From View_cash "
                mSqlstr = mSqlstr & " Where Transday=" & SeekDate(TxtBeginday.DateTime) & " "
                If ComboDoctype.SelectedIndex = 1 Then
                    mSqlstr = mSqlstr & " And Srcdes Not Like 'POS%' "
                ElseIf ComboDoctype.SelectedIndex = 2 Then
                    mSqlstr = mSqlstr & " And Srcdes Like 'POS%' "
                End If
                mSqlstr = mSqlstr & " And Srcdoc ='Frm_sale' "
                ' ALL, after trimming, turns the pay-type filter off. Any other entry filters on
                ' its first character only, so a ComboPaytype text of XY matches Paytype X.
                If Trim(ComboPaytype.Text) <> "ALL" Then
                    mSqlstr = mSqlstr & " And Paytype= '" & SqlValue(Mid(ComboPaytype.Text, 1, 1)) & "' "
                End If
                mSqlstr = mSqlstr & " And BranchNo='" & myBranchNo & "' "
                mSqlstr = mSqlstr & " Order By Refdoc "
                Select Case myDatabasetype
                    Case 0 : myAdapter = New System.Data.OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New System.Data.OleDb.OleDbCommand(mSqlstr, myConn)
                    Case 1
                        myAdapter = New System.Data.SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New System.Data.SqlClient.SqlCommand(mSqlstr, myConn)
                    Case 2 : myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSqlstr, myConn)
                End Select
                mm_adapter = New DataSet
                myAdapter.Fill(mm_adapter, "View_cash")
                If mChkprintdata = "P" Then
                    If mm_adapter.Tables("View_cash").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                ' The detail templates differ from the summary ones, because these rows carry all
                ' columns rather than only Paytype and Cashmoneys.
                mPathName4 = myReportPath & "\Rep_salecashdetailbyday.mrt"
                report.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                report.Load(mPathName4)
                report.Compile()
                report("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & "  " & LbDoctype.Text & ": " & ComboDoctype.Text
                report("Companyname") = myCompanyName
                report("Companytel") = myCompanyTel
                report("Printname") = myUserName
                report("BranchNo") = myBranchNo
                report("Branchname") = myBranchName
                report.RegData(mm_adapter)
                If mChkprintdata = "P" Then
                    report.Show()
                Else
                    report.Design()
                End If
            End If

            ' Detail for one round. As in the round summary, the GetRoundcode filter is always
            ' applied, and the optional pay-type filter is added on top.
            If RadioButton6.Checked = True Then '-- สรุปยอดขายรวม
                mSqlstr = "Select * From View_cash "
                mSqlstr = mSqlstr & " Where Transday=" & SeekDate(TxtBeginday.DateTime) & " "
                If ComboDoctype.SelectedIndex = 1 Then
                    mSqlstr = mSqlstr & " And Srcdes Not Like 'POS%' "
                ElseIf ComboDoctype.SelectedIndex = 2 Then
                    mSqlstr = mSqlstr & " And Srcdes Like 'POS%' "
                End If
                mSqlstr = mSqlstr & " And Roundcode='" & GetRoundcode() & "' "
                mSqlstr = mSqlstr & " And Srcdoc ='Frm_sale' "
                If Trim(ComboPaytype.Text) <> "ALL" Then
                    mSqlstr = mSqlstr & " And Paytype= '" & SqlValue(Mid(ComboPaytype.Text, 1, 1)) & "' "
                End If
                mSqlstr = mSqlstr & " And BranchNo='" & myBranchNo & "' "
                mSqlstr = mSqlstr & " Order By Refdoc "
                Select Case myDatabasetype
                    Case 0 : myAdapter = New System.Data.OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New System.Data.OleDb.OleDbCommand(mSqlstr, myConn)
                    Case 1
                        myAdapter = New System.Data.SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New System.Data.SqlClient.SqlCommand(mSqlstr, myConn)
                    Case 2 : myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSqlstr, myConn)
                End Select
                mm_adapter = New DataSet
                myAdapter.Fill(mm_adapter, "View_cash")
                If mChkprintdata = "P" Then
                    If mm_adapter.Tables("View_cash").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                mPathName5 = myReportPath & "\Rep_salecashdetailbyroundcode.mrt"
                report.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                report.Load(mPathName5)
                report.Compile()
                report("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & "  " & LbDoctype.Text & ": " & ComboDoctype.Text & "  " & LbRoundcode.Text & ": " & ComboRoundcode.Text
                report("Companyname") = myCompanyName
                report("Companytel") = myCompanyTel
                report("Printname") = myUserName
                report("BranchNo") = myBranchNo
                report("Branchname") = myBranchName
                report.RegData(mm_adapter)
                If mChkprintdata = "P" Then
                    report.Show()
                Else
                    report.Design()
                End If
            End If

            ' Detail for one seller. The round filter depends on ComboRoundcode's index as in the
            ' seller summary, and the pay-type filter is optional.
            If RadioButton7.Checked = True Then '-- สรุปยอดขายรวม
                mSqlstr = "Select * From View_cash "
                mSqlstr = mSqlstr & " Where Transday=" & SeekDate(TxtBeginday.DateTime) & " "
                If ComboDoctype.SelectedIndex = 1 Then
                    mSqlstr = mSqlstr & " And Srcdes Not Like 'POS%' "
                ElseIf ComboDoctype.SelectedIndex = 2 Then
                    mSqlstr = mSqlstr & " And Srcdes Like 'POS%' "
                End If
                If Not ComboRoundcode.SelectedIndex = 0 Then
                    mSqlstr = mSqlstr & " And Roundcode='" & GetRoundcode() & "' "
                End If
                mSqlstr = mSqlstr & " And Personcode='" & SqlValue(TxtMultibegin.Text) & "' "
                mSqlstr = mSqlstr & " And Srcdoc ='Frm_sale' "
                If Trim(ComboPaytype.Text) <> "ALL" Then
                    mSqlstr = mSqlstr & " And Paytype= '" & SqlValue(Mid(ComboPaytype.Text, 1, 1)) & "' "
                End If
                mSqlstr = mSqlstr & " And BranchNo='" & myBranchNo & "' "
                mSqlstr = mSqlstr & " Order By Refdoc "
                Select Case myDatabasetype
                    Case 0 : myAdapter = New System.Data.OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New System.Data.OleDb.OleDbCommand(mSqlstr, myConn)
                    Case 1
                        myAdapter = New System.Data.SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New System.Data.SqlClient.SqlCommand(mSqlstr, myConn)
                    Case 2 : myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSqlstr, myConn)
                End Select
                mm_adapter = New DataSet
                myAdapter.Fill(mm_adapter, "View_cash")
                If mChkprintdata = "P" Then
                    If mm_adapter.Tables("View_cash").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                mPathName6 = myReportPath & "\Rep_salecashdetailbypersoncode.mrt"
                report.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                report.Load(mPathName6)
                report.Compile()
                report("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & "  " & LbDoctype.Text & ": " & ComboDoctype.Text & "  " & LbRoundcode.Text & ": " & ComboRoundcode.Text & "  " & LbMultibegin.Text & ": " & TxtMultibegin.Text
                report("Companyname") = myCompanyName
                report("Companytel") = myCompanyTel
                report("Printname") = myUserName
                report("BranchNo") = myBranchNo
                report("Branchname") = myBranchName
                report.RegData(mm_adapter)
                If mChkprintdata = "P" Then
                    report.Show()
                Else
                    report.Design()
                End If
            End If

            ' Detail for one machine, with the same optional round and pay-type filters as the
            ' seller detail, and an exact match on ComboMachineno's text.
            If RadioButton8.Checked = True Then '-- สรุปยอดขายรวม
                mSqlstr = "Select * From View_cash "
                mSqlstr = mSqlstr & " Where Transday=" & SeekDate(TxtBeginday.DateTime) & " "
                If ComboDoctype.SelectedIndex = 1 Then
                    mSqlstr = mSqlstr & " And Srcdes Not Like 'POS%' "
                ElseIf ComboDoctype.SelectedIndex = 2 Then
                    mSqlstr = mSqlstr & " And Srcdes Like 'POS%' "
                End If
                If Not ComboRoundcode.SelectedIndex = 0 Then
                    mSqlstr = mSqlstr & " And Roundcode='" & GetRoundcode() & "' "
                End If
                mSqlstr = mSqlstr & " And Machineno='" & SqlValue(ComboMachineno.Text) & "' "
                mSqlstr = mSqlstr & " And Srcdoc ='Frm_sale' "
                If Trim(ComboPaytype.Text) <> "ALL" Then
                    mSqlstr = mSqlstr & " And Paytype= '" & SqlValue(Mid(ComboPaytype.Text, 1, 1)) & "' "
                End If
                mSqlstr = mSqlstr & " And BranchNo='" & myBranchNo & "' "
                mSqlstr = mSqlstr & " Order By Refdoc "
                Select Case myDatabasetype
                    Case 0 : myAdapter = New System.Data.OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New System.Data.OleDb.OleDbCommand(mSqlstr, myConn)
                    Case 1
                        myAdapter = New System.Data.SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New System.Data.SqlClient.SqlCommand(mSqlstr, myConn)
                    Case 2 : myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSqlstr, myConn)
                End Select
                mm_adapter = New DataSet
                myAdapter.Fill(mm_adapter, "View_cash")
                If mChkprintdata = "P" Then
                    If mm_adapter.Tables("View_cash").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                mPathName7 = myReportPath & "\Rep_salecashdetailbymachineno.mrt"
                report.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                report.Load(mPathName7)
                report.Compile()
                report("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & "  " & LbDoctype.Text & ": " & ComboDoctype.Text & "  " & LbRoundcode.Text & ": " & ComboRoundcode.Text & "  " & LbMachineno.Text & ": " & ComboMachineno.Text
                report("Companyname") = myCompanyName
                report("Companytel") = myCompanyTel
                report("Printname") = myUserName
                report("BranchNo") = myBranchNo
                report("Branchname") = myBranchName
                report.RegData(mm_adapter)
                If mChkprintdata = "P" Then
                    report.Show()
                Else
                    report.Design()
                End If
            End If

            ' Daily totals per Paytype for Frm_ardeposit rows rather than Frm_sale. The doc-type,
            ' round, seller, machine and pay-type controls are not applied here.
            If RadioButton9.Checked = True Then '-- สรุปยอดขายแต่ละวัน
                mSqlstr = "Select Paytype,Sum(Cashmoney) As Cashmoneys From View_cash "
                mSqlstr = mSqlstr & " Where Transday=" & SeekDate(TxtBeginday.DateTime) & " "
                mSqlstr = mSqlstr & " And Srcdoc ='Frm_ardeposit' "
                mSqlstr = mSqlstr & " And BranchNo='" & myBranchNo & "' "
                mSqlstr = mSqlstr & " Group By Paytype "

                Select Case myDatabasetype
                    Case 0 : myAdapter = New System.Data.OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New System.Data.OleDb.OleDbCommand(mSqlstr, myConn)
                    Case 1
                        myAdapter = New System.Data.SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New System.Data.SqlClient.SqlCommand(mSqlstr, myConn)
                    Case 2 : myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSqlstr, myConn)
                End Select

                mm_adapter = New DataSet
                myAdapter.Fill(mm_adapter, "View_cash")

                If mChkprintdata = "P" Then
                    If mm_adapter.Tables("View_cash").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                mPathName8 = myReportPath & "\Rep_saleardepositbyday.mrt"
                report.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                report.Load(mPathName8)
                report.Compile()
                ' Only the day goes into the shown conditions, matching the filters this query
                ' actually uses.
                report("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date
                report("Companyname") = myCompanyName
                report("Companytel") = myCompanyTel
                report("Printname") = myUserName
                report("BranchNo") = myBranchNo
                report("Branchname") = myBranchName
                report.RegData(mm_adapter)
                If mChkprintdata = "P" Then
                    report.Show()
                Else
                    report.Design()
                End If
            End If
            ' Reached when no block left early. If no option button is checked, no query runs and
            ' the method only opens and closes the connection.
            myConn.Close()

        Catch ex As Exception
            ' Any failure, such as a connection, query, template load or compile error, is shown
            ' as mErrorMsg followed by the exception text and is not passed on to the caller.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            ' Runs on every exit path, including the early no-data Exit Sub and the Catch, so the
            ' connection is closed and the cursor reset however the method ends.
            myConn.Close()
        End Try

    End Sub
End Class
