' Rebuilds the report-option panel for each report radio button and lets the user pick a stock
' code range through a lookup dialog. Each CheckedChanged handler shows only the labels, inputs
' and buttons its report needs and stacks them in a column: labels at x=590, inputs at x=695,
' buttons at x=855. Rows step by about 26 pixels; for example, the third row has its label at
' y=85, its input at 82 and its button at 80. Every handler sets the full visibility list itself,
' so the result does not depend on the previously chosen report. The seek buttons open a modal
' dialog and read its result back from the shared myFormParameterStrA.
Partial Public Class Frm_repstcode_stocktotal
    Inherits System.Windows.Forms.Form

#Region "-----Checked Changed-----"
    ''' <summary>
    ''' Layout for RadioButton11: the begin/end range rows, then the main location combo with its
    ''' refresh button on the third row, then ChkTransaction on the fourth row (y=108).
    ''' CheckedChanged fires both when a radio button becomes checked and when it is unchecked, and
    ''' no handler here tests Checked. So the handler that runs last decides the layout on screen.
    ''' </summary>
    Private Sub RadioButton11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton11.CheckedChanged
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

        ' Label y values sit 3 pixels below their inputs (33/30, 59/56, 85/82), so each label
        ' lines up with the text box or combo beside it.
        LbMultibegin.Location = New Point(590, 33)
        LbMultiend.Location = New Point(590, 59)
        LbLocationmain.Location = New Point(590, 85)

        LbMonth.Visible = False
        LbYears.Visible = False
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
        ' Every handler empties both range boxes, so switching report type discards any range
        ' typed or picked for the previous report.
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = True
        TxtMultiend.Visible = True
        TxtMultibegin.Location = New Point(695, 30)
        TxtMultiend.Location = New Point(695, 56)

        TxtYear.Visible = False
        ComboPricetype.Visible = False
        ComboStgroupcode.Visible = False
        ComboBrandcode.Visible = False
        ComboClasscode.Visible = False
        ComboColorcode.Visible = False
        ComboLocationmain.Visible = True

        ComboLocationmain.Location = New Point(695, 82)

        ComboMonth.Visible = False
        BtnSeekBegin.Visible = True
        BtnSeekEnd.Visible = True
        BtnRefresh.Visible = False
        BtnRefreshBrand.Visible = False
        BtnRefreshClass.Visible = False
        BtnRefreshColor.Visible = False
        BtnRefreshLocation.Visible = True

        BtnSeekBegin.Location = New Point(855, 28)
        BtnSeekEnd.Location = New Point(855, 54)
        BtnRefreshLocation.Location = New Point(855, 80)

        ' ChkTransaction takes the row after location. In RadioButton13's layout it moves up to
        ' y=82 because no location row is shown there.
        ChkTransaction.Visible = True
        ChkQuan.Visible = False
        ChkTransaction.Location = New Point(695, 108)
    End Sub

    ''' <summary>
    ''' Layout for RadioButton12: range rows, then a price-type combo on the third row and a
    ''' stock-group combo on the fourth. No refresh button or checkbox is shown. RadioButton16's
    ''' handler sets exactly the same values in the same order.
    ''' </summary>
    Private Sub RadioButton12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton12.CheckedChanged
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

        LbMultibegin.Location = New Point(590, 33)
        LbMultiend.Location = New Point(590, 59)
        LbPrice.Location = New Point(590, 85)
        LbStgroupcode.Location = New Point(590, 112)

        LbMonth.Visible = False
        LbYears.Visible = False
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = True
        TxtMultiend.Visible = True
        TxtMultibegin.Location = New Point(695, 30)
        TxtMultiend.Location = New Point(695, 56)

        TxtYear.Visible = False
        ComboPricetype.Visible = True
        ' Resets the price type to its first entry every time this layout is chosen. Setting
        ' SelectedIndex to 0 needs the combo to hold at least one item, or WinForms throws
        ' ArgumentOutOfRangeException.
        ComboPricetype.SelectedIndex = 0
        ComboStgroupcode.Visible = True
        ComboBrandcode.Visible = False
        ComboClasscode.Visible = False
        ComboColorcode.Visible = False
        ComboLocationmain.Visible = False

        ComboPricetype.Location = New Point(695, 82)
        ComboStgroupcode.Location = New Point(695, 108)

        ComboMonth.Visible = False
        BtnSeekBegin.Visible = True
        BtnSeekEnd.Visible = True
        BtnRefresh.Visible = False
        BtnRefreshBrand.Visible = False
        BtnRefreshClass.Visible = False
        BtnRefreshColor.Visible = False
        BtnRefreshLocation.Visible = False

        BtnSeekBegin.Location = New Point(855, 28)
        BtnSeekEnd.Location = New Point(855, 54)
        BtnRefreshLocation.Location = New Point(855, 80)
        BtnRefresh.Location = New Point(855, 107)

        ChkTransaction.Visible = False
        ChkQuan.Visible = False
        ChkTransaction.Location = New Point(697, 108)
    End Sub

    ''' <summary>
    ''' Layout for RadioButton13, the shortest one: only the two range rows and ChkTransaction. The
    ''' checkbox is moved up to y=82, the third row, to close the gap left by the hidden combos.
    ''' </summary>
    Private Sub RadioButton13_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton13.CheckedChanged
        LbFirstday.Visible = False
        LbBeginday.Visible = False
        LbEndday.Visible = False
        LbMultibegin.Visible = True
        LbMultibegin.Location = New Point(590, 33)
        LbMultiend.Visible = True
        LbMultiend.Location = New Point(590, 59)
        LbPrice.Visible = False
        LbStgroupcode.Visible = False
        LbBrandcode.Visible = False
        LbClasscode.Visible = False
        LbColorcode.Visible = False
        LbLocationmain.Visible = False

        LbMonth.Visible = False
        LbYears.Visible = False
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = True
        TxtMultibegin.Location = New Point(695, 30)
        TxtMultiend.Visible = True
        TxtMultiend.Location = New Point(695, 56)

        TxtYear.Visible = False
        ComboPricetype.Visible = False
        ComboStgroupcode.Visible = False
        ComboBrandcode.Visible = False
        ComboClasscode.Visible = False
        ComboColorcode.Visible = False
        ComboLocationmain.Visible = False

        ComboMonth.Visible = False
        BtnSeekBegin.Visible = True
        BtnSeekBegin.Location = New Point(855, 28)
        BtnSeekEnd.Visible = True
        BtnSeekEnd.Location = New Point(855, 54)
        BtnRefresh.Visible = False
        BtnRefreshBrand.Visible = False
        BtnRefreshClass.Visible = False
        BtnRefreshColor.Visible = False
        BtnRefreshLocation.Visible = False

        ChkTransaction.Visible = True
        ChkQuan.Visible = False
        ' y=82 is the third-row input position, the same slot the location and price-type combos
        ' use in other layouts.
        ChkTransaction.Location = New Point(695, 82)
    End Sub

    ''' <summary>
    ''' Layout for RadioButton14: the day boxes (TxtBeginday, TxtEndday, with LbFirstday and
    ''' LbEndday) are shown at the positions they already hold. The range rows are moved down two
    ''' rows so they start under them. LbBeginday stays hidden, so LbFirstday is the caption shown
    ''' beside the first day box.
    ''' </summary>
    Private Sub RadioButton14_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton14.CheckedChanged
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

        ' Shifts the range rows down by two row steps: label y from 33 to 85 and from 59 to 112.
        ' Stock group then takes the fifth row at y=137.
        LbMultibegin.Location = New Point(590, 85)
        LbMultiend.Location = New Point(590, 112)
        LbStgroupcode.Location = New Point(590, 137)

        LbMonth.Visible = False
        LbYears.Visible = False
        TxtBeginday.Visible = True
        TxtEndday.Visible = True
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = True
        TxtMultiend.Visible = True
        ' The range inputs move from 30/56 to 82/108, matching the label shift above so each pair
        ' stays aligned.
        TxtMultibegin.Location = New Point(695, 82)
        TxtMultiend.Location = New Point(695, 108)

        TxtYear.Visible = False
        ComboPricetype.Visible = False
        ComboStgroupcode.Visible = True
        ComboBrandcode.Visible = False
        ComboClasscode.Visible = False
        ComboColorcode.Visible = False
        ComboLocationmain.Visible = False

        ComboStgroupcode.Location = New Point(695, 134)

        ComboMonth.Visible = False
        BtnSeekBegin.Visible = True
        BtnSeekEnd.Visible = True
        ' BtnRefresh sits beside the stock-group combo on the fifth row (y=132 against the combo
        ' at 134).
        BtnRefresh.Visible = True
        BtnRefreshBrand.Visible = False
        BtnRefreshClass.Visible = False
        BtnRefreshColor.Visible = False
        BtnRefreshLocation.Visible = False

        BtnSeekBegin.Location = New Point(855, 80)
        BtnSeekEnd.Location = New Point(855, 107)
        BtnRefresh.Location = New Point(855, 132)

        ChkTransaction.Visible = False
        ' Among the six handlers, only this layout shows ChkQuan. It is placed below the
        ' stock-group row at y=161, which is the only difference from RadioButton15's layout.
        ChkQuan.Visible = True
        ChkTransaction.Location = New Point(695, 108)
        ChkQuan.Location = New Point(695, 161)
    End Sub

    ''' <summary>
    ''' Layout for RadioButton15: the same rows and positions as RadioButton14 (day boxes, range
    ''' shifted down two rows, stock group with refresh), but ChkQuan is hidden.
    ''' </summary>
    Private Sub RadioButton15_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton15.CheckedChanged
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

        LbMultibegin.Location = New Point(590, 85)
        LbMultiend.Location = New Point(590, 112)
        LbStgroupcode.Location = New Point(590, 137)

        LbMonth.Visible = False
        LbYears.Visible = False
        TxtBeginday.Visible = True
        TxtEndday.Visible = True
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = True
        TxtMultiend.Visible = True
        TxtMultibegin.Location = New Point(695, 82)
        TxtMultiend.Location = New Point(695, 108)


        TxtYear.Visible = False
        ComboPricetype.Visible = False
        ComboStgroupcode.Visible = True
        ComboBrandcode.Visible = False
        ComboClasscode.Visible = False
        ComboColorcode.Visible = False
        ComboLocationmain.Visible = False

        ComboStgroupcode.Location = New Point(695, 134)

        ComboMonth.Visible = False
        BtnSeekBegin.Visible = True
        BtnSeekEnd.Visible = True
        BtnRefresh.Visible = True
        BtnRefreshBrand.Visible = False
        BtnRefreshClass.Visible = False
        BtnRefreshColor.Visible = False
        BtnRefreshLocation.Visible = False

        BtnSeekBegin.Location = New Point(855, 80)
        BtnSeekEnd.Location = New Point(855, 107)
        BtnRefresh.Location = New Point(855, 132)

        ChkTransaction.Visible = False
        ChkQuan.Visible = False
        ChkTransaction.Location = New Point(695, 108)
    End Sub

    ''' <summary>
    ''' Layout for RadioButton16: the same range, price-type and stock-group arrangement as
    ''' RadioButton12. Price type is also reset to its first entry here.
    ''' </summary>
    Private Sub RadioButton16_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton16.CheckedChanged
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

        LbMultibegin.Location = New Point(590, 33)
        LbMultiend.Location = New Point(590, 59)
        LbPrice.Location = New Point(590, 85)
        LbStgroupcode.Location = New Point(590, 112)

        LbMonth.Visible = False
        LbYears.Visible = False
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = True
        TxtMultiend.Visible = True
        TxtMultibegin.Location = New Point(695, 30)
        TxtMultiend.Location = New Point(695, 56)

        TxtYear.Visible = False
        ComboPricetype.Visible = True
        ComboPricetype.SelectedIndex = 0
        ComboStgroupcode.Visible = True
        ComboBrandcode.Visible = False
        ComboClasscode.Visible = False
        ComboColorcode.Visible = False
        ComboLocationmain.Visible = False

        ComboPricetype.Location = New Point(695, 82)
        ComboStgroupcode.Location = New Point(695, 108)

        ComboMonth.Visible = False
        BtnSeekBegin.Visible = True
        BtnSeekEnd.Visible = True
        BtnRefresh.Visible = False
        BtnRefreshBrand.Visible = False
        BtnRefreshClass.Visible = False
        BtnRefreshColor.Visible = False
        BtnRefreshLocation.Visible = False

        BtnSeekBegin.Location = New Point(855, 28)
        BtnSeekEnd.Location = New Point(855, 54)
        BtnRefreshLocation.Location = New Point(855, 80)
        BtnRefresh.Location = New Point(855, 107)

        ChkTransaction.Visible = False
        ChkQuan.Visible = False
        ChkTransaction.Location = New Point(697, 108)
    End Sub
#End Region

#Region "-----Button-----"
    ''' <summary>
    ''' Opens the stock-code lookup modally to fill the range start. Placement depends on
    ''' myFormSize: "ORG" puts the dialog at myScreenX/myScreenY and "FHD" centres it on screen. Any
    ''' other value leaves the dialog's own start position.
    ''' </summary>
    Private Sub BtnSeekBegin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekBegin.Click
        Dim frmSeekBegin As New Frm_seekstcode
        If myFormSize = "ORG" Then
            frmSeekBegin.Location = New Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            frmSeekBegin.StartPosition = FormStartPosition.CenterScreen
        End If
        frmSeekBegin.ShowDialog(Me)
        ' A form shown with ShowDialog is only hidden when it closes, not disposed. It is disposed
        ' here once the user has finished with it.
        frmSeekBegin.Dispose()
        ' The result is read from the shared myFormParameterStrA after the dialog returns. An
        ' empty or all-blank value leaves the box as it was. A non-blank value is copied without
        ' trimming, so any surrounding spaces are kept.
        If (Trim(myFormParameterStrA).Length > 0) Then
            TxtMultibegin.Text = myFormParameterStrA
        End If
    End Sub

    ''' <summary>
    ''' Same flow as BtnSeekBegin_Click, using the same lookup dialog and shared field, but the
    ''' picked code goes into the range end box.
    ''' </summary>
    Private Sub BtnSeekEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekEnd.Click
        Dim frmSeekEnd As New Frm_seekstcode
        If myFormSize = "ORG" Then
            frmSeekEnd.Location = New Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            frmSeekEnd.StartPosition = FormStartPosition.CenterScreen
        End If
        frmSeekEnd.ShowDialog(Me)
        frmSeekEnd.Dispose()
        If (Trim(myFormParameterStrA).Length > 0) Then
            TxtMultiend.Text = myFormParameterStrA
        End If
    End Sub
    ''' <summary>
    ''' Runs StatisticalData first, then builds the product-count chart and then the product-value
    ''' chart, one after another on the UI thread.
    ''' </summary>
    Private Sub BtnGenSaleyear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGenSaleyear.Click
        StatisticalData()
        GenChartTopsaleProductCount()
        GenChartTopsaleProductValue()
    End Sub

#End Region
End Class
