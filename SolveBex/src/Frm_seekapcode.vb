' Supplier picker: Frm_seekarcode over table Apcode. Double-click
' returns myFormParameterStrA = Apcode (callers: ShowApcode(A) or a range box), B = Apname.
Public Class Frm_seekapcode
    Inherits Frm_seekarcode

    Public Sub New()
        MyBase.New()
        mTable = "Apcode"
        mNameColumn = "Apname"
        Me.Name = "Frm_seekapcode"
        Me.Text = "ค้นหาผู้จำหน่าย"
        Arcode.Name = "Apcode" : Arcode.FieldName = "Apcode" : Arcode.Caption = "รหัสเจ้าหนี้"
        Arname.Name = "Apname" : Arname.FieldName = "Apname"
        Artel.Name = "Aptel" : Artel.FieldName = "Aptel"
    End Sub
End Class
