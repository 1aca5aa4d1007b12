''' <summary>
''' Search dialog for Apgroupcode (Frm_seekbasiccode): a double-click on a row returns its code in
''' myFormParameterStrA.
''' </summary>
Public Class Frm_seekapgroupcode
    Inherits Frm_seekbasiccode

    Public Sub New()
        MyBase.New("ค้นหารหัสกลุ่มผู้จำหน่าย", "Apgroupcode", "รหัสกลุ่มผู้จำหน่าย", "Apgroupdes")
    End Sub
End Class
