' Builds the data for one of fifteen Stimulsoft report templates from the Apcard, Apcode,
' Appayhead, Usercode, View_appay, View_cash and View_apcard tables, then either previews the
' result or opens the template in the designer. PrintData first checks the print or design
' permission flag. It then opens the shared connection myConn for the configured database type and
' runs the block of each RadioButton that reports Checked. Each block concatenates a SELECT from
' the form's date, code-range and document-type inputs, using SqlText for quoted values, and fills
' a new DataSet through the shared myAdapter. Several blocks then overwrite placeholder columns
' row by row with lookups through myCmd and mySqldr. The DataSet is registered with a freshly
' compiled template along with header variables, and Finally closes the connection and resets the
' cursor on every exit from the Try block.
Imports Stimulsoft.Report
Imports System.Data.OleDb
Partial Public Class Frm_repapcard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Turns a field value into text for splicing between single quotes in SQL. Nothing and DBNull
    ''' both become an empty string, and every single quote is doubled. For example AB'C\1 becomes
    ''' AB''C\1, or AB''C\\1 when the MySQL step below also applies.
    ''' </summary>
    Private Function SqlText(ByVal value As Object) As String
        Dim s As String = ""
        If value IsNot Nothing AndAlso Not IsDBNull(value) Then s = value.ToString()
        ' Type 2 is the MySQL branch of every provider switch in PrintData, and MySQL reads a
        ' backslash inside a string literal as an escape, so each backslash is doubled to keep it
        ' literal.
        If myDatabasetype = 2 Then s = s.Replace("\", "\\")
        Return s.Replace("'", "''")
    End Function

    ''' <summary>
    ''' mChkprintdata chooses the outcome. "P" previews the finished report with Report.Show and
    ''' refuses empty results; any other value opens the template with Report.Design even when the
    ''' query returned no rows, so a layout can still be edited. The option comes from RadioButton1
    ''' to RadioButton15, and the filters come from TxtBeginday, TxtEndday, TxtMultibegin,
    ''' TxtMultiend and ComboTypedoc.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        Dim mSql As String

        ' One template path per option, each built from myReportPath and a fixed file name and
        ' used only inside its own block.
        Dim RepName1, RepName2, RepName3, RepName4, RepName5, RepName6 As String
        Dim RepName7, RepName8, RepName9, RepName10, RepName11, RepName12 As String
        Dim RepName13, RepName14, RepName15 As String
        ' n walks the rows of the main result table in the lookup loops; m walks the per-code
        ' Apcard rows in option 12.
        Dim n, m As Integer
        ' Running sum of Totalcredit for one Apcode in option 12, reset to zero before each code
        ' is summed.
        Dim mTotalCredit As Decimal

        ' A value of "N" in mCanprint or mCandesign ends the call before any connection is opened
        ' or cursor is changed, so a user without the right for the requested mode gets no report
        ' and no message.
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then
                Exit Sub
            End If
        Else
            If mCandesign = "N" Then
                Exit Sub
            End If
        End If

        ' Picks the ADO.NET provider for the shared myConn: 0 is OLE DB, 1 is the SQL Server
        ' client and 2 is MySQL. There is no Case Else, so any other value leaves myConn as it was
        ' before the call. The same three numbers pick the adapter and command classes in every
        ' block below.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        ' One StiReport object serves the whole call; each block loads its own template into it
        ' and compiles it before setting variables.
        Dim Report As StiReport = New StiReport()
        Dim DsPrintSub As DataSet
        ' Holds the Apcard rows of a single code in option 12 and is replaced by a new DataSet for
        ' each code.
        Dim DsPrintSub1 As DataSet

        mSql = ""
        Try
            ' The wait cursor stays until Finally restores it, which also covers the early exits
            ' on empty results and any exception.
            Cursor.Current = Cursors.WaitCursor
            With myConn
                ' ConnectionString may only be changed on a closed connection, so an open one is
                ' closed first and then reopened with myStrConn. It stays open through every Fill
                ' and lookup below, because DataAdapter.Fill leaves an already open connection
                ' open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Option 1: Apcard rows with Status 'X' whose Dateline lies in the chosen range.
            ' Apname and Apaddr are selected as copies of Apcode only so the filled table has
            ' those columns to overwrite with the supplier's name and address; a code with no
            ' Apcode record keeps the code itself in both.
            If RadioButton1.Checked = True Then
                mSql = "Select Apcode,Apcode As Apname,Apcode As Apaddr,Refdoc,Dateline,Totalcredit "
                ' SeekDate's result is joined without surrounding quotes, so it has to be a
                ' complete date literal for the active database. Between includes both end dates.
                mSql = mSql & "From Apcard Where Dateline Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                ' Code filter rule used by most options. With both boxes filled, an inclusive
                ' Between applies, so A001 to A005 keeps every code that sorts between them under
                ' the database collation. With only one box filled, the query matches that box
                ' exactly, so begin A001 with an empty end keeps just A001. With both boxes empty,
                ' no code condition is added.
                If Not TxtMultibegin.Text = "" And Not TxtMultiend.Text = "" Then
                    mSql = mSql & " And Apcode Between '" & SqlText(TxtMultibegin.Text) & "' And '" & SqlText(TxtMultiend.Text) & "' "
                ElseIf TxtMultibegin.Text = "" And Not TxtMultiend.Text = "" Then
                    mSql = mSql & " And Apcode ='" & SqlText(TxtMultiend.Text) & "' "
                ElseIf Not TxtMultibegin.Text = "" And TxtMultiend.Text = "" Then
                    mSql = mSql & " And Apcode ='" & SqlText(TxtMultibegin.Text) & "' "
                End If

                ' The clause starts with And, so it depends on the Where opened by the Dateline
                ' condition above.
                mSql = mSql & "And Status='X' "
                ' Grouping on every real selected column merges rows that agree on Apcode, Refdoc,
                ' Dateline and Totalcredit, so two Apcard rows identical in those four fields
                ' print once.
                mSql = mSql & "Group By Apcode,Refdoc,Dateline,Totalcredit "

                ' The adapter and command classes must match the connection class created at the
                ' top, since each command is bound to myConn.
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)
                End Select
                DsPrintSub = New DataSet
                ' The table name given to Fill is the name the template sees after RegData, so it
                ' has to match the data source the .mrt file binds to.
                myAdapter.Fill(DsPrintSub, "Apcard")
                ' One extra query per result row reads the supplier record from Apcode through the
                ' shared myCmd, whose Transaction is set to the shared myTr; a result of n rows
                ' therefore costs n more round trips.
                For n = 0 To DsPrintSub.Tables("Apcard").Rows.Count - 1
                    'Get x from Apcode
                    mSql = "Select * From Apcode Where Apcode='" & SqlText(DsPrintSub.Tables("Apcard").Rows(n).Item("Apcode")) & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                    End With
                    ' Read is called once and its result is not tested; HasRows then decides
                    ' whether the row is updated. If several Apcode records match, only the first
                    ' one read is used.
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        ' Title and name are joined with two spaces, so Aptitle "T" and Apname "N"
                        ' give "T  N"; the address joins Apaddr1 and Apaddr2 the same way.
                        DsPrintSub.Tables("Apcard").Rows(n).Item("Apname") = mySqldr.Item("Aptitle") & "  " & mySqldr.Item("Apname")
                        DsPrintSub.Tables("Apcard").Rows(n).Item("Apaddr") = mySqldr.Item("Apaddr1") & "  " & mySqldr.Item("Apaddr2")
                    End If
                    ' The reader is closed before the next ExecuteReader on the same connection,
                    ' since the SQL Server and MySQL providers allow one open reader per
                    ' connection by default.
                    mySqldr.Close()
                Next

                ' The empty check runs after the lookups and only in print mode. The connection is
                ' closed here and again in Finally, and closing a closed connection has no effect.
                If mChkprintdata = "P" Then
                    If DsPrintSub.Tables("Apcard").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                RepName1 = myReportPath & "\Rep_Apcardbyday.mrt"
                Report.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                ' Load and Compile must come before the indexer assignments below, because
                ' Report("name") = value writes variables of the compiled report.
                Report.Load(RepName1)
                Report.Compile()
                ' Header text for the template: label captions followed by the chosen dates in the
                ' current culture's short date format, and the raw code-range text as typed.
                Report("Showcondition") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                Report("Showcondition2") = LbApcodeBegin.Text & "  " & TxtMultibegin.Text & "    " & LbApcodeEnd.Text & "  " & TxtMultiend.Text
                '---------------------------------
                Report("Companyname") = myCompanyName
                Report("Printname") = myUserName
                ' Registers every table of the DataSet with the report, which binds to them by
                ' table name.
                Report.RegData(DsPrintSub)
                ' Show previews the report; Design opens the designer on the loaded template with
                ' the same data registered.
                If mChkprintdata = "P" Then
                    Report.Show()
                Else
                    Report.Design()
                End If
            End If
            '==========================================================================================
            If RadioButton2.Checked = True Then
                mSql = "Select Apcode,Apcode As Apname,Sum(Totalmoney) As Totalmoneys,Sum(Totalpayment) As Totalpayments,Sum(Totalreduce) As Totalreduces,Sum(Totaladd) As Totaladds,Sum(Totalcredit) As Totalcredits "
                mSql = mSql & "From Apcard Where Status='X' "

                mSql = mSql & "Group By Apcode "
                mSql = mSql & "Having Sum(Totalcredit)  > 0"
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)
                End Select
                DsPrintSub = New DataSet
                myAdapter.Fill(DsPrintSub, "Apcard")
                ' Only the name is looked up here; the query selects no Apaddr column, so the
                ' template receives Apcode, Apname and the five sums.
                For n = 0 To DsPrintSub.Tables("Apcard").Rows.Count - 1
                    'Get x from Apcode
                    mSql = "Select * From Apcode Where Apcode='" & SqlText(DsPrintSub.Tables("Apcard").Rows(n).Item("Apcode")) & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        DsPrintSub.Tables("Apcard").Rows(n).Item("Apname") = mySqldr.Item("Aptitle") & "  " & mySqldr.Item("Apname")
                    End If
                    mySqldr.Close()
                Next

                If mChkprintdata = "P" Then
                    If DsPrintSub.Tables("Apcard").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                ' This template gets no Showcondition variables because the query takes no filter
                ' from the form.
                RepName2 = myReportPath & "\Rep_ApcardbyApcode.mrt"
                Report.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                Report.Load(RepName2)
                Report.Compile()
                '---------------------------------
                Report("Companyname") = myCompanyName
                Report("Printname") = myUserName
                Report.RegData(DsPrintSub)
                If mChkprintdata = "P" Then
                    Report.Show()
                Else
                    Report.Design()
                End If
            End If
            '==========================================================================================
            If RadioButton3.Checked = True Then
                mSql = "Select Apcode,Apcode As Apname,Apcode As Apaddr,Days,Times,Refdoc,Podoc,Totalmoney,Totalpayment,Totalreduce,Totaladd,Totalcredit "
                mSql = mSql & "From Apcard Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                If Not TxtMultibegin.Text = "" And Not TxtMultiend.Text = "" Then
                    mSql = mSql & " And Apcode Between '" & SqlText(TxtMultibegin.Text) & "' And '" & SqlText(TxtMultiend.Text) & "' "
                ElseIf TxtMultibegin.Text = "" And Not TxtMultiend.Text = "" Then
                    mSql = mSql & " And Apcode ='" & SqlText(TxtMultiend.Text) & "' "
                ElseIf Not TxtMultibegin.Text = "" And TxtMultiend.Text = "" Then
                    mSql = mSql & " And Apcode ='" & SqlText(TxtMultibegin.Text) & "' "
                End If

                mSql = mSql & "And Status='X' "
                ' The Group By lists every selected column except the Apcode aliases, so it only
                ' merges rows identical in all of them.
                mSql = mSql & "Group By Apcode,Days,Times,Refdoc,Podoc,Totalmoney,Totalpayment,Totalreduce,Totaladd,Totalcredit "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)
                End Select
                DsPrintSub = New DataSet
                myAdapter.Fill(DsPrintSub, "Apcard")
                ' Same name lookup as option 1; a code with no Apcode record keeps its code in
                ' Apname.
                For n = 0 To DsPrintSub.Tables("Apcard").Rows.Count - 1
                    'Get x from Apcode
                    mSql = "Select * From Apcode Where Apcode='" & SqlText(DsPrintSub.Tables("Apcard").Rows(n).Item("Apcode")) & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        DsPrintSub.Tables("Apcard").Rows(n).Item("Apname") = mySqldr.Item("Aptitle") & "  " & mySqldr.Item("Apname")
                    End If
                    mySqldr.Close()
                Next
                If mChkprintdata = "P" Then
                    If DsPrintSub.Tables("Apcard").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                RepName3 = myReportPath & "\Rep_ApcardbyApcodeday.mrt"
                Report.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                Report.Load(RepName3)
                Report.Compile()
                Report("Showcondition") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                Report("Showcondition2") = LbApcodeBegin.Text & "  " & TxtMultibegin.Text & "    " & LbApcodeEnd.Text & "  " & TxtMultiend.Text
                '---------------------------------
                Report("Companyname") = myCompanyName
                Report("Printname") = myUserName
                Report.RegData(DsPrintSub)
                If mChkprintdata = "P" Then
                    Report.Show()
                Else
                    Report.Design()
                End If
            End If

            '==========================================================================================
            If RadioButton4.Checked = True Then
                mSql = "Select Apcode,Apcode As Apname,Apcode As Apaddr,Days,Times,Refdoc,Dateline,Podoc,Totalmoney,Totalpayment,Totalreduce,Totaladd,Totalcredit "
                mSql = mSql & "From Apcard Where Dateline Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "

                If Not TxtMultibegin.Text = "" And Not TxtMultiend.Text = "" Then
                    mSql = mSql & " And Apcode Between '" & SqlText(TxtMultibegin.Text) & "' And '" & SqlText(TxtMultiend.Text) & "' "
                ElseIf TxtMultibegin.Text = "" And Not TxtMultiend.Text = "" Then
                    mSql = mSql & " And Apcode ='" & SqlText(TxtMultiend.Text) & "' "
                ElseIf Not TxtMultibegin.Text = "" And TxtMultiend.Text = "" Then
                    mSql = mSql & " And Apcode ='" & SqlText(TxtMultibegin.Text) & "' "
                End If

                mSql = mSql & "And Status='X' "
                mSql = mSql & "Group By Apcode,Days,Times,Refdoc,Dateline,Podoc,Totalmoney,Totalpayment,Totalreduce,Totaladd,Totalcredit "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)
                End Select
                DsPrintSub = New DataSet
                myAdapter.Fill(DsPrintSub, "Apcard")
                For n = 0 To DsPrintSub.Tables("Apcard").Rows.Count - 1
                    'Get x from Apcode
                    mSql = "Select * From Apcode Where Apcode='" & SqlText(DsPrintSub.Tables("Apcard").Rows(n).Item("Apcode")) & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        DsPrintSub.Tables("Apcard").Rows(n).Item("Apname") = mySqldr.Item("Aptitle") & "  " & mySqldr.Item("Apname")
                    End If
                    mySqldr.Close()
                Next

                If mChkprintdata = "P" Then
                    If DsPrintSub.Tables("Apcard").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                ' Unlike option 3, this option's rows carry Dateline, and its template is
                ' Rep_apcardbydateline.mrt.
                RepName4 = myReportPath & "\Rep_apcardbydateline.mrt"
                Report.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                Report.Load(RepName4)
                Report.Compile()
                Report("Showcondition") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                Report("Showcondition2") = LbApcodeBegin.Text & "  " & TxtMultibegin.Text & "    " & LbApcodeEnd.Text & "  " & TxtMultiend.Text
                '---------------------------------
                Report("Companyname") = myCompanyName
                Report("Printname") = myUserName
                Report.RegData(DsPrintSub)
                If mChkprintdata = "P" Then
                    Report.Show()
                Else
                    Report.Design()
                End If
            End If
            '==========================================================================================
            If RadioButton5.Checked = True Then
                mSql = "Select * "
                mSql = mSql & "From Appayhead Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & "  "

                mSql = mSql & "Order By Days,Times,Docno "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)
                End Select
                DsPrintSub = New DataSet
                myAdapter.Fill(DsPrintSub, "Appayhead")

                If mChkprintdata = "P" Then
                    If DsPrintSub.Tables("Appayhead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                RepName5 = myReportPath & "\Rep_appaybydays.mrt"
                Report.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                Report.Load(RepName5)
                Report.Compile()
                Report("Showcondition") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                '---------------------------------
                Report("Companyname") = myCompanyName
                Report("Printname") = myUserName
                Report.RegData(DsPrintSub)
                If mChkprintdata = "P" Then
                    Report.Show()
                Else
                    Report.Design()
                End If
            End If
            '==========================================================================================
            If RadioButton6.Checked = True Then
                mSql = "Select * "
                mSql = mSql & "From View_appay Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & "  "
                If Not TxtMultibegin.Text = "" And Not TxtMultiend.Text = "" Then
                    mSql = mSql & " And Apcode Between '" & SqlText(TxtMultibegin.Text) & "' And '" & SqlText(TxtMultiend.Text) & "' "
                ElseIf TxtMultibegin.Text = "" And Not TxtMultiend.Text = "" Then
                    mSql = mSql & " And Apcode ='" & SqlText(TxtMultiend.Text) & "' "
                ElseIf Not TxtMultibegin.Text = "" And TxtMultiend.Text = "" Then
                    mSql = mSql & " And Apcode ='" & SqlText(TxtMultibegin.Text) & "' "
                End If
                mSql = mSql & "Order By Days,Times,Docno,Podoc "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)
                End Select
                DsPrintSub = New DataSet
                myAdapter.Fill(DsPrintSub, "View_appay")

                If mChkprintdata = "P" Then
                    If DsPrintSub.Tables("View_appay").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                RepName6 = myReportPath & "\Rep_appaybyapcode.mrt"
                Report.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                Report.Load(RepName6)
                Report.Compile()
                Report("Showcondition") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                Report("Showcondition2") = LbApcodeBegin.Text & "  " & TxtMultibegin.Text & "    " & LbApcodeEnd.Text & "  " & TxtMultiend.Text
                '---------------------------------
                Report("Companyname") = myCompanyName
                Report("Printname") = myUserName
                Report.RegData(DsPrintSub)
                If mChkprintdata = "P" Then
                    Report.Show()
                Else
                    Report.Design()
                End If
            End If
            '==========================================================================================
            If RadioButton7.Checked = True Then
                mSql = "Select View_appay.*,Apname As Username "
                mSql = mSql & "From View_appay Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & "  "
                If Not TxtMultibegin.Text = "" And Not TxtMultiend.Text = "" Then
                    mSql = mSql & " And Usercode Between '" & SqlText(TxtMultibegin.Text) & "' And '" & SqlText(TxtMultiend.Text) & "' "
                ElseIf TxtMultibegin.Text = "" And Not TxtMultiend.Text = "" Then
                    mSql = mSql & " And Usercode ='" & SqlText(TxtMultiend.Text) & "' "
                ElseIf Not TxtMultibegin.Text = "" And TxtMultiend.Text = "" Then
                    mSql = mSql & " And Usercode ='" & SqlText(TxtMultibegin.Text) & "' "
                End If
                mSql = mSql & "Order By Days,Times,Docno "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)
                End Select
                DsPrintSub = New DataSet
                myAdapter.Fill(DsPrintSub, "View_appay")
                For n = 0 To DsPrintSub.Tables("View_appay").Rows.Count - 1
                    ' If no Usercode record matches, the row keeps the Apname value in its
                    ' Username column.
                    mSql = "Select * From Usercode Where Usercode='" & SqlText(DsPrintSub.Tables("View_appay").Rows(n).Item("Usercode")) & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        DsPrintSub.Tables("View_appay").Rows(n).Item("Username") = mySqldr.Item("Username")
                    End If
                    mySqldr.Close()
                Next

                If mChkprintdata = "P" Then
                    If DsPrintSub.Tables("View_appay").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                RepName7 = myReportPath & "\Rep_appaybyusercode.mrt"
                Report.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                Report.Load(RepName7)
                Report.Compile()
                Report("Showcondition") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                ' The header uses the Usercode labels because in this option the boxes filter
                ' Usercode.
                Report("Showcondition2") = LbUsercodeBegin.Text & "  " & TxtMultibegin.Text & "    " & LbUsercodeEnd.Text & "  " & TxtMultiend.Text
                '---------------------------------
                Report("Companyname") = myCompanyName
                Report("Printname") = myUserName
                Report.RegData(DsPrintSub)
                If mChkprintdata = "P" Then
                    Report.Show()
                Else
                    Report.Design()
                End If
            End If

            '==========================================================================================
            If RadioButton8.Checked = True Then
                mSql = "Select * "
                mSql = mSql & "From View_appay Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & "  "
                mSql = mSql & "Order By Days,Times,Docno,Podoc "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)
                End Select
                DsPrintSub = New DataSet
                myAdapter.Fill(DsPrintSub, "View_appay")

                If mChkprintdata = "P" Then
                    If DsPrintSub.Tables("View_appay").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                RepName8 = myReportPath & "\Rep_appaydetailbyday.mrt"
                Report.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                Report.Load(RepName8)
                Report.Compile()
                Report("Showcondition") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                '---------------------------------
                Report("Companyname") = myCompanyName
                Report("Printname") = myUserName
                Report.RegData(DsPrintSub)
                If mChkprintdata = "P" Then
                    Report.Show()
                Else
                    Report.Design()
                End If
            End If
            '==========================================================================================
            If RadioButton9.Checked = True Then
                mSql = "Select * "
                mSql = mSql & "From View_appay Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & "  "

                If Not TxtMultibegin.Text = "" And Not TxtMultiend.Text = "" Then
                    mSql = mSql & " And Apcode Between '" & SqlText(TxtMultibegin.Text) & "' And '" & SqlText(TxtMultiend.Text) & "' "
                ElseIf TxtMultibegin.Text = "" And Not TxtMultiend.Text = "" Then
                    mSql = mSql & " And Apcode ='" & SqlText(TxtMultiend.Text) & "' "
                ElseIf Not TxtMultibegin.Text = "" And TxtMultiend.Text = "" Then
                    mSql = mSql & " And Apcode ='" & SqlText(TxtMultibegin.Text) & "' "
                End If
                mSql = mSql & "Order By Days,Times,Docno,Podoc "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)
                End Select
                DsPrintSub = New DataSet
                myAdapter.Fill(DsPrintSub, "View_appay")

                If mChkprintdata = "P" Then
                    If DsPrintSub.Tables("View_appay").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                RepName9 = myReportPath & "\Rep_appaydetailbyapcode.mrt"
                Report.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                Report.Load(RepName9)
                Report.Compile()
                Report("Showcondition") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                Report("Showcondition2") = LbApcodeBegin.Text & "  " & TxtMultibegin.Text & "    " & LbApcodeEnd.Text & "  " & TxtMultiend.Text
                '---------------------------------
                Report("Companyname") = myCompanyName
                Report("Printname") = myUserName
                Report.RegData(DsPrintSub)
                If mChkprintdata = "P" Then
                    Report.Show()
                Else
                    Report.Design()
                End If
            End If
            '=====================Rep_appayhistorybydoc=========================================
            If RadioButton10.Checked = True Then
                mSql = "Select * From Apcard inner join View_appay on Apcard.Refdoc = View_appay.Refdoc "
                If Not TxtMultibegin.Text = "" And Not TxtMultiend.Text = "" Then
                    ' Where is written here rather than And, because this query has no earlier
                    ' condition.
                    mSql = mSql & " Where Apcard.Refdoc Between '" & SqlText(TxtMultibegin.Text) & "' And '" & SqlText(TxtMultiend.Text) & "' "
                ElseIf TxtMultibegin.Text = "" And Not TxtMultiend.Text = "" Then
                    mSql = mSql & " Where Apcard.Refdoc ='" & SqlText(TxtMultiend.Text) & "' "
                ElseIf Not TxtMultibegin.Text = "" And TxtMultiend.Text = "" Then
                    mSql = mSql & " Where Apcard.Refdoc ='" & SqlText(TxtMultibegin.Text) & "' "
                End If
                mSql = mSql & "Order By Apcard.Days,Apcard.Refdoc "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)
                End Select
                DsPrintSub = New DataSet
                ' The joined result is stored as table Apcard even though it holds columns from
                ' both sources; the template expects that name.
                myAdapter.Fill(DsPrintSub, "Apcard")

                If mChkprintdata = "P" Then
                    If DsPrintSub.Tables("Apcard").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                RepName10 = myReportPath & "\Rep_appayhistorybydoc.mrt"
                Report.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                Report.Load(RepName10)
                Report.Compile()
                Report("Showcondition") = LbRefdocBegin.Text & "  " & TxtMultibegin.Text & "    " & LbRefdocEnd.Text & "  " & TxtMultiend.Text
                '---------------------------------
                Report("Companyname") = myCompanyName
                Report("Printname") = myUserName
                Report.RegData(DsPrintSub)
                If mChkprintdata = "P" Then
                    Report.Show()
                Else
                    Report.Design()
                End If
            End If
            '==========================================================================================
            If RadioButton11.Checked = True Then
                mSql = "Select View_appay.*,Item As CountDays From View_appay "
                If Not TxtMultibegin.Text = "" And Not TxtMultiend.Text = "" Then
                    mSql = mSql & " Where Apcode Between '" & SqlText(TxtMultibegin.Text) & "' And '" & SqlText(TxtMultiend.Text) & "' "
                ElseIf TxtMultibegin.Text = "" And Not TxtMultiend.Text = "" Then
                    mSql = mSql & " Where Apcode ='" & SqlText(TxtMultiend.Text) & "' "
                ElseIf Not TxtMultibegin.Text = "" And TxtMultiend.Text = "" Then
                    mSql = mSql & " Where Apcode ='" & SqlText(TxtMultibegin.Text) & "' "
                End If
                mSql = mSql & "Order By Docno,Days,Times "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)
                End Select
                DsPrintSub = New DataSet
                myAdapter.Fill(DsPrintSub, "View_appay")
                For n = 0 To DsPrintSub.Tables("View_appay").Rows.Count - 1
                    ' CountDays is the number of day boundaries from Dateline to Days, so a
                    ' Dateline on the 10th and a Days on the 15th give 5. A Days earlier than
                    ' Dateline gives a negative number. A DBNull in either column cannot convert
                    ' to a date, so the exception ends in the Catch message.
                    DsPrintSub.Tables("View_appay").Rows(n).Item("CountDays") = DateDiff(DateInterval.Day, DsPrintSub.Tables("View_appay").Rows(n).Item("Dateline"), DsPrintSub.Tables("View_appay").Rows(n).Item("Days"))
                Next

                If mChkprintdata = "P" Then
                    If DsPrintSub.Tables("View_appay").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                RepName11 = myReportPath & "\Rep_appayanalysisbyapcode.mrt"
                Report.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                Report.Load(RepName11)
                Report.Compile()
                Report("Showcondition") = LbApcodeBegin.Text & "  " & TxtMultibegin.Text & "    " & LbApcodeEnd.Text & "  " & TxtMultiend.Text
                '---------------------------------
                Report("Companyname") = myCompanyName
                Report("Printname") = myUserName
                Report.RegData(DsPrintSub)
                If mChkprintdata = "P" Then
                    Report.Show()
                Else
                    Report.Design()
                End If
            End If
            '----------------------------------------------------
            If RadioButton12.Checked = True Then
                mSql = "Select Apcode,Aptitle,Apname,Apcreditmoney,Apcreditmoney As Apcreditremain,Apcode As Status From Apcode "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)
                End Select
                DsPrintSub = New DataSet
                myAdapter.Fill(DsPrintSub, "Apcode")

                For n = 0 To DsPrintSub.Tables("Apcode").Rows.Count - 1
                    mTotalCredit = 0
                    ' This query reads all Apcard rows of the code without the Status='X'
                    ' condition the other options use. It runs once per Apcode record and replaces
                    ' myAdapter each time.
                    mSql = "Select * From Apcard Where Apcode='" & SqlText(DsPrintSub.Tables("Apcode").Rows(n).Item("Apcode")) & "' "

                    Select Case myDatabasetype
                        Case 0
                            myAdapter = New OleDb.OleDbDataAdapter
                            myAdapter.SelectCommand = New OleDbCommand(mSql, myConn)
                        Case 1
                            myAdapter = New SqlClient.SqlDataAdapter
                            myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                        Case 2
                            myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                            myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)
                    End Select
                    DsPrintSub1 = New DataSet
                    myAdapter.Fill(DsPrintSub1, "Apcard")
                    For m = 0 To DsPrintSub1.Tables("Apcard").Rows.Count - 1
                        ' The equality test repeats the Where condition. Comparing two Object
                        ' items and adding an Object to a Decimal both rely on late binding.
                        If DsPrintSub.Tables("Apcode").Rows(n).Item("Apcode") = DsPrintSub1.Tables("Apcard").Rows(m).Item("Apcode") Then
                            mTotalCredit = mTotalCredit + DsPrintSub1.Tables("Apcard").Rows(m).Item("Totalcredit")
                        End If
                    Next
                    DsPrintSub.Tables("Apcode").Rows(n).Item("Apcreditremain") = mTotalCredit
                    ' The test is strictly greater than. With an Apcreditmoney of 10000, credits
                    ' of 6000 and 5000 sum to 11000 and get "[ OVER ]", while a sum of exactly
                    ' 10000 gets an empty string.
                    If mTotalCredit > DsPrintSub.Tables("Apcode").Rows(n).Item("Apcreditmoney") Then
                        DsPrintSub.Tables("Apcode").Rows(n).Item("Status") = "[ OVER ]"
                    Else
                        DsPrintSub.Tables("Apcode").Rows(n).Item("Status") = ""
                    End If
                Next

                If mChkprintdata = "P" Then
                    If DsPrintSub.Tables("Apcode").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                RepName12 = myReportPath & "\Rep_appaycreditover.mrt"
                Report.ScriptLanguage = StiReportLanguageType.VB
                Report.Load(RepName12)
                Report.Compile()
                Report("Companyname") = myCompanyName
                Report("Printname") = myUserName
                Report.RegData(DsPrintSub)
                If mChkprintdata = "P" Then
                    Report.Show()
                Else
                    Report.Design()
                End If
            End If
            '----------------------------------------------------
            If RadioButton13.Checked = True Then
                mSql = "Select Transday,Roundcode,Personcode,Personname,Cashstatus,Paytype,Sum(Cashmoney) As Totalcash,BranchNo "
                mSql = mSql & "From View_cash Where Transday Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                ' ComboTypedoc index 0 keeps all three Srcdoc values Frm_appay, Frm_apreduce and
                ' Frm_apadd, and indexes 1 to 3 keep one each. Any other index, such as -1 when
                ' nothing is selected, adds no Srcdoc condition, so every source document type in
                ' the branch is included.
                If ComboTypedoc.SelectedIndex = 0 Then
                    mSql = mSql & " And (Srcdoc = 'Frm_appay' or Srcdoc = 'Frm_apreduce' or Srcdoc = 'Frm_apadd') "
                ElseIf ComboTypedoc.SelectedIndex = 1 Then
                    mSql = mSql & " And Srcdoc = 'Frm_appay' "
                ElseIf ComboTypedoc.SelectedIndex = 2 Then
                    mSql = mSql & " And Srcdoc = 'Frm_apreduce' "
                ElseIf ComboTypedoc.SelectedIndex = 3 Then
                    mSql = mSql & " And Srcdoc = 'Frm_apadd' "
                End If
                mSql = mSql & " And BranchNo='" & SqlText(myBranchNo) & "' "
                mSql = mSql & "Group By Transday,Roundcode,Personcode,Personname,Cashstatus,Paytype,BranchNo "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)
                End Select
                DsPrintSub = New DataSet
                myAdapter.Fill(DsPrintSub, "View_cash")

                If mChkprintdata = "P" Then
                    If DsPrintSub.Tables("View_cash").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                RepName13 = myReportPath & "\Rep_apcardbydaytypedoc.mrt"
                Report.ScriptLanguage = StiReportLanguageType.VB
                Report.Load(RepName13)
                Report.Compile()
                ' The header appends ComboTypedoc.Text so the printed report shows which document
                ' types were chosen.
                Report("Showcondition") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "      " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString & "  " & LbTypedoc.Text & ": " & ComboTypedoc.Text
                Report("Companyname") = myCompanyName
                Report("Printname") = myUserName
                Report.RegData(DsPrintSub)
                If mChkprintdata = "P" Then
                    Report.Show()
                Else
                    Report.Design()
                End If
            End If
            '----------------------------------------------------
            If RadioButton14.Checked = True Then
                mSql = "Select Transday,Srcdoc,Roundcode,Machineno,Personcode,Personname,Cashstatus,Refdoc,Srcdes,Part,Accdays,Accnumber,Cashmoney,Totalcashmoney,BranchNo,BranchNo As Branchname "
                mSql = mSql & "From View_cash Where Transday Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                If ComboTypedoc.SelectedIndex = 0 Then
                    mSql = mSql & " And (Srcdoc = 'Frm_appay' or Srcdoc = 'Frm_apreduce' or Srcdoc = 'Frm_apadd') "
                ElseIf ComboTypedoc.SelectedIndex = 1 Then
                    mSql = mSql & " And Srcdoc = 'Frm_appay' "
                ElseIf ComboTypedoc.SelectedIndex = 2 Then
                    mSql = mSql & " And Srcdoc = 'Frm_apreduce' "
                ElseIf ComboTypedoc.SelectedIndex = 3 Then
                    mSql = mSql & " And Srcdoc = 'Frm_apadd' "
                End If
                mSql = mSql & " And BranchNo='" & SqlText(myBranchNo) & "' "
                ' Every non-aliased selected column is grouped, so only rows identical in all of
                ' them are merged.
                mSql = mSql & "Group By Transday,Srcdoc,Roundcode,Machineno,Personcode,Personname,Cashstatus,Refdoc,Srcdes,Part,Accdays,Accnumber,Cashmoney,Totalcashmoney,BranchNo "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)
                End Select
                DsPrintSub = New DataSet
                myAdapter.Fill(DsPrintSub, "View_cash")

                If mChkprintdata = "P" Then
                    If DsPrintSub.Tables("View_cash").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                RepName14 = myReportPath & "\Rep_apcarddetailbydaytypedoc.mrt"
                Report.ScriptLanguage = StiReportLanguageType.VB
                Report.Load(RepName14)
                Report.Compile()
                Report("Showcondition") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "      " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString & "  " & LbTypedoc.Text & ": " & ComboTypedoc.Text
                Report("Companyname") = myCompanyName
                Report("Printname") = myUserName
                Report.RegData(DsPrintSub)
                If mChkprintdata = "P" Then
                    Report.Show()
                Else
                    Report.Design()
                End If
            End If
            '==========================================================================================
            If RadioButton15.Checked = True Then
                mSql = "Select Days,Refdoc,Dateline,Apcode,Aptitle,Apname,Totalmoney,Totalpayment,Totalreduce,Totaladd,Totalcredit "
                ' Both fixed conditions open the Where clause, so the code filter below is
                ' appended with And.
                mSql = mSql & " From View_apcard Where Totalcredit > 0 And Status = 'X'"

                If Not TxtMultibegin.Text = "" And Not TxtMultiend.Text = "" Then
                    mSql = mSql & " And Apcode Between '" & SqlText(TxtMultibegin.Text) & "' And '" & SqlText(TxtMultiend.Text) & "' "
                ElseIf TxtMultibegin.Text = "" And Not TxtMultiend.Text = "" Then
                    mSql = mSql & " And Apcode ='" & SqlText(TxtMultiend.Text) & "' "
                ElseIf Not TxtMultibegin.Text = "" And TxtMultiend.Text = "" Then
                    mSql = mSql & " And Apcode ='" & SqlText(TxtMultibegin.Text) & "' "
                End If
                mSql = mSql & " Order by Apcode,Days"
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)
                End Select
                DsPrintSub = New DataSet
                myAdapter.Fill(DsPrintSub, "View_apcard")

                If mChkprintdata = "P" Then
                    If DsPrintSub.Tables("View_apcard").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                RepName15 = myReportPath & "\Rep_apcarddetailbyarcode.mrt"
                Report.ScriptLanguage = StiReportLanguageType.VB
                Report.Load(RepName15)
                Report.Compile()
                ' The header shows only the code range, because this option ignores the date
                ' pickers.
                Report("Showcondition") = LbApcodeBegin.Text & ": " & TxtMultibegin.Text & "    " & LbApcodeEnd.Text & ": " & TxtMultiend.Text
                Report("Companyname") = myCompanyName
                Report("Printname") = myUserName
                Report.RegData(DsPrintSub)
                If mChkprintdata = "P" Then
                    Report.Show()
                Else
                    Report.Design()
                End If
            End If
            ' Closes the connection once the checked block has finished; Finally closes it again,
            ' which has no effect on a closed connection.
            myConn.Close()


        Catch ex As Exception
            ' Any failure while building SQL, filling, looking up or loading and compiling a
            ' template lands here and shows mErrorMsg followed by the exception text. A failure
            ' before Show or Design means no report appears.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Runs on every exit from the Try block, including the early Exit Sub after an empty
            ' result, so the cursor is reset and the connection closed each time.
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

End Class
