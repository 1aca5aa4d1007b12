' Runs the form's startup when it loads: it clears the two parameter strings, turns on the
' calculation flag, applies localized text, adds the document number to the title, prepares the
' cash data and starts the calculation timer. SetLanguage reads a comma-separated language file
' line by line. The first field of each line chooses a shared helper, and the helper applies the
' text to the controls, grid, tool strips or message fields. A customer display is updated only
' when a display port is configured.
Imports Prng = System.Drawing.Printing
Imports System.Management
Imports Stimulsoft.Report

Partial Public Class Frm_receivecashmoney
    Inherits System.Windows.Forms.Form

    Private Sub Frm_receivecashmoney_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        myFormParameterStrA = ""
        myFormParameterStrB = ""
        mChkCalc = True

        ' Language setup runs before the title line, so the document number is added to whatever
        ' caption is in place after localization.
        SetLanguage()

        Me.Text = Me.Text & " : " & LabelDocno.Text

        SetTempCash()
        Call DeleteData()

        Me.TimerCalc.Enabled = True

        ' Trimming means a port setting made only of spaces counts as no display.
        If Trim(myDisplayComport).Length > 0 Then
            Frm_main.ShowLCDDisplay("C", TxtTotalmoney.Text, TxtChangemoney.Text)
        End If

    End Sub

    Private Sub SetLanguage()

        Dim lineoftext, mkey As String
        Dim words() As String

        Dim ReadLang As System.IO.StreamReader
        ' Without the file, the designer captions and the message fields stay as they are.
        If Not System.IO.File.Exists(Application.StartupPath & "\Language\Frm_posreceivecashmoney.ns") Then
            Exit Sub
        End If
        ReadLang = System.IO.File.OpenText(Application.StartupPath & "\Language\Frm_posreceivecashmoney.ns")
        Try
            lineoftext = ReadLang.ReadLine
            Do While Not lineoftext Is Nothing
                ' Field 0 is the key and field 1 names a control or message code. Fields 3, 4 and
                ' 5 hold the TH, EN and OT text; for example, with myLanguage "EN", words(4) is
                ' used.
                words = Split(lineoftext, ",")
                mkey = Trim(words(0))
                If mkey = "LAB" Or mkey = "BTN" Or mkey = "CHB" Or mkey = "TOT" Or mkey = "GRB" Or mkey = "TAB" Then
                    Call ShowLangText(Me, TabControl, ToolTip, words)
                End If
                If mkey = "RBT" Then
                    Call ShowLangRadio(Me, TabControl, words)
                End If
                If mkey = "CMB" Then
                    Call ShowLangCombo(Me, TabControl, words)
                End If
                If mkey = "FRM" Then
                    Call ShowLangForm(Me, words)
                End If
                If mkey = "TST" Or mkey = "TSP" Then
                    Call ShowLangToolStrip(Me, words)
                End If
                If mkey = "GRD" Then
                    Call ShowLangGrid(Me, GridView, words)
                End If
                ' LAB lines also pass through ShowLangText above; these three labels are then set
                ' directly from the same line.
                If mkey = "LAB" Then
                    If Trim(words(1)) = "LbTotalmoney" Then
                        If myLanguage = "TH" Then Me.LbTotalmoney.Text = Trim(words(3))
                        If myLanguage = "EN" Then Me.LbTotalmoney.Text = Trim(words(4))
                        If myLanguage = "OT" Then Me.LbTotalmoney.Text = Trim(words(5))
                    End If
                    If Trim(words(1)) = "LbTotalrecivemoney" Then
                        If myLanguage = "TH" Then Me.LbTotalrecivemoney.Text = Trim(words(3))
                        If myLanguage = "EN" Then Me.LbTotalrecivemoney.Text = Trim(words(4))
                        If myLanguage = "OT" Then Me.LbTotalrecivemoney.Text = Trim(words(5))
                    End If
                    If Trim(words(1)) = "LbChangemoney" Then
                        If myLanguage = "TH" Then Me.LbChangemoney.Text = Trim(words(3))
                        If myLanguage = "EN" Then Me.LbChangemoney.Text = Trim(words(4))
                        If myLanguage = "OT" Then Me.LbChangemoney.Text = Trim(words(5))
                    End If
                End If
                ' Messages are kept in form fields for later use, not shown here.
                If mkey = "MSG" Then
                    If words(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(words(1), words)
                    End If

                    If words(1) = "WAN1" Then
                        mNoDataMsg = ShowLangMSG(words(1), words)
                    End If

                    If words(1) = "WAN2" Then
                        mClosesaleMsg = ShowLangMSG(words(1), words)
                    End If

                    If words(1) = "WAN3" Then
                        mMoneyMsg = ShowLangMSG(words(1), words)
                    End If

                End If


                lineoftext = ReadLang.ReadLine
                ' Reading stops at the first blank line. At end of file ReadLine returns Nothing,
                ' and VB's Trim turns that into an empty string, so the loop also ends here.
                If Trim(lineoftext).Length = 0 Then Exit Do
            Loop
            ReadLang.Close()
        Finally
            ' Finally disposes the reader even when a line with too few fields raises an
            ' exception.
            If Not ReadLang Is Nothing Then
                ReadLang.Dispose()
            End If
        End Try
    End Sub

End Class
