' Builds this form's display on load from a per-form language file, then sets permissions, layout
' and starting inputs. The load handler's order matters: it reads the language file before sizing,
' and it captures the caption only after translation. SetLanguage reads comma-separated records
' from Language\<form name>.ns. It sends each record to a helper chosen by its type tag, and it
' stores MSG texts in the m*Msg fields for later use. Formsizemode picks one of two fixed layouts,
' ORG or FHD; only FHD shows the extra tab, fills the sales year, clears the chart and applies its
' own language texts.
Partial Public Class Frm_repardeposit
    Inherits System.Windows.Forms.Form

    Private Sub Frm_repardeposit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call CreateLanguageFileNoGrid(Me, Me.TabControl)
        Call SetLanguage()
        ' The caption is read after SetLanguage, so any change a FRM record made there is kept.
        mFormtext = Me.Text
        Call CleckPermission()
        Call Formsizemode()
        Call ClearText()
    End Sub
    Private Sub Formsizemode()
        ' If myFormSize is neither ORG nor FHD, both branches are skipped and the designer layout
        ' stays.
        If myFormSize = "ORG" Then
            Me.Size = New Size(1020, 615)
            Me.TabControlFHD.Visible = False
            ProgressBar.Location = New Point(6, 498)
            GroupBoxConditionhead.Size = New Size(510, 485)
        End If
        If myFormSize = "FHD" Then
            Me.Size = New Size(1755, 880)
            Me.TabControlFHD.Visible = True
            ProgressBar.Location = New Point(6, 768)
            GroupBoxConditionhead.Size = New Size(510, 756)
            ' For example, a clock year of 2024 gives 2567, while 2567 is kept as is.
            If Date.Now.Year < 2500 Then
                TxtSaleyear.Text = Date.Now.Year + 543     'แปลงปี ค.ศ. เป็น พ.ศ.
            Else
                TxtSaleyear.Text = Date.Now.Year        'ตรวจสอบป้องกันกรณีค่าเครื่องผิด
            End If
            Call ClearChart()
            Call SetLanguageFHD()

        End If
    End Sub
    Private Sub SetLanguage()
        Dim strForm As String, strRec As String, strText() As String
        Dim strControlName As String

        'Check New File
        strForm = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        ' Without the file, controls keep their designer texts and the message fields stay unset.
        If IO.File.Exists(strForm) = False Then
            Exit Sub
        End If

        'Show Label
        Using rd As IO.StreamReader = IO.File.OpenText(strForm)
            strRec = rd.ReadLine
            Do While Not strRec Is Nothing
                ' The first field is the type tag, and the whole split record goes to the helper.
                strText = Split(strRec, ",")
                strControlName = Trim(strText(0))
                If strControlName = "LAB" Or strControlName = "BTN" Or strControlName = "CHB" Or strControlName = "TOT" Or strControlName = "GRB" _
                    Or strControlName = "TAB" Then
                    Call ShowLangText(Me, Me.TabControl, Me.ToolTip, strText)
                End If
                If strControlName = "RBT" Then
                    Call ShowLangRadio(Me, Me.TabControl, strText)
                End If
                If strControlName = "CMB" Then
                    Call ShowLangCombo(Me, Me.TabControl, strText)
                End If
                If strControlName = "FRM" Then
                    Call ShowLangForm(Me, strText)
                End If
                If strControlName = "TST" Or strControlName = "TSP" Then
                    Call ShowLangToolStrip(Me, strText)
                End If

                ' A MSG record holds its key in the second field, and keys not listed here are
                ' ignored.
                If strControlName = "MSG" Then
                    If strText(1) = "WAN1" Then
                        mWarningMsg1 = ShowLangMSG(strText(1), strText)
                    End If
                    If strText(1) = "WAN2" Then
                        mWarningMsg2 = ShowLangMSG(strText(1), strText)
                    End If
                    If strText(1) = "DUP" Then
                        mDupMsg = ShowLangMSG(strText(1), strText)
                    End If
                    If strText(1) = "NFD" Then
                        mNotFoundMsg = ShowLangMSG(strText(1), strText)
                    End If
                    If strText(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(strText(1), strText)
                    End If
                End If
                strRec = rd.ReadLine
                ' Reading stops at the first blank line or at end of file, because Trim of Nothing
                ' gives an empty string.
                If Trim(strRec).Length = 0 Then Exit Do
            Loop
            rd.Close()
        End Using
    End Sub
End Class
