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
        ' myUserCode is set back to 001 before every test, so the permission tests that switch to
        ' TI-U1 do not carry that user into the next test.
        M.myUserCode = "001"
        M.myUserName = "Admin"
        M.myActivate = "N"
        M.myFormSize = "ORG"
        M.mySeekauto = "Y"
        M.myClearText = "Y"
        M.myRunDoc = "Y"
        M.myLinkaccount = "0"
        M.myCalcStockTotal = "N"
        ' Branch 00 matches the BranchNo that AddPromotion writes into Promotionhead.
        M.myBranchNo = "00"
        M.myFormParameterStrA = ""
        M.myFormParameterStrB = ""
        ' Each of these tables is keyed by Stcode, so one statement per table clears whatever an
        ' earlier test, or an earlier failed run, left for any TI- item. Without it, the fixed
        ' codes the tests insert again would clash with leftover rows.
        For Each t In {"Stcodemain", "Stcodecount", "Stcard", "Stcoderemain", "Stocklocation", "Stocktotal", "Stdoclink"}
            Db.Exec("Delete From " & t & " Where Stcode Like 'TI-%'")
        Next
        ' Stock card lines are also cleared by their reference document. This catches lines
        ' written under a TI- document number, whatever item code they carry.
        Db.Exec("Delete From Stcard Where Refdoc Like 'TI-%'")
        ' All four promotion tables are keyed by Promotioncode, heads and lines alike. No line
        ' then survives to reappear under a reused code such as TI-PF2.
        For Each t In {"Promotionhead", "Profreehead", "Profreedetail", "Proreduce"}
            Db.Exec("Delete From " & t & " Where Promotioncode Like 'TI-%'")
        Next
        ' Set documents are cleared by Docno. TI-SET2 is used by two different Facts, so without
        ' this the second would meet an existing document.
        For Each t In {"Sethead", "Setdetail", "Setlotno", "SetSN"}
            Db.Exec("Delete From " & t & " Where Docno Like 'TI-%'")
        Next
        ' The group and location are recreated because AddItem hard-codes TI-G1 and TI-L1. The
        ' first test also picks the group from its combo by the text "TI-G1 = Test group", which
        ' is built from this code and description.
        Db.Exec("Delete From Stgroupcode Where Stgroupcode Like 'TI-%'")
        Db.Exec("Delete From Locationcode Where Locationcode Like 'TI-%'")
        Db.Exec("Insert Into Stgroupcode (Stgroupcode, Stgroupdes) Values ('TI-G1', 'Test group')")
        Db.Exec("Insert Into Locationcode (Locationcode, Locationdes) Values ('TI-L1', 'Test store')")
    End Sub

    ''' <summary>
    ''' xUnit disposes the instance after each Fact, whether it passed or failed.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.CloseForms()
    End Sub

    ' An item with two units (piece and box of 12), each with its prices and barcode.
    Private Sub AddItem(code As String, des As String)
        ' The main unit is PCS with a standard cost of 5. Unit 1 is priced 10/9 with barcode
        ' code-1, and unit 2 (Stcut 12) is priced 110/100 with barcode code-12. The adjustment
        ' tests rest on these figures: a 10% raise gives 11 and 121, and adding 2 to the cost
        ' gives 7. SNtype N makes a plain part, which the set tests change with an Update where
        ' they need lots or serials.
        Db.Exec("Insert Into Stcodemain (Stcode, Stdes, Stgroupcode, Stcount, Stdcost, Locationmain, Costtype, Cuttype, SNtype, Stminus, Stdayprocess) Values (@p0, @p1, 'TI-G1', 'PCS', 5, 'TI-L1', '1', 'Y', 'N', 'Y', '2026-01-01')", code, des)
        Db.Exec("Insert Into Stcodecount (Stcode, Stitem, Usecount, Stcut, PriceA, PriceB, Barcodeitem) Values (@p0, 1, 'PCS', 1, 10, 9, @p1)", code, code & "-1")
        Db.Exec("Insert Into Stcodecount (Stcode, Stitem, Usecount, Stcut, PriceA, PriceB, Barcodeitem) Values (@p0, 2, 'BOX', 12, 110, 100, @p1)", code & "", code & "-12")
    End Sub

    ' A promotion of the given type (F3 free goods on one item, R3 discount on one item) with its line.
    Private Sub AddPromotion(code As String, des As String, type As String)
        Db.Exec("Insert Into Promotionhead (Promotioncode, Promotiondes, Promotionexp, Proformember, Probeginday, Proendday, Protype, BranchNo) Values (@p0, @p1, 'Y', 'N', '2026-01-01', '2026-12-31', @p2, '00')", code, des, type)
        ' Any type starting with F gets a condition line on TI-X1 and one free line of TI-X2;
        ' every other type gets a discount line. TI-X1 and TI-X2 are never created as items; the
        ' seek tests only check that these codes come back in the grids.
        If type.StartsWith("F") Then
            Db.Exec("Insert Into Profreehead (Promotioncode, Procode, Prodes, Procalc, Provalue, Profreeby) Values (@p0, 'TI-X1', 'Bought', '1', 10, '1')", code)
            Db.Exec("Insert Into Profreedetail (Promotioncode, Item, Stcode, Stdes, Stitem, Usecount, Stcut, Quan, Stquan) Values (@p0, 1, 'TI-X2', 'Free', 1, 'PCS', 1, 1, 1)", code)
        Else
            ' A Proreduce of 5 is the figure the discount edit test later changes to 7.
            Db.Exec("Insert Into Proreduce (Promotioncode, Procode, Prodes, Procalc, Provalue, Proreduceby, Proreduce) Values (@p0, 'TI-X1', 'Bought', '1', 100, '1', 5)", code)
        End If
    End Sub

    <Fact>
    Public Sub Item_is_added_with_units_prices_and_barcodes()
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_stcode)()
        Ctl(f, "TxtStcode").Text = "TI-ST1"
        Ctl(f, "TxtStdes").Text = "Test item one"
        Ctl(f, "TxtStcount").Text = "PCS"
        Dim combo = Ctl(f, "ComboStgroupcode")
        ' Entries read "code = description", so the group is chosen by that exact text. If
        ' FindStringExact returns -1, no group is selected and the Stgroupcode assertion below
        ' fails.
        combo.SelectedIndex = combo.FindStringExact("TI-G1 = Test group")
        Dim grid = Ctl(f, "GridView")
        ' Grid rows 0 and 1 are saved as Stitem 1 and 2, as the Stitem=2 query for the box barcode
        ' shows.
        grid.SetRowCellValue(0, "Usecount", "PCS")
        grid.SetRowCellValue(0, "Stcut", 1)
        grid.SetRowCellValue(0, "PriceA", 10)
        grid.SetRowCellValue(0, "Barcodeitem", "8850000000011")
        grid.SetRowCellValue(1, "Usecount", "BOX")
        grid.SetRowCellValue(1, "Stcut", 12)
        grid.SetRowCellValue(1, "PriceA", 110)
        grid.SetRowCellValue(1, "Barcodeitem", "8850000000012")
        Ui.Invoke(f, "SaveData")
        Assert.Equal("Test item one", Db.Scalar("Select Stdes From Stcodemain Where Stcode='TI-ST1'"))
        Assert.Equal("TI-G1", Db.Scalar("Select Stgroupcode From Stcodemain Where Stcode='TI-ST1'"))
        ' Count(*) comes back from MySQL as a 64-bit integer, hence the Long 2L.
        Assert.Equal(2L, Db.Scalar("Select Count(*) From Stcodecount Where Stcode='TI-ST1'"))
        ' PriceA is read through CDec, so the comparison is decimal to decimal whatever numeric
        ' type the column yields.
        Assert.Equal(110D, CDec(Db.Scalar("Select PriceA From Stcodecount Where Stcode='TI-ST1' And Usecount='BOX'")))
        Assert.Equal("8850000000012", Db.Scalar("Select Barcodeitem From Stcodecount Where Stcode='TI-ST1' And Stitem=2"))
    End Sub

    <Fact>
    Public Sub Item_is_found_typed_by_barcode_and_through_the_seek_form()
        AddItem("TI-ST2", "Test item two")
        ' The handler acts only on the item seek window and returns False for any other. It
        ' searches for TI-ST2 and double-clicks the result grid, which the assertions after
        ' BtnSeek_Click show hands the code back to Frm_stcode.
        Ui.Answer(Function(w)
                      If w.Name <> "Frm_seekstcode" Then Return False
                      Ctl(w, "RadioButton2").Checked = True
                      Ctl(w, "TxtSeek").Text = "TI-ST2"
                      Ui.Invoke(w, "SeekData")
                      Ui.Invoke(w, "GridView_DoubleClick", Nothing, EventArgs.Empty)
                      Return True
                  End Function)
        Dim f = Open(Of SolveBex.Frm_stcode)()
        Ctl(f, "TxtStcode").Text = "TI-ST2"
        ' The code box loads the item when it loses focus, so raising its Leave handler loads
        ' TI-ST2 without moving the focus.
        Ui.Invoke(f, "TxtStcode_Leave", Nothing, EventArgs.Empty)
        Assert.Equal("Test item two", Ctl(f, "TxtStdes").Text)
        ' Clearing between lookups makes each assertion see only what that lookup loaded.
        Ui.Invoke(f, "ClearText")
        ' TI-ST2-12 is the box unit's barcode from AddItem. Typed into the code box, it resolves
        ' to the item, so the box ends up holding TI-ST2 rather than the barcode.
        Ctl(f, "TxtStcode").Text = "TI-ST2-12"
        Ui.Invoke(f, "TxtStcode_Leave", Nothing, EventArgs.Empty)
        Assert.Equal("TI-ST2", Ctl(f, "TxtStcode").Text)
        Assert.Equal("Test item two", Ctl(f, "TxtStdes").Text)
        Ui.Invoke(f, "ClearText")
        ' With the screen empty, the seek button goes through Frm_seekstcode. The units then show
        ' in Stitem order, so the box is on row 1.
        Ui.Invoke(f, "BtnSeek_Click", Nothing, EventArgs.Empty)
        Assert.Equal("TI-ST2", Ctl(f, "TxtStcode").Text)
        Assert.Equal("Test item two", Ctl(f, "TxtStdes").Text)
        Assert.Equal("BOX", Ctl(f, "GridView").GetRowCellValue(1, "Usecount"))
    End Sub

    <Fact>
    Public Sub Item_is_edited()
        AddItem("TI-ST3", "Old name")
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_stcode)()
        Ctl(f, "TxtStcode").Text = "TI-ST3"
        ' The code box loses the focus as the user moves on, which loads the item.
        Ctl(f, "TxtStdes").Focus()
        ' DoEvents lets the queued focus change run, so the Leave handler loads the item before
        ' the description is overwritten.
        Application.DoEvents()
        Ctl(f, "TxtStdes").Text = "New name"
        ' Row 1 is the box unit (Stitem 2): 110 from AddItem, now 120.
        Ctl(f, "GridView").SetRowCellValue(1, "PriceA", 120)
        Ui.Invoke(f, "SaveData")
        Assert.Equal("New name", Db.Scalar("Select Stdes From Stcodemain Where Stcode='TI-ST3'"))
        Assert.Equal(120D, CDec(Db.Scalar("Select PriceA From Stcodecount Where Stcode='TI-ST3' And Stitem=2")))
    End Sub

    ' A seed item of db/schema.sql, typed and Tab: it loads (the day-process date and main unit
    ' that the screen reads are there) with its units in the grid, and its save is accepted.
    <Fact>
    Public Sub Seed_item_loads_with_its_units_and_is_saved()
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_stcode)()
        Ctl(f, "TxtStcode").Text = "B001"
        Ctl(f, "TxtStdes").Focus()
        Application.DoEvents()
        ' The load must raise no message at all.
        Assert.Empty(Ui.Messages)
        Assert.Equal("Notebook A5", Ctl(f, "TxtStdes").Text)
        Assert.Equal("Book", Ctl(f, "GridView").GetRowCellValue(0, "Usecount"))
        Ctl(f, "TxtStcomments").Text = "Saved from the item screen"
        Ui.Invoke(f, "SaveData")
        Assert.Equal("Saved from the item screen", Db.Scalar("Select Stcomments From Stcodemain Where Stcode='B001'"))
        Assert.Equal("Book", Db.Scalar("Select Usecount From Stcodecount Where Stcode='B001' And Stitem=1"))
    End Sub

    ' An item loaded by its code, a price typed into its unit grid and a Tab to the next cell: the
    ' closing cell editor leaves the focus on the grid (the code box's Leave would reload the item).
    <Fact>
    Public Sub Item_price_typed_in_the_unit_grid_takes_a_Tab_and_is_saved()
        AddItem("TI-ST9", "Tabbed item")
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_stcode)()
        Ctl(f, "TxtStcode").Text = "TI-ST9"
        ' Row 1 is the box, going from 110 to 120; the result is read back as Stitem 2.
        Ui.TypeAndTab(f, 1, "PriceA", "120")
        Ui.Invoke(f, "SaveData")
        Assert.Equal(120D, CDec(Db.Scalar("Select PriceA From Stcodecount Where Stcode='TI-ST9' And Stitem=2")))
    End Sub

    ' A file that is not a picture, picked through the picture's "All files" filter: the screen
    ' tells the error and keeps no picture, and the item is saved without one.
    <Fact>
    Public Sub Item_picture_file_that_is_not_an_image_is_refused()
        ' WriteAllText overwrites the file, so the fixed name is reused on every run instead of
        ' piling up files.
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), "TI-notapicture.txt")
        IO.File.WriteAllText(path, "not a picture")
        AddItem("TI-ST5", "No picture")
        ' This handler ignores the window's name. It reads the window's owner field and acts only
        ' when that is a FileDialog: it types the path into the dialog's file name box and clicks
        ' its open button, both reached through FieldOf.
        Ui.Answer(Function(w)
                      Dim owner = FieldOf(w, "owner")
                      If TypeOf owner IsNot FileDialog Then Return False
                      CType(FieldOf(owner, "fileNameComboBox"), Control).Text = path
                      CType(FieldOf(owner, "openSaveButton"), Button).PerformClick()
                      Return True
                  End Function)
        Dim f = Open(Of SolveBex.Frm_stcode)()
        Ctl(f, "TxtStcode").Text = "TI-ST5"
        Ui.Invoke(f, "TxtStcode_Leave", Nothing, EventArgs.Empty)
        Ui.Invoke(f, "BtnOpenFile_Click", Nothing, EventArgs.Empty)
        ' Assert.StartsWith takes the expected start first, so the last message shown must begin
        ' with the form's mErrorMsg text.
        Assert.StartsWith(CStr(Ui.Member(f, "mErrorMsg")), Ui.LastMessage)
        ' No image is kept after the refusal, so the save below leaves Stpicture as NULL.
        Assert.Null(Ctl(f, "Picture").Image)
        Ui.Invoke(f, "SaveData")
        Assert.True(IsDBNull(Db.Scalar("Select Stpicture From Stcodemain Where Stcode='TI-ST5'")))
    End Sub

    ''' <summary>
    ''' Reads a field by name from any object by reflection, public or not. GetField does not return
    ''' private fields declared on a base class, so the loop climbs BaseType until some type
    ''' declares the name. It returns Nothing when none does; the file dialog handler then sees
    ''' TypeOf Nothing IsNot FileDialog as True and returns False.
    ''' </summary>
    Private Shared Function FieldOf(o As Object, name As String) As Object
        Dim t = o.GetType()
        Do While t IsNot Nothing
            Dim fi = t.GetField(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public)
            If fi IsNot Nothing Then Return fi.GetValue(o)
            t = t.BaseType
        Loop
        Return Nothing
    End Function

    <Fact>
    Public Sub Item_is_deleted()
        AddItem("TI-ST4", "Gone")
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_stcode)()
        Ctl(f, "TxtStcode").Text = "TI-ST4"
        Ui.Invoke(f, "TxtStcode_Leave", Nothing, EventArgs.Empty)
        ' DeleteData works on the item loaded by the Leave above. Both the main row and its two
        ' unit rows must be gone.
        Ui.Invoke(f, "DeleteData")
        Assert.Equal(0L, Db.Scalar("Select Count(*) From Stcodemain Where Stcode='TI-ST4'"))
        Assert.Equal(0L, Db.Scalar("Select Count(*) From Stcodecount Where Stcode='TI-ST4'"))
    End Sub

    <Fact>
    Public Sub Blank_item_code_is_refused_with_the_programs_message()
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_stcode)()
        Ctl(f, "TxtStdes").Text = "No code"
        Ctl(f, "TxtStcount").Text = "PCS"
        Ctl(f, "GridView").SetRowCellValue(0, "Usecount", "PCS")
        Ui.Invoke(f, "SaveData")
        ' The expected text is the form's own message, compared character for character, so any
        ' change of wording in the form breaks this test.
        Assert.Equal("ไม่มีการป้อนข้อมูลสินค้าโปรดตรวจสอบ !", Ui.LastMessage)
        ' With no code there is no key to search by, so the check looks for the row by its
        ' description.
        Assert.Equal(0L, Db.Scalar("Select Count(*) From Stcodemain Where Stdes='No code'"))
    End Sub

    <Fact>
    Public Sub Sale_prices_are_raised_for_a_range_of_items()
        AddItem("TI-SP1", "Priced one")
        AddItem("TI-SP2", "Priced two")
        AddItem("TI-SP3", "Outside the range")
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_adjustprice)()
        Ctl(f, "TxtStcodebegin").Text = "TI-SP1"
        Ctl(f, "TxtStcodeend").Text = "TI-SP2"
        ' TI-SP1 to TI-SP2 is the range, both ends included; TI-SP3 sorts after it and stays out.
        ' Index 0 of both combos picks the price column and the kind of change, which the
        ' assertions show to be PriceA raised by a percentage.
        Ctl(f, "ComboPricetype").SelectedIndex = 0
        Ctl(f, "ComboAdjprice").SelectedIndex = 0
        Ctl(f, "TxtAdjpercent").Value = 10D
        Ui.Invoke(f, "BtnCalc_Click", Nothing, EventArgs.Empty)
        Ui.Invoke(f, "EditData")
        ' Worked figures: piece 10 + 10% = 11, and box 110 + 10% = 121. TI-SP3, outside the range,
        ' keeps 10.
        Assert.Equal(11D, CDec(Db.Scalar("Select PriceA From Stcodecount Where Stcode='TI-SP1' And Stitem=1")))
        Assert.Equal(121D, CDec(Db.Scalar("Select PriceA From Stcodecount Where Stcode='TI-SP2' And Stitem=2")))
        Assert.Equal(10D, CDec(Db.Scalar("Select PriceA From Stcodecount Where Stcode='TI-SP3' And Stitem=1")))
    End Sub

    <Fact>
    Public Sub Standard_cost_is_raised_for_a_range_of_items()
        AddItem("TI-SC1", "Costed one")
        AddItem("TI-SC2", "Costed two")
        AddItem("TI-SC3", "Outside the range")
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_adjuststdcost)()
        Ctl(f, "TxtStcodebegin").Text = "TI-SC1"
        Ctl(f, "TxtStcodeend").Text = "TI-SC2"
        ' Leaving the end code lists the range in the grid, one row per item, hence two rows for
        ' TI-SC1 and TI-SC2.
        Ui.Invoke(f, "TxtStcodeend_Leave", Nothing, EventArgs.Empty)
        Assert.Equal(2, Ctl(f, "GridView").RowCount)
        Ctl(f, "ComboAdjprice").SelectedIndex = 0
        Ctl(f, "TxtAdjmoney").Value = 2D
        Ui.Invoke(f, "BtnCalc_Click", Nothing, EventArgs.Empty)
        Ui.Invoke(f, "EditData")
        ' Cost 5 from AddItem plus the 2 in TxtAdjmoney gives 7 for both items in range; TI-SC3
        ' keeps 5.
        Assert.Equal(7D, CDec(Db.Scalar("Select Stdcost From Stcodemain Where Stcode='TI-SC1'")))
        Assert.Equal(7D, CDec(Db.Scalar("Select Stdcost From Stcodemain Where Stcode='TI-SC2'")))
        Assert.Equal(5D, CDec(Db.Scalar("Select Stdcost From Stcodemain Where Stcode='TI-SC3'")))
    End Sub

    <Fact>
    Public Sub Standard_cost_is_not_saved_by_F2_without_the_add_right()
        AddItem("TI-SC1", "Costed one")
        ' The constructor does not clear Permission, so TI-U1's row is removed first to keep one
        ' row per run. The new row sets only Canadd to N for this form.
        Db.Exec("Delete From Permission Where Usercode='TI-U1'")
        Db.Exec("Insert Into Permission (Usercode, Formname, Canadd) Values ('TI-U1', 'Frm_adjuststdcost', 'N')")
        M.myUserCode = "TI-U1"
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_adjuststdcost)()
        ' Without the add right the save button is disabled. The test then tries F2 on the grid
        ' with 9 typed, and the stored cost must stay 5.
        Assert.False(Ctl(f, "ToolStripSave").Enabled)
        Ctl(f, "TxtStcodebegin").Text = "TI-SC1"
        Ctl(f, "TxtStcodeend").Text = "TI-SC1"
        Ui.Invoke(f, "TxtStcodeend_Leave", Nothing, EventArgs.Empty)
        Ctl(f, "GridView").SetRowCellValue(0, "Adjstdcost", 9D)
        Ui.Invoke(f, "GridView_KeyDown", Nothing, New KeyEventArgs(Keys.F2))
        Assert.Equal(5D, CDec(Db.Scalar("Select Stdcost From Stcodemain Where Stcode='TI-SC1'")))
    End Sub

    <Fact>
    Public Sub Free_goods_promotion_is_added()
        AddItem("TI-FR1", "Bought item")
        AddItem("TI-FR2", "Free item")
        Ui.Answer()
        Ui.NoLanguageFile("Frm_promotionfree")
        Dim f = Open(Of SolveBex.Frm_promotionfree)()
        Ctl(f, "TxtPromotioncode").Text = "TI-PF1"
        Ctl(f, "TxtPromotiondes").Text = "Buy ten get one"
        ' Index 2 of the type combo is saved as F3, as the Protype check shows.
        Ctl(f, "ComboProtype").SelectedIndex = 2
        Dim cond = Ctl(f, "GridView")
        cond.SetRowCellValue(0, "Procode", "TI-FR1")
        cond.SetRowCellValue(0, "Provalue", 10)
        ' The calc and free-by cells take the second entry of their repository lists. The Concat
        ' query below shows the codes they store, together reading 22.
        cond.SetRowCellValue(0, "Procalc", Ctl(f, "RpProcalc").Items(1))
        cond.SetRowCellValue(0, "Profreeby", Ctl(f, "RpProfreeby").Items(1))
        ' The form starts both grids with blank lines; the first ones are filled in.
        Dim free = Ctl(f, "GridViewStcode")
        ' The row is focused before its cells are set, as a user's edit would have it. The form
        ' fills the line's description from the code, which the Stdes check relies on.
        free.FocusedRowHandle = 0
        free.SetRowCellValue(0, "Stcode", "TI-FR2")
        free.SetRowCellValue(0, "Quan", 1)
        Ui.Invoke(f, "SaveData")
        Assert.Equal("Buy ten get one", Db.Scalar("Select Promotiondes From Promotionhead Where Promotioncode='TI-PF1'"))
        Assert.Equal("F3", Db.Scalar("Select Protype From Promotionhead Where Promotioncode='TI-PF1'"))
        ' Code, a space, then the two one-character codes: "TI-FR1 22".
        Assert.Equal("TI-FR1 22", Db.Scalar("Select Concat(Procode, ' ', Procalc, Profreeby) From Profreehead Where Promotioncode='TI-PF1'"))
        Assert.Equal("Free item", Db.Scalar("Select Stdes From Profreedetail Where Promotioncode='TI-PF1' And Stcode='TI-FR2'"))
    End Sub

    <Fact>
    Public Sub Free_goods_promotion_closes_for_a_user_denied_opening_it()
        Db.Exec("Delete From Permission Where Usercode='TI-U1'")
        ' Only Canopen is denied. Opening still returns a form; the test expects it to end up
        ' disposed rather than Open failing.
        Db.Exec("Insert Into Permission (Usercode, Formname, Canopen) Values ('TI-U1', 'Frm_promotionfree', 'N')")
        M.myUserCode = "TI-U1"
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_promotionfree)()
        Assert.True(Ui.WaitFor(Function() f.IsDisposed, 2000))
    End Sub

    <Fact>
    Public Sub Free_goods_promotion_is_found_typed_and_through_the_seek_form()
        AddPromotion("TI-PF2", "Free goods two", "F3")
        Ui.Answer(Function(w)
                      ' Same pattern as the item seek: act only on the promotion seek window,
                      ' search the code, and double-click the result.
                      If w.Name <> "Frm_seekpromotionfree" Then Return False
                      Ctl(w, "TxtSeek").Text = "TI-PF2"
                      Ui.Invoke(w, "SeekData")
                      Ui.Invoke(w, "GridView_DoubleClick", Nothing, EventArgs.Empty)
                      Return True
                  End Function)
        Dim f = Open(Of SolveBex.Frm_promotionfree)()
        Ctl(f, "TxtPromotioncode").Text = "TI-PF2"
        Ui.Invoke(f, "TxtPromotioncode_Leave", Nothing, EventArgs.Empty)
        Assert.Equal("Free goods two", Ctl(f, "TxtPromotiondes").Text)
        Ui.Invoke(f, "ClearText")
        Ui.Invoke(f, "BtnSeek_Click", Nothing, EventArgs.Empty)
        Assert.Equal("TI-PF2", Ctl(f, "TxtPromotioncode").Text)
        Assert.Equal("Free goods two", Ctl(f, "TxtPromotiondes").Text)
        ' The free line is the one AddPromotion wrote with TI-X2.
        Assert.Equal("TI-X2", Ctl(f, "GridViewStcode").GetRowCellValue(0, "Stcode"))
    End Sub

    <Fact>
    Public Sub Free_goods_promotion_is_edited()
        AddPromotion("TI-PF3", "Old promotion", "F3")
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_promotionfree)()
        ' ShowPromotioncode loads the promotion by code directly, without going through the code
        ' box and its Leave handler.
        Ui.Invoke(f, "ShowPromotioncode", "TI-PF3")
        Ctl(f, "TxtPromotiondes").Text = "New promotion"
        ' Row 0 is the single free line AddPromotion wrote with quantity 1; it becomes 2.
        Ctl(f, "GridViewStcode").SetRowCellValue(0, "Quan", 2)
        Ui.Invoke(f, "SaveData")
        Assert.Equal("New promotion", Db.Scalar("Select Promotiondes From Promotionhead Where Promotioncode='TI-PF3'"))
        Assert.Equal(2D, CDec(Db.Scalar("Select Quan From Profreedetail Where Promotioncode='TI-PF3'")))
        ' The type read back from the record is saved again, not the one a new promotion starts with.
        Assert.Equal("F3", Db.Scalar("Select Protype From Promotionhead Where Promotioncode='TI-PF3'"))
    End Sub

    <Fact>
    Public Sub Free_goods_promotion_is_deleted()
        AddPromotion("TI-PF4", "Gone", "F3")
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_promotionfree)()
        Ui.Invoke(f, "ShowPromotioncode", "TI-PF4")
        ' Head and free lines must both be removed.
        Ui.Invoke(f, "DeleteData")
        Assert.Equal(0L, Db.Scalar("Select Count(*) From Promotionhead Where Promotioncode='TI-PF4'"))
        Assert.Equal(0L, Db.Scalar("Select Count(*) From Profreedetail Where Promotioncode='TI-PF4'"))
    End Sub

    <Fact>
    Public Sub Discount_promotion_is_added()
        AddItem("TI-RD1", "Discounted item")
        Ui.Answer()
        Ui.NoLanguageFile("Frm_promotionreduce")
        Dim f = Open(Of SolveBex.Frm_promotionreduce)()
        Ctl(f, "TxtPromotioncode").Text = "TI-PR1"
        Ctl(f, "TxtPromotiondes").Text = "Five off"
        ' Index 2 here is saved as R3.
        Ctl(f, "ComboProtype").SelectedIndex = 2
        Dim grid = Ctl(f, "GridView")
        grid.FocusedRowHandle = 0
        grid.SetRowCellValue(0, "Procode", "TI-RD1")
        grid.SetRowCellValue(0, "Provalue", 100)
        grid.SetRowCellValue(0, "Proreduce", 5)
        grid.SetRowCellValue(0, "Procalc", Ctl(f, "RpProcalc").Items(1))
        grid.SetRowCellValue(0, "Proreduceby", Ctl(f, "RpProreduceby").Items(1))
        Ui.Invoke(f, "SaveData")
        Assert.Equal("Five off", Db.Scalar("Select Promotiondes From Promotionhead Where Promotioncode='TI-PR1'"))
        Assert.Equal("R3", Db.Scalar("Select Protype From Promotionhead Where Promotioncode='TI-PR1'"))
        ' Proreduce comes back with four decimals, so 5 reads "5.0000". The two codes taken from
        ' the second list entries follow as "22".
        Assert.Equal("5.0000 22", Db.Scalar("Select Concat(Proreduce, ' ', Procalc, Proreduceby) From Proreduce Where Promotioncode='TI-PR1' And Procode='TI-RD1'"))
    End Sub

    <Fact>
    Public Sub Discount_promotion_is_found_typed_and_through_the_seek_form()
        AddPromotion("TI-PR2", "Discount two", "R3")
        Ui.Answer(Function(w)
                      If w.Name <> "Frm_seekpromotionreduce" Then Return False
                      Ctl(w, "TxtSeek").Text = "TI-PR2"
                      Ui.Invoke(w, "SeekData")
                      Ui.Invoke(w, "GridView_DoubleClick", Nothing, EventArgs.Empty)
                      Return True
                  End Function)
        Dim f = Open(Of SolveBex.Frm_promotionreduce)()
        Ctl(f, "TxtPromotioncode").Text = "TI-PR2"
        Ui.Invoke(f, "TxtPromotioncode_Leave", Nothing, EventArgs.Empty)
        Assert.Equal("Discount two", Ctl(f, "TxtPromotiondes").Text)
        Ui.Invoke(f, "ClearText")
        Ui.Invoke(f, "BtnSeek_Click", Nothing, EventArgs.Empty)
        Assert.Equal("TI-PR2", Ctl(f, "TxtPromotioncode").Text)
        ' TI-X1 is the Procode AddPromotion wrote on the discount line.
        Assert.Equal("TI-X1", Ctl(f, "GridView").GetRowCellValue(0, "Procode"))
    End Sub

    <Fact>
    Public Sub Discount_promotion_is_edited()
        AddPromotion("TI-PR3", "Old discount", "R3")
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_promotionreduce)()
        Ui.Invoke(f, "ShowPromotioncode", "TI-PR3")
        Ctl(f, "TxtPromotiondes").Text = "New discount"
        ' The 5 from AddPromotion becomes 7.
        Ctl(f, "GridView").SetRowCellValue(0, "Proreduce", 7)
        Ui.Invoke(f, "SaveData")
        Assert.Equal("New discount", Db.Scalar("Select Promotiondes From Promotionhead Where Promotioncode='TI-PR3'"))
        Assert.Equal(7D, CDec(Db.Scalar("Select Proreduce From Proreduce Where Promotioncode='TI-PR3'")))
    End Sub

    <Fact>
    Public Sub Discount_promotion_is_deleted()
        AddPromotion("TI-PR4", "Gone", "R3")
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_promotionreduce)()
        Ui.Invoke(f, "ShowPromotioncode", "TI-PR4")
        Ui.Invoke(f, "DeleteData")
        Assert.Equal(0L, Db.Scalar("Select Count(*) From Promotionhead Where Promotioncode='TI-PR4'"))
        Assert.Equal(0L, Db.Scalar("Select Count(*) From Proreduce Where Promotioncode='TI-PR4'"))
    End Sub

    <Fact>
    Public Sub Set_item_is_built_from_parts_with_lots_and_serials()
        ' Three items: the set and two parts. SNtype F on the first part and Y on the second is
        ' what leads the build to open the lot window and then the serial window, as the seen list
        ' checks.
        AddItem("TI-KIT", "Gift set")
        AddItem("TI-KITA", "Lot part")
        AddItem("TI-KITB", "Serial part")
        Db.Exec("Update Stcodemain Set SNtype='F' Where Stcode='TI-KITA'")
        Db.Exec("Update Stcodemain Set SNtype='Y' Where Stcode='TI-KITB'")
        ' Stock on hand: a lot of ten and two serial numbers, received earlier.
        Db.Exec("Insert Into Stcard (Days, Times, Srcdoc, Refdoc, Stcode, Locationcode, Instock, Incost, Insumcost, Inseries, Lotremain, SNstatus, Stcarditem) Values ('2026-01-01', '08:00:00', 'Frm_recv', 'TI-RC1', 'TI-KITA', 'TI-L1', 10, 5, 50, 'LOT-1', 10, 'Y', 1)")
        Db.Exec("Insert Into Stcard (Days, Times, Srcdoc, Refdoc, Stcode, Locationcode, Instock, Incost, Insumcost, Inseries, Lotremain, SNstatus, Stcarditem) Values ('2026-01-01', '08:00:00', 'Frm_recv', 'TI-RC1', 'TI-KITB', 'TI-L1', 1, 20, 20, 'SN-1', 0, 'Y', 2)")
        Db.Exec("Insert Into Stcard (Days, Times, Srcdoc, Refdoc, Stcode, Locationcode, Instock, Incost, Insumcost, Inseries, Lotremain, SNstatus, Stcarditem) Values ('2026-01-01', '08:00:00', 'Frm_recv', 'TI-RC1', 'TI-KITB', 'TI-L1', 1, 20, 20, 'SN-2', 0, 'Y', 3)")
        Dim seen As New List(Of String)
        Ui.Answer(Function(w)
                      ' Message boxes are passed over (False) and not recorded. Every other
                      ' window's name goes into seen, so the final assertion proves exactly these
                      ' two windows opened, in that order.
                      If w.GetType().Name = "MessageBoxForm" Then Return False
                      seen.Add(w.Name)
                      If w.Name = "Frm_setlotnumber" Then
                          ' Two are taken from LOT-1, leaving 10 - 2 = 8 on its card line.
                          Ctl(w, "GridView").SetRowCellValue(0, "Lotquan", 2)
                          Ui.Invoke(w, "BtnOk_Click", Nothing, EventArgs.Empty)
                          Return True
                      End If
                      If w.Name = "Frm_sntempset" Then
                          Ui.Invoke(w, "BtnSeek_Click", Nothing, EventArgs.Empty)
                          ' Row 0 is ticked after the search, and the SetSN check shows that row
                          ' is SN-1.
                          Ctl(w, "GridView").SetRowCellValue(0, "Chktype", "Y")
                          Ui.Invoke(w, "BtnOk_Click", Nothing, EventArgs.Empty)
                          Return True
                      End If
                      Return False
                  End Function)
        Dim f = Open(Of SolveBex.Frm_set)()
        Ctl(f, "TxtDocno").Text = "TI-SET1"
        Ctl(f, "TxtSetcode").Text = "TI-KIT"
        Ui.Invoke(f, "TxtSetcode_Leave", Nothing, EventArgs.Empty)
        Ctl(f, "TxtSetinputquan").Value = 1D
        Dim grid = Ctl(f, "GridView")
        ' Each part is set on its own focused row. Setting a lot or serial part's code is what
        ' brings up that part's window.
        grid.FocusedRowHandle = 0
        grid.SetRowCellValue(0, "Stcode", "TI-KITA")
        grid.FocusedRowHandle = 1
        grid.SetRowCellValue(1, "Stcode", "TI-KITB")
        Ui.Invoke(f, "SaveData")
        Assert.Equal("TI-KIT", Db.Scalar("Select Setcode From Sethead Where Docno='TI-SET1'"))
        Assert.Equal(2L, Db.Scalar("Select Count(*) From Setdetail Where Docno='TI-SET1'"))
        Assert.Equal(2D, CDec(Db.Scalar("Select Lotquan From Setlotno Where Docno='TI-SET1' And Lotno='LOT-1'")))
        Assert.Equal("SN-1", Db.Scalar("Select SN From SetSN Where Docno='TI-SET1'"))
        ' The parts leave the stock card (lot and serial), the set comes in.
        Assert.Equal(8D, CDec(Db.Scalar("Select Lotremain From Stcard Where Stcode='TI-KITA' And Inseries='LOT-1'")))
        Assert.Equal("N", Db.Scalar("Select SNstatus From Stcard Where Stcode='TI-KITB' And Inseries='SN-1'"))
        ' A set quantity of 1 brings one set into stock under the set's document number.
        Assert.Equal(1D, CDec(Db.Scalar("Select Sum(Instock) From Stcard Where Stcode='TI-KIT' And Refdoc='TI-SET1'")))
        Assert.Equal({"Frm_setlotnumber", "Frm_sntempset"}, seen.ToArray())
    End Sub

    ' A set's lot window (Frm_setlotnumber) closed from its window after its captions were edited
    ' (Ctrl+L): the set's line takes no form name for its quantity.
    <Fact>
    Public Sub Set_lot_window_closed_after_Ctrl_L_leaves_the_line()
        AddItem("TI-KIT", "Gift set")
        AddItem("TI-KITA", "Lot part")
        Db.Exec("Update Stcodemain Set SNtype='F' Where Stcode='TI-KITA'")
        Db.Exec("Insert Into Stcard (Days, Times, Srcdoc, Refdoc, Stcode, Locationcode, Instock, Incost, Insumcost, Inseries, Lotremain, SNstatus, Stcarditem) Values ('2026-01-01', '08:00:00', 'Frm_recv', 'TI-RC1', 'TI-KITA', 'TI-L1', 10, 5, 50, 'LOT-1', 10, 'Y', 1)")
        Dim seen As New List(Of String)
        Ui.Answer(Function(w)
                      If w.GetType().Name = "MessageBoxForm" Then Return False
                      seen.Add(w.Name)
                      ' Ctrl+L on the lot window brings up Frm_language, which is matched by type
                      ' name and closed at once. The lot window itself is then closed without
                      ' confirming any lot.
                      If w.GetType().Name = "Frm_language" Then
                          w.Close()
                          Return True
                      End If
                      If w.Name = "Frm_setlotnumber" Then
                          Ui.Invoke(w, "Frm_setlotnumber_KeyDown", w, New KeyEventArgs(Keys.Control Or Keys.L))
                          w.Close()
                          Return True
                      End If
                      Return False
                  End Function)
        Dim f = Open(Of SolveBex.Frm_set)()
        Ctl(f, "TxtDocno").Text = "TI-SET2"
        Ctl(f, "TxtSetcode").Text = "TI-KIT"
        Ui.Invoke(f, "TxtSetcode_Leave", Nothing, EventArgs.Empty)
        Ctl(f, "TxtSetinputquan").Value = 1D
        Dim grid = Ctl(f, "GridView")
        grid.FocusedRowHandle = 0
        grid.SetRowCellValue(0, "Stcode", "TI-KITA")
        ' Exactly these two windows appear and no message is raised. The part code is still on the
        ' first grid row afterwards.
        Assert.Equal({"Frm_setlotnumber", "Frm_language"}, seen.ToArray())
        Assert.Empty(Ui.Messages)
        Assert.Equal("TI-KITA", CStr(grid.GetRowCellValue(0, "Stcode")))
    End Sub

    <Fact>
    Public Sub Set_of_plain_parts_is_built_a_second_time()
        AddItem("TI-KIT2", "Plain set")
        AddItem("TI-KIT2A", "Plain part")
        Ui.Answer()
        ' Each pass opens a new Frm_set, builds one set from one plain part and closes the form,
        ' so the second build starts from a fresh screen.
        For Each docno In {"TI-SET2", "TI-SET3"}
            Dim f = Open(Of SolveBex.Frm_set)()
            Ctl(f, "TxtDocno").Text = docno
            Ctl(f, "TxtSetcode").Text = "TI-KIT2"
            Ui.Invoke(f, "TxtSetcode_Leave", Nothing, EventArgs.Empty)
            Ctl(f, "TxtSetinputquan").Value = 1D
            Dim grid = Ctl(f, "GridView")
            grid.FocusedRowHandle = 0
            grid.SetRowCellValue(0, "Stcode", "TI-KIT2A")
            Ui.Invoke(f, "SaveData")
            f.Close()
        Next
        ' A set without serial or lot has a blank lot number: each build is a document of its own.
        Assert.Equal(2L, Db.Scalar("Select Count(*) From Sethead Where Setcode='TI-KIT2'"))
        ' One set in per build: 1 + 1 = 2.
        Assert.Equal(2D, CDec(Db.Scalar("Select Sum(Instock) From Stcard Where Stcode='TI-KIT2'")))
    End Sub

    <Fact>
    Public Sub Deleted_set_gives_back_a_serial_that_came_in_again()
        AddItem("TI-KIT3", "Serial set")
        AddItem("TI-KIT3A", "Serial part")
        Db.Exec("Update Stcodemain Set SNtype='Y' Where Stcode='TI-KIT3A'")
        ' SN-7 came in late on the 1st and went out; it came back early on the 2nd.
        Db.Exec("Insert Into Stcard (Days, Times, Srcdoc, Refdoc, Stcode, Locationcode, Instock, Incost, Insumcost, Inseries, Lotremain, SNstatus, Stcarditem) Values ('2026-01-01', '17:00:00', 'Frm_recv', 'TI-RC7', 'TI-KIT3A', 'TI-L1', 1, 20, 20, 'SN-7', 0, 'N', 1)")
        Db.Exec("Insert Into Stcard (Days, Times, Srcdoc, Refdoc, Stcode, Locationcode, Instock, Incost, Insumcost, Inseries, Lotremain, SNstatus, Stcarditem) Values ('2026-01-02', '08:00:00', 'Frm_recv', 'TI-RC8', 'TI-KIT3A', 'TI-L1', 1, 20, 20, 'SN-7', 0, 'Y', 2)")
        Ui.Answer(Function(w)
                      If w.Name <> "Frm_sntempset" Then Return False
                      Ui.Invoke(w, "BtnSeek_Click", Nothing, EventArgs.Empty)
                      Ctl(w, "GridView").SetRowCellValue(0, "Chktype", "Y")
                      Ui.Invoke(w, "BtnOk_Click", Nothing, EventArgs.Empty)
                      Return True
                  End Function)
        Dim f = Open(Of SolveBex.Frm_set)()
        Ctl(f, "TxtDocno").Text = "TI-SET7"
        Ctl(f, "TxtSetcode").Text = "TI-KIT3"
        Ui.Invoke(f, "TxtSetcode_Leave", Nothing, EventArgs.Empty)
        Ctl(f, "TxtSetinputquan").Value = 1D
        Dim grid = Ctl(f, "GridView")
        grid.FocusedRowHandle = 0
        grid.SetRowCellValue(0, "Stcode", "TI-KIT3A")
        Ui.Invoke(f, "SaveData")
        ' Building the set marks the newer line N.
        Assert.Equal("N", Db.Scalar("Select SNstatus From Stcard Where Refdoc='TI-RC8'"))
        ' ShowSet reloads the saved document so DeleteData acts on it.
        Ui.Invoke(f, "ShowSet", "TI-SET7")
        Ui.Invoke(f, "DeleteData")
        Assert.Equal(0L, Db.Scalar("Select Count(*) From Sethead Where Docno='TI-SET7'"))
        ' The serial is free again on its newest card line.
        Assert.Equal("Y", Db.Scalar("Select SNstatus From Stcard Where Refdoc='TI-RC8'"))
    End Sub

    <Fact>
    Public Sub Set_with_a_quote_in_its_lot_number_is_edited()
        AddItem("TI-KIT4", "Lot set")
        AddItem("TI-KIT4A", "Plain part")
        ' SNtype F on the set item itself gives the set its own lot number, typed into TxtSetSN.
        Db.Exec("Update Stcodemain Set SNtype='F' Where Stcode='TI-KIT4'")
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_set)()
        Ctl(f, "TxtDocno").Text = "TI-SET8"
        Ctl(f, "TxtSetcode").Text = "TI-KIT4"
        Ui.Invoke(f, "TxtSetcode_Leave", Nothing, EventArgs.Empty)
        ' The lot number carries an apostrophe, and the save must write it unchanged.
        Ctl(f, "TxtSetSN").Text = "O'HARA-1"
        Ctl(f, "TxtSetinputquan").Value = 1D
        Dim grid = Ctl(f, "GridView")
        grid.FocusedRowHandle = 0
        grid.SetRowCellValue(0, "Stcode", "TI-KIT4A")
        Ui.Invoke(f, "SaveData")
        Assert.Equal("O'HARA-1", Db.Scalar("Select SetSN From Sethead Where Docno='TI-SET8'"))
        ' The saved document is reloaded and saved again as an edit.
        Ui.Invoke(f, "ShowSet", "TI-SET8")
        Ctl(f, "TxtComments").Text = "edited"
        Ui.Invoke(f, "SaveData")
        Assert.Equal("edited", Db.Scalar("Select Comments From Sethead Where Docno='TI-SET8'"))
        ' The quote is doubled inside the SQL literal. The sum stays 1, so saving the edit adds no
        ' second incoming card line for the set.
        Assert.Equal(1D, CDec(Db.Scalar("Select Sum(Instock) From Stcard Where Stcode='TI-KIT4' And Inseries='O''HARA-1'")))
    End Sub

    <Fact>
    Public Sub Barcode_labels_are_printed_for_items()
        AddItem("TI-BC1", "Labelled item")
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_barcode)()
        ' The form lists every unit of every item; the list is emptied and one line added.
        Ui.Invoke(f, "BtnRemoveItemAll_Click", Nothing, EventArgs.Empty)
        ' One empty line is added to the emptied list.
        Ui.Invoke(f, "BtnAddItem_Click", Nothing, EventArgs.Empty)
        Dim grid = Ctl(f, "GridView")
        grid.FocusedRowHandle = 0
        ' A scanned or typed barcode fills the line from the item's unit.
        grid.SetRowCellValue(0, "Barcodeitem", "TI-BC1-12")
        ' The box barcode gives the box unit (BOX) and the item's description.
        Assert.Equal("Labelled item", grid.GetRowCellValue(0, "Stdes"))
        Assert.Equal("BOX", grid.GetRowCellValue(0, "Usecount"))
        ' Three labels are asked for this line.
        grid.SetRowCellValue(0, "Quan", 3)
        Ui.Invoke(f, "PrintData", "P")
        Assert.Empty(Ui.Messages)
        ' One label row per label asked for goes to the label report.
        Dim report = Stimulsoft.Report.StiReport.LastReport
        ' The report is shown rather than sent elsewhere, and it uses the barcode label report
        ' file.
        Assert.Equal("Show", report.Output)
        Assert.Contains("Rep_stbarcode", report.ReportFile)
        Dim labels = report.DataSources.Tables("View_stcode").Rows.Cast(Of DataRow)()
        ' Three rows carry the box barcode, one per label asked for.
        Assert.Equal(3, labels.Count(Function(r) CStr(r("Barcodeitem")) = "TI-BC1-12"))
    End Sub

    <Fact>
    Public Sub Items_screens_open_from_their_menu_entries()
        Dim main = Start.SolveBex()
        Ui.Answer()
        ' Five menu entries are clicked, then two tool buttons, seven screens in all.
        For Each entry In {"mnuStcode", "mnuPromotionreduce", "mnuPromotionfree", "mnuAdjustprice", "mnuAdjuststdcost"}
            Ctl(main, entry).RaiseClick()
        Next
        ' The tool buttons of the main window, as their Click does.
        Ui.Invoke(main, "ToolsBtnSet_Click", main, EventArgs.Empty)
        Ui.Invoke(main, "ToolsBtnBarcode_Click", main, EventArgs.Empty)
        ' DoEvents lets any work queued by the clicks run before MdiChildren is read.
        Application.DoEvents()
        ' Names are sorted so the comparison does not depend on opening order. Seven names for
        ' seven triggers means each opened exactly one child.
        Dim opened = main.MdiChildren.Select(Function(c) c.Name).OrderBy(Function(n) n).ToArray()
        Assert.Equal({"Frm_adjustprice", "Frm_adjuststdcost", "Frm_barcode", "Frm_promotionfree", "Frm_promotionreduce", "Frm_set", "Frm_stcode"}, opened)
        Assert.Empty(Ui.Messages)
    End Sub
End Class
