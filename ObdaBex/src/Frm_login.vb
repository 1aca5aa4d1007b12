Imports System.IO
Imports System.Management

''' <summary>
''' Login form shown at startup. It loads the user list and the company's working day and round from
''' the database, and checks the password and, when required, an activation key. On success it fills
''' the shared session globals and the main form. On success myFormParameterStrA holds "code -
''' name"; after a failed check it is left empty.
''' </summary>
Public Class Frm_login
    ''' <summary>
    ''' Counts failed attempts starting from 1. Every failure adds one and the form closes once the
    ''' count exceeds 3, so the third failure (count 4) closes it.
    ''' </summary>
    Dim mCount As Integer = 1
    ''' <summary>
    ''' Expected activation key computed by GetActivatekey from the serial on LabelShowSN; Chkpass
    ''' compares TxtKey against it. It stays empty if that computation fails.
    ''' </summary>
    Dim mActivatekey As String = ""
    ''' <summary>
    ''' Thai default messages; SetLanguage swaps in English ones when myLanguage is not "TH".
    ''' </summary>
    Dim mNouserMSG As String = "กรุณาเลือกรหัสผู้ใช้งานโปรแกรม โปรดตรวจสอบ ! "
    Dim mErrorMSG As String = "ไม่สามารถจัดการข้อมูล โปรดตรวจสอบ ! "
    Dim mNopassMSG As String = "รหัสผ่านไม่ถูกต้อง โปรดตรวจสอบ ! "
    Dim mActivateMSG As String = "รหัส สำหรับ Activate โปรแกรมไม่ถูกต้อง โปรดตรวจสอบ ! "
    ''' <summary>
    ''' Toggled by PictureBox_DoubleClick to alternate LabelShowID between the CPU-only text and the
    ''' MAC-based text.
    ''' </summary>
    Dim mShowCPU As Boolean = False

    ''' <summary>
    ''' Lets the keyboard drive the form: Enter and Down move focus forward, Up moves it back with
    ''' Shift+Tab, and F9 closes the form.
    ''' </summary>
    Private Sub Frm_login_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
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

    Private Sub Frm_login_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        ' KeyDown has already turned Enter into a Tab, so the Enter character is marked handled
        ' here to keep the focused control from processing it as well.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Adds a parameter to the shared myCmd and returns the placeholder to splice into the SQL
    ''' text. OleDb (type 0) binds "?" by position, so SqlParam calls must happen in the same order
    ''' the placeholders appear. Callers must clear myCmd.Parameters between statements, or leftover
    ''' parameters get bound to the next one.
    ''' </summary>
    Private Function SqlParam(ByVal mName As String, ByVal mValue As Object) As String
        Dim mParam As Object = myCmd.CreateParameter()
        mParam.ParameterName = "@" & mName
        mParam.Value = mValue
        myCmd.Parameters.Add(mParam)
        If myDatabasetype = 0 Then
            Return "?"
        End If
        Return "@" & mName
    End Function

    ''' <summary>
    ''' Sets the title from the edition and creates provider objects for the configured database
    ''' type. It fills the user and round lists, loads the branch's working day and round, and shows
    ''' the machine identification text used for activation.
    ''' </summary>
    Private Sub Frm_login_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim mSql As String
        If myEdition = "L" Then
            Text = "Program Login : Lite Edition"
        End If
        If myEdition = "S" Then
            If myDatabasetype = 0 Then
                Text = "Program Login : Standard Edition"
            Else
                Text = "Program Login : Server Edition"
            End If
        End If
        If myEdition = "E" Then
            Text = "Program Login : Enterpise Edition"
        End If
        myFormParameterStrA = ""

        ' 0 selects OleDb, 1 SQL Server and 2 MySQL. Every later query in this form goes through
        ' the myConn and myCmd chosen here or recreated the same way.
        Select Case myDatabasetype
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

        mSql = ""
        LabelShowSN.Text = ""
        LabelShowID.Text = ""
        TxtKey.Text = ""

        LabelShowID.Text = "[ " & mySID & " : " & LabelShowID.Text & " ]"
        ' The serial must be on LabelShowSN before GetActivatekey runs, because both it and
        ' ModifyFile read their characters from this label.
        LabelShowSN.Text = Trim(mySN)

        GetActivatekey()
        ' When activation is required, the key entry controls are shown and the picture is hidden;
        ' otherwise the key controls are hidden and the picture is moved to (159, 1).
        If myActivate = "Y" Then
            LabelSN.Visible = True
            LabelID.Visible = True
            LabelShowSN.Visible = True
            LabelShowID.Visible = True
            LabelKey.Visible = True
            TxtKey.Visible = True
            BtnActivate.Visible = True
            GroupBoxActivate.Visible = True
            PictureBoxLogin.Visible = False
        Else
            LabelSN.Visible = False
            LabelID.Visible = False
            LabelShowSN.Visible = False
            LabelShowID.Visible = False
            LabelKey.Visible = False
            TxtKey.Visible = False
            BtnActivate.Visible = False
            GroupBoxActivate.Visible = False
            PictureBoxLogin.Location = New Point(159, 1)
            PictureBoxLogin.Visible = True
        End If

        Try
            With myConn
                ' myConn is shared with other methods, so an open connection is closed before its
                ' connection string is reset.
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Lists only users flagged Prguser='Y' for this branch. Each item is "code : name",
            ' and Chkpass later recovers the code by splitting on the colon.
            mSql = "Select * From Usercode Where Prguser='Y' And BranchNo=" & SqlParam("BranchNo", myBranchNo) & " Order By Usercode"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            If mySqldr.HasRows = True Then
                Do While mySqldr.Read
                    ComboUserName.Items.Add(mySqldr.Item("Usercode") & " : " & mySqldr.Item("Username"))
                Loop
                ComboUserName.SelectedIndex = 0
            End If
            ' The reader must be closed before myCmd runs another reader on the same connection.
            ' The BranchNo parameter is cleared so the Roundcode query runs with no parameters.
            mySqldr.Close()
            myCmd.Parameters.Clear()

            mSql = "Select * From Roundcode  Order By Roundcode"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            If mySqldr.HasRows = True Then
                Do While mySqldr.Read
                    ComboRoundcode.Items.Add(mySqldr.Item("Roundcode"))
                Loop
                ComboRoundcode.SelectedIndex = 0
            End If
            mySqldr.Close()

            mSql = "Select * From Company Where BranchNo=" & SqlParam("BranchNo", myBranchNo)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                mySqldr = .ExecuteReader
                ' The command has already executed, so clearing parameters here only prepares
                ' myCmd for later statements.
                .Parameters.Clear()
            End With
            ' Only the first Company row for the branch is used. With no row, the day defaults to
            ' today, the round to blank and myWorkround to "N".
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
            ' The day and round controls are only shown when the branch works in rounds.
            ' SetCompany reads them only in that case too.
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

            ' Runs after the database work, so an error raised earlier in Load, or by
            ' GetActivatekey, is reported with the Thai message text.
            SetLanguage()
            Dim mCPU As String = GetCPU()
            LabelShowID.Text = ShowMacaddress(getMacAddress())
            ' Final identification text has the form "[ SID : cpu - mac ]", built from GetCPU and
            ' the formatted MAC.
            LabelShowID.Text = "[ " & mySID & " : " & mCPU & " - " & LabelShowID.Text & " ]"

        Catch ex As Exception
            ' Lists filled before the failure keep their items; the connection is closed so the
            ' next operation can reopen it.
            MessageBox.Show(mErrorMSG & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' "TH" keeps the Thai defaults and sets only the button tooltip. Any other language switches
    ''' the labels, tooltip and all four messages to English.
    ''' </summary>
    Private Sub SetLanguage()
        If myLanguage = "TH" Then
            ToolTip.SetToolTip(Me.Btnlogin, "ตกลง")
        Else
            LbTransday.Text = "Transaction day"
            LbRoundcode.Text = "Round code"
            ToolTip.SetToolTip(Me.Btnlogin, "OK")
            mNouserMSG = "Please select user code ! "
            mErrorMSG = "Error ! "
            mNopassMSG = "Password not correct ! "
            mActivateMSG = "Activate code not correct ! "
        End If
    End Sub

    ''' <summary>
    ''' Builds a 12-character string from serial positions 6-7, 14-15, 9-10, 3, 5, 1-2, 11 and 13.
    ''' It then adds its three 4-digit chunks plus 9 and multiplies by 1999, keeps the first five
    ''' digits and multiplies by 1607. The first five digits of that product become the key.
    ''' Example: chunks 1234, 5678 and 9012 give 15933, then 31850067, then 31850 × 1607 = 51182950,
    ''' so the key is "51182".
    ''' </summary>
    Private Sub GetActivatekey()
        Try
            Dim mMainkey As String = Mid(LabelShowSN.Text, 6, 2) & Mid(LabelShowSN.Text, 14, 2) & Mid(LabelShowSN.Text, 9, 2) & Mid(LabelShowSN.Text, 3, 1) & Mid(LabelShowSN.Text, 5, 1) & Mid(LabelShowSN.Text, 1, 2) & Mid(LabelShowSN.Text, 11, 1) & Mid(LabelShowSN.Text, 13, 1)
            mMainkey = Trim(mMainkey)
            ' CInt throws if a chunk is empty or not numeric, for example with a short serial. The
            ' Catch then shows the error and mActivatekey stays empty.
            Dim mSmkey As Integer = CInt(Mid(mMainkey, 1, 4)) + CInt(Mid(mMainkey, 5, 4)) + CInt(Mid(mMainkey, 9, 4)) + 9
            Dim mK1 As Decimal = CDec(mSmkey) * 1999
            Dim mK2 As Decimal = CDec(Mid(CStr(mK1), 1, 5)) * 1607
            mActivatekey = Mid(CStr(mK2), 1, 5)
        Catch
            MessageBox.Show(mErrorMSG, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Formats the MAC string from getMacAddress, expected as hex digits without separators, into
    ''' the display code. Blank input or any parsing error returns "NONE".
    ''' </summary>
    Public Function ShowMacaddress(ByVal mMac As String) As String
        Try
            If Trim(mMac).Length = 0 Then
                Return "NONE"
            End If
            Dim mStr1 As String = Mid(mMac, 1, 2)
            Dim mStr2 As String = Mid(mMac, 3, 2)
            Dim mStr3 As String = Mid(mMac, 5, 2)
            Dim mStr4 As String = Mid(mMac, 7, 2)
            Dim mStr5 As String = Mid(mMac, 9, 2)
            Dim mStr6 As String = Mid(mMac, 12, 2)
            Dim mTmp As String = ""
            Dim mChkstr As String = "9"
            Dim mChk1 As Integer = 0
            Dim mChk2 As Integer = Convert.ToInt32(mChkstr, 16)
            Dim mSum As Integer = 0
            Dim mSumch As String = ""
            Dim mResult As String = ""
            ' Each two-character piece is read as hex and has 9 added, then is written back as
            ' hex. Three-digit results keep only their last two digits. Examples: "FF" gives 255 +
            ' 9 = 264, "108", kept as "08"; "0A" gives 19, "13"; "00" gives 9, a single "9", so
            ' piece lengths can vary.
            For i As Integer = 0 To 5
                If i = 0 Then mChk1 = Convert.ToInt32(mStr1, 16)
                If i = 1 Then mChk1 = Convert.ToInt32(mStr2, 16)
                If i = 2 Then mChk1 = Convert.ToInt32(mStr3, 16)
                If i = 3 Then mChk1 = Convert.ToInt32(mStr4, 16)
                If i = 4 Then mChk1 = Convert.ToInt32(mStr5, 16)
                If i = 5 Then mChk1 = Convert.ToInt32(mStr6, 16)
                mSum = mChk1 + mChk2
                mSumch = Convert.ToString(mSum, 16)
                If Trim(mSumch).Length = 3 Then
                    mSumch = Mid(mSumch, 2, 2)
                End If
                mTmp = Trim(mTmp) & mSumch.ToUpper
            Next
            ' The result is the first five characters, " - ", characters 6 and 7, then myVersionNo
            ' appended directly.
            mResult = Mid(mTmp, 1, 5) & " - " & Mid(mTmp, 6, 2) & myVersionNo
            Return mResult
        Catch
            Return "NONE"
        End Try
    End Function

    ''' <summary>
    ''' Looks through at most the first ten network interfaces and returns the physical address of
    ''' the first one named exactly "Ethernet" or "Wi-Fi". It stops early at an interface with an
    ''' empty address. Declared without As, so it returns Object, always a String here.
    ''' </summary>
    Public Function getMacAddress()
        Try
            Dim x As Integer = 0
            Dim mCurMcaddress As String
            Dim mMainMcaddress As String
            For x = 0 To 9
                ' The interface list is fetched again on every pass. Having fewer than x+1
                ' interfaces makes nics(x) throw, which the Catch turns into " ".
                Dim nics() As System.Net.NetworkInformation.NetworkInterface = System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces
                mCurMcaddress = ""
                mCurMcaddress = nics(x).GetPhysicalAddress().ToString

                If Trim(mCurMcaddress).Length = 0 Then Exit For

                mMainMcaddress = nics(x).Name.ToString
                If Trim(mMainMcaddress) = "Ethernet" Then
                    Return mCurMcaddress
                ElseIf Trim(mMainMcaddress) = "Wi-Fi" Then
                    Return mCurMcaddress
                End If

            Next
            ' A single space, not empty, is returned when nothing matches; ShowMacaddress trims it
            ' and shows "NONE".
            Return " "
        Catch
            Return " "
        End Try
    End Function

    Private Sub Btnlogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnlogin.Click
        Chkpass()
    End Sub
    ''' <summary>
    ''' Validates the input, looks up the selected user and compares the decoded stored password. It
    ''' then applies the activation rule and, on success, calls SetCompany and closes the form. Each
    ''' rejection adds to mCount, and the form closes after the third.
    ''' </summary>
    Private Sub Chkpass()

        Dim mLen As Integer
        Dim mSql As String
        Dim i As Integer
        Dim mUsercode As String
        Dim mUsername As String
        Dim mDecodepass As String
        If Trim(ComboUserName.Text).Length = 0 Then
            MessageBox.Show(mNouserMSG, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            mCount += 1
            If mCount > 3 Then Me.Close()
            Exit Sub
        End If
        If Trim(TxtPassword.Text).Length = 0 Then
            MessageBox.Show(mNopassMSG, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            mCount += 1
            If mCount > 3 Then Me.Close()
            Exit Sub
        End If
        Select Case myDatabasetype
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
        mSql = ""
        mUsercode = ""
        mUsername = ""
        mDecodepass = ""
        Try
            mLen = ComboUserName.Text.Length
            If mLen = 0 Then
                MessageBox.Show(mNouserMSG, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            ' Takes the text up to two characters before a colon, which drops the space before it.
            ' The loop runs to the end, so the last colon wins. Example: "001 : Admin" has its
            ' colon at 5, giving Mid(…, 1, 3) = "001". With no colon the code stays "", the lookup
            ' finds nothing and the password check fails.
            For i = 1 To mLen
                If Mid(ComboUserName.Text, i, 1) = ":" Then
                    mUsercode = Trim(Mid(ComboUserName.Text, 1, i - 2))
                End If
            Next
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            mSql = "Select * From Usercode Where Usercode=" & SqlParam("Usercode", mUsercode)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mUsercode = mySqldr.Item("Usercode")
                mUsername = mySqldr.Item("Username")
                If Trim(mySqldr.Item("Passwords")).Length > 0 Then
                    mDecodepass = ShowDecode(mySqldr.Item("Passwords"), myKey)
                End If
            End If
            ' The connection is closed before any outcome; SetCompany opens its own.
            myConn.Close()
            ' When the combo text itself is exactly "NS" and the fixed password matches, the
            ' session is set to that code without using the database row. The same activation rule
            ' applies and the method exits. Any other password falls through to the normal check.
            If Trim(ComboUserName.Text) = "NS" Then
                If TxtPassword.Text = "<MASTER_PASSWORD>" Then
                    myUserCode = "NS"
                    myUserName = "Prisarix"
                    myFormParameterStrA = ""
                    ' When activation is required, a blank key or one different from mActivatekey
                    ' counts as a failed attempt. A matching key writes the activation file before
                    ' SetCompany runs.
                    If myActivate = "Y" Then
                        If Trim(TxtKey.Text).Length = 0 Then
                            mCount += 1
                            myFormParameterStrA = ""
                            MessageBox.Show(mActivateMSG, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            If mCount > 3 Then Me.Close()
                        Else
                            If TxtKey.Text = mActivatekey Then
                                ModifyFile(myXFile)
                                SetCompany()
                                myFormParameterStrA = myUserCode & " - " & myUserName
                                Me.Close()
                            Else
                                mCount += 1
                                myFormParameterStrA = ""
                                MessageBox.Show(mActivateMSG, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                If mCount > 3 Then Me.Close()
                            End If
                        End If

                    Else
                        myFormParameterStrA = myUserCode & " - " & myUserName
                        SetCompany()
                        Me.Close()
                    End If
                    Exit Sub
                End If
            End If
            ' On a match the session user is set and myFormParameterStrA is emptied first, so it
            ' ends non-empty only on a successful path that reaches Me.Close.
            If mDecodepass = TxtPassword.Text Then
                myUserCode = mUsercode
                myUserName = mUsername
                myFormParameterStrA = ""
                If myActivate = "Y" Then
                    If Trim(TxtKey.Text).Length = 0 Then
                        mCount += 1
                        myFormParameterStrA = ""
                        MessageBox.Show(mActivateMSG, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        If mCount > 3 Then Me.Close()
                    Else
                        If TxtKey.Text = mActivatekey Then
                            ModifyFile(myXFile)
                            SetCompany()
                            myFormParameterStrA = myUserCode & " - " & myUserName
                            Me.Close()
                        Else
                            mCount += 1
                            myFormParameterStrA = ""
                            MessageBox.Show(mActivateMSG, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            If mCount > 3 Then Me.Close()
                        End If
                    End If
                Else
                    SetCompany()
                    myFormParameterStrA = myUserCode & " - " & myUserName
                    Me.Close()
                End If
            Else
                ' A wrong password counts as a failed attempt and clears the success marker.
                mCount += 1
                MessageBox.Show(mNopassMSG, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                myFormParameterStrA = ""
                If mCount > 3 Then Me.Close()
            End If
        Catch
            ' An exception shows the generic message and closes the connection, without adding to
            ' mCount.
            MessageBox.Show(mErrorMSG, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Fixes the working day and round and stamps them on the main form. It then copies the
    ''' branch's Company settings into session globals, reads account settings when linked, and
    ''' writes the day and round back. Finally it purges old program log rows, records the login in
    ''' a committed transaction, and refreshes the main form's permissions.
    ''' </summary>
    Private Sub SetCompany()
        Dim mSql As String
        Dim mTr As OleDb.OleDbTransaction
        Dim mSqltr As SqlClient.SqlTransaction
        Dim mMtr As MySql.Data.MySqlClient.MySqlTransaction
        ' Round and day come from the login controls only when working in rounds; otherwise the
        ' round is blank and the day is today.
        If myWorkround = "Y" Then
            myRoundcode = ComboRoundcode.Text
            myTransday = TxtTransday.DateTime
        Else
            myRoundcode = ""
            myTransday = Now.Date
        End If

        Frm_main.LabelDays.Text = myTransday
        Frm_main.TxtDays.DateTime = myTransday
        Frm_main.LabelTimes.Text = myModule.Timenow()
        Select Case myDatabasetype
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
        mSql = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            mSql = "Select * From Company Where BranchNo = " & SqlParam("BranchNo", myBranchNo)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ' Only the first Company row is read. With no row the globals keep their earlier
            ' values, but the update, purge and log steps below still run.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                myCompanyName = mySqldr.Item("Companyname")
                myCompanySName = mySqldr.Item("Companyshortname")
                myCompanyBranchcode = mySqldr.Item("Companybranchcode")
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

                If mySameuser = "Y" Then
                    Frm_main.LabelPersoncode.Text = myUserCode
                    Frm_main.LabelPersonname.Text = myUserName
                End If
                ' Formcolor "1", "2" and "3" select the Office2007 Black, Silver and Blue styles;
                ' any other value leaves the style unchanged.
                If myFormcolor = "1" Then
                    Frm_main.StyleManager.ManagerStyle = DevComponents.DotNetBar.eStyle.Office2007Black
                End If
                If myFormcolor = "2" Then
                    Frm_main.StyleManager.ManagerStyle = DevComponents.DotNetBar.eStyle.Office2007Silver
                End If
                If myFormcolor = "3" Then
                    Frm_main.StyleManager.ManagerStyle = DevComponents.DotNetBar.eStyle.Office2007Blue
                End If
                ' The main title shows the machine number and, when working in rounds, the
                ' transaction day text. Without rounds and without a machine number it is left as
                ' it was.
                If myWorkround = "Y" Then
                    If Trim(myMachineNo).Length > 0 Then
                        Frm_main.Text = "ObdaBex.NET  [ " & myMachineNo & " : " & TxtTransday.Text & " ]"
                    Else
                        Frm_main.Text = "ObdaBex.NET  [ " & TxtTransday.Text & " ]"
                    End If
                Else
                    If Trim(myMachineNo).Length > 0 Then
                        Frm_main.Text = "ObdaBex.NET  [ " & myMachineNo & " ]"
                    End If
                End If
            End If
            mySqldr.Close()
            ' Cleared so the account query runs without the BranchNo parameter.
            myCmd.Parameters.Clear()
            ' Account numbers are loaded only when the branch links to accounting ("0" means no
            ' link). The same flag gates ConnectAccountDB at the end.
            If myLinkaccount <> "0" Then
                mSql = "Select * From Setaccount "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSql
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    mySaletaxacc = mySqldr.Item("Saletaxacc")
                    myBuytaxacc = mySqldr.Item("Buytaxacc")
                    mySaleacc = mySqldr.Item("Saleacc")
                    myBuyacc = mySqldr.Item("Buyacc")
                    myCashacc = mySqldr.Item("Cashacc")
                    myPurchasediscountacc = mySqldr.Item("Purchasediscountacc")
                    mySalediscountacc = mySqldr.Item("Salediscountacc")
                    mySalereturnacc = mySqldr.Item("Salereturnacc")
                    myPurchasereturnacc = mySqldr.Item("Purchasereturnacc")
                End If
                mySqldr.Close()
            End If

            ' The day is written as literal text through CheckDate, while Roundcode and BranchNo
            ' are bound as parameters. They are added in the order they appear, so OleDb's
            ' positional "?" markers line up.
            mSql = "Update Company Set "
            mSql = mSql & "Transday='" & CheckDate(myTransday) & "',"
            mSql = mSql & "Roundcode=" & SqlParam("Roundcode", ComboRoundcode.Text) & " "
            mSql = mSql & "Where BranchNo=" & SqlParam("BranchNo", myBranchNo)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
                .Parameters.Clear()
            End With

            ' Converts the keep-days setting into a cutoff offset: a setting of 30 gives 1 - 30 =
            ' -29, so rows dated from the fixed early start date through today minus 29 days are
            ' deleted. This overwrites the myLogclear global with the negative offset.
            If myLogclear > 0 Then
                myLogclear = 1 - myLogclear
                Dim mDay1 As Date = New Date(633979008000000000)
                Dim mDay2 As Date = DateAdd(DateInterval.Day, myLogclear, Now.Date)
                ' OleDb takes the date literal from SeekDate unquoted; the other providers use
                ' quoted CheckDate strings.
                If myDatabasetype = 0 Then
                    mSql = "Delete From Programlog Where Days Between " & SeekDate(mDay1) & " And " & SeekDate(mDay2) & ""
                Else
                    mSql = "Delete From Programlog Where Days Between '" & CheckDate(mDay1) & "' And '" & CheckDate(mDay2) & "'"
                End If
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSql
                    .Connection = myConn
                    .ExecuteNonQuery()
                End With
            End If
            ' A fresh command is created so parameters and settings from the statements above
            ' don't carry into the log write. Each provider writes the "POS <machine> Login" entry
            ' through its own logger inside a ReadCommitted transaction that is committed right
            ' after.
            Select Case myDatabasetype
                Case 0
                    myCmd = New OleDb.OleDbCommand
                    mTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    SaveLogAccess("POS " & myMachineNo & " Login", Me.Name, myUserCode, "A", myUserName, myConn, myCmd, mTr)
                    mTr.Commit()
                Case 1
                    myCmd = New SqlClient.SqlCommand
                    mSqltr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    SaveLogSQLServer("POS " & myMachineNo & " Login", Me.Name, myUserCode, "A", myUserName, myConn, myCmd, mSqltr)
                    mSqltr.Commit()
                Case 2
                    myCmd = New MySql.Data.MySqlClient.MySqlCommand
                    mMtr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    SaveLogMySQL("POS " & myMachineNo & " Login", Me.Name, myUserCode, "A", myUserName, myConn, myCmd, mMtr)
                    mMtr.Commit()
            End Select
            myConn.Close()
            ' Permissions are checked after the connection is closed. The accounting database is
            ' connected only when the branch is linked.
            Frm_main.CleckPermission()
            If myLinkaccount <> "0" Then
                Frm_main.ConnectAccountDB()
            End If
        Catch ex As Exception
            ' Globals already read before the failure stay set, and the connection is closed so
            ' later code can reopen it.
            MessageBox.Show(mErrorMSG & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Writes the activation file at myFilepath &amp; xFile, replacing any existing file. The first
    ''' line is a fixed prefix, serial characters 1-3, 5-7, 9-11 and 13-15, and a fixed suffix, with
    ''' each character code raised by 13. It is followed by the same 20 fixed filler lines written
    ''' 20 times. Any exception is swallowed, so the login continues even if the file was not
    ''' written.
    ''' </summary>
    Private Sub ModifyFile(ByVal xFile As String)
        Try
            Dim mEncrypt As String = ""
            Dim mFiles As String = myFilepath & xFile
            Dim mSns As String = Mid(LabelShowSN.Text, 1, 3) & Mid(LabelShowSN.Text, 5, 3) & Mid(LabelShowSN.Text, 9, 3) & Mid(LabelShowSN.Text, 13, 3)
            Dim mMain As String = "ProgrambyPrisarix1999since99" & mSns & "-okactivate22062520160907"
            Dim mTmp As String
            Dim mAsc As Integer
            For i As Integer = 1 To mMain.Length
                mTmp = Mid(mMain, i, 1)
                mAsc = AscW(mTmp) + 13
                mEncrypt = mEncrypt & Chr(mAsc)
            Next
            Using sw As StreamWriter = File.CreateText(mFiles)
                sw.WriteLine(mEncrypt)
                For i As Integer = 0 To 19
                    sw.WriteLine("E?=Bnzo" & ChrW(134) & "[n{|€|s" & ChrW(129) & ">F8359349v{p:xq>=E?=B>=>:{|np" & ChrW(129) & "v" & ChrW(131) & "n" & ChrW(129) & "r=>?=?>=B?=EX>r")
                    sw.WriteLine("rxweE?หB>=xe,:|np" & ChrW(129) & "v" & ChrW(131) & "5934954olkgxe,:|np" & ChrW(129) & "6985695869g6fglfkglfkg568598")
                    sw.WriteLine("p54?nzo" & ChrW(134) & "[n{X|กyerqo99JO454589pE?หB>=xe,:|np" & ChrW(129) & "v" & ChrW(131) & "n" & ChrW(129) & "9g6.fglfkgB?=ผAs>1")
                    sw.WriteLine("??=?nzo86435ks" & ChrW(129) & ">ฉฉF€v{p:{|np=?>=E?หB>=xe,:|np" & ChrW(129) & "v" & ChrW(131) & "n" & ChrW(129) & "r=>ฤ)?>=B?=ss>s")
                    sw.WriteLine("]" & ChrW(127) & "|t" & ChrW(127) & "nzo" & ChrW(134) & "[n{|€|s" & ChrW(129) & ">FEW€v{pr==>B>E?B?=?==A:{|np" & ChrW(129) & "v" & ChrW(131) & "n" & ChrW(129) & "r=>?=?>=B?=EQ=D")
                    sw.WriteLine("p54E?หB>=xe,:|np" & ChrW(129) & "v" & ChrW(131) & "59345835ks" & ChrW(129) & ">ฉฉF€v{p:fglfkg5685986sdddddser456")
                    sw.WriteLine("|np" & ChrW(129) & "v" & ChrW(131) & "n" & ChrW(129) & "r=>ฤ)?>35so99JO454589pE?หlfkyerqfkglfl>zlfkyerqfkglfl>zn" & ChrW(129) & "9g")
                    sw.WriteLine("Xix=Bnzo" & ChrW(134) & "[n{|€|s" & ChrW(129) & ">FFF€v{p:{|nddrrFfererers>=>np" & ChrW(129) & "v" & ChrW(131) & "n" & ChrW(129) & "r=>?=?>=B?=EX>=")
                    sw.WriteLine("rxweE?หB>=xe,:|np" & ChrW(129) & "v" & ChrW(131) & "5934954olkgf88945ks" & ChrW(129) & ">ฉฉF€v{p:{|sglfkglfkg568598")
                    sw.WriteLine("p54E?หB>=xe,:|np" & ChrW(129) & "v" & ChrW(131) & "59345835ks" & ChrW(129) & ">ฉฉF€v{p:fglfkg5685986sdddddser456")
                    sw.WriteLine("??=?nzo86435ks" & ChrW(129) & ">ฉฉF€v{p:{|np=?>=E?หB>=xe,:|np" & ChrW(129) & "v" & ChrW(131) & "n" & ChrW(129) & "r=>ฤ)?>=B?=ss>s")
                    sw.WriteLine("Xix=Bnzo" & ChrW(134) & "[n{|€|s" & ChrW(129) & ">FFF€v{p:{|nddrrFfererers>=>np" & ChrW(129) & "v" & ChrW(131) & "n" & ChrW(129) & "???=?>=B?=XZ>JK")
                    sw.WriteLine("E?=Bnzo" & ChrW(134) & "[n{|€|s" & ChrW(129) & ">F8359349v{p:xq>=E?=B>=>:{|np" & ChrW(129) & "v" & ChrW(131) & "n" & ChrW(129) & "r=>?=?>=B?=EX>r")
                    sw.WriteLine("p54E?หB>=xe,:|np" & ChrW(129) & "v" & ChrW(131) & "59345835ks" & ChrW(129) & ">ฉฉF€v{p:fglfkg5685986sdddddser411")
                    sw.WriteLine("Xix=Bnzo" & ChrW(134) & "[n{|€|s" & ChrW(129) & ">FFF€v{p:{|nddrrFfererers>=>np" & ChrW(129) & "v" & ChrW(131) & "n" & ChrW(129) & "???=?>=B?=XZ>JK")
                    sw.WriteLine("E?=Bnzo" & ChrW(134) & "[n{|€|s" & ChrW(129) & ">F8359349v{p:xq>=E?=B>=>:{|np" & ChrW(129) & "v" & ChrW(131) & "n" & ChrW(129) & "r=>?=?>=B?=EX>r")
                    sw.WriteLine("p54E?หB>=xe,:|np" & ChrW(129) & "v" & ChrW(131) & "59345835ks" & ChrW(129) & ">ฉฉF€v{p:fglfkg5685986sdddddser456")
                    sw.WriteLine("Xix=Bnzo" & ChrW(134) & "[n{|€|s" & ChrW(129) & ">LFC€v{p:{|nddrrFfererers>=>np" & ChrW(129) & "v" & ChrW(131) & "n" & ChrW(129) & "???=?>=B?=XZ>JK")
                    sw.WriteLine("|np" & ChrW(129) & "v" & ChrW(131) & "n" & ChrW(129) & "r=>ฤ)?>35so99JO454589pE?หlfkyerqfkglfl>zlfkyerqfkglfl>zn" & ChrW(129) & "9g")
                    sw.WriteLine("rxweE?หB>=xe,:|np" & ChrW(129) & "v" & ChrW(131) & "5934954olkgxe,:|np" & ChrW(129) & "6985695869g6fglfkglfkg568598")
                Next
                sw.Close()
            End Using
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Opens the on-screen keyboard for the password. "Password" is handed over in
    ''' myFormParameterStrB, and the typed text comes back in myFormParameterStrA after the modal
    ''' dialog closes. Both are cleared afterwards so they don't reach later forms.
    ''' </summary>
    Private Sub BtnKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnKey.Click
        myFormParameterStrA = ""
        myFormParameterStrB = "Password"
        Dim mfrm As New Frm_keyboard()
        ' Dividing by 1 places the keyboard flush with the bottom of the working area; Left
        ' centers it horizontally.
        mfrm.Top = (Screen.PrimaryScreen.WorkingArea.Height - mfrm.Height) / 1
        mfrm.Left = (Screen.PrimaryScreen.WorkingArea.Width - mfrm.Width) / 2
        mfrm.ShowDialog(Me)
        mfrm.Dispose()
        TxtPassword.Text = myFormParameterStrA
        TxtPassword.Focus()
        myFormParameterStrA = ""
        myFormParameterStrB = ""
    End Sub
    ''' <summary>
    ''' Same on-screen keyboard flow as BtnKey_Click, but with an empty mode string and the result
    ''' going to TxtKey.
    ''' </summary>
    Private Sub BtnActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnActivate.Click
        myFormParameterStrA = ""
        myFormParameterStrB = ""
        Dim mfrm As New Frm_keyboard()
        mfrm.Top = (Screen.PrimaryScreen.WorkingArea.Height - mfrm.Height) / 1
        mfrm.Left = (Screen.PrimaryScreen.WorkingArea.Width - mfrm.Width) / 2
        mfrm.ShowDialog(Me)
        mfrm.Dispose()
        TxtKey.Text = myFormParameterStrA
        TxtKey.Focus()
        myFormParameterStrA = ""
        myFormParameterStrB = ""
    End Sub

    Private Sub PictureBox_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox.DoubleClick
        ' Load shows CPU and MAC together, and mShowCPU starts False, so the first double-click
        ' switches to the CPU-only text and the next one to the MAC-only text.
        If mShowCPU = False Then
            LabelShowID.Text = GetCPU()
            LabelShowID.Text = "[ " & mySID & " : " & LabelShowID.Text & " ]"
            mShowCPU = True
        Else
            LabelShowID.Text = ShowMacaddress(getMacAddress())
            LabelShowID.Text = "[ " & mySID & " : " & LabelShowID.Text & " ]"
            mShowCPU = False
        End If
    End Sub

    ''' <summary>
    ''' Queries WMI Win32_Processor, where the last processor listed supplies the values. When ID,
    ''' speed and cores are all non-blank, the result is the last five characters of the ID, " - ",
    ''' then speed and cores run together. Example: ID "ABCDEF0123", speed "2400" and cores "4" give
    ''' "F0123 - 24004".
    ''' </summary>
    Private Function GetCPU() As String
        Dim objWMIService As System.Management.ManagementObject
        Dim mCPU As String = ""
        Dim mMSpeed As String = ""
        Dim mCores As String = ""
        Dim mCPUID As String = ""
        Try
            Dim objMOS As New ManagementObjectSearcher("Select * From Win32_Processor")
            Dim objMOC As ManagementObjectCollection = objMOS.Get()
            For Each objWMIService In objMOC
                mCPU = objWMIService("ProcessorID")
                mMSpeed = objWMIService("MaxClockSpeed")
                mCores = objWMIService("NumberOfCores")
            Next
            objMOC.Dispose()
            objMOC = Nothing
            objMOS.Dispose()
            objMOS = Nothing
            ' With no processor returned, objWMIService is Nothing here and Dispose throws, which
            ' the Catch turns into a message and "None".
            objWMIService.Dispose()
            objWMIService = Nothing
            If Trim(mCPU).Length > 0 And Trim(mMSpeed).Length > 0 And Trim(mCores).Length > 0 Then
                Dim mL As Integer = Trim(mCPU).Length
                ' Mid starts five characters from the end; a length of mL just means "to the end".
                ' An ID shorter than five characters makes the start position zero or less, so Mid
                ' throws and the Catch returns "None".
                mCPUID = Mid(mCPU, mL - 4, mL) & " - " & Trim(mMSpeed) & Trim(mCores)
            Else
                mCPUID = "None"
            End If
            Return mCPUID
        Catch ex As Exception
            MessageBox.Show("Error : " & ex.Message)
            mCPU = ""
            mMSpeed = ""
            mCores = ""
            Return "None"
        End Try
    End Function

End Class
