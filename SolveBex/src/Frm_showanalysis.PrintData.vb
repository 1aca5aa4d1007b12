' Builds one of seven sales and stock analysis reports, picked by the selected tab of TabControl,
' and either previews it or opens it in the report designer. A single method opens the shared
' connection and builds SQL text for whichever of the OleDb, SqlClient or MySql providers
' myDatabasetype selects. It fills DataSets whose tables are often created empty by a schema query
' and then filled row by row in code. Per-month totals, average costs, stock balances and top-N
' lists are computed in loops that reuse the shared command myCmd and reader mySqldr, closing each
' reader before the next query runs. The finished DataSet goes to a Stimulsoft report loaded from
' myReportPath, whose Showcondition, Companyname, Companytel and Printname variables are set
' before Show or Design.
Imports System.Drawing.Printing
Imports stdole
Imports System.Math
Partial Public Class Frm_showanalysis
    Inherits Form

#Region "PrintData"

    ''' <summary>
    ''' Mode "P" previews the report and needs print permission; any other value opens the designer
    ''' and needs design permission. A permission flag of "N" ends the call before any database
    ''' work. Only the branch whose index equals TabControl.SelectedIndex runs, so at most one
    ''' report is built per call. An index outside 0 to 6 just opens and closes the connection.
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
        ' Picks the provider class by myDatabasetype: 0 is OleDb, 1 is the SQL Server client and 2
        ' is MySQL. Any other value leaves myConn holding whatever object it already had. The same
        ' three-way switch is repeated for every data adapter below, so a new provider must be
        ' added to each copy.
        Select Case myDatabasetype
            Case 0 : myConn = New OleDb.OleDbConnection
            Case 1 : myConn = New SqlClient.SqlConnection
            Case 2 : myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        Dim myDs1 As DataSet
        Dim myDr1 As DataRow
        ' One report object serves whichever branch runs. It is loaded from a file and compiled,
        ' then given variables and data, then shown or designed.
        Dim myReport As New Stimulsoft.Report.StiReport
        ' myRepfile is reused for both SQL text and the report file path, and each step overwrites
        ' it.
        Dim myRepfile As String = ""
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                ' Closing first lets the connection string be reassigned even if an earlier call
                ' left the shared connection open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Tab 0 gives sales and cost totals per month for one year, in twelve rows labelled
            ' "01" to "12".
            If TabControl.SelectedIndex = 0 Then
                Dim myYear As Integer
                myYear = CInt(TxtSaleyear.Text)
                ' A year above 2500 is shifted down by 543 before it is compared with Year(Days).
                ' For example, 2567 becomes 2024, while 2024 passes through unchanged.
                If myYear > 2500 Then myYear = myYear - 543
                Dim ii As Integer = 0
                Dim myMonthcheck As String
                Dim mySumsale As Decimal = 0
                Dim mySumtotal As Decimal
                Dim mySumsumsale As Decimal = 0
                Dim myMonthstr As String

                ' This query only supplies a Salehead table with columns Months, Totalcosts and
                ' Totalalls, typed from Arname, Totalcost and Totalall. The fill is limited to
                ' documents whose Docno equals the fixed literal. The month rows the report uses
                ' are added by hand in the loop below.
                myRepfile = "Select Arname As Months, Totalcost As Totalcosts , Totalall As Totalalls  "
                myRepfile = myRepfile & " From Salehead Where Docno= 'XXXXBLANKXXXX' "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(myRepfile, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myRepfile, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(myRepfile, myConn)
                End Select
                myDs1 = New DataSet
                myAdapter.Fill(myDs1, "Salehead")

                mySumtotal = 0
                ' Both totals are reset at the start of each month. A month with no sales
                ' therefore stores 0, not the previous month's value.
                For ii = 1 To 12
                    mySumsale = 0
                    mySumtotal = 0

                    myDr1 = myDs1.Tables("Salehead").NewRow


                    ' Each month runs its own aggregate query. Only sales with Salestatus 'X' for
                    ' branch myBranchNo are summed. A SUM over no rows yields NULL, which the
                    ' IsDBNull checks leave as the 0 set at the top of the loop.
                    myRepfile = "Select Sum(Totalall) As Chktotalall,Sum(Totalcost) As Totalcosts From Salehead "
                    myRepfile = myRepfile & "Where Month(Days)=" & ii & " And Year(Days)=" & myYear & " And Salestatus = 'X'  And BranchNo='" & myBranchNo & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = myRepfile
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    With mySqldr
                        ' Read moves to the single aggregate row, and HasRows guards against a
                        ' reader with no row at all. The reader is closed before myCmd runs its
                        ' next query on the same connection.
                        .Read()
                        If .HasRows = True Then
                            If Not IsDBNull(mySqldr.Item("Chktotalall")) Then
                                mySumsale = mySqldr.Item("Chktotalall")
                            End If
                            If Not IsDBNull(mySqldr.Item("Totalcosts")) Then
                                mySumtotal = mySqldr.Item("Totalcosts")
                            End If
                        End If
                        .Close()
                    End With

                    ' Gives a two-digit month label: month 3 is stored as "03" and month 11 as 11.
                    If ii < 10 Then
                        myDr1.Item("Months") = "0" & ii
                    Else
                        myDr1.Item("Months") = ii
                    End If
                    ' Totalalls holds the month's sales and Totalcosts its cost, matching the
                    ' aliases from the schema query above.
                    myDr1.Item("Totalalls") = mySumsale
                    myDr1.Item("Totalcosts") = mySumtotal
                    myDs1.Tables("Salehead").Rows.Add(myDr1)

                    mySumsumsale = mySumsumsale + mySumsale
                    myMonthstr = Trim(ii)
                    If myMonthstr.Length = 1 Then
                        myMonthstr = "0" & myMonthstr
                    End If
                Next
                If mChkprintdata = "P" Then
                    If myDs1.Tables("Salehead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", _
                                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                ' Builds the report file path from myReportPath. Variables are set by name on the
                ' compiled report, so Load and Compile come before them.
                myRepfile = myReportPath & "\Rep_showanalysisbyyear.mrt"

                myReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                myReport.Load(myRepfile)
                myReport.Compile()

                ' Showcondition repeats the label and the year exactly as typed, before the 543
                ' shift.
                myReport("Showcondition") = LbSaleyear.Text & ": " & TxtSaleyear.Text
                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                ' RegData hands the tables of myDs1 to the report. Here that is the single
                ' Salehead table holding the twelve month rows.
                myReport.RegData(myDs1)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If
            End If

            ' Tab 1 covers the date range TxtBeginSaleday to TxtEndSaleday. It produces a Salehead
            ' table of daily totals and a Saletimedata table of quantity and amount per hour key,
            ' both in one DataSet.
            If TabControl.SelectedIndex = 1 Then
                myRepfile = "Select Days,Sum(Totalall) As ShowTotalall From Salehead  "
                ' The SeekDate output is spliced directly into the SQL text, so it must produce a
                ' date literal the active provider accepts. Only sales with Salestatus 'X' for
                ' branch myBranchNo count, summed per distinct Days value and ordered by it.
                myRepfile = myRepfile & "Where Salestatus = 'X'  And  Days Between " & SeekDate(TxtBeginSaleday.DateTime) & "And " & SeekDate(TxtEndSaleday.DateTime) & " "
                myRepfile = myRepfile & "And BranchNo='" & myBranchNo & "' "
                myRepfile = myRepfile & "Group By Days Order By Days"
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(myRepfile, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myRepfile, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(myRepfile, myConn)
                End Select
                myDs1 = New DataSet
                myAdapter.Fill(myDs1, "Salehead")

                ' The hour key is the first two characters of Times. Type 0 uses Mid and the other
                ' providers use Substring, both counting from 1, so a Times value beginning with
                ' "09" groups under "09".
                If myDatabasetype = 0 Then
                    myRepfile = "Select Mid(Times,1,2) As Saletime, Sum(Quan) As Sumquan ,Sum(Amount) As Sumamount "
                    myRepfile = myRepfile & "From View_sale Where Salestatus = 'X' And Days Between " & SeekDate(TxtBeginSaleday.DateTime) & "And " & SeekDate(TxtEndSaleday.DateTime) & " "
                    myRepfile = myRepfile & "And BranchNo='" & myBranchNo & "' "
                    myRepfile = myRepfile & "Group by  Mid(Times,1,2) Order By Mid(Times,1,2)"
                Else
                    myRepfile = "Select Substring(Times,1,2) As Saletime, Sum(Quan) As Sumquan ,Sum(Amount) As Sumamount "
                    myRepfile = myRepfile & "From View_sale Where Salestatus = 'X' And Days Between " & SeekDate(TxtBeginSaleday.DateTime) & "And " & SeekDate(TxtEndSaleday.DateTime) & " "
                    myRepfile = myRepfile & "And BranchNo='" & myBranchNo & "' "
                    myRepfile = myRepfile & "Group by  Substring(Times,1,2) Order By Substring(Times,1,2)"
                End If
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(myRepfile, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myRepfile, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(myRepfile, myConn)
                End Select
                ' Filling into the existing myDs1 adds a second table, Saletimedata, beside
                ' Salehead instead of replacing it.
                myAdapter.Fill(myDs1, "Saletimedata")


                Dim ii1 As Integer
                Dim myMonthstr As String
                Dim mySumsale As Decimal
                Dim mySumtotal As Decimal
                For ii1 = 0 To myDs1.Tables("Saletimedata").Rows.Count - 1
                    myMonthstr = myDs1.Tables("Saletimedata").Rows.Item(ii1).Item("Saletime")
                    mySumtotal = myDs1.Tables("Saletimedata").Rows.Item(ii1).Item("Sumquan")
                    mySumsale = myDs1.Tables("Saletimedata").Rows.Item(ii1).Item("Sumamount")
                Next
                ' Only the daily table is checked here. The preview is refused when the range has
                ' no daily sales, whatever Saletimedata holds.
                If mChkprintdata = "P" Then
                    If myDs1.Tables("Salehead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", _
                                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                ' The time report receives both tables through the single RegData call below.
                myRepfile = myReportPath & "\Rep_showanalysisbytime.mrt"


                myReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                myReport.Load(myRepfile)
                myReport.Compile()

                myReport("Showcondition") = LbBeginSaleday.Text & ": " & TxtBeginSaleday.Text & "  " & LbEndSaleday.Text & ": " & TxtEndSaleday.Text
                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                myReport.RegData(myDs1)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If
            End If

            ' Tab 2 values stock for items with Cuttype 'Y' as of TxtStprocessday. It starts from
            ' the balances in Stcoderemain and adds the movements in Stcard that fall after
            ' myStdayprocess.
            If TabControl.SelectedIndex = 2 Then
                ' The movement period starts the day after myStdayprocess. For example, a process
                ' day on the 31st makes the period start on the 1st of the next month.
                Dim myStprevdate As Date = DateAdd(DateInterval.Day, 1, myStdayprocess)

                ' The grouped query gives one row per item. It also creates placeholder columns
                ' Remainquan, Cost and Amount as Stdcost*0, so they exist with Stdcost's type and
                ' can be overwritten in the loop. Instocks and Outstocks in this query are Stcard
                ' totals over all dates, not just the period.
                myRepfile = " SELECT   Stcodemain.Stcode,Stcodemain.Stbarcode,Stcodemain.Stdes,Stcodemain.Stcount,Stcodemain.Costtype,Stcodemain.Stdcost,"
                myRepfile = myRepfile & " Max(Stcard.Instock) As Instocks, Max(Stcard.Outstock) AS Outstocks,Sum(Stcoderemain.Stremain) As Stremains, "
                myRepfile = myRepfile & " Sum(Stcodemain.Stdcost*0) As Remainquan,Sum(Stcodemain.Stdcost*0) As Cost,Sum(Stcodemain.Stdcost*0) As Amount  "
                myRepfile = myRepfile & " FROM  ((Stcodemain LEFT OUTER JOIN "
                myRepfile = myRepfile & " (Select Stcode, Sum(Instock) As Instock, Sum(Outstock) As Outstock From Stcard Group By Stcode) As Stcard ON Stcodemain.Stcode = Stcard.Stcode) LEFT OUTER JOIN "
                myRepfile = myRepfile & " Stcoderemain ON Stcodemain.Stcode = Stcoderemain.Stcode) "
                myRepfile = myRepfile & " Where  Stcodemain.Cuttype='Y' "
                ' The code range works as follows: two filled boxes give an inclusive Between, one
                ' filled box selects that single code, and two empty boxes apply no code filter.
                ' Quotes are doubled so the typed text stays inside one SQL string literal.
                If TxtBegincode.Text <> "" And TxtEndcode.Text <> "" Then
                    myRepfile = myRepfile & " And Stcodemain.Stcode Between '" & TxtBegincode.Text.Replace("'", "''") & "' And '" & TxtEndcode.Text.Replace("'", "''") & "' "
                ElseIf TxtBegincode.Text = "" And TxtEndcode.Text <> "" Then
                    myRepfile = myRepfile & " And Stcodemain.Stcode ='" & TxtEndcode.Text.Replace("'", "''") & "' "
                ElseIf TxtBegincode.Text <> "" And TxtEndcode.Text = "" Then
                    myRepfile = myRepfile & " And Stcodemain.Stcode ='" & TxtBegincode.Text.Replace("'", "''") & "' "
                End If
                ' With myWorkBranch set to "Y", only balances at myLocationcode are joined and
                ' summed. The same location filter is repeated in the per-item queries below.
                If myWorkBranch = "Y" Then
                    myRepfile = myRepfile & " And Stcoderemain.Locationcode = '" & myLocationcode & "' "
                End If
                myRepfile = myRepfile & " Group by Stcodemain.Stcode,Stcodemain.Stbarcode,Stcodemain.Stdes,Stcodemain.Stdcost,Stcodemain.Stcount,"
                myRepfile = myRepfile & " Stcodemain.Costtype "
                myRepfile = myRepfile & " Order By Stcodemain.Stcode "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(myRepfile, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myRepfile, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(myRepfile, myConn)
                End Select
                myDs1 = New DataSet
                ' Allows the grouped multi-join query up to 420 seconds before the provider aborts
                ' it.
                myAdapter.SelectCommand.CommandTimeout = 420
                myAdapter.Fill(myDs1, "Stcodemain")


                Dim ID As Integer
                Dim myInstock As Decimal
                Dim myOutstock As Decimal
                Dim myIncost As Decimal
                Dim myCost As Decimal
                Dim myAllcost As Decimal
                Dim myAllInstock As Decimal
                Dim myRemain As Decimal
                Dim myAllcost1 As Decimal
                Dim myStremain1 As Decimal
                ' Every accumulator is reset for each item. Without this, a NULL sum for one item
                ' would leave the previous item's figure in place.
                For ID = 0 To myDs1.Tables("Stcodemain").Rows.Count - 1
                    myStremain1 = 0
                    myInstock = 0
                    myOutstock = 0
                    myRemain = 0
                    myIncost = 0
                    myAllcost1 = 0
                    myAllInstock = 0
                    myAllcost = 0
                    myCost = 0

                    ' Takes the starting balance from the grouped query. For cost type "2" it is
                    ' replaced below by a fresh sum read from Stcoderemain.
                    If Not IsDBNull(myDs1.Tables("Stcodemain").Rows(ID).Item("Stremains")) Then myStremain1 = myDs1.Tables("Stcodemain").Rows(ID).Item("Stremains")
                    ' Reads this item's period movements from myStprevdate through
                    ' TxtStprocessday, both ends included. Insumcosts is the total cost received
                    ' in the period and feeds the weighted average.
                    myRepfile = "Select Sum(Instock) As Instocks, Sum(Incost) As Incosts, Sum(Insumcost) As Insumcosts,Sum(Outstock) As Outstocks "
                    myRepfile = myRepfile & " From Stcard Where Stcode ='" & myDs1.Tables("Stcodemain").Rows(ID).Item("Stcode") & "' "
                    myRepfile = myRepfile & " And Days Between " & SeekDate(myStprevdate) & " And " & SeekDate(TxtStprocessday.DateTime) & " "
                    If myWorkBranch = "Y" Then
                        myRepfile = myRepfile & " And Locationcode = '" & myLocationcode & "' "
                    End If
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = myRepfile
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    With mySqldr
                        .Read()
                        If .HasRows = True Then
                            If Not IsDBNull(mySqldr.Item("Instocks")) Then
                                myInstock = mySqldr.Item("Instocks")
                            End If
                            If Not IsDBNull(mySqldr.Item("Outstocks")) Then
                                myOutstock = mySqldr.Item("Outstocks")
                            End If
                            If Not IsDBNull(mySqldr.Item("Incosts")) Then
                                myIncost = mySqldr.Item("Incosts")
                            End If
                            If Not IsDBNull(mySqldr.Item("Insumcosts")) Then
                                myAllcost1 = mySqldr.Item("Insumcosts")
                            End If
                        End If
                    End With
                    mySqldr.close()

                    ' Cost follows Costtype: "1" takes the standard cost Stdcost, "2" takes a
                    ' weighted average and "3" forces zero. Any other value leaves Cost at the 0
                    ' from the query and myCost at 0, so Amount becomes 0.
                    If myDs1.Tables("Stcodemain").Rows(ID).Item("Costtype") = "1" Then
                        myCost = myDs1.Tables("Stcodemain").Rows(ID).Item("Stdcost")
                        myDs1.Tables("Stcodemain").Rows(ID).Item("Cost") = myCost
                    ElseIf myDs1.Tables("Stcodemain").Rows(ID).Item("Costtype") = "2" Then
                        Dim myStremaincost As Decimal = 0
                        Dim myStremainsumcost As Decimal = 0

                        ' For the average, the balance quantity and balance cost are read again
                        ' from Stcoderemain, limited to myLocationcode when myWorkBranch is "Y".
                        myRepfile = "Select Sum(Stremain) As ChkStremain,Sum(Stremaincost) As ChkStremaincost,Sum(Stremainsumcost) As ChkStremainsumcost "
                        myRepfile = myRepfile & "From Stcoderemain Where Stcode ='" & myDs1.Tables("Stcodemain").Rows(ID).Item("Stcode") & "' "
                        If myWorkBranch = "Y" Then
                            myRepfile = myRepfile & " And Locationcode = '" & myLocationcode & "' "
                        End If
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = myRepfile
                            .Connection = myConn
                            mySqldr = .ExecuteReader
                        End With
                        With mySqldr
                            .Read()
                            If .HasRows = True Then
                                If Not IsDBNull(mySqldr.Item("ChkStremain")) Then
                                    myStremain1 = mySqldr.Item("ChkStremain")
                                End If
                                If Not IsDBNull(mySqldr.Item("ChkStremaincost")) Then
                                    myStremaincost = mySqldr.Item("ChkStremaincost")
                                End If
                                If Not IsDBNull(mySqldr.Item("ChkStremainsumcost")) Then
                                    myStremainsumcost = mySqldr.Item("ChkStremainsumcost")
                                End If
                            End If
                        End With
                        mySqldr.close()

                        ' The weighted average is (balance cost + period received cost) / (balance
                        ' qty + period received qty), rounded to 2 places away from zero. For
                        ' example, a balance of 10 units costing 100 plus 5 received costing 80
                        ' gives 180 / 15 = 12.00. With nothing on hand or received, the division
                        ' is skipped and the cost stays 0.
                        myAllInstock = myStremain1 + myInstock
                        myAllcost = myStremainsumcost + myAllcost1
                        If myAllInstock > 0 Then
                            myCost = myAllcost / myAllInstock
                        End If
                        myCost = Round(myCost, 2, MidpointRounding.AwayFromZero)
                        myDs1.Tables("Stcodemain").Rows(ID).Item("Cost") = myCost
                    ElseIf myDs1.Tables("Stcodemain").Rows(ID).Item("Costtype") = "3" Then
                        myDs1.Tables("Stcodemain").Rows(ID).Item("Cost") = 0
                    End If
                    ' Closing quantity is balance plus period in minus period out. Continuing the
                    ' example with 3 out gives 10 + 5 − 3 = 12, and Amount is 12 × 12.00 = 144. A
                    ' negative result is kept as is.
                    myRemain = myStremain1 + myInstock - myOutstock
                    myDs1.Tables("Stcodemain").Rows(ID).Item("Remainquan") = myRemain
                    myDs1.Tables("Stcodemain").Rows(ID).Item("Amount") = myRemain * myCost
                Next
                ' The preview is refused only when no item passed the query filters.
                If mChkprintdata = "P" Then
                    If myDs1.Tables("Stcodemain").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", _
                                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                myRepfile = myReportPath & "\Rep_showanalysisbystcode.mrt"


                myReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                myReport.Load(myRepfile)
                myReport.Compile()


                ' Showcondition lists the processing date and the code range exactly as entered,
                ' including empty boxes.
                myReport("Showcondition") = LbStprocessday.Text & ": " & TxtStprocessday.Text & "  " & LbBegincode.Text & ": " & TxtBegincode.Text & "  " & LbEndcode.Text & ": " & TxtEndcode.Text
                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                myReport.RegData(myDs1)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If
            End If

            ' Tab 3 lists the best-selling items from TxtBegintop to TxtEndtop, ranked by quantity
            ' or by amount and cut to the count in TxtTop.
            If TabControl.SelectedIndex = 3 Then
                ' This query only creates a View_sale table with Stcode, Stdes, SumQuan and
                ' SumAmount typed from View_sale. The fill is limited to the fixed Stcode literal,
                ' and the ranked rows are copied into the table below.
                myRepfile = "Select  Stcode,Stdes,Quan As SumQuan,Amount As SumAmount From View_sale "
                myRepfile = myRepfile & "Where Stcode='XXXXBLANKXXXX' "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(myRepfile, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myRepfile, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(myRepfile, myConn)
                End Select
                myDs1 = New DataSet
                myAdapter.Fill(myDs1, "View_sale")


                myRepfile = "Select  Stcode,Stdes,Sum(Quan) As SumQuan,Sum(Amount) As SumAmount From View_sale "
                myRepfile = myRepfile & "Where Days Between " & SeekDate(TxtBegintop.DateTime) & "And " & SeekDate(TxtEndtop.DateTime) & " And "
                myRepfile = myRepfile & "Salestatus = 'X' And BranchNo='" & myBranchNo & "' "
                myRepfile = myRepfile & "Group by Stcode,Stdes "
                ' A ComboTop text starting with "1" ranks by total quantity; anything else ranks
                ' by total amount, largest first. Type 0 sorts on the aggregate expression and the
                ' other providers on its alias, which gives the same order.
                If Mid(ComboTop.Text, 1, 1) = "1" Then
                    If myDatabasetype = 0 Then
                        myRepfile = myRepfile & "Order By Sum(Quan)  Desc "
                    Else
                        myRepfile = myRepfile & "Order By SumQuan Desc "

                    End If

                Else
                    If myDatabasetype = 0 Then
                        myRepfile = myRepfile & "Order By Sum(Amount)  Desc "
                    Else
                        myRepfile = myRepfile & "Order By SumAmount Desc "

                    End If
                End If
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(myRepfile, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myRepfile, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(myRepfile, myConn)
                End Select
                Dim myDs As New DataSet
                myAdapter.Fill(myDs, "Loop")

                Dim myLoops As Integer
                ' The number of rows copied is the smaller of TxtTop and the rows found. Asking
                ' for 10 when 4 items sold copies 4, and asking for 0 copies none, which leads to
                ' the not-found message in preview.
                myLoops = Convert.ToInt32(TxtTop.Value)
                If (TxtTop.Value > myDs.Tables("Loop").Rows.Count) Then
                    myLoops = myDs.Tables("Loop").Rows.Count
                End If
                Dim ii As Integer
                For ii = 0 To (myLoops - 1)
                    myDr1 = myDs1.Tables("View_sale").NewRow
                    myDr1.Item("Stcode") = myDs.Tables("Loop").Rows(ii).Item("Stcode")
                    myDr1.Item("Stdes") = myDs.Tables("Loop").Rows(ii).Item("Stdes")
                    ' Null sums are written as 0, so the copied rows never hold DBNull in these
                    ' two numeric columns.
                    If Not IsDBNull(myDs.Tables("Loop").Rows(ii).Item("SumQuan")) Then
                        myDr1.Item("SumQuan") = myDs.Tables("Loop").Rows(ii).Item("SumQuan")
                    Else
                        myDr1.Item("SumQuan") = 0.0
                    End If
                    If Not IsDBNull(myDs.Tables("Loop").Rows(ii).Item("SumAmount")) Then
                        myDr1.Item("SumAmount") = myDs.Tables("Loop").Rows(ii).Item("SumAmount")
                    Else
                        myDr1.Item("SumAmount") = 0.0
                    End If
                    myDs1.Tables("View_sale").Rows.Add(myDr1)
                Next

                If mChkprintdata = "P" Then
                    If myDs1.Tables("View_sale").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", _
                                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                myRepfile = myReportPath & "\Rep_showanalysisbytopsalest.mrt"


                myReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                myReport.Load(myRepfile)
                myReport.Compile()

                myReport("Showcondition") = LbBegintop.Text & ": " & TxtBegintop.Text & "  " & LbEndtop.Text & ": " & TxtEndtop.Text & "  " & LbTopcondition.Text & ": " & ComboTop.Text & "  " & LbTopquan.Text & ": " & TxtTop.Text
                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName

                myReport.RegData(myDs1)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If
            End If
#Region "Showlow stock"

            ' Tab 4 lists items whose closing quantity falls below Minquan (first ComboType entry)
            ' or rises above Maxquan (any other entry), together with their cost.
            If TabControl.SelectedIndex = 4 Then

                Dim myStprevdate As Date = DateAdd(DateInterval.Day, 1, myStdayprocess)

                ' Stcard movements are summed per item from myStprevdate onward with no end date,
                ' then joined with the Stcoderemain balances. Cost, Sumcost and Remainquan are
                ' zero placeholders that only shape the result table.
                myRepfile = " SELECT   Stcodemain.Stcode,Stcodemain.Stdes,Stcodemain.Minquan,Stcodemain.Maxquan,Stcodemain.Costtype,Max(Stcard.Insumcost) As Insumcosts,"
                myRepfile = myRepfile & " Stcodemain.Stdcost, Max(Stcard.Instock) As Instocks, Max(Stcard.Outstock) AS Outstocks,Sum(Stcoderemain.Stremain) As Stremains, "
                myRepfile = myRepfile & " Sum(Stcodemain.Stdcost*0) As Cost,Sum(Stcodemain.Stdcost*0) As Sumcost,  "
                myRepfile = myRepfile & " Sum(Stcoderemain.Stremainsumcost) As Stremainsumcosts,Sum(Stcodemain.Stdcost*0) As Remainquan  "
                myRepfile = myRepfile & " FROM  ((Stcodemain LEFT OUTER JOIN "
                myRepfile = myRepfile & " (Select Stcode, Sum(Instock) As Instock, Sum(Outstock) As Outstock, Sum(Insumcost) As Insumcost From Stcard Where Days >= " & SeekDate(myStprevdate) & " Group By Stcode) As Stcard ON Stcodemain.Stcode = Stcard.Stcode) LEFT OUTER JOIN "
                myRepfile = myRepfile & " Stcoderemain ON Stcodemain.Stcode = Stcoderemain.Stcode) "
                myRepfile = myRepfile & " Where  Stcodemain.Stcode<>'' "
                If TxtMultibegin.Text <> "" And TxtMultiend.Text <> "" Then
                    myRepfile = myRepfile & " And Stcodemain.Stcode Between '" & TxtMultibegin.Text.Replace("'", "''") & "' And '" & TxtMultiend.Text.Replace("'", "''") & "' "
                ElseIf TxtMultibegin.Text = "" And TxtMultiend.Text <> "" Then
                    myRepfile = myRepfile & " And Stcodemain.Stcode ='" & TxtMultiend.Text.Replace("'", "''") & "' "
                ElseIf TxtMultibegin.Text <> "" And TxtMultiend.Text = "" Then
                    myRepfile = myRepfile & " And Stcodemain.Stcode ='" & TxtMultibegin.Text.Replace("'", "''") & "' "
                End If
                ' A ComboStgroupcode index above 0 filters by the group code that GetStgroupcode
                ' returns; index 0 applies no group filter.
                If ComboStgroupcode.SelectedIndex > 0 Then
                    myRepfile = myRepfile & " And Stcodemain.Stgroupcode ='" & GetStgroupcode() & "' "
                End If
                ' Only items with a positive limit of the chosen kind are fetched, and the loop
                ' repeats the same test.
                If Me.ComboType.SelectedIndex = 0 Then
                    myRepfile = myRepfile & " And Stcodemain.Minquan >0 "
                Else
                    myRepfile = myRepfile & " And Stcodemain.Maxquan >0 "
                End If
                If myWorkBranch = "Y" Then
                    myRepfile = myRepfile & " And Stcoderemain.Locationcode = '" & myLocationcode & "' "
                End If
                myRepfile = myRepfile & " And Stcodemain.Cuttype ='Y' "
                myRepfile = myRepfile & " Group by Stcodemain.Stcode,Stcodemain.Stdes,Stcodemain.Costtype,Stcodemain.Stdcost,Stcodemain.Minquan,Stcodemain.Maxquan "
                myRepfile = myRepfile & " Order By Stcodemain.Stcode "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(myRepfile, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myRepfile, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(myRepfile, myConn)
                End Select
                ' The same query fills two DataSets. myDs3 is the working list read in the loop.
                ' myDs1 is cleared right after, so it keeps the table schema but holds no rows,
                ' and then receives only the items that break their limit.
                myDs1 = New DataSet
                Dim myDs3 As New DataSet
                myAdapter.SelectCommand.CommandTimeout = 420
                myAdapter.Fill(myDs1, "Stcodemain")
                myAdapter.Fill(myDs3, "Stcodemain")


                myDs1.Clear()
                ' Progress runs from 0 to the number of candidate items. Value is set to each
                ' zero-based index, which stays below Maximum, and is set to Maximum after the
                ' loop.
                ProgressBar.Value = 0
                ProgressBar.Maximum = myDs3.Tables("Stcodemain").Rows.Count
                Dim ID As Integer
                Dim myInstock As Decimal
                Dim myOutstock As Decimal
                Dim myRemainstock As Decimal
                Dim myIncost As Decimal
                Dim mySumcost As Decimal
                Dim myCost As Decimal
                Dim myAllquantity As Decimal
                Dim myRemain As Decimal
                For ID = 0 To myDs3.Tables("Stcodemain").Rows.Count - 1
                    myRemainstock = 0
                    myInstock = 0
                    myOutstock = 0
                    myRemain = 0
                    myAllquantity = 0
                    mySumcost = 0
                    myIncost = 0
                    myCost = 0

                    If Not IsDBNull(myDs3.Tables("Stcodemain").Rows(ID).Item("Stremains")) Then myRemainstock = myDs3.Tables("Stcodemain").Rows(ID).Item("Stremains")
                    If Not IsDBNull(myDs3.Tables("Stcodemain").Rows(ID).Item("Instocks")) Then myInstock = myDs3.Tables("Stcodemain").Rows(ID).Item("Instocks")
                    If Not IsDBNull(myDs3.Tables("Stcodemain").Rows(ID).Item("Outstocks")) Then myOutstock = myDs3.Tables("Stcodemain").Rows(ID).Item("Outstocks")
                    If Not IsDBNull(myDs3.Tables("Stcodemain").Rows(ID).Item("Insumcosts")) Then myIncost = myDs3.Tables("Stcodemain").Rows(ID).Item("Insumcosts")
                    If Not IsDBNull(myDs3.Tables("Stcodemain").Rows(ID).Item("Stremainsumcosts")) Then mySumcost = myDs3.Tables("Stcodemain").Rows(ID).Item("Stremainsumcosts")
                    ' Closing quantity is balance + in − out, and the average cost is (period
                    ' received cost + balance cost) / (period in + balance). For example, a
                    ' balance of 8 costing 40, 12 received costing 84 and 15 out give a remainder
                    ' of 5 and an average of 124 / 20 = 6.20.
                    myRemain = myRemainstock + myInstock - myOutstock
                    myAllquantity = myInstock + myRemainstock
                    myIncost = myIncost + mySumcost

                    ' With no stock on hand or received, the average stays 0 instead of dividing
                    ' by zero.
                    If myAllquantity > 0 Then
                        myCost = myIncost / myAllquantity

                    End If

                    ' The average is then overridden: Costtype "1" uses Stdcost and "3" uses 0.
                    ' Type "2" and any other type keep the average, which is rounded to 2 places
                    ' away from zero next.
                    If myDs3.Tables("Stcodemain").Rows(ID).Item("Costtype") = "1" Then
                        myCost = myDs3.Tables("Stcodemain").Rows(ID).Item("Stdcost")
                    ElseIf myDs3.Tables("Stcodemain").Rows(ID).Item("Costtype") = "3" Then
                        myCost = 0
                    End If
                    myCost = Round(myCost, 2, MidpointRounding.AwayFromZero)
                    ' The minimum check is strict: with Minquan 20, a remainder of 5 lists the
                    ' item but a remainder of 20 does not. The maximum branch mirrors it with
                    ' Maxquan and a strict greater-than. Sumcost is remainder × cost, for example
                    ' 5 × 6.20 = 31.00.
                    If Me.ComboType.SelectedIndex = 0 Then
                        If myDs3.Tables("Stcodemain").Rows(ID).Item("Minquan") > 0 Then
                            If myRemain < myDs3.Tables("Stcodemain").Rows(ID).Item("Minquan") Then
                                myDr1 = myDs1.Tables("Stcodemain").NewRow
                                myDr1.Item("Stcode") = myDs3.Tables("Stcodemain").Rows(ID).Item("Stcode")
                                myDr1.Item("Stdes") = myDs3.Tables("Stcodemain").Rows(ID).Item("Stdes")
                                myDr1.Item("Cost") = myCost
                                myDr1.Item("Sumcost") = myRemain * myCost
                                myDr1.Item("Minquan") = myDs3.Tables("Stcodemain").Rows(ID).Item("Minquan")
                                myDr1.Item("Maxquan") = myDs3.Tables("Stcodemain").Rows(ID).Item("Maxquan")
                                myDr1.Item("Stremains") = myRemainstock
                                myDr1.Item("Instocks") = myInstock
                                myDr1.Item("Outstocks") = myOutstock
                                myDr1.Item("Remainquan") = myRemain
                                myDs1.Tables("Stcodemain").Rows.Add(myDr1)
                            End If
                        End If
                    Else
                        If myDs3.Tables("Stcodemain").Rows(ID).Item("Maxquan") > 0 Then
                            If myRemain > myDs3.Tables("Stcodemain").Rows(ID).Item("Maxquan") Then
                                myDr1 = myDs1.Tables("Stcodemain").NewRow
                                myDr1.Item("Stcode") = myDs3.Tables("Stcodemain").Rows(ID).Item("Stcode")
                                myDr1.Item("Stdes") = myDs3.Tables("Stcodemain").Rows(ID).Item("Stdes")
                                myDr1.Item("Cost") = myCost
                                myDr1.Item("Sumcost") = myRemain * myCost
                                myDr1.Item("Minquan") = myDs3.Tables("Stcodemain").Rows(ID).Item("Minquan")
                                myDr1.Item("Maxquan") = myDs3.Tables("Stcodemain").Rows(ID).Item("Maxquan")
                                myDr1.Item("Stremains") = myRemainstock
                                myDr1.Item("Instocks") = myInstock
                                myDr1.Item("Outstocks") = myOutstock
                                myDr1.Item("Remainquan") = myRemain
                                myDs1.Tables("Stcodemain").Rows.Add(myDr1)
                            End If
                        End If
                    End If

                    ProgressBar.Value = ID
                Next

                ProgressBar.Value = ProgressBar.Maximum

                ' The preview is refused when no item broke its limit.
                If mChkprintdata = "P" Then
                    If myDs1.Tables("Stcodemain").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", _
                                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                myRepfile = myReportPath & "\Rep_showanalysisbylowstock.mrt"


                myReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                myReport.Load(myRepfile)
                myReport.Compile()


                ' Showcondition joins the code range, the check type and the group code exactly as
                ' shown on the form.
                myReport("Showcondition") = LbStcodebegin.Text & ": " & TxtMultibegin.Text & "  " & LbStcodeend.Text & ": " & TxtMultiend.Text & "  " & LbStcheck.Text & _
                                            ": " & ComboType.Text & "  " & LbStgroupcode.Text & ": " & ComboStgroupcode.Text
                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                myReport.RegData(myDs1)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If
            End If
#End Region

#Region "Show year profits"
            ' Tab 5 gives sales, cost and profit per month for the year in TxtYearprofit, as
            ' twelve rows for the report.
            If TabControl.SelectedIndex = 5 Then
                ' This query only creates the Salehead table: Months takes its type from Docno and
                ' Profits from Totalall. The fill is limited to the fixed Docno literal.
                myRepfile = "Select Docno As Months,Totalall,Totalcost,Totalall As Profits "
                myRepfile = myRepfile & " From Salehead  Where Docno='XXXXBlankXXXXX' "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(myRepfile, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myRepfile, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(myRepfile, myConn)
                End Select
                myDs1 = New DataSet
                myAdapter.Fill(myDs1, "Salehead")

                Dim myYear As Integer
                myYear = CInt(TxtYearprofit.Text)
                If myYear > 2500 Then myYear = myYear - 543
                Dim myTotalall As Decimal = 0
                Dim myTotalcost As Decimal = 0
                Dim myChkprofit As Decimal = 0
                Dim myChkTotalall As Decimal = 0
                Dim myChkTotalcost As Decimal = 0
                Dim ii As Integer
                Dim myMonthcheck As String
                Dim myAllprofit As Decimal = 0

                For ii = 1 To 12
                    ' Three separate aggregate queries per month fetch profit (Totalall −
                    ' Totalcost per row, summed), sales and cost. Each value starts at 0, so a
                    ' month with no sales stores zeros. For example, sales of 1000 and cost of 700
                    ' give a profit of 300.
                    myRepfile = "Select Sum(Totalall - Totalcost) As Chkprofit From Salehead "
                    myRepfile = myRepfile & "Where Month(Days)=" & ii & " And Year(Days)=" & myYear & "  And Salestatus = 'X'  And BranchNo='" & myBranchNo & "' "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = myRepfile
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    myChkprofit = 0
                    With mySqldr
                        .Read()
                        If .HasRows = True Then
                            If Not IsDBNull(mySqldr.Item("Chkprofit")) Then
                                myChkprofit = mySqldr.Item("Chkprofit")
                            End If
                        End If
                    End With
                    myAllprofit = myAllprofit + myChkprofit
                    mySqldr.Close()

                    myRepfile = "Select Sum(Totalall) As ChkTotalall From Salehead "
                    myRepfile = myRepfile & "Where Month(Days)=" & ii & " And Year(Days)=" & myYear & "  And Salestatus = 'X'  And BranchNo='" & myBranchNo & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = myRepfile
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    myChkTotalall = 0
                    With mySqldr
                        .Read()
                        If .HasRows = True Then
                            If Not IsDBNull(mySqldr.Item("ChkTotalall")) Then
                                myChkTotalall = mySqldr.Item("ChkTotalall")
                            End If
                        End If
                    End With
                    myTotalall = myTotalall + myChkTotalall
                    mySqldr.Close()

                    myRepfile = "Select Sum(Totalcost) As ChkTotalcost From Salehead "
                    myRepfile = myRepfile & "Where Month(Days)=" & ii & " And Year(Days)=" & myYear & "  And Salestatus = 'X'  And BranchNo='" & myBranchNo & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = myRepfile
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    myChkTotalcost = 0
                    With mySqldr
                        .Read()
                        If .HasRows = True Then
                            If Not IsDBNull(mySqldr.Item("ChkTotalcost")) Then
                                myChkTotalcost = mySqldr.Item("ChkTotalcost")
                            End If
                        End If
                    End With
                    myTotalcost = myTotalcost + myChkTotalcost
                    mySqldr.Close()

                    ' The month label is padded to two digits, so 7 becomes "07".
                    myMonthcheck = Trim(ii)
                    If myMonthcheck.Length = 1 Then
                        myMonthcheck = "0" & myMonthcheck
                    End If

                    ' Each month adds exactly one row, so the table always ends with twelve rows.
                    myDr1 = myDs1.Tables("Salehead").NewRow
                    myDr1.Item("Months") = myMonthcheck
                    myDr1.Item("Totalall") = myChkTotalall
                    myDr1.Item("Totalcost") = myChkTotalcost
                    myDr1.Item("Profits") = myChkprofit
                    myDs1.Tables("Salehead").Rows.Add(myDr1)

                Next
                If mChkprintdata = "P" Then
                    If myDs1.Tables("Salehead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", _
                                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                myRepfile = myReportPath & "\Rep_showanalysisbyyearprofit.mrt"

                myReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                myReport.Load(myRepfile)
                myReport.Compile()

                myReport("Showcondition") = LbYearprofit.Text & ": " & TxtYearprofit.Text
                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                myReport.RegData(myDs1)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If
            End If
#End Region

#Region "Show sale by arcode"

            ' Tab 6 profiles the customer whose code is in TxtArcode. It covers name, address, up
            ' to two phones, the last purchase and the time since it. It also lists that
            ' customer's ten best-selling items for the year in TxtYearar and the sales, cost and
            ' profit per month of that year.
            If TabControl.SelectedIndex = 6 Then
                ' This query only creates a View_sale table whose extra columns Araddr, Laststcode
                ' and Calcday take their types from Arname and Stcode. Every copied row repeats
                ' the customer header beside one item.
                myRepfile = "Select Arcode,Arname,Arname As Araddr,Artel,Stcode As Laststcode,Docno,Days,Arname As Calcday, "
                myRepfile = myRepfile & " Stcode, Stdes,Quan As SumQuan,Amount As SumAmount "
                myRepfile = myRepfile & " From View_sale "
                myRepfile = myRepfile & " Where Stcode='XXXXBLANKXXXX' "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(myRepfile, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myRepfile, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(myRepfile, myConn)
                End Select
                myDs1 = New DataSet
                myAdapter.Fill(myDs1, "View_sale")

                ' A second schema table, Salehead, is added to the same DataSet to hold the
                ' monthly rows.
                myRepfile = "Select Docno As Months,Totalall,Totalcost,Totalall As Profits "
                myRepfile = myRepfile & " From Salehead  Where Docno='XXXXBlankXXXX' "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(myRepfile, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myRepfile, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(myRepfile, myConn)
                End Select
                myAdapter.Fill(myDs1, "Salehead")

                ' On a match, the form fields show the stored code, the title plus name, and the
                ' two address lines joined by a space. With no match all three are cleared, so
                ' every later query in this branch runs with an empty customer code.
                myRepfile = "Select * From Arcode "
                myRepfile = myRepfile & "Where Arcode='" & TxtArcode.Text.Replace("'", "''") & "' "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = myRepfile
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                With mySqldr
                    .Read()
                    If .HasRows = True Then
                        TxtArcode.Text = mySqldr.Item("Arcode")
                        TxtArname.Text = mySqldr.Item("Artitle") & " " & mySqldr.Item("Arname")
                        TxtAraddr1.Text = mySqldr.Item("Araddr1") & " " & mySqldr.Item("Araddr2")
                    Else
                        TxtArcode.Text = ""
                        TxtArname.Text = ""
                        TxtAraddr1.Text = ""
                    End If
                End With
                mySqldr.Close()
                'phone
                Dim myArtel As String = ""
                Dim myArmanyphone As Integer = 0
                ' Rows whose Arphonetype is "4" are skipped, and only the first two other phones
                ' are used. Each is written as a comma plus the number, plus a dash and the
                ' extension when one exists.
                myRepfile = "Select * From Arphone "
                myRepfile = myRepfile & "Where Arcode='" & TxtArcode.Text.Replace("'", "''") & "' "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = myRepfile
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                myArtel = ""
                myArmanyphone = 0
                While mySqldr.Read()
                    If mySqldr.Item("Arphonetype") <> "4" Then
                        myArmanyphone = myArmanyphone + 1
                        If myArmanyphone < 3 Then
                            myArtel &= "," + mySqldr.Item("Arphoneno")
                            If mySqldr.Item("Arphoneext").Length <> 0 Then
                                myArtel &= "-" & mySqldr.Item("Arphoneext")
                            End If
                        End If
                    End If
                End While
                mySqldr.Close()
                ' Mid from position 2 drops the leading comma, so ",A,B-E" becomes "A,B-E".
                If myArtel.Length > 0 Then
                    TxtArtel.Text = Mid(myArtel, 2, myArtel.Length)
                Else
                    TxtArtel.Text = ""
                End If
                ' These defaults apply when the customer has no sale: the last date is today and
                ' there is no last item.
                Dim myStartdate As Date
                myStartdate = Date.Now
                Dim myDocdate As Date = myStartdate.Date
                Dim myLaststcode As String = ""
                Dim myMonthcalc As Decimal
                Dim myYearcalc As Decimal
                ' Sorting newest sale first, then by Stitem, makes the first row read give the
                ' last document, its date and its first item.
                myRepfile = "Select * From View_sale "
                myRepfile = myRepfile & " Where Arcode='" & TxtArcode.Text.Replace("'", "''") & "' "
                myRepfile = myRepfile & " And Salestatus = 'X'  And BranchNo='" & myBranchNo & "' "
                myRepfile = myRepfile & " Order by Days DESC,Stitem "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = myRepfile
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                With mySqldr
                    .Read()
                    If .HasRows = True Then
                        TxtLastdoc.Text = mySqldr.Item("Docno")
                        myDocdate = mySqldr.Item("Days")
                        myLaststcode = mySqldr.Item("Stcode") & ": " & mySqldr.Item("Stdes")
                    Else
                        TxtLastdoc.Text = ""
                    End If
                End With
                mySqldr.Close()


                myYearcalc = 0
                myMonthcalc = 0
                Dim myChktotalmonth As Decimal = 0

                ' Counts month boundaries crossed from the last sale to today, split into years
                ' and months only when the count is above 12. For example, 27 months gives 27 / 12
                ' = 2.25, so myMonthcalc is 2 years and myChktotalmonth is 27 − 24 = 3. Exactly 12
                ' is not split and reads as 0 years and 12 months; with no sale the count is 0.
                myChktotalmonth = DateDiff(DateInterval.Month, myDocdate, Date.Now)

                If myChktotalmonth > 12 Then
                    myYearcalc = myChktotalmonth / 12
                    ' Subtracting the fraction rounded to two places leaves a value within 0.01 of
                    ' the whole years, and CInt rounds it back. For example, 35 months gives
                    ' 2.9167 − 0.92 = 1.9967, which CInt makes 2, leaving 35 − 24 = 11 months.
                    myMonthcalc = CInt(myYearcalc - Round((myYearcalc Mod 1), 2, MidpointRounding.AwayFromZero))
                    myChktotalmonth = CInt(myChktotalmonth - (myMonthcalc * 12))
                Else
                    myMonthcalc = 0

                End If

                ' myMonth holds the label printed after the year count and myYear the label
                ' printed after the month count. The "EN" setting replaces the default labels with
                ' English ones.
                Dim myMonth As String = " ปี  "
                Dim myYear As String = " เดือน"
                If myLanguage = "EN" Then
                    myMonth = " Year  "
                    myYear = " Month"
                End If
                If (myLaststcode <> "") Then
                    TxtLaststcode.Text = myLaststcode
                    TxtLastdate.Text = myDocdate
                    ' Both branches show the elapsed-time text, for example "2 Year  3 Month" in
                    ' English.
                    TxtCalcdate.Text = myMonthcalc & myMonth & myChktotalmonth & myYear
                Else
                    TxtLaststcode.Text = "-"
                    TxtLastdate.Text = "-"
                    TxtCalcdate.Text = myMonthcalc & myMonth & myChktotalmonth & myYear
                End If

                Dim myYearsale As Integer
                ' Uses the same year shift as the other tabs: a value above 2500 loses 543.
                myYearsale = CInt(TxtYearar.Text)
                If myYearsale > 2500 Then myYearsale = myYearsale - 543

                ' Selects the items this customer bought in the chosen year, ranked by quantity,
                ' largest first. The same provider-specific sort rule as Tab 3 applies.
                myRepfile = "Select Stcode, Stdes,Sum(Quan) As SumQuan,Sum(Amount) As SumAmount   From View_sale "
                myRepfile = myRepfile & " Where Arcode='" & TxtArcode.Text.Replace("'", "''") & "' "
                myRepfile = myRepfile & " And Salestatus = 'X'  And BranchNo='" & myBranchNo & "' "
                myRepfile = myRepfile & " And Year(Days) =" & myYearsale & " "
                myRepfile = myRepfile & " Group by Stcode, Stdes "
                If myDatabasetype = 0 Then
                    myRepfile = myRepfile & "Order By Sum(Quan)  Desc "
                Else
                    myRepfile = myRepfile & "Order By SumQuan Desc "

                End If

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(myRepfile, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myRepfile, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(myRepfile, myConn)
                End Select
                Dim myDs As New DataSet
                myAdapter.Fill(myDs, "Loop")

                Dim myLoops As Integer
                ' At most ten rows are copied; when fewer items were found, for example 3, only
                ' those are copied.
                myLoops = 10
                If (myDs.Tables("Loop").Rows.Count < 10) Then
                    myLoops = myDs.Tables("Loop").Rows.Count
                End If
                Dim ii As Integer
                For ii = 0 To (myLoops - 1)
                    myDr1 = myDs1.Tables("View_sale").NewRow
                    myDr1.Item("Arcode") = TxtArcode.Text
                    myDr1.Item("Arname") = TxtArname.Text
                    myDr1.Item("Araddr") = TxtAraddr1.Text
                    myDr1.Item("Laststcode") = myLaststcode
                    myDr1.Item("Docno") = TxtLastdoc.Text

                    myDr1.Item("Days") = myDocdate
                    myDr1.Item("Calcday") = TxtCalcdate.Text

                    myDr1.Item("Stcode") = myDs.Tables("Loop").Rows(ii).Item("Stcode")
                    myDr1.Item("Stdes") = myDs.Tables("Loop").Rows(ii).Item("Stdes")
                    If Not IsDBNull(myDs.Tables("Loop").Rows(ii).Item("SumQuan")) Then
                        myDr1.Item("SumQuan") = myDs.Tables("Loop").Rows(ii).Item("SumQuan")
                    Else
                        myDr1.Item("SumQuan") = 0.0
                    End If
                    If Not IsDBNull(myDs.Tables("Loop").Rows(ii).Item("SumAmount")) Then
                        ' SumAmount is rounded to 2 places away from zero, so 10.005 becomes
                        ' 10.01. A null sum becomes 0.
                        myDr1.Item("SumAmount") = Math.Round(myDs.Tables("Loop").Rows(ii).Item("SumAmount"), 2, MidpointRounding.AwayFromZero)
                    Else
                        myDr1.Item("SumAmount") = 0.0
                    End If

                    myDs1.Tables("View_sale").Rows.Add(myDr1)
                Next

                Dim myYearsum1 As Decimal = 0
                Dim myYearsum2 As Decimal = 0
                Dim myAllprofit1 As Decimal = 0
                For ii = 1 To 12
                    Dim myChkprofit As Decimal = 0
                    Dim myChkTotalall As Decimal = 0
                    Dim myChkTotalcost As Decimal = 0

                    ' One query per month returns this customer's profit, sales and cost together
                    ' for the chosen year. The three values are declared inside the loop, so each
                    ' month starts from zero.
                    myRepfile = "Select Sum(Totalall - Totalcost) As Chkprofit, Sum(Totalall) As ChkTotalall, Sum(Totalcost) As ChkTotalcost  "
                    myRepfile = myRepfile & " From Salehead "
                    myRepfile = myRepfile & " Where Month(Days)=" & ii & " And Year(Days)=" & myYearsale & " "
                    myRepfile = myRepfile & " And Arcode='" & TxtArcode.Text.Replace("'", "''") & "' "
                    myRepfile = myRepfile & " And Salestatus = 'X'  And BranchNo='" & myBranchNo & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = myRepfile
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With

                    With mySqldr
                        .Read()
                        If .HasRows = True Then
                            If Not IsDBNull(mySqldr.Item("Chkprofit")) Then
                                myChkprofit = mySqldr.Item("Chkprofit")
                            End If
                            If Not IsDBNull(mySqldr.Item("ChkTotalall")) Then
                                myChkTotalall = mySqldr.Item("ChkTotalall")
                            End If
                            If Not IsDBNull(mySqldr.Item("ChkTotalcost")) Then
                                myChkTotalcost = mySqldr.Item("ChkTotalcost")
                            End If
                        End If
                    End With
                    mySqldr.Close()


                    myAllprofit1 = myAllprofit1 + myChkprofit

                    myYearsum1 = myYearsum1 + myChkTotalall
                    myYearsum2 = myYearsum2 + myChkTotalcost

                    Dim myMonthstr As String
                    myMonthstr = Trim(ii)
                    If myMonthstr.Length = 1 Then
                        myMonthstr = "0" & myMonthstr
                    End If

                    myDr1 = myDs1.Tables("Salehead").NewRow
                    myDr1.Item("Months") = myMonthstr
                    myDr1.Item("Totalall") = myChkTotalall
                    myDr1.Item("Totalcost") = myChkTotalcost
                    myDr1.Item("Profits") = myChkprofit
                    myDs1.Tables("Salehead").Rows.Add(myDr1)

                Next

                ' The preview is refused when the customer had no item sales that year, even
                ' though the twelve monthly rows exist.
                If mChkprintdata = "P" Then
                    If myDs1.Tables("View_sale").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", _
                                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                myRepfile = myReportPath & "\Rep_showanalysisbyarcode.mrt"


                myReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                myReport.Load(myRepfile)
                myReport.Compile()


                ' Showcondition shows the customer code as it stands after the lookup, which is
                ' empty when no customer matched.
                myReport("Showcondition") = LbArcode.Text & ": " & TxtArcode.Text & "  " & LbYearar.Text & ": " & TxtYearar.Text
                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName

                myReport.RegData(myDs1)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If
            End If
#End Region
            ' This is the normal close. The Finally block closes the connection again and resets
            ' the cursor, including after early exits and errors.
            myConn.Close()
        Catch ex As Exception
            ' Any failure is shown after the mErrorMsg prefix and ends the report build. Examples
            ' are a non-numeric year in CInt, a missing report file or a query error.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", _
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub
#End Region

End Class
