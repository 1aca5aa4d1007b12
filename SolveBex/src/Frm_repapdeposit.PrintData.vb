' Builds and shows, or opens for design, one of six deposit reports, each driven by a radio button
' and the date range on the form. PrintData opens the shared connection in myModule and assembles
' a SELECT for the chosen layout, restricted to the current branch. It fills a DataSet, binds it
' to a Stimulsoft .mrt template and either previews or designs it. AddParamValue and
' ApplyParamValues work as a pair: the first collects each user-entered value and returns the
' placeholder text for the SQL, and the second turns the collected list into command parameters in
' the same order. Three of the layouts then re-query the Usercode table row by row to fill a
' Username column.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Partial Public Class Frm_repapdeposit
    Inherits Form

    ''' <summary>
    ''' mChkprintdata = "P" means preview; any other value opens the report designer. The caller's
    ''' permission flags are checked first, so a user without the matching right gets no feedback
    ''' and no database work is done.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        Dim myData As DataSet
        Dim mReport As Stimulsoft.Report.StiReport
        Dim mySQL As String
        Dim myRow As DataRow
        Dim myPath1 As String
        Dim myPath2 As String
        Dim myPath3 As String
        Dim I As Integer
        Dim myPath4 As String
        Dim J As Integer
        Dim myPath5 As String
        Dim myPath6 As String
        Dim K As Integer
        ' Holds the values behind the SQL placeholders for the current query. It is recreated
        ' before each query because AddParamValue numbers placeholders from the list's current
        ' count.
        Dim mParams As System.Collections.Generic.List(Of Object)
        ' Preview is gated by mCanprint and design by mCandesign; only the exact value "N" blocks
        ' either one.
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then
                Exit Sub
            End If
        Else
            If mCandesign = "N" Then
                Exit Sub
            End If
        End If
        ' The provider-specific connection type is chosen from myDatabasetype: 0 for OleDb, 1 for
        ' SQL Server and 2 for MySQL. The same three-way switch is repeated for every adapter
        ' below, so adding a provider means touching each of them.
        Select Case myModule.myDatabasetype
            Case 0
                myModule.myConn = New OleDbConnection
            Case 1
                myModule.myConn = New SqlConnection
            Case 2
                myModule.myConn = New MySqlConnection
        End Select
        ' One report object is reused by whichever option block runs; each block reloads its own
        ' template into it before use.
        mReport = New Stimulsoft.Report.StiReport
        mySQL = ""
        Try
            Cursor.Current = Cursors.WaitCursor
            With myModule.myConn
                ' The connection is made sure to be closed before ConnectionString is assigned,
                ' because ADO.NET connections do not accept a new connection string while open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myModule.myStrConn
                .Open()
            End With
            ' Each report option sits behind its own independent If rather than an ElseIf chain,
            ' so the blocks share no state except the connection, the report object and the
            ' parameter list.
            If RadioButton1.Checked = True Then
                mySQL = "Select * From Apdeposithead "
                ' SeekDate supplies the date literals as SQL text, so the date bounds are part of
                ' the string and not parameters. Between includes both end days.
                mySQL = mySQL & " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                ' Every option limits rows to the current branch, and sorts by Days then Docno so
                ' report grouping sees documents in date order.
                mySQL = mySQL & " And BranchNo='" & myBranchNo & "' "
                mySQL = mySQL & " Order By Days,Docno "
                Select Case myModule.myDatabasetype
                    Case 0
                        myModule.myAdapter = New OleDbDataAdapter
                        myModule.myAdapter.SelectCommand = New OleDbCommand(mySQL, myConn)
                    Case 1
                        myModule.myAdapter = New SqlDataAdapter
                        myModule.myAdapter.SelectCommand = New SqlCommand(mySQL, myConn)
                    Case 2
                        myModule.myAdapter = New MySqlDataAdapter
                        myModule.myAdapter.SelectCommand = New MySqlCommand(mySQL, myConn)
                End Select
                myData = New DataSet
                ' The DataTable name passed to Fill becomes the data source name that the .mrt
                ' template binds to. It must match the name inside the template file.
                myModule.myAdapter.Fill(myData, "Apdeposithead")
                ' The empty-result check applies only to preview. Design mode continues with an
                ' empty table so the layout can still be opened and edited.
                If mChkprintdata = "P" Then
                    If myData.Tables("Apdeposithead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myModule.myConn.Close()
                        Exit Sub
                    End If
                End If
                ' Templates are located by file name under myReportPath, one .mrt per option.
                myPath1 = myReportPath & "\Rep_apdepositbyday.mrt"
                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mReport.Load(myPath1)
                ' Variables are assigned after Compile so they land on the compiled report
                ' instance that is rendered; VB is set as the script language before loading for
                ' that compilation.
                mReport.Compile()
                ' The header line is built from the on-screen label captions and dates.
                ' Concatenating a Date converts it with the current culture's format.
                mReport("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & "  " & LbEndday.Text & ": " & TxtEndday.DateTime.Date & ""
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName
                ' RegData registers every table in the DataSet under its own name, which is how
                ' the template finds "Apdeposithead" or "View_apdeposit".
                mReport.RegData(myData)
                ' Show opens a preview window and Design opens the Stimulsoft designer on the same
                ' data, so a saved template change affects later previews.
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If
            ' Same header query as the first option, plus an optional Apcode filter taken from the
            ' two range text boxes.
            If RadioButton2.Checked = True Then
                mParams = New System.Collections.Generic.List(Of Object)
                mySQL = "Select * From Apdeposithead "
                mySQL = mySQL & " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                ' Both boxes filled gives a Between range. Only one filled gives an exact match on
                ' that box's value, and both empty adds no code filter. For example, begin "A001"
                ' and end "A099" add two values and produce "@p0" and "@p1" (or "?" twice on
                ' OleDb).
                If TxtMultibegin.Text <> "" And TxtMultiend.Text <> "" Then
                    mySQL = mySQL & " And Apcode Between " & AddParamValue(mParams, TxtMultibegin.Text) & " And " & AddParamValue(mParams, TxtMultiend.Text) & " "
                ElseIf TxtMultibegin.Text = "" And TxtMultiend.Text <> "" Then
                    mySQL = mySQL & " And Apcode =" & AddParamValue(mParams, TxtMultiend.Text) & " "
                ElseIf TxtMultibegin.Text <> "" And TxtMultiend.Text = "" Then
                    mySQL = mySQL & " And Apcode=" & AddParamValue(mParams, TxtMultibegin.Text) & " "
                End If
                mySQL = mySQL & " And BranchNo='" & myBranchNo & "' "
                mySQL = mySQL & " Order By Days,Docno "
                Select Case myModule.myDatabasetype
                    Case 0
                        myModule.myAdapter = New OleDbDataAdapter
                        myModule.myAdapter.SelectCommand = New OleDbCommand(mySQL, myConn)
                    Case 1
                        myModule.myAdapter = New SqlDataAdapter
                        myModule.myAdapter.SelectCommand = New SqlCommand(mySQL, myConn)
                    Case 2
                        myModule.myAdapter = New MySqlDataAdapter
                        myModule.myAdapter.SelectCommand = New MySqlCommand(mySQL, myConn)
                End Select
                ' Parameters must be attached after the command is created and before Fill, in the
                ' same order the placeholders were appended to mySQL.
                ApplyParamValues(myModule.myAdapter.SelectCommand, mParams)
                myData = New DataSet
                myModule.myAdapter.Fill(myData, "Apdeposithead")
                If mChkprintdata = "P" Then
                    If myData.Tables("Apdeposithead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myModule.myConn.Close()
                        Exit Sub
                    End If
                End If
                myPath2 = myReportPath & "\Rep_apdepositbyapcode.mrt"
                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mReport.Load(myPath2)
                mReport.Compile()
                mReport("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & "  " & LbEndday.Text & ": " & TxtEndday.DateTime.Date & "  " & LbMultibegin.Text & ": " & TxtMultibegin.Text & "  " & LbMultiend.Text & ": " & TxtMultiend.Text & ""
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName
                mReport.RegData(myData)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If
            ' Groups by user code. The Username column is created by aliasing Apname so that the
            ' per-row lookup below has a column to write into.
            If RadioButton3.Checked = True Then
                mParams = New System.Collections.Generic.List(Of Object)
                ' "Apname As Username" only reserves a Username column; its values are replaced
                ' for every row by the lookup loop.
                mySQL = "Select Apdeposithead.*,Apname As Username From Apdeposithead "
                mySQL = mySQL & " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                If TxtMultibegin.Text <> "" And TxtMultiend.Text <> "" Then
                    mySQL = mySQL & " And Usercode Between " & AddParamValue(mParams, TxtMultibegin.Text) & " And " & AddParamValue(mParams, TxtMultiend.Text) & " "
                ElseIf TxtMultibegin.Text = "" And TxtMultiend.Text <> "" Then
                    mySQL = mySQL & " And Usercode =" & AddParamValue(mParams, TxtMultiend.Text) & " "
                ElseIf TxtMultibegin.Text <> "" And TxtMultiend.Text = "" Then
                    mySQL = mySQL & " And Usercode =" & AddParamValue(mParams, TxtMultibegin.Text) & " "
                End If
                mySQL = mySQL & " And BranchNo='" & myBranchNo & "' "
                mySQL = mySQL & " Order By Days,Docno "
                Select Case myModule.myDatabasetype
                    Case 0
                        myModule.myAdapter = New OleDbDataAdapter
                        myModule.myAdapter.SelectCommand = New OleDbCommand(mySQL, myConn)
                    Case 1
                        myModule.myAdapter = New SqlDataAdapter
                        myModule.myAdapter.SelectCommand = New SqlCommand(mySQL, myConn)
                    Case 2
                        myModule.myAdapter = New MySqlDataAdapter
                        myModule.myAdapter.SelectCommand = New MySqlCommand(mySQL, myConn)
                End Select
                ApplyParamValues(myModule.myAdapter.SelectCommand, mParams)
                myData = New DataSet
                myModule.myAdapter.Fill(myData, "Apdeposithead")
                If mChkprintdata = "P" Then
                    If myData.Tables("Apdeposithead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myModule.myConn.Close()
                        Exit Sub
                    End If
                End If
                ' One query per header row against the Usercode table, so the cost grows with the
                ' number of rows returned. The loop runs on the already-open shared connection.
                For I = 0 To myData.Tables("Apdeposithead").Rows.Count - 1
                    mParams = New System.Collections.Generic.List(Of Object)
                    ' The row's Usercode is converted with ToString, so a DBNull becomes an empty
                    ' string and is passed as that value.
                    mySQL = "Select * From Usercode Where Usercode=" & AddParamValue(mParams, myData.Tables("Apdeposithead").Rows(I).Item("Usercode").ToString()) & " "
                    With myModule.myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySQL
                        .Connection = myModule.myConn
                        ' ApplyParamValues clears the shared command's old parameters before
                        ' adding the new one, so a leftover parameter from an earlier call cannot
                        ' shift placeholder positions.
                        ApplyParamValues(myModule.myCmd, mParams)
                        mySqldr = .ExecuteReader
                    End With
                    ' HasRows reports whether the query returned anything at all. When it did, the
                    ' first row's Username is copied; otherwise the column is set to "" rather
                    ' than keeping the Apname value from the main query.
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        myData.Tables("Apdeposithead").Rows(I).Item("Username") = mySqldr.Item("Username")
                    Else
                        myData.Tables("Apdeposithead").Rows(I).Item("Username") = ""
                    End If
                    ' The reader is closed before the next iteration because a connection can
                    ' carry only one open reader at a time under the default provider settings,
                    ' and the next ExecuteReader reuses myConn.
                    mySqldr.Close()
                    ' This clears the shared myCmd so its parameter is not left attached for other
                    ' code that uses the same command object.
                    myModule.myCmd.Parameters.Clear()
                Next
                myPath3 = myReportPath & "\Rep_apdepositbyusercode.mrt"
                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mReport.Load(myPath3)
                mReport.Compile()
                ' The range labels here are LbUserbegin and LbUserend, while the values still come
                ' from the shared TxtMultibegin and TxtMultiend boxes used by the code-based
                ' options.
                mReport("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & "  " & LbEndday.Text & ": " & TxtEndday.DateTime.Date & "  " & LbUserbegin.Text & ": " & TxtMultibegin.Text & "  " & LbUserend.Text & ": " & TxtMultiend.Text & ""
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName
                mReport.RegData(myData)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If
            ' Detail-by-day report on View_apdeposit with no code filter, so no parameters are
            ' used and ApplyParamValues is not called.
            If RadioButton4.Checked = True Then
                ' As in the user-code options, Apname is aliased to create the Username column
                ' that the loop below overwrites.
                mySQL = "Select View_apdeposit.*,Apname As Username From View_apdeposit "
                mySQL = mySQL & " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                mySQL = mySQL & " And BranchNo='" & myBranchNo & "' "
                mySQL = mySQL & " Order By Days,Docno "
                Select Case myModule.myDatabasetype
                    Case 0
                        myModule.myAdapter = New OleDbDataAdapter
                        myModule.myAdapter.SelectCommand = New OleDbCommand(mySQL, myConn)
                    Case 1
                        myModule.myAdapter = New SqlDataAdapter
                        myModule.myAdapter.SelectCommand = New SqlCommand(mySQL, myConn)
                    Case 2
                        myModule.myAdapter = New MySqlDataAdapter
                        myModule.myAdapter.SelectCommand = New MySqlCommand(mySQL, myConn)
                End Select
                myData = New DataSet
                ' This table is named "View_apdeposit", so the empty check, the loop and the
                ' detail templates all refer to that name.
                myModule.myAdapter.Fill(myData, "View_apdeposit")
                If mChkprintdata = "P" Then
                    If myData.Tables("View_apdeposit").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myModule.myConn.Close()
                        Exit Sub
                    End If
                End If
                ' Same per-row Username lookup as the summary-by-user option, indexed with J over
                ' the view's rows.
                For J = 0 To myData.Tables("View_apdeposit").Rows.Count - 1
                    mParams = New System.Collections.Generic.List(Of Object)
                    mySQL = "Select * From Usercode Where Usercode=" & AddParamValue(mParams, myData.Tables("View_apdeposit").Rows(J).Item("Usercode").ToString()) & " "
                    With myModule.myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySQL
                        .Connection = myModule.myConn
                        ApplyParamValues(myModule.myCmd, mParams)
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        myData.Tables("View_apdeposit").Rows(J).Item("Username") = mySqldr.Item("Username")
                    Else
                        myData.Tables("View_apdeposit").Rows(J).Item("Username") = ""
                    End If
                    mySqldr.Close()
                    myModule.myCmd.Parameters.Clear()
                Next
                ' The detail-by-day template gets the same date-only header as the summary-by-day
                ' report.
                myPath4 = myReportPath & "\Rep_apdepositdetailbyday.mrt"
                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mReport.Load(myPath4)
                mReport.Compile()
                mReport("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & "  " & LbEndday.Text & ": " & TxtEndday.DateTime.Date & ""
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName
                mReport.RegData(myData)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If
            ' Detail report filtered by Apcode using the same empty and non-empty rules as the
            ' summary-by-code option, but read from View_apdeposit.
            If RadioButton5.Checked = True Then
                mParams = New System.Collections.Generic.List(Of Object)
                mySQL = "Select * From View_apdeposit "
                mySQL = mySQL & " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                If TxtMultibegin.Text <> "" And TxtMultiend.Text <> "" Then
                    mySQL = mySQL & " And Apcode Between " & AddParamValue(mParams, TxtMultibegin.Text) & " And " & AddParamValue(mParams, TxtMultiend.Text) & " "
                ElseIf TxtMultibegin.Text = "" And TxtMultiend.Text <> "" Then
                    mySQL = mySQL & " And Apcode =" & AddParamValue(mParams, TxtMultiend.Text) & " "
                ElseIf TxtMultibegin.Text <> "" And TxtMultiend.Text = "" Then
                    mySQL = mySQL & " And Apcode=" & AddParamValue(mParams, TxtMultibegin.Text) & " "
                End If
                mySQL = mySQL & " And BranchNo='" & myBranchNo & "' "
                mySQL = mySQL & " Order By Days,Docno "
                Select Case myModule.myDatabasetype
                    Case 0
                        myModule.myAdapter = New OleDbDataAdapter
                        myModule.myAdapter.SelectCommand = New OleDbCommand(mySQL, myConn)
                    Case 1
                        myModule.myAdapter = New SqlDataAdapter
                        myModule.myAdapter.SelectCommand = New SqlCommand(mySQL, myConn)
                    Case 2
                        myModule.myAdapter = New MySqlDataAdapter
                        myModule.myAdapter.SelectCommand = New MySqlCommand(mySQL, myConn)
                End Select
                ApplyParamValues(myModule.myAdapter.SelectCommand, mParams)
                myData = New DataSet
                myModule.myAdapter.Fill(myData, "View_apdeposit")
                If mChkprintdata = "P" Then
                    If myData.Tables("View_apdeposit").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myModule.myConn.Close()
                        Exit Sub
                    End If
                End If
                ' No Username lookup is done here; the view's own columns are passed to the
                ' template unchanged.
                myPath5 = myReportPath & "\Rep_apdepositdetailbyapcode.mrt"
                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mReport.Load(myPath5)
                mReport.Compile()
                mReport("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & "  " & LbEndday.Text & ": " & TxtEndday.DateTime.Date & "  " & LbMultibegin.Text & ": " & TxtMultibegin.Text & "  " & LbMultiend.Text & ": " & TxtMultiend.Text & ""
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName
                mReport.RegData(myData)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If
            ' Detail report filtered by Usercode, combining the optional user range with the
            ' per-row Username lookup.
            If RadioButton6.Checked = True Then
                mParams = New System.Collections.Generic.List(Of Object)
                ' The Username alias again only reserves the column that the K loop fills from the
                ' Usercode table.
                mySQL = "Select View_apdeposit.*,Apname As Username  From View_apdeposit "
                mySQL = mySQL & " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                If TxtMultibegin.Text <> "" And TxtMultiend.Text <> "" Then
                    mySQL = mySQL & " And Usercode Between " & AddParamValue(mParams, TxtMultibegin.Text) & " And " & AddParamValue(mParams, TxtMultiend.Text) & " "
                ElseIf TxtMultibegin.Text = "" And TxtMultiend.Text <> "" Then
                    mySQL = mySQL & " And Usercode =" & AddParamValue(mParams, TxtMultiend.Text) & " "
                ElseIf TxtMultibegin.Text <> "" And TxtMultiend.Text = "" Then
                    mySQL = mySQL & " And Usercode =" & AddParamValue(mParams, TxtMultibegin.Text) & " "
                End If
                mySQL = mySQL & " And BranchNo='" & myBranchNo & "' "
                mySQL = mySQL & " Order By Days,Docno "
                Select Case myModule.myDatabasetype
                    Case 0
                        myModule.myAdapter = New OleDbDataAdapter
                        myModule.myAdapter.SelectCommand = New OleDbCommand(mySQL, myConn)
                    Case 1
                        myModule.myAdapter = New SqlDataAdapter
                        myModule.myAdapter.SelectCommand = New SqlCommand(mySQL, myConn)
                    Case 2
                        myModule.myAdapter = New MySqlDataAdapter
                        myModule.myAdapter.SelectCommand = New MySqlCommand(mySQL, myConn)
                End Select
                ApplyParamValues(myModule.myAdapter.SelectCommand, mParams)
                myData = New DataSet
                myModule.myAdapter.Fill(myData, "View_apdeposit")
                If mChkprintdata = "P" Then
                    If myData.Tables("View_apdeposit").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myModule.myConn.Close()
                        Exit Sub
                    End If
                End If
                ' Each row's Usercode is looked up separately. A code missing from Usercode leaves
                ' Username as an empty string.
                For K = 0 To myData.Tables("View_apdeposit").Rows.Count - 1
                    mParams = New System.Collections.Generic.List(Of Object)
                    mySQL = "Select * From Usercode Where Usercode=" & AddParamValue(mParams, myData.Tables("View_apdeposit").Rows(K).Item("Usercode").ToString()) & " "
                    With myModule.myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySQL
                        .Connection = myModule.myConn
                        ApplyParamValues(myModule.myCmd, mParams)
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        myData.Tables("View_apdeposit").Rows(K).Item("Username") = mySqldr.Item("Username")
                    Else
                        myData.Tables("View_apdeposit").Rows(K).Item("Username") = ""
                    End If
                    mySqldr.Close()
                    myModule.myCmd.Parameters.Clear()
                Next
                ' The header for this option uses the user-range labels with the shared range text
                ' boxes.
                myPath6 = myReportPath & "\Rep_apdepositdetailbyusercode.mrt"
                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mReport.Load(myPath6)
                mReport.Compile()
                mReport("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & "  " & LbEndday.Text & ": " & TxtEndday.DateTime.Date & "  " & LbUserbegin.Text & ": " & TxtMultibegin.Text & "  " & LbUserend.Text & ": " & TxtMultiend.Text & ""
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName
                mReport.RegData(myData)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If
            ' This closes the connection on normal completion; the Finally block closes it again,
            ' which covers exceptions and the early Exit Sub paths.
            myModule.myConn.Close()
        Catch ex As Exception
            ' Any failure in connecting, querying, loading or compiling the template is reported
            ' as mErrorMsg followed by the exception text, and the method then returns normally.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' The wait cursor is reset here on every exit path, including the early returns for an
            ' empty result.
            Cursor.Current = Cursors.Default
            myModule.myConn.Close()
        End Try
    End Sub

    Private Function AddParamValue(ByVal mParams As System.Collections.Generic.List(Of Object), ByVal mValue As Object) As String
        mParams.Add(mValue)
        ' OleDb uses positional "?" markers and ignores parameter names, so only the order of
        ' values in mParams decides what each marker receives.
        If myModule.myDatabasetype = 0 Then
            Return "?"
        End If
        ' For SQL Server and MySQL the index is Count - 1, which matches the name ApplyParamValues
        ' gives the value at that index.
        Return "@p" & (mParams.Count - 1)
    End Function

    ''' <summary>
    ''' Turns the collected values into parameters on any provider's command through the IDbCommand
    ''' interface. It must run after the SQL text is final and with the same list that built the
    ''' placeholders.
    ''' </summary>
    Private Sub ApplyParamValues(ByVal mCmd As IDbCommand, ByVal mParams As System.Collections.Generic.List(Of Object))
        Dim mParam As IDbDataParameter
        Dim N As Integer
        ' Clearing first lets the shared myCmd be reused across loop iterations without carrying
        ' parameters from an earlier lookup.
        mCmd.Parameters.Clear()
        For N = 0 To mParams.Count - 1
            mParam = mCmd.CreateParameter()
            ' Names follow the same "@p" plus index scheme as AddParamValue, so named providers
            ' bind by name. On OleDb the name is ignored and list order supplies the values.
            mParam.ParameterName = "@p" & N
            mParam.Value = mParams(N)
            mCmd.Parameters.Add(mParam)
        Next
    End Sub
End Class
