' Builds accounts-receivable reduction reports by querying Arreducehead or View_arreduce for a
' date range and branch, loading a Stimulsoft .mrt template and either previewing it or opening it
' in the designer. PrintData picks one query and template for each checked RadioButton1 to
' RadioButton9, using the shared fields myConn, myAdapter, myCmd and mySqldr, and the provider
' chosen by myDatabasetype. Some branches run a lookup query per filled row to fill extra columns
' before the data is registered with the report. AddCommandParameter adds provider-neutral
' parameters to myCmd, so myCmd must already be assigned and its Parameters cleared by the caller.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Partial Public Class Frm_reparreduce
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' mChkprintdata "P" previews the report with Show. Any other value opens the template in the
    ''' designer. Each mode is gated by its own permission flag, mCanprint or mCandesign, and a
    ''' value of "N" returns before any database work.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then Exit Sub
        Else
            If mCandesign = "N" Then Exit Sub
        End If

        ' Creates a fresh connection of the provider type matching myDatabasetype. If
        ' myDatabasetype matches none of the three cases, myConn keeps whatever object it held
        ' before.
        Select Case myDatabasetype
            Case DatabaseType.Access
                myConn = New OleDbConnection
            Case DatabaseType.SqlServer
                myConn = New SqlConnection
            Case DatabaseType.MySql
                myConn = New MySqlConnection
        End Select

        ' One report object serves whichever branch runs. Each branch loads its own template into
        ' it, compiles it, sets variables and registers data.
        Dim C1 As New Stimulsoft.Report.StiReport

        Dim mySqlCommand2 As String = ""
        Dim myDS As DataSet
        Dim myDr As DataRow
        Dim myFilename As String = ""
        Dim myDS2 As DataSet
        Dim oldmarkitem As String
        Dim oldmarkdocno As String
        Dim oldquan As Decimal
        Dim oldsumprice As Decimal
        Dim i As Integer

        ' Any exception from the queries, template loading or report display lands in the Catch
        ' below. Finally then resets the cursor and closes the connection, including after the
        ' Exit Sub paths inside the Try.
        Try

            Cursor.Current = Cursors.WaitCursor


            ' A new connection starts closed, so this check only matters when myConn was not
            ' replaced above. ConnectionString cannot be changed on an open ADO.NET connection.
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()


            ' Each report type is guarded by its own If rather than ElseIf, so every checked radio
            ' button's block runs in turn.
            If RadioButton1.Checked = True Then

                mySqlCommand2 = "Select * "
                ' Days uses SQL BETWEEN, which includes both the begin and end dates. The date
                ' text comes from SeekDate and is spliced directly into the statement.
                mySqlCommand2 = mySqlCommand2 & "From Arreducehead Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                mySqlCommand2 = mySqlCommand2 & " And BranchNo='" & myBranchNo & "' "
                mySqlCommand2 = mySqlCommand2 & "Order By Days,Times,Docno "

                ' Adapter and command types must match the connection's provider, so this
                ' selection mirrors the one that created myConn.
                Select Case myDatabasetype
                    Case DatabaseType.Access
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mySqlCommand2, myConn)
                    Case DatabaseType.SqlServer
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mySqlCommand2, myConn)
                    Case DatabaseType.MySql
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mySqlCommand2, myConn)
                End Select


                myDS = New DataSet
                ' The table name given to Fill, here "Arreducehead", is the name the template's
                ' data source must use once RegData registers the DataSet.
                myAdapter.Fill(myDS, "Arreducehead")


                ' The empty-result warning applies only to preview. In design mode the designer
                ' opens even with no rows, so a template can still be edited.
                If mChkprintdata = "P" Then
                    If myDS.Tables("Arreducehead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If


                myFilename = myReportPath & "\Rep_arreducebyday.mrt"

                C1.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.Vb
                ' Load throws if the .mrt file is missing under myReportPath, which the Catch
                ' reports as an error message.
                C1.Load(myFilename)
                C1.Compile()

                ' Variables are assigned after Compile and before RegData and Show or Design, so
                ' the compiled report has them when it renders. The names Showcondition,
                ' Companyname and Printname must match variables defined in the template.
                C1("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.ToShortDateString & "  " & LbEndday.Text & ": " & TxtEndday.DateTime.ToShortDateString
                C1("Companyname") = myCompanyName
                C1("Printname") = myUserName
                C1.RegData(myDS)
                If mChkprintdata = "P" Then
                    C1.Show()
                Else
                    C1.Design()
                End If

            End If


            ' Per-customer summary: same header query as above, narrowed by an optional Arcode
            ' range taken from the two multi text boxes.
            If RadioButton2.Checked = True Then

                mySqlCommand2 = "Select * "
                mySqlCommand2 = mySqlCommand2 & "From Arreducehead Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                ' Both boxes filled gives a range, for example begin A001 and end A050 gives
                ' Arcode Between A001 And A050. Only one box filled gives an equality on that
                ' value. Both empty adds no Arcode filter at all.
                If TxtMultibegin.Text <> "" And TxtMultiend.Text <> "" Then
                    mySqlCommand2 = mySqlCommand2 & " And Arcode Between @Multibegin And @Multiend "
                Else
                    If TxtMultibegin.Text = "" And TxtMultiend.Text <> "" Then
                        mySqlCommand2 = mySqlCommand2 & " And Arcode =@Multiend "
                    ElseIf TxtMultibegin.Text <> "" And TxtMultiend.Text = "" Then
                        mySqlCommand2 = mySqlCommand2 & " And Arcode =@Multibegin "
                    End If
                End If

                mySqlCommand2 = mySqlCommand2 & " And BranchNo='" & myBranchNo & "' "
                mySqlCommand2 = mySqlCommand2 & "Order By Days,Times,Docno "


                Select Case myDatabasetype
                    Case DatabaseType.Access
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mySqlCommand2, myConn)
                    Case DatabaseType.SqlServer
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mySqlCommand2, myConn)
                    Case DatabaseType.MySql
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mySqlCommand2, myConn)
                End Select
                ' Parameters are added only for non-empty boxes, which matches exactly the
                ' placeholders inserted above. With OleDb, parameters bind by position, so adding
                ' @Multibegin before @Multiend keeps their order matching the Between clause.
                If TxtMultibegin.Text <> "" Then myAdapter.SelectCommand.Parameters.AddWithValue("@Multibegin", TxtMultibegin.Text)
                If TxtMultiend.Text <> "" Then myAdapter.SelectCommand.Parameters.AddWithValue("@Multiend", TxtMultiend.Text)


                myDS = New DataSet
                myAdapter.Fill(myDS, "Arreducehead")


                If mChkprintdata = "P" Then
                    If myDS.Tables("Arreducehead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If


                myFilename = myReportPath & "\Rep_arreducebyarcode.mrt"

                C1.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.Vb

                C1.Load(myFilename)
                C1.Compile()
                C1("Showcondition1") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                ' The header shows the raw text of both range boxes, so an empty box appears as
                ' blank text beside its label.
                C1("Showcondition2") = LbArcodeBegin.Text & "  " & TxtMultibegin.Text & "    " & LbArcodeEnd.Text & "  " & TxtMultiend.Text
                C1("Companyname") = myCompanyName
                C1("Printname") = myUserName
                C1.RegData(myDS)
                If mChkprintdata = "P" Then
                    C1.Show()
                Else
                    C1.Design()
                End If

            End If


            ' Per-sale-type summary. The value returned by GetSaletype is placed between quotes in
            ' the statement rather than passed as a parameter.
            If RadioButton3.Checked = True Then

                mySqlCommand2 = "Select * "
                mySqlCommand2 = mySqlCommand2 & "From Arreducehead Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                mySqlCommand2 = mySqlCommand2 & "And Saletype = '" & GetSaletype() & "' "
                mySqlCommand2 = mySqlCommand2 & " And BranchNo='" & myBranchNo & "' "
                mySqlCommand2 = mySqlCommand2 & "Order By Days,Times,Docno "

                Select Case myDatabasetype
                    Case DatabaseType.Access
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mySqlCommand2, myConn)
                    Case DatabaseType.SqlServer
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mySqlCommand2, myConn)
                    Case DatabaseType.MySql
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mySqlCommand2, myConn)
                End Select


                myDS = New DataSet
                myAdapter.Fill(myDS, "Arreducehead")


                If mChkprintdata = "P" Then
                    If myDS.Tables("Arreducehead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If


                ' Each branch uses its own template file. The template decides grouping and
                ' layout; this code only supplies rows sorted by Days, Times and Docno.
                myFilename = myReportPath & "\Rep_arreducebysaletype.mrt"

                C1.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.Vb
                C1.Load(myFilename)
                C1.Compile()
                C1("Showcondition1") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                C1("Showcondition2") = LbSaletype.Text & " : " & ComboSaletype.Text
                C1("Companyname") = myCompanyName
                C1("Printname") = myUserName
                C1.RegData(myDS)
                If mChkprintdata = "P" Then
                    C1.Show()
                Else
                    C1.Design()
                End If

            End If


            ' Per-tax-type summary, filtered by the value GetTaxtype returns, using the same fill,
            ' empty check and report steps as the other header reports.
            If RadioButton4.Checked = True Then

                mySqlCommand2 = "Select * "
                mySqlCommand2 = mySqlCommand2 & "From Arreducehead Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                mySqlCommand2 = mySqlCommand2 & "And Taxtype = '" & GetTaxtype() & "' "
                mySqlCommand2 = mySqlCommand2 & " And BranchNo='" & myBranchNo & "' "
                mySqlCommand2 = mySqlCommand2 & "Order By Days,Times,Docno "

                Select Case myDatabasetype
                    Case DatabaseType.Access
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mySqlCommand2, myConn)
                    Case DatabaseType.SqlServer
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mySqlCommand2, myConn)
                    Case DatabaseType.MySql
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mySqlCommand2, myConn)
                End Select


                myDS = New DataSet
                myAdapter.Fill(myDS, "Arreducehead")


                If mChkprintdata = "P" Then
                    If myDS.Tables("Arreducehead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If


                myFilename = myReportPath & "\Rep_arreducebytaxtype.mrt"
                C1.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.Vb
                C1.Load(myFilename)
                C1.Compile()
                C1("Showcondition1") = LbBeginday.Text & ": " & TxtBeginday.DateTime.ToShortDateString & "  " & LbEndday.Text & ": " & TxtEndday.DateTime.ToShortDateString
                C1("Showcondition2") = LbTaxtype.Text & ": " & ComboTaxtype.Text
                C1("Companyname") = myCompanyName
                C1("Printname") = myUserName
                C1.RegData(myDS)
                If mChkprintdata = "P" Then
                    C1.Show()
                Else
                    C1.Design()
                End If
            End If


            ' Detail reports from here on read View_arreduce instead of the header table and fill
            ' a table named View_arreduce.
            If RadioButton5.Checked = True Then

                mySqlCommand2 = "Select * From View_arreduce "
                mySqlCommand2 = mySqlCommand2 & " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                mySqlCommand2 = mySqlCommand2 & " And BranchNo='" & myBranchNo & "' "
                mySqlCommand2 = mySqlCommand2 & "Order By Days,Times,Docno "

                Select Case myDatabasetype
                    Case DatabaseType.Access
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mySqlCommand2, myConn)
                    Case DatabaseType.SqlServer
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mySqlCommand2, myConn)
                    Case DatabaseType.MySql
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mySqlCommand2, myConn)
                End Select


                myDS = New DataSet
                myAdapter.Fill(myDS, "View_arreduce")


                If mChkprintdata = "P" Then
                    If myDS.Tables("View_arreduce").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If


                myFilename = myReportPath & "\Rep_arreducedetailbyday.mrt"

                C1.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.Vb
                C1.Load(myFilename)
                C1.Compile()
                C1("Showcondition") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                C1("Companyname") = myCompanyName
                C1("Printname") = myUserName
                C1.RegData(myDS)
                If mChkprintdata = "P" Then
                    C1.Show()
                Else
                    C1.Design()
                End If
            End If


            ' Detail rows for an optional Arcode range, with the same one-box and two-box rules as
            ' the header version above.
            If RadioButton6.Checked = True Then

                mySqlCommand2 = "Select * "
                mySqlCommand2 = mySqlCommand2 & "From View_arreduce Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & "  "
                If TxtMultibegin.Text <> "" And TxtMultiend.Text <> "" Then
                    mySqlCommand2 = mySqlCommand2 & " And Arcode Between @Multibegin And @Multiend "
                Else
                    If TxtMultibegin.Text = "" And TxtMultiend.Text <> "" Then
                        mySqlCommand2 = mySqlCommand2 & " And Arcode =@Multiend "
                    ElseIf TxtMultibegin.Text <> "" And TxtMultiend.Text = "" Then
                        mySqlCommand2 = mySqlCommand2 & " And Arcode =@Multibegin "
                    End If
                End If

                mySqlCommand2 = mySqlCommand2 & " And BranchNo='" & myBranchNo & "' "
                mySqlCommand2 = mySqlCommand2 & "Order By Days,Times,Docno "

                Select Case myDatabasetype
                    Case DatabaseType.Access
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mySqlCommand2, myConn)
                    Case DatabaseType.SqlServer
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mySqlCommand2, myConn)
                    Case DatabaseType.MySql
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mySqlCommand2, myConn)
                End Select
                ' As in the header version, each parameter exists only when its placeholder was
                ' added to the statement.
                If TxtMultibegin.Text <> "" Then myAdapter.SelectCommand.Parameters.AddWithValue("@Multibegin", TxtMultibegin.Text)
                If TxtMultiend.Text <> "" Then myAdapter.SelectCommand.Parameters.AddWithValue("@Multiend", TxtMultiend.Text)


                myDS = New DataSet
                myAdapter.Fill(myDS, "View_arreduce")


                If mChkprintdata = "P" Then
                    If myDS.Tables("View_arreduce").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If


                myFilename = myReportPath & "\Rep_arreducedetailbyarcode.mrt"

                C1.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.Vb

                C1.Load(myFilename)
                C1.Compile()
                C1("Showcondition1") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                C1("Showcondition2") = LbArcodeBegin.Text & "  " & TxtMultibegin.Text & "    " & LbArcodeEnd.Text & "  " & TxtMultiend.Text
                C1("Companyname") = myCompanyName
                C1("Printname") = myUserName
                C1.RegData(myDS)
                If mChkprintdata = "P" Then
                    C1.Show()
                Else
                    C1.Design()
                End If

            End If


            ' Detail rows, optionally for one location.
            If RadioButton7.Checked = True Then

                mySqlCommand2 = "Select * "
                mySqlCommand2 = mySqlCommand2 & "From View_arreduce Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & "  "
                ' Index 0 of ComboLocationmain adds no location filter. Any other selection
                ' filters by the code GetLocationcode returns.
                If ComboLocationmain.SelectedIndex <> 0 Then
                    mySqlCommand2 = mySqlCommand2 & " And Locationcode ='" & GetLocationcode() & "' "
                End If
                mySqlCommand2 = mySqlCommand2 & " And BranchNo='" & myBranchNo & "' "
                mySqlCommand2 = mySqlCommand2 & "Order By Days,Times,Docno "

                Select Case myDatabasetype
                    Case DatabaseType.Access
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mySqlCommand2, myConn)
                    Case DatabaseType.SqlServer
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mySqlCommand2, myConn)
                    Case DatabaseType.MySql
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mySqlCommand2, myConn)
                End Select


                myDS = New DataSet
                myAdapter.Fill(myDS, "View_arreduce")


                If mChkprintdata = "P" Then
                    If myDS.Tables("View_arreduce").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If


                myFilename = myReportPath & "\Rep_arreducedetailbylocationcode.mrt"

                C1.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.Vb

                C1.Load(myFilename)
                C1.Compile()
                C1("Showcondition1") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                ' The header shows the combo's displayed text, not the code used in the filter.
                C1("Showcondition2") = LbLocationmain.Text & " : " & ComboLocationmain.Text
                C1("Companyname") = myCompanyName
                C1("Printname") = myUserName
                C1.RegData(myDS)
                If mChkprintdata = "P" Then
                    C1.Show()
                Else
                    C1.Design()
                End If
            End If


            ' Detail rows for an optional Usercode range, with a user name added from a separate
            ' lookup.
            If RadioButton8.Checked = True Then

                ' Arname is aliased as Username so the filled table gets a Username column. The
                ' loop below overwrites that column for every row with the value from the Usercode
                ' table.
                mySqlCommand2 = "Select View_arreduce.*,Arname As Username "
                mySqlCommand2 = mySqlCommand2 & "From View_arreduce Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & "  "
                If TxtMultibegin.Text <> "" And TxtMultiend.Text <> "" Then
                    mySqlCommand2 = mySqlCommand2 & " And Usercode Between @Multibegin And @Multiend "
                Else
                    If TxtMultibegin.Text = "" And TxtMultiend.Text <> "" Then
                        mySqlCommand2 = mySqlCommand2 & " And Usercode =@Multiend "
                    ElseIf TxtMultibegin.Text <> "" And TxtMultiend.Text = "" Then
                        mySqlCommand2 = mySqlCommand2 & " And Usercode =@Multibegin "
                    End If
                End If

                mySqlCommand2 = mySqlCommand2 & " And BranchNo='" & myBranchNo & "' "
                mySqlCommand2 = mySqlCommand2 & "Order By Days,Times,Docno "

                Select Case myDatabasetype
                    Case DatabaseType.Access
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mySqlCommand2, myConn)
                    Case DatabaseType.SqlServer
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mySqlCommand2, myConn)
                    Case DatabaseType.MySql
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mySqlCommand2, myConn)
                End Select
                If TxtMultibegin.Text <> "" Then myAdapter.SelectCommand.Parameters.AddWithValue("@Multibegin", TxtMultibegin.Text)
                If TxtMultiend.Text <> "" Then myAdapter.SelectCommand.Parameters.AddWithValue("@Multiend", TxtMultiend.Text)

                myDS = New DataSet
                myAdapter.Fill(myDS, "View_arreduce")


                ' Runs one lookup per filled row on the shared myCmd and connection. With zero
                ' rows the loop body never runs, and the empty check comes afterward.
                For i = 0 To myDS.Tables("View_arreduce").Rows.Count - 1
                    mySqlCommand2 = "Select * From Usercode Where Usercode=@Usercode "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySqlCommand2
                        .Connection = myConn
                        ' Assigns the shared myTr transaction to the command. The later lookups in
                        ' this method leave the Transaction property as set here.
                        .Transaction = myTr
                        ' Clearing before adding ensures only this row's @Usercode is bound,
                        ' whatever parameters myCmd held from earlier calls.
                        .Parameters.Clear()
                        AddCommandParameter("@Usercode", myDS.Tables("View_arreduce").Rows(i)("Usercode").ToString())
                        mySqldr = .ExecuteReader
                    End With
                    ' Only the first returned row is read. If no user matches, Username becomes an
                    ' empty string rather than keeping the Arname value.
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        myDS.Tables("View_arreduce").Rows(i)("Username") = mySqldr.Item("Username")
                    Else
                        myDS.Tables("View_arreduce").Rows(i)("Username") = ""

                    End If
                    ' The reader must be closed before myCmd runs again on this connection in the
                    ' next iteration.
                    mySqldr.Close()
                    myCmd.Parameters.Clear()

                Next

                If mChkprintdata = "P" Then
                    If myDS.Tables("View_arreduce").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If


                myFilename = myReportPath & "\Rep_arreducedetailbyusercode.mrt"

                C1.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.Vb

                C1.Load(myFilename)
                C1.Compile()
                C1("Showcondition1") = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                C1("Showcondition2") = LbUsercodeBegin.Text & "  " & TxtMultibegin.Text & "    " & LbUsercodeEnd.Text & "  " & TxtMultiend.Text
                C1("Companyname") = myCompanyName
                C1("Printname") = myUserName
                C1.RegData(myDS)
                If mChkprintdata = "P" Then
                    C1.Show()
                Else
                    C1.Design()
                End If
            End If


            ' Serial-number report: each serial number becomes its own report row, built by hand
            ' from View_arreducedetailSN into a table shaped by a first query on View_arreduce.
            If RadioButton9.Checked = True Then


                ' The column list, including Locationdes and SN aliased from Stdes, defines the
                ' schema of the View_arreduce table that NewRow uses below. Locationdes and SN are
                ' later overwritten per row.
                mySqlCommand2 = "Select Days ,Docno, Times, Saledoc, Stcode, Stdes, Usecount, Locationcode, OldQuan, OldSumprice, Quan, Price, Sumprice, Reduceitemmoney, Amount, "
                mySqlCommand2 = mySqlCommand2 & " View_arreduce.Stdes As Locationdes, View_arreduce.Stdes As SN From View_arreduce "
                ' The filter on a fixed Docno value makes this Fill supply the column layout. The
                ' rows shown in the report are the ones the loop below adds.
                mySqlCommand2 = mySqlCommand2 & " Where Docno ='XXXXBLANKXXXX' "

                Select Case myDatabasetype
                    Case DatabaseType.Access
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mySqlCommand2, myConn)
                    Case DatabaseType.SqlServer
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mySqlCommand2, myConn)
                    Case DatabaseType.MySql
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mySqlCommand2, myConn)
                End Select


                myDS = New DataSet
                myAdapter.Fill(myDS, "View_arreduce")



                ' This second query supplies the serial-number rows, filtered by date range,
                ' branch, optional location (SNLocation) and SNtype 'Y'.
                mySqlCommand2 = "Select * From View_arreducedetailSN "
                mySqlCommand2 = mySqlCommand2 & " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                If ComboLocationmain.SelectedIndex <> 0 Then
                    mySqlCommand2 = mySqlCommand2 & " And SNLocation ='" & GetLocationcode() & "' "
                End If
                mySqlCommand2 = mySqlCommand2 & " And BranchNo='" & myBranchNo & "' "
                mySqlCommand2 = mySqlCommand2 & " And SNtype ='Y' "
                ' The ordering by Stcode, Docno then SN decides which rows count as consecutive for the
                ' oldmarkitem and oldmarkdocno checks below. A different ORDER BY changes which
                ' rows receive OldQuan and OldSumprice.
                mySqlCommand2 = mySqlCommand2 & " Order by Stcode,Docno,SN "


                Select Case myDatabasetype
                    Case DatabaseType.Access
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mySqlCommand2, myConn)
                    Case DatabaseType.SqlServer
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mySqlCommand2, myConn)
                    Case DatabaseType.MySql
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mySqlCommand2, myConn)
                End Select


                myDS2 = New DataSet
                myDS2.Clear()
                myAdapter.Fill(myDS2, "View_arreducedetailSN")

                oldmarkitem = ""
                oldmarkdocno = ""
                oldquan = 0
                oldsumprice = 0
                ' Each source row produces exactly one new row in myDS, so the report's row count
                ' equals the serial-number row count.
                For i = 0 To myDS2.Tables("View_arreducedetailSN").Rows.Count - 1



                    ' Columns are copied by name from the source row, except that SNLocation is
                    ' stored as Locationcode.
                    myDr = myDS.Tables("View_arreduce").NewRow
                    myDr("Days") = myDS2.Tables("View_arreducedetailSN").Rows(i)("Days")
                    myDr("Docno") = myDS2.Tables("View_arreducedetailSN").Rows(i)("Docno")
                    myDr("Times") = myDS2.Tables("View_arreducedetailSN").Rows(i)("Times")
                    myDr("Saledoc") = myDS2.Tables("View_arreducedetailSN").Rows(i)("Saledoc")
                    myDr("Stcode") = myDS2.Tables("View_arreducedetailSN").Rows(i)("Stcode")
                    myDr("Stdes") = myDS2.Tables("View_arreducedetailSN").Rows(i)("Stdes")
                    myDr("Usecount") = myDS2.Tables("View_arreducedetailSN").Rows(i)("Usecount")
                    myDr("Locationcode") = myDS2.Tables("View_arreducedetailSN").Rows(i)("SNLocation")
                    ' Each row represents one serial-numbered unit, so Quan is fixed at 1
                    ' regardless of the source Quan.
                    myDr("Quan") = 1.0
                    myDr("Price") = myDS2.Tables("View_arreducedetailSN").Rows(i)("Price")
                    myDr("Sumprice") = myDS2.Tables("View_arreducedetailSN").Rows(i)("Sumprice")
                    myDr("Reduceitemmoney") = myDS2.Tables("View_arreducedetailSN").Rows(i)("Reduceitemmoney")
                    ' Amount is converted to a per-unit value, for example Amount 300 with Quan 3
                    ' gives 100. When Quan is 0, Amount is left unset on the new row, which leaves
                    ' it DBNull.
                    If myDS2.Tables("View_arreducedetailSN").Rows(i)("Quan") <> 0 Then
                        myDr("Amount") = myDS2.Tables("View_arreducedetailSN").Rows(i)("Amount") / myDS2.Tables("View_arreducedetailSN").Rows(i)("Quan")
                    End If


                    ' Sale totals are queried only when Docno or Stcode changes from the previous row. Rows
                    ' that share a Docno and Stcode reuse oldquan and oldsumprice from the last query, even
                    ' if their Saledoc differs.
                    If oldmarkdocno <> myDS2.Tables("View_arreducedetailSN").Rows(i)("Docno") Or oldmarkitem <> myDS2.Tables("View_arreducedetailSN").Rows(i)("Stcode") Then
                        ' Totals come from View_sale for the row's Saledoc as the sale Docno, plus
                        ' its Stcode and the current branch, and are summed over all matching sale
                        ' lines.
                        mySqlCommand2 = "Select Sum(Quan) As Oldquans, Sum(Amount) As OldSumprices "
                        mySqlCommand2 = mySqlCommand2 & " From View_sale Where Docno=@Saledoc "
                        mySqlCommand2 = mySqlCommand2 & " And Stcode=@Stcode "
                        mySqlCommand2 = mySqlCommand2 & " And BranchNo=@BranchNo "

                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mySqlCommand2
                            .Connection = myConn
                            ' The same shared myCmd serves every lookup, so parameters are cleared
                            ' before this query's three are added and again after it runs.
                            .Parameters.Clear()
                            AddCommandParameter("@Saledoc", myDS2.Tables("View_arreducedetailSN").Rows(i)("Saledoc").ToString())
                            AddCommandParameter("@Stcode", myDS2.Tables("View_arreducedetailSN").Rows(i)("Stcode").ToString())
                            AddCommandParameter("@BranchNo", myBranchNo.ToString())
                            mySqldr = .ExecuteReader
                        End With

                        ' Reset before reading so a missing result or DBNull sum yields 0 rather
                        ' than the previous group's totals.
                        oldquan = 0
                        oldsumprice = 0
                        mySqldr.Read()
                        If mySqldr.HasRows = True Then

                            ' A DBNull sum leaves oldquan and oldsumprice at 0, since they are
                            ' reset before each lookup.
                            If Not IsDBNull(mySqldr.Item("Oldquans")) Then oldquan = mySqldr.Item("Oldquans")
                            If Not IsDBNull(mySqldr.Item("OldSumprices")) Then oldsumprice = mySqldr.Item("OldSumprices")

                        End If

                        mySqldr.Close()
                        myCmd.Parameters.Clear()


                    End If


                    ' OldQuan and OldSumprice are set only on the first row of each run of equal
                    ' Stcode and Docno, the same condition that triggers the lookup above. Later
                    ' rows in the run get 0, so summing the column counts each group's sale totals
                    ' once. For rows (S1,D1), (S1,D1), (S1,D2), the first and third rows get
                    ' totals and the second gets 0.
                    If oldmarkitem <> myDS2.Tables("View_arreducedetailSN").Rows(i)("Stcode") Then

                        myDr("OldQuan") = oldquan
                        myDr("OldSumprice") = oldsumprice

                    Else
                        If oldmarkdocno <> myDS2.Tables("View_arreducedetailSN").Rows(i)("Docno") Then
                            myDr("OldQuan") = oldquan
                            myDr("OldSumprice") = oldsumprice
                        Else
                            myDr("OldQuan") = 0.0
                            myDr("OldSumprice") = 0.0
                        End If
                    End If
                    ' SN is copied last, replacing the placeholder alias column from the schema
                    ' query with the real serial number.
                    myDr("SN") = myDS2.Tables("View_arreducedetailSN").Rows(i)("SN")
                    myDS.Tables("View_arreduce").Rows.Add(myDr)

                    ' The marks must be updated after the comparisons above, because those compare
                    ' the current row against the previous one.
                    oldmarkitem = myDS2.Tables("View_arreducedetailSN").Rows(i)("Stcode")
                    oldmarkdocno = myDS2.Tables("View_arreducedetailSN").Rows(i)("Docno")
                Next


                ' For this report the empty check happens after the serial-number rows are built,
                ' since the schema query returns no report rows by itself.
                If mChkprintdata = "P" Then
                    If myDS.Tables("View_arreduce").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                ' Fills Locationdes for each built row with one lookup per row by Locationcode. An
                ' unmatched code gives an empty string, and the reader is closed before the next
                ' iteration reuses myCmd.
                For i = 0 To myDS.Tables("View_arreduce").Rows.Count - 1

                    mySqlCommand2 = "Select * From Locationcode Where Locationcode=@Locationcode  "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySqlCommand2
                        .Connection = myConn
                        .Parameters.Clear()
                        AddCommandParameter("@Locationcode", myDS.Tables("View_arreduce").Rows(i)("Locationcode").ToString())
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        myDS.Tables("View_arreduce").Rows(i)("Locationdes") = mySqldr.Item("Locationdes")
                    Else
                        myDS.Tables("View_arreduce").Rows(i)("Locationdes") = ""
                    End If
                    mySqldr.Close()
                    myCmd.Parameters.Clear()
                Next

                myFilename = myReportPath & "\Rep_arreducebysn.mrt"

                C1.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.Vb

                C1.Load(myFilename)
                C1.Compile()
                ' Unlike the other reports, the dates here are concatenated as Date values, so the
                ' text takes the Date's default string form rather than ToShortDateString.
                C1("Showcondition1") = LbBeginday.Text & " : " & TxtBeginday.DateTime.Date & "  " & LbEndday.Text & ": " & TxtEndday.DateTime.Date & "  "
                C1("Showcondition2") = LbLocationmain.Text & " : " & ComboLocationmain.Text
                C1("Companyname") = myCompanyName
                ' Companytel is set only for this template, in addition to the variables the other
                ' reports use.
                C1("Companytel") = myCompanyTel
                C1("Printname") = myUserName
                C1.RegData(myDS)
                If mChkprintdata = "P" Then
                    C1.Show()
                Else
                    C1.Design()
                End If
            End If

            ' Closes after all checked branches have run. Finally closes again, and calling Close
            ' on a closed ADO.NET connection does nothing.
            myConn.Close()


        Catch ex As Exception
            ' Errors are shown as mErrorMsg followed by the exception text. Nothing is rethrown,
            ' so the caller never sees the failure.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Restores the normal cursor on every exit path, since the early Exit Sub and
            ' exception paths all pass through Finally.
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Builds a parameter through myCmd.CreateParameter, so its type matches whatever provider
    ''' command myCmd holds. It only appends to myCmd.Parameters; callers clear that collection
    ''' themselves before and after each query.
    ''' </summary>
    Private Sub AddCommandParameter(ByVal name As String, ByVal value As Object)
        Dim myParam As IDbDataParameter = myCmd.CreateParameter()
        myParam.ParameterName = name
        myParam.Value = value
        myCmd.Parameters.Add(myParam)
    End Sub

End Class
