''' <summary>
''' Search dialog for Opencode (Frm_seekbasiccode): a double-click on a row returns its code in
''' myFormParameterStrA.
''' </summary>
Public Class Frm_seekopencode
    Inherits Frm_seekbasiccode

    Public Sub New()
        MyBase.New("ค้นหารหัสเหตุผลการ รับ/เบิก สินค้า", "Opencode", "รหัสเหตุผล", "Opendes")
    End Sub
End Class
