' Document picker for debit notes (Araddhead); caller: Frm_aradd.Rundoc:
' Frm_seekardeposit with another table; double-click returns the Docno in myFormParameterStrA.
Public Class Frm_seekaradd
    Inherits Frm_seekardeposit

    Public Sub New()
        MyBase.New()
        mTable = "Araddhead"
        Me.Name = "Frm_seekaradd"
        Me.Text = "ค้นหาการเพิ่มหนี้"
        Totaldeposit.Name = "Newall"
        Totaldeposit.FieldName = "Newall"
        Totaldeposit.Caption = "ยอดรวมใหม่"
    End Sub
End Class
