' Picks a goods receipt (Recvhead; RadioButton5 searches the due date Dateline): Frm_seekpo with
' another table.
Public Class Frm_seekrecv
    Inherits Frm_seekpo

    Public Sub New()
        MyBase.New()
        mSeekTable = "Recvhead"
        mSeekDay = "Dateline"
        Me.Name = "Frm_seekrecv"
        Me.Text = "ค้นหาใบรับสินค้า"
        RadioButton5.Text = "ค้นจากวันครบกำหนด"
        Sendday.Caption = "วันครบกำหนด"
        Sendday.FieldName = "Dateline"
        Sendday.Name = "Dateline"
    End Sub
End Class
