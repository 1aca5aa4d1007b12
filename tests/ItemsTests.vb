Imports M = SolveBex.myModule

' Items (Frm_stcode) with their units, prices and barcodes, the item pickers, barcode labels, price
' and standard-cost adjustment, free-goods and discount promotions and set (kit) building, driven
' through the forms' own code against the database named by BEX_DB.
Public Class ItemsTests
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
        M.mySeekauto = "Y"
        M.myClearText = "Y"
        M.myRunDoc = "Y"
        M.myLinkaccount = "0"
        M.myCalcStockTotal = "N"
        M.myBranchNo = "00"
        M.myFormParameterStrA = ""
        M.myFormParameterStrB = ""
        For Each t In {"Stcodemain", "Stcodecount", "Stcard", "Stcoderemain", "Stocklocation", "Stocktotal", "Stdoclink"}
            Db.Exec("Delete From " & t & " Where Stcode Like 'T-%'")
        Next
        For Each t In {"Promotionhead", "Profreehead", "Profreedetail", "Proreduce"}
            Db.Exec("Delete From " & t & " Where Promotioncode Like 'T-%'")
        Next
        For Each t In {"Sethead", "Setdetail", "Setlotno", "SetSN"}
            Db.Exec("Delete From " & t & " Where Docno Like 'T-%'")
        Next
        Db.Exec("Delete From Stgroupcode Where Stgroupcode Like 'T-%'")
        Db.Exec("Delete From Locationcode Where Locationcode Like 'T-%'")
        Db.Exec("Insert Into Stgroupcode (Stgroupcode, Stgroupdes) Values ('T-G1', 'Test group')")
        Db.Exec("Insert Into Locationcode (Locationcode, Locationdes) Values ('T-L1', 'Test store')")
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

    ' An item with two units (piece and box of 12), each with its prices and barcode.
    Private Sub AddItem(code As String, des As String)
        Db.Exec("Insert Into Stcodemain (Stcode, Stdes, Stgroupcode, Stcount, Stdcost, Locationmain, Costtype, Cuttype, SNtype, Stminus, Stdayprocess) Values (@p0, @p1, 'T-G1', 'PCS', 5, 'T-L1', '1', '1', 'N', 'Y', '2026-01-01')", code, des)
        Db.Exec("Insert Into Stcodecount (Stcode, Stitem, Usecount, Stcut, PriceA, PriceB, Barcodeitem) Values (@p0, 1, 'PCS', 1, 10, 9, @p1)", code, code & "-1")
        Db.Exec("Insert Into Stcodecount (Stcode, Stitem, Usecount, Stcut, PriceA, PriceB, Barcodeitem) Values (@p0, 2, 'BOX', 12, 110, 100, @p1)", code & "", code & "-12")
    End Sub

    <Fact>
    Public Sub Item_is_added_with_units_prices_and_barcodes()
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_stcode)()
        Ctl(f, "TxtStcode").Text = "T-ST1"
        Ctl(f, "TxtStdes").Text = "Test item one"
        Ctl(f, "TxtStcount").Text = "PCS"
        Dim combo = Ctl(f, "ComboStgroupcode")
        combo.SelectedIndex = combo.FindStringExact("T-G1 = Test group")
        Dim grid = Ctl(f, "GridView")
        grid.SetRowCellValue(0, "Usecount", "PCS")
        grid.SetRowCellValue(0, "Stcut", 1)
        grid.SetRowCellValue(0, "PriceA", 10)
        grid.SetRowCellValue(0, "Barcodeitem", "8850000000011")
        grid.SetRowCellValue(1, "Usecount", "BOX")
        grid.SetRowCellValue(1, "Stcut", 12)
        grid.SetRowCellValue(1, "PriceA", 110)
        grid.SetRowCellValue(1, "Barcodeitem", "8850000000012")
        Ui.Invoke(f, "SaveData")
        Assert.Equal("Test item one", Db.Scalar("Select Stdes From Stcodemain Where Stcode='T-ST1'"))
        Assert.Equal("T-G1", Db.Scalar("Select Stgroupcode From Stcodemain Where Stcode='T-ST1'"))
        Assert.Equal(2L, Db.Scalar("Select Count(*) From Stcodecount Where Stcode='T-ST1'"))
        Assert.Equal(110D, CDec(Db.Scalar("Select PriceA From Stcodecount Where Stcode='T-ST1' And Usecount='BOX'")))
        Assert.Equal("8850000000012", Db.Scalar("Select Barcodeitem From Stcodecount Where Stcode='T-ST1' And Stitem=2"))
    End Sub

    <Fact>
    Public Sub Item_is_found_typed_by_barcode_and_through_the_seek_form()
        AddItem("T-ST2", "Test item two")
        Ui.Answer(Function(w)
                      If w.Name <> "Frm_seekstcode" Then Return False
                      Ctl(w, "RadioButton2").Checked = True
                      Ctl(w, "TxtSeek").Text = "T-ST2"
                      Ui.Invoke(w, "SeekData")
                      Ui.Invoke(w, "GridView_DoubleClick", Nothing, EventArgs.Empty)
                      Return True
                  End Function)
        Dim f = Open(Of SolveBex.Frm_stcode)()
        Ctl(f, "TxtStcode").Text = "T-ST2"
        Ui.Invoke(f, "TxtStcode_Leave", Nothing, EventArgs.Empty)
        Assert.Equal("Test item two", Ctl(f, "TxtStdes").Text)
        Ui.Invoke(f, "ClearText")
        Ctl(f, "TxtStcode").Text = "T-ST2-12"
        Ui.Invoke(f, "TxtStcode_Leave", Nothing, EventArgs.Empty)
        Assert.Equal("T-ST2", Ctl(f, "TxtStcode").Text)
        Assert.Equal("Test item two", Ctl(f, "TxtStdes").Text)
        Ui.Invoke(f, "ClearText")
        Ui.Invoke(f, "BtnSeek_Click", Nothing, EventArgs.Empty)
        Assert.Equal("T-ST2", Ctl(f, "TxtStcode").Text)
        Assert.Equal("Test item two", Ctl(f, "TxtStdes").Text)
        Assert.Equal("BOX", Ctl(f, "GridView").GetRowCellValue(1, "Usecount"))
    End Sub

    <Fact>
    Public Sub Item_is_edited()
        AddItem("T-ST3", "Old name")
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_stcode)()
        Ctl(f, "TxtStcode").Text = "T-ST3"
        ' The code box loses the focus as the user moves on, which loads the item.
        Ctl(f, "TxtStdes").Focus()
        Application.DoEvents()
        Ctl(f, "TxtStdes").Text = "New name"
        Ctl(f, "GridView").SetRowCellValue(1, "PriceA", 120)
        Ui.Invoke(f, "SaveData")
        Assert.Equal("New name", Db.Scalar("Select Stdes From Stcodemain Where Stcode='T-ST3'"))
        Assert.Equal(120D, CDec(Db.Scalar("Select PriceA From Stcodecount Where Stcode='T-ST3' And Stitem=2")))
    End Sub

    <Fact>
    Public Sub Item_is_deleted()
        AddItem("T-ST4", "Gone")
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_stcode)()
        Ctl(f, "TxtStcode").Text = "T-ST4"
        Ui.Invoke(f, "TxtStcode_Leave", Nothing, EventArgs.Empty)
        Ui.Invoke(f, "DeleteData")
        Assert.Equal(0L, Db.Scalar("Select Count(*) From Stcodemain Where Stcode='T-ST4'"))
        Assert.Equal(0L, Db.Scalar("Select Count(*) From Stcodecount Where Stcode='T-ST4'"))
    End Sub

    <Fact>
    Public Sub Blank_item_code_is_refused_with_the_programs_message()
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_stcode)()
        Ctl(f, "TxtStdes").Text = "No code"
        Ctl(f, "TxtStcount").Text = "PCS"
        Ctl(f, "GridView").SetRowCellValue(0, "Usecount", "PCS")
        Ui.Invoke(f, "SaveData")
        Assert.Equal("ไม่มีการป้อนข้อมูลสินค้าโปรดตรวจสอบ !", Ui.LastMessage)
        Assert.Equal(0L, Db.Scalar("Select Count(*) From Stcodemain Where Stdes='No code'"))
    End Sub

    <Fact>
    Public Sub Sale_prices_are_raised_for_a_range_of_items()
        AddItem("T-SP1", "Priced one")
        AddItem("T-SP2", "Priced two")
        AddItem("T-SP3", "Outside the range")
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_adjustprice)()
        Ctl(f, "TxtStcodebegin").Text = "T-SP1"
        Ctl(f, "TxtStcodeend").Text = "T-SP2"
        Ctl(f, "ComboPricetype").SelectedIndex = 0
        Ctl(f, "ComboAdjprice").SelectedIndex = 0
        Ctl(f, "TxtAdjpercent").Value = 10D
        Ui.Invoke(f, "BtnCalc_Click", Nothing, EventArgs.Empty)
        Ui.Invoke(f, "EditData")
        Assert.Equal(11D, CDec(Db.Scalar("Select PriceA From Stcodecount Where Stcode='T-SP1' And Stitem=1")))
        Assert.Equal(121D, CDec(Db.Scalar("Select PriceA From Stcodecount Where Stcode='T-SP2' And Stitem=2")))
        Assert.Equal(10D, CDec(Db.Scalar("Select PriceA From Stcodecount Where Stcode='T-SP3' And Stitem=1")))
    End Sub

    <Fact>
    Public Sub Standard_cost_is_raised_for_a_range_of_items()
        AddItem("T-SC1", "Costed one")
        AddItem("T-SC2", "Costed two")
        AddItem("T-SC3", "Outside the range")
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_adjuststdcost)()
        Ctl(f, "TxtStcodebegin").Text = "T-SC1"
        Ctl(f, "TxtStcodeend").Text = "T-SC2"
        Ui.Invoke(f, "TxtStcodeend_Leave", Nothing, EventArgs.Empty)
        Assert.Equal(2, Ctl(f, "GridView").RowCount)
        Ctl(f, "ComboAdjprice").SelectedIndex = 0
        Ctl(f, "TxtAdjmoney").Value = 2D
        Ui.Invoke(f, "BtnCalc_Click", Nothing, EventArgs.Empty)
        Ui.Invoke(f, "EditData")
        Assert.Equal(7D, CDec(Db.Scalar("Select Stdcost From Stcodemain Where Stcode='T-SC1'")))
        Assert.Equal(7D, CDec(Db.Scalar("Select Stdcost From Stcodemain Where Stcode='T-SC2'")))
        Assert.Equal(5D, CDec(Db.Scalar("Select Stdcost From Stcodemain Where Stcode='T-SC3'")))
    End Sub
End Class
