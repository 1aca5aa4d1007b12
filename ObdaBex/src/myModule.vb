' The till's own values and helpers; those both programs use are in
' SolveBex/src/myModule.shared.vb, linked into this project.
Imports System.Globalization
Imports System.IO
Imports System.Text

Partial Public Module myModule

    '----- Database types (DatabaseOption.txt line 1) -----
    Public Const MSAccessDB As Integer = 0
    ''' <summary>
    ''' Each Select Case on myDatabasetype picks its provider by these values: 0 builds OleDb
    ''' objects, 1 SqlClient and 2 MySql, and any other value creates none.
    ''' </summary>
    Public Const MSSQLServerDB As Integer = 1
    Public Const MySQLServerDB As Integer = 2

    '----- Data -----
    Public myDsLotno As DataSet
    Public myWinsockConnect As Boolean = False

    '----- Edition, identity, key file -----
    Public myEdition As String = "S"
    Public mySID As String = ""
    Public mySN As String = ""
    Public myXFile As String = "ObdaBex.sys"

    '----- Session -----
    ' Srcdoc of the sale's Stcard, Cashhead/Cashdetail and log rows; the payment forms read back
    ' Srcdoc='Frm_sale'.
    Public myFormName As String = "Frm_sale"

    '----- ProgramOption.txt -----
    Public mySmartcardTime As Integer = 2000
    Public myCusDisplayIPAddress As String = ""

    '----- Company (defaults in Frm_main_Load, then the Company row at login) -----
    Public myPrintbilltype As String = ""
    Public myPrintbillpreview As String = ""
    Public myPOSPrintnow As String = "N"
    Public myStdayprocess As String = ""
    Public myDigitalstcode As Integer = 0
    Public myDigitalprice As Integer = 0
    Public myDigitaltype As String = ""

    ' An amount in Thai words (baht and satang), e.g. 21.50 -> "ยี่สิบเอ็ดบาทห้าสิบสตางค์".
    Public Function ThaiBaht(ByVal mAmount As Object) As String
        ' Commas are stripped before conversion, so "1,234.50" is accepted. Decimal Math.Round
        ' rounds halves to even, so 0.125 becomes 0.12, and Abs removes the sign before anything
        ' is spelled.
        Dim mValue As Decimal = Math.Round(Math.Abs(CDec(Replace(CStr(mAmount), ",", ""))), 2)
        Dim mBaht As Decimal = Math.Floor(mValue)
        ' The value already has two decimals, so the fraction times 100 is a whole number of
        ' satang: 21.50 gives 21 baht and 50 satang.
        Dim mSatang As Integer = CInt((mValue - mBaht) * 100)
        Dim mResult As String = ""
        ' With zero baht no baht part is written, so 0.75 reads as satang only. An amount of
        ' exactly zero gets the zero-baht text plus the ending used for whole amounts.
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
        ' The place names stop at hundred-thousands, so amounts of a million or more are split.
        ' For example, 2,500,000 becomes ThaiNumber(2), the million word, then ThaiNumber(500000),
        ' and each part is spelled by recursion.
        If mNumber >= 1000000 Then
            Return ThaiNumber(Math.Floor(mNumber / 1000000)) & "ล้าน" & ThaiNumber(mNumber Mod 1000000)
        End If
        Dim mText As String = CLng(mNumber).ToString
        Dim mResult As String = ""
        Dim mLen As Integer = mText.Length
        ' Digits are read left to right, and p is the place counted from the right. Zeros write
        ' nothing but still count toward p, so in 101 the first 1 gets the hundreds word.
        For i As Integer = 0 To mLen - 1
            Dim d As Integer = CInt(mText.Substring(i, 1))
            Dim p As Integer = mLen - i - 1
            If d = 0 Then Continue For
            ' A tens digit of 1 or 2 and a final 1 after other digits use special words: 21 gives
            ' ยี่สิบ then เอ็ด, 11 gives สิบ then เอ็ด, and a lone 1 gives หนึ่ง. The final-1 test
            ' looks only at this call's digits, so 1,000,001 ends in หนึ่ง.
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
            ' OleDb binds parameters by position and ignores their names, so the user code must be
            ' added before the form name.
            If myDatabasetype = 0 Then
                mCmd.CommandText = "Select Canopen From Permission Where Usercode=? And Formname=?"
            Else
                mCmd.CommandText = "Select Canopen From Permission Where Usercode=@Usercode And Formname=@Formname"
            End If
            mCmd.Connection = mConn
            mCmd.Parameters.AddWithValue("@Usercode", myUserCode)
            mCmd.Parameters.AddWithValue("@Formname", mFormName)
            Dim mDr As Object = mCmd.ExecuteReader
            ' Every matching row is read. One Canopen of N, in either case, closes the form even
            ' when other rows allow it.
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

    '----- Language files (Language\<form>.ns: KIND,Name,Field2,TH,EN,OT) -----
    Private Function LangText(ByVal f() As String) As String
        ' A line with too few columns for the chosen language yields an empty string, which then
        ' blanks the caption or item it targets.
        If myLanguage = "TH" And f.Length > 3 Then Return Trim(f(3))
        If myLanguage = "EN" And f.Length > 4 Then Return Trim(f(4))
        If myLanguage = "OT" And f.Length > 5 Then Return Trim(f(5))
        Return ""
    End Function

    Public Function ShowLangMSG(ByVal mKey As String, ByVal f() As String) As String
        Return LangText(f)
    End Function

    Private Function FindControl(ByVal frm As Control, ByVal mName As String) As Control
        ' Controls.Find with True also searches nested containers, and only the first control
        ' found with that name is changed.
        Dim mFound() As Control = frm.Controls.Find(Trim(mName), True)
        If mFound.Length > 0 Then Return mFound(0)
        Return Nothing
    End Function

    ' LAB, BTN, CHB, GRB, TAB: the control's caption; TOT: its tooltip.
    Public Sub ShowLangText(ByVal frm As Form, ByVal mTab As Object, ByVal mTip As ToolTip, ByVal f() As String)
        Dim mCtrl As Control = FindControl(frm, f(1))
        If mCtrl Is Nothing Then Exit Sub
        ' The kind code in column 0 chooses between tooltip and caption. When no ToolTip is
        ' passed, TOT lines change nothing.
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
        ' Field2 must be numeric and below the item count. Otherwise the combo box keeps its
        ' current item text.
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
        ' Items.Find with True also searches drop-down items below the strip's top level, and only
        ' the first match is renamed.
        Dim mItems() As ToolStripItem = mStrip.Items.Find(Trim(f(2)), True)
        If mItems.Length > 0 Then mItems(0).Text = LangText(f)
    End Sub

    ' GRD: Name is the grid view, Field2 the column's FieldName.
    Public Sub ShowLangGrid(ByVal frm As Form, ByVal mView As Object, ByVal f() As String)
        Try
            ' mView is late-bound, so any failure here is caught and ignored, for example a view
            ' without a Columns member or a missing column. The caption then stays as it was.
            Dim mColumn As Object = mView.Columns(Trim(f(2)))
            If mColumn IsNot Nothing Then mColumn.Caption = LangText(f)
        Catch
        End Try
    End Sub

End Module
