' User picker: Frm_seekarcode over table Usercode. Double-click
' returns myFormParameterStrA = Usercode (callers: Frm_usercode ShowUsercode(A), report range boxes), B = Username.
Public Class Frm_seekusercode
    Inherits Frm_seekarcode

    Public Sub New()
        MyBase.New()
        mTable = "Usercode"
        mNameColumn = "Username"
        Me.Name = "Frm_seekusercode"
        Me.Text = "ค้นหาผู้ใช้"
        Arcode.Name = "Usercode" : Arcode.FieldName = "Usercode" : Arcode.Caption = "รหัสผู้ใช้"
        Arname.Name = "Username" : Arname.FieldName = "Username"
        Artel.Name = "Depart" : Artel.FieldName = "Depart" : Artel.Caption = "แผนก"
    End Sub
End Class
