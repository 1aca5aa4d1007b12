Imports M = ObdaBex.myModule

' Issue 13: the till's payment (001_ObdaBex): a scanned sale is paid in Frm_receivecashmoney (cash,
' card, cheque, transfer, other through Frm_receivedes), discounted (Frm_calcreduce,
' Frm_calcreducetotal), paid with points (Frm_point), shown as a PromptPay QR (Frm_promptpay),
' printed and closed, through the forms' own code against the database named by BEX_DB.
Public Class PaymentTests
    Implements IDisposable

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
    Private Sub Pay(pay As Action(Of Form))
        Ui.Answer(Function(f)
                      If f.GetType() IsNot GetType(ObdaBex.Frm_receivecashmoney) Then Return False
                      Try
                          pay(f)
                      Finally
                          If Not f.IsDisposed AndAlso f.Visible Then f.Close()
                      End Try
                      Return True
                  End Function)
        Press(Keys.F2)
        Ui.Answer()
    End Sub

    Private Shared Sub Key(f As Form, key As Keys)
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
        Dim total = CDec(Db.Scalar("Select Totalall From Salehead Where Docno=@p0", doc))
        Dim change As String = ""
        Pay(Sub(f)
                Cash(f, "100")
                change = CStr(Ui.Member(f, "TxtChangemoney").Text)
                Key(f, Keys.F12)
            End Sub)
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
End Class
