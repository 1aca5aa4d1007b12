Partial Public Class Frm_repstcodeanalysis_stocktotal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the yearly statistics, then the chart of the items of highest cost, then the one of
    ''' highest profit (as BtnGenSaleyear does on Frm_repstcode).
    ''' </summary>
    Private Sub BtnGenSaleyear_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnGenSaleyear.Click
        StatisticalData()

        GenChartTopCost()

        GenChartTopProfit()
    End Sub

    ''' <summary>
    ''' Each report choice shows the fields that its part of PrintData reads: 1 the code range,
    ''' group and price type (as ClearText leaves them), 2 to 4 the code range, group, month and
    ''' year, 5 the code range and group, 6 the code range, group and days, 7 one code and the days.
    ''' </summary>
    Private Sub RadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged, RadioButton2.CheckedChanged, RadioButton3.CheckedChanged, RadioButton4.CheckedChanged, RadioButton5.CheckedChanged, RadioButton6.CheckedChanged, RadioButton7.CheckedChanged
        LbStcodeend.Visible = Not RadioButton7.Checked
        TxtStcodeend.Visible = Not RadioButton7.Checked
        BtnSeekStcodeend.Visible = Not RadioButton7.Checked
        LbStgroupcode.Visible = Not RadioButton7.Checked
        ComboStgroupcode.Visible = Not RadioButton7.Checked
        BtnStgrouprefresh.Visible = Not RadioButton7.Checked
        LbPricetype.Visible = RadioButton1.Checked
        ComboPricetype.Visible = RadioButton1.Checked
        LbMonth.Visible = RadioButton2.Checked Or RadioButton3.Checked Or RadioButton4.Checked
        ComboMonth.Visible = LbMonth.Visible
        LbYear.Visible = LbMonth.Visible
        TxtYear.Visible = LbMonth.Visible
        LbDatebegin.Visible = RadioButton6.Checked Or RadioButton7.Checked
        LbDateend.Visible = LbDatebegin.Visible
        TxtDatebegin.Visible = LbDatebegin.Visible
        TxtDateend.Visible = LbDatebegin.Visible
    End Sub

End Class
