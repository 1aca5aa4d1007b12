' Builds seven stock analysis reports over a chosen range of stock codes, then either shows each
' one as a Stimulsoft report or opens it in the designer. PrintData opens the shared connection
' myConn for the configured database type. It then runs the block for each checked RadioButton1 to
' RadioButton7, reads the matching Stcodemain items, and for each item queries Stcard,
' Stcoderemain, Stcodecount or View_presale through the shared myCmd and mySqldr. Results become
' rows of a second DataSet whose columns come from a schema-only query, and that DataSet is
' registered with the report. SqlText escapes item values spliced into SQL text, the same way the
' typed code range is escaped.
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.Math
Imports System.Data
Imports System.Data.SqlClient
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports Stimulsoft.Report
Imports Excel = Microsoft.Office.Interop.Excel
Partial Public Class Frm_repstcodeanalysis
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' An mChkprintdata of "P" shows the finished report and is blocked when mCanprint is "N". Any
    ''' other value opens the designer and is blocked when mCandesign is "N". Both checks run before
    ''' any connection is made, so a blocked call touches nothing. Every report block follows the
    ''' same order: build an empty result table, read the filtered items, compute one result row per
    ''' item or per day, then load, compile, fill and show or design the .mrt file.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)


        If mChkprintdata = "P" Then
            If mCanprint = "N" Then Exit Sub
        Else
            If mCandesign = "N" Then Exit Sub
        End If

        ' A myDatabasetype of 0 uses OleDb, 1 uses SQL Server and 2 uses MySQL. The same three
        ' values pick the adapter and command classes in every block below. Any other value leaves
        ' myConn as it was before this call.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select
        Dim ReportName As String
        Dim mSql As String
        ' VB names are case-insensitive, so the mydataset assigned in each block below is this
        ' local. It is reused for the filtered Stcodemain rows of whichever report runs.
        Dim Mydataset As New DataSet
        ' One StiReport is created per call, and the block that runs loads its own .mrt file into
        ' it.
        Dim Reportviewer1 As New StiReport
        Dim stmonth As String

        Dim mydatasettemp As DataSet
        Dim mStcode As String
        Dim mStdes As String
        Dim mStcount As String
        Dim mSumstock As Decimal
        Dim mInstock As Decimal
        Dim mInsumcost As Decimal
        Dim mOutstock As Decimal
        Dim mAvgcost As Decimal
        Dim mCost As Decimal
        Dim mQuan As Decimal
        Dim mPrice As Decimal
        Dim mSumcost As Decimal
        Dim mTotal As Decimal
        Dim mProfit As Decimal
        Dim mYearProcess As Integer

        Dim mystcode As String
        Dim mystdes As String
        Dim mystcount As String
        Dim myaddsall As Decimal
        Dim myuseinyear As Integer

        Dim mInsumstock As Decimal
        Dim mMonthProcess As Integer

        Dim mChkStremain As Decimal
        Dim mChkStremaincost As Decimal
        Dim mChkStremainsumcost As Decimal

        Dim mOutsumstock As Decimal

        Dim i As Integer
        Dim j As Integer

        ' The typed codes are trimmed and made fit for a quoted SQL literal: each quote is
        ' doubled, and on MySQL (type 2) each backslash is doubled as well, because MySQL treats a
        ' backslash as an escape inside strings. For example, A'B becomes A''B, and on MySQL A\B
        ' becomes A\\B. SqlText applies the same rules to values read back from the database.
        Dim mSqlStcodebegin As String = Trim(TxtStcodebegin.Text)
        Dim mSqlStcodeend As String = Trim(TxtStcodeend.Text)
        If myDatabasetype = 2 Then
            mSqlStcodebegin = Replace(mSqlStcodebegin, "\", "\\")
            mSqlStcodeend = Replace(mSqlStcodeend, "\", "\\")
        End If
        mSqlStcodebegin = Replace(mSqlStcodebegin, "'", "''")
        mSqlStcodeend = Replace(mSqlStcodeend, "'", "''")

        ' Any exception in the report blocks, such as a failed query or a month or year that is
        ' not a number, is shown with mErrorMsg. Finally restores the cursor and closes the
        ' connection on every exit, including the Exit Sub paths inside the Try.
        Try
            Cursor.Current = Cursors.WaitCursor

            ' ConnectionString may only be set on a closed connection, so an open one is closed
            ' first.
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()

            ' Report 1 values each item's net stock at cost and at a chosen selling price. Quan is
            ' all received stock plus the opening balance minus all issued stock, and Cost follows
            ' Costtype. Sumcost, Total and Profit follow from Quan, Cost and Price. Example: 80
            ' received, 20 opening and 30 issued give Quan 70. A received cost of 1,600 plus an
            ' opening cost of 400, over 100 units, gives an average of 20. With price 25, Sumcost
            ' is 1,400, Total is 1,750 and Profit is 350.
            If RadioButton1.Checked = True Then
                ' This query only gives the result table its shape. Fill creates a Stcodemain
                ' table with these aliased columns, each typed like its source column. So Quan
                ' takes the type of Maxquan, and Cost, Price, Sumcost, Total and Profit take the
                ' type of Stdcost. Computed rows are appended to this table in the loop.
                mSql = "Select Stcode, Stdes, Stcount, Maxquan As Quan, Stdcost As Cost, Stdcost As Price, Stdcost As Sumcost, Stdcost As Total, Stdcost As Profit "
                mSql = mSql & " From Stcodemain Where Stcode ='XXXXBLANKXXXX' "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2
                        myAdapter = New MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mSql, myConn)
                End Select
                mydatasettemp = New DataSet
                ' The result table keeps the name Stcodemain, and NewRow on it gives rows with
                ' exactly the aliased columns above.
                myAdapter.Fill(mydatasettemp, "Stcodemain")

                ' Items with Cuttype 'N' are left out, and under SQL comparison rules a null
                ' Cuttype is left out too. With both codes typed, the range is inclusive. With
                ' only one typed, the item must match it exactly, and with neither there is no
                ' code filter. For example, begin A100 and end A200 keep A100, A150 and A200.
                mSql = "Select * From Stcodemain Where Cuttype <> 'N' "
                If Trim(TxtStcodebegin.Text) <> "" And Trim(TxtStcodeend.Text) <> "" Then
                    mSql = mSql & "And Stcode Between '" & mSqlStcodebegin & "' "
                    mSql = mSql & "And '" & mSqlStcodeend & "' "
                ElseIf Trim(TxtStcodebegin.Text) <> "" And Trim(TxtStcodeend.Text) = "" Then
                    mSql = mSql & "And Stcode = '" & mSqlStcodebegin & "' "
                ElseIf Trim(TxtStcodebegin.Text) = "" And Trim(TxtStcodeend.Text) <> "" Then
                    mSql = mSql & "And Stcode = '" & mSqlStcodeend & "' "
                End If
                ' Index 0 of the group combo adds no group filter; any other index filters on the
                ' value GetStgroupcode returns. Ordering by Stcode fixes the row order of the
                ' result table.
                If ComboStgroupcode.SelectedIndex <> 0 Then mSql = mSql & " And Stgroupcode = '" & GetStgroupcode() & "' "
                mSql = mSql & " Order by Stcode"
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2
                        myAdapter = New MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mSql, myConn)
                End Select
                mydataset = New DataSet
                myAdapter.Fill(mydataset, "Stcodemain")

                ' The bar runs from 0 to the item count. Each pass sets it to the loop index, and
                ' it is set to the maximum after the loop, so with no items it stays at 0.
                ProgressBar.Maximum = mydataset.Tables("Stcodemain").Rows.Count
                ProgressBar.Minimum = 0
                For i = 0 To mydataset.Tables("Stcodemain").Rows.Count - 1
                    ' NewRow takes the result table's columns, but the row is not in the table
                    ' until Rows.Add. That is how report 1 can add every item while later reports
                    ' add only some.
                    Dim newRow As DataRow = mydatasettemp.Tables("Stcodemain").NewRow
                    newRow("Stcode") = mydataset.Tables("Stcodemain").Rows(i).Item("Stcode")
                    newRow("Stdes") = mydataset.Tables("Stcodemain").Rows(i).Item("Stdes")
                    newRow("Stcount") = mydataset.Tables("Stcodemain").Rows(i).Item("Stcount")
                    ' The totals are reset for each item because the variables live for the whole
                    ' call. Without the reset, an item whose sums come back null would inherit the
                    ' previous item's values.
                    mAvgcost = 0
                    mInstock = 0
                    mInsumcost = 0
                    mOutstock = 0
                    ' These totals cover every Stcard row of the item, whatever its date. When
                    ' myWorkBranch is "Y", only rows for myLocationcode count.
                    mSql = "Select  Sum(Instock) As Insumstock,Sum(Insumcost) As sumcost,Sum(Outstock) As Outsumstock From Stcard Where Stcode = '" & SqlText(mydataset.Tables("Stcodemain").Rows(i).Item("Stcode")) & "' "
                    If myWorkBranch = "Y" Then mSql = mSql & " And Locationcode = '" & myLocationcode & "' "

                    ' myCmd and mySqldr are shared by all per-item queries. Each reader is closed
                    ' before the next ExecuteReader, because SqlClient and MySQL connections allow
                    ' only one open reader at a time by default.
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        mySqldr = .ExecuteReader()
                    End With

                    ' An aggregate without GROUP BY returns one row even when no Stcard row
                    ' matches, with each sum null. The IsDBNull checks then keep the zeros set
                    ' above.
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If IsDBNull(mySqldr.Item("Insumstock")) = False Then mInstock = mySqldr.Item("Insumstock")
                        If IsDBNull(mySqldr.Item("sumcost")) = False Then mInsumcost = mySqldr.Item("sumcost")
                        If IsDBNull(mySqldr.Item("Outsumstock")) = False Then mOutstock = mySqldr.Item("Outsumstock")
                    End If
                    mySqldr.close()

                    mChkStremain = 0
                    mChkStremaincost = 0
                    mChkStremainsumcost = 0
                    ' The opening quantity and opening total cost read here are added to the
                    ' received totals below, so the average covers both.
                    mSql = "Select Sum(Stremain) As ChkStremain,Sum(Stremaincost) As ChkStremaincost,Sum(Stremainsumcost) As ChkStremainsumcost "
                    mSql = mSql & "From Stcoderemain Where Stcode ='" & SqlText(mydataset.Tables("Stcodemain").Rows(i).Item("Stcode")) & "' "
                    If myWorkBranch = "Y" Then mSql = mSql & " And Locationcode = '" & myLocationcode & "' "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        mySqldr = .ExecuteReader()
                    End With

                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If IsDBNull(mySqldr.Item("ChkStremain")) = False Then mChkStremain = mySqldr.Item("ChkStremain")
                        If IsDBNull(mySqldr.Item("ChkStremaincost")) = False Then mChkStremaincost = mySqldr.Item("ChkStremaincost")
                        If IsDBNull(mySqldr.Item("ChkStremainsumcost")) = False Then mChkStremainsumcost = mySqldr.Item("ChkStremainsumcost")
                    End If
                    mySqldr.close()
                    ' Example: 80 received plus 20 opening gives 100 units in, and 1,600 plus 400
                    ' gives 2,000 of cost in.
                    mInstock = mInstock + mChkStremain
                    mInsumcost = mInsumcost + mChkStremainsumcost

                    ' An average exists only when received plus opening stock is positive;
                    ' otherwise it stays 0. Format rounds to two decimals, and its text is
                    ' converted back to Decimal on assignment. So 2,000 over 100 gives 20.00, and
                    ' 10 over 3 gives 3.33.
                    If mInstock > 0 Then
                        mAvgcost = mInsumcost / mInstock
                        mAvgcost = Format(mAvgcost, "##,###,###.00")
                    End If
                    ' Net stock may be negative when more was issued than was received plus opened
                    ' with.
                    newRow("Quan") = mInstock - mOutstock
                    ' Costtype 1 uses the standard cost, 2 and 4 (FIFO) use the computed average,
                    ' and 3 values the stock at zero. The same mapping is used in reports 2 and 3;
                    ' report 7 leaves the cost of Costtype 4 empty.
                    If mydataset.Tables("Stcodemain").Rows(i).Item("Costtype") = 1 Then
                        newRow("Cost") = mydataset.Tables("Stcodemain").Rows(i).Item("Stdcost")
                    ElseIf mydataset.Tables("Stcodemain").Rows(i).Item("Costtype") = 2 Or mydataset.Tables("Stcodemain").Rows(i).Item("Costtype") = 4 Then
                        newRow("Cost") = mAvgcost
                    ElseIf mydataset.Tables("Stcodemain").Rows(i).Item("Costtype") = 3 Then
                        newRow("Cost") = 0
                    End If

                    mSql = "Select * from Stcodecount "
                    ' Prices come from the Stcodecount row whose Usecount equals the item's
                    ' Stcount. ComboPricetype index 0 to 4 picks PriceA to PriceE. With no such
                    ' row, or a null price, the price is 0.
                    mSql = mSql & "Where Stcode = '" & SqlText(mydataset.Tables("Stcodemain").Rows(i).Item("Stcode")) & "' And Usecount = '" & SqlText(mydataset.Tables("Stcodemain").Rows(i).Item("Stcount")) & "' "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        mySqldr = .ExecuteReader()
                    End With

                    mySqldr.Read()
                    ' Only the first matching Stcodecount row is read. A price combo index above 4
                    ' sets no price, so the null check after the reader closes turns it into 0.
                    If mySqldr.HasRows = True Then
                        If ComboPricetype.SelectedIndex = 0 Then
                            newRow("Price") = mySqldr.Item("PriceA")
                        ElseIf ComboPricetype.SelectedIndex = 1 Then
                            newRow("Price") = mySqldr.Item("PriceB")
                        ElseIf ComboPricetype.SelectedIndex = 2 Then
                            newRow("Price") = mySqldr.Item("PriceC")
                        ElseIf ComboPricetype.SelectedIndex = 3 Then
                            newRow("Price") = mySqldr.Item("PriceD")
                        ElseIf ComboPricetype.SelectedIndex = 4 Then
                            newRow("Price") = mySqldr.Item("PriceE")
                        End If
                    End If
                    mySqldr.close()
                    If IsDBNull(newRow("Price")) = True Then newRow("Price") = 0

                    ' The three money columns are late-bound products of the row's own stored
                    ' values, so they use the rounded average where Cost holds it. Profit is Total
                    ' minus Sumcost and is negative when the price is below cost.
                    newRow("Sumcost") = newRow("Quan") * newRow("Cost")
                    newRow("Total") = newRow("Quan") * newRow("Price")
                    newRow("Profit") = newRow("Total") - newRow("Sumcost")
                    ' Every selected item is added, including those with zero or negative Quan.
                    mydatasettemp.Tables("Stcodemain").Rows.Add(newRow)

                    ProgressBar.Value = i
                Next i
                ProgressBar.Value = ProgressBar.Maximum


                ' An empty result stops only a print request, with mNotFoundMsg. A design request
                ' opens the designer even with no rows, so the layout can still be edited.
                If mChkprintdata = "P" Then
                    If mydatasettemp.Tables("Stcodemain").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                ' The .mrt file is loaded from myReportPath. The indexer assignments below set
                ' report variables on the compiled report, so Compile must come before them.
                ReportName = myReportPath & "\Rep_stcodeanalysisbyprice.mrt"
                Reportviewer1.ScriptLanguage = StiReportLanguageType.VB
                Reportviewer1.Load(ReportName)
                Reportviewer1.Compile()

                ' The condition lines pair each label's caption with the raw typed text, not the
                ' escaped copies used in the SQL.
                Reportviewer1("Showcondition1") = LbStcodebegin.Text & " : " & TxtStcodebegin.Text & "               " & LbStcodeend.Text & " : " & TxtStcodeend.Text & " "
                Reportviewer1("Showcondition2") = LbStgroupcode.Text & " : " & ComboStgroupcode.Text & "               " & LbPricetype.Text & " : " & ComboPricetype.Text & " "

                Reportviewer1("Companyname") = myCompanyName
                Reportviewer1("Printname") = myUserName
                ' RegData hands the computed DataSet, not the raw item rows, to the report before
                ' it is shown or designed.
                Reportviewer1.RegData(mydatasettemp)
                If mChkprintdata = "P" Then
                    Reportviewer1.Show()
                Else
                    Reportviewer1.Design()
                End If

            End If

            ' Report 2 lists the quantity received per item within one month of one year, valued
            ' by Costtype. Only Stcard rows whose Days falls in that month and year count, and
            ' opening balances are not included.
            If RadioButton2.Checked = True Then

                ' This is a shape-only query, as in report 1, with just the columns this report
                ' fills.
                mSql = "Select Stcode, Stdes, Stcount, Maxquan As Quan, Stdcost As Cost, Stdcost As Sumcost "
                mSql = mSql & " From Stcodemain Where Stcode ='XXXXBLANKXXXX' "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2
                        myAdapter = New MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mSql, myConn)
                End Select
                mydatasettemp = New DataSet
                myAdapter.Fill(mydatasettemp, "Stcodemain")


                mSql = "Select * From Stcodemain Where Cuttype <> 'N' "
                If Trim(TxtStcodebegin.Text) <> "" And Trim(TxtStcodeend.Text) <> "" Then
                    mSql = mSql & "And Stcode Between '" & mSqlStcodebegin & "' "
                    mSql = mSql & "And '" & mSqlStcodeend & "' "
                ElseIf Trim(TxtStcodebegin.Text) <> "" And Trim(TxtStcodeend.Text) = "" Then
                    mSql = mSql & "And Stcode = '" & mSqlStcodebegin & "' "
                ElseIf Trim(TxtStcodebegin.Text) = "" And Trim(TxtStcodeend.Text) <> "" Then
                    mSql = mSql & "And Stcode = '" & mSqlStcodeend & "' "
                End If

                If ComboStgroupcode.SelectedIndex <> 0 Then mSql = mSql & " And Stgroupcode = '" & GetStgroupcode() & "' "
                mSql = mSql & " Order by Stcode"
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2
                        myAdapter = New MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mSql, myConn)
                End Select
                mydataset = New DataSet
                myAdapter.Fill(mydataset, "Stcodemain")

                ProgressBar.Maximum = mydataset.Tables("Stcodemain").Rows.Count
                ProgressBar.Minimum = 0
                For i = 0 To mydataset.Tables("Stcodemain").Rows.Count - 1
                    Dim newRow As DataRow = mydatasettemp.Tables("Stcodemain").NewRow
                    newRow("Stcode") = mydataset.Tables("Stcodemain").Rows(i).Item("Stcode")
                    newRow("Stdes") = mydataset.Tables("Stcodemain").Rows(i).Item("Stdes")
                    newRow("Stcount") = mydataset.Tables("Stcodemain").Rows(i).Item("Stcount")
                    ' Per-item reset as in report 1. mAvgcost must return to 0 so that an item
                    ' with no receipts this month gets no average.
                    mInstock = 0
                    mInsumcost = 0
                    mAvgcost = 0
                    ' A blank year matches year 0. A year above 2500 is reduced by 543 before it
                    ' is compared with Year(Days), so 2560 is matched as 2017; a lower year is
                    ' taken as it is. The same conversion appears in reports 3 and 4.
                    If Trim(TxtYear.Text) = "" Then
                        mYearProcess = 0
                    ElseIf CDbl(TxtYear.Text) > 2500 Then
                        mYearProcess = CInt(TxtYear.Text) - 543
                    Else
                        mYearProcess = CInt(TxtYear.Text)
                    End If

                    ' The month and the year are spliced in as numbers. Month 3 with year 2566
                    ' adds And Month(Days)=3 And Year(Days)=2023. A month that is not a number
                    ' makes CInt throw, and the Catch reports it.
                    mSql = "Select  Sum(Instock) As Insumstock,Sum(Insumcost) As Insumcost From Stcard Where Stcode = '" & SqlText(mydataset.Tables("Stcodemain").Rows(i).Item("Stcode")) & "' "
                    mSql = mSql & " And Month(Days)=" & CInt(ComboMonth.Text) & " And Year(Days)=" & mYearProcess & " "
                    If myWorkBranch = "Y" Then mSql = mSql & " And Locationcode = '" & myLocationcode & "' "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        mySqldr = .ExecuteReader()
                    End With

                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If IsDBNull(mySqldr.Item("Insumstock")) = False Then mInstock = mySqldr.Item("Insumstock")
                        If IsDBNull(mySqldr.Item("Insumcost")) = False Then mInsumcost = mySqldr.Item("Insumcost")

                        ' Unlike report 1, this average is not rounded and covers only this
                        ' month's receipts. Example: 40 received for 1,000 gives 25.
                        If mInstock > 0 Then
                            mAvgcost = mInsumcost / mInstock
                        End If


                    End If
                    mySqldr.close()

                    ' Quan is this month's received quantity, so Sumcost is that quantity at the
                    ' chosen cost.
                    newRow("Quan") = mInstock
                    If mydataset.Tables("Stcodemain").Rows(i).Item("Costtype") = 1 Then
                        newRow("Cost") = mydataset.Tables("Stcodemain").Rows(i).Item("Stdcost")
                    ElseIf mydataset.Tables("Stcodemain").Rows(i).Item("Costtype") = 2 Or mydataset.Tables("Stcodemain").Rows(i).Item("Costtype") = 4 Then
                        newRow("Cost") = mAvgcost
                    ElseIf mydataset.Tables("Stcodemain").Rows(i).Item("Costtype") = 3 Then
                        newRow("Cost") = 0
                    End If

                    newRow("Sumcost") = newRow("Quan") * newRow("Cost")

                    ' Items with no receipts in the month, or a negative sum, are not added. A
                    ' month without receipts therefore gives an empty report.
                    If newRow("Quan") > 0 Then mydatasettemp.Tables("Stcodemain").Rows.Add(newRow)
                    ProgressBar.Value = i
                Next i
                ProgressBar.Value = ProgressBar.Maximum

                If mChkprintdata = "P" Then
                    If mydatasettemp.Tables("Stcodemain").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                ' The report file is specific to received stock; the variable setup and display
                ' follow the same steps as report 1.
                ReportName = myReportPath & "\Rep_stcodeanalysisbyinstock.mrt"
                Reportviewer1.ScriptLanguage = StiReportLanguageType.VB
                Reportviewer1.Load(ReportName)
                Reportviewer1.Compile()

                Reportviewer1("Showcondition1") = LbStcodebegin.Text & " : " & TxtStcodebegin.Text & "               " & LbStcodeend.Text & " : " & TxtStcodeend.Text & " "
                Reportviewer1("Showcondition2") = LbStgroupcode.Text & " : " & ComboStgroupcode.Text & "               "
                ' Showcondition3 shows the month, and the year exactly as typed before any
                ' reduction by 543.
                Reportviewer1("Showcondition3") = LbMonth.Text & " : " & ComboMonth.Text & "               " & LbYear.Text & " : " & TxtYear.Text & " "
                Reportviewer1("Companyname") = myCompanyName
                Reportviewer1("Printname") = myUserName
                Reportviewer1.RegData(mydatasettemp)
                If mChkprintdata = "P" Then
                    Reportviewer1.Show()
                Else
                    Reportviewer1.Design()
                End If

            End If

            ' Report 3 mirrors report 2 for issues. It sums Outstock and Outsumcost for the month
            ' and year and values the issued quantity by Costtype.
            If RadioButton3.Checked = True Then

                mSql = "Select Stcode, Stdes, Stcount, Maxquan As Quan, Stdcost As Cost, Stdcost As Sumcost "
                mSql = mSql & " From Stcodemain Where Stcode ='XXXXBLANKXXXX' "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2
                        myAdapter = New MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mSql, myConn)
                End Select
                mydatasettemp = New DataSet
                myAdapter.Fill(mydatasettemp, "Stcodemain")

                mSql = "Select * From Stcodemain Where Cuttype <> 'N' "
                If Trim(TxtStcodebegin.Text) <> "" And Trim(TxtStcodeend.Text) <> "" Then
                    mSql = mSql & "And Stcode Between '" & mSqlStcodebegin & "' "
                    mSql = mSql & "And '" & mSqlStcodeend & "' "
                ElseIf Trim(TxtStcodebegin.Text) <> "" And Trim(TxtStcodeend.Text) = "" Then
                    mSql = mSql & "And Stcode = '" & mSqlStcodebegin & "' "
                ElseIf Trim(TxtStcodebegin.Text) = "" And Trim(TxtStcodeend.Text) <> "" Then
                    mSql = mSql & "And Stcode = '" & mSqlStcodeend & "' "
                End If
                If ComboStgroupcode.SelectedIndex <> 0 Then mSql = mSql & " And Stgroupcode = '" & GetStgroupcode() & "' "
                mSql = mSql & " Order by Stcode"
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2
                        myAdapter = New MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mSql, myConn)
                End Select
                mydataset = New DataSet
                myAdapter.Fill(mydataset, "Stcodemain")

                ProgressBar.Maximum = mydataset.Tables("Stcodemain").Rows.Count
                ProgressBar.Minimum = 0
                For i = 0 To mydataset.Tables("Stcodemain").Rows.Count - 1
                    Dim newRow As DataRow = mydatasettemp.Tables("Stcodemain").NewRow
                    newRow("Stcode") = mydataset.Tables("Stcodemain").Rows(i).Item("Stcode")
                    newRow("Stdes") = mydataset.Tables("Stcodemain").Rows(i).Item("Stdes")
                    newRow("Stcount") = mydataset.Tables("Stcodemain").Rows(i).Item("Stcount")
                    mOutstock = 0
                    mInsumcost = 0
                    mAvgcost = 0
                    If Trim(TxtYear.Text) = "" Then
                        mYearProcess = 0
                    ElseIf CDbl(TxtYear.Text) > 2500 Then
                        mYearProcess = CInt(TxtYear.Text) - 543
                    Else
                        mYearProcess = CInt(TxtYear.Text)
                    End If

                    mSql = "Select  Sum(Outstock) As Outsumstock,Sum(Outsumcost) As Outsumcost From Stcard Where Stcode = '" & SqlText(mydataset.Tables("Stcodemain").Rows(i).Item("Stcode")) & "' "
                    mSql = mSql & " And Month(Days)=" & CInt(ComboMonth.Text) & " And Year(Days)=" & mYearProcess & " "
                    If myWorkBranch = "Y" Then mSql = mSql & " And Locationcode = '" & myLocationcode & "' "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        mySqldr = .ExecuteReader()
                    End With

                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If IsDBNull(mySqldr.Item("Outsumstock")) = False Then mOutstock = mySqldr.Item("Outsumstock")
                        ' In this report mInsumcost holds the issued cost, so the average is
                        ' issued cost over issued quantity: 40 units issued for 1,000 gives 25.
                        If IsDBNull(mySqldr.Item("Outsumcost")) = False Then mInsumcost = mySqldr.Item("Outsumcost")

                        If mOutstock > 0 Then
                            mAvgcost = mInsumcost / mOutstock
                        End If


                    End If
                    mySqldr.close()

                    ' Quan is the issued quantity for the month. For Costtype 2 or 4, Cost is the
                    ' issued average computed just above.
                    newRow("Quan") = mOutstock
                    If mydataset.Tables("Stcodemain").Rows(i).Item("Costtype") = 1 Then
                        newRow("Cost") = mydataset.Tables("Stcodemain").Rows(i).Item("Stdcost")
                    ElseIf mydataset.Tables("Stcodemain").Rows(i).Item("Costtype") = 2 Or mydataset.Tables("Stcodemain").Rows(i).Item("Costtype") = 4 Then
                        newRow("Cost") = mAvgcost
                    ElseIf mydataset.Tables("Stcodemain").Rows(i).Item("Costtype") = 3 Then
                        newRow("Cost") = 0
                    End If

                    newRow("Sumcost") = newRow("Quan") * newRow("Cost")

                    ' As in report 2, only items with a positive issued quantity reach the report.
                    If newRow("Quan") > 0 Then mydatasettemp.Tables("Stcodemain").Rows.Add(newRow)
                    ProgressBar.Value = i
                Next i
                ProgressBar.Value = ProgressBar.Maximum

                If mChkprintdata = "P" Then
                    If mydatasettemp.Tables("Stcodemain").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                ReportName = myReportPath & "\Rep_stcodeanalysisbyoutstock.mrt"
                Reportviewer1.ScriptLanguage = StiReportLanguageType.VB
                Reportviewer1.Load(ReportName)
                Reportviewer1.Compile()

                Reportviewer1("Showcondition1") = LbStcodebegin.Text & " : " & TxtStcodebegin.Text & "               " & LbStcodeend.Text & " : " & TxtStcodeend.Text & " "
                Reportviewer1("Showcondition2") = LbStgroupcode.Text & " : " & ComboStgroupcode.Text & "               "
                Reportviewer1("Showcondition3") = LbMonth.Text & " : " & ComboMonth.Text & "               " & LbYear.Text & " : " & TxtYear.Text & " "
                Reportviewer1("Companyname") = myCompanyName
                Reportviewer1("Printname") = myUserName
                Reportviewer1.RegData(mydatasettemp)
                If mChkprintdata = "P" Then
                    Reportviewer1.Show()
                Else
                    Reportviewer1.Design()
                End If

            End If
            ' Report 4 lists items that have no Stcard row at all in the chosen month and year.
            ' The schema adds Stgroupcode so each row carries its group.
            If RadioButton4.Checked = True Then
                mSql = "Select Stcode, Stdes, Stcount, Stgroupcode "
                mSql = mSql & " From Stcodemain Where Stcode ='XXXXBLANKXXXX' "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2
                        myAdapter = New MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mSql, myConn)
                End Select
                mydatasettemp = New DataSet
                myAdapter.Fill(mydatasettemp, "Stcodemain")

                mSql = "Select * From Stcodemain Where Cuttype <> 'N' "
                If Trim(TxtStcodebegin.Text) <> "" And Trim(TxtStcodeend.Text) <> "" Then
                    mSql = mSql & "And Stcode Between '" & mSqlStcodebegin & "' "
                    mSql = mSql & "And '" & mSqlStcodeend & "' "
                ElseIf Trim(TxtStcodebegin.Text) <> "" And Trim(TxtStcodeend.Text) = "" Then
                    mSql = mSql & "And Stcode = '" & mSqlStcodebegin & "' "
                ElseIf Trim(TxtStcodebegin.Text) = "" And Trim(TxtStcodeend.Text) <> "" Then
                    mSql = mSql & "And Stcode = '" & mSqlStcodeend & "' "
                End If
                If ComboStgroupcode.SelectedIndex <> 0 Then mSql = mSql & " And Stgroupcode = '" & GetStgroupcode() & "' "
                mSql = mSql & " Order by Stcode"
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2
                        myAdapter = New MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mSql, myConn)
                End Select
                mydataset = New DataSet
                myAdapter.Fill(mydataset, "Stcodemain")

                ProgressBar.Maximum = mydataset.Tables("Stcodemain").Rows.Count
                ProgressBar.Minimum = 0
                ' Every filtered item is tested, but its row is only added when the month shows no
                ' movement.
                For i = 0 To mydataset.Tables("Stcodemain").Rows.Count - 1
                    Dim newRow As DataRow = mydatasettemp.Tables("Stcodemain").NewRow
                    newRow("Stcode") = mydataset.Tables("Stcodemain").Rows(i).Item("Stcode")
                    newRow("Stdes") = mydataset.Tables("Stcodemain").Rows(i).Item("Stdes")
                    newRow("Stcount") = mydataset.Tables("Stcodemain").Rows(i).Item("Stcount")
                    newRow("Stgroupcode") = mydataset.Tables("Stcodemain").Rows(i).Item("Stgroupcode")
                    mInstock = 0
                    mInsumcost = 0
                    mAvgcost = 0
                    If Trim(TxtYear.Text) = "" Then
                        mYearProcess = 0
                    ElseIf CDbl(TxtYear.Text) > 2500 Then
                        mYearProcess = CInt(TxtYear.Text) - 543
                    Else
                        mYearProcess = CInt(TxtYear.Text)
                    End If

                    ' Only the existence of a row matters here, so all columns are selected and
                    ' none is read. An item with even one row of any kind in that month is left
                    ' out.
                    mSql = "Select  * From Stcard Where Stcode = '" & SqlText(mydataset.Tables("Stcodemain").Rows(i).Item("Stcode")) & "' "
                    mSql = mSql & " And Month(Days)=" & CInt(ComboMonth.Text) & " And Year(Days)=" & mYearProcess & " "
                    If myWorkBranch = "Y" Then mSql = mSql & " And Locationcode = '" & myLocationcode & "' "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        mySqldr = .ExecuteReader()
                    End With

                    mySqldr.Read()
                    ' On an empty result, Read returns False and HasRows is False, which adds the
                    ' row.
                    If mySqldr.HasRows = False Then
                        mydatasettemp.Tables("Stcodemain").Rows.Add(newRow)
                    End If
                    mySqldr.Close()

                    ProgressBar.Value = i
                Next i
                ProgressBar.Value = ProgressBar.Maximum

                If mChkprintdata = "P" Then
                    If mydatasettemp.Tables("Stcodemain").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                ReportName = myReportPath & "\Rep_stcodeanalysisbynotrans.mrt"
                Reportviewer1.ScriptLanguage = StiReportLanguageType.VB
                Reportviewer1.Load(ReportName)
                Reportviewer1.Compile()

                Reportviewer1("Showcondition1") = LbStcodebegin.Text & " : " & TxtStcodebegin.Text & "               " & LbStcodeend.Text & " : " & TxtStcodeend.Text & " "
                Reportviewer1("Showcondition2") = LbStgroupcode.Text & " : " & ComboStgroupcode.Text & "               "
                Reportviewer1("Showcondition3") = LbMonth.Text & " : " & ComboMonth.Text & "               " & LbYear.Text & " : " & TxtYear.Text & " "
                Reportviewer1("Companyname") = myCompanyName
                Reportviewer1("Printname") = myUserName
                Reportviewer1.RegData(mydatasettemp)
                If mChkprintdata = "P" Then
                    Reportviewer1.Show()
                Else
                    Reportviewer1.Design()
                End If

            End If

            ' Report 5 shows, for each item, its most recent receiving and issuing Stcard rows. In
            ' the schema query, LastIn and LastOut take the type of Stdayprocess and the two
            ' reference columns take that of Stcode. The quantities take the type of Maxquan and
            ' the costs that of Stdcost.
            If RadioButton5.Checked = True Then
                mSql = "Select Stcode,Stdes,Stdayprocess As LastIn,Stcode As Inrefdoc,Maxquan As Instock,Stdcost As Incost, "
                mSql = mSql & "Stdayprocess As LastOut,Stcode As Outrefdoc,Maxquan As Outstock,Stdcost As Outcost "
                mSql = mSql & "From Stcodemain Where Stcode= 'XXXXBLANKXXXX' "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2
                        myAdapter = New MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mSql, myConn)
                End Select
                mydatasettemp = New DataSet
                myAdapter.Fill(mydatasettemp, "Stcodemain")

                mSql = "Select * From Stcodemain Where Cuttype <> 'N' "
                If Trim(TxtStcodebegin.Text) <> "" And Trim(TxtStcodeend.Text) <> "" Then
                    mSql = mSql & "And Stcode Between '" & mSqlStcodebegin & "' "
                    mSql = mSql & "And '" & mSqlStcodeend & "' "
                ElseIf Trim(TxtStcodebegin.Text) <> "" And Trim(TxtStcodeend.Text) = "" Then
                    mSql = mSql & "And Stcode = '" & mSqlStcodebegin & "' "
                ElseIf Trim(TxtStcodebegin.Text) = "" And Trim(TxtStcodeend.Text) <> "" Then
                    mSql = mSql & "And Stcode = '" & mSqlStcodeend & "' "
                End If
                If ComboStgroupcode.SelectedIndex <> 0 Then mSql = mSql & " And Stgroupcode = '" & GetStgroupcode() & "' "
                mSql = mSql & " Order by Stcode"
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2
                        myAdapter = New MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mSql, myConn)
                End Select
                mydataset = New DataSet
                myAdapter.Fill(mydataset, "Stcodemain")

                ProgressBar.Maximum = mydataset.Tables("Stcodemain").Rows.Count
                ProgressBar.Minimum = 0
                ' Only code and description are set up front. The In and Out columns are filled
                ' when matching Stcard rows exist.
                For i = 0 To mydataset.Tables("Stcodemain").Rows.Count - 1
                    Dim newRow As DataRow = mydatasettemp.Tables("Stcodemain").NewRow
                    newRow("Stcode") = mydataset.Tables("Stcodemain").Rows(i).Item("Stcode")
                    newRow("Stdes") = mydataset.Tables("Stcodemain").Rows(i).Item("Stdes")

                    ' Rows with a non-zero Instock are ordered newest first, so the single Read
                    ' returns the latest receipt. Among rows with the same Days value, the query
                    ' sets no order.
                    mSql = "Select * From Stcard Where Stcode = '" & SqlText(mydataset.Tables("Stcodemain").Rows(i).Item("Stcode")) & "' "
                    mSql = mSql & " And Instock <> 0 "
                    If myWorkBranch = "Y" Then mSql = mSql & " And Locationcode = '" & myLocationcode & "' "
                    mSql = mSql & " Order by Days DESC"

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        mySqldr = .ExecuteReader()
                    End With

                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        ' The date, reference document, quantity and unit cost of that receipt
                        ' fill the In columns; with no receipt they stay null.
                        newRow("LastIn") = mySqldr.Item("Days")
                        newRow("Inrefdoc") = mySqldr.Item("Refdoc")
                        newRow("Instock") = mySqldr.Item("Instock")
                        newRow("Incost") = mySqldr.Item("Incost")
                    End If
                    mySqldr.close()

                    ' This is the same lookup for issues: rows with a non-zero Outstock, newest
                    ' first, where the first row gives the last issue.
                    mSql = "Select * From Stcard Where Stcode = '" & SqlText(mydataset.Tables("Stcodemain").Rows(i).Item("Stcode")) & "' "
                    mSql = mSql & " And Outstock <> 0 "
                    If myWorkBranch = "Y" Then mSql = mSql & " And Locationcode = '" & myLocationcode & "' "
                    mSql = mSql & " Order by Days DESC"

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        mySqldr = .ExecuteReader()
                    End With

                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        newRow("LastOut") = mySqldr.Item("Days")
                        newRow("Outrefdoc") = mySqldr.Item("Refdoc")
                        newRow("Outstock") = mySqldr.Item("Outstock")
                        newRow("Outcost") = mySqldr.Item("Outcost")
                    End If
                    mySqldr.close()

                    ' Every item is added, even one with neither a receipt nor an issue, which
                    ' then shows only its code and description.
                    mydatasettemp.Tables("Stcodemain").Rows.Add(newRow)

                    ProgressBar.Value = i
                Next i
                ProgressBar.Value = ProgressBar.Maximum

                If mChkprintdata = "P" Then
                    If mydatasettemp.Tables("Stcodemain").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                ReportName = myReportPath & "\Rep_stcodeanalysisbylasttrans.mrt"
                Reportviewer1.ScriptLanguage = StiReportLanguageType.VB
                Reportviewer1.Load(ReportName)
                Reportviewer1.Compile()

                ' The condition variables are assigned only when myLanguage is "TH"; for other
                ' languages this block does not assign them.
                If myLanguage = "TH" Then
                    Reportviewer1("Showcondition1") = LbStcodebegin.Text & " : " & TxtStcodebegin.Text & "               " & LbStcodeend.Text & " : " & TxtStcodeend.Text & " "
                    Reportviewer1("Showcondition2") = LbStgroupcode.Text & " : " & ComboStgroupcode.Text & "               "
                End If
                Reportviewer1("Companyname") = myCompanyName
                Reportviewer1("Printname") = myUserName
                Reportviewer1.RegData(mydatasettemp)
                If mChkprintdata = "P" Then
                    Reportviewer1.Show()
                Else
                    Reportviewer1.Design()
                End If

            End If

            ' Report 6 compares stock on hand with confirmed presale quantity over a date range.
            ' Quan is all received stock plus the opening balance minus all issued stock. Prequan
            ' is the sum of Stquan in View_presale with Presalestatus '2', and Orderquan is the
            ' shortfall. Example: 15 on hand and 40 presold gives 25 to order; 50 on hand gives 0.
            If RadioButton6.Checked = True Then
                mSql = "Select Stcode, Stdes, Maxquan As Quan, Maxquan As Prequan, Maxquan As Orderquan "
                mSql = mSql & " From Stcodemain Where Stcode ='XXXXBLANKXXXX' "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2
                        myAdapter = New MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mSql, myConn)
                End Select
                mydatasettemp = New DataSet
                myAdapter.Fill(mydatasettemp, "Stcodemain")

                mSql = "Select * From Stcodemain Where Cuttype <> 'N' "
                If Trim(TxtStcodebegin.Text) <> "" And Trim(TxtStcodeend.Text) <> "" Then
                    mSql = mSql & "And Stcode Between '" & mSqlStcodebegin & "' "
                    mSql = mSql & "And '" & mSqlStcodeend & "' "
                ElseIf Trim(TxtStcodebegin.Text) <> "" And Trim(TxtStcodeend.Text) = "" Then
                    mSql = mSql & "And Stcode = '" & mSqlStcodebegin & "' "
                ElseIf Trim(TxtStcodebegin.Text) = "" And Trim(TxtStcodeend.Text) <> "" Then
                    mSql = mSql & "And Stcode = '" & mSqlStcodeend & "' "
                End If

                If ComboStgroupcode.SelectedIndex <> 0 Then mSql = mSql & " And Stgroupcode = '" & GetStgroupcode() & "' "
                mSql = mSql & " Order by Stcode"
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2
                        myAdapter = New MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mSql, myConn)
                End Select
                mydataset = New DataSet
                myAdapter.Fill(mydataset, "Stcodemain")

                ProgressBar.Maximum = mydataset.Tables("Stcodemain").Rows.Count
                ProgressBar.Minimum = 0
                For i = 0 To mydataset.Tables("Stcodemain").Rows.Count - 1
                    Dim newRow As DataRow = mydatasettemp.Tables("Stcodemain").NewRow
                    newRow("Stcode") = mydataset.Tables("Stcodemain").Rows(i).Item("Stcode")
                    newRow("Stdes") = mydataset.Tables("Stcodemain").Rows(i).Item("Stdes")
                    mInsumstock = 0
                    mSumstock = 0
                    mOutsumstock = 0
                    ' The on-hand quantity uses Stcard rows of all dates, not just the presale
                    ' date range.
                    mSql = "Select  Sum(Instock) As Insumstock,Sum(Outstock) As Outsumstock From Stcard Where Stcode = '" & SqlText(mydataset.Tables("Stcodemain").Rows(i).Item("Stcode")) & "' "
                    If myWorkBranch = "Y" Then mSql = mSql & " And Locationcode = '" & myLocationcode & "' "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        mySqldr = .ExecuteReader()
                    End With

                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If IsDBNull(mySqldr.Item("Insumstock")) = False Then mInsumstock = mySqldr.Item("Insumstock")
                        If IsDBNull(mySqldr.Item("Outsumstock")) = False Then mOutsumstock = mySqldr.Item("Outsumstock")
                    End If
                    mySqldr.Close()

                    ' myuseinyear and mMonthProcess are Integers, so the opening balance and the
                    ' presale sum are rounded to whole numbers on assignment. Halves go to the
                    ' even number: 2.5 becomes 2 and 3.5 becomes 4.
                    mMonthProcess = 0
                    myuseinyear = 0
                    mSql = "Select  Sum(Stremain) As ChkStremain From Stcoderemain Where Stcode = '" & SqlText(mydataset.Tables("Stcodemain").Rows(i).Item("Stcode")) & "' "
                    If myWorkBranch = "Y" Then mSql = mSql & " And Locationcode = '" & myLocationcode & "' "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        mySqldr = .ExecuteReader()
                    End With

                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If IsDBNull(mySqldr.Item("ChkStremain")) = False Then myuseinyear = mySqldr.Item("ChkStremain")

                        mInsumstock = mInsumstock + myuseinyear
                    End If
                    mySqldr.Close()

                    newRow("Quan") = mInsumstock - mOutsumstock
                    mSql = "Select Sum(Stquan) As Stpresale from View_presale "
                    ' Days Between includes both picker dates, each placed as the text SeekDate
                    ' returns. The presale filter uses myBranchNo, not the location filter used
                    ' for Stcard and Stcoderemain.
                    mSql = mSql & "Where Stcode = '" & SqlText(mydataset.Tables("Stcodemain").Rows(i).Item("Stcode")) & "' And Days Between " & SeekDate(TxtDatebegin.DateTime) & " And " & SeekDate(TxtDateend.DateTime) & " And Presalestatus='2'"
                    mSql = mSql & " And BranchNo='" & myBranchNo & "' "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        mySqldr = .ExecuteReader()
                    End With

                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If IsDBNull(mySqldr.Item("Stpresale")) = False Then mMonthProcess = mySqldr.Item("Stpresale")
                    End If
                    mySqldr.close()

                    ' Prequan is the presale sum, which is 0 when View_presale has no matching
                    ' rows.
                    newRow("Prequan") = mMonthProcess
                    ' The shortfall is never negative: when stock covers the presale, Orderquan is
                    ' 0.
                    If newRow("Prequan") > newRow("Quan") Then
                        newRow("Orderquan") = newRow("Prequan") - newRow("Quan")
                    Else
                        newRow("Orderquan") = 0
                    End If
                    ' Only items with a positive presale quantity are kept, whatever their stock.
                    If newRow("Prequan") > 0 Then mydatasettemp.Tables("Stcodemain").Rows.Add(newRow)
                    ProgressBar.Value = i
                Next i
                ProgressBar.Value = ProgressBar.Maximum

                If mChkprintdata = "P" Then
                    If mydatasettemp.Tables("Stcodemain").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                ReportName = myReportPath & "\Rep_stcodeanalysisbypresale.mrt"
                Reportviewer1.ScriptLanguage = StiReportLanguageType.VB
                Reportviewer1.Load(ReportName)
                Reportviewer1.Compile()

                Reportviewer1("Showcondition1") = LbStcodebegin.Text & " : " & TxtStcodebegin.Text & "               " & LbStcodeend.Text & " : " & TxtStcodeend.Text & " "
                Reportviewer1("Showcondition2") = LbStgroupcode.Text & " : " & ComboStgroupcode.Text & "               "
                Reportviewer1("Showcondition3") = LbDatebegin.Text & " : " & TxtDatebegin.DateTime.ToShortDateString & "               " & LbDateend.Text & " : " & TxtDateend.DateTime.ToShortDateString & " "
                Reportviewer1("Companyname") = myCompanyName
                Reportviewer1("Printname") = myUserName
                Reportviewer1.RegData(mydatasettemp)
                If mChkprintdata = "P" Then
                    Reportviewer1.Show()
                Else
                    Reportviewer1.Design()
                End If

            End If


            ' Report 7 traces one item's average cost day by day across the date range. It needs a
            ' begin code and ignores the end code and the group. Without a code, mWarningMsg is
            ' shown and Finally closes the connection already opened.
            If RadioButton7.Checked = True Then
                If Trim(TxtStcodebegin.Text).Length = 0 Then
                    MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
                ' The schema gives Cost the type of Stdcost and Daycount the type of Maxquan.
                mSql = "Select Stcode, Stdes, Stdcost As Cost, Maxquan As Daycount "
                mSql = mSql & " From Stcodemain Where Stcode ='XXXXBLANKXXXX' "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2
                        myAdapter = New MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mSql, myConn)
                End Select
                mydatasettemp = New DataSet
                myAdapter.Fill(mydatasettemp, "Stcodemain")

                ' Only the begin code selects the item. Each pass of the day loop reads Rows(0),
                ' so when no item matches, that access throws and the Catch shows mErrorMsg.
                mSql = "Select * From Stcodemain Where Cuttype <> 'N' And Stcode = '" & mSqlStcodebegin & "' "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2
                        myAdapter = New MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mSql, myConn)
                End Select
                mydataset = New DataSet
                myAdapter.Fill(mydataset, "Stcodemain")

                Dim mDatebegin As Date
                Dim mDateend As Date
                Dim myuseinday As Decimal
                Dim mSumday As Decimal
                mSumday = 0
                myuseinday = 0
                ' The day count is the difference in whole days, and the loop runs from 0 to it
                ' inclusive, giving one result row per day. The 1st to the 10th of a month gives
                ' 9, and so ten rows with Daycount 0 to 9.
                myuseinday = DateDiff(DateInterval.Day, TxtDatebegin.DateTime, TxtDateend.DateTime, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)

                ProgressBar.Maximum = myuseinday
                ProgressBar.Minimum = 0


                Dim mStinstock As Decimal
                Dim mStinsumcost As Decimal
                Dim mStavgcost As Decimal
                Dim mStremain As Decimal
                Dim mStremaincost As Decimal
                Dim mStremainsumcost As Decimal
                ' Each day re-reads every Stcard row of the item up to and including that date.
                ' Each row's totals are therefore cumulative from the first movement, not just
                ' that day's.
                For i = 0 To myuseinday
                    mSql = "Select * From Stcard Where Stcode='" & SqlText(mydataset.Tables("Stcodemain").Rows(0).Item("Stcode")) & "' "
                    mSql = mSql & "And Days <= " & SeekDate(DateAdd(DateInterval.Day, i, TxtDatebegin.DateTime)) & " "
                    If myWorkBranch = "Y" Then mSql = mSql & " And Locationcode = '" & myLocationcode & "' "

                    Select Case myDatabasetype
                        Case 0
                            myAdapter = New OleDb.OleDbDataAdapter
                            myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                        Case 1
                            myAdapter = New SqlClient.SqlDataAdapter
                            myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                        Case 2
                            myAdapter = New MySqlClient.MySqlDataAdapter
                            myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mSql, myConn)
                    End Select
                    ' A fresh DataSet for each day holds that day's cumulative Stcard rows.
                    Dim mydatasettemp2 As New DataSet
                    myAdapter.Fill(mydatasettemp2, "Stcard")

                    ' Each day gets its own row, carrying the code and description of the single
                    ' selected item.
                    Dim newRow As DataRow = mydatasettemp.Tables("Stcodemain").NewRow
                    newRow("Stcode") = mydataset.Tables("Stcodemain").Rows(0).Item("Stcode")
                    newRow("Stdes") = mydataset.Tables("Stcodemain").Rows(0).Item("Stdes")
                    mStinstock = 0
                    mStavgcost = 0
                    mStinsumcost = 0
                    mStremain = 0
                    mStremaincost = 0
                    mStremainsumcost = 0
                    ' This loop sums received quantity and received cost over the cumulative rows.
                    For j = 0 To mydatasettemp2.Tables("Stcard").Rows.Count - 1
                        mStinstock = mStinstock + mydatasettemp2.Tables("Stcard").Rows(j).Item("Instock")
                        mStinsumcost = mStinsumcost + mydatasettemp2.Tables("Stcard").Rows(j).Item("Insumcost")
                    Next
                    ' The opening balances are summed, over this location only when myWorkBranch
                    ' is "Y", and added once to each day's totals.
                    mSql = "Select  Sum(Stremain) As Stremain,Sum(Stremaincost) As Stremaincost,Sum(Stremainsumcost) As Stremainsumcost From Stcoderemain Where Stcode = '" & SqlText(mydataset.Tables("Stcodemain").Rows(0).Item("Stcode")) & "' "
                    If myWorkBranch = "Y" Then mSql = mSql & " And Locationcode = '" & myLocationcode & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        mySqldr = .ExecuteReader()
                    End With

                    ' Only the opening quantity and opening total cost are taken. They are re-read
                    ' on every day, since the query does not depend on the date.
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If IsDBNull(mySqldr.Item("Stremain")) = False Then mStremain = mySqldr.Item("Stremain")
                        If IsDBNull(mySqldr.Item("Stremainsumcost")) = False Then mStremainsumcost = mySqldr.Item("Stremainsumcost")
                    End If
                    mySqldr.close()

                    ' Example for one day: 60 received for 1,500, plus an opening 40 for 500,
                    ' gives 100 units for 2,000 and an average of 20. With no positive stock the
                    ' average stays 0.
                    mStinstock = mStinstock + mStremain
                    mStinsumcost = mStinsumcost + mStremainsumcost
                    If mStinstock > 0 Then
                        mStavgcost = mStinsumcost / mStinstock
                    End If

                    ' Costtype 2 stores the average only when it is positive, formatted with
                    ' "#,###.##" and converted to the Cost column's type; otherwise that day's
                    ' Cost stays null.
                    If mydataset.Tables("Stcodemain").Rows(0).Item("Costtype") = 1 Then
                        newRow("Cost") = mydataset.Tables("Stcodemain").Rows(0).Item("Stdcost")
                    ElseIf mydataset.Tables("Stcodemain").Rows(0).Item("Costtype") = 2 Then
                        If mStavgcost > 0 Then newRow("Cost") = Format(mStavgcost, "#,###.##")
                    ElseIf mydataset.Tables("Stcodemain").Rows(0).Item("Costtype") = 3 Then
                        newRow("Cost") = 0
                    End If

                    ' Daycount holds the offset from the begin date, which is 0 for the first day.
                    newRow("Daycount") = i

                    mydatasettemp.Tables("Stcodemain").Rows.Add(newRow)

                    ' Here the progress bar counts days rather than items.
                    ProgressBar.Value = i
                Next i
                ProgressBar.Value = ProgressBar.Maximum

                ' The table is empty only when the day loop did not run at all.
                If mChkprintdata = "P" Then
                    If mydatasettemp.Tables("Stcodemain").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                ReportName = myReportPath & "\Rep_stcodeanalysiscostbyday.mrt"
                Reportviewer1.ScriptLanguage = StiReportLanguageType.VB
                Reportviewer1.Load(ReportName)
                Reportviewer1.Compile()

                ' Only the begin code is shown, matching the single item reported.
                Reportviewer1("Showcondition1") = LbStcodebegin.Text & " : " & TxtStcodebegin.Text
                Reportviewer1("Showcondition2") = LbDatebegin.Text & " : " & TxtDatebegin.DateTime.ToShortDateString & "               " & LbDateend.Text & " : " & TxtDateend.DateTime.ToShortDateString & " "
                Reportviewer1("Companyname") = myCompanyName
                Reportviewer1("Printname") = myUserName
                Reportviewer1.RegData(mydatasettemp)
                If mChkprintdata = "P" Then
                    Reportviewer1.Show()
                Else
                    Reportviewer1.Design()
                End If

            End If


            ' The connection is closed after whichever blocks ran. Finally closes it again, which
            ' leaves a closed connection closed.
            myConn.Close()

        Catch ex As Exception
            ' The message is mErrorMsg followed directly by the exception's own text.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Converts a value to text and escapes it for a quoted SQL literal, under the same rules as
    ''' the typed code range. Convert.ToString turns DBNull into an empty string. Example on MySQL:
    ''' AB'C\1 becomes AB''C\\1. On the other database types only the quote is doubled, giving
    ''' AB''C\1.
    ''' </summary>
    Private Function SqlText(ByVal mValue As Object) As String
        Dim mText As String = Convert.ToString(mValue)
        If myDatabasetype = 2 Then mText = Replace(mText, "\", "\\")
        Return Replace(mText, "'", "''")
    End Function


End Class
