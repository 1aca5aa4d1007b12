' Chooses the program's language (TH, EN or OT): writes it as the Language= line of
' ProgramOption.txt beside the program, keeping the file's other lines as they are, and sets
' myLanguage. The main form reads the file when it starts. Used by SolveBex and ObdaBex alike.
Public Class Frm_setlanguage
    Dim mFileName As String = Application.StartupPath & "\ProgramOption.txt"
    Dim mSaveMsg As String = "บันทึกข้อมูลเรียบร้อย จะใช้เมื่อเปิดโปรแกรมครั้งต่อไป"
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "

    Private Sub Frm_setlanguage_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If myLanguage <> "TH" Then
            Me.Text = "Language"
            LbLanguage.Text = "Program language"
            BtnSave.Text = "Save (F2)"
            BtnExit.Text = "Exit (F9)"
            mSaveMsg = "Saved, used from the next start of the program"
            mErrorMsg = "Error : "
        End If
        RbtTH.Checked = (myLanguage = "TH")
        RbtEN.Checked = (myLanguage = "EN")
        RbtOT.Checked = (myLanguage = "OT")
    End Sub

    Private Sub SaveData()
        Dim mLanguage As String = ""
        If RbtTH.Checked Then mLanguage = "TH"
        If RbtEN.Checked Then mLanguage = "EN"
        If RbtOT.Checked Then mLanguage = "OT"
        ' Nothing is written and the form stays open when no language is selected, which happens
        ' when myLanguage was none of TH, EN or OT at load.
        If mLanguage.Length = 0 Then Exit Sub
        Try
            Dim mLines As New List(Of String)
            Dim mFound As Boolean = False
            If System.IO.File.Exists(mFileName) Then mLines.AddRange(System.IO.File.ReadAllLines(mFileName))
            For mI As Integer = 0 To mLines.Count - 1
                ' The key is the trimmed text before the first "=", compared case-sensitively, and
                ' every matching line is replaced, so duplicate Language lines all get the new
                ' value.
                If Trim(Split(mLines(mI), "=")(0)) = "Language" Then
                    mLines(mI) = "Language=" & mLanguage
                    mFound = True
                End If
            Next
            ' When no line matched, the setting goes first: a file holding only "Printer=1"
            ' becomes "Language=EN" followed by "Printer=1".
            If Not mFound Then mLines.Insert(0, "Language=" & mLanguage)
            System.IO.File.WriteAllLines(mFileName, mLines.ToArray())
            ' myLanguage changes only after the write succeeds. On failure the Catch shows the
            ' error and the form stays open with the old language.
            myLanguage = mLanguage
            MessageBox.Show(mSaveMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        SaveData()
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    Private Sub Frm_setlanguage_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F2 Then SaveData()
        If e.KeyCode = Keys.F9 Then Me.Close()
    End Sub
End Class
