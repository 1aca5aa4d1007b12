' Connects the main sales form to its database at startup, handles login, and runs the toolbar
' buttons and product-code entry. A one-shot login timer reads DatabaseOption.txt line by line and
' builds a connection string for Access, SQL Server or MySQL. It test-opens that connection and
' writes the result into DataStatus, whose first letter ("C" or "N") the login button, SeekStcode
' and CheckArcode check before doing any database work. After a good test the login dialog opens
' modally, and the main form closes if myFormParameterStrA comes back empty. Pressing Enter in the
' input box runs CheckArcode and then SeekStcode, which tries serial numbers before barcodes.
Imports DevComponents.DotNetBar
Imports System.IO
Imports Infragistics.Win

Partial Public Class Frm_main
    Inherits System.Windows.Forms.Form

    '----- Timer Event --------
    Private Sub TimerLogin_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerLogin.Tick
        Dim Frm As Frm_login
        Dim StrReadAll, mDatasource, mServer, mDatabase, mUser As String
        Dim StrTemp As String
        Dim StrReaddb As StreamReader
        Dim StrResult, StrAuth, StrDecode As String
        Dim mCountrec As String
        Dim I, U, mChkIP As Integer
        ' Set to True only after the test Open succeeds, so the Catch below can tell a later
        ' failure apart from a failure to connect at all.
        Dim mConnOK As Boolean = False

        ' The timer is switched off first so the tick runs once; otherwise it would repeat the
        ' connection test and the login dialog on every interval.
        TimerLogin.Enabled = False

        StrReadAll = Application.StartupPath & "\DatabaseOption.txt" ' เก็บข้อมูลใส่ StringReadAll

        ' StrAuth defaults to "S", so a file with fewer than eight lines still takes the SQL-login
        ' branch for SQL Server.
        mDatasource = "" : mServer = "" : mDatabase = "" : mUser = "" : StrResult = "" : mCountrec = "" : StrAuth = "S"

        ' With no settings file the sub returns quietly: myStrConn and DataStatus stay as they
        ' were and no login dialog appears.
        If System.IO.File.Exists(StrReadAll) = False Then ' เช็คไฟล์ StrReadALL
            Exit Sub
        Else
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor     'Set MouseIcon to Wait
            StrReaddb = System.IO.File.OpenText(StrReadAll)  ' อ่านข้อมูลต่อบรรทัด
            Try
                I = 0
                StrTemp = StrReaddb.ReadLine() ' อ่านข้อมูลทีละบรรทัด
                Do While Not StrTemp Is Nothing
                    If I = 0 Then
                        ' A first line other than "0", "1" or "2" leaves myDatabasetype unchanged.
                        If StrTemp = "0" Then myDatabasetype = 0 ' ฐานข้อมูล access
                        If StrTemp = "1" Then myDatabasetype = 1 ' ฐานข้อมูลซีเควน
                        If StrTemp = "2" Then myDatabasetype = 2 ' ฐานข้อมูลมายซีเควน
                    End If
                    If I = 1 Then mDatasource = StrTemp ' ที่อยู่ฐานข้อมูล access
                    If I = 2 Then mServer = StrTemp ' ชื่อเครื่อง
                    If I = 3 Then mDatabase = StrTemp ' ฐานข้อมูล
                    If I = 4 Then mUser = StrTemp ' ชื่อยูสเซอร์
                    If I = 5 Then StrResult = StrTemp ' รหัสเข้ารหัส
                    If I = 6 Then
                        ' Any value other than "0" becomes 1.
                        If StrTemp = "0" Then mCountrec = 0 Else mCountrec = 1 ' รูปแบบการเชื่อมต่อ
                    End If
                    If I = 7 Then StrAuth = StrTemp ' Authentication Mode

                    StrTemp = StrReaddb.ReadLine() ' ข้ามบรรทัด
                    I = I + 1
                Loop
                StrReaddb.Close()
            Finally
                If Not (StrReaddb Is Nothing) Then ' ปิดท้ายการอ่าน
                    CType(StrReaddb, IDisposable).Dispose()
                End If
            End Try

            If myDatabasetype <> "0" Then
                If Trim(StrResult).Length > 0 Then
                    ' แปรรหัส
                    StrDecode = ""
                    StrDecode = ShowDecode(StrResult, myKey) ' decode 
                    StrResult = StrDecode
                End If
            End If

            '1 Set Connection

            If myDatabasetype = 0 Then
                myStrConn = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & mDatasource
            End If

            If myDatabasetype = 1 Then
                ' With SQL authentication, mChkIP becomes 1 when the server text starts with a
                ' digit or has a colon as its fifth character. Example: "2HOST" gives "Data
                ' Source=2HOST,1433" with the DBMSSOCN library. "SRVPOS" gives the plain Data
                ' Source form.
                If StrAuth = "S" Then
                    mChkIP = 0
                    For U = 0 To 9 Step 1
                        If Mid(mServer, 1, 1) = CStr(U) Then mChkIP = 1
                    Next U
                    If Mid(mServer, 5, 1) = ":" Then mChkIP = 1
                    If mChkIP = 0 Then
                        myStrConn = "Data Source=" & mServer & ";" & "Initial Catalog=" & mDatabase & ";"
                        myStrConn = myStrConn & "Persist Security Info=True;" & "User ID=" & mUser & ";" & "Password=" & StrResult
                    Else
                        myStrConn = "Data Source=" & mServer & ",1433;" & "Network Library=DBMSSOCN;"
                        myStrConn = myStrConn & "Initial Catalog=" & mDatabase & ";" & "User ID=" & mUser & ";" & "Password=" & StrResult & ";"
                    End If
                Else
                    myStrConn = "Data Source=" & mServer & ";"
                    myStrConn = myStrConn & "Initial Catalog=" & mDatabase & ";"
                    myStrConn = myStrConn & "integrated Security=SSPI;"
                    myStrConn = myStrConn & "Persist Security info=False;"
                    myStrConn = myStrConn & "Trusted_Connection=Yes;"
                End If
            End If

            If myDatabasetype = 2 Then
                ' The MySQL string always uses port 3306.
                myStrConn = "Server=" & mServer & ";" & "Port=3306;Database=" & mDatabase & ";"
                myStrConn = myStrConn & "Uid=" & mUser & ";Pwd=" & StrResult & ";"
            End If

            Try
                ' A type outside 0–2 creates no new connection object here.
                Select Case myDatabasetype
                    Case 0
                        myConn = New OleDb.OleDbConnection
                    Case 1
                        myConn = New SqlClient.SqlConnection
                    Case 2
                        myConn = New MySql.Data.MySqlClient.MySqlConnection
                End Select

                ' This Open is only a test and is closed at once. Later methods such as
                ' CheckArcode reopen a connection from myStrConn.
                With myConn
                    If .State = ConnectionState.Open Then .Close()
                    .ConnectionString = myStrConn
                    .Open()
                End With

                myConn.Close()
                mConnOK = True
                ' The status text starts with "C" on success; a text starting with "N" is what
                ' blocks lookups and the login button.
                DataStatus.ForeColor = Color.Green
                If myDatabasetype = 0 Then DataStatus.Text = "C-Database Status : Access Database [ " & mDatasource & " ]"
                If myDatabasetype = 1 Then DataStatus.Text = "C-Database Status : SQL Server [ Server Name : " & mServer & " ]  [ Database Name : " & mDatabase & " ]"
                If myDatabasetype = 2 Then DataStatus.Text = "C-Database Status : MySQL [ Server Name : " & mServer & " ]  [ Database Name : " & mDatabase & " ]"
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                SetTemp()
                TxtInputdata.Focus()
                '---
                If CheckForm("Frm_login") = False Then
                    Frm = New Frm_login
                    Frm.ShowDialog(Me)
                    If myFormParameterStrA.Length = 0 Then
                        Me.Close()
                    Else
                        ' In a single-line If, every statement after Then is conditional, so both
                        ' labels change only when mySameuser is "Y".
                        If mySameuser = "Y" Then LabelPersoncode.Text = myUserCode : LabelPersonname.Text = myUserName
                        UserStatus.Text = "[ User Name : " & myFormParameterStrA & " ]"

                        ' With version "SS" the language is forced to TH and the language button
                        ' is hidden. Otherwise the button is shown and myLanguage is left alone.
                        If myVersion = "SS" Then myLanguage = "TH" : ControlBtnLang.Visible = False Else ControlBtnLang.Visible = True ''' Standard Mode Set Language
                        LabelArpricetype.Text = myPricetype
                        ShowSaletype("1")
                        ' A mySetTax value other than "1", "2" or "3" skips ShowTaxtype.
                        If mySetTax = "1" Then ShowTaxtype("1")
                        If mySetTax = "2" Then ShowTaxtype("2")
                        If mySetTax = "3" Then ShowTaxtype("3")
                        SetPromotion(TxtDays.DateTime) ' Promotion
                    End If
                End If

            Catch Ex As Exception
                ' If mConnOK is True, the test connection worked and the error came from the setup
                ' or login steps, so the status stays green. Otherwise the "N" status is written,
                ' which blocks later lookups.
                If mConnOK Then
                    MessageBox.Show(mErrorMsg & Ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    TxtInputdata.Focus()
                Else
                    DataStatus.ForeColor = Color.Red
                    DataStatus.Text = "N-Database Status : No Connection"
                    UserStatus.Text = ""
                    MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    TxtInputdata.Focus()
                End If
            End Try
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default 'Set MouseIcon to next Default
        End If
    End Sub

    ' ปิดจอ
    Private Sub TimerClose_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerClose.Tick
        ' The timer is stopped before closing so the tick cannot fire again while the form shuts
        ' down.
        TimerClose.Enabled = False
        Me.Close()
    End Sub

    '---Timer Language ---
    Private Sub TimerShowLang_Tick(sender As System.Object, e As System.EventArgs) Handles TimerShowLang.Tick
        ShowLang()
    End Sub

    Private Sub ButtonItemLogin_Click(sender As Object, e As EventArgs) Handles ButtonItemLogin.Click
        Dim Frm As Frm_login

        ' Re-login is refused when there is no connection and also needs OpenPermission to return
        ' "Y"; cancelling this dialog also closes the main form.
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If OpenPermission("Frm_login") = "Y" Then
            If CheckForm("Frm_login") = False Then
                Frm = New Frm_login
                Frm.ShowDialog(Me)
                If myFormParameterStrA.Length = 0 Then
                    Me.Close()
                Else
                    UserStatus.Text = "[ User Name : " & myFormParameterStrA & " ]"
                End If
            End If
        End If
    End Sub

    '  โหลดโปรแกรม Help File
    Private Sub ButtonItemHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonItemHelp.Click
        Try
            Dim mPath As String = Application.StartupPath & "\Helpprogram.pdf"
            Dim fileOpen As Process = Process.Start(mPath)
        Catch erro As Exception
            MessageBox.Show(mErrorMsg & erro.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ' เปลี่ยนสีของโปรแกรม
    Private Sub ButtonItemColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItemColor.Click
        ' The style cycles Black, then Blue, then Silver, then back to Black; any other current
        ' style is left unchanged.
        If StyleManager.ManagerStyle = eStyle.Office2007Black Then
            StyleManager.ManagerStyle = eStyle.Office2007Blue
        ElseIf StyleManager.ManagerStyle = eStyle.Office2007Blue Then
            StyleManager.ManagerStyle = eStyle.Office2007Silver
        ElseIf StyleManager.ManagerStyle = eStyle.Office2007Silver Then
            StyleManager.ManagerStyle = eStyle.Office2007Black
        End If


    End Sub

    ' เข้าสู่ Webside
    Private Sub ButtonItemWeb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItemWeb.Click
        System.Diagnostics.Process.Start("http://www.posvendor.example")
    End Sub

    ' แสดงการปิดโปรแกรม
    Private Sub ButtonItemExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItemExit.Click
        ' Closing is refused while a document number is shown or LabelDrop holds a positive
        ' amount; LabelDrop must hold numeric text for CDec.
        If Trim(LabelDocno.Text).Length > 0 Then MessageBox.Show(mClosesaleMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : Exit Sub
        If CDec(LabelDrop.Text) > 0 Then MessageBox.Show(mClosesaleMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : Exit Sub

        Me.Close()
    End Sub

    ' ปุ่มเรียก Help
    Private Sub ControlBtnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ControlBtnHelp.Click
        Try
            Dim mPath As String = Application.StartupPath & "\Helpprogram.pdf"
            Dim fileOpen As Process = Process.Start(mPath)
        Catch erro As Exception
            MessageBox.Show(mErrorMsg & erro.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub


    '' ปุ่มซ่อนหน้าจอ Notify Icon
    Private Sub ControlBtnHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ControlBtnHide.Click
        ' The form hides to the tray; NotifyIcon_Click below shows it again and hides the icon.
        Me.Hide()
        NotifyIcon.Icon = Me.Icon
        NotifyIcon.BalloonTipIcon = System.Windows.Forms.ToolTipIcon.Info
        NotifyIcon.Visible = True
        NotifyIcon.Text = Me.Text
        NotifyIcon.BalloonTipTitle = "Message"
        NotifyIcon.BalloonTipText = Me.Text
        NotifyIcon.ShowBalloonTip(20)

    End Sub

    ' แสดง Notifyicon
    Private Sub NotifyIcon_Click(sender As Object, e As EventArgs) Handles NotifyIcon.Click
        Me.Show()
        NotifyIcon.Visible = False
    End Sub

    'ปุ่มปิดโปรแกรม
    Private Sub ControlBtnExit_Click(sender As Object, e As EventArgs) Handles ControlBtnExit.Click
        ' Same close guard as ButtonItemExit_Click.
        If Trim(LabelDocno.Text).Length > 0 Then MessageBox.Show(mClosesaleMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : Exit Sub
        If CDec(LabelDrop.Text) > 0 Then MessageBox.Show(mClosesaleMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : Exit Sub
        Me.Close()
    End Sub

    ' ค้นหาข้อมูลสินค้า กดปุ่ม Enter
    Private Sub BtnEnter_Click(sender As Object, e As EventArgs) Handles BtnEnter.Click
        ' The on-screen Enter button runs only SeekStcode, while the Enter key in the input box
        ' runs CheckArcode first.
        SeekStcode()
    End Sub

    ' ค้นหาข้อมูลสินค้า Enter key พิมพ์ตัวอักษร
    Private Sub TxtInput_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtInputdata.KeyDown
        If e.KeyCode = Keys.Enter Then
            CheckArcode()
            SeekStcode()
        End If

    End Sub

    ' ฟังก์ชั่น ค้นหาข้อมูลสินค้า
    Private Sub SeekStcode()
        Dim mStcode As String

        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            TxtInputdata.Focus()
            Exit Sub
        End If

        mStcode = Trim(TxtInputdata.Text)
        If mStcode.Length > 0 Then
            ' The flag is cleared before ShowSN, and the barcode lookup runs only if it is still
            ' False afterwards, so a serial-number match takes priority over a barcode.
            mChkFoundStcode = False
            ShowSN(mStcode)  ' ให้ค้นหาจาก SN ก่อน
            If mChkFoundStcode = False Then ShowStBarcode(mStcode, 1, 0, "Normal", "Normal", 0)
            TxtInputdata.Focus()
        End If
    End Sub

    ' Check Code
    Private Sub CheckArcode()
        Dim mSql, mData1, mData2 As String

        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            TxtInputdata.Focus()
            Exit Sub
        End If

        mSql = ""
        ' Only the first two characters of the trimmed input are compared; for example " AB123"
        ' gives "AB".
        mData1 = Mid(Trim(TxtInputdata.Text), 1, 2)
        mData2 = ""

        ' A fresh command is built on each call, so its Parameters collection holds only
        ' @BranchNo.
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

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' หา Arcoderef ของสาขา
            mSql = "Select * From Docno  Where BranchNo = @BranchNo"
            ' OLE DB for Access uses positional "?" placeholders, so the value is bound by
            ' position and the "@BranchNo" name is not used for matching.
            If myDatabasetype = 0 Then mSql = "Select * From Docno  Where BranchNo = ?"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Parameters.AddWithValue("@BranchNo", myBranchNo)
                mySqldr = .ExecuteReader()
            End With
            ' Only the first Docno row for the branch is read. With no row, mData2 stays empty, so
            ' a blank input also counts as a match.
            mySqldr.Read()
            If mySqldr.HasRows = True Then mData2 = Trim(mySqldr.Item("Arcoderef"))
            mySqldr.Close()
            myConn.Close()

            ' On a match the steps run in this order: SeekArcode, then promotion setup, amount,
            ' promotion calculation, tax and points. UpdateData("Edit") comes last, with
            ' mChkArCodeUpdate raised only for that call.
            If mData1 = mData2 Then
                SeekArcode("")
                SetPromotion(TxtDays.DateTime) ' Promotion
                CalcAmount()
                CalcPromotion(LabelPromotioncode.Text)
                CalcTax()
                ChkPoint()
                mChkArCodeUpdate = True
                UpdateData("Edit")
                mChkArCodeUpdate = False
            End If

        Catch Ex As Exception
            MessageBox.Show(mErrorMsg & Ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' The Finally closes the connection after an error too; calling Close on a connection
            ' that is already closed has no effect in ADO.NET.
            myConn.Close()
        End Try

    End Sub

End Class
