' Builds and shows the Apreduce reports for this form. PrintData runs one query for each checked
' radio button against the Apreducehead table or the View_apreduce view. It loads the matching
' Stimulsoft template from myReportPath, sets the header variables, and then either previews the
' report or opens it in the designer. ParamMark and BindParams work as a pair: ParamMark appends
' each bound value to a list and returns the placeholder written into the SQL, and BindParams
' later copies that list onto the command in the same order. The connection, adapter, command and
' reader are form-level fields shared across the class, and each query path points them at its own
' SQL before use.
Imports System.Collections.Generic
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports Stimulsoft.Report
Partial Public Class Frm_repapreduce
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the report for whichever of RadioButton1 to RadioButton9 is checked. When mChkprintdata
    ''' is "P" the report is previewed with Show; any other value opens Design. Printing needs
    ''' mCanprint, and designing needs mCandesign, to be other than "N"; otherwise the method
    ''' returns at once. An empty result stops with mNotFoundMsg only in print mode, so design mode
    ''' still opens the template on an empty data set. Errors are caught and shown with mErrorMsg.
    ''' The Finally block closes the connection and resets the cursor on every exit, including the
    ''' early Exit Sub returns.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        Dim myds As DataSet
        Dim mySubrep As String
        Dim myNewrow As DataRow
        Dim mySelect As String
        Dim i As Integer
        Dim rptReportobj As StiReport
        ' One path variable per report template; only the one for the chosen radio button is set.
        Dim mypath10 As String
        Dim mypath11 As String
        Dim mypath13 As String
        Dim mypath14 As String
        Dim mypath15 As String
        Dim mypath16 As String
        Dim mypath17 As String
        Dim mypath18 As String
        ' myds2 holds the raw serial-number rows, which are copied row by row into myds for the
        ' RadioButton9 report.
        Dim myds2 As DataSet
        ' mprocess and moldcode remember the Docno and Stcode of the previous serial row; mOldquan
        ' and mOldsumcost cache the sums last queried for that pair.
        Dim mprocess As String
        Dim mOldquan As Decimal
        Dim mOldsumcost As Decimal
        Dim moldcode As String
        ' Created fresh for each query, so ParamMark numbering starts again at @p0.
        Dim myParams As List(Of Object)
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then Exit Sub
        Else
            If mCandesign = "N" Then Exit Sub
        End If
        ' myDatabasetype picks the provider: 0 is OleDb, 1 is SQL Server and 2 is MySQL. The same
        ' value later picks the adapter and command classes and the placeholder style in
        ' ParamMark, so all of them follow one setting.
        Select Case myDatabasetype
            Case 0 : myConn = New OleDbConnection
            Case 1 : myConn = New SqlConnection
            Case 2 : myConn = New MySqlConnection
        End Select

        ' A single report object is used; whichever radio block runs loads its own template into
        ' it.
        rptReportobj = New StiReport
        mySelect = ""
        mySubrep = ""
        mypath10 = ""
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                ' Closed first because the shared field may still be open from an earlier call,
                ' and a connection string cannot be changed while the connection is open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Headers only, filtered by date range and branch, ordered by day, time and document
            ' number.
            If RadioButton1.Checked = True Then
                mySelect = "Select * "
                ' The date bounds are inlined through SeekDate and myBranchNo is quoted into the
                ' text; only values passed through ParamMark become parameters. Between includes
                ' both end days.
                mySelect = mySelect + "From Apreducehead Where Days Between " + SeekDate(TxtBeginday.DateTime) + " And " + SeekDate(TxtEndday.DateTime) + " "
                mySelect = mySelect + " And BranchNo='" & myBranchNo & "' "
                mySelect = mySelect + "Order By Days,Times,Docno "
                Select Case myDatabasetype
                    ' The adapter and command classes follow myDatabasetype, so they match the
                    ' connection type created above.
                    Case 0 : myAdapter = New OleDbDataAdapter : myAdapter.SelectCommand = New OleDbCommand(mySelect, myConn)
                    Case 1 : myAdapter = New SqlDataAdapter : myAdapter.SelectCommand = New SqlCommand(mySelect, myConn)
                    Case 2 : myAdapter = New MySqlDataAdapter : myAdapter.SelectCommand = New MySqlCommand(mySelect, myConn)
                End Select

                myds = New DataSet
                ' The table name given to Fill is the name under which RegData later exposes the
                ' data to the report.
                myAdapter.Fill(myds, "Apreducehead")

                ' Empty results stop only in print mode; the connection is closed here and again
                ' in Finally.
                If mChkprintdata = "P" Then
                    If myds.Tables("Apreducehead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                mypath10 = myReportPath & "\Rep_apreducebyday.mrt"
                rptReportobj.ScriptLanguage = StiReportLanguageType.VB
                ' Load replaces any layout already in rptReportobj. Compile comes before the
                ' variable assignments because the indexer sets variables on the compiled report.
                rptReportobj.Load(mypath10)
                rptReportobj.Compile()

                ' Each label's text is joined with the short date form of its picker, so the
                ' header follows the form's labels and the current culture.
                rptReportobj("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.ToShortDateString & "  " & LbEndday.Text & ": " & TxtEndday.DateTime.ToShortDateString
                rptReportobj("Companyname") = myCompanyName
                rptReportobj("Printname") = myUserName

                rptReportobj.RegData(myds)

                ' Show opens the preview; Design opens the template in the Stimulsoft designer
                ' with the data already registered.
                If mChkprintdata = "P" Then
                    rptReportobj.Show()
                Else
                    rptReportobj.Design()
                End If
            End If

            ' The same header query, optionally narrowed by an Apcode range.
            If RadioButton2.Checked = True Then
                mySelect = "Select * "
                mySelect = mySelect + "From Apreducehead Where Days Between " + SeekDate(TxtBeginday.DateTime) + " And " + SeekDate(TxtEndday.DateTime) + " "
                myParams = New List(Of Object)
                ' If both boxes are filled, an inclusive Between is used. If only one is filled,
                ' Apcode must equal that value. If both are empty, no code filter is added. For
                ' example, begin "A10" with end blank yields Apcode =@p0 bound to "A10".
                If TxtMultibegin.Text <> "" And TxtMultiend.Text <> "" Then
                    mySelect = mySelect + " And Apcode Between " & ParamMark(myParams, TxtMultibegin.Text) & " And " & ParamMark(myParams, TxtMultiend.Text) & " "
                ElseIf TxtMultibegin.Text = "" And TxtMultiend.Text <> "" Then
                    mySelect = mySelect + " And Apcode =" & ParamMark(myParams, TxtMultiend.Text) & " "
                ElseIf TxtMultibegin.Text <> "" And TxtMultiend.Text = "" Then
                    mySelect = mySelect + " And Apcode =" & ParamMark(myParams, TxtMultibegin.Text) & " "
                End If
                mySelect = mySelect + " And BranchNo='" & myBranchNo & "' "
                mySelect = mySelect + "Order By Days,Times,Docno "
                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDbDataAdapter : myAdapter.SelectCommand = New OleDbCommand(mySelect, myConn)
                    Case 1 : myAdapter = New SqlDataAdapter : myAdapter.SelectCommand = New SqlCommand(mySelect, myConn)
                    Case 2 : myAdapter = New MySqlDataAdapter : myAdapter.SelectCommand = New MySqlCommand(mySelect, myConn)
                End Select
                ' Binds the collected values once the command exists; RadioButton1 builds no list
                ' and so skips this call.
                BindParams(myAdapter.SelectCommand, myParams)

                myds = New DataSet
                myAdapter.Fill(myds, "Apreducehead")

                If mChkprintdata = "P" Then
                    If myds.Tables("Apreducehead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                mypath11 = myReportPath & "\Rep_apreducebyapcode.mrt"
                rptReportobj.ScriptLanguage = StiReportLanguageType.VB
                rptReportobj.Load(mypath11)
                rptReportobj.Compile()
                rptReportobj("Showcondition1") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "   " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                ' Echoes the raw box texts, so a blank box appears as empty in the header.
                rptReportobj("Showcondition2") = LbApcodeBegin.Text & "  " & TxtMultibegin.Text & "    " & LbApcodeEnd.Text & "  " & TxtMultiend.Text
                rptReportobj("Companyname") = myCompanyName
                rptReportobj("Printname") = myUserName

                rptReportobj.RegData(myds)

                If mChkprintdata = "P" Then
                    rptReportobj.Show()
                Else
                    rptReportobj.Design()
                End If
            End If

            ' Filters headers on Buytype using the value returned by GetSaletype, bound as a
            ' parameter.
            If RadioButton3.Checked = True Then
                mySelect = "Select * "
                mySelect = mySelect + "From Apreducehead Where Days Between " + SeekDate(TxtBeginday.DateTime) + " And " + SeekDate(TxtEndday.DateTime) + " "
                myParams = New List(Of Object)
                mySelect = mySelect + "And Buytype = " & ParamMark(myParams, GetSaletype()) & " "
                mySelect = mySelect + " And BranchNo='" & myBranchNo & "' "
                mySelect = mySelect + "Order By Days,Times,Docno "
                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDbDataAdapter : myAdapter.SelectCommand = New OleDbCommand(mySelect, myConn)
                    Case 1 : myAdapter = New SqlDataAdapter : myAdapter.SelectCommand = New SqlCommand(mySelect, myConn)
                    Case 2 : myAdapter = New MySqlDataAdapter : myAdapter.SelectCommand = New MySqlCommand(mySelect, myConn)
                End Select
                BindParams(myAdapter.SelectCommand, myParams)

                myds = New DataSet
                myAdapter.Fill(myds, "Apreducehead")

                If mChkprintdata = "P" Then
                    If myds.Tables("Apreducehead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                mypath13 = myReportPath & "\Rep_apreducebybuytype.mrt"
                rptReportobj.ScriptLanguage = StiReportLanguageType.VB
                rptReportobj.Load(mypath13)
                rptReportobj.Compile()
                rptReportobj("Showcondition1") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "  " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                ' The header shows the combo's displayed text, not the value bound in the query.
                rptReportobj("Showcondition2") = LbSaletype.Text & " : " & ComboBuytype.Text
                rptReportobj("Companyname") = myCompanyName
                rptReportobj("Printname") = myUserName

                rptReportobj.RegData(myds)

                If mChkprintdata = "P" Then
                    rptReportobj.Show()
                Else
                    rptReportobj.Design()
                End If
            End If

            ' Same as the Buytype report, but on Taxtype with the value from GetTaxtype.
            If RadioButton4.Checked = True Then
                mySelect = "Select * "
                mySelect = mySelect + "From Apreducehead Where Days Between " + SeekDate(TxtBeginday.DateTime) + " And " + SeekDate(TxtEndday.DateTime) + " "
                myParams = New List(Of Object)
                mySelect = mySelect + "And Taxtype = " & ParamMark(myParams, GetTaxtype()) & " "
                mySelect = mySelect + " And BranchNo='" & myBranchNo & "' "
                mySelect = mySelect + "Order By Days,Times,Docno "
                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDbDataAdapter : myAdapter.SelectCommand = New OleDbCommand(mySelect, myConn)
                    Case 1 : myAdapter = New SqlDataAdapter : myAdapter.SelectCommand = New SqlCommand(mySelect, myConn)
                    Case 2 : myAdapter = New MySqlDataAdapter : myAdapter.SelectCommand = New MySqlCommand(mySelect, myConn)
                End Select
                BindParams(myAdapter.SelectCommand, myParams)

                myds = New DataSet
                myAdapter.Fill(myds, "Apreducehead")

                If mChkprintdata = "P" Then
                    If myds.Tables("Apreducehead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                mypath14 = myReportPath & "\Rep_apreducebytaxtype.mrt"
                rptReportobj.ScriptLanguage = StiReportLanguageType.VB
                rptReportobj.Load(mypath14)
                rptReportobj.Compile()
                rptReportobj("Showcondition1") = LbBeginday.Text & ": " & TxtBeginday.DateTime.ToShortDateString & "  " & LbEndday.Text & ": " & TxtEndday.DateTime.ToShortDateString
                rptReportobj("Showcondition2") = LbTaxtype.Text & ": " & ComboTaxtype.Text
                rptReportobj("Companyname") = myCompanyName
                rptReportobj("Printname") = myUserName

                rptReportobj.RegData(myds)

                If mChkprintdata = "P" Then
                    rptReportobj.Show()
                Else
                    rptReportobj.Design()
                End If
            End If

            ' Detail lines from View_apreduce instead of Apreducehead, filtered only by date and
            ' branch, so no parameters are bound.
            If RadioButton5.Checked = True Then
                mySelect = "Select * From View_apreduce "
                mySelect = mySelect + " Where Days Between " + SeekDate(TxtBeginday.DateTime) + " And " + SeekDate(TxtEndday.DateTime) + "  "
                mySelect = mySelect + " And BranchNo='" & myBranchNo & "' "
                mySelect = mySelect + "Order By Days,Times,Docno "

                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDbDataAdapter : myAdapter.SelectCommand = New OleDbCommand(mySelect, myConn)
                    Case 1 : myAdapter = New SqlDataAdapter : myAdapter.SelectCommand = New SqlCommand(mySelect, myConn)
                    Case 2 : myAdapter = New MySqlDataAdapter : myAdapter.SelectCommand = New MySqlCommand(mySelect, myConn)
                End Select

                myds = New DataSet
                ' The table is named View_apreduce here, so the empty check and the report read
                ' that name instead of Apreducehead.
                myAdapter.Fill(myds, "View_apreduce")

                If mChkprintdata = "P" Then
                    If myds.Tables("View_apreduce").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                mypath15 = myReportPath & "\Rep_apreducedetailbyday.mrt"
                rptReportobj.ScriptLanguage = StiReportLanguageType.VB
                rptReportobj.Load(mypath15)
                rptReportobj.Compile()
                rptReportobj("Showcondition") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "  " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                rptReportobj("Companyname") = myCompanyName
                rptReportobj("Printname") = myUserName
                rptReportobj.RegData(myds)

                If mChkprintdata = "P" Then
                    rptReportobj.Show()
                Else
                    rptReportobj.Design()
                End If
            End If

            ' Detail lines narrowed by the same Apcode range rules as RadioButton2.
            If RadioButton6.Checked = True Then
                mySelect = "Select * "
                mySelect = mySelect + "From View_apreduce Where Days Between " + SeekDate(TxtBeginday.DateTime) + " And " + SeekDate(TxtEndday.DateTime) + "  "
                myParams = New List(Of Object)
                If TxtMultibegin.Text <> "" And TxtMultiend.Text <> "" Then
                    mySelect = mySelect + " And Apcode Between " & ParamMark(myParams, TxtMultibegin.Text) & " And " & ParamMark(myParams, TxtMultiend.Text) & " "
                ElseIf TxtMultibegin.Text = "" And TxtMultiend.Text <> "" Then
                    mySelect = mySelect + " And Apcode =" & ParamMark(myParams, TxtMultiend.Text) & " "
                ElseIf TxtMultibegin.Text <> "" And TxtMultiend.Text = "" Then
                    mySelect = mySelect + " And Apcode =" & ParamMark(myParams, TxtMultibegin.Text) & " "
                End If
                mySelect = mySelect + " And BranchNo='" & myBranchNo & "' "
                mySelect = mySelect + "Order By Days,Times,Docno "

                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDbDataAdapter : myAdapter.SelectCommand = New OleDbCommand(mySelect, myConn)
                    Case 1 : myAdapter = New SqlDataAdapter : myAdapter.SelectCommand = New SqlCommand(mySelect, myConn)
                    Case 2 : myAdapter = New MySqlDataAdapter : myAdapter.SelectCommand = New MySqlCommand(mySelect, myConn)
                End Select
                BindParams(myAdapter.SelectCommand, myParams)

                myds = New DataSet
                myAdapter.Fill(myds, "View_apreduce")

                If mChkprintdata = "P" Then
                    If myds.Tables("View_apreduce").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                mypath16 = myReportPath & "\Rep_apreducedetailbyapcode.mrt"
                rptReportobj.ScriptLanguage = StiReportLanguageType.VB
                rptReportobj.Load(mypath16)
                rptReportobj.Compile()
                rptReportobj("Showcondition1") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "  " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                rptReportobj("Showcondition2") = LbApcodeBegin.Text & "  " & TxtMultibegin.Text & "    " & LbApcodeEnd.Text & "  " & TxtMultiend.Text
                rptReportobj("Companyname") = myCompanyName
                rptReportobj("Printname") = myUserName
                rptReportobj.RegData(myds)

                If mChkprintdata = "P" Then
                    rptReportobj.Show()
                Else
                    rptReportobj.Design()
                End If
            End If

            If RadioButton7.Checked = True Then
                mySelect = "Select * "
                mySelect = mySelect + "From View_apreduce Where Days Between " + SeekDate(TxtBeginday.DateTime) + " And " + SeekDate(TxtEndday.DateTime) + "  "
                myParams = New List(Of Object)
                ' Index 0 of ComboLocationmain leaves location unfiltered; any other entry filters
                ' by the value from GetLocationcode.
                If ComboLocationmain.SelectedIndex <> 0 Then
                    mySelect = mySelect + " And Locationcode =" & ParamMark(myParams, GetLocationcode()) & " "
                End If
                mySelect = mySelect + " And BranchNo='" & myBranchNo & "' "
                mySelect = mySelect + "Order By Days,Times,Docno "
                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDbDataAdapter : myAdapter.SelectCommand = New OleDbCommand(mySelect, myConn)
                    Case 1 : myAdapter = New SqlDataAdapter : myAdapter.SelectCommand = New SqlCommand(mySelect, myConn)
                    Case 2 : myAdapter = New MySqlDataAdapter : myAdapter.SelectCommand = New MySqlCommand(mySelect, myConn)
                End Select
                BindParams(myAdapter.SelectCommand, myParams)

                myds = New DataSet
                myAdapter.Fill(myds, "View_apreduce")

                If mChkprintdata = "P" Then
                    If myds.Tables("View_apreduce").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                mypath17 = myReportPath & "\Rep_apreducedetailbylocationcode.mrt"
                rptReportobj.ScriptLanguage = StiReportLanguageType.VB
                rptReportobj.Load(mypath17)
                rptReportobj.Compile()
                rptReportobj("Showcondition1") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "   " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                rptReportobj("Showcondition2") = LbLocationmain.Text & " : " & ComboLocationmain.Text
                rptReportobj("Companyname") = myCompanyName
                rptReportobj("Printname") = myUserName
                rptReportobj.RegData(myds)

                If mChkprintdata = "P" Then
                    rptReportobj.Show()
                Else
                    rptReportobj.Design()
                End If
            End If

            ' Detail lines filtered by a Usercode range taken from the same two text boxes, with
            ' the same range rules as Apcode.
            If RadioButton8.Checked = True Then
                ' Apname is aliased as Username to give the table a Username column, which the
                ' loop below overwrites on every row.
                mySelect = "Select View_apreduce.*,Apname As Username "
                mySelect = mySelect + "From View_apreduce Where Days Between " + SeekDate(TxtBeginday.DateTime) + " And " + SeekDate(TxtEndday.DateTime) + "  "
                myParams = New List(Of Object)
                If TxtMultibegin.Text <> "" And TxtMultiend.Text <> "" Then
                    mySelect = mySelect + " And Usercode Between " & ParamMark(myParams, TxtMultibegin.Text) & " And " & ParamMark(myParams, TxtMultiend.Text) & " "
                ElseIf TxtMultibegin.Text = "" And TxtMultiend.Text <> "" Then
                    mySelect = mySelect + " And Usercode =" & ParamMark(myParams, TxtMultiend.Text) & " "
                ElseIf TxtMultibegin.Text <> "" And TxtMultiend.Text = "" Then
                    mySelect = mySelect + " And Usercode =" & ParamMark(myParams, TxtMultibegin.Text) & " "
                End If
                mySelect = mySelect + " And BranchNo='" & myBranchNo & "' "
                mySelect = mySelect + "Order By Days,Times,Docno "
                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDbDataAdapter : myAdapter.SelectCommand = New OleDbCommand(mySelect, myConn)
                    Case 1 : myAdapter = New SqlDataAdapter : myAdapter.SelectCommand = New SqlCommand(mySelect, myConn)
                    Case 2 : myAdapter = New MySqlDataAdapter : myAdapter.SelectCommand = New MySqlCommand(mySelect, myConn)
                End Select
                BindParams(myAdapter.SelectCommand, myParams)

                myds = New DataSet
                myAdapter.Fill(myds, "View_apreduce")
                ' One lookup per row in the Usercode table. With no rows the loop does nothing and
                ' the empty check below still applies.
                For i = 0 To myds.Tables("View_apreduce").Rows.Count - 1
                    myParams = New List(Of Object)
                    ' The row's Usercode is bound as a parameter; ParamMark turns DBNull into an
                    ' empty string.
                    mySelect = "Select * From Usercode Where Usercode=" & ParamMark(myParams, myds.Tables("View_apreduce").Rows(i).Item("Usercode")) & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySelect
                        .Connection = myConn
                        .Transaction = myTr
                        BindParams(myCmd, myParams)
                        mySqldr = .ExecuteReader
                    End With
                    ' Read moves to the first match, so with duplicate user codes only the first
                    ' Username is used; no match stores an empty string.
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        myds.Tables("View_apreduce").Rows(i)("Username") = mySqldr.Item("Username")
                    Else
                        myds.Tables("View_apreduce").Rows(i)("Username") = ""
                    End If
                    ' The shared reader is closed before the next ExecuteReader on the same
                    ' connection, which allows only one open reader here.
                    mySqldr.Close()
                Next i
                ' The lookups add no rows, so this count equals the count from Fill.
                If mChkprintdata = "P" Then
                    If myds.Tables("View_apreduce").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                mypath18 = myReportPath & "\Rep_apreducedetailbyusercode.mrt"
                rptReportobj.ScriptLanguage = StiReportLanguageType.VB
                rptReportobj.Load(mypath18)
                rptReportobj.Compile()
                rptReportobj("Showcondition1") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "   " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                ' Uses the usercode labels, with the same two boxes shown as the range.
                rptReportobj("Showcondition2") = LbUsercodeBegin.Text & "  " & TxtMultibegin.Text & "    " & LbUsercodeEnd.Text & "  " & TxtMultiend.Text
                rptReportobj("Companyname") = myCompanyName
                rptReportobj("Printname") = myUserName
                rptReportobj.RegData(myds)

                If mChkprintdata = "P" Then
                    rptReportobj.Show()
                Else
                    rptReportobj.Design()
                End If

            End If

            ' Serial-number report: one output row per serial from View_apreducedetailSN, appended
            ' to a View_apreduce table that supplies the column set.
            If RadioButton9.Checked = True Then

                ' This query gives myds the columns the report uses. Locationdes and SN are both
                ' aliases of Stdes so that those columns exist; the loops below overwrite them.
                mySelect = "Select Days ,Docno, Times, Recvdoc, Stcode, Stdes, Usecount,"
                mySelect = mySelect + " Locationcode, OldQuan, OldSumcost, Quan, Cost, Sumcost, Reduceitemmoney, Amount, "
                mySelect = mySelect & " View_apreduce.Stdes As Locationdes, View_apreduce.Stdes As SN From View_apreduce "
                ' Any rows whose Docno equals this literal would also stay in the table, ahead of
                ' the appended serial rows.
                mySelect = mySelect & " Where Docno ='XXXXBLANKXXXX' "
                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDbDataAdapter : myAdapter.SelectCommand = New OleDbCommand(mySelect, myConn)
                    Case 1 : myAdapter = New SqlDataAdapter : myAdapter.SelectCommand = New SqlCommand(mySelect, myConn)
                    Case 2 : myAdapter = New MySqlDataAdapter : myAdapter.SelectCommand = New MySqlCommand(mySelect, myConn)
                End Select

                myds = New DataSet
                myAdapter.Fill(myds, "View_apreduce")

                ' The serial rows: date range, optional location on SNLocation, SNtype 'Y' and
                ' branch.
                mySelect = "Select * From View_apreducedetailSN "
                mySelect = mySelect & " Where Days Between " + SeekDate(TxtBeginday.DateTime) + " And " + SeekDate(TxtEndday.DateTime) + " "
                myParams = New List(Of Object)
                ' Same rule as RadioButton7: index 0 means all locations.
                If ComboLocationmain.SelectedIndex <> 0 Then
                    mySelect = mySelect + " And SNLocation =" & ParamMark(myParams, GetLocationcode()) & " "
                End If
                mySelect = mySelect + " And SNtype ='Y' "
                mySelect = mySelect + " And BranchNo='" & myBranchNo & "' "
                ' Ordering by Stcode, Docno then SN lets the loop below detect runs of the same
                ' item and document by comparing each row with the previous one.
                mySelect = mySelect & " Order by Stcode,Docno,SN "

                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDbDataAdapter : myAdapter.SelectCommand = New OleDbCommand(mySelect, myConn)
                    Case 1 : myAdapter = New SqlDataAdapter : myAdapter.SelectCommand = New SqlCommand(mySelect, myConn)
                    Case 2 : myAdapter = New MySqlDataAdapter : myAdapter.SelectCommand = New MySqlCommand(mySelect, myConn)
                End Select
                BindParams(myAdapter.SelectCommand, myParams)

                myds2 = New DataSet
                myds2.Clear()
                ' Fill puts View_apreducedetailSN in a separate data set, so the source rows stay
                ' apart from the output table they are copied into.
                myAdapter.Fill(myds2, "View_apreducedetailSN")
                ' The empty starting keys make the first serial row count as a change, triggering
                ' the sums query, unless its Docno and Stcode are themselves empty.
                moldcode = ""
                mprocess = ""
                mOldquan = 0
                mOldsumcost = 0
                ' Example with sorted rows (A,D1,s1), (A,D1,s2), (A,D2,s3), (B,D2,s4): rows 1, 3
                ' and 4 start a new Stcode/Docno pair, query View_recv and carry OldQuan and
                ' OldSumcost. Row 2 repeats the pair and gets 0, so summing those columns counts
                ' each pair's sums once.
                For i = 0 To myds2.Tables("View_apreducedetailSN").Rows.Count - 1
                    ' NewRow takes the column set from the first fill, so every column assigned
                    ' here must exist in that select list.
                    myNewrow = myds.Tables("View_apreduce").NewRow()

                    myNewrow("Days") = myds2.Tables("View_apreducedetailSN").Rows(i).Item("Days")
                    myNewrow("Docno") = myds2.Tables("View_apreducedetailSN").Rows(i).Item("Docno")
                    myNewrow("Times") = myds2.Tables("View_apreducedetailSN").Rows(i).Item("Times")
                    myNewrow("Recvdoc") = myds2.Tables("View_apreducedetailSN").Rows(i).Item("Recvdoc")
                    myNewrow("Stcode") = myds2.Tables("View_apreducedetailSN").Rows(i).Item("Stcode")
                    myNewrow("Stdes") = myds2.Tables("View_apreducedetailSN").Rows(i).Item("Stdes")
                    myNewrow("Usecount") = myds2.Tables("View_apreducedetailSN").Rows(i).Item("Usecount")
                    ' The serial's own SNLocation goes into Locationcode, which the location loop
                    ' below later resolves to Locationdes.
                    myNewrow("Locationcode") = myds2.Tables("View_apreducedetailSN").Rows(i).Item("SNLocation")
                    ' Each serial row stands for one unit.
                    myNewrow("Quan") = 1.0
                    myNewrow("Cost") = myds2.Tables("View_apreducedetailSN").Rows(i).Item("Cost")
                    myNewrow("Sumcost") = myds2.Tables("View_apreducedetailSN").Rows(i).Item("Sumcost")
                    myNewrow("Reduceitemmoney") = myds2.Tables("View_apreducedetailSN").Rows(i).Item("Reduceitemmoney")
                    ' Amount is divided by the line's Quan to give a per-unit amount; for example,
                    ' 300 over Quan 3 stores 100. With Quan 0, Amount stays DBNull.
                    If myds2.Tables("View_apreducedetailSN").Rows(i).Item("Quan") <> 0 Then
                        myNewrow("Amount") = myds2.Tables("View_apreducedetailSN").Rows(i).Item("Amount") / myds2.Tables("View_apreducedetailSN").Rows(i).Item("Quan")
                    End If

                    ' The received-document sums are queried again only when Docno or Stcode changes
                    ' from the previous row. If a sum comes back as DBNull, it shows as 0.
                    If mprocess <> myds2.Tables("View_apreducedetailSN").Rows(i).Item("Docno") OrElse moldcode <> myds2.Tables("View_apreducedetailSN").Rows(i).Item("Stcode") Then
                        'Load Old quan - old sumcost
                        myParams = New List(Of Object)
                        ' Sums quantity and Amount of the received lines for this row's Recvdoc
                        ' and Stcode in the branch. A Sum over no rows returns DBNull, which is
                        ' handled below.
                        mySelect = "Select Sum(Quan) As Oldquans, Sum(Amount) As OldSumcosts "
                        mySelect = mySelect + " From View_recv Where Docno=" & ParamMark(myParams, myds2.Tables("View_apreducedetailSN").Rows(i).Item("Recvdoc")) & " "
                        mySelect = mySelect + " And Stcode=" & ParamMark(myParams, myds2.Tables("View_apreducedetailSN").Rows(i).Item("Stcode")) & " "
                        mySelect = mySelect + " And BranchNo='" & myBranchNo & "' "
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mySelect
                            .Connection = myConn
                            ' The shared myCmd is rebound each time because the same command
                            ' object serves every lookup in this method.
                            BindParams(myCmd, myParams)
                            mySqldr = .ExecuteReader
                        End With
                        ' Reset before reading, so a DBNull sum leaves 0 instead of the previous
                        ' pair's value.
                        mOldquan = 0
                        mOldsumcost = 0
                        ' The aggregate returns a single row, so one Read positions on it.
                        mySqldr.Read()
                        If mySqldr.HasRows = True Then
                            If Not IsDBNull(mySqldr.Item("Oldquans")) Then
                                mOldquan = mySqldr.Item("Oldquans")
                            End If
                            If Not IsDBNull(mySqldr.Item("OldSumcosts")) Then
                                mOldsumcost = mySqldr.Item("OldSumcosts")
                            End If
                        End If
                        mySqldr.Close()
                    End If

                    ' A new Stcode, or a new Docno under the same Stcode, copies the freshly
                    ' queried sums; a repeat of both stores 0. These are the same cases in which
                    ' the query above ran.
                    If moldcode <> myds2.Tables("View_apreducedetailSN").Rows(i).Item("Stcode") Then
                        myNewrow("OldQuan") = mOldquan
                        myNewrow("OldSumcost") = mOldsumcost
                    Else
                        If mprocess <> myds2.Tables("View_apreducedetailSN").Rows(i).Item("Docno") Then
                            myNewrow("OldQuan") = mOldquan
                            myNewrow("OldSumcost") = mOldsumcost
                        Else
                            myNewrow("OldQuan") = 0.0
                            myNewrow("OldSumcost") = 0.0
                        End If
                    End If

                    myNewrow("SN") = myds2.Tables("View_apreducedetailSN").Rows(i).Item("SN")

                    ' Appended rows land after any rows from the first fill.
                    myds.Tables("View_apreduce").Rows.Add(myNewrow)

                    ' The keys are updated after the row is added, so the next iteration compares
                    ' against this row.
                    moldcode = myds2.Tables("View_apreducedetailSN").Rows(i).Item("Stcode")
                    mprocess = myds2.Tables("View_apreducedetailSN").Rows(i).Item("Docno")
                Next

                ' Checked only after the merge, because myds holds the serial rows only now.
                If mChkprintdata = "P" Then
                    If myds.Tables("View_apreduce").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                ' Resolves each row's Locationcode to Locationdes from the Locationcode table,
                ' replacing the Stdes alias value; no match stores an empty string. Runs for every
                ' row in myds.
                For i = 0 To myds.Tables("View_apreduce").Rows.Count - 1
                    myParams = New List(Of Object)
                    mySelect = "Select * From Locationcode Where Locationcode=" & ParamMark(myParams, myds.Tables("View_apreduce").Rows(i).Item("Locationcode")) & "  "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySelect
                        .Connection = myConn
                        BindParams(myCmd, myParams)
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        myds.Tables("View_apreduce").Rows(i)("Locationdes") = mySqldr.Item("Locationdes")
                    Else
                        myds.Tables("View_apreduce").Rows(i)("Locationdes") = ""
                    End If
                    mySqldr.Close()
                Next i

                mySubrep = myReportPath & "\Rep_apreducebysn.mrt"
                rptReportobj.ScriptLanguage = StiReportLanguageType.VB
                rptReportobj.Load(mySubrep)
                rptReportobj.Compile()
                ' Here the dates come from the .Date value rather than ToShortDateString, and
                ' Companytel is set in addition to the usual variables.
                rptReportobj("Showcondition1") = LbBeginday.Text & " : " & TxtBeginday.DateTime.Date & "   " & LbEndday.Text & ": " & TxtEndday.DateTime.Date & "  "
                rptReportobj("Showcondition2") = LbLocationmain.Text & " : " & ComboLocationmain.Text
                rptReportobj("Companyname") = myCompanyName
                rptReportobj("Companytel") = myCompanyTel
                rptReportobj("Printname") = myUserName
                rptReportobj.RegData(myds)

                If mChkprintdata = "P" Then
                    rptReportobj.Show()
                Else
                    rptReportobj.Design()
                End If
            End If

            ' Normal end. Finally closes the connection again, and Close on an already closed
            ' connection does nothing.
            myConn.Close()
        Catch ex As Exception
            ' Any failure in a query, a template load or a compile ends here, and the user sees
            ' mErrorMsg followed by the exception message.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' Runs on every exit, including Exit Sub from inside the Try.
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

    Private Function ParamMark(ByVal values As List(Of Object), ByVal value As Object) As String
        If value Is Nothing OrElse IsDBNull(value) Then value = ""
        values.Add(value)
        If myDatabasetype = 0 Then Return "?"
        Return "@p" & (values.Count - 1).ToString()
    End Function

    Private Sub BindParams(ByVal cmd As IDbCommand, ByVal values As List(Of Object))
        ' Clearing first is needed because myCmd is reused across lookups and would otherwise keep
        ' the previous query's parameters.
        cmd.Parameters.Clear()
        For n As Integer = 0 To values.Count - 1
            Dim p As IDbDataParameter = cmd.CreateParameter()
            ' Names depend on list index, so this must receive the same list that built the SQL
            ' text.
            p.ParameterName = "@p" & n.ToString()
            p.Value = values(n)
            cmd.Parameters.Add(p)
        Next
    End Sub

End Class
