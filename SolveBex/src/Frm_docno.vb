' Holds the form's string settings and messages; its constructor builds the designer-defined
' controls.
Partial Public Class Frm_docno
    Dim mCanopen As String = "Y"
    Dim mCanadd As String = "Y"
    Dim mFormtext As String = ""
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "

    ''' <summary>
    ''' Calls InitializeComponent first so the form's controls exist before anything uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
