' Document picker for transfer documents (Transferhead); caller: Frm_transfer.CheckQuanRundoc (BtnSeek):
' Frm_seekardeposit with another table; double-click returns the Docno in myFormParameterStrA.
Public Class Frm_seektransfer
    Inherits Frm_seekardeposit

    Public Sub New()
        ' The inherited code, name and third grid columns are rebound to the Personcode,
        ' Personname and Comments fields, with captions for employees and remarks.
        MyBase.New()
        mTable = "Transferhead"
        mNameColumn = "Personname"
        mCodeColumn = "Personcode"
        Me.Name = "Frm_seektransfer"
        Me.Text = "ค้นหาการโอนคลัง"
        Arcode.Name = "Personcode"
        Arcode.FieldName = "Personcode"
        Arcode.Caption = "รหัสพนักงาน"
        Arname.Name = "Personname"
        Arname.FieldName = "Personname"
        Arname.Caption = "ชื่อพนักงาน"
        Totaldeposit.Name = "Comments"
        Totaldeposit.FieldName = "Comments"
        Totaldeposit.Caption = "หมายเหตุ"
        ' Comments is text, so any display format the base set on this column is cleared.
        Totaldeposit.DisplayFormat.FormatType = DevExpress.Utils.FormatType.None
        Totaldeposit.DisplayFormat.FormatString = ""
        RadioButton2.Text = "ค้นจากชื่อพนักงาน"
        RadioButton3.Text = "ค้นจากรหัสพนักงาน"
    End Sub
End Class
