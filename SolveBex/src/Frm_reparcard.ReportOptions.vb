' Switches the criteria panel of a report form between layouts, one per option radio button, and
' passes the chosen criteria on to report generation. Each CheckedChanged handler shows or hides
' the labels, the day boxes, the two code boxes, the document type combo and the two lookup
' buttons. It also moves the visible ones into a grid with labels at x 590, inputs at x 697 and
' rows 26 pixels apart. The lookup buttons open a modal search form chosen by the checked option
' and copy the shared value myFormParameterStrA into the begin or end code box. The generate
' button then runs three generation routines in sequence.
Partial Public Class Frm_reparcard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Layout for a day range plus an Arcode range on four rows: days on rows one and two, code
    ''' boxes on rows three and four. Labels sit 3 pixels below their inputs, so with a 26 pixel
    ''' step the labels land at y 35, 61, 87 and 113 and the inputs at 32, 58, 84 and 110. Like
    ''' every handler here, it does not test Checked, so it also runs when this option is cleared.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        'For date
        LbBeginday.Visible = True
        LbBeginday.Location = New Point(590, 35)
        LbEndday.Visible = True
        LbEndday.Location = New Point(590, 35 + 26)
        LbArcodeBegin.Visible = True
        LbArcodeBegin.Location = New Point(590, 35 + 26 + 26)
        LbArcodeEnd.Visible = True
        LbArcodeEnd.Location = New Point(590, 35 + 26 + 26 + 26)
        LbUsercodeBegin.Visible = False
        LbUsercodeEnd.Visible = False
        LbRefdocBegin.Visible = False
        LbRefdocEnd.Visible = False
        LbTypedoc.Visible = False
        TxtBeginday.Visible = True
        TxtBeginday.Location = New Point(697, 32)
        TxtEndday.Visible = True
        TxtEndday.Location = New Point(697, 32 + 26)
        ' Both code boxes are emptied whenever this layout is applied, so a code picked under
        ' another option is not carried into this range.
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = True
        TxtMultibegin.Location = New Point(697, 32 + 26 + 26)
        TxtMultiend.Visible = True
        TxtMultiend.Location = New Point(697, 32 + 26 + 26 + 26)
        ComboTypedoc.Visible = False
        BtnMultiBegincode.Visible = True
        ' Lookup buttons go 160 pixels right of the inputs, at x 857; y 82 and 108 put them beside
        ' the code boxes on rows three (84) and four (110).
        BtnMultiBegincode.Location = New Point(697 + 160, 82)
        BtnMultiEndcode.Visible = True
        BtnMultiEndcode.Location = New Point(697 + 160, 82 + 26)
    End Sub

    ''' <summary>
    ''' Hides every criterion control, leaving this option with no range inputs. Unlike the layouts
    ''' that show the code boxes, it does not clear their text, so earlier values stay in the hidden
    ''' boxes.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        LbBeginday.Visible = False
        LbEndday.Visible = False
        LbArcodeBegin.Visible = False
        LbArcodeEnd.Visible = False
        LbUsercodeBegin.Visible = False
        LbUsercodeEnd.Visible = False
        LbRefdocBegin.Visible = False
        LbRefdocEnd.Visible = False
        LbTypedoc.Visible = False
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        ComboTypedoc.Visible = False
        BtnMultiBegincode.Visible = False
        BtnMultiEndcode.Visible = False
    End Sub

    ''' <summary>
    ''' Same four-row layout as RadioButton1: day range on rows one and two, Arcode range with
    ''' lookup buttons on rows three and four.
    ''' </summary>
    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        'For date
        LbBeginday.Visible = True
        LbBeginday.Location = New Point(590, 35)
        LbEndday.Visible = True
        LbEndday.Location = New Point(590, 35 + 26)
        LbArcodeBegin.Visible = True
        LbArcodeBegin.Location = New Point(590, 35 + 26 + 26)
        LbArcodeEnd.Visible = True
        LbArcodeEnd.Location = New Point(590, 35 + 26 + 26 + 26)
        LbUsercodeBegin.Visible = False
        LbUsercodeEnd.Visible = False
        LbRefdocBegin.Visible = False
        LbRefdocEnd.Visible = False
        LbTypedoc.Visible = False
        TxtBeginday.Visible = True
        TxtBeginday.Location = New Point(697, 32)
        TxtEndday.Visible = True
        TxtEndday.Location = New Point(697, 32 + 26)
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = True
        TxtMultibegin.Location = New Point(697, 32 + 26 + 26)
        TxtMultiend.Visible = True
        TxtMultiend.Location = New Point(697, 32 + 26 + 26 + 26)
        ComboTypedoc.Visible = False
        BtnMultiBegincode.Visible = True
        BtnMultiBegincode.Location = New Point(697 + 160, 82)
        BtnMultiEndcode.Visible = True
        BtnMultiEndcode.Location = New Point(697 + 160, 82 + 26)
    End Sub

    ''' <summary>
    ''' Day range only: rows one and two are shown and every code, user code, reference document and
    ''' type control is hidden. The code boxes are still cleared, so nothing hidden in them survives
    ''' the switch.
    ''' </summary>
    Private Sub RadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
        'For date
        LbBeginday.Visible = True
        LbBeginday.Location = New Point(590, 35)
        LbEndday.Visible = True
        LbEndday.Location = New Point(590, 35 + 26)
        LbArcodeBegin.Visible = False
        LbArcodeEnd.Visible = False
        LbUsercodeBegin.Visible = False
        LbUsercodeEnd.Visible = False
        LbRefdocBegin.Visible = False
        LbRefdocEnd.Visible = False
        LbTypedoc.Visible = False
        TxtBeginday.Visible = True
        TxtBeginday.Location = New Point(697, 32)
        TxtEndday.Visible = True
        TxtEndday.Location = New Point(697, 32 + 26)
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        ComboTypedoc.Visible = False
        BtnMultiBegincode.Visible = False
        BtnMultiEndcode.Visible = False
    End Sub

    ''' <summary>
    ''' Repeats the RadioButton1 layout, with the day rows followed by the Arcode rows and their
    ''' lookup buttons.
    ''' </summary>
    Private Sub RadioButton6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged
        'For date
        LbBeginday.Visible = True
        LbBeginday.Location = New Point(590, 35)
        LbEndday.Visible = True
        LbEndday.Location = New Point(590, 35 + 26)
        LbEndday.Visible = True
        LbArcodeBegin.Visible = True
        LbArcodeBegin.Location = New Point(590, 35 + 26 + 26)
        LbArcodeEnd.Visible = True
        LbArcodeEnd.Location = New Point(590, 35 + 26 + 26 + 26)
        LbUsercodeBegin.Visible = False
        LbUsercodeEnd.Visible = False
        LbRefdocBegin.Visible = False
        LbRefdocEnd.Visible = False
        LbTypedoc.Visible = False
        TxtBeginday.Visible = True
        TxtBeginday.Location = New Point(697, 32)
        TxtEndday.Visible = True
        TxtEndday.Location = New Point(697, 32 + 26)
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = True
        TxtMultibegin.Location = New Point(697, 32 + 26 + 26)
        TxtMultiend.Visible = True
        TxtMultiend.Location = New Point(697, 32 + 26 + 26 + 26)
        ComboTypedoc.Visible = False
        BtnMultiBegincode.Visible = True
        BtnMultiBegincode.Location = New Point(697 + 160, 82)
        BtnMultiEndcode.Visible = True
        BtnMultiEndcode.Location = New Point(697 + 160, 82 + 26)
    End Sub

    ''' <summary>
    ''' Day range plus user code range: the user code labels take rows three and four in place of
    ''' the Arcode labels, reusing the same two code boxes and lookup buttons. While this option is
    ''' checked, the lookup buttons open the user code search instead of the Arcode one.
    ''' </summary>
    Private Sub RadioButton7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton7.CheckedChanged
        'For date
        LbBeginday.Visible = True
        LbBeginday.Location = New Point(590, 35)
        LbEndday.Visible = True
        LbEndday.Location = New Point(590, 35 + 26)
        LbArcodeBegin.Visible = False
        LbArcodeEnd.Visible = False
        LbUsercodeBegin.Visible = True
        LbUsercodeBegin.Location = New Point(590, 35 + 26 + 26)
        LbUsercodeEnd.Visible = True
        LbUsercodeEnd.Location = New Point(590, 35 + 26 + 26 + 26)
        LbRefdocBegin.Visible = False
        LbRefdocEnd.Visible = False
        LbTypedoc.Visible = False
        TxtBeginday.Visible = True
        TxtBeginday.Location = New Point(697, 32)
        TxtEndday.Visible = True
        TxtEndday.Location = New Point(697, 32 + 26)
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = True
        TxtMultibegin.Location = New Point(697, 32 + 26 + 26)
        TxtMultiend.Visible = True
        TxtMultiend.Location = New Point(697, 32 + 26 + 26 + 26)
        ComboTypedoc.Visible = False
        BtnMultiBegincode.Visible = True
        BtnMultiBegincode.Location = New Point(697 + 160, 82)
        BtnMultiEndcode.Visible = True
        BtnMultiEndcode.Location = New Point(697 + 160, 82 + 26)
    End Sub

    ''' <summary>
    ''' Day range only, matching RadioButton5; the code boxes are cleared and hidden.
    ''' </summary>
    Private Sub RadioButton8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton8.CheckedChanged
        'For date
        LbBeginday.Visible = True
        LbBeginday.Location = New Point(590, 35)
        LbEndday.Visible = True
        LbEndday.Location = New Point(590, 35 + 26)
        LbArcodeBegin.Visible = False
        LbArcodeEnd.Visible = False
        LbUsercodeBegin.Visible = False
        LbUsercodeEnd.Visible = False
        LbRefdocBegin.Visible = False
        LbRefdocEnd.Visible = False
        LbTypedoc.Visible = False
        TxtBeginday.Visible = True
        TxtBeginday.Location = New Point(697, 32)
        TxtEndday.Visible = True
        TxtEndday.Location = New Point(697, 32 + 26)
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        ComboTypedoc.Visible = False
        BtnMultiEndcode.Visible = False
        BtnMultiBegincode.Visible = False
    End Sub

    ''' <summary>
    ''' Same day plus Arcode layout as RadioButton1.
    ''' </summary>
    Private Sub RadioButton9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton9.CheckedChanged
        'For date
        LbBeginday.Visible = True
        LbBeginday.Location = New Point(590, 35)
        LbEndday.Visible = True
        LbEndday.Location = New Point(590, 35 + 26)
        LbArcodeBegin.Visible = True
        LbArcodeBegin.Location = New Point(590, 35 + 26 + 26)
        LbArcodeEnd.Visible = True
        LbArcodeEnd.Location = New Point(590, 35 + 26 + 26 + 26)
        LbUsercodeBegin.Visible = False
        LbUsercodeEnd.Visible = False
        LbRefdocBegin.Visible = False
        LbRefdocEnd.Visible = False
        LbTypedoc.Visible = False
        TxtBeginday.Visible = True
        TxtBeginday.Location = New Point(697, 32)
        TxtEndday.Visible = True
        TxtEndday.Location = New Point(697, 32 + 26)
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = True
        TxtMultibegin.Location = New Point(697, 32 + 26 + 26)
        TxtMultiend.Visible = True
        TxtMultiend.Location = New Point(697, 32 + 26 + 26 + 26)
        ComboTypedoc.Visible = False
        BtnMultiBegincode.Visible = True
        BtnMultiBegincode.Location = New Point(697 + 160, 82)
        BtnMultiEndcode.Visible = True
        BtnMultiEndcode.Location = New Point(697 + 160, 82 + 26)
    End Sub

    ''' <summary>
    ''' Reference document range without dates: the code boxes move up to rows one and two (y 32 and
    ''' 58) and their labels to y 35 and 61. While this option is checked, both lookup buttons open
    ''' the sale search form.
    ''' </summary>
    Private Sub RadioButton10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton10.CheckedChanged
        LbBeginday.Visible = False
        LbEndday.Visible = False
        LbArcodeBegin.Visible = False
        LbArcodeEnd.Visible = False
        LbUsercodeBegin.Visible = False
        LbUsercodeEnd.Visible = False
        LbRefdocBegin.Visible = True
        LbRefdocBegin.Location = New Point(590, 35)
        LbRefdocEnd.Visible = True
        LbRefdocEnd.Location = New Point(590, 35 + 26)
        LbTypedoc.Visible = False
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = True
        TxtMultibegin.Location = New Point(697, 32)
        TxtMultiend.Visible = True
        TxtMultiend.Location = New Point(697, 32 + 26)
        ComboTypedoc.Visible = False
        BtnMultiBegincode.Visible = True
        ' The buttons move up with the boxes: y 31 and 56 sit next to inputs at 32 and 58.
        BtnMultiBegincode.Location = New Point(697 + 160, 31)
        BtnMultiEndcode.Visible = True
        BtnMultiEndcode.Location = New Point(697 + 160, 56)
    End Sub

    ''' <summary>
    ''' Arcode range without dates, laid out like RadioButton10 but with the Arcode labels; the
    ''' lookup buttons fall through to the Arcode search.
    ''' </summary>
    Private Sub RadioButton11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton11.CheckedChanged
        LbBeginday.Visible = False
        LbEndday.Visible = False
        LbArcodeBegin.Visible = True
        LbArcodeBegin.Location = New Point(590, 35)
        LbArcodeEnd.Visible = True
        LbArcodeEnd.Location = New Point(590, 35 + 26)
        LbUsercodeBegin.Visible = False
        LbUsercodeEnd.Visible = False
        LbRefdocBegin.Visible = False
        LbRefdocEnd.Visible = False
        LbTypedoc.Visible = False
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = True
        TxtMultibegin.Location = New Point(697, 32)
        TxtMultiend.Visible = True
        TxtMultiend.Location = New Point(697, 32 + 26)
        ComboTypedoc.Visible = False
        BtnMultiBegincode.Visible = True
        BtnMultiBegincode.Location = New Point(697 + 160, 31)
        BtnMultiEndcode.Visible = True
        BtnMultiEndcode.Location = New Point(697 + 160, 56)
    End Sub

    ''' <summary>
    ''' Hides every criterion control, as RadioButton2 does, and likewise leaves the code box text
    ''' in place.
    ''' </summary>
    Private Sub RadioButton12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton12.CheckedChanged
        LbBeginday.Visible = False
        LbEndday.Visible = False
        LbArcodeBegin.Visible = False
        LbArcodeEnd.Visible = False
        LbUsercodeBegin.Visible = False
        LbUsercodeEnd.Visible = False
        LbRefdocBegin.Visible = False
        LbRefdocEnd.Visible = False
        LbTypedoc.Visible = False
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        ComboTypedoc.Visible = False
        BtnMultiBegincode.Visible = False
        BtnMultiEndcode.Visible = False
    End Sub

    ''' <summary>
    ''' Fills the begin code box from a modal search form. The form depends on the checked option:
    ''' RadioButton7 opens the user code search and RadioButton10 the sale search. Any other option,
    ''' among those that show this button 1, 4, 6, 9, 11 and 15, opens the Arcode search.
    ''' </summary>
    Private Sub BtnSeekBegin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMultiBegincode.Click

        If RadioButton7.Checked = True Then      'For User Code
            Dim myNewForm As New Frm_seekusercode()
            ' Placement follows the shared myFormSize setting: ORG puts the dialog at myScreenX,
            ' myScreenY, FHD centers it on screen, and any other value keeps the form's own start
            ' position.
            If myFormSize = "ORG" Then myNewForm.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then myNewForm.StartPosition = FormStartPosition.CenterScreen
            ' ShowDialog blocks until the search form closes; a form shown modally is not disposed
            ' when it closes, hence the explicit Dispose.
            myNewForm.ShowDialog(Me)
            myNewForm.Dispose()
        ElseIf RadioButton10.Checked = True Then ' For Refdoc
            Dim myNewForm As New Frm_seeksale()
            If myFormSize = "ORG" Then myNewForm.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then myNewForm.StartPosition = FormStartPosition.CenterScreen
            myNewForm.ShowDialog(Me)
            myNewForm.Dispose()
        Else                                ' Ar-Code
            Dim myNewForm As New Frm_seekarcode()
            If myFormSize = "ORG" Then myNewForm.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then myNewForm.StartPosition = FormStartPosition.CenterScreen
            myNewForm.ShowDialog(Me)
            myNewForm.Dispose()
        End If
        ' myFormParameterStrA is read only after the dialog closes and is not reset here
        ' beforehand. A blank or whitespace-only value leaves the box as it was; otherwise the
        ' untrimmed value is copied, so "  A01" passes the check and is stored with its leading
        ' spaces.
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtMultibegin.Text = myFormParameterStrA
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the begin lookup for the end code box: same choice of search form by checked
    ''' option, same placement, and the same shared value read back after the dialog closes.
    ''' </summary>
    Private Sub BtnMultiEndcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMultiEndcode.Click

        If RadioButton7.Checked = True Then      'For User Code
            Dim myNewForm As New Frm_seekusercode()
            If myFormSize = "ORG" Then myNewForm.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then myNewForm.StartPosition = FormStartPosition.CenterScreen
            myNewForm.ShowDialog(Me)
            myNewForm.Dispose()
        ElseIf RadioButton10.Checked = True Then ' For Refdoc
            Dim myNewForm As New Frm_seeksale()
            If myFormSize = "ORG" Then myNewForm.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then myNewForm.StartPosition = FormStartPosition.CenterScreen
            myNewForm.ShowDialog(Me)
            myNewForm.Dispose()
        Else                                ' Ar-Code
            Dim myNewForm As New Frm_seekarcode()
            If myFormSize = "ORG" Then myNewForm.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then myNewForm.StartPosition = FormStartPosition.CenterScreen
            myNewForm.ShowDialog(Me)
            myNewForm.Dispose()
        End If
        ' The begin and end lookups read the same shared value, each filling only its own box
        ' after its own dialog; no ordering check between the begin and end codes is made here.
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtMultiend.Text = myFormParameterStrA
        End If
    End Sub

    ''' <summary>
    ''' Day range plus document type: the type label and combo take row three, and the code boxes
    ''' and lookup buttons are hidden after being cleared.
    ''' </summary>
    Private Sub RadioButton13_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton13.CheckedChanged
        'For date
        LbBeginday.Visible = True
        LbBeginday.Location = New Point(590, 35)
        LbEndday.Visible = True
        LbEndday.Location = New Point(590, 35 + 26)
        LbArcodeBegin.Visible = False
        LbArcodeEnd.Visible = False
        LbUsercodeBegin.Visible = False
        LbUsercodeEnd.Visible = False
        LbRefdocBegin.Visible = False
        LbRefdocEnd.Visible = False
        LbTypedoc.Visible = True
        ' LbTypedoc goes at y 87, three pixels below the combo at 84, keeping the same label and
        ' input offset used on every row.
        LbTypedoc.Location = New Point(590, 35 + 26 + 26)
        TxtBeginday.Visible = True
        TxtBeginday.Location = New Point(697, 32)
        TxtEndday.Visible = True
        TxtEndday.Location = New Point(697, 32 + 26)
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        ComboTypedoc.Visible = True
        ComboTypedoc.Location = New Point(697, 32 + 26 + 26)
        BtnMultiBegincode.Visible = False
        BtnMultiEndcode.Visible = False
    End Sub

    ''' <summary>
    ''' Identical to RadioButton13: day range with the document type combo on row three.
    ''' </summary>
    Private Sub RadioButton14_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton14.CheckedChanged
        'For date
        LbBeginday.Visible = True
        LbBeginday.Location = New Point(590, 35)
        LbEndday.Visible = True
        LbEndday.Location = New Point(590, 35 + 26)
        LbArcodeBegin.Visible = False
        LbArcodeEnd.Visible = False
        LbUsercodeBegin.Visible = False
        LbUsercodeEnd.Visible = False
        LbRefdocBegin.Visible = False
        LbRefdocEnd.Visible = False
        LbTypedoc.Visible = True
        LbTypedoc.Location = New Point(590, 35 + 26 + 26)
        TxtBeginday.Visible = True
        TxtBeginday.Location = New Point(697, 32)
        TxtEndday.Visible = True
        TxtEndday.Location = New Point(697, 32 + 26)
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        ComboTypedoc.Visible = True
        ComboTypedoc.Location = New Point(697, 32 + 26 + 26)
        BtnMultiBegincode.Visible = False
        BtnMultiEndcode.Visible = False
    End Sub

    ''' <summary>
    ''' Arcode range on rows one and two without dates, the same layout as RadioButton11.
    ''' </summary>
    Private Sub RadioButton15_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton15.CheckedChanged
        LbBeginday.Visible = False
        LbEndday.Visible = False
        LbArcodeBegin.Visible = True
        LbArcodeBegin.Location = New Point(590, 35)
        LbArcodeEnd.Visible = True
        LbArcodeEnd.Location = New Point(590, 35 + 26)
        LbUsercodeBegin.Visible = False
        LbUsercodeEnd.Visible = False
        LbRefdocBegin.Visible = False
        LbRefdocEnd.Visible = False
        LbTypedoc.Visible = False
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = True
        TxtMultibegin.Location = New Point(697, 32)
        TxtMultiend.Visible = True
        TxtMultiend.Location = New Point(697, 32 + 26)
        ComboTypedoc.Visible = False
        BtnMultiBegincode.Visible = True
        BtnMultiBegincode.Location = New Point(697 + 160, 31)
        BtnMultiEndcode.Visible = True
        BtnMultiEndcode.Location = New Point(697 + 160, 56)
    End Sub

    ''' <summary>
    ''' Runs the three generation steps in fixed order: StatisticalData first, then
    ''' GenChartMonthlyarcard, then GenChartTopcustomer. This handler itself reads and checks none
    ''' of the criteria boxes.
    ''' </summary>
    Private Sub BtnGen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGen.Click

        StatisticalData()
        GenChartMonthlyarcard()
        GenChartTopcustomer()
    End Sub
End Class
