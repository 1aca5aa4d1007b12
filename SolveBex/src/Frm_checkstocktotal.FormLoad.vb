' Loads this stock-check form: it writes the language file, applies translated captions and
' messages from a per-form ".ns" file, then sets up permissions, layout and inputs.
' Frm_checkstocktotal_Load fixes the order; SetLanguage reads the file line by line and dispatches
' each line by its leading tag; Formsizemode picks fixed pixel sizes from the shared myFormSize
' setting.
Partial Public Class Frm_checkstocktotal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' mFormtext is read only after SetLanguage, so it holds whatever caption the language file
    ''' applied rather than the designer caption.
    ''' </summary>
    Private Sub Frm_checkstocktotal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        Call SetLanguage()
        mFormtext = Me.Text
        Call CleckPermission()
        Call Formsizemode()
        Call ClearText()
    End Sub
    ''' <summary>
    ''' Only "ORG" and "FHD" change the layout; any other myFormSize value keeps the designer sizes.
    ''' In both modes the progress bar width matches the grid width (981 or 1714).
    ''' </summary>
    Private Sub Formsizemode()
        If myFormSize = "ORG" Then
            Me.Size = New Size(1020, 615)
            Me.GridControl.Size = New Size(981, 428)
            Me.ProgressBar.Size = New Size(981, 15)
            Me.ComboAdjusttype.Location = New Point(804, 36)
            Me.ProgressBar.Location = New Point(9, 497)
        End If
        If myFormSize = "FHD" Then
            Me.Size = New Size(1755, 880)
            Me.GridControl.Size = New Size(1714, 691)
            Me.ProgressBar.Size = New Size(1714, 15)
            Me.ComboAdjusttype.Location = New Point(1539, 36)
            Me.ProgressBar.Location = New Point(9, 760)
        End If
    End Sub
    Private Sub SetLanguage()
        ' The file path is the startup folder + "\Language\" + form name + ".ns". If the file is
        ' absent, the method returns before clearing the combo items, so the designer items stay.
        Dim sDefaultCommand As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not IO.File.Exists(sDefaultCommand) Then Exit Sub
        Dim a As String
        Dim Text As String
        Dim ArrCaption() As String

        ComboAdjusttype.Items.Clear()
        RpAdjusttype.Items.Clear()

        Using strFile As System.IO.StreamReader = IO.File.OpenText(sDefaultCommand)
            a = strFile.ReadLine
            Do Until a Is Nothing
                ' Field 0, trimmed, is a case-sensitive tag that picks the handler, and lines with
                ' unknown tags are ignored. For example, a line starting "FRM," goes to
                ' ShowLangForm.
                ArrCaption = Split(a, ",")
                Text = Trim(ArrCaption(0))
                If Text = "LAB" Or Text = "BTN" Or Text = "CHB" Or Text = "TOT" Or Text = "GRB" Or Text = "TAB" Then
                    ShowLangText(Me, TabControl, ToolTip, ArrCaption)
                End If
                If Text = "RBT" Then
                    ShowLangRadio(Me, TabControl, ArrCaption)
                End If
                If Text = "CMB" Then
                    ShowLangCombo(Me, TabControl, ArrCaption)
                End If
                If Text = "FRM" Then
                    ShowLangForm(Me, ArrCaption)
                End If
                If Text = "TST" Or Text = "TSP" Then
                    ShowLangToolStrip(Me, ArrCaption)
                End If
                If Text = "GRD" Then
                    ShowLangGrid(Me, GridView, ArrCaption)
                End If
                If Text = "GRDRP" Then
                    ShowLangRpComboEdit(Me, RpAdjusttype, ArrCaption)
                End If
                If Text = "MSG" Then
                    ' For MSG lines, field 1 names which message variable receives the text.
                    If ArrCaption(1) = "ADD" Then mAddMsg = ShowLangMSG(ArrCaption(1), ArrCaption)
                    If ArrCaption(1) = "EDT" Then mEditMsg = ShowLangMSG(ArrCaption(1), ArrCaption)
                    If ArrCaption(1) = "DEL" Then mDeleteMsg = ShowLangMSG(ArrCaption(1), ArrCaption)
                    If ArrCaption(1) = "WAN1" Then mWarningMsg1 = ShowLangMSG(ArrCaption(1), ArrCaption)
                    If ArrCaption(1) = "WAN2" Then mWarningMsg2 = ShowLangMSG(ArrCaption(1), ArrCaption)
                    If ArrCaption(1) = "DUP" Then mDupMsg = ShowLangMSG(ArrCaption(1), ArrCaption)
                    If ArrCaption(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(ArrCaption(1), ArrCaption)
                    If ArrCaption(1) = "ERR" Then mErrorMsg = ShowLangMSG(ArrCaption(1), ArrCaption)
                End If

                a = strFile.ReadLine
                ' VB's Trim turns Nothing into an empty string, so both end of file and the first
                ' blank line end the loop. Any entries after a blank line are never read.
                If Trim(a).Length = 0 Then GoTo ExitFor
            Loop
ExitFor:    strFile.Close()
        End Using
    End Sub

End Class
