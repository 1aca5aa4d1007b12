' Computes a member's loyalty score for the cash-receiving form, maps its shortcut keys, and
' builds a PromptPay QR payload string from an option file. ChkMemberscore sets up the shared
' connection and command for the configured database type, reads the member row, and writes the
' score to LbMemberscore. The key handlers send F5, F6, F12 and Ctrl+L to printing, the cash
' drawer, closing the sale and the language dialog. Enter in Calc adds cash only while the grid is
' empty. GenQRCode returns the payload and sets mQRName as a side effect; when an option set is
' rejected, it returns an empty string and clears mQRName.
Imports System.IO
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Threading

Partial Public Class Frm_receivecashmoney
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The label is reset to 0 first, so an error or a non-member leaves 0 on screen. The score is
    ''' the stored Memberscore plus floor(total / Scorecondition). For example, a stored 20, a total
    ''' of 250 and a condition of 100 give 20 + 2 = 22.
    ''' </summary>
    Private Sub ChkMemberscore(ByVal mArcode As String, ByVal mCurrday As Date, ByVal mTotalall As Decimal, ByVal mSaletype As String)
        LbMemberscore.Text = "0"
        ' If myDatabasetype is not 0, 1 or 2, the connection and command objects from earlier
        ' calls stay in use.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        Dim StrSql As String = ""
        Dim mKeepscore As Boolean = False
        Dim mScorecondition As Decimal = 0
        Dim mHScore As Decimal = 0
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn : .Open()
            End With

            ' OleDb takes the positional "?" placeholder and the other providers take "@Arcode".
            ' The date from SeekDate is put straight into the SQL text. A row matches only when
            ' Keepscore is 'Y' and the date falls within the membership period.
            StrSql = "Select * From Armember Where Arcode=" & If(myDatabasetype = 0, "?", "@Arcode") & " And Keepscore = 'Y' And " & SeekDate(mCurrday) & " Between Memberbeginday And Memberendday "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = StrSql
                .Connection = myConn
                Dim mParam As Object = .CreateParameter()
                mParam.ParameterName = "@Arcode"
                mParam.Value = If(mArcode, "")
                .Parameters.Add(mParam)
                mySqldr = .ExecuteReader()
            End With

            ' Read runs before HasRows is checked, and only the first matching row is used.
            mySqldr.Read()
            If mySqldr.HasRows = False Then
                mScorecondition = 0
                mHScore = 0
                mKeepscore = False
            Else
                mScorecondition = mySqldr.Item("Scorecondition")
                mHScore = mySqldr.Item("Memberscore")
                mKeepscore = True
            End If
            mySqldr.Close()

            ' A zero condition, a zero total, or sale type "3" or "4" turns scoring off. The
            ' zero-condition test also guards the division below. When scoring is off, the label
            ' shows 0, not the stored score.
            If mScorecondition = 0 Or mTotalall = 0 Or mSaletype = "3" Or mSaletype = "4" Then
                mKeepscore = False
            End If

            Dim mScore As Decimal = 0
            If mKeepscore Then
                Dim mScoreA As String
                ' The floored quotient passes through a String before CDec, so fractional points
                ' are dropped.
                mScoreA = Math.Floor(mTotalall / mScorecondition)
                mScore = mHScore + CDec(mScoreA)
            End If
            LbMemberscore.Text = mScore
            myConn.Close()

        Catch ex As Exception
            ' The Finally block closes the connection again after the error message.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            myConn.Close()
        End Try
    End Sub

    Private Sub Frm_receivecashmoney_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F5 Then
            PrintBilling()
        End If
        If e.KeyCode = Keys.F6 Then
            OpenCashdrawer()
        End If
        If e.KeyCode = Keys.F12 Then
            Closesale()
        End If
        ' When myVersion is "SS", Ctrl+L does nothing.
        If e.Control And e.KeyCode = Keys.L Then
            If myVersion = "SS" Then
            Else
                myFormParameterStrA = "Frm_posreceivecashmoney"
                Dim FrmOther As New Frm_language
                FrmOther.Location = New Point(129, 101)
                FrmOther.ShowDialog()
                FrmOther.Dispose()
            End If
        End If
    End Sub

    Private Sub TimerCalc_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerCalc.Tick
        ' The timer disables itself, so it moves focus to Calc once per enabling.
        TimerCalc.Enabled = False
        Calc.Focus()
    End Sub

    Private Sub Calc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Calc.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter acts only when the grid has no rows. A nonzero amount clears mChkCalc before
            ' AddCash, and a zero amount leaves it as it is.
            If GridView.RowCount = 0 Then
                If CDec(Calc.Text) = 0 Then
                    AddCash()
                    If myCusDisplay = "Y" Then CustomerDisplay()
                Else
                    mChkCalc = False
                    AddCash()
                    If myCusDisplay = "Y" Then CustomerDisplay()
                End If
            End If
        End If
    End Sub

    Private Function GenQRCode(ByVal mGenMoney As String) As String
        Dim PromptpayOptionPath As String = Application.StartupPath & "\PromptpayOption.txt"
        If System.IO.File.Exists(PromptpayOptionPath) = False Then
            mQRName = ""
            Return ""
        End If

        Dim mPayload As String = "00020101021129370016A000000677010111", mScnfield As String, mScn As String = "", mPropayload As String = "", mCalMoney As Decimal = CDec(mGenMoney)
        Const mCountryCode As String = "5802TH54", mCurrency As String = "5303764"
        Dim mAccType As String = "", mIDNumber As String = "", mName As String = "", mStrMoney As String, mTotalLen As String
        Dim mRef1 As String = "", mRef2 As String = ""
        ' Each line is read as key=value. Unknown keys are ignored, and a repeated key overwrites
        ' the earlier value. Reading stops at end of file or at the first blank line, so options
        ' after a blank line are never read.
        Using sr As StreamReader = File.OpenText(PromptpayOptionPath)
            Dim mDValue As String = sr.ReadLine
            Do While (Not mDValue Is Nothing)
                Dim strD() As String = Split(mDValue, "=")
                Dim mOptKey As String = Trim(strD(0)), mOptValue As String = Trim(strD(1))
                If mOptKey = "Acctype" Then
                    mAccType = mOptValue
                ElseIf mOptKey = "ID" Then
                    mIDNumber = mOptValue
                ElseIf mOptKey = "Name" Then
                    mName = mOptValue
                ElseIf mOptKey = "Ref1" Then
                    mRef1 = mOptValue
                ElseIf mOptKey = "Ref2" Then
                    mRef2 = mOptValue
                End If
                mDValue = sr.ReadLine
                If Trim(mDValue).Length = 0 Then Exit Do
            Loop
            sr.Close()
        End Using

        ' The required ID lengths are exactly 10 for 01, exactly 13 for 02, exactly 15 for 03 and
        ' 04, and at least 13 for 05 and 06. Other types are not checked.
        If mAccType = "01" Then
            If mIDNumber.Length > 10 Or mIDNumber.Length < 10 Then
                mQRName = ""
                Return ""
            End If
        ElseIf mAccType = "02" Then
            If mIDNumber.Length > 13 Or mIDNumber.Length < 13 Then
                mQRName = ""
                Return ""
            End If
        ElseIf mAccType = "03" Then
            If mIDNumber.Length > 15 Or mIDNumber.Length < 15 Then
                mQRName = ""
                Return ""
            End If
        ElseIf mAccType = "04" Then
            If mIDNumber.Length > 15 Or mIDNumber.Length < 15 Then
                mQRName = ""
                Return ""
            End If
        ElseIf mAccType = "05" Then
            If mIDNumber.Length < 13 Then
                mQRName = ""
                Return ""
            End If
        ElseIf mAccType = "06" Then
            If mIDNumber.Length < 13 Then
                mQRName = ""
                Return ""
            End If
        End If

        ' Type 05 passes the length check but still returns empty here. Type 01 replaces the first
        ' character with "0066", so "0123456789" becomes "0066123456789".
        If mAccType = "05" Then
            mQRName = ""
            Return ""
        ElseIf mAccType = "01" Then
            mScn = "0066" & Mid(mIDNumber, 2, (mIDNumber.Length - 1))
        ElseIf mAccType = "02" Then
            mScn = mIDNumber
        ElseIf mAccType = "03" Then
            mScn = "|" & mIDNumber
            If Trim(mRef1).Length > 0 Then mScn = mScn & " " & mRef1
            If Trim(mRef2).Length > 0 Then mScn = mScn & " " & mRef2
        ElseIf mAccType = "04" Then
            mPayload = "00020101021130810016A000000677010112"
            mScn = mIDNumber
            If Trim(mRef1).Length > 0 Then mScn = mScn & mRef1
            If Trim(mRef2).Length > 0 Then mScn = mScn & mRef2
        ElseIf mAccType = "06" Then
            mPayload = "00020101021130650016A000000677010112"
            mScn = mIDNumber
            If Trim(mRef1).Length > 0 Then mScn = mRef1 & mScn
        End If

        ' FormatNumber with TriState.False for grouping gives no thousands separators. The length
        ' prefix is zero-padded to two digits, so "125.00" gets "06". Lengths of 10 or more are
        ' used as they are.
        mStrMoney = CDec(mCalMoney)
        mTotalLen = CStr(mCalMoney)
        mStrMoney = FormatNumber(mTotalLen, , , , TriState.False)
        If mStrMoney.Length < 10 Then
            mTotalLen = "0" & mStrMoney.Length
        Else
            mTotalLen = mStrMoney.Length
        End If

        ' For an unrecognised type, mPropayload stays empty. The function then returns "" but
        ' still sets mQRName to the Name option.
        If mAccType = "01" Or mAccType = "02" Then
            mPropayload = mPayload & mAccType & "13" & mScn & mCountryCode & mTotalLen & mStrMoney & mCurrency & "6304"
        ElseIf mAccType = "03" Then
            ' Type 03 joins the integer and fraction parts without the dot, so "125.00" becomes
            ' "12500", and no checksum is appended.
            mPropayload = mScn & " " & mStrMoney.Split(".")(0) & mStrMoney.Split(".")(1)
        ElseIf mAccType = "04" Then
            mPropayload = mPayload & "0115" & mScn & mCurrency & mCountryCode & mTotalLen & mStrMoney & "6304"
        ElseIf mAccType = "06" Then
            mPropayload = mPayload & "0115" & mScn & "0303SCB" & mCurrency & mCountryCode & mTotalLen & mStrMoney & "6220" & mRef2 & "6304"
        End If

        '-- Crc ccitt
        mScnfield = ""
        ' The checksum is computed on the UTF-8 bytes of the payload built so far. It is appended
        ' as uppercase hex, left-padded to four digits, so 0x3A5 becomes "03A5".
        Dim CrcCcitt As CRC16CCITT
        CrcCcitt = New CRC16CCITT(CRC16CCITT.InitialCRCValue.NonZero1)
        Dim arr As Byte() = System.Text.Encoding.[UTF8].GetBytes(mPropayload)
        If mAccType = "01" Or mAccType = "02" Or mAccType = "04" Or mAccType = "06" Then
            mScnfield = Format(CrcCcitt.ComputeCheckSum(arr), "X2")
            If mScnfield.Length < 4 Then
                mPropayload = mPropayload & mScnfield.PadLeft(4, "0"c)
            Else
                mPropayload = mPropayload & mScnfield
            End If
        End If

        ' mQRName is set only on this path, so callers can test it together with the returned
        ' string.
        mQRName = mName
        Return mPropayload
    End Function

End Class
