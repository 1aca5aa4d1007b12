' Edits DatabaseOption.txt beside the program, one value a line, in the order TimerLogin reads
' them: 0 type ("0" Access, "1" SQL Server, "2" MySQL), 1 Access file, 2 server, 3 database,
' 4 login, 5 password (ShowEncode with myKey), 6 "0" = do not connect, 7 SQL Server login mode
' ("S" SQL login, else Windows), 8 server version. The program reads it when it starts.
' Used by SolveBex and ObdaBex alike; Frm_accdatalogin edits the accounting database's file with it.
Public Class Frm_datalogin
    ''' <summary>
    ''' The path is fixed when the form is created, so the file always sits beside the running
    ''' executable.
    ''' </summary>
    Protected mFileName As String = Application.StartupPath & "\DatabaseOption.txt"
    Protected mCaption As String = "Database connection"
    ''' <summary>
    ''' Both messages are replaced with English text in Load whenever myLanguage is not "TH".
    ''' </summary>
    Dim mSaveMsg As String = "บันทึกข้อมูลเรียบร้อย จะใช้เมื่อเปิดโปรแกรมครั้งต่อไป"
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "

    Private Sub Frm_datalogin_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If myLanguage <> "TH" Then
            Me.Text = mCaption
            LbDatabasetype.Text = "Database type"
            LbAccessfile.Text = "Access file"
            LbServer.Text = "Server name"
            LbDatabase.Text = "Database name"
            LbLogin.Text = "Login"
            LbPassword.Text = "Password"
            LbConnect.Text = "Connect"
            LbAuth.Text = "SQL Server authentication"
            LbVersion.Text = "Server version"
            BtnSave.Text = "Save (F2)"
            BtnExit.Text = "Exit (F9)"
            mSaveMsg = "Saved, used from the next start of the program"
            mErrorMsg = "Error : "
        End If
        ' Defaults are set before ShowData, so a missing file or a rejected value still leaves
        ' each combo with a selection. The type index equals the type code, so index 2 is MySQL.
        ComboDatabasetype.SelectedIndex = 2
        ComboConnect.SelectedIndex = 0
        ComboAuth.SelectedIndex = 0
        ShowData()
    End Sub

    Private Sub ShowData()
        If Not System.IO.File.Exists(mFileName) Then Exit Sub
        Try
            Dim mLines() As String = System.IO.File.ReadAllLines(mFileName)
            ReDim Preserve mLines(8)
            ' Any other type value keeps the default index.
            If mLines(0) = "0" Or mLines(0) = "1" Or mLines(0) = "2" Then ComboDatabasetype.SelectedIndex = CInt(mLines(0))
            TxtAccessfile.Text = mLines(1) & ""
            TxtServer.Text = mLines(2) & ""
            TxtDatabase.Text = mLines(3) & ""
            TxtLogin.Text = mLines(4) & ""
            TxtPassword.Text = ReadPassword(mLines(5) & "")
            ' Only "0" selects index 1. Anything else, including a missing line, selects index 0.
            If mLines(6) = "0" Then ComboConnect.SelectedIndex = 1 Else ComboConnect.SelectedIndex = 0
            If (mLines(7) & "") = "" Or mLines(7) = "S" Then ComboAuth.SelectedIndex = 0 Else ComboAuth.SelectedIndex = 1
            TxtVersion.Text = mLines(8) & ""
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub SaveData()
        Try
            ' The password is encoded before the file is opened, because CreateText truncates the
            ' file at once and a failure after that would leave it incomplete.
            Dim mPassword As String = WritePassword(TxtPassword.Text)
            Using objWriter As System.IO.StreamWriter = System.IO.File.CreateText(mFileName)
                ' Only the first character of each combo's text is written, so each item's text
                ' must begin with the code ShowData expects back, such as "2" for MySQL or "S" for
                ' SQL login.
                objWriter.WriteLine(Mid(ComboDatabasetype.Text, 1, 1))
                objWriter.WriteLine(Trim(TxtAccessfile.Text))
                objWriter.WriteLine(Trim(TxtServer.Text))
                objWriter.WriteLine(Trim(TxtDatabase.Text))
                objWriter.WriteLine(Trim(TxtLogin.Text))
                objWriter.WriteLine(mPassword)
                objWriter.WriteLine(Mid(ComboConnect.Text, 1, 1))
                objWriter.WriteLine(Mid(ComboAuth.Text, 1, 1))
                objWriter.WriteLine(Trim(TxtVersion.Text))
                objWriter.Close()
            End Using
            MessageBox.Show(mSaveMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ' The password line holds ShowEncode with myKey.
    Protected Overridable Function ReadPassword(ByVal mLine As String) As String
        If Trim(mLine).Length = 0 Then Return ""
        Return ShowDecode(mLine, myKey)
    End Function

    Protected Overridable Function WritePassword(ByVal mText As String) As String
        ' A blank password is stored as an empty line, which ReadPassword turns back into "".
        If Trim(mText).Length = 0 Then Return ""
        Return ShowEncode(mText, myKey)
    End Function

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        SaveData()
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    Private Sub Frm_datalogin_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F2 Then SaveData()
        If e.KeyCode = Keys.F9 Then Me.Close()
    End Sub
End Class
