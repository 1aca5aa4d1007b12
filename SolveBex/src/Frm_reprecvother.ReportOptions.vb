' Switches the filter controls of a report-options form to match the chosen report option, and
' fills the begin and end code boxes from lookup dialogs. Each of the seventeen option buttons has
' a CheckedChanged handler that sets the visibility of every filter group, moves some groups into
' a shared slot, empties the begin and end range boxes and zeroes the progress bar. The two seek
' buttons check which option is selected to decide which lookup dialog to open, then copy the
' shared myFormParameterStrA value into their box. The form-wide settings myFormSize, myScreenX
' and myScreenY decide where each dialog appears.
Partial Public Class Frm_reprecvother
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Date-range-only layout, shared by options 1, 6 and 8: the begin and end date fields show and
    ''' every code, location, group and year control is hidden. The handler does not test Checked,
    ''' so it also runs when this button is being unchecked; the layout left on screen is the one
    ''' set by whichever handler runs last.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        LbBeginday.Visible = True
        TxtBeginday.Visible = True
        LbEndday.Visible = True
        TxtEndday.Visible = True
        LbMultibegin.Visible = False
        TxtMultibegin.Visible = False
        BtnSeekBegin.Visible = False
        LbMultiend.Visible = False
        TxtMultiend.Visible = False
        BtnSeekEnd.Visible = False
        LbLocationcode.Visible = False
        ComboLocationcode.Visible = False
        BtnLocationrefresh.Visible = False
        LbStgroupcode.Visible = False
        ComboStgroupcode.Visible = False
        BtnStgrouprefresh.Visible = False
        LbMulticode.Visible = False
        TxtMulticode.Visible = False
        BtnMulticode.Visible = False
        LbYear.Visible = False
        TxtYear.Visible = False
        ' The range and code boxes are cleared as well as hidden, so a value picked under another
        ' option cannot be carried, unseen, into this report.
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMulticode.Text = ""
        ' Setting the value to 0 assumes the bar's Minimum is 0 or lower; a value outside Minimum
        ' to Maximum would throw ArgumentOutOfRangeException.
        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Date range plus a begin/end code range, the layout shared by options 2, 3, 4, 9, 11, 12 and
    ''' 14. BtnSeekBegin_Click and BtnSeekEnd_Click decide what kind of code the range covers, and
    ''' for this option they open Frm_seekpersoncode.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        LbBeginday.Visible = True
        TxtBeginday.Visible = True
        LbEndday.Visible = True
        TxtEndday.Visible = True
        ' Each range end is a label, a text box and a seek button, so all three are shown together
        ' to keep the box and its lookup in step.
        LbMultibegin.Visible = True
        TxtMultibegin.Visible = True
        BtnSeekBegin.Visible = True
        LbMultiend.Visible = True
        TxtMultiend.Visible = True
        BtnSeekEnd.Visible = True
        LbLocationcode.Visible = False
        ComboLocationcode.Visible = False
        BtnLocationrefresh.Visible = False
        LbStgroupcode.Visible = False
        ComboStgroupcode.Visible = False
        BtnStgrouprefresh.Visible = False
        LbMulticode.Visible = False
        TxtMulticode.Visible = False
        BtnMulticode.Visible = False
        LbYear.Visible = False
        TxtYear.Visible = False
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMulticode.Text = ""
        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Same layout as option 2; here the seek buttons open Frm_seekprojectcode, as they do for
    ''' option 12.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        LbBeginday.Visible = True
        TxtBeginday.Visible = True
        LbEndday.Visible = True
        TxtEndday.Visible = True
        LbMultibegin.Visible = True
        TxtMultibegin.Visible = True
        BtnSeekBegin.Visible = True
        LbMultiend.Visible = True
        TxtMultiend.Visible = True
        BtnSeekEnd.Visible = True
        LbLocationcode.Visible = False
        ComboLocationcode.Visible = False
        BtnLocationrefresh.Visible = False
        LbStgroupcode.Visible = False
        ComboStgroupcode.Visible = False
        BtnStgrouprefresh.Visible = False
        LbMulticode.Visible = False
        TxtMulticode.Visible = False
        BtnMulticode.Visible = False
        LbYear.Visible = False
        TxtYear.Visible = False
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMulticode.Text = ""
        ProgressBar.Value = 0

    End Sub

    ''' <summary>
    ''' Same layout as option 2; the seek buttons open Frm_seekopencode for this option and for
    ''' option 14.
    ''' </summary>
    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        LbBeginday.Visible = True
        TxtBeginday.Visible = True
        LbEndday.Visible = True
        TxtEndday.Visible = True
        LbMultibegin.Visible = True
        TxtMultibegin.Visible = True
        BtnSeekBegin.Visible = True
        LbMultiend.Visible = True
        TxtMultiend.Visible = True
        BtnSeekEnd.Visible = True
        LbLocationcode.Visible = False
        ComboLocationcode.Visible = False
        BtnLocationrefresh.Visible = False
        LbStgroupcode.Visible = False
        ComboStgroupcode.Visible = False
        BtnStgrouprefresh.Visible = False
        LbMulticode.Visible = False
        TxtMulticode.Visible = False
        BtnMulticode.Visible = False
        LbYear.Visible = False
        TxtYear.Visible = False
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMulticode.Text = ""
        ProgressBar.Value = 0

    End Sub

    ''' <summary>
    ''' Date range plus the location selector, the layout shared by options 5, 7 and 13. The
    ''' location row has no fixed place of its own: it is moved here into the slot that option 10
    ''' also uses for the group selector.
    ''' </summary>
    Private Sub RadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
        LbBeginday.Visible = True
        TxtBeginday.Visible = True
        LbEndday.Visible = True
        TxtEndday.Visible = True
        LbMultibegin.Visible = False
        TxtMultibegin.Visible = False
        BtnSeekBegin.Visible = False
        LbMultiend.Visible = False
        TxtMultiend.Visible = False
        BtnSeekEnd.Visible = False
        ' The row is laid out as label, combo, refresh button: the combo starts 107 pixels right
        ' of the label (697 - 590) and the button 160 further on (857 - 697); the label sits 3
        ' pixels lower than the combo (87 vs 84) and the button 2 pixels higher (82).
        LbLocationcode.Location = New Point(590, 87)
        ComboLocationcode.Location = New Point(697, 84)
        BtnLocationrefresh.Location = New Point(857, 82)
        ' The row is moved before it is shown, so it appears in its final place. The location and
        ' group rows share these coordinates, which is why the group row is hidden just below.
        LbLocationcode.Visible = True
        ComboLocationcode.Visible = True
        BtnLocationrefresh.Visible = True
        LbStgroupcode.Visible = False
        ComboStgroupcode.Visible = False
        BtnStgrouprefresh.Visible = False
        LbMulticode.Visible = False
        TxtMulticode.Visible = False
        BtnMulticode.Visible = False
        LbYear.Visible = False
        TxtYear.Visible = False
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMulticode.Text = ""
        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Date-range-only layout, identical to option 1.
    ''' </summary>
    Private Sub RadioButton6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged
        LbBeginday.Visible = True
        TxtBeginday.Visible = True
        LbEndday.Visible = True
        TxtEndday.Visible = True
        LbMultibegin.Visible = False
        TxtMultibegin.Visible = False
        BtnSeekBegin.Visible = False
        LbMultiend.Visible = False
        TxtMultiend.Visible = False
        BtnSeekEnd.Visible = False
        LbLocationcode.Visible = False
        ComboLocationcode.Visible = False
        BtnLocationrefresh.Visible = False
        LbStgroupcode.Visible = False
        ComboStgroupcode.Visible = False
        BtnStgrouprefresh.Visible = False
        LbMulticode.Visible = False
        TxtMulticode.Visible = False
        BtnMulticode.Visible = False
        LbYear.Visible = False
        TxtYear.Visible = False
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMulticode.Text = ""
        ProgressBar.Value = 0

    End Sub

    ''' <summary>
    ''' Same location-selector layout as option 5, including the move into the shared slot.
    ''' </summary>
    Private Sub RadioButton7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton7.CheckedChanged
        LbBeginday.Visible = True
        TxtBeginday.Visible = True
        LbEndday.Visible = True
        TxtEndday.Visible = True
        LbMultibegin.Visible = False
        TxtMultibegin.Visible = False
        BtnSeekBegin.Visible = False
        LbMultiend.Visible = False
        TxtMultiend.Visible = False
        BtnSeekEnd.Visible = False
        LbLocationcode.Location = New Point(590, 87)
        ComboLocationcode.Location = New Point(697, 84)
        BtnLocationrefresh.Location = New Point(857, 82)
        LbLocationcode.Visible = True
        ComboLocationcode.Visible = True
        BtnLocationrefresh.Visible = True
        LbStgroupcode.Visible = False
        ComboStgroupcode.Visible = False
        BtnStgrouprefresh.Visible = False
        LbMulticode.Visible = False
        TxtMulticode.Visible = False
        BtnMulticode.Visible = False
        LbYear.Visible = False
        TxtYear.Visible = False
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMulticode.Text = ""
        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Date-range-only layout, identical to options 1 and 6.
    ''' </summary>
    Private Sub RadioButton8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton8.CheckedChanged
        LbBeginday.Visible = True
        TxtBeginday.Visible = True
        LbEndday.Visible = True
        TxtEndday.Visible = True
        LbMultibegin.Visible = False
        TxtMultibegin.Visible = False
        BtnSeekBegin.Visible = False
        LbMultiend.Visible = False
        TxtMultiend.Visible = False
        BtnSeekEnd.Visible = False
        LbLocationcode.Visible = False
        ComboLocationcode.Visible = False
        BtnLocationrefresh.Visible = False
        LbStgroupcode.Visible = False
        ComboStgroupcode.Visible = False
        BtnStgrouprefresh.Visible = False
        LbMulticode.Visible = False
        TxtMulticode.Visible = False
        BtnMulticode.Visible = False
        LbYear.Visible = False
        TxtYear.Visible = False
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMulticode.Text = ""
        ProgressBar.Value = 0

    End Sub


    ''' <summary>
    ''' Option 9 uses the date range plus a person-code range. The single-code and year controls are
    ''' hidden here.
    ''' </summary>
    Private Sub RadioButton9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton9.CheckedChanged
        ' Visibility matches option 2 exactly; BtnSeekBegin_Click and BtnSeekEnd_Click handle
        ' options 2 and 9 in the same branch.
        LbBeginday.Visible = True
        TxtBeginday.Visible = True
        LbEndday.Visible = True
        TxtEndday.Visible = True
        LbMultibegin.Visible = True
        TxtMultibegin.Visible = True
        BtnSeekBegin.Visible = True
        LbMultiend.Visible = True
        TxtMultiend.Visible = True
        BtnSeekEnd.Visible = True
        LbLocationcode.Visible = False
        ComboLocationcode.Visible = False
        BtnLocationrefresh.Visible = False
        LbStgroupcode.Visible = False
        ComboStgroupcode.Visible = False
        BtnStgrouprefresh.Visible = False
        LbMulticode.Visible = False
        TxtMulticode.Visible = False
        BtnMulticode.Visible = False
        LbYear.Visible = False
        TxtYear.Visible = False
        ' Unlike most handlers, this one leaves TxtMulticode's text in place; only the two range
        ' boxes are emptied, and the multi-code box stays hidden.
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Date range plus the group selector. Its row is moved to the coordinates the location row
    ''' uses for options 5, 7 and 13, and each of these handlers hides the other row, so the two
    ''' rows never show on top of each other.
    ''' </summary>
    Private Sub RadioButton10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton10.CheckedChanged
        LbBeginday.Visible = True
        TxtBeginday.Visible = True
        LbEndday.Visible = True
        TxtEndday.Visible = True
        LbMultibegin.Visible = False
        TxtMultibegin.Visible = False
        BtnSeekBegin.Visible = False
        LbMultiend.Visible = False
        TxtMultiend.Visible = False
        BtnSeekEnd.Visible = False
        ' Same column positions as the location row: label at x 590, combo at 697, refresh button
        ' at 857.
        LbStgroupcode.Location = New Point(590, 87)
        ComboStgroupcode.Location = New Point(697, 84)
        BtnStgrouprefresh.Location = New Point(857, 82)
        ' The location row must be hidden here because it may still sit at these coordinates from
        ' an earlier option and would otherwise overlap the group row.
        LbLocationcode.Visible = False
        ComboLocationcode.Visible = False
        BtnLocationrefresh.Visible = False
        LbStgroupcode.Visible = True
        ComboStgroupcode.Visible = True
        BtnStgrouprefresh.Visible = True
        LbMulticode.Visible = False
        TxtMulticode.Visible = False
        BtnMulticode.Visible = False
        LbYear.Visible = False
        TxtYear.Visible = False
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMulticode.Text = ""
        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Same layout as option 2; the seek buttons open Frm_seekstcode, and they do so for this
    ''' option alone. The statements run in a different order from the other range handlers, and the
    ''' result differs in only one way: TxtMulticode's text is not cleared.
    ''' </summary>
    Private Sub RadioButton11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton11.CheckedChanged
        LbBeginday.Visible = True
        TxtBeginday.Visible = True
        LbEndday.Visible = True
        TxtEndday.Visible = True
        LbMultibegin.Visible = True
        TxtMultibegin.Visible = True
        BtnSeekBegin.Visible = True
        LbMultiend.Visible = True
        TxtMultiend.Visible = True
        BtnSeekEnd.Visible = True
        LbLocationcode.Visible = False
        ComboLocationcode.Visible = False
        BtnLocationrefresh.Visible = False
        LbStgroupcode.Visible = False
        ComboStgroupcode.Visible = False
        BtnStgrouprefresh.Visible = False
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        LbYear.Visible = False
        TxtYear.Visible = False
        LbMulticode.Visible = False
        TxtMulticode.Visible = False
        BtnMulticode.Visible = False
        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Same layout as option 2; the seek buttons open Frm_seekprojectcode, as for option 3.
    ''' </summary>
    Private Sub RadioButton12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton12.CheckedChanged
        LbBeginday.Visible = True
        TxtBeginday.Visible = True
        LbEndday.Visible = True
        TxtEndday.Visible = True
        LbMultibegin.Visible = True
        TxtMultibegin.Visible = True
        BtnSeekBegin.Visible = True
        LbMultiend.Visible = True
        TxtMultiend.Visible = True
        BtnSeekEnd.Visible = True
        LbLocationcode.Visible = False
        ComboLocationcode.Visible = False
        BtnLocationrefresh.Visible = False
        LbStgroupcode.Visible = False
        ComboStgroupcode.Visible = False
        BtnStgrouprefresh.Visible = False
        LbMulticode.Visible = False
        TxtMulticode.Visible = False
        BtnMulticode.Visible = False
        LbYear.Visible = False
        TxtYear.Visible = False
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMulticode.Text = ""
        ProgressBar.Value = 0

    End Sub

    ''' <summary>
    ''' Same location-selector layout as options 5 and 7.
    ''' </summary>
    Private Sub RadioButton13_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton13.CheckedChanged
        LbBeginday.Visible = True
        TxtBeginday.Visible = True
        LbEndday.Visible = True
        TxtEndday.Visible = True
        LbMultibegin.Visible = False
        TxtMultibegin.Visible = False
        BtnSeekBegin.Visible = False
        LbMultiend.Visible = False
        TxtMultiend.Visible = False
        BtnSeekEnd.Visible = False
        LbLocationcode.Location = New Point(590, 87)
        ComboLocationcode.Location = New Point(697, 84)
        BtnLocationrefresh.Location = New Point(857, 82)
        LbLocationcode.Visible = True
        ComboLocationcode.Visible = True
        BtnLocationrefresh.Visible = True
        LbStgroupcode.Visible = False
        ComboStgroupcode.Visible = False
        BtnStgrouprefresh.Visible = False
        LbMulticode.Visible = False
        TxtMulticode.Visible = False
        BtnMulticode.Visible = False
        LbYear.Visible = False
        TxtYear.Visible = False
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMulticode.Text = ""
        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Same layout as option 2; the seek buttons open Frm_seekopencode, as for option 4.
    ''' </summary>
    Private Sub RadioButton14_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton14.CheckedChanged
        LbBeginday.Visible = True
        TxtBeginday.Visible = True
        LbEndday.Visible = True
        TxtEndday.Visible = True
        LbMultibegin.Visible = True
        TxtMultibegin.Visible = True
        BtnSeekBegin.Visible = True
        LbMultiend.Visible = True
        TxtMultiend.Visible = True
        BtnSeekEnd.Visible = True
        LbLocationcode.Visible = False
        ComboLocationcode.Visible = False
        BtnLocationrefresh.Visible = False
        LbStgroupcode.Visible = False
        ComboStgroupcode.Visible = False
        BtnStgrouprefresh.Visible = False
        LbMulticode.Visible = False
        TxtMulticode.Visible = False
        BtnMulticode.Visible = False
        LbYear.Visible = False
        TxtYear.Visible = False
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMulticode.Text = ""
        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Code-and-year layout, shared by options 15, 16 and 17. The date fields and every range and
    ''' selector row are hidden, leaving only the multi-code row and the year field. Neither seek
    ''' button is visible here, and neither seek handler has a branch for these options.
    ''' </summary>
    Private Sub RadioButton15_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton15.CheckedChanged
        LbBeginday.Visible = False
        TxtBeginday.Visible = False
        LbEndday.Visible = False
        TxtEndday.Visible = False
        LbMultibegin.Visible = False
        TxtMultibegin.Visible = False
        BtnSeekBegin.Visible = False
        LbMultiend.Visible = False
        TxtMultiend.Visible = False
        BtnSeekEnd.Visible = False
        LbLocationcode.Visible = False
        ComboLocationcode.Visible = False
        BtnLocationrefresh.Visible = False
        LbStgroupcode.Visible = False
        ComboStgroupcode.Visible = False
        BtnStgrouprefresh.Visible = False
        ' The multi-code row takes the top slot at y 35 (text box at 32, button at 30). It uses
        ' the same 590/697/857 column positions as the selector rows.
        LbMulticode.Location = New Point(590, 35)
        TxtMulticode.Location = New Point(697, 32)
        BtnMulticode.Location = New Point(857, 30)
        LbMulticode.Visible = True
        TxtMulticode.Visible = True
        BtnMulticode.Visible = True
        ' The year row goes 26 pixels below the code row (61 vs 35 for the labels, 58 vs 32 for
        ' the boxes), and it has no button.
        LbYear.Location = New Point(590, 61)
        TxtYear.Location = New Point(697, 58)
        LbYear.Visible = True
        TxtYear.Visible = True
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        ' The multi-code box is emptied even though it is being shown, so each time one of these
        ' options is picked the code starts out blank.
        TxtMulticode.Text = ""
        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Identical to option 15.
    ''' </summary>
    Private Sub RadioButton16_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton16.CheckedChanged
        LbBeginday.Visible = False
        TxtBeginday.Visible = False
        LbEndday.Visible = False
        TxtEndday.Visible = False
        LbMultibegin.Visible = False
        TxtMultibegin.Visible = False
        BtnSeekBegin.Visible = False
        LbMultiend.Visible = False
        TxtMultiend.Visible = False
        BtnSeekEnd.Visible = False
        LbLocationcode.Visible = False
        ComboLocationcode.Visible = False
        BtnLocationrefresh.Visible = False
        LbStgroupcode.Visible = False
        ComboStgroupcode.Visible = False
        BtnStgrouprefresh.Visible = False
        LbMulticode.Location = New Point(590, 35)
        TxtMulticode.Location = New Point(697, 32)
        BtnMulticode.Location = New Point(857, 30)
        LbMulticode.Visible = True
        TxtMulticode.Visible = True
        BtnMulticode.Visible = True
        LbYear.Location = New Point(590, 61)
        TxtYear.Location = New Point(697, 58)
        LbYear.Visible = True
        TxtYear.Visible = True
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMulticode.Text = ""
        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Identical to options 15 and 16.
    ''' </summary>
    Private Sub RadioButton17_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton17.CheckedChanged
        LbBeginday.Visible = False
        TxtBeginday.Visible = False
        LbEndday.Visible = False
        TxtEndday.Visible = False
        LbMultibegin.Visible = False
        TxtMultibegin.Visible = False
        BtnSeekBegin.Visible = False
        LbMultiend.Visible = False
        TxtMultiend.Visible = False
        BtnSeekEnd.Visible = False
        LbLocationcode.Visible = False
        ComboLocationcode.Visible = False
        BtnLocationrefresh.Visible = False
        LbStgroupcode.Visible = False
        ComboStgroupcode.Visible = False
        BtnStgrouprefresh.Visible = False
        LbMulticode.Location = New Point(590, 35)
        TxtMulticode.Location = New Point(697, 32)
        BtnMulticode.Location = New Point(857, 30)
        LbMulticode.Visible = True
        TxtMulticode.Visible = True
        BtnMulticode.Visible = True
        LbYear.Location = New Point(590, 61)
        TxtYear.Location = New Point(697, 58)
        LbYear.Visible = True
        TxtYear.Visible = True
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMulticode.Text = ""
        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Opens the lookup dialog that matches the checked option and puts its result in the begin
    ''' box. Each If block is tested on its own rather than through ElseIf, so which dialog opens
    ''' depends only on which of these buttons reports Checked. Options without a branch here open
    ''' no dialog at all.
    ''' </summary>
    Private Sub BtnSeekBegin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekBegin.Click
        If RadioButton2.Checked = True Or RadioButton9.Checked = True Then
            Dim myForm As New Frm_seekpersoncode
            ' myFormSize selects the placement. With ORG the dialog is given the stored position
            ' myScreenX, myScreenY; with FHD it is centred on the screen; any other value leaves
            ' the dialog's own defaults.
            If myFormSize = "ORG" Then myForm.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then myForm.StartPosition = FormStartPosition.CenterScreen
            myForm.ShowDialog(Me)
            ' ShowDialog does not dispose the form when it closes, so it is disposed here once the
            ' modal call returns.
            myForm.Dispose()
        End If

        If RadioButton4.Checked = True Or RadioButton14.Checked = True Then
            Dim myForm As New Frm_seekopencode
            If myFormSize = "ORG" Then myForm.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then myForm.StartPosition = FormStartPosition.CenterScreen
            myForm.ShowDialog(Me)
            myForm.Dispose()
        End If
        If RadioButton11.Checked = True Then
            Dim myForm As New Frm_seekstcode
            If myFormSize = "ORG" Then myForm.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then myForm.StartPosition = FormStartPosition.CenterScreen
            myForm.ShowDialog(Me)
            myForm.Dispose()
        End If
        If RadioButton3.Checked = True Or RadioButton12.Checked = True Then
            Dim myForm As New Frm_seekprojectcode
            If myFormSize = "ORG" Then myForm.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then myForm.StartPosition = FormStartPosition.CenterScreen
            myForm.ShowDialog(Me)
            myForm.Dispose()
        End If
        ' The result is read from the shared myFormParameterStrA after any dialog has closed. Trim
        ' treats Nothing as an empty string, so a blank or missing value leaves the begin box
        ' unchanged, while a non-blank value is copied untrimmed. This method does not clear the
        ' variable first, so whatever it holds at this point is used, even if no dialog opened.
        If Trim(myFormParameterStrA).Length > 0 Then TxtMultibegin.Text = myFormParameterStrA
    End Sub

    ''' <summary>
    ''' Mirror of BtnSeekBegin_Click for the end of the range, with the same option-to-dialog
    ''' mapping and placement, but the result goes into TxtMultiend.
    ''' </summary>
    Private Sub BtnSeekEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekEnd.Click
        If RadioButton2.Checked = True Or RadioButton9.Checked = True Then
            Dim myForm As New Frm_seekpersoncode
            If myFormSize = "ORG" Then myForm.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then myForm.StartPosition = FormStartPosition.CenterScreen
            myForm.ShowDialog(Me)
            myForm.Dispose()
        End If

        If RadioButton4.Checked = True Or RadioButton14.Checked = True Then
            Dim myForm As New Frm_seekopencode
            If myFormSize = "ORG" Then myForm.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then myForm.StartPosition = FormStartPosition.CenterScreen
            myForm.ShowDialog(Me)
            myForm.Dispose()
        End If
        If RadioButton11.Checked = True Then
            Dim myForm As New Frm_seekstcode
            If myFormSize = "ORG" Then myForm.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then myForm.StartPosition = FormStartPosition.CenterScreen
            myForm.ShowDialog(Me)
            myForm.Dispose()
        End If
        If RadioButton3.Checked = True Or RadioButton12.Checked = True Then
            Dim myForm As New Frm_seekprojectcode
            If myFormSize = "ORG" Then myForm.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then myForm.StartPosition = FormStartPosition.CenterScreen
            myForm.ShowDialog(Me)
            myForm.Dispose()
        End If
        ' Same rule as for the begin box: blank or Nothing keeps the current end value, and any
        ' other text replaces it exactly as read.
        If Trim(myFormParameterStrA).Length > 0 Then TxtMultiend.Text = myFormParameterStrA

    End Sub

End Class
