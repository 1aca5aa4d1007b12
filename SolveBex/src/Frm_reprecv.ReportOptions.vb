' Sets up the report option panel: the handler for each of twelve radio buttons shows, hides and
' moves the labels, text boxes, combo boxes and buttons that make up the filters for that report
' choice. The begin and end date boxes stay on the first two rows in every layout. The two seek
' buttons open a modal lookup dialog, picked by the checked radio button, and then copy the shared
' value myFormParameterStrA into the begin or end range box. The generate button runs three
' routines in a fixed order, and the toolbar exit closes the form.
Option Strict Off
Option Explicit On

Imports MySql.Data.MySqlClient
Imports System.Drawing.Imaging

Partial Public Class Frm_reprecv
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Close ends the form from the toolbar; it is the only way out that this part of the form
    ''' provides.
    ''' </summary>
    Private Sub ToolStripExit_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

#Region "ENABLE BOX"

    ''' <summary>
    ''' Date-range-only layout: every optional label and input is hidden, leaving just the begin and
    ''' end date boxes. All handlers share one grid: labels at x 590, inputs at x 697, lookup or
    ''' refresh buttons at x 857. Label rows are y 33, 59, 85 and 112, and input rows are y 30, 56,
    ''' 82 and 108, so each label sits 3 pixels below its input. The handler does not test Checked,
    ''' so it runs when the button is unchecked as well as when it is checked.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(sender As Object, e As System.EventArgs) Handles RadioButton1.CheckedChanged

        LbBeginday.Visible = True
        LbBeginday.Location = New Point(590, 33)
        LbEndday.Visible = True
        LbEndday.Location = New Point(590, 59)
        LbMultibegin.Visible = False
        LbMultiend.Visible = False
        LbTaxtype.Visible = False
        LbBuytype.Visible = False
        LbStbegin.Visible = False
        LbStend.Visible = False
        LbLocationmain.Visible = False
        TxtBeginday.Visible = True
        TxtBeginday.Location = New Point(697, 30)
        TxtEndday.Visible = True
        TxtEndday.Location = New Point(697, 56)
        ' The range boxes are emptied even when they are about to be hidden, so a code picked
        ' under one option is not carried into another.
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        ComboTaxtype.Visible = False
        ComboBuytype.Visible = False
        ComboLocationmain.Visible = False
        BtnSeekBegin.Visible = False
        BtnSeekEnd.Visible = False
        BtnRefreshLocation.Visible = False

    End Sub
    ''' <summary>
    ''' Date range plus a code range: the range boxes fill rows three and four, each with a seek
    ''' button beside it at (857, 80) and (857, 107). RadioButton12 builds exactly this layout, and
    ''' both seek handlers treat these two options the same way.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(sender As Object, e As System.EventArgs) Handles RadioButton2.CheckedChanged

        LbBeginday.Visible = True
        LbBeginday.Location = New Point(590, 33)
        LbEndday.Visible = True
        LbEndday.Location = New Point(590, 59)
        LbMultibegin.Visible = True
        LbMultibegin.Location = New Point(590, 85)
        LbMultiend.Visible = True
        LbMultiend.Location = New Point(590, 112)
        LbTaxtype.Visible = False
        LbBuytype.Visible = False
        LbStbegin.Visible = False
        LbStend.Visible = False
        LbLocationmain.Visible = False
        TxtBeginday.Visible = True
        TxtBeginday.Location = New Point(697, 30)
        TxtEndday.Visible = True
        TxtEndday.Location = New Point(697, 56)
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = True
        TxtMultibegin.Location = New Point(697, 82)
        TxtMultiend.Visible = True
        TxtMultiend.Location = New Point(697, 108)
        ComboTaxtype.Visible = False
        ComboBuytype.Visible = False
        ComboLocationmain.Visible = False
        BtnSeekBegin.Visible = True
        BtnSeekBegin.Location = New Point(857, 80)
        BtnSeekEnd.Visible = True
        BtnSeekEnd.Location = New Point(857, 107)
        BtnRefreshLocation.Visible = False

    End Sub
    ''' <summary>
    ''' Tax-type filter: only the tax-type label and combo appear on row three, and the range boxes
    ''' and all buttons stay hidden.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(sender As Object, e As System.EventArgs) Handles RadioButton3.CheckedChanged

        LbBeginday.Visible = True
        LbBeginday.Location = New Point(590, 33)
        LbEndday.Visible = True
        LbEndday.Location = New Point(590, 59)
        LbMultibegin.Visible = False
        LbMultiend.Visible = False
        LbTaxtype.Visible = True
        LbTaxtype.Location = New Point(590, 85)
        LbBuytype.Visible = False
        LbStbegin.Visible = False
        LbStend.Visible = False
        LbLocationmain.Visible = False
        TxtBeginday.Visible = True
        TxtBeginday.Location = New Point(697, 30)
        TxtEndday.Visible = True
        TxtEndday.Location = New Point(697, 56)
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        ' The combo reuses the row-three input position (697, 82), the same spot the range begin
        ' box uses in other layouts. Only one of them is visible at a time.
        ComboTaxtype.Visible = True
        ComboTaxtype.Location = New Point(697, 82)
        ComboBuytype.Visible = False
        ComboLocationmain.Visible = False
        BtnSeekBegin.Visible = False
        BtnSeekEnd.Visible = False
        BtnRefreshLocation.Visible = False

    End Sub
    ''' <summary>
    ''' Buy-type filter: same shape as the tax-type layout, with the buy-type combo on row three
    ''' instead.
    ''' </summary>
    Private Sub RadioButton4_CheckedChanged(sender As Object, e As System.EventArgs) Handles RadioButton4.CheckedChanged

        LbBeginday.Visible = True
        LbBeginday.Location = New Point(590, 33)
        LbEndday.Visible = True
        LbEndday.Location = New Point(590, 59)
        LbMultibegin.Visible = False
        LbMultiend.Visible = False
        LbTaxtype.Visible = False
        LbBuytype.Visible = True
        LbBuytype.Location = New Point(590, 85)
        LbStbegin.Visible = False
        LbStend.Visible = False
        LbLocationmain.Visible = False
        TxtBeginday.Visible = True
        TxtBeginday.Location = New Point(697, 30)
        TxtEndday.Visible = True
        TxtEndday.Location = New Point(697, 56)
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        ComboTaxtype.Visible = False
        ComboBuytype.Visible = True
        ComboBuytype.Location = New Point(697, 82)
        ComboLocationmain.Visible = False
        BtnSeekBegin.Visible = False
        BtnSeekEnd.Visible = False
        BtnRefreshLocation.Visible = False

    End Sub
    ''' <summary>
    ''' Gives exactly the RadioButton1 layout, as do the handlers for RadioButton6, 9 and 11. A
    ''' change to the date-only layout must be copied into all five handlers to keep them matching.
    ''' </summary>
    Private Sub RadioButton5_CheckedChanged(sender As Object, e As System.EventArgs) Handles RadioButton5.CheckedChanged

        LbBeginday.Visible = True
        LbBeginday.Location = New Point(590, 33)
        LbEndday.Visible = True
        LbEndday.Location = New Point(590, 59)
        LbMultibegin.Visible = False
        LbMultiend.Visible = False
        LbTaxtype.Visible = False
        LbBuytype.Visible = False
        LbStbegin.Visible = False
        LbStend.Visible = False
        LbLocationmain.Visible = False
        TxtBeginday.Visible = True
        TxtBeginday.Location = New Point(697, 30)
        TxtEndday.Visible = True
        TxtEndday.Location = New Point(697, 56)
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        ComboTaxtype.Visible = False
        ComboBuytype.Visible = False
        ComboLocationmain.Visible = False
        BtnSeekBegin.Visible = False
        BtnSeekEnd.Visible = False
        BtnRefreshLocation.Visible = False

    End Sub
    Private Sub RadioButton6_CheckedChanged(sender As Object, e As System.EventArgs) Handles RadioButton6.CheckedChanged

        LbBeginday.Visible = True
        LbBeginday.Location = New Point(590, 33)
        LbEndday.Visible = True
        LbEndday.Location = New Point(590, 59)
        LbMultibegin.Visible = False
        LbMultiend.Visible = False
        LbTaxtype.Visible = False
        LbBuytype.Visible = False
        LbStbegin.Visible = False
        LbStend.Visible = False
        LbLocationmain.Visible = False
        TxtBeginday.Visible = True
        TxtBeginday.Location = New Point(697, 30)
        TxtEndday.Visible = True
        TxtEndday.Location = New Point(697, 56)
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        ComboTaxtype.Visible = False
        ComboBuytype.Visible = False
        ComboLocationmain.Visible = False
        BtnSeekBegin.Visible = False
        BtnSeekEnd.Visible = False
        BtnRefreshLocation.Visible = False

    End Sub
    ''' <summary>
    ''' Same inputs and seek buttons as RadioButton2, but rows three and four show the Stbegin and
    ''' Stend labels instead of the Multi labels. The seek handlers open Frm_seekstcode rather than
    ''' Frm_seekapcode for this option.
    ''' </summary>
    Private Sub RadioButton7_CheckedChanged(sender As Object, e As System.EventArgs) Handles RadioButton7.CheckedChanged

        LbBeginday.Visible = True
        LbBeginday.Location = New Point(590, 33)
        LbEndday.Visible = True
        LbEndday.Location = New Point(590, 59)
        LbMultibegin.Visible = False
        LbMultiend.Visible = False
        LbTaxtype.Visible = False
        LbBuytype.Visible = False
        LbStbegin.Visible = True
        LbStbegin.Location = New Point(590, 85)
        LbStend.Visible = True
        LbStend.Location = New Point(590, 112)
        LbLocationmain.Visible = False
        TxtBeginday.Visible = True
        TxtBeginday.Location = New Point(697, 30)
        TxtEndday.Visible = True
        TxtEndday.Location = New Point(697, 56)
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = True
        TxtMultibegin.Location = New Point(697, 82)
        TxtMultiend.Visible = True
        TxtMultiend.Location = New Point(697, 108)
        ComboTaxtype.Visible = False
        ComboBuytype.Visible = False
        ComboLocationmain.Visible = False
        BtnSeekBegin.Visible = True
        BtnSeekBegin.Location = New Point(857, 80)
        BtnSeekEnd.Visible = True
        BtnSeekEnd.Location = New Point(857, 107)
        BtnRefreshLocation.Visible = False

    End Sub
    ''' <summary>
    ''' Location filter: the location combo sits on row three with the refresh button beside it at
    ''' (857, 80), in the slot the begin seek button uses elsewhere. RadioButton10 builds the
    ''' identical layout.
    ''' </summary>
    Private Sub RadioButton8_CheckedChanged(sender As Object, e As System.EventArgs) Handles RadioButton8.CheckedChanged

        LbBeginday.Visible = True
        LbBeginday.Location = New Point(590, 33)
        LbEndday.Visible = True
        LbEndday.Location = New Point(590, 59)
        LbMultibegin.Visible = False
        LbMultiend.Visible = False
        LbTaxtype.Visible = False
        LbBuytype.Visible = False
        LbStbegin.Visible = False
        LbStend.Visible = False
        LbLocationmain.Visible = True
        LbLocationmain.Location = New Point(590, 85)
        TxtBeginday.Visible = True
        TxtBeginday.Location = New Point(697, 30)
        TxtEndday.Visible = True
        TxtEndday.Location = New Point(697, 56)
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        ComboTaxtype.Visible = False
        ComboBuytype.Visible = False
        ComboLocationmain.Visible = True
        ComboLocationmain.Location = New Point(697, 82)
        BtnSeekBegin.Visible = False
        BtnSeekEnd.Visible = False
        BtnRefreshLocation.Visible = True
        BtnRefreshLocation.Location = New Point(857, 80)

    End Sub
    Private Sub RadioButton9_CheckedChanged(sender As Object, e As System.EventArgs) Handles RadioButton9.CheckedChanged

        LbBeginday.Visible = True
        LbBeginday.Location = New Point(590, 33)
        LbEndday.Visible = True
        LbEndday.Location = New Point(590, 59)
        LbMultibegin.Visible = False
        LbMultiend.Visible = False
        LbTaxtype.Visible = False
        LbBuytype.Visible = False
        LbStbegin.Visible = False
        LbStend.Visible = False
        LbLocationmain.Visible = False
        TxtBeginday.Visible = True
        TxtBeginday.Location = New Point(697, 30)
        TxtEndday.Visible = True
        TxtEndday.Location = New Point(697, 56)
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        ComboTaxtype.Visible = False
        ComboBuytype.Visible = False
        ComboLocationmain.Visible = False
        BtnSeekBegin.Visible = False
        BtnSeekEnd.Visible = False
        BtnRefreshLocation.Visible = False

    End Sub
    Private Sub RadioButton10_CheckedChanged(sender As Object, e As System.EventArgs) Handles RadioButton10.CheckedChanged

        LbBeginday.Visible = True
        LbBeginday.Location = New Point(590, 33)
        LbEndday.Visible = True
        LbEndday.Location = New Point(590, 59)
        LbMultibegin.Visible = False
        LbMultiend.Visible = False
        LbTaxtype.Visible = False
        LbBuytype.Visible = False
        LbStbegin.Visible = False
        LbStend.Visible = False
        LbLocationmain.Visible = True
        LbLocationmain.Location = New Point(590, 85)
        TxtBeginday.Visible = True
        TxtBeginday.Location = New Point(697, 30)
        TxtEndday.Visible = True
        TxtEndday.Location = New Point(697, 56)
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        ComboTaxtype.Visible = False
        ComboBuytype.Visible = False
        ComboLocationmain.Visible = True
        ComboLocationmain.Location = New Point(697, 82)
        BtnSeekBegin.Visible = False
        BtnSeekEnd.Visible = False
        BtnRefreshLocation.Visible = True
        BtnRefreshLocation.Location = New Point(857, 80)

    End Sub

#End Region

    ''' <summary>
    ''' Fills the begin box of the code range by showing a lookup dialog. RadioButton2 or 12 selects
    ''' Frm_seekapcode and RadioButton7 selects Frm_seekstcode. The two checks are separate If
    ''' blocks, so each one matching a checked button opens its own dialog, one after the other.
    ''' </summary>
    Private Sub BtnSeekBegin_Click(sender As System.Object, e As System.EventArgs) Handles BtnSeekBegin.Click

        If RadioButton2.Checked = True Or RadioButton12.Checked = True Then

            Dim SeekAPCode As New Frm_seekapcode
            ' "ORG" puts the dialog at the stored screen coordinates myScreenX and myScreenY, and
            ' "FHD" centres it on the screen. Any other value leaves the start position the dialog
            ' form already has.
            If (myFormSize = "ORG") Then
                SeekAPCode.Location = New Point(myScreenX, myScreenY)
            End If

            If (myFormSize = "FHD") Then
                SeekAPCode.StartPosition = FormStartPosition.CenterScreen
            End If
            ' ShowDialog blocks until the lookup closes. A form shown modally is only hidden when
            ' closed, not disposed, so Dispose releases it here.
            SeekAPCode.ShowDialog(Me)
            SeekAPCode.Dispose()

        End If

        If RadioButton7.Checked = True Then

            Dim SeekSTCode As New Frm_seekstcode
            If (myFormSize = "ORG") Then
                SeekSTCode.Location = New Point(myScreenX, myScreenY)
            End If

            If (myFormSize = "FHD") Then
                SeekSTCode.StartPosition = FormStartPosition.CenterScreen
            End If
            SeekSTCode.ShowDialog(Me)
            SeekSTCode.Dispose()

        End If

        ' The value is copied only if it is non-blank after Trim, and it is copied untrimmed: "
        ' A01 " is written as is, while "   " leaves the box unchanged. The test runs even when no
        ' dialog was opened, so a value left in myFormParameterStrA by an earlier lookup is still
        ' copied.
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtMultibegin.Text = myFormParameterStrA
        End If

    End Sub

    ''' <summary>
    ''' Mirror of the begin lookup: the same dialog choice and placement rules, but the result goes
    ''' into the end box of the range. Editing one handler without the other would make the two
    ''' range ends behave differently.
    ''' </summary>
    Private Sub BtnSeekEnd_Click(sender As System.Object, e As System.EventArgs) Handles BtnSeekEnd.Click

        If RadioButton2.Checked = True Or RadioButton12.Checked = True Then

            Dim SeekAPCode As New Frm_seekapcode
            If (myFormSize = "ORG") Then
                SeekAPCode.Location = New Point(myScreenX, myScreenY)
            End If

            If (myFormSize = "FHD") Then
                SeekAPCode.StartPosition = FormStartPosition.CenterScreen
            End If
            ' Modal call followed by Dispose, for the same reason as in the begin lookup.
            SeekAPCode.ShowDialog(Me)
            SeekAPCode.Dispose()

        End If

        If RadioButton7.Checked = True Then

            Dim SeekSTCode As New Frm_seekstcode
            If (myFormSize = "ORG") Then
                SeekSTCode.Location = New Point(myScreenX, myScreenY)
            End If

            If (myFormSize = "FHD") Then
                SeekSTCode.StartPosition = FormStartPosition.CenterScreen
            End If
            SeekSTCode.ShowDialog(Me)
            SeekSTCode.Dispose()

        End If

        ' Same blank check as the begin lookup; a non-blank leftover value is copied here too when
        ' no dialog was shown.
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtMultiend.Text = myFormParameterStrA
        End If

    End Sub

    ''' <summary>
    ''' Another date-only layout, identical to RadioButton1, 5, 6 and 9.
    ''' </summary>
    Private Sub RadioButton11_CheckedChanged(sender As Object, e As System.EventArgs) Handles RadioButton11.CheckedChanged

        LbBeginday.Visible = True
        LbBeginday.Location = New Point(590, 33)
        LbEndday.Visible = True
        LbEndday.Location = New Point(590, 59)
        LbMultibegin.Visible = False
        LbMultiend.Visible = False
        LbTaxtype.Visible = False
        LbBuytype.Visible = False
        LbStbegin.Visible = False
        LbStend.Visible = False
        LbLocationmain.Visible = False
        TxtBeginday.Visible = True
        TxtBeginday.Location = New Point(697, 30)
        TxtEndday.Visible = True
        TxtEndday.Location = New Point(697, 56)
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        ComboTaxtype.Visible = False
        ComboBuytype.Visible = False
        ComboLocationmain.Visible = False
        BtnSeekBegin.Visible = False
        BtnSeekEnd.Visible = False
        BtnRefreshLocation.Visible = False

    End Sub

    ''' <summary>
    ''' Duplicate of the RadioButton2 layout. Because the seek handlers test RadioButton2 or
    ''' RadioButton12 together, this option also uses Frm_seekapcode for its range lookups.
    ''' </summary>
    Private Sub RadioButton12_CheckedChanged(sender As Object, e As System.EventArgs) Handles RadioButton12.CheckedChanged
        LbBeginday.Visible = True
        LbBeginday.Location = New Point(590, 33)
        LbEndday.Visible = True
        LbEndday.Location = New Point(590, 59)
        LbMultibegin.Visible = True
        LbMultibegin.Location = New Point(590, 85)
        LbMultiend.Visible = True
        LbMultiend.Location = New Point(590, 112)
        LbTaxtype.Visible = False
        LbBuytype.Visible = False
        LbStbegin.Visible = False
        LbStend.Visible = False
        LbLocationmain.Visible = False
        TxtBeginday.Visible = True
        TxtBeginday.Location = New Point(697, 30)
        TxtEndday.Visible = True
        TxtEndday.Location = New Point(697, 56)
        ' The range boxes are cleared before they are shown, so every switch to this option starts
        ' with an empty code range.
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = True
        TxtMultibegin.Location = New Point(697, 82)
        TxtMultiend.Visible = True
        TxtMultiend.Location = New Point(697, 108)
        ComboTaxtype.Visible = False
        ComboBuytype.Visible = False
        ComboLocationmain.Visible = False
        BtnSeekBegin.Visible = True
        BtnSeekBegin.Location = New Point(857, 80)
        BtnSeekEnd.Visible = True
        BtnSeekEnd.Location = New Point(857, 107)
        BtnRefreshLocation.Visible = False
    End Sub

    ''' <summary>
    ''' Runs StatisticalData, GenChartSummaryofTax and GenChartMonthlyrecv one after another on the
    ''' UI thread. Each call finishes before the next begins, and the form stays unresponsive until
    ''' all three return. Keep this order unless the routines are known not to depend on each
    ''' other's results.
    ''' </summary>
    Private Sub BtnGenRecvyear_Click(sender As System.Object, e As System.EventArgs) Handles BtnGenRecvyear.Click

        StatisticalData()
        GenChartSummaryofTax()
        GenChartMonthlyrecv()

    End Sub

End Class
