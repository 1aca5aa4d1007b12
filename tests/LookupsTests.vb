Imports M = ObdaBex.myModule

' The till's lookups and side screens, each opened from its button or key on the sale
' screen (Frm_main's own handlers) and worked through its own controls, against BEX_DB (seed: the
' lookups section of db/schema.sql).
Public Class LookupsTests
    Implements IDisposable

    ''' <summary>
    ''' The sale screen every test drives; controls and handlers on it are reached by name through
    ''' Ui rather than through typed members.
    ''' </summary>
    Private ReadOnly Till As Form

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this runs before every test: the sale is
    ''' cleared, the input box is emptied and Ui.Answer() is called, each time on a freshly started
    ''' till.
    ''' </summary>
    Public Sub New()
        Till = Start.ObdaBex()
        Ui.Invoke(Till, "ClearText")
        Ui.Invoke(Till, "SetTemp")
        Ctl("TxtInputdata").Text = ""
        Ui.Answer()
    End Sub

    ''' <summary>
    ''' Runs after every test; ClearText is invoked only while the form still exists, so a test that
    ''' ends with the till disposed does not fail here.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.Answer()
        If Not Till.IsDisposed Then Ui.Invoke(Till, "ClearText")
    End Sub

    ''' <summary>
    ''' Returns Object, so callers reach Text, RowCount, FocusedRowHandle and the like by late
    ''' binding.
    ''' </summary>
    Private Function Ctl(name As String) As Object
        Return Ui.Member(Till, name)
    End Function

    ''' <summary>
    ''' Stands in for a scanner: the code goes into the input box and the form's own KeyDown handler
    ''' gets Enter, so item codes (A001) and customer codes (AR-L01) take the same path the
    ''' cashier's input does.
    ''' </summary>
    Private Sub Scan(code As String)
        Ctl("TxtInputdata").Text = code
        Ui.Invoke(Till, "TxtInput_KeyDown", Ctl("TxtInputdata"), New KeyEventArgs(Keys.Enter))
    End Sub

    ''' <summary>
    ''' The handler gets a Nothing sender and empty arguments, so this works only for handlers that
    ''' ignore both.
    ''' </summary>
    Private Sub Click(handler As String)
        Ui.Invoke(Till, handler, Nothing, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Read from the label rather than the database; an empty string means no sale document has
    ''' been started yet.
    ''' </summary>
    Private ReadOnly Property Docno As String
        Get
            Return CStr(Ctl("LabelDocno").Text)
        End Get
    End Property

    ' Answers the dialog of the given type once with work; other windows are left to Ui.
    Private Shared Sub OnDialog(typeName As String, work As Action(Of Form))
        ' The flag is captured by the lambda, so only the first window of that type is handled;
        ' later ones return False and fall through to Ui's other handling. Every test calls this
        ' before the action that opens the dialog, since the handler must already be in place when
        ' the window appears.
        Dim done As Boolean
        Ui.Answer(Function(f)
                      If done OrElse f.GetType().Name <> typeName Then Return False
                      done = True
                      work(f)
                      Return True
                  End Function)
    End Sub

    ' Frm_seekdata: the radio button picks what is looked for, the text is sought, OK takes the
    ' focused row.
    Private Sub SeekWith(radio As String, text As String)
        ' The order matters: the radio button sets what is sought before the text is typed,
        ' BtnSeek fills the grid, and only then does OK have a focused row to take.
        OnDialog("Frm_seekdata", Sub(f)
                                     CType(Ui.Member(f, radio), RadioButton).PerformClick()
                                     Ui.Member(f, "TxtSeek").Text = text
                                     CType(Ui.Member(f, "BtnSeek"), Button).PerformClick()
                                     CType(Ui.Member(f, "BtnOK"), Button).PerformClick()
                                 End Sub)
        ' The handler was registered just above, so it is ready when this click opens the lookup.
        Click("BtnSeek_Click")
    End Sub

    <Fact>
    Public Sub An_item_a_customer_and_a_salesperson_are_found_and_put_on_the_sale()
        ' RadioButton1, 2 and 3 seek an item, a customer and a salesperson, as the asserts show;
        ' the first seek starts the document and the later two update the same Salehead row.
        SeekWith("RadioButton1", "Instant noodles")
        Dim doc = Docno
        Assert.NotEqual("", doc)
        ' Db.Scalar binds the extra argument to @p0, so each query reads only this sale's rows.
        Assert.Equal("A002", Db.Scalar("Select Stcode From Saledetail Where Docno=@p0", doc))
        SeekWith("RadioButton2", "Lookup Customer")
        Assert.Equal("AR-L01", Db.Scalar("Select Arcode From Salehead Where Docno=@p0", doc))
        Assert.Equal("AR-L01", CStr(Ctl("LabelArcode").Text))
        SeekWith("RadioButton3", "Lookup Seller")
        Assert.Equal("P-L01", Db.Scalar("Select Personcode From Salehead Where Docno=@p0", doc))
        Assert.Equal("Lookup Seller", CStr(Ctl("LabelPersonname").Text))
    End Sub

    <Fact>
    Public Sub An_unknown_code_in_the_lookup_puts_nothing_on_the_sale()
        ' The till has no not-found message of its own here: an unknown code finds no row, OK
        ' takes none, and the sale stays empty without a word.
        SeekWith("RadioButton1", "NO-SUCH-ITEM")
        ' No grid row, no document number and an empty Ui.Messages together show the sale was
        ' never started and no message box appeared.
        Assert.Equal(0, CInt(Ctl("GridView").RowCount))
        Assert.Equal("", Docno)
        Assert.Empty(Ui.Messages)
    End Sub

    <Fact>
    Public Sub An_items_unit_is_chosen_in_Frm_seekstcount()
        ' Scanning A001 adds a line in its default unit before the unit dialog is opened.
        Scan("A001")
        Dim doc = Docno
        OnDialog("Frm_seekstcount", Sub(f)
                                        ' Row handles count from 0, so 1 takes the second unit in
                                        ' the list.
                                        Ui.Member(f, "GridView").FocusedRowHandle = 1
                                        CType(Ui.Member(f, "BtnOK"), Button).PerformClick()
                                    End Sub)
        Click("BtnUsercount_Click")
        ' Choosing the unit reprices the line and the stock card: the line shows 80 for one Pack
        ' 12 while 12 leave stock, so stock moves in single units.
        Assert.Equal("Pack 12", Db.Scalar("Select Usecount From Saledetail Where Docno=@p0", doc))
        Assert.Equal(80D, CDec(Db.Scalar("Select Amount From Saledetail Where Docno=@p0", doc)))
        Assert.Equal(12D, CDec(Db.Scalar("Select Sum(Outstock) From Stcard Where Refdoc=@p0", doc)))
    End Sub

    ' Frm_seekstcount closed from its window after its captions were edited (Ctrl+L) chooses nothing.
    <Fact>
    Public Sub Frm_seekstcount_closed_after_Ctrl_L_leaves_the_line()
        Scan("A001")
        Dim doc = Docno
        ' Ctrl+L inside the unit dialog opens Frm_language from there, so the same function
        ' answers both windows: the caption editor is closed unchanged and then the unit dialog is
        ' closed without OK.
        Ui.Answer(Function(f)
                      If f.GetType().Name = "Frm_language" Then
                          f.Close()
                          Return True
                      End If
                      If f.GetType().Name <> "Frm_seekstcount" Then Return False
                      Ui.Invoke(f, "Frm_seekstcount_KeyDown", f, New KeyEventArgs(Keys.Control Or Keys.L))
                      f.Close()
                      Return True
                  End Function)
        Click("BtnUsercount_Click")
        ' Bottle and 7 are what the scan of A001 gave, so closing the dialog after the caption
        ' editor leaves the line as it was.
        Assert.Equal("Bottle", Db.Scalar("Select Usecount From Saledetail Where Docno=@p0", doc))
        Assert.Equal(7D, CDec(Db.Scalar("Select Amount From Saledetail Where Docno=@p0", doc)))
    End Sub

    <Fact>
    Public Sub An_item_is_sold_by_its_serial_number_from_Frm_snshow()
        ' Registered before the scan, because scanning the serial item S001 opens Frm_snshow
        ' itself.
        OnDialog("Frm_snshow", Sub(f)
                                   Dim grid = Ui.Member(f, "GridView")
                                   For i = 0 To grid.RowCount - 1
                                       ' Walks every row and focuses the one whose serial is
                                       ' SN-0002; if the serial appeared twice, the last match
                                       ' would win.
                                       If CStr(grid.GetRowCellValue(i, "Inseries")) = "SN-0002" Then grid.FocusedRowHandle = i
                                   Next
                                   CType(Ui.Member(f, "BtnOk"), Button).PerformClick()
                               End Sub)
        Scan("S001")
        Dim doc = Docno
        ' Selling by serial writes the serial in three places: a SaleSN row for the document, the
        ' status N on the stock card row that received SN-0002, and the Outseries of the outgoing
        ' stock row.
        Assert.Equal("SN-0002", Db.Scalar("Select SN From SaleSN Where Docno=@p0", doc))
        Assert.Equal("N", Db.Scalar("Select SNstatus From Stcard Where Inseries='SN-0002' And Stcarditem=90002"))
        Assert.Equal("SN-0002", Db.Scalar("Select Outseries From Stcard Where Refdoc=@p0", doc))
        Assert.Equal(1200D, CDec(Db.Scalar("Select Amount From Saledetail Where Docno=@p0", doc)))
    End Sub

    ' The customer brings a running promotion (5 % from 100.00). F4 on a serial line saves it
    ' through UpdatePriceforSN, and the sale's header gets the new totals and discount.
    <Fact>
    Public Sub The_price_of_a_serial_line_is_changed_with_F4()
        ' The promotion exists only for this test; the Finally block deletes both rows even when
        ' an assert fails, so later tests see no promotion.
        Db.Exec("Insert Into Promotionhead (Promotioncode, Promotiondes, Protype, Promotionexp, Proformember) Values ('PR-T', 'Five percent', 'R1', 'N', 'N')")
        Db.Exec("Insert Into Proreduce (Promotioncode, Procode, Procalc, Proreduceby, Provalue, Proreduce) Values ('PR-T', 1, '1', '1', 100, 5)")
        Try
            ' The customer goes on the sale first, so the promotion can apply to it before the
            ' serial line is added.
            Scan("AR-L01")
            OnDialog("Frm_snshow", Sub(f)
                                       Dim grid = Ui.Member(f, "GridView")
                                       For i = 0 To grid.RowCount - 1
                                           If CStr(grid.GetRowCellValue(i, "Inseries")) = "SN-0001" Then grid.FocusedRowHandle = i
                                       Next
                                       CType(Ui.Member(f, "BtnOk"), Button).PerformClick()
                                   End Sub)
            Scan("S001")
            Dim doc = Docno
            ' The new price is typed into the input box first; F4 on the sale screen reads it from
            ' there.
            Ctl("TxtInputdata").Text = "1000"
            Ui.Invoke(Till, "Frm_main_KeyDown", Till, New KeyEventArgs(Keys.F4))
            ' Traced: price 1000 is at least 100, so 5 % gives 50 in Totalpromotion, while
            ' Totalamount keeps 1000.
            Assert.Equal(1000D, CDec(Db.Scalar("Select Price From Saledetail Where Docno=@p0", doc)))
            Assert.Equal(1000D, CDec(Db.Scalar("Select Totalamount From Salehead Where Docno=@p0", doc)))
            Assert.Equal(50D, CDec(Db.Scalar("Select Totalpromotion From Salehead Where Docno=@p0", doc)))
        Finally
            Db.Exec("Delete From Proreduce Where Promotioncode='PR-T'")
            Db.Exec("Delete From Promotionhead Where Promotioncode='PR-T'")
        End Try
    End Sub

    <Fact>
    Public Sub An_item_is_sold_by_lot_from_Frm_salelotnumber()
        ' The remaining lot quantities are read before the sale, so the asserts check the drop of
        ' 2 and 1 rather than fixed seed values.
        Dim remainA = CDec(Db.Scalar("Select Lotremain From Stcard Where Stcarditem=90003"))
        Dim remainB = CDec(Db.Scalar("Select Lotremain From Stcard Where Stcarditem=90004"))
        OnDialog("Frm_salelotnumber", Sub(f)
                                          Dim grid = Ui.Member(f, "GridView")
                                          For i = 0 To grid.RowCount - 1
                                              ' Quantities are entered per lot in the grid's
                                              ' Lotquan column; rows for other lots keep what the
                                              ' dialog gave them.
                                              If CStr(grid.GetRowCellValue(i, "Lotno")) = "LOT-A" Then grid.SetRowCellValue(i, grid.Columns("Lotquan"), 2D)
                                              If CStr(grid.GetRowCellValue(i, "Lotno")) = "LOT-B" Then grid.SetRowCellValue(i, grid.Columns("Lotquan"), 1D)
                                          Next
                                          CType(Ui.Member(f, "BtnOk"), Button).PerformClick()
                                      End Sub)
        Scan("L001")
        Dim doc = Docno
        ' The line's quantity is the sum over lots, 2 + 1 = 3, and the amount 150 is therefore 50
        ' a unit.
        Assert.Equal(3D, CDec(Db.Scalar("Select Quan From Saledetail Where Docno=@p0", doc)))
        Assert.Equal(150D, CDec(Db.Scalar("Select Amount From Saledetail Where Docno=@p0", doc)))
        Assert.Equal(2D, CDec(Db.Scalar("Select Lotquan From Salelotno Where Docno=@p0 And Lotno='LOT-A'", doc)))
        Assert.Equal(1D, CDec(Db.Scalar("Select Lotquan From Salelotno Where Docno=@p0 And Lotno='LOT-B'", doc)))
        Assert.Equal(remainA - 2D, CDec(Db.Scalar("Select Lotremain From Stcard Where Stcarditem=90003")))
        Assert.Equal(remainB - 1D, CDec(Db.Scalar("Select Lotremain From Stcard Where Stcarditem=90004")))
        ' The outgoing cost is summed over the document's stock rows, one per lot, and comes to
        ' 122 for the three units.
        Assert.Equal(122D, CDec(Db.Scalar("Select Sum(Outsumcost) From Stcard Where Refdoc=@p0", doc)))
    End Sub

    <Fact>
    Public Sub Price_type_sale_type_and_tax_type_are_changed()
        Scan("A002")
        Dim doc = Docno
        ' One click moves the price type from A to B on the label and on Salehead alike.
        Click("ToolsBtnPricetype_Click")
        Assert.Equal("B", CStr(Ctl("LabelArpricetype").Text))
        Assert.Equal("B", Db.Scalar("Select Arpricetype From Salehead Where Docno=@p0", doc))
        Click("ToolsBtnSaletype_Click")
        Assert.Equal("2", Db.Scalar("Select Saletype From Salehead Where Docno=@p0", doc))
        ' Only the first character of the label is compared, since it carries the same code that
        ' Salehead stores in Taxtype.
        Dim tax = Mid(CStr(Ctl("LabelTaxtype").Text), 1, 1)
        Click("ToolsBtnTaxtype_Click")
        Assert.NotEqual(tax, Mid(CStr(Ctl("LabelTaxtype").Text), 1, 1))
        Assert.Equal(Mid(CStr(Ctl("LabelTaxtype").Text), 1, 1), Db.Scalar("Select Taxtype From Salehead Where Docno=@p0", doc))
        ' Back to the shop's price level and a cash sale for the tests after this one.
        For i = 1 To 5
            ' Counting the earlier click, the price type is clicked six times in all, the sale
            ' type four and the tax type three before the label reads A again.
            Click("ToolsBtnPricetype_Click")
        Next
        For i = 1 To 3
            Click("ToolsBtnSaletype_Click")
        Next
        Click("ToolsBtnTaxtype_Click")
        Click("ToolsBtnTaxtype_Click")
        Assert.Equal("A", CStr(Ctl("LabelArpricetype").Text))
    End Sub

    <Fact>
    Public Sub The_on_screen_keyboard_types_a_code_and_the_number_pad_a_quantity()
        ' BtnA, Btn0, Btn0 and Btn3 are clicked in order; the result is compared in lower case, so
        ' the letter's case from the keyboard form does not matter.
        OnDialog("Frm_keyboard", Sub(f)
                                     For Each key In {"BtnA", "Btn0", "Btn0", "Btn3"}
                                         CType(Ui.Member(f, key), Button).PerformClick()
                                     Next
                                     CType(Ui.Member(f, "BtnOK"), Button).PerformClick()
                                 End Sub)
        Click("BtnKey_Click")
        Assert.Equal("a003", CStr(Ctl("TxtInputdata").Text).ToLower())
        ' Same as Scan: the code is typed and Enter fires the input handler, which adds the A003
        ' line.
        Ctl("TxtInputdata").Text = "A003"
        Ui.Invoke(Till, "TxtInput_KeyDown", Ctl("TxtInputdata"), New KeyEventArgs(Keys.Enter))
        Dim doc = Docno
        ' Each number-pad button appends its digit to the input box, so 4 then 2 gives 42, and
        ' BtnQuan applies it as the current line's quantity.
        Click("Btn4_Click")
        Click("Btn2_Click")
        Assert.Equal("42", CStr(Ctl("TxtInputdata").Text))
        Click("BtnQuan_Click")
        Assert.Equal(42D, CDec(Db.Scalar("Select Quan From Saledetail Where Docno=@p0", doc)))
    End Sub

    <Fact>
    Public Sub A_caption_edited_with_Ctrl_L_shows_at_the_next_start()
        ' The caption file sits under the program folder; its text and the label's caption are
        ' saved first and put back in Finally, so the next tests see the shipped captions.
        Dim file = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Language", "Frm_pos.ns")
        ' The till's captions ship with it (config/Language/Frm_pos.ns).
        Dim before As String = IO.File.ReadAllText(file)
        Dim caption = CStr(Ctl("LbDrop").Text)
        Try
            OnDialog("Frm_language", Sub(f)
                                         Dim grid = CType(Ui.Member(f, "GridLanguage"), DataGridView)
                                         For Each r As DataGridViewRow In grid.Rows
                                             ' Column 1 holds the control name and column 4 the
                                             ' English caption, which lands as the fifth comma
                                             ' field of the saved line.
                                             If CStr(r.Cells(1).Value) = "LbDrop" Then r.Cells(4).Value = "Bills on hold"
                                         Next
                                         CType(Ui.Member(f, "BtnSave"), Button).PerformClick()
                                         CType(Ui.Member(f, "BtnExit"), Button).PerformClick()
                                     End Sub)
            Ui.Invoke(Till, "Frm_main_KeyDown", Till, New KeyEventArgs(Keys.Control Or Keys.L))
            ' Ctrl+L passes the form's name Frm_pos to the editor through myFormParameterStrA, and
            ' that name picks the .ns file.
            Assert.Equal("Frm_pos", M.myFormParameterStrA)
            Assert.Contains("LAB,LbDrop,0,พักการขาย,Bills on hold,พักการขาย", IO.File.ReadAllText(file))
            ' The start reads the captions of the chosen language (SetLanguage in Frm_main_Load).
            M.myLanguage = "EN"
            ' Setting the language and calling SetLanguage repeats what a start does, so the label
            ' shows the edited English caption.
            Ui.Invoke(Till, "SetLanguage")
            Assert.Equal("Bills on hold", CStr(Ctl("LbDrop").Text))
        Finally
            ' Back to TH and reloaded, so the till's captions are as before even if an assert
            ' failed.
            M.myLanguage = "TH"
            Ui.Invoke(Till, "SetLanguage")
            Ctl("LbDrop").Text = caption
            IO.File.WriteAllText(file, before)
        End Try
    End Sub

    ' F2 saves and F9 closes for the form alone; the grid doesn't also take the F2 and
    ' start an edit under the message box, whose editing control then keeps F2 and F9 from the form.
    <Fact>
    Public Sub F2_in_the_caption_editor_saves_and_the_editor_still_takes_an_edit_a_save_and_F9()
        Dim file = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Language", "Frm_pos.ns")
        Dim before As String = IO.File.ReadAllText(file)
        ' Lines of the file are read right after each F2, so the list proves each save happened at
        ' that moment and wrote only its own row.
        Dim saves As New List(Of String)
        Dim saveMsg As String = ""
        Dim closedByF9 As Boolean
        Try
            OnDialog("Frm_language", Sub(f)
                                         Dim closing As Boolean
                                         ' The flag records whether the form began closing, which
                                         ' is how the test tells that F9 closed it.
                                         AddHandler f.FormClosing, Sub() closing = True
                                         Dim grid = CType(Ui.Member(f, "GridLanguage"), DataGridView)
                                         saveMsg = CStr(Ui.Member(f, "mSaveMsg"))
                                         Try
                                             ' TypeAndTab types into ColEN of the given row and
                                             ' tabs out, committing the cell before F2 is pressed.
                                             Ui.TypeAndTab(grid, 0, "ColEN", "Cancel the sale")
                                             Ui.PressKey(f, Keys.F2)
                                             saves.Add(IO.File.ReadAllLines(file)(0))
                                             Ui.TypeAndTab(grid, 1, "ColEN", "Hold the sale")
                                             Ui.PressKey(f, Keys.F2)
                                             saves.Add(IO.File.ReadAllLines(file)(1))
                                             Ui.PressKey(f, Keys.F9)
                                             closedByF9 = closing
                                         Finally
                                             ' Closes the editor if F9 did not, so a failing step
                                             ' cannot leave the till waiting on an open window.
                                             If Not closing Then f.Close()
                                         End Try
                                     End Sub)
            Ui.Invoke(Till, "Frm_main_KeyDown", Till, New KeyEventArgs(Keys.Control Or Keys.L))
            Assert.Equal({"TBN,ToolsBtnCancelsale,0,ยกเลิกการขาย (F5),Cancel the sale,ยกเลิกการขาย (F5)",
                          "TBN,ToolsBtnDropsale,0,พักการขาย (F6),Hold the sale,พักการขาย (F6)"}, saves.ToArray())
            ' Each F2 shows the form's own save message once: exactly two messages and nothing
            ' else.
            Assert.Equal({saveMsg, saveMsg}, Ui.Messages.ToArray())
            Assert.True(closedByF9)
        Finally
            IO.File.WriteAllText(file, before)
        End Try
    End Sub

    <Fact>
    Public Sub The_connection_settings_are_changed_in_Frm_datalogin()
        ' The settings file is read first and rewritten in Finally, so the test does not leave the
        ' changed connection behind.
        Dim file = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DatabaseOption.txt")
        Dim before = IO.File.ReadAllText(file)
        Dim shown As String = ""
        Try
            OnDialog("Frm_datalogin", Sub(f)
                                          ' Records what the dialog showed when it opened:
                                          ' database name and password, joined by a slash.
                                          shown = Ui.Member(f, "TxtDatabase").Text & "/" & Ui.Member(f, "TxtPassword").Text
                                          Ui.Member(f, "TxtServer").Text = "db.shop.local"
                                          Ui.Member(f, "TxtPassword").Text = "new-secret"
                                          CType(Ui.Member(f, "BtnSave"), Button).PerformClick()
                                          CType(Ui.Member(f, "BtnExit"), Button).PerformClick()
                                      End Sub)
            Click("ButtonItemConn_Click")
            Assert.Equal(Db.Name & "/bexpass", shown)
            Dim lines = IO.File.ReadAllLines(file)
            ' The asserts check the layout by line index: the server on index 2, the database name
            ' kept on index 3 and the password stored encoded on index 5, decoded with ShowDecode
            ' and myKey.
            Assert.Equal("2", lines(0))
            Assert.Equal("db.shop.local", lines(2))
            Assert.Equal(Db.Name, lines(3))
            Assert.Equal("new-secret", M.ShowDecode(lines(5), M.myKey))
        Finally
            IO.File.WriteAllText(file, before)
        End Try
    End Sub

    <Fact>
    Public Sub About_shows_the_edition_and_the_calculator_works_out_a_sum()
        Dim edition As String = ""
        OnDialog("Frm_about", Sub(f)
                                  edition = Ui.Member(f, "LbEdition").Text
                                  f.Close()
                              End Sub)
        Click("ControlBtnAbout_Click")
        ' The about box reads Server for this edition.
        Assert.Equal("Server", edition)
        Dim result As String = ""
        OnDialog("Frm_calculator", Sub(f)
                                       Dim calc = Ui.Member(f, "Calc")
                                       ' Worked through: 1 and 2 make 12, times 3 gives 36 after
                                       ' the equals key.
                                       For Each key In {"1", "2", "*", "3", "="}
                                           calc.PressKey(key)
                                       Next
                                       result = calc.Text
                                       f.Close()
                                   End Sub)
        Click("ControlBtnCal_Click")
        Assert.Equal(36D, CDec(result))
    End Sub
End Class
