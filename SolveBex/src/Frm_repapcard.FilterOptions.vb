' Reconfigures the report's filter panel whenever one of fourteen radio buttons changes state,
' showing only the labels and inputs that filter type uses and moving them onto a shared grid.
' Labels sit at x 590, text boxes and the combo at x 697, and picker buttons at x 857, with rows
' 26 pixels apart. The two picker buttons choose a lookup dialog by testing the same radio
' buttons, then copy the value left in myFormParameterStrA into the begin or end code box. Every
' switch empties the two shared code boxes, so a code picked under one filter type never carries
' over into another.
Partial Public Class Frm_repapcard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Buttons 1, 3, 4, 6 and 9 share this layout: a date range on rows one and two, and the
    ''' LbApcode label pair on rows three and four with both pickers. These handlers never test
    ''' Checked, so each one also runs when its button is unchecked. The panel ends up showing
    ''' whatever the last handler to run set.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        LbBeginday.Visible = True
        LbBeginday.Location = New Point(590, 35)
        LbEndday.Visible = True
        LbEndday.Location = New Point(590, 61)
        LbApcodeBegin.Visible = True
        LbApcodeBegin.Location = New Point(590, 87)
        LbApcodeEnd.Visible = True
        LbApcodeEnd.Location = New Point(590, 113)

        ' Several modes place different labels at the same coordinates; for example, RadioButton7
        ' puts LbUsercodeBegin at (590, 87). Each mode must therefore hide every label it doesn't
        ' use, or two labels would draw on top of each other.
        LbUsercodeBegin.Visible = False
        LbUsercodeEnd.Visible = False
        LbRefdocBegin.Visible = False
        LbRefdocEnd.Visible = False
        LbTypedoc.Visible = False

        TxtBeginday.Visible = True
        TxtBeginday.Location = New Point(697, 32)
        TxtEndday.Visible = True
        TxtEndday.Location = New Point(697, 58)
        ' TxtMultibegin and TxtMultiend are reused for whichever code range the mode shows, so
        ' their text is cleared here. The date boxes are only repositioned and keep their
        ' contents.
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = True
        ' Each text box sits 3 pixels above the label on its row: 84 against 87 here, and 32
        ' against 35 on row one.
        TxtMultibegin.Location = New Point(697, 84)
        TxtMultiend.Visible = True
        TxtMultiend.Location = New Point(697, 110)
        ComboTypedoc.Visible = False
        BtnMultiBegincode.Visible = True
        ' Each picker button sits 2 pixels above its text box (82 against 84) and to the right of
        ' it at x 857.
        BtnMultiBegincode.Location = New Point(857, 82)
        BtnMultiEndcode.Visible = True
        BtnMultiEndcode.Location = New Point(857, 108)

    End Sub

    ''' <summary>
    ''' Hides every filter control and clears the code boxes, leaving no filter inputs.
    ''' RadioButton12 does exactly the same.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        LbBeginday.Visible = False
        LbEndday.Visible = False
        LbApcodeBegin.Visible = False
        LbApcodeEnd.Visible = False
        LbUsercodeBegin.Visible = False
        LbUsercodeEnd.Visible = False
        LbRefdocBegin.Visible = False
        LbRefdocEnd.Visible = False
        LbTypedoc.Visible = False
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        ComboTypedoc.Visible = False
        BtnMultiBegincode.Visible = False
        BtnMultiEndcode.Visible = False
    End Sub

    ''' <summary>
    ''' Identical to RadioButton1, so any change to this layout must be repeated in 1, 3, 4, 6 and
    ''' 9.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton3.CheckedChanged
        LbBeginday.Visible = True
        LbBeginday.Location = New Point(590, 35)
        LbEndday.Visible = True
        LbEndday.Location = New Point(590, 61)
        LbApcodeBegin.Visible = True
        LbApcodeBegin.Location = New Point(590, 87)
        LbApcodeEnd.Visible = True
        LbApcodeEnd.Location = New Point(590, 113)

        LbUsercodeBegin.Visible = False
        LbUsercodeEnd.Visible = False
        LbRefdocBegin.Visible = False
        LbRefdocEnd.Visible = False
        LbTypedoc.Visible = False

        TxtBeginday.Visible = True
        TxtBeginday.Location = New Point(697, 32)
        TxtEndday.Visible = True
        TxtEndday.Location = New Point(697, 58)
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = True
        TxtMultibegin.Location = New Point(697, 84)
        TxtMultiend.Visible = True
        TxtMultiend.Location = New Point(697, 110)
        ComboTypedoc.Visible = False
        BtnMultiBegincode.Visible = True
        BtnMultiBegincode.Location = New Point(857, 82)
        BtnMultiEndcode.Visible = True
        BtnMultiEndcode.Location = New Point(857, 108)

    End Sub
    ''' <summary>
    ''' Same layout as RadioButton1.
    ''' </summary>
    Private Sub RadioButton4_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton4.CheckedChanged
        LbBeginday.Visible = True
        LbBeginday.Location = New Point(590, 35)
        LbEndday.Visible = True
        LbEndday.Location = New Point(590, 61)
        LbApcodeBegin.Visible = True
        LbApcodeBegin.Location = New Point(590, 87)
        LbApcodeEnd.Visible = True
        LbApcodeEnd.Location = New Point(590, 113)

        LbUsercodeBegin.Visible = False
        LbUsercodeEnd.Visible = False
        LbRefdocBegin.Visible = False
        LbRefdocEnd.Visible = False
        LbTypedoc.Visible = False

        TxtBeginday.Visible = True
        TxtBeginday.Location = New Point(697, 32)
        TxtEndday.Visible = True
        TxtEndday.Location = New Point(697, 58)
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = True
        TxtMultibegin.Location = New Point(697, 84)
        TxtMultiend.Visible = True
        TxtMultiend.Location = New Point(697, 110)
        ComboTypedoc.Visible = False
        BtnMultiBegincode.Visible = True
        BtnMultiBegincode.Location = New Point(857, 82)
        BtnMultiEndcode.Visible = True
        BtnMultiEndcode.Location = New Point(857, 108)

    End Sub
    ''' <summary>
    ''' Shows the date range only, which is the same as RadioButton8. The code rows and pickers are
    ''' hidden, so no lookup can write into the hidden boxes.
    ''' </summary>
    Private Sub RadioButton5_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton5.CheckedChanged
        LbBeginday.Visible = True
        LbBeginday.Location = New Point(590, 35)
        LbEndday.Visible = True
        LbEndday.Location = New Point(590, 61)
        ' Rows three and four are left empty rather than closed up. The date rows keep the same
        ' positions as in the other date modes.
        LbApcodeBegin.Visible = False
        LbApcodeEnd.Visible = False
        LbUsercodeBegin.Visible = False
        LbUsercodeEnd.Visible = False
        LbRefdocBegin.Visible = False
        LbRefdocEnd.Visible = False
        LbTypedoc.Visible = False
        TxtBeginday.Visible = True
        TxtBeginday.Location = New Point(697, 32)
        TxtEndday.Visible = True
        TxtEndday.Location = New Point(697, 58)
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        ComboTypedoc.Visible = False
        BtnMultiBegincode.Visible = False
        BtnMultiEndcode.Visible = False
    End Sub
    ''' <summary>
    ''' Same layout as RadioButton1.
    ''' </summary>
    Private Sub RadioButton6_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton6.CheckedChanged
        LbBeginday.Visible = True
        LbBeginday.Location = New Point(590, 35)
        LbEndday.Visible = True
        LbEndday.Location = New Point(590, 61)
        LbApcodeBegin.Visible = True
        LbApcodeBegin.Location = New Point(590, 87)
        LbApcodeEnd.Visible = True
        LbApcodeEnd.Location = New Point(590, 113)

        LbUsercodeBegin.Visible = False
        LbUsercodeEnd.Visible = False
        LbRefdocBegin.Visible = False
        LbRefdocEnd.Visible = False
        LbTypedoc.Visible = False

        TxtBeginday.Visible = True
        TxtBeginday.Location = New Point(697, 32)
        TxtEndday.Visible = True
        TxtEndday.Location = New Point(697, 58)
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = True
        TxtMultibegin.Location = New Point(697, 84)
        TxtMultiend.Visible = True
        TxtMultiend.Location = New Point(697, 110)
        ComboTypedoc.Visible = False
        BtnMultiBegincode.Visible = True
        BtnMultiBegincode.Location = New Point(857, 82)
        BtnMultiEndcode.Visible = True
        BtnMultiEndcode.Location = New Point(857, 108)
    End Sub
    ''' <summary>
    ''' Shows a date range plus the LbUsercode label pair on rows three and four, over the shared
    ''' code boxes. While this button is checked, both pickers open Frm_seekusercode, because the
    ''' click handlers test RadioButton7 first.
    ''' </summary>
    Private Sub RadioButton7_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton7.CheckedChanged
        LbBeginday.Visible = True
        LbBeginday.Location = New Point(590, 35)
        LbEndday.Visible = True
        LbEndday.Location = New Point(590, 61)
        LbApcodeBegin.Visible = False
        LbApcodeEnd.Visible = False
        LbUsercodeBegin.Visible = True
        LbUsercodeBegin.Location = New Point(590, 87)
        LbUsercodeEnd.Visible = True
        LbUsercodeEnd.Location = New Point(590, 113)
        LbRefdocBegin.Visible = False
        LbRefdocEnd.Visible = False
        LbTypedoc.Visible = False
        TxtBeginday.Visible = True
        TxtBeginday.Location = New Point(697, 32)
        TxtEndday.Visible = True
        TxtEndday.Location = New Point(697, 58)
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = True
        TxtMultibegin.Location = New Point(697, 84)
        TxtMultiend.Visible = True
        TxtMultiend.Location = New Point(697, 110)
        ComboTypedoc.Visible = False
        BtnMultiBegincode.Visible = True
        BtnMultiBegincode.Location = New Point(857, 82)
        BtnMultiEndcode.Visible = True
        BtnMultiEndcode.Location = New Point(857, 108)
    End Sub
    ''' <summary>
    ''' Date range only, identical to RadioButton5.
    ''' </summary>
    Private Sub RadioButton8_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton8.CheckedChanged
        LbBeginday.Visible = True
        LbBeginday.Location = New Point(590, 35)
        LbEndday.Visible = True
        LbEndday.Location = New Point(590, 61)
        LbApcodeBegin.Visible = False
        LbApcodeEnd.Visible = False
        LbUsercodeBegin.Visible = False
        LbUsercodeEnd.Visible = False
        LbRefdocBegin.Visible = False
        LbRefdocEnd.Visible = False
        LbTypedoc.Visible = False
        TxtBeginday.Visible = True
        TxtBeginday.Location = New Point(697, 32)
        TxtEndday.Visible = True
        TxtEndday.Location = New Point(697, 58)
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        ComboTypedoc.Visible = False
        BtnMultiBegincode.Visible = False
        BtnMultiEndcode.Visible = False
    End Sub
    ''' <summary>
    ''' Same layout as RadioButton1.
    ''' </summary>
    Private Sub RadioButton9_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton9.CheckedChanged
        LbBeginday.Visible = True
        LbBeginday.Location = New Point(590, 35)
        LbEndday.Visible = True
        LbEndday.Location = New Point(590, 61)
        LbApcodeBegin.Visible = True
        LbApcodeBegin.Location = New Point(590, 87)
        LbApcodeEnd.Visible = True
        LbApcodeEnd.Location = New Point(590, 113)
        LbUsercodeBegin.Visible = False
        LbUsercodeEnd.Visible = False
        LbRefdocBegin.Visible = False
        LbRefdocEnd.Visible = False
        LbTypedoc.Visible = False
        TxtBeginday.Visible = True
        TxtBeginday.Location = New Point(697, 32)
        TxtEndday.Visible = True
        TxtEndday.Location = New Point(697, 58)
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = True
        TxtMultibegin.Location = New Point(697, 84)
        TxtMultiend.Visible = True
        TxtMultiend.Location = New Point(697, 110)
        ComboTypedoc.Visible = False
        BtnMultiBegincode.Visible = True
        BtnMultiBegincode.Location = New Point(857, 82)
        BtnMultiEndcode.Visible = True
        BtnMultiEndcode.Location = New Point(857, 108)
    End Sub
    ''' <summary>
    ''' No date range. The LbRefdoc labels, the shared code boxes and the pickers all move up to
    ''' rows one and two: labels at y 35 and 61, boxes at 32 and 58, buttons at 30 and 56. While
    ''' this mode is active, the pickers open Frm_seekrecv.
    ''' </summary>
    Private Sub RadioButton10_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton10.CheckedChanged
        LbBeginday.Visible = False
        LbEndday.Visible = False
        LbApcodeBegin.Visible = False
        LbApcodeEnd.Visible = False
        LbUsercodeBegin.Visible = False
        LbUsercodeEnd.Visible = False
        LbRefdocBegin.Visible = True
        LbRefdocBegin.Location = New Point(590, 35)
        LbRefdocEnd.Visible = True
        LbRefdocEnd.Location = New Point(590, 61)
        LbTypedoc.Visible = False
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = True
        TxtMultibegin.Location = New Point(697, 32)
        TxtMultiend.Visible = True
        TxtMultiend.Location = New Point(697, 58)
        ComboTypedoc.Visible = False
        BtnMultiBegincode.Visible = True
        BtnMultiBegincode.Location = New Point(857, 30)
        BtnMultiEndcode.Visible = True
        BtnMultiEndcode.Location = New Point(857, 56)
    End Sub
    ''' <summary>
    ''' Like RadioButton10 but with the LbApcode labels on rows one and two and no dates. The
    ''' pickers fall through to the Frm_seekapcode branch, because only RadioButton7 and
    ''' RadioButton10 are tested.
    ''' </summary>
    Private Sub RadioButton11_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton11.CheckedChanged
        LbBeginday.Visible = False
        LbEndday.Visible = False
        LbApcodeBegin.Visible = True
        LbApcodeBegin.Location = New Point(590, 35)
        LbApcodeEnd.Visible = True
        LbApcodeEnd.Location = New Point(590, 61)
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
        TxtMultiend.Location = New Point(697, 58)
        ComboTypedoc.Visible = False
        BtnMultiBegincode.Visible = True
        BtnMultiBegincode.Location = New Point(857, 30)
        BtnMultiEndcode.Visible = True
        BtnMultiEndcode.Location = New Point(857, 56)
    End Sub
    ''' <summary>
    ''' Hides everything, identical to RadioButton2.
    ''' </summary>
    Private Sub RadioButton12_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton12.CheckedChanged
        LbBeginday.Visible = False
        LbEndday.Visible = False
        LbApcodeBegin.Visible = False
        LbApcodeEnd.Visible = False
        LbUsercodeBegin.Visible = False
        LbUsercodeEnd.Visible = False
        LbRefdocBegin.Visible = False
        LbRefdocEnd.Visible = False
        LbTypedoc.Visible = False
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        ComboTypedoc.Visible = False
        BtnMultiBegincode.Visible = False
        BtnMultiEndcode.Visible = False
    End Sub

    ''' <summary>
    ''' Picks the lookup dialog from the current mode: RadioButton7 opens Frm_seekusercode,
    ''' RadioButton10 opens Frm_seekrecv, and any other mode (for example 1 or 11) opens
    ''' Frm_seekapcode. It shows that dialog modally, then copies myFormParameterStrA into
    ''' TxtMultibegin.
    ''' </summary>
    Private Sub BtnSeekBegin_Click(sender As Object, e As EventArgs) Handles BtnMultiBegincode.Click
        Dim usersee As Frm_seekusercode
        Dim recvsee As Frm_seekrecv
        Dim apcodesee As Frm_seekapcode
        If RadioButton7.Checked = True Then
            usersee = New Frm_seekusercode
            ' With "ORG" the dialog gets an explicit location from myScreenX and myScreenY. With
            ' "FHD" it is centred on the screen. Any other value leaves the dialog's own placement
            ' settings untouched.
            If myFormSize = "ORG" Then
                usersee.Location = New Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                usersee.StartPosition = FormStartPosition.CenterScreen
            End If
            ' ShowDialog(Me) blocks until the dialog closes and makes this form its owner. A form
            ' shown modally isn't disposed when it closes, so it is disposed explicitly straight
            ' after.
            usersee.ShowDialog(Me)
            usersee.Dispose()
        Else
            If RadioButton10.Checked = True Then
                recvsee = New Frm_seekrecv
                If myFormSize = "ORG" Then
                    recvsee.Location = New Point(myScreenX, myScreenY)
                End If
                If myFormSize = "FHD" Then
                    recvsee.StartPosition = FormStartPosition.CenterScreen
                End If
                recvsee.ShowDialog(Me)
                recvsee.Dispose()

            Else
                ' This else branch covers every mode that isn't RadioButton7 or RadioButton10,
                ' including RadioButton11, which shows LbApcode labels on rows one and two.
                apcodesee = New Frm_seekapcode
                If myFormSize = "ORG" Then
                    apcodesee.Location = New Point(myScreenX, myScreenY)
                End If
                If myFormSize = "FHD" Then
                    apcodesee.StartPosition = FormStartPosition.CenterScreen
                End If
                apcodesee.ShowDialog(Me)
                apcodesee.Dispose()
            End If
        End If


        ' The text is copied only when the value has a character other than a space. An empty,
        ' all-space or Nothing value (VB's Trim returns an empty string for Nothing) leaves
        ' TxtMultibegin as it was. The value is read only after ShowDialog returns, so it reflects
        ' whatever the dialog left there.
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtMultibegin.Text = myFormParameterStrA
        End If
    End Sub

    ''' <summary>
    ''' Mirrors BtnSeekBegin_Click, with the same dialog choice and placement rules, but writes the
    ''' result into TxtMultiend. A change to the dialog selection must be made in both handlers to
    ''' keep the begin and end pickers consistent.
    ''' </summary>
    Private Sub BtnMultiEndcode_Click(sender As Object, e As EventArgs) Handles BtnMultiEndcode.Click
        Dim usersee As Frm_seekusercode
        Dim recvsee As Frm_seekrecv
        Dim apcodesee As Frm_seekapcode
        If RadioButton7.Checked = True Then
            usersee = New Frm_seekusercode
            ' Same placement rules as the begin picker: "ORG" gives an explicit location, "FHD"
            ' centres the dialog, and anything else keeps the dialog's defaults.
            If myFormSize = "ORG" Then
                usersee.Location = New Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                usersee.StartPosition = FormStartPosition.CenterScreen
            End If
            ' Blocks until the user closes the lookup, then disposes it, because a modal form
            ' isn't disposed on close.
            usersee.ShowDialog(Me)
            usersee.Dispose()
        Else
            If RadioButton10.Checked = True Then
                recvsee = New Frm_seekrecv
                If myFormSize = "ORG" Then
                    recvsee.Location = New Point(myScreenX, myScreenY)
                End If
                If myFormSize = "FHD" Then
                    recvsee.StartPosition = FormStartPosition.CenterScreen
                End If
                recvsee.ShowDialog(Me)
                recvsee.Dispose()

            Else
                apcodesee = New Frm_seekapcode
                If myFormSize = "ORG" Then
                    apcodesee.Location = New Point(myScreenX, myScreenY)
                End If
                If myFormSize = "FHD" Then
                    apcodesee.StartPosition = FormStartPosition.CenterScreen
                End If
                apcodesee.ShowDialog(Me)
                apcodesee.Dispose()
            End If
        End If
        ' A blank, all-space or Nothing result leaves the end box unchanged. Any other value
        ' replaces its text.
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtMultiend.Text = myFormParameterStrA
        End If

    End Sub
    ''' <summary>
    ''' Shows a date range and, on row three, the LbTypedoc label with ComboTypedoc (label at y 87,
    ''' combo at 84). The shared code boxes and both pickers are hidden. RadioButton14 uses exactly
    ''' this layout.
    ''' </summary>
    Private Sub RadioButton13_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton13.CheckedChanged
        LbBeginday.Visible = True
        LbBeginday.Location = New Point(590, 35)
        LbEndday.Visible = True
        LbEndday.Location = New Point(590, 61)
        LbApcodeBegin.Visible = False
        LbApcodeEnd.Visible = False
        LbUsercodeBegin.Visible = False
        LbUsercodeEnd.Visible = False
        LbRefdocBegin.Visible = False
        LbRefdocEnd.Visible = False
        LbTypedoc.Visible = True
        LbTypedoc.Location = New Point(590, 87)

        TxtBeginday.Visible = True
        TxtBeginday.Location = New Point(697, 32)
        TxtEndday.Visible = True
        TxtEndday.Location = New Point(697, 58)
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        ' ComboTypedoc is visible only in this mode and in RadioButton14. Every other handler
        ' hides it, so it can't linger over the code box that shares position (697, 84).
        ComboTypedoc.Visible = True
        ComboTypedoc.Location = New Point(697, 84)
        BtnMultiBegincode.Visible = False
        BtnMultiEndcode.Visible = False
    End Sub

    ''' <summary>
    ''' Identical to RadioButton13: dates plus ComboTypedoc on row three, with the code boxes
    ''' cleared and hidden.
    ''' </summary>
    Private Sub RadioButton14_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton14.CheckedChanged
        LbBeginday.Visible = True
        LbBeginday.Location = New Point(590, 35)
        LbEndday.Visible = True
        LbEndday.Location = New Point(590, 61)
        LbApcodeBegin.Visible = False
        LbApcodeEnd.Visible = False
        LbUsercodeBegin.Visible = False
        LbUsercodeEnd.Visible = False
        LbRefdocBegin.Visible = False
        LbRefdocEnd.Visible = False
        LbTypedoc.Visible = True
        LbTypedoc.Location = New Point(590, 87)

        TxtBeginday.Visible = True
        TxtBeginday.Location = New Point(697, 32)
        TxtEndday.Visible = True
        TxtEndday.Location = New Point(697, 58)
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        ' The combo takes the same spot, (697, 84), that TxtMultibegin uses in other modes.
        ' TxtMultibegin is hidden a few lines above, so the two never overlap.
        ComboTypedoc.Visible = True
        ComboTypedoc.Location = New Point(697, 84)
        BtnMultiBegincode.Visible = False
        BtnMultiEndcode.Visible = False
    End Sub
End Class
