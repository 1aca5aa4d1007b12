Imports M = SolveBex.myModule

' Purchasing and payables (issue 7): orders, receipts, other receipts, deposits, debit and credit
' notes, payments, the supplier card and withholding tax, driven through the forms' own code
' against the database named by BEX_DB.
Public Class PurchasingTests
    Implements IDisposable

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
        For Each s In {"T-ST1", "T-ST2"}
            Db.Exec("Insert Into Stcodemain (Stcode, Stdes, Stgroupcode, Cuttype, Costtype, Stdcost, Stcount, Locationmain, SNtype, Stminus, Vatcalc) Values (@p0, @p1, '', 'Y', '1', 10, 'pc', 'T-L1', 'N', 'Y', 'Y')", s, "Item " & s)
            Db.Exec("Insert Into Stcodecount (Stcode, Stitem, Usecount, Stcut, PriceA, Barcodeitem) Values (@p0, 1, 'pc', 1, 20, @p0)", s)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Close()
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

    <Fact>
    Public Sub Purchase_order_is_saved_with_several_lines()
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_po)()
        Ctl(f, "TxtDocno").Text = "T-PO1"
        Ctl(f, "TxtApcode").Text = "T-AP1"
        Ui.Invoke(f, "TxtApcode_Leave", Nothing, EventArgs.Empty)
        Assert.Equal("Supplier One", Ctl(f, "TxtApname").Text)
        AddLine(f, "BtnAdditem_Click", "T-ST1", 5, 10)
        AddLine(f, "BtnAdditem_Click", "T-ST2", 3, 20)
        Ui.Invoke(f, "SaveData")
        Assert.Equal("Supplier One", Db.Scalar("Select Apname From Pohead Where Docno='T-PO1'"))
        Assert.Equal(2L, Db.Scalar("Select Count(*) From Podetail Where Docno='T-PO1'"))
        Assert.Equal(60D, CDec(Db.Scalar("Select Sumcost From Podetail Where Docno='T-PO1' And Stcode='T-ST2'")))
    End Sub
End Class
