' Edits AccountDatabaseOption.txt beside the program: the accounting database that the link to the
' accounting program reads (Frm_main ConnectAccountDB, at the login when Company.Linkaccount is not
' "0"). Same lines as DatabaseOption.txt (Frm_datalogin); ConnectAccountDB takes the password as it
' stands, so it is written as typed.
Public Class Frm_accdatalogin
    Inherits Frm_datalogin

    Public Sub New()
        MyBase.New()
        Me.Name = "Frm_accdatalogin"
        Me.Text = "กำหนดการเชื่อมต่อฐานข้อมูลระบบบัญชี"
        mFileName = Application.StartupPath & "\AccountDatabaseOption.txt"
        mCaption = "Accounting database connection"
    End Sub

    Protected Overrides Function ReadPassword(ByVal mLine As String) As String
        Return mLine
    End Function

    Protected Overrides Function WritePassword(ByVal mText As String) As String
        Return mText
    End Function
End Class
