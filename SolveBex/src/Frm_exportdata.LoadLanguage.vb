' Sets up the export form when it loads: it applies per-language text from a ".ns" file beside the
' executable, checks permissions, clears inputs and sizes controls for the chosen screen mode.
' Each language-file line is split on commas, and its first field picks a helper that sets
' control, radio, combo, form or tool-strip text, or stores a message string in a form field.
Partial Public Class Frm_exportdata
    Inherits System.Windows.Forms.Form

    Private Sub Frm_exportdata_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Runs before SetLanguage so that this form's language file can exist before it is read.
        CreateLanguageFileNoGrid(Me, TabControl1)
        SetLanguage()
        ' Taken after SetLanguage, so it holds the translated title when the file sets one.
        mFormtext = Me.Text
        CleckPermission()
        ClearText()
        Formsizemode()
    End Sub

    Private Sub Formsizemode()
        ' Only "ORG" and "FHD" change the layout; any other value keeps the designer sizes. "FHD"
        ' resizes the form, tabs and progress bar but moves no checkbox or button.
        If myFormSize = "ORG" Then
            Me.Size = New Size(1020, 615)
            TabControl.Size = New Size(1004, 429)
            ProgressBar.Location = New Point(3, 503)
            ProgressBar.Size = New Size(990, 10)
            LbSelectdatatype.Location = New Point(20, 12)
            ChbSt.Location = New Point(40, 40)
            ChbAr.Location = New Point(154, 40)
            ChbAp.Location = New Point(284, 40)
            BtnSelect.Location = New Point(839, 12)
        End If
        If myFormSize = "FHD" Then
            Me.Size = New Size(1755, 880)
            TabControl.Size = New Size(1735, 700)
            ProgressBar.Location = New Point(3, 770)
            ProgressBar.Size = New Size(1725, 10)
        End If
    End Sub

    Private Sub SetLanguage()
        Dim mfile As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        ' Without the file, controls keep their designer text and the message fields stay unset.
        If Not System.IO.File.Exists(mfile) Then
            Exit Sub
        End If

        Using oRead As System.IO.StreamReader = System.IO.File.OpenText(mfile)

            Dim sLine As String
            Dim values() As String
            Dim sType As String
            sLine = oRead.ReadLine
            Do Until sLine Is Nothing
                values = Split(sLine, ",")
                sType = Trim(values(0))
                ' All these kinds, "TAB" included, share one helper that also receives the
                ' tooltip.
                If sType = "LAB" Or sType = "BTN" Or sType = "CHB" Or sType = "TOT" Or sType = "GRB" Or (sType = "TAB") Then
                    ShowLangText(Me, Me.TabControl1, ToolTip, values)
                End If
                If sType = "RBT" Then
                    ShowLangRadio(Me, Me.TabControl1, values)
                End If
                If sType = "CMB" Then
                    ShowLangCombo(Me, Me.TabControl1, values)
                End If
                If sType = "FRM" Then
                    ShowLangForm(Me, values)
                End If
                If sType = "TST" Or sType = "TSP" Then
                    ShowLangToolStrip(Me, values)
                End If
                If sType = "MSG" Then
                    ' The second field names the message this line supplies, e.g. "MSG,EXP,…" sets
                    ' mExportMsg.
                    If values(1) = "ADD" Then mAddMsg = ShowLangMSG(values(1), values)
                    If values(1) = "DUP" Then mDupMsg = ShowLangMSG(values(1), values)
                    If values(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(values(1), values)
                    If values(1) = "ERR" Then mErrorMsg = ShowLangMSG(values(1), values)
                    If values(1) = "EXP" Then mExportMsg = ShowLangMSG(values(1), values)
                    If values(1) = "WAR" Then mWarningMsg = ShowLangMSG(values(1), values)
                    If values(1) = "WAR2" Then mWarningMsg2 = ShowLangMSG(values(1), values)
                End If
                sLine = oRead.ReadLine()
                ' Trim turns the Nothing read at end of file into an empty string, so both end of
                ' file and a blank line stop reading; lines after a blank line are ignored.
                If Trim(sLine).Length = 0 Then
                    Exit Do
                End If
            Loop
            oRead.Close()
        End Using
    End Sub

End Class
