' Sets up the barcode-reading form when it loads and handles its keyboard shortcuts and input
' clearing. Loading switches keyboard input to English, reads and then blanks the shared
' myFormParameterStrA, applies language texts, resets the inputs, and runs FindBarcode only when
' that parameter was "N". SetLanguage reads a comma-separated file named after the form and hands
' each line to a myModule helper chosen by its first field, keeping message texts in form fields.
' ClearText resets only the entry fields, while ClearAll also sets whether the location combo is
' enabled and calls SetTemp.
Partial Public Class Frm_barcodereadtrans
    Inherits System.Windows.Forms.Form

#Region "Load"
    Private Sub Frm_barcodereadtrans_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim mCul As New Globalization.CultureInfo("EN")
        InputLanguage.CurrentInputLanguage = InputLanguage.FromCulture(mCul)
        ' The shared parameter is copied and then emptied, so it is read only once by this load.
        mClearStatus = myFormParameterStrA
        myFormParameterStrA = ""
        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        SetLanguage()
        ClearAll()
        ' FindBarcode runs after ClearAll, so the lookup starts from reset fields with quantity 1.
        If mClearStatus = "N" Then
            FindBarcode()
        End If
    End Sub

    Private Sub SetLanguage()
        ' The path is the startup folder plus "\Language\" plus the form name plus ".ns". If no
        ' file exists, default texts and message fields stay as they are.
        Dim mfileName As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not System.IO.File.Exists(mfileName) Then
            Exit Sub
        End If
        Dim rr As System.IO.StreamReader
        Dim line As String
        Dim aa() As String
        Dim ff As String
        rr = System.IO.File.OpenText(mfileName)
        Try
            line = rr.ReadLine()
            Do While Not line Is Nothing
                aa = Split(line, ",")
                ' The trimmed first field picks the handler, and the whole split array is passed
                ' on. Unknown codes are skipped.
                ff = Trim(aa(0))
                If ff = "LAB" Or ff = "BTN" Or ff = "CHB" Or ff = "TOT" Or ff = "GRB" Or ff = "TAB" Then
                    myModule.ShowLangText(Me, TabControl, ToolTip, aa)
                End If
                If ff = "RBT" Then
                    myModule.ShowLangRadio(Me, TabControl, aa)
                End If
                If ff = "CMB" Then
                    myModule.ShowLangCombo(Me, TabControl, aa)
                End If
                If ff = "FRM" Then
                    myModule.ShowLangForm(Me, aa)
                End If
                If ff = "TST" Or ff = "TSP" Then
                    myModule.ShowLangToolStrip(Me, aa)
                End If
                If ff = "GRD" Then
                    myModule.ShowLangGrid(Me, GridView, aa)
                End If
                If ff = "MSG" Then
                    ' For MSG lines the second field, untrimmed, picks the target field. For
                    ' example, "MSG,WAN2,..." fills mWarningMsg2.
                    If aa(1) = "ADD" Then
                        mAddMsg = myModule.ShowLangMSG(aa(1), aa)
                    End If
                    If aa(1) = "WAN" Then
                        mWarningMsg = myModule.ShowLangMSG(aa(1), aa)
                    End If
                    If aa(1) = "WAN1" Then
                        mWarningMsg1 = myModule.ShowLangMSG(aa(1), aa)
                    End If
                    If aa(1) = "WAN2" Then
                        mWarningMsg2 = myModule.ShowLangMSG(aa(1), aa)
                    End If
                    If aa(1) = "WAN3" Then
                        mWarningMsg3 = myModule.ShowLangMSG(aa(1), aa)
                    End If
                    If aa(1) = "WAN4" Then
                        mWarningMsg4 = myModule.ShowLangMSG(aa(1), aa)
                    End If
                    If aa(1) = "WAN5" Then
                        mWarningMsg5 = myModule.ShowLangMSG(aa(1), aa)
                    End If
                    If aa(1) = "DUP" Then
                        mDupMsg = myModule.ShowLangMSG(aa(1), aa)
                    End If
                    If aa(1) = "NFD" Then
                        mNotFoundMsg = myModule.ShowLangMSG(aa(1), aa)
                    End If
                    If aa(1) = "ERR" Then
                        mErrorMsg = myModule.ShowLangMSG(aa(1), aa)
                    End If
                End If
                line = rr.ReadLine()
                ' Reading stops at the first blank or whitespace-only line. At end of file
                ' ReadLine returns Nothing, and VB Trim turns that into "", which also ends the
                ' loop.
                If Trim(line).Length = 0 Then
                    Exit Do
                End If
            Loop
            rr.Close()

        Finally
            ' The Finally block disposes the reader even if a helper throws partway through the
            ' file.
            If Not rr Is Nothing Then
                DirectCast(rr, IDisposable).Dispose()
            End If
        End Try
    End Sub

#End Region


#Region "Key Press"
    Private Sub Frm_barcodereadtrans_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            ' Marking Enter as handled keeps the character out of the focused control, while
            ' KeyDown turns Enter into a Tab.
            e.Handled = True
        End If
    End Sub

    Private Sub Frm_barcodereadtrans_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter and Down move focus forward, and Up sends Shift+Tab to move back. F2 and F9
            ' both close the form, and F4 clears the entry fields.
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F2 Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F4 Then
            ClearText()
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        End If
        If e.Control And e.KeyCode = Keys.L Then
            ' Ctrl+L opens the language dialog unless myVersion is "SS". It passes this form's
            ' name through the same shared parameter that the load consumes.
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim mfrm_language As New Frm_language
                mfrm_language.Location = New Point(myScreenX, myScreenY)
                mfrm_language.ShowDialog()
                mfrm_language.Dispose()
            End If
        End If
    End Sub
#End Region

#Region "ClearData"

    Private Sub BtnClearinput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClearinput.Click
        ClearText()
    End Sub
    ''' <summary>
    ''' Unlike ClearAll, this leaves the combo's enabled state alone and skips SetTemp.
    ''' </summary>
    Private Sub ClearText()
        TxtBarcode.Text = ""
        TxtQuan.Value = 1
        SetLocationcode("X")
        TxtBarcode.Focus()
    End Sub

    Private Sub ClearAll()
        TxtBarcode.Text = ""
        TxtQuan.Value = 1
        SetLocationcode("X")
        ' The combo is locked only when myWorkBranch is "Y". Any other value enables it.
        If myWorkBranch = "Y" Then
            ComboLocationmain.Enabled = False
        Else
            ComboLocationmain.Enabled = True
        End If
        SetTemp()
        TxtBarcode.Focus()
    End Sub


#End Region

End Class
