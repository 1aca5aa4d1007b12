' Drives a report-options form in which twelve radio buttons each pick a report kind, and each
' button's CheckedChanged handler shows, hides, clears and moves the same shared set of labels,
' text boxes, combos and buttons so that only the inputs for that report are on screen. The two
' seek buttons then open a modal lookup dialog chosen by which report group is checked (AR codes,
' AP codes or stock codes). After the dialog closes they copy the shared
' myModule.myFormParameterStrA value into the begin or end text box. The methods keep no fields of
' their own: all state sits in the controls' Visible, Location and Text values and in myModule,
' and the AR refresh button passes control to SetArgroupcode.
Partial Public Class Frm_repbasiccode
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripExit_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sets the base AR layout: begin and end code boxes with their seek buttons, the AR group
    ''' combo and the AR refresh button, with every AP, month, year, paper-size and stock control
    ''' hidden. The handler never tests RadioButton1.Checked, so it also runs when this button is
    ''' cleared. The layout left on screen is therefore the one from whichever handler runs last
    ''' during a switch.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton1.CheckedChanged
        '================================ AR TRANSACTION ======================================================

        LbMultibegin.Visible = True : LbMultiend.Visible = True : LbArgroupcode.Visible = True
        LbArlevel.Visible = False : LbApgroupcode.Visible = False : LbAplevel.Visible = False : LbApcodebegin.Visible = False : LbApcodeend.Visible = False : LbMonth.Visible = False : LbMonthexp.Visible = False

        ' Both code boxes are emptied on every switch because AR, AP and stock codes share these
        ' same two text boxes, so a range picked for one report kind is not kept for another.
        TxtMultibegin.Text = "" : TxtMultiend.Text = "" : TxtMultibegin.Visible = True : TxtMultiend.Visible = True
        ComboMonth.Visible = False

        ComboApgroupcode.Visible = False
        ComboArgroupcode.Visible = True
        ComboAplevel.Visible = False
        ComboArlevel.Visible = False

        ' Only one of the two group refresh buttons is shown, the one that matches the visible
        ' group combo. Here that is the AR one, and the AP handlers reverse it.
        BtnSeekBegin.Visible = True : BtnSeekEnd.Visible = True : BtnRefreshAr.Visible = True : BtnRefreshAp.Visible = False
        LbPapersize.Visible = False : ComboPapersize.Visible = False : LbMonthbegin.Visible = False : LbMonthend.Visible = False
        ComboMonthend.Visible = False : TxtYear.Visible = False : TxtYearend.Visible = False
        ComboStgroupcode.Visible = False : ComboStcount.Visible = False : LbStgroupcode.Visible = False : LbStcount.Visible = False
        BtnRefresh.Visible = False : BtnRefreshstitem.Visible = False : LbStcode.Visible = False
    End Sub

    ''' <summary>
    ''' Gives the AR transaction layout plus a month picker on the fourth row. LbMonth goes to y 109
    ''' and ComboMonth to y 106, the same 3-pixel label/combo offset this form uses on every row
    ''' (82/79 for the AP group pair).
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton2.CheckedChanged
        '================================ AR LEDGER ===========================================================

        LbMultibegin.Visible = True : LbMultiend.Visible = True : LbArgroupcode.Visible = True
        LbArlevel.Visible = False : LbApgroupcode.Visible = False : LbAplevel.Visible = False : LbApcodebegin.Visible = False : LbApcodeend.Visible = False : LbMonth.Visible = True : LbMonth.Location = New Point(572, 109) : LbMonthexp.Visible = False

        TxtMultibegin.Text = "" : TxtMultiend.Text = "" : TxtMultibegin.Visible = True : TxtMultiend.Visible = True
        ' Defaults to the current month by index, so in March (Month = 3) item 2 is selected. The
        ' combo must hold at least Month items, or setting SelectedIndex throws
        ' ArgumentOutOfRangeException.
        ComboMonth.SelectedIndex = Date.Now.Month - 1 : ComboMonth.Visible = True

        ComboApgroupcode.Visible = False
        ComboArgroupcode.Visible = True
        ComboAplevel.Visible = False
        ComboArlevel.Visible = False

        ComboMonth.Location = New Point(669, 106)
        BtnSeekBegin.Visible = True : BtnSeekEnd.Visible = True : BtnRefreshAr.Visible = True : BtnRefreshAp.Visible = False
        LbPapersize.Visible = False : ComboPapersize.Visible = False : LbMonthbegin.Visible = False : LbMonthend.Visible = False
        ComboMonthend.Visible = False : TxtYear.Visible = False : TxtYearend.Visible = False
        ComboStgroupcode.Visible = False : ComboStcount.Visible = False : LbStgroupcode.Visible = False : LbStcount.Visible = False
        BtnRefresh.Visible = False : BtnRefreshstitem.Visible = False : LbStcode.Visible = False

    End Sub

    ''' <summary>
    ''' Produces exactly the same layout as RadioButton1. The two differ only in which button is
    ''' checked, which the seek handlers and other readers of the radio state test.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton3.CheckedChanged
        '================================ AR CUSTOMER =========================================================

        LbMultibegin.Visible = True : LbMultiend.Visible = True : LbArgroupcode.Visible = True
        LbArlevel.Visible = False : LbApgroupcode.Visible = False : LbAplevel.Visible = False : LbApcodebegin.Visible = False : LbApcodeend.Visible = False : LbMonth.Visible = False : LbMonthexp.Visible = False

        TxtMultibegin.Text = "" : TxtMultiend.Text = "" : TxtMultibegin.Visible = True : TxtMultiend.Visible = True
        ComboMonth.Visible = False

        ComboApgroupcode.Visible = False
        ComboArgroupcode.Visible = True
        ComboAplevel.Visible = False
        ComboArlevel.Visible = False

        BtnSeekBegin.Visible = True : BtnSeekEnd.Visible = True : BtnRefreshAr.Visible = True : BtnRefreshAp.Visible = False
        LbPapersize.Visible = False : ComboPapersize.Visible = False : LbMonthbegin.Visible = False : LbMonthend.Visible = False
        ComboMonthend.Visible = False : TxtYear.Visible = False : TxtYearend.Visible = False
        ComboStgroupcode.Visible = False : ComboStcount.Visible = False : LbStgroupcode.Visible = False : LbStcount.Visible = False
        BtnRefresh.Visible = False : BtnRefreshstitem.Visible = False : LbStcode.Visible = False

    End Sub

    ''' <summary>
    ''' Gives the AR transaction layout plus the AR level picker. The level label and combo take the
    ''' fourth-row slot (572,109)/(669,106) that the month pair uses in the ledger layout, which
    ''' works because only one of the two pairs is visible at a time.
    ''' </summary>
    Private Sub RadioButton4_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton4.CheckedChanged
        '================================ AR GROUPCODE ========================================================

        LbMultibegin.Visible = True : LbMultiend.Visible = True : LbArgroupcode.Visible = True
        LbArlevel.Visible = True : LbApgroupcode.Visible = False : LbAplevel.Visible = False : LbApcodebegin.Visible = False : LbApcodeend.Visible = False : LbMonth.Visible = False : LbArlevel.Location = New Point(572, 109) : LbMonthexp.Visible = False

        TxtMultibegin.Text = "" : TxtMultiend.Text = "" : TxtMultibegin.Visible = True : TxtMultiend.Visible = True
        ComboMonth.Visible = False

        ComboApgroupcode.Visible = False
        ComboArgroupcode.Visible = True
        ComboAplevel.Visible = False
        ComboArlevel.Visible = True

        ComboArlevel.Location = New Point(669, 106)
        BtnSeekBegin.Visible = True : BtnSeekEnd.Visible = True : BtnRefreshAr.Visible = True : BtnRefreshAp.Visible = False
        LbPapersize.Visible = False : ComboPapersize.Visible = False : LbMonthbegin.Visible = False : LbMonthend.Visible = False
        ComboMonthend.Visible = False : TxtYear.Visible = False : TxtYearend.Visible = False
        ComboStgroupcode.Visible = False : ComboStcount.Visible = False : LbStgroupcode.Visible = False : LbStcount.Visible = False
        BtnRefresh.Visible = False : BtnRefreshstitem.Visible = False : LbStcode.Visible = False

    End Sub

    ''' <summary>
    ''' Same layout as AR transaction and AR customer; only the checked button tells these reports
    ''' apart.
    ''' </summary>
    Private Sub RadioButton5_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton5.CheckedChanged
        '================================ AR COSTCENTER =======================================================


        LbMultibegin.Visible = True : LbMultiend.Visible = True : LbArgroupcode.Visible = True
        LbArlevel.Visible = False : LbApgroupcode.Visible = False : LbAplevel.Visible = False : LbApcodebegin.Visible = False : LbApcodeend.Visible = False : LbMonth.Visible = False : LbMonthexp.Visible = False

        TxtMultibegin.Text = "" : TxtMultiend.Text = "" : TxtMultibegin.Visible = True : TxtMultiend.Visible = True
        ComboMonth.Visible = False

        ComboApgroupcode.Visible = False
        ComboArgroupcode.Visible = True
        ComboAplevel.Visible = False
        ComboArlevel.Visible = False

        BtnSeekBegin.Visible = True : BtnSeekEnd.Visible = True : BtnRefreshAr.Visible = True : BtnRefreshAp.Visible = False
        LbPapersize.Visible = False : ComboPapersize.Visible = False : LbMonthbegin.Visible = False : LbMonthend.Visible = False
        ComboMonthend.Visible = False : TxtYear.Visible = False : TxtYearend.Visible = False
        ComboStgroupcode.Visible = False : ComboStcount.Visible = False : LbStgroupcode.Visible = False : LbStcount.Visible = False
        BtnRefresh.Visible = False : BtnRefreshstitem.Visible = False : LbStcode.Visible = False

    End Sub

    ''' <summary>
    ''' Switches to the AP layout. It keeps the same TxtMultibegin/TxtMultiend boxes but hides their
    ''' AR labels and shows LbApcodebegin and LbApcodeend instead, placed on rows y 30 and 56. The
    ''' AP group label goes to row y 82.
    ''' </summary>
    Private Sub RadioButton6_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton6.CheckedChanged
        '================================ AP TRANSACTION =======================================================

        LbMultibegin.Visible = False : LbMultiend.Visible = False : LbArgroupcode.Visible = False
        LbArlevel.Visible = False : LbApgroupcode.Visible = True : LbAplevel.Visible = False : LbApcodebegin.Visible = True : LbApcodeend.Visible = True : LbMonth.Visible = False

        LbApcodebegin.Location = New Point(572, 30) : LbApcodeend.Location = New Point(572, 56) : LbApgroupcode.Location = New Point(572, 82)
        LbMonthexp.Visible = False

        ' The code boxes stay visible but are cleared, so a code picked in an AR layout does not
        ' carry into the AP range.
        TxtMultibegin.Text = "" : TxtMultiend.Text = "" : TxtMultibegin.Visible = True : TxtMultiend.Visible = True
        ComboMonth.Visible = False

        ComboApgroupcode.Visible = True
        ComboArgroupcode.Visible = False
        ComboAplevel.Visible = False
        ComboArlevel.Visible = False

        ' Puts the AP group combo at y 79, three pixels above its label at 82, so the pair lines
        ' up the same way as the other rows.
        ComboApgroupcode.Location = New Point(669, 79)
        BtnSeekBegin.Visible = True : BtnSeekEnd.Visible = True : BtnRefreshAr.Visible = False : BtnRefreshAp.Visible = True
        ' Places the AP refresh button to the right of the AP group combo on that row (x 829, y
        ' 77).
        BtnRefreshAp.Location = New Point(829, 77)
        LbPapersize.Visible = False : ComboPapersize.Visible = False : LbMonthbegin.Visible = False : LbMonthend.Visible = False
        ComboMonthend.Visible = False : TxtYear.Visible = False : TxtYearend.Visible = False
        ComboStgroupcode.Visible = False : ComboStcount.Visible = False : LbStgroupcode.Visible = False : LbStcount.Visible = False
        BtnRefresh.Visible = False : BtnRefreshstitem.Visible = False : LbStcode.Visible = False

    End Sub

    ''' <summary>
    ''' Gives the AP transaction layout plus the month row. LbMonth at (572,109) and ComboMonth at
    ''' (669,106) use the same fourth-row slot as the AR ledger.
    ''' </summary>
    Private Sub RadioButton7_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton7.CheckedChanged
        '================================ AP LEDGER ===========================================================

        LbMultibegin.Visible = False : LbMultiend.Visible = False : LbArgroupcode.Visible = False
        LbArlevel.Visible = False : LbApgroupcode.Visible = True : LbAplevel.Visible = False : LbApcodebegin.Visible = True : LbApcodeend.Visible = True : LbMonth.Visible = True

        LbApcodebegin.Location = New Point(572, 30) : LbApcodeend.Location = New Point(572, 56)
        LbApgroupcode.Location = New Point(572, 82) : LbMonth.Location = New Point(572, 109)
        LbMonthexp.Visible = False

        TxtMultibegin.Text = "" : TxtMultiend.Text = "" : TxtMultibegin.Visible = True : TxtMultiend.Visible = True
        ' Same current-month default as the AR ledger: index Month - 1, for example 11 in
        ' December.
        ComboMonth.SelectedIndex = Date.Now.Month - 1 : ComboMonth.Visible = True

        ComboApgroupcode.Visible = True
        ComboArgroupcode.Visible = False
        ComboAplevel.Visible = False
        ComboArlevel.Visible = False

        ComboApgroupcode.Location = New Point(669, 79) : ComboMonth.Location = New Point(669, 106)
        BtnSeekBegin.Visible = True : BtnSeekEnd.Visible = True : BtnRefreshAr.Visible = False : BtnRefreshAp.Visible = True
        BtnRefreshAp.Location = New Point(829, 77)
        LbPapersize.Visible = False : ComboPapersize.Visible = False : LbMonthbegin.Visible = False : LbMonthend.Visible = False
        ComboMonthend.Visible = False : TxtYear.Visible = False : TxtYearend.Visible = False
        ComboStgroupcode.Visible = False : ComboStcount.Visible = False : LbStgroupcode.Visible = False : LbStcount.Visible = False
        BtnRefresh.Visible = False : BtnRefreshstitem.Visible = False : LbStcode.Visible = False

    End Sub

    ''' <summary>
    ''' Gives the AP transaction layout plus the AP level picker. LbAplevel and ComboAplevel take
    ''' the fourth-row slot, so level and month never show together.
    ''' </summary>
    Private Sub RadioButton8_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton8.CheckedChanged
        '================================ AP GROUPCODE ========================================================

        LbMultibegin.Visible = False : LbMultiend.Visible = False : LbArgroupcode.Visible = False
        LbArlevel.Visible = False : LbApgroupcode.Visible = True : LbAplevel.Visible = True : LbApcodebegin.Visible = True : LbApcodeend.Visible = True : LbMonth.Visible = False

        LbApcodebegin.Location = New Point(572, 30) : LbApcodeend.Location = New Point(572, 56)
        LbApgroupcode.Location = New Point(572, 82) : LbAplevel.Location = New Point(572, 109)
        LbMonthexp.Visible = False

        TxtMultibegin.Text = "" : TxtMultiend.Text = "" : TxtMultibegin.Visible = True : TxtMultiend.Visible = True
        ComboMonth.Visible = False

        ComboApgroupcode.Visible = True
        ComboArgroupcode.Visible = False
        ComboAplevel.Visible = True
        ComboArlevel.Visible = False

        ComboApgroupcode.Location = New Point(669, 79) : ComboAplevel.Location = New Point(669, 106)
        BtnSeekBegin.Visible = True : BtnSeekEnd.Visible = True : BtnRefreshAr.Visible = False : BtnRefreshAp.Visible = True
        BtnRefreshAp.Location = New Point(829, 77)
        LbPapersize.Visible = False : ComboPapersize.Visible = False : LbMonthbegin.Visible = False : LbMonthend.Visible = False
        ComboMonthend.Visible = False : TxtYear.Visible = False : TxtYearend.Visible = False
        ComboStgroupcode.Visible = False : ComboStcount.Visible = False : LbStgroupcode.Visible = False : LbStcount.Visible = False
        BtnRefresh.Visible = False : BtnRefreshstitem.Visible = False : LbStcode.Visible = False

    End Sub

    ''' <summary>
    ''' Same as the AR transaction layout except that the paper-size label and combo are shown. This
    ''' is the only handler that makes ComboPapersize visible.
    ''' </summary>
    Private Sub RadioButton9_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton9.CheckedChanged
        '================================ AR RECEIVED =========================================================

        LbMultibegin.Visible = True : LbMultiend.Visible = True : LbArgroupcode.Visible = True
        LbArlevel.Visible = False : LbApgroupcode.Visible = False : LbAplevel.Visible = False : LbApcodebegin.Visible = False : LbApcodeend.Visible = False : LbMonth.Visible = False : LbMonthexp.Visible = False

        TxtMultibegin.Text = "" : TxtMultiend.Text = "" : TxtMultibegin.Visible = True : TxtMultiend.Visible = True
        ComboMonth.Visible = False

        ComboApgroupcode.Visible = False
        ComboArgroupcode.Visible = True
        ComboAplevel.Visible = False
        ComboArlevel.Visible = False

        BtnSeekBegin.Visible = True : BtnSeekEnd.Visible = True : BtnRefreshAr.Visible = True : BtnRefreshAp.Visible = False
        LbPapersize.Visible = True : ComboPapersize.Visible = True : LbMonthbegin.Visible = False : LbMonthend.Visible = False : ComboMonthend.Visible = False
        TxtYear.Visible = False : TxtYearend.Visible = False
        ComboStgroupcode.Visible = False : ComboStcount.Visible = False : LbStgroupcode.Visible = False : LbStcount.Visible = False
        BtnRefresh.Visible = False : BtnRefreshstitem.Visible = False : LbStcode.Visible = False

    End Sub

    ''' <summary>
    ''' Period layout: the code range, seek buttons and all group and level controls are hidden. Two
    ''' year boxes and two month combos form a start/end period instead.
    ''' </summary>
    Private Sub RadioButton10_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton10.CheckedChanged
        '================================ SALES SUMMARY BY PERIOD ===============================================

        LbMultibegin.Visible = False : LbMultiend.Visible = False : LbArgroupcode.Visible = False
        LbArlevel.Visible = False : LbApgroupcode.Visible = False : LbAplevel.Visible = False : LbApcodebegin.Visible = False : LbApcodeend.Visible = False : LbMonth.Visible = False

        LbMonth.Location = New Point(572, 109)
        LbMonthbegin.Visible = True : LbMonthend.Visible = True : LbMonthexp.Visible = False
        TxtMultibegin.Text = "" : TxtMultiend.Text = "" : TxtMultibegin.Visible = False : TxtMultiend.Visible = False
        TxtYear.Visible = True : TxtYearend.Visible = True
        ' Both month combos default to the current month, so the default period covers one month:
        ' in March both indexes are 2.
        ComboMonth.SelectedIndex = Date.Now.Month - 1 : ComboMonth.Visible = True
        ComboMonthend.SelectedIndex = Date.Now.Month - 1 : ComboMonthend.Visible = True

        ComboApgroupcode.Visible = False
        ComboArgroupcode.Visible = False
        ComboAplevel.Visible = False
        ComboArlevel.Visible = False

        ' ComboMonth moves to the top row (y 27) because the code boxes that use the upper rows
        ' are hidden here. ComboMonthend keeps its designer position.
        ComboMonth.Location = New Point(669, 27)
        ' With the seek buttons hidden, their click handlers cannot run while a sales summary is
        ' selected; neither handler has a branch for RadioButton10 or RadioButton11.
        BtnSeekBegin.Visible = False : BtnSeekEnd.Visible = False : BtnRefreshAr.Visible = False : BtnRefreshAp.Visible = False
        BtnRefreshAp.Location = New Point(829, 77)
        LbPapersize.Visible = False : ComboPapersize.Visible = False
        ComboStgroupcode.Visible = False : ComboStcount.Visible = False : LbStgroupcode.Visible = False : LbStcount.Visible = False
        BtnRefresh.Visible = False : BtnRefreshstitem.Visible = False : LbStcode.Visible = False

    End Sub

    ''' <summary>
    ''' Single-period layout: one year box and ComboMonth, labelled by LbMonthexp, with the end-year
    ''' box and end-month combo hidden.
    ''' </summary>
    Private Sub RadioButton11_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton11.CheckedChanged
        '================================ SALES SUMMARY BY ITEM ===================================================

        LbMultibegin.Visible = False : LbMultiend.Visible = False : LbArgroupcode.Visible = False
        LbArlevel.Visible = False : LbApgroupcode.Visible = False : LbAplevel.Visible = False : LbApcodebegin.Visible = False : LbApcodeend.Visible = False : LbMonth.Visible = False
        LbMonthbegin.Visible = False : LbMonthend.Visible = False : LbMonthexp.Visible = True

        ' LbMonthexp at (572,30) sits beside ComboMonth at (669,27) on the top row, with the usual
        ' 3-pixel offset.
        LbMonthexp.Location = New Point(572, 30)
        TxtMultibegin.Text = "" : TxtMultiend.Text = "" : TxtMultibegin.Visible = False : TxtMultiend.Visible = False
        TxtYear.Visible = True : TxtYearend.Visible = False
        ComboMonth.SelectedIndex = Date.Now.Month - 1 : ComboMonth.Visible = True
        ' ComboMonthend is hidden but is still set to the current month, so it matches ComboMonth
        ' while this layout is shown.
        ComboMonthend.SelectedIndex = Date.Now.Month - 1 : ComboMonthend.Visible = False

        ComboApgroupcode.Visible = False
        ComboArgroupcode.Visible = False
        ComboAplevel.Visible = False
        ComboArlevel.Visible = False

        ComboMonth.Location = New Point(669, 27)
        BtnSeekBegin.Visible = False : BtnSeekEnd.Visible = False : BtnRefreshAr.Visible = False : BtnRefreshAp.Visible = False
        BtnRefreshAp.Location = New Point(829, 77)
        LbPapersize.Visible = False : ComboPapersize.Visible = False
        ComboStgroupcode.Visible = False : ComboStcount.Visible = False : LbStgroupcode.Visible = False : LbStcount.Visible = False
        BtnRefresh.Visible = False : BtnRefreshstitem.Visible = False : LbStcode.Visible = False

    End Sub

    ''' <summary>
    ''' Stock layout: the code boxes and seek buttons stay, but only LbMultiend and LbStcode label
    ''' them, and the stock group and count combos appear with their labels and both stock refresh
    ''' buttons. No Location is set here, so these controls keep their designer positions.
    ''' </summary>
    Private Sub RadioButton12_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton12.CheckedChanged
        '================================ STOCK OPNAME ==============================================================

        LbMultibegin.Visible = False : LbMultiend.Visible = True : LbArgroupcode.Visible = False
        LbArlevel.Visible = False : LbApgroupcode.Visible = False : LbAplevel.Visible = False : LbApcodebegin.Visible = False : LbApcodeend.Visible = False : LbMonth.Visible = False : LbMonthexp.Visible = False

        TxtMultibegin.Text = "" : TxtMultiend.Text = "" : TxtMultibegin.Visible = True : TxtMultiend.Visible = True
        ComboMonth.Visible = False

        ComboApgroupcode.Visible = False
        ComboArgroupcode.Visible = False
        ComboAplevel.Visible = False
        ComboArlevel.Visible = False

        BtnSeekBegin.Visible = True : BtnSeekEnd.Visible = True : BtnRefreshAr.Visible = False : BtnRefreshAp.Visible = False
        LbPapersize.Visible = False : ComboPapersize.Visible = False : LbMonthbegin.Visible = False : LbMonthend.Visible = False
        ComboMonthend.Visible = False : TxtYear.Visible = False : TxtYearend.Visible = False
        ComboStgroupcode.Visible = True : ComboStcount.Visible = True : LbStgroupcode.Visible = True : LbStcount.Visible = True
        BtnRefresh.Visible = True : BtnRefreshstitem.Visible = True : LbStcode.Visible = True

    End Sub

    ''' <summary>
    ''' Opens the lookup that matches the checked report group. The three tests name disjoint
    ''' buttons (1–5 and 9, then 6–8, then 12), so with one button checked only one dialog opens.
    ''' </summary>
    Private Sub BtnSeekBegin_Click(sender As Object, e As EventArgs) Handles BtnSeekBegin.Click
        If RadioButton1.Checked = True Or RadioButton2.Checked = True Or _
           RadioButton3.Checked = True Or RadioButton4.Checked = True Or _
           RadioButton5.Checked = True Or RadioButton9.Checked = True Then
            Dim MyFrmArcode As New Frm_seekarcode
            ' Only the two myFormSize values "ORG" and "FHD" are handled. "ORG" places the dialog
            ' at the shared screen coordinates, "FHD" centers it, and any other value leaves the
            ' dialog's own start position.
            If myModule.myFormSize = "ORG" Then MyFrmArcode.Location = New Point(myModule.myScreenX, myModule.myScreenY)
            If myModule.myFormSize = "FHD" Then MyFrmArcode.StartPosition = FormStartPosition.CenterScreen
            ' ShowDialog(Me) blocks until the lookup closes, so the shared parameter is read only
            ' after the user has finished picking.
            MyFrmArcode.ShowDialog(Me)
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
            ' once it is no longer needed.
            MyFrmArcode.Dispose()
        End If

        If RadioButton6.Checked = True Or RadioButton7.Checked = True Or RadioButton8.Checked = True Then
            Dim MyFrmApcode As New Frm_seekapcode
            If myModule.myFormSize = "ORG" Then MyFrmApcode.Location = New Point(myModule.myScreenX, myModule.myScreenY)
            If myModule.myFormSize = "FHD" Then MyFrmApcode.StartPosition = FormStartPosition.CenterScreen
            MyFrmApcode.ShowDialog(Me)
            MyFrmApcode.Dispose()
        End If

        If RadioButton12.Checked = True Then
            Dim MyFrmStcode As New Frm_seekstcode
            If myModule.myFormSize = "ORG" Then MyFrmStcode.Location = New Point(myModule.myScreenX, myModule.myScreenY)
            If myModule.myFormSize = "FHD" Then MyFrmStcode.StartPosition = FormStartPosition.CenterScreen
            MyFrmStcode.ShowDialog(Me)
            MyFrmStcode.Dispose()
        End If

        ' Runs after whichever branch ran. A Nothing, empty or all-space value in the shared field
        ' leaves TxtMultibegin unchanged, because VB's Trim returns an empty string for all three.
        If Trim(myModule.myFormParameterStrA).Length > 0 Then TxtMultibegin.Text = myModule.myFormParameterStrA
    End Sub

    ''' <summary>
    ''' Mirror of BtnSeekBegin_Click with the same group-to-dialog choice. The only difference is
    ''' that the picked value goes into the end box, so the two handlers must be kept in step.
    ''' </summary>
    Private Sub BtnSeekEnd_Click(sender As Object, e As EventArgs) Handles BtnSeekEnd.Click
        If RadioButton1.Checked = True Or RadioButton2.Checked = True Or _
           RadioButton3.Checked = True Or RadioButton4.Checked = True Or _
           RadioButton5.Checked = True Or RadioButton9.Checked = True Then
            Dim MyFrmArcode As New Frm_seekarcode
            If myModule.myFormSize = "ORG" Then MyFrmArcode.Location = New Point(myModule.myScreenX, myModule.myScreenY)
            If myModule.myFormSize = "FHD" Then MyFrmArcode.StartPosition = FormStartPosition.CenterScreen
            MyFrmArcode.ShowDialog(Me)
            MyFrmArcode.Dispose()
        End If

        If RadioButton6.Checked = True Or RadioButton7.Checked = True Or RadioButton8.Checked = True Then
            Dim MyFrmApcode As New Frm_seekapcode
            If myModule.myFormSize = "ORG" Then MyFrmApcode.Location = New Point(myModule.myScreenX, myModule.myScreenY)
            If myModule.myFormSize = "FHD" Then MyFrmApcode.StartPosition = FormStartPosition.CenterScreen
            MyFrmApcode.ShowDialog(Me)
            MyFrmApcode.Dispose()
        End If

        If RadioButton12.Checked = True Then
            Dim MyFrmStcode As New Frm_seekstcode
            If myModule.myFormSize = "ORG" Then MyFrmStcode.Location = New Point(myModule.myScreenX, myModule.myScreenY)
            If myModule.myFormSize = "FHD" Then MyFrmStcode.StartPosition = FormStartPosition.CenterScreen
            MyFrmStcode.ShowDialog(Me)
            MyFrmStcode.Dispose()
        End If

        ' Same non-blank test as the begin handler, but the value is written to TxtMultiend.
        If Trim(myModule.myFormParameterStrA).Length > 0 Then TxtMultiend.Text = myModule.myFormParameterStrA
    End Sub

    ''' <summary>
    ''' This button is visible only in the AR layouts (buttons 1–5 and 9). The AP layouts show
    ''' BtnRefreshAp in the same role instead.
    ''' </summary>
    Private Sub BtnRefreshAr_Click(sender As Object, e As EventArgs) Handles BtnRefreshAr.Click
        Call SetArgroupcode()
    End Sub

End Class
