' Picks an other-goods receipt (Recvotherhead, searched by staff Personname/Personcode): Frm_seekpo
' with another table, without the second date search (RadioButton5) and its grid column.
Public Class Frm_seekrecvother
    Inherits Frm_seekpo

    Public Sub New()
        MyBase.New()
        mSeekTable = "Recvotherhead"
        mSeekName = "Personname"
        mSeekCode = "Personcode"
        Me.Name = "Frm_seekrecvother"
        Me.Text = "ค้นหาใบรับสินค้าอื่นๆ"
        GroupBox.Controls.Remove(RadioButton5)
        RadioButton2.Text = "ค้นจากชื่อพนักงาน"
        RadioButton3.Text = "ค้นจากรหัสพนักงาน"
        Apcode.Caption = "รหัสพนักงาน"
        Apcode.FieldName = "Personcode"
        Apcode.Name = "Personcode"
        Apname.Caption = "ชื่อพนักงาน"
        Apname.FieldName = "Personname"
        Apname.Name = "Personname"
        Totalremain.FieldName = "Totalall"
        Totalremain.Name = "Totalall"
        GridView.Columns.Remove(Sendday)
    End Sub
End Class
