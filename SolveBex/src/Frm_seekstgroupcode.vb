''' <summary>
''' Search dialog for Stgroupcode (Frm_seekbasiccode): a double-click on a row returns its code in
''' myFormParameterStrA.
''' </summary>
Public Class Frm_seekstgroupcode
    Inherits Frm_seekbasiccode

    Public Sub New()
        MyBase.New("ค้นหารหัสกลุ่มสินค้า", "Stgroupcode", "รหัสกลุ่มสินค้า", "Stgroupdes")
    End Sub
End Class
