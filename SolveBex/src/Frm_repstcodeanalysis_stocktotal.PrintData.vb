' Builds one of seven stock-analysis reports with the Stimulsoft report library and shows it in
' preview or in the designer. PrintData opens a connection from the stored connection string and
' reads the filter controls. It queries Stcodemain and related stock tables, computes figures for
' each item into an in-memory DataSet, and registers that DataSet with a template loaded from
' myReportPath. The checked option button picks the report: price and profit, stock in or stock
' out for a month, items without movement, last movement, presales against stock on hand, or a
' day-by-day cost history for one code. The connection, adapter, command and reader variables are
' not local and are reused by every query, so each reader is closed before the next command runs.
' Stock codes typed by the user, and codes read back from the database, pass through SqlText
' before being placed inside quotes.
Partial Public Class Frm_repstcodeanalysis_stocktotal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A mChkprintdata of "P" previews the report through Show; any other value opens it in the
    ''' designer through Design. The matching permission flag, mCanprint or mCandesign, set to "N"
    ''' ends the call before any connection is touched.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then Exit Sub
        Else
            If mCandesign = "N" Then Exit Sub
        End If

        ' myDatabasetype picks the provider: 0 OleDb, 1 SQL Server client, 2 MySQL. The same
        ' number later selects the adapter and command classes and the escaping in SqlText, so all
        ' of them stay consistent only while this value does. A value outside 0 to 2 creates no
        ' new connection object here.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        ' The report object is created once per call; only the block of the checked option loads a
        ' template into it and fills its variables.
        Dim mReport As New Stimulsoft.Report.StiReport
        Dim myDs, myDs1 As DataSet
        Dim rowDs As DataRow
        Dim myPath As String = ""

        ' Everything from opening the connection to showing the report sits inside Try. A failed
        ' query, a non-numeric month or year, or an error in the report library ends in the
        ' message in Catch. Finally then restores the cursor and closes the connection, which also
        ' happens after each early Exit Sub below.
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                ' ConnectionString cannot be reassigned while the connection is open, so a
                ' connection left open by an earlier call is closed first.
                If .State = ConnectionState.Open Then .Close()
                ' myStrConn must be written for the provider chosen above, since each connection
                ' class parses its own connection string format.
                .ConnectionString = myStrConn
                .Open()
            End With

            'Ctrl RadioButton1.Checked --------------------------------------------------------------
            If RadioButton1.Checked = True Then

                'SQL Command Select 
                myPath = "Select Stcodemain.Stcode, Stcodemain.Stdes, Stcodemain.Stcount, Stcodemain.Stdcost, Stcodemain.Costtype, "
                ' Stdcost is selected again under the aliases Price, Total and Profit only to give
                ' the filled table numeric columns with those names. The loop below overwrites all
                ' three before the report reads them.
                myPath = myPath & " Stocktotal.Totalquan As Quan, Stocktotal.Cost, Stcodemain.Stdcost As Price, "
                myPath = myPath & " Stocktotal.Sumcost, Stcodemain.Stdcost As Total, Stcodemain.Stdcost As Profit "
                ' The LEFT JOIN keeps stock codes that have no Stocktotal row. For them Quan, Cost
                ' and Sumcost arrive as DBNull, and the loop turns these into zeros.
                myPath = myPath & " From Stcodemain LEFT JOIN Stocktotal ON Stocktotal.Stcode = Stcodemain.Stcode "
                ' Items whose Cuttype is 'N' are excluded; every option in this method applies the
                ' same condition to Stcodemain.
                myPath = myPath & " Where Cuttype <> 'N' "
                ' The code filter works three ways. When both boxes are filled it adds a Between
                ' range, inclusive at both ends. When only one is filled it adds an exact match on
                ' that code. When both are empty no code condition is added. For example, begin
                ' A100 with an empty end selects only Stcode A100.
                If [Trim](TxtStcodebegin.Text) <> "" And [Trim](TxtStcodeend.Text) <> "" Then
                    myPath = myPath & "And Stcodemain.Stcode Between '" & SqlText([Trim](TxtStcodebegin.Text)) & "' "
                    myPath = myPath & "And '" & SqlText([Trim](TxtStcodeend.Text)) & "' "
                Else
                    If [Trim](TxtStcodebegin.Text) <> "" And [Trim](TxtStcodeend.Text) = "" Then
                        myPath = myPath & "And Stcodemain.Stcode = '" & SqlText([Trim](TxtStcodebegin.Text)) & "' "
                    ElseIf [Trim](TxtStcodebegin.Text) = "" And [Trim](TxtStcodeend.Text) <> "" Then
                        myPath = myPath & "And Stcodemain.Stcode = '" & SqlText([Trim](TxtStcodeend.Text)) & "' "
                    End If
                End If

                ' Index 0 of the group combo means no group filter; any other index adds the code
                ' returned by GetStgroupcode.
                If ComboStgroupcode.SelectedIndex <> 0 Then
                    myPath = myPath & " And Stcodemain.Stgroupcode = '" & GetStgroupcode() & "' "
                End If
                myPath = myPath & " Order by Stcodemain.Stcode "

                'SQL Command Select
                Select Case myDatabasetype
                    ' The adapter and command classes follow the same myDatabasetype number as the
                    ' connection, so the command runs on myConn with the matching provider.
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(myPath, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myPath, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(myPath, myConn)
                End Select

                myDs = New DataSet
                ' Fill names the table Stcodemain; the loop and the report template both reach it
                ' by that name.
                myAdapter.Fill(myDs, "Stcodemain")

                Dim CntrRow As Integer
                Dim mQuan, mPrice, mCost, mSumCost As Decimal
                ' The bar runs from 0 to the number of items. Inside the loop it shows the index
                ' of the current row, and after the loop it is set to Maximum.
                ProgressBar.Maximum = myDs.Tables("Stcodemain").Rows.Count
                ProgressBar.Minimum = 0
                For CntrRow = 0 To myDs.Tables("Stcodemain").Rows.Count - 1
                    ' The four working values are reset for each item, so a price or cost found
                    ' for one row does not carry into the next.
                    mQuan = 0 : mPrice = 0 : mCost = 0 : mSumCost = 0

                    'Check Stcodecount ------------------------------------------------------------
                    myPath = "Select * from Stcodecount "
                    ' The selling prices come from Stcodecount, matched on the item's code and on
                    ' Usecount equal to the item's Stcount. Convert.ToString turns a DBNull
                    ' Stcount into an empty string, so such an item matches only a row whose
                    ' Usecount is empty.
                    myPath = myPath & "Where Stcode = '" & SqlText(Convert.ToString(myDs.Tables("Stcodemain").Rows(CntrRow).Item("Stcode"))) & "' " _
                                    & "And Usecount = '" & SqlText(Convert.ToString(myDs.Tables("Stcodemain").Rows(CntrRow).Item("Stcount"))) & "' "

                    ' The same command object serves every lookup in this method; its text and
                    ' connection are reassigned before each run.
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = myPath
                        .Connection = myConn
                    End With
                    ' Read moves to the first row only. If Stcodecount holds several matching
                    ' rows, the rest are ignored.
                    mySqldr = myCmd.ExecuteReader()
                    With mySqldr
                        .Read()
                        If .HasRows = True Then
                            ' ComboPricetype indexes 0 to 4 select columns PriceA to PriceE. Any
                            ' other index leaves mPrice at 0, so Total becomes 0 and Profit
                            ' becomes the negative of the cost sum.
                            If ComboPricetype.SelectedIndex = 0 Then
                                mPrice = .Item("PriceA")
                            ElseIf ComboPricetype.SelectedIndex = 1 Then
                                mPrice = .Item("PriceB")
                            ElseIf ComboPricetype.SelectedIndex = 2 Then
                                mPrice = .Item("PriceC")
                            ElseIf ComboPricetype.SelectedIndex = 3 Then
                                mPrice = .Item("PriceD")
                            ElseIf ComboPricetype.SelectedIndex = 4 Then
                                mPrice = .Item("PriceE")
                            End If
                        End If
                        ' The reader has to be closed before the next ExecuteReader on the same
                        ' connection, which the next loop pass issues.
                        .Close()
                    End With

                    'Quan
                    If IsDBNull(myDs.Tables("Stcodemain").Rows(CntrRow).Item("Quan")) = False Then
                        ' A null stock total leaves mQuan at 0 and also writes 0 into the row, so
                        ' the report shows 0 rather than an empty cell.
                        mQuan = myDs.Tables("Stcodemain").Rows(CntrRow).Item("Quan")
                    Else
                        myDs.Tables("Stcodemain").Rows(CntrRow).Item("Quan") = 0
                    End If

                    'Cost
                    If myDs.Tables("Stcodemain").Rows(CntrRow).Item("Costtype") = "1" Then
                        If IsDBNull(myDs.Tables("Stcodemain").Rows(CntrRow).Item("Stdcost")) = False Then
                            mCost = myDs.Tables("Stcodemain").Rows(CntrRow).Item("Stdcost")
                            myDs.Tables("Stcodemain").Rows(CntrRow).Item("Cost") = myDs.Tables("Stcodemain").Rows(CntrRow).Item("Stdcost")
                        End If
                    ElseIf myDs.Tables("Stcodemain").Rows(CntrRow).Item("Costtype") = "2" Then
                        If IsDBNull(myDs.Tables("Stcodemain").Rows(CntrRow).Item("Cost")) = False Then
                            mCost = myDs.Tables("Stcodemain").Rows(CntrRow).Item("Cost")
                        Else
                            myDs.Tables("Stcodemain").Rows(CntrRow).Item("Cost") = 0
                        End If
                    ElseIf myDs.Tables("Stcodemain").Rows(CntrRow).Item("Costtype") = "3" Then
                        myDs.Tables("Stcodemain").Rows(CntrRow).Item("Cost") = 0
                    End If

                    'SumCost
                    If myDs.Tables("Stcodemain").Rows(CntrRow).Item("Costtype") <> "4" Then
                        mSumCost = Math.Round(mQuan * mCost, 2)
                    Else
                        ' Type 4 takes Sumcost from Stocktotal as stored, and a null leaves the
                        ' sum at 0.
                        If IsDBNull(myDs.Tables("Stcodemain").Rows(CntrRow).Item("Sumcost")) = False Then mSumCost = myDs.Tables("Stcodemain").Rows(CntrRow).Item("Sumcost")
                    End If

                    'Total
                    Dim mTotal As Decimal = 0
                    ' The sales value uses the chosen price and is rounded the same way; 10 units
                    ' at a price of 15 give 150.
                    mTotal = Math.Round(mQuan * mPrice, 2)

                    ' Price, Sumcost and Total are always written, so the Stdcost values copied in
                    ' by the query never reach the report.
                    myDs.Tables("Stcodemain").Rows(CntrRow).Item("Price") = mPrice
                    myDs.Tables("Stcodemain").Rows(CntrRow).Item("Sumcost") = mSumCost
                    myDs.Tables("Stcodemain").Rows(CntrRow).Item("Total") = mTotal

                    ' Profit is the sales value minus the cost sum. With 10 units at price 15 and
                    ' unit cost 12, Sumcost is 120, Total is 150 and Profit is 30.
                    myDs.Tables("Stcodemain").Rows(CntrRow).Item("Profit") = Math.Round(mTotal - mSumCost, 2)
                    ProgressBar.Value = CntrRow
                Next
                ' The loop sets Value only up to the last index, so it is raised to Maximum here
                ' to show completion.
                ProgressBar.Value = ProgressBar.Maximum

                ' The empty-result warning applies only to preview; in design mode an empty
                ' dataset still goes to the designer.
                If mChkprintdata = "P" Then
                    If myDs.Tables("Stcodemain").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        ' Exit Sub here still runs Finally, which resets the cursor and closes the
                        ' connection again.
                        myConn.Close() : Exit Sub
                    End If
                End If

                ' Each option loads its own template by a fixed file name under myReportPath.
                myPath = myReportPath & "\Rep_stcodeanalysisbyprice_stocktotal.mrt"
                'Load Report ---------------------------------------------------------------------
                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mReport.Load(myPath)
                ' The template is compiled before the variables are set, because the values are
                ' assigned on the compiled report through its indexer.
                mReport.Compile()
                ' Showcondition1 and Showcondition2 print the filters with the labels' own
                ' captions and the box contents as typed, untrimmed.
                mReport("Showcondition1") = LbStcodebegin.Text & " : " & TxtStcodebegin.Text & "               " _
                                            & LbStcodeend.Text & " : " & TxtStcodeend.Text & " "
                mReport("Showcondition2") = LbStgroupcode.Text & " : " & ComboStgroupcode.Text & "               " _
                                            & LbPricetype.Text & " : " & ComboPricetype.Text & " "
                mReport("Companyname") = myCompanyName
                mReport("Printname") = myUserName
                ' RegData hands the filled dataset to the report, so the template reads the
                ' Stcodemain table built above.
                mReport.RegData(myDs)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    ' In design mode the same data and variables are registered, so the designer
                    ' previews with the current filters.
                    mReport.Design()
                End If
            End If

            'Ctrl RadioButton2.Checked --------------------------------------------------------------
            If RadioButton2.Checked = True Then

                ' Filling from the fixed code XXXXBLANKXXXX gives myDs a Stcodemain table with
                ' columns Quan, Cost and Sumcost, typed like Maxquan and Stdcost. The loop below
                ' adds the report rows to that table.
                myPath = "Select Stcode, Stdes, Stcount, Maxquan As Quan, Stdcost As Cost, Stdcost As Sumcost "
                myPath = myPath & " From Stcodemain Where Stcode ='XXXXBLANKXXXX' "
                'SQL Command Select
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(myPath, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myPath, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(myPath, myConn)
                End Select

                myDs = New DataSet
                myAdapter.Fill(myDs, "Stcodemain")

                'Find All Stock Instock
                myPath = "Select * From Stcodemain Where Cuttype <> 'N' "
                If [Trim](TxtStcodebegin.Text) <> "" And [Trim](TxtStcodeend.Text) <> "" Then
                    myPath = myPath & "And Stcode Between '" & SqlText([Trim](TxtStcodebegin.Text)) & "' "
                    myPath = myPath & "And '" & SqlText([Trim](TxtStcodeend.Text)) & "' "
                Else
                    If [Trim](TxtStcodebegin.Text) <> "" And [Trim](TxtStcodeend.Text) = "" Then
                        myPath = myPath & "And Stcode = '" & SqlText([Trim](TxtStcodebegin.Text)) & "' "
                    ElseIf [Trim](TxtStcodebegin.Text) = "" And [Trim](TxtStcodeend.Text) <> "" Then
                        myPath = myPath & "And Stcode = '" & SqlText([Trim](TxtStcodeend.Text)) & "' "
                    End If
                End If
                If ComboStgroupcode.SelectedIndex <> 0 Then
                    myPath = myPath & " And Stgroupcode = '" & GetStgroupcode() & "' "
                End If
                myPath = myPath & " Order by Stcode"

                'SQL Command Select
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(myPath, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myPath, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(myPath, myConn)
                End Select
                myDs1 = New DataSet
                myAdapter.Fill(myDs1, "Stcodemain")

                ' The bar follows the item list in myDs1, not the report rows, because items can
                ' be dropped inside the loop.
                ProgressBar.Maximum = myDs1.Tables("Stcodemain").Rows.Count
                ProgressBar.Minimum = 0

                Dim CntrRow As Integer
                Dim mQuan, mSumCost, mIncost As Decimal
                Dim mYear As Integer
                For CntrRow = 0 To myDs1.Tables("Stcodemain").Rows.Count - 1

                    ' NewRow gives a detached row with the report table's columns. It joins the
                    ' table only at the Add below, so an item that fails the quantity test is
                    ' simply left out.
                    rowDs = myDs.Tables("Stcodemain").NewRow
                    rowDs("Stcode") = myDs1.Tables("Stcodemain").Rows(CntrRow).Item("Stcode")
                    rowDs("Stdes") = myDs1.Tables("Stcodemain").Rows(CntrRow).Item("Stdes")
                    rowDs("Stcount") = myDs1.Tables("Stcodemain").Rows(CntrRow).Item("Stcount")

                    mIncost = 0 : mQuan = 0 : mSumCost = 0
                    ' A blank year gives mYear 0. A year above 2500 has 543 subtracted, so 2567
                    ' becomes 2024. A year of 2500 or less is taken as it is. Non-numeric text
                    ' makes the comparison throw and lands in Catch.
                    If Trim(TxtYear.Text) = "" Then
                        mYear = 0
                    ElseIf TxtYear.Text > 2500 Then
                        mYear = CInt(TxtYear.Text) - 543
                    Else
                        mYear = CInt(TxtYear.Text)
                    End If

                    ' Sums an item's Stcard stock-in for the chosen month and year. An aggregate
                    ' query returns one row even when nothing matches, with both sums null, and
                    ' the IsDBNull checks turn those into 0.
                    myPath = "Select  Sum(Instock) As Insumstock,Sum(Insumcost) As Insumcost From Stcard Where Stcode = '" & SqlText(Convert.ToString(myDs1.Tables("Stcodemain").Rows(CntrRow).Item("Stcode"))) & "' "
                    ' CInt needs ComboMonth.Text to be a whole number. The year is the value
                    ' computed above, so a blank year asks for Year(Days)=0.
                    myPath = myPath & " And Month(Days)=" & CInt(ComboMonth.Text) & " And Year(Days)=" & mYear & " "
                    'End LocationCode
                    If myWorkBranch = "Y" Then myPath = myPath & " And Locationcode = '" & myLocationcode & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = myPath
                        .Connection = myConn
                    End With

                    ' The aggregate returns a single row, so the one Read below sees all of the
                    ' result.
                    mySqldr = myCmd.ExecuteReader()
                    With mySqldr
                        .Read()
                        If .HasRows = True Then
                            If IsDBNull(.Item("Insumstock")) = False Then
                                mQuan = .Item("Insumstock")
                            End If
                            If IsDBNull(.Item("Insumcost")) = False Then
                                mSumCost = .Item("Insumcost")
                            End If
                            If mQuan > 0 Then
                                ' The average unit cost is the cost sum divided by the quantity,
                                ' computed only for a positive quantity; 40 units with a sum of
                                ' 1,000 give 25.
                                mIncost = mSumCost / mQuan
                            End If
                        End If
                    End With
                    mySqldr.Close()

                    ' The quantity is stored before the cost so that the Sumcost product below can
                    ' read both from the row.
                    rowDs("Quan") = mQuan
                    ' Costtype 1 takes the standard cost, 2 the month's average, and 3 zero; type
                    ' 4 sets its cost together with Sumcost below.
                    If myDs1.Tables("Stcodemain").Rows(CntrRow).Item("Costtype") = 1 Then
                        rowDs("Cost") = myDs1.Tables("Stcodemain").Rows(CntrRow).Item("Stdcost")
                    ElseIf myDs1.Tables("Stcodemain").Rows(CntrRow).Item("Costtype") = 2 Then
                        rowDs("Cost") = mIncost
                    ElseIf myDs1.Tables("Stcodemain").Rows(CntrRow).Item("Costtype") = 3 Then
                        rowDs("Cost") = 0
                    End If
                    'SumCost
                    If myDs1.Tables("Stcodemain").Rows(CntrRow).Item("Costtype") <> 4 Then
                        ' For types other than 4, Sumcost is the stored quantity times the stored
                        ' Cost, and it is not rounded here.
                        rowDs("Sumcost") = rowDs("Quan") * rowDs("Cost")
                    Else
                        ' For type 4 the month's own cost sum is kept as Sumcost, and the unit
                        ' cost is derived from it, or set to 0 when either figure is 0. For
                        ' example, 1,000 over 40 units gives 25.
                        If mSumCost = 0 OrElse rowDs("Quan") = 0 Then
                            rowDs("Cost") = 0
                        Else
                            ' Val turns the stored quantity back into a number for the division.
                            rowDs("Cost") = mSumCost / Val(rowDs("Quan"))
                        End If
                        rowDs("Sumcost") = mSumCost
                    End If
                    ' Items with no positive stock-in quantity for the month are left out of the
                    ' report.
                    If rowDs("Quan") > 0 Then myDs.Tables("Stcodemain").Rows.Add(rowDs)
                    ProgressBar.Value = CntrRow
                Next
                ProgressBar.Value = ProgressBar.Maximum

                If mChkprintdata = "P" Then
                    If myDs.Tables("Stcodemain").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close() : Exit Sub
                    End If
                End If

                myPath = myReportPath & "\Rep_stcodeanalysisbyinstock_stocktotal.mrt"
                'Load Report ---------------------------------------------------------------------
                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mReport.Load(myPath)
                mReport.Compile()
                mReport("Showcondition1") = LbStcodebegin.Text & " : " & TxtStcodebegin.Text & "               " _
                                            & LbStcodeend.Text & " : " & TxtStcodeend.Text & " "
                ' Only the group filter appears in Showcondition2 here; the price type plays no
                ' part in this report.
                mReport("Showcondition2") = LbStgroupcode.Text & " : " & ComboStgroupcode.Text & "               "
                ' Month and year are printed as typed, so a year entered above 2500 appears in
                ' that form even though the query used the lowered value.
                mReport("Showcondition3") = LbMonth.Text & " : " & ComboMonth.Text & "               " _
                                            & LbYear.Text & " : " & TxtYear.Text & " "
                mReport("Companyname") = myCompanyName
                mReport("Printname") = myUserName
                mReport.RegData(myDs)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If

            'Ctrl RadioButton3.Checked --------------------------------------------------------------
            If RadioButton3.Checked = True Then

                ' Stock-out counterpart of the block above: the same table layout and filters,
                ' with the sums taken from the Outstock and Outsumcost columns of Stcard.
                myPath = "Select Stcode, Stdes, Stcount, Maxquan As Quan, Stdcost As Cost, Stdcost As Sumcost "
                myPath = myPath & " From Stcodemain Where Stcode ='XXXXBLANKXXXX' "
                'SQL Command Select
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(myPath, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myPath, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(myPath, myConn)
                End Select

                myDs = New DataSet
                myAdapter.Fill(myDs, "Stcodemain")

                'Find All Stock Instock
                myPath = "Select * From Stcodemain Where Cuttype <> 'N' "
                If [Trim](TxtStcodebegin.Text) <> "" And [Trim](TxtStcodeend.Text) <> "" Then
                    myPath = myPath & "And Stcode Between '" & SqlText([Trim](TxtStcodebegin.Text)) & "' "
                    myPath = myPath & "And '" & SqlText([Trim](TxtStcodeend.Text)) & "' "
                Else
                    If [Trim](TxtStcodebegin.Text) <> "" And [Trim](TxtStcodeend.Text) = "" Then
                        myPath = myPath & "And Stcode = '" & SqlText([Trim](TxtStcodebegin.Text)) & "' "
                    ElseIf [Trim](TxtStcodebegin.Text) = "" And [Trim](TxtStcodeend.Text) <> "" Then
                        myPath = myPath & "And Stcode = '" & SqlText([Trim](TxtStcodeend.Text)) & "' "
                    End If
                End If
                If ComboStgroupcode.SelectedIndex <> 0 Then
                    myPath = myPath & " And Stgroupcode = '" & GetStgroupcode() & "' "
                End If
                myPath = myPath & " Order by Stcode"

                'SQL Command Select
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(myPath, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myPath, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(myPath, myConn)
                End Select
                myDs1 = New DataSet
                ' As above, the full item rows go to myDs1, and the report rows are built one by
                ' one into myDs.
                myAdapter.Fill(myDs1, "Stcodemain")

                ProgressBar.Maximum = myDs1.Tables("Stcodemain").Rows.Count
                ProgressBar.Minimum = 0

                Dim CntrRow As Integer
                Dim mQuan, mSumCost, mOutcost As Decimal
                Dim mYear As Integer
                For CntrRow = 0 To myDs1.Tables("Stcodemain").Rows.Count - 1

                    ' A detached row for each item; it is added only if the month's outgoing
                    ' quantity is positive.
                    rowDs = myDs.Tables("Stcodemain").NewRow
                    rowDs("Stcode") = myDs1.Tables("Stcodemain").Rows(CntrRow).Item("Stcode")
                    rowDs("Stdes") = myDs1.Tables("Stcodemain").Rows(CntrRow).Item("Stdes")
                    rowDs("Stcount") = myDs1.Tables("Stcodemain").Rows(CntrRow).Item("Stcount")

                    mOutcost = 0 : mQuan = 0 : mSumCost = 0
                    ' The year rule is the same as for the stock-in report: blank gives 0, above
                    ' 2500 has 543 subtracted, and a lower year is taken as it is.
                    If Trim(TxtYear.Text) = "" Then
                        mYear = 0
                    ElseIf TxtYear.Text > 2500 Then
                        mYear = CInt(TxtYear.Text) - 543
                    Else
                        mYear = CInt(TxtYear.Text)
                    End If

                    ' One aggregate row per item. Sums over no matching rows come back null, and
                    ' the checks below turn them into 0.
                    myPath = "Select  Sum(Outstock) As Outsumstock,Sum(Outsumcost) As Outsumcost From Stcard Where Stcode = '" & SqlText(Convert.ToString(myDs1.Tables("Stcodemain").Rows(CntrRow).Item("Stcode"))) & "' "
                    myPath = myPath & " And Month(Days)=" & CInt(ComboMonth.Text) & " And Year(Days)=" & mYear & " "
                    'End LocationCode
                    If myWorkBranch = "Y" Then myPath = myPath & " And Locationcode = '" & myLocationcode & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = myPath
                        .Connection = myConn
                    End With

                    mySqldr = myCmd.ExecuteReader()
                    With mySqldr
                        .Read()
                        If .HasRows = True Then
                            If IsDBNull(.Item("Outsumstock")) = False Then
                                mQuan = .Item("Outsumstock")
                            End If
                            If IsDBNull(.Item("Outsumcost")) = False Then
                                mSumCost = .Item("Outsumcost")
                            End If
                            If mQuan > 0 Then
                                ' The average outgoing unit cost is computed only for a positive
                                ' quantity; 20 units with a sum of 300 give 15.
                                mOutcost = mSumCost / mQuan
                            End If
                        End If
                    End With
                    mySqldr.Close()

                    rowDs("Quan") = mQuan
                    If myDs1.Tables("Stcodemain").Rows(CntrRow).Item("Costtype") = 1 Then
                        rowDs("Cost") = myDs1.Tables("Stcodemain").Rows(CntrRow).Item("Stdcost")
                    ElseIf myDs1.Tables("Stcodemain").Rows(CntrRow).Item("Costtype") = 2 Then
                        ' Costtype 2 uses the month's outgoing average rather than a stored cost.
                        rowDs("Cost") = mOutcost
                    ElseIf myDs1.Tables("Stcodemain").Rows(CntrRow).Item("Costtype") = 3 Then
                        rowDs("Cost") = 0
                    End If
                    'SumCost
                    If myDs1.Tables("Stcodemain").Rows(CntrRow).Item("Costtype") <> 4 Then
                        rowDs("Sumcost") = rowDs("Quan") * rowDs("Cost")
                    Else
                        ' Type 4 keeps the month's outgoing cost sum and derives the unit cost
                        ' from it, using 0 when either figure is 0.
                        If mSumCost = 0 OrElse rowDs("Quan") = 0 Then
                            rowDs("Cost") = 0
                        Else
                            rowDs("Cost") = mSumCost / Val(rowDs("Quan"))
                        End If
                        rowDs("Sumcost") = mSumCost
                    End If
                    ' Items that had no outgoing quantity in the month are left out.
                    If rowDs("Quan") > 0 Then myDs.Tables("Stcodemain").Rows.Add(rowDs)
                    ProgressBar.Value = CntrRow
                Next
                ProgressBar.Value = ProgressBar.Maximum

                If mChkprintdata = "P" Then
                    If myDs.Tables("Stcodemain").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close() : Exit Sub
                    End If
                End If

                myPath = myReportPath & "\Rep_stcodeanalysisbyoutstock_stocktotal.mrt"
                'Load Report ---------------------------------------------------------------------
                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mReport.Load(myPath)
                mReport.Compile()
                mReport("Showcondition1") = LbStcodebegin.Text & " : " & TxtStcodebegin.Text & "               " _
                                            & LbStcodeend.Text & " : " & TxtStcodeend.Text & " "
                mReport("Showcondition2") = LbStgroupcode.Text & " : " & ComboStgroupcode.Text & "               "
                mReport("Showcondition3") = LbMonth.Text & " : " & ComboMonth.Text & "               " _
                                            & LbYear.Text & " : " & TxtYear.Text & " "
                mReport("Companyname") = myCompanyName
                mReport("Printname") = myUserName
                mReport.RegData(myDs)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If

            'Ctrl RadioButton4.Checked --------------------------------------------------------------
            If RadioButton4.Checked = True Then

                ' The layout for items without movement also carries Stgroupcode, copied for each
                ' listed item below.
                myPath = "Select Stcode, Stdes, Stcount, Stgroupcode "
                myPath = myPath & " From Stcodemain Where Stcode ='XXXXBLANKXXXX' "
                'SQL Command Select
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(myPath, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myPath, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(myPath, myConn)
                End Select

                myDs = New DataSet
                myAdapter.Fill(myDs, "Stcodemain")

                'Find All Stock Instock
                myPath = "Select * From Stcodemain Where Cuttype <> 'N' "
                If [Trim](TxtStcodebegin.Text) <> "" And [Trim](TxtStcodeend.Text) <> "" Then
                    myPath = myPath & "And Stcode Between '" & SqlText([Trim](TxtStcodebegin.Text)) & "' "
                    myPath = myPath & "And '" & SqlText([Trim](TxtStcodeend.Text)) & "' "
                Else
                    If [Trim](TxtStcodebegin.Text) <> "" And [Trim](TxtStcodeend.Text) = "" Then
                        myPath = myPath & "And Stcode = '" & SqlText([Trim](TxtStcodebegin.Text)) & "' "
                    ElseIf [Trim](TxtStcodebegin.Text) = "" And [Trim](TxtStcodeend.Text) <> "" Then
                        myPath = myPath & "And Stcode = '" & SqlText([Trim](TxtStcodeend.Text)) & "' "
                    End If
                End If
                If ComboStgroupcode.SelectedIndex <> 0 Then
                    myPath = myPath & " And Stgroupcode = '" & GetStgroupcode() & "' "
                End If
                myPath = myPath & " Order by Stcode"

                'SQL Command Select
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(myPath, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myPath, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(myPath, myConn)
                End Select
                myDs1 = New DataSet
                ' myDs1 holds every matching item; each one is tested for movement in the loop.
                myAdapter.Fill(myDs1, "Stcodemain")

                ProgressBar.Maximum = myDs1.Tables("Stcodemain").Rows.Count
                ProgressBar.Minimum = 0

                Dim CntrRow As Integer
                Dim mQuan, mCost, mSumCost As Decimal
                Dim mYear As Integer
                For CntrRow = 0 To myDs1.Tables("Stcodemain").Rows.Count - 1

                    rowDs = myDs.Tables("Stcodemain").NewRow
                    rowDs("Stcode") = myDs1.Tables("Stcodemain").Rows(CntrRow).Item("Stcode")
                    rowDs("Stdes") = myDs1.Tables("Stcodemain").Rows(CntrRow).Item("Stdes")
                    rowDs("Stcount") = myDs1.Tables("Stcodemain").Rows(CntrRow).Item("Stcount")
                    ' Stgroupcode is copied so that the report row carries the item's group.
                    rowDs("Stgroupcode") = myDs1.Tables("Stcodemain").Rows(CntrRow).Item("Stgroupcode")

                    mQuan = 0 : mCost = 0 : mSumCost = 0
                    If Trim(TxtYear.Text) = "" Then
                        mYear = 0
                    ElseIf TxtYear.Text > 2500 Then
                        mYear = CInt(TxtYear.Text) - 543
                    Else
                        mYear = CInt(TxtYear.Text)
                    End If

                    ' Check Transaction
                    myPath = "Select  * From Stcard Where Stcode = '" & SqlText(Convert.ToString(myDs1.Tables("Stcodemain").Rows(CntrRow).Item("Stcode"))) & "' "
                    ' Month and year come from the same controls and the same year rule as the
                    ' stock-in and stock-out options.
                    myPath = myPath & " And Month(Days)=" & CInt(ComboMonth.Text) & " And Year(Days)=" & mYear & " "
                    'End LocationCode
                    If myWorkBranch = "Y" Then myPath = myPath & " And Locationcode = '" & myLocationcode & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = myPath
                        .Connection = myConn
                    End With

                    mySqldr = myCmd.ExecuteReader()
                    With mySqldr
                        .Read()
                        ' An item is listed only when Read finds no Stcard row at all for the
                        ' month, the year and, if set, the location.
                        If .HasRows = False Then
                            myDs.Tables("Stcodemain").Rows.Add(rowDs)
                        End If
                    End With
                    ' The reader is closed whether or not the row was added, ready for the next
                    ' item's query.
                    mySqldr.Close()

                    ProgressBar.Value = CntrRow
                Next
                ProgressBar.Value = ProgressBar.Maximum

                If mChkprintdata = "P" Then
                    If myDs.Tables("Stcodemain").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close() : Exit Sub
                    End If
                End If

                myPath = myReportPath & "\Rep_stcodeanalysisbynotrans_stocktotal.mrt"
                'Load Report ---------------------------------------------------------------------
                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mReport.Load(myPath)
                mReport.Compile()
                mReport("Showcondition1") = LbStcodebegin.Text & " : " & TxtStcodebegin.Text & "               " _
                                            & LbStcodeend.Text & " : " & TxtStcodeend.Text & " "
                mReport("Showcondition2") = LbStgroupcode.Text & " : " & ComboStgroupcode.Text & "               "
                mReport("Showcondition3") = LbMonth.Text & " : " & ComboMonth.Text & "               " _
                                            & LbYear.Text & " : " & TxtYear.Text & " "
                mReport("Companyname") = myCompanyName
                mReport("Printname") = myUserName
                mReport.RegData(myDs)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If

            'Ctrl RadioButton5.Checked --------------------------------------------------------------
            If RadioButton5.Checked = True Then

                ' Stdayprocess gives LastIn and LastOut a date type, Stcode gives the two
                ' reference columns a text type, and Maxquan and Stdcost give numeric types to the
                ' quantities and costs.
                myPath = "Select Stcode,Stdes,Stdayprocess As LastIn,Stcode As Inrefdoc,Maxquan As Instock,Stdcost As Incost, "
                myPath = myPath & "Stdayprocess As LastOut,Stcode As Outrefdoc,Maxquan As Outstock,Stdcost As Outcost "
                myPath = myPath & "From Stcodemain Where Stcode= 'XXXXBLANKXXXX' "
                'SQL Command Select
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(myPath, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myPath, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(myPath, myConn)
                End Select

                myDs = New DataSet
                myAdapter.Fill(myDs, "Stcodemain")

                'Find All
                myPath = "Select * From Stcodemain Where Cuttype <> 'N' "
                If [Trim](TxtStcodebegin.Text) <> "" And [Trim](TxtStcodeend.Text) <> "" Then
                    myPath = myPath & "And Stcode Between '" & SqlText([Trim](TxtStcodebegin.Text)) & "' "
                    myPath = myPath & "And '" & SqlText([Trim](TxtStcodeend.Text)) & "' "
                Else
                    If [Trim](TxtStcodebegin.Text) <> "" And [Trim](TxtStcodeend.Text) = "" Then
                        myPath = myPath & "And Stcode = '" & SqlText([Trim](TxtStcodebegin.Text)) & "' "
                    ElseIf [Trim](TxtStcodebegin.Text) = "" And [Trim](TxtStcodeend.Text) <> "" Then
                        myPath = myPath & "And Stcode = '" & SqlText([Trim](TxtStcodeend.Text)) & "' "
                    End If
                End If
                If ComboStgroupcode.SelectedIndex <> 0 Then
                    myPath = myPath & " And Stgroupcode = '" & GetStgroupcode() & "' "
                End If
                myPath = myPath & " Order by Stcode"

                'SQL Command Select
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(myPath, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myPath, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(myPath, myConn)
                End Select
                myDs1 = New DataSet
                myAdapter.Fill(myDs1, "Stcodemain")

                ProgressBar.Maximum = myDs1.Tables("Stcodemain").Rows.Count
                ProgressBar.Minimum = 0

                Dim CntrRow As Integer
                For CntrRow = 0 To myDs1.Tables("Stcodemain").Rows.Count - 1

                    ' Only code and description are copied; the movement columns stay DBNull
                    ' unless a Stcard row is found below.
                    rowDs = myDs.Tables("Stcodemain").NewRow
                    rowDs("Stcode") = myDs1.Tables("Stcodemain").Rows(CntrRow).Item("Stcode")
                    rowDs("Stdes") = myDs1.Tables("Stcodemain").Rows(CntrRow).Item("Stdes")

                    'Find lastin
                    myPath = "Select * From Stcard Where Stcode = '" & SqlText(Convert.ToString(myDs1.Tables("Stcodemain").Rows(CntrRow).Item("Stcode"))) & "' "
                    ' The last stock-in is the newest Stcard row with a non-zero Instock over the
                    ' item's whole history, with no month or year limit.
                    myPath = myPath & " And Instock <> 0 "
                    'End LocationCode
                    If myWorkBranch = "Y" Then myPath = myPath & " And Locationcode = '" & myLocationcode & "' "
                    ' This ordering uses Days alone, so among several stock-in rows on the latest
                    ' day, the row taken is whichever the database returns first. The stock-out
                    ' query below adds Times DESC.
                    myPath = myPath & " Order by Days DESC"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = myPath
                        .Connection = myConn
                    End With

                    mySqldr = myCmd.ExecuteReader()
                    With mySqldr
                        .Read()
                        If .HasRows = True Then
                            ' Only the first row read is used, which is the newest by the ordering
                            ' above.
                            rowDs("LastIn") = mySqldr.Item("Days")
                            rowDs("Inrefdoc") = mySqldr.Item("Refdoc")
                            rowDs("Instock") = mySqldr.Item("Instock")
                            rowDs("Incost") = mySqldr.Item("Incost")
                        End If
                    End With
                    mySqldr.Close()

                    'Find lastout
                    myPath = "Select * From Stcard Where Stcode = '" & SqlText(Convert.ToString(myDs1.Tables("Stcodemain").Rows(CntrRow).Item("Stcode"))) & "' "
                    ' Non-zero Outstock marks a stock-out row; as above, the location condition
                    ' applies only when myWorkBranch is "Y".
                    myPath = myPath & " And Outstock <> 0 "
                    'End LocationCode
                    If myWorkBranch = "Y" Then myPath = myPath & " And Locationcode = '" & myLocationcode & "' "
                    myPath = myPath & " Order by Days DESC,Times DESC"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = myPath
                        .Connection = myConn
                    End With

                    mySqldr = myCmd.ExecuteReader()
                    With mySqldr
                        .Read()
                        If .HasRows = True Then
                            ' The stock-out columns are filled from the first row, which is the
                            ' latest by date and time.
                            rowDs("LastOut") = mySqldr.Item("Days")
                            rowDs("Outrefdoc") = mySqldr.Item("Refdoc")
                            rowDs("Outstock") = mySqldr.Item("Outstock")
                            rowDs("Outcost") = mySqldr.Item("Outcost")
                        End If
                    End With
                    mySqldr.Close()

                    ' Every listed item gets a row, with empty columns for a direction in which it
                    ' has no movement.
                    myDs.Tables("Stcodemain").Rows.Add(rowDs)
                    ProgressBar.Value = CntrRow
                Next
                ProgressBar.Value = ProgressBar.Maximum

                ' Rows are added for every item, so this warning can appear only when the item
                ' query itself matched nothing.
                If mChkprintdata = "P" Then
                    If myDs.Tables("Stcodemain").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close() : Exit Sub
                    End If
                End If

                myPath = myReportPath & "\Rep_stcodeanalysisbylasttrans_stocktotal.mrt"
                'Load Report ---------------------------------------------------------------------
                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mReport.Load(myPath)
                mReport.Compile()
                ' The two conditions are set only when myLanguage is "TH"; for other languages
                ' this code does not set these variables.
                If myLanguage = "TH" Then
                    mReport("Showcondition1") = LbStcodebegin.Text & " : " & TxtStcodebegin.Text & "               " _
                                                & LbStcodeend.Text & " : " & TxtStcodeend.Text & " "
                    mReport("Showcondition2") = LbStgroupcode.Text & " : " & ComboStgroupcode.Text & "               "
                End If
                mReport("Companyname") = myCompanyName
                mReport("Printname") = myUserName
                mReport.RegData(myDs)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If

            'Ctrl RadioButton6.Checked --------------------------------------------------------------
            If RadioButton6.Checked = True Then

                ' Maxquan gives numeric columns for on-hand quantity, presale quantity and the
                ' quantity to order.
                myPath = "Select Stcode, Stdes, Maxquan As Quan, Maxquan As Prequan, Maxquan As Orderquan "
                myPath = myPath & " From Stcodemain Where Stcode ='XXXXBLANKXXXX' "
                'SQL Command Select
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(myPath, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myPath, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(myPath, myConn)
                End Select

                myDs = New DataSet
                myAdapter.Fill(myDs, "Stcodemain")

                'Find All Stock Instock
                myPath = "Select * From Stcodemain Where Cuttype <> 'N' "
                If [Trim](TxtStcodebegin.Text) <> "" And [Trim](TxtStcodeend.Text) <> "" Then
                    myPath = myPath & "And Stcode Between '" & SqlText([Trim](TxtStcodebegin.Text)) & "' "
                    myPath = myPath & "And '" & SqlText([Trim](TxtStcodeend.Text)) & "' "
                Else
                    If [Trim](TxtStcodebegin.Text) <> "" And [Trim](TxtStcodeend.Text) = "" Then
                        myPath = myPath & "And Stcode = '" & SqlText([Trim](TxtStcodebegin.Text)) & "' "
                    ElseIf [Trim](TxtStcodebegin.Text) = "" And [Trim](TxtStcodeend.Text) <> "" Then
                        myPath = myPath & "And Stcode = '" & SqlText([Trim](TxtStcodeend.Text)) & "' "
                    End If
                End If
                If ComboStgroupcode.SelectedIndex <> 0 Then
                    myPath = myPath & " And Stgroupcode = '" & GetStgroupcode() & "' "
                End If
                myPath = myPath & " Order by Stcode"
                'SQL Command Select
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(myPath, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myPath, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(myPath, myConn)
                End Select
                myDs1 = New DataSet
                ' Each item in myDs1 is checked against stock and presales in the loop.
                myAdapter.Fill(myDs1, "Stcodemain")

                ProgressBar.Maximum = myDs1.Tables("Stcodemain").Rows.Count
                ProgressBar.Minimum = 0

                Dim CntrRow As Integer
                Dim mQuan, mPrequan As Decimal
                Dim mOrderQuan As Integer
                For CntrRow = 0 To myDs1.Tables("Stcodemain").Rows.Count - 1

                    rowDs = myDs.Tables("Stcodemain").NewRow
                    rowDs("Stcode") = myDs1.Tables("Stcodemain").Rows(CntrRow).Item("Stcode")
                    rowDs("Stdes") = myDs1.Tables("Stcodemain").Rows(CntrRow).Item("Stdes")

                    mQuan = 0 : mPrequan = 0 : mOrderQuan = 0

                    ' With myWorkBranch "Y", stock on hand comes from View_stocklocation for
                    ' myLocationcode, with Quan renamed Totalquan so that the reader below uses
                    ' one column name for either view. Otherwise it comes from View_stocktotal.
                    If myWorkBranch = "Y" Then
                        myPath = "Select Quan As Totalquan From View_stocklocation "
                        myPath = myPath & " Where Stcode = '" & SqlText(Convert.ToString(myDs1.Tables("Stcodemain").Rows(CntrRow).Item("Stcode"))) & "'"
                        myPath = myPath & " And Locationcode = '" & myLocationcode & "' "
                        myPath = myPath & " Order by Stcode "
                    Else
                        myPath = "Select Totalquan,Cost,Sumcost From View_stocktotal "
                        myPath = myPath & " Where Stcode = '" & SqlText(Convert.ToString(myDs1.Tables("Stcodemain").Rows(CntrRow).Item("Stcode"))) & "'"
                        myPath = myPath & " Order by Stcode "
                    End If

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = myPath
                        .Connection = myConn
                    End With
                    mySqldr = myCmd.ExecuteReader()

                    With mySqldr
                        .Read()
                        ' Only the first row is read, and a missing row or a null total leaves the
                        ' quantity at 0.
                        If .HasRows = True Then
                            If IsDBNull(.Item("Totalquan")) = False Then
                                mQuan = .Item("Totalquan")
                            End If
                        End If
                    End With
                    mySqldr.Close()
                    rowDs("Quan") = mQuan

                    'Find Presale from SO
                    myPath = "Select Sum(Stquan) As Stpresale from View_presale "
                    ' The presale quantity sums View_presale rows for the item whose Days fall in
                    ' the chosen range, inclusive at both ends. SeekDate formats the two dates for
                    ' the query.
                    myPath = myPath & "Where Stcode = '" & SqlText(Convert.ToString(myDs1.Tables("Stcodemain").Rows(CntrRow).Item("Stcode"))) & "' "
                    myPath = myPath & " And Days Between " & SeekDate(TxtDatebegin.DateTime) _
                                        & " And " & SeekDate(TxtDateend.DateTime) & " "
                    ' Only rows with Presalestatus '2' and the current myBranchNo are summed.
                    myPath = myPath & " And Presalestatus='2'"
                    myPath = myPath & " And BranchNo='" & myBranchNo & "' "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = myPath
                        .Connection = myConn
                    End With
                    mySqldr = myCmd.ExecuteReader()

                    With mySqldr
                        .Read()
                        If .HasRows = True Then
                            If IsDBNull(.Item("Stpresale")) = False Then
                                ' mOrderQuan is an Integer, so a fractional sum is rounded to a
                                ' whole number when it is assigned.
                                mOrderQuan = .Item("Stpresale")
                            End If
                        End If
                    End With
                    mySqldr.Close()
                    rowDs("Prequan") = mOrderQuan

                    ' The quantity to order is the shortfall of stock against presales. A presale
                    ' of 50 against stock of 30 gives 20, and a presale of 20 against stock of 30
                    ' gives 0.
                    If rowDs("Prequan") > rowDs("Quan") Then
                        rowDs("Orderquan") = rowDs("Prequan") - rowDs("Quan")
                    Else
                        rowDs("Orderquan") = 0
                    End If

                    ' Items with no presale in the date range are left out, whatever their stock.
                    If rowDs("Prequan") > 0 Then myDs.Tables("Stcodemain").Rows.Add(rowDs)
                    ProgressBar.Value = CntrRow
                Next
                ProgressBar.Value = ProgressBar.Maximum

                If mChkprintdata = "P" Then
                    If myDs.Tables("Stcodemain").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close() : Exit Sub
                    End If
                End If

                myPath = myReportPath & "\Rep_stcodeanalysisbypresale_stocktotal.mrt"
                'Load Report ---------------------------------------------------------------------
                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mReport.Load(myPath)
                mReport.Compile()
                mReport("Showcondition1") = LbStcodebegin.Text & " : " & TxtStcodebegin.Text & "               " _
                                            & LbStcodeend.Text & " : " & TxtStcodeend.Text & " "
                mReport("Showcondition2") = LbStgroupcode.Text & " : " & ComboStgroupcode.Text & "               "
                ' The dates are printed with ToShortDateString, so their format follows the
                ' current culture.
                mReport("Showcondition3") = LbDatebegin.Text & " : " & TxtDatebegin.DateTime.ToShortDateString & "               " _
                                            & LbDateend.Text & " : " & TxtDateend.DateTime.ToShortDateString & " "
                mReport("Companyname") = myCompanyName
                mReport("Printname") = myUserName
                mReport.RegData(myDs)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If

            'Ctrl RadioButton7.Checked --------------------------------------------------------------
            If RadioButton7.Checked = True Then

                ' This option needs a begin code, and the end code box is ignored. The warning
                ' exits before any query, and Finally still closes the connection opened above.
                If [Trim](TxtStcodebegin.Text).Length = 0 Then
                    MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                ' The layout holds code, description, a numeric Cost and a Daycount column for the
                ' offset of each day.
                myPath = "Select Stcode, Stdes, Stdcost As Cost, Maxquan As Daycount "
                myPath = myPath & " From Stcodemain Where Stcode ='XXXXBLANKXXXX' "
                'SQL Command Select
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(myPath, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myPath, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(myPath, myConn)
                End Select

                myDs = New DataSet
                myAdapter.Fill(myDs, "Stcodemain")

                'Find All Stock Instock
                myPath = "Select * From Stcodemain Where Cuttype <> 'N' And Stcode = '" & SqlText([Trim](TxtStcodebegin.Text)) & "' "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(myPath, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myPath, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(myPath, myConn)
                End Select
                myDs1 = New DataSet
                myAdapter.Fill(myDs1, "Stcodemain")
                ' Unlike the other options, this not-found check runs in design mode as well as in
                ' preview.
                If myDs1.Tables("Stcodemain").Rows.Count = 0 Then
                    Cursor.Current = Cursors.Default
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    myConn.Close() : Exit Sub
                End If

                Dim CntrRow, CntrRow2 As Integer, mCostavg, mSumcost, mInstock, mIncost, mIncostsum, mOutsumstock, mOutcostsum As Decimal
                Dim mDayCount As Decimal

                mCostavg = 0 : mDayCount = 0
                ' DateDiff gives the whole-day difference from the begin date to the end date. The
                ' loop runs from 0 to that value inclusive, so it adds one row per day. With both
                ' dates at the same time of day, the 1st to the 5th gives 4 and five rows with
                ' Daycount 0 to 4.
                mDayCount = DateDiff(DateInterval.Day, TxtDatebegin.DateTime, TxtDateend.DateTime)

                ' A negative day count, from an end date before the begin date, is not accepted as
                ' ProgressBar.Maximum, so the call ends in Catch.
                ProgressBar.Maximum = mDayCount
                ProgressBar.Minimum = 0

                For CntrRow = 0 To mDayCount

                    'Find Stcard
                    myPath = "Select * From Stcard Where Stcode='" & SqlText(Convert.ToString(myDs1.Tables("Stcodemain").Rows(0).Item("Stcode"))) & "' "
                    ' Days <= that day makes the figures cumulative. Each row covers all Stcard
                    ' history up to and including its day, not only that day's movements.
                    myPath = myPath & "And Days <= " & SeekDate(DateAdd(DateInterval.Day, CntrRow, TxtDatebegin.DateTime)) & " "
                    'End LocationCode
                    If myWorkBranch = "Y" Then myPath = myPath & " And Locationcode = '" & myLocationcode & "' "
                    'SQL Command Select
                    Select Case myDatabasetype
                        Case 0
                            myAdapter = New OleDb.OleDbDataAdapter
                            myAdapter.SelectCommand = New OleDb.OleDbCommand(myPath, myConn)
                        Case 1
                            myAdapter = New SqlClient.SqlDataAdapter
                            myAdapter.SelectCommand = New SqlClient.SqlCommand(myPath, myConn)
                        Case 2
                            myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                            myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(myPath, myConn)
                    End Select
                    ' A fresh dataset for each day holds the Stcard rows up to that day, and the
                    ' totals are summed in code below.
                    Dim myDsStcard As New DataSet
                    myAdapter.Fill(myDsStcard, "Stcard")

                    rowDs = myDs.Tables("Stcodemain").NewRow
                    rowDs("Stcode") = myDs1.Tables("Stcodemain").Rows(0).Item("Stcode")
                    rowDs("Stdes") = myDs1.Tables("Stcodemain").Rows(0).Item("Stdes")

                    ' Every total is reset for each day, so one day's sums do not leak into the
                    ' next.
                    mInstock = 0 : mIncost = 0 : mIncostsum = 0 : mOutsumstock = 0 : mSumcost = 0 : mOutcostsum = 0

                    For CntrRow2 = 0 To myDsStcard.Tables("Stcard").Rows.Count - 1
                        ' Only stock-in quantities and costs are summed; the outgoing columns of
                        ' Stcard are not read.
                        mInstock = mInstock + myDsStcard.Tables("Stcard").Rows(CntrRow2).Item("Instock")
                        mIncostsum = mIncostsum + myDsStcard.Tables("Stcard").Rows(CntrRow2).Item("Insumcost")
                    Next

                    ' Check Stcoderemain: the opening balances, summed over this location only
                    ' when myWorkBranch is "Y".
                    myPath = "Select  Sum(Stremain) As Stremain,Sum(Stremaincost) As Stremaincost,Sum(Stremainsumcost) As Stremainsumcost From Stcoderemain Where Stcode = '" & SqlText(Convert.ToString(myDs1.Tables("Stcodemain").Rows(0).Item("Stcode"))) & "' "
                    If myWorkBranch = "Y" Then myPath = myPath & " And Locationcode = '" & myLocationcode & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = myPath
                        .Connection = myConn
                    End With

                    ' The opening-balance query has no date condition, so it returns the same sums
                    ' on every pass of the day loop.
                    mySqldr = myCmd.ExecuteReader()
                    With mySqldr
                        .Read()
                        If .HasRows = True Then
                            If IsDBNull(.Item("Stremain")) = False Then
                                mOutsumstock = .Item("Stremain")
                            End If
                            If IsDBNull(.Item("Stremainsumcost")) = False Then
                                mOutcostsum = .Item("Stremainsumcost")
                            End If
                        End If
                    End With
                    mySqldr.Close()

                    ' The opening balance is added to the cumulative stock-in, so the average
                    ' covers both. For example, an opening 10 units costing 100 plus 30 units in
                    ' costing 360 give 40 units and 460, an average of 11.5.
                    mInstock = mInstock + mOutsumstock
                    mIncostsum = mIncostsum + mOutcostsum

                    If mInstock > 0 Then
                        mIncost = mIncostsum / mInstock
                    End If

                    ' Costtype 1 uses the standard cost and 3 uses zero. Type 2 stores the average
                    ' through Format, rounded to at most two decimals, and only when it is
                    ' positive; otherwise Cost stays empty for that day.
                    If myDs1.Tables("Stcodemain").Rows(0).Item("Costtype") = 1 Then
                        rowDs("Cost") = myDs1.Tables("Stcodemain").Rows(0).Item("Stdcost")
                    ElseIf myDs1.Tables("Stcodemain").Rows(0).Item("Costtype") = 2 Then
                        If mIncost > 0 Then rowDs("Cost") = Format(mIncost, "#,###.##")
                    ElseIf myDs1.Tables("Stcodemain").Rows(0).Item("Costtype") = 3 Then
                        rowDs("Cost") = 0
                    ElseIf myDs1.Tables("Stcodemain").Rows(0).Item("Costtype") = 4 Then
                        ' Type 4 stores the same ratio unrounded, and 0 when either the cost sum
                        ' or the quantity is 0.
                        If mIncostsum <> 0 AndAlso mInstock <> 0 Then
                            rowDs("Cost") = mIncostsum / mInstock
                        Else
                            rowDs("Cost") = 0
                        End If
                    End If

                    ' Daycount holds the day offset from the begin date, not a date; offset 0 is
                    ' the begin date itself.
                    rowDs("Daycount") = CntrRow
                    ' A row is added for every day, even when no Stcard row exists up to that day.
                    myDs.Tables("Stcodemain").Rows.Add(rowDs)

                    ProgressBar.Value = CntrRow
                Next
                ProgressBar.Value = ProgressBar.Maximum

                ' Rows are added on every pass, so the table can be empty here only when the day
                ' loop did not run.
                If mChkprintdata = "P" Then
                    If myDs.Tables("Stcodemain").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close() : Exit Sub
                    End If
                End If

                myPath = myReportPath & "\Rep_stcodeanalysiscostbyday_stocktotal.mrt"
                'Load Report ---------------------------------------------------------------------
                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mReport.Load(myPath)
                mReport.Compile()
                ' Only the begin code is shown, since it is the only code this option reads.
                mReport("Showcondition1") = LbStcodebegin.Text & " : " & TxtStcodebegin.Text
                mReport("Showcondition2") = LbDatebegin.Text & " : " & TxtDatebegin.DateTime.ToShortDateString & "               " _
                                            & LbDateend.Text & " : " & TxtDateend.DateTime.ToShortDateString & " "
                mReport("Companyname") = myCompanyName
                mReport("Printname") = myUserName
                mReport.RegData(myDs)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If

            ' This closes the connection on success; Finally closes it again, whichever way the
            ' Try block ends.
            myConn.Close()

        Catch ex As Exception
            ' The exception text is appended to mErrorMsg and shown; no report is displayed after
            ' an error.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

    'Makes typed text safe inside a quoted SQL string literal
    Private Function SqlText(ByVal mText As String) As String
        ' Each single quote is doubled, so a typed code such as AB'C sits inside a quoted literal
        ' as AB''C and does not end it early.
        mText = Replace(mText, "'", "''")
        ' MySQL also treats backslash as an escape character in string literals, so for that
        ' provider backslashes are doubled too, and A\B becomes A\\B. The other providers keep
        ' backslashes as typed.
        If myDatabasetype = 2 Then mText = Replace(mText, "\", "\\")
        Return mText
    End Function

End Class
