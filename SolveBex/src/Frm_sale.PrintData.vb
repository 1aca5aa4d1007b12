' Builds and outputs the sale document named in TxtDocno through a Stimulsoft report, either
' printing/previewing it or opening the report designer, depending on the mode passed to
' PrintData. The routine chooses a report template from the form's tax and print-type combos, then
' opens a connection of the provider type set in myModule.myDatabasetype. It loads the sale lines,
' the person name, the member score and the payment rows into one DataSet, and fills report
' variables from company settings and the looked-up values. It registers the DataSet as report
' data, shows, prints or designs the report, and writes an access-log entry inside its own
' transaction. It shares the form-level myConn, myAdapter, myCmd and mySqldr objects and reassigns
' each of them, so they must not be in use elsewhere while it runs.
Imports Microsoft
Imports System.Array
Imports System.Drawing.Color
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports Stimulsoft.Report
Imports Stimulsoft.Report.Components
Imports System.Drawing.Font
Imports DevExpress.XtraCharts
Imports System.Net.Mail

Partial Public Class Frm_sale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A mode of "P" prints or previews the report and needs mCanprint; any other value opens the
    ''' designer and needs mCandesign. If the matching flag is "N", the routine returns before any
    ''' database work.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        '//////////////////// Check security         
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then Exit Sub
        Else
            If mCandesign = "N" Then Exit Sub
        End If

        Dim mrep As String
        Dim sslb As DataSet
        Dim mscore As Decimal
        Dim mpayby As String = ""
        Dim msql, mSname, mSlogan As String
        Dim mparam As String
        Dim i As Integer
        Dim myTrans As OleDb.OleDbTransaction
        Dim mySQLTrans As SqlClient.SqlTransaction
        Dim myMySQLTrans As MySqlTransaction
        '///////////////////////// Open database
        mscore = ChkMemberscore(TxtArcode.Text, TxtDays.DateTime, TxtTotalall.Value, Mid$(ComboSaletype.Text, 1, 1))
        ' Only the connection object's provider is chosen here; its connection string is set
        ' later, once any earlier open state has been closed.
        Select Case myModule.myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select

        Dim mReport As StiReport
        mReport = New StiReport

        ' Sale-type index 2 uses the temporary-bill templates, and every other index uses the
        ' tax-bill templates. When myPrintbilltype is "1", fixed .mrt files under myReportPath are
        ' used; otherwise the configured file paths are used. If the print-type combo index is not
        ' one of those listed, mrep keeps no value and the Load call below throws, which ends in
        ' the Catch message.
        If ComboTaxtype.SelectedIndex <> 2 Then
            If myPrintbilltype = "1" Then
                If ComboPrinttaxtype.SelectedIndex = 0 Then
                    mrep = myReportPath & "\Rep_saletaxbillreceipttax.mrt"
                ElseIf ComboPrinttaxtype.SelectedIndex = 1 Then
                    mrep = myReportPath & "\Rep_saletaxbillreceipt.mrt"
                ElseIf ComboPrinttaxtype.SelectedIndex = 2 Then
                    mrep = myReportPath & "\Rep_saletaxbilltax.mrt"
                ElseIf ComboPrinttaxtype.SelectedIndex = 3 Then
                    mrep = myReportPath & "\Rep_saletaxbillsendtax.mrt"
                ElseIf ComboPrinttaxtype.SelectedIndex = 4 Then
                    mrep = myReportPath & "\Rep_saletaxbillsend.mrt"
                End If
            Else
                If ComboPrinttaxtype.SelectedIndex = 0 Then
                    mrep = myBilltaxfile1
                ElseIf ComboPrinttaxtype.SelectedIndex = 1 Then
                    mrep = myBilltaxfile2
                ElseIf ComboPrinttaxtype.SelectedIndex = 2 Then
                    mrep = myBilltaxfile3
                ElseIf ComboPrinttaxtype.SelectedIndex = 3 Then
                    mrep = myBilltaxfile4
                ElseIf ComboPrinttaxtype.SelectedIndex = 4 Then
                    mrep = myBilltaxfile5
                End If
            End If
        Else
            If myPrintbilltype = "1" Then
                If ComboPrinttemptype.SelectedIndex = 0 Then
                    mrep = myReportPath & "\Rep_saletempbill.mrt"
                ElseIf ComboPrinttemptype.SelectedIndex = 1 Then
                    mrep = myReportPath & "\Rep_saletempbillsend.mrt"
                End If
            Else
                If ComboPrinttemptype.SelectedIndex = 0 Then
                    mrep = myBilltmpfile1
                ElseIf ComboPrinttemptype.SelectedIndex = 1 Then
                    mrep = myBilltmpfile2
                End If
            End If
        End If

        ' OleDb binds parameters by position with "?" placeholders, while the SQL Server and MySQL
        ' providers bind by name. With OleDb, the "@Pvalue" name given to AddWithValue is ignored
        ' and only the order of the parameters matters.
        If myModule.myDatabasetype = 0 Then
            mparam = "?"
        Else
            mparam = "@Pvalue"
        End If

        msql = ""
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                ' ConnectionString can only be assigned to a closed connection, so an open shared
                ' connection is closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With


            ' Reads only rows whose Salestatus is 'X', ordered by Item, so the report receives the
            ' sale lines in item order.
            msql = "Select * From View_sale Where Docno=" & mparam & " " & _
                   " And Salestatus ='X' Order By Item "

            Select Case myModule.myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(msql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(msql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(msql, myConn)

            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue("@Pvalue", TxtDocno.Text)
            sslb = New DataSet
            myAdapter.Fill(sslb, "View_sale")
            ' An empty result stops only printing. Design mode continues, so the designer can
            ' still be opened for a document that has no matching rows.
            If mChkprintdata = "P" Then
                If sslb.Tables("View_sale").Rows.Count = 0 Then

                    Cursor.Current = Cursors.Default
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    myConn.Close()
                    Exit Sub
                End If
            End If
            mSname = ""
            mpayby = ""
            mSlogan = ""

            ' Every follow-up lookup uses values from the first sale row. When there are no rows,
            ' the name, score text and payment text stay empty and no View_cash table is added.
            If sslb.Tables("View_sale").Rows.Count > 0 Then

                msql = "Select * From  Personcode Where Personcode=" & mparam & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = msql
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Pvalue", sslb.Tables("View_sale").Rows(0).Item("Personcode"))
                End With
                mySqldr = myCmd.ExecuteReader
                ' Read is called before HasRows is checked; when the person is not found, mSname
                ' stays empty. The reader is closed before the next command because the same
                ' connection is reused.
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    mSname = mySqldr.Item("Persontitle") & " " & mySqldr.Item("Personname")
                End If
                mySqldr.Close()
                myCmd.Parameters.Clear()
                ' The stored member score is read only for rows flagged as members. It is later
                ' passed to the report as the Point variable.
                If sslb.Tables("View_sale").Rows(0).Item("Armember") = "Y" Then
                    msql = "Select * From  Armember  Where Arcode=" & mparam & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = msql
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Pvalue", sslb.Tables("View_sale").Rows(0).Item("Arcode"))
                    End With
                    mySqldr = myCmd.ExecuteReader
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        mSlogan = mySqldr.Item("Memberscore")
                    End If
                    mySqldr.Close()
                    myCmd.Parameters.Clear()
                End If
                ' Payment rows for this document are sorted by Paytype, so the combined payment
                ' text lists payment methods in code order.
                msql = "Select * From  View_cash  Where Refdoc=" & mparam & " "
                msql = msql & " Order by Paytype "
                Select Case myModule.myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(msql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(msql, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(msql, myConn)
                End Select
                myAdapter.SelectCommand.Parameters.AddWithValue("@Pvalue", sslb.Tables("View_sale").Rows(0).Item("Docno"))

                myAdapter.Fill(sslb, "View_cash")
                ' With exactly one payment row, mpayby holds only the method label, with no
                ' amount. With several rows, each row adds "label  amount", and rows after the
                ' first are joined with " , ". For example, rows (1, 1500) and (2, 250.5) give
                ' "Cash  1,500.00 , Credit card  250.50" in English. A Paytype outside codes 1 to
                ' 5 adds nothing for that row.
                For i = 0 To sslb.Tables("View_cash").Rows.Count - 1
                    If sslb.Tables("View_cash").Rows.Count = 1 Then

                        ' The Thai branch maps the same five Paytype codes to Thai labels; only
                        ' the label text differs from the English branch.
                        If myLanguage = "TH" Then
                            If sslb.Tables("View_cash").Rows(i).Item("Paytype") = "1" Then
                                mpayby = "เงินสด"
                            ElseIf sslb.Tables("View_cash").Rows(i).Item("Paytype") = "2" Then
                                mpayby = "บัตรเครดิต"
                            ElseIf sslb.Tables("View_cash").Rows(i).Item("Paytype") = "3" Then
                                mpayby = "เช็ค"
                            ElseIf sslb.Tables("View_cash").Rows(i).Item("Paytype") = "4" Then
                                mpayby = "เงินโอน"
                            ElseIf sslb.Tables("View_cash").Rows(i).Item("Paytype") = "5" Then
                                mpayby = "อื่นๆ"
                            End If

                        Else
                            If sslb.Tables("View_cash").Rows(i).Item("Paytype") = "1" Then
                                mpayby = "Cash"
                            ElseIf sslb.Tables("View_cash").Rows(i).Item("Paytype") = "2" Then
                                mpayby = "Credit card"
                            ElseIf sslb.Tables("View_cash").Rows(i).Item("Paytype") = "3" Then
                                mpayby = "Cheque"
                            ElseIf sslb.Tables("View_cash").Rows(i).Item("Paytype") = "4" Then
                                mpayby = "Transfer money"
                            ElseIf sslb.Tables("View_cash").Rows(i).Item("Paytype") = "5" Then
                                mpayby = "Other"
                            End If
                        End If
                    Else
                        If myLanguage = "TH" Then
                            If i = 0 Then
                                If sslb.Tables("View_cash").Rows(i).Item("Paytype") = "1" Then
                                    ' The format keeps two decimals and adds thousands separators;
                                    ' because it has no leading 0, an amount below 1 such as 0.5
                                    ' prints as ".50".
                                    mpayby = "เงินสด" & "  " & Format(sslb.Tables("View_cash").Rows(i).Item("Cashmoney"), "#,###,###,###.00")
                                ElseIf sslb.Tables("View_cash").Rows(i).Item("Paytype") = "2" Then
                                    mpayby = "บัตรเครดิต" & "  " & Format(sslb.Tables("View_cash").Rows(i).Item("Cashmoney"), "#,###,###,###.00")
                                ElseIf sslb.Tables("View_cash").Rows(i).Item("Paytype") = "3" Then
                                    mpayby = "เช็ค" & "  " & Format(sslb.Tables("View_cash").Rows(i).Item("Cashmoney"), "#,###,###,###.00")
                                ElseIf sslb.Tables("View_cash").Rows(i).Item("Paytype") = "4" Then
                                    mpayby = "เงินโอน" & "  " & Format(sslb.Tables("View_cash").Rows(i).Item("Cashmoney"), "#,###,###,###.00")
                                ElseIf sslb.Tables("View_cash").Rows(i).Item("Paytype") = "5" Then
                                    mpayby = "อื่นๆ" & "  " & Format(sslb.Tables("View_cash").Rows(i).Item("Cashmoney"), "#,###,###,###.00")
                                End If

                            Else
                                ' The first row's text is replaced, not appended, so a value left
                                ' over from an earlier call cannot carry into the result.
                                If sslb.Tables("View_cash").Rows(i).Item("Paytype") = "1" Then
                                    mpayby = mpayby & " , " & "เงินสด" & "  " & Format(sslb.Tables("View_cash").Rows(i).Item("Cashmoney"), "#,###,###,###.00")
                                ElseIf sslb.Tables("View_cash").Rows(i).Item("Paytype") = "2" Then
                                    mpayby = mpayby & " , " & "บัตรเครดิต" & "  " & Format(sslb.Tables("View_cash").Rows(i).Item("Cashmoney"), "#,###,###,###.00")
                                ElseIf sslb.Tables("View_cash").Rows(i).Item("Paytype") = "3" Then
                                    mpayby = mpayby & " , " & "เช็ค" & "  " & Format(sslb.Tables("View_cash").Rows(i).Item("Cashmoney"), "#,###,###,###.00")
                                ElseIf sslb.Tables("View_cash").Rows(i).Item("Paytype") = "4" Then
                                    mpayby = mpayby & " , " & "เงินโอน" & "  " & Format(sslb.Tables("View_cash").Rows(i).Item("Cashmoney"), "#,###,###,###.00")
                                ElseIf sslb.Tables("View_cash").Rows(i).Item("Paytype") = "5" Then
                                    mpayby = mpayby & " , " & "อื่นๆ" & "  " & Format(sslb.Tables("View_cash").Rows(i).Item("Cashmoney"), "#,###,###,###.00")
                                End If

                            End If

                        Else
                            If i = 0 Then
                                If sslb.Tables("View_cash").Rows(i).Item("Paytype") = "1" Then
                                    mpayby = "Cash" & "  " & Format(sslb.Tables("View_cash").Rows(i).Item("Cashmoney"), "#,###,###,###.00")
                                ElseIf sslb.Tables("View_cash").Rows(i).Item("Paytype") = "2" Then
                                    mpayby = "Credit card" & "  " & Format(sslb.Tables("View_cash").Rows(i).Item("Cashmoney"), "#,###,###,###.00")
                                ElseIf sslb.Tables("View_cash").Rows(i).Item("Paytype") = "3" Then
                                    mpayby = "Cheque" & "  " & Format(sslb.Tables("View_cash").Rows(i).Item("Cashmoney"), "#,###,###,###.00")
                                ElseIf sslb.Tables("View_cash").Rows(i).Item("Paytype") = "4" Then
                                    mpayby = "Transfer money" & "  " & Format(sslb.Tables("View_cash").Rows(i).Item("Cashmoney"), "#,###,###,###.00")
                                ElseIf sslb.Tables("View_cash").Rows(i).Item("Paytype") = "5" Then
                                    mpayby = "Other" & "  " & Format(sslb.Tables("View_cash").Rows(i).Item("Cashmoney"), "#,###,###,###.00")
                                End If

                            Else
                                ' Appending relies on i = 0 having set the text. If the first
                                ' row's code was not mapped, the text begins with the " , "
                                ' separator.
                                If sslb.Tables("View_cash").Rows(i).Item("Paytype") = "1" Then
                                    mpayby = mpayby & " , " & "Cash" & "  " & Format(sslb.Tables("View_cash").Rows(i).Item("Cashmoney"), "#,###,###,###.00")
                                ElseIf sslb.Tables("View_cash").Rows(i).Item("Paytype") = "2" Then
                                    mpayby = mpayby & " , " & "Credit card" & "  " & Format(sslb.Tables("View_cash").Rows(i).Item("Cashmoney"), "#,###,###,###.00")
                                ElseIf sslb.Tables("View_cash").Rows(i).Item("Paytype") = "3" Then
                                    mpayby = mpayby & " , " & "Cheque" & "  " & Format(sslb.Tables("View_cash").Rows(i).Item("Cashmoney"), "#,###,###,###.00")
                                ElseIf sslb.Tables("View_cash").Rows(i).Item("Paytype") = "4" Then
                                    mpayby = mpayby & " , " & "Transfer money" & "  " & Format(sslb.Tables("View_cash").Rows(i).Item("Cashmoney"), "#,###,###,###.00")
                                ElseIf sslb.Tables("View_cash").Rows(i).Item("Paytype") = "5" Then
                                    mpayby = mpayby & " , " & "Other" & "  " & Format(sslb.Tables("View_cash").Rows(i).Item("Cashmoney"), "#,###,###,###.00")
                                End If

                            End If
                        End If
                    End If
                Next

            End If
            ' The script language is set before Load and Compile so that the template's
            ' expressions are compiled as VB.
            mReport.ScriptLanguage = StiReportLanguageType.VB

            mReport.Load(mrep)
            mReport.Compile()

            ' Variables are assigned after Compile, so they go into the compiled report instance
            ' that is shown, printed or designed below.
            mReport("Companyname") = myCompanyName
            mReport("Companybranchcode") = myCompanyBranchcode
            mReport("Companyaddr1") = myCompanyAddr1
            mReport("Companyaddr2") = myCompanyAddr2
            mReport("Companytel") = myCompanyTel
            mReport("Companysname") = myCompanySName
            mReport("Companyfax") = myCompanyFax
            mReport("Companymail") = myCompanyMail
            mReport("Companyreg") = myCompanyReg
            mReport("Companytax") = myCompanyTax
            mReport("Companyweb") = myCompanyWeb
            mReport("Printname") = myUserName
            mReport("Personname") = mSname
            mReport("Memberscore") = mscore
            mReport("Payby") = mpayby

            ' Point receives the Memberscore column text from Armember, or an empty string for
            ' non-members and members who were not found.
            mReport("Point") = mSlogan

            ' The amount-in-words value comes from ThaiBaht only when the language is TH. Other
            ' languages get an empty string, so templates that reference Thaibaht still resolve
            ' the variable.
            If myLanguage = "TH" Then
                mReport("Thaibaht") = ThaiBaht(TxtTotalall.Value)
            Else
                mReport("Thaibaht") = ""
            End If

            ' The whole DataSet is registered, so the template can use the View_sale table and,
            ' when sale rows existed, the View_cash table.
            mReport.RegData(sslb)
            If mChkprintdata = "P" Then
                ' With preview set to "Y", the report opens in the viewer; otherwise Print(False)
                ' sends it to the printer without showing a print dialog.
                If myModule.myPrintbillpreview = "Y" Then
                    mReport.Show()
                Else
                    mReport.Print(False)
                End If
            Else
                mReport.Design()
            End If

            ' The log entry is written only after the report step has finished without throwing.
            ' The code "P" records a print and "S" records a design session, each keyed by the
            ' form's caption, name and document number.
            Select Case myModule.myDatabasetype
                Case 0
                    ' A fresh command of the matching provider replaces the shared myCmd, because
                    ' the logging routine receives it together with the connection and its
                    ' transaction.
                    myCmd = New OleDb.OleDbCommand
                    myTrans = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    If mChkprintdata = "P" Then
                        SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "P", "", myConn, myCmd, myTrans)
                    Else
                        SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "S", "", myConn, myCmd, myTrans)
                    End If
                    myTrans.Commit()
                Case 1
                    myCmd = New SqlClient.SqlCommand
                    mySQLTrans = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    If mChkprintdata = "P" Then
                        SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "P", "", myConn, myCmd, mySQLTrans)
                    Else
                        SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "S", "", myConn, myCmd, mySQLTrans)
                    End If
                    mySQLTrans.Commit()
                Case 2
                    myCmd = New MySqlCommand
                    myMySQLTrans = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    If mChkprintdata = "P" Then
                        SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "P", "", myConn, myCmd, myMySQLTrans)
                    Else
                        SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "S", "", myConn, myCmd, myMySQLTrans)
                    End If
                    myMySQLTrans.Commit()
            End Select
            ' The connection is closed here on success; Finally closes it again on every path, and
            ' closing an already-closed ADO.NET connection does nothing.
            myConn.Close()

        Catch ex As Exception

            ' Any failure, including a missing template, a query error or a logging error, ends
            ' here with the message shown. Because the log transaction is committed only at the
            ' end of its block, an exception before that point leaves it uncommitted.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        Finally
            ' Finally restores the normal cursor and closes the connection on every path,
            ' including the empty-result Exit Sub above.
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try

    End Sub
End Class
