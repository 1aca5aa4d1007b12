' Runs the main window's startup connection and its toolbar actions. A one-shot login timer reads
' DatabaseOption.txt line by line and builds a connection string for Access, SQL Server or MySQL.
' It then opens and closes a connection as a test and writes the outcome to DataStatus, whose text
' begins with "C" on success or "N" on failure. The login and launch buttons read that first
' letter and refuse to continue when it is "N". The login dialog returns its result in
' myFormParameterStrA, which is shown as the user name; an empty value closes the main form.
Imports System.Management
Imports System.Security.Principal

Imports System.IO

Imports System.Net.Sockets

Imports System.Data.SqlClient
Imports System.Data.OleDb

Partial Public Class Frm_main
    Inherits System.Windows.Forms.Form

    ' Control Date Status --------------------------------------------------------------------

    Private Sub TimerLogin_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerLogin.Tick
        ' Disabling the timer first makes this tick run once; otherwise it could fire again while
        ' the modal login dialog is pumping messages.
        TimerLogin.Enabled = False

        Dim FilePath As String = Application.StartupPath + "\DatabaseOption.txt"
        Dim mAccessFilePath As String = ""

        Dim mServerName As String
        Dim mDatabaseName As String
        Dim mLogin As String
        Dim mPassword As String
        Dim mDatabaseType As String
        Dim mLink As String

        mServerName = ""
        mDatabaseName = ""
        mLogin = ""
        mPassword = ""
        mDatabaseType = ""
        ' mLink defaults to "S", so a file without an eighth line uses SQL Server login and
        ' password rather than Windows authentication.
        mLink = "S"

        ' When the file is missing, nothing is connected and DataStatus keeps whatever text it
        ' already had.
        If System.IO.File.Exists(FilePath) = False Then
        Else
            Cursor.Current = Cursors.WaitCursor

            Using objReader As System.IO.StreamReader = System.IO.File.OpenText(FilePath)
                Dim myLine As String
                Dim myI As Integer

                ' myI is the zero-based line index, and each index maps to one setting: 0 database
                ' kind, 1 Access file, 2 server, 3 database, 4 login, 5 encoded password, 6
                ' connect flag, 7 link mode, 8 mySQLServerVersion. Lines after the ninth are read
                ' and ignored.
                myI = 0
                myLine = objReader.ReadLine
                Do While Not myLine Is Nothing

                    ' Only "0", "1" or "2" change the shared myDatabasetype; any other text leaves
                    ' the value it already held.
                    If myI = 0 Then
                        If myLine = "0" Then
                            myDatabasetype = 0
                        End If
                        If myLine = "1" Then
                            myDatabasetype = 1
                        End If
                        If myLine = "2" Then
                            myDatabasetype = 2
                        End If
                    End If
                    If myI = 1 Then
                        mAccessFilePath = myLine
                    End If

                    If myI = 2 Then
                        mServerName = myLine
                    End If

                    If myI = 3 Then
                        mDatabaseName = myLine
                    End If

                    If myI = 4 Then
                        mLogin = myLine
                    End If

                    If myI = 5 Then
                        mPassword = myLine
                    End If

                    If myI = 6 Then
                        ' The flag is stored as the string "0" or "1" because mDatabaseType is a
                        ' String; a file shorter than seven lines leaves it empty.
                        If myLine = "0" Then
                            mDatabaseType = 0
                        Else
                            mDatabaseType = 1
                        End If
                    End If

                    If myI = 7 Then
                        mLink = myLine
                    End If

                    If myI = 8 Then
                        mySQLServerVersion = myLine
                    End If


                    myLine = objReader.ReadLine
                    myI = myI + 1
                Loop
                objReader.Close()
            End Using
            ' -------------------------------------------------------------------------
            If mDatabaseType = "0" Then
                ' Reached when the seventh line is "0": no connection is tried. Any other value,
                ' including the empty one from a shorter file, takes the Else branch and tests the
                ' connection.
                Cursor.Current = Cursors.Default
            Else
                Dim mDPassword As String
                ' Access reads no password, so decoding runs only for the other kinds and only
                ' when the stored text is not blank; ShowDecode with the shared myKey supplies the
                ' password that goes into the connection string.
                If myDatabasetype <> "0" Then
                    ' Decode Password
                    If Trim(mPassword).Length > 0 Then
                        mDPassword = ""
                        mDPassword = ShowDecode(mPassword, myKey)
                        mPassword = mDPassword
                    End If
                End If
                '  Open Database
                If myDatabasetype = 0 Then
                    ' Access uses the Jet OLE DB provider with the file path taken from the second
                    ' line.
                    myStrConn = "Provider=Microsoft.Jet.OLEDB.4.0; " & _
                                "Data Source=" & mAccessFilePath
                End If
                If myDatabasetype = 1 Then

                    ' With "S", SQL Server authentication uses the login and password; any other
                    ' link value builds a Windows integrated-security string that ignores both.
                    If mLink = "S" Then
                        ' mPos becomes 1 when the server name starts with a digit or its fifth
                        ' character is a colon. Such names get an explicit TCP connection on port
                        ' 1433 through the DBMSSOCN library, while other names are passed as
                        ' written. Example: "1SRV" gives mPos 1, and "PC\SQLEXPRESS" gives mPos 0.
                        Dim mPos As Integer = 0
                        Dim mI As Integer
                        For mI = 0 To 9
                            If Mid(mServerName, 1, 1) = CStr(mI) Then
                                mPos = 1
                            End If
                        Next
                        If Mid(mServerName, 5, 1) = ":" Then mPos = 1
                        If mPos = 0 Then
                            myStrConn = "Data Source=" & mServerName & ";Initial Catalog=" & _
                                            mDatabaseName & ";"
                            myStrConn = myStrConn & "Persist Security Info=True;User ID=" & _
                                           mLogin & ";Password=" & mPassword
                        Else
                            myStrConn = "Data Source=" & mServerName & ",1433;Network Library=DBMSSOCN;"
                            myStrConn = myStrConn & "Initial Catalog=" & mDatabaseName & ";User ID=" & _
                                               mLogin & ";Password=" & mPassword & ";"
                        End If
                    Else
                        myStrConn = "Data Source=" & mServerName & ";"
                        myStrConn = myStrConn & "Initial Catalog=" & mDatabaseName & ";"
                        myStrConn = myStrConn & "integrated Security=SSPI;"
                        myStrConn = myStrConn & "Persist Security info=False;"
                        myStrConn = myStrConn & "Trusted_Connection=Yes;"
                    End If
                End If
                If myDatabasetype = 2 Then
                    ' MySQL always targets port 3306 and uses the Uid/Pwd keywords.
                    myStrConn = "Server=" & mServerName & ";Port=3306;" & _
                                "Database=" & mDatabaseName & ";"
                    myStrConn = myStrConn & "Uid=" & mLogin & ";Pwd=" & mPassword & ";"
                End If
                Dim mConnOK As Boolean = False
                Try

                    ' For a type outside 0–2 no new object is created, so the test runs on
                    ' whatever myConn already holds.
                    Select Case myDatabasetype
                        Case 0
                            myConn = New OleDb.OleDbConnection()
                        Case 1
                            myConn = New SqlClient.SqlConnection()
                        Case 2
                            myConn = New MySql.Data.MySqlClient.MySqlConnection()
                    End Select
                    With myConn
                        ' Closing first is required because ConnectionString cannot be changed
                        ' while the connection is open.
                        If .State = ConnectionState.Open Then .Close()
                        .ConnectionString = myStrConn
                        .Open()
                    End With
                    ' The connection is only tested here. It is closed again, leaving myConn and
                    ' myStrConn set for use elsewhere in the form.
                    myConn.Close()
                    ' mConnOK marks that the test passed, so the Catch block can tell a failed
                    ' test from a later error raised by the login dialog or ConnectAccountDB.
                    mConnOK = True

                    ' The "C-" prefix matters because other handlers block actions only when the
                    ' first letter is "N".
                    DataStatus.ForeColor = Color.Green
                    If myDatabasetype = 0 Then
                        DataStatus.Text = "C-Database Status : Access Database [ " & mAccessFilePath & " ]"
                    End If
                    If myDatabasetype = 1 Then
                        DataStatus.Text = "C-Database Status : SQL Server [ Server Name : " & mServerName & " ] " & " [ Database Name : " & mDatabaseName & " ]"
                    End If
                    If myDatabasetype = 2 Then
                        DataStatus.Text = "C-Database Status : MySQL [ Server Name : " & mServerName & " ] " & " [ Database Name : " & mDatabaseName & " ]"
                    End If
                    Cursor.Current = Cursors.Default
                    ' ----------------------------------
                    If CheckForm("Frm_login") = False Then
                        ' The login dialog opens only when CheckForm reports that no Frm_login is
                        ' already open.
                        Dim frm As New Frm_login
                        ' "ORG" places the dialog at the shared screen coordinates shifted 5
                        ' pixels left and "FHD" centres it; any other value keeps the form's own
                        ' start position.
                        If myFormSize = "ORG" Then

                            frm.Location = New Point(myScreenX - 5, myScreenY)
                        End If
                        If myFormSize = "FHD" Then
                            frm.StartPosition = FormStartPosition.CenterScreen
                        End If
                        frm.ShowDialog(Me)
                        ' An empty myFormParameterStrA after the dialog closes means no user
                        ' signed in, so the whole main form closes.
                        If myFormParameterStrA.Length = 0 Then
                            Me.Close()
                        Else
                            UserStatus.Text = "[ User Name : " & myFormParameterStrA & " ]"
                            ' The "SS" version forces Thai and hides the language button, so the
                            ' language cannot be switched afterwards.
                            If myVersion = "SS" Then
                                myLanguage = "TH"
                                ControlBtnLang.Visible = False

                            Else
                                ControlBtnLang.Visible = True
                            End If

                            ' ConnectAccountDB is called only after a successful login and only
                            ' when myLinkaccount is not "0".
                            If myLinkaccount <> "0" Then
                                Call ConnectAccountDB()
                            End If
                        End If
                    End If
                    '-----------------------------
                Catch ex As Exception
                    ' An error after a successful test, from the login dialog or ConnectAccountDB,
                    ' is shown as it is; only a failed test shows "No Connection".
                    If mConnOK Then
                        ' The connection itself worked, so DataStatus and UserStatus keep their
                        ' success text and only the error is reported.
                        MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Else
                        ' The "N-" prefix written here is what ButtonItemLogin, BtnQLogin and
                        ' BtnQ4 check before doing anything.
                        DataStatus.ForeColor = Color.Red
                        DataStatus.Text = "N-Database Status : No Connection"
                        UserStatus.Text = ""
                        MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                End Try
                ' Restores the cursor on both outcomes; the success path already did so before
                ' opening the modal dialog.
                Cursor.Current = Cursors.Default

            End If
        End If
    End Sub
    Private Sub TimerClose_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerClose.Tick
        ' Disabled before closing, so the form is closed by a single tick.
        TimerClose.Enabled = False
        Me.Close()
    End Sub
    Private Sub TimerShowLang_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerShowLang.Tick
        ' Unlike the other timers this one stays enabled, so ShowLang runs on every tick.
        Call ShowLang()
    End Sub
    ' UpdateDatabase-----------------------------------------------
    Private Sub ButtonItemConn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItemConn.Click
        ' Frm_datalogin shows as a non-modal MDI child under "ORG" and as a centred modal dialog
        ' under "FHD"; any other myFormSize creates the form but never shows it.
        If CheckForm("Frm_datalogin") = False Then
            Dim frm As New Frm_datalogin()
            If myFormSize = "ORG" Then

                frm.MdiParent = Me
                frm.Show()
            End If
            If myFormSize = "FHD" Then
                frm.StartPosition = FormStartPosition.CenterScreen
                frm.ShowDialog(Me)
            End If
        End If
    End Sub

    Private Sub ButtonItemLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItemLogin.Click
        ' Only a status beginning with "N" blocks the login, and the fixed Thai warning is shown
        ' instead of mConnectMsg.
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show("ไม่สามารถติดต่อกับฐานข้อมูล โปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            Exit Sub
        End If
        ' OpenPermission must return "Y" for Frm_login; any other answer ends the handler without
        ' a message.
        If OpenPermission("Frm_login") <> "Y" Then
            Exit Sub
        End If
        If CheckForm("Frm_login") = False Then
            Dim frm As New Frm_login()
            If myFormSize = "ORG" Then
                frm.Location = New Point(myScreenX - 5, myScreenY)
            End If
            If myFormSize = "FHD" Then
                frm.StartPosition = FormStartPosition.CenterScreen
            End If
            frm.ShowDialog(Me)
            ' As in the startup path, an empty result after the dialog closes the main form, and
            ' Exit Sub stops the label updates.
            If myFormParameterStrA.Length = 0 Then
                Me.Close()
                Exit Sub
            End If
            UserStatus.Text = "[ User Name : " & myFormParameterStrA & " ]"
            If myVersion = "SS" Then
                myLanguage = "TH"
                ControlBtnLang.Visible = False

            Else
                ControlBtnLang.Visible = True
            End If

            If myLinkaccount <> "0" Then
                Call ConnectAccountDB()
            End If
        End If

    End Sub


    Private Sub ButtonItemHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItemHelp.Click
        Try
            ' The help PDF in the startup folder is opened with the shell's default handler. A
            ' missing file or a missing handler raises an exception that is shown after mErrorMsg.
            Dim path As String = Application.StartupPath + "\Helpprogram.pdf"
            Dim objPDF As Process = Process.Start(path)

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub ButtonItemColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItemColor.Click
        ' Cycles through Black, Blue and Silver, then back to Black; any other style is left as it
        ' is, so the button has no effect until one of these three is active.
        If StyleManager.ManagerStyle = DevComponents.DotNetBar.eStyle.Office2007Black Then
            StyleManager.ManagerStyle = DevComponents.DotNetBar.eStyle.Office2007Blue
        ElseIf StyleManager.ManagerStyle = DevComponents.DotNetBar.eStyle.Office2007Blue Then
            StyleManager.ManagerStyle = DevComponents.DotNetBar.eStyle.Office2007Silver
        ElseIf StyleManager.ManagerStyle = DevComponents.DotNetBar.eStyle.Office2007Silver Then
            StyleManager.ManagerStyle = DevComponents.DotNetBar.eStyle.Office2007Black
        Else

        End If

    End Sub

    Private Sub ButtonItemWeb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItemWeb.Click
        ' Opens the web page in the default browser through the shell.
        System.Diagnostics.Process.Start("http://www.vendor.example")

    End Sub

    Private Sub ButtonItemExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItemExit.Click
        Me.Close()
    End Sub


    Private Sub ControlBtnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ControlBtnHelp.Click
        Try
            Dim path As String = Application.StartupPath + "\Helpprogram.pdf"
            Dim objPDF As Process = Process.Start(path)

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub


   

    Private Sub ControlBtnHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ControlBtnHide.Click
        ' Sends the window to the tray: the tray icon takes the form's icon and title, and
        ' NotifyIcon_Click reverses this.
        Me.Hide()
        NotifyIcon.Icon = Me.Icon
        NotifyIcon.BalloonTipIcon = ToolTipIcon.Info
        NotifyIcon.Visible = True
        NotifyIcon.Text = Me.Text
        NotifyIcon.BalloonTipTitle = "Message"
        NotifyIcon.BalloonTipText = Me.Text
        ' 20 is the balloon timeout in milliseconds; Windows applies its own limits to how long
        ' the tip stays visible.
        NotifyIcon.ShowBalloonTip(20)
    End Sub

    Private Sub NotifyIcon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NotifyIcon.Click
        ' Shows the form again and hides the tray icon, undoing ControlBtnHide_Click.
        Me.Show()
        NotifyIcon.Visible = False

    End Sub

    Private Sub ControlBtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ControlBtnExit.Click
        Me.Close()
    End Sub


 



    Private Sub BtnQ4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnQ4.Click
        ' Uses mConnectMsg for the no-connection warning, like BtnQLogin.
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Try
            ' The form is minimized before the launch and stays minimized if Process.Start throws.
            WindowState = FormWindowState.Minimized
            ' ObdaBex.exe is expected in the application's startup folder.
            Dim path As String = Application.StartupPath + "\ObdaBex.exe"
            Dim objPDF As Process = Process.Start(path)

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub


    Private Sub BtnQConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnQConnect.Click
        ' Same display rules as ButtonItemConn_Click: an MDI child under "ORG", a centred modal
        ' dialog under "FHD", and nothing shown otherwise.
        If CheckForm("Frm_datalogin") = False Then
            Dim frm As New Frm_datalogin()
            If myFormSize = "ORG" Then

                frm.MdiParent = Me
                frm.Show()
            End If
            If myFormSize = "FHD" Then
                frm.StartPosition = FormStartPosition.CenterScreen
                frm.ShowDialog(Me)
            End If
        End If
    End Sub

    Private Sub BtnQLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnQLogin.Click
        ' Same check as ButtonItemLogin_Click, but the warning is mConnectMsg instead of the fixed
        ' Thai text.
        If Mid(DataStatus.Text, 1, 1) = "N" Then

            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If OpenPermission("Frm_login") <> "Y" Then
            Exit Sub
        End If

        ' Follows the same login flow as ButtonItemLogin_Click, including closing the main form
        ' when no user name comes back.
        If CheckForm("Frm_login") = False Then
            Dim frm As New Frm_login()
            If myFormSize = "ORG" Then
                frm.Location = New Point(myScreenX - 5, myScreenY)
            End If
            If myFormSize = "FHD" Then
                frm.StartPosition = FormStartPosition.CenterScreen
            End If
            frm.ShowDialog(Me)
            If myFormParameterStrA.Length = 0 Then
                Me.Close()
                Exit Sub
            End If
            UserStatus.Text = "[ User Name : " & myFormParameterStrA & " ]"
            If myVersion = "SS" Then
                myLanguage = "TH"
                ControlBtnLang.Visible = False

            Else
                ControlBtnLang.Visible = True
            End If

            If myLinkaccount <> "0" Then
                Call ConnectAccountDB()
            End If
        End If
    End Sub
    Private Sub BtnQWeb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnQWeb.Click
        ' Opens the same web page as ButtonItemWeb_Click.
        System.Diagnostics.Process.Start("http://www.vendor.example")

    End Sub






End Class
