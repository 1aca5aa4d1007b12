' Builds one of seven sales and stock analysis reports, picked by the selected tab, and either
' previews it with Stimulsoft or opens it in the report designer. PrintData opens a connection for
' the configured provider (OleDb, SqlClient or MySQL) and fills a DataSet, sometimes by running
' one query per month or per row and adding rows itself. For stock tabs it also works out cost
' amounts on the client. It then loads a matching .mrt template, sets its header variables and
' registers the DataSet. QuoteSqlText escapes user text placed inside quoted SQL literals. The
' connection, adapter, command and reader come from the class and are reused one after another, so
' each reader is closed before the next command runs.
Imports MySql.Data.MySqlClient
Partial Public Class Frm_showanalysis_stocktotal
    Inherits Form

    ''' <summary>
    ''' mChkprintdata "P" means preview; any other value opens the designer. The right that is
    ''' checked follows the same split, and the same value picks Show or Design at the end of each
    ''' tab block. Each If block below tests a different TabControl.SelectedIndex, so at most one
    ''' report is built per call. An index outside 0 to 6 only opens and closes the connection.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        ' Permission gate: preview needs mCanprint other than "N", and design needs mCandesign
        ' other than "N". When the right is missing the method returns at once, before any cursor
        ' change or connection.
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then
                Exit Sub
            End If
        Else
            If mCandesign = "N" Then
                Exit Sub
            End If
        End If
        ' myDatabasetype picks the ADO.NET provider: 0 is OleDb, 1 is SQL Server's SqlClient and 2
        ' is MySQL. The same three-way switch is repeated before every adapter fill below, so the
        ' adapter and command always match the connection type.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        Dim myDs As DataSet
        Dim mReport As New Stimulsoft.Report.StiReport
        Dim mSql As String = ""
        Dim myRow As DataRow
        ' Every exit inside this Try, including the early Exit Sub on an empty result, still runs
        ' the Finally block. That block restores the default cursor and closes the connection.
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                ' ADO.NET only allows ConnectionString to change while the connection is closed,
                ' so an open connection is closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Tab 0 builds a twelve-row table of monthly sales totals and costs for one year at
            ' the current branch.
            If TabControl.SelectedIndex = 0 Then
                Dim mYear As Integer = CInt(TxtSaleyear.Text)
                ' A year above 2500 is lowered by 543 before it is compared with Year(Days). For
                ' example, an entry of 2600 queries 2057, while 2050 is used as typed.
                If mYear > 2500 Then
                    mYear = mYear - 543
                End If
                Dim mMonths As Integer = 0
                Dim myTotalall As Decimal = 0.0
                Dim mYeartotal As Decimal = 0.0
                ' The query aliases Salehead columns to Months, Totalcosts and Totalalls so the
                ' filled table takes the column names the report expects. The monthly loop fills
                ' it through NewRow. Any row that matches the literal Docno stays ahead of the
                ' monthly rows.
                mSql = "Select Arname As Months, Totalcost As Totalcosts , Totalall As Totalalls  "
                mSql &= " From Salehead Where Docno= 'XXXXBLANKXXXX' "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mSql, myConn)
                End Select
                myDs = New DataSet
                myAdapter.Fill(myDs, "Salehead")

                Dim mMonthcost As Decimal = 0.0
                ' One aggregate query runs per month, and its sums go into a new row. mYeartotal
                ' gathers the yearly sales total as the loop runs.
                For mMonths = 1 To 12
                    myTotalall = 0.0
                    mMonthcost = 0.0
                    myRow = myDs.Tables("Salehead").NewRow
                    mSql = "Select Sum(Totalall) As Chktotalall,Sum(Totalcost) As Totalcosts From Salehead "
                    ' A sale counts only when its Salestatus is 'X' and its BranchNo equals the
                    ' logged-in branch, and it is picked by the month and year parts of Days.
                    mSql &= "Where Month(Days)=" & mMonths & " And Year(Days)=" & mYear & " And Salestatus = 'X'  And BranchNo='" & myBranchNo & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        ' myCmd is the shared command object, so its text, type and connection are
                        ' reset before each execution.
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    ' An aggregate query returns one row even when no sale matches, and its sums
                    ' are then NULL. The IsDBNull checks keep the zero set at the top of the loop
                    ' in that case.
                    If mySqldr.HasRows = True Then
                        If Not IsDBNull(mySqldr.Item("Chktotalall")) Then
                            myTotalall = CDec(mySqldr.Item("Chktotalall"))
                        End If
                        If Not IsDBNull(mySqldr.Item("Totalcosts")) Then
                            mMonthcost = CDec(mySqldr.Item("Totalcosts"))
                        End If
                    End If
                    ' The reader is closed before the next month's query. Both SqlClient, without
                    ' MARS, and MySQL allow only one open reader per connection.
                    mySqldr.Close()
                    ' Months 1 to 9 are padded to "01" to "09", so the labels sort and line up as
                    ' two-character text. Months 10 to 12 are used as is.
                    If mMonths < 10 Then
                        myRow("Months") = "0" & mMonths
                    Else
                        myRow("Months") = mMonths
                    End If
                    myRow("Totalalls") = myTotalall
                    myRow("Totalcosts") = mMonthcost
                    myDs.Tables("Salehead").Rows.Add(myRow)
                    mYeartotal += myTotalall
                    Dim mMonthtext As String = Trim(CStr(mMonths))
                    If mMonthtext.Length = 1 Then
                        mMonthtext = "0" & mMonthtext
                    End If
                Next

                ' The no-data message only applies in preview mode. Design mode opens the template
                ' even when there are no rows, so the layout can still be edited.
                If mChkprintdata = "P" Then
                    If myDs.Tables("Salehead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                Dim mFilename As String
                ' The template file is read from myReportPath. The script language is set to VB
                ' before Load, and Compile runs before any variable is assigned.
                mFilename = myReportPath & "\Rep_showanalysisbyyear_stocktotal.mrt"
                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mReport.Load(mFilename)
                mReport.Compile()
                ' Showcondition echoes the year label and the year exactly as typed, before the
                ' over-2500 adjustment.
                mReport("Showcondition") = LbSaleyear.Text & ": " & TxtSaleyear.Text
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName
                ' RegData hands the whole DataSet to the report, and the template binds to each
                ' DataTable by its name, here "Salehead".
                mReport.RegData(myDs)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If

            ' Tab 1 produces two tables for one date range: daily sales totals in "Salehead" and
            ' sales grouped by hour in "Saletimedata".
            If TabControl.SelectedIndex = 1 Then
                mSql = "Select Days,Sum(Totalall) As ShowTotalall From Salehead  "
                ' The bounds come from SeekDate, which formats the two date pickers for the SQL
                ' text. Between includes both end days.
                mSql &= "Where Salestatus = 'X'  And  Days Between " & SeekDate(TxtBeginSaleday.DateTime) & "And " & SeekDate(TxtEndSaleday.DateTime) & " "
                mSql &= "And BranchNo='" & myBranchNo & "' "
                mSql &= "Group By Days Order By Days"
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mSql, myConn)
                End Select
                myDs = New DataSet
                myAdapter.Fill(myDs, "Salehead")

                ' Access, reached through OleDb, uses Mid for substrings, while SQL Server and
                ' MySQL accept Substring. Both take the first two characters of Times, so a Times
                ' value of "09:15" is grouped under "09".
                If myDatabasetype = 0 Then
                    mSql = "Select Mid(Times,1,2) As Saletime, Sum(Quan) As Sumquan ,Sum(Amount) As Sumamount "
                    mSql &= "From View_sale Where Salestatus = 'X' And Days Between " & SeekDate(TxtBeginSaleday.DateTime) & "And " & SeekDate(TxtEndSaleday.DateTime) & " "
                    mSql &= "And BranchNo='" & myBranchNo & "' "
                    mSql &= "Group by  Mid(Times,1,2) Order By Mid(Times,1,2)"
                Else
                    mSql = "Select Substring(Times,1,2) As Saletime, Sum(Quan) As Sumquan ,Sum(Amount) As Sumamount "
                    mSql &= "From View_sale Where Salestatus = 'X' And Days Between " & SeekDate(TxtBeginSaleday.DateTime) & "And " & SeekDate(TxtEndSaleday.DateTime) & " "
                    mSql &= "And BranchNo='" & myBranchNo & "' "
                    mSql &= "Group by  Substring(Times,1,2) Order By Substring(Times,1,2)"
                End If
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mSql, myConn)
                End Select
                ' The hourly data goes into the same DataSet as a second table, so one RegData
                ' call gives the report both tables.
                myAdapter.Fill(myDs, "Saletimedata")

                Dim mSaletime As String
                Dim mSumAmount As Decimal
                Dim mSumquan As Decimal
                For I As Integer = 0 To myDs.Tables("Saletimedata").Rows.Count - 1
                    mSaletime = CStr(myDs.Tables("Saletimedata").Rows(I)("Saletime"))
                    mSumquan = CDec(myDs.Tables("Saletimedata").Rows(I)("Sumquan"))
                    mSumAmount = CDec(myDs.Tables("Saletimedata").Rows(I)("Sumamount"))
                Next

                If mChkprintdata = "P" Then
                    ' Only the daily table is checked for emptiness. An empty hourly table alone
                    ' does not stop the preview.
                    If myDs.Tables("Salehead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                Dim mFilename As String
                mFilename = myReportPath & "\Rep_showanalysisbytime_stocktotal.mrt"
                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mReport.Load(mFilename)
                mReport.Compile()
                ' The condition line shows both date labels with the text of the date pickers,
                ' separated by two spaces.
                mReport("Showcondition") = LbBeginSaleday.Text & ": " & TxtBeginSaleday.Text & "  " & LbEndSaleday.Text & ": " & TxtEndSaleday.Text
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName
                mReport.RegData(myDs)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If

            ' Tab 2 lists stock items with their remaining quantity, unit cost and stock value
            ' (quantity times cost). Items whose Cuttype is 'N' are left out.
            If TabControl.SelectedIndex = 2 Then
                ' When myWorkBranch is "Y", the remaining quantity comes from Stocklocation for
                ' myLocationcode. Otherwise it comes from the overall Stocktotal.Totalquan. Both
                ' shapes alias it as Remainquan, so the loop below treats them the same way.
                If myWorkBranch = "Y" Then
                    mSql = "Select Stcodemain.Stcode,Stcodemain.Stdes,Stcodemain.Stdcost,Stcodemain.Costtype,Stcodemain.Stcount,"
                    mSql &= " Stocklocation.Quan As Remainquan,Stocktotal.Cost,Stocklocation.Locationcode, "
                    mSql &= " Stcodemain.Stdcost As Amount "
                    mSql &= " From ((Stcodemain LEFT JOIN  Stocktotal ON Stcodemain.Stcode = Stocktotal.Stcode) "
                    ' The location condition sits in the ON clause of the LEFT JOIN, not in the
                    ' WHERE clause. An item with no row at that location is still listed, with a
                    ' NULL quantity that the loop turns into 0.
                    mSql &= " LEFT JOIN Stocklocation ON (Stocklocation.Stcode = Stcodemain.Stcode AND Stocklocation.Locationcode = '" & myLocationcode & "' )) "
                    mSql &= " Where  Stcodemain.Cuttype<>'N'  "
                    ' Code range rules: with both bounds, a Between filter (inclusive); with one
                    ' bound, an exact match on that code; with neither, no code filter at all.
                    If TxtBegincode.Text <> "" And TxtEndcode.Text <> "" Then
                        mSql &= " And Stcodemain.Stcode Between '" & QuoteSqlText(TxtBegincode.Text) & "' And '" & QuoteSqlText(TxtEndcode.Text) & "' "
                    ElseIf TxtBegincode.Text = "" And TxtEndcode.Text <> "" Then
                        mSql &= " And Stcodemain.Stcode ='" & QuoteSqlText(TxtEndcode.Text) & "' "
                    ElseIf TxtBegincode.Text <> "" And TxtEndcode.Text = "" Then
                        mSql &= " And Stcodemain.Stcode ='" & QuoteSqlText(TxtBegincode.Text) & "' "
                    End If
                    mSql &= " Order by Stcodemain.Stcode"
                Else
                    ' This branch has the same filters as the location branch, but it has one join
                    ' and reads Stocktotal.Totalquan.
                    mSql = "Select Stcodemain.Stcode,Stcodemain.Stdes,Stcodemain.Stdcost,Stcodemain.Costtype,Stcodemain.Stcount, "
                    mSql &= " Stocktotal.Totalquan As Remainquan ,Stocktotal.Cost,Stcodemain.Stdcost As Amount "
                    mSql &= " From (Stcodemain LEFT JOIN  Stocktotal ON Stcodemain.Stcode = Stocktotal.Stcode) "
                    mSql &= " Where  Stcodemain.Cuttype<>'N' "
                    If TxtBegincode.Text <> "" And TxtEndcode.Text <> "" Then
                        mSql &= " And Stcodemain.Stcode Between '" & QuoteSqlText(TxtBegincode.Text) & "' And '" & QuoteSqlText(TxtEndcode.Text) & "' "
                    ElseIf TxtBegincode.Text = "" And TxtEndcode.Text <> "" Then
                        mSql &= " And Stcodemain.Stcode ='" & QuoteSqlText(TxtEndcode.Text) & "' "
                    ElseIf TxtBegincode.Text <> "" And TxtEndcode.Text = "" Then
                        mSql &= " And Stcodemain.Stcode ='" & QuoteSqlText(TxtBegincode.Text) & "' "
                    End If
                    mSql &= " Order by Stcodemain.Stcode"
                End If
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mSql, myConn)
                End Select
                myDs = New DataSet
                myAdapter.Fill(myDs, "Stcodemain")

                Dim Yes As Decimal
                Dim mCost As Decimal
                ' The progress bar is sized to the row count and moved once per row, then set to
                ' the maximum after the loop, because the loop's last value is Count - 1.
                ProgressBarStock.Maximum = myDs.Tables("Stcodemain").Rows.Count
                ProgressBarStock.Value = 0
                For Row As Integer = 0 To myDs.Tables("Stcodemain").Rows.Count - 1
                    mCost = 0.0
                    Yes = 0.0
                    ' A NULL quantity is written back to the row as 0, so the report shows zero,
                    ' and the quantity used in the product stays 0.
                    If Not IsDBNull(myDs.Tables("Stcodemain").Rows(Row)("Remainquan")) Then
                        Yes = CDec(myDs.Tables("Stcodemain").Rows(Row)("Remainquan"))
                    Else
                        myDs.Tables("Stcodemain").Rows(Row)("Remainquan") = 0.0
                    End If

                    ' Costtype decides the unit cost. "1" uses the standard cost and also copies
                    ' it into Cost for display. "2" uses Stocktotal.Cost, and a NULL there is
                    ' shown as 0. "3" always shows and uses a cost of 0. Any other code keeps the
                    ' fetched Cost for display but uses 0 in the product.
                    If myDs.Tables("Stcodemain").Rows(Row)("Costtype") = "1" Then
                        If Not IsDBNull(myDs.Tables("Stcodemain").Rows(Row)("Stdcost")) Then
                            mCost = CDec(myDs.Tables("Stcodemain").Rows(Row)("Stdcost"))
                            myDs.Tables("Stcodemain").Rows(Row)("Cost") = myDs.Tables("Stcodemain").Rows(Row)("Stdcost")
                        End If
                    ElseIf myDs.Tables("Stcodemain").Rows(Row)("Costtype") = "2" Then
                        ' For Costtype "2" the cost comes from the Stocktotal join, which is NULL
                        ' when the item has no Stocktotal row.
                        If Not IsDBNull(myDs.Tables("Stcodemain").Rows(Row)("Cost")) Then
                            mCost = CDec(myDs.Tables("Stcodemain").Rows(Row)("Cost"))
                        Else
                            myDs.Tables("Stcodemain").Rows(Row)("Cost") = 0.0
                        End If
                    ElseIf myDs.Tables("Stcodemain").Rows(Row)("Costtype") = "3" Then
                        ' Costtype "3" blanks any fetched Cost, and mCost stays at the 0 set at
                        ' the top of the loop.
                        myDs.Tables("Stcodemain").Rows(Row)("Cost") = 0.0
                    End If

                    ' Amount is overwritten with the quantity times the cost, rounded to 2 places
                    ' with Math.Round's default banker's rounding. For example, 3.5 × 12.345 =
                    ' 43.2075 becomes 43.21, and an exact 0.125 becomes 0.12.
                    myDs.Tables("Stcodemain").Rows(Row)("Amount") = Math.Round((Yes * mCost), 2)
                    ProgressBarStock.Value = Row
                Next

                ProgressBarStock.Value = ProgressBarStock.Maximum

                If mChkprintdata = "P" Then
                    ' The emptiness check comes after the loop. With no rows the loop does nothing
                    ' and the progress bar ends at 0 of 0.
                    If myDs.Tables("Stcodemain").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                Dim mFilename As String
                mFilename = myReportPath & "\Rep_showanalysisbystcode_stocktotal.mrt"
                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mReport.Load(mFilename)
                mReport.Compile()
                ' Showcondition prints the code range exactly as entered, so an empty box shows as
                ' a blank after its label.
                mReport("Showcondition") = LbBegincode.Text & ": " & TxtBegincode.Text & "  " & LbEndcode.Text & ": " & TxtEndcode.Text
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName
                mReport.RegData(myDs)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If

            End If
            ' Tab 3 ranks products by quantity or by amount over a date range and keeps the first
            ' N.
            If TabControl.SelectedIndex = 3 Then
                ' This fill creates the "View_sale" table with the result's column shape (Stcode,
                ' Stdes, SumQuan, SumAmount). The first N ranked rows are then copied into it.
                mSql = "Select  Stcode,Stdes,Quan As SumQuan,Amount As SumAmount From View_sale "
                mSql &= "Where Stcode='XXXXBLANKXXXX' "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mSql, myConn)
                End Select
                myDs = New DataSet
                myAdapter.Fill(myDs, "View_sale")

                ' Sales are summed per product for the date range at the current branch, counting
                ' only Salestatus 'X'.
                mSql = "Select  Stcode,Stdes,Sum(Quan) As SumQuan,Sum(Amount) As SumAmount From View_sale "
                mSql &= "Where Days Between " & SeekDate(TxtBegintop.DateTime) & "And " & SeekDate(TxtEndtop.DateTime) & " And "
                mSql &= "Salestatus = 'X' And BranchNo='" & myBranchNo & "' "
                mSql &= "Group by Stcode,Stdes "
                ' The ranking key is read from the first character of ComboTop's text: "1" orders
                ' by total quantity, and anything else orders by total amount, highest first.
                If Mid(ComboTop.Text, 1, 1) = "1" Then
                    ' The OleDb path orders by the aggregate expression itself, while SQL Server
                    ' and MySQL accept the column alias in ORDER BY.
                    If myDatabasetype = 0 Then
                        mSql &= "Order By Sum(Quan)  Desc "
                    Else
                        mSql &= "Order By SumQuan Desc "
                    End If
                Else
                    If myDatabasetype = 0 Then
                        mSql &= "Order By Sum(Amount)  Desc "
                    Else
                        mSql &= "Order By SumAmount Desc "
                    End If
                End If

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mSql, myConn)
                End Select
                Dim myDS1 As New DataSet

                myAdapter.Fill(myDS1, "Loop")

                ' N is clamped to the rows found. For example, a request for 20 with 7 products
                ' ranked copies 7, and a request of 0 copies none.
                Dim myTop As Integer = Convert.ToInt32(TxtTop.Value)
                If TxtTop.Value > myDS1.Tables("Loop").Rows.Count Then
                    myTop = myDS1.Tables("Loop").Rows.Count
                End If
                ' Rows are copied in ranked order, so the report keeps the sort without sorting
                ' again.
                For Row As Integer = 0 To myTop - 1
                    myRow = myDs.Tables("View_sale").NewRow
                    myRow("Stcode") = myDS1.Tables("Loop").Rows(Row)("Stcode")
                    myRow("Stdes") = myDS1.Tables("Loop").Rows(Row)("Stdes")
                    ' A NULL sum is shown as 0, so the report never gets DBNull in the numeric
                    ' columns.
                    If Not IsDBNull(myDS1.Tables("Loop").Rows(Row)("SumQuan")) Then
                        myRow("SumQuan") = myDS1.Tables("Loop").Rows(Row)("SumQuan")
                    Else
                        myRow("SumQuan") = 0.0
                    End If
                    If Not IsDBNull(myDS1.Tables("Loop").Rows(Row)("SumAmount")) Then
                        myRow("SumAmount") = myDS1.Tables("Loop").Rows(Row)("SumAmount")
                    Else
                        myRow("SumAmount") = 0.0
                    End If
                    myDs.Tables("View_sale").Rows.Add(myRow)
                Next

                If mChkprintdata = "P" Then
                    If myDs.Tables("View_sale").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If


                Dim mFilename As String
                mFilename = myReportPath & "\Rep_showanalysisbytopsalest_stocktotal.mrt"
                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mReport.Load(mFilename)
                mReport.Compile()
                ' The condition line joins the date range, the ranking choice and the requested
                ' count, each after its label.
                mReport("Showcondition") = LbBegintop.Text & ": " & TxtBegintop.Text & "  " & LbEndtop.Text & ": " & TxtEndtop.Text & "  " & LbTopcondition.Text & ": " & ComboTop.Text & "  " & LbTopquan.Text & ": " & _
                TxtTop.Text
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName
                mReport.RegData(myDs)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If

            End If

            ' Tab 4 lists stock-controlled items (Cuttype 'Y') whose quantity is below their
            ' minimum or above their maximum, with the stock value worked out as in tab 2.
            If TabControl.SelectedIndex = 4 Then
                If myWorkBranch = "Y" Then
                    mSql = "Select  Stcodemain.Stcode,Stcodemain.Stdes,Stcodemain.Stdcost,Stcodemain.Minquan,Stcodemain.Maxquan, "
                    mSql &= " Stcodemain.Costtype,StockLocation.Quan As Remainquan, Stocktotal.Cost,Stocktotal.Sumcost "
                    mSql &= " From ((Stcodemain LEFT JOIN  Stocktotal ON Stcodemain.Stcode = Stocktotal.Stcode) "
                    mSql &= " LEFT JOIN Stocklocation ON (Stocklocation.Stcode = Stcodemain.Stcode AND Stocklocation.Locationcode = '" & myLocationcode & "' )) "
                    ' Unlike tab 2, this filter keeps only Cuttype 'Y', not everything except 'N'.
                    mSql &= " Where  Stcodemain.Cuttype ='Y' "
                    If TxtMultibegin.Text <> "" And TxtMultiend.Text <> "" Then
                        mSql &= " And Stcodemain.Stcode Between '" & QuoteSqlText(TxtMultibegin.Text) & "' And '" & QuoteSqlText(TxtMultiend.Text) & "' "
                    ElseIf TxtMultibegin.Text = "" And TxtMultiend.Text <> "" Then
                        mSql &= " And Stcodemain.Stcode ='" & QuoteSqlText(TxtMultiend.Text) & "' "
                    ElseIf TxtMultibegin.Text <> "" And TxtMultiend.Text = "" Then
                        mSql &= " And Stcodemain.Stcode ='" & QuoteSqlText(TxtMultibegin.Text) & "' "
                    End If
                    ' Index 0 of ComboStgroupcode means no group filter. Any other selection
                    ' filters by the code GetStgroupcode returns, escaped like the other text.
                    If ComboStgroupcode.SelectedIndex > 0 Then
                        mSql &= " And Stcodemain.Stgroupcode ='" & QuoteSqlText(GetStgroupcode()) & "' "
                    End If
                    ' ComboType index 0 selects items below their minimum, and any other index
                    ' selects items above their maximum. Items with a limit of 0 are left out, so
                    ' an unset limit never matches. For example, Minquan 10 with 4 on hand is
                    ' listed, and Minquan 0 is not.
                    If ComboType.SelectedIndex = 0 Then
                        ' The IIF tests the location quantity for NULL and returns it. An item
                        ' with no row at this location compares as 0.
                        mSql &= " And Stcodemain.Minquan > 0 And Stcodemain.Minquan > IIF(StockLocation.Quan IS NULL, 0, StockLocation.Quan) "
                    Else
                        ' Over-maximum check: Maxquan 50 with 60 on hand is listed. An item with
                        ' no stock row counts as 0, which can never be above a positive maximum.
                        mSql &= " And Stcodemain.Maxquan > 0 And Stcodemain.Maxquan < IIF(StockLocation.Quan IS NULL, 0, StockLocation.Quan)  "
                    End If
                    mSql &= " Order By Stcodemain.Stcode "
                Else
                    ' Without branch work, the same test runs against the overall Stocktotal
                    ' quantity instead of the location quantity.
                    mSql = "Select  Stcodemain.Stcode,Stcodemain.Stdes,Stcodemain.Stdcost,Stcodemain.Minquan,Stcodemain.Maxquan, "
                    mSql &= " Stcodemain.Costtype,Stocktotal.Totalquan As Remainquan, Stocktotal.Cost,Stocktotal.Sumcost "
                    mSql &= " From Stcodemain LEFT JOIN Stocktotal ON Stcodemain.Stcode = Stocktotal.Stcode "
                    mSql &= " Where  Stcodemain.Cuttype ='Y' "
                    If TxtMultibegin.Text <> "" And TxtMultiend.Text <> "" Then
                        mSql &= " And Stcodemain.Stcode Between '" & QuoteSqlText(TxtMultibegin.Text) & "' And '" & QuoteSqlText(TxtMultiend.Text) & "' "
                    ElseIf TxtMultibegin.Text = "" And TxtMultiend.Text <> "" Then
                        mSql &= " And Stcodemain.Stcode ='" & QuoteSqlText(TxtMultiend.Text) & "' "
                    ElseIf TxtMultibegin.Text <> "" And TxtMultiend.Text = "" Then
                        mSql &= " And Stcodemain.Stcode ='" & QuoteSqlText(TxtMultibegin.Text) & "' "
                    End If
                    If ComboStgroupcode.SelectedIndex > 0 Then
                        mSql &= " And Stcodemain.Stgroupcode ='" & QuoteSqlText(GetStgroupcode()) & "' "
                    End If
                    If ComboType.SelectedIndex = 0 Then
                        mSql &= " And Stcodemain.Minquan > 0 And Stcodemain.Minquan > IIF(Stocktotal.Totalquan IS NULL, 0, Stocktotal.Totalquan) "
                    Else
                        mSql &= " And Stcodemain.Maxquan > 0 And Stcodemain.Maxquan < IIF(Stocktotal.Totalquan IS NULL, 0, Stocktotal.Totalquan)  "
                    End If
                    mSql &= " Order By Stcodemain.Stcode "
                End If
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mSql, myConn)
                End Select
                myDs = New DataSet
                myAdapter.Fill(myDs, "Stcodemain")
                Dim Yes As Decimal
                Dim mCost As Decimal
                ProgressBarStock.Maximum = myDs.Tables("Stcodemain").Rows.Count
                ProgressBarStock.Value = 0
                For Row As Integer = 0 To myDs.Tables("Stcodemain").Rows.Count - 1
                    mCost = 0.0
                    Yes = 0.0
                    If Not IsDBNull(myDs.Tables("Stcodemain").Rows(Row)("Remainquan")) Then
                        Yes = CDec(myDs.Tables("Stcodemain").Rows(Row)("Remainquan"))
                    Else
                        myDs.Tables("Stcodemain").Rows(Row)("Remainquan") = 0.0
                    End If

                    If myDs.Tables("Stcodemain").Rows(Row)("Costtype") = "1" Then
                        If Not IsDBNull(myDs.Tables("Stcodemain").Rows(Row)("Stdcost")) Then
                            mCost = CDec(myDs.Tables("Stcodemain").Rows(Row)("Stdcost"))
                            myDs.Tables("Stcodemain").Rows(Row)("Cost") = myDs.Tables("Stcodemain").Rows(Row)("Stdcost")
                        End If
                    ElseIf myDs.Tables("Stcodemain").Rows(Row)("Costtype") = "2" Then
                        If Not IsDBNull(myDs.Tables("Stcodemain").Rows(Row)("Cost")) Then
                            mCost = CDec(myDs.Tables("Stcodemain").Rows(Row)("Cost"))
                        Else
                            myDs.Tables("Stcodemain").Rows(Row)("Cost") = 0.0
                        End If
                    ElseIf myDs.Tables("Stcodemain").Rows(Row)("Costtype") = "3" Then
                        myDs.Tables("Stcodemain").Rows(Row)("Cost") = 0.0
                    End If

                    ' The same costing as tab 2 is used, but the result goes into Sumcost and
                    ' replaces the value read from Stocktotal.Sumcost.
                    myDs.Tables("Stcodemain").Rows(Row)("Sumcost") = Math.Round((Yes * mCost), 2)
                    ProgressBarStock.Value = Row
                Next

                ProgressBarStock.Value = ProgressBarStock.Maximum

                If mChkprintdata = "P" Then
                    If myDs.Tables("Stcodemain").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                Dim mFilename As String
                mFilename = myReportPath & "\Rep_showanalysisbylowstock_stocktotal.mrt"
                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mReport.Load(mFilename)
                mReport.Compile()
                ' The condition line lists the code range, the min/max choice and the selected
                ' group text, each after its label.
                mReport("Showcondition") = LbStcodebegin.Text & ": " & TxtMultibegin.Text & "  " & LbStcodeend.Text & ": " & TxtMultiend.Text & "  " & LbStcheck.Text & ": " & ComboType.Text & "  " & LbStgroupcode.Text & ": " & ComboStgroupcode.Text
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName
                mReport.RegData(myDs)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If

            ' Tab 5 builds twelve monthly rows of sales, cost and profit for one year at the
            ' current branch.
            If TabControl.SelectedIndex = 5 Then
                ' The query aliases Docno and Totalall so the "Salehead" table gets Months and
                ' Profits columns next to Totalall and Totalcost. The monthly loop then adds the
                ' rows.
                mSql = "Select Docno As Months,Totalall,Totalcost,Totalall As Profits "
                mSql &= " From Salehead  Where Docno='XXXXBlankXXXXX' "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mSql, myConn)
                End Select
                myDs = New DataSet
                myAdapter.Fill(myDs, "Salehead")

                Dim mYear As Integer = CInt(TxtYearprofit.Text)
                If mYear > 2500 Then
                    mYear = mYear - 543
                End If

                Dim mChkprofit As Decimal = 0.0
                Dim mChkTotalall As Decimal = 0.0
                Dim mChkTotalcost As Decimal = 0.0
                Dim mYeartotalcost As Decimal = 0.0
                Dim mYeartotaldue As Decimal = 0.0
                Dim mYearprofits As Decimal = 0.0
                ' Three separate aggregate queries run each month, and each one reuses myCmd and
                ' mySqldr in turn.
                For I As Integer = 1 To 12
                    ' The profit sums the difference row by row. A row with NULL in either column
                    ' is left out of the profit but still counts in the separate total, so Profits
                    ' can differ from Totalall minus Totalcost. Without NULLs, sales of 1000 and
                    ' costs of 600 give 400.
                    mSql = "Select Sum(Totalall - Totalcost) As Chkprofit From Salehead "
                    mSql &= "Where Month(Days)=" & I & " And Year(Days)=" & mYear & "  And Salestatus = 'X'  And BranchNo='" & myBranchNo & "' "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    ' Each month's value is reset before reading, so a month with no sales records
                    ' 0 and not the month before.
                    mChkprofit = 0.0
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If Not IsDBNull(mySqldr.Item("Chkprofit")) Then
                            mChkprofit = CDec(mySqldr.Item("Chkprofit"))
                        End If
                    End If
                    mYearprofits += mChkprofit
                    mySqldr.Close()

                    ' The month's sales total comes from its own query, with the same month, year,
                    ' status and branch filters as the profit query.
                    mSql = "Select Sum(Totalall) As ChkTotalall From Salehead "
                    mSql &= "Where Month(Days)=" & I & " And Year(Days)=" & mYear & "  And Salestatus = 'X'  And BranchNo='" & myBranchNo & "' "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    mChkTotalall = 0.0
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If Not IsDBNull(mySqldr.Item("ChkTotalall")) Then
                            mChkTotalall = CDec(mySqldr.Item("ChkTotalall"))
                        End If
                    End If
                    mYeartotaldue += mChkTotalall
                    mySqldr.Close()

                    ' The third query sums the month's cost with the same filters.
                    mSql = "Select Sum(Totalcost) As ChkTotalcost From Salehead "
                    mSql &= "Where Month(Days)=" & I & " And Year(Days)=" & mYear & "  And Salestatus = 'X'  And BranchNo='" & myBranchNo & "' "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    mChkTotalcost = 0.0
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If Not IsDBNull(mySqldr.Item("ChkTotalcost")) Then
                            mChkTotalcost = CDec(mySqldr.Item("ChkTotalcost"))
                        End If
                    End If
                    mYeartotalcost += mChkTotalcost
                    mySqldr.Close()
                    ' The month number is padded to two characters, for example 3 becomes "03",
                    ' the same as in tab 0.
                    Dim mMonths As String = Trim(CStr(I))

                    If mMonths.Length = 1 Then
                        mMonths = "0" & mMonths
                    End If

                    ' Each month adds one row, so the table always ends with these twelve rows
                    ' after any row matched by the fill.
                    myRow = myDs.Tables("Salehead").NewRow
                    myRow("Months") = mMonths
                    myRow("Totalall") = mChkTotalall
                    myRow("Totalcost") = mChkTotalcost
                    myRow("Profits") = mChkprofit
                    myDs.Tables("Salehead").Rows.Add(myRow)
                Next

                If mChkprintdata = "P" Then
                    If myDs.Tables("Salehead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                Dim mFilename As String
                mFilename = myReportPath & "\Rep_showanalysisbyyearprofit_stocktotal.mrt"
                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mReport.Load(mFilename)
                mReport.Compile()
                mReport("Showcondition") = LbYearprofit.Text & ": " & TxtYearprofit.Text
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName
                mReport.RegData(myDs)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If


            End If

            ' Tab 6 builds a customer profile: contact details, last purchase, time since then,
            ' the customer's top ten products for a year and the twelve monthly totals for that
            ' year.
            If TabControl.SelectedIndex = 6 Then
                ' The Arname column is repeated under the aliases Araddr and Calcday, and Stcode
                ' under Laststcode. These extra columns hold the address, the elapsed-time text
                ' and the last product, which are written into each row later.
                mSql = "Select Arcode,Arname,Arname As Araddr,Artel,Stcode As Laststcode,Docno,Days,Arname As Calcday, "
                mSql &= " Stcode, Stdes,Quan As SumQuan,Amount As SumAmount "
                mSql &= " From View_sale "
                mSql &= " Where Stcode='XXXXBLANKXXXX' "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mSql, myConn)
                End Select
                myDs = New DataSet
                myAdapter.Fill(myDs, "View_sale")

                ' A second table, "Salehead", is added to the same DataSet for the monthly totals.
                mSql = "Select Docno As Months,Totalall,Totalcost,Totalall As Profits "
                mSql &= " From Salehead  Where Docno='XXXXBlankXXXX' "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mSql, myConn)
                End Select
                myAdapter.Fill(myDs, "Salehead")

                'หาเบอร์โทร
                mSql = "Select * From Arcode "
                ' The customer row fills the code, name and address boxes. The code box is
                ' rewritten with the stored value, and the queries after this one use that box's
                ' text.
                mSql &= "Where Arcode='" & QuoteSqlText(TxtArcode.Text) & "' "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSql
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                ' When the customer is not found the boxes are cleared, and the later queries run
                ' with an empty customer code.
                If mySqldr.HasRows = True Then
                    TxtArcode.Text = mySqldr.Item("Arcode")
                    TxtArname.Text = mySqldr.Item("Artitle") & " " & mySqldr.Item("Arname")
                    TxtAraddr1.Text = mySqldr.Item("Araddr1") & " " & mySqldr.Item("Araddr2")
                Else
                    TxtArcode.Text = ""
                    TxtArname.Text = ""
                    TxtAraddr1.Text = ""
                End If
                mySqldr.Close()

                Dim myArtele As String = ""
                Dim mCount As Integer = 0
                ' The phone list is built from Arphone rows for the customer into one comma-joined
                ' string.
                mSql = "Select * From Arphone Where Arcode='" & QuoteSqlText(TxtArcode.Text) & "' "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSql
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                myArtele = ""
                mCount = 0
                Do While mySqldr.Read()
                    ' Phone type "4" is skipped and does not count toward the limit.
                    If mySqldr.Item("Arphonetype") <> "4" Then
                        mCount = mCount + 1
                        ' Only the first two qualifying numbers are added, each as "," plus the
                        ' number, with "-" and the extension when the extension is not empty. For
                        ' example, numbers A (extension 12) and B give ",A-12,B".
                        If mCount < 3 Then
                            myArtele = myArtele & "," + mySqldr.Item("Arphoneno")
                            If mySqldr.Item("Arphoneext").Length <> 0 Then
                                myArtele = myArtele & "-" & mySqldr.Item("Arphoneext")
                            End If
                        End If
                    End If
                Loop
                mySqldr.Close()

                If myArtele.Length > 0 Then
                    ' Drops the leading comma, turning ",A-12,B" into "A-12,B". When no number
                    ' qualifies, TxtArtel is emptied.
                    TxtArtel.Text = Mid(myArtele, 2, myArtele.Length)
                Else
                    TxtArtel.Text = ""
                End If

                ' mDocdate defaults to today's date, so a customer with no matching sale shows 0
                ' years and 0 months.
                Dim mDocdate As Date = Now.Date
                Dim myLastprocess As String = ""
                mSql = "Select * From View_sale "
                mSql &= " Where Arcode='" & QuoteSqlText(TxtArcode.Text) & "' "
                mSql &= " And Salestatus = 'X'  And BranchNo='" & myBranchNo & "' "
                ' Sorting by Days descending makes the first row the most recent sale line. Stitem
                ' breaks ties within a day.
                mSql &= " Order by Days DESC,Stitem "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSql
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                ' Only the first row is read. Because myLastprocess joins Stcode and Stdes with ":
                ' ", it is empty only when no row came back.
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    TxtLastdoc.Text = mySqldr.Item("Docno")
                    mDocdate = mySqldr.Item("Days")
                    myLastprocess = mySqldr.Item("Stcode") & ": " & mySqldr.Item("Stdes")

                Else
                    TxtLastdoc.Text = ""
                End If
                mySqldr.Close()

                Dim mYear As Decimal = 0.0
                Dim myMonth As Decimal = 0.0
                Dim mCalcmonth As Decimal = 0.0
                ' DateDiff by month counts calendar month boundaries between the last sale and now
                ' and ignores the day. A sale on the last day of one month and a call on the first
                ' of the next gives 1.
                mCalcmonth = DateDiff(DateInterval.Month, mDocdate, Now)
                If mCalcmonth > 12 Then
                    ' The month count is split into whole years (myMonth) and leftover months
                    ' (mCalcmonth). For 30 months: 30/12 = 2.5, the fraction 0.5 is subtracted to
                    ' give 2 years, and 30 - 24 leaves 6 months. For 35 months: 2.9167 - 0.92 =
                    ' 1.9967, which CInt rounds to 2, and 35 - 24 leaves 11.
                    mYear = mCalcmonth / 12
                    myMonth = CInt(mYear - Math.Round(mYear Mod 1, 2, MidpointRounding.AwayFromZero))
                    mCalcmonth = CInt(mCalcmonth - (myMonth * 12))

                Else
                    ' At exactly 12 months or fewer no split happens, so 12 months shows as 0
                    ' years and 12 months.
                    myMonth = 0.0
                End If
                Dim mYears As String = " ปี  "
                Dim myMonths As String = " เดือน"
                ' The year and month labels switch to English when myLanguage is "EN". Otherwise
                ' the default pair is kept.
                If myLanguage = "EN" Then
                    mYears = " Year  "
                    myMonths = " Month"
                End If
                ' With no last sale, the product and date boxes show "-", but the elapsed text is
                ' still filled in, from today's date.
                If myLastprocess <> "" Then
                    TxtLaststcode.Text = myLastprocess
                    ' The Date is turned into text with the current culture's short date format.
                    TxtLastdate.Text = mDocdate
                    TxtCalcdate.Text = myMonth & mYears & mCalcmonth & myMonths
                Else
                    TxtLaststcode.Text = "-"
                    TxtLastdate.Text = "-"
                    TxtCalcdate.Text = myMonth & mYears & mCalcmonth & myMonths
                End If

                ' The analysis year gets the same adjustment as the other year boxes: a value
                ' above 2500 has 543 taken off.
                Dim mYeararcode As Integer = CInt(TxtYearar.Text)

                If mYeararcode > 2500 Then
                    mYeararcode = mYeararcode - 543
                End If

                ' The customer's products for that year are summed and sorted by quantity, highest
                ' first. As in tab 3, OleDb repeats the aggregate in ORDER BY.
                mSql = "Select Stcode, Stdes,Sum(Quan) As SumQuan,Sum(Amount) As SumAmount   From View_sale "
                mSql &= " Where Arcode='" & QuoteSqlText(TxtArcode.Text) & "' "
                mSql &= " And Salestatus = 'X'  And BranchNo='" & myBranchNo & "' "
                mSql &= " And Year(Days) =" & mYeararcode & " "
                mSql &= " Group by Stcode, Stdes "
                If myDatabasetype = 0 Then
                    mSql &= "Order By Sum(Quan)  Desc "
                Else
                    mSql &= "Order By SumQuan Desc "
                End If
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mSql, myConn)
                End Select

                Dim myDS1 As New DataSet

                myAdapter.Fill(myDS1, "Loop")

                ' At most ten products are kept. Fewer rows found means fewer copied, for example
                ' 4 products give 4 rows.
                Dim myTop As Integer = 10
                If myDS1.Tables("Loop").Rows.Count < 10 Then
                    myTop = myDS1.Tables("Loop").Rows.Count
                End If
                For Row As Integer = 0 To myTop - 1
                    ' Every product row repeats the customer header fields, so the report can
                    ' print them from any row of the one table.
                    myRow = myDs.Tables("View_sale").NewRow
                    myRow("Arcode") = TxtArcode.Text
                    myRow("Arname") = TxtArname.Text
                    myRow("Araddr") = TxtAraddr1.Text
                    myRow("Laststcode") = myLastprocess
                    myRow("Docno") = TxtLastdoc.Text
                    myRow("Days") = mDocdate
                    myRow("Calcday") = TxtCalcdate.Text
                    myRow("Stcode") = myDS1.Tables("Loop").Rows(Row)("Stcode")
                    myRow("Stdes") = myDS1.Tables("Loop").Rows(Row)("Stdes")
                    If Not IsDBNull(myDS1.Tables("Loop").Rows(Row)("SumQuan")) Then
                        myRow("SumQuan") = myDS1.Tables("Loop").Rows(Row)("SumQuan")
                    Else
                        myRow("SumQuan") = 0.0
                    End If
                    If Not IsDBNull(myDS1.Tables("Loop").Rows(Row)("SumAmount")) Then
                        ' The amount is rounded away from zero here, unlike the default rounding
                        ' in tabs 2 and 4. For example, 2.345 becomes 2.35, where the default
                        ' would give 2.34.
                        myRow("SumAmount") = Math.Round(myDS1.Tables("Loop").Rows(Row)("SumAmount"), 2, MidpointRounding.AwayFromZero)
                    Else
                        myRow("SumAmount") = 0.0
                    End If
                    myDs.Tables("View_sale").Rows.Add(myRow)
                Next
                Dim Yeartotalcost As Decimal = 0.0
                Dim YeartotalAmount As Decimal = 0.0
                Dim Yearprofits As Decimal = 0.0
                ' The twelve monthly rows for this customer and year come from one query per month
                ' that returns all three sums at once.
                For I As Integer = 1 To 12
                    Dim ChkprofitQuery As Decimal = 0.0
                    Dim ChkTotalallQuery As Decimal = 0.0
                    Dim ChkTotalcostQuery As Decimal = 0.0
                    ' The profit is still summed row by row, with the same NULL behavior as in tab
                    ' 5, but all three figures come from one pass over the table.
                    mSql = "Select Sum(Totalall - Totalcost) As Chkprofit, Sum(Totalall) As ChkTotalall, Sum(Totalcost) As ChkTotalcost  "
                    mSql &= " From Salehead "
                    mSql &= " Where Month(Days)=" & I & " And Year(Days)=" & mYeararcode & " "
                    mSql &= " And Arcode='" & QuoteSqlText(TxtArcode.Text) & "' "
                    mSql &= " And Salestatus = 'X'  And BranchNo='" & myBranchNo & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If Not IsDBNull(mySqldr.Item("Chkprofit")) Then
                            ChkprofitQuery = CDec(mySqldr.Item("Chkprofit"))
                        End If
                        If Not IsDBNull(mySqldr.Item("ChkTotalall")) Then
                            ChkTotalallQuery = CDec(mySqldr.Item("ChkTotalall"))
                        End If
                        If Not IsDBNull(mySqldr.Item("ChkTotalcost")) Then
                            ChkTotalcostQuery = CDec(mySqldr.Item("ChkTotalcost"))
                        End If
                    End If
                    mySqldr.Close()

                    Yearprofits += ChkprofitQuery
                    YeartotalAmount += ChkTotalallQuery
                    Yeartotalcost += ChkTotalcostQuery
                    Dim mMonths As String = Trim(CStr(I))

                    If mMonths.Length = 1 Then
                        mMonths = "0" & mMonths
                    End If

                    myRow = myDs.Tables("Salehead").NewRow
                    myRow("Months") = mMonths
                    myRow("Totalall") = ChkTotalallQuery
                    myRow("Totalcost") = ChkTotalcostQuery
                    myRow("Profits") = ChkprofitQuery
                    myDs.Tables("Salehead").Rows.Add(myRow)
                Next

                If mChkprintdata = "P" Then
                    ' Only the product table is checked for emptiness. A customer with no sales in
                    ' the chosen year stops the preview even though twelve monthly rows exist.
                    If myDs.Tables("View_sale").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                Dim mFilename As String
                mFilename = myReportPath & "\Rep_showanalysisbyarcode_stocktotal.mrt"
                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mReport.Load(mFilename)
                mReport.Compile()
                mReport("Showcondition") = LbArcode.Text & ": " & TxtArcode.Text & "  " & LbYearar.Text & ": " & TxtYearar.Text
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName
                mReport.RegData(myDs)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If

            End If

            ' The normal path closes the connection here, and the Finally block closes it again.
            ' Calling Close on an already closed ADO.NET connection does nothing.
            myConn.Close()

        Catch ex As Exception
            ' Any failure, such as a non-numeric year box, a missing template or a SQL error, is
            ' shown after mErrorMsg, and no report opens.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' The Finally block resets the wait cursor set at the start, on success, on error and
            ' on every early exit.
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Prepares text for use inside a single-quoted SQL literal. Nothing becomes an empty string.
    ''' </summary>
    Private Function QuoteSqlText(ByVal mValue As String) As String
        If mValue Is Nothing Then
            Return ""
        End If
        ' MySQL treats a backslash as an escape character inside string literals by default, so on
        ' provider 2 each backslash is doubled to keep it literal.
        If myDatabasetype = 2 Then
            mValue = Replace(mValue, "\", "\\")
        End If
        ' Every single quote is doubled for all providers. On MySQL, O'B\x becomes O''B\\x, and on
        ' the others O''B\x.
        Return Replace(mValue, "'", "''")
    End Function

End Class
