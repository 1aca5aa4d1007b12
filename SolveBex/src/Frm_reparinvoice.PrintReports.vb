' PrintData turns the form's filter controls into one SELECT over Arinvoicehead or View_arinvoice.
' It fills a DataSet through the ADO.NET provider picked by myDatabasetype and hands it to a
' Stimulsoft template, which is either previewed or opened in the designer. The checked radio
' button chooses the source table, the date column (Docday or Docdateline), whether an Arcode
' filter applies, and which .mrt file under myReportPath is loaded. myConn and myAdapter are not
' declared here, so this method reassigns and closes objects that outlive the call. QuoteSqlText
' escapes typed code text before it is pasted into the SQL.
Imports System.Windows.Forms.DialogResult
Imports MySql.Data.MySqlClient


Partial Public Class Frm_reparinvoice
    Inherits System.Windows.Forms.Form

    '============== พิมพ์รายงาน
    Private Sub PrintData(ByVal mChkprintdata As String)
        ' "P" means preview and is gated by mCanprint; every other value means design and is gated
        ' by mCandesign. A flag of "N" returns silently before any connection is touched or any
        ' cursor changes.
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then
                Exit Sub
            End If
        Else
            If mCandesign = "N" Then
                Exit Sub
            End If
        End If

        ' Provider numbering: 0 is OleDb, 1 is SqlClient, 2 is MySQL. The same number later
        ' selects the matching adapter and command types, and QuoteSqlText also reads it. Any
        ' other value leaves myConn as it was before the call.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select

        ' One report object serves every branch below; each branch calls Load, which replaces the
        ' template before that branch's variables and data are set.
        Dim myReport As New Stimulsoft.Report.StiReport()
        Dim myStrSQL As String = ""
        Dim myData As String = ""
        Dim mSupcode As String = ""
        Dim mFilename As String
        Dim mFilename1 As String
        Dim mFilename2 As String
        Dim mFilename3 As String
        Dim mFilename4 As String
        Dim mFilename5 As String
        Dim dt As Data.DataSet
        Try
            ' The wait cursor is reset in the Finally block and also before each no-data message,
            ' so every exit path restores the default cursor before the user sees a dialog.
            Cursor.Current = Cursors.WaitCursor

            With myConn
                ' ADO.NET does not allow ConnectionString to change on an open connection, so a
                ' connection still open from an earlier use is closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' The six radio-button checks are separate If blocks, not ElseIf. Each one that is
            ' checked runs its own query and report in turn on the same open connection, sharing
            ' myReport and dt.
            If RadioButton1.Checked = True Then
                'รายงานใบสั่งตัดสต๊อกสินค้า
                myStrSQL = "Select * From Arinvoicehead "
                ' Dates pass through SeekDate and are concatenated with no surrounding quotes, so
                ' whatever SeekDate returns must already be a complete date literal for the
                ' current database. Between includes both end dates.
                myStrSQL = myStrSQL & " Where Docday Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                ' Every query is limited to the current myBranchNo, so only the active branch's
                ' documents are reported.
                myStrSQL = myStrSQL & " And BranchNo='" & myBranchNo & "' "
                myStrSQL = myStrSQL & " Order By Docday,Docno "
                ' Casts myConn back to the provider type chosen at the top; both Select Case
                ' blocks must use the same numbering, or the CType fails and the Catch shows
                ' mErrorMsg.
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(myStrSQL, CType(myConn, OleDb.OleDbConnection))
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myStrSQL, CType(myConn, SqlClient.SqlConnection))
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(myStrSQL, CType(myConn, MySqlConnection))
                End Select
                dt = New Data.DataSet
                ' The table name given to Fill is the one the empty check reads below. If they
                ' differ, Tables returns Nothing and the Rows lookup throws into the Catch.
                myAdapter.Fill(dt, "Arinvoicehead")
                'ตรวจสอบไม่พบข้อมูล
                If mChkprintdata = "P" Then
                    ' Only preview stops on an empty result; in design mode the designer still
                    ' opens when no rows match, so a template can be edited without data. The
                    ' Close here is repeated by Finally, which still runs after Exit Sub.
                    If dt.Tables("Arinvoicehead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                'Report
                mFilename = myReportPath & "\Rep_arinvoicebyday.mrt"
                myReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB 'dotNET VB
                myReport.Load(mFilename)
                ' Variables are assigned after Compile, on the compiled report that Show or Design
                ' then uses, and RegData registers the DataSet last.
                myReport.Compile()
                ' The heading pairs each date label with the picker's short date in the current
                ' culture, giving the form "<begin label>: <short date>  <end label>: <short
                ' date>".
                myReport.Item("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.ToShortDateString & "  " & LbEndday.Text & ": " & TxtEndday.DateTime.ToShortDateString
                myReport.Item("Companyname") = myCompanyName
                myReport.Item("Printname") = myUserName
                myReport.RegData(dt)
                ' Show previews the filled report; Design opens the template in the Stimulsoft
                ' designer with the same DataSet registered, so fields can be placed against the
                ' real column names.
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If
            End If

            If RadioButton2.Checked = True Then
                'รายงานใบสั่งตัดสต๊อกสินค้าเช็ครหัสสินค้า
                myStrSQL = "Select * From Arinvoicehead "
                myStrSQL = myStrSQL & " Where Docday Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                ' The Arcode filter comes from the two code boxes. Both filled gives a Between
                ' range; only one filled matches that code exactly; both empty adds no code
                ' condition. For example, begin "A100" with an empty end appends And Arcode
                ' ='A100'.
                If TxtMultibegin.Text <> "" And TxtMultiend.Text <> "" Then
                    myStrSQL = myStrSQL & " And Arcode Between '" & QuoteSqlText(TxtMultibegin.Text) & "' And '" & QuoteSqlText(TxtMultiend.Text) & "' "
                Else
                    If TxtMultibegin.Text = "" And TxtMultiend.Text <> "" Then
                        myStrSQL = myStrSQL & " And Arcode ='" & QuoteSqlText(TxtMultiend.Text) & "' "
                    Else
                        If TxtMultibegin.Text <> "" And TxtMultiend.Text = "" Then
                            myStrSQL = myStrSQL & " And Arcode ='" & QuoteSqlText(TxtMultibegin.Text) & "' "
                        End If
                    End If
                End If
                myStrSQL = myStrSQL & " And BranchNo='" & myBranchNo & "' "
                ' Each fragment above ends with a blank, which keeps this Order By separate from
                ' the branch condition even without its own leading space.
                myStrSQL = myStrSQL & "Order By Docday,Docno "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(myStrSQL, CType(myConn, OleDb.OleDbConnection))
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myStrSQL, CType(myConn, SqlClient.SqlConnection))
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(myStrSQL, CType(myConn, MySqlConnection))
                End Select
                dt = New Data.DataSet
                myAdapter.Fill(dt, "Arinvoicehead")
                'ตรวจสอบไม่พบข้อมูล
                If mChkprintdata = "P" Then
                    If dt.Tables("Arinvoicehead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                'Report
                mFilename1 = myReportPath & "\Rep_arinvoicebyarcode.mrt"
                myReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB 'dotNET VB
                myReport.Load(mFilename1)
                myReport.Compile()
                myReport.Item("Showcondition1") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                ' Shows the code boxes' raw text, not the escaped form used in the SQL, so an
                ' empty box leaves only its label in the heading.
                myReport.Item("Showcondition2") = LbArcodeBegin.Text & "  " & TxtMultibegin.Text & "    " & LbArcodeEnd.Text & "  " & TxtMultiend.Text
                myReport.Item("Companyname") = myCompanyName
                myReport.Item("Printname") = myUserName
                myReport.RegData(dt)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If
            End If

            ' Same flow as the first report, but it filters and orders by Docdateline instead of
            ' Docday.
            If RadioButton3.Checked = True Then
                'รายงานใบสั่งตัดสต๊อกสินค้าตามวันที่ในใบสำคัญ
                myStrSQL = "Select * From Arinvoicehead  "
                myStrSQL = myStrSQL & " Where Docdateline Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                myStrSQL = myStrSQL & " And BranchNo='" & myBranchNo & "' "
                myStrSQL = myStrSQL & " Order By Docdateline,Docno "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(myStrSQL, CType(myConn, OleDb.OleDbConnection))
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myStrSQL, CType(myConn, SqlClient.SqlConnection))
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(myStrSQL, CType(myConn, MySqlConnection))
                End Select
                dt = New Data.DataSet
                myAdapter.Fill(dt, "Arinvoicehead")
                'ตรวจสอบไม่พบข้อมูล
                If mChkprintdata = "P" Then
                    If dt.Tables("Arinvoicehead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                'Report
                mFilename2 = myReportPath & "\Rep_arinvoicebydateline.mrt"
                myReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB 'dotNET VB
                myReport.Load(mFilename2)
                myReport.Compile()
                myReport.Item("Showcondition1") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                myReport.Item("Companyname") = myCompanyName
                myReport.Item("Printname") = myUserName
                myReport.RegData(dt)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If
            End If

            ' Reports four to six read View_arinvoice instead of Arinvoicehead, with the same
            ' date, branch and ordering rules as the first three.
            If RadioButton4.Checked = True Then
                'รายงานารตัดสต๊อก แยกตามสินค้า
                myStrSQL = "Select * From View_arinvoice "
                myStrSQL = myStrSQL & " Where Docday Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & "  "
                myStrSQL = myStrSQL & " And BranchNo='" & myBranchNo & "' "
                myStrSQL = myStrSQL & " Order By Docday,Docno "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(myStrSQL, CType(myConn, OleDb.OleDbConnection))
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myStrSQL, CType(myConn, SqlClient.SqlConnection))
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(myStrSQL, CType(myConn, MySqlConnection))
                End Select
                dt = New Data.DataSet
                ' Filled under the name View_arinvoice, which the empty check below must match.
                myAdapter.Fill(dt, "View_arinvoice")
                'ตรวจสอบไม่พบข้อมูล
                If mChkprintdata = "P" Then
                    If dt.Tables("View_arinvoice").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                'Report
                mFilename3 = myReportPath & "\Rep_arinvoicedetailbyday.mrt"
                myReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB 'dotNET VB
                myReport.Load(mFilename3)
                myReport.Compile()
                myReport.Item("Showcondition") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                myReport.Item("Companyname") = myCompanyName
                myReport.Item("Printname") = myUserName
                myReport.RegData(dt)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If
            End If

            If RadioButton5.Checked = True Then
                'รายงานารตัดสต๊อก แยกตามสินค้าเช็ครหัสสินค้า
                myStrSQL = "Select * From View_arinvoice "
                myStrSQL = myStrSQL & " Where Docday Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & "  "
                ' Same Arcode rules as the second report, now applied to View_arinvoice rows.
                If TxtMultibegin.Text <> "" And TxtMultiend.Text <> "" Then
                    myStrSQL = myStrSQL & " And Arcode Between '" & QuoteSqlText(TxtMultibegin.Text) & "' And '" & QuoteSqlText(TxtMultiend.Text) & "' "
                Else
                    If TxtMultibegin.Text = "" And TxtMultiend.Text <> "" Then
                        myStrSQL = myStrSQL & " And Arcode ='" & QuoteSqlText(TxtMultiend.Text) & "' "
                    Else
                        If TxtMultibegin.Text <> "" And TxtMultiend.Text = "" Then
                            myStrSQL = myStrSQL & " And Arcode ='" & QuoteSqlText(TxtMultibegin.Text) & "' "
                        End If
                    End If
                End If
                myStrSQL = myStrSQL & " And BranchNo='" & myBranchNo & "' "
                myStrSQL = myStrSQL & " Order By Docday,Docno "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(myStrSQL, CType(myConn, OleDb.OleDbConnection))
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myStrSQL, CType(myConn, SqlClient.SqlConnection))
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(myStrSQL, CType(myConn, MySqlConnection))
                End Select
                dt = New Data.DataSet
                myAdapter.Fill(dt, "View_arinvoice")
                'ตรวจสอบไม่พบข้อมูล
                If mChkprintdata = "P" Then
                    If dt.Tables("View_arinvoice").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                'Report
                mFilename4 = myReportPath & "\Rep_arinvoicedetailbyarcode.mrt"
                myReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB 'dotNET VB
                myReport.Load(mFilename4)
                myReport.Compile()
                myReport.Item("Showcondition1") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                ' As in the second report, the code heading uses the unescaped box text next to
                ' each label.
                myReport.Item("Showcondition2") = LbArcodeBegin.Text & "  " & TxtMultibegin.Text & "    " & LbArcodeEnd.Text & "  " & TxtMultiend.Text
                myReport.Item("Companyname") = myCompanyName
                myReport.Item("Printname") = myUserName
                myReport.RegData(dt)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If
            End If

            If RadioButton6.Checked = True Then
                'รายงานารตัดสต๊อก แยกตามวันที่ในใบสำคัญ
                myStrSQL = "Select * From View_arinvoice "
                ' Filters and orders by Docdateline over View_arinvoice, pairing with the third
                ' report.
                myStrSQL = myStrSQL & " Where Docdateline Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & "  "
                myStrSQL = myStrSQL & " And BranchNo='" & myBranchNo & "' "
                myStrSQL = myStrSQL & "Order By Docdateline,Docno "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(myStrSQL, CType(myConn, OleDb.OleDbConnection))
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myStrSQL, CType(myConn, SqlClient.SqlConnection))
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(myStrSQL, CType(myConn, MySqlConnection))
                End Select
                dt = New Data.DataSet
                myAdapter.Fill(dt, "View_arinvoice")
                'ตรวจสอบไม่พบข้อมูล
                If mChkprintdata = "P" Then
                    If dt.Tables("View_arinvoice").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                'Report
                mFilename5 = myReportPath & "\Rep_arinvoicedetailbydateline.mrt"
                myReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB 'dotNET VB
                myReport.Load(mFilename5)
                myReport.Compile()
                myReport.Item("Showcondition") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                myReport.Item("Companyname") = myCompanyName
                myReport.Item("Printname") = myUserName
                myReport.RegData(dt)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If
            End If


            ' Normal-path close; Finally closes again, and ADO.NET connections accept Close on an
            ' already closed connection.
            myConn.Close()
        Catch ex As Exception
            ' Errors from connecting, filling, loading or compiling the template all land here.
            ' The message is shown and the exception is not rethrown, so the caller cannot tell
            ' success from failure.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            ' Runs on every exit, including the early Exit Sub paths inside the Try and after an
            ' exception.
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Doubles each apostrophe so typed text stays inside its quoted SQL literal; for example, AB'C
    ''' becomes AB''C. For MySQL (type 2), backslashes are also doubled, since MySQL treats
    ''' backslash as an escape character in string literals by default, so A\B becomes A\\B. Neither
    ''' replacement inserts the other's character, so their order does not change the result.
    ''' </summary>
    Private Function QuoteSqlText(ByVal mText As String) As String
        Dim mResult As String = Replace(mText, "'", "''")
        If myDatabasetype = 2 Then mResult = Replace(mResult, "\", "\\")
        Return mResult
    End Function

End Class
