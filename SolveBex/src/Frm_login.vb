Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraEditors
Imports System.Net.NetworkInformation
Imports System.Management

Public Class Frm_login
    ''' <summary>
    ''' Counts login attempts starting at 1. Every failed check in Chkpass adds one and the form
    ''' closes once the count passes 3, so the third failure closes it: 1→2, 2→3, 3→4.
    ''' </summary>
    Dim mCount As Integer = 1
    ''' <summary>
    ''' Expected activation code, filled by GetActivatekey from the serial shown in LabelShowSN.
    ''' Chkpass compares TxtKey.Text against it when myActivate is "Y". It stays empty if
    ''' GetActivatekey fails.
    ''' </summary>
    Dim mActivatekey As String = ""

    ''' <summary>
    ''' The Thai messages in these four fields are replaced with English ones by SetLanguage when
    ''' myLanguage is not "TH".
    ''' </summary>
    Dim mNouserMSG As String = "กรุณาเลือกรหัสผู้ใช้งานโปรแกรม โปรดตรวจสอบ ! "
    Dim mErrorMSG As String = "ไม่สามารถจัดการข้อมูล โปรดตรวจสอบ ! "
    Dim mNopassMSG As String = "รหัสผ่านไม่ถูกต้อง โปรดตรวจสอบ ! "
    Dim mActivateMSG As String = "รหัส สำหรับ Activate โปรแกรมไม่ถูกต้อง โปรดตรวจสอบ ! "
    Dim mShowCPU As Boolean = False

    ''' <summary>
    ''' Enter and Down both move focus forward by sending Tab, Up sends Shift+Tab to move back, and
    ''' F9 closes the form without logging in.
    ''' </summary>
    Private Sub Frm_login_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Swallows the Enter character after KeyDown has already turned the key into a Tab, so the
    ''' Enter press does nothing more than move focus.
    ''' </summary>
    Private Sub Frm_login_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = Chr(13) Then
            ' กด Enter
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Sets the caption from the edition and database type, prepares the shared connection, fills
    ''' the user and round lists, reads the branch's Company row, and builds the machine ID label.
    ''' GetActivatekey runs before the database is touched, so an activation code exists even if the
    ''' queries fail.
    ''' </summary>
    Private Sub Frm_login_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim mComyear As String
        Dim mSqldr As OleDb.OleDbDataReader
        Dim mSqldr1 As SqlClient.SqlDataReader
        Dim mSqldr2 As MySql.Data.MySqlClient.MySqlDataReader
        Dim mSqlstr As String
        Dim mII As Integer
        Dim mSplit() As String

        ' Only edition "S" is split by database type: type 0 is called Standard and any other type
        ' is called Server.
        If myModule.myEdition = "L" Then
            Me.Text = "Program Login : Lite Edition"
        End If
        If myModule.myEdition = "S" Then
            If myModule.myDatabasetype = 0 Then
                Me.Text = "Program Login : Standard Edition"
            Else
                Me.Text = "Program Login : Server Edition"
            End If
        End If
        If myModule.myEdition = "E" Then
            Me.Text = "Program Login : Enterpise Edition"
        End If
        ' Cleared on open so it stays empty unless Chkpass succeeds, which stores "usercode -
        ' username" here. Frm_language reads the same shared field as its caption file name.
        myModule.myFormParameterStrA = ""

        ' myConn and myCmd are shared and are rebuilt here for the provider selected by
        ' myDatabasetype: 0 for OleDb, 1 for SQL Server, 2 for MySQL. Chkpass and SetCompany
        ' repeat this same switch.
        Select Case myModule.myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        mSqlstr = ""

        LabelShowSN.Text = ""
        LabelShowID.Text = ""
        TxtKey.Text = ""
        ' Placeholder ID text; it is overwritten at the end of the Try block with the CPU and
        ' network summaries.
        LabelShowID.Text = "[ " & mySID & " : " & LabelShowID.Text & " ]"
        ' This must be set before GetActivatekey runs, because the key is cut from the characters
        ' of this label.
        LabelShowSN.Text = Trim(mySN)

        ' Activate
        GetActivatekey()
        ' With activation required, the serial, ID and key fields are shown so a code can be
        ' typed. Otherwise they are hidden and Chkpass skips the key check.
        If myActivate = "Y" Then
            LabelSN.Visible = True
            LabelID.Visible = True
            LabelShowSN.Visible = True
            LabelShowID.Visible = True
            LabelKey.Visible = True
            TxtKey.Visible = True
        Else
            LabelSN.Visible = False
            LabelID.Visible = False
            LabelShowSN.Visible = False
            LabelShowID.Visible = False
            LabelKey.Visible = False
            TxtKey.Visible = False
        End If

        Try

            ' Closes the shared connection if an earlier form left it open, then reopens it with
            ' myStrConn so the new connection string takes effect.
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Only program users (Prguser='Y') of the current branch are listed. Each item is
            ' "Usercode : Username", the format Chkpass later splits at the colon.
            mSqlstr = "Select * From Usercode Where Prguser='Y' " & _
                      " And BranchNo=@BranchNo " & _
                      "Order By Usercode"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlstr
                .Connection = myConn
                .Parameters.AddWithValue("@BranchNo", myBranchNo & "")
                mySqldr = .ExecuteReader
            End With
            If mySqldr.HasRows = True Then
                Do While mySqldr.Read
                    ComboUserName.Items.Add(mySqldr.Item("Usercode") & " : " & mySqldr.Item("Username"))
                Loop
                ' The first user is preselected only when the query returned rows; with no rows
                ' the combo stays empty and Chkpass reports a missing user.
                ComboUserName.SelectedIndex = 0
            End If
            mySqldr.Close()

            ' Round codes are global, not per branch; the parameters are cleared because the
            ' command still holds @BranchNo from the user query.
            mSqlstr = "Select * From Roundcode  " & _
                      "Order By Roundcode"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlstr
                .Connection = myConn
                .Parameters.Clear()
                mySqldr = .ExecuteReader
            End With
            If mySqldr.HasRows = True Then
                Do While mySqldr.Read
                    ComboRoundcode.Items.Add(mySqldr.Item("Roundcode"))
                Loop
                ComboRoundcode.SelectedIndex = 0
            End If
            mySqldr.Close()

            ' The branch's Company row supplies the saved transaction day, the round code and the
            ' Workround flag that decides whether these fields are shown at all.
            mSqlstr = "Select * From Company Where BranchNo=@BranchNo"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlstr
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@BranchNo", myBranchNo & "")
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                TxtTransday.DateTime = mySqldr.Item("Transday")
                ComboRoundcode.Text = mySqldr.Item("Roundcode")
                myWorkround = mySqldr.Item("Workround")
            Else
                TxtTransday.DateTime = Now.Date
                ComboRoundcode.Text = ""
                myWorkround = "N"
                myRoundcode = ""
                myTransday = Now.Date

            End If
            mySqldr.Close()
            myConn.Close()

            ' The day and round pickers are only visible when the branch works in rounds.
            ' SetCompany reads them only in that case.
            If myWorkround = "Y" Then
                LbTransday.Visible = True
                LbRoundcode.Visible = True
                ComboRoundcode.Visible = True
                TxtTransday.Visible = True
            Else
                LbTransday.Visible = False
                LbRoundcode.Visible = False
                ComboRoundcode.Visible = False
                TxtTransday.Visible = False
            End If

            ' Runs after the labels are set, so the English captions and messages replace the Thai
            ' defaults whenever myLanguage is not "TH".
            SetLanguage()

            mComyear = GetCPU()
            ' ShowMacaddress turns the blank result of getMacAddress into "NONE", so the label
            ' always shows some text.
            LabelShowID.Text = ShowMacaddress(Me.getMacAddress)  ' @MAC Address
            ' Final ID text: the SID, then the CPU summary from GetCPU, then the network-address
            ' summary.
            LabelShowID.Text = "[ " & mySID & " : " & mComyear & " - " & LabelShowID.Text & " ]"
        Catch ex As Exception
            ' Any database error is shown and the connection closed; whatever the lists and labels
            ' held before the failure stays in place.
            MessageBox.Show(mErrorMSG & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Only the English branch changes labels and messages; the Thai branch just sets the button
    ''' tooltip, since the other Thai texts are the defaults.
    ''' </summary>
    Private Sub SetLanguage()
        If myLanguage = "TH" Then
            ' Thai
            ToolTip.SetToolTip(Btnlogin, "ตกลง")
        Else
            ' Eng
            LbTransday.Text = "Transaction day"
            LbRoundcode.Text = "Round code"
            ToolTip.SetToolTip(Btnlogin, "OK")

            mNouserMSG = "Please select user code ! "
            mErrorMSG = "Error ! "
            mNopassMSG = "Password not correct ! "
            mActivateMSG = "Activate code not correct ! "

        End If
    End Sub

    ''' <summary>
    ''' Builds a 12-character number from fixed positions of the serial: chars 6–7, 14–15, 9–10, 3
    ''' and 5, 1–2, then 11 and 13. It adds the three 4-digit chunks plus 9, multiplies by 1999,
    ''' keeps the first 5 digits, multiplies by 1607, and keeps the first 5 digits again.
    ''' </summary>
    Private Sub GetActivatekey()
        Try
            Dim mII As Integer
            Dim mCalc_No, mStep2, mStep3 As Decimal
            Dim mSNumber, mS1, mS2, mS3, mS4, mS5, mS6 As String

            mS1 = Mid$(LabelShowSN.Text, 6, 2)
            mS2 = Mid$(LabelShowSN.Text, 14, 2)

            mS3 = Mid$(LabelShowSN.Text, 9, 2)
            mS4 = Mid$(LabelShowSN.Text, 3, 1) + Mid$(LabelShowSN.Text, 5, 1)

            mS6 = Mid$(LabelShowSN.Text, 1, 2)
            mS5 = Mid$(LabelShowSN.Text, 11, 1) + Mid$(LabelShowSN.Text, 13, 1)
            mSNumber = Trim(mS1 & mS2 & mS3 & mS4 & mS6 & mS5)
            ' Example: for "123456789012" the sum is 1234+5678+9012+9 = 15933. Times 1999 gives
            ' 31850067, cut to 31850. Times 1607 gives 51182950, cut to the key "51182". A serial
            ' shorter than 15 characters or with non-digits at these places makes CInt throw.
            mII = CInt(Mid$(mSNumber, 1, 4)) + CInt(Mid$(mSNumber, 5, 4)) + CInt(Mid$(mSNumber, 9, 4)) + 9
            mStep2 = mII * 1999D
            mStep3 = CDec(Mid$(mStep2, 1, 5)) * 1607
            mActivatekey = Mid$(mStep3, 1, 5)
        Catch ex As Exception
            ' On failure only the generic message is shown and mActivatekey keeps its empty value.
            MessageBox.Show(mErrorMSG, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Turns a 12-hex-digit address into a short display code. Each pair is read as hex, 9 is
    ''' added, and the result is written back as hex. The first five and the next two characters of
    ''' the joined text are kept, and myVersionNo is appended.
    ''' </summary>
    Public Function ShowMacaddress(ByVal mMac As String) As String
        'GET MAC
        Try
            Dim mNum As String
            Dim mII, mA, mB As Integer
            Dim mMac1 As String
            Dim mMac2, mMac3, mMac4, mMac5, mMac6 As String
            Dim mHex As String
            Dim mHexreturn As Integer

            ' getMacAddress returns a single space when it finds nothing, which trims to empty and
            ' shows as "NONE".
            If Trim(mMac).Length = 0 Then
                ShowMacaddress = "NONE"
                Exit Function
            End If

            mMac1 = Mid$(mMac, 1, 2)
            mMac2 = Mid$(mMac, 3, 2)
            mMac3 = Mid$(mMac, 5, 2)
            mMac4 = Mid$(mMac, 7, 2)
            mMac5 = Mid$(mMac, 9, 2)
            ' The sixth part starts at position 12, so for a 12-digit address it holds only the
            ' last hex digit, not the last pair.
            mMac6 = Mid$(mMac, 12, 2)

            mHex = ""
            mNum = "9"
            mA = 0
            ' mB is the fixed offset 9 added to every part.
            mB = Convert.ToInt32(mNum, 16)
            mHexreturn = 0
            mHex = ""
            mNum = ""


            For mII = 0 To 5
                If mII = 0 Then mA = Convert.ToInt32(mMac1, 16)
                If mII = 1 Then mA = Convert.ToInt32(mMac2, 16)
                If mII = 2 Then mA = Convert.ToInt32(mMac3, 16)
                If mII = 3 Then mA = Convert.ToInt32(mMac4, 16)
                If mII = 4 Then mA = Convert.ToInt32(mMac5, 16)
                If mII = 5 Then mA = Convert.ToInt32(mMac6, 16)
                mHexreturn = mA + mB
                mHex = Convert.ToString(mHexreturn, 16)
                ' A sum above FF gives three hex digits, and only the last two are kept: FF+9 =
                ' 108 becomes "08". A part below 7 gives a single digit (00+9 = "9"), so the
                ' pieces are not all the same width.
                If Trim(mHex).Length = 3 Then mHex = Mid$(mHex, 2, 2)
                mNum = Trim(mNum) & mHex.ToUpper()
            Next
            ' Example: "001A2B3C4D5E" gives parts 00, 1A, 2B, 3C, 4D, E. These become 9, 23, 34,
            ' 45, 56, 17, joined as "92334455617", so the result is "92334 - 45" followed by
            ' myVersionNo.
            mNum = Mid$(mNum, 1, 5) & " - " & Mid$(mNum, 6, 2) & myVersionNo

            ShowMacaddress = mNum
        Catch ex As Exception
            ' A non-hex part makes Convert.ToInt32 throw, and that also ends as "NONE".
            ShowMacaddress = "NONE"
        End Try
    End Function

    ''' <summary>
    ''' Checks at most the first ten network interfaces in order and returns the physical address of
    ''' the first one named exactly "Ethernet" or "Wi-Fi".
    ''' </summary>
    Public Function getMacAddress()
        Try

            Dim nI As Integer = 0
            Dim Id As String
            Dim MacAdr As String = ""

            While nI < 10

                ' The interface list is fetched again on every pass; indexing past its end throws
                ' and ends in the Catch with a single space.
                Dim NetworkInterface As NetworkInterface() = System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
                MacAdr = ""
                MacAdr = NetworkInterface(nI).GetPhysicalAddress().ToString()

                ' The first interface with an empty physical address stops the search, so
                ' interfaces after it are never checked.
                If Trim(MacAdr).Length = 0 Then Exit While

                Id = NetworkInterface(nI).Name.ToString()

                If Trim(Id) = "Ethernet" Then
                    getMacAddress = MacAdr
                    Exit Function
                End If
                If Trim(Id) = "Wi-Fi" Then
                    getMacAddress = MacAdr
                    Exit Function
                End If
                nI = nI + 1

            End While
            ' A single space, not an empty string, means no match; ShowMacaddress trims it and
            ' shows "NONE".
            getMacAddress = " "

        Catch ex As Exception
            getMacAddress = " "
        End Try
    End Function

    Private Sub Btnlogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnlogin.Click

        Chkpass()

    End Sub

    ''' <summary>
    ''' Validates the user and password, optionally the activation key, then on success calls
    ''' SetCompany, stores "usercode - username" in myFormParameterStrA and closes. Every failure
    ''' path raises mCount and leaves myFormParameterStrA empty.
    ''' </summary>
    Private Sub Chkpass()
        Dim mSqlstr, mPass, mUser, mName As String
        Dim mI, mLen As Integer
        Dim mSqldr As OleDb.OleDbDataReader
        Dim mSqldr1 As SqlClient.SqlDataReader
        Dim mSqldr2 As MySql.Data.MySqlClient.MySqlDataReader

        ' Empty user or password fields count as failed attempts before the database is opened.
        If Trim(ComboUserName.Text).Length = 0 Then
            MessageBox.Show(mNouserMSG, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            mCount = mCount + 1
            If mCount > 3 Then Me.Close()

            Exit Sub
        End If
        If Trim(TxtPassword.Text).Length = 0 Then
            MessageBox.Show(mNopassMSG, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            mCount = mCount + 1
            If mCount > 3 Then Me.Close()
            Exit Sub
        End If
        Select Case myModule.myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        mSqlstr = ""
        mPass = ""
        mUser = ""
        mName = ""

        Try

            mLen = ComboUserName.Text.Length
            If mLen = 0 Then
                MessageBox.Show(mNouserMSG, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            ' Takes the code from a "code : name" item. For "A01 : Admin" the colon is at 5 and
            ' Mid(1, 3) gives "A01". The last colon wins, and text without a colon leaves mUser
            ' empty, so no row matches.
            For mI = 1 To mLen
                If Mid$(ComboUserName.Text, mI, 1) = ":" Then
                    mUser = Trim(Mid$(ComboUserName.Text, 1, mI - 2))
                End If
            Next
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mSqlstr = "Select * From Usercode Where Usercode=@Usercode"

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlstr
                .Connection = myConn
                .Parameters.AddWithValue("@Usercode", mUser)
                ' The reader is opened on the shared command just built; Read is called before
                ' HasRows, so the fields are read from the first row.
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mUser = mySqldr.Item("Usercode")
                mName = mySqldr.Item("Username")
                ' A blank stored password leaves mPass empty, which can never equal TxtPassword
                ' because an empty password was rejected above.
                If Trim(mySqldr.Item("Passwords")).Length > 0 Then
                    ' The stored password goes through myModule.ShowDecode with myKey before it is
                    ' compared as plain text.
                    mPass = myModule.ShowDecode(mySqldr.Item("Passwords"), myKey)
                End If
            End If
            myConn.Close()
            ' PassWord ส่วนผู้ดูแลระบบ
            If Trim(ComboUserName.Text) = "NS" Then
                If TxtPassword.Text = "<MASTER-PASSWORD>" Then
                    myUserCode = "NS"
                    myUserName = "Prisarix"
                    myModule.myFormParameterStrA = ""
                    ' The same key handling as the normal path follows: an empty or wrong key
                    ' counts as a failure, and a matching key writes the activation file before
                    ' company setup.
                    If myActivate = "Y" Then
                        If Trim(TxtKey.Text).Length = 0 Then
                            mCount = mCount + 1
                            myModule.myFormParameterStrA = ""
                            MessageBox.Show(mActivateMSG, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            If mCount > 3 Then Me.Close()
                            Exit Sub
                        Else
                            ' ModifyFile runs before SetCompany, so the activation file is written
                            ' even if the company setup then reports an error.
                            If TxtKey.Text = mActivatekey Then
                                ModifyFile(myXFile)
                                SetCompany()
                                myModule.myFormParameterStrA = myUserCode & " - " & myUserName
                                Me.Close()
                                Exit Sub
                            Else
                                mCount = mCount + 1
                                myModule.myFormParameterStrA = ""
                                MessageBox.Show(mActivateMSG, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                If mCount > 3 Then Me.Close()
                                Exit Sub
                            End If
                        End If
                    Else
                        myModule.myFormParameterStrA = myUserCode & " - " & myUserName
                        SetCompany()
                        Me.Close()
                        Exit Sub
                    End If
                End If
            End If

            ' For normal users the decoded password must match the typed text exactly, including
            ' case and spaces.
            If mPass = TxtPassword.Text Then
                myUserCode = mUser
                myUserName = mName

                myModule.myFormParameterStrA = ""
                If myActivate = "Y" Then
                    If Trim(TxtKey.Text).Length = 0 Then
                        mCount = mCount + 1
                        myModule.myFormParameterStrA = ""
                        MessageBox.Show(mActivateMSG, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        If mCount > 3 Then Me.Close()
                        Exit Sub
                    Else
                        If TxtKey.Text = mActivatekey Then
                            ModifyFile(myXFile)
                            SetCompany()
                            myModule.myFormParameterStrA = myUserCode & " - " & myUserName
                            Me.Close()
                            Exit Sub
                        Else
                            ' A wrong key in this branch does not Exit Sub, but nothing follows
                            ' the If, so it ends the same way as the other failures.
                            mCount = mCount + 1
                            myModule.myFormParameterStrA = ""
                            MessageBox.Show(mActivateMSG, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            If mCount > 3 Then Me.Close()
                        End If
                    End If
                Else
                    SetCompany()
                    myModule.myFormParameterStrA = myUserCode & " - " & myUserName
                    Me.Close()
                    Exit Sub
                End If
            Else
                mCount = mCount + 1
                MessageBox.Show(mNopassMSG, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                myModule.myFormParameterStrA = ""
                If mCount > 3 Then Me.Close()
                Exit Sub
            End If
        Catch ex As Exception
            MessageBox.Show(mErrorMSG, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Fixes the working day and round, loads the branch's Company settings into module fields, and
    ''' adjusts Frm_main. It then loads account codes if linked, saves the day and round back to
    ''' Company, and trims old log rows. Finally it writes an "A" entry to the program log inside
    ''' its own transaction.
    ''' </summary>
    Private Sub SetCompany()
        Dim mSqldr As OleDb.OleDbDataReader
        Dim mSqldr1 As SqlClient.SqlDataReader
        Dim mSqldr2 As MySql.Data.MySqlClient.MySqlDataReader
        Dim mClearDate, mCleartoDate As Date

        Dim mSqlstr As String

        ' Without round work the day is always today and the round empty, whatever the hidden
        ' pickers hold.
        If myWorkround = "Y" Then
            myRoundcode = ComboRoundcode.Text
            myTransday = TxtTransday.DateTime
        Else
            myRoundcode = ""
            myTransday = Now.Date
        End If
        Select Case myModule.myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        mSqlstr = ""
        Try

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mSqlstr = "Select * From Company Where BranchNo = @BranchNo"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlstr
                .Connection = myConn
                .Parameters.AddWithValue("@BranchNo", myBranchNo & "")
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                myCompanyName = mySqldr.Item("Companyname")
                myCompanySName = mySqldr.Item("Companyshortname")
                myCompanyBranchcode = Trim(mySqldr.Item("Companybranchcode"))
                myCompanyAddr1 = mySqldr.Item("Companyaddr1")
                myCompanyAddr2 = mySqldr.Item("Companyaddr2")
                myCompanyTel = mySqldr.Item("Companytel")
                myCompanyFax = mySqldr.Item("Companyfax")
                myCompanyMail = mySqldr.Item("Companymail")
                myCompanyWeb = mySqldr.Item("Companyweb")
                myCompanyTax = mySqldr.Item("Companytax")
                myCompanyReg = mySqldr.Item("Companyreg")
                mySetTax = mySqldr.Item("Settax")
                myTaxrate = mySqldr.Item("Taxrate")
                myRunDoc = mySqldr.Item("Runningdoc")
                myRunDigit = mySqldr.Item("Runningdigit")
                myClearText = mySqldr.Item("Cleartext")
                mySeekauto = mySqldr.Item("Seekauto")
                myLogclear = mySqldr.Item("Logclear")
                myFormcolor = mySqldr.Item("Formcolor")
                mySetbarcode = mySqldr.Item("Setbarcode")
                myPricetype = mySqldr.Item("Pricetype")
                myPrintbilltype = mySqldr.Item("Printbilltype")
                myPrintbillpreview = mySqldr.Item("Printbillpreview")
                myBilltaxfile1 = mySqldr.Item("Billtaxfile1")
                myBilltaxfile2 = mySqldr.Item("Billtaxfile2")
                myBilltaxfile3 = mySqldr.Item("Billtaxfile3")
                myBilltaxfile4 = mySqldr.Item("Billtaxfile4")
                myBilltaxfile5 = mySqldr.Item("Billtaxfile5")
                myBilltmpfile1 = mySqldr.Item("Billtmpfile1")
                myBilltmpfile2 = mySqldr.Item("Billtmpfile2")
                myPOSPrintbilltype = mySqldr.Item("POSPrintbilltype")
                myPOSBilltaxfile = mySqldr.Item("POSBilltaxfile")
                myPOSBilltmpfile = mySqldr.Item("POSBilltmpfile")
                myPOSBilladv = mySqldr.Item("POSBilladv")
                myPOSPrintbillpreview = mySqldr.Item("POSPrintbillpreview")
                myPOSPrintnow = mySqldr.Item("POSPrintnow")
                myStdayprocess = mySqldr.Item("Stdayprocess")
                myLinkaccount = mySqldr.Item("Linkaccount")
                myPointchg = mySqldr.Item("Pointchg")
                myPointmoney = mySqldr.Item("Pointmoney")
                myDigitalscale = mySqldr.Item("Digitalscale")
                myDigitalstcode = mySqldr.Item("Digitalstcode")
                myDigitalprice = mySqldr.Item("Digitalprice")
                myCalcStockTotal = mySqldr.Item("Calcstocktotal")

                ' A Linkaccount value of "0" hides the account menus on Frm_main, and the
                ' Setaccount query below is skipped.
                If myLinkaccount = "0" Then
                    Frm_main.mnuAccDBConnect.Visible = False
                    Frm_main.mnuSetaccount.Visible = False
                Else
                    Frm_main.mnuAccDBConnect.Visible = True
                    Frm_main.mnuSetaccount.Visible = True
                End If

                If myWorkBranch = "N" Then
                    Frm_main.mnuBranchcode.Visible = False
                End If
                ' Only Formcolor values 1, 2 and 3 change the style; any other value leaves
                ' Frm_main's style as it was.
                If myFormcolor = "1" Then
                    Frm_main.StyleManager.ManagerStyle = DevComponents.DotNetBar.eStyle.Office2007Black
                End If
                If myFormcolor = "2" Then
                    Frm_main.StyleManager.ManagerStyle = DevComponents.DotNetBar.eStyle.Office2007Silver
                End If
                If myFormcolor = "3" Then
                    Frm_main.StyleManager.ManagerStyle = DevComponents.DotNetBar.eStyle.Office2007Blue
                End If
                ' The main title shows the machine number and, with round work, the chosen
                ' transaction day. Without round work and without a machine number, the title is
                ' left unchanged.
                If myWorkround = "Y" Then
                    If Trim(myMachineNo).Length > 0 Then
                        Frm_main.Text = "SolveBex.NET  [ " & myMachineNo & " : " & TxtTransday.Text & " ]"
                    Else
                        Frm_main.Text = "SolveBex.NET  [ " & TxtTransday.Text & " ]"
                    End If
                Else
                    If Trim(myMachineNo).Length > 0 Then
                        Frm_main.Text = "SolveBex.NET  [ " & myMachineNo & " ]"
                    End If
                End If
            End If
            mySqldr.Close()

            If myLinkaccount <> "0" Then
                mSqlstr = "Select * From Setaccount "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSqlstr
                    .Connection = myConn
                    .Parameters.Clear()
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    ' The account codes are read only when Saletaxacc is not null, and that single
                    ' check guards all eleven columns.
                    If IsDBNull(mySqldr.Item("Saletaxacc")) = False Then
                        mySaletaxacc = mySqldr.Item("Saletaxacc")
                        myBuytaxacc = mySqldr.Item("Buytaxacc")
                        mySaleacc = mySqldr.Item("Saleacc")
                        myBuyacc = mySqldr.Item("Buyacc")
                        myCashacc = mySqldr.Item("Cashacc")
                        myPurchasediscountacc = mySqldr.Item("Purchasediscountacc")
                        mySalediscountacc = mySqldr.Item("Salediscountacc")
                        mySalereturnacc = mySqldr.Item("Salereturnacc")
                        myPurchasereturnacc = mySqldr.Item("Purchasereturnacc")
                        myArholdtaxacc = mySqldr.Item("Arholdtaxacc")
                        myApholdtaxacc = mySqldr.Item("Apholdtaxacc")
                    End If
                End If
                mySqldr.Close()
            End If

            ' Update Transday    
            mSqlstr = "Update Company Set "
            ' The day is put into the SQL text as CheckDate's string, while the round and branch
            ' go in as parameters.
            mSqlstr = mSqlstr & "Transday='" & myModule.CheckDate(myTransday) & "',"
            mSqlstr = mSqlstr & "Roundcode=@Roundcode "
            mSqlstr = mSqlstr & "Where BranchNo=@BranchNo"
            ' Update 
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlstr
                .Connection = myConn
                ' The command is given the shared myTr, whatever it currently holds, before the
                ' update runs.
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Roundcode", ComboRoundcode.Text)
                .Parameters.AddWithValue("@BranchNo", myBranchNo & "")
                .ExecuteNonQuery()
            End With

            ' A Logclear of N days becomes the offset 1−N, which is stored back in myLogclear. For
            ' N = 30 the offset is −29, so rows dated from 1 Jan 2012 up to 29 days ago are
            ' deleted, and the last 29 days plus today are kept.
            If myLogclear > 0 Then
                myLogclear = 1 - (myLogclear)
                mClearDate = #1/1/2012#
                ' Clear program log before x day
                mCleartoDate = DateAdd(DateInterval.Day, myLogclear, Now.Date)
                ' Database type 0 gets SeekDate's text unquoted, while the other types get
                ' CheckDate's text inside quotes.
                If myModule.myDatabasetype = 0 Then
                    mSqlstr = "Delete From Programlog Where Days Between " & myModule.SeekDate(mClearDate) & " And " & myModule.SeekDate(mCleartoDate) & ""
                Else
                    mSqlstr = "Delete From Programlog Where Days Between '" & myModule.CheckDate(mClearDate) & "' And '" & _
                                myModule.CheckDate(mCleartoDate) & "'"
                End If
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSqlstr
                    .Connection = myConn
                    .Parameters.Clear()
                    .ExecuteNonQuery()
                End With

            End If

            ' A fresh command is created for each provider so the log call starts without the
            ' earlier parameters and transaction setting. The transaction is committed right after
            ' the matching SaveLog call.
            Select Case myModule.myDatabasetype
                Case 0
                    myCmd = New OleDb.OleDbCommand
                    Dim mTr As OleDb.OleDbTransaction         ' เพิ่ม Transaction Object
                    mTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)    ' เริ่ม Transaction
                    myModule.SaveLogAccess(Me.Text, Me.Name, myModule.myUserCode, "A", myModule.myUserName, myConn, myCmd, mTr)
                    mTr.Commit()
                Case 1
                    myCmd = New SqlClient.SqlCommand
                    Dim mTr As SqlClient.SqlTransaction         ' เพิ่ม Transaction Object
                    mTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)    ' เริ่ม Transaction
                    myModule.SaveLogSQLServer(Me.Text, Me.Name, myModule.myUserCode, "A", myModule.myUserName, myConn, myCmd, mTr)
                    mTr.Commit()
                Case 2
                    myCmd = New MySql.Data.MySqlClient.MySqlCommand
                    Dim mTr As MySql.Data.MySqlClient.MySqlTransaction         ' เพิ่ม Transaction Object
                    mTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)    ' เริ่ม Transaction
                    myModule.SaveLogMySQL(Me.Text, Me.Name, myModule.myUserCode, "A", myModule.myUserName, myConn, myCmd, mTr)
                    mTr.Commit()
            End Select

            myConn.Close()

        Catch ex As Exception
            ' An error anywhere shows its message and closes the connection. Settings already
            ' copied into the module fields and Frm_main stay as they are.
            MessageBox.Show(mErrorMSG & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Writes the activation file. The first line is the prefix, four 3-character slices of the
    ''' serial (chars 1–3, 5–7, 9–11, 13–15) and the suffix, with every character's code raised by
    ''' 13. After it come 20 repeats of a fixed block of 20 lines.
    ''' </summary>
    Private Sub ModifyFile(ByVal xFile As String)
        Try
            Dim mA, mReturn As String
            Dim mII As Integer
            Dim mS1 As String = ""
            Dim mFullname As String
            Dim mTextPass As String
            Dim mI As Integer

            ' myFilepath is joined to the file name with no separator added, so it has to end with
            ' one.
            mFullname = myFilepath & xFile

            mReturn = Mid$(LabelShowSN.Text, 1, 3) & Mid$(LabelShowSN.Text, 5, 3) & Mid$(LabelShowSN.Text, 9, 3) & Mid$(LabelShowSN.Text, 13, 3)
            mTextPass = "<ACTIVATION-PREFIX>" & mReturn & "<ACTIVATION-SUFFIX>"

            For mI = 1 To mTextPass.Length
                mA = Mid$(mTextPass, mI, 1)
                ' The shift uses AscW and Chr, so each output character is the input character's
                ' code plus 13.
                mA = Chr(AscW(mA) + 13)
                mS1 = mS1 & mA
            Next

            ' Create file.
            Using objWriter As IO.StreamWriter = IO.File.CreateText(mFullname)

                objWriter.WriteLine(mS1)

                ' Write a line of text.
                For mII = 0 To 19
                    objWriter.WriteLine("E?=Bnzo�[n{|�|s�>F8359349v{p:xq>=E?=B>=>:{|np�v�n�r=>?=?>=B?=EX>r")
                    objWriter.WriteLine("rxweE?�B>=xe,:|np�v�5934954olkgxe,:|np�6985695869g6fglfkglfkg568598")
                    objWriter.WriteLine("p54?nzo�[n{X|�yerqo99JO454589pE?�B>=xe,:|np�v�n�9g6.fglfkgB?=�As>1")
                    objWriter.WriteLine("??=?nzo86435ks�>��F�v{p:{|np=?>=E?�B>=xe,:|np�v�n�r=>�)?>=B?=ss>s")
                    objWriter.WriteLine("]" & Chr(127) & "|t" & Chr(127) & "nzo�[n{|�|s�>FEW�v{pr==>B>E?B?=?==A:{|np�v�n�r=>?=?>=B?=EQ=D")
                    objWriter.WriteLine("p54E?�B>=xe,:|np�v�59345835ks�>��F�v{p:fglfkg5685986sdddddser456")
                    objWriter.WriteLine("|np�v�n�r=>�)?>35so99JO454589pE?�lfkyerqfkglfl>zlfkyerqfkglfl>zn�9g")
                    objWriter.WriteLine("Xix=Bnzo�[n{|�|s�>FFF�v{p:{|nddrrFfererers>=>np�v�n�r=>?=?>=B?=EX>=")
                    objWriter.WriteLine("rxweE?�B>=xe,:|np�v�5934954olkgf88945ks�>��F�v{p:{|sglfkglfkg568598")
                    objWriter.WriteLine("p54E?�B>=xe,:|np�v�59345835ks�>��F�v{p:fglfkg5685986sdddddser456")
                    objWriter.WriteLine("??=?nzo86435ks�>��F�v{p:{|np=?>=E?�B>=xe,:|np�v�n�r=>�)?>=B?=ss>s")
                    objWriter.WriteLine("Xix=Bnzo�[n{|�|s�>FFF�v{p:{|nddrrFfererers>=>np�v�n�???=?>=B?=XZ>JK")
                    objWriter.WriteLine("E?=Bnzo�[n{|�|s�>F8359349v{p:xq>=E?=B>=>:{|np�v�n�r=>?=?>=B?=EX>r")
                    objWriter.WriteLine("p54E?�B>=xe,:|np�v�59345835ks�>��F�v{p:fglfkg5685986sdddddser411")
                    objWriter.WriteLine("Xix=Bnzo�[n{|�|s�>FFF�v{p:{|nddrrFfererers>=>np�v�n�???=?>=B?=XZ>JK")
                    objWriter.WriteLine("E?=Bnzo�[n{|�|s�>F8359349v{p:xq>=E?=B>=>:{|np�v�n�r=>?=?>=B?=EX>r")
                    objWriter.WriteLine("p54E?�B>=xe,:|np�v�59345835ks�>��F�v{p:fglfkg5685986sdddddser456")
                    objWriter.WriteLine("Xix=Bnzo�[n{|�|s�>LFC�v{p:{|nddrrFfererers>=>np�v�n�???=?>=B?=XZ>JK")
                    objWriter.WriteLine("|np�v�n�r=>�)?>35so99JO454589pE?�lfkyerqfkglfl>zlfkyerqfkglfl>zn�9g")
                    objWriter.WriteLine("rxweE?�B>=xe,:|np�v�5934954olkgxe,:|np�6985695869g6fglfkglfkg568598")
                Next

                objWriter.Close()
            End Using
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Leaving the key box runs the full login check, so it counts toward the three attempts just
    ''' like pressing the login button.
    ''' </summary>
    Private Sub TxtKey_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtKey.Leave
        Chkpass()
    End Sub

    ''' <summary>
    ''' Queries WMI Win32_Processor. If several processors are listed, the last one's values win.
    ''' The result is the last five characters of the processor ID, " - ", then the maximum clock
    ''' speed and the core count joined with no separator.
    ''' </summary>
    Private Function GetCPU() As String
        Dim searcher As System.Management.ManagementObjectSearcher
        Dim info As System.Management.ManagementObjectCollection
        Dim caption As System.Management.ManagementObject
        Dim vProcessorID As String = ""
        Dim vProcessorspeed As String = ""
        Dim vProcessorcore As String = ""
        Dim mComyear As String = ""
        Dim mComyearLen As Integer

        Try

            searcher = New ManagementObjectSearcher("Select * From Win32_Processor")

            info = searcher.Get()

            For Each caption In info
                vProcessorID = caption.Item("ProcessorID")
                vProcessorspeed = caption.Item("MaxClockSpeed")
                vProcessorcore = caption.Item("NumberOfCores")
            Next

            info.Dispose()
            info = Nothing
            searcher.Dispose()
            searcher = Nothing
            caption.Dispose()
            caption = Nothing

            If Trim(vProcessorID).Length > 0 And Trim(vProcessorspeed).Length > 0 And Trim(vProcessorcore).Length > 0 Then
                mComyearLen = Trim(vProcessorID).Length
                ' Mid from length−4 returns the final five characters. For example, an ID of
                ' "BFEBFBFF000906EA" with 3600 and 4 gives "906EA - 36004".
                mComyear = Mid$(vProcessorID, mComyearLen - 4, mComyearLen) & " - " & Trim(vProcessorspeed) & Trim(vProcessorcore)
            Else
                ' If any of the three values is blank, the summary is "NONE".
                mComyear = "NONE"
            End If
            GetCPU = mComyear

        Catch ex As Exception
            ' A WMI failure shows its message and also returns "NONE", so the ID label still gets
            ' built.
            MessageBox.Show("Error : " & ex.Message)
            vProcessorID = ""
            vProcessorspeed = ""
            vProcessorcore = ""
            GetCPU = "NONE"
        End Try

    End Function

    ''' <summary>
    ''' Double-clicking the picture opens Frm_readcpuid as a modal dialog owned by this form.
    ''' </summary>
    Private Sub PictureBox_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox.DoubleClick
        Dim mDlg As New Frm_readcpuid

        mDlg.ShowDialog(Me)
    End Sub
End Class
