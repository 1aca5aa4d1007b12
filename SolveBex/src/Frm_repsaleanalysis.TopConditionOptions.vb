' Switches the criteria panel of the sales-analysis form between report options, and starts report
' generation. Each radio button's CheckedChanged handler hides every criteria label, text box,
' combo box and lookup/refresh button that the handler does not show, then shows and places the
' subset its option needs at fixed pixel coordinates. The labels sit at about x 590, the inputs at
' x 697 and the lookup buttons at x 857. Rows run down from about y 33 in 26-pixel steps. No
' handler tests the sender's Checked state, so a handler also runs when its button is cleared, and
' the panel shows whatever layout the handler that ran last set up. Every handler ends by
' resetting the progress bar to zero.
Partial Public Class Frm_repsaleanalysis
    Inherits System.Windows.Forms.Form

#Region "Method"
    ''' <summary>
    ''' Date-range layout: only the first-day and end-day labels and their two text boxes stay
    ''' visible. Labels sit at y 36 and 62, 3 pixels below their inputs at y 33 and 59, so the text
    ''' lines up with the boxes.
    ''' </summary>
    Private Sub RadioButton12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton12.CheckedChanged
        LbMultibegin.Visible = False
        LbStgroupcode.Visible = False
        LbLocationmain.Visible = False
        LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbPersonbegin.Visible = False
        LbUserbegin.Visible = False
        LbYear.Visible = False
        LbStbegin.Visible = False
        LbFirstday.Visible = True
        LbFirstday.Location = New Point(590, 36)
        LbEndday.Visible = True
        LbEndday.Location = New Point(590, 62)

        LbTopcondition.Visible = False
        LbMultiend.Visible = False
        LbMonth.Visible = False
        LbYears.Visible = False
        LbArgroupcode.Visible = False
        LbTopquan.Visible = False

        ' The hidden year box is refilled with the current year, so any option that shows it later
        ' starts from this year rather than from an earlier entry.
        TxtYear.Text = Year(Date.Now)
        TxtYear.Visible = False
        ' The begin code is cleared so a value typed under another option does not carry over. The
        ' end box is only hidden here, not cleared.
        TxtMultibegin.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        TxtBeginday.Visible = True
        TxtBeginday.Location = New Point(697, 33)
        TxtEndday.Visible = True
        TxtEndday.Location = New Point(697, 59)
        TxtTop.Visible = False
        ComboLocationmain.Visible = False
        ComboStgroupcode.Visible = False
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = False
        ComboTop.Visible = False
        ComboMonth.Visible = False
        ComboArgroupcode.Visible = False
        BtnSeekBegin.Visible = False
        BtnSeekEnd.Visible = False
        BtnRefreshStgroup.Visible = False
        BtnRefreshLocation.Visible = False
        BtnRefreshArgroupcode.Visible = False
        ' Resetting the bar keeps progress from an earlier run from showing against the newly
        ' chosen layout.
        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Sets exactly the same controls, values and positions as RadioButton12's handler, so the two
    ''' options share one date-range layout. A change to either layout must be copied to the other
    ''' to keep them matching.
    ''' </summary>
    Private Sub RadioButton13_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton13.CheckedChanged
        LbMultibegin.Visible = False
        LbStgroupcode.Visible = False
        LbLocationmain.Visible = False
        LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbPersonbegin.Visible = False
        LbUserbegin.Visible = False
        LbYear.Visible = False
        LbStbegin.Visible = False
        LbFirstday.Visible = True
        LbFirstday.Location = New Point(590, 36)
        LbEndday.Visible = True
        LbEndday.Location = New Point(590, 62)

        LbTopcondition.Visible = False
        LbMultiend.Visible = False
        LbMonth.Visible = False
        LbYears.Visible = False
        LbArgroupcode.Visible = False
        LbTopquan.Visible = False

        TxtYear.Text = Year(Date.Now)
        TxtYear.Visible = False
        TxtMultibegin.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        TxtBeginday.Visible = True
        TxtBeginday.Location = New Point(697, 33)
        TxtEndday.Visible = True
        TxtEndday.Location = New Point(697, 59)
        TxtTop.Visible = False
        ComboLocationmain.Visible = False
        ComboStgroupcode.Visible = False
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = False
        ComboTop.Visible = False
        ComboMonth.Visible = False
        ComboArgroupcode.Visible = False
        BtnSeekBegin.Visible = False
        BtnSeekEnd.Visible = False
        BtnRefreshStgroup.Visible = False
        BtnRefreshLocation.Visible = False
        BtnRefreshArgroupcode.Visible = False
        ProgressBar.Value = 0

    End Sub

    ''' <summary>
    ''' Month-and-year layout with a begin/end code range and a top-condition combo on four rows,
    ''' inputs at y 33, 59, 85 and 111. The year box is not given its own row: it sits beside the
    ''' month combo at x 792, after the LbYears caption at x 758.
    ''' </summary>
    Private Sub RadioButton14_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton14.CheckedChanged
        LbMultibegin.Visible = False
        LbStgroupcode.Visible = False
        LbLocationmain.Visible = False
        LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbPersonbegin.Visible = False
        LbUserbegin.Visible = False
        LbYear.Visible = False
        LbStbegin.Visible = True
        LbStbegin.Location = New Point(590, 62)
        LbFirstday.Visible = False
        LbEndday.Visible = False
        LbMonth.Visible = True
        LbMonth.Location = New Point(590, 36)
        LbMultiend.Visible = True
        LbMultiend.Location = New Point(592, 88)

        LbTopcondition.Visible = True
        LbTopcondition.Location = New Point(590, 114)
        LbYears.Visible = True
        LbYears.Location = New Point(758, 37)
        LbArgroupcode.Visible = False
        LbTopquan.Visible = False

        TxtYear.Visible = True
        TxtYear.Location = New Point(792, 33)
        ' Both range boxes are cleared before being shown, so a range left by another option
        ' cannot silently narrow this report.
        TxtMultibegin.Text = ""
        TxtMultibegin.Visible = True
        TxtMultibegin.Location = New Point(697, 59)
        TxtMultiend.Text = ""
        TxtMultiend.Visible = True
        TxtMultiend.Location = New Point(697, 85)
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
        TxtTop.Visible = False
        ComboLocationmain.Visible = False
        ComboStgroupcode.Visible = False
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = False
        ComboMonth.Visible = True
        ComboMonth.Location = New Point(697, 33)
        ComboTop.Visible = True
        ComboTop.Location = New Point(697, 111)
        ComboArgroupcode.Visible = False
        ' Each lookup button sits beside its range box, at y 57 and 84, about 2 pixels above the
        ' boxes at 59 and 85.
        BtnSeekBegin.Visible = True
        BtnSeekBegin.Location = New Point(857, 57)
        BtnSeekEnd.Visible = True
        BtnSeekEnd.Location = New Point(857, 84)
        BtnRefreshStgroup.Visible = False
        BtnRefreshLocation.Visible = False
        BtnRefreshArgroupcode.Visible = False
        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Like RadioButton14's layout, but with a single person code instead of a range. The
    ''' top-condition row therefore moves up from y 111 to 85, and its label from 114 to 88.
    ''' </summary>
    Private Sub RadioButton15_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton15.CheckedChanged
        LbMultibegin.Visible = False
        LbStgroupcode.Visible = False
        LbLocationmain.Visible = False
        LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbPersonbegin.Visible = True
        LbPersonbegin.Location = New Point(590, 62)
        LbUserbegin.Visible = False
        LbYear.Visible = False
        LbStbegin.Visible = False
        LbFirstday.Visible = False
        LbEndday.Visible = False
        LbMonth.Visible = True
        LbMonth.Location = New Point(590, 36)
        LbMultiend.Visible = False

        LbTopcondition.Visible = True
        LbTopcondition.Location = New Point(592, 88)
        LbYears.Visible = True
        LbYears.Location = New Point(758, 37)
        LbArgroupcode.Visible = False
        LbTopquan.Visible = False

        TxtYear.Visible = True
        TxtYear.Location = New Point(792, 33)
        TxtMultibegin.Text = ""
        TxtMultibegin.Visible = True
        TxtMultibegin.Location = New Point(697, 59)
        ' The end box is cleared even though it stays hidden, so an end code typed under
        ' RadioButton14 or 17 does not remain behind it.
        TxtMultiend.Text = ""
        TxtMultiend.Visible = False

        TxtBeginday.Visible = False
        TxtEndday.Visible = False
        TxtTop.Visible = False
        ComboLocationmain.Visible = False
        ComboStgroupcode.Visible = False
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = False
        ComboMonth.Visible = True
        ComboMonth.Location = New Point(697, 33)
        ComboTop.Visible = True
        ComboTop.Location = New Point(697, 85)
        ComboArgroupcode.Visible = False
        BtnSeekBegin.Visible = True
        BtnSeekBegin.Location = New Point(857, 57)
        ' Only the begin lookup is shown, because this option has no end code.
        BtnSeekEnd.Visible = False
        BtnRefreshStgroup.Visible = False
        BtnRefreshLocation.Visible = False
        BtnRefreshArgroupcode.Visible = False
        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Year plus a single begin code. Here the year box takes the first input row at x 697, instead
    ''' of sitting beside the month combo at x 792 as in the month layouts.
    ''' </summary>
    Private Sub RadioButton16_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton16.CheckedChanged
        LbMultibegin.Visible = False
        LbStgroupcode.Visible = False
        LbLocationmain.Visible = False
        LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbPersonbegin.Visible = False
        LbUserbegin.Visible = False
        LbYear.Visible = True
        LbYear.Location = New Point(590, 36)
        LbStbegin.Visible = True
        LbStbegin.Location = New Point(590, 62)
        LbFirstday.Visible = False
        LbEndday.Visible = False
        LbMonth.Visible = False
        LbMultiend.Visible = False

        LbTopcondition.Visible = False
        LbYears.Visible = False
        LbArgroupcode.Visible = False
        LbTopquan.Visible = False

        ' Unlike RadioButton12 and 13, this handler does not refill the year, so whatever year was
        ' last entered or set stays in the box.
        TxtYear.Visible = True
        TxtYear.Location = New Point(697, 33)
        TxtMultibegin.Text = ""
        TxtMultibegin.Visible = True
        TxtMultibegin.Location = New Point(697, 59)
        TxtMultiend.Text = ""
        TxtMultiend.Visible = False
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
        TxtTop.Visible = False
        ComboLocationmain.Visible = False
        ComboStgroupcode.Visible = False
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = False
        ComboMonth.Visible = False
        ComboTop.Visible = False
        ComboArgroupcode.Visible = False
        BtnSeekBegin.Visible = True
        BtnSeekBegin.Location = New Point(857, 57)
        BtnSeekEnd.Visible = False
        BtnRefreshStgroup.Visible = False
        BtnRefreshLocation.Visible = False
        BtnRefreshArgroupcode.Visible = False
        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Code range plus an AR group combo. Rows here start at y 32 rather than 33, and the begin
    ''' label sits at y 35.
    ''' </summary>
    Private Sub RadioButton17_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton17.CheckedChanged
        LbMultibegin.Visible = True
        LbMultibegin.Location = New Point(590, 35)
        LbStgroupcode.Visible = False
        LbLocationmain.Visible = False
        LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbPersonbegin.Visible = False
        LbUserbegin.Visible = False
        LbYear.Visible = False
        LbStbegin.Visible = False
        LbFirstday.Visible = False
        LbEndday.Visible = False
        LbMonth.Visible = False
        LbMultiend.Visible = True
        LbMultiend.Location = New Point(590, 62)
        LbTopcondition.Visible = False
        LbYears.Visible = False
        ' The group label sits at y 88 while its combo sits at y 85, the same 3-pixel offset the
        ' other rows use.
        LbArgroupcode.Visible = True
        LbArgroupcode.Location = New Point(592, 88)
        LbTopquan.Visible = False

        TxtYear.Visible = False
        TxtMultibegin.Text = ""
        TxtMultibegin.Visible = True
        TxtMultibegin.Location = New Point(697, 32)
        TxtMultiend.Text = ""
        TxtMultiend.Visible = True
        TxtMultiend.Location = New Point(697, 59)
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
        TxtTop.Visible = False
        ComboLocationmain.Visible = False
        ComboStgroupcode.Visible = False
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = False
        ComboMonth.Visible = False
        ComboTop.Visible = False
        ComboArgroupcode.Visible = True
        ComboArgroupcode.Location = New Point(697, 85)
        BtnSeekBegin.Visible = True
        BtnSeekBegin.Location = New Point(857, 33)
        BtnSeekEnd.Visible = True
        BtnSeekEnd.Location = New Point(857, 59)
        BtnRefreshStgroup.Visible = False
        BtnRefreshLocation.Visible = False
        ' The AR group refresh button is shown only in this layout, beside the group combo at y
        ' 84.
        BtnRefreshArgroupcode.Visible = True
        BtnRefreshArgroupcode.Location = New Point(857, 84)
        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Single begin code plus a quantity entered in the TxtTop text box, in place of the ComboTop
    ''' list used by RadioButton14 and 15.
    ''' </summary>
    Private Sub RadioButton18_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton18.CheckedChanged
        LbMultibegin.Visible = False
        LbStgroupcode.Visible = False
        LbLocationmain.Visible = False
        LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbPersonbegin.Visible = False
        LbUserbegin.Visible = False
        LbYear.Visible = False
        LbStbegin.Visible = True
        LbStbegin.Location = New Point(590, 35)
        LbFirstday.Visible = False
        LbEndday.Visible = False
        LbMonth.Visible = False
        LbMultiend.Visible = False
        LbTopcondition.Visible = False
        LbYears.Visible = False
        LbArgroupcode.Visible = False
        LbTopquan.Visible = True
        LbTopquan.Location = New Point(590, 62)
        TxtYear.Visible = False
        TxtMultibegin.Text = ""
        TxtMultibegin.Visible = True
        TxtMultibegin.Location = New Point(697, 32)
        TxtMultiend.Text = ""
        TxtMultiend.Visible = False
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
        TxtTop.Visible = True
        ' The quantity box takes the second row, at y 59, the row that holds the end code in range
        ' layouts.
        TxtTop.Location = New Point(697, 59)
        ComboLocationmain.Visible = False
        ComboStgroupcode.Visible = False
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = False
        ComboMonth.Visible = False
        ComboTop.Visible = False
        ComboArgroupcode.Visible = False
        BtnSeekBegin.Visible = True
        ' This lookup button sits at y 31, one pixel above the begin box at y 32.
        BtnSeekBegin.Location = New Point(857, 31)
        BtnSeekEnd.Visible = False
        BtnRefreshStgroup.Visible = False
        BtnRefreshLocation.Visible = False
        BtnRefreshArgroupcode.Visible = False
        ProgressBar.Value = 0
    End Sub
#End Region

    ''' <summary>
    ''' The three routines run in this fixed order on each click. This handler does not check which
    ''' option is selected, so they work from whatever criteria layout the last radio handler left
    ''' on screen.
    ''' </summary>
    Private Sub BtnGenSaleyear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGenSaleyear.Click
        StatisticalData()
        GenChartSummaryofprofit()
        GenChartTopcustomer()

    End Sub

End Class
