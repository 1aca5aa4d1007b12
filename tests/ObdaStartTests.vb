Imports M = ObdaBex.myModule

' The till (ObdaBex) starts and lets the shipped user in, and a sale is made on its
' main screen through Frm_main's own code (the input box's Enter, F3/F4/F5, its buttons) against
' the database named by BEX_DB. Each sale line is written at once, as the code does.
Public Class ObdaStartTests
    Implements IDisposable

    ''' <summary>
    ''' The till's main form, started anew in the constructor for each test. Every control lookup
    ''' and handler call in this class goes through it.
    ''' </summary>
    Private ReadOnly Till As Form

    Public Sub New()
        Till = Start.ObdaBex()
        ' Each test starts a new sale on an empty screen.
        Ui.Invoke(Till, "ClearText")
        Ui.Invoke(Till, "SetTemp")
        ' Emptied so that a code left by an earlier test is not read by the next Enter, F3 or F4.
        Ctl("TxtInputdata").Text = ""
        Ui.Answer()
    End Sub

    ' A sale left open would make the till refuse to close (FormClosing), so its screen is cleared.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Skipped once the form is gone, since a disposed form's handlers can no longer be run.
        If Not Till.IsDisposed Then Ui.Invoke(Till, "ClearText")
    End Sub

    ''' <summary>
    ''' Looks up a control or field of the till by its name and returns it as Object. Members such
    ''' as .Text, .RowCount and GetRowCellValue are therefore bound late, at run time.
    ''' </summary>
    Private Function Ctl(name As String) As Object
        Return Ui.Member(Till, name)
    End Function

    ' Frm_login's Load may still show a message (Mono's WMI answers "not implemented"); the
    ' password is typed once that is answered.
    Private Shared Function MessageBoxOpen() As Boolean
        ' Matches by type name, so the message box form's type never has to be referenced. Only a
        ' visible box counts, so one already closed no longer holds back the password.
        Return Application.OpenForms.Cast(Of Form)().Any(Function(x) x.GetType().Name = "MessageBoxForm" AndAlso x.Visible)
    End Function

    ' Types into the input box and presses Enter, as a cashier or a scanner does.
    Private Sub Scan(code As String)
        ' The code goes into the box before the KeyDown handler runs, because that handler reads
        ' the box's text on Enter.
        Ctl("TxtInputdata").Text = code
        Ui.Invoke(Till, "TxtInput_KeyDown", Ctl("TxtInputdata"), New KeyEventArgs(Keys.Enter))
    End Sub

    Private Sub Press(key As Keys, Optional input As String = Nothing)
        ' F3 and F4 read the new quantity or price from the input box, so it is filled first. With
        ' no input given, the box keeps its text, which suits F5, F6 and F7.
        If input IsNot Nothing Then Ctl("TxtInputdata").Text = input
        Ui.Invoke(Till, "Frm_main_KeyDown", Till, New KeyEventArgs(key))
    End Sub

    Private ReadOnly Property Docno As String
        Get
            ' Empty while no sale is open. The first accepted scan fills it, and F5 or F6 empties
            ' it again.
            Return CStr(Ctl("LabelDocno").Text)
        End Get
    End Property

    Private Shared Function Lines(docno As String) As Integer
        ' Counts the sale lines already stored for a document, which shows each scan is written at
        ' once and not only at closing.
        Return CInt(Db.Scalar("Select Count(*) From Saledetail Where Docno=@p0", docno))
    End Function

    <Fact>
    Public Sub Login_refuses_a_wrong_password_and_passes_the_shipped_user()
        ' After the start-up login, the status bar shows a data source starting with "C-" and user
        ' 001.
        Assert.StartsWith("C-", CStr(Ctl("DataStatus").Text))
        Assert.Contains("001 - Admin", CStr(Ctl("UserStatus").Text))
        ' Taken before the dialog opens, so the last check sees exactly one more login entry for
        ' user 001, whatever earlier tests wrote.
        Dim before = CLng(Db.Scalar("Select Count(*) From Programlog Where Formname='Frm_login' And Usercode='001'"))
        Dim login As New ObdaBex.Frm_login
        Dim tries = 0
        Ui.Answer(Function(f)
                      ' Skips other forms and waits while a message box is up, so the password is
                      ' typed only into the login form itself.
                      If f IsNot login OrElse MessageBoxOpen() Then Return False
                      tries += 1
                      ' The first try types 9999, which must be refused with the form's
                      ' mNopassMSG; the second types the shipped password. The function returns
                      ' True only after that second try.
                      Start.Login(login, If(tries = 1, "9999", Start.ShippedPassword))
                      Return tries > 1
                  End Function)
        login.ShowDialog(Till)
        login.Dispose()
        ' mNopassMSG is read from the login form itself, so the check follows whatever wording the
        ' form holds.
        Assert.Contains(CStr(Ui.Member(login, "mNopassMSG")), Ui.Messages)
        Assert.Equal("001 - Admin", M.myFormParameterStrA)
        ' before + 1 means one log row for the accepted login and none for the refused 9999.
        Assert.Equal(before + 1, CLng(Db.Scalar("Select Count(*) From Programlog Where Formname='Frm_login' And Usercode='001'")))
    End Sub

    <Fact>
    Public Sub Login_sets_the_day_of_its_own_branch_only()
        ' Another branch's Company row keeps its transaction day when this till (branch 00) logs in.
        Db.Exec("Insert Into Company (BranchNo, Companyname, Transday) Values ('01', 'Branch 01', '2000-01-01')")
        Try
            Dim login As New ObdaBex.Frm_login
            Ui.Answer(Function(f)
                          If f IsNot login OrElse MessageBoxOpen() Then Return False
                          Start.Login(login, Start.ShippedPassword)
                          Return True
                      End Function)
            login.ShowDialog(Till)
            login.Dispose()
            ' Compared against the date that was inserted: had the login updated every Company
            ' row, branch 01 would no longer hold 2000-01-01.
            Assert.Equal(#1/1/2000#, CDate(Db.Scalar("Select Transday From Company Where BranchNo='01'")))
        Finally
            ' Removes the extra branch whether the login passed or failed, so later tests don't
            ' see branch 01.
            Db.Exec("Delete From Company Where BranchNo='01'")
        End Try
    End Sub

    <Fact>
    Public Sub Item_code_and_barcode_are_added_and_written_at_once()
        ' The first scan of a sale creates its document number, so Docno is read after the scan
        ' and not before it.
        Scan("A001")
        Dim doc = Docno
        Assert.NotEqual("", doc)
        Assert.Equal(1, Lines(doc))
        ' The barcode picks a pack unit. Item 1 is A001 as a Bottle at 7.00 and item 2 the Pack 12
        ' at 80.00. The head total is therefore 7 + 80 = 87, and the stock card shows 1 + 12 = 13
        ' units out.
        Scan("8850001000116")
        Assert.Equal(2, CInt(Ctl("GridView").RowCount))
        Assert.Equal("Bottle", Db.Scalar("Select Usecount From Saledetail Where Docno=@p0 And Item=1", doc))
        Assert.Equal(7D, CDec(Db.Scalar("Select Amount From Saledetail Where Docno=@p0 And Item=1", doc)))
        Assert.Equal("Pack 12", Db.Scalar("Select Usecount From Saledetail Where Docno=@p0 And Item=2", doc))
        Assert.Equal(80D, CDec(Db.Scalar("Select Amount From Saledetail Where Docno=@p0 And Item=2", doc)))
        Assert.Equal(87D, CDec(Db.Scalar("Select Totalamount From Salehead Where Docno=@p0 And Salestatus='X'", doc)))
        Assert.Equal(13D, CDec(Db.Scalar("Select Sum(Outstock) From Stcard Where Refdoc=@p0 And Srcdoc='Frm_sale'", doc)))
    End Sub

    <Fact>
    Public Sub Quantity_and_price_are_changed_with_F3_and_F4()
        Scan("A002")
        Dim doc = Docno
        ' 3 × 5.50 gives 16.50 for the line and, as it is the only line, for the head too. Stock
        ' out follows the new quantity of 3.
        Press(Keys.F3, "3")
        Press(Keys.F4, "5.5")
        Assert.Equal(3D, CDec(Db.Scalar("Select Quan From Saledetail Where Docno=@p0", doc)))
        Assert.Equal(5.5D, CDec(Db.Scalar("Select Price From Saledetail Where Docno=@p0", doc)))
        Assert.Equal(16.5D, CDec(Db.Scalar("Select Amount From Saledetail Where Docno=@p0", doc)))
        Assert.Equal(16.5D, CDec(Db.Scalar("Select Totalamount From Salehead Where Docno=@p0", doc)))
        Assert.Equal(3D, CDec(Db.Scalar("Select Sum(Outstock) From Stcard Where Refdoc=@p0", doc)))
    End Sub

    <Fact>
    Public Sub A_line_and_then_all_lines_are_deleted()
        Scan("A001")
        ' A001 at 7.00, A002 at 6.00 and A003 at 3.00. Deleting the focused A003 leaves 7 + 6 =
        ' 13.00 on the head.
        Scan("A002")
        Scan("A003")
        Dim doc = Docno
        ' The focused line is the last one scanned.
        Ui.Invoke(Till, "BtnDeleteitem_Click", Nothing, EventArgs.Empty)
        Assert.Equal(0L, CLng(Db.Scalar("Select Count(*) From Saledetail Where Docno=@p0 And Stcode='A003'", doc)))
        Assert.Equal(2, Lines(doc))
        Assert.Equal(13D, CDec(Db.Scalar("Select Totalamount From Salehead Where Docno=@p0", doc)))
        ' Delete-all answers with the till's mDeleteMsg. Afterwards no Saledetail or Stcard row of
        ' the document is left and the grid is empty.
        Ui.Invoke(Till, "BtnDeleteAll_Click", Nothing, EventArgs.Empty)
        Assert.Equal(CStr(Ui.Member(Till, "mDeleteMsg")), Ui.LastMessage)
        Assert.Equal(0, Lines(doc))
        Assert.Equal(0L, CLng(Db.Scalar("Select Count(*) From Stcard Where Refdoc=@p0", doc)))
        Assert.Equal(0, CInt(Ctl("GridView").RowCount))
    End Sub

    <Fact>
    Public Sub The_whole_sale_is_cancelled_with_F5()
        Scan("B001")
        Dim doc = Docno
        ' F5 keeps the head row but marks it C, removes its stock movements, logs one D entry and
        ' empties the document number.
        Press(Keys.F5)
        Assert.Equal("C", Db.Scalar("Select Salestatus From Salehead Where Docno=@p0", doc))
        Assert.Equal(0L, CLng(Db.Scalar("Select Count(*) From Stcard Where Refdoc=@p0", doc)))
        Assert.Equal(1L, CLng(Db.Scalar("Select Count(*) From Programlog Where Docno=@p0 And Logtype='D'", doc)))
        Assert.Equal("", Docno)
    End Sub

    <Fact>
    Public Sub A_sale_is_held_with_F6_and_recalled_with_F7()
        Scan("A003")
        Dim doc = Docno
        ' Holding empties the screen. LabelDrop's 1.00 is what the test expects with one sale
        ' held.
        Press(Keys.F6)
        Assert.Equal("", Docno)
        Assert.Equal(0, CInt(Ctl("GridView").RowCount))
        Assert.Equal("1.00", CStr(Ctl("LabelDrop").Text))
        ' F7 brings back the same document number with its single A003 line at 3.00.
        Press(Keys.F7)
        Assert.Equal(doc, Docno)
        Assert.Equal(1, CInt(Ctl("GridView").RowCount))
        Assert.Equal("A003", CStr(Ctl("GridView").GetRowCellValue(0, "Stcode")))
        Assert.Equal(3D, CDec(Ctl("LabelTotalamount").Text))
    End Sub

    <Fact>
    Public Sub A_wrong_code_adds_nothing_and_an_item_without_stock_is_refused()
        ' The head count is taken before both scans, to show that neither the unknown code nor the
        ' refused C001 creates a Salehead row.
        Dim heads = CLng(Db.Scalar("Select Count(*) From Salehead"))
        Scan("NO-SUCH-CODE")
        Assert.Equal(0, CInt(Ctl("GridView").RowCount))
        Assert.Equal("", Docno)
        Scan("C001")
        ' C001 has no stock: the till answers with mWarningMsg1 and the grid stays empty.
        Assert.Equal(CStr(Ui.Member(Till, "mWarningMsg1")), Ui.LastMessage)
        Assert.Equal(0, CInt(Ctl("GridView").RowCount))
        Assert.Equal(heads, CLng(Db.Scalar("Select Count(*) From Salehead")))
    End Sub
End Class
