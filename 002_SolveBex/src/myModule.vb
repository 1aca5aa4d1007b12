Imports System.IO

' The program's shared values and helpers (the start's part; other parts add theirs as Partial Module myModule).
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

    Public Const MyDbOLD As Integer = 0
    Public Const MyDbSQL As Integer = 1
    Public Const MyDbMySQL As Integer = 2

    ' The names under which the forms compare myDatabasetype.
    Public Enum DatabaseType
        Access = 0
        AccessDB = 0
        AccessType = 0
        MSAccess = 0
        SQLServer = 1
        SQL = 1
        MsSQL = 1
        MSSqlServer = 1
        SqlserverType = 1
        MySQL = 2
        MySqlServer = 2
        MysqlType = 2
    End Enum
    Public Enum enumDatabaseType
        MicrosoftAccess = 0
        MSAccess = 0
        MicrosoftSqlServer = 1
        SQLServer = 1
        MySql = 2
    End Enum
    Public Enum enumDatabaseTypes
        Dbase = 0
        SQLServer = 1
        MySQLServer = 2
    End Enum
    Public Enum DatabaseTypes
        Access = 0
        SqlServer = 1
        MySql = 2
    End Enum
    Public Enum E_Database
        Access = 0
        SQLserver = 1
        MySQL = 2
    End Enum
    Public Enum TClientDataSet
        Ole_Access = 0
        Sql_Server = 1
        MySql = 2
    End Enum
    Public Enum GConn
        OleDb = 0
        SQL = 1
        MySQL = 2
    End Enum
    Public Enum DsType
        Type_Access = 0
        Type_SQLSERVER = 1
        Type_MySQL = 2
    End Enum
    Public Enum ConDb
        Access = 0
        SqlServer = 1
        Mysql = 2
    End Enum

    ' Shared DataSets: the lines a document form and its lot / SN / cash sub-forms pass on.
    Public myDsCash As New DataSet
    Public myDsArLot As New DataSet
    Public myDsApLot As New DataSet
    Public myDsStLot As New DataSet
    Public myDsSaleLot As New DataSet
    Public myDsRecvLot As New DataSet
    Public myDsRecvOtherLot As New DataSet
    Public myDsOpenLot As New DataSet
    Public myDsBarcode As New DataSet
    Public myDsSaleSN As New DataSet
    Public myDsOpenSN As New DataSet
    Public myDsRecvOtherSN As New DataSet
    Public myDsRecvSN As New DataSet
    Public myDsreduce As New DataSet
    Public myDataset As New DataSet

    ' Form-to-form values -----------------------------------------------------------------------
    Public myFormParameterStrA As String = ""
    Public myFormParameterStrB As String = ""
    Public myFormParameterStrC As String = ""
    Public myFormParameterStrD As String = ""
    Public myFormParameterStrE As String = ""

    ' Screen: "ORG" places the forms at (myScreenX, myScreenY), right of the ExplorerBar and under
    ' the ribbon; "FHD" centres them.
    Public myFormSize As String = "ORG"
    Public myScreenX As Integer = 129
    Public myScreenY As Integer = 101
    Public myReportPath As String = ""

    ' Edition / version / licence ---------------------------------------------------------------
    Public myVersion As String = ""
    Public myVersionNo As String = ""
    ' L Lite, S Standard / Server, E Enterprise (set by Frm_main.ReadEdition).
    Public myEdition As String = ""
    Public myWorkBranch As String = "N"
    ' The serial number is a placeholder in this copy, like the activation prefix and suffix.
    Public mySN As String = "000-000-000-000"
    Public mySID As String = "SolveBex"
    Public myXFile As String = "SolveBex.lic"
    Public myFilepath As String = ""
    ' Until Frm_main.ReadFile has read the key file: activation required and no login.
    Public myActivate As String = "Y"
    Public myUnregis As String = "Y"
    ' Key of the password cipher (ShowEncode / ShowDecode).
    Public myKey As String = "SolveBex"

    ' ProgramOption.txt -------------------------------------------------------------------------
    Public myLanguage As String = "TH"
    Public myMachineNo As String = ""
    Public myLocationcode As String = ""
    Public myCashdrawerComport As String = ""
    Public myDisplayComport As String = ""
    Public mySameuser As String = "N"
    Public mySmartcardTime As Integer = 3000
    Public myBranchNo As String = "00"
    Public myBranchName As String = ""
    Public myRunsametaxdoc As String = "Y"
    Public myCusDisplay As String = "N"
    Public myCusDisplayIPAddress As String = "Local"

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
    Public myPrintbilltype As String = "1"
    Public myPrintbillpreview As String = "Y"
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
    Public myPOSPrintnow As String = "Y"
    Public myStdayprocess As Date = #1/1/2012#
    Public myLinkaccount As String = "0"
    Public myPointchg As Decimal = 0
    Public myPointmoney As Decimal = 0
    Public myDigitalscale As String = ""
    Public myDigitalstcode As Integer = 5
    Public myDigitalprice As Integer = 5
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
    Public myArholdtaxacc As String = ""
    Public myApholdtaxacc As String = ""

    ' Session -----------------------------------------------------------------------------------
    Public myUserCode As String = ""
    Public myUserName As String = ""
    Public myRoundcode As String = ""
    Public myTransday As Date = Now.Date

    ' Language files (Language\<form>.ns): tag, control name, item index / type, TH, EN, OT ------

    ' The text of an MSG line in the current language.
    Public Function ShowLangMSG(ByVal mKey As String, ByVal mData() As String) As String
        Return LangText(mData)
    End Function

    ' LAB, BTN, CHB, TOT, GRB and TAB lines: the caption of a control (TOT: its tooltip).
    Public Sub ShowLangText(ByVal mForm As Form, ByVal mTab As TabControl, ByVal mTip As ToolTip, ByVal mData() As String)
        Dim mCtl As Control = FindLangControl(mForm, mTab, mData)
        If mCtl Is Nothing Then Exit Sub
        If Trim(mData(0)) = "TOT" Then
            If mTip IsNot Nothing Then mTip.SetToolTip(mCtl, LangText(mData))
        Else
            mCtl.Text = LangText(mData)
        End If
    End Sub

    ' RBT lines: the caption of a radio button.
    Public Sub ShowLangRadio(ByVal mForm As Form, ByVal mTab As TabControl, ByVal mData() As String)
        Dim mCtl As Control = FindLangControl(mForm, mTab, mData)
        If mCtl IsNot Nothing Then mCtl.Text = LangText(mData)
    End Sub

    ' CMB lines: item number mData(2) of a combo box (added when the list is shorter).
    Public Sub ShowLangCombo(ByVal mForm As Form, ByVal mTab As TabControl, ByVal mData() As String)
        Dim mCtl As Control = FindLangControl(mForm, mTab, mData)
        If mCtl Is Nothing Then Exit Sub
        SetLangItem(CType(mCtl, Object).Items, mData)
    End Sub

    ' FRM line: the form's caption.
    Public Sub ShowLangForm(ByVal mForm As Form, ByVal mData() As String)
        mForm.Text = LangText(mData)
    End Sub

    ' TST and TSP lines: a ToolStrip item (also inside drop-downs).
    Public Sub ShowLangToolStrip(ByVal mForm As Form, ByVal mData() As String)
        If mData.Length < 2 Then Exit Sub
        For Each mStrip As ToolStrip In FindToolStrips(mForm)
            Dim mItems() As ToolStripItem = mStrip.Items.Find(Trim(mData(1)), True)
            For Each mItem As ToolStripItem In mItems
                mItem.Text = LangText(mData)
            Next
        Next
    End Sub

    ' GRD lines: the caption of a grid column, by column name or field name.
    Public Sub ShowLangGrid(ByVal mForm As Form, ByVal mView As Object, ByVal mData() As String)
        If mView Is Nothing Or mData.Length < 2 Then Exit Sub
        For Each mCol As Object In mView.Columns
            If mCol.Name = Trim(mData(1)) Or mCol.FieldName = Trim(mData(1)) Then
                mCol.Caption = LangText(mData)
                Exit For
            End If
        Next
    End Sub

    ' GRDRPP lines: item number mData(2) of a grid's repository combo box.
    Public Sub ShowLangRpComboEdit(ByVal mForm As Form, ByVal mRp As Object, ByVal mData() As String)
        If mRp Is Nothing Then Exit Sub
        SetLangItem(mRp.Items, mData)
    End Sub

    ' Writes Language\<form>.ns from the form's controls and the grid's columns when it does not
    ' exist yet; every language column starts with the designer's text.
    Public Sub CreateLanguageFileWithGrid(ByVal mForm As Form, ByVal mTab As TabControl, ByVal mGrid As Object)
        CreateLanguageFile(mForm, mTab, mGrid)
    End Sub

    Public Sub CreateLanguageFileNoGrid(ByVal mForm As Form, ByVal mTab As TabControl)
        CreateLanguageFile(mForm, mTab, Nothing)
    End Sub

    Private Sub CreateLanguageFile(ByVal mForm As Form, ByVal mTab As TabControl, ByVal mGrid As Object)
        Try
            Dim mPath As String = Application.StartupPath & "\Language\"
            Dim mFile As String = mPath & mForm.Name & ".ns"
            If File.Exists(mFile) Then Exit Sub
            If Not Directory.Exists(mPath) Then Directory.CreateDirectory(mPath)
            Dim mLines As New List(Of String)
            mLines.Add(LangLine("FRM", mForm.Name, "0", mForm.Text))
            AddLangControls(mForm, mLines)
            For Each mStrip As ToolStrip In FindToolStrips(mForm)
                For Each mItem As ToolStripItem In mStrip.Items
                    If Trim(mItem.Name).Length > 0 And Trim(mItem.Text).Length > 0 Then
                        mLines.Add(LangLine("TST", mItem.Name, "0", mItem.Text))
                    End If
                Next
            Next
            If mGrid IsNot Nothing Then
                For Each mCol As Object In mGrid.MainView.Columns
                    mLines.Add(LangLine("GRD", mCol.FieldName, "0", mCol.Caption))
                Next
            End If
            File.WriteAllLines(mFile, mLines.ToArray())
        Catch
        End Try
    End Sub

    Private Sub AddLangControls(ByVal mParent As Control, ByVal mLines As List(Of String))
        For Each mCtl As Control In mParent.Controls
            Dim mTag As String = ""
            If TypeOf mCtl Is Label Then mTag = "LAB"
            If TypeOf mCtl Is ButtonBase Then mTag = "BTN"
            If TypeOf mCtl Is CheckBox Then mTag = "CHB"
            If TypeOf mCtl Is RadioButton Then mTag = "RBT"
            If TypeOf mCtl Is GroupBox Then mTag = "GRB"
            If TypeOf mCtl Is TabPage Then mTag = "TAB"
            If TypeOf mCtl Is ComboBox Then
                Dim mCombo As ComboBox = mCtl
                For mI As Integer = 0 To mCombo.Items.Count - 1
                    mLines.Add(LangLine("CMB", mCombo.Name, CStr(mI), mCombo.Items(mI).ToString))
                Next
            ElseIf mTag.Length > 0 And Trim(mCtl.Name).Length > 0 Then
                mLines.Add(LangLine(mTag, mCtl.Name, "0", mCtl.Text))
            End If
            If Not TypeOf mCtl Is ToolStrip Then AddLangControls(mCtl, mLines)
        Next
    End Sub

    Private Function LangLine(ByVal mTag As String, ByVal mName As String, ByVal mNo As String, ByVal mText As String) As String
        ' The files are split on commas and read line by line, so a caption keeps neither.
        mText = Replace(Replace(Replace(mText & "", ",", " "), vbCr, " "), vbLf, " ")
        Return mTag & "," & mName & "," & mNo & "," & mText & "," & mText & "," & mText
    End Function

    Private Function LangText(ByVal mData() As String) As String
        Dim mI As Integer = 3
        If myLanguage = "EN" Then mI = 4
        If myLanguage = "OT" Then mI = 5
        If mData.Length > mI Then Return Trim(mData(mI))
        Return ""
    End Function

    Private Sub SetLangItem(ByVal mItems As Object, ByVal mData() As String)
        Dim mNo As Integer = 0
        If mData.Length > 2 Then mNo = Val(mData(2))
        If mNo < mItems.Count Then
            mItems(mNo) = LangText(mData)
        Else
            mItems.Add(LangText(mData))
        End If
    End Sub

    Private Function FindLangControl(ByVal mForm As Form, ByVal mTab As TabControl, ByVal mData() As String) As Control
        If mData.Length < 2 Then Return Nothing
        Dim mName As String = Trim(mData(1))
        Dim mFound() As Control = mForm.Controls.Find(mName, True)
        If mFound.Length = 0 And mTab IsNot Nothing Then mFound = mTab.Controls.Find(mName, True)
        If mFound.Length = 0 Then Return Nothing
        Return mFound(0)
    End Function

    Private Function FindToolStrips(ByVal mParent As Control) As List(Of ToolStrip)
        Dim mList As New List(Of ToolStrip)
        For Each mCtl As Control In mParent.Controls
            If TypeOf mCtl Is ToolStrip Then
                mList.Add(mCtl)
            Else
                mList.AddRange(FindToolStrips(mCtl))
            End If
        Next
        Return mList
    End Function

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

    ' Dates --------------------------------------------------------------------------------------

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

    ' Grid checks ---------------------------------------------------------------------------------

    ' True when mValue is already in column mCol of another row of the grid (the callers check the
    ' focused row after filling it).
    Public Function CheckDup(ByVal mValue As Object, ByVal mCol As String, ByVal mView As Object) As Boolean
        For mI As Integer = 0 To mView.RowCount - 1
            If mI <> mView.FocusedRowHandle AndAlso (mView.GetRowCellValue(mI, mCol) & "") = (mValue & "") Then Return True
        Next
        Return False
    End Function

    ' True when another row than the focused one holds both values (mValue1 in mCol1 and mValue2 in mCol2).
    Public Function CheckDup2Value(ByVal mValue1 As Object, ByVal mValue2 As Object, ByVal mCol1 As String, ByVal mCol2 As String, ByVal mView As Object) As Boolean
        For mI As Integer = 0 To mView.RowCount - 1
            If mI <> mView.FocusedRowHandle AndAlso (mView.GetRowCellValue(mI, mCol1) & "") = (mValue1 & "") And (mView.GetRowCellValue(mI, mCol2) & "") = (mValue2 & "") Then Return True
        Next
        Return False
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

    ' Forms and permissions -----------------------------------------------------------------------

    ' True when a form of that name is open already.
    Public Function CheckForm(ByVal mFormname As String) As Boolean
        For Each mForm As Form In Application.OpenForms
            If mForm.Name = Trim(mFormname) Then Return True
        Next
        Return False
    End Function

    ' "Y" when myUserCode may open the form: the Canopen of its Permission row; no row allows.
    Public Function OpenPermission(ByVal mFormname As String) As String
        Dim mConn As Object = Nothing
        Dim mCmd As Object = Nothing
        Dim mResult As String = "Y"
        If myUserCode = "NS" Then Return "Y"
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
            With mCmd
                .CommandType = CommandType.Text
                If myDatabasetype = 0 Then
                    .CommandText = "Select Canopen From Permission Where Usercode=? And Formname=?"
                Else
                    .CommandText = "Select Canopen From Permission Where Usercode=@Usercode And Formname=@Formname"
                End If
                .Connection = mConn
                .Parameters.AddWithValue("@Usercode", myUserCode)
                .Parameters.AddWithValue("@Formname", mFormname)
                Dim mValue As Object = .ExecuteScalar()
                If mValue IsNot Nothing AndAlso Not IsDBNull(mValue) Then
                    If UCase(Trim(mValue)) = "N" Then mResult = "N"
                End If
            End With
            mConn.Close()
        Catch
            mResult = "N"
            Try
                mConn.Close()
            Catch
            End Try
        End Try
        Return mResult
    End Function

    ' Rewrites ProgramOption.txt from the option values (the keys Frm_main reads).
    Public Sub CreateProgramOption()
        Try
            Using mWriter As StreamWriter = File.CreateText(Application.StartupPath & "\ProgramOption.txt")
                mWriter.WriteLine("Language=" & myLanguage)
                mWriter.WriteLine("MachineNo=" & myMachineNo)
                mWriter.WriteLine("Locationcode=" & myLocationcode)
                mWriter.WriteLine("CashdrawerComport=" & myCashdrawerComport)
                mWriter.WriteLine("DisplayComport=" & myDisplayComport)
                mWriter.WriteLine("Sameuser=" & mySameuser)
                mWriter.WriteLine("SmartcardTime=" & mySmartcardTime)
                mWriter.WriteLine("BranchNo=" & myBranchNo)
                mWriter.WriteLine("BranchName=" & myBranchName)
                mWriter.WriteLine("Runsametaxdoc=" & myRunsametaxdoc)
                mWriter.WriteLine("CusDisplay=" & myCusDisplay)
                mWriter.WriteLine("CusDisplayIP=" & myCusDisplayIPAddress)
                mWriter.WriteLine("FormSize=" & myFormSize)
                mWriter.Close()
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

End Module
