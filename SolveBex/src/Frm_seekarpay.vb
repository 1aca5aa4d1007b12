' Document picker for receipts (Arpayhead); caller: Frm_arpay.CalcMoneyRundoc:
' Frm_seekardeposit with another table; double-click returns the Docno in myFormParameterStrA.
Public Class Frm_seekarpay
    Inherits Frm_seekardeposit

    Public Sub New()
        MyBase.New()
        mTable = "Arpayhead"
        Me.Name = "Frm_seekarpay"
        Me.Text = "ค้นหาการรับชำระหนี้"
        Totaldeposit.Name = "Totalreceivemoney"
        Totaldeposit.FieldName = "Totalreceivemoney"
        Totaldeposit.Caption = "ยอดรับชำระ"
    End Sub
End Class
