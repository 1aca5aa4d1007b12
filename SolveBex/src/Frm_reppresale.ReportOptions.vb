' Switches the report-option panel between filter layouts, one per report radio button, by
' showing, hiding and moving a fixed set of labels, text boxes, combo boxes and seek buttons.
' Every CheckedChanged handler writes visibility for the same full list of controls, so the screen
' after a switch depends only on the handler that ran last, not on the mode before it. The text
' boxes TxtMultibegin and TxtMultiend are shared by several modes under different labels and are
' emptied on every switch. The progress bar is set back to zero each time. Filters sit in fixed
' pixel rows: labels at x 590 and inputs at x 695 or 697, with rows near y 82, 108 and 134 for
' date-based modes and y 30 and 56 for year-based modes. The toolbar exit item only closes the
' form.
Partial Public Class Frm_reppresale
    Inherits System.Windows.Forms.Form

#Region "Script Report TICKET"

    ''' <summary>
    ''' Close raises the form's normal closing events, so any closing handlers elsewhere in this
    ''' partial class still run before the form goes away.
    ''' </summary>
    Private Sub ToolStripExit_Click(sender As Object, e As EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    'Thống kê theo ngày phiếu giảo hàng
    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        ' No handler reads its button's Checked value, so each one also runs when its button is
        ' cleared. When the user picks another option, the handlers of both the cleared and the
        ' newly checked button run, and whichever runs last sets the visible layout. This mode
        ' shows only the begin and end date boxes plus the status filter.
        LbBeginday.Visible = True : LbEndday.Visible = True
        LbMultibegin.Visible = False : LbMultiend.Visible = False
        LbStgroupcode.Visible = False
        LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbStbegin.Visible = False : LbStend.Visible = False
        LbPersonbegin.Visible = False : LbPersonend.Visible = False
        LbUserbegin.Visible = False : LbUserend.Visible = False
        ' With no other filter on the right, the status label and combo take the first row (label
        ' y 85, combo y 82). Other modes push them down to the second or third row, so each
        ' handler must set their location again rather than rely on it.
        LbPresalestatus.Visible = True : LbPresalestatus.Location = New System.Drawing.Point(590, 85)
        LbYear.Visible = False
        TxtBeginday.Visible = True : TxtEndday.Visible = True
        ' Emptying the shared boxes before hiding them keeps a code typed for another mode out of
        ' the hidden boxes, where any code that reads them would still find it.
        TxtMultibegin.Text = "" : TxtMultiend.Text = ""
        TxtMultibegin.Visible = False : TxtMultiend.Visible = False
        TxtYear.Visible = False
        ComboStgroupcode.Visible = False
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = False
        ComboPresalestatus.Visible = True : ComboPresalestatus.Location = New System.Drawing.Point(697, 82)
        BtnSeekBegin.Visible = False : BtnSeekEnd.Visible = False
        BtnRefreshStgroup.Visible = False
        ' Zeroing the bar on every mode change means progress left over from an earlier run never
        ' shows next to newly chosen options.
        ProgressBar.Value = 0
    End Sub

    'Chọn theo mã phiếu bán hàng nhiều giá trị
    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        ' This layout matches the one set for RadioButton8. The shared boxes appear under
        ' LbMultibegin and LbMultiend and fill the first two rows, so the status filter drops to
        ' the third row (label y 137, combo y 134).
        LbBeginday.Visible = True : LbEndday.Visible = True
        LbMultibegin.Visible = True : LbMultiend.Visible = True
        LbStgroupcode.Visible = False
        LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbStbegin.Visible = False : LbStend.Visible = False
        LbPersonbegin.Visible = False : LbPersonend.Visible = False
        LbUserbegin.Visible = False : LbUserend.Visible = False
        LbYear.Visible = False
        LbPresalestatus.Visible = True : LbPresalestatus.Location = New System.Drawing.Point(590, 137)
        TxtBeginday.Visible = True : TxtEndday.Visible = True
        TxtMultibegin.Text = "" : TxtMultiend.Text = ""
        TxtMultibegin.Visible = True : TxtMultiend.Visible = True
        ' TxtMultibegin is moved back to the first row (y 82) here because the year-based modes
        ' RadioButton12 and RadioButton13 move it to y 56. TxtMultiend is not moved anywhere in
        ' this file, so it stays where it was last placed.
        TxtYear.Visible = False : TxtMultibegin.Location = New System.Drawing.Point(695, 82)
        ComboStgroupcode.Visible = False
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = False
        ComboPresalestatus.Visible = True : ComboPresalestatus.Location = New System.Drawing.Point(697, 134)
        BtnSeekBegin.Visible = True : BtnSeekEnd.Visible = True
        ' BtnSeekBegin sits at x 855 beside the begin box. The year modes move it up to y 54, so
        ' it is set back to y 80 here. BtnSeekEnd is shown but not repositioned.
        BtnRefreshStgroup.Visible = False : BtnSeekBegin.Location = New System.Drawing.Point(855, 80)
        ProgressBar.Value = 0
    End Sub

    'Thống kê theo loại thuế
    Private Sub RadioButton3_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton3.CheckedChanged
        ' Tax-type mode puts ComboTaxtype in the first row and the status filter in the second
        ' (label y 112, combo y 108). No range boxes or seek buttons are shown.
        LbBeginday.Visible = True : LbEndday.Visible = True
        LbMultibegin.Visible = False : LbMultiend.Visible = False
        LbStgroupcode.Visible = False
        LbTaxtype.Visible = True
        LbSaletype.Visible = False
        LbStbegin.Visible = False : LbStend.Visible = False
        LbPersonbegin.Visible = False : LbPersonend.Visible = False
        LbUserbegin.Visible = False : LbUserend.Visible = False
        LbYear.Visible = False : LbTaxtype.Location = New System.Drawing.Point(590, 85)
        LbPresalestatus.Visible = True : LbPresalestatus.Location = New System.Drawing.Point(590, 112)
        TxtBeginday.Visible = True : TxtEndday.Visible = True
        TxtMultibegin.Text = "" : TxtMultiend.Text = ""
        TxtMultibegin.Visible = False : TxtMultiend.Visible = False
        TxtYear.Visible = False
        ComboStgroupcode.Visible = False
        ComboTaxtype.Visible = True
        ComboSaletype.Visible = False : ComboTaxtype.Location = New System.Drawing.Point(697, 82)
        ComboPresalestatus.Visible = True : ComboPresalestatus.Location = New System.Drawing.Point(697, 108)
        BtnSeekBegin.Visible = False : BtnSeekEnd.Visible = False
        BtnRefreshStgroup.Visible = False
        ProgressBar.Value = 0
    End Sub


    'Thống kê theo loại bán hàng
    Private Sub RadioButton4_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton4.CheckedChanged
        ' Sale-type mode uses the same two-row layout as tax-type mode, with ComboSaletype in
        ' place of ComboTaxtype in the first row.
        LbBeginday.Visible = True : LbEndday.Visible = True
        LbMultibegin.Visible = False : LbMultiend.Visible = False
        LbStgroupcode.Visible = False
        LbTaxtype.Visible = False
        LbSaletype.Visible = True
        LbStbegin.Visible = False : LbStend.Visible = False
        LbPersonbegin.Visible = False : LbPersonend.Visible = False
        LbUserbegin.Visible = False : LbUserend.Visible = False
        LbYear.Visible = False : LbSaletype.Location = New System.Drawing.Point(590, 85)
        LbPresalestatus.Visible = True : LbPresalestatus.Location = New System.Drawing.Point(590, 112)
        TxtBeginday.Visible = True : TxtEndday.Visible = True
        TxtMultibegin.Text = "" : TxtMultiend.Text = ""
        TxtMultibegin.Visible = False : TxtMultiend.Visible = False
        TxtYear.Visible = False
        ComboStgroupcode.Visible = False
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = True : ComboSaletype.Location = New System.Drawing.Point(697, 82)
        ComboPresalestatus.Visible = True : ComboPresalestatus.Location = New System.Drawing.Point(697, 108)
        BtnSeekBegin.Visible = False : BtnSeekEnd.Visible = False
        BtnRefreshStgroup.Visible = False
        ProgressBar.Value = 0
    End Sub

    'Chọn mã nhân viên theo vùng
    Private Sub RadioButton5_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton5.CheckedChanged
        ' The shared range boxes are reused here under the LbPersonbegin and LbPersonend labels,
        ' and the status filter goes to the third row.
        LbBeginday.Visible = True : LbEndday.Visible = True
        LbMultibegin.Visible = False : LbMultiend.Visible = False
        LbStgroupcode.Visible = False
        LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbStbegin.Visible = False : LbStend.Visible = False
        LbPersonbegin.Visible = True : LbPersonend.Visible = True
        LbUserbegin.Visible = False : LbUserend.Visible = False
        LbYear.Visible = False
        ' LbPersonbegin has to be moved back to y 85 because the RadioButton13 handler moves it up
        ' to y 59 for the year layout.
        LbPresalestatus.Visible = True : LbPersonbegin.Location = New System.Drawing.Point(590, 85) : LbPersonend.Location = New System.Drawing.Point(590, 112)
        LbPresalestatus.Location = New System.Drawing.Point(590, 137)
        TxtBeginday.Visible = True : TxtEndday.Visible = True
        TxtMultibegin.Text = "" : TxtMultiend.Text = ""
        TxtMultibegin.Visible = True : TxtMultiend.Visible = True
        TxtYear.Visible = False : TxtMultibegin.Location = New System.Drawing.Point(695, 82)
        ComboStgroupcode.Visible = False
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = False
        ComboPresalestatus.Visible = True : ComboPresalestatus.Location = New System.Drawing.Point(697, 134)
        BtnSeekBegin.Visible = True : BtnSeekEnd.Visible = True
        BtnRefreshStgroup.Visible = False : BtnSeekBegin.Location = New System.Drawing.Point(855, 80)
        ProgressBar.Value = 0
    End Sub

    'Chọn mã nhân viên
    Private Sub RadioButton6_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton6.CheckedChanged
        ' This mode uses the same slots as RadioButton5 and RadioButton10. Only the labels differ:
        ' LbUserbegin and LbUserend are placed at y 85 and y 112 beside the shared boxes, and the
        ' status filter sits in the third row.
        LbBeginday.Visible = True : LbEndday.Visible = True
        LbMultibegin.Visible = False : LbMultiend.Visible = False
        LbStgroupcode.Visible = False
        LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbStbegin.Visible = False : LbStend.Visible = False
        LbPersonbegin.Visible = False : LbPersonend.Visible = False
        LbUserbegin.Visible = True : LbUserend.Visible = True
        LbYear.Visible = False
        LbPresalestatus.Visible = True : LbUserbegin.Location = New System.Drawing.Point(590, 85) : LbUserend.Location = New System.Drawing.Point(590, 112)
        LbPresalestatus.Location = New System.Drawing.Point(590, 137)
        TxtBeginday.Visible = True : TxtEndday.Visible = True
        TxtMultibegin.Text = "" : TxtMultiend.Text = ""
        TxtMultibegin.Visible = True : TxtMultiend.Visible = True
        TxtYear.Visible = False : TxtMultibegin.Location = New System.Drawing.Point(695, 82)
        ComboStgroupcode.Visible = False
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = False
        ComboPresalestatus.Visible = True : ComboPresalestatus.Location = New System.Drawing.Point(697, 134)
        BtnSeekBegin.Visible = True : BtnSeekEnd.Visible = True
        BtnRefreshStgroup.Visible = False : BtnSeekBegin.Location = New System.Drawing.Point(855, 80)
        ProgressBar.Value = 0
    End Sub

    'Thống kê theo mã trường hợp
    Private Sub RadioButton7_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton7.CheckedChanged
        ' This layout is the same as the one for RadioButton1: date range plus status in the first
        ' row, with every other filter hidden.
        LbBeginday.Visible = True : LbEndday.Visible = True
        LbMultibegin.Visible = False : LbMultiend.Visible = False
        LbStgroupcode.Visible = False
        LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbStbegin.Visible = False : LbStend.Visible = False
        LbPersonbegin.Visible = False : LbPersonend.Visible = False
        LbUserbegin.Visible = False : LbUserend.Visible = False
        LbPresalestatus.Visible = True : LbPresalestatus.Location = New System.Drawing.Point(590, 85)
        LbYear.Visible = False
        TxtBeginday.Visible = True : TxtEndday.Visible = True
        TxtMultibegin.Text = "" : TxtMultiend.Text = ""
        TxtMultibegin.Visible = False : TxtMultiend.Visible = False
        TxtYear.Visible = False
        ComboStgroupcode.Visible = False
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = False
        ComboPresalestatus.Visible = True : ComboPresalestatus.Location = New System.Drawing.Point(697, 82)
        BtnSeekBegin.Visible = False : BtnSeekEnd.Visible = False
        BtnRefreshStgroup.Visible = False
        ProgressBar.Value = 0
    End Sub

#End Region
    'theo nhieu phieuban
    Private Sub RadioButton8_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton8.CheckedChanged
        ' This produces exactly the layout of RadioButton2: the LbMultibegin and LbMultiend range
        ' in the first two rows and the status filter in the third.
        LbBeginday.Visible = True : LbEndday.Visible = True
        LbMultibegin.Visible = True : LbMultiend.Visible = True
        LbStgroupcode.Visible = False
        LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbStbegin.Visible = False : LbStend.Visible = False
        LbPersonbegin.Visible = False : LbPersonend.Visible = False
        LbUserbegin.Visible = False : LbUserend.Visible = False
        LbYear.Visible = False
        LbPresalestatus.Visible = True : LbPresalestatus.Location = New System.Drawing.Point(590, 137)
        TxtBeginday.Visible = True : TxtEndday.Visible = True
        TxtMultibegin.Text = "" : TxtMultiend.Text = ""
        TxtMultibegin.Visible = True : TxtMultiend.Visible = True
        TxtYear.Visible = False : TxtMultibegin.Location = New System.Drawing.Point(695, 82)
        ComboStgroupcode.Visible = False
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = False
        ComboPresalestatus.Visible = True : ComboPresalestatus.Location = New System.Drawing.Point(697, 134)
        BtnSeekBegin.Visible = True : BtnSeekEnd.Visible = True
        BtnRefreshStgroup.Visible = False : BtnSeekBegin.Location = New System.Drawing.Point(855, 80)
        ProgressBar.Value = 0
    End Sub
    'Thống kê theo kho
    Private Sub RadioButton9_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton9.CheckedChanged
        ' Warehouse-group mode is the only one that shows BtnRefreshStgroup, placed at x 857
        ' beside ComboStgroupcode in the first row. The status filter takes the second row.
        LbBeginday.Visible = True : LbEndday.Visible = True
        LbMultibegin.Visible = False : LbMultiend.Visible = False
        LbStgroupcode.Visible = True
        LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbStbegin.Visible = False : LbStend.Visible = False
        LbPersonbegin.Visible = False : LbPersonend.Visible = False
        LbUserbegin.Visible = False : LbUserend.Visible = False
        LbYear.Visible = False : LbStgroupcode.Location = New System.Drawing.Point(590, 85)
        LbPresalestatus.Visible = True : LbPresalestatus.Location = New System.Drawing.Point(590, 112)
        TxtBeginday.Visible = True : TxtEndday.Visible = True
        TxtMultibegin.Text = "" : TxtMultiend.Text = ""
        TxtMultibegin.Visible = False : TxtMultiend.Visible = False
        TxtYear.Visible = False
        ComboStgroupcode.Visible = True
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = False : ComboStgroupcode.Location = New System.Drawing.Point(697, 82)
        ComboPresalestatus.Visible = True : ComboPresalestatus.Location = New System.Drawing.Point(697, 108)
        BtnSeekBegin.Visible = False : BtnSeekEnd.Visible = False
        BtnRefreshStgroup.Visible = True : BtnRefreshStgroup.Location = New System.Drawing.Point(857, 80)
        ProgressBar.Value = 0
    End Sub
    'thống kê theo sp
    Private Sub RadioButton10_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton10.CheckedChanged
        ' Product range mode reuses the shared boxes under LbStbegin and LbStend, with the status
        ' filter in the third row.
        LbBeginday.Visible = True : LbEndday.Visible = True
        LbMultibegin.Visible = False : LbMultiend.Visible = False
        LbStgroupcode.Visible = False
        LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbStbegin.Visible = True : LbStend.Visible = True
        LbPersonbegin.Visible = False : LbPersonend.Visible = False
        LbUserbegin.Visible = False : LbUserend.Visible = False
        LbYear.Visible = False
        ' LbStbegin must go back to y 85 because the RadioButton12 handler moves it to y 59 when
        ' it stacks it under the year row.
        LbPresalestatus.Visible = True : LbStbegin.Location = New System.Drawing.Point(590, 85) : LbStend.Location = New System.Drawing.Point(590, 112)
        LbPresalestatus.Location = New System.Drawing.Point(590, 137)
        TxtBeginday.Visible = True : TxtEndday.Visible = True
        TxtMultibegin.Text = "" : TxtMultiend.Text = ""
        TxtMultibegin.Visible = True : TxtMultiend.Visible = True
        TxtYear.Visible = False : TxtMultibegin.Location = New System.Drawing.Point(695, 82)
        ComboStgroupcode.Visible = False
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = False
        ComboPresalestatus.Visible = True : ComboPresalestatus.Location = New System.Drawing.Point(697, 134)
        BtnSeekBegin.Visible = True : BtnSeekEnd.Visible = True
        BtnRefreshStgroup.Visible = False : BtnSeekBegin.Location = New System.Drawing.Point(855, 80)
        ProgressBar.Value = 0
    End Sub
    'báo cáo theo mã phiếu bán hàng Bán hàng theo tháng
    Private Sub RadioButton11_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton11.CheckedChanged
        ' Modes RadioButton11 through RadioButton14 are the only ones that hide the date boxes and
        ' the status filter. Their filters move up to start at the top row (y 30/33). This mode
        ' shows only the year.
        LbBeginday.Visible = False : LbEndday.Visible = False
        LbMultibegin.Visible = False : LbMultiend.Visible = False
        LbStgroupcode.Visible = False
        LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbStbegin.Visible = False : LbStend.Visible = False
        LbPersonbegin.Visible = False : LbPersonend.Visible = False
        LbUserbegin.Visible = False : LbUserend.Visible = False
        LbYear.Visible = True
        ' The year label and box get their location set in every year mode even though the value
        ' is always y 33 and y 30, so each handler sets its own layout without relying on the one
        ' before it.
        LbPresalestatus.Visible = False : LbYear.Location = New System.Drawing.Point(590, 33)
        TxtBeginday.Visible = False : TxtEndday.Visible = False
        TxtMultibegin.Text = "" : TxtMultiend.Text = ""
        TxtMultibegin.Visible = False : TxtMultiend.Visible = False
        TxtYear.Visible = True : TxtYear.Location = New System.Drawing.Point(697, 30)
        ComboStgroupcode.Visible = False
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = False
        ComboPresalestatus.Visible = False
        BtnSeekBegin.Visible = False : BtnSeekEnd.Visible = False
        BtnRefreshStgroup.Visible = False
        ProgressBar.Value = 0
    End Sub
    'Báo cáo theo mã sản phẩm Bán hàng theo tháng :
    Private Sub RadioButton12_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton12.CheckedChanged
        ' This mode pairs the year with a single code: only TxtMultibegin is shown, under the
        ' LbStbegin label, and TxtMultiend and BtnSeekEnd stay hidden.
        LbBeginday.Visible = False : LbEndday.Visible = False
        LbMultibegin.Visible = False : LbMultiend.Visible = False
        LbStgroupcode.Visible = False
        LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbStbegin.Visible = True : LbStend.Visible = False
        LbPersonbegin.Visible = False : LbPersonend.Visible = False
        LbUserbegin.Visible = False : LbUserend.Visible = False
        LbYear.Visible = True
        LbPresalestatus.Visible = False : LbYear.Location = New System.Drawing.Point(590, 33) : LbStbegin.Location = New System.Drawing.Point(590, 59)
        TxtBeginday.Visible = False : TxtEndday.Visible = False
        TxtMultibegin.Text = "" : TxtMultiend.Text = ""
        TxtMultibegin.Visible = True : TxtMultiend.Visible = False
        ' TxtMultibegin moves to the second row (y 56) under the year box. This is why every range
        ' mode sets it back to y 82.
        TxtYear.Visible = True : TxtYear.Location = New System.Drawing.Point(697, 30) : TxtMultibegin.Location = New System.Drawing.Point(695, 56)
        ComboStgroupcode.Visible = False
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = False
        ComboPresalestatus.Visible = False
        BtnSeekBegin.Visible = True : BtnSeekEnd.Visible = False
        ' BtnSeekBegin follows TxtMultibegin up to y 54 so it stays level with the single code
        ' box.
        BtnRefreshStgroup.Visible = False : BtnSeekBegin.Location = New System.Drawing.Point(855, 54)
        ProgressBar.Value = 0
    End Sub
    '3. Thống kê bán hàng theo nhân viên theo năm:
    Private Sub RadioButton13_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton13.CheckedChanged
        ' This layout matches RadioButton12 except that the single code box is labelled by
        ' LbPersonbegin, moved to y 59. The RadioButton5 handler later moves that label back to y
        ' 85.
        LbBeginday.Visible = False : LbEndday.Visible = False
        LbMultibegin.Visible = False : LbMultiend.Visible = False
        LbStgroupcode.Visible = False
        LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbStbegin.Visible = False : LbStend.Visible = False
        LbPersonbegin.Visible = True : LbPersonend.Visible = False
        LbUserbegin.Visible = False : LbUserend.Visible = False
        LbYear.Visible = True
        LbPresalestatus.Visible = False : LbYear.Location = New System.Drawing.Point(590, 33) : LbPersonbegin.Location = New System.Drawing.Point(590, 59)
        TxtBeginday.Visible = False : TxtEndday.Visible = False
        TxtMultibegin.Text = "" : TxtMultiend.Text = ""
        TxtMultibegin.Visible = True : TxtMultiend.Visible = False
        TxtYear.Visible = True : TxtYear.Location = New System.Drawing.Point(697, 30) : TxtMultibegin.Location = New System.Drawing.Point(695, 56)
        ComboStgroupcode.Visible = False
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = False
        ComboPresalestatus.Visible = False
        BtnSeekBegin.Visible = True : BtnSeekEnd.Visible = False
        BtnRefreshStgroup.Visible = False : BtnSeekBegin.Location = New System.Drawing.Point(855, 54)
        ProgressBar.Value = 0
    End Sub

    'báo Thống kê bán hàng theo khu vực theo năm
    Private Sub RadioButton14_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton14.CheckedChanged
        ' This layout is the same as the one for RadioButton11: only the year label and box are
        ' shown in the top row, and every other filter is hidden and its shared box emptied.
        LbBeginday.Visible = False : LbEndday.Visible = False
        LbMultibegin.Visible = False : LbMultiend.Visible = False
        LbStgroupcode.Visible = False
        LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbStbegin.Visible = False : LbStend.Visible = False
        LbPersonbegin.Visible = False : LbPersonend.Visible = False
        LbUserbegin.Visible = False : LbUserend.Visible = False
        LbYear.Visible = True
        LbPresalestatus.Visible = False : LbYear.Location = New System.Drawing.Point(590, 33)
        TxtBeginday.Visible = False : TxtEndday.Visible = False
        TxtMultibegin.Text = "" : TxtMultiend.Text = ""
        TxtMultibegin.Visible = False : TxtMultiend.Visible = False
        TxtYear.Visible = True : TxtYear.Location = New System.Drawing.Point(697, 30)
        ComboStgroupcode.Visible = False
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = False
        ComboPresalestatus.Visible = False
        BtnSeekBegin.Visible = False : BtnSeekEnd.Visible = False
        BtnRefreshStgroup.Visible = False
        ProgressBar.Value = 0
    End Sub
End Class
