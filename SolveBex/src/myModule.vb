Imports System.IO

' The back office's own values and helpers (other parts add theirs as Partial Module myModule);
' those both programs use are in myModule.shared.vb.
Partial Public Module myModule

    ' Database types --------------------------------------------------------------------------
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

    ' Screen: "ORG" places the forms at (myScreenX, myScreenY), right of the ExplorerBar and under
    ' the ribbon; "FHD" centres them.
    Public myFormSize As String = "ORG"
    Public myScreenX As Integer = 129
    Public myScreenY As Integer = 101

    ' Edition / version / licence ---------------------------------------------------------------
    ' L Lite, S Standard / Server, E Enterprise (set by Frm_main.ReadEdition).
    Public myEdition As String = ""
    ' The serial number is a placeholder in this copy, like the activation prefix and suffix.
    Public mySN As String = "000-000-000-000"
    Public mySID As String = "SolveBex"
    Public myXFile As String = "SolveBex.lic"
    ' Until Frm_main.ReadFile has read the key file: not registered (myActivate is shared).
    Public myUnregis As String = "Y"

    ' ProgramOption.txt -------------------------------------------------------------------------
    Public mySmartcardTime As Integer = 3000
    Public myCusDisplayIPAddress As String = "Local"

    ' Company table -----------------------------------------------------------------------------
    Public myPrintbilltype As String = "1"
    Public myPrintbillpreview As String = "Y"
    Public myPOSPrintnow As String = "Y"
    Public myStdayprocess As Date = #1/1/2012#
    Public myDigitalstcode As Integer = 5
    Public myDigitalprice As Integer = 5

    ' Setaccount table --------------------------------------------------------------------------
    Public myArholdtaxacc As String = ""
    Public myApholdtaxacc As String = ""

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

    ' Writes Language\<form>.ns from the form's controls, the grid's columns and their combo boxes'
    ' items when it does not exist yet; every language column starts with the designer's text.
    Public Sub CreateLanguageFileWithGrid(ByVal mForm As Form, ByVal mTab As TabControl, ByVal mGrid As Object)
        CreateLanguageFile(mForm, mTab, mGrid)
    End Sub

    Public Sub CreateLanguageFileNoGrid(ByVal mForm As Form, ByVal mTab As TabControl)
        CreateLanguageFile(mForm, mTab, Nothing)
    End Sub

    ' The tag of the lines from which a form's SetLanguage refills a grid's combo box, by its name.
    Private ReadOnly mLangRpTags As New Dictionary(Of String, String) From {{"RpPaytype", "GRDRPP"}, {"RpArphonetype", "GRDRPP"}, {"RpApphonetype", "GRDRPP"}, {"RpPersonphoneno", "GRDRPP"}, {"RpAdjusttype", "GRDRP"}, {"RpProcalc", "GRDRPC"}, {"RpProreduceby", "GRDRPR"}, {"RpProfreeby", "GRDRPF"}}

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
                    Dim mRp As Object = mCol.ColumnEdit
                    If mRp IsNot Nothing AndAlso mLangRpTags.ContainsKey(mRp.Name) Then
                        For mI As Integer = 0 To mRp.Items.Count - 1
                            mLines.Add(LangLine(mLangRpTags(mRp.Name), mRp.Name, CStr(mI), mRp.Items(mI).ToString))
                        Next
                    End If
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

    ' Permissions -----------------------------------------------------------------------------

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
