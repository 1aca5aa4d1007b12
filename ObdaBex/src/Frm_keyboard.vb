''' <summary>
''' Implements an on-screen keyboard form that edits a single text box and hands the typed string
''' back through the variables myFormParameterStrA and myFormParameterStrB. On load it reads
''' myFormParameterStrB either as the initial text or as the word "Password", which switches on
''' masking, then clears both variables so that only BtnOK writes a result. The language button and
''' the Shift and Caps toggles update three state values, SetKeyboard maps them to a layout number,
''' and Showkey repaints every character key's caption for that layout. Every character key shares
''' one click handler that appends the key's current caption, so what gets typed is always whatever
''' layout was last drawn.
''' </summary>
Public Class Frm_keyboard
    Private SetLang As String = "EN"
    ''' <summary>
    ''' One-shot shift: set by either Shift button, cleared after the next character key. It is
    ''' never true while Keycaps is true.
    ''' </summary>
    Private Keyshift As Boolean = False
    ''' <summary>
    ''' Layout code chosen by SetKeyboard: 1 English lower, 2 English upper/symbols, 3 Thai base, 4
    ''' Thai shifted.
    ''' </summary>
    Private Keytype As Integer = 1
    ''' <summary>
    ''' Caps lock: stays on across keystrokes. Turning it on forces Keyshift off, and the Shift
    ''' buttons ignore clicks while it is on.
    ''' </summary>
    Private Keycaps As Boolean = False

    Private Sub Frm_keyboard_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The string "Password" is a mode flag, not initial text. In this mode the box is masked
        ' and starts empty.
        If myFormParameterStrB = "Password" Then
            TxtShow.PasswordChar = "*"c
            TxtShow.UseSystemPasswordChar = True
        Else
            TxtShow.UseSystemPasswordChar = False
            TxtShow.Text = myFormParameterStrB
        End If
        ' Both variables are cleared after being read, so closing without pressing OK leaves
        ' myFormParameterStrA empty as the "no result" value.
        myFormParameterStrA = ""
        myFormParameterStrB = ""

        ' The starting layout language follows the main form's status label. Anything other than
        ' "TH" falls back to English.
        If Frm_main.LangStatus.Text = "TH" Then
            BtnLang.Text = "TH"
        Else
            BtnLang.Text = "EN"
        End If
        ' Draws the initial captions. Without this call the buttons would keep their designer text
        ' until the first toggle.
        SetKeyboard()
    End Sub

    ''' <summary>
    ''' Copies the result before closing. FormClosed only clears myFormParameterStrB, so this value
    ''' survives the close.
    ''' </summary>
    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles BtnOK.Click
        myFormParameterStrA = TxtShow.Text
        Me.Close()
    End Sub

    ''' <summary>
    ''' Toggles the language. Any caption other than "EN", including "TH", becomes "EN", so the
    ''' button only ever shows one of the two codes.
    ''' </summary>
    Private Sub BtnLang_Click(sender As Object, e As EventArgs) Handles BtnLang.Click
        If BtnLang.Text = "EN" Then
            BtnLang.Text = "TH"
        Else
            BtnLang.Text = "EN"
        End If
        SetKeyboard()
    End Sub

    ''' <summary>
    ''' Toggles one-shot shift. Both Shift buttons are recoloured together (black on white when
    ''' active, white on opaque dark grey when not), so either one shows the shared state.
    ''' </summary>
    Private Sub BtnShiftL_Click(sender As Object, e As EventArgs) Handles BtnShiftL.Click
        ' Shift is ignored while Caps is on. This keeps the combination Keyshift and Keycaps both
        ' true from arising, a case SetKeyboard has no branch for.
        If Keycaps Then Exit Sub
        If Not Keyshift Then
            Keyshift = True
            BtnShiftL.ForeColor = Color.Black
            BtnShiftL.BackColor = Color.White
            BtnShiftR.ForeColor = Color.Black
            BtnShiftR.BackColor = Color.White
        Else
            Keyshift = False
            BtnShiftL.ForeColor = Color.White
            BtnShiftL.BackColor = Color.FromArgb(255, 64, 64, 64)
            BtnShiftR.ForeColor = Color.White
            BtnShiftR.BackColor = Color.FromArgb(255, 64, 64, 64)
        End If
        SetKeyboard()
    End Sub

    ''' <summary>
    ''' Same behaviour as the left Shift button. Both read and write the single Keyshift flag.
    ''' </summary>
    Private Sub BtnShiftR_Click(sender As Object, e As EventArgs) Handles BtnShiftR.Click
        If Keycaps Then Exit Sub
        If Not Keyshift Then
            Keyshift = True
            BtnShiftL.ForeColor = Color.Black
            BtnShiftL.BackColor = Color.White
            BtnShiftR.ForeColor = Color.Black
            BtnShiftR.BackColor = Color.White
        Else
            Keyshift = False
            BtnShiftL.ForeColor = Color.White
            BtnShiftL.BackColor = Color.FromArgb(255, 64, 64, 64)
            BtnShiftR.ForeColor = Color.White
            BtnShiftR.BackColor = Color.FromArgb(255, 64, 64, 64)
        End If
        SetKeyboard()
    End Sub

    ''' <summary>
    ''' Toggles caps lock. Turning it on also releases any pending shift and resets both Shift
    ''' buttons' colours. Turning it off leaves shift released.
    ''' </summary>
    Private Sub BtnCap_Click(sender As Object, e As EventArgs) Handles BtnCap.Click
        If Not Keycaps Then
            Keycaps = True
            BtnCap.ForeColor = Color.Black
            BtnCap.BackColor = Color.White
            Keyshift = False
            BtnShiftL.ForeColor = Color.White
            BtnShiftL.BackColor = Color.FromArgb(255, 64, 64, 64)
            BtnShiftR.ForeColor = Color.White
            BtnShiftR.BackColor = Color.FromArgb(255, 64, 64, 64)
        Else
            Keycaps = False
            BtnCap.ForeColor = Color.White
            BtnCap.BackColor = Color.FromArgb(255, 64, 64, 64)
        End If
        SetKeyboard()
    End Sub

    ''' <summary>
    ''' Maps language, shift and caps to Keytype. Shift and Caps both give the upper layout of the
    ''' current language: EN with shift, or EN with caps, gives 2, and TH with either gives 4. If no
    ''' condition matches (for example a caption other than EN or TH), Keytype keeps its previous
    ''' value.
    ''' </summary>
    Private Sub SetKeyboard()
        If BtnLang.Text = "EN" And Keyshift = False And Keycaps = False Then
            Keytype = 1
        End If
        If BtnLang.Text = "EN" And Keyshift = True And Keycaps = False Then
            Keytype = 2
        End If
        If BtnLang.Text = "TH" And Keyshift = False And Keycaps = False Then
            Keytype = 3
        End If
        If BtnLang.Text = "TH" And Keyshift = True And Keycaps = False Then
            Keytype = 4
        End If
        If BtnLang.Text = "EN" And Keyshift = False And Keycaps = True Then
            Keytype = 2
        End If
        If BtnLang.Text = "TH" And Keyshift = False And Keycaps = True Then
            Keytype = 4
        End If
        Showkey()
    End Sub

    ''' <summary>
    ''' Repaints the captions for the current Keytype. Only values 1 to 4 draw anything, so any
    ''' other value leaves the captions unchanged.
    ''' </summary>
    Private Sub Showkey()
        If Keytype = 1 Then Showkeytype1()
        If Keytype = 2 Then Showkeytype2()
        If Keytype = 3 Then Showkeytype3()
        If Keytype = 4 Then Showkeytype4()
    End Sub

    ''' <summary>
    ''' English unshifted layout: digits, lowercase letters and the unshifted punctuation, placed by
    ''' US keyboard position.
    ''' </summary>
    Private Sub Showkeytype1()
        Btn1.Text = "1"
        Btn2.Text = "2"
        Btn3.Text = "3"
        Btn4.Text = "4"
        Btn5.Text = "5"
        Btn6.Text = "6"
        Btn7.Text = "7"
        Btn8.Text = "8"
        Btn9.Text = "9"
        Btn0.Text = "0"
        BtnMinus.Text = "-"
        BtnEqual.Text = "="
        BtnQ.Text = "q"
        BtnW.Text = "w"
        BtnE.Text = "e"
        BtnR.Text = "r"
        BtnT.Text = "t"
        BtnY.Text = "y"
        BtnU.Text = "u"
        BtnI.Text = "i"
        BtnO.Text = "o"
        BtnP.Text = "p"
        BtnS1.Text = "["
        BtnS2.Text = "]"
        BtnS3.Text = "\"
        BtnA.Text = "a"
        BtnS.Text = "s"
        BtnD.Text = "d"
        BtnF.Text = "f"
        BtnG.Text = "g"
        BtnH.Text = "h"
        BtnJ.Text = "j"
        BtnK.Text = "k"
        BtnL.Text = "l"
        BtnS4.Text = ";"
        BtnS5.Text = "'"
        BtnZ.Text = "z"
        BtnX.Text = "x"
        BtnC.Text = "c"
        BtnV.Text = "v"
        BtnB.Text = "b"
        BtnN.Text = "n"
        BtnM.Text = "m"
        BtnS6.Text = ","
        BtnS7.Text = "."
        BtnS8.Text = "/"
    End Sub

    ''' <summary>
    ''' English shifted layout: the same key positions show the shifted symbols and uppercase
    ''' letters. Caps lock uses this layout too, so caps also gives symbols on the number row.
    ''' </summary>
    Private Sub Showkeytype2()
        Btn1.Text = "!"
        Btn2.Text = "@"
        Btn3.Text = "#"
        Btn4.Text = "$"
        Btn5.Text = "%"
        Btn6.Text = "^"
        Btn7.Text = "&"
        Btn8.Text = "*"
        Btn9.Text = "("
        Btn0.Text = ")"
        BtnMinus.Text = "_"
        BtnEqual.Text = "+"
        BtnQ.Text = "Q"
        BtnW.Text = "W"
        BtnE.Text = "E"
        BtnR.Text = "R"
        BtnT.Text = "T"
        BtnY.Text = "Y"
        BtnU.Text = "U"
        BtnI.Text = "I"
        BtnO.Text = "O"
        BtnP.Text = "P"
        BtnS1.Text = "{"
        BtnS2.Text = "}"
        BtnS3.Text = "|"
        BtnA.Text = "A"
        BtnS.Text = "S"
        BtnD.Text = "D"
        BtnF.Text = "F"
        BtnG.Text = "G"
        BtnH.Text = "H"
        BtnJ.Text = "J"
        BtnK.Text = "K"
        BtnL.Text = "L"
        BtnS4.Text = ":"
        BtnS5.Text = """"
        BtnZ.Text = "Z"
        BtnX.Text = "X"
        BtnC.Text = "C"
        BtnV.Text = "V"
        BtnB.Text = "B"
        BtnN.Text = "N"
        BtnM.Text = "M"
        BtnS6.Text = "<"
        BtnS7.Text = ">"
        BtnS8.Text = "?"

    End Sub

    ''' <summary>
    ''' Thai base layout. Each button keeps its English position name, but its caption is the Thai
    ''' character at that physical key, and that caption is what gets typed.
    ''' </summary>
    Private Sub Showkeytype3()
        Btn1.Text = "ๅ"
        Btn2.Text = "/"
        Btn3.Text = "-"
        Btn4.Text = "ภ"
        Btn5.Text = "ถ"
        Btn6.Text = "ุ"
        Btn7.Text = "ึ"
        Btn8.Text = "ค"
        Btn9.Text = "ต"
        Btn0.Text = "จ"
        BtnMinus.Text = "ข"
        BtnEqual.Text = "ช"
        BtnQ.Text = "ๆ"
        BtnW.Text = "ไ"
        BtnE.Text = "ำ"
        BtnR.Text = "พ"
        BtnT.Text = "ะ"
        BtnY.Text = "ั"
        BtnU.Text = "ี"
        BtnI.Text = "ร"
        BtnO.Text = "น"
        BtnP.Text = "ย"
        BtnS1.Text = "บ"
        BtnS2.Text = "ล"
        BtnS3.Text = "ฃ"
        BtnA.Text = "ฟ"
        BtnS.Text = "ห"
        BtnD.Text = "ก"
        BtnF.Text = "ด"
        BtnG.Text = "เ"
        BtnH.Text = "้"
        BtnJ.Text = "่"
        BtnK.Text = "า"
        BtnL.Text = "ส"
        BtnS4.Text = "ว"
        BtnS5.Text = "ง"
        BtnZ.Text = "ผ"
        BtnX.Text = "ป"
        BtnC.Text = "แ"
        BtnV.Text = "อ"
        BtnB.Text = "ิ"
        BtnN.Text = "ื"
        BtnM.Text = "ท"
        BtnS6.Text = "ม"
        BtnS7.Text = "ใ"
        BtnS8.Text = "ฝ"
    End Sub

    ''' <summary>
    ''' Thai shifted layout: the number row shows Thai digits, and several keys show ASCII
    ''' punctuation.
    ''' </summary>
    Private Sub Showkeytype4()
        Btn1.Text = "+"
        Btn2.Text = "๑"
        Btn3.Text = "๒"
        Btn4.Text = "๓"
        Btn5.Text = "๔"
        Btn6.Text = "ู"
        Btn7.Text = "฿"
        Btn8.Text = "๕"
        Btn9.Text = "๖"
        Btn0.Text = "๗"
        BtnMinus.Text = "๘"
        BtnEqual.Text = "๙"
        BtnQ.Text = "๐"
        BtnW.Text = """"
        BtnE.Text = "ฎ"
        BtnR.Text = "ฑ"
        BtnT.Text = "ธ"
        BtnY.Text = "ํ"
        BtnU.Text = "๊"
        BtnI.Text = "ณ"
        BtnO.Text = "ฯ"
        BtnP.Text = "ญ"
        BtnS1.Text = "ฐ"
        BtnS2.Text = ","
        BtnS3.Text = "ฅ"
        BtnA.Text = "ฤ"
        BtnS.Text = "ฆ"
        BtnD.Text = "ฏ"
        BtnF.Text = "โ"
        BtnG.Text = "ฌ"
        BtnH.Text = "็"
        BtnJ.Text = "๋"
        BtnK.Text = "ษ"
        BtnL.Text = "ศ"
        BtnS4.Text = "ซ"
        BtnS5.Text = "."
        BtnZ.Text = "("
        BtnX.Text = ")"
        BtnC.Text = "ฉ"
        BtnV.Text = "ฮ"
        BtnB.Text = "ฺ"
        BtnN.Text = "์"
        BtnM.Text = "?"
        BtnS6.Text = "ฒ"
        BtnS7.Text = "ฬ"
        BtnS8.Text = "ฦ"
    End Sub

    ''' <summary>
    ''' Empties the box but leaves the shift and caps state as it is.
    ''' </summary>
    Private Sub BtnClear_Click(sender As Object, e As EventArgs) Handles BtnClear.Click
        TxtShow.Text = ""
    End Sub

    ''' <summary>
    ''' Removes the last character. For "abc", n = 2 and Mid(text, 1, 2) gives "ab". The length
    ''' check skips an empty box, where Mid with n = 0 would not be useful.
    ''' </summary>
    Private Sub BtnBack_Click(sender As Object, e As EventArgs) Handles BtnBack.Click
        If TxtShow.Text.Length > 0 Then
            Dim n As Integer
            n = TxtShow.Text.Length - 1
            TxtShow.Text = Mid(TxtShow.Text, 1, n)
        End If
    End Sub

    ''' <summary>
    ''' Appends the pressed key's caption, not a fixed character, so the result depends on the
    ''' layout shown at the moment of the click. After one character a pending shift is released and
    ''' the captions are redrawn. Caps is not touched here, so it persists.
    ''' </summary>
    Private Sub ShowTextData(ByVal Btn As System.Windows.Forms.Button)
        TxtShow.Text = TxtShow.Text & Btn.Text
        If Keyshift Then
            Keyshift = False
            BtnShiftL.ForeColor = Color.White
            BtnShiftL.BackColor = Color.FromArgb(255, 64, 64, 64)
            BtnShiftR.ForeColor = Color.White
            BtnShiftR.BackColor = Color.FromArgb(255, 64, 64, 64)
            SetKeyboard()
        End If
    End Sub

    ''' <summary>
    ''' Single handler for all character keys. The Clear, Back, Space, OK, Shift, Caps and language
    ''' buttons are not in this list and have their own handlers.
    ''' </summary>
    Private Sub BtnSend(sender As Object, e As EventArgs) Handles BtnA.Click, _
                                                                  BtnS.Click, _
                                                                  BtnD.Click, _
                                                                  BtnF.Click, _
                                                                  BtnG.Click, _
                                                                  BtnH.Click, _
                                                                  BtnJ.Click, _
                                                                  BtnK.Click, _
                                                                  BtnL.Click, _
                                                                  BtnS4.Click, _
                                                                  BtnS5.Click, _
                                                                  BtnQ.Click, _
                                                                  BtnW.Click, _
                                                                  BtnE.Click, _
                                                                  BtnR.Click, _
                                                                  BtnT.Click, _
                                                                  BtnY.Click, _
                                                                  BtnU.Click, _
                                                                  BtnI.Click, _
                                                                  BtnO.Click, _
                                                                  BtnP.Click, _
                                                                  BtnS1.Click, _
                                                                  BtnS2.Click, _
                                                                  BtnS3.Click, _
                                                                  Btn1.Click, _
                                                                  Btn2.Click, _
                                                                  Btn3.Click, _
                                                                  Btn4.Click, _
                                                                  Btn5.Click, _
                                                                  Btn6.Click, _
                                                                  Btn7.Click, _
                                                                  Btn8.Click, _
                                                                  Btn9.Click, _
                                                                  Btn0.Click, _
                                                                  BtnMinus.Click, _
                                                                  BtnEqual.Click, _
                                                                  BtnZ.Click, _
                                                                  BtnX.Click, _
                                                                  BtnC.Click, _
                                                                  BtnV.Click, _
                                                                  BtnB.Click, _
                                                                  BtnN.Click, _
                                                                  BtnM.Click, _
                                                                  BtnS6.Click, _
                                                                  BtnS7.Click, _
                                                                  BtnS8.Click
        ShowTextData(CType(sender, System.Windows.Forms.Button))
    End Sub

    ''' <summary>
    ''' Space appends directly rather than through ShowTextData, so it does not use up a pending
    ''' shift.
    ''' </summary>
    Private Sub BtnSpace_Click(sender As Object, e As EventArgs) Handles BtnSpace.Click
        TxtShow.Text = TxtShow.Text & " "
    End Sub

    ''' <summary>
    ''' Clears the input variable on every close, whether or not OK was pressed. myFormParameterStrA
    ''' keeps whatever BtnOK or Load last set.
    ''' </summary>
    Private Sub Frm_keyboard_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        myFormParameterStrB = ""
    End Sub

End Class
