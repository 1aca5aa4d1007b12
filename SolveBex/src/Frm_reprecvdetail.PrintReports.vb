' Builds a receiving-detail report in one of five layouts, picked by radio buttons, and either
' previews it or opens it in the report designer. PrintData opens the shared connection myConn as
' the provider chosen by myDatabasetype. For the active layout it builds a SELECT on View_recv,
' escaping text literals through QuoteSqlValue. It fills a DataSet table named View_recv and, for
' the group and location layouts, fills in a description column with one lookup query per row. It
' then loads that layout's .mrt template, compiles it, sets its header variables and registers the
' DataSet. The shared members myConn, myAdapter, myCmd and mySqldr are reused across steps, so the
' connection must be open before any adapter or reader uses it.
Imports System.Data
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class Frm_reprecvdetail
    Inherits System.Windows.Forms.Form

#Region "PROCEDURE"
    ''' <summary>
    ''' Escapes a value for use inside a single-quoted SQL literal; the caller adds the surrounding
    ''' quotes. Concatenating with "" turns Nothing into an empty string. Doubling single quotes
    ''' turns O'Neil into O''Neil, so the quote stays inside the literal.
    ''' </summary>
    Private Function QuoteSqlValue(ByVal mValue As Object) As String
        Dim mText As String = "" & mValue
        mText = mText.Replace("'", "''")
        ' Only for MySQL (type 2), where a backslash in a string literal acts as an escape by
        ' default. Doubling it turns A\B into A\\B, so the stored backslash is matched literally.
        If myDatabasetype = 2 Then
            mText = mText.Replace("\", "\\")
        End If
        Return mText
    End Function

    ''' <summary>
    ''' "P" means preview through Show; any other value opens the template in the designer. The
    ''' matching permission flag (mCanprint or mCandesign) is checked first, and "N" ends the call
    ''' silently before any database work.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then Exit Sub
        Else
            If mCandesign = "N" Then Exit Sub
        End If

        ' 0 is OleDb, 1 is SQL Server and 2 is MySQL. Each branch below picks its adapter and
        ' command classes with the same switch, so the CType casts on myConn match the connection
        ' created here.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select

        Dim mReport As New Stimulsoft.Report.StiReport
        Dim mSQL As String = ""
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                ' The connection is closed first because a connection string cannot be replaced
                ' while the connection is open. This also resets any state left from an earlier
                ' call.
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            If Me.RadioButton1.Checked = True Then
                mSQL = "Select * From View_recv "
                ' SeekDate's result is concatenated without quotes, so it must already be a
                ' complete date literal for the active database. The range includes both end days.
                mSQL = mSQL & " Where Days Between " & SeekDate(Me.TxtBeginday.DateTime) & " And " & SeekDate(Me.TxtEndday.DateTime) & " "
                ' Buystatus = 'X' and the current BranchNo filter every layout, so each report
                ' covers only the logged-in branch.
                mSQL = mSQL & " And Buystatus ='X' "
                mSQL = mSQL & " And BranchNo='" & QuoteSqlValue(myBranchNo) & "' "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSQL, CType(myConn, OleDb.OleDbConnection))
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSQL, CType(myConn, SqlClient.SqlConnection))
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mSQL, CType(myConn, MySqlConnection))
                End Select
                Dim dst As New DataSet
                ' The table is always named View_recv, even for the aggregated query, because
                ' later lines read it back by that name. The report gets the whole DataSet through
                ' RegData.
                myAdapter.Fill(dst, "View_recv")
                ' The empty-result check runs only in preview mode. In design mode an empty
                ' DataSet still reaches the designer, so the template can be edited when no rows
                ' match.
                If mChkprintdata = "P" Then
                    If dst.Tables("View_recv").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        ' Closing here, before Exit Sub, is repeated in Finally; a second Close on
                        ' an already closed ADO.NET connection does nothing.
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                Dim strPath As String = myReportPath & "\Rep_recvdetailbyday.mrt"
                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mReport.Load(strPath)
                ' Template variables are assigned after Compile, on the compiled report, so the
                ' values are the ones the rendered report uses.
                mReport.Compile()
                ' The header line joins each label's caption with the date part of each picker.
                ' The dates are turned into text by implicit conversion, so their format follows
                ' the current culture.
                mReport("Showcondition") = Me.LbBeginday.Text & ": " & Me.TxtBeginday.DateTime.Date & "  " & Me.LbEndday.Text & ": " & Me.TxtEndday.DateTime.Date
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName
                mReport.RegData(dst)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If
            ' This layout is one row per receipt, filtered by an optional Apcode range and sorted
            ' by Apcode and then day.
            If Me.RadioButton2.Checked = True Then
                mSQL = "Select * From View_recv "
                mSQL = mSQL & " Where Days Between " & SeekDate(Me.TxtBeginday.DateTime) & " And " & SeekDate(Me.TxtEndday.DateTime) & " "
                ' The Multi boxes filter by code. If both are filled, the filter is an inclusive
                ' Between; for example, A001 and A010 give Apcode Between 'A001' And 'A010'. If
                ' only one is filled, the filter is an exact match on that value. If both are
                ' empty, no code filter is added.
                If Me.TxtMultibegin.Text <> "" And Me.TxtMultiend.Text <> "" Then
                    mSQL = mSQL & " And Apcode Between '" & QuoteSqlValue(Me.TxtMultibegin.Text) & "' And '" & QuoteSqlValue(Me.TxtMultiend.Text) & "' "
                ElseIf Me.TxtMultibegin.Text = "" And Me.TxtMultiend.Text <> "" Then
                    mSQL = mSQL & " And Apcode ='" & QuoteSqlValue(Me.TxtMultiend.Text) & "' "
                ElseIf Me.TxtMultibegin.Text <> "" And Me.TxtMultiend.Text = "" Then
                    mSQL = mSQL & " And Apcode ='" & QuoteSqlValue(Me.TxtMultibegin.Text) & "' "
                End If
                mSQL = mSQL & " And BranchNo='" & QuoteSqlValue(myBranchNo) & "' "
                ' The sort puts each Apcode's rows together in day order, which the by-apcode
                ' template relies on for grouping.
                mSQL = mSQL & " And Buystatus ='X' Order by Apcode,Days "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSQL, CType(myConn, OleDb.OleDbConnection))
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSQL, CType(myConn, SqlClient.SqlConnection))
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mSQL, CType(myConn, MySqlConnection))
                End Select
                Dim dst As New DataSet
                myAdapter.Fill(dst, "View_recv")
                If mChkprintdata = "P" Then
                    If dst.Tables("View_recv").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                Dim strPath As String = myReportPath & "\Rep_recvdetailbyapcode.mrt"
                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mReport.Load(strPath)
                mReport.Compile()
                ' The header adds the Multi range captions and values; empty boxes show as an
                ' empty value after the caption.
                mReport("Showcondition") = Me.LbBeginday.Text & ": " & Me.TxtBeginday.DateTime.Date & "  " & Me.LbEndday.Text & ": " & Me.TxtEndday.DateTime.Date & "  " & _
                                            Me.LbMultibegin.Text & ": " & Me.TxtMultibegin.Text & "  " & Me.LbMultiend.Text & ": " & Me.TxtMultiend.Text
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName
                mReport.RegData(dst)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If
            ' This layout sums Quan, Cost, Sumcost, Reduceitemmoney and Amount, giving one row per
            ' distinct Stgroupcode, Stcode, Stdes and Usecount combination.
            If Me.RadioButton3.Checked = True Then
                ' Stdes As Stgroupdes only creates a column to be overwritten by the group lookup
                ' below; it keeps the item description when no group row is found.
                mSQL = "Select Stgroupcode, Stcode, Stdes, Usecount, Stdes As Stgroupdes, Sum(Quan) As Quans, "
                mSQL = mSQL & " Sum(Cost) As Costs, Sum(Sumcost) As Sumcosts, Sum(Reduceitemmoney) As Reduceitemmoneys, "
                mSQL = mSQL & " Sum(Amount) As Amounts From View_recv "
                mSQL = mSQL & " Where Days Between " & SeekDate(Me.TxtBeginday.DateTime) & " And " & SeekDate(Me.TxtEndday.DateTime) & " "
                ' Index 0 of ComboStgroupcode stands for all groups, so the filter is added only
                ' for a specific choice, using the code from GetStgroupcode.
                If Not Me.ComboStgroupcode.SelectedIndex = 0 Then
                    mSQL = mSQL & " And Stgroupcode='" & QuoteSqlValue(GetStgroupcode()) & "' "
                End If
                mSQL = mSQL & " And Buystatus ='X' "
                mSQL = mSQL & " And BranchNo='" & QuoteSqlValue(myBranchNo) & "' "
                mSQL = mSQL & " Group by Stgroupcode, Stcode, Stdes, Usecount"
                mSQL = mSQL & " Order by Stgroupcode "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSQL, CType(myConn, OleDb.OleDbConnection))
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSQL, CType(myConn, SqlClient.SqlConnection))
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mSQL, CType(myConn, MySqlConnection))
                End Select
                Dim dst As New DataSet
                myAdapter.Fill(dst, "View_recv")
                If mChkprintdata = "P" Then
                    If dst.Tables("View_recv").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                Dim i As Integer
                ' Runs one lookup query per result row. Each row's Stgroupdes is replaced with the
                ' description from the Stgroupcode table when a match exists. With 50 grouped
                ' rows, this sends 50 extra queries over the same connection.
                For i = 0 To dst.Tables("View_recv").Rows.Count - 1
                    mSQL = "Select * From Stgroupcode "
                    mSQL = mSQL & " Where Stgroupcode='" & QuoteSqlValue(dst.Tables("View_recv").Rows(i)("Stgroupcode")) & "' "
                    ' myCmd is reused for every lookup and pointed at myConn each time, so it must
                    ' be a command type that fits the current provider.
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSQL
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    ' HasRows reports whether the result set has any rows at all, so this checks
                    ' that the code was found; the Read call before it positions the reader on
                    ' that first row.
                    If mySqldr.HasRows = True Then
                        dst.Tables("View_recv").Rows(i)("Stgroupdes") = mySqldr.Item("Stgroupdes")
                    End If
                    ' The reader is closed on every pass because a connection allows only one open
                    ' reader. The next ExecuteReader, or the final Close, depends on this.
                    mySqldr.close()
                Next
                Dim strPath As String = myReportPath & "\Rep_recvdetailbystgroupcode.mrt"
                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mReport.Load(strPath)
                mReport.Compile()
                mReport("Showcondition") = Me.LbBeginday.Text & ": " & Me.TxtBeginday.DateTime.Date & "  " & Me.LbEndday.Text & ": " & Me.TxtEndday.DateTime.Date & "  " & _
                                            Me.LbStgroupcode.Text & ": " & Me.ComboStgroupcode.Text
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName
                mReport.RegData(dst)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If
            ' This layout works like the Apcode one but filters and sorts by Stcode, using the
            ' same Multi boxes and the by-stcode template.
            If Me.RadioButton4.Checked = True Then
                mSQL = "Select * From View_recv "
                mSQL = mSQL & " Where Days Between " & SeekDate(Me.TxtBeginday.DateTime) & " And " & SeekDate(Me.TxtEndday.DateTime) & " "
                If Me.TxtMultibegin.Text <> "" And Me.TxtMultiend.Text <> "" Then
                    mSQL = mSQL & " And Stcode Between '" & QuoteSqlValue(Me.TxtMultibegin.Text) & "' And '" & QuoteSqlValue(Me.TxtMultiend.Text) & "' "
                ElseIf Me.TxtMultibegin.Text = "" And Me.TxtMultiend.Text <> "" Then
                    mSQL = mSQL & " And Stcode ='" & QuoteSqlValue(Me.TxtMultiend.Text) & "' "
                ElseIf Me.TxtMultibegin.Text <> "" And Me.TxtMultiend.Text = "" Then
                    mSQL = mSQL & " And Stcode ='" & QuoteSqlValue(Me.TxtMultibegin.Text) & "' "
                End If
                mSQL = mSQL & " And BranchNo='" & QuoteSqlValue(myBranchNo) & "' "
                mSQL = mSQL & " And Buystatus ='X' Order by Stcode,Days "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSQL, CType(myConn, OleDb.OleDbConnection))
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSQL, CType(myConn, SqlClient.SqlConnection))
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mSQL, CType(myConn, MySqlConnection))
                End Select
                Dim dst As New DataSet
                myAdapter.Fill(dst, "View_recv")
                If mChkprintdata = "P" Then
                    If dst.Tables("View_recv").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                Dim strPath As String = myReportPath & "\Rep_recvdetailbystcode.mrt"
                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mReport.Load(strPath)
                mReport.Compile()
                ' The header uses the LbStbegin and LbStend captions, not the Multi captions, to
                ' describe the same two text boxes.
                mReport("Showcondition") = Me.LbBeginday.Text & ": " & Me.TxtBeginday.DateTime.Date & "  " & Me.LbEndday.Text & ": " & Me.TxtEndday.DateTime.Date & "  " & _
                                            Me.LbStbegin.Text & ": " & Me.TxtMultibegin.Text & "  " & Me.LbStend.Text & ": " & Me.TxtMultiend.Text
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName
                mReport.RegData(dst)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If
            ' This layout lists receipts by storage location, with the same optional Stcode range
            ' as the previous layout plus a location choice.
            If Me.RadioButton5.Checked = True Then
                ' Stdes As Locationdes adds a placeholder column; every row's value is overwritten
                ' by the location lookup below.
                mSQL = "Select View_recv.*,Stdes As Locationdes From View_recv "
                mSQL = mSQL & " Where Days Between " & SeekDate(Me.TxtBeginday.DateTime) & " And " & SeekDate(Me.TxtEndday.DateTime) & " "
                If Me.TxtMultibegin.Text <> "" And Me.TxtMultiend.Text <> "" Then
                    mSQL = mSQL & " And Stcode Between '" & QuoteSqlValue(Me.TxtMultibegin.Text) & "' And '" & QuoteSqlValue(Me.TxtMultiend.Text) & "' "
                ElseIf Me.TxtMultibegin.Text = "" And Me.TxtMultiend.Text <> "" Then
                    mSQL = mSQL & " And Stcode ='" & QuoteSqlValue(Me.TxtMultiend.Text) & "' "
                ElseIf Me.TxtMultibegin.Text <> "" And Me.TxtMultiend.Text = "" Then
                    mSQL = mSQL & " And Stcode ='" & QuoteSqlValue(Me.TxtMultibegin.Text) & "' "
                End If
                ' Index 0 of ComboLocationmain means all locations; otherwise only rows with the
                ' code from GetLocationcode are kept.
                If Not Me.ComboLocationmain.SelectedIndex = 0 Then
                    mSQL = mSQL & " And Locationcode ='" & QuoteSqlValue(GetLocationcode()) & "' "
                End If
                mSQL = mSQL & " And Buystatus ='X' "
                mSQL = mSQL & " And BranchNo='" & QuoteSqlValue(myBranchNo) & "' "
                ' Rows with an empty location code are always excluded, so every lookup below has
                ' a non-empty code to search for.
                mSQL = mSQL & " And Locationcode<>'' "
                mSQL = mSQL & " Order by Locationcode,Days "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSQL, CType(myConn, OleDb.OleDbConnection))
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSQL, CType(myConn, SqlClient.SqlConnection))
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mSQL, CType(myConn, MySqlConnection))
                End Select
                Dim dst As New DataSet
                myAdapter.Fill(dst, "View_recv")
                If mChkprintdata = "P" Then
                    If dst.Tables("View_recv").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                Dim i As Integer
                ' Unlike the group lookup, a missing location sets Locationdes to an empty string
                ' rather than keeping the Stdes placeholder.
                For i = 0 To dst.Tables("View_recv").Rows.Count - 1
                    mSQL = "Select * From Locationcode "
                    mSQL = mSQL & " Where Locationcode='" & QuoteSqlValue(dst.Tables("View_recv").Rows(i)("Locationcode")) & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSQL
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        dst.Tables("View_recv").Rows(i)("Locationdes") = mySqldr.Item("Locationdes")
                    Else
                        dst.Tables("View_recv").Rows(i)("Locationdes") = ""
                    End If
                    mySqldr.close()
                Next
                ' The template is loaded and compiled only after all descriptions are filled,
                ' because RegData passes the DataSet's contents as they are at that point.
                Dim strPath As String = myReportPath & "\Rep_recvdetailbylocationcode.mrt"
                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mReport.Load(strPath)
                mReport.Compile()
                mReport("Showcondition") = Me.LbBeginday.Text & ": " & Me.TxtBeginday.DateTime.Date & "  " & Me.LbEndday.Text & ": " & Me.TxtEndday.DateTime.Date & "  " & _
                                            Me.LbLocationmain.Text & ": " & Me.ComboLocationmain.Text
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName
                mReport.RegData(dst)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If
            ' This is the normal end of the success path; a preview or designer window may still
            ' be open when the connection closes, because the report already holds the filled
            ' DataSet.
            myConn.Close()
        Catch ex As Exception
            ' Any failure while connecting, querying, loading the template or compiling is shown
            ' as mErrorMsg followed by the exception text. It is not rethrown, so the caller sees
            ' a normal return.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Finally restores the cursor and closes the connection on every exit path, including
            ' the early Exit Sub returns and exceptions.
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub
#End Region

End Class
