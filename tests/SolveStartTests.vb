Imports SolveBex

' The back office starts, connects with the shipped settings and lets the shipped user in.
Public Class SolveStartTests
    <Fact>
    Public Sub StartConnectsAndShippedUserLogsIn()
        ' Start.SolveBex runs the program's start-up with the shipped settings. The checks below
        ' read the main window's status bar, the shared module and the program log that start-up
        ' and login leave.
        Dim main = Start.SolveBex()
        Assert.StartsWith("C-", Ui.Member(main, "DataStatus").Text)
        Assert.Contains("001", Ui.Member(main, "UserStatus").Text)
        Assert.Equal("001", myModule.myUserCode)
        Assert.True(CLng(Db.Scalar("Select Count(*) From Programlog Where Formname='Frm_login' And Usercode='001'")) > 0)
    End Sub

    <Fact>
    Public Sub WrongPasswordAndMissingActivationKeyAreRefused()
        Start.SolveBex()
        For Each activated In {"N", "Y"}
            myModule.myActivate = activated
            Dim login As New Frm_login
            Dim tried = False
            Ui.Answer(Function(f)
                          If f Is login AndAlso Not tried Then
                              tried = True
                              ' With activation off, a wrong password is refused. With activation
                              ' on, even the shipped password is refused, because no activation
                              ' key is present.
                              Start.Login(login, If(activated = "N", "wrong", Start.ShippedPassword))
                              login.Close()
                              Return True
                          End If
                          Return False
                      End Function)
            login.ShowDialog()
            Assert.Contains(CStr(Ui.Member(login, If(activated = "N", "mNopassMSG", "mActivateMSG"))), Ui.Messages)
            Assert.Equal("", myModule.myFormParameterStrA)
        Next
        ' The module's activation flag is shared with every later test, so it is set back to N
        ' here.
        myModule.myActivate = "N"
    End Sub
End Class
