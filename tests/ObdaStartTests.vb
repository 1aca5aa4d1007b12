Imports System.Reflection
Imports M = ObdaBex.myModule

' The till (001_ObdaBex): its start and login, and a sale on its main screen, driven through
' Frm_main's own code (the input box's Enter, F3/F4/F5, its buttons) against the database named by
' BEX_DB. Frm_main is the program's default instance, started and logged in for each test as the
' program does it (TimerLogin opens Frm_login).
Public Class ObdaStartTests
    Implements IDisposable

    Public Sub New()
        Db.UseTestDatabase()
        Start()
        Answer()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The till closes (its FormClosing refuses while a document number is shown).
        Ui.Invoke(Till, "ClearText")
        ' Frm_main's designer has no Dispose of its components (tool tip, timers).
        CType(Ui.Member(Till, "components"), IDisposable).Dispose()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            Seen.Add(f)
            f.Close()
        Next
        ' Every window the test saw (the till, its login dialogs, the message boxes) is disposed
        ' now: Mono disposes no closed dialog and fails to finalize one at unload.
        For Each f In Seen
            f.Dispose()
        Next
        Seen.Clear()
    End Sub

    Private Shared ReadOnly Seen As New HashSet(Of Form)

    ' Answers the windows the program opens (handler as Ui.Answer's) and keeps each one it saw.
    Private Shared Sub Answer(Optional handler As Func(Of Form, Boolean) = Nothing)
        Ui.Answer(Function(w)
                      Seen.Add(w)
                      Return handler IsNot Nothing AndAlso handler(w)
                  End Function)
    End Sub

    ' The program's default instance of Frm_main (My.Forms.Frm_main), as its other forms reach it.
    Private Shared ReadOnly Property Till As Form
        Get
            Dim asm = GetType(ObdaBex.Frm_main).Assembly
            Dim forms = asm.GetType("ObdaBex.My.MyProject").GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
            Return forms.GetType().GetProperty("Frm_main", BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(forms)
        End Get
    End Property

    Private Shared Function Ctl(name As String) As Object
        Return Ui.Member(Till, name)
    End Function

    ' Shows Frm_main (its Load reads the option files and starts TimerLogin) and answers the login
    ' that TimerLogin opens with the shipped user 001 / 1234. The key check is left as the code has
    ' it; the test sets the state it leaves once passed (myActivate = "N").
    Private Shared Sub Start()
        Dim f = Till
        Dim busy = False
        Answer(Function(w)
                      If w.Name <> "Frm_login" Then Return False
                      If busy OrElse MessageBoxOpen() Then Return True
                      busy = True
                      Ui.Member(w, "TxtPassword").Text = "1234"
                      Click(w, "Btnlogin", Sub() busy = False)
                      Return True
                  End Function)
        f.Show()
        Application.DoEvents()
        M.myActivate = "N"
        Dim until = Now.AddSeconds(30)
        Do Until CStr(Ctl("UserStatus").Text).Contains("001") OrElse Now > until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ' Frm_login's Load may still be showing a message (Mono's WMI answers "not implemented");
    ' the password is typed once that is answered.
    Private Shared Function MessageBoxOpen() As Boolean
        Return Application.OpenForms.Cast(Of Form)().Any(Function(x) x.GetType().Name = "MessageBoxForm" AndAlso x.Visible)
    End Function

    ' Clicks a button of a dialog after the answering tick has returned: Mono's timer does not
    ' tick again while a tick runs, so a message box the click opens could not be answered.
    Private Shared Sub Click(w As Form, button As String, done As Action)
        w.BeginInvoke(New MethodInvoker(Sub()
                                            Ui.Member(w, button).PerformClick()
                                            done()
                                        End Sub))
    End Sub

    ' Types into the input box and presses Enter, as a cashier or a scanner does.
    Private Shared Sub Scan(code As String)
        Ctl("TxtInputdata").Text = code
        Ui.Invoke(Till, "TxtInput_KeyDown", Ctl("TxtInputdata"), New KeyEventArgs(Keys.Enter))
    End Sub

    Private Shared Sub Press(key As Keys, Optional input As String = Nothing)
        If input IsNot Nothing Then Ctl("TxtInputdata").Text = input
        Ui.Invoke(Till, "Frm_main_KeyDown", Till, New KeyEventArgs(key))
    End Sub

    Private Shared ReadOnly Property Docno As String
        Get
            Return CStr(Ctl("LabelDocno").Text)
        End Get
    End Property

    Private Shared Function Lines(docno As String) As Integer
        Return CInt(Db.Scalar("Select Count(*) From Saledetail Where Docno=@p0", docno))
    End Function

    <Fact>
    Public Sub Login_refuses_a_wrong_password_and_passes_the_shipped_user()
        Assert.StartsWith("C-", CStr(Ctl("DataStatus").Text))
        Assert.Contains("001 - Admin", CStr(Ctl("UserStatus").Text))
        Dim before = CLng(Db.Scalar("Select Count(*) From Programlog Where Formname='Frm_login' And Usercode='001'"))
        Dim tries = 0, busy = False
        Dim login As New ObdaBex.Frm_login
        Answer(Function(w)
                      If w IsNot login Then Return False
                      If busy OrElse MessageBoxOpen() Then Return True
                      busy = True
                      Ui.Member(w, "TxtPassword").Text = If(tries = 0, "9999", "1234")
                      tries += 1
                      Click(w, "Btnlogin", Sub() busy = False)
                      Return True
                  End Function)
        login.ShowDialog(Till)
        Assert.Contains(CStr(Ui.Member(login, "mNopassMSG")), Ui.Messages)
        Assert.Equal("001 - Admin", M.myFormParameterStrA)
        Assert.Equal(before + 1, CLng(Db.Scalar("Select Count(*) From Programlog Where Formname='Frm_login' And Usercode='001'")))
    End Sub

    <Fact>
    Public Sub Item_code_and_barcode_are_added_and_written_at_once()
        Scan("A001")
        Dim doc = Docno
        Assert.NotEqual("", doc)
        Assert.Equal(1, Lines(doc))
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
        Scan("A002")
        Scan("A003")
        Dim doc = Docno
        ' The focused line is the last one scanned.
        Ui.Invoke(Till, "BtnDeleteitem_Click", Nothing, EventArgs.Empty)
        Assert.Equal(0L, CLng(Db.Scalar("Select Count(*) From Saledetail Where Docno=@p0 And Stcode='A003'", doc)))
        Assert.Equal(2, Lines(doc))
        Assert.Equal(13D, CDec(Db.Scalar("Select Totalamount From Salehead Where Docno=@p0", doc)))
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
        Press(Keys.F5)
        Assert.Equal("C", Db.Scalar("Select Salestatus From Salehead Where Docno=@p0", doc))
        Assert.Equal(0L, CLng(Db.Scalar("Select Count(*) From Stcard Where Refdoc=@p0", doc)))
        Assert.Equal(1L, CLng(Db.Scalar("Select Count(*) From Programlog Where Docno=@p0 And Logtype='D'", doc)))
        Assert.Equal("", Docno)
    End Sub

    <Fact>
    Public Sub A_wrong_code_adds_nothing_and_an_item_without_stock_is_refused()
        Dim heads = CLng(Db.Scalar("Select Count(*) From Salehead"))
        Scan("NO-SUCH-CODE")
        Assert.Equal(0, CInt(Ctl("GridView").RowCount))
        Assert.Equal("", Docno)
        Scan("C001")
        Assert.Equal(CStr(Ui.Member(Till, "mWarningMsg1")), Ui.LastMessage)
        Assert.Equal(0, CInt(Ctl("GridView").RowCount))
        Assert.Equal(heads, CLng(Db.Scalar("Select Count(*) From Salehead")))
    End Sub
End Class
