Imports M = SolveBex.myModule

' Purchasing and payables: orders, receipts, other receipts, deposits, debit and credit
' notes, payments, the supplier card and withholding tax, driven through the forms' own code
' against the database named by BEX_DB.
Public Class PurchasingTests
    Implements IDisposable

    ' The forms open before the test (the program's Frm_main that other tests share): left open.
    Private ReadOnly mOpenBefore As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form)())

    ''' <summary>
    ''' Each test gets a fresh instance, so this runs before every test. It sets the session values
    ''' the forms read, then clears and reseeds the rows the tests write. Test rows are told apart
    ''' by the T- prefix on document numbers, item and supplier codes and references, so every Like
    ''' 'T-%' delete leaves other rows in the database alone.
    ''' </summary>
    Public Sub New()
        Db.UseTestDatabase()
        ' The state a login leaves (Frm_main's start and Frm_login's SetCompany).
        M.myDatabasetype = 2
        ' The forms' connection string names Db.Name as its database. The connection-count test
        ' filters processlist rows by that same name.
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
        ' T-L1 is also the Locationmain of every seeded item and the SNLocation of the serial rows
        ' that the dialog tests add.
        M.myLocationcode = "T-L1"
        ' The working day is today, so documents saved here carry today's date. FindOrView's plain
        ' search finds them only because of this.
        M.myTransday = Date.Today
        M.myFormParameterStrA = ""
        M.myFormParameterStrB = ""
        ' The head, detail, lot and serial tables of every document kind, plus Holdtax, are
        ' emptied of T- documents. A number reused across tests, such as T-RR16, therefore never
        ' meets a leftover row from an earlier test or run.
        For Each t In {"Pohead", "Podetail", "Recvhead", "Recvdetail", "Recvlotno", "RecvSN", "Recvotherhead", "Recvotherdetail",
                       "Recvotherlotno", "RecvotherSN", "Apdeposithead", "Apdepositdetail", "Apaddhead", "Apadddetail", "Apaddlotno",
                       "ApaddSN", "Apreducehead", "Apreducedetail", "Apreducelotno", "ApreduceSN", "Appayhead", "Appaydetail", "Holdtax"}
            Db.Exec("Delete From " & t & " Where Docno Like 'T-%'")
        Next
        ' Supplier card rows are matched by supplier code. This also clears the rows of T-AP2,
        ' which only the open-balance search test inserts.
        Db.Exec("Delete From Apcard Where Apcode Like 'T-%'")
        ' Cash rows point at the document they belong to, so they are matched by Refdoc. Deposits
        ' and payments are the tests that write them.
        Db.Exec("Delete From Cashhead Where Refdoc Like 'T-%'")
        Db.Exec("Delete From Cashdetail Where Refdoc Like 'T-%'")
        ' Stock tables are matched by item code. This covers the stock-card rows that every
        ' receipt and note writes, as well as the seeded items below. Stcodemain is last in the
        ' list, after the tables keyed on its items.
        For Each t In {"Stcard", "Stocklocation", "Stocktotal", "Stcodecount", "Stcodemain"}
            Db.Exec("Delete From " & t & " Where Stcode Like 'T-%'")
        Next
        ' T-AP1 is recreated with the name Supplier One, which several asserts read back after the
        ' forms' supplier lookup.
        Db.Exec("Delete From Apcode Where Apcode Like 'T-%'")
        Db.Exec("Insert Into Apcode (Apcode, Aptitle, Apname, Apaddr1, Apaddr2, Apemail, Aptaxid, Apbranchcode) Values ('T-AP1', 'Co.', 'Supplier One', 'Road 1', 'City', 'a@b.c', '1234567890123', '00000')")
        For Each s In {"T-ST1", "T-ST2", "T-SN1", "T-LT1"}
            ' The four items share a cost of 10 and the unit pc. SNtype is Y for T-SN1, F for
            ' T-LT1 and N for the two plain items. The receipt tests pair T-SN1 with the serial
            ' windows and T-LT1 with the lot windows.
            Db.Exec("Insert Into Stcodemain (Stcode, Stdes, Stgroupcode, Cuttype, Costtype, Stdcost, Stcount, Locationmain, SNtype, Stminus, Vatcalc) Values (@p0, @p1, '', 'Y', '1', 10, 'pc', 'T-L1', @p2, 'Y', 'Y')", s, "Item " & s, If(s = "T-SN1", "Y", If(s = "T-LT1", "F", "N")))
            ' Each item gets one counting unit with a PriceA of 20 and a barcode equal to its own
            ' code. The barcode reader test depends on that barcode.
            Db.Exec("Insert Into Stcodecount (Stcode, Stitem, Usecount, Stcut, PriceA, Barcodeitem) Values (@p0, 1, 'pc', 1, 20, @p0)", s)
        Next
    End Sub

    ''' <summary>
    ''' The set captured when the instance was built is passed here, so the forms that existed
    ''' before the test can be told from the ones it opened.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.CloseForms(mOpenBefore)
    End Sub

    ' A line typed into the row that the form's own add button gives: the item code, then quantity and cost.
    Private Sub AddLine(f As Form, addButton As String, stcode As String, quan As Decimal, cost As Decimal)
        ' The form's own add handler is called with no sender. Its new row is then taken to be the
        ' grid's last row and focused, because every cell setter below acts on the focused row.
        Ui.Invoke(f, addButton, Nothing, EventArgs.Empty)
        Dim g = Ctl(f, "GridView")
        g.FocusedRowHandle = g.RowCount - 1
        g.SetFocusedRowCellValue(g.Columns("Stcode"), stcode)
        g.SetFocusedRowCellValue(g.Columns("Quan"), quan)
        g.SetFocusedRowCellValue(g.Columns("Cost"), cost)
    End Sub

    ' A purchase order of two lines for supplier T-AP1, saved through Frm_po.
    Private Function MakePo(docno As String) As SolveBex.Frm_po
        ' The order is saved but not closed. Callers that go on to a receipt close the returned
        ' form first; the order test checks the database while it is still open.
        Dim f = Open(Of SolveBex.Frm_po)()
        Ctl(f, "TxtDocno").Text = docno
        Ctl(f, "TxtApcode").Text = "T-AP1"
        ' TxtApname is never typed here, yet the saved order's Apname must read Supplier One. It
        ' is this leave handler that brings the supplier's details in from Apcode.
        Ui.Invoke(f, "TxtApcode_Leave", Nothing, EventArgs.Empty)
        ' Buy type index 1 is also what the credit-receipt tests pick on Frm_recv.
        Ctl(f, "ComboBuytype").SelectedIndex = 1
        ' The two lines are 5 of T-ST1 at 10 and 3 of T-ST2 at 20, so 50 + 60 = 110. The receipt,
        ' note and payment tests build on that total.
        AddLine(f, "BtnAdditem_Click", "T-ST1", 5, 10)
        AddLine(f, "BtnAdditem_Click", "T-ST2", 3, 20)
        Ui.Invoke(f, "SaveData")
        Return f
    End Function

    <Fact>
    Public Sub Purchase_order_is_saved_with_several_lines()
        Ui.Answer()
        MakePo("T-PO1")
        Assert.Equal("Supplier One", Db.Scalar("Select Apname From Pohead Where Docno='T-PO1'"))
        Assert.Equal(2L, Db.Scalar("Select Count(*) From Podetail Where Docno='T-PO1'"))
        ' Sumcost of the T-ST2 line is 3 x 20 = 60, worked out by the form rather than typed.
        Assert.Equal(60D, CDec(Db.Scalar("Select Sumcost From Podetail Where Docno='T-PO1' And Stcode='T-ST2'")))
    End Sub

    <Fact>
    Public Sub Purchase_order_line_with_its_discount_cleared_is_saved()
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_po)()
        Ctl(f, "TxtDocno").Text = "T-PO20"
        Ctl(f, "TxtApcode").Text = "T-AP1"
        Ui.Invoke(f, "TxtApcode_Leave", Nothing, EventArgs.Empty)
        AddLine(f, "BtnAdditem_Click", "T-ST1", 5, 10)
        ' The only line's discount cell is set to DBNull after the line is typed. The assert then
        ' expects a saved line holding 0, not a missing row.
        Ctl(f, "GridView").SetFocusedRowCellValue(Ctl(f, "GridView").Columns("Reduceitemmoney"), DBNull.Value)
        Ui.Invoke(f, "SaveData")
        Assert.Equal(1L, Db.Scalar("Select Count(*) From Podetail Where Docno='T-PO20' And Reduceitemmoney=0"))
    End Sub

    ' An apostrophe in a new purchase order's comment broke its insert, so nothing was saved.
    <Fact>
    Public Sub Purchase_order_with_an_apostrophe_in_its_comment_is_saved()
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_po)()
        Ctl(f, "TxtDocno").Text = "T-PO21"
        Ctl(f, "TxtApcode").Text = "T-AP1"
        Ui.Invoke(f, "TxtApcode_Leave", Nothing, EventArgs.Empty)
        Ctl(f, "TxtComments").Text = "Tom's"
        AddLine(f, "BtnAdditem_Click", "T-ST1", 5, 10)
        Ui.Invoke(f, "SaveData")
        ' The comment must come back unchanged, apostrophe included. Reading Comments also shows
        ' that the head row was written at all.
        Assert.Equal("Tom's", CStr(Db.Scalar("Select Comments From Pohead Where Docno='T-PO21'")))
    End Sub

    ' A supplier name, address, comment or line description with an apostrophe or a backslash went
    ' into the order's SQL as text: a backslash was lost or, at the end, broke the save.
    <Fact>
    Public Sub Purchase_order_keeps_typed_apostrophes_and_backslashes_when_added_and_edited()
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_po)()
        Dim g = Ctl(f, "GridView")
        ' Joins the head to its detail and glues supplier name, first address line, comment and
        ' line description with a pipe. With the order's single line this is one row, so the
        ' string can be compared whole after each save.
        Dim saved = Function() CStr(Db.Scalar("Select Concat_Ws('|', h.Apname, h.Apaddr1, h.Comments, d.Stdes) From Pohead h Join Podetail d On d.Docno=h.Docno Where h.Docno='T-PO22'"))
        Ctl(f, "TxtDocno").Text = "T-PO22"
        Ctl(f, "TxtApcode").Text = "T-AP1"
        Ui.Invoke(f, "TxtApcode_Leave", Nothing, EventArgs.Empty)
        Ctl(f, "TxtApname").Text = "O'Brien Supply"
        Ctl(f, "TxtApaddr1").Text = "12\3 Moo 4"
        Ctl(f, "TxtComments").Text = "Tom's copy in P:\orders\"
        AddLine(f, "BtnAdditem_Click", "T-ST1", 5, 10)
        ' Stdes is overwritten after the item code has filled it in, so the saved description is
        ' the typed one with its apostrophe and backslash.
        g.SetFocusedRowCellValue(g.Columns("Stdes"), "Tom's bolt 3\8")
        Ui.Invoke(f, "SaveData")
        Assert.Equal("O'Brien Supply|12\3 Moo 4|Tom's copy in P:\orders\|Tom's bolt 3\8", saved())
        ' ShowPo reloads T-PO22 into the same form, so the second save takes the edit path instead
        ' of a new insert.
        Ui.Invoke(f, "ShowPo", "T-PO22")
        Ctl(f, "TxtApname").Text = "O'Neil Supply"
        Ctl(f, "TxtApaddr1").Text = "14\5 Moo 6"
        Ctl(f, "TxtComments").Text = "Tom's copy in Q:\orders\"
        ' The reloaded grid's single line is at handle 0, and it is focused before its description
        ' changes.
        g.FocusedRowHandle = 0
        g.SetFocusedRowCellValue(g.Columns("Stdes"), "Tom's bolt 5\8")
        Ui.Invoke(f, "SaveData")
        Assert.Equal("O'Neil Supply|14\5 Moo 6|Tom's copy in Q:\orders\|Tom's bolt 5\8", saved())
    End Sub

    ' Under regional settings with a decimal comma, an order whose amounts have a fraction broke its
    ' insert and its update.
    <Fact>
    Public Sub Purchase_order_with_a_fraction_is_added_and_edited_under_a_decimal_comma()
        Ui.Answer()
        ' Reads the stored Sumcost as a decimal, so the last assert compares the stored number
        ' rather than text formatted under the decimal comma.
        Dim sumcost = Function() CDec(Db.Scalar("Select Sumcost From Podetail Where Docno='T-PO23'"))
        UnderDecimalComma(Sub()
                              Dim f = Open(Of SolveBex.Frm_po)()
                              Ctl(f, "TxtDocno").Text = "T-PO23"
                              Ctl(f, "TxtApcode").Text = "T-AP1"
                              Ui.Invoke(f, "TxtApcode_Leave", Nothing, EventArgs.Empty)
                              ' One line of 5 at 10.5 gives a Sumcost of 5 x 10.5 = 52.5, an
                              ' amount with a fraction that the comma culture has to carry
                              ' through.
                              AddLine(f, "BtnAdditem_Click", "T-ST1", 5, 10.5D)
                              Ui.Invoke(f, "SaveData")
                              Assert.Equal(52.5D, sumcost())
                              Ui.Invoke(f, "ShowPo", "T-PO23")
                              ' After the reload, the first line's quantity goes to 3, so the
                              ' edited Sumcost should be 3 x 10.5 = 31.5.
                              FirstLineQuan(f, 3)
                              Ui.Invoke(f, "SaveData")
                          End Sub)
        ' Checked after the culture block has ended, against the value the edit stored.
        Assert.Equal(31.5D, sumcost())
    End Sub

    <Fact>
    Public Sub Receipt_from_an_order_moves_stock_and_the_supplier_balance()
        Ui.Answer()
        ' The order is closed so that the receipt form is the only purchasing form left open when
        ' its order box is left.
        MakePo("T-PO2").Close()
        Dim f = Open(Of SolveBex.Frm_recv)()
        Ctl(f, "TxtDocno").Text = "T-RR1"
        Ctl(f, "TxtPodoc").Text = "T-PO2"
        ' Leaving the order box copies the order's supplier and its two lines into the receipt.
        ' The next two asserts check this before anything is saved.
        Ui.Invoke(f, "TxtPodoc_Leave", Nothing, EventArgs.Empty)
        Assert.Equal("T-AP1", Ctl(f, "TxtApcode").Text)
        Assert.Equal(2, Ctl(f, "GridView").RowCount)
        Ui.Invoke(f, "SaveData")
        Assert.Equal("T-PO2", Db.Scalar("Select Podoc From Recvhead Where Docno='T-RR1'"))
        Assert.Equal(2L, Db.Scalar("Select Count(*) From Recvdetail Where Docno='T-RR1'"))
        ' Each received line enters stock on the stock card: 5 of T-ST1 and 3 of T-ST2, the
        ' order's quantities.
        Assert.Equal(5D, CDec(Db.Scalar("Select Sum(Instock) From Stcard Where Refdoc='T-RR1' And Stcode='T-ST1'")))
        Assert.Equal(3D, CDec(Db.Scalar("Select Sum(Instock) From Stcard Where Refdoc='T-RR1' And Stcode='T-ST2'")))
        ' The receipt's supplier card row must carry, as credit, exactly the remaining amount the
        ' receipt head shows. Notes and payments later move this balance.
        Assert.Equal(CDec(Db.Scalar("Select Totalremain From Recvhead Where Docno='T-RR1'")), CDec(Db.Scalar("Select Totalcredit From Apcard Where Refdoc='T-RR1' And Apcode='T-AP1'")))
    End Sub
    ' A credit receipt T-RRn of the order T-POn, saved through Frm_recv.
    Private Sub MakeReceipt(n As String)
        ' Order and receipt share the suffix n, so T-PO7 feeds T-RR7. The order form is closed
        ' first, and every receipt made here totals 110 on two lines.
        MakePo("T-PO" & n).Close()
        Dim f = Open(Of SolveBex.Frm_recv)()
        Ctl(f, "TxtDocno").Text = "T-RR" & n
        Ctl(f, "TxtPodoc").Text = "T-PO" & n
        Ui.Invoke(f, "TxtPodoc_Leave", Nothing, EventArgs.Empty)
        ' Saved straight after the order is pulled in, with no line edited, then closed.
        Ui.Invoke(f, "SaveData")
        f.Close()
    End Sub

    ''' <summary>
    ''' An other receipt has no supplier and no order. It has two typed lines, 4 of T-ST1 at 10 and
    ''' 2 of T-ST2 at 5, and is saved and closed.
    ''' </summary>
    Private Sub MakeOtherReceipt(docno As String)
        Dim f = Open(Of SolveBex.Frm_recvother)()
        Ctl(f, "TxtDocno").Text = docno
        ' Frm_recvother's add handler is spelled BtnAddItem_Click, unlike Frm_po's
        ' BtnAdditem_Click. The name passed must match the form's own method.
        AddLine(f, "BtnAddItem_Click", "T-ST1", 4, 10)
        AddLine(f, "BtnAddItem_Click", "T-ST2", 2, 5)
        Ui.Invoke(f, "SaveData")
        f.Close()
    End Sub

    <Fact>
    Public Sub Other_receipt_puts_items_in_stock()
        Ui.Answer()
        MakeOtherReceipt("T-RO1")
        Assert.Equal(2L, Db.Scalar("Select Count(*) From Recvotherdetail Where Docno='T-RO1'"))
        ' Only T-ST1's 4 is checked on the stock card; the detail count covers both lines.
        Assert.Equal(4D, CDec(Db.Scalar("Select Sum(Instock) From Stcard Where Refdoc='T-RO1' And Stcode='T-ST1'")))
    End Sub

    ''' <summary>
    ''' One deposit line of 500 for T-AP1, with the part text advance. The optional comment lets the
    ''' apostrophe test give the deposit a comment of its own.
    ''' </summary>
    Private Sub MakeDeposit(docno As String, Optional comments As String = "")
        Dim f = Open(Of SolveBex.Frm_apdeposit)()
        Ctl(f, "TxtDocno").Text = docno
        Ctl(f, "TxtApcode").Text = "T-AP1"
        Ui.Invoke(f, "TxtApcode_Leave", Nothing, EventArgs.Empty)
        Ctl(f, "TxtComments").Text = comments
        Ui.Invoke(f, "BtnAddItem_Click", Nothing, EventArgs.Empty)
        Dim g = Ctl(f, "GridView")
        ' No row handle is set first: the cells go on whichever row the add button left focused.
        g.SetFocusedRowCellValue(g.Columns("Part"), "advance")
        g.SetFocusedRowCellValue(g.Columns("Deposit"), 500D)
        Ui.Invoke(f, "SaveData")
        f.Close()
    End Sub

    <Fact>
    Public Sub Supplier_deposit_is_saved_with_its_payment_line()
        Ui.Answer()
        MakeDeposit("T-AD1")
        Assert.Equal(500D, CDec(Db.Scalar("Select Totaldeposit From Apdeposithead Where Docno='T-AD1'")))
        ' The same 500 appears in the cash detail rows under the deposit's number, so saving a
        ' deposit also writes its payment line.
        Assert.Equal(500D, CDec(Db.Scalar("Select Sum(Cashmoney) From Cashdetail Where Refdoc='T-AD1'")))
    End Sub

    ' A note (Frm_apadd or Frm_apreduce) against receipt T-RRn whose first line gets column = value.
    Private Sub MakeNote(Of T As {Form, New})(docno As String, n As String, column As String, value As Decimal)
        MakeReceipt(n)
        Dim f = Open(Of T)()
        Ctl(f, "TxtDocno").Text = docno
        Ctl(f, "TxtRecvdoc").Text = "T-RR" & n
        ' The leave handler is named TxtRecvcode_Leave although the box is TxtRecvdoc. Both note
        ' forms use these same names.
        Ui.Invoke(f, "TxtRecvcode_Leave", Nothing, EventArgs.Empty)
        Dim g = Ctl(f, "GridView")
        ' Two rows confirm that the receipt's lines came over before one of them is changed.
        Assert.Equal(2, g.RowCount)
        g.FocusedRowHandle = 0
        ' Only the first line, T-ST1, gets the new value; the second keeps the receipt's values.
        g.SetFocusedRowCellValue(g.Columns(column), value)
        Ui.Invoke(f, "SaveData")
        f.Close()
    End Sub

    <Fact>
    Public Sub Debit_note_against_a_receipt_raises_the_debt()
        Ui.Answer()
        ' The first line's cost rises from the receipt's 10 to 12 on a quantity of 5, so the note
        ' adds to what is owed and its Newdiff must be positive.
        MakeNote(Of SolveBex.Frm_apadd)("T-DN1", "3", "Cost", 12D)
        Assert.Equal("T-RR3", Db.Scalar("Select Recvdoc From Apaddhead Where Docno='T-DN1'"))
        Assert.True(CDec(Db.Scalar("Select Newdiff From Apaddhead Where Docno='T-DN1'")) > 0)
    End Sub

    <Fact>
    Public Sub Credit_note_against_a_receipt_returns_goods()
        Ui.Answer()
        ' The first line's quantity is cut to 2, while T-ST2 keeps its 3 and goes back too.
        MakeNote(Of SolveBex.Frm_apreduce)("T-CN1", "4", "Quan", 2D)
        Assert.Equal("T-RR4", Db.Scalar("Select Recvdoc From Apreducehead Where Docno='T-CN1'"))
        Assert.Equal(2L, Db.Scalar("Select Count(*) From Apreducedetail Where Docno='T-CN1'"))
        ' The receipt's 110 less the note's 2 x 10 + 3 x 20.
        Assert.Equal(30D, CDec(Db.Scalar("Select Totalcredit From Apcard Where Refdoc='T-RR4'")))
    End Sub

    <Fact>
    Public Sub Credit_note_returns_no_more_than_the_receipt_took_in()
        Ui.Answer()
        ' 9 of the first line's 5: the quantity goes back to 5, and so does the stock taken out.
        MakeNote(Of SolveBex.Frm_apreduce)("T-CN2", "16", "Quan", 9D)
        Assert.Equal(5D, CDec(Db.Scalar("Select Quan From Apreducedetail Where Docno='T-CN2' And Stcode='T-ST1'")))
        Assert.Equal(5D, CDec(Db.Scalar("Select Stquan From Apreducedetail Where Docno='T-CN2' And Stcode='T-ST1'")))
    End Sub

    <Fact>
    Public Sub Note_loads_its_receipt_before_the_note_number_is_typed()
        Ui.Answer()
        ' One receipt feeds both notes below, and neither note's number is ever typed.
        MakeReceipt("50")
        ' Leaving the receipt box of a new note whose number is still blank brings in the receipt's lines.
        Dim a = Open(Of SolveBex.Frm_apadd)()
        Ctl(a, "TxtRecvdoc").Text = "T-RR50"
        Ui.Invoke(a, "TxtRecvcode_Leave", Nothing, EventArgs.Empty)
        Assert.Equal(2, Ctl(a, "GridView").RowCount)
        ' The debit note is closed before the credit note opens, so each form's grid is checked on
        ' its own.
        a.Close()
        Dim r = Open(Of SolveBex.Frm_apreduce)()
        Ctl(r, "TxtRecvdoc").Text = "T-RR50"
        Ui.Invoke(r, "TxtRecvcode_Leave", Nothing, EventArgs.Empty)
        Assert.Equal(2, Ctl(r, "GridView").RowCount)
    End Sub

    ' Answers Frm_cashmoney: 100 in cash, the rest by cheque, then OK.
    Private Shared Function CashAndCheque(w As Form) As Boolean
        ' Any other window is left alone by returning False, so other answers may take it.
        If w.Name <> "Frm_cashmoney" Then Return False
        Dim cg = Ctl(w, "GridView")
        ' Row 0 gets 100 in cash first, whether the lines are new or were brought back from an
        ' edited payment.
        cg.SetRowCellValue(0, "Cashmoney", 100D)
        ' A new payment opens with fewer than two lines, so a cheque line is added with paytype 2
        ' and a cheque number. An edited payment already has that line, so none is added twice.
        If cg.RowCount < 2 Then
            Ui.Invoke(w, "BtnAddItem_Click", Nothing, EventArgs.Empty)
            cg.SetRowCellValue(cg.RowCount - 1, "Paytype", "2")
            cg.SetRowCellValue(cg.RowCount - 1, "Accnumber", "CHQ-001")
        End If
        ' An edited payment brings its lines back: the cheque takes what the new total leaves.
        cg.SetRowCellValue(cg.RowCount - 1, "Cashmoney", CDec(Ctl(w, "TxtTotalremain").Value) - 100D)
        Ui.Invoke(w, "BtnOk_Click", Nothing, EventArgs.Empty)
        Return True
    End Function

    ' A payment of the receipts T-RRa and T-RRb in full, 3 withheld on the first, paid in cash and cheque.
    Private Sub MakePayment(docno As String, a As String, b As String)
        ' Two receipts on T-AP1 of 110 each, so leaving the supplier box fills the payment grid
        ' with the two open items.
        MakeReceipt(a)
        MakeReceipt(b)
        Dim f = Open(Of SolveBex.Frm_appay)()
        Ctl(f, "TxtDocno").Text = docno
        Ctl(f, "TxtApcode").Text = "T-AP1"
        Ui.Invoke(f, "TxtApcode_Leave", Nothing, EventArgs.Empty)
        Dim g = Ctl(f, "GridView")
        Assert.Equal(2, g.RowCount)
        ' The calculate button fills the amounts before the withholding is typed; then 3 is
        ' withheld on the first line only.
        Ui.Invoke(f, "BtnCalcPay_Click", Nothing, EventArgs.Empty)
        g.FocusedRowHandle = 0
        g.SetFocusedRowCellValue(g.Columns("Taxcostmoney"), 3D)
        ' The money button leads to Frm_cashmoney, the window that CashAndCheque answers with cash
        ' and cheque.
        Ui.Invoke(f, "BtnAddMoney_Click", Nothing, EventArgs.Empty)
        Ui.Invoke(f, "SaveData")
        f.Close()
    End Sub

    <Fact>
    Public Sub Payment_of_several_receipts_with_cash_cheque_and_withholding_tax()
        Ui.Answer(AddressOf CashAndCheque)
        MakePayment("T-PV1", "5", "6")
        Assert.Equal(2L, Db.Scalar("Select Count(*) From Appaydetail Where Docno='T-PV1'"))
        Assert.Equal(3D, CDec(Db.Scalar("Select Totaltaxcost From Appayhead Where Docno='T-PV1'")))
        Assert.Equal(2L, Db.Scalar("Select Count(*) From Cashdetail Where Refdoc='T-PV1'"))
        ' Both receipts are settled in full, so their card credit sums to 0. The cash and cheque
        ' lines make the two cash detail rows checked above.
        Assert.Equal(0D, CDec(Db.Scalar("Select Sum(Totalcredit) From Apcard Where Refdoc In ('T-RR5','T-RR6')")))
    End Sub

    <Fact>
    Public Sub Supplier_card_shows_the_open_receipts()
        Ui.Answer()
        MakeReceipt("7")
        ' Messages left by building the receipt are cleared, so the assert below sees only what
        ' the card itself raises.
        Ui.Messages.Clear()
        Dim f = Open(Of SolveBex.Frm_apcard)()
        Ctl(f, "TxtApcode").Text = "T-AP1"
        Ui.Invoke(f, "TxtApcode_Leave", Nothing, EventArgs.Empty)
        ' The credit receipt T-RR7 leaves at least one open row on T-AP1's card.
        Assert.True(Ctl(f, "GridView").RowCount >= 1)
        Assert.True(Ui.Messages.Count = 0, String.Join(" | ", Ui.Messages))
    End Sub

    ''' <summary>
    ''' A certificate for receipt T-RRn at rate 3. With the default 100, Total1 is 100 x 3% = 3, as
    ''' the certificate test asserts.
    ''' </summary>
    Private Sub MakeHoldtax(docno As String, n As String, Optional money As Decimal = 100D)
        MakeReceipt(n)
        Dim f = Open(Of SolveBex.Frm_holdtax)()
        Ctl(f, "TxtDocno").Text = docno
        Ctl(f, "TxtRefdoc").Text = "T-RR" & n
        ' ShowAp is called with the receipt number. Apcode is never typed on this form, yet the
        ' certificate must hold T-AP1, so the receipt's supplier comes in here.
        Ui.Invoke(f, "ShowAp", "T-RR" & n)
        Ctl(f, "TxtMoney1").Value = money
        Ctl(f, "TxtRate1").Value = 3D
        ' The rate's leave handler is what works out the tax before the save.
        Ui.Invoke(f, "TxtRate1_Leave", Nothing, EventArgs.Empty)
        Ui.Invoke(f, "SaveData")
        f.Close()
    End Sub

    <Fact>
    Public Sub Withholding_tax_certificate_is_saved_for_a_receipt()
        Ui.Answer()
        MakeHoldtax("T-WT1", "8")
        Assert.Equal("T-AP1", Db.Scalar("Select Apcode From Holdtax Where Docno='T-WT1'"))
        Assert.Equal(3D, CDec(Db.Scalar("Select Total1 From Holdtax Where Docno='T-WT1'")))
    End Sub

    ' Under regional settings with a decimal comma, an amount with a fraction broke the Values list
    ' of a new certificate and the SET list of the certificate's update.
    <Fact>
    Public Sub Withholding_tax_certificate_is_added_and_edited_under_a_decimal_comma()
        Ui.Answer()
        ' T-WT2 is created under the normal culture and edited under a decimal comma, while T-WT3
        ' is created under it. This covers both the update and the insert.
        MakeHoldtax("T-WT2", "18")
        UnderDecimalComma(Sub()
                              Dim f = Open(Of SolveBex.Frm_holdtax)()
                              ' ShowTax loads T-WT2 for editing. Money goes to 150.5 and the
                              ' rate's leave handler works the tax out again before the save.
                              Ui.Invoke(f, "ShowTax", "T-WT2")
                              Ctl(f, "TxtMoney1").Value = 150.5D
                              Ui.Invoke(f, "TxtRate1_Leave", Nothing, EventArgs.Empty)
                              Ui.Invoke(f, "SaveData")
                              MakeHoldtax("T-WT3", "19", 120.5D)
                          End Sub)
        ' Both fractional amounts must read back exactly: 150.5 from the edit and 120.5 from the
        ' new certificate.
        Assert.Equal(150.5D, CDec(Db.Scalar("Select Money1 From Holdtax Where Docno='T-WT2'")))
        Assert.Equal(120.5D, CDec(Db.Scalar("Select Money1 From Holdtax Where Docno='T-WT3'")))
    End Sub

    <Fact>
    Public Sub Receipt_on_credit_without_supplier_or_lines_is_refused()
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_recv)()
        Ctl(f, "TxtDocno").Text = "T-RR9"
        Ctl(f, "ComboBuytype").SelectedIndex = 1
        ' The first save has no supplier and the second has a supplier but no lines. Each is
        ' turned away with its own warning, mWarningMsg6 then mWarningMsg2, read from the form,
        ' and no head row may exist afterwards.
        Ui.Invoke(f, "SaveData")
        Assert.Equal(Ui.Member(f, "mWarningMsg6"), Ui.LastMessage)
        Ctl(f, "TxtApcode").Text = "T-AP1"
        Ui.Invoke(f, "SaveData")
        Assert.Equal(Ui.Member(f, "mWarningMsg2"), Ui.LastMessage)
        Assert.Equal(0L, Db.Scalar("Select Count(*) From Recvhead Where Docno='T-RR9'"))
    End Sub

    ' ---- find, edit, print and cancel each document, as its user does ----

    ' Answers the seek form: searches (today's documents), focuses the row of docno and double-clicks it;
    ' closes the report window that a print opens.
    Private Shared Function FindOrView(seekForm As String, docno As String) As Func(Of Form, Boolean)
        ' The returned function handles two windows: the seek form named seekForm and the report
        ' viewer whose title starts with Show : . Anything else returns False.
        Return Function(w)
                   If w.Name = seekForm Then
                       Ui.Invoke(w, "BtnSeek_Click", Nothing, EventArgs.Empty)
                       Dim g = Ctl(w, "GridView")
                       ' Every row is checked, so if docno appears twice the last match is
                       ' focused. If it does not appear, the focus stays where the search left it.
                       For i = 0 To g.RowCount - 1
                           If CStr(g.GetRowCellValue(i, "Docno")) = docno Then g.FocusedRowHandle = i
                       Next
                       ' After the double-click, the caller asserts that TxtDocno holds docno,
                       ' showing the choice came back to the calling form.
                       Ui.Invoke(w, "GridView_DoubleClick", Nothing, EventArgs.Empty)
                       Return True
                   End If
                   ' A print's report window is closed at once, so the test continues without
                   ' anyone there to close it.
                   If w.Text.StartsWith("Show : ") Then
                       w.Close()
                       Return True
                   End If
                   Return False
               End Function
    End Function

    ' Opens a new form, finds docno through its seek button, prints it (the report lists the
    ' document), edits it and saves (checked by editedSql giving edited; the form clears itself),
    ' finds it again and cancels it (liveSql then counts no live head row); no error message on the way.
    Private Sub FindEditPrintCancel(Of T As {Form, New})(seekButton As String, seekForm As String, docno As String,
                                                        edit As Action(Of T), editedSql As String, edited As Decimal, liveSql As String,
                                                        Optional other As Func(Of Form, Boolean) = Nothing)
        Dim f = Open(Of T)()
        ' Me. is needed here because the local shares the method's name and VB names ignore case,
        ' so a bare FindOrView would mean the local.
        Dim findOrView = Me.FindOrView(seekForm, docno)
        ' The seek and report answers are tried first. The caller's extra answer, such as
        ' CashAndCheque for payments, sees only the windows they leave.
        Ui.Answer(Function(w) findOrView(w) OrElse (other IsNot Nothing AndAlso other(w)))
        Ui.Invoke(f, seekButton, Nothing, EventArgs.Empty)
        Assert.Equal(docno, Ctl(f, "TxtDocno").Text)
        ' LastReport is cleared before printing, so a report from an earlier print cannot pass for
        ' this one.
        Stimulsoft.Report.StiReport.LastReport = Nothing
        Ui.Invoke(f, "ToolStripPrint_Click", Nothing, EventArgs.Empty)
        Dim report = Stimulsoft.Report.StiReport.LastReport
        Assert.True(report IsNot Nothing, "no report; messages: " & String.Join(" | ", Ui.Messages))
        ' The document number must appear in the report's listing, showing the report was filled
        ' with this document.
        Assert.Contains(docno, report.Listing())
        edit(f)
        Ui.Invoke(f, "SaveData")
        ' editedSql gets the document number as @p0, the one parameter every caller's query uses,
        ' and must return exactly edited.
        Assert.Equal(edited, CDec(Db.Scalar(editedSql, docno)))
        Ui.Invoke(f, seekButton, Nothing, EventArgs.Empty)
        Assert.Equal(docno, Ctl(f, "TxtDocno").Text)
        ' The cancel runs on the document found again, and liveSql must then count 0 live head
        ' rows for it.
        Ui.Invoke(f, "ToolStripDel_Click", Nothing, EventArgs.Empty)
        Assert.Equal(0L, Db.Scalar(liveSql, docno))
        ' The error text is read from the form's own mErrorMsg, so the check follows the form's
        ' wording. No recorded message may start with it.
        Dim errorMsg = CStr(Ui.Member(f, "mErrorMsg"))
        Assert.DoesNotContain(Ui.Messages, Function(m) m.StartsWith(errorMsg))
    End Sub

    ' Sets the quantity of the first line of a form's grid.
    Private Shared Sub FirstLineQuan(f As Form, quan As Decimal)
        Dim g = Ctl(f, "GridView")
        ' Handle 0 is the first line, which is T-ST1 in every document these tests build.
        g.FocusedRowHandle = 0
        g.SetFocusedRowCellValue(g.Columns("Quan"), quan)
    End Sub

    <Fact>
    Public Sub Cancelled_receipt_keeps_its_supplier_card_while_a_fraction_is_owed()
        Ui.Answer()
        MakeReceipt("12")
        ' Totalcredit is set 0.4 below Totalmoney, so the card no longer matches the receipt's
        ' full amount when the receipt is cancelled.
        Db.Exec("Update Apcard Set Totalcredit=Totalmoney-0.4 Where Refdoc='T-RR12'")
        Dim f = Open(Of SolveBex.Frm_recv)()
        Ctl(f, "TxtDocno").Text = "T-RR12"
        ' Leaving the number box loads the saved receipt T-RR12, so the delete acts on that
        ' document.
        Ui.Invoke(f, "TxtDocno_Leave", Nothing, EventArgs.Empty)
        Ui.Invoke(f, "ToolStripDel_Click", Nothing, EventArgs.Empty)
        ' The head stays but is marked C, and its supplier card row must not be deleted.
        Assert.Equal(0L, Db.Scalar("Select Count(*) From Recvhead Where Docno='T-RR12' And Buystatus<>'C'"))
        Assert.Equal(1L, Db.Scalar("Select Count(*) From Apcard Where Refdoc='T-RR12'"))
    End Sub

    <Fact>
    Public Sub Barcode_reader_opened_on_a_receipt_with_lines_keeps_them()
        ' The barcode reader window is only closed, so nothing is scanned and the grid must come
        ' back as it was.
        Ui.Answer(Function(w)
                      If w.Name <> "Frm_barcoderead" Then Return False
                      w.Close()
                      Return True
                  End Function)
        Dim f = Open(Of SolveBex.Frm_recv)()
        AddLine(f, "BtnAddItem_Click", "T-ST1", 5, 10)
        ' A "-" line stays as typed; the reader finds no barcode for it.
        AddLine(f, "BtnAddItem_Click", "-", 1, 0)
        AddLine(f, "BtnAddItem_Click", "T-ST2", 3, 20)
        Ui.Invoke(f, "BtnBarcode_Click", Nothing, EventArgs.Empty)
        Dim g = Ctl(f, "GridView")
        ' Codes are read in row order and joined with spaces. This checks both that there are
        ' three lines and their order, with the - line in the middle.
        Assert.Equal("T-ST1 - T-ST2", String.Join(" ", Enumerable.Range(0, g.RowCount).Select(Function(i) g.GetRowCellValue(i, "Stcode"))))
    End Sub

    <Fact>
    Public Sub Purchase_order_is_found_edited_printed_and_cancelled()
        Ui.Answer()
        MakePo("T-PO10").Close()
        ' The first line's quantity goes from 5 to 7 and must read back as 7 in Podetail.
        FindEditPrintCancel(Of SolveBex.Frm_po)("BtnSeekcode_Click", "Frm_seekpo", "T-PO10", Sub(f) FirstLineQuan(f, 7),
                                                "Select Quan From Podetail Where Docno=@p0 And Stcode='T-ST1'", 7, "Select Count(*) From Pohead Where Docno=@p0")
        ' liveSql counts any head row, so a cancelled order leaves no head, and this assert adds
        ' that no detail rows remain either.
        Assert.Equal(0L, Db.Scalar("Select Count(*) From Podetail Where Docno='T-PO10'"))
    End Sub

    <Fact>
    Public Sub Receipt_is_found_edited_printed_and_cancelled()
        Ui.Answer()
        MakeReceipt("10")
        ' The edit sets T-ST1's stock entry to the new quantity 7. A cancelled receipt keeps its
        ' head marked C, which liveSql's Buystatus filter allows.
        FindEditPrintCancel(Of SolveBex.Frm_recv)("BtnSeek_Click", "Frm_seekrecv", "T-RR10", Sub(f) FirstLineQuan(f, 7),
                                                  "Select Sum(Instock) From Stcard Where Refdoc=@p0 And Stcode='T-ST1'", 7, "Select Count(*) From Recvhead Where Docno=@p0 And Buystatus<>'C'")
        ' After the cancel the receipt leaves nothing on the stock card or the supplier card.
        Assert.Equal(0L, Db.Scalar("Select Count(*) From Stcard Where Refdoc='T-RR10'"))
        Assert.Equal(0L, Db.Scalar("Select Count(*) From Apcard Where Refdoc='T-RR10'"))
    End Sub

    <Fact>
    Public Sub Other_receipt_is_found_edited_printed_and_cancelled()
        Ui.Answer()
        MakeOtherReceipt("T-RO10")
        ' The quantity 4 becomes 6 on the stock card, and the cancelled head row is removed
        ' completely.
        FindEditPrintCancel(Of SolveBex.Frm_recvother)("BtnSeek_Click", "Frm_seekrecvother", "T-RO10", Sub(f) FirstLineQuan(f, 6),
                                                       "Select Sum(Instock) From Stcard Where Refdoc=@p0 And Stcode='T-ST1'", 6, "Select Count(*) From Recvotherhead Where Docno=@p0")
        Assert.Equal(0L, Db.Scalar("Select Count(*) From Stcard Where Refdoc='T-RO10'"))
    End Sub

    ' An apostrophe in the comment of an edited other receipt broke its update; the edit rolled back.
    <Fact>
    Public Sub Other_receipt_edit_keeps_a_comment_with_an_apostrophe()
        Ui.Answer()
        MakeOtherReceipt("T-RO11")
        Dim f = Open(Of SolveBex.Frm_recvother)()
        Ctl(f, "TxtDocno").Text = "T-RO11"
        ' The saved other receipt is loaded through its number box, and then only the comment
        ' changes.
        Ui.Invoke(f, "TxtDocno_Leave", Nothing, EventArgs.Empty)
        Ctl(f, "TxtComments").Text = "Tom's"
        Ui.Invoke(f, "SaveData")
        f.Close()
        Assert.Equal("Tom's", CStr(Db.Scalar("Select Comments From Recvotherhead Where Docno='T-RO11'")))
    End Sub

    <Fact>
    Public Sub Supplier_deposit_is_found_edited_printed_and_cancelled()
        Ui.Answer()
        MakeDeposit("T-AD10")
        FindEditPrintCancel(Of SolveBex.Frm_apdeposit)("BtnSeek_Click", "Frm_seekapdeposit", "T-AD10",
                                                       Sub(f)
                                                           Dim g = Ctl(f, "GridView")
                                                           g.FocusedRowHandle = 0
                                                           ' The deposit's only line goes from 500 to 600, and
                                                           ' Totaldeposit must follow it.
                                                           g.SetFocusedRowCellValue(g.Columns("Deposit"), 600D)
                                                       End Sub,
                                                       "Select Totaldeposit From Apdeposithead Where Docno=@p0", 600, "Select Count(*) From Apdeposithead Where Docno=@p0")
        ' Cancelling the deposit also removes its cash detail rows.
        Assert.Equal(0L, Db.Scalar("Select Count(*) From Cashdetail Where Refdoc='T-AD10'"))
    End Sub

    <Fact>
    Public Sub Supplier_deposit_with_an_apostrophe_in_its_comment_is_edited()
        Ui.Answer()
        MakeDeposit("T-AD11", "Smith's advance")
        Dim f = Open(Of SolveBex.Frm_apdeposit)()
        ' ShowApdeposit loads the deposit with its apostrophe comment, and only the amount
        ' changes. The update writes the comment again, and the cash head's copy must come back
        ' intact.
        Ui.Invoke(f, "ShowApdeposit", "T-AD11")
        Dim g = Ctl(f, "GridView")
        g.FocusedRowHandle = 0
        g.SetFocusedRowCellValue(g.Columns("Deposit"), 600D)
        Ui.Invoke(f, "SaveData")
        Assert.Equal(600D, CDec(Db.Scalar("Select Totaldeposit From Apdeposithead Where Docno='T-AD11'")))
        Assert.Equal("Smith's advance", Db.Scalar("Select Comments From Cashhead Where Refdoc='T-AD11'"))
    End Sub

    <Fact>
    Public Sub Debit_note_is_found_edited_printed_and_cancelled()
        Ui.Answer()
        MakeNote(Of SolveBex.Frm_apadd)("T-DN10", "11", "Cost", 12D)
        FindEditPrintCancel(Of SolveBex.Frm_apadd)("BtnSeek_Click", "Frm_seekapadd", "T-DN10",
                                                   Sub(f)
                                                       Dim g = Ctl(f, "GridView")
                                                       g.FocusedRowHandle = 0
                                                       ' The first line's cost goes from 12 to 15 and must
                                                       ' read back from Apadddetail.
                                                       g.SetFocusedRowCellValue(g.Columns("Cost"), 15D)
                                                   End Sub,
                                                   "Select Cost From Apadddetail Where Docno=@p0 And Stcode='T-ST1'", 15, "Select Count(*) From Apaddhead Where Docno=@p0")
    End Sub

    ' The supplier card's Totaladd may hold an addition of its own (Frm_apcard edits it): the debit
    ' note adds to it, and editing or cancelling the note changes only the note's share.
    <Fact>
    Public Sub Debit_note_adds_to_the_supplier_card_addition()
        Ui.Answer()
        MakeReceipt("16")
        ' A Totaladd of 7 that belongs to the card itself is put on the receipt's row before any
        ' note exists.
        Db.Exec("Update Apcard Set Totaladd=7 Where Refdoc='T-RR16'")
        Dim newall = Function() CDec(Db.Scalar("Select Newall From Apaddhead Where Docno='T-DN11'"))
        Dim totaladd = Function() CDec(Db.Scalar("Select Totaladd From Apcard Where Refdoc='T-RR16'"))
        Dim f = Open(Of SolveBex.Frm_apadd)()
        Ctl(f, "TxtDocno").Text = "T-DN11"
        Ctl(f, "TxtRecvdoc").Text = "T-RR16"
        Ui.Invoke(f, "TxtRecvcode_Leave", Nothing, EventArgs.Empty)
        Dim g = Ctl(f, "GridView")
        g.FocusedRowHandle = 0
        g.SetFocusedRowCellValue(g.Columns("Cost"), 12D)
        Ui.Invoke(f, "SaveData")
        ' After the first save, Totaladd is the card's 7 plus the note's Newall.
        Assert.Equal(7D + newall(), totaladd())
        Ui.Answer(FindOrView("Frm_seekapadd", "T-DN11"))
        ' The same form finds the note again through its seek button, with FindOrView answering
        ' the seek form.
        Ui.Invoke(f, "BtnSeek_Click", Nothing, EventArgs.Empty)
        g.FocusedRowHandle = 0
        g.SetFocusedRowCellValue(g.Columns("Cost"), 15D)
        Ui.Invoke(f, "SaveData")
        ' After the cost rises to 15, the card holds 7 plus the new Newall, not the old and new
        ' shares stacked.
        Assert.Equal(7D + newall(), totaladd())
        Ui.Invoke(f, "BtnSeek_Click", Nothing, EventArgs.Empty)
        Ui.Invoke(f, "ToolStripDel_Click", Nothing, EventArgs.Empty)
        ' Cancelling takes the note's share back out and leaves the card's own 7.
        Assert.Equal(7D, totaladd())
        ' 117 is the receipt's 110 plus the 7 kept in Totaladd.
        Assert.Equal(117D, CDec(Db.Scalar("Select Totalcredit From Apcard Where Refdoc='T-RR16'")))
    End Sub

    <Fact>
    Public Sub Credit_note_is_found_edited_printed_and_cancelled()
        Ui.Answer()
        MakeNote(Of SolveBex.Frm_apreduce)("T-CN10", "12", "Quan", 2D)
        ' The first line's return quantity goes from 2 to 1.
        FindEditPrintCancel(Of SolveBex.Frm_apreduce)("BtnSeek_Click", "Frm_seekapreduce", "T-CN10", Sub(f) FirstLineQuan(f, 1),
                                                      "Select Quan From Apreducedetail Where Docno=@p0 And Stcode='T-ST1'", 1, "Select Count(*) From Apreducehead Where Docno=@p0")
        ' After the cancel, the note leaves no stock card rows behind.
        Assert.Equal(0L, Db.Scalar("Select Count(*) From Stcard Where Refdoc='T-CN10'"))
    End Sub

    <Fact>
    Public Sub Withholding_tax_certificate_is_found_edited_printed_and_cancelled()
        Ui.Answer()
        MakeHoldtax("T-WT10", "13")
        FindEditPrintCancel(Of SolveBex.Frm_holdtax)("BtnSeekcode_Click", "Frm_seekholdtax", "T-WT10",
                                                     Sub(f)
                                                         ' Money goes from 100 to 200 at the same rate of 3,
                                                         ' so Total1 must become 200 x 3% = 6.
                                                         Ctl(f, "TxtMoney1").Value = 200D
                                                         Ui.Invoke(f, "TxtRate1_Leave", Nothing, EventArgs.Empty)
                                                     End Sub,
                                                     "Select Total1 From Holdtax Where Docno=@p0", 6, "Select Count(*) From Holdtax Where Docno=@p0")
    End Sub

    <Fact>
    Public Sub Payment_is_found_edited_printed_and_cancelled()
        Ui.Answer(AddressOf CashAndCheque)
        MakePayment("T-PV10", "14", "15")
        ' The first line's withholding goes from 3 to 5. CashAndCheque is passed as the extra
        ' answer so the cash window met during the edit is answered too.
        FindEditPrintCancel(Of SolveBex.Frm_appay)("BtnSeek_Click", "Frm_seekappay", "T-PV10",
                                                   Sub(f)
                                                       Dim g = Ctl(f, "GridView")
                                                       g.FocusedRowHandle = 0
                                                       g.SetFocusedRowCellValue(g.Columns("Taxcostmoney"), 5D)
                                                   End Sub,
                                                   "Select Totaltaxcost From Appayhead Where Docno=@p0", 5, "Select Count(*) From Appayhead Where Docno=@p0",
                                                   AddressOf CashAndCheque)
        Assert.Equal(0L, Db.Scalar("Select Count(*) From Cashdetail Where Refdoc='T-PV10'"))
        ' With the payment cancelled, both receipts are owed in full again: 110 + 110 = 220.
        Assert.Equal(220D, CDec(Db.Scalar("Select Sum(Totalcredit) From Apcard Where Refdoc In ('T-RR14','T-RR15')")))
    End Sub

    <Fact>
    Public Sub Menu_entries_open_the_purchasing_forms()
        ' Start.SolveBex gives the main form, whose ribbon holds the menu buttons.
        Dim main = Start.SolveBex()
        Ui.Answer()
        Dim ribbon = Ctl(main, "MainRibbonControl")
        Dim opened As New List(Of String)
        For Each entry In {"ToolsBtnPO", "ToolsBtnRecv", "ToolsBtnApdeposit", "ToolsBtnHoldtax", "ToolsBtnRecvother", "ToolsBtnApcard", "ToolsBtnAppay", "ToolsBtnApadd", "ToolsBtnApreduce"}
            ' The user picks the ribbon tab that holds the button, then clicks it.
            Dim button = CType(Ctl(main, entry), Button)
            ' Items is cast to IEnumerable so OfType can pick out the tab items. The tab selected
            ' is the one whose panel is the button's parent.
            ribbon.SelectTab(CType(ribbon.Items, IEnumerable).OfType(Of DevComponents.DotNetBar.RibbonTabItem)().First(Function(t) t.Panel Is button.Parent))
            button.PerformClick()
            ' Every open child is recorded and closed after each click. Each pass therefore adds
            ' only the form that button opened, and the list keeps the button order.
            For Each c In main.MdiChildren
                opened.Add(c.Name)
                c.Close()
            Next
        Next
        Assert.Empty(Ui.Messages)
        ' The names must match the buttons one for one and in order.
        Assert.Equal({"Frm_po", "Frm_recv", "Frm_apdeposit", "Frm_holdtax", "Frm_recvother", "Frm_apcard", "Frm_appay", "Frm_apadd", "Frm_apreduce"}, opened.ToArray())
    End Sub

    <Fact>
    Public Sub Receipt_with_lot_numbers_and_serials()
        ' Entering a serial or lot item opens its window (modal): serials T-SN-1..2, lot T-LOT1 of 3 at 10.
        Ui.Answer(Function(w)
                      Select Case w.Name
                          Case "Frm_sntemprecv"
                              Ctl(w, "TxtSeries").Text = "T-SN-"
                              Ctl(w, "TxtNumbegin").Value = 1D
                              Ctl(w, "TxtNumend").Value = 2D
                              Ui.Invoke(w, "BtnAddSN_Click", Nothing, EventArgs.Empty)
                          Case "Frm_recvlotnumber"
                              Ui.Invoke(w, "BtnAddItem_Click", Nothing, EventArgs.Empty)
                              Dim lg = Ctl(w, "GridView")
                              lg.SetFocusedRowCellValue(lg.Columns("Lotno"), "T-LOT1")
                              lg.SetFocusedRowCellValue(lg.Columns("Lotquan"), 3D)
                              lg.SetFocusedRowCellValue(lg.Columns("Lotcost"), 10D)
                          Case Else
                              Return False
                      End Select
                      Ui.Invoke(w, "BtnOk_Click", Nothing, EventArgs.Empty)
                      If w.Visible Then w.Close() ' refused: the asserts below tell
                      Return True
                  End Function)
        Dim f = Open(Of SolveBex.Frm_recv)()
        Ctl(f, "TxtDocno").Text = "T-RR20"
        Ctl(f, "TxtApcode").Text = "T-AP1"
        Ui.Invoke(f, "TxtApcode_Leave", Nothing, EventArgs.Empty)
        ' Buy type 1 on T-AP1 makes a credit receipt, but its lines are typed rather than pulled
        ' from an order.
        Ctl(f, "ComboBuytype").SelectedIndex = 1
        ' The quantity of a serial or lot line comes from its window (typed, it is refused).
        Dim g = Ctl(f, "GridView")
        ' Only the code and cost are set. Entering the code opens the serial or lot window, and
        ' that window's answer sets the quantity.
        For Each stcode In {"T-SN1", "T-LT1"}
            Ui.Invoke(f, "BtnAddItem_Click", Nothing, EventArgs.Empty)
            g.FocusedRowHandle = g.RowCount - 1
            g.SetFocusedRowCellValue(g.Columns("Stcode"), stcode)
            g.SetFocusedRowCellValue(g.Columns("Cost"), 10D)
        Next
        Assert.True(Ui.Messages.Count = 0, String.Join(" | ", Ui.Messages))
        ' The serial line gets 2 from serials 1 to 2. The lot line gets 3 from its one lot.
        Assert.Equal(2D, CDec(g.GetRowCellValue(g.RowCount - 2, "Quan")))
        Assert.Equal(3D, CDec(g.GetRowCellValue(g.RowCount - 1, "Quan")))
        Ui.Invoke(f, "SaveData")
        Assert.True(Ui.Messages.Count = 1, String.Join(" | ", Ui.Messages)) ' the question whether to save
        Assert.Equal(2L, Db.Scalar("Select Count(*) From RecvSN Where Docno='T-RR20'"))
        Assert.Equal(3D, CDec(Db.Scalar("Select Lotquan From Recvlotno Where Docno='T-RR20' And Lotno='T-LOT1'")))
        ' Stock follows the same quantities: 2 serials of T-SN1 and 3 of lot T-LT1.
        Assert.Equal(2D, CDec(Db.Scalar("Select Sum(Instock) From Stcard Where Refdoc='T-RR20' And Stcode='T-SN1'")))
        Assert.Equal(3D, CDec(Db.Scalar("Select Sum(Instock) From Stcard Where Refdoc='T-RR20' And Stcode='T-LT1'")))
    End Sub

    ' Lots T-LOT50 and T-LOT51 of T-LT1 (30 days' shelf life) scanned on a receipt of 25 January
    ' under a month-first date format, then T-LOT50 again (refused, its row removed), then OK: each
    ' lot expires 30 days after the receipt, and the scans and the OK's lot checks leave no
    ' connection open.
    <Fact>
    Public Sub Scanned_lots_expire_from_the_receipt_date_and_leave_no_connection_open()
        ' A shelf life of 30 days on T-LT1 makes each lot's expiry follow from the receipt date.
        Db.Exec("Update Stcodemain Set Expdate=30 Where Stcode='T-LT1'")
        ' Counts the processlist rows for user bex on the test database.
        Dim conns = Function() CLng(Db.Scalar("Select Count(*) From information_schema.processlist Where User='bex' And Db=@p0", Db.Name))
        Dim before, after As Long
        Ui.Answer(Function(w)
                      If w.Name <> "Frm_recvlotnumber" Then Return False
                      ' before is taken only once the lot window is up, so connections the receipt
                      ' form already holds are not counted against the scans.
                      before = conns()
                      For Each lotno In {"T-LOT50", "T-LOT51", "T-LOT50"}
                          Ctl(w, "TxtBarcode").Text = lotno
                          Ui.Invoke(w, "AddLotno")
                      Next
                      Ui.Invoke(w, "BtnRemoveItem_Click", Nothing, EventArgs.Empty)
                      Ui.Invoke(w, "BtnOk_Click", Nothing, EventArgs.Empty)
                      after = conns()
                      If w.Visible Then w.Close() ' refused: the asserts tell
                      Return True
                  End Function)
        Dim f = Open(Of SolveBex.Frm_recv)()
        Ctl(f, "TxtDocno").Text = "T-RR50"
        Ctl(f, "TxtApcode").Text = "T-AP1"
        Ui.Invoke(f, "TxtApcode_Leave", Nothing, EventArgs.Empty)
        Ctl(f, "ComboBuytype").SelectedIndex = 1
        ' The receipt date is set before the line is added, so the lot window can use it when it
        ' opens.
        Ctl(f, "TxtDays").DateTime = New Date(2026, 1, 25)
        Ui.Invoke(f, "BtnAddItem_Click", Nothing, EventArgs.Empty)
        Dim g = Ctl(f, "GridView")
        g.FocusedRowHandle = g.RowCount - 1
        ' The code is entered under en-US, a month-first culture, because entering it opens the
        ' lot window where the expiry is worked out.
        UnderCulture("en-US", Sub() g.SetFocusedRowCellValue(g.Columns("Stcode"), "T-LT1"))
        Ui.Invoke(f, "SaveData")
        ' Lots are listed by number with their expiry and joined by a pipe. Both must show the
        ' receipt date plus 30 days in day-first form.
        Assert.Equal("T-LOT50 24/02/2026|T-LOT51 24/02/2026", Db.Scalar("Select Group_Concat(Concat(Lotno, ' ', Expdate) Order By Lotno Separator '|') From Recvlotno Where Docno='T-RR50'"))
        ' The count may stay the same or fall, but must not rise across the scans and the OK.
        Assert.True(after <= before, $"{before} connections before the scans, {after} after")
    End Sub

    ' Answers the serial windows (adds serials prefix1..2), the new-lot windows (one lot of 3 at 10)
    ' and the note lot windows (first lot of the receipt: 1 at 10 less 2), then OK; the credit note's
    ' serial window (all the receipt's serials ticked) keeps the first and unticks the second.
    Private Shared Function LotOrSerial(prefix As String, lotno As String) As Func(Of Form, Boolean)
        ' The serial windows of the receipt, other receipt and debit note generate serials. The
        ' two new-lot windows add one lot. The two note lot windows edit the receipt's first lot
        ' to 1 x 10 - 2 = 8. The credit note's serial window unticks its second row.
        Return Function(w)
                   Select Case w.Name
                       ' Serials prefix1 and prefix2 come from the range 1 to 2.
                       Case "Frm_sntemprecv", "Frm_sntemprecvother", "Frm_sntempapadd"
                           Ctl(w, "TxtSeries").Text = prefix
                           Ctl(w, "TxtNumbegin").Value = 1D
                           Ctl(w, "TxtNumend").Value = 2D
                           Ui.Invoke(w, "BtnAddSN_Click", Nothing, EventArgs.Empty)
                       Case "Frm_recvlotnumber", "Frm_recvotherlotnumber"
                           Ui.Invoke(w, "BtnAddItem_Click", Nothing, EventArgs.Empty)
                           Dim lg = Ctl(w, "GridView")
                           lg.SetFocusedRowCellValue(lg.Columns("Lotno"), lotno)
                           lg.SetFocusedRowCellValue(lg.Columns("Lotquan"), 3D)
                           lg.SetFocusedRowCellValue(lg.Columns("Lotcost"), 10D)
                       Case "Frm_apaddlotnumber", "Frm_apreducelotnumber"
                           ' Note lot windows start from the receipt's lots, so row 0 is edited
                           ' instead of a row being added.
                           Dim lg = Ctl(w, "GridView")
                           lg.FocusedRowHandle = 0
                           lg.SetFocusedRowCellValue(lg.Columns("Lotquan"), 1D)
                           lg.SetFocusedRowCellValue(lg.Columns("Lotcost"), 10D)
                           lg.SetFocusedRowCellValue(lg.Columns("Lotreducemoney"), 2D)
                       Case "Frm_sntempapreduce"
                           Dim sg = Ctl(w, "GridView")
                           ' Row 1, the receipt's second serial, is unticked with N, while the
                           ' first stays ticked.
                           sg.FocusedRowHandle = 1
                           sg.SetFocusedRowCellValue(sg.Columns("Chktype"), "N")
                       Case Else
                           Return False
                   End Select
                   Ui.Invoke(w, "BtnOk_Click", Nothing, EventArgs.Empty)
                   If w.Visible Then w.Close() ' refused: the asserts tell
                   Return True
               End Function
    End Function

    ' Adds a line of a serial item and one of a lot item to a receipt form; their windows answer.
    Private Shared Sub AddSerialAndLotLines(f As Form)
        Dim g = Ctl(f, "GridView")
        ' The serial line first, then the lot line, each at cost 10. Entering each code opens the
        ' window that LotOrSerial answers.
        For Each stcode In {"T-SN1", "T-LT1"}
            Ui.Invoke(f, "BtnAddItem_Click", Nothing, EventArgs.Empty)
            g.FocusedRowHandle = g.RowCount - 1
            g.SetFocusedRowCellValue(g.Columns("Stcode"), stcode)
            g.SetFocusedRowCellValue(g.Columns("Cost"), 10D)
        Next
    End Sub

    ' Opens the serial or lot window of each line of a note (the button in the line's SN cell).
    Private Shared Sub NoteSerialsAndLots(f As Form)
        Dim g = Ctl(f, "GridView")
        ' Each line is focused in turn, and its SN cell button handler is called with no sender or
        ' arguments.
        For i = 0 To g.RowCount - 1
            g.FocusedRowHandle = i
            Ui.Invoke(f, "RpSN_ButtonClick", Nothing, Nothing)
        Next
    End Sub

    ' A lot row added after another lot's quantity was set made the total the row count (2, not 3 + 1),
    ' so the receipt line's unit cost came out as 30 over 2.
    <Fact>
    Public Sub Other_receipt_lot_total_keeps_a_set_quantity_when_a_row_is_added()
        Ui.Answer(Function(w)
                      If w.Name <> "Frm_recvotherlotnumber" Then Return False
                      Dim lg = Ctl(w, "GridView")
                      Ui.Invoke(w, "BtnAddItem_Click", Nothing, EventArgs.Empty)
                      lg.SetFocusedRowCellValue(lg.Columns("Lotno"), "T-LOT40")
                      lg.SetFocusedRowCellValue(lg.Columns("Lotquan"), 3D)
                      lg.SetFocusedRowCellValue(lg.Columns("Lotcost"), 10D)
                      Ui.Invoke(w, "BtnAddItem_Click", Nothing, EventArgs.Empty)
                      ' The new row is refocused by handle before its number is set, leaving the
                      ' first row's quantity of 3 in place.
                      lg.FocusedRowHandle = lg.RowCount - 1
                      lg.SetFocusedRowCellValue(lg.Columns("Lotno"), "T-LOT41")
                      Ui.Invoke(w, "BtnOk_Click", Nothing, EventArgs.Empty)
                      Return True
                  End Function)
        Dim f As Form = Open(Of SolveBex.Frm_recvother)()
        Dim g = Ctl(f, "GridView")
        Ui.Invoke(f, "BtnAddItem_Click", Nothing, EventArgs.Empty)
        g.FocusedRowHandle = g.RowCount - 1
        g.SetFocusedRowCellValue(g.Columns("Stcode"), "T-LT1")
        ' 4 is the first row's 3 plus 1 from the second row, whose quantity was never typed.
        Assert.Equal(4D, CDec(g.GetFocusedRowCellValue("Quan")))
        Assert.Equal(7.5D, CDec(g.GetFocusedRowCellValue("Cost"))) ' 30 over 4
        f.Close()
    End Sub

    ' Lot T-LOT60 of T-LT1 (30 days' shelf life) scanned on an other receipt of 25 January under a
    ' month-first date format: it expires 30 days after the receipt.
    <Fact>
    Public Sub Other_receipt_scanned_lot_expires_from_the_receipt_date()
        ' The same 30-day shelf life as the receipt test, this time through the other receipt's
        ' lot window.
        Db.Exec("Update Stcodemain Set Expdate=30 Where Stcode='T-LT1'")
        Ui.Answer(Function(w)
                      If w.Name <> "Frm_recvotherlotnumber" Then Return False
                      Ctl(w, "TxtBarcode").Text = "T-LOT60"
                      Ui.Invoke(w, "AddLotno")
                      Ui.Invoke(w, "BtnOk_Click", Nothing, EventArgs.Empty)
                      Return True
                  End Function)
        Dim f As Form = Open(Of SolveBex.Frm_recvother)()
        Ctl(f, "TxtDocno").Text = "T-RO60"
        ' The date is set before the line, so the lot window opened by the code can use it.
        Ctl(f, "TxtDays").DateTime = New Date(2026, 1, 25)
        Ui.Invoke(f, "BtnAddItem_Click", Nothing, EventArgs.Empty)
        Dim g = Ctl(f, "GridView")
        g.FocusedRowHandle = g.RowCount - 1
        UnderCulture("en-US", Sub() g.SetFocusedRowCellValue(g.Columns("Stcode"), "T-LT1"))
        Ui.Invoke(f, "SaveData")
        ' Expdate is stored as day-first text, the receipt date plus 30 days.
        Assert.Equal("24/02/2026", Db.Scalar("Select Expdate From Recvotherlotno Where Docno='T-RO60' And Lotno='T-LOT60'"))
    End Sub

    <Fact>
    Public Sub Lots_and_serials_of_other_receipt_debit_note_and_credit_note()
        ' Other receipt: serials T-SO-1..2 and lot T-LOT30 of 3.
        Ui.Answer(LotOrSerial("T-SO-", "T-LOT30"))
        Dim f As Form = Open(Of SolveBex.Frm_recvother)()
        Ctl(f, "TxtDocno").Text = "T-RO30"
        AddSerialAndLotLines(f)
        Ui.Invoke(f, "SaveData")
        f.Close()
        ' The single message is the save question. Stock then gets 2 of T-SN1 and 3 of T-LT1.
        Assert.True(Ui.Messages.Count = 1, String.Join(" | ", Ui.Messages)) ' the question whether to save
        Assert.Equal(2L, Db.Scalar("Select Count(*) From RecvotherSN Where Docno='T-RO30'"))
        Assert.Equal(3D, CDec(Db.Scalar("Select Lotquan From Recvotherlotno Where Docno='T-RO30' And Lotno='T-LOT30'")))
        Assert.Equal(2D, CDec(Db.Scalar("Select Sum(Instock) From Stcard Where Refdoc='T-RO30' And Stcode='T-SN1'")))
        Assert.Equal(3D, CDec(Db.Scalar("Select Sum(Instock) From Stcard Where Refdoc='T-RO30' And Stcode='T-LT1'")))

        ' A receipt on credit with serials T-SR-1..2 and lot T-LOT31, the notes' source.
        Ui.Answer(LotOrSerial("T-SR-", "T-LOT31"))
        ' The same helpers on a credit receipt of T-AP1, whose serials and lot the two notes then
        ' work on.
        f = Open(Of SolveBex.Frm_recv)()
        Ctl(f, "TxtDocno").Text = "T-RR31"
        Ctl(f, "TxtApcode").Text = "T-AP1"
        Ui.Invoke(f, "TxtApcode_Leave", Nothing, EventArgs.Empty)
        Ctl(f, "ComboBuytype").SelectedIndex = 1
        AddSerialAndLotLines(f)
        Ui.Invoke(f, "SaveData")
        f.Close()

        ' Debit note: two more serials T-SD-1..2 and 1 more of lot T-LOT31.
        Ui.Answer(LotOrSerial("T-SD-", ""))
        f = Open(Of SolveBex.Frm_apadd)()
        Ctl(f, "TxtDocno").Text = "T-DN31"
        Ctl(f, "TxtRecvdoc").Text = "T-RR31"
        Ui.Invoke(f, "TxtRecvcode_Leave", Nothing, EventArgs.Empty)
        ' Every line's serial or lot window is opened before the save, so both the serial and the
        ' lot line are answered.
        NoteSerialsAndLots(f)
        Ui.Invoke(f, "SaveData")
        f.Close()
        Assert.True(Ui.Messages.Count = 1, String.Join(" | ", Ui.Messages))
        Assert.Equal(2L, Db.Scalar("Select Count(*) From ApaddSN Where Docno='T-DN31'"))
        Assert.Equal(1D, CDec(Db.Scalar("Select Lotquan From Apaddlotno Where Docno='T-DN31' And Lotno='T-LOT31'")))
        Assert.Equal(2D, CDec(Db.Scalar("Select Sum(Instock) From Stcard Where Refdoc='T-DN31' And Stcode='T-SN1'")))
        ' The receipt's lot row now holds 3 + 1 = 4, and its cost is 30 + 8 = 38.
        Assert.Equal(4D, CDec(Db.Scalar("Select Lotremain From Stcard Where Refdoc='T-RR31' And Inseries='T-LOT31'")))
        Assert.Equal(38D, CDec(Db.Scalar("Select Insumcost From Stcard Where Refdoc='T-RR31' And Inseries='T-LOT31'")))

        ' Credit note: serial T-SR-1 and 1 of lot T-LOT31 go back.
        Ui.Answer(LotOrSerial("", ""))
        f = Open(Of SolveBex.Frm_apreduce)()
        Ctl(f, "TxtDocno").Text = "T-CN31"
        Ctl(f, "TxtRecvdoc").Text = "T-RR31"
        Ui.Invoke(f, "TxtRecvcode_Leave", Nothing, EventArgs.Empty)
        NoteSerialsAndLots(f)
        Ui.Invoke(f, "SaveData")
        f.Close()
        Assert.True(Ui.Messages.Count = 1, String.Join(" | ", Ui.Messages))
        ' Only T-SR-1 stayed ticked, so it alone is returned and leaves stock as an Outseries.
        Assert.Equal("T-SR-1", Db.Scalar("Select Group_Concat(SN) From ApreduceSN Where Docno='T-CN31'"))
        Assert.Equal(1D, CDec(Db.Scalar("Select Lotquan From Apreducelotno Where Docno='T-CN31' And Lotno='T-LOT31'")))
        Assert.Equal("T-SR-1", Db.Scalar("Select Group_Concat(Outseries) From Stcard Where Refdoc='T-CN31' And Stcode='T-SN1'"))
        Assert.Equal(1D, CDec(Db.Scalar("Select Sum(Outstock) From Stcard Where Refdoc='T-CN31' And Stcode='T-LT1'")))
        ' The lot row drops back to 4 - 1 = 3, and its cost to 38 - 8 = 30.
        Assert.Equal(3D, CDec(Db.Scalar("Select Lotremain From Stcard Where Refdoc='T-RR31' And Inseries='T-LOT31'")))
        Assert.Equal(30D, CDec(Db.Scalar("Select Insumcost From Stcard Where Refdoc='T-RR31' And Inseries='T-LOT31'")))
    End Sub

    <Fact>
    Public Sub Supplier_card_is_found_and_printed()
        Ui.Answer()
        MakeReceipt("40")
        ' found starts at -1 so the assert can tell a search that never ran from one that found
        ' nothing.
        Dim found = -1
        ' The seek form looks the supplier up by code (open items only), and the user double-clicks it.
        Ui.Answer(Function(w)
                      If w.Name <> "Frm_seekapcard" Then Return False
                      Ctl(w, "RadioButton2").Checked = True
                      Ctl(w, "ComboShow").SelectedIndex = 1
                      Ctl(w, "TxtSeek").Text = "T-AP1"
                      Ui.Invoke(w, "BtnSeek_Click", Nothing, EventArgs.Empty)
                      Dim sg = Ctl(w, "GridView")
                      found = sg.RowCount
                      sg.FocusedRowHandle = 0
                      Ui.Invoke(w, "GridView_DoubleClick", Nothing, EventArgs.Empty)
                      Return True
                  End Function)
        Dim f = Open(Of SolveBex.Frm_apcard)()
        ' Pressing the card's seek button opens Frm_seekapcard, which the answer above fills in
        ' and double-clicks.
        Ui.Invoke(f, "BtnSeekApcode_Click", Nothing, EventArgs.Empty)
        Assert.Equal(1, found)
        Assert.Equal("Supplier One", Ctl(f, "TxtApname").Text)
        ' The card must come back with ComboShow still at index 1, the choice made in the seek
        ' form.
        Assert.Equal(1, Ctl(f, "ComboShow").SelectedIndex)
        Dim g = Ctl(f, "GridView")
        Assert.Contains("T-RR40", Enumerable.Range(0, g.RowCount).Select(Function(i) CStr(g.GetRowCellValue(i, "Refdoc"))))
        Stimulsoft.Report.StiReport.LastReport = Nothing
        Ui.Invoke(f, "ToolStripPrint_Click", Nothing, EventArgs.Empty)
        Dim report = Stimulsoft.Report.StiReport.LastReport
        Assert.True(report IsNot Nothing, "no report; messages: " & String.Join(" | ", Ui.Messages))
        ' The report file must be Rep_apcard.mrt, and its listing must hold the open receipt.
        Assert.EndsWith("Rep_apcard.mrt", report.ReportFile)
        Assert.Contains("T-RR40", report.Listing())
        Assert.True(Ui.Messages.Count = 0, String.Join(" | ", Ui.Messages))
    End Sub

    ' Frm_seekapcard's "2 = open balances only" leaves out a supplier whose card rows add up to 0.
    <Fact>
    Public Sub Supplier_card_search_for_open_balances_leaves_out_a_settled_supplier()
        Ui.Answer()
        ' T-AP2 has only a name. The constructor's T- deletes remove it and its card rows on the
        ' next run.
        Db.Exec("Insert Into Apcode (Apcode, Aptitle, Apname) Values ('T-AP2', 'Co.', 'Supplier Two')")
        ' T-AP1's 60 stays open. T-AP2's 500 and -500 add up to 0.
        Db.Exec("Insert Into Apcard (Apcode, Refdoc, Totalmoney, Totalcredit, Status) Values " &
                "('T-AP1', 'T-RR42', 60, 60, 'X'), ('T-AP2', 'T-RR43', 500, 500, 'X'), ('T-AP2', 'T-CN43', -500, -500, 'X')")
        Dim f = Open(Of SolveBex.Frm_seekapcard)()
        Ctl(f, "RadioButton2").Checked = True
        Ctl(f, "ComboShow").SelectedIndex = 1
        ' The text T-AP matches both suppliers, so only the balance filter decides which one comes
        ' back.
        Ctl(f, "TxtSeek").Text = "T-AP"
        Ui.Invoke(f, "BtnSeek_Click", Nothing, EventArgs.Empty)
        Dim g = Ctl(f, "GridView")
        Assert.Equal({"T-AP1"}, Enumerable.Range(0, g.RowCount).Select(Function(i) CStr(g.GetRowCellValue(i, "Apcode"))).ToArray())
        Assert.Empty(Ui.Messages)
    End Sub

    ' The purchase order's item list by condition (Frm_seekpocondition): T-PC1 with two receipts on
    ' the stock card (10 and 5) and 3 carried forward counts the carried-forward stock once.
    <Fact>
    Public Sub Order_items_by_condition_count_the_carried_forward_stock_once()
        Ui.Answer()
        Db.Exec("Insert Into Stcodemain (Stcode, Stdes, Stgroupcode, Cuttype, Costtype, Stdcost, Stcount, Locationmain, SNtype, Stminus, Vatcalc) Values ('T-PC1', 'Item T-PC1', '', 'Y', '1', 10, 'pc', 'T-L1', 'N', 'Y', 'Y')")
        Db.Exec("Insert Into Stcodecount (Stcode, Stitem, Usecount, Stcut, PriceA) Values ('T-PC1', 1, 'pc', 1, 20)")
        ' Two receipt rows on the stock card for T-PC1: 10 and 5, each at cost 10.
        Db.Exec("Insert Into Stcard (Stcarditem, Stcode, Locationcode, Days, Srcdoc, Refdoc, Instock, Incost, Insumcost) Values (90101, 'T-PC1', 'T-L1', '2026-01-01', 'Frm_recv', 'T-RR44', 10, 10, 100), (90102, 'T-PC1', 'T-L1', '2026-01-02', 'Frm_recv', 'T-RR45', 5, 10, 50)")
        ' Stcoderemain is not in the constructor's cleanup, so T-PC1's row is deleted here before
        ' the carried-forward 3 is inserted.
        Db.Exec("Delete From Stcoderemain Where Stcode='T-PC1'")
        Db.Exec("Insert Into Stcoderemain (Stcode, Locationcode, Stremain, Stremainsumcost) Values ('T-PC1', 'T-L1', 3, 30)")
        Dim f = Open(Of SolveBex.Frm_seekpocondition)()
        Ctl(f, "TxtMultibegin").Text = "T-PC1"
        ' ComboType is cast to a WinForms ComboBox before its index is set.
        CType(Ctl(f, "ComboType"), ComboBox).SelectedIndex = 1
        Ui.Invoke(f, "SeekData")
        Dim g = Ctl(f, "GridView")
        Assert.Equal(1, CInt(g.RowCount))
        ' 10 + 5 received plus the 3 carried forward gives 18. Counting the 3 twice would give 21.
        Assert.Equal(18D, CDec(g.GetRowCellValue(0, "Remainquan")))
        Assert.Empty(Ui.Messages)
    End Sub

    ' A debit note's serial dialog: a serial typed twice into its grid, each followed by a Tab. The
    ' form deletes the duplicate row from its CellValueChanged while the grid still ends the edit.
    <Fact>
    Public Sub Duplicate_serial_typed_into_the_debit_note_dialog_takes_a_Tab_and_is_removed()
        Ui.Answer()
        Open(Of SolveBex.Frm_apadd)() ' the debit note, whose serial table (mySN) the dialog reads
        Dim f = Open(Of SolveBex.Frm_sntempapadd)()
        ' Two empty rows are added, and the same serial is typed into each, followed by a Tab.
        Ui.Invoke(f, "BtnAddItem_Click", Nothing, EventArgs.Empty)
        Ui.Invoke(f, "BtnAddItem_Click", Nothing, EventArgs.Empty)
        For i = 0 To 1
            Ui.TypeAndTab(f, i, "SN", "T-SN-1")
        Next
        ' DoEvents lets work queued while the grid finished its edits run before the asserts.
        Application.DoEvents()
        ' Exactly one message is expected: the serial followed by the form's mWarningMsg2 text.
        ' One row must remain.
        Assert.Equal({"T-SN-1 " & CStr(Ui.Member(f, "mWarningMsg2"))}, Ui.Messages.ToArray())
        Assert.Equal(1, Ctl(f, "GridView").RowCount)
    End Sub

    ' The same dialog, three rows: a serial typed again into the middle row goes, not the last row.
    <Fact>
    Public Sub Duplicate_serial_typed_into_a_middle_row_of_the_debit_note_dialog_removes_that_row()
        Ui.Answer()
        Open(Of SolveBex.Frm_apadd)()
        Dim f = Open(Of SolveBex.Frm_sntempapadd)()
        For i = 0 To 2
            Ui.Invoke(f, "BtnAddItem_Click", Nothing, EventArgs.Empty)
        Next
        ' Rows 0 and 2 are filled first, then row 1 repeats row 0's serial. The rows left must be
        ' row 0's and row 2's, in that order.
        Ui.TypeAndTab(f, 0, "SN", "T-SN-1")
        Ui.TypeAndTab(f, 2, "SN", "T-SN-3")
        Ui.TypeAndTab(f, 1, "SN", "T-SN-1")
        Application.DoEvents()
        Dim g = Ctl(f, "GridView")
        Assert.Equal({"T-SN-1", "T-SN-3"}, Enumerable.Range(0, g.RowCount).Select(Function(i) CStr(g.GetRowCellValue(i, "SN"))).ToArray())
    End Sub

    ' The same dialog over a serial the debit note's line already holds: edited, then OK, it is
    ' replaced in the note's serials (mySN), not kept beside the new one.
    <Fact>
    Public Sub Serial_edited_in_the_debit_note_dialog_replaces_the_old_one()
        Ui.Answer()
        Open(Of SolveBex.Frm_apadd)()
        Dim sn = M.myDataset.Tables("mySN")
        Dim r = sn.NewRow()
        r("Item") = 1
        r("SN") = "T-SN-OLD"
        r("SNLocation") = "T-L1"
        sn.Rows.Add(r)
        Dim f As New SolveBex.Frm_sntempapadd
        Ctl(f, "TxtItem").Value = 1D
        f.Show()
        Application.DoEvents()
        Ui.TypeAndTab(f, 0, "SN", "T-SN-NEW")
        Ui.Invoke(f, "BtnOk_Click", Nothing, EventArgs.Empty)
        Assert.True(Ui.Messages.Count = 0, String.Join(" | ", Ui.Messages))
        Assert.Equal({"T-SN-NEW"}, sn.Rows.Cast(Of DataRow)().Where(Function(x) CInt(x("Item")) = 1).Select(Function(x) CStr(x("SN"))).ToArray())
    End Sub

    ' The same over the receipt's and the other receipt's serial dialogs.
    <Fact>
    Public Sub Serial_edited_in_the_receipt_serial_dialogs_replaces_the_old_one()
        Ui.Answer()
        Open(Of SolveBex.Frm_recv)()
        ' Each receipt form is opened before its dialog, as the debit note form is above, and the
        ' serial table it uses is passed in.
        Assert.Equal({"T-SN-NEW"}, EditSerial(New SolveBex.Frm_sntemprecv, M.myDsRecvSN.Tables("mySN")))
        Open(Of SolveBex.Frm_recvother)()
        Assert.Equal({"T-SN-NEW"}, EditSerial(New SolveBex.Frm_sntemprecvother, M.myDsRecvOtherSN.Tables("mySN")))
    End Sub

    ' Serial T-SN-OLD of line 1 in sn, the dialog f opened over it, the serial typed over with
    ' T-SN-NEW, then OK: line 1's serials in sn.
    Private Shared Function EditSerial(f As Form, sn As DataTable) As String()
        Dim r = sn.NewRow()
        r("Item") = 1
        r("SN") = "T-SN-OLD"
        r("SNLocation") = "T-L1"
        sn.Rows.Add(r)
        Ctl(f, "TxtItem").Value = 1D
        f.Show()
        Application.DoEvents()
        Ui.TypeAndTab(f, 0, "SN", "T-SN-NEW")
        Ui.Invoke(f, "BtnOk_Click", Nothing, EventArgs.Empty)
        Assert.True(Ui.Messages.Count = 0, String.Join(" | ", Ui.Messages))
        Return sn.Rows.Cast(Of DataRow)().Where(Function(x) CInt(x("Item")) = 1).Select(Function(x) CStr(x("SN"))).ToArray()
    End Function
End Class
