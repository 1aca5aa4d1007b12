' Form part holding "Y" flags, blank text and Thai message strings; the constructor builds its
' controls.
Partial  Public Class Frm_company

    Dim mCanopen As String = "Y"
    Dim mCanadd As String = "Y"
    Dim mFormtext As String = ""

    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
