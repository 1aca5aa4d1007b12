' Document picker for sales (Salehead); callers: Frm_sale.Rundoc, Frm_aradd.PrintDataRefdoc, Frm_arreduce.PrintRefdoc, Frm_arpay.CalcPayRefdoc, Frm_reparcard.ReportOptions:
' Frm_seekardeposit with another table; double-click returns the Docno in myFormParameterStrA.
Public Class Frm_seeksale
    Inherits Frm_seekardeposit

    Public Sub New()
        MyBase.New()
        mTable = "Salehead"
        Me.Name = "Frm_seeksale"
        Me.Text = "ค้นหาการขาย"
        Totaldeposit.Name = "Totalall"
        Totaldeposit.FieldName = "Totalall"
        Totaldeposit.Caption = "ยอดรวม"
    End Sub
End Class
