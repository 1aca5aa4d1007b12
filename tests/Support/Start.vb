' Starts each program once, as its user does: the main form, the login timer, the login dialog
' with the shipped user 001 / 1234. The test sets the state that the activation check leaves
' (myActivate = "N"); no key is made.
Public Module Start
    Public Const ShippedUser As String = "001 : Admin"
    Public Const ShippedPassword As String = "1234"

    ' Fills the login dialog and presses its button.
    Public Sub Login(login As Form, password As String)
        Ui.Member(login, "ComboUserName").Text = ShippedUser
        Ui.Member(login, "TxtPassword").Text = password
        Ui.Member(login, "Btnlogin").PerformClick()
    End Sub

    Private Function Run(mainType As Type, loginType As Type, setActivated As Action) As Form
        Dim main = Ui.DefaultInstance(mainType)
        If main.Visible Then Return main
        Db.UseTestDatabase()
        Dim done As Boolean
        Ui.Answer(Function(f)
                      If f.GetType() Is loginType AndAlso Not done Then
                          done = True
                          setActivated()
                          Login(f, ShippedPassword)
                          Return True
                      End If
                      Return False
                  End Function)
        main.Show()
        Ui.WaitFor(Function() done AndAlso Not Application.OpenForms.Cast(Of Form)().Any(Function(f) f.GetType() Is loginType AndAlso f.Visible), 30000)
        Return main
    End Function

    Public Function SolveBex() As Form
        Return Run(GetType(Global.SolveBex.Frm_main), GetType(Global.SolveBex.Frm_login), Sub() Global.SolveBex.myModule.myActivate = "N")
    End Function

    Public Function ObdaBex() As Form
        Return Run(GetType(Global.ObdaBex.Frm_main), GetType(Global.ObdaBex.Frm_login), Sub() Global.ObdaBex.myModule.myActivate = "N")
    End Function
End Module
