Imports System.IO

Partial Public Class Frm_main
    Inherits System.Windows.Forms.Form

    ' The edition of this copy: Standard (Server with a database server), no branch work.
    Private Sub ReadEdition()
        myEdition = "S"
        myWorkBranch = "N"
    End Sub

    ' The database type (line 0) and server version (line 8) of DatabaseOption.txt; TimerLogin
    ' reads the rest when it connects.
    Private Sub ReadDatabaseOptionFile()
        Dim FileName As String = Application.StartupPath & "\DatabaseOption.txt"
        If Not File.Exists(FileName) Then Exit Sub
        Dim myLines() As String = File.ReadAllLines(FileName)
        If myLines.Length > 0 Then
            If myLines(0) = "0" Then myDatabasetype = 0
            If myLines(0) = "1" Then myDatabasetype = 1
            If myLines(0) = "2" Then myDatabasetype = 2
        End If
        If myLines.Length > 8 Then mySQLServerVersion = myLines(8)
    End Sub

    ' The key file lies beside the program.
    Private Sub SetFilepath()
        myFilepath = Application.StartupPath & "\"
    End Sub

    ' A new key file: line 1 holds "New-" and the serial digits, shifted by 13 as Frm_login's
    ' ModifyFile and Frm_unregister write theirs. It asks for activation at the next login.
    Private Sub CreateFile(ByVal xFile As String)
        Try
            If File.Exists(myFilepath & xFile) Then Exit Sub
            WriteNewFile(xFile)
        Catch
        End Try
    End Sub

    Private Sub WriteNewFile(ByVal xFile As String)
        Dim mText As String = "New-" & SerialDigits()
        Dim mLine As String = ""
        For mI As Integer = 1 To mText.Length
            mLine = mLine & Chr(AscW(Mid$(mText, mI, 1)) + 13)
        Next
        Using objWriter As StreamWriter = File.CreateText(myFilepath & xFile)
            objWriter.WriteLine(mLine)
            objWriter.Close()
        End Using
    End Sub

    ' The 12 serial digits as Frm_login and Frm_unregister take them from the shown serial.
    Private Function SerialDigits() As String
        Dim mSN As String = Trim(mySN)
        Return Mid$(mSN, 1, 3) & Mid$(mSN, 5, 3) & Mid$(mSN, 9, 3) & Mid$(mSN, 13, 3)
    End Function

    ' Line 1 of the key file, shifted back by 13: the text Frm_login.ModifyFile writes for this
    ' serial means activated; Frm_unregister's "unactivate" text means unregistered (no login);
    ' anything else (a new file) asks for the activation key at login.
    Private Sub ReadFile(ByVal xFile As String)
        myActivate = "Y"
        myUnregis = "Y"
        Try
            Dim mLine As String
            Using objReader As StreamReader = File.OpenText(myFilepath & xFile)
                mLine = objReader.ReadLine & ""
                objReader.Close()
            End Using
            Dim mText As String = ""
            For mI As Integer = 1 To mLine.Length
                mText = mText & ChrW(Asc(Mid$(mLine, mI, 1)) - 13)
            Next
            If InStr(mText, "-unactivate") > 0 Then
                myUnregis = "Y"
            ElseIf mText = "<ACTIVATION-PREFIX>" & SerialDigits() & "<ACTIVATION-SUFFIX>" Then
                myActivate = "N"
                myUnregis = "N"
            Else
                myUnregis = "N"
            End If
        Catch
        End Try
    End Sub

    ' Ctrl+Alt+N: the key file starts anew and the login asks for the activation key.
    Private Sub ActivateNow(ByVal xFile As String)
        Try
            WriteNewFile(xFile)
            ReadFile(xFile)
            If myUnregis = "N" Then
                TimerLogin.Interval = 2000
                TimerLogin.Enabled = True
            End If
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ' TimerShowLang: the keyboard's input language in the status bar.
    Private Sub ShowLang()
        Try
            If InputLanguage.CurrentInputLanguage.Culture.TwoLetterISOLanguageName = "th" Then
                LangStatus.Text = "TH"
            Else
                LangStatus.Text = "EN"
            End If
        Catch
        End Try
    End Sub
End Class
