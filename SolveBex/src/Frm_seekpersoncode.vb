''' <summary>
''' Search dialog for Personcode (Frm_seekbasiccode): a double-click on a row returns its code in
''' myFormParameterStrA.
''' </summary>
Public Class Frm_seekpersoncode
    Inherits Frm_seekbasiccode

    Public Sub New()
        MyBase.New("ค้นหารหัสพนักงาน", "Personcode", "รหัสพนักงาน", "Personname", "ชื่อพนักงาน")
    End Sub
End Class
