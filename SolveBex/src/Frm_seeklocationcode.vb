''' <summary>
''' Search dialog for Locationcode (Frm_seekbasiccode): a double-click on a row returns its code in
''' myFormParameterStrA.
''' </summary>
Public Class Frm_seeklocationcode
    Inherits Frm_seekbasiccode

    Public Sub New()
        MyBase.New("ค้นหารหัสคลังสินค้า", "Locationcode", "รหัสคลังสินค้า", "Locationdes")
    End Sub
End Class
