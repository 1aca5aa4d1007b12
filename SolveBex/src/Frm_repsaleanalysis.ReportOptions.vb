' Shows and places the report filter controls for each report choice, and fills the code boxes
' from lookup dialogs. Each RadioButton CheckedChanged handler hides every optional label, text
' box, combo box and button, then shows only the ones its report needs. It also puts them in fixed
' positions, sets the year box to the current year and resets the progress bar. The seek buttons
' choose a lookup form by which radio button is checked and show it modally, placed according to
' myFormSize. After the dialog closes, they copy the shared myFormParameterStrA into TxtMultibegin
' or TxtMultiend, so that value must be set before control returns here.
Partial Public Class Frm_repsaleanalysis
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only closes the form; none of the option controls are read or reset first.
    ''' </summary>
    Private Sub ToolStripExit_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' CheckedChanged also fires when this button loses its check, and the handler does not test
    ''' Checked. The layout left on screen is therefore whatever the last handler to run set. This
    ''' layout keeps only the year row visible.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton1.CheckedChanged
        LbMultibegin.Visible = False
        LbLocationmain.Visible = False
        LbStgroupcode.Visible = False
        LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbPersonbegin.Visible = False
        LbUserbegin.Visible = False
        LbStbegin.Visible = False
        ' LbYear is the only label left visible, so the second row (y near 60) stays empty for
        ' this report.
        LbYear.Visible = True

        LbFirstday.Visible = False
        LbEndday.Visible = False
        LbTopcondition.Visible = False
        LbMultiend.Visible = False
        LbMonth.Visible = False
        LbYears.Visible = False
        LbArgroupcode.Visible = False
        LbTopquan.Visible = False

        ' Year returns an Integer that is implicitly converted to its digit string. Any year the
        ' user typed earlier is overwritten each time this handler runs.
        TxtYear.Text = Year(Date.Now)
        TxtYear.Visible = True
        ' Year input row: x 697, y 32. Every handler that positions TxtYear uses this same point.
        TxtYear.Location = New System.Drawing.Point(697, 32)


        ' Clearing the code text stops a code picked for another report from carrying over into
        ' this one, even while the box is hidden.
        TxtMultibegin.Text = ""
        TxtMultibegin.Visible = False

        TxtMultiend.Visible = False
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
        TxtTop.Visible = False

        ComboLocationmain.Visible = False
        ComboStgroupcode.Visible = False
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = False
        ComboTop.Visible = False
        ComboMonth.Visible = False
        ComboArgroupcode.Visible = False

        ' No lookup or refresh button is needed, because no code or group is entered for this
        ' report.
        BtnSeekBegin.Visible = False
        BtnSeekEnd.Visible = False


        BtnRefreshStgroup.Visible = False
        BtnRefreshLocation.Visible = False
        BtnRefreshArgroupcode.Visible = False


        ' Resets the bar to empty whenever the report choice changes, so old progress is not shown
        ' against the new selection.
        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Gives the same layout as RadioButton1, 8, 9 and 10: only the year label and year box stay
    ''' visible.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton2.CheckedChanged
        LbMultibegin.Visible = False
        LbLocationmain.Visible = False
        LbStgroupcode.Visible = False
        LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbPersonbegin.Visible = False
        LbUserbegin.Visible = False
        LbYear.Visible = True
        LbStbegin.Visible = False
        LbFirstday.Visible = False
        LbEndday.Visible = False
        LbTopcondition.Visible = False
        LbMultiend.Visible = False
        LbMonth.Visible = False
        LbYears.Visible = False
        LbArgroupcode.Visible = False
        LbTopquan.Visible = False


        ' The year is defaulted again here, independent of any other handler.
        TxtYear.Text = Year(Date.Now)
        TxtYear.Visible = True
        TxtYear.Location = New System.Drawing.Point(697, 32)


        ' The hidden code box is emptied so BtnSeekBegin cannot leave a stale code in it for this
        ' report.
        TxtMultibegin.Text = ""
        TxtMultibegin.Visible = False

        TxtMultiend.Visible = False
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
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


        ' Progress is cleared, as in every report-choice handler.
        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Adds a second row to the year row: LbStbegin, TxtMultibegin and BtnSeekBegin.
    ''' BtnSeekBegin_Click maps RadioButton3 to Frm_seekstcode.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton3.CheckedChanged
        LbMultibegin.Visible = False
        LbStgroupcode.Visible = False
        LbLocationmain.Visible = False
        LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbPersonbegin.Visible = False
        LbUserbegin.Visible = False
        LbYear.Visible = True
        LbStbegin.Visible = True
        ' Second-row geometry shared by the handlers: label at x 590 y 62, input at x 697 y 59,
        ' button at x 857 y 57.
        LbStbegin.Location = New System.Drawing.Point(590, 62)
        LbFirstday.Visible = False
        LbEndday.Visible = False
        LbTopcondition.Visible = False
        LbMultiend.Visible = False
        LbMonth.Visible = False
        LbYears.Visible = False
        LbArgroupcode.Visible = False
        LbTopquan.Visible = False

        TxtMultibegin.Text = ""
        TxtYear.Text = Year(Date.Now)
        TxtYear.Visible = True
        TxtYear.Location = New System.Drawing.Point(697, 32)


        ' The text is cleared before the box is shown, so a code entered under another report
        ' never appears here.
        TxtMultibegin.Text = ""
        TxtMultibegin.Visible = True
        TxtMultibegin.Location = New System.Drawing.Point(697, 59)
        TxtMultiend.Visible = False
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
        TxtTop.Visible = False

        ComboLocationmain.Visible = False
        ComboStgroupcode.Visible = False
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = False
        ComboTop.Visible = False
        ComboMonth.Visible = False
        ComboArgroupcode.Visible = False

        ' Shown at the button slot of the second row. Its click handler fills TxtMultibegin from
        ' myFormParameterStrA.
        BtnSeekBegin.Visible = True
        BtnSeekBegin.Location = New System.Drawing.Point(857, 57)
        BtnSeekEnd.Visible = False
        BtnRefreshStgroup.Visible = False
        BtnRefreshLocation.Visible = False
        BtnRefreshArgroupcode.Visible = False


        ' Progress is cleared when this report is chosen.
        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Second row uses ComboStgroupcode instead of a text box, with BtnRefreshStgroup at the point
    ''' the seek button takes in other layouts.
    ''' </summary>
    Private Sub RadioButton4_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton4.CheckedChanged
        LbMultibegin.Visible = False
        LbStgroupcode.Visible = True
        LbLocationmain.Visible = False
        LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbPersonbegin.Visible = False
        LbUserbegin.Visible = False
        LbYear.Visible = True
        LbStbegin.Visible = False
        ' Placed at the label slot of the second row (590, 62).
        LbStgroupcode.Location = New System.Drawing.Point(590, 62)
        LbFirstday.Visible = False
        LbEndday.Visible = False
        LbTopcondition.Visible = False
        LbMultiend.Visible = False
        LbMonth.Visible = False
        LbYears.Visible = False
        LbArgroupcode.Visible = False
        LbTopquan.Visible = False


        ' The code text box is blanked here and again below before it is hidden.
        TxtMultibegin.Text = ""
        TxtYear.Text = Year(Date.Now)
        TxtYear.Visible = True
        TxtYear.Location = New System.Drawing.Point(697, 32)


        TxtMultibegin.Text = ""
        TxtMultibegin.Visible = False

        TxtMultiend.Visible = False
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
        TxtTop.Visible = False

        ComboLocationmain.Visible = False
        ' The group is chosen from a list rather than typed, so no seek dialog is involved.
        ComboStgroupcode.Visible = True
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = False
        ComboStgroupcode.Location = New System.Drawing.Point(697, 59)
        ComboTop.Visible = False
        ComboMonth.Visible = False
        ComboArgroupcode.Visible = False

        BtnSeekBegin.Visible = False
        BtnSeekEnd.Visible = False

        ' Put at (857, 57), the same slot BtnSeekBegin uses in other layouts. The two never show
        ' together, because this handler hides BtnSeekBegin.
        BtnRefreshStgroup.Visible = True
        BtnRefreshStgroup.Location = New System.Drawing.Point(857, 57)
        BtnRefreshLocation.Visible = False
        BtnRefreshArgroupcode.Visible = False


        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Second row holds only LbSaletype and ComboSaletype. The button slot at x 857 stays empty,
    ''' because no lookup or refresh button is shown.
    ''' </summary>
    Private Sub RadioButton5_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton5.CheckedChanged
        LbMultibegin.Visible = False
        LbStgroupcode.Visible = False
        LbLocationmain.Visible = False
        LbTaxtype.Visible = False
        LbSaletype.Visible = True
        LbPersonbegin.Visible = False
        LbUserbegin.Visible = False
        LbYear.Visible = True
        LbStbegin.Visible = False
        ' Label slot of the second row.
        LbSaletype.Location = New System.Drawing.Point(590, 62)
        LbFirstday.Visible = False
        LbEndday.Visible = False
        LbTopcondition.Visible = False
        LbMultiend.Visible = False
        LbMonth.Visible = False
        LbYears.Visible = False
        LbArgroupcode.Visible = False
        LbTopquan.Visible = False


        TxtMultibegin.Text = ""
        TxtYear.Text = Year(Date.Now)
        TxtYear.Visible = True
        TxtYear.Location = New System.Drawing.Point(697, 32)


        TxtMultibegin.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
        TxtTop.Visible = False

        ComboLocationmain.Visible = False
        ComboStgroupcode.Visible = False
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = True
        ' Input slot of the second row, level with the year box above it at x 697.
        ComboSaletype.Location = New System.Drawing.Point(697, 59)
        ComboTop.Visible = False
        ComboMonth.Visible = False
        ComboArgroupcode.Visible = False

        BtnSeekBegin.Visible = False
        BtnSeekEnd.Visible = False


        BtnRefreshStgroup.Visible = False
        BtnRefreshLocation.Visible = False
        BtnRefreshArgroupcode.Visible = False


        ' Progress is cleared for the new report choice.
        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Second row holds ComboLocationmain with BtnRefreshLocation in the button slot.
    ''' </summary>
    Private Sub RadioButton6_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton6.CheckedChanged
        LbMultibegin.Visible = False
        LbStgroupcode.Visible = False
        LbLocationmain.Visible = True
        LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbPersonbegin.Visible = False
        LbUserbegin.Visible = False
        LbYear.Visible = True
        LbStbegin.Visible = False
        ' Label slot of the second row (590, 62).
        LbLocationmain.Location = New System.Drawing.Point(590, 62)
        LbFirstday.Visible = False
        LbEndday.Visible = False
        LbTopcondition.Visible = False
        LbMultiend.Visible = False
        LbMonth.Visible = False
        LbYears.Visible = False
        LbArgroupcode.Visible = False
        LbTopquan.Visible = False


        TxtYear.Text = Year(Date.Now)
        TxtYear.Visible = True
        TxtYear.Location = New System.Drawing.Point(697, 32)


        TxtMultibegin.Text = ""
        TxtMultibegin.Visible = False

        TxtMultiend.Visible = False
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
        TxtTop.Visible = False

        ' Location is picked from a list; TxtMultibegin stays hidden and cleared.
        ComboLocationmain.Visible = True
        ComboStgroupcode.Visible = False
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = False
        ComboLocationmain.Location = New System.Drawing.Point(697, 59)
        ComboTop.Visible = False
        ComboMonth.Visible = False
        ComboArgroupcode.Visible = False

        BtnSeekBegin.Visible = False
        BtnSeekEnd.Visible = False


        BtnRefreshStgroup.Visible = False
        ' Only this refresh button is visible; the group and AR-group refresh buttons are hidden.
        BtnRefreshLocation.Visible = True
        BtnRefreshLocation.Location = New System.Drawing.Point(857, 57)
        BtnRefreshArgroupcode.Visible = False


        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Second row is a typed code with a seek button. BtnSeekBegin_Click maps RadioButton7 to
    ''' Frm_seekarcode.
    ''' </summary>
    Private Sub RadioButton7_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton7.CheckedChanged
        LbMultibegin.Visible = True
        LbMultibegin.Location = New System.Drawing.Point(590, 62)
        LbStgroupcode.Visible = False
        LbLocationmain.Visible = False
        LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbPersonbegin.Visible = False
        LbUserbegin.Visible = False
        LbYear.Visible = True
        LbStbegin.Visible = False
        LbFirstday.Visible = False
        LbEndday.Visible = False
        LbTopcondition.Visible = False
        LbMultiend.Visible = False
        LbMonth.Visible = False
        LbYears.Visible = False
        LbArgroupcode.Visible = False
        LbTopquan.Visible = False

        ' Unlike the other handlers, this one does not set TxtYear.Location, so the box stays
        ' wherever it was last placed.
        TxtYear.Text = Year(Date.Now)
        TxtYear.Visible = True

        ' Cleared before being shown, so the user starts from an empty code.
        TxtMultibegin.Text = ""
        TxtMultibegin.Visible = True
        TxtMultibegin.Location = New System.Drawing.Point(697, 59)
        TxtMultiend.Visible = False
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
        TxtTop.Visible = False

        ComboLocationmain.Visible = False
        ComboStgroupcode.Visible = False
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = False
        ComboTop.Visible = False
        ComboMonth.Visible = False
        ComboArgroupcode.Visible = False

        ' The seek button result lands in TxtMultibegin through myFormParameterStrA.
        BtnSeekBegin.Visible = True
        BtnSeekBegin.Location = New System.Drawing.Point(857, 57)
        BtnSeekEnd.Visible = False
        BtnRefreshStgroup.Visible = False
        BtnRefreshLocation.Visible = False
        BtnRefreshArgroupcode.Visible = False

        ' Progress is cleared for the new report choice.
        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Same year-only layout as RadioButton1.
    ''' </summary>
    Private Sub RadioButton8_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton8.CheckedChanged
        LbMultibegin.Visible = False
        LbLocationmain.Visible = False
        LbStgroupcode.Visible = False
        LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbPersonbegin.Visible = False
        LbUserbegin.Visible = False
        LbStbegin.Visible = False
        LbYear.Visible = True

        LbFirstday.Visible = False
        LbEndday.Visible = False
        LbTopcondition.Visible = False
        LbMultiend.Visible = False
        LbMonth.Visible = False
        LbYears.Visible = False
        LbArgroupcode.Visible = False
        LbTopquan.Visible = False

        ' The year is reset to the current year on each change.
        TxtYear.Text = Year(Date.Now)
        TxtYear.Visible = True
        TxtYear.Location = New System.Drawing.Point(697, 32)


        ' The hidden code box is emptied so no earlier lookup result remains.
        TxtMultibegin.Text = ""
        TxtMultibegin.Visible = False

        TxtMultiend.Visible = False
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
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


        ' Progress is cleared for the new report choice.
        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Same year-only layout as RadioButton1.
    ''' </summary>
    Private Sub RadioButton9_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton9.CheckedChanged
        LbMultibegin.Visible = False
        LbLocationmain.Visible = False
        LbStgroupcode.Visible = False
        LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbPersonbegin.Visible = False
        LbUserbegin.Visible = False
        LbStbegin.Visible = False
        LbYear.Visible = True
        LbFirstday.Visible = False
        LbEndday.Visible = False
        LbTopcondition.Visible = False
        LbMultiend.Visible = False
        LbMonth.Visible = False
        LbYears.Visible = False
        LbArgroupcode.Visible = False
        LbTopquan.Visible = False


        ' The year defaults to the current year.
        TxtYear.Text = Year(Date.Now)
        TxtYear.Visible = True
        TxtYear.Location = New System.Drawing.Point(697, 32)


        TxtMultibegin.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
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


        ' Progress is cleared for the new report choice.
        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Same year-only layout as RadioButton1: only the year label and year box remain.
    ''' </summary>
    Private Sub RadioButton10_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton10.CheckedChanged
        LbMultibegin.Visible = False
        LbLocationmain.Visible = False
        LbStgroupcode.Visible = False
        LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbPersonbegin.Visible = False
        LbUserbegin.Visible = False
        LbStbegin.Visible = False
        LbYear.Visible = True
        LbFirstday.Visible = False
        LbEndday.Visible = False
        LbTopcondition.Visible = False
        LbMultiend.Visible = False
        LbMonth.Visible = False
        LbYears.Visible = False
        LbArgroupcode.Visible = False
        LbTopquan.Visible = False

        ' The year defaults to the current year.
        TxtYear.Text = Year(Date.Now)
        TxtYear.Visible = True
        TxtYear.Location = New System.Drawing.Point(697, 32)


        TxtMultibegin.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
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

        ' Progress is cleared for the new report choice.
        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Second row is a typed person code with BtnSeekBegin. BtnSeekBegin_Click maps RadioButton11
    ''' to Frm_seekpersoncode.
    ''' </summary>
    Private Sub RadioButton11_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton11.CheckedChanged
        LbMultibegin.Visible = False
        LbStgroupcode.Visible = False
        LbLocationmain.Visible = False
        LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbPersonbegin.Visible = True
        LbUserbegin.Visible = False
        LbYear.Visible = True
        LbStbegin.Visible = False
        ' Label slot of the second row (590, 62).
        LbPersonbegin.Location = New System.Drawing.Point(590, 62)
        LbFirstday.Visible = False
        LbEndday.Visible = False
        LbTopcondition.Visible = False
        LbMultiend.Visible = False
        LbMonth.Visible = False
        LbYears.Visible = False
        LbArgroupcode.Visible = False
        LbTopquan.Visible = False

        TxtYear.Text = Year(Date.Now)
        TxtYear.Visible = True
        TxtYear.Location = New System.Drawing.Point(697, 32)


        ' Cleared and shown at the input slot (697, 59).
        TxtMultibegin.Text = ""
        TxtMultibegin.Visible = True
        TxtMultibegin.Location = New System.Drawing.Point(697, 59)
        TxtMultiend.Visible = False
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
        TxtTop.Visible = False

        ComboLocationmain.Visible = False
        ComboStgroupcode.Visible = False
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = False
        ComboTop.Visible = False
        ComboMonth.Visible = False
        ComboArgroupcode.Visible = False

        ' Button slot (857, 57). Its click opens the person lookup.
        BtnSeekBegin.Visible = True
        BtnSeekBegin.Location = New System.Drawing.Point(857, 57)
        BtnSeekEnd.Visible = False
        BtnRefreshStgroup.Visible = False
        BtnRefreshLocation.Visible = False
        BtnRefreshArgroupcode.Visible = False


        ' Progress is cleared for the new report choice.
        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Picks the lookup form from the checked radio buttons and shows it modally. It then copies
    ''' the shared result string into TxtMultibegin. The four Ifs are tested separately, not as
    ''' ElseIf, so every matching branch opens its dialog in turn.
    ''' </summary>
    Private Sub BtnSeekBegin_Click(sender As System.Object, e As System.EventArgs) Handles BtnSeekBegin.Click
        ' Buttons 3, 14, 16 and 18 all look up the same code type through Frm_seekstcode.
        If RadioButton3.Checked = True Or RadioButton14.Checked = True Or RadioButton16.Checked = True Or RadioButton18.Checked = True Then
            Dim myFrom As New Frm_seekstcode
            ' "ORG" places the dialog at the shared myScreenX/myScreenY point, and "FHD" centres
            ' it on screen. Any other myFormSize value sets neither and leaves the form's own
            ' start position.
            If myFormSize = "ORG" Then
                myFrom.Location = New System.Drawing.Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                myFrom.StartPosition = FormStartPosition.CenterScreen
            End If
            ' ShowDialog blocks until the dialog closes. A form shown with ShowDialog is not
            ' disposed on close, so it is disposed explicitly here.
            myFrom.ShowDialog(Me)
            myFrom.Dispose()
        End If
        ' Buttons 7 and 17 use the AR code lookup.
        If RadioButton7.Checked = True Or RadioButton17.Checked = True Then
            Dim myFrom As New Frm_seekarcode
            If myFormSize = "ORG" Then
                myFrom.Location = New System.Drawing.Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                myFrom.StartPosition = FormStartPosition.CenterScreen
            End If

            myFrom.ShowDialog(Me)
            myFrom.Dispose()
        End If

        ' Buttons 10 and 15 use the person lookup.
        If RadioButton10.Checked = True Or RadioButton15.Checked = True Then
            Dim myFrom As New Frm_seekpersoncode
            If myFormSize = "ORG" Then
                myFrom.Location = New System.Drawing.Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                myFrom.StartPosition = FormStartPosition.CenterScreen
            End If
            myFrom.ShowDialog(Me)
            myFrom.Dispose()
        End If
        ' RadioButton11 opens the same person lookup, in its own separate branch.
        If RadioButton11.Checked = True Then
            Dim myFrom As New Frm_seekpersoncode
            If myFormSize = "ORG" Then
                myFrom.Location = New System.Drawing.Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                myFrom.StartPosition = FormStartPosition.CenterScreen
            End If
            myFrom.ShowDialog(Me)
            myFrom.Dispose()
        End If

        ' Runs whether or not a dialog opened. Trim treats Nothing as an empty string, so a blank
        ' or unset value leaves the box unchanged. A non-blank value replaces it, even one left
        ' over from an earlier lookup.
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtMultibegin.Text = myFormParameterStrA
        End If
    End Sub

    ''' <summary>
    ''' End-of-range counterpart of BtnSeekBegin_Click. It handles only RadioButton14 and
    ''' RadioButton17 and writes the result into TxtMultiend instead of TxtMultibegin.
    ''' </summary>
    Private Sub BtnSeekEnd_Click(sender As System.Object, e As System.EventArgs) Handles BtnSeekEnd.Click

            ' Same code lookup as the begin button uses for RadioButton14, so both ends of the
            ' range come from one code list.
            If RadioButton14.Checked = True Then
                Dim myFrom As New Frm_seekstcode
                ' Same placement rule as the begin button: a fixed point for "ORG", centred for
                ' "FHD".
                If myFormSize = "ORG" Then
                    myFrom.Location = New System.Drawing.Point(myScreenX, myScreenY)
                End If
                If myFormSize = "FHD" Then
                    myFrom.StartPosition = FormStartPosition.CenterScreen
                End If
                ' Modal; the dialog is disposed once it closes.
                myFrom.ShowDialog(Me)
                myFrom.Dispose()
            End If
            ' AR code lookup for the end of the range when RadioButton17 is checked.
            If RadioButton17.Checked = True Then
                Dim myFrom As New Frm_seekarcode
                If myFormSize = "ORG" Then
                    myFrom.Location = New System.Drawing.Point(myScreenX, myScreenY)
                End If
                If myFormSize = "FHD" Then
                    myFrom.StartPosition = FormStartPosition.CenterScreen
                End If
                myFrom.ShowDialog(Me)
                myFrom.Dispose()
            End If

        ' Like the begin button, this copies whatever non-blank value myFormParameterStrA holds.
        ' It also runs when neither radio button matched and no dialog was shown.
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtMultiend.Text = myFormParameterStrA
        End If
    End Sub

End Class
