' Reshapes the criteria area of Frm_repstcode whenever one of the option buttons RadioButton11 to
' RadioButton16 changes state. Each handler shows only the labels, inputs and buttons that option
' uses and stacks them in rows about 26 pixels apart, with labels at x 590, inputs at x 695 and
' buttons at x 855. Every layout keeps the TxtMultibegin/TxtMultiend pair and its two seek
' buttons, and blanks both boxes, which drops any range entered under the previous option. The
' seek buttons open Frm_seekstcode modally and read the pick back through the shared field
' myModule.myFormParameterStrA. The generate button runs three routines of the class in a fixed
' order.
Imports DevExpress.XtraEditors
Imports MySql.Data.MySqlClient
Imports Stimulsoft.Report

Partial Public Class Frm_repstcode
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Puts the range pair in the first two rows, ComboLocationmain with BtnRefreshLocation in the
    ''' third, and ChkTransaction at y 108. The handler does not test RadioButton11.Checked, so it
    ''' also runs when this button is being unchecked; the layout left on screen is set by whichever
    ''' option handler ran last.
    ''' </summary>
    Private Sub RadioButton11_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton11.CheckedChanged
        LbFirstday.Visible = False
        LbBeginday.Visible = False
        LbEndday.Visible = False
        LbMultibegin.Visible = True
        LbMultiend.Visible = True
        LbPrice.Visible = False
        LbStgroupcode.Visible = False
        LbBrandcode.Visible = False
        LbClasscode.Visible = False
        LbColorcode.Visible = False
        LbLocationmain.Visible = True

        ' In each row the label sits at y 33, 59 or 85, the input 3 px higher (30, 56, 82) and the
        ' button 5 px higher (28, 54, 80).
        LbMultibegin.Location = New System.Drawing.Point(590, 33)
        LbMultiend.Location = New System.Drawing.Point(590, 59)
        LbLocationmain.Location = New System.Drawing.Point(590, 85)

        LbMonth.Visible = False
        LbYears.Visible = False
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
        ' Clearing both range boxes means that switching options discards a range picked with the
        ' seek buttons, and the user must pick again.
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = True
        TxtMultiend.Visible = True
        TxtMultibegin.Location = New System.Drawing.Point(695, 30)
        TxtMultiend.Location = New System.Drawing.Point(695, 56)
        TxtYear.Visible = False
        ComboPricetype.Visible = False
        ComboStgroupcode.Visible = False
        ComboBrandcode.Visible = False
        ComboClasscode.Visible = False
        ComboColorcode.Visible = False
        ComboLocationmain.Visible = True
        ComboLocationmain.Location = New System.Drawing.Point(695, 82)
        ComboMonth.Visible = False
        BtnSeekBegin.Visible = True
        BtnSeekEnd.Visible = True
        BtnRefresh.Visible = False
        BtnRefreshBrand.Visible = False
        BtnRefreshClass.Visible = False
        BtnRefreshColor.Visible = False
        BtnRefreshLocation.Visible = True

        BtnSeekBegin.Location = New System.Drawing.Point(855, 28)
        BtnSeekEnd.Location = New System.Drawing.Point(855, 54)
        BtnRefreshLocation.Location = New System.Drawing.Point(855, 80)

        ChkTransaction.Visible = True
        ChkQuan.Visible = False

        ChkTransaction.Location = New System.Drawing.Point(695, 108)

    End Sub

    ''' <summary>
    ''' Shows the range pair plus ComboPricetype and ComboStgroupcode in rows three and four, with
    ''' no day inputs and neither check box. RadioButton16 sets the same controls to the same
    ''' values, so the two options share this layout.
    ''' </summary>
    Private Sub RadioButton12_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton12.CheckedChanged
        LbFirstday.Visible = False
        LbBeginday.Visible = False
        LbEndday.Visible = False
        LbMultibegin.Visible = True
        LbMultiend.Visible = True
        LbPrice.Visible = True
        LbStgroupcode.Visible = True
        LbBrandcode.Visible = False
        LbClasscode.Visible = False
        LbColorcode.Visible = False
        LbLocationmain.Visible = False

        LbMultibegin.Location = New System.Drawing.Point(590, 33)
        LbMultiend.Location = New System.Drawing.Point(590, 59)
        LbPrice.Location = New System.Drawing.Point(590, 85)
        LbStgroupcode.Location = New System.Drawing.Point(590, 112)

        LbMonth.Visible = False
        LbYears.Visible = False
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = True
        TxtMultiend.Visible = True
        TxtMultibegin.Location = New System.Drawing.Point(695, 30)
        TxtMultiend.Location = New System.Drawing.Point(695, 56)
        TxtYear.Visible = False
        ComboPricetype.Visible = True
        ' Resets the price type to its first entry each time this handler runs, including when the
        ' button is being unchecked.
        ComboPricetype.SelectedIndex = 0
        ComboStgroupcode.Visible = True
        ComboBrandcode.Visible = False
        ComboClasscode.Visible = False
        ComboColorcode.Visible = False
        ComboLocationmain.Visible = False

        ComboPricetype.Location = New System.Drawing.Point(695, 82)
        ComboStgroupcode.Location = New System.Drawing.Point(695, 108)

        ComboMonth.Visible = False
        BtnSeekBegin.Visible = True
        BtnSeekEnd.Visible = True
        BtnRefresh.Visible = False
        BtnRefreshBrand.Visible = False
        BtnRefreshClass.Visible = False
        BtnRefreshColor.Visible = False
        BtnRefreshLocation.Visible = False

        BtnSeekBegin.Location = New System.Drawing.Point(855, 28)
        BtnSeekEnd.Location = New System.Drawing.Point(855, 54)
        ' BtnRefreshLocation and BtnRefresh are positioned although both are hidden here, so they
        ' keep these coordinates until another handler moves them.
        BtnRefreshLocation.Location = New System.Drawing.Point(855, 80)
        BtnRefresh.Location = New System.Drawing.Point(855, 107)

        ChkTransaction.Visible = False
        ChkQuan.Visible = False

        ChkTransaction.Location = New System.Drawing.Point(695, 108)
    End Sub

    ''' <summary>
    ''' Adds TxtBeginday and shifts the range pair down one row (labels at y 59 and 85, inputs at y
    ''' 56 and 82, buttons at y 54 and 80). LbBeginday and TxtBeginday are shown but not positioned
    ''' here, so they stay wherever the designer or an earlier handler left them.
    ''' </summary>
    Private Sub RadioButton13_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton13.CheckedChanged
        LbFirstday.Visible = False
        LbBeginday.Visible = True
        LbEndday.Visible = False
        LbMultibegin.Visible = True
        LbMultiend.Visible = True
        LbPrice.Visible = False
        LbStgroupcode.Visible = False
        LbBrandcode.Visible = False
        LbClasscode.Visible = False
        LbColorcode.Visible = False
        LbLocationmain.Visible = False

        LbMultibegin.Location = New System.Drawing.Point(590, 59)
        LbMultiend.Location = New System.Drawing.Point(590, 85)
        LbMonth.Visible = False
        LbYears.Visible = False
        TxtBeginday.Visible = True
        TxtEndday.Visible = False
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = True
        TxtMultiend.Visible = True
        TxtMultibegin.Location = New System.Drawing.Point(695, 56)
        TxtMultiend.Location = New System.Drawing.Point(695, 82)
        TxtYear.Visible = False
        ComboPricetype.Visible = False
        ComboStgroupcode.Visible = False
        ComboBrandcode.Visible = False
        ComboClasscode.Visible = False
        ComboColorcode.Visible = False
        ComboLocationmain.Visible = False
        ComboMonth.Visible = False
        BtnSeekBegin.Visible = True
        BtnSeekEnd.Visible = True
        BtnRefresh.Visible = False
        BtnRefreshBrand.Visible = False
        BtnRefreshClass.Visible = False
        BtnRefreshColor.Visible = False
        BtnRefreshLocation.Visible = False

        BtnSeekBegin.Location = New System.Drawing.Point(855, 54)
        BtnSeekEnd.Location = New System.Drawing.Point(855, 80)

        ' ChkTransaction at y 108 falls in the row directly below TxtMultiend at y 82.
        ChkTransaction.Visible = True
        ChkQuan.Visible = False

        ChkTransaction.Location = New System.Drawing.Point(695, 108)
    End Sub

    ''' <summary>
    ''' Day layout: shows the first-day and end-day labels and both day inputs, pushes the range
    ''' pair to rows three and four, and puts ComboStgroupcode with BtnRefresh in row five and
    ''' ChkQuan in row six. No other option handler shows ChkQuan.
    ''' </summary>
    Private Sub RadioButton14_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton14.CheckedChanged
        LbFirstday.Visible = True
        LbBeginday.Visible = False
        LbEndday.Visible = True
        LbMultibegin.Visible = True
        LbMultiend.Visible = True
        LbPrice.Visible = False
        LbStgroupcode.Visible = True
        LbBrandcode.Visible = False
        LbClasscode.Visible = False
        LbColorcode.Visible = False
        LbLocationmain.Visible = False

        ' Labels at y 85, 112 and 137 pair with inputs at y 82, 108 and 134 and buttons at y 80,
        ' 107 and 132. The day labels and inputs are not moved here.
        LbMultibegin.Location = New System.Drawing.Point(590, 85)
        LbMultiend.Location = New System.Drawing.Point(590, 112)
        LbStgroupcode.Location = New System.Drawing.Point(590, 137)

        LbMonth.Visible = False
        LbYears.Visible = False
        TxtBeginday.Visible = True
        TxtEndday.Visible = True
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = True
        TxtMultiend.Visible = True
        TxtMultibegin.Location = New System.Drawing.Point(695, 82)
        TxtMultiend.Location = New System.Drawing.Point(695, 108)
        TxtYear.Visible = False
        ComboPricetype.Visible = False
        ComboStgroupcode.Visible = True
        ComboBrandcode.Visible = False
        ComboClasscode.Visible = False
        ComboColorcode.Visible = False
        ComboLocationmain.Visible = False

        ComboStgroupcode.Location = New System.Drawing.Point(695, 134)

        ComboMonth.Visible = False
        BtnSeekBegin.Visible = True
        BtnSeekEnd.Visible = True
        BtnRefresh.Visible = True
        BtnRefreshBrand.Visible = False
        BtnRefreshClass.Visible = False
        BtnRefreshColor.Visible = False
        BtnRefreshLocation.Visible = False

        BtnSeekBegin.Location = New System.Drawing.Point(855, 80)
        BtnSeekEnd.Location = New System.Drawing.Point(855, 107)

        BtnRefresh.Location = New System.Drawing.Point(855, 132)

        ChkTransaction.Visible = False
        ChkQuan.Visible = True

        ChkTransaction.Location = New System.Drawing.Point(695, 108)
        ' ChkQuan at y 161 is one row below ComboStgroupcode at y 134 (134 + 27).
        ChkQuan.Location = New System.Drawing.Point(695, 161)

    End Sub

    ''' <summary>
    ''' Sets the same controls to the same places as RadioButton14, except that ChkQuan stays
    ''' hidden, so the two options differ only in that check box. Editing one without the other
    ''' makes the two day layouts diverge.
    ''' </summary>
    Private Sub RadioButton15_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton15.CheckedChanged
        LbFirstday.Visible = True
        LbBeginday.Visible = False
        LbEndday.Visible = True
        LbMultibegin.Visible = True
        LbMultiend.Visible = True
        LbPrice.Visible = False
        LbStgroupcode.Visible = True
        LbBrandcode.Visible = False
        LbClasscode.Visible = False
        LbColorcode.Visible = False
        LbLocationmain.Visible = False

        LbMultibegin.Location = New System.Drawing.Point(590, 85)
        LbMultiend.Location = New System.Drawing.Point(590, 112)
        LbStgroupcode.Location = New System.Drawing.Point(590, 137)

        LbMonth.Visible = False
        LbYears.Visible = False
        TxtBeginday.Visible = True
        TxtEndday.Visible = True
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = True
        TxtMultiend.Visible = True
        TxtMultibegin.Location = New System.Drawing.Point(695, 82)
        TxtMultiend.Location = New System.Drawing.Point(695, 108)
        TxtYear.Visible = False
        ComboPricetype.Visible = False
        ComboStgroupcode.Visible = True
        ComboBrandcode.Visible = False
        ComboClasscode.Visible = False
        ComboColorcode.Visible = False
        ComboLocationmain.Visible = False
        ComboStgroupcode.Location = New System.Drawing.Point(695, 134)
        ComboMonth.Visible = False
        BtnSeekBegin.Visible = True
        BtnSeekEnd.Visible = True
        BtnRefresh.Visible = True
        BtnRefreshBrand.Visible = False
        BtnRefreshClass.Visible = False
        BtnRefreshColor.Visible = False
        BtnRefreshLocation.Visible = False
        BtnSeekBegin.Location = New System.Drawing.Point(855, 80)
        BtnSeekEnd.Location = New System.Drawing.Point(855, 107)
        BtnRefresh.Location = New System.Drawing.Point(855, 132)
        ChkTransaction.Visible = False
        ChkQuan.Visible = False

        ChkTransaction.Location = New System.Drawing.Point(695, 108)
    End Sub

    ''' <summary>
    ''' Repeats RadioButton12's layout control for control, including the reset of ComboPricetype to
    ''' its first entry and the placement of the hidden refresh buttons.
    ''' </summary>
    Private Sub RadioButton16_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton16.CheckedChanged
        LbFirstday.Visible = False
        LbBeginday.Visible = False
        LbEndday.Visible = False
        LbMultibegin.Visible = True
        LbMultiend.Visible = True
        LbPrice.Visible = True
        LbStgroupcode.Visible = True
        LbBrandcode.Visible = False
        LbClasscode.Visible = False
        LbColorcode.Visible = False
        LbLocationmain.Visible = False

        LbMultibegin.Location = New System.Drawing.Point(590, 33)
        LbMultiend.Location = New System.Drawing.Point(590, 59)
        LbPrice.Location = New System.Drawing.Point(590, 85)
        LbStgroupcode.Location = New System.Drawing.Point(590, 112)
        LbMonth.Visible = False
        LbYears.Visible = False
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = True
        TxtMultiend.Visible = True
        TxtMultibegin.Location = New System.Drawing.Point(695, 30)
        TxtMultiend.Location = New System.Drawing.Point(695, 56)
        TxtYear.Visible = False
        ComboPricetype.Visible = True
        ComboPricetype.SelectedIndex = 0
        ComboStgroupcode.Visible = True
        ComboBrandcode.Visible = False
        ComboClasscode.Visible = False
        ComboColorcode.Visible = False
        ComboLocationmain.Visible = False
        ComboPricetype.Location = New System.Drawing.Point(695, 82)
        ComboStgroupcode.Location = New System.Drawing.Point(695, 108)
        ComboMonth.Visible = False
        BtnSeekBegin.Visible = True
        BtnSeekEnd.Visible = True
        BtnRefresh.Visible = False
        BtnRefreshBrand.Visible = False
        BtnRefreshClass.Visible = False
        BtnRefreshColor.Visible = False
        BtnRefreshLocation.Visible = False
        BtnSeekBegin.Location = New System.Drawing.Point(855, 28)
        BtnSeekEnd.Location = New System.Drawing.Point(855, 54)
        BtnRefreshLocation.Location = New System.Drawing.Point(855, 80)
        BtnRefresh.Location = New System.Drawing.Point(855, 107)
        ChkTransaction.Visible = False
        ChkQuan.Visible = False

        ChkTransaction.Location = New System.Drawing.Point(695, 108)
    End Sub

    ''' <summary>
    ''' Opens Frm_seekstcode modally and copies its result into TxtMultibegin. Placement depends on
    ''' myModule.myFormSize: "ORG" assigns the stored point myScreenX, myScreenY, "FHD" centres the
    ''' dialog on screen, and any other value leaves the dialog's own start position. ShowDialog
    ''' blocks until the dialog closes, so the form is disposed and the shared field is read only
    ''' after the user has finished.
    ''' </summary>
    Private Sub BtnSeekBegin_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnSeekBegin.Click

        Dim A As New Frm_seekstcode
        If myModule.myFormSize = "ORG" Then
            A.Location = New Point(myModule.myScreenX, myModule.myScreenY)
        End If
        If myModule.myFormSize = "FHD" Then
            A.StartPosition = FormStartPosition.CenterScreen
        End If
        A.ShowDialog(Me)
        ' A form shown with ShowDialog is hidden rather than disposed when it closes, so it must
        ' be disposed explicitly here.
        A.Dispose()


        ' The result arrives through the shared field myModule.myFormParameterStrA, not a return
        ' value. VB's Trim turns Nothing into an empty string, so a null field is skipped like a
        ' blank one and the box keeps its text. A non-blank value is copied untrimmed. The field
        ' is not reset here, so the box receives whatever value the field holds when the dialog
        ' closes.
        If Trim(myModule.myFormParameterStrA).Length > 0 Then
            TxtMultibegin.Text = (myModule.myFormParameterStrA)
        End If

    End Sub


    ''' <summary>
    ''' Same steps as BtnSeekBegin_Click but fills TxtMultiend. Both handlers read the same shared
    ''' field, so each picks up the value left by the latest dialog.
    ''' </summary>
    Private Sub BtnSeekEnd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnSeekEnd.Click

        Dim A As New Frm_seekstcode
        If myModule.myFormSize = "ORG" Then
            A.Location = New Point(myModule.myScreenX, myModule.myScreenY)
        End If
        If myModule.myFormSize = "FHD" Then
            A.StartPosition = FormStartPosition.CenterScreen
        End If
        A.ShowDialog(Me)
        A.Dispose()


        If Trim(myModule.myFormParameterStrA).Length > 0 Then
            TxtMultiend.Text = (myModule.myFormParameterStrA)
        End If

    End Sub

    ''' <summary>
    ''' Runs StatisticalData first and then the two chart builders, count before value. None of the
    ''' three calls is guarded, so an exception in one skips the ones after it.
    ''' </summary>
    Private Sub BtnGenSaleyear_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnGenSaleyear.Click
        StatisticalData()

        GenChartTopsaleProductCount()

        GenChartTopsaleProductValue()
    End Sub


End Class
