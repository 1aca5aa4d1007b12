Imports MySql.Data.MySqlClient
Imports Stimulsoft.Report
Imports System.Data.SqlClient
Imports System.Data.OleDb

Partial Public Class Frm_repstcode_stocktotal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the report of the checked choice when mChkprintdata is "P"; any other value opens it
    ''' in the designer. Each mode stops early when its permission flag (mCanprint or mCandesign)
    ''' is "N". The stock on hand is the running stock total, Stocktotal, as myCalcStockTotal
    ''' chooses.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then Exit Sub
        Else
            If mCandesign = "N" Then Exit Sub
        End If

        Select Case myDatabasetype
            Case 0 : myConn = New OleDbConnection
            Case 1 : myConn = New SqlConnection
            Case 2 : myConn = New MySqlConnection
        End Select
        Dim mReport As New StiReport
        Dim mCriteria As String = ""
        Dim mTable As String = "Stcodemain"
        Dim mReportFilename As String = ""
        Dim mCondition As String = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString
        Dim mDataSet As DataSet
        ' The on-hand figures of every item as the stock total keeps them (Stocktotal).
        Dim mRemain As String = "(Select Stcode, Totalquan As Stquan, Sumcost From Stocktotal) R "
        ' Items without a Stocktotal row are still listed because of the Left Join. IfNull turns
        ' their quantity and cost into 0. Cost is the average unit cost, Sumcost divided by
        ' Stquan: 4 on hand at a total cost of 100 gives 25. A zero quantity gives 0 instead of a
        ' division by zero. The trailing space lets the later " And ..." fragments be appended
        ' directly.
        Dim mItem As String = "Select Stcodemain.Stcode, Stcodemain.Stdes, Stcodemain.Stgroupcode, Stcodemain.Brandcode, Stcodemain.Colorcode, " &
            "Stcodemain.Classcode, Stcodemain.Stcount, Stcodemain.Minquan, Stcodemain.Maxquan, Stcodemain.Locationmain, " &
            "IfNull(R.Stquan,0) As Stquan, IfNull(R.Sumcost,0) As Sumcost, " &
            "Case When IfNull(R.Stquan,0) = 0 Then 0 Else R.Sumcost / R.Stquan End As Cost " &
            "From Stcodemain Left Join " & mRemain & "On R.Stcode = Stcodemain.Stcode Where Stcodemain.Cuttype <> 'N' "
        ' Reset before any criteria are built, so a report type that never calls CodeEqual binds
        ' an empty @Group rather than the value left over from an earlier print.
        mGroupvalue = ""
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                ' ADO.NET rejects a new ConnectionString on an open connection, so any open
                ' connection is closed before the string is set.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Each report type has its own independent If block that builds the whole query and
            ' picks the .mrt file. The blocks build their criteria in the same order every time:
            ' the base select, then the code range, the extra filters, and Order By last.
            If RadioButton1.Checked = True Or RadioButton6.Checked = True Or RadioButton7.Checked = True Or RadioButton9.Checked = True Or RadioButton13.Checked = True Then
                mCriteria = mItem & CodeRange("Stcodemain.Stcode")
                ' The minimum and maximum tests use the same null-as-zero quantity. An item with
                ' Minquan 5 and no stock row compares 0 < 5, so it appears in the below-minimum
                ' report.
                If RadioButton6.Checked = True Then mCriteria = mCriteria & " And IfNull(R.Stquan,0) < Stcodemain.Minquan "
                If RadioButton7.Checked = True Then mCriteria = mCriteria & " And IfNull(R.Stquan,0) > Stcodemain.Maxquan "
                If ChkTransaction.Checked = True Then mCriteria = mCriteria & " And IfNull(R.Stquan,0) > 0 "
                mCriteria = mCriteria & "Order By Stcodemain.Stcode "
                If RadioButton1.Checked = True Then mReportFilename = "Rep_stremainbystcode.mrt"
                If RadioButton6.Checked = True Then mReportFilename = "Rep_stremainbelowmin.mrt"
                If RadioButton7.Checked = True Then mReportFilename = "Rep_stremainovermax.mrt"
                If RadioButton9.Checked = True Then mReportFilename = "Rep_stremainbyusecount.mrt"
                If RadioButton13.Checked = True Then mReportFilename = "Rep_stcheckstock.mrt"
            End If

            ' These four group reports apply no code range, only the picked group value. Their
            ' rows are sorted by stock group and then code, whichever of the four is chosen.
            If RadioButton2.Checked = True Or RadioButton3.Checked = True Or RadioButton4.Checked = True Or RadioButton5.Checked = True Then
                mCriteria = mItem
                If RadioButton2.Checked = True Then mCriteria = mCriteria & CodeEqual("Stcodemain.Stgroupcode", GetStgroupcode(), "@Group") : mReportFilename = "Rep_stremainbystgroup.mrt"
                If RadioButton3.Checked = True Then mCriteria = mCriteria & CodeEqual("Stcodemain.Brandcode", GetBrandcode(), "@Group") : mReportFilename = "Rep_stremainbybrand.mrt"
                If RadioButton4.Checked = True Then mCriteria = mCriteria & CodeEqual("Stcodemain.Colorcode", GetColorcode(), "@Group") : mReportFilename = "Rep_stremainbycolor.mrt"
                If RadioButton5.Checked = True Then mCriteria = mCriteria & CodeEqual("Stcodemain.Classcode", GetClasscode(), "@Group") : mReportFilename = "Rep_stremainbyclass.mrt"
                If ChkTransaction.Checked = True Then mCriteria = mCriteria & " And IfNull(R.Stquan,0) > 0 "
                mCriteria = mCriteria & "Order By Stcodemain.Stgroupcode, Stcodemain.Stcode "
            End If

            If RadioButton8.Checked = True Then
                mTable = "Stcard"
                mCondition = LbFirstday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                ' Only @Beginday and @Endday restrict dates here. They are bound as dates without
                ' a time part, and Between includes both ends.
                mCriteria = "Select Stcard.*, Stcodemain.Stdes From Stcard Inner Join Stcodemain On Stcodemain.Stcode = Stcard.Stcode "
                mCriteria = mCriteria & "Where Stcard.Days Between @Beginday And @Endday " & CodeRange("Stcard.Stcode")
                mCriteria = mCriteria & "Order By Stcard.Stcode, Stcard.Days, Stcard.Times, Stcard.Stcarditem "
                mReportFilename = "Rep_stcardbyday.mrt"
            End If

            If RadioButton10.Checked = True Then
                mTable = "Stcard"
                mCondition = ""
                mCriteria = "Select Stcard.Stcode, Stcodemain.Stdes, Stcard.Locationcode, Stcard.Inseries, Stcard.Days, Stcard.Refdoc From Stcard "
                mCriteria = mCriteria & "Inner Join Stcodemain On Stcodemain.Stcode = Stcard.Stcode "
                ' Only items with SNtype 'Y' are listed, and only their card lines that have a
                ' non-empty Inseries and an SNstatus of 'N'.
                mCriteria = mCriteria & "Where Stcodemain.SNtype = 'Y' And Stcard.Inseries <> '' And Stcard.SNstatus = 'N' " & CodeRange("Stcard.Stcode")
                mCriteria = mCriteria & "Order By Stcard.Stcode, Stcard.Inseries "
                mReportFilename = "Rep_stremainSN.mrt"
            End If

            If RadioButton11.Checked = True Then
                mTable = "Stcard"
                mCondition = ""
                ' The quantity per location is total in minus total out. Card lines with Instock
                ' 10 and 5 and Outstock 3 give 12, and the cost is reduced the same way.
                mCriteria = "Select Stcard.Locationcode, Stcard.Stcode, Stcodemain.Stdes, Stcodemain.Stcount, Sum(Stcard.Instock)-Sum(Stcard.Outstock) As Stquan, "
                mCriteria = mCriteria & "Sum(Stcard.Insumcost)-Sum(Stcard.Outsumcost) As Sumcost From Stcard Inner Join Stcodemain On Stcodemain.Stcode = Stcard.Stcode "
                ' "Where 1=1" lets every optional fragment begin with " And " whether or not an
                ' earlier filter was added.
                mCriteria = mCriteria & "Where 1=1 " & CodeRange("Stcard.Stcode") & CodeEqual("Stcard.Locationcode", GetLocationcode(), "@Group")
                mCriteria = mCriteria & "Group By Stcard.Locationcode, Stcard.Stcode, Stcodemain.Stdes, Stcodemain.Stcount "
                ' The positive-stock test is on an aggregate, so it must go in Having after Group
                ' By, not in Where.
                If ChkTransaction.Checked = True Then mCriteria = mCriteria & "Having Sum(Stcard.Instock)-Sum(Stcard.Outstock) > 0 "
                mCriteria = mCriteria & "Order By Stcard.Locationcode, Stcard.Stcode "
                mReportFilename = "Rep_stremainbylocation.mrt"
            End If

            If RadioButton12.Checked = True Or RadioButton16.Checked = True Then
                mTable = "View_stcode"
                mCondition = LbPrice.Text & " : " & ComboPricetype.Text
                ' The price column is chosen by text. A price type of "2" reads column Price2 and
                ' returns it under the single name Price that both reports use.
                mCriteria = "Select View_stcode.*, Price" & ComboPricetype.Text & " As Price From View_stcode Where 1=1 "
                mCriteria = mCriteria & CodeRange("Stcode") & CodeEqual("Stgroupcode", GetStgroupcode(), "@Group")
                mCriteria = mCriteria & "Order By Stcode, Stitem "
                If RadioButton12.Checked = True Then mReportFilename = "Rep_stcatalog.mrt"
                If RadioButton16.Checked = True Then mReportFilename = "Rep_stlabelQRcode.mrt"
            End If

            If RadioButton14.Checked = True Or RadioButton15.Checked = True Then
                mTable = "View_sale"
                mCondition = LbFirstday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
                ' Max(Stdes) returns a description without adding Stdes to the Group By. Profit is
                ' amount minus cost, so sales of 500 that cost 320 give 180.
                mCriteria = "Select Stcode, Max(Stdes) As Stdes, Stgroupcode, Sum(Stquan) As TotalCount, Sum(Amount) As TotalAmount, "
                mCriteria = mCriteria & "Sum(Sumcost) As TotalCost, Sum(Amount)-Sum(Sumcost) As TotalProfit From View_sale "
                ' Only rows with Salestatus 'X' for the current branch, myBranchNo, within the
                ' date range are summed.
                mCriteria = mCriteria & "Where Days Between @Beginday And @Endday And Salestatus ='X' And BranchNo=@BranchNo "
                mCriteria = mCriteria & CodeRange("Stcode") & CodeEqual("Stgroupcode", GetStgroupcode(), "@Group")
                mCriteria = mCriteria & "Group By Stcode, Stgroupcode "
                ' Top sale ranks by quantity when ChkQuan is checked and by amount otherwise. Top
                ' profit always ranks by profit, and ties fall back to Stcode order.
                If RadioButton14.Checked = True Then
                    If ChkQuan.Checked = True Then
                        mCriteria = mCriteria & "Order By Sum(Stquan) Desc, Stcode "
                    Else
                        mCriteria = mCriteria & "Order By Sum(Amount) Desc, Stcode "
                    End If
                    mReportFilename = "Rep_sttopsale.mrt"
                Else
                    mCriteria = mCriteria & "Order By Sum(Amount)-Sum(Sumcost) Desc, Stcode "
                    mReportFilename = "Rep_sttopprofit.mrt"
                End If
            End If

            If RadioButton17.Checked = True Or RadioButton18.Checked = True Then
                mTable = "Stcard"
                mCondition = ""
                mCriteria = "Select Stcard.Stcode, Stcodemain.Stdes, Stcard.Locationcode, Stcard.Inseries As Lotno, Stcard.Days, Stcard.Refdoc, "
                mCriteria = mCriteria & "Stcard.Lotremain, Stcard.Incost, Recvlotno.Expdate From Stcard Inner Join Stcodemain On Stcodemain.Stcode = Stcard.Stcode "
                ' The Left Join keeps lots with no matching Recvlotno row. Their Expdate is null,
                ' so the expiry filter below drops them, because Month and Year of null match no
                ' value.
                mCriteria = mCriteria & "Left Join Recvlotno On Recvlotno.Stcode = Stcard.Stcode And Recvlotno.Lotno = Stcard.Inseries And Recvlotno.Docno = Stcard.Refdoc "
                mCriteria = mCriteria & "Where Stcodemain.SNtype = 'L' And Stcard.Inseries <> '' " & CodeRange("Stcard.Stcode")
                If RadioButton17.Checked = True Then
                    If ChkTransaction.Checked = True Then mCriteria = mCriteria & "And Stcard.Lotremain > 0 "
                    mReportFilename = "Rep_stremainbylotno.mrt"
                Else
                    ' The expiry report replaces the empty condition with the chosen month and
                    ' year.
                    mCondition = LbMonth.Text & " : " & ComboMonth.Text & "           " & LbYears.Text & " : " & TxtYear.Text
                    mCriteria = mCriteria & "And Stcard.Lotremain > 0 And Month(Recvlotno.Expdate) = @Month And Year(Recvlotno.Expdate) = @Year "
                    mReportFilename = "Rep_stexpirebylotno.mrt"
                End If
                ' Added after both branches so that Order By follows every Where filter.
                mCriteria = mCriteria & "Order By Stcard.Stcode, Stcard.Days, Stcard.Inseries "
            End If

            ' The adapter type must match the connection chosen at the top, because the connection
            ' is cast to that provider's class.
            Select Case myDatabasetype
                Case 0 : myAdapter = New OleDbDataAdapter(mCriteria, CType(myConn, OleDbConnection))
                Case 1 : myAdapter = New SqlDataAdapter(mCriteria, CType(myConn, SqlConnection))
                Case 2 : myAdapter = New MySqlDataAdapter(mCriteria, CType(myConn, MySqlConnection))
            End Select
            ' All eight parameters are added for every report type, whether or not its query uses
            ' them.
            With myAdapter.SelectCommand.Parameters
                .AddWithValue("@Beginday", TxtBeginday.DateTime.Date)
                .AddWithValue("@Endday", TxtEndday.DateTime.Date)
                ' Trimmed here as in CodeRange, so the bound codes match the test that decided
                ' whether a range clause exists.
                .AddWithValue("@Begin", Trim(TxtMultibegin.Text))
                .AddWithValue("@End", Trim(TxtMultiend.Text))
                ' Holds the value stored by the last CodeEqual call made while the query was
                ' built, which is why binding must come after the criteria are complete.
                .AddWithValue("@Group", mGroupvalue)
                .AddWithValue("@BranchNo", myBranchNo)
                ' Val reads the leading number, so "03" gives 3. Text that doesn't start with a
                ' digit gives 0, which matches no month.
                .AddWithValue("@Month", Val(ComboMonth.Text))
                ' A year above 2500 is shifted back by 543, so 2567 becomes 2024. A year of 2024
                ' is passed unchanged.
                .AddWithValue("@Year", If(Val(TxtYear.Text) > 2500, Val(TxtYear.Text) - 543, Val(TxtYear.Text)))
            End With
            mDataSet = New DataSet
            ' The rows are stored under mTable, and the same name is used below to read the row
            ' count and add the column.
            myAdapter.Fill(mDataSet, mTable)
            ' The empty-result check applies only to printing. Design mode opens even with no
            ' rows, so the layout can still be edited.
            If mChkprintdata = "P" Then
                If mDataSet.Tables(mTable).Rows.Count = 0 Then
                    Cursor.Current = Cursors.Default
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    ' The connection is closed before the early exit. Finally still runs and
                    ' resets the cursor.
                    myConn.Close()
                    Exit Sub
                End If
            End If
            ' The remaining stock written out in the item's units (ShowStremain), for the report by units.
            If RadioButton9.Checked = True Then
                ' The column exists only in the filled DataSet. Each row's text comes from
                ' ShowStremain given that row's code and quantity.
                mDataSet.Tables(mTable).Columns.Add("Stremaintext", GetType(String))
                For Each mrow As DataRow In mDataSet.Tables(mTable).Rows
                    mrow("Stremaintext") = ShowStremain(mrow("Stcode"), mrow("Stquan"))
                Next
            End If

            mReport.ScriptLanguage = StiReportLanguageType.VB
            mReport.Load(myReportPath & "\" & mReportFilename)
            ' The report is compiled before its Showcondition, Companyname and Printname values
            ' are assigned and before the data is registered.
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
            ' Any failure from connecting, filling or loading the report ends up here. The
            ' connection is closed, and Finally restores the cursor.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ' The code range of the report: both codes give Between, one code alone an exact match, none no filter.
    Private Function CodeRange(ByVal mField As String) As String
        ' Both codes are trimmed before testing, so a code of spaces only counts as empty.
        If Trim(TxtMultibegin.Text) <> "" And Trim(TxtMultiend.Text) <> "" Then Return " And " & mField & " Between @Begin And @End "
        If Trim(TxtMultibegin.Text) <> "" Then Return " And " & mField & " = @Begin "
        If Trim(TxtMultiend.Text) <> "" Then Return " And " & mField & " = @End "
        Return ""
    End Function

    ' A group, brand, colour, class or location picked in its combo ("" = ALL adds no filter).
    Private mGroupvalue As String = ""
    Private Function CodeEqual(ByVal mField As String, ByVal mValue As String, ByVal mParam As String) As String
        mGroupvalue = mValue
        ' An empty value adds no clause. mGroupvalue is still set to "", so no earlier group value
        ' carries over.
        If mValue = "" Then Return ""
        Return " And " & mField & " = " & mParam & " "
    End Function

    ' The refresh buttons beside the brand, class, colour and location lists reload their list
    ' (as BtnRefresh reloads the group list).
    Private Sub BtnRefreshBrand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefreshBrand.Click
        Call SetBrandcode()
    End Sub
    Private Sub BtnRefreshClass_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefreshClass.Click
        Call SetClasscode()
    End Sub
    Private Sub BtnRefreshColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefreshColor.Click
        Call SetColorcode()
    End Sub
    Private Sub BtnRefreshLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefreshLocation.Click
        Call SetLocationcode()
    End Sub
End Class
