''' <summary>
''' Search dialog for Colorcode (Frm_seekbasiccode): a double-click on a row returns its code in
''' myFormParameterStrA.
''' </summary>
Public Class Frm_seekcolorcode
    Inherits Frm_seekbasiccode

    Public Sub New()
        MyBase.New("ค้นหารหัสสีสินค้า", "Colorcode", "รหัสสีสินค้า", "Colordes")
    End Sub
End Class
