Imports MySql.Data.MySqlClient
Imports Stimulsoft.Report
Imports System.Data.SqlClient
Imports System.Data.OleDb

Partial Public Class Frm_repsale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the report of the checked choice when mChkprintdata is "P"; any other value opens it
    ''' in the designer. Each mode stops early when its permission flag (mCanprint or mCandesign)
    ''' is "N". The first tab's choices (1 to 21) summarise the sales heads and lines of the days
    ''' TxtBeginday to TxtEndday; the second tab's (22, 23) list them by customer group or by
    ''' delivery day between TxtBeginday2 and TxtEndday2.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        ' The permission check runs before any connection is opened, so a refused print or design
        ' touches nothing else.
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then Exit Sub
        Else
            If mCandesign = "N" Then Exit Sub
        End If

        ' Any other myDatabasetype value leaves myConn as whatever object it already held.
        Select Case myDatabasetype
            Case 0 : myConn = New OleDbConnection
            Case 1 : myConn = New SqlConnection
            Case 2 : myConn = New MySqlConnection
        End Select
        Dim mReport As New StiReport
        Dim mCriteria As String = ""
        ' This is the DataSet table name that Fill writes to and that the row count check reads.
        ' The View_sale choices switch it so that both places still refer to one table.
        Dim mTable As String = "Salehead"
        Dim mReportFilename As String = ""
        ' This header text reaches the report as the Showcondition variable. The second tab
        ' replaces it with its own date labels.
        Dim mCondition As String = LbBeginday.Text & " : " & TxtBeginday.DateTime.ToShortDateString & "           " & LbEndday.Text & " : " & TxtEndday.DateTime.ToShortDateString
        Dim mDataSet As DataSet
        ' The sales of the days that went out (Salestatus X) at this branch.
        Dim mHead As String = " From Salehead Where Days Between @Beginday And @Endday And Salestatus = 'X' And BranchNo = @BranchNo "
        ' The filter is the same as in mHead but runs on the line view, so sums come from sale
        ' lines rather than from heads.
        Dim mLine As String = " From View_sale Where Days Between @Beginday And @Endday And Salestatus = 'X' And BranchNo = @BranchNo "
        ' These aggregate columns are spliced right after "Select <key>, ", so each grouped report
        ' gets the same six totals per key.
        Dim mSums As String = "Count(Docno) As Billcount, Sum(Totalamount) As Totalamounts, Sum(Totalreducemoney) As Totalreducemoneys, " &
            "Sum(Totaltax) As Totaltaxs, Sum(Totalall) As Totalalls, Sum(Totalcost) As Totalcosts "
        ' Profits is worked out per group in SQL. For example, Amounts 1,000 and Sumcosts 700 give
        ' 300.
        Dim mLineSums As String = "Sum(Stquan) As Quans, Sum(Amount) As Amounts, Sum(Sumcost) As Sumcosts, Sum(Amount)-Sum(Sumcost) As Profits "
        ' This reset means @Group is bound as "" whenever no CodeEqual call runs for the chosen
        ' report.
        mGroupvalue = ""
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                ' ConnectionString is changed only on a closed connection, so an open one is
                ' closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            If TabControl.SelectedTab Is TabPage2 Then
                mCondition = LbBeginday2.Text & " : " & TxtBeginday2.DateTime.ToShortDateString & "           " & LbEndday2.Text & " : " & TxtEndday2.DateTime.ToShortDateString
                If RadioButton22.Checked = True Then
                    ' With the left join, heads whose Arcode has no Arcode row are kept with a
                    ' null Argroupcode. When a group is picked, the equality filter drops them.
                    mCriteria = "Select Salehead.*, Arcode.Argroupcode From Salehead Left Join Arcode On Arcode.Arcode = Salehead.Arcode "
                    mCriteria = mCriteria & "Where Salehead.Days Between @Beginday2 And @Endday2 And Salehead.Salestatus = 'X' And Salehead.BranchNo = @BranchNo "
                    ' Here the code range comes from TxtSrcbegin and TxtSrcend, not the multi
                    ' boxes. These calls also set mBeginvalue, mEndvalue and mGroupvalue, which
                    ' are bound only later as parameters, so they must run before the adapter is
                    ' built.
                    mCriteria = mCriteria & CodeRange("Salehead.Arcode", TxtSrcbegin.Text, TxtSrcend.Text) & CodeEqual("Arcode.Argroupcode", GetArgroupcode())
                    mCriteria = mCriteria & "Order By Arcode.Argroupcode, Salehead.Arcode, Salehead.Days, Salehead.Docno "
                    mReportFilename = "Rep_salebyargroupcode.mrt"
                Else
                    ' This branch filters on Sendday instead of Days and applies no code or group
                    ' range.
                    mCriteria = "Select *" & " From Salehead Where Sendday Between @Beginday2 And @Endday2 And Salestatus = 'X' And BranchNo = @BranchNo "
                    mCriteria = mCriteria & "Order By Sendday, Docno "
                    mReportFilename = "Rep_salebysendday.mrt"
                End If
            Else
                ' Heads summed by day, customer, salesman, user or docno.
                If RadioButton1.Checked = True Then mCriteria = "Select Days, " & mSums & mHead & "Group By Days Order By Days " : mReportFilename = "Rep_salebyday.mrt"
                ' Both choices share one query, which includes the Totalprofits column. Only the
                ' report file differs.
                If RadioButton2.Checked = True Or RadioButton13.Checked = True Then
                    mCriteria = "Select Arcode, Max(Arname) As Arname, " & mSums & ", Sum(Totalall)-Sum(Totalcost) As Totalprofits " & mHead & CodeRange("Arcode") & "Group By Arcode Order By Arcode "
                    If RadioButton2.Checked = True Then mReportFilename = "Rep_salebyarcode.mrt" Else mReportFilename = "Rep_saleprofitbyarcode.mrt"
                End If
                If RadioButton4.Checked = True Then mCriteria = "Select Personcode, " & mSums & mHead & CodeRange("Personcode") & "Group By Personcode Order By Personcode " : mReportFilename = "Rep_salebypersoncode.mrt"
                If RadioButton5.Checked = True Then mCriteria = "Select Usercode, " & mSums & mHead & CodeRange("Usercode") & "Group By Usercode Order By Usercode " : mReportFilename = "Rep_salebyusercode.mrt"
                ' The heads of one tax type or one sale type (the combo's code before " = ").
                If RadioButton6.Checked = True Then mCriteria = "Select *" & mHead & CodeEqual("Taxtype", Mid(ComboTaxtype.Text, 1, 1)) & "Order By Days, Docno " : mReportFilename = "Rep_salebytaxtype.mrt"
                ' Mid keeps the first character of the combo text, so "V = ..." filters Saletype =
                ' 'V'.
                If RadioButton7.Checked = True Then mCriteria = "Select *" & mHead & CodeEqual("Saletype", Mid(ComboSaletype.Text, 1, 1)) & "Order By Days, Docno " : mReportFilename = "Rep_salebysaletype.mrt"
                ' The sales tax: heads with a tax invoice; cancelled (Salestatus C) for 9.
                If RadioButton8.Checked = True Then mCriteria = "Select *" & mHead & "And Taxdoc <> '' Order By Taxdoc " : mReportFilename = "Rep_saletax.mrt"
                ' Cancelled heads have Salestatus C, so mHead, which fixes X, cannot be reused
                ' here. Only heads with a tax document are listed.
                If RadioButton9.Checked = True Then mCriteria = "Select * From Salehead Where Days Between @Beginday And @Endday And Salestatus = 'C' And BranchNo = @BranchNo And Taxdoc <> '' Order By Taxdoc " : mReportFilename = "Rep_saletaxcancel.mrt"
                ' Unlike choice 9, this lists every cancelled head, with or without a tax
                ' document.
                If RadioButton19.Checked = True Then mCriteria = "Select * From Salehead Where Days Between @Beginday And @Endday And Salestatus = 'C' And BranchNo = @BranchNo Order By Days, Docno " : mReportFilename = "Rep_salecancel.mrt"
                ' Money received and change given, by day, by document or by user.
                If RadioButton14.Checked = True Then mCriteria = "Select Days, Count(Docno) As Billcount, Sum(Totalall) As Totalalls, Sum(Recvmoney) As Recvmoneys, Sum(Changemoney) As Changemoneys " & mHead & "Group By Days Order By Days " : mReportFilename = "Rep_salerecvmoneybyday.mrt"
                ' Each head is listed individually, with no grouping, ordered by document number.
                If RadioButton15.Checked = True Then mCriteria = "Select Docno, Days, Times, Arcode, Arname, Usercode, Totalall, Recvmoney, Changemoney " & mHead & "Order By Docno " : mReportFilename = "Rep_salerecvmoneybydocno.mrt"
                If RadioButton16.Checked = True Then mCriteria = "Select Usercode, Count(Docno) As Billcount, Sum(Totalall) As Totalalls, Sum(Recvmoney) As Recvmoneys, Sum(Changemoney) As Changemoneys " & mHead & CodeRange("Usercode") & "Group By Usercode Order By Usercode " : mReportFilename = "Rep_salerecvmoneybyusercode.mrt"
                ' Lines summed by item, group, day and customer.
                If RadioButton3.Checked = True Or RadioButton17.Checked = True Then
                    ' The choices from here on read View_sale, so mTable follows them. The choices
                    ' are separate Ifs, and a later match overwrites mCriteria and
                    ' mReportFilename. With nothing checked, both stay "".
                    mTable = "View_sale"
                    mCriteria = "Select Stcode, Max(Stdes) As Stdes, " & mLineSums & mLine & CodeRange("Stcode") & "Group By Stcode "
                    If RadioButton3.Checked = True Then mCriteria = mCriteria & "Order By Stcode " : mReportFilename = "Rep_salebystcode.mrt"
                    ' Choice 17 ranks items by sales amount, highest first. Ties are ordered by
                    ' Stcode.
                    If RadioButton17.Checked = True Then mCriteria = mCriteria & "Order By Sum(Amount) Desc, Stcode " : mReportFilename = "Rep_saletotalbystcode.mrt"
                End If
                If RadioButton18.Checked = True Then
                    mTable = "View_sale"
                    ' GetStgroupcode returning "" gives no group filter, so every group is summed.
                    mCriteria = "Select Stgroupcode, " & mLineSums & mLine & CodeEqual("Stgroupcode", GetStgroupcode()) & "Group By Stgroupcode Order By Sum(Amount) Desc, Stgroupcode "
                    mReportFilename = "Rep_saletotalbystgroupcode.mrt"
                End If
                If RadioButton12.Checked = True Then mTable = "View_sale" : mCriteria = "Select Days, " & mLineSums & mLine & "Group By Days Order By Days " : mReportFilename = "Rep_saleprofitbyday.mrt"
                ' Grouping by day and item gives one row per item sold on each day.
                If RadioButton21.Checked = True Then mTable = "View_sale" : mCriteria = "Select Days, Stcode, Max(Stdes) As Stdes, " & mLineSums & mLine & "Group By Days, Stcode Order By Days, Stcode " : mReportFilename = "Rep_salestcodebyday.mrt"
                If RadioButton20.Checked = True Then
                    mTable = "View_sale"
                    ' The code range here applies to the customer code, not the item code.
                    mCriteria = "Select Days, Arcode, Max(Arname) As Arname, Stcode, Max(Stdes) As Stdes, " & mLineSums & mLine & CodeRange("Arcode") & "Group By Days, Arcode, Stcode Order By Days, Arcode, Stcode "
                    mReportFilename = "Rep_salestcodebydayarcode.mrt"
                End If
                ' Sales against receipts of goods, by day or by item.
                If RadioButton10.Checked = True Then
                    ' Union All stacks sale rows, with 0 as receipts, and receipt rows, with 0 as
                    ' sales. The outer sum then puts both totals on one row per day. For example,
                    ' a day with sales 500 and receipts 300 gives 500 and 300, and a day with only
                    ' receipts still appears with 0 sales. The derived table needs its alias T.
                    mCriteria = "Select Days, Sum(Saleall) As Totalsales, Sum(Recvall) As Totalrecvs From (" &
                        "Select Days, Totalall As Saleall, 0 As Recvall" & mHead & "Union All " &
                        "Select Days, 0, Totalall From Recvhead Where Days Between @Beginday And @Endday And Buystatus = 'X' And BranchNo = @BranchNo) T Group By Days Order By Days "
                    mReportFilename = "Rep_salerecvbyday.mrt"
                End If
                If RadioButton11.Checked = True Then
                    ' Both halves call CodeRange with the same multi boxes, so they share one
                    ' @Begin and @End and filter items alike.
                    mCriteria = "Select Stcode, Max(Stdes) As Stdes, Sum(Salequan) As Salequans, Sum(Saleamount) As Saleamounts, Sum(Recvquan) As Recvquans, Sum(Recvamount) As Recvamounts From (" &
                        "Select Stcode, Stdes, Stquan As Salequan, Amount As Saleamount, 0 As Recvquan, 0 As Recvamount" & mLine & CodeRange("Stcode") & "Union All " &
                        "Select Stcode, Stdes, 0, 0, Stquan, Amount From View_recv Where Days Between @Beginday And @Endday And Buystatus = 'X' And BranchNo = @BranchNo " & CodeRange("Stcode") & ") T Group By Stcode Order By Stcode "
                    mReportFilename = "Rep_salerecvbystcode.mrt"
                End If
            End If

            ' The adapter is created for the same provider as myConn; the cast must match the
            ' connection type chosen earlier.
            Select Case myDatabasetype
                Case 0 : myAdapter = New OleDbDataAdapter(mCriteria, CType(myConn, OleDbConnection))
                Case 1 : myAdapter = New SqlDataAdapter(mCriteria, CType(myConn, SqlConnection))
                Case 2 : myAdapter = New MySqlDataAdapter(mCriteria, CType(myConn, MySqlConnection))
            End Select
            ' All eight parameters are added whatever the query text uses, so any branch can refer
            ' to any of them.
            With myAdapter.SelectCommand.Parameters
                ' .Date drops the time of day from the picker values.
                .AddWithValue("@Beginday", TxtBeginday.DateTime.Date)
                .AddWithValue("@Endday", TxtEndday.DateTime.Date)
                .AddWithValue("@Beginday2", TxtBeginday2.DateTime.Date)
                .AddWithValue("@Endday2", TxtEndday2.DateTime.Date)
                ' These hold the values left by the last CodeRange or CodeEqual call made while
                ' building mCriteria.
                .AddWithValue("@Begin", mBeginvalue)
                .AddWithValue("@End", mEndvalue)
                .AddWithValue("@Group", mGroupvalue)
                .AddWithValue("@BranchNo", myBranchNo)
            End With
            mDataSet = New DataSet
            myAdapter.Fill(mDataSet, mTable)
            ' Only printing stops on an empty result. Design mode opens the report even with no
            ' rows, so the layout can still be edited.
            If mChkprintdata = "P" Then
                If mDataSet.Tables(mTable).Rows.Count = 0 Then
                    Cursor.Current = Cursors.Default
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    myConn.Close()
                    Exit Sub
                End If
            End If

            mReport.ScriptLanguage = StiReportLanguageType.VB
            ' The template file is looked up in the myReportPath folder.
            mReport.Load(myReportPath & "\" & mReportFilename)
            ' The variable assignments below are made after Compile, on the compiled report.
            mReport.Compile()
            mReport("Showcondition") = mCondition
            mReport("Companyname") = myCompanyName
            mReport("Printname") = myUserName
            ' This registers the filled DataSet, whose single table is named mTable, as the
            ' report's data.
            mReport.RegData(mDataSet)
            If mChkprintdata = "P" Then
                mReport.Show()
            Else
                mReport.Design()
            End If
            ' The connection is closed only after Show or Design returns.
            myConn.Close()
        Catch ex As Exception
            ' Errors from the query, the template load or compilation end up here, with the
            ' exception text appended to mErrorMsg.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        Finally
            ' The wait cursor is reset on every path, including the early exit for no rows.
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ' The code range of the report (TxtMultibegin/TxtMultiend unless given): both codes give
    ' Between, one code alone an exact match, none no filter.
    Private mBeginvalue As String = ""
    ''' <summary>
    ''' These fields are shared with the parameter binding in PrintData, which reads whatever the
    ''' last CodeRange call stored.
    ''' </summary>
    Private mEndvalue As String = ""
    Private Function CodeRange(ByVal mField As String, Optional ByVal mBegin As String = Nothing, Optional ByVal mEnd As String = Nothing) As String
        mBeginvalue = Trim(If(mBegin, TxtMultibegin.Text))
        mEndvalue = Trim(If(mEnd, TxtMultiend.Text))
        If mBeginvalue <> "" And mEndvalue <> "" Then Return " And " & mField & " Between @Begin And @End "
        If mBeginvalue <> "" Then Return " And " & mField & " = @Begin "
        If mEndvalue <> "" Then Return " And " & mField & " = @End "
        Return ""
    End Function

    ' A group or type picked in its combo ("" = ALL adds no filter).
    Private mGroupvalue As String = ""
    Private Function CodeEqual(ByVal mField As String, ByVal mValue As String) As String
        mGroupvalue = mValue
        If mValue = "" Then Return ""
        Return " And " & mField & " = @Group "
    End Function
End Class
