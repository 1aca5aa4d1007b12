''' <summary>
''' Search dialog for Projectcode (Frm_seekbasiccode): a double-click on a row returns its code in
''' myFormParameterStrA.
''' </summary>
Public Class Frm_seekprojectcode
    Inherits Frm_seekbasiccode

    Public Sub New()
        MyBase.New("ค้นหารหัสโครงการ", "Projectcode", "รหัสโครงการ", "Projectdes")
    End Sub
End Class
