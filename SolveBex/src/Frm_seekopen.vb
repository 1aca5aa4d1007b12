' Document picker for issue documents (Openhead); caller: Frm_open.RundocShowSave (BtnSeek):
' Frm_seekardeposit with another table; double-click returns the Docno in myFormParameterStrA.
Public Class Frm_seekopen
    Inherits Frm_seekardeposit

    Public Sub New()
        MyBase.New()
        mTable = "Openhead"
        mNameColumn = "Personname"
        mCodeColumn = "Personcode"
        Me.Name = "Frm_seekopen"
        Me.Text = "ค้นหาการเบิกสินค้า"
        Arcode.Name = "Personcode"
        Arcode.FieldName = "Personcode"
        Arcode.Caption = "รหัสผู้เบิกสินค้า"
        Arname.Name = "Personname"
        Arname.FieldName = "Personname"
        Arname.Caption = "ชื่อผู้เบิกสินค้า"
        Totaldeposit.Name = "Totalall"
        Totaldeposit.FieldName = "Totalall"
        Totaldeposit.Caption = "ยอดรวม"
        RadioButton2.Text = "ค้นจากชื่อผู้เบิกสินค้า"
        RadioButton3.Text = "ค้นจากรหัสผู้เบิกสินค้า"
    End Sub
End Class
