''' <summary>
''' Search dialog for Argroupcode (Frm_seekbasiccode): a double-click on a row returns its code in
''' myFormParameterStrA.
''' </summary>
Public Class Frm_seekargroupcode
    Inherits Frm_seekbasiccode

    Public Sub New()
        MyBase.New("ค้นหารหัสกลุ่มลูกค้า", "Argroupcode", "รหัสกลุ่มลูกค้า", "Argroupdes")
    End Sub
End Class
