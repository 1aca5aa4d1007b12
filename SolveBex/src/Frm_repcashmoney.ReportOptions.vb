' Builds the report-options panel of the cash report form. Each radio button picks a report type.
' Its CheckedChanged handler shows only the criteria controls that report needs, hides the others
' and empties both code boxes. The round-code, machine and person/user code groups share one
' screen slot, with label at x 590, input at x 697 and button at x 857. So each handler moves its
' own group into the slot before showing it, while option 15 stacks three rows instead. The code
' boxes are filled from lookup dialogs, chosen by which option is checked, and the picked code is
' read back from the shared myFormParameterStrA. The sales-year button runs the statistics step
' and then draws two charts.
Imports DevExpress.XtraCharts
Imports DevComponents.DotNetBar.Rendering
Imports DevComponents.DotNetBar
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Selection
Imports DevExpress.XtraPrinting
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Localization
Imports DevExpress.Utils

Partial Public Class Frm_repcashmoney
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows only the begin and end date fields. This handler, like every other one here, never
    ''' tests its own Checked value, so it also runs when this option is cleared by choosing
    ''' another. The layout left on screen is the one set by whichever handler runs last.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        '劃一段時間銷售各機台交易額
        TxtMulticode.Text = ""
        LbBeginday.Visible = True
        TxtBeginday.Visible = True
        LbEndday.Visible = True
        TxtEndday.Visible = True
        LbPaytype.Visible = False
        ComboPaytype.Visible = False
        LbRoundcode.Visible = False
        ComboRoundcode.Visible = False
        BtnRoundcoderefresh.Visible = False
        LbPersoncode.Visible = False
        LbUsercode.Visible = False
        TxtMulticode.Visible = False
        BtnMulticode.Visible = False
        LbMachineno.Visible = False
        ComboMachineno.Visible = False
        BtnMachinenorefresh.Visible = False
        LbPersoncodeend.Visible = False
        TxtMulticodeend.Visible = False
        BtnMulticodeend.Visible = False
        ' Both code boxes are emptied on every switch, so a code picked for one report does not
        ' carry into the criteria of the next.
        TxtMulticodeend.Text = ""
    End Sub

    ''' <summary>
    ''' Gives exactly the same layout as option 1, with dates only, so a change to one of these two
    ''' handlers usually has to be copied to the other.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        '劃一段時間銷售各機台交易額
        TxtMulticode.Text = ""
        LbBeginday.Visible = True
        TxtBeginday.Visible = True
        LbEndday.Visible = True
        TxtEndday.Visible = True
        LbPaytype.Visible = False
        ComboPaytype.Visible = False
        LbRoundcode.Visible = False
        ComboRoundcode.Visible = False
        BtnRoundcoderefresh.Visible = False
        LbPersoncode.Visible = False
        LbUsercode.Visible = False
        TxtMulticode.Visible = False
        BtnMulticode.Visible = False
        LbMachineno.Visible = False
        ComboMachineno.Visible = False
        BtnMachinenorefresh.Visible = False
        LbPersoncodeend.Visible = False
        TxtMulticodeend.Visible = False
        BtnMulticodeend.Visible = False
        TxtMulticodeend.Text = ""
    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        '劃一段時間銷售各付款方式交易額
        TxtMulticode.Text = ""
        LbBeginday.Visible = True
        TxtBeginday.Visible = True
        LbEndday.Visible = True
        TxtEndday.Visible = True
        ' Option 3 is the only handler that shows the payment-type combo. Every other handler
        ' hides it, so the combo never stays on screen after a switch away.
        LbPaytype.Visible = True
        ComboPaytype.Visible = True
        LbRoundcode.Visible = False
        ComboRoundcode.Visible = False
        BtnRoundcoderefresh.Visible = False
        LbPersoncode.Visible = False
        LbUsercode.Visible = False
        TxtMulticode.Visible = False
        BtnMulticode.Visible = False
        LbMachineno.Visible = False
        ComboMachineno.Visible = False
        BtnMachinenorefresh.Visible = False
        LbPersoncodeend.Visible = False
        TxtMulticodeend.Visible = False
        BtnMulticodeend.Visible = False
        TxtMulticodeend.Text = ""
    End Sub

    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        '劃一段時間批間銷售各機台交易額
        TxtMulticode.Text = ""
        LbBeginday.Visible = True
        TxtBeginday.Visible = True
        LbEndday.Visible = True
        TxtEndday.Visible = True
        LbPaytype.Visible = False
        ComboPaytype.Visible = False
        ' The round-code group is moved into the shared slot before it is shown, because options
        ' 5, 6, 7, 10, 11 and 12 place their own groups at these same coordinates. Option 15 also
        ' moves this group down to y 141, so skipping the move would leave it in the wrong row
        ' after option 15 was used.
        LbRoundcode.Location = New Point(590, 87)
        ComboRoundcode.Location = New Point(697, 84)
        BtnRoundcoderefresh.Location = New Point(857, 82)
        LbRoundcode.Visible = True
        ComboRoundcode.Visible = True
        BtnRoundcoderefresh.Visible = True
        LbPersoncode.Visible = False
        LbUsercode.Visible = False
        TxtMulticode.Visible = False
        BtnMulticode.Visible = False
        LbMachineno.Visible = False
        ComboMachineno.Visible = False
        BtnMachinenorefresh.Visible = False
        LbPersoncodeend.Visible = False
        TxtMulticodeend.Visible = False
        BtnMulticodeend.Visible = False
        TxtMulticodeend.Text = ""
    End Sub

    Private Sub RadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
        '劃一段時間內各機台組合銷售交易額
        TxtMulticode.Text = ""
        LbBeginday.Visible = True
        TxtBeginday.Visible = True
        LbEndday.Visible = True
        TxtEndday.Visible = True
        LbPaytype.Visible = False
        ComboPaytype.Visible = False
        LbRoundcode.Visible = False
        ComboRoundcode.Visible = False
        BtnRoundcoderefresh.Visible = False
        LbPersoncode.Visible = False
        LbUsercode.Visible = False
        TxtMulticode.Visible = False
        BtnMulticode.Visible = False
        ' The machine group takes over the shared slot here. The round-code and code groups, which
        ' can sit at the same points, are hidden by this handler so the controls do not overlap.
        LbMachineno.Location = New Point(590, 87)
        ComboMachineno.Location = New Point(697, 84)
        BtnMachinenorefresh.Location = New Point(857, 82)
        LbMachineno.Visible = True
        ComboMachineno.Visible = True
        BtnMachinenorefresh.Visible = True
        LbPersoncodeend.Visible = False
        TxtMulticodeend.Visible = False
        BtnMulticodeend.Visible = False
        TxtMulticodeend.Text = ""
    End Sub

    Private Sub RadioButton6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged
        TxtMulticode.Text = ""
        '查詢銷售人員單一日期交易統計表
        LbBeginday.Visible = True
        TxtBeginday.Visible = True
        LbEndday.Visible = True
        TxtEndday.Visible = True
        LbPaytype.Visible = False
        ComboPaytype.Visible = False
        LbRoundcode.Visible = False
        ComboRoundcode.Visible = False
        BtnRoundcoderefresh.Visible = False
        ' The person-code label goes into the shared slot. TxtMulticode and BtnMulticode also
        ' serve the user-code options, and the only difference on screen is which of LbPersoncode
        ' or LbUsercode is visible.
        LbPersoncode.Location = New Point(590, 87)
        TxtMulticode.Location = New Point(697, 84)
        BtnMulticode.Location = New Point(857, 82)


        LbPersoncode.Visible = True
        LbUsercode.Visible = False
        ' With the code box shown, BtnMulticode opens the person lookup for this option, because
        ' its click handler checks RadioButton6.
        TxtMulticode.Visible = True
        BtnMulticode.Visible = True
        LbMachineno.Visible = False
        ComboMachineno.Visible = False
        BtnMachinenorefresh.Visible = False
        LbPersoncodeend.Visible = False
        TxtMulticodeend.Visible = False
        BtnMulticodeend.Visible = False
        TxtMulticodeend.Text = ""

    End Sub

    ''' <summary>
    ''' Same layout as option 6, except that LbUsercode labels the shared code box. The click
    ''' handler therefore opens the user lookup instead of the person lookup for this option.
    ''' </summary>
    Private Sub RadioButton7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton7.CheckedChanged
        TxtMulticode.Text = ""
        LbPersoncode.Visible = False
        LbUsercode.Visible = True
        LbBeginday.Visible = True
        TxtBeginday.Visible = True
        LbEndday.Visible = True
        TxtEndday.Visible = True
        LbPaytype.Visible = False
        ComboPaytype.Visible = False
        LbRoundcode.Visible = False
        ComboRoundcode.Visible = False
        BtnRoundcoderefresh.Visible = False
        ' LbUsercode gets the same coordinates that LbPersoncode uses, so whichever label is
        ' visible sits directly beside the same box.
        LbUsercode.Location = New Point(590, 87)
        TxtMulticode.Location = New Point(697, 84)
        BtnMulticode.Location = New Point(857, 82)

        LbPersoncode.Visible = False
        LbUsercode.Visible = True
        TxtMulticode.Visible = True
        BtnMulticode.Visible = True
        LbMachineno.Visible = False
        ComboMachineno.Visible = False
        BtnMachinenorefresh.Visible = False
        LbPersoncodeend.Visible = False
        TxtMulticodeend.Visible = False
        BtnMulticodeend.Visible = False
        TxtMulticodeend.Text = ""
    End Sub

    Private Sub RadioButton8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton8.CheckedChanged
        TxtMulticode.Text = ""
        '查詢logpossale銷售明細
        LbBeginday.Visible = True
        TxtBeginday.Visible = True
        LbEndday.Visible = True
        TxtEndday.Visible = True
        LbPaytype.Visible = False
        ComboPaytype.Visible = False
        LbRoundcode.Visible = False
        ComboRoundcode.Visible = False
        BtnRoundcoderefresh.Visible = False
        LbPersoncode.Visible = False
        LbUsercode.Visible = False
        TxtMulticode.Visible = False
        BtnMulticode.Visible = False
        LbMachineno.Visible = False
        ComboMachineno.Visible = False
        BtnMachinenorefresh.Visible = False
        LbPersoncodeend.Visible = False
        TxtMulticodeend.Visible = False
        BtnMulticodeend.Visible = False
        TxtMulticodeend.Text = ""
    End Sub

    Private Sub RadioButton9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton9.CheckedChanged
        TxtMulticode.Text = ""

        '1..般班結算銷售資料(一)
        LbBeginday.Visible = True
        TxtBeginday.Visible = True
        LbEndday.Visible = True
        TxtEndday.Visible = True
        LbPaytype.Visible = False
        ComboPaytype.Visible = False
        ' Same criteria as option 4: a date range plus the round code in the shared slot.
        LbRoundcode.Location = New Point(590, 87)
        ComboRoundcode.Location = New Point(697, 84)
        BtnRoundcoderefresh.Location = New Point(857, 82)
        LbRoundcode.Visible = True
        ComboRoundcode.Visible = True
        BtnRoundcoderefresh.Visible = True
        LbPersoncode.Visible = False
        LbUsercode.Visible = False
        TxtMulticode.Visible = False
        BtnMulticode.Visible = False
        LbMachineno.Visible = False
        ComboMachineno.Visible = False
        BtnMachinenorefresh.Visible = False
        LbPersoncodeend.Visible = False
        TxtMulticodeend.Visible = False
        BtnMulticodeend.Visible = False
        TxtMulticodeend.Text = ""
    End Sub

    Private Sub RadioButton10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton10.CheckedChanged
        TxtMulticode.Text = ""

        '2.一班結算各款項交易總額
        LbBeginday.Visible = True
        TxtBeginday.Visible = True
        LbEndday.Visible = True
        TxtEndday.Visible = True
        LbPaytype.Visible = False
        ComboPaytype.Visible = False
        LbRoundcode.Visible = False
        ComboRoundcode.Visible = False
        BtnRoundcoderefresh.Visible = False
        LbPersoncode.Visible = False
        LbUsercode.Visible = False
        TxtMulticode.Visible = False
        BtnMulticode.Visible = False
        LbMachineno.Location = New Point(590, 87)
        ComboMachineno.Location = New Point(697, 84)
        BtnMachinenorefresh.Location = New Point(857, 82)
        LbMachineno.Visible = True
        ComboMachineno.Visible = True
        ' Unlike option 5, the machine combo is shown here without its refresh button. The combo
        ' can still be used, but the button is not offered for this report.
        BtnMachinenorefresh.Visible = False
        LbPersoncodeend.Visible = False
        TxtMulticodeend.Visible = False
        BtnMulticodeend.Visible = False
        TxtMulticodeend.Text = ""
    End Sub

    Private Sub RadioButton11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton11.CheckedChanged
        TxtMulticode.Text = ""
        '3.查詢銷售人員年度交易量統計表
        LbBeginday.Visible = True
        TxtBeginday.Visible = True
        LbEndday.Visible = True
        TxtEndday.Visible = True
        LbPaytype.Visible = False
        ComboPaytype.Visible = False
        LbRoundcode.Visible = False
        ComboRoundcode.Visible = False
        BtnRoundcoderefresh.Visible = False
        ' Same person-code layout as option 6. BtnMulticode also treats RadioButton11 as a
        ' person-code option.
        LbPersoncode.Location = New Point(590, 87)
        TxtMulticode.Location = New Point(697, 84)
        BtnMulticode.Location = New Point(857, 82)


        LbPersoncode.Visible = True
        LbUsercode.Visible = False
        TxtMulticode.Visible = True
        BtnMulticode.Visible = True
        LbMachineno.Visible = False
        ComboMachineno.Visible = False
        BtnMachinenorefresh.Visible = False
        LbPersoncodeend.Visible = False
        TxtMulticodeend.Visible = False
        BtnMulticodeend.Visible = False
        TxtMulticodeend.Text = ""
    End Sub

    Private Sub RadioButton12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton12.CheckedChanged
        TxtMulticode.Text = ""
        '2.查詢用戶年度交易統計表
        LbBeginday.Visible = True
        TxtBeginday.Visible = True
        LbEndday.Visible = True
        TxtEndday.Visible = True
        LbPaytype.Visible = False
        ComboPaytype.Visible = False
        LbRoundcode.Visible = False
        ComboRoundcode.Visible = False
        BtnRoundcoderefresh.Visible = False
        ' Same user-code layout as option 7. RadioButton12 is the other user-lookup case in the
        ' click handler.
        LbUsercode.Location = New Point(590, 87)
        TxtMulticode.Location = New Point(697, 84)
        BtnMulticode.Location = New Point(857, 82)

        LbPersoncode.Visible = False
        LbUsercode.Visible = True
        TxtMulticode.Visible = True
        BtnMulticode.Visible = True
        LbMachineno.Visible = False
        ComboMachineno.Visible = False
        BtnMachinenorefresh.Visible = False
        LbPersoncodeend.Visible = False
        TxtMulticodeend.Visible = False
        BtnMulticodeend.Visible = False
        TxtMulticodeend.Text = ""
    End Sub

    Private Sub RadioButton13_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton13.CheckedChanged
        TxtMulticode.Text = ""
        '1.每日各機台銷售交易量
        LbBeginday.Visible = True
        TxtBeginday.Visible = True
        LbEndday.Visible = True
        TxtEndday.Visible = True
        LbPaytype.Visible = False
        ComboPaytype.Visible = False
        LbRoundcode.Visible = False
        ComboRoundcode.Visible = False
        BtnRoundcoderefresh.Visible = False
        LbPersoncode.Visible = False
        LbUsercode.Visible = False
        TxtMulticode.Visible = False
        BtnMulticode.Visible = False
        LbMachineno.Visible = False
        ComboMachineno.Visible = False
        BtnMachinenorefresh.Visible = False
        LbPersoncodeend.Visible = False
        TxtMulticodeend.Visible = False
        BtnMulticodeend.Visible = False
        TxtMulticodeend.Text = ""
    End Sub

    '查詢人員代碼
    Private Sub BtnSeekBegin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMulticode.Click

        ' Picks the lookup dialog from the checked option. Options 6, 11 and 15 open the person
        ' lookup, and options 7 and 12 open the user lookup. With any other option checked, no
        ' dialog is shown.
        If RadioButton6.Checked Or RadioButton11.Checked = True Or RadioButton15.Checked = True Then
            Dim courseform As Frm_seekpersoncode
            courseform = New Frm_seekpersoncode
            ' With myFormSize "ORG", the dialog is placed at the stored myScreenX and myScreenY
            ' point. With "FHD", it is centred on the screen. Any other value leaves the dialog's
            ' own start position unchanged.
            If myFormSize = "ORG" Then
                courseform.Location = New Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                courseform.StartPosition = FormStartPosition.CenterScreen
            End If
            courseform.ShowDialog(Me)
            ' A form shown with ShowDialog is hidden, not disposed, when it closes, so it is
            ' disposed here after the modal call returns.
            courseform.Dispose()
        End If
        If RadioButton7.Checked Or RadioButton12.Checked = True Then
            Dim courseform As Frm_seekusercode
            courseform = New Frm_seekusercode
            If myFormSize = "ORG" Then
                courseform.Location = New Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                courseform.StartPosition = FormStartPosition.CenterScreen
            End If
            courseform.ShowDialog(Me)
            courseform.Dispose()
        End If

        ' The result is read from the shared myFormParameterStrA after the dialog closes. A blank
        ' or whitespace-only value leaves the box as it was, so closing without a pick keeps the
        ' earlier code.
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtMulticode.Text = myFormParameterStrA
        End If


    End Sub

    ''' <summary>
    ''' Sets up the round-code report: a date range plus the round-code combo in the shared slot.
    ''' </summary>
    Private Sub RadioButton14_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton14.CheckedChanged
        TxtMulticode.Text = ""
        LbBeginday.Visible = True
        TxtBeginday.Visible = True
        LbEndday.Visible = True
        TxtEndday.Visible = True
        LbPaytype.Visible = False
        ComboPaytype.Visible = False

        LbRoundcode.Visible = True
        ComboRoundcode.Visible = True
        BtnRoundcoderefresh.Visible = True

        ' Setting Location after Visible is harmless, because both changes take effect together
        ' before the handler returns.
        LbRoundcode.Location = New Point(590, 87)
        ComboRoundcode.Location = New Point(697, 84)
        BtnRoundcoderefresh.Location = New Point(857, 82)

        LbPersoncode.Visible = False
        LbUsercode.Visible = False
        TxtMulticode.Visible = False
        BtnMulticode.Visible = False
        LbMachineno.Visible = False
        ComboMachineno.Visible = False
        BtnMachinenorefresh.Visible = False

        ' The progress bar is reset only by options 14 and 15, so a bar left full by an earlier
        ' run starts from zero for these reports.
        ProgressBar.Value = 0
        LbPersoncodeend.Visible = False
        TxtMulticodeend.Visible = False
        BtnMulticodeend.Visible = False
        TxtMulticodeend.Text = ""
        ' SetRoundcode is called last, after the round-code controls are visible and in place.
        SetRoundcode()
    End Sub

    ''' <summary>
    ''' The only option that shows a start code and an end code together, plus the round code. All
    ''' three groups are visible at once, so they cannot share one slot.
    ''' </summary>
    Private Sub RadioButton15_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton15.CheckedChanged
        TxtMulticode.Text = ""

        '2.一人結算銷售資料
        LbBeginday.Visible = True
        TxtBeginday.Visible = True
        LbEndday.Visible = True
        TxtEndday.Visible = True
        LbPaytype.Visible = False
        ComboPaytype.Visible = False
        LbRoundcode.Visible = True
        ComboRoundcode.Visible = True
        BtnRoundcoderefresh.Visible = True
        LbPersoncode.Visible = True
        LbUsercode.Visible = False
        TxtMulticode.Visible = True
        BtnMulticode.Visible = True
        LbMachineno.Visible = False
        ComboMachineno.Visible = False
        BtnMachinenorefresh.Visible = False
        ProgressBar.Value = 0
        LbPersoncodeend.Visible = True
        TxtMulticodeend.Visible = True
        BtnMulticodeend.Visible = True
        TxtMulticodeend.Text = ""

        ' The three rows step down by 27 pixels. Labels sit at y 87, 114 and 141, inputs at 84,
        ' 111 and 138, and buttons at 82, 109 and 136. Other options move their group back to y 87
        ' before showing it, which undoes this stacking.
        LbPersoncode.Location = New Point(590, 87)
        TxtMulticode.Location = New Point(697, 84)
        BtnMulticode.Location = New Point(857, 82)
        ' The end-code row uses its own controls, TxtMulticodeend and BtnMulticodeend. These are
        ' shown only by this option and are emptied by every handler.
        LbPersoncodeend.Location = New Point(590, 114)
        TxtMulticodeend.Location = New Point(697, 111)
        BtnMulticodeend.Location = New Point(857, 109)
        LbRoundcode.Location = New Point(590, 141)
        ComboRoundcode.Location = New Point(697, 138)
        BtnRoundcoderefresh.Location = New Point(857, 136)

        SetRoundcode()
    End Sub

    ''' <summary>
    ''' Fills the end code of the person range. The person lookup opens only while option 15 is
    ''' checked, because no other option shows this box.
    ''' </summary>
    Private Sub BtnMulticodeend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMulticodeend.Click
        If RadioButton15.Checked = True Then
            Dim courseform As Frm_seekpersoncode
            courseform = New Frm_seekpersoncode
            If myFormSize = "ORG" Then
                courseform.Location = New Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                courseform.StartPosition = FormStartPosition.CenterScreen
            End If
            courseform.ShowDialog(Me)
            courseform.Dispose()
        End If

        ' Uses the same rule as the start code. A non-blank myFormParameterStrA is copied into the
        ' end-code box, and a blank value leaves it unchanged.
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtMulticodeend.Text = myFormParameterStrA
        End If
    End Sub

    ''' <summary>
    ''' Runs StatisticalData first and then the two chart builders, income before payment. This call
    ''' order is the sequence a change here has to keep.
    ''' </summary>
    Private Sub BtnGenSaleyear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGenSaleyear.Click
        '顯示銷售各年度統計資料
        StatisticalData()
        GenChartIncome()
        GenChartPayment()
    End Sub


End Class
