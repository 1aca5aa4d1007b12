Imports M = SolveBex.myModule
Imports Stimulsoft.Report

' The sales, receivables and cash reports of SolveBex and its sales analysis screens, driven
' through the forms' own code against the database named by BEX_DB: each report form opens from
' its menu entry, prints the rows and totals it computes from data the test writes (checked on
' the data and variables the report stand-in was given), and shows the program's not-found
' message for a range with no data.
Partial Public Class RepsalesTests
    Implements IDisposable

    Private ReadOnly mOpened As New List(Of Form)

    Public Sub New()
        Db.UseTestDatabase()
        ' The state a login leaves (Frm_main's start and Frm_login's SetCompany).
        M.myDatabasetype = 2
        M.myStrConn = "Server=127.0.0.1;Port=3306;Database=" & Db.Name & ";Uid=bex;Pwd=bexpass;"
        M.myUserCode = "001"
        M.myUserName = "Admin"
        M.myActivate = "N"
        M.myFormSize = "ORG"
        M.myLanguage = "TH"
        M.myCalcStockTotal = "N"
        M.myBranchNo = "00"
        M.myWorkBranch = "N"
        M.myCompanyName = "Test company"
        M.myFormParameterStrA = ""
        M.myFormParameterStrB = ""
        StiReport.LastReport = Nothing
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        DisposeViewers()
        For Each f In mOpened
            If Not f.IsDisposed Then f.Close()
        Next
    End Sub

    Private Function Open(Of T As {Form, New})() As T
        Dim f As New T
        mOpened.Add(f)
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ' The report stand-in's previews: closed when they come up, and disposed here once they are
    ' closed, so that none is left for the finalizer to tear down while later tests run.
    Private ReadOnly mViewers As New List(Of Form)

    Private Sub AnswerReports()
        Ui.Answer(Function(w)
                      If w.Name <> "StiReportViewer" Then Return False
                      mViewers.Add(w)
                      w.Close()
                      Return True
                  End Function)
    End Sub

    Private Sub DisposeViewers()
        Application.DoEvents()
        For Each v In mViewers
            If Not v.IsDisposed AndAlso Not v.Visible Then v.Dispose()
        Next
        mViewers.RemoveAll(Function(v) v.IsDisposed)
    End Sub

    ' Runs the form's PrintData("P") with the given report choice checked and returns the report
    ' that went out (Nothing when none did).
    Private Function Print(f As Form, choice As String) As StiReport
        StiReport.LastReport = Nothing
        Ui.Messages.Clear()
        CType(Ctl(f, choice), RadioButton).Checked = True
        Ui.Invoke(f, "PrintData", "P")
        DisposeViewers()
        Return StiReport.LastReport
    End Function

    ' The rows of the one table a report was given.
    Private Shared Function Rows(r As StiReport, table As String) As DataRow()
        Assert.NotNull(r)
        Return r.DataSources.Tables(table).Rows.Cast(Of DataRow)().ToArray()
    End Function

    ' Keys of the rows of a registered table that the test wrote (prefix RS-), in their order.
    Private Shared Function Keys(r As StiReport, table As String, column As String) As String()
        Return Rows(r, table).Select(Function(x) Convert.ToString(x(column))).Where(Function(k) k.StartsWith("RS-")).ToArray()
    End Function

    Private Shared Sub SetDays(f As Form, begin As Date, [end] As Date, Optional beginBox As String = "TxtBeginday", Optional endBox As String = "TxtEndday")
        Ctl(f, beginBox).DateTime = begin
        Ctl(f, endBox).DateTime = [end]
    End Sub

    Private Shared Sub SetCodes(f As Form, codeBegin As String, codeEnd As String, Optional beginBox As String = "TxtMultibegin", Optional endBox As String = "TxtMultiend")
        Ctl(f, beginBox).Text = codeBegin
        Ctl(f, endBox).Text = codeEnd
    End Sub

    ' No report goes out and the form's not-found message shows.
    Private Shared Sub NothingFound(f As Form)
        StiReport.LastReport = Nothing
        Ui.Messages.Clear()
        Ui.Invoke(f, "PrintData", "P")
        Application.DoEvents()
        Assert.Null(StiReport.LastReport)
        Assert.Equal(CStr(Ctl(f, "mNotFoundMsg")), Ui.LastMessage)
    End Sub

    ' Two customers' sales in January 2001 (RS-A1: two bills, RS-A2: one), one of RS-A9, one
    ' cancelled bill and one bill of February; the lines of items RS-I1 and RS-I2.
    Private Shared Sub WriteSales()
        Db.Exec("Delete From Salehead Where Docno Like 'RS-%'")
        Db.Exec("Delete From Saledetail Where Docno Like 'RS-%'")
        Db.Exec("Insert Into Salehead (Docno, Days, Times, Arcode, Arname, Personcode, Usercode, Saletype, Taxtype, Taxdoc, Salestatus, BranchNo, Totalamount, Totaltax, Totalall, Totalcost, Recvmoney, Changemoney, Sendday) Values " &
                "('RS-S1', '2001-01-10', '09:10', 'RS-A1', 'First customer', 'RS-P1', 'RS-U1', '1', '1', 'RS-T1', 'X', '00', 100, 7, 107, 60, 200, 93, '2001-01-12'), " &
                "('RS-S2', '2001-01-10', '14:20', 'RS-A1', 'First customer', 'RS-P1', 'RS-U1', '2', '1', 'RS-T2', 'X', '00', 50, 0, 50, 30, 50, 0, '2001-01-15'), " &
                "('RS-S3', '2001-01-20', '10:00', 'RS-A2', 'Second customer', 'RS-P2', 'RS-U2', '1', '3', '', 'X', '00', 80, 0, 80, 50, 100, 20, '2001-02-01'), " &
                "('RS-S4', '2001-01-21', '10:00', 'RS-A9', 'Other customer', 'RS-P9', 'RS-U9', '1', '1', '', 'X', '00', 30, 0, 30, 10, 30, 0, '2001-01-21'), " &
                "('RS-S5', '2001-01-22', '11:00', 'RS-A1', 'First customer', 'RS-P1', 'RS-U1', '1', '1', 'RS-T5', 'C', '00', 40, 0, 40, 20, 40, 0, '2001-01-22'), " &
                "('RS-S6', '2001-02-10', '11:00', 'RS-A1', 'First customer', 'RS-P1', 'RS-U1', '1', '1', '', 'X', '00', 70, 0, 70, 40, 70, 0, '2001-02-10')")
        Db.Exec("Insert Into Saledetail (Docno, Item, Stcode, Stdes, Stitem, Quan, Stquan, Price, Amount, Sumcost, Stgroupcode, Locationcode) Values " &
                "('RS-S1', 1, 'RS-I1', 'Item one', 1, 2, 2, 30, 60, 40, 'RS-G1', 'RS-L1'), ('RS-S1', 2, 'RS-I2', 'Item two', 1, 1, 1, 40, 40, 20, 'RS-G2', 'RS-L1'), " &
                "('RS-S2', 1, 'RS-I1', 'Item one', 1, 1, 1, 50, 50, 30, 'RS-G1', 'RS-L1'), ('RS-S3', 1, 'RS-I2', 'Item two', 1, 2, 2, 40, 80, 50, 'RS-G2', 'RS-L1'), " &
                "('RS-S4', 1, 'RS-I9', 'Item nine', 1, 1, 1, 30, 30, 10, 'RS-G9', 'RS-L1'), ('RS-S5', 1, 'RS-I1', 'Item one', 1, 1, 1, 40, 40, 20, 'RS-G1', 'RS-L1'), " &
                "('RS-S6', 1, 'RS-I1', 'Item one', 1, 2, 2, 35, 70, 40, 'RS-G1', 'RS-L1')")
    End Sub

    <Fact>
    Public Sub Sales_are_summed_by_customer_item_day_and_tax()
        WriteSales()
        AnswerReports()
        Dim f = Open(Of SolveBex.Frm_repsale)()
        ' By customer, for a range of customers.
        CType(Ctl(f, "RadioButton2"), RadioButton).Checked = True
        SetDays(f, #1/1/2001#, #1/31/2001#)
        SetCodes(f, "RS-A1", "RS-A2")
        Dim r = Print(f, "RadioButton2")
        Assert.Empty(Ui.Messages)
        Assert.Equal("Test company", r("Companyname"))
        Dim byCustomer = Rows(r, "Salehead")
        Assert.Equal({"RS-A1", "RS-A2"}, byCustomer.Select(Function(x) CStr(x("Arcode"))).ToArray())
        Assert.Equal(2L, CLng(byCustomer(0)("Billcount")))
        Assert.Equal(157D, CDec(byCustomer(0)("Totalalls")))
        Assert.Equal(80D, CDec(byCustomer(1)("Totalalls")))
        ' By item: the lines of the range summed.
        CType(Ctl(f, "RadioButton3"), RadioButton).Checked = True
        SetCodes(f, "RS-I1", "RS-I2")
        r = Print(f, "RadioButton3")
        Dim byItem = Rows(r, "View_sale")
        Assert.Equal({"RS-I1", "RS-I2"}, byItem.Select(Function(x) CStr(x("Stcode"))).ToArray())
        Assert.Equal(3D, CDec(byItem(0)("Quans")))
        Assert.Equal(110D, CDec(byItem(0)("Amounts")))
        Assert.Equal(40D, CDec(byItem(0)("Profits")))
        ' The sales tax of the days, and the cancelled bills.
        r = Print(f, "RadioButton8")
        Assert.Equal({"RS-S1", "RS-S2"}, Keys(r, "Salehead", "Docno"))
        r = Print(f, "RadioButton19")
        Assert.Equal({"RS-S5"}, Keys(r, "Salehead", "Docno"))
        ' A range of customers without sales.
        CType(Ctl(f, "RadioButton2"), RadioButton).Checked = True
        SetCodes(f, "RS-Z1", "RS-Z2")
        NothingFound(f)
    End Sub

    ' The documents of a head table by customer code: two customers in the range within the days,
    ' one customer outside the range and one document outside the days; then a range with none.
    Private Sub HeadsByCustomer(Of T As {Form, New})(table As String, Optional day As String = "Days", Optional columns As String = "", Optional values As String = "")
        Db.Exec("Delete From " & table & " Where Docno Like 'RS-%'")
        Db.Exec("Insert Into " & table & " (Docno, Arcode, " & day & ", BranchNo" & columns & ") Values ('RS-D2', 'RS-A2', '2001-01-20', '00'" & values & "), ('RS-D1', 'RS-A1', '2001-01-10', '00'" & values & "), " &
                "('RS-D3', 'RS-A9', '2001-01-15', '00'" & values & "), ('RS-D4', 'RS-A1', '2001-02-15', '00'" & values & ")")
        AnswerReports()
        Dim f = Open(Of T)()
        CType(Ctl(f, "RadioButton2"), RadioButton).Checked = True
        SetDays(f, #1/1/2001#, #1/31/2001#)
        SetCodes(f, "RS-A1", "RS-A2")
        Dim r = Print(f, "RadioButton2")
        Assert.Equal("Show", r.Output)
        Assert.Empty(Ui.Messages)
        Assert.Equal({"RS-D1", "RS-D2"}, Keys(r, table, "Docno").OrderBy(Function(k) k).ToArray())
        Assert.Equal("Test company", r("Companyname"))
        SetCodes(f, "RS-Z1", "RS-Z2")
        NothingFound(f)
    End Sub

    <Fact>
    Public Sub Debit_notes_by_customer_are_reported()
        HeadsByCustomer(Of SolveBex.Frm_reparadd)("Araddhead")
    End Sub

    <Fact>
    Public Sub Credit_notes_by_customer_are_reported()
        HeadsByCustomer(Of SolveBex.Frm_reparreduce)("Arreducehead")
    End Sub

    ' The serial-number report (RadioButton9) of debit (Aradd) or credit (Arreduce) notes of January
    ' 2001, after the notes RS-N... are written with their lines and serial numbers: its rows of RS-N...
    Private Function SerialRows(Of T As {Form, New})(kind As String, heads As String, lines As String, serials As String) As DataRow()
        For Each part In {"head", "detail", "SN"}
            Db.Exec("Delete From " & kind & part & " Where Docno Like 'RS-N%'")
        Next
        Db.Exec("Insert Into " & kind & "head (Docno, Arcode, Days, Saledoc, BranchNo) Values " & heads)
        Db.Exec("Insert Into " & kind & "detail (Docno, Item, Stcode, Stdes, SNtype, Quan, Amount) Values " & lines)
        Db.Exec("Insert Into " & kind & "SN (Docno, Item, SN) Values " & serials)
        AnswerReports()
        Dim f = Open(Of T)()
        SetDays(f, #1/1/2001#, #1/31/2001#)
        Return Rows(Print(f, "RadioButton9"), "View_" & kind.ToLower()).Where(Function(x) CStr(x("Docno")).StartsWith("RS-N")).ToArray()
    End Function

    <Fact>
    Public Sub Debit_notes_by_serial_number_count_each_line_once()
        ' Item RS-I5 on two notes whose serial numbers interleave (RS-N1: SN1, SN3; RS-N2: SN2).
        Dim lines = SerialRows(Of SolveBex.Frm_reparadd)("Aradd", "('RS-N1', 'RS-A1', '2001-01-10', '', '00'), ('RS-N2', 'RS-A1', '2001-01-11', '', '00')",
                                                         "('RS-N1', 1, 'RS-I5', 'Item five', 'Y', 2, 200), ('RS-N2', 1, 'RS-I5', 'Item five', 'Y', 1, 50)",
                                                         "('RS-N1', 1, 'RS-SN1'), ('RS-N2', 1, 'RS-SN2'), ('RS-N1', 1, 'RS-SN3')")
        Assert.Equal(3, lines.Length)
        Assert.Equal(250D, lines.Sum(Function(x) CDec(x("Amount"))))
    End Sub

    <Fact>
    Public Sub Credit_notes_by_serial_number_show_each_item_its_own_sale()
        ' Credit note RS-N1 of sale RS-S1 takes back one serial of each of its two items.
        WriteSales()
        Dim lines = SerialRows(Of SolveBex.Frm_reparreduce)("Arreduce", "('RS-N1', 'RS-A1', '2001-01-12', 'RS-S1', '00')",
                                                            "('RS-N1', 1, 'RS-I1', 'Item one', 'Y', 1, 30), ('RS-N1', 2, 'RS-I2', 'Item two', 'Y', 1, 40)",
                                                            "('RS-N1', 1, 'RS-SN1'), ('RS-N1', 2, 'RS-SN2')")
        Assert.Equal({"RS-I1", "RS-I2"}, lines.Select(Function(x) CStr(x("Stcode"))).ToArray())
        Assert.Equal({60D, 40D}, lines.Select(Function(x) CDec(x("OldSumprice"))).ToArray())
    End Sub

    <Fact>
    Public Sub Report_form_closes_for_a_user_denied_its_opening()
        Db.Exec("Delete From Permission Where Usercode='001' And Formname='Frm_reparcard'")
        Db.Exec("Insert Into Permission (Usercode, Formname, Canopen) Values ('001', 'Frm_reparcard', 'N')")
        Try
            Ui.Answer()
            Dim f = Open(Of SolveBex.Frm_reparcard)()
            Application.DoEvents()
            Assert.True(f.IsDisposed)
            Assert.Empty(Ui.Messages)
        Finally
            Db.Exec("Delete From Permission Where Usercode='001' And Formname='Frm_reparcard'")
        End Try
    End Sub

    <Fact>
    Public Sub Deposits_by_customer_are_reported()
        HeadsByCustomer(Of SolveBex.Frm_repardeposit)("Ardeposithead")
    End Sub

    <Fact>
    Public Sub Invoices_by_customer_are_reported()
        HeadsByCustomer(Of SolveBex.Frm_reparinvoice)("Arinvoicehead", "Docday")
    End Sub

    <Fact>
    Public Sub Quotations_by_customer_are_reported()
        ' The report lists the quotations of the status picked first (0 = quoted).
        HeadsByCustomer(Of SolveBex.Frm_reppresale)("Presalehead", "Days", ", Presalestatus", ", '0'")
    End Sub

    <Fact>
    Public Sub Sale_lines_by_customer_are_reported()
        WriteSales()
        AnswerReports()
        Dim f = Open(Of SolveBex.Frm_repsaledetail)()
        CType(Ctl(f, "RadioButton2"), RadioButton).Checked = True
        SetDays(f, #1/1/2001#, #1/31/2001#)
        SetCodes(f, "RS-A1", "RS-A2")
        Dim r = Print(f, "RadioButton2")
        Assert.Empty(Ui.Messages)
        Assert.Equal({"RS-S1", "RS-S1", "RS-S2", "RS-S3"}, Keys(r, "View_sale", "Docno").OrderBy(Function(k) k).ToArray())
        Assert.Equal(230D, Rows(r, "View_sale").Sum(Function(x) CDec(x("Amount"))))
        SetCodes(f, "RS-Z1", "RS-Z2")
        NothingFound(f)
    End Sub

    <Fact>
    Public Sub Receivables_are_summed_by_customer_and_listed_for_a_range()
        Db.Exec("Delete From Arcard Where Arcode Like 'RS-%'")
        Db.Exec("Delete From Arcode Where Arcode Like 'RS-%'")
        Db.Exec("Insert Into Arcode (Arcode, Artitle, Arname) Values ('RS-A1', 'Co.', 'First customer')")
        Db.Exec("Insert Into Arcard (Arcode, Refdoc, Days, Totalmoney, Totalpayment, Totalcredit, Status) Values " &
                "('RS-A1', 'RS-S1', '2001-01-10', 100, 40, 60, 'X'), ('RS-A1', 'RS-S2', '2001-01-20', 50, 0, 50, 'X'), ('RS-A1', 'RS-S3', '2001-01-25', 70, 70, 0, 'X'), " &
                "('RS-A1', 'RS-S4', '2001-01-26', 80, 0, 80, 'C'), ('RS-A9', 'RS-S5', '2001-01-26', 30, 0, 30, 'X')")
        AnswerReports()
        Dim f = Open(Of SolveBex.Frm_reparcard)()
        ' The outstanding receivables of every customer, summed.
        Dim r = Print(f, "RadioButton2")
        Dim a1 = r.DataSources.Tables("Arcard").Select("Arcode = 'RS-A1'").Single()
        Assert.Equal(220D, CDec(a1("Totalmoneys")))
        Assert.Equal(110D, CDec(a1("Totalpayments")))
        Assert.Equal(110D, CDec(a1("Totalcredits")))
        Assert.Equal("Co.  First customer", CStr(a1("Arname")))
        ' The outstanding documents of a range of customers.
        CType(Ctl(f, "RadioButton15"), RadioButton).Checked = True
        SetCodes(f, "RS-A1", "RS-A2")
        r = Print(f, "RadioButton15")
        Assert.Equal({"RS-S1", "RS-S2"}, Keys(r, "View_arcard", "Refdoc"))
        Assert.Empty(Ui.Messages)
        SetCodes(f, "RS-Z1", "RS-Z2")
        NothingFound(f)
    End Sub

    ' The till's takings: two sales paid on 10 January 2001 (cash and card), one other document,
    ' and a sale of another day; all taken by salesman RS-P1 but the last.
    Private Shared Sub WriteCash()
        Db.Exec("Delete From Cashhead Where Refdoc Like 'RS-%'")
        Db.Exec("Delete From Cashdetail Where Refdoc Like 'RS-%'")
        Db.Exec("Insert Into Cashhead (Srcdoc, Srcdes, Refdoc, Cashstatus, Transday, Personcode, BranchNo) Values " &
                "('Frm_sale', 'POS', 'RS-S1', 'R', '2001-01-10', 'RS-P1', '00'), ('Frm_sale', 'POS', 'RS-S2', 'R', '2001-01-10', 'RS-P1', '00'), " &
                "('Frm_ardeposit', 'Deposit', 'RS-S7', 'R', '2001-01-10', 'RS-P1', '00'), ('Frm_sale', 'POS', 'RS-S3', 'R', '2001-01-11', 'RS-P2', '00')")
        Db.Exec("Insert Into Cashdetail (Srcdoc, Refdoc, Item, Paytype, Cashmoney) Values " &
                "('Frm_sale', 'RS-S1', 1, '1', 100), ('Frm_sale', 'RS-S2', 1, '1', 50), ('Frm_sale', 'RS-S2', 2, '3', 20), " &
                "('Frm_ardeposit', 'RS-S7', 1, '1', 500), ('Frm_sale', 'RS-S3', 1, '1', 80)")
    End Sub

    <Fact>
    Public Sub Sale_takings_of_a_day_are_summed_by_payment_type()
        WriteCash()
        AnswerReports()
        Dim f = Open(Of SolveBex.Frm_repsalecash)()
        CType(Ctl(f, "RadioButton1"), RadioButton).Checked = True
        Ctl(f, "TxtBeginday").DateTime = #1/10/2001#
        Dim r = Print(f, "RadioButton1")
        Assert.Empty(Ui.Messages)
        Dim byType = Rows(r, "View_cash").OrderBy(Function(x) CStr(x("Paytype"))).ToArray()
        Assert.Equal({"1", "3"}, byType.Select(Function(x) CStr(x("Paytype"))).ToArray())
        Assert.Equal(150D, CDec(byType(0)("Cashmoneys")))
        Assert.Equal(20D, CDec(byType(1)("Cashmoneys")))
        Ctl(f, "TxtBeginday").DateTime = #1/1/1999#
        NothingFound(f)
    End Sub

    ' Sales of 1993 (Buddhist Era 2536) paid in cash (two), by cheque and by transfer, none by card:
    ' each type is charted under its own label, a cheque with the transfers.
    <Fact>
    Public Sub Payments_of_a_year_are_charted_under_their_own_payment_types()
        Db.Exec("Delete From Cashhead Where Refdoc Like 'RS-C%'")
        Db.Exec("Delete From Cashdetail Where Refdoc Like 'RS-C%'")
        Db.Exec("Insert Into Cashhead (Srcdoc, Refdoc, Transday, BranchNo) Values ('Frm_sale', 'RS-C1', '1993-02-01', '00'), ('Frm_sale', 'RS-C2', '1993-03-01', '00')")
        Db.Exec("Insert Into Cashdetail (Srcdoc, Refdoc, Item, Paytype, Cashmoney) Values ('Frm_sale', 'RS-C1', 1, '1', 100), ('Frm_sale', 'RS-C1', 2, '4', 30), " &
                "('Frm_sale', 'RS-C2', 1, '1', 50), ('Frm_sale', 'RS-C2', 2, '3', 20)")
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_repsalecash)()
        Ctl(f, "TxtSaleyear").Text = "2536"
        Ui.Invoke(f, "BtnGenSaleyear_Click", Nothing, EventArgs.Empty)
        Assert.Empty(Ui.Messages)
        Dim counts = CType(Ctl(f, "ChartQuanpayment"), DevExpress.XtraCharts.ChartControl).Series
        Dim totals = CType(Ctl(f, "ChartTotalpayment"), DevExpress.XtraCharts.ChartControl).Series
        ' Cash, credit card, transfer and other.
        Assert.Equal({2.0}, counts(0).Points(0).Values)
        Assert.Empty(counts(1).Points(0).Values)
        Assert.Equal({2.0}, counts(2).Points(0).Values)
        Assert.Empty(counts(3).Points(0).Values)
        Assert.Equal({150.0}, totals(0).Points(0).Values)
        Assert.Empty(totals(1).Points(0).Values)
        Assert.Equal({50.0}, totals(2).Points(0).Values)
    End Sub

    <Fact>
    Public Sub Cash_of_a_salesman_is_summed_by_day_and_payment_type()
        WriteCash()
        AnswerReports()
        Dim f = Open(Of SolveBex.Frm_repcashmoney)()
        CType(Ctl(f, "RadioButton11"), RadioButton).Checked = True
        SetDays(f, #1/1/2001#, #1/31/2001#)
        Ctl(f, "TxtMulticode").Text = "RS-P1"
        Dim r = Print(f, "RadioButton11")
        Assert.Empty(Ui.Messages)
        Dim sums = Rows(r, "View_cash").Where(Function(x) CDate(x("Transday")) = #1/10/2001#).OrderBy(Function(x) CStr(x("Paytype"))).ToArray()
        Assert.Equal({"1", "3"}, sums.Select(Function(x) CStr(x("Paytype"))).ToArray())
        Assert.Equal(650D, CDec(sums(0)("Totalcash")))
        Assert.Equal(20D, CDec(sums(1)("Totalcash")))
        Ctl(f, "TxtMulticode").Text = "RS-Z1"
        NothingFound(f)
    End Sub

    <Fact>
    Public Sub Sales_of_an_item_and_of_a_customer_are_analysed_by_month()
        WriteSales()
        AnswerReports()
        Dim f = Open(Of SolveBex.Frm_repsaleanalysis)()
        ' The months of 2001 (Buddhist Era 2544) of item RS-I1.
        CType(Ctl(f, "RadioButton3"), RadioButton).Checked = True
        Ctl(f, "TxtYear").Text = "2544"
        Ctl(f, "TxtMultibegin").Text = "RS-I1"
        Dim r = Print(f, "RadioButton3")
        Assert.Empty(Ui.Messages)
        Dim months = Rows(r, "View_sale")
        Assert.Equal(12, months.Length)
        Assert.Equal(3D, CDec(months(0)("Quans")))
        Assert.Equal(110D, CDec(months(0)("Totalalls")))
        Assert.Equal(70D, CDec(months(1)("Totalalls")))
        Assert.Equal(0D, CDec(months(2)("Totalalls")))
        ' The months of customer RS-A1.
        CType(Ctl(f, "RadioButton7"), RadioButton).Checked = True
        Ctl(f, "TxtYear").Text = "2544"
        Ctl(f, "TxtMultibegin").Text = "RS-A1"
        r = Print(f, "RadioButton7")
        months = Rows(r, "Salehead")
        Assert.Equal(12, months.Length)
        Assert.Equal(2L, CLng(months(0)("Billcount")))
        Assert.Equal(157D, CDec(months(0)("Totalalls")))
        Assert.Equal(67D, CDec(months(0)("Totalprofits")))
        Assert.Equal(70D, CDec(months(1)("Totalalls")))
        ' A customer without sales.
        Ctl(f, "TxtMultibegin").Text = "RS-Z1"
        NothingFound(f)
    End Sub

    ' Sales of 1991 (Buddhist Era 2534), a year no other test writes: customer RS-A7 buys in March
    ' (two bills), RS-A8 in May; items RS-I7 and RS-I8.
    Private Shared Sub WriteYear()
        Db.Exec("Delete From Salehead Where Docno Like 'RS-Y%'")
        Db.Exec("Delete From Saledetail Where Docno Like 'RS-Y%'")
        Db.Exec("Delete From Arcode Where Arcode = 'RS-A7'")
        Db.Exec("Insert Into Arcode (Arcode, Artitle, Arname, Araddr1, Araddr2) Values ('RS-A7', 'Co.', 'Seventh customer', 'Street', 'Town')")
        Db.Exec("Insert Into Salehead (Docno, Days, Times, Arcode, Arname, Salestatus, BranchNo, Totalall, Totalcost) Values " &
                "('RS-Y1', '1991-03-05', '09:10', 'RS-A7', 'Seventh customer', 'X', '00', 200, 120), ('RS-Y2', '1991-03-20', '15:00', 'RS-A7', 'Seventh customer', 'X', '00', 100, 70), " &
                "('RS-Y3', '1991-05-02', '10:30', 'RS-A8', 'Eighth customer', 'X', '00', 50, 20)")
        Db.Exec("Insert Into Saledetail (Docno, Item, Stcode, Stdes, Stitem, Quan, Stquan, Amount, Sumcost) Values " &
                "('RS-Y1', 1, 'RS-I7', 'Item seven', 1, 4, 4, 160, 100), ('RS-Y1', 2, 'RS-I8', 'Item eight', 1, 1, 1, 40, 20), " &
                "('RS-Y2', 1, 'RS-I7', 'Item seven', 1, 2, 2, 100, 70), ('RS-Y3', 1, 'RS-I8', 'Item eight', 1, 1, 1, 50, 20)")
    End Sub

    ' An analysis screen: the year's sales by month on its chart, a customer's months and items,
    ' the items ranked over a period, and the report of the days' sales (not found for days
    ' without sales).
    Private Sub AnalysisScreen(Of T As {Form, New})()
        WriteYear()
        AnswerReports()
        Dim f = Open(Of T)()
        ' The year's sales by month.
        Ctl(f, "TxtSaleyear").Text = "2534"
        CType(Ctl(f, "BtnGenSaleyear"), Button).PerformClick()
        Dim points = CType(Ctl(f, "ChartSaleYear"), DevExpress.XtraCharts.ChartControl).Series(0).Points.Cast(Of DevExpress.XtraCharts.SeriesPoint)().ToArray()
        Assert.Equal(12, points.Length)
        Assert.Equal("03", points(2).Argument)
        Assert.Equal(300.0, points(2).Values(0))
        Assert.Equal(50.0, points(4).Values(0))
        Assert.Equal(0.0, points(0).Values(0))
        ' A customer's months and the items they bought.
        Ctl(f, "TxtYearar").Text = "2534"
        Ui.Invoke(f, "ShowArcode", "RS-A7")
        Assert.Equal("Co. Seventh customer", CStr(Ctl(f, "TxtArname").Text))
        Dim months = CType(CType(Ctl(f, "GridControlArmonth"), DevExpress.XtraGrid.GridControl).DataSource, DataTable).Rows.Cast(Of DataRow)().ToArray()
        Assert.Equal(12, months.Length)
        Assert.Equal(300D, CDec(months(2)("Totalall")))
        Assert.Equal(190D, CDec(months(2)("Totalcost")))
        Assert.Equal(110D, CDec(months(2)("Profits")))
        Assert.Equal(0D, CDec(months(4)("Totalall")))
        Dim items = CType(CType(Ctl(f, "GridControlAr"), DevExpress.XtraGrid.GridControl).DataSource, DataTable).Rows.Cast(Of DataRow)().ToArray()
        Assert.Equal({"RS-I7", "RS-I8"}, items.Select(Function(x) CStr(x("Stcode"))).ToArray())
        Assert.Equal(6D, CDec(items(0)("SumQuan")))
        ' The items ranked by quantity sold over the year (the tab ranks them when it opens).
        Ctl(f, "TxtBegintop").DateTime = #1/1/1991#
        Ctl(f, "TxtEndtop").DateTime = #12/31/1991#
        CType(Ctl(f, "TabControl"), TabControl).SelectedIndex = 3
        Dim top = CType(CType(Ctl(f, "GridControlTop"), DevExpress.XtraGrid.GridControl).DataSource, DataTable).Rows.Cast(Of DataRow)().Where(Function(x) x.RowState <> DataRowState.Deleted).ToArray()
        Assert.Equal({"RS-I7", "RS-I8"}, top.Select(Function(x) CStr(x("Stcode"))).ToArray())
        Assert.Equal(6D, CDec(top(0)("SumQuan")))
        Assert.Equal(260D, CDec(top(0)("SumAmount")))
        Assert.Equal(90D, CDec(top(1)("SumAmount")))
        ' The report of the days' sales, then days without sales.
        Ctl(f, "TxtBeginSaleday").DateTime = #3/1/1991#
        Ctl(f, "TxtEndSaleday").DateTime = #3/31/1991#
        CType(Ctl(f, "TabControl"), TabControl).SelectedIndex = 1
        StiReport.LastReport = Nothing
        Ui.Invoke(f, "PrintData", "P")
        DisposeViewers()
        Dim days = Rows(StiReport.LastReport, "Salehead")
        Assert.Equal({200D, 100D}, days.Select(Function(x) CDec(x("ShowTotalall"))).ToArray())
        Assert.Empty(Ui.Messages)
        ' The days' sales by hour on the chart (quantity and amount), then days without sales.
        Ui.Invoke(f, "BtnGenSaleday_Click", Nothing, EventArgs.Empty)
        Dim hours = CType(Ctl(f, "ChartSaleDay"), DevExpress.XtraCharts.ChartControl).Series
        Assert.Equal({"09", "15"}, hours(0).Points.Select(Function(p) p.Argument).ToArray())
        Assert.Equal({5.0, 2.0}, hours(0).Points.Select(Function(p) p.Values(0)).ToArray())
        Assert.Equal({200.0, 100.0}, hours(1).Points.Select(Function(p) p.Values(0)).ToArray())
        Ctl(f, "TxtBeginSaleday").DateTime = #3/1/1985#
        Ctl(f, "TxtEndSaleday").DateTime = #3/31/1985#
        Ui.Invoke(f, "BtnGenSaleday_Click", Nothing, EventArgs.Empty)
        Assert.Empty(hours(0).Points)
        Assert.Empty(hours(1).Points)
        NothingFound(f)
    End Sub

    <Fact>
    Public Sub Sales_analysis_screen_shows_sales_by_period()
        AnalysisScreen(Of SolveBex.Frm_showanalysis)()
    End Sub

    <Fact>
    Public Sub Sales_analysis_screen_with_stock_totals_shows_sales_by_period()
        AnalysisScreen(Of SolveBex.Frm_showanalysis_stocktotal)()
    End Sub

    <Fact>
    Public Sub Report_forms_open_from_their_menu_entries()
        Ui.Answer()
        Dim main As New SolveBex.Frm_main
        Ctl(main, "DataStatus").Text = "C-Database Status : MySQL"
        Dim entries = {"mnuRepSale", "mnuRepSaledetail", "mnuRepSaleanalysis", "mnuRepSalecash", "mnuRepPresale", "mnuRepArcard", "mnuRepAradd", "mnuRepArreduce", "mnuRepArdeposit", "mnuRepArinvoice", "mnuRepCashmoney"}
        For Each entry In entries
            Ctl(main, entry).RaiseClick()
        Next
        Ui.Invoke(main, "BtnQ5_Click", main, EventArgs.Empty)
        ' Any other value of myCalcStockTotal than "N" opens the stock total variant.
        M.myCalcStockTotal = "Y"
        Ui.Invoke(main, "BtnQ5_Click", main, EventArgs.Empty)
        Application.DoEvents()
        Dim opened = main.MdiChildren.Select(Function(c) c.Name).OrderBy(Function(n) n, StringComparer.Ordinal).ToArray()
        Assert.Equal({"Frm_reparadd", "Frm_reparcard", "Frm_repardeposit", "Frm_reparinvoice", "Frm_reparreduce", "Frm_repcashmoney", "Frm_reppresale", "Frm_repsale", "Frm_repsaleanalysis", "Frm_repsalecash", "Frm_repsaledetail", "Frm_showanalysis", "Frm_showanalysis_stocktotal"}, opened)
        Assert.Empty(Ui.Messages)
        main.Dispose()
    End Sub

    ' Item AN-I1 (standard cost 2, minimum 20) held 5 at each of two locations when the stock was
    ' processed on 31 January 2001; 4 came in before that day, then 8 in and 3 out after it.
    Private Shared Sub WriteStock()
        For Each t In {"Stcodemain", "Stcard", "Stcoderemain", "Stocktotal", "Stocklocation"}
            Db.Exec("Delete From " & t & " Where Stcode Like 'AN-%'")
        Next
        Db.Exec("Insert Into Stcodemain (Stcode, Stdes, Stcount, Costtype, Stdcost, Minquan, Maxquan, Cuttype) Values ('AN-I1', 'Analysed item', 'pc', '1', 2, 20, 100, 'Y')")
        Db.Exec("Insert Into Stcoderemain (Stcode, Locationcode, Stremain, Stremaincost, Stremainsumcost) Values ('AN-I1', 'AN-L1', 5, 2, 10), ('AN-I1', 'AN-L2', 5, 2, 10)")
        Db.Exec("Insert Into Stcard (Days, Stcode, Refdoc, Instock, Outstock, Insumcost, Outsumcost) Values ('2001-01-20', 'AN-I1', 'AN-D1', 4, 0, 8, 0), " &
                "('2001-02-05', 'AN-I1', 'AN-D2', 8, 0, 16, 0), ('2001-02-10', 'AN-I1', 'AN-D3', 0, 3, 0, 6)")
    End Sub

    Private Shared Function GridRows(f As Form, grid As String) As DataRow()
        Return CType(CType(Ctl(f, grid), DevExpress.XtraGrid.GridControl).DataSource, DataTable).Rows.Cast(Of DataRow)().ToArray()
    End Function

    ' The stock on hand is the processed stock (10) plus the movements after the process day
    ' (8 in, 3 out): 15, below the minimum of 20.
    <Fact>
    Public Sub Analysis_screen_counts_stock_on_hand_from_the_processed_stock()
        WriteStock()
        AnswerReports()
        Dim keep = M.myStdayprocess
        M.myStdayprocess = #1/31/2001#
        Try
            Dim f = Open(Of SolveBex.Frm_showanalysis)()
            Ctl(f, "TxtBegincode").Text = "AN-I1"
            Ctl(f, "TxtEndcode").Text = "AN-I1"
            Ctl(f, "TxtStprocessday").DateTime = #2/28/2001#
            Ui.Invoke(f, "GenStremain")
            Dim card = GridRows(f, "GridControlStcard")
            Assert.Equal(10D, CDec(card(0)("Stremains")))
            Assert.Equal(12D, CDec(card(0)("Instocks")))
            Assert.Equal(15D, CDec(card(0)("Remainquan")))
            Assert.Equal(30D, CDec(card(0)("Amount")))
            Ctl(f, "TxtMultibegin").Text = "AN-I1"
            Ctl(f, "TxtMultiend").Text = "AN-I1"
            Ctl(f, "ComboType").SelectedIndex = 0
            Ui.Invoke(f, "GenStlowstock")
            Dim low = GridRows(f, "GridControlStlowhigh")
            Assert.Equal({"AN-I1"}, low.Select(Function(x) CStr(x("Stcode"))).ToArray())
            Assert.Equal(10D, CDec(low(0)("Stremains")))
            Assert.Equal(8D, CDec(low(0)("Instocks")))
            Assert.Equal(15D, CDec(low(0)("Remainquan")))
            ' The printed lists count alike.
            For Each page In {2, 4}
                CType(Ctl(f, "TabControl"), TabControl).SelectedIndex = page
                StiReport.LastReport = Nothing
                Ui.Invoke(f, "PrintData", "P")
                DisposeViewers()
                Dim printed = Rows(StiReport.LastReport, "Stcodemain")
                Assert.Equal({"AN-I1"}, printed.Select(Function(x) CStr(x("Stcode"))).ToArray())
                Assert.Equal(10D, CDec(printed(0)("Stremains")))
                Assert.Equal(If(page = 2, 12D, 8D), CDec(printed(0)("Instocks")))
                Assert.Equal(15D, CDec(printed(0)("Remainquan")))
            Next
            Assert.Empty(Ui.Messages)
        Finally
            M.myStdayprocess = keep
        End Try
    End Sub

    ' Working at location AN-L1: the stock of an item of actual cost (Costtype 4) is listed there,
    ' valued at 0 as the printed list values it.
    <Fact>
    Public Sub Analysis_screen_with_stock_totals_lists_stock_at_a_location_for_actual_cost_items()
        WriteStock()
        Db.Exec("Update Stcodemain Set Costtype = '4' Where Stcode = 'AN-I1'")
        Db.Exec("Insert Into Stocktotal (Stcode, Totalquan, Cost, Sumcost) Values ('AN-I1', 10, 2, 20)")
        Db.Exec("Insert Into Stocklocation (Stcode, Locationcode, Quan) Values ('AN-I1', 'AN-L1', 10)")
        M.myWorkBranch = "Y"
        M.myLocationcode = "AN-L1"
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_showanalysis_stocktotal)()
        Ctl(f, "TxtBegincode").Text = "AN-I1"
        Ctl(f, "TxtEndcode").Text = "AN-I1"
        Ui.Invoke(f, "GenStremain")
        Assert.Empty(Ui.Messages)
        Dim card = GridRows(f, "GridControlStcard")
        Assert.Equal({"AN-I1"}, card.Select(Function(x) CStr(x("Stcode"))).ToArray())
        Assert.Equal(10D, CDec(card(0)("Remainquan")))
        Assert.Equal(0D, CDec(card(0)("Amount")))
        ' Below its minimum at a location where it has no row at all: it counts as 0 there.
        M.myLocationcode = "AN-L2"
        Ctl(f, "TxtMultibegin").Text = "AN-I1"
        Ctl(f, "TxtMultiend").Text = "AN-I1"
        Ctl(f, "ComboType").SelectedIndex = 0
        Ui.Invoke(f, "GenStlowstock")
        Assert.Empty(Ui.Messages)
        Dim low = GridRows(f, "GridControlStlowhigh")
        Assert.Equal({"AN-I1"}, low.Select(Function(x) CStr(x("Stcode"))).ToArray())
        Assert.Equal(0D, CDec(low(0)("Remainquan")))
    End Sub
End Class
