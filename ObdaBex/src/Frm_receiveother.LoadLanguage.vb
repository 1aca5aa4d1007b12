' Prepares a receive-payment form when it loads: it applies captions from a language file, fills
' the transaction date, tags the window title with the document number, clears cash data, and
' fills in a tax document number when none is shown. SetLanguage must run before the title is
' built, because a form-level language entry can replace the caption that the document number is
' appended to. Captions come from a comma-separated file. In that file, field 0 picks the kind of
' entry, field 1 names the control or message, and fields 3, 4 and 5 hold the Thai, English and
' other-language text. Text is chosen by myLanguage, whose codes are TH, EN and OT.
Partial Public Class Frm_receiveother
    Inherits System.Windows.Forms.Form


    Private Sub Frm_receiveother_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both shared parameter strings are reset, so values left by an earlier form are not read
        ' here.
        myFormParameterStrA = ""
        myFormParameterStrB = ""

        SetLanguage()

        TxtDateline.DateTime = myTransday
        ' The caption is built after SetLanguage. If the order were swapped, a translated caption
        ' would overwrite the document number.
        Me.Text = Me.Text & " : " & LabelDocno.Text

        DeleteCashData()

        'ใบกำกับภาษี
        If Trim(LabelTaxdoc.Text).Length = 0 Then
            ' RunTaxdoc is called only when the tax document label is blank or whitespace, so a
            ' number already shown is kept.
            RunTaxdoc()
        End If

    End Sub

    Private Sub SetLanguage()
        Dim mPath As String
        Dim sr As IO.StreamReader
        Dim oneLine As String
        Dim Str, tForm As String
        Dim Str_Array() As String

        mPath = Application.StartupPath & "\Language" & "\Frm_posreceiveother.ns"

        ' If the file is missing, every control keeps its designer text and the message fields are
        ' left as they are.
        If Not IO.File.Exists(mPath) Then Exit Sub

        sr = IO.File.OpenText(mPath)

        Try
            oneLine = sr.ReadLine
            Do Until oneLine Is Nothing
                ' A LAB or BTN line needs at least six fields. For example, "LAB,LbArcode,x,Code
                ' TH,Code EN,Code OT" with myLanguage "EN" sets LbArcode to "Code EN". A shorter
                ' line raises an exception, and the Finally block still disposes the reader.
                Str_Array = Split(oneLine, ",")

                tForm = Trim(Str_Array(0))

                '----------------------------------------------------------------------
                '- Form
                If tForm = "FRM" Then
                    ShowLangForm(Me, Str_Array)
                End If

                '----------------------------------------------------------------------
                '- ToolStrip
                If tForm = "TST" Or tForm = "TSP" Then
                    ShowLangToolStrip(Me, Str_Array)
                End If

                '----------------------------------------------------------------------
                '- Label
                If tForm = "LAB" Then
                    If Trim(Str_Array(1)) = "LbTotalmoney" Then
                        ' Field 2 is never read here. A language code other than TH, EN or OT
                        ' leaves the label unchanged.
                        If myLanguage = "TH" Then LbTotalmoney.Text = Trim(Str_Array(3))
                        If myLanguage = "EN" Then LbTotalmoney.Text = Trim(Str_Array(4))
                        If myLanguage = "OT" Then LbTotalmoney.Text = Trim(Str_Array(5))
                    End If

                    If Trim(Str_Array(1)) = "LbTaxdoc" Then
                        If myLanguage = "TH" Then LbTaxdoc.Text = Trim(Str_Array(3))
                        If myLanguage = "EN" Then LbTaxdoc.Text = Trim(Str_Array(4))
                        If myLanguage = "OT" Then LbTaxdoc.Text = Trim(Str_Array(5))
                    End If

                    If Trim(Str_Array(1)) = "LbArcode" Then
                        If myLanguage = "TH" Then LbArcode.Text = Trim(Str_Array(3))
                        If myLanguage = "EN" Then LbArcode.Text = Trim(Str_Array(4))
                        If myLanguage = "OT" Then LbArcode.Text = Trim(Str_Array(5))
                    End If

                    If Trim(Str_Array(1)) = "LbArname" Then
                        If myLanguage = "TH" Then LbArname.Text = Trim(Str_Array(3))
                        If myLanguage = "EN" Then LbArname.Text = Trim(Str_Array(4))
                        If myLanguage = "OT" Then LbArname.Text = Trim(Str_Array(5))
                    End If

                    If Trim(Str_Array(1)) = "LbSaletype" Then
                        If myLanguage = "TH" Then LbSaletype.Text = Trim(Str_Array(3))
                        If myLanguage = "EN" Then LbSaletype.Text = Trim(Str_Array(4))
                        If myLanguage = "OT" Then LbSaletype.Text = Trim(Str_Array(5))
                    End If

                End If

                '----------------------------------------------------------------------
                '- Button
                If tForm = "BTN" Then
                    If Trim(Str_Array(1)) = "BtnPrintbill" Then
                        If myLanguage = "TH" Then BtnPrintbill.Text = Trim(Str_Array(3))
                        If myLanguage = "EN" Then BtnPrintbill.Text = Trim(Str_Array(4))
                        If myLanguage = "OT" Then BtnPrintbill.Text = Trim(Str_Array(5))
                    End If

                    If Trim(Str_Array(1)) = "BtnOpencashdrawer" Then
                        If myLanguage = "TH" Then BtnOpencashdrawer.Text = Trim(Str_Array(3))
                        If myLanguage = "EN" Then BtnOpencashdrawer.Text = Trim(Str_Array(4))
                        If myLanguage = "OT" Then BtnOpencashdrawer.Text = Trim(Str_Array(5))
                    End If

                    If Trim(Str_Array(1)) = "BtnClosesale" Then
                        If myLanguage = "TH" Then BtnClosesale.Text = Trim(Str_Array(3))
                        If myLanguage = "EN" Then BtnClosesale.Text = Trim(Str_Array(4))
                        If myLanguage = "OT" Then BtnClosesale.Text = Trim(Str_Array(5))
                    End If

                End If
                '----------------------------------------------------------------------
                '- Msg
                If tForm = "MSG" Then
                    ' Unlike control names, the message key is compared without trimming, so it
                    ' must match exactly.
                    If Str_Array(1) = "ERR" Then mErrorMsg = ShowLangMSG(Str_Array(1), Str_Array)
                    If Str_Array(1) = "WAN1" Then mNoDataMsg = ShowLangMSG(Str_Array(1), Str_Array)
                    If Str_Array(1) = "WAN2" Then mClosesaleMsg = ShowLangMSG(Str_Array(1), Str_Array)

                End If

                oneLine = sr.ReadLine
                ' Reading stops at the first blank line, so any entries after it are ignored. At
                ' end of file, Trim turns Nothing into an empty string, so the loop also ends
                ' here.
                If Trim(oneLine).Length = 0 Then Exit Do
            Loop
            sr.Close()
        Finally
            If Not sr Is Nothing Then
                CType(sr, IDisposable).Dispose()
            End If
        End Try

    End Sub
End Class
