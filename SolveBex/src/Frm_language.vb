' The caption editor (Ctrl+L in every form): edits the TH, EN and OT texts of
' Language\<myFormParameterStrA>.ns, whose lines are "type,name,field 2,TH,EN,OT". The forms read
' the file again when they open. Used by SolveBex and ObdaBex alike.
Public Class Frm_language
    Dim mFileName As String = ""
    Dim mSaveMsg As String = "บันทึกข้อมูลเรียบร้อย"
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "

    Private Sub Frm_language_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If myLanguage <> "TH" Then
            Me.Text = "Language"
            BtnSave.Text = "Save (F2)"
            BtnExit.Text = "Exit (F9)"
            mSaveMsg = "Saved"
            mErrorMsg = "Error : "
        End If
        mFileName = Application.StartupPath & "\Language\" & myFormParameterStrA & ".ns"
        LbFile.Text = "Language\" & myFormParameterStrA & ".ns"
        ShowData()
    End Sub

    ' Reads the lines up to the first blank one, as the forms do.
    Private Sub ShowData()
        GridLanguage.Rows.Clear()
        If Not System.IO.File.Exists(mFileName) Then Exit Sub
        Try
            Using objReader As System.IO.StreamReader = System.IO.File.OpenText(mFileName)
                Dim mLine As String = objReader.ReadLine
                Do Until Trim(mLine).Length = 0
                    Dim mData() As String = Split(mLine, ",")
                    ReDim Preserve mData(5)
                    GridLanguage.Rows.Add(mData(0), mData(1), mData(2), mData(3), mData(4), mData(5))
                    mLine = objReader.ReadLine
                Loop
                objReader.Close()
            End Using
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ' Writes every row back; a comma in a text would split its line, so it becomes a space.
    Private Sub SaveData()
        Try
            Using objWriter As System.IO.StreamWriter = System.IO.File.CreateText(mFileName)
                For Each mRow As DataGridViewRow In GridLanguage.Rows
                    Dim mLine As String = ""
                    For mI As Integer = 0 To 5
                        If mI > 0 Then mLine = mLine & ","
                        mLine = mLine & Trim(Replace(mRow.Cells(mI).Value & "", ",", " "))
                    Next
                    objWriter.WriteLine(mLine)
                Next
                objWriter.Close()
            End Using
            MessageBox.Show(mSaveMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        GridLanguage.EndEdit()
        SaveData()
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    Private Sub Frm_language_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F2 Then
            GridLanguage.EndEdit()
            SaveData()
        End If
        If e.KeyCode = Keys.F9 Then Me.Close()
        If e.KeyCode = Keys.F2 OrElse e.KeyCode = Keys.F9 Then e.SuppressKeyPress = True
    End Sub
End Class
