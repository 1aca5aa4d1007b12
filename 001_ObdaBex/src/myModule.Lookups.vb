' Members of the till's module that the forms shared with SolveBex (Frm_datalogin) call.
Partial Public Module myModule

    ' Password cipher (DatabaseOption.txt line 6): each character plus the code of the key's
    ' character at that place, written as four hex digits; the same as SolveBex's, so that
    ' ShowDecode reads what Frm_datalogin writes.
    Public Function ShowEncode(ByVal mText As String, ByVal mKey As String) As String
        Dim mResult As String = ""
        If mKey.Length = 0 Then mKey = " "
        For mI As Integer = 0 To mText.Length - 1
            Dim mCode As Integer = (AscW(mText(mI)) + AscW(mKey(mI Mod mKey.Length))) And &HFFFF
            mResult = mResult & mCode.ToString("X4")
        Next
        Return mResult
    End Function

End Module
