' The program's shared values and helpers (the start's part; other parts add theirs as Partial Module myModule).
Imports System.Globalization
Imports System.IO
Imports System.Text

Partial Public Module myModule

    '----- Database types (DatabaseOption.txt line 1) -----
    Public Const MSAccessDB As Integer = 0
    Public Const MSSQLServerDB As Integer = 1
    Public Const MySQLServerDB As Integer = 2

    '----- Connection / data objects (late bound: OleDb, SqlClient or MySql by myDatabasetype) -----
    Public myConn As Object
    Public myCmd As Object
    Public myTr As Object
    Public mySqldr As Object
    Public myAdapter As Object
    Public myStrConn As String = ""
    Public myDatabasetype As Integer = 2
    Public mySQLServerVersion As String = ""
    Public myAccConn As Object
    Public myAccStrConn As String = "N"
    Public myDbType As Object
    Public myDsLotno As DataSet
    Public myWinsockConnect As Boolean = False

    '----- Dialog channel -----
    Public myFormParameterStrA As String = ""
    Public myFormParameterStrB As String = ""
    Public myFormParameterStrC As String = ""
    Public myFormParameterStrD As String = ""
    Public myFormParameterStrE As String = ""

    '----- Edition, identity, key file -----
    Public myEdition As String = "S"
    Public myVersion As String = ""
    Public myVersionNo As String = ""
    Public mySID As String = ""
    Public mySN As String = ""
    Public myActivate As String = "Y"
    Public myKey As String = "SolveBex"
    Public myXFile As String = "ObdaBex.sys"
    Public myFilepath As String = ""
    Public myWorkBranch As String = "N"

    '----- Session -----
    Public myUserCode As String = ""
    Public myUserName As String = ""
    Public myTransday As Date = Now.Date
    Public myRoundcode As String = ""
    Public myWorkround As String = "N"
    ' Srcdoc of the sale's Stcard, Cashhead/Cashdetail and log rows; the payment forms read back
    ' Srcdoc='Frm_sale'.
    Public myFormName As String = "Frm_sale"

    '----- ProgramOption.txt -----
    Public myLanguage As String = "TH"
    Public myMachineNo As String = ""
    Public myLocationcode As String = ""
    Public myCashdrawerComport As String = ""
    Public myDisplayComport As String = ""
    Public mySameuser As String = "N"
    Public mySmartcardTime As Integer = 2000
    Public myBranchNo As String = "00"
    Public myBranchName As String = ""
    Public myRunsametaxdoc As String = "Y"
    Public myCusDisplay As String = "N"
    Public myCusDisplayIPAddress As String = ""
    Public myReportPath As String = ""

    '----- Company (defaults in Frm_main_Load, then the Company row at login) -----
    Public myCompanyName As String = ""
    Public myCompanySName As String = ""
    Public myCompanyBranchcode As String = ""
    Public myCompanyAddr1 As String = ""
    Public myCompanyAddr2 As String = ""
    Public myCompanyTel As String = ""
    Public myCompanyFax As String = ""
    Public myCompanyMail As String = ""
    Public myCompanyWeb As String = ""
    Public myCompanyTax As String = ""
    Public myCompanyReg As String = ""
    Public mySetTax As String = "1"
    Public myTaxrate As Decimal = 7
    Public myRunDoc As String = "Y"
    Public myRunDigit As String = "5"
    Public myClearText As String = "Y"
    Public mySeekauto As String = "Y"
    Public myLogclear As Integer = 15
    Public myFormcolor As String = "1"
    Public mySetbarcode As String = ""
    Public myPricetype As String = "A"
    Public myPrintbilltype As String = ""
    Public myPrintbillpreview As String = ""
    Public myBilltaxfile1 As String = ""
    Public myBilltaxfile2 As String = ""
    Public myBilltaxfile3 As String = ""
    Public myBilltaxfile4 As String = ""
    Public myBilltaxfile5 As String = ""
    Public myBilltmpfile1 As String = ""
    Public myBilltmpfile2 As String = ""
    Public myPOSPrintbilltype As String = "1"
    Public myPOSBilltaxfile As String = ""
    Public myPOSBilltmpfile As String = ""
    Public myPOSBilladv As String = ""
    Public myPOSPrintbillpreview As String = "N"
    Public myPOSPrintnow As String = "N"
    Public myStdayprocess As String = ""
    Public myLinkaccount As String = "0"
    Public myPointchg As Decimal = 0
    Public myPointmoney As Decimal = 0
    Public myDigitalscale As String = ""
    Public myDigitalstcode As Integer = 0
    Public myDigitalprice As Integer = 0
    Public myDigitaltype As String = ""
    Public myCalcStockTotal As String = "N"

    '----- Setaccount (only when myLinkaccount <> "0") -----
    Public mySaletaxacc As String = ""
    Public myBuytaxacc As String = ""
    Public mySaleacc As String = ""
    Public myBuyacc As String = ""
    Public myCashacc As String = ""
    Public myPurchasediscountacc As String = ""
    Public mySalediscountacc As String = ""
    Public mySalereturnacc As String = ""
    Public myPurchasereturnacc As String = ""

    '----- Dates, times, numbers -----
    ' Time of day for LabelTimes and the Times columns (sorted as text, so 24-hour).
    Public Function Timenow() As String
        Return Now.ToString("HH:mm:ss", CultureInfo.InvariantCulture)
    End Function

    ' A date as text for SQL without delimiters, Gregorian whatever the culture.
    Public Function CheckDate(ByVal mDate As Date) As String
        Return mDate.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture)
    End Function

    ' A complete SQL date literal for the current database type.
    Public Function SeekDate(ByVal mDate As Date) As String
        If myDatabasetype = 0 Then
            Return "#" & mDate.ToString("MM/dd/yyyy", CultureInfo.InvariantCulture) & "#"
        End If
        Return "'" & CheckDate(mDate) & "'"
    End Function

    ' The running number padded to myRunDigit digits: 42 -> "00042".
    Public Function RunDigit(ByVal mNumber As Object) As String
        Dim mDigit As Integer = 0
        If IsNumeric(myRunDigit) Then mDigit = CInt(myRunDigit)
        Return CLng(mNumber).ToString.PadLeft(mDigit, "0"c)
    End Function

    ' An amount in Thai words (baht and satang), e.g. 21.50 -> "ยี่สิบเอ็ดบาทห้าสิบสตางค์".
    Public Function ThaiBaht(ByVal mAmount As Object) As String
        Dim mValue As Decimal = Math.Round(Math.Abs(CDec(Replace(CStr(mAmount), ",", ""))), 2)
        Dim mBaht As Decimal = Math.Floor(mValue)
        Dim mSatang As Integer = CInt((mValue - mBaht) * 100)
        Dim mResult As String = ""
        If mBaht > 0 Then mResult = ThaiNumber(mBaht) & "บาท"
        If mSatang = 0 Then
            If mBaht = 0 Then mResult = "ศูนย์บาท"
            Return mResult & "ถ้วน"
        End If
        Return mResult & ThaiNumber(mSatang) & "สตางค์"
    End Function

    Private Function ThaiNumber(ByVal mNumber As Decimal) As String
        Dim mDigits() As String = {"", "หนึ่ง", "สอง", "สาม", "สี่", "ห้า", "หก", "เจ็ด", "แปด", "เก้า"}
        Dim mPlaces() As String = {"", "สิบ", "ร้อย", "พัน", "หมื่น", "แสน"}
        If mNumber >= 1000000 Then
            Return ThaiNumber(Math.Floor(mNumber / 1000000)) & "ล้าน" & ThaiNumber(mNumber Mod 1000000)
        End If
        Dim mText As String = CLng(mNumber).ToString
        Dim mResult As String = ""
        Dim mLen As Integer = mText.Length
        For i As Integer = 0 To mLen - 1
            Dim d As Integer = CInt(mText.Substring(i, 1))
            Dim p As Integer = mLen - i - 1
            If d = 0 Then Continue For
            If p = 1 And d = 1 Then
                mResult &= "สิบ"
            ElseIf p = 1 And d = 2 Then
                mResult &= "ยี่สิบ"
            ElseIf p = 0 And d = 1 And mLen > 1 Then
                mResult &= "เอ็ด"
            Else
                mResult &= mDigits(d) & mPlaces(p)
            End If
        Next
        Return mResult
    End Function

    '----- Forms and permissions -----
    ' True when a form of that name is open already.
    Public Function CheckForm(ByVal mFormName As String) As Boolean
        For Each mForm As Form In Application.OpenForms
            If mForm.Name = mFormName Then Return True
        Next
        Return False
    End Function

    ' "N" when the Permission table closes this form to the user, else "Y" (no row = allowed).
    Public Function OpenPermission(ByVal mFormName As String) As String
        Dim mResult As String = "Y"
        Dim mConn As Object = Nothing
        Dim mCmd As Object = Nothing
        Select Case myDatabasetype
            Case 0
                mConn = New OleDb.OleDbConnection
                mCmd = New OleDb.OleDbCommand
            Case 1
                mConn = New SqlClient.SqlConnection
                mCmd = New SqlClient.SqlCommand
            Case 2
                mConn = New MySql.Data.MySqlClient.MySqlConnection
                mCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Try
            mConn.ConnectionString = myStrConn
            mConn.Open()
            If myDatabasetype = 0 Then
                mCmd.CommandText = "Select Canopen From Permission Where Usercode=? And Formname=?"
            Else
                mCmd.CommandText = "Select Canopen From Permission Where Usercode=@Usercode And Formname=@Formname"
            End If
            mCmd.Connection = mConn
            mCmd.Parameters.AddWithValue("@Usercode", myUserCode)
            mCmd.Parameters.AddWithValue("@Formname", mFormName)
            Dim mDr As Object = mCmd.ExecuteReader
            Do While mDr.Read
                If mDr.Item("Canopen").ToString.ToUpper = "N" Then mResult = "N"
            Loop
            mDr.Close()
        Catch
        Finally
            If mConn IsNot Nothing Then mConn.Close()
        End Try
        Return mResult
    End Function

    '----- Program log (on the caller's connection and transaction; the caller commits) -----
    Private Sub SaveLogRow(ByVal mSrc As String, ByVal mForm As String, ByVal mRef As String, ByVal mMode As String, ByVal mRemark As String, ByVal mConn As Object, ByVal mCmd As Object, ByVal mTran As Object, ByVal mMark As String)
        ' The same Programlog row as SolveBex writes.
        Dim mNames() As String = {"Days", "Times", "Usercode", "Username", "Formname", "Formtext", "Docno", "Logtype", "Remark", "MachineNo", "BranchNo"}
        Dim mValues() As Object = {Now.Date, Timenow(), myUserCode & "", myUserName & "", mForm & "", mSrc & "", mRef & "", mMode & "", mRemark & "", myMachineNo & "", myBranchNo & ""}
        Dim mSql As String = "Insert Into Programlog (" & Join(mNames, ",") & ") Values ("
        For i As Integer = 0 To mNames.Length - 1
            If i > 0 Then mSql = mSql & ","
            If mMark = "?" Then mSql = mSql & "?" Else mSql = mSql & "@" & mNames(i)
        Next
        mSql = mSql & ")"
        With mCmd
            .CommandType = CommandType.Text
            .CommandText = mSql
            .Connection = mConn
            .Transaction = mTran
            .Parameters.Clear()
            For i As Integer = 0 To mNames.Length - 1
                .Parameters.AddWithValue("@" & mNames(i), mValues(i))
            Next
            .ExecuteNonQuery()
            .Parameters.Clear()
        End With
    End Sub

    Public Sub SaveLogAccess(ByVal mSrc As String, ByVal mForm As String, ByVal mRef As String, ByVal mMode As String, ByVal mRemark As String, ByVal mConn As Object, ByVal mCmd As Object, ByVal mTran As Object)
        SaveLogRow(mSrc, mForm, mRef, mMode, mRemark, mConn, mCmd, mTran, "?")
    End Sub

    Public Sub SaveLogSQLServer(ByVal mSrc As String, ByVal mForm As String, ByVal mRef As String, ByVal mMode As String, ByVal mRemark As String, ByVal mConn As Object, ByVal mCmd As Object, ByVal mTran As Object)
        SaveLogRow(mSrc, mForm, mRef, mMode, mRemark, mConn, mCmd, mTran, "@")
    End Sub

    Public Sub SaveLogMySQL(ByVal mSrc As String, ByVal mForm As String, ByVal mRef As String, ByVal mMode As String, ByVal mRemark As String, ByVal mConn As Object, ByVal mCmd As Object, ByVal mTran As Object)
        SaveLogRow(mSrc, mForm, mRef, mMode, mRemark, mConn, mCmd, mTran, "@")
    End Sub

    '----- Password cipher (DatabaseOption.txt line 6, Usercode.Passwords) -----
    ' The reverse of SolveBex's ShowEncode(plain, myKey): four hex digits per character, each the
    ' character plus the key's character; both programs share the key, so they read the same
    ' option file and Usercode rows.
    Public Function ShowDecode(ByVal mText As String, ByVal mKey As String) As String
        Dim mResult As String = ""
        If mKey.Length = 0 Then mKey = " "
        mText = Trim(mText & "")
        For i As Integer = 0 To mText.Length \ 4 - 1
            Dim mCode As Integer = (Convert.ToInt32(mText.Substring(i * 4, 4), 16) - AscW(mKey(i Mod mKey.Length))) And &HFFFF
            mResult = mResult & ChrW(mCode)
        Next
        Return mResult
    End Function

    '----- Language files (Language\<form>.ns: KIND,Name,Field2,TH,EN,OT) -----
    Private Function LangText(ByVal f() As String) As String
        If myLanguage = "TH" And f.Length > 3 Then Return Trim(f(3))
        If myLanguage = "EN" And f.Length > 4 Then Return Trim(f(4))
        If myLanguage = "OT" And f.Length > 5 Then Return Trim(f(5))
        Return ""
    End Function

    Public Function ShowLangMSG(ByVal mKey As String, ByVal f() As String) As String
        Return LangText(f)
    End Function

    Private Function FindControl(ByVal frm As Control, ByVal mName As String) As Control
        Dim mFound() As Control = frm.Controls.Find(Trim(mName), True)
        If mFound.Length > 0 Then Return mFound(0)
        Return Nothing
    End Function

    ' LAB, BTN, CHB, GRB, TAB: the control's caption; TOT: its tooltip.
    Public Sub ShowLangText(ByVal frm As Form, ByVal mTab As Object, ByVal mTip As ToolTip, ByVal f() As String)
        Dim mCtrl As Control = FindControl(frm, f(1))
        If mCtrl Is Nothing Then Exit Sub
        If Trim(f(0)) = "TOT" Then
            If mTip IsNot Nothing Then mTip.SetToolTip(mCtrl, LangText(f))
        Else
            mCtrl.Text = LangText(f)
        End If
    End Sub

    Public Sub ShowLangRadio(ByVal frm As Form, ByVal mTab As Object, ByVal f() As String)
        Dim mCtrl As Control = FindControl(frm, f(1))
        If mCtrl IsNot Nothing Then mCtrl.Text = LangText(f)
    End Sub

    ' CMB: Field2 is the item's index in the combo box.
    Public Sub ShowLangCombo(ByVal frm As Form, ByVal mTab As Object, ByVal f() As String)
        Dim mCtrl As ComboBox = TryCast(FindControl(frm, f(1)), ComboBox)
        If mCtrl Is Nothing Then Exit Sub
        If IsNumeric(f(2)) AndAlso CInt(f(2)) < mCtrl.Items.Count Then
            mCtrl.Items(CInt(f(2))) = LangText(f)
        End If
    End Sub

    Public Sub ShowLangForm(ByVal frm As Form, ByVal f() As String)
        frm.Text = LangText(f)
    End Sub

    ' TST/TSP: an item of a ToolStrip (Field2 names the item, Name the strip).
    Public Sub ShowLangToolStrip(ByVal frm As Form, ByVal f() As String)
        Dim mStrip As ToolStrip = TryCast(FindControl(frm, f(1)), ToolStrip)
        If mStrip Is Nothing Then Exit Sub
        Dim mItems() As ToolStripItem = mStrip.Items.Find(Trim(f(2)), True)
        If mItems.Length > 0 Then mItems(0).Text = LangText(f)
    End Sub

    ' GRD: Name is the grid view, Field2 the column's FieldName.
    Public Sub ShowLangGrid(ByVal frm As Form, ByVal mView As Object, ByVal f() As String)
        Try
            Dim mColumn As Object = mView.Columns(Trim(f(2)))
            If mColumn IsNot Nothing Then mColumn.Caption = LangText(f)
        Catch
        End Try
    End Sub

End Module
