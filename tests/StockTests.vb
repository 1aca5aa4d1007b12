Imports M = SolveBex.myModule

' Issue documents (Frm_open with its lot and serial pickers), transfers (Frm_transfer), stock
' updates (Frm_updatestock), stock counts (Frm_checkstocktotal) and the stock day process
' (Frm_stockprocess), driven through the forms' own code against the database named by BEX_DB.
Public Class StockTests
    Implements IDisposable

    Public Sub New()
        ' xUnit builds a new instance for each test, so this setup runs before every one. The
        ' module fields below are shared by all tests and are set again each time, so no test sees
        ' another test's changes.
        Db.UseTestDatabase()
        ' The state a login leaves (Frm_main's start and Frm_login's SetCompany).
        M.myDatabasetype = 2
        ' The connection string names the same database that Db uses, so the forms' own queries
        ' and the assertions read the same rows.
        M.myStrConn = "Server=127.0.0.1;Port=3306;Database=" & Db.Name & ";Uid=bex;Pwd=bexpass;"
        M.myUserCode = "001"
        M.myUserName = "Admin"
        M.myActivate = "N"
        M.myFormSize = "ORG"
        M.mySeekauto = "Y"
        M.myClearText = "Y"
        M.myRunDoc = "Y"
        M.myBranchNo = "00"
        M.myLocationcode = ""
        M.myLinkaccount = "0"
        ' The fractional transfer test switches this to Y before it checks that a transfer moves
        ' Stocklocation.
        M.myCalcStockTotal = "N"
        ' This is the last process day. It matches the Stdayprocess written into each test item
        ' below, and the stock day process tests run forward from it.
        M.myStdayprocess = New Date(2025, 12, 31)
        M.myFormParameterStrA = ""
        M.myFormParameterStrB = ""
        M.myDigitalscale = ""
        ' Earlier runs leave documents behind, so rows under the test prefixes are removed first.
        ' The OP and TR prefixes also cover numbers the forms may give documents themselves.
        For Each t In {"Openhead", "Opendetail", "Openlotno", "OpenSN", "Transferhead", "Transferdetail"}
            Db.Exec("Delete From " & t & " Where Docno Like 'OP%' Or Docno Like 'TR%' Or Docno Like 'T-%'")
        Next
        ' Every item table is cleared for the T- codes, so each test starts from exactly the rows
        ' inserted below, and sums such as Stock's see nothing else.
        For Each t In {"Stcard", "Stcoderemain", "Stocklocation", "Stocktotal", "Stcodecount", "Stcodemain"}
            Db.Exec("Delete From " & t & " Where Stcode Like 'T-%'")
        Next
        Db.Exec("Delete From Locationcode Where Locationcode Like 'T-%'")
        Db.Exec("Delete From Opencode Where Opencode Like 'T-%'")
        ' T-L1 is every item's main location and the source of every transfer in these tests; T-L2
        ' is the destination.
        Db.Exec("Insert Into Locationcode (Locationcode, Locationdes) Values ('T-L1', 'Main store'), ('T-L2', 'Second store')")
        Db.Exec("Insert Into Opencode (Opencode, Opendes) Values ('T-OC', 'Used in the shop')")
        ' Three items: plain (N), by lot (F) and by serial (Y), each with 10 in T-L1 on the stock card.
        For Each it In {New String() {"T-N", "N"}, New String() {"T-F", "F"}, New String() {"T-S", "Y"}}
            ' Each item has a standard cost of 10 and Stminus Y. The refusal tests set Stminus to
            ' N for T-N before asking for more than is there. The third parameter gives the
            ' tracking: N plain, F by lot, Y by serial.
            Db.Exec("Insert Into Stcodemain (Stcode, Stdes, Stcount, Locationmain, Cuttype, Costtype, Stdcost, SNtype, Stminus, Stdayprocess) Values (@p0, @p1, 'PCS', 'T-L1', 'Y', '1', 10, @p2, 'Y', '2025-12-31')", it(0), "Item " & it(0), it(1))
            ' Each item gets one counting unit with factor 1 and PriceA 20. The scan tests later
            ' give T-N's unit a barcode.
            Db.Exec("Insert Into Stcodecount (Stcode, Stitem, Usecount, Stcut, PriceA) Values (@p0, 1, 'PCS', 1, 20)", it(0))
        Next
        ' Stcarditem numbers run from 1000 to 1005 for the six receipt rows. The tests that add
        ' rows start at 1100 or 2000, so the numbers do not clash.
        Dim n = 1000
        AddIn("T-N", "", 10, n) : n += 1
        ' T-F's 10 are split over two lots, 6 and 4, so a single lot can run short while the item
        ' still has stock. T-S gets one row per serial, each of quantity 1.
        AddIn("T-F", "LOT1", 6, n) : n += 1
        AddIn("T-F", "LOT2", 4, n) : n += 1
        For Each sn In {"SN1", "SN2", "SN3"}
            AddIn("T-S", sn, 1, n) : n += 1
        Next
    End Sub

    ' A receipt line on the stock card: quan in at T-L1 for 10 each; a lot or serial number is its Inseries.
    Private Sub AddIn(stcode As String, series As String, quan As Decimal, item As Integer)
        ' Lotremain starts at the received quantity for a lot or serial row and at 0 for a plain
        ' one. SNstatus is Y wherever a series is given, so lot rows are Y too. Insumcost is quan
        ' times the unit cost of 10, so 6 of LOT1 gives 60.
        Db.Exec("Insert Into Stcard (Stcarditem, Stcode, Locationcode, Days, Times, Srcdoc, Refdoc, Part, Inseries, SNstatus, Instock, Incost, Insumcost, Lotremain, Usercode) " &
                "Values (@p0, @p1, 'T-L1', '2026-01-01', '08:00', 'Frm_recvother', 'T-IN', 'T', @p2, @p3, @p4, 10, @p5, @p6, '001')",
                item, stcode, series, If(series = "", "N", "Y"), quan, quan * 10, If(series = "", 0, quan))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The forms a test opened are closed after it, so their windows do not carry into the next
        ' test.
        Ui.CloseForms()
    End Sub

    ' The pickers an issue line opens: the lot window takes 3 of LOT1, the serial window ticks SN2.
    Private Function IssuePickers(w As Form) As Boolean
        ' The focused row is set before the quantity, which ties the 3 to LOT1's row. The saved
        ' document later shows this as 3 of LOT1 in Openlotno.
        If w.Name = "Frm_openlotnumber" Then
            Dim g = Ctl(w, "GridView")
            For i = 0 To g.RowCount - 1
                If g.GetRowCellValue(i, "Lotno") = "LOT1" Then
                    g.FocusedRowHandle = i
                    g.SetRowCellValue(i, "Lotquan", 3D)
                End If
            Next
            Ui.Invoke(w, "BtnOk_Click", Nothing, EventArgs.Empty)
            Return True
        End If
        ' The serial window is filled by calling its own SeekStcardSN for T-S, and SN2 is ticked
        ' through Chktype. Returning True marks the window as dealt with, and False leaves any
        ' other window to Ui.Answer.
        If w.Name = "Frm_sntempopen" Then
            Ui.Invoke(w, "SeekStcardSN", "T-S")
            Dim g = Ctl(w, "GridView")
            For i = 0 To g.RowCount - 1
                If g.GetRowCellValue(i, "SN") = "SN2" Then g.SetRowCellValue(i, "Chktype", "Y")
            Next
            Ui.Invoke(w, "BtnOk_Click", Nothing, EventArgs.Empty)
            Return True
        End If
        Return False
    End Function

    ' An issue document with a plain line (2), a lot line and a serial line, saved through the form.
    Private Function NewIssue() As SolveBex.Frm_open
        ' The pickers are registered before the form opens because they come up during the
        ' BtnAddItem_Click and RpSN_ButtonClick calls below.
        Ui.Answer(AddressOf IssuePickers)
        Dim f = Open(Of SolveBex.Frm_open)()
        Ctl(f, "TxtOpencode").Text = "T-OC"
        ' The tests read the saved number back through Opencode T-OC rather than relying on the
        ' number typed here.
        Ctl(f, "TxtDocno").Text = "T-NEW"
        For Each it In {"T-N", "T-F", "T-S"}
            Ui.Invoke(f, "BtnAddItem_Click", Nothing, EventArgs.Empty)
            ' ShowStcode fills the new line with the item and a quantity: 2 for the plain item,
            ' and 0 for the lot and serial items, whose picks are made in the windows that
            ' RpSN_ButtonClick opens.
            Ui.Invoke(f, "ShowStcode", it, If(it = "T-N", 2D, 0D))
            If it <> "T-N" Then Ui.Invoke(f, "RpSN_ButtonClick", Nothing, Nothing)
        Next
        ' One SaveData call writes the head, the detail, the lots, the serials and the stock card
        ' moves; the test below reads each of them back.
        Ui.Invoke(f, "SaveData")
        Return f
    End Function

    <Fact>
    Public Sub Issue_document_with_lines_lots_and_serials_moves_stock()
        Dim f = NewIssue()
        ' Opencode T-OC belongs only to the test data, so this finds the one document NewIssue
        ' saved, whatever number it got.
        Dim docno = CStr(Db.Scalar("Select Docno From Openhead Where Opencode='T-OC'"))
        ' An empty number means the save did not go through, and the messages the form showed
        ' become the failure text.
        Assert.False(String.IsNullOrEmpty(docno), String.Join(" | ", Ui.Messages))
        Assert.Equal(3L, Db.Scalar("Select Count(*) From Opendetail Where Docno=@p0", docno))
        Assert.Equal(3D, CDec(Db.Scalar("Select Lotquan From Openlotno Where Docno=@p0 And Lotno='LOT1'", docno)))
        Assert.Equal("SN2", Db.Scalar("Select SN From OpenSN Where Docno=@p0", docno))
        ' Outstock under the document's number is 2 for T-N and 3 for T-F, the quantities set on
        ' the line and in the lot window.
        Assert.Equal(2D, CDec(Db.Scalar("Select Sum(Outstock) From Stcard Where Refdoc=@p0 And Stcode='T-N'", docno)))
        Assert.Equal(3D, CDec(Db.Scalar("Select Sum(Outstock) From Stcard Where Refdoc=@p0 And Stcode='T-F'", docno)))
        ' LOT1's receipt row keeps what is left of the lot: 6 received less 3 issued leaves 3.
        Assert.Equal(3D, CDec(Db.Scalar("Select Lotremain From Stcard Where Stcode='T-F' And Inseries='LOT1' And Instock>0")))
        ' The taken serial's receipt row turns from Y to N.
        Assert.Equal("N", Db.Scalar("Select SNstatus From Stcard Where Stcode='T-S' And Inseries='SN2' And Instock>0"))
    End Sub
    <Fact>
    Public Sub Issue_document_is_found_through_the_seek_form()
        ' The document is saved and its form closed first, so the search starts from a fresh form.
        NewIssue().Close()
        Dim docno = CStr(Db.Scalar("Select Docno From Openhead Where Opencode='T-OC'"))
        ' The seek window is answered by searching for the document's number and double-clicking
        ' the found row, which loads the document into the new Frm_open.
        Ui.Answer(Function(w)
                      If w.Name <> "Frm_seekopen" Then Return False
                      Ctl(w, "RadioButton4").Checked = True
                      Ctl(w, "TxtSeek").Text = docno
                      Ui.Invoke(w, "SeekData")
                      Ui.Invoke(w, "GridView_DoubleClick", Nothing, EventArgs.Empty)
                      Return True
                  End Function)
        Dim f = Open(Of SolveBex.Frm_open)()
        Ui.Invoke(f, "BtnSeek_Click", Nothing, EventArgs.Empty)
        Assert.Equal(docno, Ctl(f, "TxtDocno").Text)
        Assert.Equal("T-OC", Ctl(f, "TxtOpencode").Text)
        ' The first grid row is the plain line, matching the order in which the lines were added.
        Assert.Equal("T-N", Ctl(f, "GridView").GetRowCellValue(0, "Stcode"))
    End Sub

    <Fact>
    Public Sub Issue_document_is_edited()
        NewIssue().Close()
        Dim docno = CStr(Db.Scalar("Select Docno From Openhead Where Opencode='T-OC'"))
        Ui.Answer(AddressOf IssuePickers)
        Dim f = Open(Of SolveBex.Frm_open)()
        ' ShowOpen loads the saved document into a new form. Its comment and the quantity on row 0
        ' are then changed and saved over it.
        Ui.Invoke(f, "ShowOpen", docno)
        Ctl(f, "TxtComments").Text = "edited"
        Dim g = Ctl(f, "GridView")
        g.FocusedRowHandle = 0
        g.SetFocusedRowCellValue("Quan", 4D)
        Ui.Invoke(f, "SaveData")
        Assert.Equal("edited", Db.Scalar("Select Comments From Openhead Where Docno=@p0", docno))
        Assert.Equal(4D, CDec(Db.Scalar("Select Quan From Opendetail Where Docno=@p0 And Stcode='T-N'", docno)))
        ' The card follows the edit: T-N's Outstock for the document is 4, not 2 plus 4, so the
        ' first move is replaced rather than added to.
        Assert.Equal(4D, CDec(Db.Scalar("Select Sum(Outstock) From Stcard Where Refdoc=@p0 And Stcode='T-N'", docno)))
    End Sub

    ' A loaded document, then a number with no header typed and left: a new document under that
    ' number, in Add mode with no lines, serials or lots of the loaded one.
    <Fact>
    Public Sub Issue_document_number_with_no_header_starts_a_new_document()
        NewIssue().Close()
        Dim docno = CStr(Db.Scalar("Select Docno From Openhead Where Opencode='T-OC'"))
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_open)()
        ' A document is loaded first, so that leaving the number field has lines, lots and serials
        ' to clear.
        Ui.Invoke(f, "ShowOpen", docno)
        Ctl(f, "TxtDocno").Text = "T-NONE"
        Ui.Invoke(f, "TxtDocno_Leave", Nothing, EventArgs.Empty)
        ' The mode is read back from the form's caption through ChkMode.
        Assert.Equal("A", M.ChkMode(f.Text))
        ' The grid is left with one blank row, whose Stcode is empty, instead of the loaded lines.
        Assert.Equal("", Ctl(f, "GridView").GetRowCellValue(0, "Stcode"))
        ' The picks are held in the module-wide datasets myDsOpenSN and myDsOpenLot rather than in
        ' the form, so both are checked: their row counts must add up to 0.
        Assert.Equal(0, M.myDsOpenSN.Tables("mySN").Rows.Count + M.myDsOpenLot.Tables("Openlotno").Rows.Count)
        Assert.Empty(Ui.Messages)
    End Sub

    <Fact>
    Public Sub Issue_document_is_cancelled_and_gives_its_stock_back()
        NewIssue().Close()
        Dim docno = CStr(Db.Scalar("Select Docno From Openhead Where Opencode='T-OC'"))
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_open)()
        Ui.Invoke(f, "ShowOpen", docno)
        ' DeleteData cancels the loaded document, and the checks below show each of its effects
        ' undone.
        Ui.Invoke(f, "DeleteData")
        Assert.Equal(0L, Db.Scalar("Select Count(*) From Openhead Where Docno=@p0", docno))
        Assert.Equal(0L, Db.Scalar("Select Count(*) From Opendetail Where Docno=@p0", docno))
        Assert.Equal(0L, Db.Scalar("Select Count(*) From Stcard Where Refdoc=@p0", docno))
        ' LOT1 goes back from 3 to 6, its row stays marked Y, and SN2's receipt row returns from N
        ' to Y.
        Assert.Equal(6D, CDec(Db.Scalar("Select Lotremain From Stcard Where Stcode='T-F' And Inseries='LOT1' And Instock>0")))
        Assert.Equal("Y", Db.Scalar("Select SNstatus From Stcard Where Stcode='T-F' And Inseries='LOT1' And Instock>0"))
        Assert.Equal("Y", Db.Scalar("Select SNstatus From Stcard Where Stcode='T-S' And Inseries='SN2' And Instock>0"))
    End Sub

    <Fact>
    Public Sub Issue_document_is_printed()
        NewIssue().Close()
        Dim docno = CStr(Db.Scalar("Select Docno From Openhead Where Opencode='T-OC'"))
        ' shown stays Nothing unless a window other than the form or a message box opens; that
        ' window is taken as the print's output.
        Dim shown As String = Nothing
        Ui.Answer(Function(w)
                      If w.Name = "Frm_open" OrElse w.GetType().Name = "MessageBoxForm" Then Return False
                      ' Texts gathers everything the window shows, so the item's description can
                      ' be looked for without knowing the layout.
                      shown = Texts(w)
                      w.Close()
                      Return True
                  End Function)
        Dim f = Open(Of SolveBex.Frm_open)()
        Ui.Invoke(f, "ShowOpen", docno)
        Ui.Invoke(f, "PrintData", "P")
        ' DoEvents lets a window opened by the print come up before the checks run.
        Application.DoEvents()
        Assert.Empty(Ui.Messages)
        Assert.NotNull(shown)
        ' Item T-F is T-F's Stdes from the setup, so finding it shows that the document's lines
        ' reached the print.
        Assert.Contains("Item T-F", shown)
    End Sub

    <Fact>
    Public Sub Issue_document_without_lines_is_refused()
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_open)()
        Ctl(f, "TxtOpencode").Text = "T-OC"
        Ctl(f, "TxtDocno").Text = "T-EMPTY"
        Ui.Invoke(f, "SaveData")
        ' The expected text is read from the form's own mWarningMsg2 field, so the check holds
        ' whatever language the messages are in.
        Assert.Equal(CStr(Ui.Member(f, "mWarningMsg2")), Ui.LastMessage)
        Assert.Equal(0L, Db.Scalar("Select Count(*) From Openhead Where Opencode='T-OC'"))
    End Sub

    <Fact>
    Public Sub Stock_figures_are_updated_for_a_range_of_items()
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_updatestock)()
        ' The location is chosen by the text the combo shows, which is the code followed by the
        ' description.
        Ctl(f, "ComboLocationSeek").Text = "T-L1 = Main store"
        ' The range T-A to T-Z covers all three test items, yet the grid is expected to list only
        ' T-N, with its 10 in T-L1.
        Ctl(f, "TxtStfirst").Text = "T-A"
        Ctl(f, "TxtStend").Text = "T-Z"
        Ui.Invoke(f, "FindSTData")
        Dim g = Ctl(f, "GridView")
        Assert.Equal(1, CInt(g.RowCount))
        Assert.Equal("T-N", Convert.ToString(g.GetRowCellValue(0, "Stcode")))
        Assert.Equal(10D, CDec(g.GetRowCellValue(0, "Remain")))
        g.FocusedRowHandle = 0
        g.SetFocusedRowCellValue("Updatestock", 7D)
        Ui.Invoke(f, "SaveData")
        ' Updatestock holds the counted quantity, not a change. Typing 7 over a balance of 10
        ' leaves the card at 7, so the save adds a net move of 3 out.
        Assert.Equal(7D, CDec(Db.Scalar("Select Sum(Instock-Outstock) From Stcard Where Stcode='T-N' And Locationcode='T-L1'")))
    End Sub

    <Fact>
    Public Sub Stock_totals_are_checked_against_the_stock_card_and_the_differences_loaded()
        ' Stocktotal and Stocklocation are seeded at 4 while the card holds 10, which gives the
        ' check a difference of 6 to load.
        Db.Exec("Insert Into Stocktotal (Stcode, Totalquan, Cost, Sumcost) Values ('T-N', 4, 10, 40)")
        Db.Exec("Insert Into Stocklocation (Stcode, Locationcode, Quan) Values ('T-N', 'T-L1', 4)")
        Ui.Answer()
        ' With no language file for this form, the adjust type list keeps the text that is
        ' asserted next.
        Ui.NoLanguageFile("Frm_checkstocktotal")
        Dim f = Open(Of SolveBex.Frm_checkstocktotal)()
        Assert.Equal("2 = ใช้ จำนวนรวม", Ctl(f, "RpAdjusttype").Items(1))
        Ctl(f, "TxtMultibegin").Text = "T-N"
        Ctl(f, "TxtMultiend").Text = "T-N"
        Ui.Invoke(f, "BtnLoad_Click", Nothing, EventArgs.Empty)
        Dim g = Ctl(f, "GridView")
        Assert.True(g.RowCount >= 1, String.Join(" | ", Ui.Messages))
        ' Totalcard is the card's balance, 10, not the 4 recorded in Stocktotal.
        Assert.Equal(10D, CDec(g.GetRowCellValue(0, "Totalcard")))
        Ui.Invoke(f, "SaveData")
        Assert.Equal(10D, CDec(Db.Scalar("Select Totalquan From Stocktotal Where Stcode='T-N'")))
        ' Sumcost becomes quantity times cost: 10 × 10 = 100, in place of 4 × 10 = 40.
        Assert.Equal(100D, CDec(Db.Scalar("Select Sumcost From Stocktotal Where Stcode='T-N'")))
    End Sub

    ' The same count where a comma is the decimal separator: the difference (6.0000, read back from
    ' the database) is written into the stock SQL, and the save goes through.
    <Fact>
    Public Sub Stock_totals_are_checked_and_saved_where_a_comma_is_the_decimal_separator()
        Db.Exec("Insert Into Stocktotal (Stcode, Totalquan, Cost, Sumcost) Values ('T-N', 4, 10, 40)")
        Db.Exec("Insert Into Stocklocation (Stcode, Locationcode, Quan) Values ('T-N', 'T-L1', 4)")
        Ui.Answer()
        Ui.NoLanguageFile("Frm_checkstocktotal")
        ' Only the form's load and save run under the comma separator, so the difference of 6 is
        ' written into SQL from inside that culture.
        UnderDecimalComma(Sub()
                              Dim f = Open(Of SolveBex.Frm_checkstocktotal)()
                              Ctl(f, "TxtMultibegin").Text = "T-N"
                              Ctl(f, "TxtMultiend").Text = "T-N"
                              Ui.Invoke(f, "BtnLoad_Click", Nothing, EventArgs.Empty)
                              Assert.True(Ctl(f, "GridView").RowCount >= 1, String.Join(" | ", Ui.Messages))
                              Ui.Invoke(f, "SaveData")
                          End Sub)
        Assert.Equal(10D, CDec(Db.Scalar("Select Totalquan From Stocktotal Where Stcode='T-N'")))
        Assert.Equal(100D, CDec(Db.Scalar("Select Sumcost From Stocktotal Where Stcode='T-N'")))
        ' Stocklocation moves from 4 to 10 as well, which shows the difference reached the
        ' database as the number 6.
        Assert.Equal(10D, CDec(Db.Scalar("Select Quan From Stocklocation Where Stcode='T-N' And Locationcode='T-L1'")))
    End Sub

    <Fact>
    Public Sub Stock_day_process_runs_up_to_a_date()
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_stockprocess)()
        ' The process runs to a day after the receipts, so the card's 10 of T-N are carried into
        ' Stcoderemain.
        Ctl(f, "TxtProcesstoday").DateTime = New Date(2026, 2, 1)
        Ui.Invoke(f, "BtnCalc_Click", Nothing, EventArgs.Empty)
        ' The success message is compared as literal text because it is not taken from a form
        ' member.
        Assert.Equal("Process Complete !", Ui.LastMessage)
        Assert.Equal(10D, CDec(Db.Scalar("Select Sum(Stremain) From Stcoderemain Where Stcode='T-N'")))
        ' The company's process day for branch 00 moves to the day just processed, which is where
        ' the next run starts.
        Assert.Equal(New Date(2026, 2, 1), CDate(Db.Scalar("Select Stdayprocess From Company Where BranchNo='00'")))
    End Sub

    ' A serial sold after the last process (its receipt marked out and its sale line) is cleared
    ' from the stock card by the process, for the whole period since the last process day.
    <Fact>
    Public Sub Stock_day_process_clears_the_serials_sold_since_the_last_process()
        ' Marking the receipt N and adding a sale row whose Refstcarditem points at that receipt
        ' recreates the state a sale of SN2 leaves.
        Db.Exec("Update Stcard Set SNstatus='N' Where Stcode='T-S' And Inseries='SN2'")
        Db.Exec("Insert Into Stcard (Stcarditem, Stcode, Locationcode, Days, Times, Srcdoc, Refdoc, Part, Outseries, Refstcarditem, Outstock, Outcost, Outsumcost, Usercode) " &
                "Values (2000, 'T-S', 'T-L1', '2026-01-05', '09:00', 'Frm_sale', 'T-OUT', 'T', 'SN2', @p0, 1, 10, 10, '001')",
                Db.Scalar("Select Stcarditem From Stcard Where Stcode='T-S' And Inseries='SN2'"))
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_stockprocess)()
        Ctl(f, "TxtProcesstoday").DateTime = New Date(2026, 2, 1)
        Ui.Invoke(f, "BtnCalc_Click", Nothing, EventArgs.Empty)
        Assert.Equal("Process Complete !", Ui.LastMessage)
        ' Both SN2 rows, the receipt and the sale, are gone, and only SN1 and SN3 remain marked Y.
        Assert.Equal(0L, Db.Scalar("Select Count(*) From Stcard Where Stcode='T-S' And (Inseries='SN2' Or Outseries='SN2')"))
        Assert.Equal(2L, Db.Scalar("Select Count(*) From Stcard Where Stcode='T-S' And SNstatus='Y'"))
    End Sub

    ' The item picker a transfer line opens (Frm_seekstcard): the item found by its code, then 2 of
    ' T-N from T-L1, serials SN1 and SN3, or 2 of LOT1 as the new lot T-LOTB; all go to T-L2.
    Private Function TransferPicker(w As Form) As Boolean
        ' Only the item picker is answered. mPick chooses which item the picker looks for, so it
        ' must be set before each BtnAddItem_Click.
        If w.Name <> "Frm_seekstcard" Then Return False
        Dim code = mPick
        Ctl(w, "RadioButton2").Checked = True
        Ctl(w, "TxtSeek").Text = code
        Ui.Invoke(w, "SeekData")
        Select Case code
            Case "T-N"
                ' The plain item takes mQuan, which is 2 unless a test changes it.
                Ctl(w, "TxtQuan").Value = mQuan
            Case "T-S"
                Dim g = Ctl(w, "GridViewSN")
                For i = 0 To g.RowCount - 1
                    ' Serials are chosen by setting Chkconf to Y on each row whose Inseries is
                    ' listed in mSerials.
                    If mSerials.Contains(CStr(g.GetRowCellValue(i, "Inseries"))) Then g.SetRowCellValue(i, "Chkconf", "Y")
                Next
            Case "T-F"
                Dim g = Ctl(w, "GridViewLot")
                For i = 0 To g.RowCount - 1
                    ' Focusing LOT1's row picks the source lot. TxtBarcode carries the new lot
                    ' number T-LOTB, under which the 2 moved units arrive in T-L2.
                    If CStr(g.GetRowCellValue(i, "Inseries")) = "LOT1" Then g.FocusedRowHandle = i
                Next
                Ctl(w, "TxtBarcode").Text = "T-LOTB"
                Ctl(w, "TxtQuan").Value = 2D
        End Select
        Dim combo = CType(Ctl(w, "ComboLocationmain"), ComboBox)
        ' The destination is found by the combo's display text; if no item matches, IndexOf gives
        ' -1 and no destination is selected.
        combo.SelectedIndex = combo.Items.IndexOf("T-L2 = Second store")
        ' SaveData is given the item code. When it refuses, nothing comes back through
        ' myFormParameterStrA, as the refusal test checks.
        Ui.Invoke(w, "SaveData", code)
        Return True
    End Function
    ''' <summary>
    ''' TransferPicker reads this field while the picker is open, so each caller sets it before
    ''' adding a line.
    ''' </summary>
    Private mPick As String
    ''' <summary>
    ''' Every test starts on a new instance with these defaults, so a test that changes mQuan or
    ''' mSerials affects only itself.
    ''' </summary>
    Private mQuan As Decimal = 2D
    Private mSerials As String() = {"SN1", "SN3"}

    ' A transfer T-TR1 from T-L1 to T-L2 with a plain line, two serials and a lot, saved through the form.
    Private Function NewTransfer() As SolveBex.Frm_transfer
        Ui.Answer(AddressOf TransferPicker)
        Dim f = Open(Of SolveBex.Frm_transfer)()
        ' The later tests look this transfer up by the fixed number T-TR1.
        Ctl(f, "TxtDocno").Text = "T-TR1"
        Ctl(f, "TxtComments").Text = "to the second store"
        ' Each item is added through the picker in turn: 2 of T-N, the serials SN1 and SN3, and 2
        ' of LOT1 as T-LOTB.
        For Each it In {"T-N", "T-S", "T-F"}
            mPick = it
            Ui.Invoke(f, "BtnAddItem_Click", Nothing, EventArgs.Empty)
        Next
        Ui.Invoke(f, "SaveData")
        Return f
    End Function

    Private Shared Function Stock(stcode As String, location As String) As Decimal
        ' Coalesce turns the empty sum of a location with no rows into 0, so CDec never sees a
        ' database null.
        Return CDec(Db.Scalar("Select Coalesce(Sum(Instock-Outstock),0) From Stcard Where Stcode=@p0 And Locationcode=@p1", stcode, location))
    End Function

    ' Frm_seekstcard's code search with the stock calculation: T-N's two card rows (10 and 5 in T-L1)
    ' and its two carried-forward rows (3 in T-L1, 2 in T-L2) are each counted once.
    <Fact>
    Public Sub Transfer_item_search_counts_each_card_and_carried_forward_row_once()
        ' A second receipt of 5 gives T-N two card rows in T-L1, and two carried-forward rows are
        ' added beside them. Joining one set to the other would give four combinations, so each
        ' total below shows whether every row is counted once.
        AddIn("T-N", "", 5, 1100)
        Db.Exec("Insert Into Stcoderemain (Stcode, Locationcode, Stremain) Values ('T-N', 'T-L1', 3), ('T-N', 'T-L2', 2)")
        Ui.Answer()
        Dim w = Open(Of SolveBex.Frm_seekstcard)()
        Ctl(w, "ChkCalcstock").Checked = True
        Ctl(w, "RadioButton2").Checked = True
        Ctl(w, "TxtSeek").Text = "T-N"
        Ui.Invoke(w, "SeekData")
        Dim g = Ctl(w, "GridView")
        Assert.Equal(1, CInt(g.RowCount))
        ' Stremains is 3 + 2 = 5 over both locations, Remain is the card's 10 + 5 = 15, and
        ' Remainall adds the two, giving 20.
        Assert.Equal(5D, CDec(g.GetRowCellValue(0, "Stremains")))
        Assert.Equal(15D, CDec(g.GetRowCellValue(0, "Remain")))
        Assert.Equal(20D, CDec(g.GetRowCellValue(0, "Remainall")))
        Assert.Empty(Ui.Messages)
    End Sub

    ' A transfer of 15 of T-N from T-L1, where it has 10: another item's carried-forward stock in
    ' T-L1 does not count, so the picker refuses the quantity and returns nothing.
    <Fact>
    Public Sub Transfer_picker_refuses_more_than_the_items_own_stock_at_the_source()
        ' The 100 carried forward in T-L1 belong to T-F, not T-N. If stock were summed by location
        ' alone, T-N would seem to have 110 there and the 15 would pass.
        Db.Exec("Insert Into Stcoderemain (Stcode, Locationcode, Stremain) Values ('T-F', 'T-L1', 100)")
        Ui.Answer()
        Dim w = Open(Of SolveBex.Frm_seekstcard)()
        Ctl(w, "RadioButton2").Checked = True
        Ctl(w, "TxtSeek").Text = "T-N"
        Ui.Invoke(w, "SeekData")
        Ctl(w, "TxtQuan").Value = 15D
        Dim combo = CType(Ctl(w, "ComboLocationmain"), ComboBox)
        combo.SelectedIndex = combo.Items.IndexOf("T-L2 = Second store")
        Ui.Invoke(w, "SaveData", "T-N")
        ' The only message is the form's mWarningMsg2, and myFormParameterStrA stays empty, so no
        ' line reaches a transfer.
        Assert.Equal({CStr(Ui.Member(w, "mWarningMsg2"))}, Ui.Messages.ToArray())
        Assert.Equal("", M.myFormParameterStrA)
    End Sub

    <Fact>
    Public Sub Transfer_between_two_locations_with_lots_and_serials_moves_stock()
        Dim f = NewTransfer()
        ' After the save, the form's mAddMsg is the only message shown.
        Assert.Equal({CStr(Ui.Member(f, "mAddMsg"))}, Ui.Messages.ToArray())
        Assert.Equal(1L, Db.Scalar("Select Count(*) From Transferhead Where Docno='T-TR1'"))
        ' There are four lines: the plain item, one for each serial and one for the lot.
        Assert.Equal(4L, Db.Scalar("Select Count(*) From Transferdetail Where Docno='T-TR1'"))
        ' Out of T-L1, into T-L2.
        Assert.Equal(8D, Stock("T-N", "T-L1"))
        ' Each item moves 2 out of T-L1 into T-L2: T-N goes from 10 to 8, T-S from 3 to 1, and T-F
        ' from 10 to 8, with T-F's 2 taken from LOT1.
        Assert.Equal(2D, Stock("T-N", "T-L2"))
        Assert.Equal(1D, Stock("T-S", "T-L1"))
        Assert.Equal(2D, Stock("T-S", "T-L2"))
        Assert.Equal(8D, Stock("T-F", "T-L1"))
        Assert.Equal(2D, Stock("T-F", "T-L2"))
        ' The serials are in stock at T-L2 only; the lot keeps 4 at T-L1 and T-LOTB holds 2 at T-L2.
        Assert.Equal("SN1,SN3", CStr(Db.Scalar("Select Group_concat(Inseries Order By Inseries) From Stcard Where Stcode='T-S' And SNstatus='Y' And Locationcode='T-L2'")))
        ' Group_concat returns the in-stock serials at T-L2 as one ordered string, and neither
        ' serial is still marked in stock at T-L1.
        Assert.Equal(0L, Db.Scalar("Select Count(*) From Stcard Where Stcode='T-S' And SNstatus='Y' And Locationcode='T-L1' And Inseries In ('SN1','SN3')"))
        ' LOT1 drops from 6 to 4, and T-LOTB's row at T-L2 starts with the 2 moved.
        Assert.Equal(4D, CDec(Db.Scalar("Select Lotremain From Stcard Where Stcode='T-F' And Inseries='LOT1' And Instock>0")))
        Assert.Equal(2D, CDec(Db.Scalar("Select Lotremain From Stcard Where Stcode='T-F' And Inseries='T-LOTB' And Locationcode='T-L2'")))
    End Sub

    <Fact>
    Public Sub Transfer_is_found_edited_printed_and_cancelled()
        NewTransfer().Close()
        ' Found through Frm_seektransfer by its number.
        Ui.Answer(Function(w)
                      ' The handler searches Frm_seektransfer for T-TR1 and double-clicks the
                      ' result, as the issue seek test does.
                      If w.Name <> "Frm_seektransfer" Then Return False
                      Ctl(w, "RadioButton4").Checked = True
                      Ctl(w, "TxtSeek").Text = "T-TR1"
                      Ui.Invoke(w, "SeekData")
                      Ui.Invoke(w, "GridView_DoubleClick", Nothing, EventArgs.Empty)
                      Return True
                  End Function)
        Dim f = Open(Of SolveBex.Frm_transfer)()
        Ui.Invoke(f, "BtnSeek_Click", Nothing, EventArgs.Empty)
        Assert.Equal("T-TR1", Ctl(f, "TxtDocno").Text)
        Assert.Equal("to the second store", Ctl(f, "TxtComments").Text)
        Dim g = Ctl(f, "GridView")
        ' The loaded transfer has the four lines it was saved with.
        Assert.Equal(4, CInt(g.RowCount))
        ' Edited: 3 of T-N instead of 2.
        Ctl(f, "TxtComments").Text = "edited"
        ' Lines are found by item code, so the test does not depend on the grid's order.
        For i = 0 To g.RowCount - 1
            If CStr(g.GetRowCellValue(i, "Stcode")) = "T-N" Then
                g.FocusedRowHandle = i
                g.SetFocusedRowCellValue("Quan", 3D)
            End If
        Next
        Ui.Invoke(f, "SaveData")
        Assert.Equal("edited", Db.Scalar("Select Comments From Transferhead Where Docno='T-TR1'"))
        Assert.Equal(3D, CDec(Db.Scalar("Select Quan From Transferdetail Where Docno='T-TR1' And Stcode='T-N'")))
        ' After the edit T-N stands at 10 − 3 = 7 in T-L1 and 3 in T-L2, so the first move of 2
        ' was replaced. The serial and lot moves stay at 2.
        Assert.Equal(7D, Stock("T-N", "T-L1"))
        Assert.Equal(3D, Stock("T-N", "T-L2"))
        Assert.Equal(2D, Stock("T-S", "T-L2"))
        Assert.Equal(2D, Stock("T-F", "T-L2"))
        ' Printed: the transfer's lines go to its report.
        Ui.Answer()
        ' Ui.Answer is reset, so the seek handler no longer applies, and the transfer is loaded
        ' again before it is printed.
        Ui.Invoke(f, "ShowTransfer", "T-TR1")
        Ui.Invoke(f, "PrintData", "P")
        Application.DoEvents()
        Assert.Empty(Ui.Messages)
        ' LastReport is read for the report the print ran; the checks use its file name and data.
        Dim report = Stimulsoft.Report.StiReport.LastReport
        Assert.Contains("Rep_transfer", report.ReportFile)
        ' View_transfer carries one row for each of the 4 transfer lines.
        Assert.Equal(4, report.DataSources.Tables("View_transfer").Rows.Count)
        ' Cancelled: the document and its stock moves are gone, the stock is back in T-L1.
        Ui.Invoke(f, "DeleteData")
        Assert.Equal(0L, Db.Scalar("Select Count(*) From Transferhead Where Docno='T-TR1'"))
        Assert.Equal(0L, Db.Scalar("Select Count(*) From Transferdetail Where Docno='T-TR1'"))
        Assert.Equal(0L, Db.Scalar("Select Count(*) From Stcard Where Refdoc='T-TR1'"))
        Assert.Equal(10D, Stock("T-N", "T-L1"))
        Assert.Equal(3D, Stock("T-S", "T-L1"))
        Assert.Equal(6D, CDec(Db.Scalar("Select Lotremain From Stcard Where Stcode='T-F' And Inseries='LOT1' And Instock>0")))
        Assert.Equal(3L, Db.Scalar("Select Count(*) From Stcard Where Stcode='T-S' And SNstatus='Y' And Locationcode='T-L1'"))
    End Sub

    <Fact>
    Public Sub Transfer_number_with_no_header_starts_a_new_transfer()
        NewTransfer().Close()
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_transfer)()
        Ui.Invoke(f, "ShowTransfer", "T-TR1")
        Ctl(f, "TxtDocno").Text = "T-NONE"
        ' Leaving the field with a number that has no header switches the form to Add with an
        ' empty grid, and no message is shown.
        Ui.Invoke(f, "TxtDocno_Leave", Nothing, EventArgs.Empty)
        Assert.Equal("A", M.ChkMode(f.Text))
        Assert.Equal(0, CInt(Ctl(f, "GridView").RowCount))
        Assert.Empty(Ui.Messages)
    End Sub

    ' A transfer T-TR2 of one item (mPick) from T-L1 to T-L2, saved through the form.
    Private Function NewTransferOf(stcode As String) As SolveBex.Frm_transfer
        Ui.Answer(AddressOf TransferPicker)
        Dim f = Open(Of SolveBex.Frm_transfer)()
        ' The number T-TR2 keeps these one-item transfers apart from T-TR1.
        Ctl(f, "TxtDocno").Text = "T-TR2"
        mPick = stcode
        Ui.Invoke(f, "BtnAddItem_Click", Nothing, EventArgs.Empty)
        Ui.Invoke(f, "SaveData")
        ' Each caller can rely on this check that its single line was saved before it goes on to
        ' edit the transfer.
        Assert.Equal(1L, Db.Scalar("Select Count(*) From Transferdetail Where Docno='T-TR2'"))
        Return f
    End Function

    <Fact>
    Public Sub Transfer_of_a_serial_number_with_an_apostrophe_is_edited()
        ' This adds a serial whose number contains an apostrophe. Stcarditem 1100 does not clash
        ' with the setup's rows.
        AddIn("T-S", "SN'4", 1, 1100)
        mSerials = {"SN'4"}
        Dim f = NewTransferOf("T-S")
        Ui.Answer()
        Ui.Invoke(f, "ShowTransfer", "T-TR2")
        Ctl(f, "TxtComments").Text = "edited"
        Ui.Invoke(f, "SaveData")
        Assert.Equal("edited", Db.Scalar("Select Comments From Transferhead Where Docno='T-TR2'"))
        ' The apostrophe is doubled inside the SQL literal. The serial's in-stock row is at T-L2,
        ' so the edit kept the move.
        Assert.Equal("T-L2", Db.Scalar("Select Locationcode From Stcard Where Stcode='T-S' And Inseries='SN''4' And SNstatus='Y'"))
        Assert.Equal(1D, Stock("T-S", "T-L2"))
    End Sub

    <Fact>
    Public Sub Transfer_of_a_fractional_quantity_keeps_the_location_totals_where_a_comma_is_the_decimal_separator()
        ' With myCalcStockTotal set to Y the transfer is expected to keep Stocklocation in step,
        ' and T-L1 is seeded with the 10 on the card.
        M.myCalcStockTotal = "Y"
        Db.Exec("Insert Into Stocklocation (Stcode, Locationcode, Quan) Values ('T-N', 'T-L1', 10)")
        ' Under a comma separator, 1.5 is formatted as 1,5, so this quantity shows whether the SQL
        ' gets a number the database reads.
        mQuan = 1.5D
        ' Both the first save and the edit run under the comma separator.
        UnderDecimalComma(Sub()
                              Dim f = NewTransferOf("T-N")
                              ' Edited as it stands: the location totals are put back and moved again.
                              Ui.Invoke(f, "ShowTransfer", "T-TR2")
                              Ctl(f, "TxtComments").Text = "edited"
                              Ui.Invoke(f, "SaveData")
                          End Sub)
        Assert.Equal("edited", Db.Scalar("Select Comments From Transferhead Where Docno='T-TR2'"))
        Assert.Equal(1.5D, CDec(Db.Scalar("Select Quan From Transferdetail Where Docno='T-TR2'")))
        ' After the save and the edit, T-L1 holds 10 − 1.5 = 8.5 and T-L2 holds 1.5. An edit that
        ' did not put the first move back would leave 7 and 3.
        Assert.Equal(8.5D, CDec(Db.Scalar("Select Quan From Stocklocation Where Stcode='T-N' And Locationcode='T-L1'")))
        Assert.Equal(1.5D, CDec(Db.Scalar("Select Quan From Stocklocation Where Stcode='T-N' And Locationcode='T-L2'")))
    End Sub

    <Fact>
    Public Sub Transfer_of_a_lot_is_edited_where_a_comma_is_the_decimal_separator()
        ' The lot transfer is saved again without changes, so LOT1 should stay at 6 − 2 = 4 and
        ' T-LOTB at 2, the same as after the first save.
        UnderDecimalComma(Sub()
                              Dim f = NewTransferOf("T-F")
                              Ui.Invoke(f, "ShowTransfer", "T-TR2")
                              Ctl(f, "TxtComments").Text = "edited"
                              Ui.Invoke(f, "SaveData")
                          End Sub)
        Assert.Equal("edited", Db.Scalar("Select Comments From Transferhead Where Docno='T-TR2'"))
        Assert.Equal(4D, CDec(Db.Scalar("Select Lotremain From Stcard Where Stcode='T-F' And Inseries='LOT1' And Instock>0")))
        Assert.Equal(2D, CDec(Db.Scalar("Select Lotremain From Stcard Where Stcode='T-F' And Inseries='T-LOTB' And Locationcode='T-L2'")))
    End Sub

    ' A line whose source was then picked in the grid ("T-L1 = Main store") still counts against the
    ' stock when the item is entered again: 8 and 8 more of the 10 in T-L1 is refused.
    <Fact>
    Public Sub Transfer_refuses_more_than_the_stock_after_a_source_picked_in_the_grid()
        ' Stminus N stops T-N from going below zero, so the quantity check applies.
        Db.Exec("Update Stcodemain Set Stminus='N' Where Stcode='T-N'")
        mQuan = 8D
        mPick = "T-N"
        Ui.Answer(AddressOf TransferPicker)
        Dim f = Open(Of SolveBex.Frm_transfer)()
        Ui.Invoke(f, "BtnAddItem_Click", Nothing, EventArgs.Empty)
        Dim g = Ctl(f, "GridView")
        Assert.Equal(1, CInt(g.RowCount))
        ' The line's source is set to the combo's display text rather than the bare code, yet the
        ' 8 on that line must still count against T-L1.
        g.SetRowCellValue(0, "Locationsrc", "T-L1 = Main store")
        Ui.Invoke(f, "BtnAddItem_Click", Nothing, EventArgs.Empty)
        ' The second 8 makes 16 out of the 10 at T-L1. It is refused with mWarningMsg3 and the
        ' location code in brackets.
        Assert.Equal(CStr(Ui.Member(f, "mWarningMsg3")) & " (T-L1)", Ui.LastMessage)
        Assert.True(CInt(g.RowCount) < 2)
    End Sub

    ' An item entered for a source where it has no stock card rows (T-N in T-L2) is refused as
    ' one with no stock left there is, not added with no quantity.
    <Fact>
    Public Sub Transfer_refuses_an_item_from_a_location_where_it_has_no_stock_card_rows()
        Db.Exec("Update Stcodemain Set Stminus='N' Where Stcode='T-N'")
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_transfer)()
        ' ShowStcode is called directly with the item, the source T-L2, the destination T-L1 and a
        ' quantity of 2.
        Ui.Invoke(f, "ShowStcode", "T-N", "T-L2", "T-L1", 2D, 1)
        Assert.Equal(CStr(Ui.Member(f, "mWarningMsg3")) & " (T-L2)", Ui.LastMessage)
        Assert.Equal(0, CInt(Ctl(f, "GridView").RowCount))
    End Sub

    ' T-N may not go below zero and has 10 on its card and 3 carried forward in T-L1 (13), and 2
    ' carried forward in T-L2, which don't count for T-L1.
    Private Sub CarriedForwardInBothLocations()
        Db.Exec("Update Stcodemain Set Stminus='N' Where Stcode='T-N'")
        Db.Exec("Insert Into Stcoderemain (Stcode, Locationcode, Stremain) Values ('T-N', 'T-L1', 3), ('T-N', 'T-L2', 2)")
        Ui.Answer()
    End Sub

    <Fact>
    Public Sub Transfer_refuses_8_and_8_more_of_13_at_the_source()
        CarriedForwardInBothLocations()
        Dim f = Open(Of SolveBex.Frm_transfer)()
        ' The first 8 of the 13 is accepted. The second would make 16 and is the only one refused,
        ' giving the single message.
        Ui.Invoke(f, "ShowStcode", "T-N", "T-L1", "T-L2", 8D, 1)
        Ui.Invoke(f, "ShowStcode", "T-N", "T-L1", "T-L2", 8D, 1)
        Assert.Equal({CStr(Ui.Member(f, "mWarningMsg3")) & " (T-L1)"}, Ui.Messages.ToArray())
        Assert.True(CInt(Ctl(f, "GridView").RowCount) < 2)
    End Sub

    ' The scanned transfer window (Frm_barcodereadtrans) from T-L1 to T-L2.
    Private Function ScanWindow() As SolveBex.Frm_barcodereadtrans
        Dim f = Open(Of SolveBex.Frm_barcodereadtrans)()
        ' SelectedItem is matched on the display text, so the window's source and destination are
        ' set the way a user would set them.
        CType(Ctl(f, "ComboLocationmain"), ComboBox).SelectedItem = "T-L1 = Main store"
        CType(Ctl(f, "ComboLocationtrans"), ComboBox).SelectedItem = "T-L2 = Second store"
        Return f
    End Function

    <Fact>
    Public Sub Scanned_transfer_refuses_14_of_13_at_the_source()
        CarriedForwardInBothLocations()
        Dim f = ScanWindow()
        ' 14 is one more than the 13 T-N has at T-L1: 10 on the card plus 3 carried forward, with
        ' the 2 in T-L2 not counting.
        Ctl(f, "TxtQuan").Value = 14D
        Ctl(f, "TxtBarcode").Text = "T-N"
        Ui.Invoke(f, "AddBarcode")
        Assert.Equal(CStr(Ui.Member(f, "mWarningMsg1")) & " (T-L1)", Ui.LastMessage)
        ' Scanned lines are kept in the module-wide myDsBarcode, and its table stays empty after
        ' the refusal.
        Assert.Equal(0, M.myDsBarcode.Tables("View_stcode").Rows.Count)
    End Sub

    ' T-N's barcode is its code; a scan of it, then a scale barcode of T-N ("20", code, price):
    ' the scale scan adds its 1 to the line once, 2 in all.
    <Fact>
    Public Sub Scanned_transfer_counts_a_scale_barcode_once()
        ' Giving T-N's unit the barcode T-N lets a plain scan of the code find the item.
        Db.Exec("Update Stcodecount Set Barcodeitem='T-N' Where Stcode='T-N'")
        ' These module settings turn on scale barcodes that start with 20 in the scan windows.
        M.myDigitalscale = "20" : M.myDigitalstcode = 3 : M.myDigitalprice = 5
        Ui.Answer()
        Dim f = ScanWindow()
        For Each code In {"T-N", "20T-N00150123"}
            Ctl(f, "TxtBarcode").Text = code
            Ui.Invoke(f, "AddBarcode")
        Next
        ' The sum of Quan is 2, 1 from the plain scan and 1 from the scale scan; counting the
        ' scale scan twice would give 3.
        Assert.Equal(2D, CDec(M.myDsBarcode.Tables("View_stcode").Compute("Sum(Quan)", "")))
        Assert.Empty(Ui.Messages)
    End Sub

    ' The scan window of issues (also of sales and receipts), where a scale barcode's line carries
    ' its price: T-N, then two scale barcodes of T-N, give three lines of 1, the scale ones at their
    ' own prices.
    <Fact>
    Public Sub Scanned_issue_counts_each_scale_barcode_once_at_its_own_price()
        Db.Exec("Update Stcodecount Set Barcodeitem='T-N' Where Stcode='T-N'")
        M.myDigitalscale = "20" : M.myDigitalstcode = 3 : M.myDigitalprice = 5
        ' The scan window opens from BtnBarcode_Click, so the handler does the three scans and
        ' presses OK inside it.
        Ui.Answer(Function(w)
                      If w.Name <> "Frm_barcoderead" Then Return False
                      For Each code In {"T-N", "20T-N00150123", "20T-N00275123"}
                          Ctl(w, "TxtBarcode").Text = code
                          Ui.Invoke(w, "AddBarcode")
                      Next
                      Ui.Invoke(w, "BtnOK_Click", Nothing, EventArgs.Empty)
                      Return True
                  End Function)
        Dim f = Open(Of SolveBex.Frm_open)()
        Ui.Invoke(f, "BtnBarcode_Click", Nothing, EventArgs.Empty)
        Dim g = Ctl(f, "GridView")
        ' Each line is reduced to its code, its whole quantity and its cost with two decimals.
        Dim lines = Enumerable.Range(0, g.RowCount).Select(Function(i) $"{g.GetRowCellValue(i, "Stcode")} {CDec(g.GetRowCellValue(i, "Quan")):0} {CDec(g.GetRowCellValue(i, "Cost")):0.00}")
        ' The plain scan costs 10, T-N's standard cost. Each scale scan gets a line of its own at
        ' the price in its barcode, 1.50 and 2.75.
        Assert.Equal({"T-N 1 10.00", "T-N 1 1.50", "T-N 1 2.75"}, lines)
    End Sub

    ' Scanned: a plain line, then LOT1 of T-F as a new lot, then LOT1 again as another new lot:
    ' its card entry is on the grid already (second line), so the last scan is refused.
    <Fact>
    Public Sub Scanned_transfer_refuses_a_lot_card_entry_already_on_a_later_line()
        ' lot counts the lot windows opened, so each scan of T-F asks for a new lot number, first
        ' T-LOT1 and then T-LOT2.
        Dim lot = 0
        Ui.Answer(Function(w)
                      If w.Name <> "Frm_translotnumber" Then Return False
                      lot += 1
                      Dim g = Ctl(w, "GridView")
                      For i = 0 To g.RowCount - 1
                          If CStr(g.GetRowCellValue(i, "Lotno")) = "LOT1" Then
                              g.SetRowCellValue(i, "Lotnotrans", "T-LOT" & lot)
                              ' Each time, 1 of LOT1 is moved under the new number.
                              g.SetRowCellValue(i, "Lotquantrans", 1D)
                          End If
                      Next
                      Ui.Invoke(w, "BtnOk_Click", Nothing, EventArgs.Empty)
                      Return True
                  End Function)
        Dim f = ScanWindow()
        For Each code In {"T-N", "T-F", "T-F"}
            Ctl(f, "TxtBarcode").Text = code
            Ui.Invoke(f, "AddBarcode")
        Next
        ' The third scan is refused with mWarningMsg5, and the window keeps its two lines: T-N and
        ' the first T-F.
        Assert.Equal(CStr(Ui.Member(f, "mWarningMsg5")), Ui.LastMessage)
        Assert.Equal(2, M.myDsBarcode.Tables("View_stcode").Rows.Count)
    End Sub

    ' The lot window of a scanned transfer line (Frm_translotnumber): one new lot number typed on
    ' two rows is refused, and no lots are handed back.
    <Fact>
    Public Sub Transfer_lot_window_refuses_one_new_lot_number_on_two_rows()
        Ui.Answer()
        ' The lot window's chosen lots are expected in myDsStLot, so a fresh empty dataset shows
        ' whether the window wrote anything.
        M.myDsStLot = New DataSet
        Ui.NoLanguageFile("Frm_translotnumber")
        ' The window is built directly, and its inputs are set before it is shown: item T-F,
        ' location T-L1 and an empty LbLotno.
        Dim f As New SolveBex.Frm_translotnumber
        Ctl(f, "TxtStcode").Text = "T-F"
        Ctl(f, "LbLocation").Text = "T-L1"
        Ctl(f, "LbLotno").Text = ""
        f.Show()
        Application.DoEvents()
        Dim g = Ctl(f, "GridView")
        ' T-F has two lots at T-L1, LOT1 and LOT2, so the window shows one row for each.
        Assert.Equal(2, CInt(g.RowCount))
        For i = 0 To 1
            g.SetRowCellValue(i, "Lotnotrans", "T-LOTC")
            g.SetRowCellValue(i, "Lotquantrans", 1D)
        Next
        Ui.Invoke(f, "BtnOk_Click", Nothing, EventArgs.Empty)
        ' The message starts with the repeated lot number. The dataset still has no tables, and
        ' the window is still visible.
        Assert.Equal("T-LOTC " & CStr(Ui.Member(f, "mWarningMsg2")), Ui.LastMessage)
        Assert.Equal(0, M.myDsStLot.Tables.Count)
        Assert.True(f.Visible)
    End Sub

    ' All the text a window shows (its controls and the cells of its grids).
    Private Shared Function Texts(w As Control) As String
        ' Texts walks the control tree depth first. It takes each control's Text and, for a
        ' DataGridView, every cell's value, one per line.
        Dim s = w.Text & vbLf
        For Each c As Control In w.Controls
            s &= Texts(c)
        Next
        ' TryCast gives Nothing for any control that is not a DataGridView, so only grids add cell
        ' text.
        Dim g = TryCast(w, DataGridView)
        If g IsNot Nothing Then
            For Each r As DataGridViewRow In g.Rows
                For Each cell As DataGridViewCell In r.Cells
                    s &= Convert.ToString(cell.Value) & vbLf
                Next
            Next
        End If
        Return s
    End Function
End Class
