' Sets up the payment form when it loads. It generates the language file for the form and grid,
' applies captions, grid headers and message texts read from that file, checks permissions, lays
' out the controls for the configured screen size, and clears the inputs. SetLanguage parses the
' per-form .ns file line by line and stores message strings in form fields used elsewhere in the
' class. Formsizemode repositions the footer totals row and, for the larger layout, also runs the
' extra tab's language and search setup.
Partial Public Class Frm_appay
    Inherits System.Windows.Forms.Form

    Private Sub Frm_appay_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Runs before SetLanguage, which reads this form's .ns file.
        Call myModule.CreateLanguageFileWithGrid(Me, Me.TabControl, Me.GridControl)
        Call SetLanguage()
        ' The title is captured after SetLanguage, so it includes any caption the language file
        ' applied to the form.
        mFormtext = Me.Text
        Call CleckPermission()
        Call Formsizemode()
        Call ClearText()
    End Sub
    ''' <summary>
    ''' Only the exact values "ORG" and "FHD" change the layout; any other setting keeps the
    ''' designer sizes. Both modes keep the grid 978 px wide, with the footer row just under it. FHD
    ''' makes the grid 581 - 308 = 273 px taller and moves every footer control down by the same 273
    ''' px (482 to 755). Labels stay 3 px below their text boxes.
    ''' </summary>
    Private Sub Formsizemode()
        If myModule.myFormSize = "ORG" Then
            Me.Size = New Size(1020, 615)
            Me.TabControlFHD.Visible = False
            Me.GridControl.Size = New Size(978, 308)
            Me.BtnAddItem.Location = New Point(10, 482)
            Me.BtnRemoveItem.Location = New Point(43, 482)
            Me.LbTotalpaymoney.Location = New Point(76, 485)
            Me.TxtTotalpaymoney.Location = New Point(138, 482)
            Me.LbTotalreduceitem.Location = New Point(260, 485)
            Me.TxtTotalreduceitem.Location = New Point(325, 482)
            Me.LbTotaltaxcost.Location = New Point(444, 485)
            Me.TxtTotaltaxcost.Location = New Point(517, 482)
            Me.LbTotalplusmoney.Location = New Point(631, 485)
            Me.TxtTotalplusmoney.Location = New Point(701, 482)
            Me.LbTotalnetpay.Location = New Point(824, 485)
            Me.TxtTotalnetpay.Location = New Point(877, 482)
        End If
        If myModule.myFormSize = "FHD" Then
            Me.Size = New Size(1755, 880)
            Me.TabControlFHD.Visible = True
            Me.GridControl.Size = New Size(978, 581)
            Me.BtnAddItem.Location = New Point(10, 757)
            Me.BtnRemoveItem.Location = New Point(43, 757)
            Me.LbTotalpaymoney.Location = New Point(76, 758)
            Me.TxtTotalpaymoney.Location = New Point(138, 755)
            Me.LbTotalreduceitem.Location = New Point(260, 758)
            Me.TxtTotalreduceitem.Location = New Point(325, 755)
            Me.LbTotaltaxcost.Location = New Point(444, 758)
            Me.TxtTotaltaxcost.Location = New Point(517, 755)
            Me.LbTotalplusmoney.Location = New Point(631, 758)
            Me.TxtTotalplusmoney.Location = New Point(701, 755)
            Me.LbTotalnetpay.Location = New Point(824, 758)
            Me.TxtTotalnetpay.Location = New Point(877, 755)


            ' The date range defaults to today before SetTempSeek runs; this happens only in the
            ' FHD layout.
            Me.TxtBeginday.DateTime = Date.Now
            Me.TxtEndday.DateTime = Date.Now

            Call SetLanguageFHD()
            Call SetTempSeek()
        End If
    End Sub
    ''' <summary>
    ''' Reads Language\&lt;form name&gt;.ns under the startup folder. If the file is absent, the
    ''' designer texts and message fields are left unchanged. Each line is comma-separated, and its
    ''' trimmed first field picks the handler; unknown codes are skipped.
    ''' </summary>
    Private Sub SetLanguage()

        Dim fn As String
        Dim FLine As String
        Dim ss As String()
        Dim Code As String
        Dim type As String

        fn = Application.StartupPath & "\" & "Language\" & Me.Name & ".ns"

        If Not System.IO.File.Exists(fn) Then
            Exit Sub
        End If

        Using sr As System.IO.StreamReader = System.IO.File.OpenText(fn)
            FLine = sr.ReadLine
            Do While FLine IsNot Nothing
                ss = Split(FLine, ",")

                Code = Trim(ss(0))

                If Code = "LAB" Or Code = "BTN" Or Code = "CHB" Or Code = "TOT" _
            Or Code = "GRB" Or Code = "TAB" Then
                    Call myModule.ShowLangText(Me, Me.TabControl, Me.ToolTip, ss)
                End If

                If Code = "RBT" Then
                    Call myModule.ShowLangRadio(Me, Me.TabControl, ss)
                End If
                If Code = "CMB" Then
                    Call myModule.ShowLangCombo(Me, Me.TabControl, ss)
                End If
                If Code = "FRM" Then
                    Call myModule.ShowLangForm(Me, ss)
                End If

                If Code = "TST" Or Code = "TSP" Then
                    Call myModule.ShowLangToolStrip(Me, ss)
                End If

                If Code = "GRD" Then
                    Call myModule.ShowLangGrid(Me, Me.GridView, ss)
                End If

                ' For MSG lines, the second field is compared untrimmed and case-sensitively to
                ' pick which message field to fill; for example "MSG,DEL,..." sets mDeleteMsg. A
                ' later line with the same type overwrites the earlier value.
                If Code = "MSG" Then
                    type = ss(1)
                    If type = "ADD" Then
                        mAddMsg = myModule.ShowLangMSG(ss(1), ss)
                    End If
                    If type = "EDT" Then
                        mEditMsg = myModule.ShowLangMSG(ss(1), ss)
                    End If
                    If type = "DEL" Then
                        mDeleteMsg = myModule.ShowLangMSG(ss(1), ss)
                    End If
                    If type = "WAN1" Then
                        mWarningMsg1 = myModule.ShowLangMSG(ss(1), ss)
                    End If

                    If type = "WAN3" Then
                        mWarningMsg3 = myModule.ShowLangMSG(ss(1), ss)
                    End If
                    If type = "WAN4" Then
                        mWarningMsg4 = myModule.ShowLangMSG(ss(1), ss)
                    End If
                    If type = "WAN5" Then
                        mWarningMsg5 = myModule.ShowLangMSG(ss(1), ss)
                    End If
                    If type = "DUP" Then
                        mDupMsg = myModule.ShowLangMSG(ss(1), ss)
                    End If
                    If type = "DUPST" Then
                        mDupMsg2 = myModule.ShowLangMSG(ss(1), ss)
                    End If
                    If type = "NFD" Then
                        mNotFoundMsg = myModule.ShowLangMSG(ss(1), ss)
                    End If
                    If type = "ERR" Then
                        mErrorMsg = myModule.ShowLangMSG(ss(1), ss)
                    End If
                    If type = "APP" Then
                        mAPMsg = myModule.ShowLangMSG(ss(1), ss)
                    End If
                End If

                ' Reading stops at the first blank or whitespace-only line after the first line,
                ' so entries below a blank line are never applied. At end of file ReadLine returns
                ' Nothing, which Trim turns into an empty string, ending the loop the same way.
                FLine = sr.ReadLine
                If Trim(FLine).Length = 0 Then
                    Exit Do
                End If
            Loop
            sr.Close()
        End Using

    End Sub
End Class
