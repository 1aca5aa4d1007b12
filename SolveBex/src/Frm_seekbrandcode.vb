''' <summary>
''' Search dialog for Brandcode (Frm_seekbasiccode): a double-click on a row returns its code in
''' myFormParameterStrA.
''' </summary>
Public Class Frm_seekbrandcode
    Inherits Frm_seekbasiccode

    Public Sub New()
        MyBase.New("ค้นหารหัสยี่ห้อสินค้า", "Brandcode", "รหัสยี่ห้อสินค้า", "Branddes")
    End Sub
End Class
