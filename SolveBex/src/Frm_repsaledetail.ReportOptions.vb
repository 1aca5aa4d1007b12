' Switches the sale-detail criteria panel between its filter modes, and fills the two code-range
' boxes from lookup dialogs. Every RadioButton handler keeps the date-range labels and boxes
' visible and empties both range text boxes. It shows the controls for its own mode and hides the
' rest, and several handlers also move their mode's label, combo box and refresh button into fixed
' rows beside the dates. BtnSeekBegin and BtnSeekEnd check which mode button is checked to pick a
' lookup form, show it modally, and then copy myFormParameterStrA into the matching range box.
' BtnGenSaleyear runs StatisticalData and then the two chart methods.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Partial Public Class Frm_repsaledetail
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Leaves through Close rather than Dispose, so the form still raises its closing events before
    ''' it goes away.
    ''' </summary>
    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Date-range-only mode; RadioButton10 builds exactly the same layout. None of these handlers
    ''' reads Checked, so each one also runs when its button is cleared. That is why every handler
    ''' sets the visibility of the whole control set instead of only the controls it adds. The range
    ''' boxes are emptied here even though they become hidden, so a code typed or picked under an
    ''' earlier mode is not left behind in them.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        LbBeginday.Visible = True
        LbEndday.Visible = True
        LbMultibegin.Visible = False
        LbMultiend.Visible = False
        LbLocationmain.Visible = False
        LbStgroupcode.Visible = False
        LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbPersonbegin.Visible = False
        LbPersonend.Visible = False
        LbUserbegin.Visible = False
        LbUserend.Visible = False
        LbStcodebegin.Visible = False
        LbStcodeend.Visible = False
        LbBrandcode.Visible = False
        TxtBeginday.Visible = True
        TxtEndday.Visible = True
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        ComboLocationmain.Visible = False
        ComboStgroupcode.Visible = False
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = False
        BtnSeekBegin.Visible = False
        BtnSeekEnd.Visible = False
        BtnRefreshStgroup.Visible = False
        BtnRefreshLocation.Visible = False
    End Sub

    ''' <summary>
    ''' Code-range mode with the generic LbMultibegin and LbMultiend captions. Both seek buttons are
    ''' shown, and for this mode both of them open Frm_seekarcode. Nothing is moved here, so the
    ''' generic captions stay where the designer placed them.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        LbBeginday.Visible = True
        LbEndday.Visible = True
        LbMultibegin.Visible = True
        LbMultiend.Visible = True
        LbLocationmain.Visible = False
        LbStgroupcode.Visible = False
        LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbPersonbegin.Visible = False
        LbPersonend.Visible = False
        LbUserbegin.Visible = False
        LbUserend.Visible = False
        LbStcodebegin.Visible = False
        LbStcodeend.Visible = False
        LbBrandcode.Visible = False
        TxtBeginday.Visible = True
        TxtEndday.Visible = True
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = True
        TxtMultiend.Visible = True
        ComboLocationmain.Visible = False
        ComboStgroupcode.Visible = False
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = False
        BtnSeekBegin.Visible = True
        BtnSeekEnd.Visible = True
        BtnRefreshStgroup.Visible = False
        BtnRefreshLocation.Visible = False
    End Sub

    ''' <summary>
    ''' Person-code range mode. The generic captions are hidden and the person captions are shown
    ''' instead, with both seek buttons opening Frm_seekpersoncode.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        LbBeginday.Visible = True
        LbEndday.Visible = True
        LbMultibegin.Visible = False
        LbMultiend.Visible = False
        LbStgroupcode.Visible = False
        LbLocationmain.Visible = False
        LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbPersonbegin.Visible = True
        LbPersonend.Visible = True
        LbUserbegin.Visible = False
        LbUserend.Visible = False
        ' These are the two caption rows beside the date boxes: the first at y 79 and the second
        ' 27 pixels lower at y 106, both at x 590. Other handlers reuse these same coordinates.
        LbPersonbegin.Location = New Point(590, 79)
        LbPersonend.Location = New Point(590, 106)
        LbStcodebegin.Visible = False
        LbStcodeend.Visible = False
        LbBrandcode.Visible = False
        TxtBeginday.Visible = True
        TxtEndday.Visible = True
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = True
        TxtMultiend.Visible = True
        ComboLocationmain.Visible = False
        ComboStgroupcode.Visible = False
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = False
        BtnSeekBegin.Visible = True
        BtnSeekEnd.Visible = True
        BtnRefreshStgroup.Visible = False
        BtnRefreshLocation.Visible = False
    End Sub

    ''' <summary>
    ''' User-code range mode. It mirrors RadioButton3, using the user captions at the same two
    ''' positions, and the seek buttons open Frm_seekusercode.
    ''' </summary>
    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        LbBeginday.Visible = True
        LbEndday.Visible = True
        LbMultibegin.Visible = False
        LbMultiend.Visible = False
        LbLocationmain.Visible = False
        LbStgroupcode.Visible = False
        LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbPersonbegin.Visible = False
        LbPersonend.Visible = False
        LbUserbegin.Visible = True
        LbUserend.Visible = True
        LbUserbegin.Location = New Point(590, 79)
        LbUserend.Location = New Point(590, 106)
        LbStcodebegin.Visible = False
        LbStcodeend.Visible = False
        LbBrandcode.Visible = False
        TxtBeginday.Visible = True
        TxtEndday.Visible = True
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = True
        TxtMultiend.Visible = True
        ComboLocationmain.Visible = False
        ComboStgroupcode.Visible = False
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = False
        BtnSeekBegin.Visible = True
        BtnSeekEnd.Visible = True
        BtnRefreshStgroup.Visible = False
        BtnRefreshLocation.Visible = False
    End Sub

    ''' <summary>
    ''' Single-choice location mode: ComboLocationmain takes the place of the range text boxes and
    ''' seek buttons, and BtnRefreshLocation is shown beside it. RadioButton7 builds the identical
    ''' layout.
    ''' </summary>
    Private Sub RadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
        LbBeginday.Visible = True
        LbEndday.Visible = True
        LbMultibegin.Visible = False
        LbMultiend.Visible = False
        LbStgroupcode.Visible = False
        LbLocationmain.Visible = True
        LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbPersonbegin.Visible = False
        LbPersonend.Visible = False
        LbUserbegin.Visible = False
        LbUserend.Visible = False
        LbLocationmain.Location = New Point(590, 79)
        LbStcodebegin.Visible = False
        LbStcodeend.Visible = False
        LbBrandcode.Visible = False
        TxtBeginday.Visible = True
        TxtEndday.Visible = True
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        ComboStgroupcode.Visible = False
        ComboLocationmain.Visible = True
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = False
        ' The first row is label at (590, 79), combo at (697, 76) and refresh button at (855, 74).
        ' The same three points are used for the stock group, sale type and tax type modes.
        ComboLocationmain.Location = New Point(697, 76)
        BtnSeekBegin.Visible = False
        BtnSeekEnd.Visible = False
        BtnRefreshStgroup.Visible = False
        BtnRefreshLocation.Visible = True
        BtnRefreshLocation.Location = New Point(855, 74)
    End Sub

    ''' <summary>
    ''' Stock-group mode. It moves LbStgroupcode, ComboStgroupcode and BtnRefreshStgroup up into the
    ''' first row. Because of that move, RadioButton12 has to set all three positions back
    ''' explicitly.
    ''' </summary>
    Private Sub RadioButton6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged
        LbBeginday.Visible = True
        LbEndday.Visible = True
        LbMultibegin.Visible = False
        LbMultiend.Visible = False
        LbStgroupcode.Visible = True
        LbLocationmain.Visible = False
        LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbPersonbegin.Visible = False
        LbPersonend.Visible = False
        LbUserbegin.Visible = False
        LbUserend.Visible = False
        LbStgroupcode.Location = New Point(590, 79)
        LbStcodebegin.Visible = False
        LbStcodeend.Visible = False
        LbBrandcode.Visible = False
        TxtBeginday.Visible = True
        TxtEndday.Visible = True
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        ComboStgroupcode.Visible = True
        ComboLocationmain.Visible = False
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = False
        ComboStgroupcode.Location = New Point(697, 76)
        BtnSeekBegin.Visible = False
        BtnSeekEnd.Visible = False
        BtnRefreshStgroup.Visible = True
        BtnRefreshLocation.Visible = False
        BtnRefreshStgroup.Location = New Point(855, 74)
    End Sub

    Private Sub RadioButton7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton7.CheckedChanged
        LbBeginday.Visible = True
        LbEndday.Visible = True
        LbMultibegin.Visible = False
        LbMultiend.Visible = False
        LbStgroupcode.Visible = False
        LbLocationmain.Visible = True
        LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbPersonbegin.Visible = False
        LbPersonend.Visible = False
        LbUserbegin.Visible = False
        LbUserend.Visible = False
        LbLocationmain.Location = New Point(590, 79)
        LbStcodebegin.Visible = False
        LbStcodeend.Visible = False
        LbBrandcode.Visible = False
        TxtBeginday.Visible = True
        TxtEndday.Visible = True
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        ComboStgroupcode.Visible = False
        ComboLocationmain.Visible = True
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = False
        ComboLocationmain.Location = New Point(697, 76)
        BtnSeekBegin.Visible = False
        BtnSeekEnd.Visible = False
        BtnRefreshStgroup.Visible = False
        BtnRefreshLocation.Visible = True
        BtnRefreshLocation.Location = New Point(855, 74)
    End Sub

    ''' <summary>
    ''' Sale-type mode: ComboSaletype goes into the first row. Unlike the location and stock group
    ''' modes, this one shows no refresh button, since both refresh buttons are hidden.
    ''' </summary>
    Private Sub RadioButton8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton8.CheckedChanged
        LbBeginday.Visible = True
        LbEndday.Visible = True
        LbMultibegin.Visible = False
        LbMultiend.Visible = False
        LbStgroupcode.Visible = False
        LbLocationmain.Visible = False
        LbTaxtype.Visible = False
        LbSaletype.Visible = True
        LbPersonbegin.Visible = False
        LbPersonend.Visible = False
        LbUserbegin.Visible = False
        LbUserend.Visible = False
        LbSaletype.Location = New Point(590, 79)
        LbStcodebegin.Visible = False
        LbStcodeend.Visible = False
        LbBrandcode.Visible = False
        TxtBeginday.Visible = True
        TxtEndday.Visible = True
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        ComboStgroupcode.Visible = False
        ComboLocationmain.Visible = False
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = True
        ComboSaletype.Location = New Point(697, 76)
        BtnSeekBegin.Visible = False
        BtnSeekEnd.Visible = False
        BtnRefreshStgroup.Visible = False
        BtnRefreshLocation.Visible = False

    End Sub

    ''' <summary>
    ''' Tax-type mode with ComboTaxtype in the first row. RadioButton11 builds the same layout.
    ''' </summary>
    Private Sub RadioButton9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton9.CheckedChanged
        LbBeginday.Visible = True
        LbEndday.Visible = True
        LbMultibegin.Visible = False
        LbMultiend.Visible = False
        LbStgroupcode.Visible = False
        LbLocationmain.Visible = False
        LbTaxtype.Visible = True
        LbSaletype.Visible = False
        LbPersonbegin.Visible = False
        LbPersonend.Visible = False
        LbUserbegin.Visible = False
        LbUserend.Visible = False
        LbTaxtype.Location = New Point(590, 79)
        LbStcodebegin.Visible = False
        LbStcodeend.Visible = False
        LbBrandcode.Visible = False
        TxtBeginday.Visible = True
        TxtEndday.Visible = True
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        ComboStgroupcode.Visible = False
        ComboLocationmain.Visible = False
        ComboTaxtype.Visible = True
        ComboSaletype.Visible = False
        ComboTaxtype.Location = New Point(697, 76)
        BtnSeekBegin.Visible = False
        BtnSeekEnd.Visible = False
        BtnRefreshStgroup.Visible = False
        BtnRefreshLocation.Visible = False
    End Sub

    ''' <summary>
    ''' Same layout as RadioButton1: only the date range stays visible.
    ''' </summary>
    Private Sub RadioButton10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton10.CheckedChanged
        LbBeginday.Visible = True
        LbEndday.Visible = True
        LbMultibegin.Visible = False
        LbMultiend.Visible = False
        LbLocationmain.Visible = False
        LbStgroupcode.Visible = False
        LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbPersonbegin.Visible = False
        LbPersonend.Visible = False
        LbUserbegin.Visible = False
        LbUserend.Visible = False
        LbStcodebegin.Visible = False
        LbStcodeend.Visible = False
        LbBrandcode.Visible = False
        TxtBeginday.Visible = True
        TxtEndday.Visible = True
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        ComboLocationmain.Visible = False
        ComboStgroupcode.Visible = False
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = False
        BtnSeekBegin.Visible = False
        BtnSeekEnd.Visible = False
        BtnRefreshStgroup.Visible = False
        BtnRefreshLocation.Visible = False
    End Sub

    ''' <summary>
    ''' Identical to RadioButton9, including the ComboTaxtype position.
    ''' </summary>
    Private Sub RadioButton11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton11.CheckedChanged
        LbBeginday.Visible = True
        LbEndday.Visible = True
        LbMultibegin.Visible = False
        LbMultiend.Visible = False
        LbStgroupcode.Visible = False
        LbLocationmain.Visible = False
        LbTaxtype.Visible = True
        LbSaletype.Visible = False
        LbPersonbegin.Visible = False
        LbPersonend.Visible = False
        LbUserbegin.Visible = False
        LbUserend.Visible = False
        LbTaxtype.Location = New Point(590, 79)
        LbStcodebegin.Visible = False
        LbStcodeend.Visible = False
        LbBrandcode.Visible = False
        TxtBeginday.Visible = True
        TxtEndday.Visible = True
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        ComboStgroupcode.Visible = False
        ComboLocationmain.Visible = False
        ComboTaxtype.Visible = True
        ComboSaletype.Visible = False
        ComboTaxtype.Location = New Point(697, 76)
        BtnSeekBegin.Visible = False
        BtnSeekEnd.Visible = False
        BtnRefreshStgroup.Visible = False
        BtnRefreshLocation.Visible = False
    End Sub

    ''' <summary>
    ''' Chooses a lookup form from the checked mode button. RadioButton2 and RadioButton13 both open
    ''' Frm_seekarcode for the first box. Each test is a separate If, and when none of the listed
    ''' buttons is checked, no dialog opens.
    ''' </summary>
    Private Sub BtnSeekBegin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekBegin.Click
        If (RadioButton2.Checked = True) Or (RadioButton13.Checked = True) Then
            Dim frmseek As New Frm_seekarcode
            ' With "ORG" the dialog is placed at myScreenX, myScreenY. With "FHD" it is centred on
            ' the screen. Any other value leaves the dialog's own start settings in place.
            If myFormSize = "ORG" Then frmseek.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then frmseek.StartPosition = FormStartPosition.CenterScreen
            frmseek.ShowDialog(Me)
            ' A form shown with ShowDialog is not disposed when it closes, so it is released here.
            ' Only myFormParameterStrA is read afterwards, not the form itself.
            frmseek.Dispose()
        End If
        If RadioButton3.Checked = True Then
            Dim frmseek As New Frm_seekpersoncode
            If myFormSize = "ORG" Then frmseek.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then frmseek.StartPosition = FormStartPosition.CenterScreen
            frmseek.ShowDialog(Me)
            frmseek.Dispose()
        End If
        If RadioButton4.Checked = True Then
            Dim frmseek As New Frm_seekusercode
            If myFormSize = "ORG" Then frmseek.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then frmseek.StartPosition = FormStartPosition.CenterScreen
            frmseek.ShowDialog(Me)
            frmseek.Dispose()
        End If

        If RadioButton12.Checked = True Then
            Dim frmseek As New Frm_seekstcode
            If myFormSize = "ORG" Then frmseek.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then frmseek.StartPosition = FormStartPosition.CenterScreen
            frmseek.ShowDialog(Me)
            frmseek.Dispose()
        End If

        ' Trim turns Nothing or all blanks into an empty string, so those values leave the box
        ' unchanged. The text copied is the untrimmed value: for example, " X " has a trimmed
        ' length of 1, so " X " is copied with its spaces.
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtMultibegin.Text = myFormParameterStrA
        End If
    End Sub

    ''' <summary>
    ''' Mirrors BtnSeekBegin for the second box, with one difference. Under RadioButton13 the second
    ''' box is filled by Frm_seekbrandcode, while the first box uses Frm_seekarcode.
    ''' </summary>
    Private Sub BtnSeekEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekEnd.Click
        If RadioButton2.Checked = True Then
            Dim frmseek As New Frm_seekarcode
            If myFormSize = "ORG" Then frmseek.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then frmseek.StartPosition = FormStartPosition.CenterScreen
            frmseek.ShowDialog(Me)
            frmseek.Dispose()
        End If
        If RadioButton3.Checked = True Then
            Dim frmseek As New Frm_seekpersoncode
            If myFormSize = "ORG" Then frmseek.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then frmseek.StartPosition = FormStartPosition.CenterScreen
            frmseek.ShowDialog(Me)
            frmseek.Dispose()
        End If
        If RadioButton4.Checked = True Then
            Dim frmseek As New Frm_seekusercode
            If myFormSize = "ORG" Then frmseek.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then frmseek.StartPosition = FormStartPosition.CenterScreen
            frmseek.ShowDialog(Me)
            frmseek.Dispose()
        End If

        If RadioButton12.Checked = True Then
            Dim frmseek As New Frm_seekstcode
            If myFormSize = "ORG" Then frmseek.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then frmseek.StartPosition = FormStartPosition.CenterScreen
            frmseek.ShowDialog(Me)
            frmseek.Dispose()
        End If


        ' This matches the RadioButton13 layout, where the second row is captioned by LbBrandcode
        ' instead of LbMultiend.
        If RadioButton13.Checked = True Then
            Dim frmseek As New Frm_seekbrandcode
            If myFormSize = "ORG" Then frmseek.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then frmseek.StartPosition = FormStartPosition.CenterScreen
            frmseek.ShowDialog(Me)
            frmseek.Dispose()
        End If

        ' The same blank and Nothing rule as the begin box applies, and here the value goes into
        ' TxtMultiend.
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtMultiend.Text = myFormParameterStrA
        End If
    End Sub

    ''' <summary>
    ''' Stock-code range mode combined with the stock group filter. It has three rows: the code
    ''' captions at y 79 and y 106, and the stock group row below them. Both seek buttons open
    ''' Frm_seekstcode.
    ''' </summary>
    Private Sub RadioButton12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton12.CheckedChanged
        LbBeginday.Visible = True
        LbEndday.Visible = True
        LbMultibegin.Visible = False
        LbMultiend.Visible = False
        LbStgroupcode.Visible = True
        LbLocationmain.Visible = False
        LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbPersonbegin.Visible = False
        LbPersonend.Visible = False
        LbUserbegin.Visible = False
        LbUserend.Visible = False
        LbStcodebegin.Visible = True
        LbStcodeend.Visible = True
        LbStcodebegin.Location = New Point(590, 79)
        LbStcodeend.Location = New Point(590, 106)
        LbBrandcode.Visible = False
        TxtBeginday.Visible = True
        TxtEndday.Visible = True
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = True
        TxtMultiend.Visible = True
        ComboStgroupcode.Visible = True
        ComboLocationmain.Visible = False
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = False
        BtnSeekBegin.Visible = True
        BtnSeekEnd.Visible = True
        BtnRefreshStgroup.Visible = True
        BtnRefreshLocation.Visible = False
        ' The stock group row goes back below the code boxes, where RadioButton6 may have moved it from.
        LbStgroupcode.Location = New Point(590, 131)
        ' The combo and refresh button sit a few pixels above the label (y 128 and 126 against
        ' 131), following the same offsets used for the first row.
        ComboStgroupcode.Location = New Point(695, 128)
        BtnRefreshStgroup.Location = New Point(855, 126)
    End Sub

    ''' <summary>
    ''' Code-range mode where the rows are captioned differently. The first row keeps LbMultibegin,
    ''' and the second is captioned by LbBrandcode at (590, 106) while LbMultiend stays hidden. Both
    ''' text boxes are still shown.
    ''' </summary>
    Private Sub RadioButton13_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton13.CheckedChanged
        LbBeginday.Visible = True
        LbEndday.Visible = True
        LbMultibegin.Visible = True
        LbMultiend.Visible = False
        LbLocationmain.Visible = False
        LbStgroupcode.Visible = False
        LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbPersonbegin.Visible = False
        LbPersonend.Visible = False
        LbUserbegin.Visible = False
        LbUserend.Visible = False
        LbStcodebegin.Visible = False
        LbStcodeend.Visible = False
        LbBrandcode.Visible = True
        LbBrandcode.Location = New Point(590, 106)
        TxtBeginday.Visible = True
        TxtEndday.Visible = True
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = True
        TxtMultiend.Visible = True
        ComboLocationmain.Visible = False
        ComboStgroupcode.Visible = False
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = False
        BtnSeekBegin.Visible = True
        BtnSeekEnd.Visible = True
        BtnRefreshStgroup.Visible = False
        BtnRefreshLocation.Visible = False
    End Sub

    ''' <summary>
    ''' Runs the three methods one after another inside the click handler, so the form cannot
    ''' respond to input until all three have returned.
    ''' </summary>
    Private Sub BtnGenSaleyear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGenSaleyear.Click
        StatisticalData()
        GenChartTopsaleEmp()
        GenChartTopsaleCustomer()
    End Sub

End Class
