' Picks a debit note from suppliers (Apaddhead; RadioButton5 searches Recvday): Frm_seekpo with
' another table.
Public Class Frm_seekapadd
    Inherits Frm_seekpo

    Public Sub New()
        MyBase.New()
        mSeekTable = "Apaddhead"
        mSeekDay = "Recvday"
        Me.Name = "Frm_seekapadd"
        Me.Text = "ค้นหาใบเพิ่มหนี้"
        RadioButton5.Text = "ค้นจากวันที่ใบรับสินค้า"
        Totalremain.FieldName = "Totalall"
        Totalremain.Name = "Totalall"
        Sendday.Caption = "วันที่ใบรับสินค้า"
        Sendday.FieldName = "Recvday"
        Sendday.Name = "Recvday"
    End Sub
End Class
