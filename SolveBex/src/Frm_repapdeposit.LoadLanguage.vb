' On load, the form applies translated captions from a per-form language file, records its title,
' runs a permission check, sizes its layout from myFormSize and clears its inputs. SetLanguage
' reads that file one line at a time and splits each line on commas. The first field of a line
' picks the helper that applies it, and MSG lines fill the form's warning, duplicate, not-found
' and error message fields. The title is recorded only after the translation step, so it holds the
' translated text.
Partial Public Class Frm_repapdeposit
    Inherits System.Windows.Forms.Form

    Private Sub Frm_repapdeposit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call CreateLanguageFileNoGrid(Me, TabControl)
        Call SetLanguage()
        mFormtext = Me.Text
        Call CleckPermission()
        Call Formsizemode()
        Call ClearText()

    End Sub
    Private Sub Formsizemode()
        ' Only "ORG" and "FHD" change anything; any other value keeps the designer size and
        ' layout.
        If myFormSize = "ORG" Then
            Me.Size = New Size(1020, 615)
            TabControlFHD.Visible = False
            ProgressBar.Location = New Point(6, 498)
            GroupBoxConditionhead.Size = New Size(510, 485)
        End If
        If myFormSize = "FHD" Then
            Me.Size = New Size(1755, 880)
            TabControlFHD.Visible = True
            ProgressBar.Location = New Point(6, 768)
            GroupBoxConditionhead.Size = New Size(510, 756)
            ' A year below 2500 is taken as Gregorian and shifted by 543, so 2024 becomes 2567.
            If Date.Now.Year < 2500 Then 'Put year Buddhist
                TxtYearchart.Text = Date.Now.Year + 543
            Else
                TxtYearchart.Text = Date.Now.Year
            End If
            Call SetLanguageFHD()
            Call ClearChart()
        End If
    End Sub
    Private Sub SetLanguage()
        Dim readrow As String
        Dim aFilename As String = Application.StartupPath & "\" & "Language" & "\" & Me.Name & ".ns"
        ' When the file is missing, the captions and message fields keep their default values.
        If Not IO.File.Exists(aFilename) Then
        Else
            Dim xFILE As IO.StreamReader = IO.File.OpenText(aFilename)
            Try
                readrow = xFILE.ReadLine
                Do While Not readrow Is Nothing
                    Dim asplit() As String = Split(readrow, ",")
                    Dim IDCtrl As String = Trim(asplit(0))
                    ' asplit(0) always exists because Split returns at least one element; MSG
                    ' lines also need a second field.
                    If IDCtrl = "LAB" Or IDCtrl = "BTN" Or IDCtrl = "CHB" Or IDCtrl = "TOT" Or IDCtrl = "GRB" Or IDCtrl = "TAB" Then
                        Call ShowLangText(Me, TabControl, ToolTip, asplit)
                    End If
                    If IDCtrl = "RBT" Then Call ShowLangRadio(Me, TabControl, asplit)
                    If IDCtrl = "CMB" Then Call ShowLangCombo(Me, TabControl, asplit)
                    If IDCtrl = "FRM" Then Call ShowLangForm(Me, asplit)
                    If IDCtrl = "TST" Or IDCtrl = "TSP" Then Call ShowLangToolStrip(Me, asplit)
                    If IDCtrl = "MSG" Then
                        If asplit(1) = "WAN1" Then mWarningMsg1 = ShowLangMSG(asplit(1), asplit)
                        If asplit(1) = "WAN2" Then mWarningMsg2 = ShowLangMSG(asplit(1), asplit)
                        If asplit(1) = "DUP" Then mDupMsg = ShowLangMSG(asplit(1), asplit)
                        If asplit(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(asplit(1), asplit)
                        If asplit(1) = "ERR" Then mErrorMsg = ShowLangMSG(asplit(1), asplit)
                    End If
                    readrow = xFILE.ReadLine
                    ' Reading stops at the first blank line. At end of file readrow is Nothing and
                    ' Trim returns "", so the loop also ends here.
                    If Trim(readrow).Length = 0 Then Exit Do
                Loop
                xFILE.Close()
            Finally
                ' Dispose still runs if a helper throws partway through the file.
                If Not (xFILE Is Nothing) Then CType(xFILE, IDisposable).Dispose()
            End Try
        End If
    End Sub

End Class
