Imports M = SolveBex.myModule

' Sales and receivables: quotations, sales, deposits, debit and credit notes, billing
' invoices, receipts, the customer card and the PromptPay QR, driven through the forms' own code
' against the database named by BEX_DB.
Public Class SalesTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit makes a new instance of this class for each test and disposes it afterwards, so this
    ''' constructor and Dispose bracket every test. Each document, customer and item a test makes
    ''' starts with T-, so the deletes below can find it again on the next run without touching any
    ''' other rows.
    ''' </summary>
    Public Sub New()
        Db.UseTestDatabase()
        ' The state a login leaves (Frm_main's start and Frm_login's SetCompany).
        M.myDatabasetype = 2
        M.myStrConn = "Server=127.0.0.1;Port=3306;Database=" & Db.Name & ";Uid=bex;Pwd=bexpass;"
        M.myUserCode = "001"
        M.myUserName = "Admin"
        M.myActivate = "N"
        M.myFormSize = "ORG"
        M.mySeekauto = "N"
        M.myClearText = "Y"
        M.myRunDoc = "N"
        M.myLinkaccount = "0"
        M.myBranchNo = "00"
        ' T-L1 is the location the seeded items name as Locationmain and the one the stock card
        ' rows in the lot and serial tests are put in.
        M.myLocationcode = "T-L1"
        ' The working date is today, the same day the promotion tests give as both the begin and
        ' the end day of a running promotion.
        M.myTransday = Date.Today
        M.myFormParameterStrA = ""
        M.myFormParameterStrB = ""
        ' The document tables are cleared by Docno prefix, heads and details alike. That lets a
        ' test reuse a fixed number such as T-IV1 on every run without meeting a row an earlier
        ' run left behind.
        For Each t In {"Presalehead", "Presaledetail", "Salehead", "Saledetail", "Salelotno", "SaleSN", "Salereduce", "Ardeposithead", "Ardepositdetail",
                       "Araddhead", "Aradddetail", "Araddlotno", "AraddSN", "Arreducehead", "Arreducedetail", "Arreducelotno", "ArreduceSN",
                       "Arinvoicehead", "Arinvoicedetail", "Arpayhead", "Arpaydetail"}
            Db.Exec("Delete From " & t & " Where Docno Like 'T-%'")
        Next
        ' Rows tied to a document through Refdoc rather than Docno (stock card, cash head and cash
        ' detail) and the customer card rows of T- customers are cleared by those columns.
        Db.Exec("Delete From Arcard Where Arcode Like 'T-%'")
        Db.Exec("Delete From Stcard Where Refdoc Like 'T-%'")
        Db.Exec("Delete From Cashhead Where Refdoc Like 'T-%'")
        Db.Exec("Delete From Cashdetail Where Refdoc Like 'T-%'")
        ' The item-keyed stock tables are cleared for every T- code, including T-LOT and T-SN that
        ' some tests insert, so those inserts start from nothing.
        For Each t In {"Stcard", "Stocklocation", "Stocktotal", "Stcodecount", "Stcodemain"}
            Db.Exec("Delete From " & t & " Where Stcode Like 'T-%'")
        Next
        Db.Exec("Delete From Arcode Where Arcode Like 'T-%'")
        Db.Exec("Delete From Promotionhead Where Promotioncode Like 'T-%'")
        Db.Exec("Delete From Proreduce Where Promotioncode Like 'T-%'")
        ' T-AR1 is the customer behind nearly every test. Its 30 credit days are what the due date
        ' tests add to the document date, and its tax ID is the one the smart card test writes
        ' into its card file.
        Db.Exec("Insert Into Arcode (Arcode, Artitle, Arname, Araddr1, Araddr2, Artaxid, Arbranchcode, Arcreditmoney, Arcreditday) Values ('T-AR1', 'Co.', 'Customer One', 'Road 1', 'City', '1234567890123', '00000', 100000, 30)")
        For Each s In {"T-ST1", "T-ST2"}
            ' The two plain items have SNtype 'N', unlike the 'F' lot items and 'Y' serial items
            ' some tests add, so no lot or serial window comes up for them.
            Db.Exec("Insert Into Stcodemain (Stcode, Stdes, Stgroupcode, Cuttype, Costtype, Stdcost, Stcount, Locationmain, SNtype, Stminus, Vatcalc) Values (@p0, @p1, '', 'Y', '1', 10, 'pc', 'T-L1', 'N', 'Y', 'Y')", s, "Item " & s)
            ' Each item gets a 'pc' unit with price A of 20 and its own code as barcode; AddLine
            ' still types its price explicitly.
            Db.Exec("Insert Into Stcodecount (Stcode, Stitem, Usecount, Stcut, PriceA, Barcodeitem) Values (@p0, 1, 'pc', 1, 20, @p0)", s)
        Next
    End Sub

    ''' <summary>
    ''' The promotion rows are cleared here as well as in the constructor, so one test's running
    ''' promotion never lasts into the next test of the run.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.CloseForms()
        ' A running promotion left behind would be taken by every later sale screen (its SetPromotion).
        Db.Exec("Delete From Promotionhead Where Promotioncode Like 'T-%'")
    End Sub

    ' A line typed into the row that the form's own add button gives: the item code, quantity and price.
    Private Sub AddLine(f As Form, addButton As String, stcode As String, quan As Decimal, price As Decimal)
        ' The new row is taken to be the last one, so focus moves to RowCount - 1 before the cells
        ' are set. With two lines already typed that is handle 2. The code, quantity and price
        ' then go in the order a user types them.
        Ui.Invoke(f, addButton, Nothing, EventArgs.Empty)
        Dim g = Ctl(f, "GridView")
        g.FocusedRowHandle = g.RowCount - 1
        g.SetFocusedRowCellValue(g.Columns("Stcode"), stcode)
        g.SetFocusedRowCellValue(g.Columns("Quan"), quan)
        g.SetFocusedRowCellValue(g.Columns("Price"), price)
    End Sub

    ' The cash receipt window (Frm_cashmoney): 100 in cash, the rest by cheque (picked from its list).
    Private Function PayInTwoLines(w As Form) As Boolean
        ' Returns False for every window other than the cash receipt window. That lets the tests
        ' that chain it after their own checks fall through to it.
        If w.Name <> "Frm_cashmoney" Then Return False
        Dim cg = Ctl(w, "GridView")
        ' The lines are filled only while the grid has fewer than two rows. A window that already
        ' shows two lines is just confirmed, so the payment is not split a second time.
        If cg.RowCount < 2 Then
            ' The first row takes 100 in cash, and a second row is then added for the cheque.
            cg.SetRowCellValue(0, "Cashmoney", 100D)
            Ui.Invoke(w, "BtnAddItem_Click", Nothing, EventArgs.Empty)
            Dim types = Ctl(w, "RpPaytype").Items
            ' The third entry of the pay type list (index 2) is taken for the cheque line, or an
            ' empty type when the list is shorter. The cash sale test expects that line saved with
            ' Paytype "3".
            cg.SetRowCellValue(cg.RowCount - 1, "Paytype", If(types.Count > 2, types(2), ""))
            cg.SetRowCellValue(cg.RowCount - 1, "Accnumber", "CHQ-001")
            ' The cheque line takes TxtTotalremain less the 100 already put in cash. The cash sale
            ' test then checks that the Cashmoney of both lines adds up to the sale's Totalall.
            cg.SetRowCellValue(cg.RowCount - 1, "Cashmoney", CDec(Ctl(w, "TxtTotalremain").Value) - 100D)
        End If
        ' OK is pressed whether or not the lines were filled here, and True marks the window as
        ' handled.
        Ui.Invoke(w, "BtnOk_Click", Nothing, EventArgs.Empty)
        Return True
    End Function

    <Fact>
    Public Sub Cash_sale_with_a_discount_is_paid_in_several_payment_lines()
        ' Two windows are handled here. The discount window gets one line with a rate of 10, and
        ' any other window is passed on to PayInTwoLines.
        Ui.Answer(Function(w)
                      If w.Name = "Frm_salereduce" Then
                          Ui.Invoke(w, "BtnAddItem_Click", Nothing, EventArgs.Empty)
                          Dim rg = Ctl(w, "GridView")
                          rg.FocusedRowHandle = 0
                          rg.SetFocusedRowCellValue(rg.Columns("Reducerate"), 10D)
                          Ui.Invoke(w, "BtnOk_Click", Nothing, EventArgs.Empty)
                          Return True
                      End If
                      Return PayInTwoLines(w)
                  End Function)
        Ui.NoLanguageFile("Frm_cashmoney")
        Dim f = Open(Of SolveBex.Frm_sale)()
        Ctl(f, "TxtDocno").Text = "T-IV1"
        Ctl(f, "TxtTaxdoc").Text = "T-IV1"
        ' Index 0 of ComboSaletype is the cash type (MakeSale uses 1 for credit), which is why the
        ' money button is pressed below to take the payment.
        Ctl(f, "ComboSaletype").SelectedIndex = 0
        ' Lines of 2 × 20 = 40 and 3 × 30 = 90 make 130 before the discount.
        AddLine(f, "BtnAddItem_Click", "T-ST1", 2, 20)
        AddLine(f, "BtnAddItem_Click", "T-ST2", 3, 30)
        ' The discount button opens Frm_salereduce. Its 10 % line on 130 gives the 13 asserted
        ' next.
        Ui.Invoke(f, "BtnCalcreduce_Click", Nothing, EventArgs.Empty)
        Assert.Equal(13D, CDec(Ctl(f, "TxtTotalreducemoney").Value))
        ' The money button opens Frm_cashmoney, which PayInTwoLines answers: 100 in cash and the
        ' rest by cheque.
        Ui.Invoke(f, "BtnAddMoney_Click", Nothing, EventArgs.Empty)
        Ui.Invoke(f, "SaveData")
        ' After the save the tables must hold both detail lines, the single discount line and the
        ' discount total of 13.
        Assert.Equal(2L, Db.Scalar("Select Count(*) From Saledetail Where Docno='T-IV1'"))
        Assert.Equal(13D, CDec(Db.Scalar("Select Totalreducemoney From Salehead Where Docno='T-IV1'")))
        Assert.Equal(1L, Db.Scalar("Select Count(*) From Salereduce Where Docno='T-IV1'"))
        ' T-ST1's stock card movements under this sale net to -2, the two pieces sold going out.
        Assert.Equal(-2D, CDec(Db.Scalar("Select Sum(Instock - Outstock) From Stcard Where Refdoc='T-IV1' And Stcode='T-ST1'")))
        ' The two payment lines are saved as two Cashdetail rows, and together they must equal the
        ' sale's Totalall.
        Assert.Equal(2L, Db.Scalar("Select Count(*) From Cashdetail Where Refdoc='T-IV1'"))
        Assert.Equal("3", Db.Scalar("Select Paytype From Cashdetail Where Refdoc='T-IV1' And Accnumber='CHQ-001'"))
        Assert.Equal(CDec(Db.Scalar("Select Totalall From Salehead Where Docno='T-IV1'")), CDec(Db.Scalar("Select Sum(Cashmoney) From Cashdetail Where Refdoc='T-IV1'")))
    End Sub

    ' Member T-AR1 holds 50 points (a point is worth 1). A points line raised from 30 to 80 is
    ' refused and takes nothing off; set back to 30, it takes 30 off the sale. With the balance
    ' then down to 20, the dialog's refresh refuses the line again and the sale has no discount.
    <Fact>
    Public Sub Points_above_the_member_balance_leave_the_sale_without_their_discount()
        ' Armember is not among the tables the constructor cleans, so its T- rows are cleared here
        ' first and again at the end of the test.
        Db.Exec("Delete From Armember Where Arcode Like 'T-%'")
        Db.Exec("Insert Into Armember (Arcode, Memberscore) Values ('T-AR1', 50)")
        Db.Exec("Update Arcode Set Armember = 'Y' Where Arcode = 'T-AR1'")
        ' Both point globals are set to 1 here. The constructor does not set them, so they keep
        ' these values for later tests.
        M.myPointmoney = 1
        M.myPointchg = 1
        ' -1 stands for "the discount window never ran"; since the assertion expects 0, a -1 would
        ' show the line was never typed.
        Dim refused As Decimal = -1
        Ui.Answer(Function(w)
                      If w.Name <> "Frm_salereduce" Then Return False
                      Dim rg = Ctl(w, "GridView")
                      ' The window opens twice. At the first opening the grid is empty and the
                      ' points line is typed; at the second it already holds the 30-point line and
                      ' only the refresh runs.
                      If rg.RowCount = 0 Then
                          Ui.Invoke(w, "BtnAddItem_Click", Nothing, EventArgs.Empty)
                          rg.FocusedRowHandle = 0
                          ' Reducetype is set to the third entry of RpReducetype, the points type
                          ' in this test's terms.
                          rg.SetFocusedRowCellValue(rg.Columns("Reducetype"), Ctl(w, "RpReducetype").Items(2))
                          rg.SetFocusedRowCellValue(rg.Columns("Reducerate"), 30D)
                          rg.SetFocusedRowCellValue(rg.Columns("Reducerate"), 80D)
                          ' The discount total is read while the line stands at 80, before 30 is
                          ' typed back.
                          refused = CDec(Ctl(w, "TxtTotalreducemoney").Value)
                          rg.SetFocusedRowCellValue(rg.Columns("Reducerate"), 30D)
                      Else
                          Ui.Invoke(w, "BtnRefreshCalc_Click", Nothing, EventArgs.Empty)
                      End If
                      Ui.Invoke(w, "BtnOk_Click", Nothing, EventArgs.Empty)
                      Return True
                  End Function)
        Dim f = Open(Of SolveBex.Frm_sale)()
        Ctl(f, "TxtDocno").Text = "T-IV18"
        Ctl(f, "TxtArcode").Text = "T-AR1"
        AddLine(f, "BtnAddItem_Click", "T-ST1", 2, 20)
        ' First opening: on a sale of 2 × 20 = 40, the 30 points take 30 off.
        Ui.Invoke(f, "BtnCalcreduce_Click", Nothing, EventArgs.Empty)
        Assert.Equal(0D, refused)
        Assert.Equal(30D, CDec(Ctl(f, "TxtTotalreducemoney").Value))
        ' The balance is cut to 20 in the table between the two openings, below the 30 points on
        ' the line.
        Db.Exec("Update Armember Set Memberscore = 20 Where Arcode = 'T-AR1'")
        Ui.Invoke(f, "BtnCalcreduce_Click", Nothing, EventArgs.Empty)
        Assert.Equal(0D, CDec(Ctl(f, "TxtTotalreducemoney").Value))
        ' Exactly two messages are expected over the whole test, the number the two refusals
        ' account for.
        Assert.Equal(2, Ui.Messages.Count)
        Db.Exec("Delete From Armember Where Arcode Like 'T-%'")
    End Sub

    ' A reference typed on a 10 % discount line keeps the line's discount.
    <Fact>
    Public Sub Reference_typed_on_a_discount_line_keeps_its_discount()
        ' The discount window gets one 10 % line and then a reference text in Refreduce. Typing
        ' the reference must not undo the rate.
        Ui.Answer(Function(w)
                      If w.Name <> "Frm_salereduce" Then Return False
                      Ui.Invoke(w, "BtnAddItem_Click", Nothing, EventArgs.Empty)
                      Dim rg = Ctl(w, "GridView")
                      rg.FocusedRowHandle = 0
                      rg.SetFocusedRowCellValue(rg.Columns("Reducerate"), 10D)
                      rg.SetFocusedRowCellValue(rg.Columns("Refreduce"), "Coupon 7")
                      Ui.Invoke(w, "BtnOk_Click", Nothing, EventArgs.Empty)
                      Return True
                  End Function)
        Dim f = Open(Of SolveBex.Frm_sale)()
        Ctl(f, "TxtDocno").Text = "T-IV25"
        AddLine(f, "BtnAddItem_Click", "T-ST1", 2, 20)
        Ui.Invoke(f, "BtnCalcreduce_Click", Nothing, EventArgs.Empty)
        ' 2 × 20 = 40 with 10 % off gives 4, leaving 36 as Remainmoney on the first Salereduce row
        ' of myDsreduce.
        Assert.Equal(4D, CDec(Ctl(f, "TxtTotalreducemoney").Value))
        Assert.Equal(36D, CDec(M.myDsreduce.Tables("Salereduce").Rows(0)("Remainmoney")))
    End Sub

    <Fact>
    Public Sub Sale_line_edited_after_moving_the_last_line_down_is_recalculated()
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_sale)()
        AddLine(f, "BtnAddItem_Click", "T-ST1", 1, 20)
        ' With a single line, moving it down leaves it where it is, and the quantity edit that
        ' follows must still recompute that line's Amount: 3 × 20 = 60.
        Ui.Invoke(f, "BtnMovedownrow_Click", Nothing, EventArgs.Empty)
        Dim g = Ctl(f, "GridView")
        g.SetFocusedRowCellValue(g.Columns("Quan"), 3D)
        Assert.Equal(60D, CDec(g.GetFocusedRowCellValue("Amount")))
    End Sub

    <Fact>
    Public Sub Sale_line_with_its_discount_cleared_is_saved()
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_sale)()
        Ctl(f, "TxtDocno").Text = "T-IV9"
        Ctl(f, "TxtTaxdoc").Text = "T-IV9"
        Ctl(f, "TxtArcode").Text = "T-AR1"
        ' Setting Text does not raise Leave in Windows Forms, so the customer box's Leave handler
        ' is run by hand, as when a user tabs out.
        Ui.Invoke(f, "TxtArcode_Leave", Nothing, EventArgs.Empty)
        ' Index 1 is the credit type: the sale goes on the customer's card and no payment window
        ' is opened.
        Ctl(f, "ComboSaletype").SelectedIndex = 1
        AddLine(f, "BtnAddItem_Click", "T-ST1", 2, 20)
        ' Clearing the line discount leaves DBNull in Reduceitemmoney, and the save must write it
        ' as 0.
        Ctl(f, "GridView").SetFocusedRowCellValue(Ctl(f, "GridView").Columns("Reduceitemmoney"), DBNull.Value)
        Ui.Invoke(f, "SaveData")
        Assert.Equal(1L, Db.Scalar("Select Count(*) From Saledetail Where Docno='T-IV9' And Reduceitemmoney=0"))
    End Sub

    ' A sale T-IVn of two lines for customer T-AR1 (saletype 0 cash, 1 credit), saved through Frm_sale.
    Private Function MakeSale(docno As String, saletype As Integer) As SolveBex.Frm_sale
        ' Each call opens a new sale screen; callers close the returned form before making the
        ' next document, or keep it for further steps.
        Dim f = Open(Of SolveBex.Frm_sale)()
        Ctl(f, "TxtDocno").Text = docno
        Ctl(f, "TxtTaxdoc").Text = docno
        Ctl(f, "TxtArcode").Text = "T-AR1"
        Ui.Invoke(f, "TxtArcode_Leave", Nothing, EventArgs.Empty)
        Ctl(f, "ComboSaletype").SelectedIndex = saletype
        ' The two lines, 2 × 20 and 3 × 30, make 130 before tax or discount. Tests that check
        ' totals read Totalall back from Salehead rather than assume a figure.
        AddLine(f, "BtnAddItem_Click", "T-ST1", 2, 20)
        AddLine(f, "BtnAddItem_Click", "T-ST2", 3, 30)
        Ui.Invoke(f, "SaveData")
        Return f
    End Function

    <Fact>
    Public Sub Credit_sale_puts_the_debt_on_the_customer_card()
        Ui.Answer()
        MakeSale("T-IV2", 1)
        ' The customer's name from Arcode must be copied into the sale head.
        Assert.Equal("Customer One", Db.Scalar("Select Arname From Salehead Where Docno='T-IV2'"))
        ' A credit sale must put its whole Totalall on the customer card as Totalcredit. Sum
        ' covers a document with more than one card row.
        Assert.Equal(CDec(Db.Scalar("Select Totalall From Salehead Where Docno='T-IV2'")), CDec(Db.Scalar("Select Sum(Totalcredit) From Arcard Where Refdoc='T-IV2' And Arcode='T-AR1'")))
    End Sub

    ' A quotation of two lines for customer T-AR1, saved through Frm_presale.
    Private Function MakeQuotation(docno As String) As SolveBex.Frm_presale
        Dim q = Open(Of SolveBex.Frm_presale)()
        Ctl(q, "TxtDocno").Text = docno
        Ctl(q, "TxtArcode").Text = "T-AR1"
        ' The quotation screen's customer box uses a handler named TxtApcode_Leave, run by hand
        ' because setting Text does not raise Leave.
        Ui.Invoke(q, "TxtApcode_Leave", Nothing, EventArgs.Empty)
        ' Quantities 4 and 1 differ from MakeSale's 2 and 3, so a sale loaded from this quotation
        ' can be told apart by its quantity of 4.
        AddLine(q, "BtnAddItem_Click", "T-ST1", 4, 20)
        AddLine(q, "BtnAddItem_Click", "T-ST2", 1, 30)
        Ui.Invoke(q, "SaveData")
        Return q
    End Function

    <Fact>
    Public Sub Quotation_is_turned_into_a_sale()
        Ui.Answer()
        ' The quotation screen is closed before the sale screen opens.
        MakeQuotation("T-QT1").Close()
        Assert.Equal(2L, Db.Scalar("Select Count(*) From Presaledetail Where Docno='T-QT1'"))
        Dim f = Open(Of SolveBex.Frm_sale)()
        Ctl(f, "TxtDocno").Text = "T-IV3"
        Ctl(f, "TxtTaxdoc").Text = "T-IV3"
        ' The quotation number is typed as the sale's reference. Leaving the box must bring in the
        ' quotation's customer and both of its lines.
        Ctl(f, "TxtRefdoc").Text = "T-QT1"
        Ui.Invoke(f, "TxtRefdoc_Leave", Nothing, EventArgs.Empty)
        Assert.Equal("T-AR1", Ctl(f, "TxtArcode").Text)
        Assert.Equal(2, Ctl(f, "GridView").RowCount)
        Ui.Invoke(f, "SaveData")
        Assert.Equal("T-QT1", Db.Scalar("Select Refdoc From Salehead Where Docno='T-IV3'"))
        ' The quantity of 4 for T-ST1, not MakeSale's 2, shows that the lines came from the
        ' quotation.
        Assert.Equal(4D, CDec(Db.Scalar("Select Quan From Saledetail Where Docno='T-IV3' And Stcode='T-ST1'")))
    End Sub

    <Fact>
    Public Sub Credit_due_date_follows_after_a_used_quotation_is_refused()
        ' A sale head already naming T-QT1 as its reference marks the quotation as used before the
        ' screen opens; the constructor has removed any earlier T-IV3.
        Db.Exec("Insert Into Salehead (Docno, Refdoc) Values ('T-IV3', 'T-QT1')")
        ' Message boxes are answered No, which declines the used quotation.
        Ui.Answer(Function(w)
                      If w.GetType().Name <> "MessageBoxForm" Then Return False
                      w.DialogResult = DialogResult.No
                      Return True
                  End Function)
        Dim f = Open(Of SolveBex.Frm_sale)()
        Ctl(f, "TxtArcode").Text = "T-AR1"
        Ctl(f, "TxtRefdoc").Text = "T-QT1"
        Ui.Invoke(f, "TxtRefdoc_Leave", Nothing, EventArgs.Empty)
        ' Switching to credit after the refusal must still set the due date: the document date
        ' plus T-AR1's 30 credit days.
        Ctl(f, "ComboSaletype").SelectedIndex = 1
        Assert.Equal(CDate(Ctl(f, "TxtDays").DateTime).AddDays(30), CDate(Ctl(f, "TxtDateline").DateTime))
    End Sub

    <Fact>
    Public Sub Credit_quotation_loaded_into_a_cash_sale_screen_gets_the_customer_due_date()
        Ui.Answer()
        MakeQuotation("T-QT4").Close()
        ' The quotation becomes a credit one whose Dateline equals its own date. A due date of
        ' date plus 30 can then come only from the customer, not from the quotation.
        Db.Exec("Update Presalehead Set Saletype='2', Dateline=Days Where Docno='T-QT4'")
        Dim f = Open(Of SolveBex.Frm_sale)()
        ' The screen starts as cash; loading the credit quotation must switch it to index 1.
        Ctl(f, "ComboSaletype").SelectedIndex = 0
        Ctl(f, "TxtDocno").Text = "T-IV14"
        Ctl(f, "TxtRefdoc").Text = "T-QT4"
        Ui.Invoke(f, "TxtRefdoc_Leave", Nothing, EventArgs.Empty)
        Assert.Equal(1, Ctl(f, "ComboSaletype").SelectedIndex)
        Assert.Equal(CDate(Ctl(f, "TxtDays").DateTime).AddDays(30), CDate(Ctl(f, "TxtDateline").DateTime))
    End Sub

    <Fact>
    Public Sub Quotation_line_with_its_discount_cleared_is_saved()
        Ui.Answer()
        Dim q = Open(Of SolveBex.Frm_presale)()
        Ctl(q, "TxtDocno").Text = "T-QT3"
        Ctl(q, "TxtArcode").Text = "T-AR1"
        AddLine(q, "BtnAddItem_Click", "T-ST1", 4, 20)
        ' As on the sale screen, the cleared line discount is DBNull and must be saved as 0.
        Ctl(q, "GridView").SetFocusedRowCellValue(Ctl(q, "GridView").Columns("Reduceitemmoney"), DBNull.Value)
        Ui.Invoke(q, "SaveData")
        Assert.Equal(1L, Db.Scalar("Select Count(*) From Presaledetail Where Docno='T-QT3' And Reduceitemmoney=0"))
    End Sub

    <Fact>
    Public Sub Quotation_takes_the_running_promotion_not_a_member_one()
        ' One promotion is for members only, with Promotionexp 'N' and no dates. The other is for
        ' everyone, with Promotionexp 'Y', running from today to today. Both have Protype R1.
        Db.Exec("Insert Into Promotionhead (Promotioncode, Promotiondes, Promotionexp, Proformember, Protype) Values ('T-PM1', 'Members', 'N', 'Y', 'R1')")
        Db.Exec("Insert Into Promotionhead (Promotioncode, Promotiondes, Promotionexp, Proformember, Probeginday, Proendday, Protype) Values ('T-PR2', 'Everyone', 'Y', 'N', @p0, @p0, 'R1')", Date.Today)
        Ui.Answer()
        ' A new quotation screen, with no customer typed, must show T-PR2 as its promotion, not
        ' the member one.
        Assert.Equal("T-PR2", Ctl(Open(Of SolveBex.Frm_presale)(), "TxtPromotioncode").Text)
    End Sub

    ' A deposit of 500 from customer T-AR1, saved through Frm_ardeposit.
    Private Function MakeDeposit(docno As String) As SolveBex.Frm_ardeposit
        Dim f = Open(Of SolveBex.Frm_ardeposit)()
        Ctl(f, "TxtDocno").Text = docno
        Ctl(f, "TxtArcode").Text = "T-AR1"
        ' ShowArcode is run with the code itself instead of leaving the customer box.
        Ui.Invoke(f, "ShowArcode", "T-AR1")
        Ui.Invoke(f, "BtnAddItem_Click", Nothing, EventArgs.Empty)
        Dim g = Ctl(f, "GridView")
        ' The deposit line has a description and an amount of 500, which the cash rows must add up
        ' to.
        g.SetFocusedRowCellValue(g.Columns("Part"), "advance")
        g.SetFocusedRowCellValue(g.Columns("Deposit"), 500D)
        Ui.Invoke(f, "SaveData")
        Return f
    End Function

    <Fact>
    Public Sub Customer_deposit_is_saved_with_its_cash()
        Ui.Answer()
        MakeDeposit("T-DP1")
        Assert.Equal("T-AR1", Db.Scalar("Select Arcode From Ardeposithead Where Docno='T-DP1'"))
        ' The deposit's money is kept as cash rows under the deposit number, summing to the 500
        ' typed.
        Assert.Equal(500D, CDec(Db.Scalar("Select Sum(Cashmoney) From Cashdetail Where Refdoc='T-DP1'")))
    End Sub

    ' A debit (Frm_aradd) or credit (Frm_arreduce) note against a new credit sale: the first line's
    ' price or quantity changed. cardReduce is a reduction already on the sale's card line.
    Private Function MakeNote(Of T As {Form, New})(docno As String, sale As String, column As String, value As Decimal, Optional cardReduce As Decimal = 0) As T
        ' The note needs a saved credit sale to refer to, so one is made and closed first. With
        ' the default cardReduce of 0 the sale's card row is left as saved.
        MakeSale(sale, 1).Close()
        ' A non-zero cardReduce is written onto the sale's card row as a reduction already there.
        ' For example, 5 in the credit note test, which then expects 5 plus the note's Newall.
        If cardReduce <> 0 Then Db.Exec("Update Arcard Set Totalreduce=@p0 Where Refdoc=@p1", cardReduce, sale)
        Dim f = Open(Of T)()
        Ctl(f, "TxtDocno").Text = docno
        Ctl(f, "TxtSaledoc").Text = sale
        ' The sale number goes in TxtSaledoc, but the handler that loads it is TxtRefdoc_Leave. It
        ' must bring in the sale's two lines, which the assert checks before anything changes.
        Ui.Invoke(f, "TxtRefdoc_Leave", Nothing, EventArgs.Empty)
        Dim g = Ctl(f, "GridView")
        Assert.Equal(2, g.RowCount)
        g.FocusedRowHandle = 0
        ' Only the first line is edited: its price from 20 to 25 for the debit note, or its
        ' quantity from 2 to 1 for the credit notes.
        g.SetFocusedRowCellValue(g.Columns(column), value)
        Ui.Invoke(f, "SaveData")
        Return f
    End Function

    <Fact>
    Public Sub Debit_note_against_a_sale_raises_the_debt()
        Ui.Answer()
        MakeNote(Of SolveBex.Frm_aradd)("T-DN1", "T-IV4", "Price", 25D)
        Assert.Equal("T-IV4", Db.Scalar("Select Saledoc From Araddhead Where Docno='T-DN1'"))
        ' Raising the first line's price from 20 to 25 on 2 pieces must put a positive Totaladd on
        ' the sale's card row.
        Assert.True(CDec(Db.Scalar("Select Totaladd From Arcard Where Refdoc='T-IV4'")) > 0)
    End Sub

    <Fact>
    Public Sub Credit_note_against_a_sale_takes_goods_back()
        Ui.Answer()
        MakeNote(Of SolveBex.Frm_arreduce)("T-CN1", "T-IV5", "Quan", 1D)
        Assert.Equal("T-IV5", Db.Scalar("Select Saledoc From Arreducehead Where Docno='T-CN1'"))
        ' Cutting the first line from 2 pieces to 1 must bring 1 piece of T-ST1 back into stock
        ' under the note's number.
        Assert.Equal(1D, CDec(Db.Scalar("Select Sum(Instock) From Stcard Where Refdoc='T-CN1' And Stcode='T-ST1'")))
    End Sub

    <Fact>
    Public Sub Credit_note_adds_to_the_reduction_already_on_the_card()
        Ui.Answer()
        MakeNote(Of SolveBex.Frm_arreduce)("T-CN9", "T-IV32", "Quan", 1D, 5D)
        Dim newall = CDec(Db.Scalar("Select Newall From Arreducehead Where Docno='T-CN9'"))
        Assert.True(newall > 0)
        ' With 5 already on the card, the note's Newall is added to it, so Totalreduce must read 5
        ' + Newall rather than Newall alone.
        Assert.Equal(5D + newall, CDec(Db.Scalar("Select Totalreduce From Arcard Where Refdoc='T-IV32'")))
    End Sub

    ' A credit note's serial dialog over three serials of its line: two side by side unticked, then
    ' OK, both leave the note's serials (mySN) and the count is the one still ticked.
    <Fact>
    Public Sub Credit_note_serial_dialog_drops_two_adjacent_unticked_serials()
        Ui.Answer()
        ' The credit note screen is opened for the mySN table it keeps in myDataset, which the
        ' serial dialog reads.
        Open(Of SolveBex.Frm_arreduce)()
        Dim sn = M.myDataset.Tables("mySN")
        ' Three serials of item 1 in T-L1 are put straight into mySN, as if already taken for the
        ' note's first line.
        For Each s In {"T-SN-A", "T-SN-B", "T-SN-C"}
            Dim r = sn.NewRow()
            r("Item") = 1
            r("SN") = s
            r("SNLocation") = "T-L1"
            sn.Rows.Add(r)
        Next
        Dim f As New SolveBex.Frm_sntemparreduce
        ' TxtItem is set before Show so the item number is in place when the form loads, and
        ' DoEvents lets the pending load messages run.
        Ctl(f, "TxtItem").Value = 1D
        f.Show()
        Application.DoEvents()
        Dim g = Ctl(f, "GridView")
        ' Rows 0 and 1, side by side, are unticked with "N"; row 2 stays ticked.
        For i = 0 To 1
            g.FocusedRowHandle = i
            g.SetFocusedRowCellValue(g.Columns("Chktype"), "N")
        Next
        Ui.Invoke(f, "BtnOk_Click", Nothing, EventArgs.Empty)
        Assert.True(Ui.Messages.Count = 0, String.Join(" | ", Ui.Messages))
        ' Only T-SN-C must be left for item 1 in mySN once OK is pressed.
        Assert.Equal({"T-SN-C"}, sn.Rows.Cast(Of DataRow)().Where(Function(x) CInt(x("Item")) = 1).Select(Function(x) CStr(x("SN"))).ToArray())
        Assert.Equal("1", M.myFormParameterStrA)
    End Sub

    ' A billing invoice T-BLn over the credit sales given, picked through Frm_seekinvoice.
    Private Function MakeInvoice(docno As String, ParamArray sales() As String) As SolveBex.Frm_arinvoice
        ' Each sale is made as credit, so each leaves a card row the invoice can gather.
        Ui.Answer()
        For Each s In sales
            MakeSale(s, 1).Close()
        Next
        ' The pick window searches with RadioButton3 for "T-IV", which may list other rows too.
        ' Only rows whose Refdoc is one of the given sales are ticked "Y", and every other row is
        ' set to "N".
        Ui.Answer(Function(w)
                      If w.Name <> "Frm_seekinvoice" Then Return False
                      Ctl(w, "RadioButton3").Checked = True
                      Ctl(w, "TxtSeek").Text = "T-IV"
                      Ui.Invoke(w, "SeekData")
                      Dim sg = Ctl(w, "GridView")
                      For i = 0 To sg.RowCount - 1
                          sg.SetRowCellValue(i, "Chkselect", If(sales.Contains(CStr(sg.GetRowCellValue(i, "Refdoc"))), "Y", "N"))
                      Next
                      Ui.Invoke(w, "SelectData")
                      Return True
                  End Function)
        Dim f = Open(Of SolveBex.Frm_arinvoice)()
        Ctl(f, "TxtDocno").Text = docno
        Ctl(f, "TxtArcode").Text = "T-AR1"
        Ui.Invoke(f, "TxtArcode_Leave", Nothing, EventArgs.Empty)
        ' The card button opens Frm_seekinvoice, answered above, and the picked sales become the
        ' invoice's lines.
        Ui.Invoke(f, "BtnAddcard_Click", Nothing, EventArgs.Empty)
        Ui.Invoke(f, "SaveData")
        Return f
    End Function

    <Fact>
    Public Sub Billing_invoice_is_made_over_several_sales()
        MakeInvoice("T-BL1", "T-IV6", "T-IV7")
        ' Two picked sales give two detail lines, and both card rows must carry the invoice number
        ' in Refarinvoice.
        Assert.Equal(2L, Db.Scalar("Select Count(*) From Arinvoicedetail Where Docno='T-BL1'"))
        Assert.Equal(2L, Db.Scalar("Select Count(*) From Arcard Where Refarinvoice='T-BL1'"))
    End Sub

    <Fact>
    Public Sub Sale_taken_off_an_edited_billing_invoice_is_unlinked_from_it()
        Dim f = MakeInvoice("T-BL9", "T-IV30", "T-IV31")
        Ui.Answer()
        ' The saved invoice is loaded again for editing.
        Ui.Invoke(f, "ShowArinvoice", "T-BL9")
        Dim g = Ctl(f, "GridView")
        ' The two lines may come back in either order, so the row holding T-IV31 is found and
        ' focused before it is removed.
        g.FocusedRowHandle = If(CStr(g.GetRowCellValue(0, "Refdoc")) = "T-IV31", 0, 1)
        Ui.Invoke(f, "BtnRemoveItem_Click", Nothing, EventArgs.Empty)
        Ui.Invoke(f, "SaveData")
        Assert.Equal("T-IV30", Db.Scalar("Select Refdoc From Arinvoicedetail Where Docno='T-BL9'"))
        ' T-IV30 stays on the invoice, and the removed sale's card row must have Refarinvoice back
        ' to the empty string.
        Assert.Equal("", Db.Scalar("Select Refarinvoice From Arcard Where Refdoc='T-IV31'"))
    End Sub

    ' A receipt T-RCn paying the billing invoice given, in two payment lines, through Frm_arpay.
    Private Function MakeReceipt(docno As String, invoice As String) As SolveBex.Frm_arpay
        ' PayInTwoLines is the only handler for the receipt, splitting its payment into cash and
        ' cheque.
        Ui.Answer(AddressOf PayInTwoLines)
        Dim f = Open(Of SolveBex.Frm_arpay)()
        Ctl(f, "TxtDocno").Text = docno
        Ctl(f, "TxtArcode").Text = "T-AR1"
        ' The receipt's customer box also uses a handler named TxtApcode_Leave.
        Ui.Invoke(f, "TxtApcode_Leave", Nothing, EventArgs.Empty)
        Ctl(f, "TxtRefarinvoice").Text = invoice
        ' Leaving the invoice box loads the invoice's sales; with MakeInvoice's two sales that
        ' makes two rows.
        Ui.Invoke(f, "TxtRefarinvoice_Leave", Nothing, EventArgs.Empty)
        Assert.Equal(2, Ctl(f, "GridView").RowCount)
        ' The pay calculation runs before the money button, which opens the cash window that
        ' PayInTwoLines answers.
        Ui.Invoke(f, "BtnCalcPay_Click", Nothing, EventArgs.Empty)
        Ui.Invoke(f, "BtnAddMoney_Click", Nothing, EventArgs.Empty)
        Ui.Invoke(f, "SaveData")
        Return f
    End Function

    <Fact>
    Public Sub Receipt_pays_the_billing_invoice_with_several_payment_lines()
        MakeInvoice("T-BL2", "T-IV8", "T-IV9").Close()
        MakeReceipt("T-RC1", "T-BL2")
        Assert.Equal(2L, Db.Scalar("Select Count(*) From Arpaydetail Where Docno='T-RC1'"))
        Assert.Equal(2L, Db.Scalar("Select Count(*) From Cashdetail Where Refdoc='T-RC1'"))
        ' Paying the invoice in full brings both sales' Totalcredit on the card to 0.
        Assert.Equal(0D, CDec(Db.Scalar("Select Sum(Totalcredit) From Arcard Where Refdoc In ('T-IV8','T-IV9')")))
    End Sub

    <Fact>
    Public Sub Receipt_is_edited_with_an_apostrophe_in_its_comment()
        MakeInvoice("T-BL8", "T-IV33", "T-IV34").Close()
        Dim f = MakeReceipt("T-RC8", "T-BL8")
        Ui.Answer()
        ' The receipt is loaded and saved a second time, now with a comment containing an
        ' apostrophe. The comment must come back from Arpayhead exactly as typed.
        Ui.Invoke(f, "ShowArpay", "T-RC8")
        Ctl(f, "TxtComments").Text = "Somchai's cheque"
        Ui.Invoke(f, "SaveData")
        Assert.Equal("Somchai's cheque", Db.Scalar("Select Comments From Arpayhead Where Docno='T-RC8'"))
    End Sub

    <Fact>
    Public Sub Customer_card_shows_the_open_sales()
        Ui.Answer()
        MakeSale("T-IV10", 1).Close()
        Dim f = Open(Of SolveBex.Frm_arcard)()
        Ctl(f, "TxtArcode").Text = "T-AR1"
        Ui.Invoke(f, "TxtArcode_Leave", Nothing, EventArgs.Empty)
        ' At least one row is expected, the credit sale just made.
        Assert.True(Ctl(f, "GridView").RowCount >= 1)
    End Sub

    ' Frm_seekarcard closed from its window after its captions were edited (Ctrl+L) picks nothing:
    ' the customer card on screen stays as it is.
    <Fact>
    Public Sub Customer_search_closed_after_Ctrl_L_leaves_the_card()
        Ui.Answer()
        MakeSale("T-IV12", 1).Close()
        Dim f = Open(Of SolveBex.Frm_arcard)()
        Ctl(f, "TxtArcode").Text = "T-AR1"
        Ui.Invoke(f, "TxtArcode_Leave", Nothing, EventArgs.Empty)
        ' The row count before the search is kept, to compare with after the search window closes
        ' without a pick.
        Dim rows = CInt(Ctl(f, "GridView").RowCount)
        Assert.True(rows >= 1)
        Ui.Answer(Function(w)
                      ' Any Frm_language window, the caption editor here, is closed at once.
                      If w.GetType().Name = "Frm_language" Then
                          w.Close()
                          Return True
                      End If
                      If w.Name <> "Frm_seekarcard" Then Return False
                      ' Ctrl+L is sent to the search window's KeyDown with the window as sender,
                      ' and the window is then closed with nothing picked.
                      Ui.Invoke(w, "Frm_seekarcard_KeyDown", w, New KeyEventArgs(Keys.Control Or Keys.L))
                      w.Close()
                      Return True
                  End Function)
        Ui.Invoke(f, "BtnSeekArcode_Click", Nothing, EventArgs.Empty)
        ' The card must show the same number of rows and no message.
        Assert.Equal(rows, CInt(Ctl(f, "GridView").RowCount))
        Assert.Empty(Ui.Messages)
    End Sub

    ' Frm_seekarcard's "2 = open balances only" leaves out a customer whose card rows add up to 0.
    <Fact>
    Public Sub Customer_card_search_for_open_balances_leaves_out_a_settled_customer()
        Ui.Answer()
        ' T-AR2 exists only for this test; the constructor clears it with the other T- customers.
        Db.Exec("Insert Into Arcode (Arcode, Artitle, Arname) Values ('T-AR2', 'Co.', 'Customer Two')")
        ' T-AR1 owes 60. T-AR2 has 500 and -500, which add up to 0, so only T-AR1 has an open
        ' balance.
        Db.Exec("Insert Into Arcard (Arcode, Refdoc, Days, Totalmoney, Totalpayment, Totalcredit, Status) Values " &
                "('T-AR1', 'T-IV40', '2001-01-10', 60, 0, 60, 'X'), ('T-AR2', 'T-IV41', '2001-01-10', 500, 0, 500, 'X'), ('T-AR2', 'T-RD41', '2001-01-11', -500, 0, -500, 'X')")
        Dim f = Open(Of SolveBex.Frm_seekarcard)()
        ' RadioButton2 is chosen, with "T-AR" as the search text. ComboShow index 1 is the "open
        ' balances only" choice.
        Ctl(f, "RadioButton2").Checked = True
        Ctl(f, "ComboShow").SelectedIndex = 1
        Ctl(f, "TxtSeek").Text = "T-AR"
        Ui.Invoke(f, "SeekData")
        Dim g = Ctl(f, "GridView")
        ' The grid must list T-AR1 alone.
        Assert.Equal({"T-AR1"}, Enumerable.Range(0, g.RowCount).Select(Function(i) CStr(g.GetRowCellValue(i, "Arcode"))).ToArray())
        Assert.Empty(Ui.Messages)
    End Sub

    ' The sale's card button starts the ID card reader beside the program (its card: SmartCard.txt);
    ' its timer reads id.txt and finds the customer by the card's tax ID.
    <Fact>
    Public Sub Sale_takes_the_customer_from_the_smart_card()
        Dim card = IO.Path.Combine(Application.StartupPath, "SmartCard.txt")
        ' The first field of the card line is T-AR1's tax ID from the constructor, which is how
        ' the customer must be found.
        IO.File.WriteAllText(card, "1234567890123,Co.,Customer,One,,,,01/01/1980,1,,,Road 1,City")
        ' Any id.txt left from an earlier run is deleted first, so the timer cannot read an old
        ' one.
        IO.File.Delete(IO.Path.Combine(Application.StartupPath, "id.txt"))
        ' mySmartcardTime is set to 1000 for the card button's timer.
        M.mySmartcardTime = 1000
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_sale)()
        Ui.Invoke(f, "BtnSmartCard_Click", Nothing, EventArgs.Empty)
        ' The test waits up to 10000 for the customer box to show T-AR1, and deletes the card file
        ' afterwards.
        Ui.WaitFor(Function() CStr(Ctl(f, "TxtArcode").Text) = "T-AR1", 10000)
        IO.File.Delete(card)
        Assert.Empty(Ui.Messages)
        Assert.Equal("T-AR1", CStr(Ctl(f, "TxtArcode").Text))
    End Sub

    <Fact>
    Public Sub PromptPay_QR_is_made_for_an_amount()
        Ui.Answer()
        Dim f As New SolveBex.Frm_promptpay
        ' The amount is typed before Show so it is in place when the form loads. The QR control's
        ' BinaryData is then read back as UTF-8 text.
        Ctl(f, "TxtMoney").Text = "150.50"
        f.Show()
        Application.DoEvents()
        Dim payload = System.Text.Encoding.UTF8.GetString(CType(Ctl(f, "QRCode").BinaryData, Byte()))
        Assert.StartsWith("00020101021129370016A0000006770101110113006681234567858", payload)
        ' The payload must carry the typed amount 150.50 as text.
        Assert.Contains("5406150.50", payload)
        ' The payload must end with 6304 and four uppercase hex digits.
        Assert.Matches("6304[0-9A-F]{4}$", payload)
        Assert.Empty(Ui.Messages)
    End Sub

    <Fact>
    Public Sub PromptPay_QR_checksum_keeps_its_leading_zeros()
        ' 6.29 gives the checksum 004E.
        Ui.Answer()
        Dim f As New SolveBex.Frm_promptpay
        Ctl(f, "TxtMoney").Text = "6.29"
        f.Show()
        Application.DoEvents()
        Dim payload = System.Text.Encoding.UTF8.GetString(CType(Ctl(f, "QRCode").BinaryData, Byte()))
        ' A checksum below 1000 in hex must still take four digits. The end of the payload is
        ' compared whole, so a short "4E" would fail.
        Assert.EndsWith("54046.2953037646304004E", payload)
    End Sub

    <Fact>
    Public Sub Sale_is_found_edited_printed_and_cancelled()
        Ui.Answer()
        MakeSale("T-IV11", 1).Close()
        Dim printed = ""
        Ui.Answer(Function(w)
                      ' The sale picker searches by document number (RadioButton4) and
                      ' double-clicks the found row to load it.
                      If w.Name = "Frm_seeksale" Then
                          Ctl(w, "RadioButton4").Checked = True
                          Ctl(w, "TxtSeek").Text = "T-IV11"
                          Ui.Invoke(w, "SeekData")
                          Ui.Invoke(w, "GridView_DoubleClick", Nothing, EventArgs.Empty)
                          Return True
                      End If
                      ' The report window is recognised by a title containing ".mrt". The text of
                      ' its controls is joined so the test can look for the number and the
                      ' customer name.
                      If w.Text.Contains(".mrt") Then
                          printed = String.Join(vbLf, w.Controls.Cast(Of Control)().Select(Function(c) c.Text))
                          w.Close()
                          Return True
                      End If
                      Return False
                  End Function)
        Dim f = Open(Of SolveBex.Frm_sale)()
        ' Seeking must load T-IV11 with both of its lines.
        Ui.Invoke(f, "BtnSeek_Click", Nothing, EventArgs.Empty)
        Assert.Equal("T-IV11", Ctl(f, "TxtDocno").Text)
        Assert.Equal(2, Ctl(f, "GridView").RowCount)
        Ctl(f, "TxtComments").Text = "edited"
        Ui.Invoke(f, "SaveData")
        Assert.Equal("edited", Db.Scalar("Select Comments From Salehead Where Docno='T-IV11'"))
        ' The sale is shown again from the tables before printing, so the print uses the saved
        ' data.
        Ui.Invoke(f, "ShowSale", "T-IV11")
        Ui.Invoke(f, "PrintData", "P")
        Assert.Contains("T-IV11", printed)
        Assert.Contains("Customer One", printed)
        ' Cancelling keeps the head with Salestatus "C" but must remove the sale's stock card and
        ' customer card rows.
        Ui.Invoke(f, "DeleteData")
        Assert.Equal("C", Db.Scalar("Select Salestatus From Salehead Where Docno='T-IV11'"))
        Assert.Equal(0L, Db.Scalar("Select Count(*) From Stcard Where Refdoc='T-IV11'"))
        Assert.Equal(0L, Db.Scalar("Select Count(*) From Arcard Where Refdoc='T-IV11'"))
    End Sub

    ' Sale T-IVn of T-AR1 that redeemed 50 member points (T-AR1 has 50 left, member T-AR2 has 100),
    ' shown for editing with its customer box changed to T-AR2.
    Private Function SaleWithRedeemedPointsMovedToAnotherMember(docno As String) As SolveBex.Frm_sale
        Ui.Answer()
        MakeSale(docno, 1).Close()
        ' T-AR2 is a second customer with its own tax ID and the same credit terms as T-AR1.
        Db.Exec("Insert Into Arcode (Arcode, Artitle, Arname, Araddr1, Araddr2, Artaxid, Arbranchcode, Arcreditmoney, Arcreditday) Values ('T-AR2', 'Co.', 'Customer Two', 'Road 2', 'City', '1234567890124', '00000', 100000, 30)")
        Db.Exec("Delete From Armember Where Arcode Like 'T-%'")
        ' T-AR1 has 50 left after redeeming 50, so it held 100 before the sale; T-AR2 has 100.
        Db.Exec("Insert Into Armember (Arcode, Memberscore) Values ('T-AR1', 50), ('T-AR2', 100)")
        ' A points line (Reducetype '3') of 50 is written onto the saved sale directly, as if the
        ' sale had redeemed it.
        Db.Exec("Insert Into Salereduce (Docno, Item, Reducetype, Refreduce, Amountmoney, Reducerate, Reducemoney, Remainmoney) Values (@p0, 1, '3', '', 0, 50, 0, 0)", docno)
        Dim f = Open(Of SolveBex.Frm_sale)()
        Ui.Invoke(f, "ShowSale", docno)
        ' The user leaves the document number box for the customer box (its Leave shows the sale again).
        Ctl(f, "TxtArcode").Focus()
        Ctl(f, "TxtArcode").Text = "T-AR2"
        Ui.Invoke(f, "TxtArcode_Leave", Nothing, EventArgs.Empty)
        Return f
    End Function

    <Fact>
    Public Sub Edited_sale_moved_to_another_member_gives_the_redeemed_points_back_to_the_first()
        Dim f = SaleWithRedeemedPointsMovedToAnotherMember("T-IV15")
        ' On save, T-AR1 gets its 50 back (50 + 50 = 100) and T-AR2 pays them (100 - 50 = 50).
        Ui.Invoke(f, "SaveData")
        Assert.Equal("T-AR2", Db.Scalar("Select Arcode From Salehead Where Docno='T-IV15'"))
        Assert.Equal(100D, CDec(Db.Scalar("Select Memberscore From Armember Where Arcode='T-AR1'")))
        Assert.Equal(50D, CDec(Db.Scalar("Select Memberscore From Armember Where Arcode='T-AR2'")))
        Db.Exec("Delete From Armember Where Arcode Like 'T-%'")
    End Sub

    <Fact>
    Public Sub Deleted_sale_gives_the_redeemed_points_back_to_its_own_member()
        Dim f = SaleWithRedeemedPointsMovedToAnotherMember("T-IV16")
        ' Deleting instead gives the 50 back to T-AR1, the sale's saved customer, and leaves T-AR2
        ' at 100, even though the customer box shows T-AR2.
        Ui.Invoke(f, "DeleteData")
        Assert.Equal("C", Db.Scalar("Select Salestatus From Salehead Where Docno='T-IV16'"))
        Assert.Equal(100D, CDec(Db.Scalar("Select Memberscore From Armember Where Arcode='T-AR1'")))
        Assert.Equal(100D, CDec(Db.Scalar("Select Memberscore From Armember Where Arcode='T-AR2'")))
        Db.Exec("Delete From Armember Where Arcode Like 'T-%'")
    End Sub

    <Fact>
    Public Sub Lot_picked_while_editing_a_sale_is_listed_once_when_its_window_opens_again()
        ' T-LOT is a lot item (SNtype 'F'), with one lot LOT-1 of 10 pieces in T-L1 from a
        ' receiving document T-RR1.
        Db.Exec("Insert Into Stcodemain (Stcode, Stdes, Stgroupcode, Cuttype, Costtype, Stdcost, Stcount, Locationmain, SNtype, Stminus, Vatcalc) Values ('T-LOT', 'T-LOT', '', 'Y', '1', 10, 'pc', 'T-L1', 'F', 'Y', 'Y')")
        Db.Exec("Insert Into Stcodecount (Stcode, Stitem, Usecount, Stcut, PriceA, Barcodeitem) Values ('T-LOT', 1, 'pc', 1, 20, 'T-LOT')")
        Db.Exec("Insert Into Stcard (Days, Times, Srcdoc, Refdoc, Stcode, Locationcode, Instock, Incost, Insumcost, Inseries, Lotremain, SNstatus, Stcarditem) Values ('2026-01-01', '08:00:00', 'Frm_recv', 'T-RR1', 'T-LOT', 'T-L1', 10, 5, 50, 'LOT-1', 10, 'Y', 9001)")
        Ui.Answer()
        Ui.NoLanguageFile("Frm_salelotnumber")
        ' MakeSale uses only the plain items, so the lot window first appears when the T-LOT line
        ' goes in below.
        MakeSale("T-IV17", 1).Close()
        ' rows keeps the number of lots the window lists at each opening.
        Dim rows As New List(Of Integer)
        Ui.Answer(Function(w)
                      If w.Name <> "Frm_salelotnumber" Then Return False
                      Dim lg = Ctl(w, "GridView")
                      ' Opened again: the lots in stock are listed anew, as its refresh button does.
                      If rows.Count > 0 Then Ui.Invoke(w, "ShowLotno", "Y")
                      rows.Add(lg.RowCount)
                      ' Each opening takes 3 from the first listed lot and presses OK.
                      lg.SetRowCellValue(0, "Lotquan", 3)
                      Ui.Invoke(w, "BtnOk_Click", Nothing, EventArgs.Empty)
                      ' A lot listed twice is refused as a duplicate and the window stays open.
                      If w.Visible Then w.Close()
                      Return True
                  End Function)
        Dim f = Open(Of SolveBex.Frm_sale)()
        Ui.Invoke(f, "ShowSale", "T-IV17")
        ' Adding a T-LOT line to the loaded sale brings up the lot window the first time, and
        ' ShowSalelot brings it up again.
        Ui.Invoke(f, "BtnAddItem_Click", Nothing, EventArgs.Empty)
        Dim g = Ctl(f, "GridView")
        g.FocusedRowHandle = g.RowCount - 1
        g.SetFocusedRowCellValue(g.Columns("Stcode"), "T-LOT")
        Ui.Invoke(f, "ShowSalelot")
        ' One lot listed at both openings, not the picked lot shown twice at the second.
        Assert.Equal({1, 1}, rows.ToArray())
    End Sub

    <Fact>
    Public Sub Discount_calculator_opens_on_a_line_whose_discount_was_cleared()
        ' opened records whether the discount calculator appeared; it is closed without changes.
        Dim opened = False
        Ui.Answer(Function(w)
                      If w.Name <> "Frm_calcreduce" Then Return False
                      opened = True
                      w.Close()
                      Return True
                  End Function)
        Dim f = Open(Of SolveBex.Frm_sale)()
        AddLine(f, "BtnAddItem_Click", "T-ST1", 2, 20)
        Dim g = Ctl(f, "GridView")
        ' The line's discount is cleared to DBNull before the calculator button is pressed.
        g.SetFocusedRowCellValue(g.Columns("Reduceitemmoney"), DBNull.Value)
        Ui.Invoke(f, "RpReduceitemmoney_ButtonClick", Nothing, Nothing)
        Assert.True(opened)
        ' The line amount must stay at 2 × 20 = 40 after the calculator closes.
        Assert.Equal(40D, CDec(g.GetFocusedRowCellValue("Amount")))
    End Sub

    <Fact>
    Public Sub Sale_without_lines_or_customer_is_refused()
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_sale)()
        Ctl(f, "TxtDocno").Text = "T-IV12"
        Ctl(f, "TxtTaxdoc").Text = "T-IV12"
        Ctl(f, "ComboSaletype").SelectedIndex = 1
        ' A credit sale with no lines must be refused with the form's mWarningMsg2.
        Ui.Invoke(f, "SaveData")
        Assert.Equal(Ui.Member(f, "mWarningMsg2"), Ui.LastMessage)
        AddLine(f, "BtnAddItem_Click", "T-ST1", 1, 20)
        ' With one line but no customer it must be refused with mWarningMsg7, and no head is
        ' written either time.
        Ui.Invoke(f, "SaveData")
        Assert.Equal(Ui.Member(f, "mWarningMsg7"), Ui.LastMessage)
        Assert.Equal(0L, Db.Scalar("Select Count(*) From Salehead Where Docno='T-IV12'"))
    End Sub

    <Fact>
    Public Sub Menu_entries_open_the_sales_forms()
        Ui.Answer()
        Dim main As New SolveBex.Frm_main
        Ctl(main, "DataStatus").Text = "C-Database Status"
        For Each handler In {"ToolsBtnPresale_Click", "ToolsBtnSale_Click", "ToolsBtnArdeposit_Click", "ToolsBtnArcard_Click", "ToolsBtnArpay_Click",
                                 "ToolsBtnArreduce_Click", "ToolsBtnAradd_Click", "ToolsBtnArinvoice_Click", "ToolsBtnCalcinvoice_Click"}
            ' Each handler runs once, in order. The test expects one MDI child per handler, in the
            ' same order, by form name.
            Ui.Invoke(main, handler, Nothing, EventArgs.Empty)
        Next
        Assert.Equal({"Frm_presale", "Frm_sale", "Frm_ardeposit", "Frm_arcard", "Frm_arpay", "Frm_arreduce", "Frm_aradd", "Frm_arinvoice", "Frm_calcinvoice"}, main.MdiChildren.Select(Function(c) c.Name).ToArray())
    End Sub

    ' Finds the document through the form's seek button and its picker (by document number), then
    ' prints it; returns the listing that the report window showed.
    Private Function FindAndPrint(f As Form, picker As String, docno As String) As String
        Dim printed = ""
        Ui.Answer(Function(w)
                      If w.Name = picker Then
                          Ctl(w, "RadioButton4").Checked = True
                          Ctl(w, "TxtSeek").Text = docno
                          Ui.Invoke(w, "SeekData")
                          Ui.Invoke(w, "GridView_DoubleClick", Nothing, EventArgs.Empty)
                          Return True
                      End If
                      If w.Text.Contains(".mrt") Then
                          printed = String.Join(vbLf, w.Controls.Cast(Of Control)().Select(Function(c) c.Text))
                          w.Close()
                          Return True
                      End If
                      Return False
                  End Function)
        ' ClearText empties the screen first, so the document number asserted next must have come
        ' from the picker, not from the save that made the document.
        Ui.Invoke(f, "ClearText")
        Ui.Invoke(f, "BtnSeek_Click", Nothing, EventArgs.Empty)
        Assert.Equal(docno, Ctl(f, "TxtDocno").Text)
        ' "P" is passed to PrintData; the report window that follows is read and closed by the
        ' handler above.
        Ui.Invoke(f, "PrintData", "P")
        Assert.Contains(docno, printed)
        Return printed
    End Function

    <Fact>
    Public Sub Quotation_is_found_printed_and_cancelled()
        Ui.Answer()
        Dim f = MakeQuotation("T-QT2")
        FindAndPrint(f, "Frm_seekpresale", "T-QT2")
        Ui.Invoke(f, "DeleteData")
        ' Cancelling a quotation removes its head row, whereas a cancelled sale keeps its head
        ' marked "C".
        Assert.Equal(0L, Db.Scalar("Select Count(*) From Presalehead Where Docno='T-QT2'"))
    End Sub

    <Fact>
    Public Sub Deposit_is_found_printed_and_cancelled()
        Ui.Answer()
        Dim f = MakeDeposit("T-DP2")
        FindAndPrint(f, "Frm_seekardeposit", "T-DP2")
        Ui.Invoke(f, "DeleteData")
        Assert.Equal(0L, Db.Scalar("Select Count(*) From Ardeposithead Where Docno='T-DP2'"))
        ' Both the deposit's head and its cash rows must be gone.
        Assert.Equal(0L, Db.Scalar("Select Count(*) From Cashdetail Where Refdoc='T-DP2'"))
    End Sub

    <Fact>
    Public Sub Debit_note_is_found_printed_and_cancelled()
        Ui.Answer()
        Dim f = MakeNote(Of SolveBex.Frm_aradd)("T-DN2", "T-IV13", "Price", 25D)
        FindAndPrint(f, "Frm_seekaradd", "T-DN2")
        Ui.Invoke(f, "DeleteData")
        Assert.Equal(0L, Db.Scalar("Select Count(*) From Araddhead Where Docno='T-DN2'"))
        ' With the debit note gone, the sale's Totaladd must be back to 0.
        Assert.Equal(0D, CDec(Db.Scalar("Select Totaladd From Arcard Where Refdoc='T-IV13'")))
    End Sub

    <Fact>
    Public Sub Credit_note_is_found_printed_and_cancelled()
        Ui.Answer()
        Dim f = MakeNote(Of SolveBex.Frm_arreduce)("T-CN2", "T-IV14", "Quan", 1D)
        FindAndPrint(f, "Frm_seekarreduce", "T-CN2")
        Ui.Invoke(f, "DeleteData")
        Assert.Equal(0L, Db.Scalar("Select Count(*) From Arreducehead Where Docno='T-CN2'"))
        ' The credit note's stock card rows must be removed with it.
        Assert.Equal(0L, Db.Scalar("Select Count(*) From Stcard Where Refdoc='T-CN2'"))
    End Sub

    <Fact>
    Public Sub Billing_invoice_is_found_printed_and_cancelled()
        Dim f = MakeInvoice("T-BL3", "T-IV15", "T-IV16")
        FindAndPrint(f, "Frm_seekarinvoice", "T-BL3")
        Ui.Invoke(f, "DeleteData")
        Assert.Equal(0L, Db.Scalar("Select Count(*) From Arinvoicehead Where Docno='T-BL3'"))
        ' The billing invoice's head and lines must both be removed.
        Assert.Equal(0L, Db.Scalar("Select Count(*) From Arinvoicedetail Where Docno='T-BL3'"))
    End Sub

    <Fact>
    Public Sub Receipt_is_found_printed_and_cancelled()
        MakeInvoice("T-BL4", "T-IV17", "T-IV18").Close()
        Dim f = MakeReceipt("T-RC2", "T-BL4")
        FindAndPrint(f, "Frm_seekarpay", "T-RC2")
        Ui.Invoke(f, "DeleteData")
        Assert.Equal(0L, Db.Scalar("Select Count(*) From Cashdetail Where Refdoc='T-RC2'"))
        ' With the receipt cancelled, the two sales must owe money on the card again.
        Assert.True(CDec(Db.Scalar("Select Sum(Totalcredit) From Arcard Where Refdoc In ('T-IV17','T-IV18')")) > 0)
    End Sub

    <Fact>
    Public Sub Credit_sale_of_lot_and_serial_items_takes_them_from_the_stock_card()
        For Each s In {"T-LOT", "T-SN"}
            ' T-LOT is made a lot item ('F') and T-SN a serial item ('Y'); otherwise both are like
            ' the seeded items.
            Db.Exec("Insert Into Stcodemain (Stcode, Stdes, Stgroupcode, Cuttype, Costtype, Stdcost, Stcount, Locationmain, SNtype, Stminus, Vatcalc) Values (@p0, @p0, '', 'Y', '1', 10, 'pc', 'T-L1', @p1, 'Y', 'Y')", s, If(s = "T-LOT", "F", "Y"))
            Db.Exec("Insert Into Stcodecount (Stcode, Stitem, Usecount, Stcut, PriceA, Barcodeitem) Values (@p0, 1, 'pc', 1, 20, @p0)", s)
        Next
        ' Stock on hand: a lot of ten and two serial numbers, received earlier.
        Db.Exec("Insert Into Stcard (Days, Times, Srcdoc, Refdoc, Stcode, Locationcode, Instock, Incost, Insumcost, Inseries, Lotremain, SNstatus, Stcarditem) Values ('2026-01-01', '08:00:00', 'Frm_recv', 'T-RR1', 'T-LOT', 'T-L1', 10, 5, 50, 'LOT-1', 10, 'Y', 9001)")
        ' Serials SN-1 and SN-2 are one piece each, with Lotremain 0.
        Db.Exec("Insert Into Stcard (Days, Times, Srcdoc, Refdoc, Stcode, Locationcode, Instock, Incost, Insumcost, Inseries, Lotremain, SNstatus, Stcarditem) Values ('2026-01-01', '08:00:00', 'Frm_recv', 'T-RR1', 'T-SN', 'T-L1', 1, 20, 20, 'SN-1', 0, 'Y', 9002)")
        Db.Exec("Insert Into Stcard (Days, Times, Srcdoc, Refdoc, Stcode, Locationcode, Instock, Incost, Insumcost, Inseries, Lotremain, SNstatus, Stcarditem) Values ('2026-01-01', '08:00:00', 'Frm_recv', 'T-RR1', 'T-SN', 'T-L1', 1, 20, 20, 'SN-2', 0, 'Y', 9003)")
        Dim seen As New List(Of String)
        ' The name of every window other than a message box is recorded in order; message boxes
        ' get False and are not recorded.
        Ui.Answer(Function(w)
                      If w.GetType().Name = "MessageBoxForm" Then Return False
                      seen.Add(w.Name)
                      If w.Name = "Frm_salelotnumber" Then
                          ' The lot window takes 3 from the first listed lot.
                          Ctl(w, "GridView").SetRowCellValue(0, "Lotquan", 3)
                          Ui.Invoke(w, "BtnOk_Click", Nothing, EventArgs.Empty)
                          Return True
                      End If
                      If w.Name = "Frm_sntempsale" Then
                          ' The serial window is searched first, then its first serial is ticked
                          ' and confirmed.
                          Ui.Invoke(w, "BtnSeek_Click", Nothing, EventArgs.Empty)
                          Ctl(w, "GridView").SetRowCellValue(0, "Chktype", "Y")
                          Ui.Invoke(w, "BtnOk_Click", Nothing, EventArgs.Empty)
                          Return True
                      End If
                      Return False
                  End Function)
        Dim f = Open(Of SolveBex.Frm_sale)()
        Ctl(f, "TxtDocno").Text = "T-IV19"
        Ctl(f, "TxtTaxdoc").Text = "T-IV19"
        Ctl(f, "TxtArcode").Text = "T-AR1"
        Ui.Invoke(f, "TxtArcode_Leave", Nothing, EventArgs.Empty)
        Ctl(f, "ComboSaletype").SelectedIndex = 1
        ' The lines get only their item codes. The windows they bring up are answered above: lot,
        ' serial, then lot again for L001.
        For Each s In {"T-LOT", "T-SN", "L001"}
            Ui.Invoke(f, "BtnAddItem_Click", Nothing, EventArgs.Empty)
            Dim g = Ctl(f, "GridView")
            g.FocusedRowHandle = g.RowCount - 1
            g.SetFocusedRowCellValue(g.Columns("Stcode"), s)
        Next
        Ui.Invoke(f, "SaveData")
        Assert.Equal({"Frm_salelotnumber", "Frm_sntempsale", "Frm_salelotnumber"}, seen.ToArray())
        ' The seed lot item's lot line keeps its seed location (01).
        Assert.Equal("01", Db.Scalar("Select Lotlocation From Salelotno Where Docno='T-IV19' And Stcode='L001'"))
        ' Taking 3 from LOT-1 leaves 10 - 3 = 7 on its stock card row, and SN-1 must be marked "N"
        ' once sold.
        Assert.Equal(3D, CDec(Db.Scalar("Select Lotquan From Salelotno Where Docno='T-IV19' And Lotno='LOT-1'")))
        Assert.Equal("SN-1", Db.Scalar("Select SN From SaleSN Where Docno='T-IV19'"))
        Assert.Equal(7D, CDec(Db.Scalar("Select Lotremain From Stcard Where Stcode='T-LOT' And Inseries='LOT-1'")))
        Assert.Equal("N", Db.Scalar("Select SNstatus From Stcard Where Stcode='T-SN' And Inseries='SN-1'"))
        ' The card's credit must equal the sale's total.
        Assert.Equal(CDec(Db.Scalar("Select Totalall From Salehead Where Docno='T-IV19'")), CDec(Db.Scalar("Select Totalcredit From Arcard Where Refdoc='T-IV19'")))
    End Sub

    ' A sale's serial dialog once the sale has a credit note: the stock's serials are not listed to
    ' pick, at its opening (no serial picked yet) nor on a refresh of its location list.
    <Fact>
    Public Sub Sale_serial_dialog_lists_no_stock_serials_once_the_sale_has_a_credit_note()
        Db.Exec("Insert Into Stcodemain (Stcode, Stdes, Stgroupcode, Cuttype, Costtype, Stdcost, Stcount, Locationmain, SNtype, Stminus, Vatcalc) Values ('T-SN', 'T-SN', '', 'Y', '1', 10, 'pc', 'T-L1', 'Y', 'Y', 'Y')")
        Db.Exec("Insert Into Stcard (Days, Times, Srcdoc, Refdoc, Stcode, Locationcode, Instock, Incost, Insumcost, Inseries, Lotremain, SNstatus, Stcarditem) Values ('2026-01-01', '08:00:00', 'Frm_recv', 'T-RR1', 'T-SN', 'T-L1', 1, 20, 20, 'SN-1', 0, 'Y', 9002)")
        ' A credit note head T-CN7 naming sale T-IV40 is all that marks the sale as having a
        ' credit note.
        Db.Exec("Insert Into Arreducehead (Arcode, Docno, Saledoc) Values ('T-AR1', 'T-CN7', 'T-IV40')")
        Ui.Answer()
        Open(Of SolveBex.Frm_sale)() ' the sale, whose serial table (mySN) the dialog reads
        Dim f As New SolveBex.Frm_sntempsale
        ' The document, item code and item number are set before Show, so they are in place when
        ' the dialog loads.
        Ctl(f, "TxtDocno").Text = "T-IV40"
        Ctl(f, "TxtStcode").Text = "T-SN"
        Ctl(f, "TxtItem").Value = 1D
        f.Show()
        Application.DoEvents()
        ' No serial is listed at opening, nor after the location list is refreshed, though SN-1 is
        ' in stock with SNstatus 'Y'.
        Assert.Equal(0, Ctl(f, "GridView").RowCount)
        Ui.Invoke(f, "BtnRefreshLocationseek_Click", Nothing, EventArgs.Empty)
        Assert.Equal(0, Ctl(f, "GridView").RowCount)
        Assert.True(Ui.Messages.Count = 0, String.Join(" | ", Ui.Messages))
    End Sub

    ' A credit note loaded from a sale of three from a lot takes the sale's lot with it: saved as
    ' loaded, the three go back to the lot.
    <Fact>
    Public Sub Credit_note_takes_the_lots_of_its_sale()
        Db.Exec("Insert Into Stcodemain (Stcode, Stdes, Stgroupcode, Cuttype, Costtype, Stdcost, Stcount, Locationmain, SNtype, Stminus, Vatcalc) Values ('T-LOT', 'T-LOT', '', 'Y', '1', 10, 'pc', 'T-L1', 'F', 'Y', 'Y')")
        Db.Exec("Insert Into Stcodecount (Stcode, Stitem, Usecount, Stcut, PriceA, Barcodeitem) Values ('T-LOT', 1, 'pc', 1, 20, 'T-LOT')")
        Db.Exec("Insert Into Stcard (Days, Times, Srcdoc, Refdoc, Stcode, Locationcode, Instock, Incost, Insumcost, Inseries, Lotremain, SNstatus, Stcarditem) Values ('2026-01-01', '08:00:00', 'Frm_recv', 'T-RR1', 'T-LOT', 'T-L1', 10, 5, 50, 'LOT-1', 10, 'Y', 9001)")
        Ui.Answer(Function(w)
                      If w.Name <> "Frm_salelotnumber" Then Return False
                      ' The lot window takes 3 from the first listed lot.
                      Ctl(w, "GridView").SetRowCellValue(0, "Lotquan", 3)
                      Ui.Invoke(w, "BtnOk_Click", Nothing, EventArgs.Empty)
                      Return True
                  End Function)
        Dim s = Open(Of SolveBex.Frm_sale)()
        Ctl(s, "TxtDocno").Text = "T-IV24"
        Ctl(s, "TxtTaxdoc").Text = "T-IV24"
        Ctl(s, "TxtArcode").Text = "T-AR1"
        Ui.Invoke(s, "TxtArcode_Leave", Nothing, EventArgs.Empty)
        Ctl(s, "ComboSaletype").SelectedIndex = 1
        Ui.Invoke(s, "BtnAddItem_Click", Nothing, EventArgs.Empty)
        ' The single line gets T-LOT as its code, and the lot window answered above takes 3.
        Ctl(s, "GridView").SetFocusedRowCellValue(Ctl(s, "GridView").Columns("Stcode"), "T-LOT")
        Ui.Invoke(s, "SaveData")
        ' The sale screen is closed before the credit note screen opens.
        s.Close()
        Dim f = Open(Of SolveBex.Frm_arreduce)()
        Ctl(f, "TxtDocno").Text = "T-CN10"
        Ctl(f, "TxtSaledoc").Text = "T-IV24"
        ' The sale is loaded into the note, lots included, and the note is saved without edits.
        Ui.Invoke(f, "TxtRefdoc_Leave", Nothing, EventArgs.Empty)
        Ui.Invoke(f, "SaveData")
        Assert.Equal(3D, CDec(Db.Scalar("Select Lotquan From Arreducelotno Where Docno='T-CN10' And Lotno='LOT-1'")))
        ' LOT-1 had 10; the sale took 3, leaving 7, and the note puts the 3 back, so it must read
        ' 10.
        Assert.Equal(10D, CDec(Db.Scalar("Select Lotremain From Stcard Where Refdoc='T-RR1' And Inseries='LOT-1'")))
    End Sub

    <Fact>
    Public Sub Lots_stay_with_their_lines_after_a_row_is_inserted_above_them()
        Db.Exec("Insert Into Stcodemain (Stcode, Stdes, Stgroupcode, Cuttype, Costtype, Stdcost, Stcount, Locationmain, SNtype, Stminus, Vatcalc) Values ('T-LOT', 'T-LOT', '', 'Y', '1', 10, 'pc', 'T-L1', 'F', 'Y', 'Y')")
        Db.Exec("Insert Into Stcodecount (Stcode, Stitem, Usecount, Stcut, PriceA, Barcodeitem) Values ('T-LOT', 1, 'pc', 1, 20, 'T-LOT')")
        Db.Exec("Insert Into Stcard (Days, Times, Srcdoc, Refdoc, Stcode, Locationcode, Instock, Incost, Insumcost, Inseries, Lotremain, SNstatus, Stcarditem) Values ('2026-01-01', '08:00:00', 'Frm_recv', 'T-RR1', 'T-LOT', 'T-L1', 10, 5, 50, 'LOT-1', 10, 'Y', 9001)")
        ' quan is read by the handler at each opening, so the first lot line gets 3 and the second
        ' gets 2.
        Dim quan = 3
        Ui.Answer(Function(w)
                      If w.Name <> "Frm_salelotnumber" Then Return False
                      Ctl(w, "GridView").SetRowCellValue(0, "Lotquan", quan)
                      Ui.Invoke(w, "BtnOk_Click", Nothing, EventArgs.Empty)
                      Return True
                  End Function)
        Dim f = Open(Of SolveBex.Frm_sale)()
        Ctl(f, "TxtDocno").Text = "T-IV23"
        Ctl(f, "TxtTaxdoc").Text = "T-IV23"
        Ctl(f, "TxtArcode").Text = "T-AR1"
        Ui.Invoke(f, "TxtArcode_Leave", Nothing, EventArgs.Empty)
        Dim g = Ctl(f, "GridView")
        For Each q In {3, 2}
            quan = q
            Ui.Invoke(f, "BtnAddItem_Click", Nothing, EventArgs.Empty)
            g.FocusedRowHandle = g.RowCount - 1
            g.SetFocusedRowCellValue(g.Columns("Stcode"), "T-LOT")
        Next
        ' A blank line goes in above the two lot lines, numbered 1 like the first of them.
        g.FocusedRowHandle = 0
        Ui.Invoke(f, "BtnInsertrow_Click", Nothing, EventArgs.Empty)
        Ui.Invoke(f, "SaveData")
        ' Each lot row keeps the number of the line it was taken for.
        Assert.Equal(2L, Db.Scalar("Select Count(*) From Salelotno l Join Saledetail d On d.Docno=l.Docno And d.Item=l.Item And d.Quan=l.Lotquan Where l.Docno='T-IV23'"))
    End Sub

    <Fact>
    Public Sub Sale_gets_the_discount_promotion_picked_for_it()
        ' A running promotion on two items: 5 off for each 2 of T-ST1, 10 percent off T-ST2 from 50 worth.
        Db.Exec("Insert Into Promotionhead (Promotioncode, Promotiondes, Promotionexp, Proformember, Probeginday, Proendday, Protype) Values ('T-PR1', 'Item promotion', 'Y', 'N', @p0, @p0, 'R3')", Date.Today)
        Db.Exec("Insert Into Proreduce (Promotioncode, Procode, Prodes, Procalc, Provalue, Proreduceby, Proreduce) Values ('T-PR1', 'T-ST1', 'Item T-ST1', '2', 2, '2', 5)")
        Db.Exec("Insert Into Proreduce (Promotioncode, Procode, Prodes, Procalc, Provalue, Proreduceby, Proreduce) Values ('T-PR1', 'T-ST2', 'Item T-ST2', '1', 50, '1', 10)")
        Ui.Answer(Function(w)
                      If w.Name <> "Frm_seekpromotionreduce" Then Return False
                      ' The promotion picker is searched for T-PR1 and confirmed with OK.
                      Ctl(w, "TxtSeek").Text = "T-PR1"
                      Ui.Invoke(w, "SeekData")
                      Ui.Invoke(w, "BtnOK_Click", Nothing, EventArgs.Empty)
                      Return True
                  End Function)
        Dim f = Open(Of SolveBex.Frm_sale)()
        Ctl(f, "TxtDocno").Text = "T-IV20"
        Ctl(f, "TxtTaxdoc").Text = "T-IV20"
        Ctl(f, "TxtArcode").Text = "T-AR1"
        Ui.Invoke(f, "TxtArcode_Leave", Nothing, EventArgs.Empty)
        Ctl(f, "ComboSaletype").SelectedIndex = 1
        ' The promotion is picked before the lines are typed, and its code must show in
        ' TxtPromotioncode.
        Ui.Invoke(f, "BtnPromotioncode_Click", Nothing, EventArgs.Empty)
        Assert.Equal("T-PR1", Ctl(f, "TxtPromotioncode").Text)
        AddLine(f, "BtnAddItem_Click", "T-ST1", 4, 20)
        AddLine(f, "BtnAddItem_Click", "T-ST2", 3, 30)
        ' T-ST1's 4 pieces make two lots of 2, so 2 × 5 = 10 off. T-ST2's 3 × 30 = 90 reaches 50,
        ' so 10 % gives 9 off. Together that is 19.
        Assert.Equal(19D, CDec(Ctl(f, "TxtTotalpromotion").Value))
        Ui.Invoke(f, "SaveData")
        Assert.Equal("T-PR1", Db.Scalar("Select Promotioncode From Salehead Where Docno='T-IV20'"))
        Assert.Equal(19D, CDec(Db.Scalar("Select Totalpromotion From Salehead Where Docno='T-IV20'")))
        ' 80 + 90 = 170 less the 19 gives 151, both as the sale's Totalall and as the card's
        ' credit.
        Assert.Equal(151D, CDec(Db.Scalar("Select Totalall From Salehead Where Docno='T-IV20'")))
        Assert.Equal(151D, CDec(Db.Scalar("Select Totalcredit From Arcard Where Refdoc='T-IV20'")))
    End Sub

    <Fact>
    Public Sub Invoices_are_worked_out_for_the_sales_due_in_a_date_range()
        Ui.Answer()
        MakeSale("T-IV21", 1).Close()
        MakeSale("T-IV22", 1).Close()
        ' The invoice run counter is read first, to check that it advances by exactly one.
        Dim run = CLng(Db.Scalar("Select Arinvoicedocrun From Docno"))
        Ui.Answer(Function(w)
                      If w.Name <> "Frm_seekcalcarcard" Then Return False
                      ' ComboShow index 1 is chosen, and the range runs from today to 60 days on,
                      ' covering due dates of today plus T-AR1's 30 days.
                      Ctl(w, "ComboShow").SelectedIndex = 1
                      Ctl(w, "TxtBeginday").DateTime = Date.Today
                      Ctl(w, "TxtEndday").DateTime = Date.Today.AddDays(60)
                      Ui.Invoke(w, "ToolStripSave_Click", Nothing, EventArgs.Empty)
                      Return True
                  End Function)
        Dim f = Open(Of SolveBex.Frm_calcinvoice)()
        ' The card button opens Frm_seekcalcarcard, answered above with that range.
        Ui.Invoke(f, "BtnAddcard_Click", Nothing, EventArgs.Empty)
        ' Other tests' customers with open credit are taken off the list through the form's remove button.
        Dim g = Ctl(f, "GridView")
        ' Rows are walked from last to first, so removing one does not shift the rows still to be
        ' checked.
        For i = g.RowCount - 1 To 0 Step -1
            If CStr(g.GetRowCellValue(i, "Arcode")) <> "T-AR1" Then
                g.FocusedRowHandle = i
                Ui.Invoke(f, "BtnRemoveItem_Click", Nothing, EventArgs.Empty)
            End If
        Next
        Assert.Equal(1, g.RowCount)
        Dim total = CDec(Db.Scalar("Select Sum(Totalcredit) From Arcard Where Refdoc In ('T-IV21','T-IV22')"))
        ' The single T-AR1 row must total both sales' credit.
        Assert.Equal(total, CDec(g.GetRowCellValue(0, "Totalall")))
        Ui.Invoke(f, "SaveData")
        Dim docno = CStr(Db.Scalar("Select Docno From Arinvoicehead Where Arcode='T-AR1'"))
        ' The invoice made must have a number starting "BL", and the run counter must have gone up
        ' by one.
        Assert.Equal("BL", Left(docno, 2))
        Assert.Equal(run + 1, CLng(Db.Scalar("Select Arinvoicedocrun From Docno")))
        Assert.Equal(total, CDec(Db.Scalar("Select Totalall From Arinvoicehead Where Docno=@p0", docno)))
        ' Both sales become its lines, and their card rows must point to it through Refarinvoice.
        Assert.Equal(2L, Db.Scalar("Select Count(*) From Arinvoicedetail Where Docno=@p0", docno))
        Assert.Equal(2L, Db.Scalar("Select Count(*) From Arcard Where Refarinvoice=@p0", docno))
    End Sub
End Class
