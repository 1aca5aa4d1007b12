' Builds and shows the goods-receiving reports for this form. PrintData reads the form's filter
' controls and queries the database through the ADO.NET provider that myDatabasetype selects. It
' fills a DataSet and passes it to a Stimulsoft template, either for preview or for the designer.
' Every radio-button block runs the same steps: build SQL, fill, optionally enrich rows with
' follow-up queries, stop on an empty result when printing, load and compile the .mrt file, set
' report variables, register data, then Show or Design. The connection, adapter, command and
' reader are shared fields that each block reassigns or reuses in turn. Typed code filters go
' through SqlParam while the SQL is built, and AddSqlParams must then bind those values on the
' finished command in the same order.
Imports System.Collections.Generic
Imports System.Data.OleDb
Imports Stimulsoft.Report

Partial Public Class Frm_reprecv
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Entry point for every report here. mChkprintdata "P" means preview for printing, and any
    ''' other value opens the report designer. Each mode is gated by its own permission flag, so a
    ''' user may be allowed to print but not design, or the reverse. A flag holding "N" ends the
    ''' call before any connection is made; any other value lets it continue.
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

        ' Picks the provider class for myDatabasetype: 0 OleDb, 1 SQL Server client, 2 MySQL. The
        ' same three-way switch is repeated wherever an adapter is built below, and each copy must
        ' stay in step with this one, because an adapter of one provider cannot run on a
        ' connection of another.
        Select Case myDatabasetype
            Case 0 : myConn = New OleDb.OleDbConnection
            Case 1 : myConn = New SqlClient.SqlConnection
            Case 2 : myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        ' One StiReport instance serves whichever blocks run. Each block loads its own template
        ' into it, replacing whatever was loaded before.
        Dim mReport As StiReport = New StiReport
        Dim mSql As String = ""
        Dim mRep As DataSet
        ' Scratch row used when appending rows that do not come straight from a Fill, in the
        ' merge, serial and lot blocks.
        Dim mRow1 As DataRow

        Dim myPath As String
        Dim myPath2 As String
        Dim myPath3 As String
        Dim myPath4 As String
        Dim myPath5 As String
        Dim myPath6 As String
        Dim myPath7 As String
        Dim myPath8 As String
        Dim myPath9 As String

        Dim myPath10 As String
        Dim myPath11 As String
        Dim myPath12 As String
        Dim myPath13 As String

        Dim i As Int32
        Dim i1 As Int32
        Dim i2 As Int32
        Dim ii As Int32

        ' Received quantity for the current purchase-order line in the balance block. It is reset
        ' to 0 for each line so an unreceived line never inherits the previous line's total.
        Dim myQuan As Decimal

        ' Holds the driving receipt lines in the serial and lot listings. Keeping them apart from
        ' mRep means the rows appended to mRep are never walked again by the same loop.
        Dim myRepgp As DataSet
        Dim myRepsn As DataSet

        ' Values collected by SqlParam for the blocks that filter on a typed code range. A fresh
        ' list is made in each such block, so placeholder numbering restarts at @p0 every time.
        Dim mParams As List(Of String)

        ' The wait cursor set here is reset in Finally, which also runs on every early Exit Sub
        ' below, so no path leaves it showing.
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                ' ConnectionString can only be changed while the connection is closed, hence the
                ' close before the assignment.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Receipts by date. Like most blocks, it keeps only rows of the current branch
            ' (myBranchNo) whose Buystatus is 'X'.
            If RadioButton1.Checked = True Then
                mSql = "Select * From Recvhead "
                ' The date bounds come from SeekDate and are spliced directly into the text.
                ' Between includes both ends, so receipts dated on the begin or end day are
                ' reported.
                mSql &= " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                mSql &= " And Buystatus ='X' "
                mSql &= " And BranchNo='" & myBranchNo & "' "
                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDbDataAdapter With {.SelectCommand = New OleDbCommand(mSql, myConn)}
                    Case 1 : myAdapter = New SqlClient.SqlDataAdapter With {.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)}
                    Case 2 : myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter With {.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)}
                End Select

                mRep = New DataSet
                myAdapter.Fill(mRep, "Recvhead")

                ' The empty-result check applies only when printing. In design mode an empty
                ' DataSet still reaches the designer, so a template can be edited even for a
                ' period with no receipts. On an empty print the connection is closed and the
                ' method returns before any template is loaded.
                If mChkprintdata = "P" Then
                    If mRep.Tables("Recvhead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                ' Templates are read from myReportPath at run time, so this file name must exist
                ' in that folder. If it does not, Load throws and the Catch below shows the
                ' message.
                myPath = myReportPath & "\Rep_recvbyday.mrt"
                mReport.ScriptLanguage = StiReportLanguageType.VB
                mReport.Load(myPath)

                ' Compile comes before the variable assignments below, so those assignments target
                ' the compiled report that Show or Design uses.
                mReport.Compile()

                ' Showcondition echoes the filter in the report header, using the form's own label
                ' captions. The dates are appended as Date values and are turned into text with
                ' the current culture.
                mReport("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & "  " & LbEndday.Text & ": " & TxtEndday.DateTime.Date
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName

                ' RegData registers each table of the DataSet under its name. The table name given
                ' to Fill ("Recvhead" here) therefore has to match the data source the template
                ' expects.
                mReport.RegData(mRep)

                ' Same mode switch as at the top: "P" shows the preview, and anything else opens
                ' the designer with the data already registered.
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If

            ' Receipts by supplier code, ordered by Apcode and then Days.
            If RadioButton2.Checked = True Then
                mParams = New List(Of String)
                mSql = "Select * From Recvhead "
                mSql &= " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                ' The two text boxes form an optional code range. Both filled gives Between begin
                ' and end, one filled gives an exact match on that value, and both empty adds no
                ' code filter. For example, begin "A100" and end "A200" add Apcode Between @p0 And
                ' @p1 (two ? marks on OleDb), and mParams holds A100 then A200 because the
                ' concatenation is evaluated left to right.
                If TxtMultibegin.Text <> "" And TxtMultiend.Text <> "" Then
                    mSql &= " And Apcode Between " & SqlParam(mParams, TxtMultibegin.Text) & " And " & SqlParam(mParams, TxtMultiend.Text) & " "
                ElseIf TxtMultibegin.Text = "" And TxtMultiend.Text <> "" Then
                    mSql &= " And Apcode =" & SqlParam(mParams, TxtMultiend.Text) & " "
                ElseIf TxtMultibegin.Text <> "" And TxtMultiend.Text = "" Then
                    mSql &= " And Apcode =" & SqlParam(mParams, TxtMultibegin.Text) & " "
                End If
                ' Branch and status conditions put myBranchNo and the fixed codes directly into
                ' the text; only the typed range values are bound as parameters.
                mSql &= " And BranchNo='" & myBranchNo & "' "
                mSql &= " And Buystatus ='X' Order by Apcode,Days "
                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDbDataAdapter With {.SelectCommand = New OleDbCommand(mSql, myConn)}
                    Case 1 : myAdapter = New SqlClient.SqlDataAdapter With {.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)}
                    Case 2 : myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter With {.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)}
                End Select
                ' Binding has to follow the adapter creation, because each block builds a new
                ' SelectCommand. The values are bound in the order SqlParam recorded them.
                AddSqlParams(myAdapter.SelectCommand, mParams)

                mRep = New DataSet
                myAdapter.Fill(mRep, "Recvhead")

                If mChkprintdata = "P" Then
                    If mRep.Tables("Recvhead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                myPath2 = myReportPath & "\Rep_recvbyapcode.mrt"
                mReport.ScriptLanguage = StiReportLanguageType.VB
                mReport.Load(myPath2)

                mReport.Compile()

                ' The header here also carries both range bounds; a bound left empty shows as
                ' blank after its caption.
                mReport("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & "  " & LbEndday.Text & ": " & TxtEndday.DateTime.Date & "  " & LbMultibegin.Text & ": " & TxtMultibegin.Text & "  " & LbMultiend.Text & ": " & TxtMultiend.Text
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName

                mReport.RegData(mRep)

                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If

            ' Receipts of one tax type, ordered by day.
            If RadioButton3.Checked = True Then
                mSql = "Select * From Recvhead "
                mSql &= " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                ' Mid(..., 1, 1) keeps only the leading character of the combo text, so the combo
                ' items must start with their one-character code. An item text of "2 ..." filters
                ' Taxtype='2', and an empty combo text compares Taxtype with an empty string.
                mSql &= " And Taxtype ='" & Mid(ComboTaxtype.Text, 1, 1) & "' "
                mSql &= " And BranchNo='" & myBranchNo & "' "
                mSql &= " And Buystatus ='X' Order by Days "
                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDbDataAdapter With {.SelectCommand = New OleDbCommand(mSql, myConn)}
                    Case 1 : myAdapter = New SqlClient.SqlDataAdapter With {.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)}
                    Case 2 : myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter With {.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)}
                End Select

                mRep = New DataSet
                myAdapter.Fill(mRep, "Recvhead")

                If mChkprintdata = "P" Then
                    If mRep.Tables("Recvhead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                myPath3 = myReportPath & "\Rep_recvbytaxtype.mrt"
                mReport.ScriptLanguage = StiReportLanguageType.VB
                mReport.Load(myPath3)

                mReport.Compile()

                mReport("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & "  " & LbEndday.Text & ": " & TxtEndday.DateTime.Date & "  " & LbTaxtype.Text & ": " & ComboTaxtype.Text
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName

                mReport.RegData(mRep)

                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If

            ' Receipts of one purchase type, ordered by day.
            If RadioButton4.Checked = True Then
                mSql = "Select * From Recvhead "
                mSql &= " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                ' As with the tax type, only the first character of the combo text is compared
                ' against Buytype.
                mSql &= " And Buytype ='" & Mid(ComboBuytype.Text, 1, 1) & "' "
                mSql &= " And BranchNo='" & myBranchNo & "' "
                mSql &= " And Buystatus ='X' Order by Days "
                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDbDataAdapter With {.SelectCommand = New OleDbCommand(mSql, myConn)}
                    Case 1 : myAdapter = New SqlClient.SqlDataAdapter With {.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)}
                    Case 2 : myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter With {.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)}
                End Select

                mRep = New DataSet
                myAdapter.Fill(mRep, "Recvhead")

                If mChkprintdata = "P" Then
                    If mRep.Tables("Recvhead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                myPath4 = myReportPath & "\Rep_recvbybuytype.mrt"
                mReport.ScriptLanguage = StiReportLanguageType.VB
                mReport.Load(myPath4)

                mReport.Compile()

                mReport("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & "  " & LbEndday.Text & ": " & TxtEndday.DateTime.Date & "  " & LbBuytype.Text & ": " & ComboBuytype.Text
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName

                mReport.RegData(mRep)

                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If

            ' Purchase-tax listing that merges three sources into one Recvhead table. It takes
            ' receipts whose Taxtype is not '3', then appends rows from Apreducehead and Apaddhead
            ' for the same date range and branch. The reduce and add tables carry no status
            ' condition.
            If RadioButton5.Checked = True Then
                ' The explicit column list defines the table's columns. The rows appended below
                ' write exactly these fifteen names, so a column added on one side must be added
                ' on the other.
                mSql = "Select Days, Times, Docno, Refdoc, Apcode, Aptitle, Apname, Aptaxid, Apbranchcode, Buytype, Totalamount, "
                mSql &= " Totalreducemoney,Totaltrade, Totaltax, Totalall  From Recvhead "
                mSql &= " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                mSql &= " And Taxtype <>'3' "
                mSql &= " And BranchNo='" & myBranchNo & "' "
                mSql &= " And Buystatus ='X' Order by Days "
                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDbDataAdapter With {.SelectCommand = New OleDbCommand(mSql, myConn)}
                    Case 1 : myAdapter = New SqlClient.SqlDataAdapter With {.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)}
                    Case 2 : myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter With {.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)}
                End Select

                mRep = New DataSet
                myAdapter.Fill(mRep, "Recvhead")

                ' myCmd is shared with other blocks, so it is pointed at the open connection and
                ' given new text before each ExecuteReader.
                mSql = "Select * From Apreducehead "
                mSql &= " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                mSql &= " And BranchNo='" & myBranchNo & "' "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSql
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                ' Each reduce-document row becomes a Recvhead-shaped row with Buytype "5" and
                ' negated amounts, so report totals subtract it. For Newdiff 100, Newtax 7 and
                ' Newall 107, the row carries Totalamount and Totaltrade -100, Totaltax -7 and
                ' Totalall -107, with Totalreducemoney 0.
                While mySqldr.Read
                    mRow1 = mRep.Tables("Recvhead").NewRow
                    mRow1("Days") = mySqldr.Item("Days")
                    mRow1("Times") = mySqldr.Item("Times")
                    mRow1("Docno") = mySqldr.Item("Docno")
                    mRow1("Refdoc") = mySqldr.Item("Refdoc")
                    mRow1("Apcode") = mySqldr.Item("Apcode")
                    mRow1("Aptitle") = mySqldr.Item("Aptitle")
                    mRow1("Apname") = mySqldr.Item("Apname")
                    mRow1("Aptaxid") = mySqldr.Item("Aptaxid")
                    mRow1("Apbranchcode") = mySqldr.Item("Apbranchcode")
                    mRow1("Buytype") = "5"
                    mRow1("Totalamount") = -mySqldr.Item("Newdiff")
                    mRow1("Totalreducemoney") = 0.0
                    mRow1("Totaltrade") = -mySqldr.Item("Newdiff")
                    mRow1("Totaltax") = -mySqldr.Item("Newtax")
                    mRow1("Totalall") = -mySqldr.Item("Newall")
                    mRep.Tables("Recvhead").Rows.Add(mRow1)
                End While
                ' The reader is closed before the next ExecuteReader on the same connection.
                ' SqlClient without MARS, and the MySQL client, allow only one open reader per
                ' connection.
                mySqldr.Close()

                mSql = "Select * From Apaddhead "
                mSql &= " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                mSql &= " And BranchNo='" & myBranchNo & "' "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSql
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                ' Add documents mirror the loop above but use Buytype "6" and keep the amounts
                ' positive, so they raise the totals by Newdiff, Newtax and Newall.
                While mySqldr.Read
                    mRow1 = mRep.Tables("Recvhead").NewRow
                    mRow1("Days") = mySqldr.Item("Days")
                    mRow1("Times") = mySqldr.Item("Times")
                    mRow1("Docno") = mySqldr.Item("Docno")
                    mRow1("Refdoc") = mySqldr.Item("Refdoc")
                    mRow1("Apcode") = mySqldr.Item("Apcode")
                    mRow1("Aptitle") = mySqldr.Item("Aptitle")
                    mRow1("Apname") = mySqldr.Item("Apname")
                    mRow1("Aptaxid") = mySqldr.Item("Aptaxid")
                    mRow1("Apbranchcode") = mySqldr.Item("Apbranchcode")
                    mRow1("Buytype") = "6"
                    mRow1("Totalamount") = mySqldr.Item("Newdiff")
                    mRow1("Totalreducemoney") = 0.0
                    mRow1("Totaltrade") = mySqldr.Item("Newdiff")
                    mRow1("Totaltax") = mySqldr.Item("Newtax")
                    mRow1("Totalall") = mySqldr.Item("Newall")
                    mRep.Tables("Recvhead").Rows.Add(mRow1)
                End While
                mySqldr.Close()

                ' The empty check comes after the merge, so a period holding only reduce or add
                ' documents still prints.
                If mChkprintdata = "P" Then
                    If mRep.Tables("Recvhead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                myPath5 = myReportPath & "\Rep_recvbybuytax.mrt"
                mReport.ScriptLanguage = StiReportLanguageType.VB
                mReport.Load(myPath5)

                mReport.Compile()

                mReport("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & "  " & LbEndday.Text & ": " & TxtEndday.DateTime.Date
                mReport("Companyname") = myCompanyName
                mReport("Companyreg") = myCompanyReg
                ' Only this report gets the company registration and a branch caption. A blank or
                ' all-space myCompanyBranchcode gets the main-office caption; otherwise the code
                ' is embedded in the caption. The Thai text is used when myLanguage is "TH", and
                ' the English text for any other value.
                If Trim(myCompanyBranchcode).Length = 0 Then
                    If myLanguage = "TH" Then
                        mReport("CompanyBranchcode") = " [ สำนักงานใหญ่ ] "
                    Else
                        mReport("CompanyBranchcode") = " [ MAIN ] "
                    End If
                Else
                    If myLanguage = "TH" Then
                        mReport("CompanyBranchcode") = " [ สาขาที่ : " & myCompanyBranchcode & " ]"
                    Else
                        mReport("CompanyBranchcode") = " [ Branch No : " & myCompanyBranchcode & " ]"
                    End If
                End If
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName

                mReport.RegData(mRep)

                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If

            ' Same shape as the receipts-by-date block, but it selects Buystatus 'C' instead of
            ' 'X' and uses the status template.
            If RadioButton6.Checked = True Then
                mSql = "Select * From Recvhead "
                mSql &= " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                mSql &= " And Buystatus ='C' "
                mSql &= " And BranchNo='" & myBranchNo & "' "
                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDbDataAdapter With {.SelectCommand = New OleDbCommand(mSql, myConn)}
                    Case 1 : myAdapter = New SqlClient.SqlDataAdapter With {.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)}
                    Case 2 : myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter With {.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)}
                End Select

                mRep = New DataSet
                myAdapter.Fill(mRep, "Recvhead")

                If mChkprintdata = "P" Then
                    If mRep.Tables("Recvhead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                myPath6 = myReportPath & "\Rep_recvbystatus.mrt"
                mReport.ScriptLanguage = StiReportLanguageType.VB
                mReport.Load(myPath6)

                mReport.Compile()

                mReport("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & "  " & LbEndday.Text & ": " & TxtEndday.DateTime.Date
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName

                mReport.RegData(mRep)

                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If

            ' Line-level listing from View_recv for status 'C'. It is filtered by an optional
            ' stock-code range that reuses the same two text boxes and the same range rules as the
            ' supplier blocks.
            If RadioButton7.Checked = True Then
                mParams = New List(Of String)
                mSql = "Select * From View_recv "
                mSql &= " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                If TxtMultibegin.Text <> "" And TxtMultiend.Text <> "" Then
                    mSql &= " And Stcode Between " & SqlParam(mParams, TxtMultibegin.Text) & " And " & SqlParam(mParams, TxtMultiend.Text) & " "
                ElseIf TxtMultibegin.Text = "" And TxtMultiend.Text <> "" Then
                    mSql &= " And Stcode =" & SqlParam(mParams, TxtMultiend.Text) & " "
                ElseIf TxtMultibegin.Text <> "" And TxtMultiend.Text = "" Then
                    mSql &= " And Stcode =" & SqlParam(mParams, TxtMultibegin.Text) & " "
                End If
                mSql &= " And BranchNo='" & myBranchNo & "' "
                mSql &= " And Buystatus ='C' Order by Days "
                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDbDataAdapter With {.SelectCommand = New OleDbCommand(mSql, myConn)}
                    Case 1 : myAdapter = New SqlClient.SqlDataAdapter With {.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)}
                    Case 2 : myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter With {.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)}
                End Select
                AddSqlParams(myAdapter.SelectCommand, mParams)

                mRep = New DataSet
                ' From here on the table is named "View_recv", and the matching templates must use
                ' that data source name.
                myAdapter.Fill(mRep, "View_recv")

                If mChkprintdata = "P" Then
                    If mRep.Tables("View_recv").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                myPath7 = myReportPath & "\Rep_recvbystcodestatus.mrt"
                mReport.ScriptLanguage = StiReportLanguageType.VB
                mReport.Load(myPath7)

                mReport.Compile()

                ' The header uses the stock-code captions LbStbegin and LbStend, while the values
                ' still come from TxtMultibegin and TxtMultiend.
                mReport("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & "  " & LbEndday.Text & ": " & TxtEndday.DateTime.Date & "  " & LbStbegin.Text & ": " & TxtMultibegin.Text & "  " & LbStend.Text & ": " & TxtMultiend.Text
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName

                mReport.RegData(mRep)

                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If

            ' Quantity and amount totals per item. Grouping by Stcode, Stdes, Usecount and
            ' Locationcode gives one row per item and location, so an item received into two
            ' locations appears twice.
            If RadioButton8.Checked = True Then
                mSql = "Select Stcode, Stdes, Usecount, Locationcode, Sum(Quan) As Quans, Sum(Amount) As Amounts  From View_recv "
                mSql &= " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                ' Index 0 of ComboLocationmain adds no location filter, so all locations are
                ' reported. Any other index narrows the rows to the code GetLocationcode returns.
                If ComboLocationmain.SelectedIndex <> 0 Then
                    mSql &= " And Locationcode ='" & GetLocationcode() & "' "
                End If
                mSql &= " And Buystatus ='X' "
                mSql &= " And BranchNo='" & myBranchNo & "' "
                mSql &= " Group by Stcode, Stdes, Usecount, Locationcode"
                mSql &= " Order by Stcode "
                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDbDataAdapter With {.SelectCommand = New OleDbCommand(mSql, myConn)}
                    Case 1 : myAdapter = New SqlClient.SqlDataAdapter With {.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)}
                    Case 2 : myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter With {.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)}
                End Select

                mRep = New DataSet
                myAdapter.Fill(mRep, "View_recv")

                If mChkprintdata = "P" Then
                    If mRep.Tables("View_recv").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                myPath8 = myReportPath & "\Rep_recvtotalbystcode.mrt"
                mReport.ScriptLanguage = StiReportLanguageType.VB
                mReport.Load(myPath8)

                mReport.Compile()

                mReport("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & "  " & LbEndday.Text & ": " & TxtEndday.DateTime.Date & "  " & LbLocationmain.Text & ": " & ComboLocationmain.Text
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName

                mReport.RegData(mRep)

                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If

            ' Totals per stock group.
            If RadioButton9.Checked = True Then
                ' The group code is selected twice, and the copy is aliased Stgroupdes. This gives
                ' the table a text column for the description that the loop below fills in.
                mSql = "Select Stgroupcode, Stgroupcode As Stgroupdes, Sum(Stquan) As Quans, Sum(Amount) As Amounts  From View_recv "
                mSql &= " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                mSql &= " And Buystatus ='X' "
                mSql &= " And BranchNo='" & myBranchNo & "' "
                mSql &= " Group by Stgroupcode "
                mSql &= " Order by Stgroupcode "
                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDbDataAdapter With {.SelectCommand = New OleDbCommand(mSql, myConn)}
                    Case 1 : myAdapter = New SqlClient.SqlDataAdapter With {.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)}
                    Case 2 : myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter With {.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)}
                End Select

                mRep = New DataSet
                myAdapter.Fill(mRep, "View_recv")

                If mChkprintdata = "P" Then
                    If mRep.Tables("View_recv").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                ' One lookup per group row in the Stgroupcode table. Read is called once and
                ' HasRows decides the outcome. When the group exists, its Stgroupdes replaces the
                ' placeholder; otherwise the column keeps the code, so a group "A01" with no
                ' master row prints "A01" as its description.
                For i = 0 To mRep.Tables("View_recv").Rows.Count - 1
                    mSql = "Select * From Stgroupcode "
                    mSql &= " Where Stgroupcode='" & mRep.Tables("View_recv").Rows(i).Item("Stgroupcode") & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        mRep.Tables("View_recv").Rows(i).Item("Stgroupdes") = mySqldr.Item("Stgroupdes")
                    End If
                    mySqldr.Close()
                Next

                myPath9 = myReportPath & "\Rep_recvtotalbystgroup.mrt"
                mReport.ScriptLanguage = StiReportLanguageType.VB
                mReport.Load(myPath9)

                mReport.Compile()

                mReport("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & "  " & LbEndday.Text & ": " & TxtEndday.DateTime.Date
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName

                mReport.RegData(mRep)

                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If

            ' Serial-number listing: one output row per serial number received, rather than one
            ' per receipt line.
            If RadioButton10.Checked = True Then
                ' This first Fill only shapes mRep: the aliases give it the columns the loop
                ' writes. Stdes copied as SN provides a text column for serials, and Cost provides
                ' the cost column. Later rows are appended to this table.
                mSql = "Select  Days, Stcode, Stdes, Stdes As SN, Locationcode, Cost From View_recv "
                mSql &= " Where  Stcode ='XXXXBLANKXXXX' "
                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDbDataAdapter With {.SelectCommand = New OleDbCommand(mSql, myConn)}
                    Case 1 : myAdapter = New SqlClient.SqlDataAdapter With {.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)}
                    Case 2 : myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter With {.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)}
                End Select

                mRep = New DataSet
                myAdapter.Fill(mRep, "View_recv")

                ' The driving rows come separately into myRepgp. They are receipt lines of status
                ' 'X' whose SNtype is 'Y', for this branch, ordered by day and code.
                mSql = "Select  * From View_recv "
                mSql &= " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                mSql &= " And Buystatus ='X' "

                mSql &= " And SNtype ='Y' "

                mSql &= " And BranchNo='" & myBranchNo & "' "

                mSql &= " Order by Days, Stcode "
                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDbDataAdapter With {.SelectCommand = New OleDbCommand(mSql, myConn)}
                    Case 1 : myAdapter = New SqlClient.SqlDataAdapter With {.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)}
                    Case 2 : myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter With {.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)}
                End Select

                myRepgp = New DataSet
                myAdapter.Fill(myRepgp, "View_recv")

                ' For each driving line, its serial rows are fetched by Docno and Stcode. Day,
                ' code, description and cost come from the receipt line, while SN and location
                ' come from the serial row. A line with three serial numbers adds three rows, and
                ' a line with none adds nothing.
                For i1 = 0 To myRepgp.Tables("View_recv").Rows.Count - 1
                    mSql = "Select * From View_recvSN "
                    mSql &= " Where Docno='" & myRepgp.Tables("View_recv").Rows(i1).Item("Docno") & "' "
                    mSql &= " And Stcode='" & myRepgp.Tables("View_recv").Rows(i1).Item("Stcode") & "' "
                    ' The location filter applies to the serial's own SNLocation, and index 0
                    ' again means all locations.
                    If ComboLocationmain.SelectedIndex <> 0 Then
                        mSql &= " And SNLocation ='" & GetLocationcode() & "' "
                    End If
                    mSql &= " Order By Stcode,SN "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With

                    While mySqldr.Read
                        mRow1 = mRep.Tables("View_recv").NewRow
                        mRow1("Days") = myRepgp.Tables("View_recv").Rows(i1).Item("Days")
                        mRow1("Stcode") = myRepgp.Tables("View_recv").Rows(i1).Item("Stcode")
                        mRow1("Stdes") = myRepgp.Tables("View_recv").Rows(i1).Item("Stdes")
                        mRow1("SN") = mySqldr.Item("SN")
                        mRow1("Locationcode") = mySqldr.Item("SNLocation")
                        mRow1("Cost") = myRepgp.Tables("View_recv").Rows(i1).Item("Cost")
                        mRep.Tables("View_recv").Rows.Add(mRow1)
                    End While
                    mySqldr.Close()
                Next

                ' This check runs after the expansion, so receipt lines that had no matching
                ' serial rows count as no data.
                If mChkprintdata = "P" Then
                    If mRep.Tables("View_recv").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                myPath10 = myReportPath & "\Rep_recvbySN.mrt"
                mReport.ScriptLanguage = StiReportLanguageType.VB
                mReport.Load(myPath10)

                mReport.Compile()

                mReport("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & "  " & LbEndday.Text & ": " & TxtEndday.DateTime.Date & "  " & LbLocationmain.Text & ": " & ComboLocationmain.Text
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName

                mReport.RegData(mRep)

                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If

            ' Purchase-order balance: each PO line in the date range for this branch, with
            ' received and remaining quantities worked out from the receipts.
            If RadioButton11.Checked = True Then
                ' Quan is selected twice more under the names Recvquan and Remainquan only to
                ' create two numeric columns; the loop overwrites both.
                mSql = "Select View_po.*,Quan As Recvquan,Quan As Remainquan  From View_po "
                mSql &= " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                mSql &= " And BranchNo='" & myBranchNo & "' "
                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDbDataAdapter With {.SelectCommand = New OleDbCommand(mSql, myConn)}
                    Case 1 : myAdapter = New SqlClient.SqlDataAdapter With {.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)}
                    Case 2 : myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter With {.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)}
                End Select

                mRep = New DataSet
                myAdapter.Fill(mRep, "View_po")

                myRepgp = New DataSet
                myAdapter.Fill(myRepgp, "View_po")

                If mChkprintdata = "P" Then
                    If mRep.Tables("View_po").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                ' The progress bar spans the row count. An empty table in design mode gives a
                ' maximum of 0, and the loop below does not run.
                ProgressBar.Value = 0
                ProgressBar.Maximum = mRep.Tables("View_po").Rows.Count

                For ii = 0 To mRep.Tables("View_po").Rows.Count - 1
                    myQuan = 0
                    ' Sums the received Quan over receipts of status 'X' that point at this PO
                    ' through Podoc for the same Stcode. The sum is keyed on those three
                    ' conditions only.
                    mSql = "Select Sum(Quan) As Quans From View_recv Where Podoc='" & mRep.Tables("View_po").Rows(ii).Item("Docno") & "' And Buystatus='X' "
                    mSql &= " And Stcode='" & mRep.Tables("View_po").Rows(ii).Item("Stcode") & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    ' Sum over no rows returns NULL rather than 0, so the DBNull test leaves
                    ' myQuan at 0 for a line that was never received.
                    If mySqldr.HasRows = True Then
                        If Not IsDBNull(mySqldr.Item("Quans")) Then
                            myQuan = mySqldr.Item("Quans")
                        End If
                    End If
                    mySqldr.Close()
                    ' Remaining is ordered minus received. A line for 10 units with 4 received
                    ' shows Recvquan 4 and Remainquan 6. An unreceived line shows the full ordered
                    ' quantity, and over-receipt gives a negative remainder.
                    mRep.Tables("View_po").Rows(ii).Item("Recvquan") = myQuan
                    mRep.Tables("View_po").Rows(ii).Item("Remainquan") = mRep.Tables("View_po").Rows(ii).Item("Quan") - myQuan
                    ' Inside the loop Value is set to ii, so it stays within 0 to Maximum - 1. The
                    ' assignment after the loop fills the bar.
                    ProgressBar.Value = ii
                Next
                ProgressBar.Value = ProgressBar.Maximum

                myPath11 = myReportPath & "\Rep_recvbyporemainall.mrt"
                mReport.ScriptLanguage = StiReportLanguageType.VB
                mReport.Load(myPath11)

                mReport.Compile()

                mReport("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & "  " & LbEndday.Text & ": " & TxtEndday.DateTime.Date
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName

                mReport.RegData(mRep)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If

            ' Withholding-tax listing from the Holdtax table with the optional supplier range. It
            ' has no branch or status condition, only the date range and codes, and is ordered by
            ' day then supplier.
            If RadioButton12.Checked = True Then
                mParams = New List(Of String)
                mSql = "Select * From Holdtax "
                mSql &= " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                If TxtMultibegin.Text <> "" And TxtMultiend.Text <> "" Then
                    mSql &= " And Apcode Between " & SqlParam(mParams, TxtMultibegin.Text) & " And " & SqlParam(mParams, TxtMultiend.Text) & " "
                ElseIf TxtMultibegin.Text = "" And TxtMultiend.Text <> "" Then
                    mSql &= " And Apcode =" & SqlParam(mParams, TxtMultiend.Text) & " "
                ElseIf TxtMultibegin.Text <> "" And TxtMultiend.Text = "" Then
                    mSql &= " And Apcode =" & SqlParam(mParams, TxtMultibegin.Text) & " "
                End If
                mSql &= " Order by Days, Apcode "
                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDbDataAdapter With {.SelectCommand = New OleDbCommand(mSql, myConn)}
                    Case 1 : myAdapter = New SqlClient.SqlDataAdapter With {.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)}
                    Case 2 : myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter With {.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)}
                End Select
                AddSqlParams(myAdapter.SelectCommand, mParams)

                mRep = New DataSet
                myAdapter.Fill(mRep, "Holdtax")

                If mChkprintdata = "P" Then
                    If mRep.Tables("Holdtax").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                myPath12 = myReportPath & "\Rep_recvbyholdtax.mrt"
                mReport.ScriptLanguage = StiReportLanguageType.VB
                mReport.Load(myPath12)

                mReport.Compile()

                mReport("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & "  " & LbEndday.Text & ": " & TxtEndday.DateTime.Date & "  " & LbMultibegin.Text & ": " & TxtMultibegin.Text & "  " & LbMultiend.Text & ": " & TxtMultiend.Text
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName

                mReport.RegData(mRep)

                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If

            ' Lot-number listing built like the serial one: a shaping Fill, then the driving
            ' receipt lines into myRepgp, then one output row per lot.
            If RadioButton13.Checked = True Then
                ' The aliases create the lot columns with the types of their source columns. Stdes
                ' gives a text Lotno, Locationcode gives Lotlocation, Quan gives Lotquan, and Cost
                ' gives the three cost columns.
                mSql = "Select  Days, Stcode, Stdes, Stdes As Lotno, Locationcode As Lotlocation , Quan As Lotquan,"
                mSql &= " Cost As Lotcost , Cost As Lotreducemoney , Cost As Lotamountcost From View_recv "
                mSql &= " Where  Stcode ='XXXXBLANKXXXX' "
                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDbDataAdapter With {.SelectCommand = New OleDbCommand(mSql, myConn)}
                    Case 1 : myAdapter = New SqlClient.SqlDataAdapter With {.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)}
                    Case 2 : myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter With {.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)}
                End Select

                mRep = New DataSet
                myAdapter.Fill(mRep, "View_recv")

                mSql = "Select  * From View_recv "
                mSql &= " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                mSql &= " And Buystatus ='X' "

                ' Driving lines are those with SNtype 'F' and SNshow 'F', where the serial listing
                ' uses SNtype 'Y'.
                mSql &= " And SNtype ='F' "
                mSql &= " And SNshow ='F' "

                mSql &= " And BranchNo='" & myBranchNo & "' "

                mSql &= " Order by Days, Stcode "
                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDbDataAdapter With {.SelectCommand = New OleDbCommand(mSql, myConn)}
                    Case 1 : myAdapter = New SqlClient.SqlDataAdapter With {.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)}
                    Case 2 : myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter With {.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)}
                End Select

                myRepgp = New DataSet
                myAdapter.Fill(myRepgp, "View_recv")

                ' For each line, lots come from Recvlotno by Docno and Stcode, with the optional
                ' location applied to Lotlocation. All lot figures are copied from the lot row;
                ' only day, code and description come from the receipt line.
                For i2 = 0 To myRepgp.Tables("View_recv").Rows.Count - 1
                    mSql = "Select * From Recvlotno "
                    mSql &= " Where Docno='" & myRepgp.Tables("View_recv").Rows(i2).Item("Docno") & "' "
                    mSql &= " And Stcode='" & myRepgp.Tables("View_recv").Rows(i2).Item("Stcode") & "' "
                    If ComboLocationmain.SelectedIndex <> 0 Then
                        mSql &= " And Lotlocation ='" & GetLocationcode() & "' "
                    End If
                    mSql &= " Order By Stcode,Lotno "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With

                    While mySqldr.Read
                        mRow1 = mRep.Tables("View_recv").NewRow
                        mRow1("Days") = myRepgp.Tables("View_recv").Rows(i2).Item("Days")
                        mRow1("Stcode") = myRepgp.Tables("View_recv").Rows(i2).Item("Stcode")
                        mRow1("Stdes") = myRepgp.Tables("View_recv").Rows(i2).Item("Stdes")
                        mRow1("Lotno") = mySqldr.Item("Lotno")
                        mRow1("Lotlocation") = mySqldr.Item("Lotlocation")
                        mRow1("Lotquan") = mySqldr.Item("Lotquan")
                        mRow1("Lotcost") = mySqldr.Item("Lotcost")
                        mRow1("Lotreducemoney") = mySqldr.Item("Lotreducemoney")
                        mRow1("Lotamountcost") = mySqldr.Item("Lotamountcost")
                        mRep.Tables("View_recv").Rows.Add(mRow1)
                    End While
                    mySqldr.Close()
                Next

                ' As with serials, lines without lot rows add nothing, and an empty result skips
                ' the print.
                If mChkprintdata = "P" Then
                    If mRep.Tables("View_recv").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                myPath13 = myReportPath & "\Rep_recvbylotnumber.mrt"
                mReport.ScriptLanguage = StiReportLanguageType.VB
                mReport.Load(myPath13)

                mReport.Compile()

                mReport("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & "  " & LbEndday.Text & ": " & TxtEndday.DateTime.Date & "  " & LbLocationmain.Text & ": " & ComboLocationmain.Text
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName

                mReport.RegData(mRep)

                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If

            ' Normal-path close. Finally closes again, which does nothing further because closing
            ' an already closed ADO.NET connection has no effect.
            myConn.Close()


        Catch ex As Exception
            ' Any failure, whether in the connection, a query, a missing template or the compile,
            ' is shown prefixed with mErrorMsg. Nothing is rethrown, so the caller cannot tell
            ' success from failure.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' Runs on every exit, including the Exit Sub returns inside the blocks and after an
            ' exception.
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try

    End Sub

    Private Function SqlParam(ByVal mParams As List(Of String), ByVal mValue As String) As String
        mParams.Add(mValue)
        If myDatabasetype = 0 Then Return "?"
        Return "@p" & (mParams.Count - 1)
    End Function

    Private Sub AddSqlParams(ByVal mCmd As IDbCommand, ByVal mParams As List(Of String))
        For mIndex As Int32 = 0 To mParams.Count - 1
            Dim mParam As IDbDataParameter = mCmd.CreateParameter()
            mParam.ParameterName = "@p" & mIndex
            mParam.Value = mParams(mIndex)
            mCmd.Parameters.Add(mParam)
        Next
    End Sub


End Class
