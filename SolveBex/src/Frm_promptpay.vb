' Builds a payment QR code for the amount typed into TxtMoney and shows it in the QRCode barcode
' control. On load, the amount is normalised and passed to GenQRCode. GenQRCode reads account
' settings from PromptpayOption.txt, next to the executable, into the form's fields and checks the
' ID length for the account type. It then assembles a payload from fixed segments, the ID, the
' references and a length-prefixed amount, and appends a hex checksum. Type "05" goes to
' GenQRCodeType05, which builds its own layout. ResetQR, run by the reset button or F2,
' regenerates the code with a zero amount.
Imports DevExpress.XtraPrinting.BarCode
Imports System.IO

Public Class Frm_promptpay
    ''' <summary>
    ''' mChkID defaults to "01", so a settings file without an Acctype line gets the 10-character
    ''' phone check and layout. These fields keep their values between calls, so a key missing from
    ''' a later read leaves the earlier value in place.
    ''' </summary>
    Private mChkID As String = "01"
    Private mIDpay As String = ""
    Private mName As String = ""
    Private mRef1 As String = ""
    Private mRef2 As String = ""

    Private Sub Frm_promptpay_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        
        LbCalc.Text = "" : LbQRShow.Text = "" : LbMoneyShow.Text = "จำนวนเงิน : 0.00"
        Try
            ' chkstr takes up to two digits after the first "." in the text. For example, "150.00"
            ' gives "00", so LbCalc shows "150", while "150.50" gives "50" and shows "150.5". The
            ' loop stops one character short of the end, so a trailing "." leaves chkstr as "0".
            ' Non-numeric text fails conversion and lands in the Catch, which resets the amount
            ' and builds no QR.
            Dim myval As Decimal = CDec(TxtMoney.Text) : Dim chkstr As String = "0"
            For myLine As Integer = 1 To TxtMoney.Text.Length - 1
                If Mid(TxtMoney.Text, myLine, 1) = "." Then
                    chkstr = Mid(TxtMoney.Text, myLine + 1, 2)
                    Exit For
                End If
            Next
            If CInt(chkstr) = 0 Then
                LbCalc.Text = Math.Floor(myval)
            Else
                LbCalc.Text = myval
            End If
            GenQRCode(LbCalc.Text)
        Catch
            TxtMoney.Text = "0.00"
            LbMoneyShow.Text = "จำนวนเงิน : 0.00"
        End Try
    End Sub

    Private Sub GenQRCode(ByVal mGenMoney As String)
        Dim myPath1 = Application.StartupPath & "\PromptpayOption.txt"
        ' Without the settings file the method returns silently, and the QR control keeps whatever
        ' it already showed.
        If File.Exists(myPath1) = False Then
            Exit Sub
        End If

        Dim mGenHeader As String = "00020101021129370016A000000677010111", mGenPayID As String = "" : Dim myCRC As CRC16CCITT
        Dim mGenSum As String = "", mDes As String = "", mGenMoney2 As String = "", ResultCode As String = "", mGenMoney3 As Decimal
        mGenMoney3 = CDec(mGenMoney) : Dim sr As StreamReader = File.OpenText(myPath1)
        Try
            Dim mStr As String = sr.ReadLine, mData() As String, myname As String = "", myvalue As String = ""
            ' Each line is split at "=" and both sides are trimmed, and unrecognised keys are
            ' ignored. Reading stops at the end of the file or at the first blank line, because
            ' Trim of Nothing yields an empty string.
            Do While mStr IsNot Nothing
                mData = Split(mStr, "=") : myname = Trim(mData(0)) : myvalue = Trim(mData(1))
                If myname = "Acctype" Then mChkID = myvalue
                If myname = "ID" Then mIDpay = myvalue
                If myname = "Name" Then mName = myvalue
                If myname = "Ref1" Then mRef1 = myvalue
                If myname = "Ref2" Then mRef2 = myvalue
                mStr = sr.ReadLine
                If Trim(mStr).Length = 0 Then
                    Exit Do
                End If
            Loop
            sr.Close()
        Finally
            If Not (sr Is Nothing) Then sr.Dispose()
        End Try
        ' ----------------------------------------------------
        If mGenMoney = 0 Then
            LbMoneyShow.Text = "จำนวนเงิน : 0.00"
        Else
            LbMoneyShow.Text = "จำนวนเงิน : " & Format(CDec(TxtMoney.Text), "#,###,###,###.00")
        End If
        LbQRShow.Text = "QR Code : " & mName
        ' ---------------------------------------------------
        ' เช็คเบอร์โทร
        If mChkID = "01" Then
            If mIDpay.Length > 10 Or mIDpay.Length < 10 Then
                MessageBox.Show("เบอร์โทรศัพท์ไม่ถูกต้อง โปรดตรวจสอบ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        ElseIf mChkID = "02" Then
            If mIDpay.Length > 13 Or mIDpay.Length < 13 Then
                MessageBox.Show("เลขประจำตัวประชาชนไม่ถูกต้อง โปรดตรวจสอบ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        ElseIf mChkID = "03" Then
            If mIDpay.Length > 15 Or mIDpay.Length < 15 Then
                MessageBox.Show("เลขที่อ้างอิงจากธนาคารไม่ถูกต้อง โปรดตรวจสอบ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        ElseIf mChkID = "04" Then
            If mIDpay.Length > 15 Or mIDpay.Length < 15 Then
                MessageBox.Show("เลขที่อ้างอิงจากธนาคารไม่ถูกต้อง โปรดตรวจสอบ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        ElseIf mChkID = "05" Then
            If mIDpay.Length < 13 Then
                MessageBox.Show("เลขที่รหัสร้านค้าไม่ถูกต้อง โปรดตรวจสอบ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        ElseIf mChkID = "06" Then
            If mIDpay.Length > 15 Or mIDpay.Length < 15 Then
                MessageBox.Show("เลขที่รหัสร้านค้าไม่ถูกต้อง โปรดตรวจสอบ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If
        ' ---------------------------
        If mChkID = "05" Then
            GenQRCodeType05(mGenMoney)
            Exit Sub
        End If
        If mChkID = "01" Then
            ' Drops the first character and prefixes "0066", so "0812345678" becomes
            ' "0066812345678". That is 13 characters, matching the "13" length written in the type
            ' 01/02 payload, which type 02's 13-character ID also fits.
            mGenPayID = "0066" & Mid(mIDpay, 2, mIDpay.Length - 1)
        ElseIf mChkID = "02" Then
            mGenPayID = mIDpay
        ElseIf mChkID = "03" Then
            mGenPayID = "|" & mIDpay
            If Trim(mRef1).Length > 0 Then
                mGenPayID = mGenPayID & " " & mRef1
            End If
            If Trim(mRef2).Length > 0 Then
                mGenPayID = mGenPayID & " " & mRef2
            End If
        ElseIf mChkID = "04" Then
            mGenHeader = "00020101021130810016A000000677010112"
            mGenPayID = mIDpay
            If Trim(mRef1).Length > 0 Then
                mGenPayID = mGenPayID & mRef1
            End If
            If Trim(mRef2).Length > 0 Then
                mGenPayID = mGenPayID & mRef2
            End If
        ElseIf mChkID = "06" Then
            mGenHeader = "00020101021130650016A000000677010112"
            mGenPayID = mIDpay
            If Trim(mRef1).Length > 0 Then
                mGenPayID = mRef1 & mGenPayID
            End If
        End If
        ' --------------------------------
        mGenMoney2 = CStr(mGenMoney3) : mGenSum = CStr(mGenMoney3)
        ' The amount is formatted without grouping separators. For example, 150 becomes "150.00"
        ' under a two-decimal regional setting, so mGenSum becomes the two-digit length "06".
        mGenMoney2 = FormatNumber(mGenSum, , , , TriState.False)
        If mGenMoney2.Length < 10 Then
            mGenSum = "0" & mGenMoney2.Length
        Else
            mGenSum = mGenMoney2.Length
        End If
        ' --------------------------------------------------
        If mChkID = "01" Or mChkID = "02" Then
            ResultCode = mGenHeader & mChkID & "13" & mGenPayID & "5802TH54" & mGenSum & mGenMoney2 & "53037646304"
        ElseIf mChkID = "03" Then
            ' Type 03 yields a plain text line: the "|"-prefixed ID and references, then the
            ' amount with its decimal point removed, so "150.00" becomes "15000". It gets no
            ' checksum below.
            ResultCode = mGenPayID & " " & mGenMoney2.Split("."c)(0) & mGenMoney2.Split("."c)(1)
        ElseIf mChkID = "04" Then
            ResultCode = mGenHeader & "0115" & mGenPayID & "53037645802TH54" & mGenSum & mGenMoney2 & "6304"
        ElseIf (mChkID = "06") Then
            ' Type 06 places Ref1 before the ID and places Ref2 after the "6220" segment.
            ResultCode = mGenHeader & "0115" & mGenPayID & "0303SCB53037645802TH54" & mGenSum & mGenMoney2 & "6220" & mRef2 & "6304"
        End If
        mDes = ""
        Dim mByteCode() As Byte : myCRC = New CRC16CCITT(CRC16CCITT.InitialCRCValue.NonZero1)
        ' The checksum covers the UTF-8 bytes of the whole payload, including its trailing "6304",
        ' and is then appended as hex.
        mByteCode = System.Text.Encoding.UTF8.GetBytes(ResultCode)
        If mChkID = "01" Or mChkID = "02" Or mChkID = "04" Or (mChkID = "06") Then
            mDes = Format(myCRC.ComputeCheckSum(mByteCode), "X2")
            ' Format "X2" gives at least two hex digits, while four are wanted here, so a
            ' shorter result gets leading zeros, e.g. "ABC" becomes "0ABC" and "4E" "004E".
            If mDes.Length < 4 Then
                ResultCode = ResultCode & mDes.PadLeft(4, "0"c)
            Else
                ResultCode = ResultCode & mDes
            End If
        End If
        Dim mByteCode2() As Byte
        mByteCode2 = System.Text.Encoding.UTF8.GetBytes(ResultCode)
        QRCode.BinaryData = mByteCode2
    End Sub

    Private Sub GenQRCodeType05(ByVal mGenMoney As String)
        Dim mGenHeader As String = "", mGenPayID As String = "", myCRC As CRC16CCITT : Dim mGenMoney2 As String, mGenMoney3 As String

        mGenHeader = "00020101021230" : Dim mGenMoney0 As Decimal = CDec(mGenMoney), mGenLength5 As Integer, myIDLength As String, myNameLength As String
        Dim myRemainder As Decimal = 0
        ' The ID and name lengths become two-digit strings, so a length of 5 becomes "05".
        If mIDpay.Length < 10 Then myIDLength = "0" & mIDpay.Length Else myIDLength = mIDpay.Length
        If mName.Length < 10 Then myNameLength = "0" & mName.Length Else myNameLength = mName.Length
        ' ----------------------------------------------
        mGenMoney2 = mGenMoney : mGenMoney3 = mGenMoney : myRemainder = CDec(TxtMoney.Text) Mod 1
        ' ------------------------------------------------------------------------------------------
        mGenMoney2 = FormatNumber(mGenMoney3, , , , TriState.False)
        If mGenMoney2.Length < 10 Then mGenMoney3 = "0" & mGenMoney2.Length Else mGenMoney3 = mGenMoney2.Length
        ' A fixed 47 is added to the ID and name lengths. A 13-character ID and a 5-character name
        ' give 65, which is written without padding.
        mGenLength5 = mIDpay.Length + mName.Length + 47
        mGenHeader = mGenHeader & mGenLength5 & "0016A000000677010112011501075370008820502" & myIDLength & mIDpay & "03" & myNameLength & mName & "53037645802TH54" & mGenMoney3 & mGenMoney2 & "6208070400006304"
        ' ---------------------------------------------
        Dim mByteCode() As Byte, mByteCode2() As Byte, mRes As String = "" : mRes = mGenHeader : myCRC = New CRC16CCITT(CRC16CCITT.InitialCRCValue.NonZero1)
        mByteCode = System.Text.Encoding.UTF8.GetBytes(mRes)
        ' Unlike GenQRCode, "X4" pads the checksum to four hex digits directly.
        mRes = mRes & Format(myCRC.ComputeCheckSum(mByteCode), "X4") : mByteCode2 = System.Text.Encoding.UTF8.GetBytes(mRes)
        QRCode.BinaryData = mByteCode2
    End Sub

    Private Sub TxtMoney_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtMoney.GotFocus
        ' Selects all only when focus arrives with no mouse button held, such as by Tab. Mouse
        ' clicks are handled by MouseUp, which selects after the click has placed the caret.
        If Control.MouseButtons = MouseButtons.None Then TxtMoney.SelectAll()
    End Sub

    Private Sub TxtMoney_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TxtMoney.MouseUp
        TxtMoney.SelectAll()
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    Private Sub Frm_promptpay_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F2 Then ResetQR()
        If e.KeyCode = Keys.F9 Then Me.Close()
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Shows or hides TxtDes and LbCalc together.
        If TxtDes.Visible = True Then
            TxtDes.Visible = False : LbCalc.Visible = False
        Else
            TxtDes.Visible = True : LbCalc.Visible = True
        End If
    End Sub

    Private Sub BtnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReset.Click
        ResetQR()
    End Sub

    Private Sub ResetQR()
        ' Regenerates the QR for zero. The label is then rewritten from TxtMoney, replacing the
        ' zero text that GenQRCode set.
        LbCalc.Text = "0.00"
        GenQRCode(LbCalc.Text)
        LbMoneyShow.Text = "จำนวนเงิน : " & Format(CDec(TxtMoney.Text), "#,###,###,###.00")
    End Sub
End Class
