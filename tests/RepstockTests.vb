Imports M = SolveBex.myModule
Imports Stimulsoft.Report

' The stock, purchasing and payables reports of SolveBex, driven through the forms' own code
' against the database named by BEX_DB: each report form opens from its menu entry, prints the
' rows and totals it computes from data the test writes (checked on the data and variables the
' report stand-in was given), and shows the program's not-found message for a range with no data.
Partial Public Class RepstockTests
    Implements IDisposable

    ''' <summary>
    ''' Forms opened by this test through Open; Dispose closes each one that has not already been
    ''' disposed.
    ''' </summary>
    Private ReadOnly mOpened As New List(Of Form)
    ''' <summary>
    ''' Report windows caught by the handler that AnswerReports installs. The list is Shared because
    ''' that handler is a Shared lambda, and Dispose empties it after each test.
    ''' </summary>
    Private Shared ReadOnly mViewers As New List(Of Form)

    Public Sub New()
        ' Db.Name, used in the connection string below, is read only after this call.
        Db.UseTestDatabase()
        ' The state a login leaves (Frm_main's start and Frm_login's SetCompany).
        M.myDatabasetype = 2
        ' The connection string points at the test database, so every form that connects through
        ' myModule reads the rows the tests write.
        M.myStrConn = "Server=127.0.0.1;Port=3306;Database=" & Db.Name & ";Uid=bex;Pwd=bexpass;"
        M.myUserCode = "001"
        M.myUserName = "Admin"
        ' myWorkBranch starts as "N"; the branch test sets "Y" and restores "N" in its Finally.
        M.myActivate = "N"
        M.myFormSize = "ORG"
        M.myLanguage = "TH"
        ' "N" makes the menu open the plain stock report forms; the menu test sets another value
        ' to reach the stock total variants.
        M.myCalcStockTotal = "N"
        M.myBranchNo = "00"
        M.myWorkBranch = "N"
        M.myCompanyName = "Test company"
        M.myFormParameterStrA = ""
        M.myFormParameterStrB = ""
        ' Cleared so that a report left by another test is never taken for one this test printed.
        StiReport.LastReport = Nothing
    End Sub

    ''' <summary>
    ''' xUnit builds a new instance for each test and calls Dispose after it, so the windows and
    ''' forms below belong to one test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' The report windows were closed, not disposed (ShowDialog): disposed here before the
        ' forms that own them, so that no finalizer is left to reach a closed owner.
        For Each w In mViewers
            w.Dispose()
        Next
        mViewers.Clear()
        ' A form that closed itself, as the permission test expects, is already disposed and is
        ' skipped.
        For Each f In mOpened
            If Not f.IsDisposed Then f.Close()
        Next
    End Sub

    ''' <summary>
    ''' Adds the form to mOpened before showing it, so Dispose still closes it if Show or a later
    ''' assertion fails.
    ''' </summary>
    Private Function Open(Of T As {Form, New})() As T
        Dim f As New T
        mOpened.Add(f)
        f.Show()
        ' Lets the messages queued by Show run, such as the form's load, before the test sets its
        ' controls.
        Application.DoEvents()
        Return f
    End Function

    ' Answers the report stand-in's window (closes it) and the program's message boxes.
    Private Shared Sub AnswerReports()
        ' The predicate returns True for a window it has handled. Any other window falls through
        ' to Ui.Answer's own answering of message boxes.
        Ui.Answer(Function(w)
                      If w.GetType() Is GetType(Form) AndAlso (w.Text.StartsWith("Show : ") OrElse w.Text.StartsWith("Design : ")) Then
                          ' Kept for Dispose, because closing a window shown with ShowDialog does
                          ' not dispose it.
                          mViewers.Add(w)
                          w.Close()
                          Return True
                      End If
                      Return False
                  End Function)
    End Sub

    ' Runs the form's PrintData("P") with the given report choice and returns the report that went out.
    Private Shared Function Print(f As Form, choice As String) As StiReport
        ' Cleared first so that a choice that prints nothing returns Nothing, not the report of
        ' the previous call.
        StiReport.LastReport = Nothing
        ' The checked radio button chooses which report PrintData builds.
        CType(Ctl(f, choice), RadioButton).Checked = True
        ' PrintData is called by name with "P", the same argument every report test in this file
        ' uses.
        Ui.Invoke(f, "PrintData", "P")
        Application.DoEvents()
        Return StiReport.LastReport
    End Function

    ' Keys of the rows of a registered table that the test wrote (prefix RS-), in their order.
    Private Shared Function Keys(r As StiReport, table As String, column As String) As String()
        ' Only keys starting with "RS-" are kept, so other rows in the shared database never enter
        ' a comparison. A DBNull key becomes "" and is dropped. The order is the report's own, so
        ' callers that don't sort also check that order.
        Return r.DataSources.Tables(table).Rows.Cast(Of DataRow)().Select(Function(x) Convert.ToString(x(column))).Where(Function(k) k.StartsWith("RS-")).ToArray()
    End Function

    ' Sets the days and the code range of a report form.
    Private Shared Sub SetRange(f As Form, begin As Date, [end] As Date, codeBegin As String, codeEnd As String, Optional beginBox As String = "TxtMultibegin", Optional endBox As String = "TxtMultiend")
        ' The day boxes take a DateTime; the code boxes take text.
        Ctl(f, "TxtBeginday").DateTime = begin
        Ctl(f, "TxtEndday").DateTime = [end]
        ' The box names are optional because the analysis forms name their code range
        ' TxtStcodebegin/TxtStcodeend, not TxtMultibegin/TxtMultiend.
        Ctl(f, beginBox).Text = codeBegin
        Ctl(f, endBox).Text = codeEnd
    End Sub

    ' A range with no data: no report goes out and the form's not-found message shows.
    Private Shared Sub NothingFound(f As Form, Optional beginBox As String = "TxtMultibegin", Optional endBox As String = "TxtMultiend")
        StiReport.LastReport = Nothing
        Ui.Messages.Clear()
        ' RS-Z1..RS-Z2 matches none of the keys the tests write (RS-A, RS-D, RS-I, RS-K and so
        ' on). The days already set on the form are kept.
        Ctl(f, beginBox).Text = "RS-Z1"
        Ctl(f, endBox).Text = "RS-Z2"
        Ui.Invoke(f, "PrintData", "P")
        Application.DoEvents()
        Assert.Null(StiReport.LastReport)
        ' The expected text is read from the form's own mNotFoundMsg field, so no message wording
        ' is written into the test.
        Assert.Equal(CStr(Ctl(f, "mNotFoundMsg")), Ui.LastMessage)
    End Sub

    ' The documents of a head table by supplier code: two suppliers in the range within the days,
    ' one supplier outside the range and one document outside the days; then a range with none.
    Private Sub HeadsBySupplier(Of T As {Form, New})(table As String, Optional after As String = "")
        ' Removing the RS- rows first lets a test run again on the same database without duplicate
        ' keys.
        Db.Exec("Delete From " & table & " Where Docno Like 'RS-%'")
        ' RS-D1 (RS-A1, Jan 10) and RS-D2 (RS-A2, Jan 20) fall in the range. RS-D3 (RS-A9) is
        ' outside the supplier range, and RS-D4 (RS-A1, Feb 15) is outside the days. Only D1 and
        ' D2 may come out.
        Db.Exec("Insert Into " & table & " (Docno, Apcode, Days, BranchNo) Values ('RS-D2', 'RS-A2', '2001-01-20', '00'), ('RS-D1', 'RS-A1', '2001-01-10', '00'), " &
                "('RS-D3', 'RS-A9', '2001-01-15', '00'), ('RS-D4', 'RS-A1', '2001-02-15', '00')")
        ' A statement some head tables need after the insert, such as the Buystatus the receipts
        ' test writes.
        If after <> "" Then Db.Exec(after)
        AnswerReports()
        Dim f = Open(Of T)()
        ' RadioButton2 is the by-supplier choice on every form passed to this helper.
        CType(Ctl(f, "RadioButton2"), RadioButton).Checked = True
        SetRange(f, #1/1/2001#, #1/31/2001#, "RS-A1", "RS-A2")
        Ui.Invoke(f, "PrintData", "P")
        Application.DoEvents()
        Dim r = StiReport.LastReport
        Assert.NotNull(r)
        Assert.Equal("Show", r.Output)
        Assert.Empty(Ui.Messages)
        ' Sorted because the rows were inserted out of order and only which documents appear is
        ' checked here, not their order.
        Assert.Equal({"RS-D1", "RS-D2"}, Keys(r, table, "Docno").OrderBy(Function(k) k).ToArray())
        ' The report variable carries M.myCompanyName as set in the constructor.
        Assert.Equal("Test company", r("Companyname"))
        NothingFound(f)
    End Sub

    <Fact>
    Public Sub Debit_notes_by_supplier_are_reported()
        HeadsBySupplier(Of SolveBex.Frm_repapadd)("Apaddhead")
    End Sub

    <Fact>
    Public Sub Credit_notes_by_supplier_are_reported()
        HeadsBySupplier(Of SolveBex.Frm_repapreduce)("Apreducehead")
    End Sub

    <Fact>
    Public Sub Deposits_by_supplier_are_reported()
        HeadsBySupplier(Of SolveBex.Frm_repapdeposit)("Apdeposithead")
    End Sub

    <Fact>
    Public Sub Purchase_orders_by_supplier_are_reported()
        HeadsBySupplier(Of SolveBex.Frm_reppo)("Pohead")
    End Sub

    <Fact>
    Public Sub Receipts_by_supplier_are_reported()
        ' Receipt heads are marked with Buystatus 'X', as every receipt test in this file does,
        ' before the form reads them.
        HeadsBySupplier(Of SolveBex.Frm_reprecv)("Recvhead", "Update Recvhead Set Buystatus = 'X' Where Docno Like 'RS-%'")
    End Sub

    ' Lines by item code: a document within the days with items in and outside the range,
    ' and one outside the days; then a range with none.
    Private Sub DetailsByItem(Of T As {Form, New})(head As String, detail As String, view As String, choice As String, Optional after As String = "")
        ' Heads and details are both cleared, so no stale detail line can join a new head.
        Db.Exec("Delete From " & head & " Where Docno Like 'RS-%'")
        Db.Exec("Delete From " & detail & " Where Docno Like 'RS-%'")
        ' RS-R1 (Jan 10) is inside the days and RS-R2 (Mar 10) is outside.
        Db.Exec("Insert Into " & head & " (Docno, Days, BranchNo) Values ('RS-R1', '2001-01-10', '00'), ('RS-R2', '2001-03-10', '00')")
        ' RS-R1 has lines for RS-I2, RS-I1 and RS-I9, and RS-R2 has one for RS-I1. With items
        ' RS-I1..RS-I2 in January, only RS-R1's RS-I1 and RS-I2 lines qualify.
        Db.Exec("Insert Into " & detail & " (Docno, Item, Stcode, Stdes, Quan, Stquan) Values ('RS-R1', 1, 'RS-I2', 'Item two', 2, 2), " &
                "('RS-R1', 2, 'RS-I1', 'Item one', 1, 1), ('RS-R1', 3, 'RS-I9', 'Item nine', 9, 9), ('RS-R2', 1, 'RS-I1', 'Item one', 5, 5)")
        If after <> "" Then Db.Exec(after)
        AnswerReports()
        Dim f = Open(Of T)()
        CType(Ctl(f, choice), RadioButton).Checked = True
        SetRange(f, #1/1/2001#, #1/31/2001#, "RS-I1", "RS-I2")
        Ui.Invoke(f, "PrintData", "P")
        Application.DoEvents()
        Dim r = StiReport.LastReport
        Assert.NotNull(r)
        Assert.Empty(Ui.Messages)
        ' The view argument is the name under which the form registers its detail data with the
        ' report.
        Assert.Equal({"RS-I1", "RS-I2"}, Keys(r, view, "Stcode").OrderBy(Function(k) k).ToArray())
        ' Two RS-R1 entries show that RS-I9 was left out by the code range and RS-R2's RS-I1 line
        ' by the days.
        Assert.Equal({"RS-R1", "RS-R1"}, Keys(r, view, "Docno"))
        NothingFound(f)
    End Sub

    <Fact>
    Public Sub Received_lines_by_item_are_reported()
        ' The receipt detail form reads heads marked with Buystatus 'X', which the after statement
        ' writes.
        DetailsByItem(Of SolveBex.Frm_reprecvdetail)("Recvhead", "Recvdetail", "View_recv", "RadioButton4", "Update Recvhead Set Buystatus = 'X' Where Docno Like 'RS-%'")
    End Sub

    <Fact>
    Public Sub Other_received_lines_by_item_are_reported()
        DetailsByItem(Of SolveBex.Frm_reprecvother)("Recvotherhead", "Recvotherdetail", "View_recvother", "RadioButton11")
    End Sub

    <Fact>
    Public Sub Other_receipts_of_a_year_are_charted_by_type()
        Db.Exec("Delete From Recvotherhead Where Docno Like 'RS-%'")
        ' Two RS-C1 documents (100 and 50) and one RS-C2 (30) in 1998, so RS-C1's point must sum
        ' to 150.
        Db.Exec("Insert Into Recvotherhead (Docno, Days, Opencode, Totalall, BranchNo) Values ('RS-O1', '1998-02-01', 'RS-C1', 100, '00'), ('RS-O2', '1998-03-01', 'RS-C1', 50, '00'), ('RS-O3', '1998-04-01', 'RS-C2', 30, '00')")
        AnswerReports()
        Dim f = Open(Of SolveBex.Frm_reprecvother)()
        ' 2541 is 1998 in the Thai year count that myLanguage "TH" uses, matching the documents'
        ' days.
        Ctl(f, "TxtSaleyear").Text = "2541"
        ' The button's handler is called directly, with no sender, instead of through a click.
        Ui.Invoke(f, "BtnGenSaleyear_Click", Nothing, EventArgs.Empty)
        Assert.Empty(Ui.Messages)
        Dim chart = CType(Ctl(f, "ChartYearSummarybytype"), DevExpress.XtraCharts.ChartControl)
        Assert.Equal("RS-C1", chart.Series(0).Points(0).Argument)
        Assert.Equal(150.0, chart.Series(0).Points(0).Values(0))
    End Sub

    <Fact>
    Public Sub Set_documents_by_set_code_are_reported()
        Db.Exec("Delete From Sethead Where Docno Like 'RS-%'")
        ' RS-S1 (RS-K1, Jan 10) is in range. RS-S2 has set code RS-K9, outside RS-K1..RS-K2, and
        ' RS-S3 falls in February, so only RS-S1 comes out.
        Db.Exec("Insert Into Sethead (Docno, Days, Setcode, Setquan, BranchNo) Values ('RS-S1', '2001-01-10', 'RS-K1', 2, '00'), ('RS-S2', '2001-01-12', 'RS-K9', 1, '00'), ('RS-S3', '2001-02-10', 'RS-K1', 1, '00')")
        AnswerReports()
        Dim f = Open(Of SolveBex.Frm_repset)()
        CType(Ctl(f, "RadioButton3"), RadioButton).Checked = True
        SetRange(f, #1/1/2001#, #1/31/2001#, "RS-K1", "RS-K2")
        Ui.Invoke(f, "PrintData", "P")
        Dim r = StiReport.LastReport
        Assert.NotNull(r)
        Assert.Equal({"RS-S1"}, Keys(r, "Sethead", "Docno"))
        NothingFound(f)
    End Sub

    <Fact>
    Public Sub Receipts_of_an_item_are_summed_by_month()
        Db.Exec("Delete From Stcodemain Where Stcode Like 'RS-%'")
        ' The item's description goes into the report's Showcondition, checked below.
        Db.Exec("Insert Into Stcodemain (Stcode, Stdes) Values ('RS-I1', 'Item one')")
        Db.Exec("Delete From Recvhead Where Docno Like 'RS-%'")
        Db.Exec("Delete From Recvdetail Where Docno Like 'RS-%'")
        ' Three receipts fall in 2001 (Jan 10, Jan 20, Mar 5) and one in 2002, all with Buystatus
        ' 'X'.
        Db.Exec("Insert Into Recvhead (Docno, Days, BranchNo, Buystatus) Values ('RS-R1', '2001-01-10', '00', 'X'), ('RS-R2', '2001-01-20', '00', 'X'), ('RS-R3', '2001-03-05', '00', 'X'), ('RS-R4', '2002-03-05', '00', 'X')")
        Db.Exec("Insert Into Recvdetail (Docno, Item, Stcode, Stquan, Amount) Values ('RS-R1', 1, 'RS-I1', 2, 100), ('RS-R2', 1, 'RS-I1', 3, 150), ('RS-R3', 1, 'RS-I1', 5, 250), ('RS-R4', 1, 'RS-I1', 7, 700)")
        AnswerReports()
        Dim f = Open(Of SolveBex.Frm_reprecvanalysis)()
        CType(Ctl(f, "RadioButton2"), RadioButton).Checked = True
        Ctl(f, "TxtStcode").Text = "RS-I1"
        ' 2544 in the Thai year count is 2001.
        Ctl(f, "TxtYear").Text = "2544"
        Ui.Invoke(f, "PrintData", "P")
        Dim r = StiReport.LastReport
        Assert.NotNull(r)
        Assert.Empty(Ui.Messages)
        Dim months = r.DataSources.Tables("Recvhead").Rows.Cast(Of DataRow)().ToArray()
        ' One row for each month of the year, months without receipts included.
        Assert.Equal(12, months.Length)
        ' January sums RS-R1 and RS-R2: 2 + 3 = 5 units for 100 + 150 = 250.
        Assert.Equal(5D, CDec(months(0)("Quans")))
        Assert.Equal(250D, CDec(months(0)("Totalalls")))
        Assert.Equal(0D, CDec(months(1)("Totalalls")))
        ' March holds only RS-R3's 250. RS-R4, in March 2002, is left out by the year.
        Assert.Equal(250D, CDec(months(2)("Totalalls")))
        Assert.Contains("Item one", CStr(r("Showcondition")))
        ' The same year typed in the Gregorian calendar.
        Ctl(f, "TxtYear").Text = "2001"
        Ui.Invoke(f, "PrintData", "P")
        ' The Gregorian 2001 selects the same year, so January is again 250.
        Assert.Equal(250D, CDec(StiReport.LastReport.DataSources.Tables("Recvhead").Rows(0)("Totalalls")))
        ' An item that doesn't exist.
        StiReport.LastReport = Nothing
        Ctl(f, "TxtStcode").Text = "RS-Z1"
        Ui.Invoke(f, "PrintData", "P")
        Assert.Null(StiReport.LastReport)
        ' An item with no receipts gives no report and the form's not-found message.
        Assert.Equal(CStr(Ctl(f, "mNotFoundMsg")), Ui.LastMessage)
    End Sub

    <Fact>
    Public Sub Payables_are_summed_by_supplier_and_listed_for_a_range()
        Db.Exec("Delete From Apcard Where Apcode Like 'RS-%'")
        Db.Exec("Delete From Apcode Where Apcode Like 'RS-%'")
        Db.Exec("Insert Into Apcode (Apcode, Aptitle, Apname) Values ('RS-A1', 'Co.', 'First supplier')")
        ' RS-A1 has R1–R3 with status 'X' and R4 with status 'C'. RS-R5 belongs to RS-A9.
        Db.Exec("Insert Into Apcard (Apcode, Refdoc, Days, Totalmoney, Totalpayment, Totalcredit, Status) Values " &
                "('RS-A1', 'RS-R1', '2001-01-10', 100, 40, 60, 'X'), ('RS-A1', 'RS-R2', '2001-01-20', 50, 0, 50, 'X'), ('RS-A1', 'RS-R3', '2001-01-25', 70, 70, 0, 'X'), " &
                "('RS-A1', 'RS-R4', '2001-01-26', 80, 0, 80, 'C'), ('RS-A9', 'RS-R5', '2001-01-26', 30, 0, 30, 'X')")
        AnswerReports()
        Dim f = Open(Of SolveBex.Frm_repapcard)()
        ' The outstanding payables of every supplier, summed.
        Dim r = Print(f, "RadioButton2")
        Assert.NotNull(r)
        Dim a1 = r.DataSources.Tables("Apcard").Select("Apcode = 'RS-A1'").Single()
        Assert.Equal(220D, CDec(a1("Totalmoneys")))
        Assert.Equal(110D, CDec(a1("Totalpayments")))
        Assert.Equal(110D, CDec(a1("Totalcredits")))
        ' The name is Aptitle and Apname joined by two spaces.
        Assert.Equal("Co.  First supplier", CStr(a1("Apname")))
        ' The outstanding documents of a range of suppliers.
        CType(Ctl(f, "RadioButton15"), RadioButton).Checked = True
        Ctl(f, "TxtMultibegin").Text = "RS-A1"
        Ctl(f, "TxtMultiend").Text = "RS-A2"
        r = Print(f, "RadioButton15")
        Assert.NotNull(r)
        ' The supplier-range list keeps only documents still owing: RS-R3 has credit 0, RS-R4 has
        ' status 'C' and RS-R5 is outside the range. The summary above still counted RS-R3.
        Assert.Equal({"RS-R1", "RS-R2"}, Keys(r, "View_apcard", "Refdoc"))
        Assert.Empty(Ui.Messages)
        NothingFound(f)
    End Sub

    ' Items RS-I1, RS-I2 (in the range RS-I1..RS-I2) and RS-I9 (outside it), with their units.
    Private Shared Sub AddItems()
        ' Each of the five item tables is cleared of RS- rows, so every test that calls AddItems
        ' starts from these items alone.
        For Each t In {"Stcodemain", "Stcodecount", "Stcard", "Stcoderemain", "Stocktotal"}
            Db.Exec("Delete From " & t & " Where Stcode Like 'RS-%'")
        Next
        ' RS-I1 has Costtype '2' and RS-I2 has Costtype '1' with Stdcost 3; the tests below treat
        ' these as average and standard cost. RS-I9 lies outside the range RS-I1..RS-I2.
        Db.Exec("Insert Into Stcodemain (Stcode, Stdes, Stcount, Costtype, Stdcost, Minquan, Maxquan) Values ('RS-I1', 'Item one', 'pc', '2', 0, 0, 10), " &
                "('RS-I2', 'Item two', 'pc', '1', 3, 1, 10), ('RS-I9', 'Item nine', 'pc', '1', 1, 0, 10)")
        ' RS-I1 counts in pc (factor 1, PriceA 7) and box (factor 4, PriceA 25). RS-I2 and RS-I9
        ' count only in pc.
        Db.Exec("Insert Into Stcodecount (Stcode, Stitem, Usecount, Stcut, PriceA) Values ('RS-I1', 1, 'pc', 1, 7), ('RS-I1', 2, 'box', 4, 25), ('RS-I2', 1, 'pc', 1, 5), ('RS-I9', 1, 'pc', 1, 1)")
    End Sub

    <Fact>
    Public Sub Stock_on_hand_is_reported_as_at_a_day_and_in_units()
        AddItems()
        ' RS-I1: 10 in and 3 out by the day, 50 in after it, 2 opening: 9 on hand worth 90.
        Db.Exec("Insert Into Stcard (Days, Stcode, Refdoc, Instock, Outstock, Insumcost, Outsumcost) Values ('2001-01-05', 'RS-I1', 'RS-D1', 10, 0, 100, 0), " &
                "('2001-01-20', 'RS-I1', 'RS-D2', 0, 3, 0, 30), ('2001-02-10', 'RS-I1', 'RS-D3', 50, 0, 500, 0), ('2001-01-05', 'RS-I9', 'RS-D1', 4, 0, 4, 0)")
        Db.Exec("Insert Into Stcoderemain (Stcode, Locationcode, Stremain, Stremaincost, Stremainsumcost) Values ('RS-I1', '', 2, 10, 20)")
        AnswerReports()
        Dim f = Open(Of SolveBex.Frm_repstcode)()
        CType(Ctl(f, "RadioButton1"), RadioButton).Checked = True
        ' Both days are Jan 31, so the stock is as at that day and RS-D3's 50 received in February
        ' is left out.
        SetRange(f, #1/31/2001#, #1/31/2001#, "RS-I1", "RS-I2")
        Dim r = Print(f, "RadioButton1")
        Assert.NotNull(r)
        Assert.Empty(Ui.Messages)
        ' Only the items with stock (as the form starts), then every item of the range.
        Assert.Equal({"RS-I1"}, Keys(r, "Stcodemain", "Stcode"))
        Ctl(f, "ChkTransaction").Checked = False
        r = Print(f, "RadioButton1")
        Dim rows = r.DataSources.Tables("Stcodemain").Rows.Cast(Of DataRow)().ToArray()
        Assert.Equal({"RS-I1", "RS-I2"}, Keys(r, "Stcodemain", "Stcode"))
        ' 2 opening + 10 in − 3 out = 9 units. The value is 20 + 100 − 30 = 90, giving a cost of
        ' 90 / 9 = 10.
        Assert.Equal(9D, CDec(rows(0)("Stquan")))
        Assert.Equal(90D, CDec(rows(0)("Sumcost")))
        Assert.Equal(10D, CDec(rows(0)("Cost")))
        ' RS-I2 is listed once ChkTransaction is off, with 0 on hand. RS-I9 still lies outside the
        ' range.
        Assert.Equal(0D, CDec(rows(1)("Stquan")))
        ' The stock written out in the item's units.
        CType(Ctl(f, "RadioButton9"), RadioButton).Checked = True
        SetRange(f, #1/31/2001#, #1/31/2001#, "RS-I1", "RS-I2")
        r = Print(f, "RadioButton9")
        ' The 9 units of RS-I1 at 4 a box are 2 boxes (8) and 1 piece.
        Assert.Equal("2 box 1 pc", CStr(r.DataSources.Tables("Stcodemain").Rows(0)("Stremaintext")))
        ' The stock of one location, picked from the list its refresh button reloads.
        Db.Exec("Delete From Locationcode Where Locationcode Like 'RS-%'")
        Db.Exec("Insert Into Locationcode (Locationcode, Locationdes) Values ('RS-L1', 'Store one')")
        ' Only the 10 received by RS-D1 moves to RS-L1. The 3 issued by RS-D2 keep no location.
        Db.Exec("Update Stcard Set Locationcode = 'RS-L1' Where Stcode = 'RS-I1' And Refdoc = 'RS-D1'")
        CType(Ctl(f, "RadioButton11"), RadioButton).Checked = True
        SetRange(f, #1/31/2001#, #1/31/2001#, "RS-I1", "RS-I2")
        ' The list is reloaded so that the location just inserted appears among its items.
        Ctl(f, "BtnRefreshLocation").PerformClick()
        ' Items of the list read "code = description".
        Ctl(f, "ComboLocationmain").SelectedItem = "RS-L1 = Store one"
        r = Print(f, "RadioButton11")
        Dim located = r.DataSources.Tables("Stcard").Rows(0)
        Assert.Equal({"RS-I1"}, Keys(r, "Stcard", "Stcode"))
        Assert.Equal("RS-L1", CStr(located("Locationcode")))
        ' RS-L1 holds only RS-D1's 10; the opening 2 and the 3 issued are not at this location.
        Assert.Equal(10D, CDec(located("Stquan")))
        Assert.Empty(Ui.Messages)
        NothingFound(f)
    End Sub

    <Fact>
    Public Sub Negative_stock_is_written_out_in_units_under_one_minus_sign()
        AddItems()
        ' Ui.Answer is called without a predicate, since no report window opens here; only
        ' ShowStremain is called.
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_repstcode)()
        Dim g = Open(Of SolveBex.Frm_repstcode_stocktotal)()
        ' RS-I1 counts in box (4) and pc (1): 9 short is 2 boxes and 1 piece, 3 short is 3 pieces.
        For Each show As Func(Of Decimal, String) In {Function(q) f.ShowStremain("RS-I1", q), Function(q) g.ShowStremain("RS-I1", q)}
            ' Nine short splits into boxes of 4 as 2 box and 1 pc, with one minus sign in front of
            ' the whole text, not one per unit.
            Assert.Equal("-2 box 1 pc", show(-9))
            ' The pattern takes "-3 pc" or "- 3 pc", so it checks only for a single leading sign
            ' on a quantity smaller than one box.
            Assert.Matches("^- ?3 pc$", show(-3))
        Next
    End Sub

    ' RS-I3 has no unit rows: the report in units writes its stock out as the bare quantity.
    <Fact>
    Public Sub Stock_of_an_item_without_units_is_reported_in_units()
        AddItems()
        Db.Exec("Insert Into Stcodemain (Stcode, Stdes, Stcount, Costtype) Values ('RS-I3', 'Item three', 'pc', '2')")
        Db.Exec("Insert Into Stcard (Days, Stcode, Refdoc, Instock, Insumcost) Values ('2001-01-05', 'RS-I3', 'RS-D1', 5, 50)")
        ' RS-I3 gets its 5 units both as a movement and as a stock total, so each form finds 5
        ' whichever of the two it reads.
        Db.Exec("Insert Into Stocktotal (Stcode, Totalquan, Cost, Sumcost) Values ('RS-I3', 5, 10, 50)")
        AnswerReports()
        For Each f As Form In {Open(Of SolveBex.Frm_repstcode)(), Open(Of SolveBex.Frm_repstcode_stocktotal)()}
            CType(Ctl(f, "RadioButton9"), RadioButton).Checked = True
            SetRange(f, #1/31/2001#, #1/31/2001#, "RS-I3", "RS-I3")
            Dim r = Print(f, "RadioButton9")
            Assert.Empty(Ui.Messages)
            ' The bare quantity may be written with or without decimals, so "5" and "5.00" both
            ' pass.
            Assert.Matches("^5(\.0+)?$", CStr(r.DataSources.Tables("Stcodemain").Rows(0)("Stremaintext")))
        Next
    End Sub

    <Fact>
    Public Sub Stock_totals_above_the_order_point_are_reported()
        AddItems()
        ' RS-I1 holds 12 against a Maxquan of 10, while RS-I2 holds 5 against the same 10. RS-I9's
        ' 20 lies outside the range.
        Db.Exec("Insert Into Stocktotal (Stcode, Totalquan, Cost, Sumcost) Values ('RS-I1', 12, 5, 60), ('RS-I2', 5, 3, 15), ('RS-I9', 20, 1, 20)")
        AnswerReports()
        Dim f = Open(Of SolveBex.Frm_repstcode_stocktotal)()
        CType(Ctl(f, "RadioButton7"), RadioButton).Checked = True
        ' The day is today's because stock totals are current, not as at a past day.
        SetRange(f, Date.Today, Date.Today, "RS-I1", "RS-I2")
        Dim r = Print(f, "RadioButton7")
        Assert.NotNull(r)
        Assert.Empty(Ui.Messages)
        Assert.Equal({"RS-I1"}, Keys(r, "Stcodemain", "Stcode"))
        Assert.Equal(12D, CDec(r.DataSources.Tables("Stcodemain").Rows(0)("Stquan")))
        Assert.Equal(60D, CDec(r.DataSources.Tables("Stcodemain").Rows(0)("Sumcost")))
        NothingFound(f)
    End Sub

    <Fact>
    Public Sub Items_received_in_a_month_are_analysed_and_the_year_charted()
        AddItems()
        ' RS-I1 (average cost): 4 for 40 and 6 for 90 in January; RS-I2 (standard cost 3): 3 in January, 8 in February.
        Db.Exec("Insert Into Stcard (Days, Stcode, Refdoc, Instock, Insumcost) Values ('2001-01-05', 'RS-I1', 'RS-D1', 4, 40), ('2001-01-25', 'RS-I1', 'RS-D2', 6, 90), " &
                "('2001-01-07', 'RS-I2', 'RS-D1', 3, 12), ('2001-02-07', 'RS-I2', 'RS-D3', 8, 32), ('2001-01-07', 'RS-I9', 'RS-D1', 1, 1)")
        AnswerReports()
        Dim f = Open(Of SolveBex.Frm_repstcodeanalysis)()
        CType(Ctl(f, "RadioButton2"), RadioButton).Checked = True
        ' The choice shows the month and year it reads, and no price type.
        Assert.True(CType(Ctl(f, "ComboMonth"), Control).Visible)
        Assert.False(CType(Ctl(f, "ComboPricetype"), Control).Visible)
        Ctl(f, "TxtStcodebegin").Text = "RS-I1"
        Ctl(f, "TxtStcodeend").Text = "RS-I2"
        ' Index 0 picks the month of the January movements.
        Ctl(f, "ComboMonth").SelectedIndex = 0
        Ctl(f, "TxtYear").Text = "2544"
        Dim r = Print(f, "RadioButton2")
        Assert.NotNull(r)
        Assert.Empty(Ui.Messages)
        Dim rows = r.DataSources.Tables("Stcodemain").Rows.Cast(Of DataRow)().ToArray()
        Assert.Equal({"RS-I1", "RS-I2"}, Keys(r, "Stcodemain", "Stcode"))
        Assert.Equal(10D, CDec(rows(0)("Quan")))
        Assert.Equal(13D, CDec(rows(0)("Cost")))
        Assert.Equal(130D, CDec(rows(0)("Sumcost")))
        Assert.Equal(3D, CDec(rows(1)("Quan")))
        ' RS-I2 is valued at its standard cost, 3 × 3 = 9, not at the 12 its receipt recorded.
        Assert.Equal(9D, CDec(rows(1)("Sumcost")))
        ' The same month of the year typed in the Gregorian calendar.
        Ctl(f, "TxtYear").Text = "2001"
        r = Print(f, "RadioButton2")
        Assert.NotNull(r)
        Assert.Equal({"RS-I1", "RS-I2"}, Keys(r, "Stcodemain", "Stcode"))
        Dim g = Open(Of SolveBex.Frm_repstcodeanalysis_stocktotal)()
        CType(Ctl(g, "RadioButton2"), RadioButton).Checked = True
        For Each box In {"TxtStcodebegin", "TxtStcodeend", "TxtYear"}
            ' The stock total variant gets the same item range and year as the first form.
            Ctl(g, box).Text = Ctl(f, box).Text
        Next
        Ctl(g, "ComboMonth").SelectedIndex = 0
        Assert.Equal({"RS-I1", "RS-I2"}, Keys(Print(g, "RadioButton2"), "Stcodemain", "Stcode"))
        ' The analysis form's code boxes are TxtStcodebegin/TxtStcodeend.
        NothingFound(f, "TxtStcodebegin", "TxtStcodeend")
        ' The yearly statistics (BtnGenSaleyear): the charts of the items of highest cost and profit sold in the year.
        Db.Exec("Delete From Salehead Where Docno Like 'RS-%'")
        Db.Exec("Delete From Saledetail Where Docno Like 'RS-%'")
        Db.Exec("Insert Into Salehead (Docno, Days, Salestatus, BranchNo) Values ('RS-SL1', '1998-05-01', 'X', '00'), ('RS-SL2', '1998-06-01', 'X', '00')")
        ' In 1998 RS-I1 sells twice (cost 40 for 70 and cost 20 for 45) and RS-I2 once (cost 90
        ' for 95).
        Db.Exec("Insert Into Saledetail (Docno, Item, Stcode, Stdes, Sumcost, Amount) Values ('RS-SL1', 1, 'RS-I1', 'Item one', 40, 70), ('RS-SL2', 1, 'RS-I1', 'Item one', 20, 45), ('RS-SL2', 2, 'RS-I2', 'Item two', 90, 95)")
        Ctl(f, "TxtSaleyear").Text = "2541"
        ' Messages left by the earlier checks are cleared so that only this click's messages are
        ' tested.
        Ui.Messages.Clear()
        Ui.Invoke(f, "BtnGenSaleyear_Click", Nothing, EventArgs.Empty)
        Assert.Empty(Ui.Messages)
        Dim cost = CType(Ctl(f, "ChartTopCost"), DevExpress.XtraCharts.ChartControl)
        Dim profit = CType(Ctl(f, "ChartTopProfit"), DevExpress.XtraCharts.ChartControl)
        ' RS-I2's cost of 90 ranks first and RS-I1's 40 + 20 = 60 second. Each item is its own
        ' series, labelled by its description.
        Assert.Equal("Item two", cost.Series(0).Points(0).Argument)
        Assert.Equal(90.0, cost.Series(0).Points(0).Values(0))
        Assert.Equal("Item one", cost.Series(1).Points(0).Argument)
        Assert.Equal(60.0, cost.Series(1).Points(0).Values(0))
        Assert.Equal("Item one", profit.Series(0).Points(0).Argument)
        ' RS-I1's profit is (70 − 40) + (45 − 20) = 55, above RS-I2's 95 − 90 = 5.
        Assert.Equal(55.0, profit.Series(0).Points(0).Values(0))
    End Sub

    <Fact>
    Public Sub Stock_statistics_count_a_movement_of_the_processed_day_once()
        AddItems()
        Ui.Answer()
        ' myStdayprocess is module state shared by all tests, so its value is kept and restored in
        ' Finally.
        Dim keep = M.myStdayprocess
        M.myStdayprocess = Date.Today
        Try
            For Each f As Form In {Open(Of SolveBex.Frm_repstcodeanalysis)(), Open(Of SolveBex.Frm_repstcodeanalysis_stocktotal)()}
                ' Cleared on each pass, because the pass for the first form leaves rows that would
                ' double the second form's count.
                Db.Exec("Delete From Stcoderemain Where Stcode Like 'RS-%'")
                Db.Exec("Delete From Stcard Where Stcode Like 'RS-%'")
                ' Each call zeroes the three boxes, runs StatisticalData again and reads the total
                ' back, so every result comes from a fresh run.
                Dim total = Function()
                                For Each box In {"TxtTotalremain", "TxtTotalcost", "TxtAveragecost"}
                                    Ctl(f, box).Text = "0"
                                Next
                                Ui.Invoke(f, "StatisticalData")
                                Return CDec(Ctl(f, "TxtTotalremain").Text)
                            End Function
                ' The baseline takes in whatever other stock the shared database holds, leaving
                ' only RS-I1's part in the difference.
                Dim before = total()
                ' The stock process of today left 12 on hand, the 10 received today included.
                Db.Exec("Insert Into Stcoderemain (Stcode, Locationcode, Stremain, Stremaincost, Stremainsumcost) Values ('RS-I1', '', 12, 10, 120)")
                ' SeekDate's result goes into the SQL unquoted, as the full date literal of today.
                Db.Exec("Insert Into Stcard (Days, Stcode, Refdoc, Instock, Outstock, Insumcost, Outsumcost) Values (" & M.SeekDate(Date.Today) & ", 'RS-I1', 'RS-D1', 10, 0, 100, 0)")
                ' The total rises by 12, not by 12 + 10 = 22. Today's receipt, already in the
                ' processed balance, is not added a second time.
                Assert.Equal(12D, total() - before)
                Assert.Empty(Ui.Messages)
            Next
        Finally
            M.myStdayprocess = keep
        End Try
    End Sub

    <Fact>
    Public Sub Stock_totals_are_priced_for_profit()
        AddItems()
        ' RS-I1 has 10 in stock for 40; RS-I2 has no stock total.
        Db.Exec("Insert Into Stocktotal (Stcode, Totalquan, Cost, Sumcost) Values ('RS-I1', 10, 4, 40)")
        AnswerReports()
        Dim f = Open(Of SolveBex.Frm_repstcodeanalysis_stocktotal)()
        CType(Ctl(f, "RadioButton1"), RadioButton).Checked = True
        Ctl(f, "TxtStcodebegin").Text = "RS-I1"
        Ctl(f, "TxtStcodeend").Text = "RS-I2"
        Ctl(f, "ComboPricetype").SelectedIndex = 0
        Dim r = Print(f, "RadioButton1")
        Assert.NotNull(r)
        Assert.Empty(Ui.Messages)
        Dim rows = r.DataSources.Tables("Stcodemain").Rows.Cast(Of DataRow)().ToArray()
        Assert.Equal({"RS-I1", "RS-I2"}, Keys(r, "Stcodemain", "Stcode"))
        ' Ten units at RS-I1's pc PriceA of 7 give 70, and 70 − 40 gives the profit of 30.
        Assert.Equal(70D, CDec(rows(0)("Total")))
        Assert.Equal(40D, CDec(rows(0)("Sumcost")))
        Assert.Equal(30D, CDec(rows(0)("Profit")))
        ' RS-I2 is still listed, with quantity and profit 0.
        Assert.Equal(0D, CDec(rows(1)("Quan")))
        Assert.Equal(0D, CDec(rows(1)("Profit")))
        NothingFound(f, "TxtStcodebegin", "TxtStcodeend")
    End Sub

    ' RS-I2 counts in kg, for which it has no unit row and so no price: it is priced at 0, as the
    ' stock total variant prices it, and the other items are still reported.
    <Fact>
    Public Sub Items_without_a_price_in_their_unit_are_priced_at_zero()
        AddItems()
        ' After this update RS-I2 counts in kg, a unit with no Stcodecount row.
        Db.Exec("Update Stcodemain Set Stcount = 'kg' Where Stcode = 'RS-I2'")
        Db.Exec("Insert Into Stcard (Days, Stcode, Refdoc, Instock, Insumcost) Values ('2001-01-05', 'RS-I1', 'RS-D1', 4, 40), ('2001-01-05', 'RS-I2', 'RS-D1', 2, 6)")
        AnswerReports()
        Dim f = Open(Of SolveBex.Frm_repstcodeanalysis)()
        CType(Ctl(f, "RadioButton1"), RadioButton).Checked = True
        Ctl(f, "TxtStcodebegin").Text = "RS-I1"
        Ctl(f, "TxtStcodeend").Text = "RS-I2"
        Ctl(f, "ComboPricetype").SelectedIndex = 0
        Dim r = Print(f, "RadioButton1")
        Assert.NotNull(r)
        Assert.Empty(Ui.Messages)
        Dim rows = r.DataSources.Tables("Stcodemain").Rows.Cast(Of DataRow)().ToArray()
        Assert.Equal({"RS-I1", "RS-I2"}, Keys(r, "Stcodemain", "Stcode"))
        ' RS-I1's 4 units at a PriceA of 7 give 28.
        Assert.Equal(28D, CDec(rows(0)("Total")))
        Assert.Equal(0D, CDec(rows(1)("Total")))
        ' With a price of 0, RS-I2's profit is 0 minus the 6 its 2 units cost.
        Assert.Equal(-6D, CDec(rows(1)("Profit")))
    End Sub

    ' RS-I2 costed FIFO (Costtype 4), 2 in for 6 and 1 out for 3 in January: the price, receipt and
    ' issue analyses cost it at its average 3, as the stock total variant does, and are not aborted.
    <Fact>
    Public Sub Items_costed_FIFO_are_analysed_at_their_average_cost()
        AddItems()
        Db.Exec("Update Stcodemain Set Costtype = '4' Where Stcode = 'RS-I2'")
        ' The 2 units cost 6, an average of 3; the issue of 1 is costed at the same 3.
        Db.Exec("Insert Into Stcard (Days, Stcode, Refdoc, Instock, Outstock, Insumcost, Outsumcost) Values ('2001-01-05', 'RS-I2', 'RS-D1', 2, 0, 6, 0), ('2001-01-06', 'RS-I2', 'RS-D2', 0, 1, 0, 3)")
        AnswerReports()
        Dim f = Open(Of SolveBex.Frm_repstcodeanalysis)()
        ' Each of the three choices must give RS-I2 a cost of 3 and no message.
        For Each choice In {"RadioButton1", "RadioButton2", "RadioButton3"}
            CType(Ctl(f, choice), RadioButton).Checked = True
            ' The boxes are set again on every pass, so each choice reads the same item, price
            ' type, month and year.
            Ctl(f, "TxtStcodebegin").Text = "RS-I2"
            Ctl(f, "TxtStcodeend").Text = "RS-I2"
            Ctl(f, "ComboPricetype").SelectedIndex = 0
            Ctl(f, "ComboMonth").SelectedIndex = 0
            Ctl(f, "TxtYear").Text = "2001"
            Dim r = Print(f, choice)
            Assert.Empty(Ui.Messages)
            Assert.Equal(3D, CDec(r.DataSources.Tables("Stcodemain").Rows(0)("Cost")))
        Next
    End Sub

    ' In branch mode the daily cost of an item takes this location's opening balance (RS-L1: 2 for
    ' 20, with 4 for 40 received there), not another location's (RS-L0: 10 for 1000).
    <Fact>
    Public Sub Daily_cost_in_branch_mode_takes_this_locations_opening_balance()
        AddItems()
        ' RS-L0's opening of 10 for 1000 would drive the cost far from 10 if it were used.
        Db.Exec("Insert Into Stcoderemain (Stcode, Locationcode, Stremain, Stremaincost, Stremainsumcost) Values ('RS-I1', 'RS-L0', 10, 100, 1000), ('RS-I1', 'RS-L1', 2, 10, 20)")
        Db.Exec("Insert Into Stcard (Days, Stcode, Locationcode, Refdoc, Instock, Insumcost) Values ('2001-01-05', 'RS-I1', 'RS-L1', 'RS-D1', 4, 40), ('2001-01-05', 'RS-I1', 'RS-L0', 'RS-D2', 1, 100)")
        ' Branch mode and myLocationcode are module state, so both are restored in Finally.
        M.myWorkBranch = "Y"
        Dim keep = M.myLocationcode
        M.myLocationcode = "RS-L1"
        Try
            AnswerReports()
            For Each f As Form In {Open(Of SolveBex.Frm_repstcodeanalysis)(), Open(Of SolveBex.Frm_repstcodeanalysis_stocktotal)()}
                CType(Ctl(f, "RadioButton7"), RadioButton).Checked = True
                Ctl(f, "TxtStcodebegin").Text = "RS-I1"
                Ctl(f, "TxtDatebegin").DateTime = #1/5/2001#
                Ctl(f, "TxtDateend").DateTime = #1/5/2001#
                Dim r = Print(f, "RadioButton7")
                Assert.NotNull(r)
                Assert.Empty(Ui.Messages)
                ' RS-L1 has 2 for 20 opening plus 4 for 40 received on Jan 5: 60 / 6 = 10.
                Assert.Equal(10D, CDec(r.DataSources.Tables("Stcodemain").Rows(0)("Cost")))
            Next
        Finally
            M.myWorkBranch = "N"
            M.myLocationcode = keep
        End Try
    End Sub

    ' A user whose permission row denies opening a report: the form closes as it opens.
    <Fact>
    Public Sub A_report_form_closes_for_a_user_who_may_not_open_it()
        ' Any earlier row for this user and form is removed, so the test's row is the only one.
        Db.Exec("Delete From Permission Where Usercode = '001' And Formname = 'Frm_reprecv'")
        Db.Exec("Insert Into Permission (Usercode, Formname, Canopen) Values ('001', 'Frm_reprecv', 'N')")
        Try
            Ui.Answer()
            Dim f = Open(Of SolveBex.Frm_reprecv)()
            ' The form may close after Show returns, so the test waits up to 5000 ms for it to be
            ' disposed.
            Assert.True(Ui.WaitFor(Function() f.IsDisposed, 5000))
            Assert.Empty(Ui.Messages)
        Finally
            ' The denying row is removed even on failure, so later tests can still open
            ' Frm_reprecv.
            Db.Exec("Delete From Permission Where Usercode = '001' And Formname = 'Frm_reprecv'")
        End Try
    End Sub

    <Fact>
    Public Sub Report_forms_open_from_their_menu_entries()
        Ui.Answer()
        ' The main form is never shown or added to mOpened, so it is disposed at the end of the
        ' test.
        Dim main As New SolveBex.Frm_main
        Ctl(main, "DataStatus").Text = "C-Database Status : MySQL"
        Dim entries = {"mnuRepStcode", "mnuRepStcodeanalysis", "mnuRepStset", "mnuRepTransfers", "mnuRepRecv", "mnuRepRecvdetail", "mnuRepRecvother", "mnuRepRecvanalysis", "mnuRepOpen", "mnuRepPO", "mnuRepApadd", "mnuRepApreduce", "mnuRepApdeposit", "mnuRepApcard"}
        For Each entry In entries
            ' Each click must open its report form as an MDI child of the main form.
            Ctl(main, entry).RaiseClick()
        Next
        ' Any other value of myCalcStockTotal than "N" opens the stock total variants.
        M.myCalcStockTotal = "Y"
        ' With myCalcStockTotal now "Y", these two entries open the stock total variants next to
        ' the forms already open.
        Ctl(main, "mnuRepStcode").RaiseClick()
        Ctl(main, "mnuRepStcodeanalysis").RaiseClick()
        Application.DoEvents()
        ' The names are sorted ordinally so the comparison does not depend on the order the forms
        ' opened in.
        Dim opened = main.MdiChildren.Select(Function(c) c.Name).OrderBy(Function(n) n, StringComparer.Ordinal).ToArray()
        ' Sixteen names: one form for each of the fourteen entries plus the two variants. No name
        ' repeats, so no entry opened two forms.
        Assert.Equal({"Frm_repapadd", "Frm_repapcard", "Frm_repapdeposit", "Frm_repapreduce", "Frm_repopen", "Frm_reppo", "Frm_reprecv", "Frm_reprecvanalysis", "Frm_reprecvdetail", "Frm_reprecvother", "Frm_repset", "Frm_repstcode", "Frm_repstcode_stocktotal", "Frm_repstcodeanalysis", "Frm_repstcodeanalysis_stocktotal", "Frm_reptransfer"}, opened)
        Assert.Empty(Ui.Messages)
        main.Dispose()
    End Sub
End Class
