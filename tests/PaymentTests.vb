Imports M = ObdaBex.myModule

' The till's payment (ObdaBex): a scanned sale is paid in Frm_receivecashmoney (cash,
' card, cheque, transfer, other through Frm_receivedes), discounted (Frm_calcreduce,
' Frm_calcreducetotal), paid with points (Frm_point), shown as a PromptPay QR (Frm_promptpay),
' printed and closed, through the forms' own code against the database named by BEX_DB.
Public Class PaymentTests
    Implements IDisposable

    ''' <summary>
    ''' The till's main form, started anew for each payment test. All lookups and handler calls in
    ''' this class go through it.
    ''' </summary>
    Private ReadOnly Till As Form

    Public Sub New()
        Till = Start.ObdaBex()
        Ui.Invoke(Till, "ClearText")
        Ui.Invoke(Till, "SetTemp")
        Ctl("TxtInputdata").Text = ""
        Ui.Answer()
    End Sub

    ' A sale left open would make the till refuse to close (FormClosing), so its screen is cleared.
    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.Answer()
        ' Runs both ClearText and SetTemp, as the constructor does, so the next test starts from
        ' the same screen whatever this one toggled.
        If Not Till.IsDisposed Then
            Ui.Invoke(Till, "ClearText")
            Ui.Invoke(Till, "SetTemp")
        End If
    End Sub

    Private Function Ctl(name As String) As Object
        Return Ui.Member(Till, name)
    End Function

    Private Sub Scan(code As String)
        Ctl("TxtInputdata").Text = code
        Ui.Invoke(Till, "TxtInput_KeyDown", Ctl("TxtInputdata"), New KeyEventArgs(Keys.Enter))
    End Sub

    ''' <summary>
    ''' Takes no input text, unlike the start tests' Press, because F2, F5, F6 and F7 read nothing
    ''' from the box.
    ''' </summary>
    Private Sub Press(key As Keys)
        Ui.Invoke(Till, "Frm_main_KeyDown", Till, New KeyEventArgs(key))
    End Sub

    Private ReadOnly Property Docno As String
        Get
            Return CStr(Ctl("LabelDocno").Text)
        End Get
    End Property

    ' Opens the payment dialog with F2 and hands it to pay; the dialog is closed by pay (F12) or,
    ' when pay leaves it open, by its window's close, as the cashier would.
    ' The dialogs it opens in turn are handed to other (by form); the program's messages are kept.
    Private Function Pay(work As Action(Of Form), Optional other As Func(Of Form, Boolean) = Nothing) As List(Of String)
        ' Only the cash dialog goes to work. Every other form is passed to other, and when other
        ' is Nothing the answer is False.
        Ui.Answer(Function(f)
                      If f.GetType() IsNot GetType(ObdaBex.Frm_receivecashmoney) Then
                          Return other IsNot Nothing AndAlso other(f)
                      End If
                      Try
                          work(f)
                      Finally
                          ' Closing here in Finally ends the modal F2 dialog even when work
                          ' throws, so a failing assertion fails the test instead of hanging it. A
                          ' dialog already closed by F12 is left alone.
                          If Not f.IsDisposed AndAlso f.Visible Then f.Close()
                      End Try
                      Return True
                  End Function)
        Press(Keys.F2)
        ' The messages are copied into a list before Ui.Answer() is called again, so the caller
        ' keeps what the program said during this payment.
        Dim said = Ui.Messages.ToList()
        Ui.Answer()
        Return said
    End Function

    ' Frm_receivedes: the number, the bank or part and the date of a card, cheque, transfer or
    ' other line, confirmed with OK.
    Private Shared Function Details(f As Form, number As String, part As String) As Boolean
        ' Answers only the details dialog. Any other form gets False, so callers can fall through
        ' to other handlers.
        If f.GetType() IsNot GetType(ObdaBex.Frm_receivedes) Then Return False
        Ui.Member(f, "TxtAccnumber").Text = number
        Ui.Member(f, "TxtPart").Text = part
        ' PerformClick runs the OK handler as a real click would, which stores the payment line
        ' with these details.
        CType(Ui.Member(f, "BtnOK"), Button).PerformClick()
        Return True
    End Function

    Private Shared Sub Click(f As Form, button As String, amount As String)
        ' Calc holds the amount that the payment button takes, so it is set before the click.
        ' Which button is clicked decides the pay type.
        Ui.Member(f, "Calc").Text = amount
        CType(Ui.Member(f, button), Button).PerformClick()
    End Sub

    Private Shared Function Rows(sql As String, ParamArray values() As Object) As DataTable
        Dim t As New DataTable
        ' Opens its own connection on every call. Parameters are named @p0, @p1 and so on by
        ' position, the same way the queries in this class write them.
        Using conn As New MySql.Data.MySqlClient.MySqlConnection(Db.ConnectionString), cmd As New MySql.Data.MySqlClient.MySqlCommand(sql, conn)
            For i = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            conn.Open()
            ' Load reads every row before the Using block closes the connection, so the returned
            ' table needs no open connection.
            t.Load(cmd.ExecuteReader())
        End Using
        Return t
    End Function

    Private Shared Sub Key(f As Form, key As Keys)
        ' The handler's name is built from the form's type name, for example
        ' Frm_receivecashmoney_KeyDown, so one call serves any dialog named this way.
        Ui.Invoke(f, f.GetType().Name & "_KeyDown", f, New KeyEventArgs(key))
    End Sub

    Private Shared Sub Cash(f As Form, amount As String)
        Ui.Member(f, "Calc").Text = amount
        CType(Ui.Member(f, "BtnCash"), Button).PerformClick()
    End Sub

    <Fact>
    Public Sub Cash_pays_the_sale_with_change_and_closes_it()
        Scan("A001")
        Scan("A002")
        Dim doc = Docno
        ' Totalall is read after both scans (7 + 6 = 13.00), and the expected change is worked out
        ' from it.
        Dim total = CDec(Db.Scalar("Select Totalall From Salehead Where Docno=@p0", doc))
        Dim change As String = ""
        ' In the cash dialog, 100.00 is paid and the change box is read before F12 closes the
        ' sale.
        Dim said = Pay(Sub(f)
                Cash(f, "100")
                change = CStr(Ui.Member(f, "TxtChangemoney").Text)
                Key(f, Keys.F12)
            End Sub)
        Assert.Empty(said)
        ' With a 13.00 total the change is 87.00, shown as "87.00". The head stores 100 received
        ' and 87 change, while Cashhead and the cash line (pay type 1) hold only the 13.00 owed.
        Assert.Equal(Format(100D - total, "##,##0.00"), change)
        Dim taxdoc = CStr(Db.Scalar("Select Taxdoc From Salehead Where Docno=@p0", doc))
        Assert.NotEqual("", taxdoc)
        Assert.Equal(100D, CDec(Db.Scalar("Select Recvmoney From Salehead Where Docno=@p0", doc)))
        Assert.Equal(100D - total, CDec(Db.Scalar("Select Changemoney From Salehead Where Docno=@p0", doc)))
        Assert.Equal(total, CDec(Db.Scalar("Select Totalcashmoney From Cashhead Where Srcdoc='Frm_sale' And Refdoc=@p0", doc)))
        Assert.Equal(total, CDec(Db.Scalar("Select Cashmoney From Cashdetail Where Srcdoc='Frm_sale' And Refdoc=@p0 And Paytype='1'", doc)))
        ' The screen is ready for the next sale.
        Assert.Equal(0, CInt(Ctl("GridView").RowCount))
        Assert.Equal("0.00", CStr(Ctl("LabelTotalall").Text))
    End Sub

    <Fact>
    Public Sub Card_cheque_transfer_and_other_lines_pay_the_sale()
        ' Two A002 at 6.00 make 12.00. Card 1, cheque 2 and transfer 3 leave total - 6 = 6.00 for
        ' the other line, so the four lines pay the sale exactly.
        Scan("A002")
        Scan("A002")
        Dim doc = Docno
        Dim total = CDec(Db.Scalar("Select Totalall From Salehead Where Docno=@p0", doc))
        Dim said = Pay(Sub(f)
                           Click(f, "BtnCredit", "1")
                           Click(f, "BtnCheque", "2")
                           Click(f, "BtnTrans", "3")
                           Click(f, "BtnOther", CStr(total - 6D))
                           Key(f, Keys.F12)
                       End Sub,
                       Function(f)
                           ' The details dialog's mPaytype tells which button opened it: 2 card, 3
                           ' cheque, 4 transfer. Anything else is taken as the other line, which
                           ' is stored with pay type 5.
                           Select Case CStr(Ui.Member(f, "mPaytype"))
                               Case "2" : Return Details(f, "4111-1111", "Card Bank")
                               Case "3" : Return Details(f, "CH-0001", "Cheque Bank")
                               Case "4" : Return Details(f, "123-4-56789-0", "Transfer Bank")
                               Case Else : Return Details(f, "V-77", "Voucher")
                           End Select
                       End Function)
        Assert.Empty(said)
        ' Ordered by Item, so each array below lines up with the order of the clicks.
        Dim lines = Rows("Select Item, Paytype, Accnumber, Part, Cashmoney From Cashdetail Where Srcdoc='Frm_sale' And Refdoc=@p0 Order By Item", doc)
        Assert.Equal(4, lines.Rows.Count)
        Assert.Equal({"2", "3", "4", "5"}, lines.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Paytype"))).ToArray())
        Assert.Equal({"4111-1111", "CH-0001", "123-4-56789-0", "V-77"}, lines.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Accnumber"))).ToArray())
        Assert.Equal({"Card Bank", "Cheque Bank", "Transfer Bank", "Voucher"}, lines.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Part"))).ToArray())
        Assert.Equal({1D, 2D, 3D, total - 6D}, lines.Rows.Cast(Of DataRow).Select(Function(r) CDec(r("Cashmoney"))).ToArray())
        Assert.Equal(total, CDec(Db.Scalar("Select Totalcashmoney From Cashhead Where Srcdoc='Frm_sale' And Refdoc=@p0", doc)))
        Assert.Equal(total, CDec(Db.Scalar("Select Recvmoney From Salehead Where Docno=@p0", doc)))
    End Sub

    ' Opens a dialog of the sale screen with its button's handler and hands the dialog to work.
    Private Function Dialog(button As String, type As Type, work As Action(Of Form), Optional other As Func(Of Form, Boolean) = Nothing) As List(Of String)
        Ui.Answer(Function(f)
                      ' Works like Pay, but opens the dialog through the named button handler
                      ' instead of F2, and picks out the form by the given type.
                      If f.GetType() IsNot type Then Return other IsNot Nothing AndAlso other(f)
                      Try
                          work(f)
                      Finally
                          If Not f.IsDisposed AndAlso f.Visible Then f.Close()
                      End Try
                      Return True
                  End Function)
        Ui.Invoke(Till, button, Nothing, EventArgs.Empty)
        Dim said = Ui.Messages.ToList()
        Ui.Answer()
        Return said
    End Function

    Private Function Line(doc As String, stcode As String, column As String) As Decimal
        ' The column name is put into the query text, since only values can be parameters. The
        ' line is found by document and item code, so each code must appear only once in the sale.
        Return CDec(Db.Scalar("Select " & column & " From Saledetail Where Docno=@p0 And Stcode=@p1", doc, stcode))
    End Function

    Private Function Head(doc As String, column As String) As Decimal
        Return CDec(Db.Scalar("Select " & column & " From Salehead Where Docno=@p0", doc))
    End Function

    <Fact>
    Public Sub A_line_is_discounted_in_percent_and_in_money()
        Scan("A001")
        Scan("A002")
        Dim doc = Docno
        ' The focused line is the last one scanned (A002, 6.00).
        Dim said = Dialog("BtnReduceitem_Click", GetType(ObdaBex.Frm_calcreduce), Sub(f) Click(f, "BtnReducepercent", "10"))
        Assert.Empty(said)
        ' 10% of 6.00 is 0.60 off, which leaves 5.40.
        Assert.Equal(10D, Line(doc, "A002", "Reduceitempercent"))
        Assert.Equal(0.6D, Line(doc, "A002", "Reduceitemmoney"))
        Assert.Equal(5.4D, Line(doc, "A002", "Amount"))
        ' Focus moves to row 0 (A001) before the money discount, so that discount lands on A001
        ' and not on A002.
        Ctl("GridView").FocusedRowHandle = 0
        said = Dialog("BtnReduceitem_Click", GetType(ObdaBex.Frm_calcreduce), Sub(f) Click(f, "BtnReducemoney", "1.5"))
        Assert.Empty(said)
        Assert.Equal(0D, Line(doc, "A001", "Reduceitempercent"))
        ' 1.50 off 7.00 leaves 5.50, and the percent stays 0 for a money discount. The head total
        ' is 5.50 + 5.40 = 10.90.
        Assert.Equal(1.5D, Line(doc, "A001", "Reduceitemmoney"))
        Assert.Equal(5.5D, Line(doc, "A001", "Amount"))
        Assert.Equal(10.9D, Head(doc, "Totalamount"))
    End Sub

    <Fact>
    Public Sub The_bill_is_discounted_in_percent_and_in_money()
        Scan("A001")
        Scan("A002")
        Dim doc = Docno
        Dim said = Dialog("BtnReduceall_Click", GetType(ObdaBex.Frm_calcreducetotal), Sub(f) Click(f, "BtnReducepercent", "10"))
        Assert.Empty(said)
        ' 10% of 13.00 is 1.30 off, so 11.70 is due.
        Assert.Equal(10D, Head(doc, "Totalreducepercent"))
        Assert.Equal(1.3D, Head(doc, "Totalreducemoney"))
        Assert.Equal(11.7D, Head(doc, "Totalall"))
        said = Dialog("BtnReduceall_Click", GetType(ObdaBex.Frm_calcreducetotal), Sub(f) Click(f, "BtnReducemoney", "2"))
        Assert.Empty(said)
        ' A money discount replaces the percent: the percent goes back to 0, and 2.00 off 13.00
        ' leaves 11.00, which LabelTotalall also shows.
        Assert.Equal(0D, Head(doc, "Totalreducepercent"))
        Assert.Equal(2D, Head(doc, "Totalreducemoney"))
        Assert.Equal(11D, Head(doc, "Totalall"))
        Assert.Equal("11.00", CStr(Ctl("LabelTotalall").Text))
    End Sub

    <Fact>
    Public Sub A_bill_discount_set_back_to_zero_is_saved()
        Scan("A001")
        Scan("A002")
        Dim doc = Docno
        Dialog("BtnReduceall_Click", GetType(ObdaBex.Frm_calcreducetotal), Sub(f) Click(f, "BtnReducemoney", "2"))
        Assert.Equal(2D, Head(doc, "Totalreducemoney"))
        ' A zero must be stored as well: the head returns to 0 off and 13.00 due, and the label
        ' shows 13.00.
        Dim said = Dialog("BtnReduceall_Click", GetType(ObdaBex.Frm_calcreducetotal), Sub(f) Click(f, "BtnReducemoney", "0"))
        Assert.Empty(said)
        Assert.Equal("13.00", CStr(Ctl("LabelTotalall").Text))
        Assert.Equal(0D, Head(doc, "Totalreducemoney"))
        Assert.Equal(13D, Head(doc, "Totalall"))
    End Sub

    ' The member customer of the payment seed, with 100 points and one point a 10.00 of sale.
    Private Function Member() As Decimal
        ' Sets the balance to 100 each time, since earlier tests may have earned or spent points.
        Db.Exec("Update Armember Set Memberscore=100 Where Arcode='AR00001'")
        ' Scanning the member code picks the customer for the sale instead of adding a line, and
        ' LabelArcode shows it.
        Scan("AR00001")
        Assert.Equal("AR00001", CStr(Ctl("LabelArcode").Text))
        Return 100D
    End Function

    Private Shared Function Score() As Decimal
        Return CDec(Db.Scalar("Select Memberscore From Armember Where Arcode='AR00001'"))
    End Function

    <Fact>
    Public Sub A_member_earns_points_when_the_sale_is_closed()
        ' A001 twice and A002 once make 7 + 7 + 6 = 20.00.
        Dim before = Member()
        Scan("A001")
        Scan("A001")
        Scan("A002")
        Dim doc = Docno
        Dim total = Head(doc, "Totalall")
        Dim said = Pay(Sub(f)
                           ' Cash of 0 with the whole sale still unpaid; the test then expects
                           ' Recvmoney to equal the total.
                           Cash(f, "0")
                           Key(f, Keys.F12)
                       End Sub)
        Assert.Empty(said)
        Assert.Equal(total, Head(doc, "Recvmoney"))
        ' 20.00 at one point per 10.00 earns Math.Floor(20 / 10) = 2 points, so the balance of 100
        ' becomes 102.
        Assert.Equal(before + Math.Floor(total / 10D), Score())
    End Sub

    <Fact>
    Public Sub A_member_redeems_points_as_a_bill_discount()
        Dim before = Member()
        Scan("A001")
        Scan("A002")
        Dim doc = Docno
        Dim shown As String = ""
        Dim point As Form = Nothing
        Dim said = Dialog("BtnReduceall_Click", GetType(ObdaBex.Frm_calcreducetotal),
                          Sub(f)
                              ' LbPoint is read before the point dialog opens, to check that it
                              ' shows the balance of 100.
                              shown = CStr(Ui.Member(f, "LbPoint").Text)
                              CType(Ui.Member(f, "BtnReducepoint"), Button).PerformClick()
                          End Sub,
                          Function(f)
                              If f.GetType() IsNot GetType(ObdaBex.Frm_point) Then Return False
                              point = f
                              ' The value is set and Leave is raised, as when the cashier tabs out
                              ' of the box, before OK is clicked.
                              Ui.Member(f, "TxtPoint").Value = 30D
                              Ui.Invoke(f, "TxtPoint_Leave", Nothing, EventArgs.Empty)
                              CType(Ui.Member(f, "BtnOK"), Button).PerformClick()
                              Return True
                          End Function)
        Assert.Empty(said)
        Assert.Equal(before, CDec(shown))
        ' 30 points at 1.00 a 10 points are 3.00 off the bill.
        Assert.Equal(before - 30D, Score())
        Assert.Equal(3D, Head(doc, "Totalreducemoney"))
        Assert.Equal(10D, Head(doc, "Totalall"))
        ' The Reducetype '3' row is the points discount: it stores the 30 points as the rate and
        ' 3.00 as the money.
        Assert.Equal(30D, CDec(Db.Scalar("Select Reducerate From Salereduce Where Docno=@p0 And Reducetype='3'", doc)))
        Assert.Equal(3D, CDec(Db.Scalar("Select Reducemoney From Salereduce Where Docno=@p0 And Reducetype='3'", doc)))
        ' Disposed when it returns: left to Mono's finalizer, its owner already closed, it could bring the till down.
        Assert.True(point.IsDisposed)
    End Sub

    ' Points typed over the balance after the box was left once, saved with F2 from within the box.
    <Fact>
    Public Sub Points_over_the_balance_saved_with_F2_are_refused()
        Dim before = Member()
        Scan("A001")
        Scan("A002")
        Dim doc = Docno
        Dim point As Form = Nothing
        Dim said = Dialog("BtnReduceall_Click", GetType(ObdaBex.Frm_calcreducetotal),
                          Sub(f) CType(Ui.Member(f, "BtnReducepoint"), Button).PerformClick(),
                          Function(f)
                              If f.GetType() IsNot GetType(ObdaBex.Frm_point) Then Return False
                              point = f
                              Ui.Member(f, "TxtPoint").Value = 30D
                              Ui.Invoke(f, "TxtPoint_Leave", Nothing, EventArgs.Empty)
                              ' After Leave has accepted 30, the box is set to 150, which is 50
                              ' over the balance. It is saved with F2 without leaving the box
                              ' again, so the balance must be checked on saving as well.
                              Ui.Member(f, "TxtPoint").Value = before + 50D
                              Key(f, Keys.F2)
                              ' Closes the point form if the refused F2 left it open, so the modal
                              ' call can return.
                              If Not f.IsDisposed AndAlso f.Visible Then f.Close()
                              Return True
                          End Function)
        ' Nothing is spent and no Salereduce row is written. mPointMsg is read from the point form
        ' after it has closed.
        Assert.Equal(before, Score())
        Assert.Contains(CStr(Ui.Member(point, "mPointMsg")), said)
        Assert.Equal(0L, CLng(Db.Scalar("Select Count(*) From Salereduce Where Docno=@p0", doc)))
    End Sub

    ' Waits for the default printer (the CUPS PDF printer) to put out a page holding all the texts.
    Private Shared Function Printed(since As DateTime, ParamArray texts() As String) As Boolean
        ' The PDF printer writes into a folder named PDF in the user's home directory, which may
        ' not exist before its first page.
        Dim folder = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Return Ui.WaitFor(Function()
                              If Not IO.Directory.Exists(folder) Then Return False
                              ' One second of slack allows for file times that are coarser than
                              ' DateTime.Now. PDFs older than that, from earlier tests, are
                              ' ignored.
                              For Each pdf In New IO.DirectoryInfo(folder).GetFiles("*.pdf").Where(Function(x) x.LastWriteTime >= since.AddSeconds(-1))
                                  Dim text = Squeeze(PdfText(pdf.FullName))
                                  ' The page text and every sought text are squeezed the same way,
                                  ' so spacing added by -layout can't break a match.
                                  If texts.All(Function(t) text.Contains(Squeeze(t))) Then Return True
                              Next
                              Return False
                          End Function, 30000)
    End Function

    ' The PDF's text keeps the words, not the spaces between them.
    Private Shared Function Squeeze(text As String) As String
        ' Each run of whitespace, line breaks included, becomes one space. For example, "Doc  No"
        ' followed by a line break becomes "Doc No ".
        Return System.Text.RegularExpressions.Regex.Replace(text, "\s+", " ")
    End Function

    Private Shared Function PdfText(file As String) As String
        Try
            ' -layout keeps the page's columns, and the trailing - sends the text to standard
            ' output. The output is read to its end before waiting for the process to exit.
            Using p = Process.Start(New ProcessStartInfo("pdftotext", "-layout """ & file & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
                Dim text = p.StandardOutput.ReadToEnd()
                p.WaitForExit(10000)
                Return text
            End Using
        Catch
            ' A missing pdftotext or a half-written file gives an empty text, so the wait simply
            ' tries again.
            Return ""
        End Try
    End Function

    <Fact>
    Public Sub The_tax_receipt_prints_on_the_slip_printer()
        ' The tax type is 1 at the start. F5 in the payment dialog comes before F12, so the
        ' receipt is printed when the sale closes.
        Assert.StartsWith("1", CStr(Ctl("LabelTaxtype").Text))
        Scan("A001")
        Dim doc = Docno
        Dim since = DateTime.Now
        Dim taxdoc As String = ""
        Dim said = Pay(Sub(f)
                           Cash(f, "10")
                           ' The tax document number is read from the dialog after the cash
                           ' payment, and it must appear on the slip after "Doc No :".
                           taxdoc = CStr(Ui.Member(f, "LabelTaxdoc").Text)
                           Key(f, Keys.F5)
                           Key(f, Keys.F12)
                       End Sub)
        Assert.Empty(said)
        Assert.NotEqual("", taxdoc)
        Assert.True(Printed(since, "Doc No : " & taxdoc, "Ref Doc No : " & doc), "no slip with " & taxdoc & " came out of the printer")
    End Sub

    <Fact>
    Public Sub A_bill_without_tax_prints_as_the_plain_bill_report()
        ' The module's bill type is saved here and restored in Finally, so later tests print their
        ' usual bill.
        Dim was = M.myPOSPrintbilltype
        M.myPOSPrintbilltype = "3"
        Try
            ' The tax type turns 1 -> 2 -> 3 (no tax) before the first line.
            Ui.Invoke(Till, "ToolsBtnTaxtype_Click", Nothing, EventArgs.Empty)
            Ui.Invoke(Till, "ToolsBtnTaxtype_Click", Nothing, EventArgs.Empty)
            Assert.StartsWith("3", CStr(Ctl("LabelTaxtype").Text))
            Scan("A001")
            Scan("A002")
            Dim doc = Docno
            Dim since = DateTime.Now
            ' Cleared so that the report found afterwards can only be the one this payment
            ' produced.
            Stimulsoft.Report.StiReport.LastReport = Nothing
            Dim said = Pay(Sub(f)
                               Cash(f, "20")
                               Key(f, Keys.F5)
                               Key(f, Keys.F12)
                           End Sub)
            Assert.Empty(said)
            Dim report = Stimulsoft.Report.StiReport.LastReport
            Assert.NotNull(report)
            Assert.Equal("Print", report.Output)
            Assert.EndsWith("Rep_saletempbill.mrt", report.ReportFile)
            Assert.Equal("เงินสด", CStr(report("Payby")))
            ' The View_sale table holds the two scanned lines, and the Cashdetail table holds the
            ' single 13.00 cash line.
            Assert.Equal(2, report.DataSources.Tables("View_sale").Rows.Count)
            Assert.Equal(doc, CStr(report.DataSources.Tables("View_sale").Rows(0)("Docno")))
            Assert.Equal(13D, CDec(report.DataSources.Tables("Cashdetail").Rows(0)("Cashmoney")))
            Assert.True(Printed(since, "Rep_saletempbill.mrt", doc), "no bill of " & doc & " came out of the printer")
        Finally
            M.myPOSPrintbilltype = was
        End Try
    End Sub

    <Fact>
    Public Sub Closing_the_sale_writes_its_tax_document_and_money_and_a_new_sale_starts()
        Scan("A001")
        Dim doc = Docno
        ' The counter is read before paying; closing the sale must raise it by exactly one.
        Dim run = CInt(Db.Scalar("Select Taxslipdocrun From Docno Where BranchNo='00'"))
        Dim said = Pay(Sub(f)
                           ' Two cash payments of 5.00 against 7.00. The first is taken in full
                           ' and the second is capped at the 2.00 still owed, so 10 is received
                           ' and 3 is the change.
                           Cash(f, "5")
                           Cash(f, "5")
                           Key(f, Keys.F12)
                       End Sub)
        Assert.Empty(said)
        Dim taxdoc = CStr(Db.Scalar("Select Taxdoc From Salehead Where Docno=@p0", doc))
        ' The tax document is the branch's Taxslipdocref joined to the raised counter through
        ' M.RunDigit, the same call this check makes.
        Assert.Equal(CStr(Db.Scalar("Select Taxslipdocref From Docno Where BranchNo='00'")) & M.RunDigit(run + 1), taxdoc)
        Assert.Equal(run + 1, CInt(Db.Scalar("Select Taxslipdocrun From Docno Where BranchNo='00'")))
        Assert.Equal(10D, Head(doc, "Recvmoney"))
        Assert.Equal(3D, Head(doc, "Changemoney"))
        Assert.Equal("1", CStr(Db.Scalar("Select Cashstatus From Cashhead Where Srcdoc='Frm_sale' And Refdoc=@p0", doc)))
        Assert.Equal(7D, CDec(Db.Scalar("Select Totalcashmoney From Cashhead Where Srcdoc='Frm_sale' And Refdoc=@p0", doc)))
        ' The second 5.00 is capped at what was still owed.
        Assert.Equal({5D, 2D}, Rows("Select Cashmoney From Cashdetail Where Srcdoc='Frm_sale' And Refdoc=@p0 Order By Item", doc).Rows.Cast(Of DataRow).Select(Function(r) CDec(r(0))).ToArray())
        Assert.Equal(1L, CLng(Db.Scalar("Select Count(*) From Programlog Where Docno=@p0 And Formname='Frm_sale' And Logtype='A'", doc)))
        ' The screen is empty and the next scan starts a new sale.
        Assert.Equal("", CStr(Ctl("LabelDocno").Text))
        Assert.Equal(0, CInt(Ctl("GridView").RowCount))
        ' A scan after closing opens a different document, which has no tax number yet.
        Scan("A002")
        Assert.NotEqual(doc, Docno)
        Assert.Equal("", CStr(Db.Scalar("Select Taxdoc From Salehead Where Docno=@p0", Docno)))
    End Sub

    ' A first save that fails after numbering (Cashdetail renamed away) rolls the counter back; the
    ' retry (the line deleted and paid again) numbers the sale anew and raises the counter.
    <Fact>
    Public Sub A_payment_retried_after_a_failed_save_raises_the_tax_document_counter()
        Scan("A001")
        Dim doc = Docno
        Dim run = CInt(Db.Scalar("Select Taxslipdocrun From Docno Where BranchNo='00'"))
        Dim said = Pay(Sub(f)
                           ' With Cashdetail renamed, the first cash save fails. The table is
                           ' renamed back in Finally even when Cash throws, so later steps and
                           ' tests find it.
                           Db.Exec("Rename Table Cashdetail To Cashdetail_off")
                           Try
                               Cash(f, "10")
                           Finally
                               Db.Exec("Rename Table Cashdetail_off To Cashdetail")
                           End Try
                           ' BtnDel removes the failed cash line before the payment is made again.
                           CType(Ui.Member(f, "BtnDel"), Button).PerformClick()
                           Cash(f, "10")
                           Key(f, Keys.F12)
                       End Sub)
        ' The single message comes from the failed save. The counter still rises only once,
        ' because the first number was rolled back.
        Assert.Single(said)
        Assert.Equal(run + 1, CInt(Db.Scalar("Select Taxslipdocrun From Docno Where BranchNo='00'")))
        Assert.Equal(CStr(Db.Scalar("Select Taxslipdocref From Docno Where BranchNo='00'")) & M.RunDigit(run + 1), CStr(Db.Scalar("Select Taxdoc From Salehead Where Docno=@p0", doc)))
        Assert.Equal(10D, Head(doc, "Recvmoney"))
    End Sub

    <Fact>
    Public Sub Closing_with_too_little_money_is_refused()
        Scan("A001")
        Scan("A002")
        Dim doc = Docno
        Dim refusal As String = ""
        Dim said = Pay(Sub(f)
                           ' mMoneyMsg is read from the dialog first, so the test can require it
                           ' to be the only message.
                           refusal = CStr(Ui.Member(f, "mMoneyMsg"))
                           Cash(f, "5")
                           ' F12 with 5.00 of 13.00 paid is refused and the dialog stays open;
                           ' Pay's Finally then closes it.
                           Key(f, Keys.F12)
                           Assert.True(f.Visible)
                       End Sub)
        Assert.Equal({refusal}, said.ToArray())
        ' The 5.00 already received stays on the head while the sale stays open.
        Assert.Equal(5D, Head(doc, "Recvmoney"))
        ' The sale stays on the screen, unpaid.
        Assert.Equal(doc, Docno)
        Assert.Equal(2, CInt(Ctl("GridView").RowCount))
    End Sub

    <Fact>
    Public Sub The_PromptPay_QR_carries_the_transfer_amount()
        Scan("A001")
        Scan("A002")
        Dim qr As String = "", shown As String = ""
        ' A transfer with 0 in Calc. The details dialog is asked for the QR before its OK is
        ' clicked.
        Pay(Sub(f) Click(f, "BtnTrans", "0"),
            Function(f)
                If f.GetType() Is GetType(ObdaBex.Frm_receivedes) Then
                    CType(Ui.Member(f, "BtnQR"), Button).PerformClick()
                    CType(Ui.Member(f, "BtnOK"), Button).PerformClick()
                    Return True
                End If
                If f.GetType() Is GetType(ObdaBex.Frm_promptpay) Then
                    f.Close()
                    shown = CStr(Ui.Member(f, "LbMoneyShow").Text)
                    ' BinaryData holds the QR payload as bytes, which are turned into text for the
                    ' checks below.
                    qr = System.Text.Encoding.UTF8.GetString(CType(Ui.Member(f, "QRCode").BinaryData, Byte()))
                    Return True
                End If
                Return False
            End Function)
        ' EMVCo PromptPay: phone 0066812345678, amount 13.00, then the CRC-16/CCITT of all before it.
        Assert.StartsWith("00020101021129370016A000000677010111011300668123456785802TH540513.00530376463", qr)
        ' The last four characters must equal the CRC of everything before them.
        Assert.Equal(Crc(qr.Substring(0, qr.Length - 4)), qr.Substring(qr.Length - 4))
        Assert.Contains("13.00", shown)
    End Sub

    ' CRC-16/CCITT-FALSE (poly 0x1021, start 0xFFFF), as the EMVCo QR payload ends with.
    Private Shared Function Crc(text As String) As String
        ' Starts at FFFF, so an empty text leaves it unchanged and gives "FFFF".
        Dim c As Integer = &HFFFF
        For Each b In System.Text.Encoding.ASCII.GetBytes(text)
            ' Each byte is XORed into the high eight bits. Eight left shifts follow, each XORed
            ' with 1021 when the top bit was set, and the mask keeps the value to 16 bits.
            c = c Xor (CInt(b) << 8)
            For i = 1 To 8
                c = If((c And &H8000) <> 0, ((c << 1) Xor &H1021), c << 1) And &HFFFF
            Next
        Next
        ' Four upper-case hex digits, padded with zeros, to compare with the payload's last four
        ' characters.
        Return c.ToString("X4")
    End Function

    <Fact>
    Public Sub A_credit_sale_is_closed_onto_the_customer_account_through_Frm_receiveother()
        ' The sale type turns 1 (cash) -> 2 (credit) before the first line.
        Ui.Invoke(Till, "ToolsBtnSaletype_Click", Nothing, EventArgs.Empty)
        Assert.StartsWith("2", CStr(Ctl("LabelSaletype").Text))
        Member()
        Scan("A001")
        Dim doc = Docno
        Dim taxdoc As String = ""
        ' A credit sale opens Frm_receiveother on F2 instead of the cash dialog. Its tax number is
        ' already shown when it opens and is read before F12 closes the sale.
        Ui.Answer(Function(f)
                      If f.GetType() IsNot GetType(ObdaBex.Frm_receiveother) Then Return False
                      taxdoc = CStr(Ui.Member(f, "LabelTaxdoc").Text)
                      Key(f, Keys.F12)
                      If Not f.IsDisposed AndAlso f.Visible Then f.Close()
                      Return True
                  End Function)
        Press(Keys.F2)
        Ui.Answer()
        Assert.NotEqual("", taxdoc)
        Assert.Equal(taxdoc, CStr(Db.Scalar("Select Taxdoc From Salehead Where Docno=@p0", doc)))
        ' The customer account gets a ledger row for the 7.00 of A001.
        Assert.Equal(7D, CDec(Db.Scalar("Select Totalmoney From Arcard Where Arcode='AR00001' And Refdoc=@p0", doc)))
        Assert.Equal("", CStr(Ctl("LabelDocno").Text))
    End Sub

    ' The same in Frm_receiveother, which numbers the sale as it opens: a failed first opening
    ' leaves no number behind, and opening it again numbers the sale and raises the counter.
    <Fact>
    Public Sub A_credit_sale_reopened_after_a_failed_numbering_raises_the_tax_document_counter()
        Ui.Invoke(Till, "ToolsBtnSaletype_Click", Nothing, EventArgs.Empty)
        Member()
        Scan("A001")
        Dim doc = Docno
        Dim run = CInt(Db.Scalar("Select Taxslipdocrun From Docno Where BranchNo='00'"))
        ' With Salehead renamed, the numbering done as the dialog opens fails. The table is
        ' renamed back in Finally.
        Db.Exec("Rename Table Salehead To Salehead_off")
        Try
            ' Closed once its Load, whose message box runs while Mono counts the dialog shown, is over.
            Ui.Answer(Function(f)
                          If f.GetType() IsNot GetType(ObdaBex.Frm_receiveother) Then Return False
                          If New Diagnostics.StackTrace().GetFrames().Any(Function(x) x.GetMethod().Name = "Frm_receiveother_Load") Then Return False
                          f.Close()
                          Return True
                      End Function)
            Press(Keys.F2)
            Ui.Answer()
        Finally
            Db.Exec("Rename Table Salehead_off To Salehead")
        End Try
        Ui.Answer(Function(f)
                      If f.GetType() IsNot GetType(ObdaBex.Frm_receiveother) Then Return False
                      Key(f, Keys.F12)
                      If Not f.IsDisposed AndAlso f.Visible Then f.Close()
                      Return True
                  End Function)
        Press(Keys.F2)
        Ui.Answer()
        ' The counter is raised once, by the second opening; the failed first opening left it as
        ' it was.
        Assert.Equal(run + 1, CInt(Db.Scalar("Select Taxslipdocrun From Docno Where BranchNo='00'")))
        Assert.Equal(CStr(Db.Scalar("Select Taxslipdocref From Docno Where BranchNo='00'")) & M.RunDigit(run + 1), CStr(Db.Scalar("Select Taxdoc From Salehead Where Docno=@p0", doc)))
    End Sub

    ' Another till closing a credit sale at the same time holds its new Arcard row a moment
    ' before it commits: this close waits for it and numbers its own row after it.
    <Fact>
    Public Sub Two_tills_closing_credit_sales_at_once_number_their_ledger_rows_apart()
        Ui.Invoke(Till, "ToolsBtnSaletype_Click", Nothing, EventArgs.Empty)
        Member()
        Scan("A001")
        Dim doc = Docno
        ' The other till's row takes the next free Item. It is inserted inside an open
        ' transaction, so it is still uncommitted while this till closes its sale.
        Dim other = CInt(Db.Scalar("Select Coalesce(Max(Item), 0) + 1 From Arcard"))
        Using conn As New MySql.Data.MySqlClient.MySqlConnection(Db.ConnectionString)
            conn.Open()
            Dim tr = conn.BeginTransaction()
            Call New MySql.Data.MySqlClient.MySqlCommand("Insert Into Arcard (Arcode, Item, Refdoc) Values ('AR00001', " & other & ", 'Other till')", conn, tr).ExecuteNonQuery()
            Dim commit As Threading.Tasks.Task = Nothing
            Ui.Answer(Function(f)
                          If f.GetType() IsNot GetType(ObdaBex.Frm_receiveother) Then Return False
                          ' Commits after 1.5 s on another thread, while F12 runs on this one and
                          ' must wait for the held row.
                          commit = Threading.Tasks.Task.Run(Sub()
                                                                Threading.Thread.Sleep(1500)
                                                                tr.Commit()
                                                            End Sub)
                          Key(f, Keys.F12)
                          If Not f.IsDisposed AndAlso f.Visible Then f.Close()
                          Return True
                      End Function)
            Press(Keys.F2)
            Ui.Answer()
            ' Waited for before the Using block ends, so the transaction is committed before its
            ' connection closes.
            commit.Wait()
        End Using
        ' The other till's row is removed, leaving this sale's row to be checked.
        Db.Exec("Delete From Arcard Where Refdoc='Other till'")
        ' This sale's row is numbered after the committed one: other + 1.
        Assert.Equal(other + 1, CInt(Db.Scalar("Select Item From Arcard Where Refdoc=@p0", doc)))
    End Sub

    ' With a counter for each branch, a sale without tax takes its number from its own branch's
    ' temporary document counter and leaves the other branch's as it was.
    <Fact>
    Public Sub A_sale_without_tax_counts_on_its_own_branch_only()
        Dim same = M.myRunsametaxdoc
        ' Branch 01's counter starts at 40, so any change to it would show.
        Db.Exec("Insert Into Docno (BranchNo, Tempdocref, Tempdocrun) Values ('01', 'TS', 40)")
        Try
            ' Set to N for this test only and restored in Finally, together with the removal of
            ' branch 01.
            M.myRunsametaxdoc = "N"
            Ui.Invoke(Till, "ToolsBtnSaletype_Click", Nothing, EventArgs.Empty)
            ' The tax type is set straight on the label to 3, without toggling it.
            Ctl("LabelTaxtype").Text = "3"
            Member()
            Scan("A001")
            Dim run = CInt(Db.Scalar("Select Tempdocrun From Docno Where BranchNo='00'"))
            Ui.Answer(Function(f)
                          If f.GetType() IsNot GetType(ObdaBex.Frm_receiveother) Then Return False
                          Key(f, Keys.F12)
                          If Not f.IsDisposed AndAlso f.Visible Then f.Close()
                          Return True
                      End Function)
            Press(Keys.F2)
            Ui.Answer()
            Assert.Equal(run + 1, CInt(Db.Scalar("Select Tempdocrun From Docno Where BranchNo='00'")))
            ' Still 40: branch 01's counter was not touched.
            Assert.Equal(40, CInt(Db.Scalar("Select Tempdocrun From Docno Where BranchNo='01'")))
        Finally
            M.myRunsametaxdoc = same
            Db.Exec("Delete From Docno Where BranchNo='01'")
        End Try
    End Sub

    ' Frm_smartcard's button starts the ID card reader (stubs/SmartCardReader beside the program), whose
    ' card is SmartCard.txt: its name, address and photo fill the dialog.
    <Fact>
    Public Sub The_smart_card_reader_fills_the_customer_with_name_address_and_photo()
        Dim card = IO.Path.Combine(Application.StartupPath, "SmartCard.txt")
        ' Comma-separated card fields. As the asserts below show, the third and fourth give the
        ' name, and the twelfth and thirteenth give the two address lines.
        IO.File.WriteAllText(card, "3100000000991,Mr.,Somchai,Cardholder,,,,01/01/1980,1,,,9 Card Road,Bangkok")
        Dim name = "", address = "", photo As Drawing.Image = Nothing
        Dim said = Dialog("BtnSmartcard_Click", GetType(ObdaBex.Frm_smartcard),
                          Sub(f)
                              CType(Ui.Member(f, "BtnSmartCard"), Button).PerformClick()
                              ' The name and address fields are read only once the picture has
                              ' appeared.
                              Ui.WaitFor(Function() Ui.Member(f, "Picture").Image IsNot Nothing)
                              name = CStr(Ui.Member(f, "TxtArname").Text)
                              address = Ui.Member(f, "TxtAraddr1").Text & " " & Ui.Member(f, "TxtAraddr2").Text
                              photo = Ui.Member(f, "Picture").Image
                          End Sub)
        ' Deleted after the dialog, so each card test writes its own file.
        IO.File.Delete(card)
        Assert.Empty(said)
        Assert.Equal("Somchai Cardholder", name)
        Assert.Equal("9 Card Road Bangkok", address)
        ' The photo from the card shows as 100 × 120.
        Assert.Equal(New Drawing.Size(100, 120), photo.Size)
    End Sub

    ' A card photo over 150 KB, whose resize the cashier accepts, is saved as the resized picture.
    <Fact>
    Public Sub A_resized_card_photo_is_saved_resized()
        ' Deleted first, so the code is free even after an earlier run that failed.
        Db.Exec("Delete From Arcode Where Arcode='AR-PHOTO30'")
        Dim card = IO.Path.Combine(Application.StartupPath, "SmartCard.txt")
        Dim photo = IO.Path.Combine(Application.StartupPath, "SmartCard.jpg")
        IO.File.WriteAllText(card, "3100000000302,Mr.,Big,Photo,,,,01/01/1980,1,,,30 Photo Road,Bangkok")
        ' Noise, which JPEG can't shrink, in three times the 235 x 192 frame.
        Using big As New Drawing.Bitmap(705, 576, Drawing.Imaging.PixelFormat.Format24bppRgb)
            Dim bits = big.LockBits(New Drawing.Rectangle(0, 0, 705, 576), Drawing.Imaging.ImageLockMode.WriteOnly, big.PixelFormat)
            ' Stride may pad each row beyond 705 × 3 bytes, so the buffer covers stride × 576
            ' bytes.
            Dim noise(bits.Stride * 576 - 1) As Byte
            ' The fixed seed 30 gives the same noise on every run.
            Call New Random(30).NextBytes(noise)
            Runtime.InteropServices.Marshal.Copy(noise, 0, bits.Scan0, noise.Length)
            big.UnlockBits(bits)
            big.Save(photo, Drawing.Imaging.ImageFormat.Jpeg)
        End Using
        Dim said = Dialog("BtnSmartcard_Click", GetType(ObdaBex.Frm_smartcard),
                          Sub(f)
                              CType(Ui.Member(f, "BtnSmartCard"), Button).PerformClick()
                              Ui.WaitFor(Function() Ui.Member(f, "Picture").Image IsNot Nothing)
                              Ui.Member(f, "TxtArcode").Text = "AR-PHOTO30"
                              CType(Ui.Member(f, "BtnOK"), Button).PerformClick()
                          End Sub)
        IO.File.Delete(card)
        IO.File.Delete(photo)
        ' One message, which is the question about the photo's size.
        Assert.Single(said)
        Using stored = Drawing.Image.FromStream(New IO.MemoryStream(CType(Db.Scalar("Select Arpicture From Arcode Where Arcode='AR-PHOTO30'"), Byte())))
            ' 235 × 192, a third of each side of the 705 × 576 picture.
            Assert.Equal(New Drawing.Size(235, 192), stored.Size)
        End Using
    End Sub

    ' A card read that finds a customer locks his code; F4 clears the form for a new customer,
    ' whose code can be typed or proposed with R again.
    <Fact>
    Public Sub F4_after_a_card_of_a_known_customer_frees_the_code_for_a_new_one()
        ' Replace Into lets reruns succeed when the code already exists. The tax id equals the
        ' card's first field, so the card read finds this customer.
        Db.Exec("Replace Into Arcode (Arcode, Arname, Artaxid) Values ('AR-CARD40', 'Known Cardholder', '3100000000403')")
        Dim card = IO.Path.Combine(Application.StartupPath, "SmartCard.txt")
        IO.File.WriteAllText(card, "3100000000403,Mr.,Known,Cardholder,,,,01/01/1980,1,,,40 Card Road,Bangkok")
        Dim found = "", enabled = False, shown = False
        Dim said = Dialog("BtnSmartcard_Click", GetType(ObdaBex.Frm_smartcard),
                          Sub(f)
                              CType(Ui.Member(f, "BtnSmartCard"), Button).PerformClick()
                              Ui.WaitFor(Function() Ui.Member(f, "Picture").Image IsNot Nothing)
                              found = CStr(Ui.Member(f, "TxtArcode").Text)
                              ' F4 is sent to the handler named Frm_arcode_KeyDown. Afterwards the
                              ' code box must be enabled and the R button visible.
                              Ui.Invoke(f, "Frm_arcode_KeyDown", f, New KeyEventArgs(Keys.F4))
                              enabled = Ui.Member(f, "TxtArcode").Enabled
                              shown = Ui.Member(f, "BtnRundoc").Visible
                          End Sub)
        IO.File.Delete(card)
        Assert.Empty(said)
        Assert.Equal("AR-CARD40", found)
        Assert.True(enabled)
        Assert.True(shown)
    End Sub

    ' The dialog's R button proposes the next code from Docno.Arcoderun; OK saves the card holder
    ' under it and the sale takes him.
    <Fact>
    Public Sub The_smart_card_dialogs_new_code_saves_the_card_holder()
        Dim code = ""
        Dim said = Dialog("BtnSmartcard_Click", GetType(ObdaBex.Frm_smartcard),
                          Sub(f)
                              ' BtnRundoc is the R button, which proposes the next code.
                              CType(Ui.Member(f, "BtnRundoc"), Button).PerformClick()
                              code = CStr(Ui.Member(f, "TxtArcode").Text)
                              Ui.Member(f, "TxtArname").Text = "New Cardholder"
                              CType(Ui.Member(f, "BtnOK"), Button).PerformClick()
                          End Sub)
        Assert.Empty(said)
        Assert.Equal("New Cardholder", Db.Scalar("Select Arname From Arcode Where Arcode=@p0", code))
        ' The sale takes the newly saved customer.
        Assert.Equal(code, CStr(Ctl("LabelArcode").Text))
    End Sub
End Class
