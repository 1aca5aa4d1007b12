Imports M = SolveBex.myModule

' Purchasing and payables (issue 7): orders, receipts, other receipts, deposits, debit and credit
' notes, payments, the supplier card and withholding tax, driven through the forms' own code
' against the database named by BEX_DB.
Public Class PurchasingTests
    Implements IDisposable

    ' The forms open before the test (the program's Frm_main that other tests share): left open.
    Private ReadOnly mOpenBefore As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form)())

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
        M.myLocationcode = "T-L1"
        M.myTransday = Date.Today
        M.myFormParameterStrA = ""
        M.myFormParameterStrB = ""
        For Each t In {"Pohead", "Podetail", "Recvhead", "Recvdetail", "Recvlotno", "RecvSN", "Recvotherhead", "Recvotherdetail",
                       "Recvotherlotno", "RecvotherSN", "Apdeposithead", "Apdepositdetail", "Apaddhead", "Apadddetail", "Apaddlotno",
                       "ApaddSN", "Apreducehead", "Apreducedetail", "Apreducelotno", "ApreduceSN", "Appayhead", "Appaydetail", "Holdtax"}
            Db.Exec("Delete From " & t & " Where Docno Like 'T-%'")
        Next
        Db.Exec("Delete From Apcard Where Apcode Like 'T-%'")
        Db.Exec("Delete From Cashhead Where Refdoc Like 'T-%'")
        Db.Exec("Delete From Cashdetail Where Refdoc Like 'T-%'")
        For Each t In {"Stcard", "Stocklocation", "Stocktotal", "Stcodecount", "Stcodemain"}
            Db.Exec("Delete From " & t & " Where Stcode Like 'T-%'")
        Next
        Db.Exec("Delete From Apcode Where Apcode Like 'T-%'")
        Db.Exec("Insert Into Apcode (Apcode, Aptitle, Apname, Apaddr1, Apaddr2, Apemail, Aptaxid, Apbranchcode) Values ('T-AP1', 'Co.', 'Supplier One', 'Road 1', 'City', 'a@b.c', '1234567890123', '00000')")
        For Each s In {"T-ST1", "T-ST2", "T-SN1", "T-LT1"}
            Db.Exec("Insert Into Stcodemain (Stcode, Stdes, Stgroupcode, Cuttype, Costtype, Stdcost, Stcount, Locationmain, SNtype, Stminus, Vatcalc) Values (@p0, @p1, '', 'Y', '1', 10, 'pc', 'T-L1', @p2, 'Y', 'Y')", s, "Item " & s, If(s = "T-SN1", "Y", If(s = "T-LT1", "F", "N")))
            Db.Exec("Insert Into Stcodecount (Stcode, Stitem, Usecount, Stcut, PriceA, Barcodeitem) Values (@p0, 1, 'pc', 1, 20, @p0)", s)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not mOpenBefore.Contains(f) Then f.Close()
        Next
    End Sub

    Private Function Open(Of T As {Form, New})() As T
        Dim f As New T
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Private Shared Function Ctl(f As Object, name As String) As Object
        Return Ui.Member(f, name)
    End Function

    ' A line typed into the row that the form's own add button gives: the item code, then quantity and cost.
    Private Sub AddLine(f As Form, addButton As String, stcode As String, quan As Decimal, cost As Decimal)
        Ui.Invoke(f, addButton, Nothing, EventArgs.Empty)
        Dim g = Ctl(f, "GridView")
        g.FocusedRowHandle = g.RowCount - 1
        g.SetFocusedRowCellValue(g.Columns("Stcode"), stcode)
        g.SetFocusedRowCellValue(g.Columns("Quan"), quan)
        g.SetFocusedRowCellValue(g.Columns("Cost"), cost)
    End Sub

    ' A purchase order of two lines for supplier T-AP1, saved through Frm_po.
    Private Function MakePo(docno As String) As SolveBex.Frm_po
        Dim f = Open(Of SolveBex.Frm_po)()
        Ctl(f, "TxtDocno").Text = docno
        Ctl(f, "TxtApcode").Text = "T-AP1"
        Ui.Invoke(f, "TxtApcode_Leave", Nothing, EventArgs.Empty)
        Ctl(f, "ComboBuytype").SelectedIndex = 1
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
        Assert.Equal(60D, CDec(Db.Scalar("Select Sumcost From Podetail Where Docno='T-PO1' And Stcode='T-ST2'")))
    End Sub

    <Fact>
    Public Sub Receipt_from_an_order_moves_stock_and_the_supplier_balance()
        Ui.Answer()
        MakePo("T-PO2").Close()
        Dim f = Open(Of SolveBex.Frm_recv)()
        Ctl(f, "TxtDocno").Text = "T-RR1"
        Ctl(f, "TxtPodoc").Text = "T-PO2"
        Ui.Invoke(f, "TxtPodoc_Leave", Nothing, EventArgs.Empty)
        Assert.Equal("T-AP1", Ctl(f, "TxtApcode").Text)
        Assert.Equal(2, Ctl(f, "GridView").RowCount)
        Ui.Invoke(f, "SaveData")
        Assert.Equal("T-PO2", Db.Scalar("Select Podoc From Recvhead Where Docno='T-RR1'"))
        Assert.Equal(2L, Db.Scalar("Select Count(*) From Recvdetail Where Docno='T-RR1'"))
        Assert.Equal(5D, CDec(Db.Scalar("Select Sum(Instock) From Stcard Where Refdoc='T-RR1' And Stcode='T-ST1'")))
        Assert.Equal(3D, CDec(Db.Scalar("Select Sum(Instock) From Stcard Where Refdoc='T-RR1' And Stcode='T-ST2'")))
        Assert.Equal(CDec(Db.Scalar("Select Totalremain From Recvhead Where Docno='T-RR1'")), CDec(Db.Scalar("Select Totalcredit From Apcard Where Refdoc='T-RR1' And Apcode='T-AP1'")))
    End Sub
    ' A credit receipt T-RRn of the order T-POn, saved through Frm_recv.
    Private Sub MakeReceipt(n As String)
        MakePo("T-PO" & n).Close()
        Dim f = Open(Of SolveBex.Frm_recv)()
        Ctl(f, "TxtDocno").Text = "T-RR" & n
        Ctl(f, "TxtPodoc").Text = "T-PO" & n
        Ui.Invoke(f, "TxtPodoc_Leave", Nothing, EventArgs.Empty)
        Ui.Invoke(f, "SaveData")
        f.Close()
    End Sub

    <Fact>
    Public Sub Other_receipt_puts_items_in_stock()
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_recvother)()
        Ctl(f, "TxtDocno").Text = "T-RO1"
        AddLine(f, "BtnAddItem_Click", "T-ST1", 4, 10)
        AddLine(f, "BtnAddItem_Click", "T-ST2", 2, 5)
        Ui.Invoke(f, "SaveData")
        Assert.Equal(2L, Db.Scalar("Select Count(*) From Recvotherdetail Where Docno='T-RO1'"))
        Assert.Equal(4D, CDec(Db.Scalar("Select Sum(Instock) From Stcard Where Refdoc='T-RO1' And Stcode='T-ST1'")))
    End Sub

    <Fact>
    Public Sub Supplier_deposit_is_saved_with_its_payment_line()
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_apdeposit)()
        Ctl(f, "TxtDocno").Text = "T-AD1"
        Ctl(f, "TxtApcode").Text = "T-AP1"
        Ui.Invoke(f, "TxtApcode_Leave", Nothing, EventArgs.Empty)
        Ui.Invoke(f, "BtnAddItem_Click", Nothing, EventArgs.Empty)
        Dim g = Ctl(f, "GridView")
        g.SetFocusedRowCellValue(g.Columns("Part"), "advance")
        g.SetFocusedRowCellValue(g.Columns("Deposit"), 500D)
        Ui.Invoke(f, "SaveData")
        Assert.Equal(500D, CDec(Db.Scalar("Select Totaldeposit From Apdeposithead Where Docno='T-AD1'")))
        Assert.Equal(500D, CDec(Db.Scalar("Select Sum(Cashmoney) From Cashdetail Where Refdoc='T-AD1'")))
    End Sub

    <Fact>
    Public Sub Debit_note_against_a_receipt_raises_the_debt()
        Ui.Answer()
        MakeReceipt("3")
        Dim f = Open(Of SolveBex.Frm_apadd)()
        Ctl(f, "TxtDocno").Text = "T-DN1"
        Ctl(f, "TxtRecvdoc").Text = "T-RR3"
        Ui.Invoke(f, "TxtRecvcode_Leave", Nothing, EventArgs.Empty)
        Dim g = Ctl(f, "GridView")
        Assert.Equal(2, g.RowCount)
        g.FocusedRowHandle = 0
        g.SetFocusedRowCellValue(g.Columns("Cost"), 12D)
        Ui.Invoke(f, "SaveData")
        Assert.Equal("T-RR3", Db.Scalar("Select Recvdoc From Apaddhead Where Docno='T-DN1'"))
        Assert.True(CDec(Db.Scalar("Select Newdiff From Apaddhead Where Docno='T-DN1'")) > 0)
    End Sub

    <Fact>
    Public Sub Credit_note_against_a_receipt_returns_goods()
        Ui.Answer()
        MakeReceipt("4")
        Dim f = Open(Of SolveBex.Frm_apreduce)()
        Ctl(f, "TxtDocno").Text = "T-CN1"
        Ctl(f, "TxtRecvdoc").Text = "T-RR4"
        Ui.Invoke(f, "TxtRecvcode_Leave", Nothing, EventArgs.Empty)
        Dim g = Ctl(f, "GridView")
        Assert.Equal(2, g.RowCount)
        g.FocusedRowHandle = 0
        g.SetFocusedRowCellValue(g.Columns("Quan"), 2D)
        Ui.Invoke(f, "SaveData")
        Assert.Equal("T-RR4", Db.Scalar("Select Recvdoc From Apreducehead Where Docno='T-CN1'"))
        Assert.Equal(2L, Db.Scalar("Select Count(*) From Apreducedetail Where Docno='T-CN1'"))
    End Sub

    <Fact>
    Public Sub Payment_of_several_receipts_with_cash_cheque_and_withholding_tax()
        Ui.Answer(Function(w)
                      If w.Name <> "Frm_cashmoney" Then Return False
                      Dim cg = Ctl(w, "GridView")
                      If cg.RowCount < 2 Then
                          cg.SetRowCellValue(0, "Cashmoney", 100D)
                          Ui.Invoke(w, "BtnAddItem_Click", Nothing, EventArgs.Empty)
                          cg.SetRowCellValue(cg.RowCount - 1, "Paytype", "2")
                          cg.SetRowCellValue(cg.RowCount - 1, "Accnumber", "CHQ-001")
                          cg.SetRowCellValue(cg.RowCount - 1, "Cashmoney", CDec(Ctl(w, "TxtTotalremain").Value) - 100D)
                      End If
                      Ui.Invoke(w, "BtnOk_Click", Nothing, EventArgs.Empty)
                      Return True
                  End Function)
        MakeReceipt("5")
        MakeReceipt("6")
        Dim f = Open(Of SolveBex.Frm_appay)()
        Ctl(f, "TxtDocno").Text = "T-PV1"
        Ctl(f, "TxtApcode").Text = "T-AP1"
        Ui.Invoke(f, "TxtApcode_Leave", Nothing, EventArgs.Empty)
        Dim g = Ctl(f, "GridView")
        Assert.Equal(2, g.RowCount)
        Ui.Invoke(f, "BtnCalcPay_Click", Nothing, EventArgs.Empty)
        g.FocusedRowHandle = 0
        g.SetFocusedRowCellValue(g.Columns("Taxcostmoney"), 3D)
        Ui.Invoke(f, "BtnAddMoney_Click", Nothing, EventArgs.Empty)
        Ui.Invoke(f, "SaveData")
        Assert.Equal(2L, Db.Scalar("Select Count(*) From Appaydetail Where Docno='T-PV1'"))
        Assert.Equal(3D, CDec(Db.Scalar("Select Totaltaxcost From Appayhead Where Docno='T-PV1'")))
        Assert.Equal(2L, Db.Scalar("Select Count(*) From Cashdetail Where Refdoc='T-PV1'"))
        Assert.Equal(0D, CDec(Db.Scalar("Select Sum(Totalcredit) From Apcard Where Refdoc In ('T-RR5','T-RR6')")))
    End Sub

    <Fact>
    Public Sub Supplier_card_shows_the_open_receipts()
        Ui.Answer()
        MakeReceipt("7")
        Dim f = Open(Of SolveBex.Frm_apcard)()
        Ctl(f, "TxtApcode").Text = "T-AP1"
        Ui.Invoke(f, "TxtApcode_Leave", Nothing, EventArgs.Empty)
        Assert.True(Ctl(f, "GridView").RowCount >= 1)
    End Sub

    <Fact>
    Public Sub Withholding_tax_certificate_is_saved_for_a_receipt()
        Ui.Answer()
        MakeReceipt("8")
        Dim f = Open(Of SolveBex.Frm_holdtax)()
        Ctl(f, "TxtDocno").Text = "T-WT1"
        Ctl(f, "TxtRefdoc").Text = "T-RR8"
        Ui.Invoke(f, "ShowAp", "T-RR8")
        Ctl(f, "TxtMoney1").Value = 100D
        Ctl(f, "TxtRate1").Value = 3D
        Ui.Invoke(f, "TxtRate1_Leave", Nothing, EventArgs.Empty)
        Ui.Invoke(f, "SaveData")
        Assert.Equal("T-AP1", Db.Scalar("Select Apcode From Holdtax Where Docno='T-WT1'"))
        Assert.Equal(3D, CDec(Db.Scalar("Select Total1 From Holdtax Where Docno='T-WT1'")))
    End Sub

    <Fact>
    Public Sub Receipt_on_credit_without_supplier_or_lines_is_refused()
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_recv)()
        Ctl(f, "TxtDocno").Text = "T-RR9"
        Ctl(f, "ComboBuytype").SelectedIndex = 1
        Ui.Invoke(f, "SaveData")
        Assert.Equal(Ui.Member(f, "mWarningMsg6"), Ui.LastMessage)
        Ctl(f, "TxtApcode").Text = "T-AP1"
        Ui.Invoke(f, "SaveData")
        Assert.Equal(Ui.Member(f, "mWarningMsg2"), Ui.LastMessage)
        Assert.Equal(0L, Db.Scalar("Select Count(*) From Recvhead Where Docno='T-RR9'"))
    End Sub
End Class
