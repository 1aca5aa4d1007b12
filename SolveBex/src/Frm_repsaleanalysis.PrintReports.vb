Imports MySql.Data.MySqlClient
Imports Stimulsoft.Report
Imports System.Data.SqlClient
Imports System.Data.OleDb

Partial Public Class Frm_repsaleanalysis
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the analysis of the checked choice when mChkprintdata is "P"; any other value opens
    ''' it in the designer. Each mode stops early when its permission flag (mCanprint or
    ''' mCandesign) is "N". Choices 1 to 7, 11 and 16 give the twelve months of TxtYear (a year
    ''' above 2500 is Buddhist Era); 8 to 10 rank customers and salesmen over the year; 12 and 13
    ''' list the lines sold below or above the item's price A between the days; 14 and 15 rank the
    ''' items of a month by quantity or value (ComboTop); 17 gives the customers' last purchase and
    ''' 18 the items not sold for TxtTop days.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        ' The permission check comes before any connection is made, so a refused user gets no wait
        ' cursor, no query and no message.
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then Exit Sub
        Else
            If mCandesign = "N" Then Exit Sub
        End If

        ' The adapter below uses the same myDatabasetype cases and casts myConn to the matching
        ' type, so both Select Case blocks must stay in step.
        Select Case myDatabasetype
            Case 0 : myConn = New OleDbConnection
            Case 1 : myConn = New SqlConnection
            Case 2 : myConn = New MySqlConnection
        End Select
        Dim mReport As New StiReport
        Dim mCriteria As String = ""
        ' The filled table takes this name. The row check, the month padding and RegData all find
        ' it by this name, so every choice that reads View_sale has to switch it.
        Dim mTable As String = "Salehead"
        Dim mReportFilename As String = ""
        ' The year starts the condition text sent to the report as Showcondition. Choices 12 to
        ' 15, 17 and 18 replace it whole, because they do not filter by year alone.
        Dim mCondition As String = LbYear.Text & " : " & TxtYear.Text
        Dim mDataSet As DataSet
        Dim mMonthly As Boolean = False
        ' Both fragments end with "BranchNo = @BranchNo " and a space, so later code can append
        ' "And ..." clauses directly. mHead sums bill totals (Totalall, Totalcost), while mLine
        ' sums sale lines (Stquan, Amount, Sumcost).
        Dim mHead As String = " From Salehead Where Year(Days) = @Year And Salestatus = 'X' And BranchNo = @BranchNo "
        Dim mLine As String = " From View_sale Where Year(Days) = @Year And Salestatus = 'X' And BranchNo = @BranchNo "
        ' Profit is Amount minus Sumcost. For example, lines worth 1,000.00 with 750.00 cost give
        ' Totalprofits 250.00.
        Dim mLineSums As String = "Sum(Stquan) As Quans, Sum(Amount) As Totalalls, Sum(Sumcost) As Totalcosts, Sum(Amount)-Sum(Sumcost) As Totalprofits "
        ' CodeEqual sets mGroupvalue only when it is called. Resetting it here stops a choice that
        ' never calls it from binding the group of an earlier run.
        mGroupvalue = ""
        ' Trimming makes a box holding only spaces count as empty in CodeRange.
        mBeginvalue = Trim(TxtMultibegin.Text)
        mEndvalue = Trim(TxtMultiend.Text)
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                ' ConnectionString can only be set while the connection is closed.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' The months of the year: heads or lines of one item, group, sale type, store,
            ' customer or salesman.
            If RadioButton1.Checked = True Then mCriteria = "Select Month(Days) As Months, Count(Docno) As Billcount, Sum(Totalall) As Totalalls, Sum(Totalcost) As Totalcosts, Sum(Totalall)-Sum(Totalcost) As Totalprofits " & mHead : mReportFilename = "Rep_saleanalysisbyyear.mrt"
            If RadioButton2.Checked = True Then mCriteria = "Select Month(Days) As Months, " & mLineSums & mLine : mReportFilename = "Rep_saleanalysisprofit.mrt"
            If RadioButton3.Checked = True Or RadioButton16.Checked = True Then
                ' The Case guards against division by zero when the quantities sum to 0. For
                ' example, 750.00 cost over 30 units gives Avgcost 25.00. Choices 3 and 16 share
                ' this query and differ only in the report file.
                mCriteria = "Select Month(Days) As Months, " & mLineSums & ", Case When Sum(Stquan) = 0 Then 0 Else Sum(Sumcost)/Sum(Stquan) End As Avgcost " & mLine & "And Stcode = @Begin "
                mCondition = mCondition & "          " & LbStbegin.Text & " : " & TxtMultibegin.Text
                If RadioButton3.Checked = True Then mReportFilename = "Rep_saleanalysisbystcode.mrt" Else mReportFilename = "Rep_saleanalysiscost.mrt"
            End If
            ' CodeEqual is called inside the concatenation and stores the combo's code in
            ' mGroupvalue for @Group. An empty code adds no filter.
            If RadioButton4.Checked = True Then mCriteria = "Select Month(Days) As Months, " & mLineSums & mLine & CodeEqual("Stgroupcode", GetStgroupcode()) : mCondition = mCondition & "          " & LbStgroupcode.Text & " : " & ComboStgroupcode.Text : mReportFilename = "Rep_saleanalysisbystgroupcode.mrt"
            ' Only the first character of the sale type text is used as the code.
            If RadioButton5.Checked = True Then mCriteria = "Select Month(Days) As Months, Count(Docno) As Billcount, Sum(Totalall) As Totalalls, Sum(Totalcost) As Totalcosts, Sum(Totalall)-Sum(Totalcost) As Totalprofits " & mHead & CodeEqual("Saletype", Mid(ComboSaletype.Text, 1, 1)) : mCondition = mCondition & "          " & LbSaletype.Text & " : " & ComboSaletype.Text : mReportFilename = "Rep_saleanalysisbysaletype.mrt"
            If RadioButton6.Checked = True Then mCriteria = "Select Month(Days) As Months, " & mLineSums & mLine & CodeEqual("Locationcode", GetLocationcode()) : mCondition = mCondition & "          " & LbLocationmain.Text & " : " & ComboLocationmain.Text : mReportFilename = "Rep_saleanalysisbylocationcode.mrt"
            ' The customer is matched exactly against the begin box, so the end box plays no part
            ' here.
            If RadioButton7.Checked = True Then mCriteria = "Select Month(Days) As Months, Count(Docno) As Billcount, Sum(Totalall) As Totalalls, Sum(Totalcost) As Totalcosts, Sum(Totalall)-Sum(Totalcost) As Totalprofits " & mHead & "And Arcode = @Begin " : mCondition = mCondition & "          " & LbMultibegin.Text & " : " & TxtMultibegin.Text : mReportFilename = "Rep_saleanalysisbyarcode.mrt"
            If RadioButton11.Checked = True Then mCriteria = "Select Month(Days) As Months, Count(Docno) As Billcount, Sum(Totalall) As Totalalls, Sum(Totalcost) As Totalcosts, Sum(Totalall)-Sum(Totalcost) As Totalprofits " & mHead & "And Personcode = @Begin " : mCondition = mCondition & "          " & LbPersonbegin.Text & " : " & TxtMultibegin.Text : mReportFilename = "Rep_saleanalysisbypersoncode.mrt"
            ' This is decided before the ranking and list choices run, so only the month queries
            ' get the Group By below and the zero-row padding after the fill.
            mMonthly = mCriteria <> ""
            If RadioButton2.Checked = True Or RadioButton3.Checked = True Or RadioButton4.Checked = True Or RadioButton6.Checked = True Or RadioButton16.Checked = True Then mTable = "View_sale"
            ' Every filter appended above ends in a space, so the Group By joins them without
            ' running words together.
            If mMonthly Then mCriteria = mCriteria & "Group By Month(Days) Order By Month(Days) "

            ' The ranks of the year.
            If RadioButton8.Checked = True Then mCriteria = "Select Arcode, Max(Arname) As Arname, Count(Docno) As Billcount, Sum(Totalall) As Totalalls " & mHead & "Group By Arcode Order By Sum(Totalall) Desc, Arcode " : mReportFilename = "Rep_saleanalysistoparcode.mrt"
            If RadioButton9.Checked = True Then mTable = "View_sale" : mCriteria = "Select Arcode, Max(Arname) As Arname, " & mLineSums & mLine & "Group By Arcode Order By Sum(Amount)-Sum(Sumcost) Desc, Arcode " : mReportFilename = "Rep_saleanalysistopprofitarcode.mrt"
            If RadioButton10.Checked = True Then mCriteria = "Select Personcode, Count(Docno) As Billcount, Sum(Totalall) As Totalalls " & mHead & "Group By Personcode Order By Sum(Totalall) Desc, Personcode " : mReportFilename = "Rep_saleanalysistoppersoncode.mrt"

            ' The lines sold below or above the item's price A.
            If RadioButton12.Checked = True Or RadioButton13.Checked = True Then
                mTable = "View_sale"
                mCondition = LbFirstday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                mCriteria = "Select View_sale.Docno, View_sale.Days, View_sale.Arcode, View_sale.Arname, View_sale.Stcode, View_sale.Stdes, View_sale.Usecount, View_sale.Quan, "
                mCriteria = mCriteria & "View_sale.Price, Stcodecount.PriceA, View_sale.Price-Stcodecount.PriceA As Pricediff From View_sale "
                ' With an inner join on both Stcode and Stitem, a sale line that has no matching
                ' Stcodecount row is left out of the list.
                mCriteria = mCriteria & "Inner Join Stcodecount On Stcodecount.Stcode = View_sale.Stcode And Stcodecount.Stitem = View_sale.Stitem "
                ' The begin and end dates are bound with their time parts dropped, and Between
                ' counts both end days.
                mCriteria = mCriteria & "Where View_sale.Days Between @Beginday And @Endday And View_sale.Salestatus = 'X' And View_sale.BranchNo = @BranchNo "
                If RadioButton12.Checked = True Then mCriteria = mCriteria & "And View_sale.Price < Stcodecount.PriceA " : mReportFilename = "Rep_saleanalysispricelow.mrt"
                If RadioButton13.Checked = True Then mCriteria = mCriteria & "And View_sale.Price > Stcodecount.PriceA " : mReportFilename = "Rep_saleanalysispricehigh.mrt"
                ' The Item column keeps lines of one document in their entered order.
                mCriteria = mCriteria & "Order By View_sale.Days, View_sale.Docno, View_sale.Item "
            End If

            ' The items of a month by quantity (1) or value (2), for a range of items or one salesman.
            If RadioButton14.Checked = True Or RadioButton15.Checked = True Then
                mTable = "View_sale"
                mCondition = LbMonth.Text & " : " & ComboMonth.Text & "           " & LbYears.Text & " : " & TxtYear.Text & "           " & LbTopcondition.Text & " : " & ComboTop.Text
                mCriteria = "Select Stcode, Max(Stdes) As Stdes, " & mLineSums & mLine & "And Month(Days) = @Month "
                If RadioButton14.Checked = True Then
                    ' With both boxes filled, CodeRange gives Between. For example, A001 to A099
                    ' covers that item range.
                    mCriteria = mCriteria & CodeRange("Stcode")
                    mReportFilename = "Rep_saleanalysismonthbystcode.mrt"
                Else
                    mCriteria = mCriteria & "And Personcode = @Begin "
                    mReportFilename = "Rep_saleanalysismonthbypersoncode.mrt"
                End If
                mCriteria = mCriteria & "Group By Stcode "
                ' A ComboTop text starting with "1" ranks by quantity; any other first character
                ' ranks by value.
                If Mid(ComboTop.Text, 1, 1) = "1" Then
                    mCriteria = mCriteria & "Order By Sum(Stquan) Desc, Stcode "
                Else
                    mCriteria = mCriteria & "Order By Sum(Amount) Desc, Stcode "
                End If
            End If

            ' The customers' last purchase.
            If RadioButton17.Checked = True Then
                mCondition = LbMultibegin.Text & " : " & TxtMultibegin.Text & "           " & LbMultiend.Text & " : " & TxtMultiend.Text
                ' The left join keeps sales whose customer has no Arcode row; their Argroupcode
                ' comes back null. Once a group is chosen, the filter on Arcode.Argroupcode drops
                ' those sales.
                mCriteria = "Select Salehead.Arcode, Max(Salehead.Arname) As Arname, Max(Arcode.Argroupcode) As Argroupcode, Max(Salehead.Days) As Lastday, Count(Salehead.Docno) As Billcount, Sum(Salehead.Totalall) As Totalalls "
                mCriteria = mCriteria & "From Salehead Left Join Arcode On Arcode.Arcode = Salehead.Arcode Where Salehead.Salestatus = 'X' And Salehead.BranchNo = @BranchNo "
                mCriteria = mCriteria & CodeRange("Salehead.Arcode") & CodeEqual("Arcode.Argroupcode", GetArgroupcode())
                ' Ordering by the latest purchase day puts the customers who have gone longest
                ' without buying first.
                mCriteria = mCriteria & "Group By Salehead.Arcode Order By Max(Salehead.Days), Salehead.Arcode "
                mReportFilename = "Rep_saleanalysislastdayarcode.mrt"
            End If

            ' The items not sold for TxtTop days or more (since their last sale).
            If RadioButton18.Checked = True Then
                mTable = "View_sale"
                mCondition = LbStbegin.Text & " : " & TxtMultibegin.Text & "           " & LbTopquan.Text & " : " & TxtTop.Text
                ' Two-argument DateDiff gives @Today minus the last sale day, in days. A last sale
                ' on the 1st with today the 31st gives Nosaledays 30.
                mCriteria = "Select Stcode, Max(Stdes) As Stdes, Min(Days) As Firstday, Max(Days) As Lastday, DateDiff(@Today, Max(Days)) As Nosaledays, Sum(Stquan) As Quans "
                mCriteria = mCriteria & "From View_sale Where Salestatus = 'X' And BranchNo = @BranchNo " & CodeRange("Stcode")
                ' Having filters after grouping. Because of >=, an item idle for exactly TxtTop
                ' days is included.
                mCriteria = mCriteria & "Group By Stcode Having DateDiff(@Today, Max(Days)) >= @Top Order By Max(Days), Stcode "
                mReportFilename = "Rep_saleanalysisperiodbystcode.mrt"
            End If

            Select Case myDatabasetype
                Case 0 : myAdapter = New OleDbDataAdapter(mCriteria, CType(myConn, OleDbConnection))
                Case 1 : myAdapter = New SqlDataAdapter(mCriteria, CType(myConn, SqlConnection))
                Case 2 : myAdapter = New MySqlDataAdapter(mCriteria, CType(myConn, MySqlConnection))
            End Select
            ' Every parameter is added whatever the choice, so any of the SQL texts built above
            ' finds the ones it uses.
            With myAdapter.SelectCommand.Parameters
                ' A year above 2500 is moved back 543 years, so 2567 becomes 2024 and 2024 stays
                ' as it is. Val turns non-numeric text into 0.
                .AddWithValue("@Year", If(Val(TxtYear.Text) > 2500, Val(TxtYear.Text) - 543, Val(TxtYear.Text)))
                .AddWithValue("@Month", Val(ComboMonth.Text))
                .AddWithValue("@Beginday", TxtBeginday.DateTime.Date)
                .AddWithValue("@Endday", TxtEndday.DateTime.Date)
                .AddWithValue("@Begin", mBeginvalue)
                .AddWithValue("@End", mEndvalue)
                .AddWithValue("@Group", mGroupvalue)
                .AddWithValue("@BranchNo", myBranchNo)
                .AddWithValue("@Today", Date.Now.Date)
                .AddWithValue("@Top", TxtTop.Value)
            End With
            mDataSet = New DataSet
            myAdapter.Fill(mDataSet, mTable)
            ' Only printing stops on an empty result. Design mode goes on with the empty table so
            ' the layout can still be edited.
            If mChkprintdata = "P" Then
                If mDataSet.Tables(mTable).Rows.Count = 0 Then
                    Cursor.Current = Cursors.Default
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    ' Exit Sub skips the Close at the end of the Try, and Finally only restores
                    ' the cursor, so the connection is closed here.
                    myConn.Close()
                    Exit Sub
                End If
            End If
            ' The months without sales get a row of zeros, so that the year shows all twelve.
            If mMonthly Then
                Dim mMonths As DataTable = mDataSet.Tables(mTable)
                For i As Integer = 1 To 12
                    ' Each month query returns only Months and sums, so filling every column with
                    ' 0 is valid. With sales only in March and July, ten zero rows are added.
                    If mMonths.Select("Months = " & i).Length = 0 Then
                        Dim mRow As DataRow = mMonths.NewRow
                        For Each mColumn As DataColumn In mMonths.Columns
                            mRow(mColumn) = 0
                        Next
                        mRow("Months") = i
                        mMonths.Rows.Add(mRow)
                    End If
                Next
                ' New rows land at the end of the table, so a sorted copy replaces it.
                mMonths.DefaultView.Sort = "Months"
                ' The old table is removed first because a DataSet cannot hold two tables with the
                ' same name.
                mDataSet.Tables.Remove(mMonths)
                mDataSet.Tables.Add(mMonths.DefaultView.ToTable(mTable))
            End If

            mReport.ScriptLanguage = StiReportLanguageType.VB
            mReport.Load(myReportPath & "\" & mReportFilename)
            ' Variables are set on the compiled report, after Compile, and the data is registered
            ' before Show or Design.
            mReport.Compile()
            mReport("Showcondition") = mCondition
            mReport("Companyname") = myCompanyName
            mReport("Printname") = myUserName
            mReport.RegData(mDataSet)
            If mChkprintdata = "P" Then
                mReport.Show()
            Else
                mReport.Design()
            End If
            myConn.Close()
        Catch ex As Exception
            ' A bad query, a missing report file or a failed cast all end here, with the exception
            ' text added to mErrorMsg.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        Finally
            ' This runs on every path, including the early exit when no rows are found, so the
            ' wait cursor never stays on.
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ' The code range of the report: both codes give Between, one code alone an exact match, none no filter.
    Private mBeginvalue As String = ""
    Private mEndvalue As String = ""
    Private Function CodeRange(ByVal mField As String) As String
        If mBeginvalue <> "" And mEndvalue <> "" Then Return " And " & mField & " Between @Begin And @End "
        If mBeginvalue <> "" Then Return " And " & mField & " = @Begin "
        If mEndvalue <> "" Then Return " And " & mField & " = @End "
        Return ""
    End Function

    ' A group, sale type or store picked in its combo ("" = ALL adds no filter).
    Private mGroupvalue As String = ""
    Private Function CodeEqual(ByVal mField As String, ByVal mValue As String) As String
        mGroupvalue = mValue
        If mValue = "" Then Return ""
        Return " And " & mField & " = @Group "
    End Function
End Class
