' Drives the report options screen: a group of radio buttons picks the report, and each button's
' CheckedChanged handler rewrites the visibility of every filter label, text box, combo box and
' lookup button, clears the two range text boxes and zeroes the progress bar. The handlers produce
' four layouts. The first is the begin and end day boxes only. The second adds a from/to range in
' TxtMultibegin/TxtMultiend with seek buttons, captioned by one of four label pairs. The third
' adds a single combo box instead, and the fourth is the combo layout plus a refresh button.
' BtnSeekBegin_Click opens the lookup dialog matching the checked option, then copies the shared
' myFormParameterStrA into TxtMultibegin when it is not blank.
Partial Public Class Frm_repsale
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Day-range-only layout: the begin and end day boxes stay visible and every range, combo and
    ''' lookup control is hidden. The handler does not test Checked, so it also runs when
    ''' RadioButton1 loses its check. Whichever handler runs last decides what is on screen, so each
    ''' handler assigns every filter control rather than only the ones it changes. A control added
    ''' to this panel must be set in all of them.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        LbBeginday.Visible = True : LbEndday.Visible = True
        LbMultibegin.Visible = False : LbMultiend.Visible = False
        LbStgroupcode.Visible = False : LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbStbegin.Visible = False : LbStend.Visible = False
        LbPersonbegin.Visible = False : LbPersonend.Visible = False
        LbUserbegin.Visible = False : LbUserend.Visible = False
        TxtBeginday.Visible = True : TxtEndday.Visible = True
        ' Clearing the range text even while hiding it keeps a code picked under another option
        ' from staying in the box when this option is chosen.
        TxtMultibegin.Text = "" : TxtMultiend.Text = ""
        TxtMultibegin.Visible = False : TxtMultiend.Visible = False
        ComboStgroupcode.Visible = False
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = False
        BtnSeekBegin.Visible = False : BtnSeekEnd.Visible = False
        BtnRefreshStgroup.Visible = False
        ' Zeroing the progress bar on every option change removes progress left over from the
        ' previously selected report.
        ProgressBar.Value = 0
    End Sub
    ''' <summary>
    ''' Code-range layout captioned by the LbMulti label pair, which keep their designer positions.
    ''' BtnSeekBegin_Click opens Frm_seekarcode for this option.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        LbBeginday.Visible = True : LbEndday.Visible = True
        LbMultibegin.Visible = True : LbMultiend.Visible = True
        LbStgroupcode.Visible = False : LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbStbegin.Visible = False : LbStend.Visible = False
        LbPersonbegin.Visible = False : LbPersonend.Visible = False
        LbUserbegin.Visible = False : LbUserend.Visible = False
        TxtBeginday.Visible = True : TxtEndday.Visible = True
        TxtMultibegin.Text = "" : TxtMultiend.Text = ""
        TxtMultibegin.Visible = True : TxtMultiend.Visible = True
        ComboStgroupcode.Visible = False
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = False
        ' The seek buttons are shown only together with the range text boxes. BtnSeekBegin_Click
        ' has a dialog for every option that shows them (2, 3, 4, 5, 11, 13 and 16).
        BtnSeekBegin.Visible = True : BtnSeekEnd.Visible = True
        BtnRefreshStgroup.Visible = False
        ProgressBar.Value = 0
    End Sub
    ''' <summary>
    ''' Same range boxes and seek buttons as RadioButton2, but captioned by the LbStbegin/LbStend
    ''' pair instead of the LbMulti pair. BtnSeekBegin_Click opens Frm_seekstcode for this option.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        LbBeginday.Visible = True : LbEndday.Visible = True
        LbMultibegin.Visible = False : LbMultiend.Visible = False
        LbStgroupcode.Visible = False : LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbStbegin.Visible = True : LbStend.Visible = True
        LbPersonbegin.Visible = False : LbPersonend.Visible = False
        LbUserbegin.Visible = False : LbUserend.Visible = False
        ' The St, Person and User caption pairs are all moved to the same two rows, x 590 at y 81
        ' and y 108 (27 pixels apart), so whichever pair is visible sits beside the range boxes.
        ' Only one pair is made visible at a time, so they never overlap on screen.
        LbStbegin.Location = New Point(590, 81) : LbStend.Location = New Point(590, 108)
        TxtBeginday.Visible = True : TxtEndday.Visible = True
        TxtMultibegin.Text = "" : TxtMultiend.Text = ""
        TxtMultibegin.Visible = True : TxtMultiend.Visible = True
        ComboStgroupcode.Visible = False
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = False
        BtnSeekBegin.Visible = True : BtnSeekEnd.Visible = True
        BtnRefreshStgroup.Visible = False
        ProgressBar.Value = 0
    End Sub
    ''' <summary>
    ''' Range layout captioned by the LbPersonbegin/LbPersonend pair, moved to the shared caption
    ''' rows. BtnSeekBegin_Click opens Frm_seekpersoncode here.
    ''' </summary>
    Private Sub RadioButton4_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        LbBeginday.Visible = True : LbEndday.Visible = True
        LbMultibegin.Visible = False : LbMultiend.Visible = False
        LbStgroupcode.Visible = False : LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbStbegin.Visible = False : LbStend.Visible = False
        LbPersonbegin.Visible = True : LbPersonend.Visible = True
        LbUserbegin.Visible = False : LbUserend.Visible = False
        LbPersonbegin.Location = New Point(590, 81) : LbPersonend.Location = New Point(590, 108)
        TxtBeginday.Visible = True : TxtEndday.Visible = True
        TxtMultibegin.Text = "" : TxtMultiend.Text = ""
        TxtMultibegin.Visible = True : TxtMultiend.Visible = True
        ComboStgroupcode.Visible = False
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = False
        BtnSeekBegin.Visible = True : BtnSeekEnd.Visible = True
        BtnRefreshStgroup.Visible = False
        ProgressBar.Value = 0
    End Sub
    ''' <summary>
    ''' Range layout captioned by the LbUserbegin/LbUserend pair. RadioButton16 sets the identical
    ''' state, and both open Frm_seekusercode from BtnSeekBegin.
    ''' </summary>
    Private Sub RadioButton5_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
        LbBeginday.Visible = True : LbEndday.Visible = True
        LbMultibegin.Visible = False : LbMultiend.Visible = False
        LbStgroupcode.Visible = False : LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbStbegin.Visible = False : LbStend.Visible = False
        LbPersonbegin.Visible = False : LbPersonend.Visible = False
        LbUserbegin.Visible = True : LbUserend.Visible = True
        LbUserbegin.Location = New Point(590, 81) : LbUserend.Location = New Point(590, 108)
        TxtBeginday.Visible = True : TxtEndday.Visible = True
        TxtMultibegin.Text = "" : TxtMultiend.Text = ""
        TxtMultibegin.Visible = True : TxtMultiend.Visible = True
        ComboStgroupcode.Visible = False
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = False
        BtnSeekBegin.Visible = True : BtnSeekEnd.Visible = True
        BtnRefreshStgroup.Visible = False
        ProgressBar.Value = 0
    End Sub
    ''' <summary>
    ''' Single-combo layout for tax type: the range boxes and seek buttons are hidden, so
    ''' BtnSeekBegin cannot be clicked in this mode, and the only extra filter is ComboTaxtype.
    ''' </summary>
    Private Sub RadioButton6_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged
        LbBeginday.Visible = True : LbEndday.Visible = True
        LbMultibegin.Visible = False : LbMultiend.Visible = False
        LbStgroupcode.Visible = False : LbTaxtype.Visible = True
        LbSaletype.Visible = False
        LbStbegin.Visible = False : LbStend.Visible = False
        LbPersonbegin.Visible = False : LbPersonend.Visible = False
        LbUserbegin.Visible = False : LbUserend.Visible = False
        ' LbTaxtype takes the first caption row (590, 81), the same spot the range caption pairs
        ' use.
        LbTaxtype.Location = New Point(590, 81)
        TxtBeginday.Visible = True : TxtEndday.Visible = True
        TxtMultibegin.Text = "" : TxtMultiend.Text = ""
        TxtMultibegin.Visible = False : TxtMultiend.Visible = False
        ComboStgroupcode.Visible = False
        ComboTaxtype.Visible = True
        ComboSaletype.Visible = False
        ' Every combo is placed at (697, 78): 107 pixels right of the caption's x of 590 and 3
        ' pixels above its y of 81, so label and combo read as one row. The tax type, sale type
        ' and group code combos share this spot, and only one is visible at a time.
        ComboTaxtype.Location = New Point(697, 78)
        BtnSeekBegin.Visible = False : BtnSeekEnd.Visible = False
        BtnRefreshStgroup.Visible = False
        ProgressBar.Value = 0

    End Sub
    ''' <summary>
    ''' Single-combo layout like RadioButton6, using LbSaletype and ComboSaletype in the same
    ''' caption and combo positions.
    ''' </summary>
    Private Sub RadioButton7_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton7.CheckedChanged
        LbBeginday.Visible = True : LbEndday.Visible = True
        LbMultibegin.Visible = False : LbMultiend.Visible = False
        LbStgroupcode.Visible = False : LbTaxtype.Visible = False
        LbSaletype.Visible = True
        LbStbegin.Visible = False : LbStend.Visible = False
        LbPersonbegin.Visible = False : LbPersonend.Visible = False
        LbUserbegin.Visible = False : LbUserend.Visible = False
        LbSaletype.Location = New Point(590, 81)
        TxtBeginday.Visible = True : TxtEndday.Visible = True
        TxtMultibegin.Text = "" : TxtMultiend.Text = ""
        TxtMultibegin.Visible = False : TxtMultiend.Visible = False
        ComboStgroupcode.Visible = False
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = True
        ComboSaletype.Location = New Point(697, 78)
        BtnSeekBegin.Visible = False : BtnSeekEnd.Visible = False
        BtnRefreshStgroup.Visible = False
        ProgressBar.Value = 0

    End Sub
    ''' <summary>
    ''' Same day-range-only layout as RadioButton1. The handlers for RadioButton9, 10, 12, 14, 15,
    ''' 17 and 19 set the identical state.
    ''' </summary>
    Private Sub RadioButton8_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton8.CheckedChanged
        LbBeginday.Visible = True : LbEndday.Visible = True
        LbMultibegin.Visible = False : LbMultiend.Visible = False
        LbStgroupcode.Visible = False : LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbStbegin.Visible = False : LbStend.Visible = False
        LbPersonbegin.Visible = False : LbPersonend.Visible = False
        LbUserbegin.Visible = False : LbUserend.Visible = False
        TxtBeginday.Visible = True : TxtEndday.Visible = True
        TxtMultibegin.Text = "" : TxtMultiend.Text = ""
        TxtMultibegin.Visible = False : TxtMultiend.Visible = False
        ComboStgroupcode.Visible = False
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = False
        BtnSeekBegin.Visible = False : BtnSeekEnd.Visible = False
        BtnRefreshStgroup.Visible = False
        ProgressBar.Value = 0
    End Sub
    ''' <summary>
    ''' Day-range-only layout, identical to RadioButton1.
    ''' </summary>
    Private Sub RadioButton9_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton9.CheckedChanged
        LbBeginday.Visible = True : LbEndday.Visible = True
        LbMultibegin.Visible = False : LbMultiend.Visible = False
        LbStgroupcode.Visible = False : LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbStbegin.Visible = False : LbStend.Visible = False
        LbPersonbegin.Visible = False : LbPersonend.Visible = False
        LbUserbegin.Visible = False : LbUserend.Visible = False
        TxtBeginday.Visible = True : TxtEndday.Visible = True
        TxtMultibegin.Text = "" : TxtMultiend.Text = ""
        TxtMultibegin.Visible = False : TxtMultiend.Visible = False
        ComboStgroupcode.Visible = False
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = False
        BtnSeekBegin.Visible = False : BtnSeekEnd.Visible = False
        BtnRefreshStgroup.Visible = False
        ProgressBar.Value = 0
    End Sub
    ''' <summary>
    ''' Day-range-only layout, identical to RadioButton1.
    ''' </summary>
    Private Sub RadioButton10_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton10.CheckedChanged
        LbBeginday.Visible = True : LbEndday.Visible = True
        LbMultibegin.Visible = False : LbMultiend.Visible = False
        LbStgroupcode.Visible = False : LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbStbegin.Visible = False : LbStend.Visible = False
        LbPersonbegin.Visible = False : LbPersonend.Visible = False
        LbUserbegin.Visible = False : LbUserend.Visible = False
        TxtBeginday.Visible = True : TxtEndday.Visible = True
        TxtMultibegin.Text = "" : TxtMultiend.Text = ""
        TxtMultibegin.Visible = False : TxtMultiend.Visible = False
        ComboStgroupcode.Visible = False
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = False
        BtnSeekBegin.Visible = False : BtnSeekEnd.Visible = False
        BtnRefreshStgroup.Visible = False
        ProgressBar.Value = 0
    End Sub
    ''' <summary>
    ''' Sets exactly the state of RadioButton3, St caption pair included. BtnSeekBegin_Click also
    ''' opens Frm_seekstcode for this option.
    ''' </summary>
    Private Sub RadioButton11_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton11.CheckedChanged
        LbBeginday.Visible = True : LbEndday.Visible = True
        LbMultibegin.Visible = False : LbMultiend.Visible = False
        LbStgroupcode.Visible = False : LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbStbegin.Visible = True : LbStend.Visible = True
        LbPersonbegin.Visible = False : LbPersonend.Visible = False
        LbUserbegin.Visible = False : LbUserend.Visible = False
        LbStbegin.Location = New Point(590, 81) : LbStend.Location = New Point(590, 108)
        TxtBeginday.Visible = True : TxtEndday.Visible = True
        TxtMultibegin.Text = "" : TxtMultiend.Text = ""
        TxtMultibegin.Visible = True : TxtMultiend.Visible = True
        ComboStgroupcode.Visible = False
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = False
        BtnSeekBegin.Visible = True : BtnSeekEnd.Visible = True
        BtnRefreshStgroup.Visible = False
        ProgressBar.Value = 0
    End Sub
    ''' <summary>
    ''' Day-range-only layout, identical to RadioButton1.
    ''' </summary>
    Private Sub RadioButton12_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton12.CheckedChanged
        LbBeginday.Visible = True : LbEndday.Visible = True
        LbMultibegin.Visible = False : LbMultiend.Visible = False
        LbStgroupcode.Visible = False : LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbStbegin.Visible = False : LbStend.Visible = False
        LbPersonbegin.Visible = False : LbPersonend.Visible = False
        LbUserbegin.Visible = False : LbUserend.Visible = False
        TxtBeginday.Visible = True : TxtEndday.Visible = True
        TxtMultibegin.Text = "" : TxtMultiend.Text = ""
        TxtMultibegin.Visible = False : TxtMultiend.Visible = False
        ComboStgroupcode.Visible = False
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = False
        BtnSeekBegin.Visible = False : BtnSeekEnd.Visible = False
        BtnRefreshStgroup.Visible = False
        ProgressBar.Value = 0
    End Sub
    ''' <summary>
    ''' Sets exactly the state of RadioButton2, with the LbMulti captions. BtnSeekBegin_Click opens
    ''' Frm_seekarcode when this button or RadioButton20 is checked.
    ''' </summary>
    Private Sub RadioButton13_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton13.CheckedChanged
        LbBeginday.Visible = True : LbEndday.Visible = True
        LbMultibegin.Visible = True : LbMultiend.Visible = True
        LbStgroupcode.Visible = False : LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbStbegin.Visible = False : LbStend.Visible = False
        LbPersonbegin.Visible = False : LbPersonend.Visible = False
        LbUserbegin.Visible = False : LbUserend.Visible = False
        TxtBeginday.Visible = True : TxtEndday.Visible = True
        TxtMultibegin.Text = "" : TxtMultiend.Text = ""
        TxtMultibegin.Visible = True : TxtMultiend.Visible = True
        ComboStgroupcode.Visible = False
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = False
        BtnSeekBegin.Visible = True : BtnSeekEnd.Visible = True
        BtnRefreshStgroup.Visible = False
        ProgressBar.Value = 0
    End Sub
    ''' <summary>
    ''' Day-range-only layout, identical to RadioButton1.
    ''' </summary>
    Private Sub RadioButton14_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton14.CheckedChanged
        LbBeginday.Visible = True : LbEndday.Visible = True
        LbMultibegin.Visible = False : LbMultiend.Visible = False
        LbStgroupcode.Visible = False : LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbStbegin.Visible = False : LbStend.Visible = False
        LbPersonbegin.Visible = False : LbPersonend.Visible = False
        LbUserbegin.Visible = False : LbUserend.Visible = False
        TxtBeginday.Visible = True : TxtEndday.Visible = True
        TxtMultibegin.Text = "" : TxtMultiend.Text = ""
        TxtMultibegin.Visible = False : TxtMultiend.Visible = False
        ComboStgroupcode.Visible = False
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = False
        BtnSeekBegin.Visible = False : BtnSeekEnd.Visible = False
        BtnRefreshStgroup.Visible = False
        ProgressBar.Value = 0
    End Sub
    ''' <summary>
    ''' Day-range-only layout, identical to RadioButton1.
    ''' </summary>
    Private Sub RadioButton15_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton15.CheckedChanged
        LbBeginday.Visible = True : LbEndday.Visible = True
        LbMultibegin.Visible = False : LbMultiend.Visible = False
        LbStgroupcode.Visible = False : LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbStbegin.Visible = False : LbStend.Visible = False
        LbPersonbegin.Visible = False : LbPersonend.Visible = False
        LbUserbegin.Visible = False : LbUserend.Visible = False
        TxtBeginday.Visible = True : TxtEndday.Visible = True
        TxtMultibegin.Text = "" : TxtMultiend.Text = ""
        TxtMultibegin.Visible = False : TxtMultiend.Visible = False
        ComboStgroupcode.Visible = False
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = False
        BtnSeekBegin.Visible = False : BtnSeekEnd.Visible = False
        BtnRefreshStgroup.Visible = False
        ProgressBar.Value = 0
    End Sub
    ''' <summary>
    ''' Sets exactly the state of RadioButton5, with the User caption pair. BtnSeekBegin_Click opens
    ''' Frm_seekusercode for it.
    ''' </summary>
    Private Sub RadioButton16_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton16.CheckedChanged
        LbBeginday.Visible = True : LbEndday.Visible = True
        LbMultibegin.Visible = False : LbMultiend.Visible = False
        LbStgroupcode.Visible = False : LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbStbegin.Visible = False : LbStend.Visible = False
        LbPersonbegin.Visible = False : LbPersonend.Visible = False
        LbUserbegin.Visible = True : LbUserend.Visible = True
        LbUserbegin.Location = New Point(590, 81) : LbUserend.Location = New Point(590, 108)
        TxtBeginday.Visible = True : TxtEndday.Visible = True
        TxtMultibegin.Text = "" : TxtMultiend.Text = ""
        TxtMultibegin.Visible = True : TxtMultiend.Visible = True
        ComboStgroupcode.Visible = False
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = False
        BtnSeekBegin.Visible = True : BtnSeekEnd.Visible = True
        BtnRefreshStgroup.Visible = False
        ProgressBar.Value = 0
    End Sub
    ''' <summary>
    ''' Day-range-only layout, identical to RadioButton1.
    ''' </summary>
    Private Sub RadioButton17_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton17.CheckedChanged
        LbBeginday.Visible = True : LbEndday.Visible = True
        LbMultibegin.Visible = False : LbMultiend.Visible = False
        LbStgroupcode.Visible = False : LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbStbegin.Visible = False : LbStend.Visible = False
        LbPersonbegin.Visible = False : LbPersonend.Visible = False
        LbUserbegin.Visible = False : LbUserend.Visible = False
        TxtBeginday.Visible = True : TxtEndday.Visible = True
        TxtMultibegin.Text = "" : TxtMultiend.Text = ""
        TxtMultibegin.Visible = False : TxtMultiend.Visible = False
        ComboStgroupcode.Visible = False
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = False
        BtnSeekBegin.Visible = False : BtnSeekEnd.Visible = False
        BtnRefreshStgroup.Visible = False
        ProgressBar.Value = 0
    End Sub
    ''' <summary>
    ''' Group-code layout: the single-combo arrangement with ComboStgroupcode, plus the refresh
    ''' button. This is the only handler that shows BtnRefreshStgroup; every other handler hides it.
    ''' </summary>
    Private Sub RadioButton18_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton18.CheckedChanged
        LbBeginday.Visible = True : LbEndday.Visible = True
        LbMultibegin.Visible = False : LbMultiend.Visible = False
        LbStgroupcode.Visible = True : LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbStbegin.Visible = False : LbStend.Visible = False
        LbPersonbegin.Visible = False : LbPersonend.Visible = False
        LbUserbegin.Visible = False : LbUserend.Visible = False
        LbStgroupcode.Location = New Point(590, 81)
        TxtBeginday.Visible = True : TxtEndday.Visible = True
        TxtMultibegin.Text = "" : TxtMultiend.Text = ""
        TxtMultibegin.Visible = False : TxtMultiend.Visible = False
        ComboStgroupcode.Visible = True
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = False
        ComboStgroupcode.Location = New Point(697, 78)
        BtnSeekBegin.Visible = False : BtnSeekEnd.Visible = False
        BtnRefreshStgroup.Visible = True
        ' The refresh button goes at x 857, 160 pixels right of the combo's x of 697, and at y 76,
        ' 2 pixels above the combo's row, so it sits at the end of the same line.
        BtnRefreshStgroup.Location = New Point(857, 76)
        ProgressBar.Value = 0
    End Sub
    ''' <summary>
    ''' Day-range-only layout, identical to RadioButton1.
    ''' </summary>
    Private Sub RadioButton19_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton19.CheckedChanged
        LbBeginday.Visible = True : LbEndday.Visible = True
        LbMultibegin.Visible = False : LbMultiend.Visible = False
        LbStgroupcode.Visible = False : LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbStbegin.Visible = False : LbStend.Visible = False
        LbPersonbegin.Visible = False : LbPersonend.Visible = False
        LbUserbegin.Visible = False : LbUserend.Visible = False
        TxtBeginday.Visible = True : TxtEndday.Visible = True
        TxtMultibegin.Text = "" : TxtMultiend.Text = ""
        TxtMultibegin.Visible = False : TxtMultiend.Visible = False
        ComboStgroupcode.Visible = False
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = False
        BtnSeekBegin.Visible = False : BtnSeekEnd.Visible = False
        BtnRefreshStgroup.Visible = False
        ProgressBar.Value = 0
    End Sub
    ''' <summary>
    ''' Picks the lookup dialog from the checked option: 2, 13 and 20 open Frm_seekarcode; 3 and 11
    ''' open Frm_seekstcode; 4 opens Frm_seekpersoncode; 5 and 16 open Frm_seekusercode. For any
    ''' other option no dialog opens, but the final copy from myFormParameterStrA still runs.
    ''' </summary>
    Private Sub BtnSeekBegin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSeekBegin.Click
        If RadioButton2.Checked Then
            Dim frm_seekcode As New Frm_seekarcode
            ' myFormSize chooses placement: "ORG" puts the dialog at the shared myScreenX,
            ' myScreenY point, and "FHD" centres it on the screen. Any other value changes
            ' neither, so the dialog opens where its own settings place it.
            If myFormSize = "ORG" Then
                frm_seekcode.Location = New Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                frm_seekcode.StartPosition = FormStartPosition.CenterScreen
            End If
            ' ShowDialog(Me) blocks here until the dialog closes, with this form as owner. A form
            ' shown modally is only hidden when closed, so the explicit Dispose that follows
            ' releases it.
            frm_seekcode.ShowDialog(Me)
            frm_seekcode.Dispose()
        End If
        ' Each option block repeats the same create, place, show and dispose steps; only the
        ' dialog type changes.
        If RadioButton3.Checked Then
            Dim frm_seekcode As New Frm_seekstcode
            If myFormSize = "ORG" Then
                frm_seekcode.Location = New Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                frm_seekcode.StartPosition = FormStartPosition.CenterScreen
            End If
            frm_seekcode.ShowDialog(Me)
            frm_seekcode.Dispose()
        End If
        If RadioButton4.Checked Then
            Dim frm_seekcode As New Frm_seekpersoncode
            If myFormSize = "ORG" Then
                frm_seekcode.Location = New Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                frm_seekcode.StartPosition = FormStartPosition.CenterScreen
            End If
            frm_seekcode.ShowDialog(Me)
            frm_seekcode.Dispose()
        End If
        If RadioButton5.Checked Then
            Dim frm_seekcode As New Frm_seekusercode
            If myFormSize = "ORG" Then
                frm_seekcode.Location = New Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                frm_seekcode.StartPosition = FormStartPosition.CenterScreen
            End If
            frm_seekcode.ShowDialog(Me)
            frm_seekcode.Dispose()
        End If
        ' RadioButton11 reuses the Frm_seekstcode dialog of RadioButton3, matching its identical
        ' layout.
        If RadioButton11.Checked Then
            Dim frm_seekcode As New Frm_seekstcode
            If myFormSize = "ORG" Then
                frm_seekcode.Location = New Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                frm_seekcode.StartPosition = FormStartPosition.CenterScreen
            End If
            frm_seekcode.ShowDialog(Me)
            frm_seekcode.Dispose()
        End If
        ' Or evaluates both Checked properties; either one being checked opens Frm_seekarcode, as
        ' RadioButton2 does.
        If RadioButton13.Checked Or RadioButton20.Checked Then
            Dim frm_seekcode As New Frm_seekarcode
            If myFormSize = "ORG" Then
                frm_seekcode.Location = New Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                frm_seekcode.StartPosition = FormStartPosition.CenterScreen
            End If
            frm_seekcode.ShowDialog(Me)
            frm_seekcode.Dispose()
        End If
        ' RadioButton16 reuses the Frm_seekusercode dialog of RadioButton5.
        If RadioButton16.Checked Then
            Dim frm_seekcode As New Frm_seekusercode
            If myFormSize = "ORG" Then
                frm_seekcode.Location = New Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                frm_seekcode.StartPosition = FormStartPosition.CenterScreen
            End If
            frm_seekcode.ShowDialog(Me)
            frm_seekcode.Dispose()
        End If
        ' The result comes through the shared myFormParameterStrA, not from the dialog object.
        ' This method does not clear it first, so whatever the variable holds when the dialog
        ' returns is used. Trim and Len treat Nothing as an empty string, so a Nothing, empty or
        ' all-space value leaves TxtMultibegin unchanged.
        If Len(Trim(myFormParameterStrA)) > 0 Then
            ' Only the begin box is filled here; the untrimmed value is copied, so surrounding
            ' spaces in a non-blank value are kept.
            TxtMultibegin.Text = myFormParameterStrA
        End If
    End Sub
End Class
