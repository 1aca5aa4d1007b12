' Reshapes the report option panel when one of RadioButton1 to RadioButton17 changes, and fills
' the range text boxes from lookup dialogs. Each radio handler sets the Visible state of every
' option row outright, moves the row it shows into a fixed slot, clears the typed range and code
' text and resets ProgressBar. The options fall into five layouts: date range only, date range
' with a begin/end code range, date range with a location combo, date range with a station group
' combo, and code with year without dates. BtnSeekBegin and BtnSeekEnd read the checked radio to
' choose a lookup form, then copy the shared myFormParameterStrA into the matching text box.
Partial Public Class Frm_repopen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Date-range-only layout, which RadioButton6 and RadioButton8 repeat. The handler does not
    ''' test Checked, so it also runs when this option is cleared. Because every handler sets each
    ''' row's visibility absolutely, the handler that runs last decides what the panel shows.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        LbBeginday.Visible = True : TxtBeginday.Visible = True : LbEndday.Visible = True : TxtEndday.Visible = True
        LbMultibegin.Visible = False : TxtMultibegin.Visible = False : BtnSeekBegin.Visible = False
        LbMultiend.Visible = False : TxtMultiend.Visible = False : BtnSeekEnd.Visible = False
        LbLocationcode.Visible = False : ComboLocationcode.Visible = False : BtnLocationrefresh.Visible = False
        LbStgroupcode.Visible = False : ComboStgroupcode.Visible = False : BtnStgrouprefresh.Visible = False
        LbMulticode.Visible = False : TxtMulticode.Visible = False : BtnMulticode.Visible = False
        LbYear.Visible = False : TxtYear.Visible = False
        ' Clearing the range and code text stops a value picked under one report type from
        ' carrying over into another. Zeroing the bar drops progress left from an earlier run.
        TxtMultibegin.Text = "" : TxtMultiend.Text = "" : TxtMulticode.Text = "" : ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Date range plus a begin/end range with seek buttons; BtnSeekBegin and BtnSeekEnd answer this
    ''' option with Frm_seekpersoncode.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        LbBeginday.Visible = True : TxtBeginday.Visible = True : LbEndday.Visible = True : TxtEndday.Visible = True
        LbMultibegin.Visible = True : TxtMultibegin.Visible = True : BtnSeekBegin.Visible = True
        LbMultiend.Visible = True : TxtMultiend.Visible = True : BtnSeekEnd.Visible = True
        LbLocationcode.Visible = False : ComboLocationcode.Visible = False : BtnLocationrefresh.Visible = False
        LbStgroupcode.Visible = False : ComboStgroupcode.Visible = False : BtnStgrouprefresh.Visible = False
        LbMulticode.Visible = False : TxtMulticode.Visible = False : BtnMulticode.Visible = False
        LbYear.Visible = False : TxtYear.Visible = False
        TxtMultibegin.Text = "" : TxtMultiend.Text = "" : TxtMulticode.Text = "" : ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Same layout as RadioButton2, but the seek buttons open Frm_seekprojectcode for this option.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        LbBeginday.Visible = True : TxtBeginday.Visible = True : LbEndday.Visible = True : TxtEndday.Visible = True
        LbMultibegin.Visible = True : TxtMultibegin.Visible = True : BtnSeekBegin.Visible = True
        LbMultiend.Visible = True : TxtMultiend.Visible = True : BtnSeekEnd.Visible = True
        LbLocationcode.Visible = False : ComboLocationcode.Visible = False : BtnLocationrefresh.Visible = False
        LbStgroupcode.Visible = False : ComboStgroupcode.Visible = False : BtnStgrouprefresh.Visible = False
        LbMulticode.Visible = False : TxtMulticode.Visible = False : BtnMulticode.Visible = False
        LbYear.Visible = False : TxtYear.Visible = False
        TxtMultibegin.Text = "" : TxtMultiend.Text = "" : TxtMulticode.Text = "" : ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Same layout as RadioButton2, but the seek buttons open Frm_seekopencode for this option.
    ''' </summary>
    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        LbBeginday.Visible = True : TxtBeginday.Visible = True : LbEndday.Visible = True : TxtEndday.Visible = True
        LbMultibegin.Visible = True : TxtMultibegin.Visible = True : BtnSeekBegin.Visible = True
        LbMultiend.Visible = True : TxtMultiend.Visible = True : BtnSeekEnd.Visible = True
        LbLocationcode.Visible = False : ComboLocationcode.Visible = False : BtnLocationrefresh.Visible = False
        LbStgroupcode.Visible = False : ComboStgroupcode.Visible = False : BtnStgrouprefresh.Visible = False
        LbMulticode.Visible = False : TxtMulticode.Visible = False : BtnMulticode.Visible = False
        LbYear.Visible = False : TxtYear.Visible = False
        TxtMultibegin.Text = "" : TxtMultiend.Text = "" : TxtMulticode.Text = "" : ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Date range plus the location combo and its refresh button; RadioButton7 and RadioButton13
    ''' use the same layout.
    ''' </summary>
    Private Sub RadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
        LbBeginday.Visible = True : TxtBeginday.Visible = True : LbEndday.Visible = True : TxtEndday.Visible = True
        LbMultibegin.Visible = False : TxtMultibegin.Visible = False : BtnSeekBegin.Visible = False
        LbMultiend.Visible = False : TxtMultiend.Visible = False : BtnSeekEnd.Visible = False
        ' The location row is moved into the slot shared with the station group row: label at x
        ' 590, combo at 697, button at 857. The label sits at y 87 and the combo at 84, so the
        ' label is 3 px lower; the button sits at 82, 2 px higher than the combo. This keeps the
        ' three aligned even though the controls differ in height.
        LbLocationcode.Location = New Point(590, 87) : ComboLocationcode.Location = New Point(697, 84) : BtnLocationrefresh.Location = New Point(857, 82)
        LbLocationcode.Visible = True : ComboLocationcode.Visible = True : BtnLocationrefresh.Visible = True
        LbStgroupcode.Visible = False : ComboStgroupcode.Visible = False : BtnStgrouprefresh.Visible = False
        LbMulticode.Visible = False : TxtMulticode.Visible = False : BtnMulticode.Visible = False
        LbYear.Visible = False : TxtYear.Visible = False
        TxtMultibegin.Text = "" : TxtMultiend.Text = "" : TxtMulticode.Text = "" : ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Identical to RadioButton1: date range only, and every other row is hidden.
    ''' </summary>
    Private Sub RadioButton6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged
        LbBeginday.Visible = True : TxtBeginday.Visible = True : LbEndday.Visible = True : TxtEndday.Visible = True
        LbMultibegin.Visible = False : TxtMultibegin.Visible = False : BtnSeekBegin.Visible = False
        LbMultiend.Visible = False : TxtMultiend.Visible = False : BtnSeekEnd.Visible = False
        LbLocationcode.Visible = False : ComboLocationcode.Visible = False : BtnLocationrefresh.Visible = False
        LbStgroupcode.Visible = False : ComboStgroupcode.Visible = False : BtnStgrouprefresh.Visible = False
        LbMulticode.Visible = False : TxtMulticode.Visible = False : BtnMulticode.Visible = False
        LbYear.Visible = False : TxtYear.Visible = False
        TxtMultibegin.Text = "" : TxtMultiend.Text = "" : TxtMulticode.Text = "" : ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Identical to RadioButton5: the location combo is placed in the shared slot and shown.
    ''' </summary>
    Private Sub RadioButton7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton7.CheckedChanged
        LbBeginday.Visible = True : TxtBeginday.Visible = True : LbEndday.Visible = True : TxtEndday.Visible = True
        LbMultibegin.Visible = False : TxtMultibegin.Visible = False : BtnSeekBegin.Visible = False
        LbMultiend.Visible = False : TxtMultiend.Visible = False : BtnSeekEnd.Visible = False
        LbLocationcode.Location = New Point(590, 87) : ComboLocationcode.Location = New Point(697, 84) : BtnLocationrefresh.Location = New Point(857, 82)
        LbLocationcode.Visible = True : ComboLocationcode.Visible = True : BtnLocationrefresh.Visible = True
        LbStgroupcode.Visible = False : ComboStgroupcode.Visible = False : BtnStgrouprefresh.Visible = False
        LbMulticode.Visible = False : TxtMulticode.Visible = False : BtnMulticode.Visible = False
        LbYear.Visible = False : TxtYear.Visible = False
        TxtMultibegin.Text = "" : TxtMultiend.Text = "" : TxtMulticode.Text = "" : ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Identical to RadioButton1: date range only.
    ''' </summary>
    Private Sub RadioButton8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton8.CheckedChanged
        LbBeginday.Visible = True : TxtBeginday.Visible = True : LbEndday.Visible = True : TxtEndday.Visible = True
        LbMultibegin.Visible = False : TxtMultibegin.Visible = False : BtnSeekBegin.Visible = False
        LbMultiend.Visible = False : TxtMultiend.Visible = False : BtnSeekEnd.Visible = False
        LbLocationcode.Visible = False : ComboLocationcode.Visible = False : BtnLocationrefresh.Visible = False
        LbStgroupcode.Visible = False : ComboStgroupcode.Visible = False : BtnStgrouprefresh.Visible = False
        LbMulticode.Visible = False : TxtMulticode.Visible = False : BtnMulticode.Visible = False
        LbYear.Visible = False : TxtYear.Visible = False
        TxtMultibegin.Text = "" : TxtMultiend.Text = "" : TxtMulticode.Text = "" : ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Same as RadioButton2: the seek buttons open the person code lookup for this option.
    ''' </summary>
    Private Sub RadioButton9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton9.CheckedChanged
        LbBeginday.Visible = True : TxtBeginday.Visible = True : LbEndday.Visible = True : TxtEndday.Visible = True
        LbMultibegin.Visible = True : TxtMultibegin.Visible = True : BtnSeekBegin.Visible = True
        LbMultiend.Visible = True : TxtMultiend.Visible = True : BtnSeekEnd.Visible = True
        LbLocationcode.Visible = False : ComboLocationcode.Visible = False : BtnLocationrefresh.Visible = False
        LbStgroupcode.Visible = False : ComboStgroupcode.Visible = False : BtnStgrouprefresh.Visible = False
        LbMulticode.Visible = False : TxtMulticode.Visible = False : BtnMulticode.Visible = False
        LbYear.Visible = False : TxtYear.Visible = False
        TxtMultibegin.Text = "" : TxtMultiend.Text = "" : TxtMulticode.Text = "" : ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Date range plus the station group combo. It takes the same slot as the location row, so only
    ''' one of the two rows may be visible at a time.
    ''' </summary>
    Private Sub RadioButton10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton10.CheckedChanged
        LbBeginday.Visible = True : TxtBeginday.Visible = True : LbEndday.Visible = True : TxtEndday.Visible = True
        LbMultibegin.Visible = False : TxtMultibegin.Visible = False : BtnSeekBegin.Visible = False
        LbMultiend.Visible = False : TxtMultiend.Visible = False : BtnSeekEnd.Visible = False
        ' The coordinates match those set for the location row, so the station group row lands
        ' exactly where that row would appear.
        LbStgroupcode.Location = New Point(590, 87) : ComboStgroupcode.Location = New Point(697, 84) : BtnStgrouprefresh.Location = New Point(857, 82)
        ' Hiding the location row is required here, because it would otherwise overlap the station
        ' group row at the same position.
        LbLocationcode.Visible = False : ComboLocationcode.Visible = False : BtnLocationrefresh.Visible = False
        LbStgroupcode.Visible = True : ComboStgroupcode.Visible = True : BtnStgrouprefresh.Visible = True
        LbMulticode.Visible = False : TxtMulticode.Visible = False : BtnMulticode.Visible = False
        LbYear.Visible = False : TxtYear.Visible = False
        TxtMultibegin.Text = "" : TxtMultiend.Text = "" : TxtMulticode.Text = "" : ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Begin/end range layout; the seek buttons open Frm_seekstcode, and only for this option.
    ''' </summary>
    Private Sub RadioButton11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton11.CheckedChanged
        LbBeginday.Visible = True : TxtBeginday.Visible = True : LbEndday.Visible = True : TxtEndday.Visible = True
        LbMultibegin.Visible = True : TxtMultibegin.Visible = True : BtnSeekBegin.Visible = True
        LbMultiend.Visible = True : TxtMultiend.Visible = True : BtnSeekEnd.Visible = True
        LbLocationcode.Visible = False : ComboLocationcode.Visible = False : BtnLocationrefresh.Visible = False
        LbStgroupcode.Visible = False : ComboStgroupcode.Visible = False : BtnStgrouprefresh.Visible = False
        ' The assignments here are ordered differently from the other handlers. Only TxtMultibegin
        ' and TxtMultiend are emptied, and TxtMulticode keeps its text.
        TxtMultibegin.Text = "" : TxtMultiend.Text = "" : LbYear.Visible = False : TxtYear.Visible = False
        LbMulticode.Visible = False : TxtMulticode.Visible = False : BtnMulticode.Visible = False : ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Same layout as RadioButton3: the seek buttons open the project code lookup.
    ''' </summary>
    Private Sub RadioButton12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton12.CheckedChanged
        LbBeginday.Visible = True : TxtBeginday.Visible = True : LbEndday.Visible = True : TxtEndday.Visible = True
        LbMultibegin.Visible = True : TxtMultibegin.Visible = True : BtnSeekBegin.Visible = True
        LbMultiend.Visible = True : TxtMultiend.Visible = True : BtnSeekEnd.Visible = True
        LbLocationcode.Visible = False : ComboLocationcode.Visible = False : BtnLocationrefresh.Visible = False
        LbStgroupcode.Visible = False : ComboStgroupcode.Visible = False : BtnStgrouprefresh.Visible = False
        LbMulticode.Visible = False : TxtMulticode.Visible = False : BtnMulticode.Visible = False
        LbYear.Visible = False : TxtYear.Visible = False
        TxtMultibegin.Text = "" : TxtMultiend.Text = "" : TxtMulticode.Text = "" : ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Identical to RadioButton5: the location combo is placed in the shared slot.
    ''' </summary>
    Private Sub RadioButton13_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton13.CheckedChanged
        LbBeginday.Visible = True : TxtBeginday.Visible = True : LbEndday.Visible = True : TxtEndday.Visible = True
        LbMultibegin.Visible = False : TxtMultibegin.Visible = False : BtnSeekBegin.Visible = False
        LbMultiend.Visible = False : TxtMultiend.Visible = False : BtnSeekEnd.Visible = False
        LbLocationcode.Location = New Point(590, 87) : ComboLocationcode.Location = New Point(697, 84) : BtnLocationrefresh.Location = New Point(857, 82)
        LbLocationcode.Visible = True : ComboLocationcode.Visible = True : BtnLocationrefresh.Visible = True
        LbStgroupcode.Visible = False : ComboStgroupcode.Visible = False : BtnStgrouprefresh.Visible = False
        LbMulticode.Visible = False : TxtMulticode.Visible = False : BtnMulticode.Visible = False
        LbYear.Visible = False : TxtYear.Visible = False
        TxtMultibegin.Text = "" : TxtMultiend.Text = "" : TxtMulticode.Text = "" : ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Same layout as RadioButton4: the seek buttons open the open code lookup.
    ''' </summary>
    Private Sub RadioButton14_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton14.CheckedChanged
        LbBeginday.Visible = True : TxtBeginday.Visible = True : LbEndday.Visible = True : TxtEndday.Visible = True
        LbMultibegin.Visible = True : TxtMultibegin.Visible = True : BtnSeekBegin.Visible = True
        LbMultiend.Visible = True : TxtMultiend.Visible = True : BtnSeekEnd.Visible = True
        LbLocationcode.Visible = False : ComboLocationcode.Visible = False : BtnLocationrefresh.Visible = False
        LbStgroupcode.Visible = False : ComboStgroupcode.Visible = False : BtnStgrouprefresh.Visible = False
        LbMulticode.Visible = False : TxtMulticode.Visible = False : BtnMulticode.Visible = False
        LbYear.Visible = False : TxtYear.Visible = False
        TxtMultibegin.Text = "" : TxtMultiend.Text = "" : TxtMulticode.Text = "" : ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' The only layout without dates: the day boxes are hidden, and a code row and a year row are
    ''' shown near the top. RadioButton16 and RadioButton17 repeat it.
    ''' </summary>
    Private Sub RadioButton15_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton15.CheckedChanged
        LbBeginday.Visible = False : TxtBeginday.Visible = False : LbEndday.Visible = False : TxtEndday.Visible = False
        LbMultibegin.Visible = False : TxtMultibegin.Visible = False : BtnSeekBegin.Visible = False
        LbMultiend.Visible = False : TxtMultiend.Visible = False : BtnSeekEnd.Visible = False
        LbLocationcode.Visible = False : ComboLocationcode.Visible = False : BtnLocationrefresh.Visible = False
        LbStgroupcode.Visible = False : ComboStgroupcode.Visible = False : BtnStgrouprefresh.Visible = False
        ' The code row goes to y 35 and the year row to y 61, 26 px below it. Both reuse the x
        ' columns of the other slots (590 label, 697 input, 857 button). This puts them in the
        ' space the date rows leave empty.
        LbMulticode.Location = New Point(590, 35) : TxtMulticode.Location = New Point(697, 32) : BtnMulticode.Location = New Point(857, 30)
        LbMulticode.Visible = True : TxtMulticode.Visible = True : BtnMulticode.Visible = True
        ' The year row has no button, so only the label and the text box are positioned, on the
        ' same 3 px label offset as the other rows.
        LbYear.Location = New Point(590, 61) : TxtYear.Location = New Point(697, 58)
        LbYear.Visible = True : TxtYear.Visible = True
        TxtMultibegin.Text = "" : TxtMultiend.Text = "" : TxtMulticode.Text = "" : ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Identical to RadioButton15: code and year rows, no date range.
    ''' </summary>
    Private Sub RadioButton16_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton16.CheckedChanged
        LbBeginday.Visible = False : TxtBeginday.Visible = False : LbEndday.Visible = False : TxtEndday.Visible = False
        LbMultibegin.Visible = False : TxtMultibegin.Visible = False : BtnSeekBegin.Visible = False
        LbMultiend.Visible = False : TxtMultiend.Visible = False : BtnSeekEnd.Visible = False
        LbLocationcode.Visible = False : ComboLocationcode.Visible = False : BtnLocationrefresh.Visible = False
        LbStgroupcode.Visible = False : ComboStgroupcode.Visible = False : BtnStgrouprefresh.Visible = False
        LbMulticode.Location = New Point(590, 35) : TxtMulticode.Location = New Point(697, 32) : BtnMulticode.Location = New Point(857, 30)
        LbMulticode.Visible = True : TxtMulticode.Visible = True : BtnMulticode.Visible = True
        LbYear.Location = New Point(590, 61) : TxtYear.Location = New Point(697, 58)
        LbYear.Visible = True : TxtYear.Visible = True
        TxtMultibegin.Text = "" : TxtMultiend.Text = "" : TxtMulticode.Text = "" : ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Identical to RadioButton15: code and year rows, no date range.
    ''' </summary>
    Private Sub RadioButton17_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton17.CheckedChanged
        LbBeginday.Visible = False : TxtBeginday.Visible = False : LbEndday.Visible = False : TxtEndday.Visible = False
        LbMultibegin.Visible = False : TxtMultibegin.Visible = False : BtnSeekBegin.Visible = False
        LbMultiend.Visible = False : TxtMultiend.Visible = False : BtnSeekEnd.Visible = False
        LbLocationcode.Visible = False : ComboLocationcode.Visible = False : BtnLocationrefresh.Visible = False
        LbStgroupcode.Visible = False : ComboStgroupcode.Visible = False : BtnStgrouprefresh.Visible = False
        LbMulticode.Location = New Point(590, 35) : TxtMulticode.Location = New Point(697, 32) : BtnMulticode.Location = New Point(857, 30)
        LbMulticode.Visible = True : TxtMulticode.Visible = True : BtnMulticode.Visible = True
        LbYear.Location = New Point(590, 61) : TxtYear.Location = New Point(697, 58)
        LbYear.Visible = True : TxtYear.Visible = True
        TxtMultibegin.Text = "" : TxtMultiend.Text = "" : TxtMulticode.Text = "" : ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Opens the lookup form that matches the checked option and then fills TxtMultibegin. The
    ''' seven options tested below are exactly the seven whose handlers show this button. The blocks
    ''' are separate Ifs rather than ElseIf, so each checked option that matches opens its own
    ''' dialog in turn.
    ''' </summary>
    Private Sub BtnSeekBegin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekBegin.Click
        ' RadioButton2 and RadioButton9 share the person code lookup.
        If RadioButton2.Checked = True Or RadioButton9.Checked = True Then
            Dim Frm_a As New Frm_seekpersoncode
            ' When myFormSize is "ORG", the dialog is placed at the stored myScreenX/myScreenY
            ' coordinates; when it is "FHD", the dialog is centred on the screen. Any other value
            ' leaves the form's own start settings unchanged.
            If myFormSize = "ORG" Then Frm_a.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then Frm_a.StartPosition = FormStartPosition.CenterScreen
            ' The dialog is shown modally with this form as owner, and it is disposed afterwards.
            ' A form shown with ShowDialog is not disposed when it closes.
            Frm_a.ShowDialog(Me)
            Frm_a.Dispose()
        End If

        ' RadioButton4 and RadioButton14 share the open code lookup.
        If RadioButton4.Checked = True Or RadioButton14.Checked = True Then
            Dim Frm_a As New Frm_seekopencode
            If myFormSize = "ORG" Then Frm_a.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then Frm_a.StartPosition = FormStartPosition.CenterScreen
            Frm_a.ShowDialog(Me)
            Frm_a.Dispose()
        End If

        ' Only RadioButton11 uses the st code lookup.
        If RadioButton11.Checked = True Then
            Dim Frm_a As New Frm_seekstcode
            If myFormSize = "ORG" Then Frm_a.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then Frm_a.StartPosition = FormStartPosition.CenterScreen
            Frm_a.ShowDialog(Me)
            Frm_a.Dispose()
        End If

        ' RadioButton3 and RadioButton12 share the project code lookup.
        If RadioButton3.Checked = True Or RadioButton12.Checked = True Then
            Dim Frm_a As New Frm_seekprojectcode
            If myFormSize = "ORG" Then Frm_a.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then Frm_a.StartPosition = FormStartPosition.CenterScreen
            Frm_a.ShowDialog(Me)
            Frm_a.Dispose()
        End If

        ' The copy runs whichever branch ran, or when none ran. myFormParameterStrA is not cleared
        ' here before the dialog opens, so the text box receives whatever non-blank value the
        ' variable holds at this point. A blank or all-space value leaves TxtMultibegin unchanged.
        If Trim(myFormParameterStrA).Length > 0 Then TxtMultibegin.Text = myFormParameterStrA
    End Sub

    ''' <summary>
    ''' Mirrors BtnSeekBegin_Click option for option, with the same dialog choices and placement
    ''' rules, but fills the end of the range.
    ''' </summary>
    Private Sub BtnSeekEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekEnd.Click
        If RadioButton2.Checked = True Or RadioButton9.Checked = True Then
            Dim Frm_a As New Frm_seekpersoncode
            If myFormSize = "ORG" Then Frm_a.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then Frm_a.StartPosition = FormStartPosition.CenterScreen
            ' The dialog is modal and owned by this form, so the copy below runs only after it
            ' closes. Dispose then frees it, since ShowDialog leaves the form undisposed.
            Frm_a.ShowDialog(Me)
            Frm_a.Dispose()
        End If

        If RadioButton4.Checked = True Or RadioButton14.Checked = True Then
            Dim Frm_a As New Frm_seekopencode
            If myFormSize = "ORG" Then Frm_a.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then Frm_a.StartPosition = FormStartPosition.CenterScreen
            Frm_a.ShowDialog(Me)
            Frm_a.Dispose()
        End If

        If RadioButton11.Checked = True Then
            Dim Frm_a As New Frm_seekstcode
            If myFormSize = "ORG" Then Frm_a.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then Frm_a.StartPosition = FormStartPosition.CenterScreen
            Frm_a.ShowDialog(Me)
            Frm_a.Dispose()
        End If

        If RadioButton3.Checked = True Or RadioButton12.Checked = True Then
            Dim Frm_a As New Frm_seekprojectcode
            If myFormSize = "ORG" Then Frm_a.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then Frm_a.StartPosition = FormStartPosition.CenterScreen
            Frm_a.ShowDialog(Me)
            Frm_a.Dispose()
        End If

        ' The same non-blank test applies as for the begin box. The value goes to TxtMultiend, so
        ' the two boxes are filled independently from the same shared variable, one click at a
        ' time.
        If Trim(myFormParameterStrA).Length > 0 Then TxtMultiend.Text = myFormParameterStrA
    End Sub
End Class
