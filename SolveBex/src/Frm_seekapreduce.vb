' Picks a credit note from suppliers (Apreducehead; RadioButton5 searches Recvday): Frm_seekpo with
' another table.
Public Class Frm_seekapreduce
    Inherits Frm_seekpo

    Public Sub New()
        MyBase.New()
        mSeekTable = "Apreducehead"
        mSeekDay = "Recvday"
        Me.Name = "Frm_seekapreduce"
        Me.Text = "ค้นหาใบลดหนี้"
        RadioButton5.Text = "ค้นจากวันที่ใบรับสินค้า"
        Totalremain.FieldName = "Totalall"
        Totalremain.Name = "Totalall"
        Sendday.Caption = "วันที่ใบรับสินค้า"
        Sendday.FieldName = "Recvday"
        Sendday.Name = "Recvday"
    End Sub
End Class
