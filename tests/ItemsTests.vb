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
        Db.Exec("Insert Into Stcodemain (Stcode, Stdes, Stgroupcode, Stcount, Stdcost, Locationmain, Costtype, Cuttype, SNtype, Stminus) Values (@p0, @p1, 'T-G1', 'PCS', 5, 'T-L1', '1', '1', 'N', 'Y')", code, des)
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
End Class
