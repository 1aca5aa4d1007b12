' The module members that both programs use, compiled into each (ObdaBex links this file):
' the shared values, the password cipher, dates and running numbers, open forms, the form mode
' of a title and the program log.
Partial Public Module myModule

    ' Connection / data objects ---------------------------------------------------------------
    ' Each holds the OleDb, SqlClient or MySql object of the kind myDatabasetype names, so they
    ' are late bound.
    Public myConn As Object
    Public myCmd As Object
    Public myAdapter As Object
    Public mySqldr As Object
    Public myTr As Object
    Public myDbType As Object
    Public myStrConn As String = ""
    ' Accounting database; "N" = the accounting link is not set up.
    Public myAccConn As Object
    Public myAccStrConn As String = "N"
    ' 0 = Access (Jet OleDb), 1 = SQL Server, 2 = MySQL (DatabaseOption.txt line 0).
    Public myDatabasetype As Integer = 2
    Public mySQLServerVersion As String = ""

    ' Form-to-form values -----------------------------------------------------------------------
    Public myFormParameterStrA As String = ""
    Public myFormParameterStrB As String = ""
    Public myFormParameterStrC As String = ""
    Public myFormParameterStrD As String = ""
    Public myFormParameterStrE As String = ""
    Public myReportPath As String = ""

    ' Edition / version / licence ---------------------------------------------------------------
    Public myVersion As String = ""
    Public myVersionNo As String = ""
    Public myWorkBranch As String = "N"
    Public myFilepath As String = ""
    ' Until Frm_main.ReadFile has read the key file: activation required and no login.
    Public myActivate As String = "Y"
    ' Key of the password cipher (ShowEncode / ShowDecode).
    Public myKey As String = "SolveBex"

    ' ProgramOption.txt -------------------------------------------------------------------------
    Public myLanguage As String = "TH"
    Public myMachineNo As String = ""
    Public myLocationcode As String = ""
    Public myCashdrawerComport As String = ""
    Public myDisplayComport As String = ""
    Public mySameuser As String = "N"
    Public myBranchNo As String = "00"
    Public myBranchName As String = ""
    Public myRunsametaxdoc As String = "Y"
    Public myCusDisplay As String = "N"

    ' Company table -----------------------------------------------------------------------------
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
    Public myLinkaccount As String = "0"
    Public myPointchg As Decimal = 0
    Public myPointmoney As Decimal = 0
    Public myDigitalscale As String = ""
    Public myCalcStockTotal As String = "N"
    Public myWorkround As String = "N"

    ' Setaccount table --------------------------------------------------------------------------
    Public mySaletaxacc As String = ""
    Public myBuytaxacc As String = ""
    Public mySaleacc As String = ""
    Public myBuyacc As String = ""
    Public myCashacc As String = ""
    Public myPurchasediscountacc As String = ""
    Public mySalediscountacc As String = ""
    Public mySalereturnacc As String = ""
    Public myPurchasereturnacc As String = ""

    ' Session -----------------------------------------------------------------------------------
    Public myUserCode As String = ""
    Public myUserName As String = ""
    Public myRoundcode As String = ""
    Public myTransday As Date = Now.Date

    ' Form mode: the title carries it as " [ Add ]" / " [ Edit ]" after the form's own title -----

    Private Const mAddMark As String = " [ Add ]"
    Private Const mEditMark As String = " [ Edit ]"

    Public Function SetMode(ByVal mTitle As String, ByVal mMode As String) As String
        If mMode = "Edit" Then Return ShowFormText(mTitle) & mEditMark
        Return ShowFormText(mTitle) & mAddMark
    End Function

    ' F12: Add becomes Edit and Edit becomes Add.
    Public Function SwitchMode(ByVal mTitle As String) As String
        If ChkMode(mTitle) = "A" Then Return SetMode(mTitle, "Edit")
        Return SetMode(mTitle, "Add")
    End Function

    ' "A" in Add mode, "E" in Edit mode.
    Public Function ChkMode(ByVal mTitle As String) As String
        If mTitle.EndsWith(mEditMark) Then Return "E"
        Return "A"
    End Function

    ' The title without its mode.
    Public Function ShowFormText(ByVal mTitle As String) As String
        mTitle = mTitle & ""
        If mTitle.EndsWith(mAddMark) Then Return mTitle.Substring(0, mTitle.Length - mAddMark.Length)
        If mTitle.EndsWith(mEditMark) Then Return mTitle.Substring(0, mTitle.Length - mEditMark.Length)
        Return mTitle
    End Function

    ' Dates and numbers ------------------------------------------------------------------------

    ' A whole SQL date literal for the current database, delimiters included.
    Public Function SeekDate(ByVal mDay As Object) As String
        Dim mDate As Date = CDate(mDay)
        If myDatabasetype = 0 Then
            Return "#" & mDate.ToString("MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture) & "#"
        End If
        Return "'" & mDate.ToString("yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture) & "'"
    End Function

    ' The date as text without delimiters (callers quote it or pass it as a parameter).
    Public Function CheckDate(ByVal mDay As Object) As String
        If mDay Is Nothing OrElse IsDBNull(mDay) OrElse Trim(mDay.ToString).Length = 0 Then Return ""
        Return CDate(mDay).ToString("yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture)
    End Function

    ' A running number padded with zeros to myRunDigit digits.
    Public Function RunDigit(ByVal mNo As Object) As String
        Return Format(CLng(Val(mNo & "")), New String("0"c, CInt(Val(myRunDigit & ""))))
    End Function

    Public Function Timenow() As String
        Return Now.ToString("HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
    End Function

    ' Program log: one Programlog row in the caller's transaction --------------------------------
    ' mMode: A add (or login), E edit, D delete / cancel, P print, S design.

    Public Sub SaveLogAccess(ByVal mFormtext As String, ByVal mFormname As String, ByVal mDocno As String, ByVal mMode As String, ByVal mRemark As String, ByVal mConn As Object, ByVal mCmd As Object, ByVal mTr As Object)
        SaveLog("?", mFormtext, mFormname, mDocno, mMode, mRemark, mConn, mCmd, mTr)
    End Sub

    Public Sub SaveLogSQLServer(ByVal mFormtext As String, ByVal mFormname As String, ByVal mDocno As String, ByVal mMode As String, ByVal mRemark As String, ByVal mConn As Object, ByVal mCmd As Object, ByVal mTr As Object)
        SaveLog("@", mFormtext, mFormname, mDocno, mMode, mRemark, mConn, mCmd, mTr)
    End Sub

    Public Sub SaveLogMySQL(ByVal mFormtext As String, ByVal mFormname As String, ByVal mDocno As String, ByVal mMode As String, ByVal mRemark As String, ByVal mConn As Object, ByVal mCmd As Object, ByVal mTr As Object)
        SaveLog("@", mFormtext, mFormname, mDocno, mMode, mRemark, mConn, mCmd, mTr)
    End Sub

    Private Sub SaveLog(ByVal mMark As String, ByVal mFormtext As String, ByVal mFormname As String, ByVal mDocno As String, ByVal mMode As String, ByVal mRemark As String, ByVal mConn As Object, ByVal mCmd As Object, ByVal mTr As Object)
        Dim mNames() As String = {"Days", "Times", "Usercode", "Username", "Formname", "Formtext", "Docno", "Logtype", "Remark", "MachineNo", "BranchNo"}
        Dim mValues() As Object = {Now.Date, Timenow(), myUserCode & "", myUserName & "", mFormname & "", ShowFormText(mFormtext), mDocno & "", mMode & "", mRemark & "", myMachineNo & "", myBranchNo & ""}
        Dim mSql As String = "Insert Into Programlog (" & Join(mNames, ",") & ") Values ("
        For mI As Integer = 0 To mNames.Length - 1
            If mI > 0 Then mSql = mSql & ","
            If mMark = "?" Then mSql = mSql & "?" Else mSql = mSql & "@" & mNames(mI)
        Next
        mSql = mSql & ")"
        With mCmd
            .CommandType = CommandType.Text
            .CommandText = mSql
            .Connection = mConn
            .Transaction = mTr
            .Parameters.Clear()
            For mI As Integer = 0 To mNames.Length - 1
                .Parameters.AddWithValue("@" & mNames(mI), mValues(mI))
            Next
            .ExecuteNonQuery()
            .Parameters.Clear()
        End With
    End Sub

    ' Password cipher (Usercode.Passwords, DatabaseOption.txt line 5): each character plus the
    ' code of the key's character at that place, written as four hex digits.
    Public Function ShowEncode(ByVal mText As String, ByVal mKey As String) As String
        Dim mResult As String = ""
        If mKey.Length = 0 Then mKey = " "
        For mI As Integer = 0 To mText.Length - 1
            Dim mCode As Integer = (AscW(mText(mI)) + AscW(mKey(mI Mod mKey.Length))) And &HFFFF
            mResult = mResult & mCode.ToString("X4")
        Next
        Return mResult
    End Function

    Public Function ShowDecode(ByVal mText As String, ByVal mKey As String) As String
        Dim mResult As String = ""
        If mKey.Length = 0 Then mKey = " "
        mText = Trim(mText & "")
        For mI As Integer = 0 To mText.Length \ 4 - 1
            Dim mCode As Integer = (Convert.ToInt32(mText.Substring(mI * 4, 4), 16) - AscW(mKey(mI Mod mKey.Length))) And &HFFFF
            mResult = mResult & ChrW(mCode)
        Next
        Return mResult
    End Function

    ' Forms ---------------------------------------------------------------------------------------

    ' True when a form of that name is open already.
    Public Function CheckForm(ByVal mFormname As String) As Boolean
        For Each mForm As Form In Application.OpenForms
            If mForm.Name = Trim(mFormname) Then Return True
        Next
        Return False
    End Function

End Module
