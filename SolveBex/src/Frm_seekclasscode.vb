''' <summary>
''' Search dialog for Classcode (Frm_seekbasiccode): a double-click on a row returns its code in
''' myFormParameterStrA.
''' </summary>
Public Class Frm_seekclasscode
    Inherits Frm_seekbasiccode

    Public Sub New()
        MyBase.New("ค้นหารหัสรุ่นสินค้า", "Classcode", "รหัสรุ่นสินค้า", "Classdes")
    End Sub
End Class
