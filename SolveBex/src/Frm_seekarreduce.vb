' Document picker for credit notes (Arreducehead); caller: Frm_arreduce.CalcTaxRundoc:
' Frm_seekardeposit with another table; double-click returns the Docno in myFormParameterStrA.
Public Class Frm_seekarreduce
    Inherits Frm_seekardeposit

    Public Sub New()
        MyBase.New()
        mTable = "Arreducehead"
        Me.Name = "Frm_seekarreduce"
        Me.Text = "ค้นหาการลดหนี้"
        Totaldeposit.Name = "Newall"
        Totaldeposit.FieldName = "Newall"
        Totaldeposit.Caption = "ยอดรวมใหม่"
    End Sub
End Class
