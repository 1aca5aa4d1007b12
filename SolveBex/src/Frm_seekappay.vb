' Picks a payment to suppliers (Appayhead): Frm_seekpo with another table, without the second date
' search (RadioButton5) and its grid column.
Public Class Frm_seekappay
    Inherits Frm_seekpo

    Public Sub New()
        MyBase.New()
        mSeekTable = "Appayhead"
        Me.Name = "Frm_seekappay"
        Me.Text = "ค้นหาใบจ่ายชำระหนี้"
        GroupBox.Controls.Remove(RadioButton5)
        Totalremain.Caption = "ยอดจ่ายสุทธิ"
        Totalremain.FieldName = "Totalnetpay"
        Totalremain.Name = "Totalnetpay"
        GridView.Columns.Remove(Sendday)
    End Sub
End Class
