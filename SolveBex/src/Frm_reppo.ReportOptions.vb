' Lays out the filter controls of the Frm_reppo form for whichever report type radio button is
' checked, lets the two seek buttons open a lookup dialog that matches that type, and runs three
' routines from the generate button. The radio handlers and the seek handlers share one pair of
' range text boxes, TxtMultibegin and TxtMultiend, whose caption label changes with the report
' type. Lookup results come back through the shared myFormParameterStrA value, which is read only
' after the modal dialog has closed.
Imports DevExpress.XtraCharts
Imports DevExpress.XtraCharts.Native
Imports System.Data.SqlClient
Partial Public Class Frm_reppo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Close raises the usual closing events, so any FormClosing handler on this form still runs
    ''' before it goes away.
    ''' </summary>
    Private Sub ToolStripExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

#Region "Enable or disable textbox"


    ''' <summary>
    ''' Date range only: shows the begin and end date rows and hides every other filter. The handler
    ''' does not test Checked, so it also runs when this button is unchecked. Every handler in this
    ''' region therefore sets the state of all filter controls, so whichever one runs last leaves a
    ''' complete layout. Positions follow a fixed grid: labels at x 590, inputs at x 697 and three
    ''' pixels above their label, seek buttons at x 857. Rows are about 26 pixels apart, with label
    ''' rows at 33, 59, 85 and 112.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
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
        LbStgroupcode.Visible = False
        LbUserbegin.Visible = False
        LbUserend.Visible = False

        TxtBeginday.Visible = True
        TxtBeginday.Location = New Point(697, 30)
        TxtEndday.Visible = True
        TxtEndday.Location = New Point(697, 56)
        ' Clearing the range boxes on every switch keeps a code picked for one report type from
        ' carrying into another type that reuses the same boxes.
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        ComboTaxtype.Visible = False
        ComboBuytype.Visible = False
        ComboStgroupcode.Visible = False
        BtnSeekBegin.Visible = False
        BtnSeekEnd.Visible = False
        BtnRefreshStgroup.Visible = False
    End Sub
    ''' <summary>
    ''' Date range plus a code range. The shared range boxes take rows three and four under the
    ''' LbMultibegin and LbMultiend captions. The seek buttons sit beside them, so
    ''' BtnSeekBegin_Click and BtnSeekEnd_Click open Frm_seekapcode for this type.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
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
        LbStgroupcode.Visible = False
        LbUserbegin.Visible = False
        LbUserend.Visible = False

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
        ComboStgroupcode.Visible = False

        ' The seek buttons at y 80 and 107 line up with the range boxes at y 82 and 108.
        BtnSeekBegin.Visible = True
        BtnSeekBegin.Location = New Point(857, 80)
        BtnSeekEnd.Visible = True
        BtnSeekEnd.Location = New Point(857, 107)
        BtnRefreshStgroup.Visible = False
    End Sub
    ''' <summary>
    ''' Date range plus the tax type combo on row three. There are no range boxes or seek buttons,
    ''' so the seek handlers have nothing to fill for this type.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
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
        LbStgroupcode.Visible = False
        LbUserbegin.Visible = False
        LbUserend.Visible = False

        TxtBeginday.Visible = True
        TxtBeginday.Location = New Point(697, 30)
        TxtEndday.Visible = True
        TxtEndday.Location = New Point(697, 56)
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        ComboTaxtype.Visible = True
        ComboTaxtype.Location = New Point(697, 82)
        ComboBuytype.Visible = False
        ComboStgroupcode.Visible = False
        BtnSeekBegin.Visible = False
        BtnSeekEnd.Visible = False
        BtnRefreshStgroup.Visible = False
    End Sub
    ''' <summary>
    ''' Same as the tax type layout, except that row three holds ComboBuytype.
    ''' </summary>
    Private Sub RadioButton4_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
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
        LbStgroupcode.Visible = False
        LbUserbegin.Visible = False
        LbUserend.Visible = False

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
        ComboStgroupcode.Visible = False
        BtnSeekBegin.Visible = False
        BtnSeekEnd.Visible = False
        BtnRefreshStgroup.Visible = False
    End Sub
    ''' <summary>
    ''' Uses the same range boxes and seek buttons as RadioButton2 but with the LbUserbegin and
    ''' LbUserend captions. The seek handlers open Frm_seekusercode for this type.
    ''' </summary>
    Private Sub RadioButton5_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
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
        LbStgroupcode.Visible = False
        LbUserbegin.Visible = True
        LbUserbegin.Location = New Point(590, 85)
        LbUserend.Visible = True
        LbUserend.Location = New Point(590, 112)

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
        ComboStgroupcode.Visible = False

        BtnSeekBegin.Visible = True
        BtnSeekBegin.Location = New Point(857, 80)
        BtnSeekEnd.Visible = True
        BtnSeekEnd.Location = New Point(857, 107)
        BtnRefreshStgroup.Visible = False

    End Sub
    ''' <summary>
    ''' Same layout as RadioButton1: only the date range is shown.
    ''' </summary>
    Private Sub RadioButton6_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged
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
        LbStgroupcode.Visible = False
        LbUserbegin.Visible = False
        LbUserend.Visible = False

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
        ComboStgroupcode.Visible = False
        BtnSeekBegin.Visible = False
        BtnSeekEnd.Visible = False
        BtnRefreshStgroup.Visible = False
    End Sub
    ''' <summary>
    ''' Same layout as RadioButton2, and the seek handlers also open Frm_seekapcode for this type.
    ''' </summary>
    Private Sub RadioButton7_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton7.CheckedChanged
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
        LbStgroupcode.Visible = False
        LbUserbegin.Visible = False
        LbUserend.Visible = False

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
        ComboStgroupcode.Visible = False
        BtnSeekBegin.Visible = True
        BtnSeekBegin.Location = New Point(857, 80)
        BtnSeekEnd.Visible = True
        BtnSeekEnd.Location = New Point(857, 107)
        BtnRefreshStgroup.Visible = False
    End Sub
    ''' <summary>
    ''' Date range plus the group combo on row three. BtnRefreshStgroup takes the spot BtnSeekBegin
    ''' uses for other types (857, 80), and both seek buttons stay hidden.
    ''' </summary>
    Private Sub RadioButton8_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton8.CheckedChanged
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
        LbStgroupcode.Visible = True
        LbStgroupcode.Location = New Point(590, 85)
        LbUserbegin.Visible = False
        LbUserend.Visible = False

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
        ComboStgroupcode.Visible = True
        ComboStgroupcode.Location = New Point(697, 82)
        BtnSeekBegin.Visible = False
        BtnSeekEnd.Visible = False
        BtnRefreshStgroup.Visible = True
        BtnRefreshStgroup.Location = New Point(857, 80)
    End Sub
    ''' <summary>
    ''' Range boxes with the LbStbegin and LbStend captions. The seek handlers open Frm_seekstcode
    ''' for this type.
    ''' </summary>
    Private Sub RadioButton9_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton9.CheckedChanged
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
        LbStgroupcode.Visible = False
        LbUserbegin.Visible = False
        LbUserend.Visible = False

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
        ComboStgroupcode.Visible = False
        BtnSeekBegin.Visible = True
        BtnSeekBegin.Location = New Point(857, 80)
        BtnSeekEnd.Visible = True
        BtnSeekEnd.Location = New Point(857, 107)
        BtnRefreshStgroup.Visible = False

    End Sub

#End Region
#Region "Seek use"
    ''' <summary>
    ''' Fills TxtMultibegin from a lookup dialog chosen by the checked report type. The seek buttons
    ''' are made visible only for RadioButton2, 5, 7 and 9, which are exactly the four cases tested
    ''' here. The tests are separate If blocks rather than ElseIf, so each of these buttons found
    ''' checked opens its own dialog in turn.
    ''' </summary>
    Private Sub BtnSeekBegin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekBegin.Click
        If RadioButton2.Checked = True Then
            Dim myForm As New Frm_seekapcode()
            myForm.Location = New Point(129, 101)
            ' ShowDialog blocks until the lookup closes, so the read of myFormParameterStrA below
            ' happens after the user has picked or cancelled. A form shown with ShowDialog is not
            ' disposed when it closes, which is why Dispose is called explicitly.
            myForm.ShowDialog(Me)
            myForm.Dispose()
        End If
        If RadioButton5.Checked = True Then
            Dim myForm As New Frm_seekusercode()
            myForm.Location = New Point(129, 101)
            myForm.ShowDialog(Me)
            myForm.Dispose()
        End If
        If RadioButton7.Checked = True Then
            Dim myForm As New Frm_seekapcode()
            myForm.Location = New Point(129, 101)
            myForm.ShowDialog(Me)
            myForm.Dispose()
        End If
        If RadioButton9.Checked = True Then
            Dim myForm As New Frm_seekstcode()
            myForm.Location = New Point(129, 101)
            myForm.ShowDialog(Me)
            myForm.Dispose()
        End If
        ' Trim turns Nothing into an empty string, so a missing or blank value leaves the box as
        ' it was. The check still runs when none of the four types is checked and no dialog
        ' opened; in that case any non-blank value already held is copied in.
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtMultibegin.Text = myFormParameterStrA
        End If


    End Sub
    ''' <summary>
    ''' Works like BtnSeekBegin_Click but for the end of the range: it picks the same dialog per
    ''' report type and reads the same shared result value, then writes the result into TxtMultiend.
    ''' Begin and end are picked independently, so nothing here compares them.
    ''' </summary>
    Private Sub BtnSeekEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekEnd.Click
        If RadioButton2.Checked = True Then
            Dim myForm As New Frm_seekapcode()
            myForm.Location = New Point(129, 101)
            myForm.ShowDialog(Me)
            myForm.Dispose()
        End If
        If RadioButton5.Checked = True Then
            Dim myForm As New Frm_seekusercode()
            myForm.Location = New Point(129, 101)
            myForm.ShowDialog(Me)
            myForm.Dispose()
        End If
        If RadioButton7.Checked = True Then
            Dim myForm As New Frm_seekapcode()
            myForm.Location = New Point(129, 101)
            myForm.ShowDialog(Me)
            myForm.Dispose()
        End If
        If RadioButton9.Checked = True Then
            Dim myForm As New Frm_seekstcode()
            myForm.Location = New Point(129, 101)
            myForm.ShowDialog(Me)
            myForm.Dispose()
        End If
        ' A blank or Nothing value leaves the end box unchanged, as in the begin handler.
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtMultiend.Text = myFormParameterStrA
        End If
    End Sub


#End Region
#Region "Month po"

#Region "Generare pochart"
    ''' <summary>
    ''' Shows the date rows and hides every other filter, like RadioButton1, but sets no Location.
    ''' The date controls therefore stay wherever the last handler or the designer placed them.
    ''' </summary>
    Private Sub RadioButton10_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton10.CheckedChanged
        LbBeginday.Visible = True
        LbEndday.Visible = True
        LbMultibegin.Visible = False
        LbMultiend.Visible = False
        LbTaxtype.Visible = False
        LbBuytype.Visible = False
        LbStbegin.Visible = False
        LbStend.Visible = False
        LbStgroupcode.Visible = False
        LbUserbegin.Visible = False
        LbUserend.Visible = False
        TxtBeginday.Visible = True
        TxtEndday.Visible = True
        ' The range boxes are cleared here too, so no code from an earlier report type carries
        ' over to this one.
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        ComboTaxtype.Visible = False
        ComboBuytype.Visible = False
        ComboStgroupcode.Visible = False
        BtnSeekBegin.Visible = False
        BtnSeekEnd.Visible = False
        BtnRefreshStgroup.Visible = False
    End Sub
    ''' <summary>
    ''' Runs StatisticalData, GenChartMonthlypo and GenChartSummaryofTopfiveStcode one after another
    ''' on the UI thread, in that order. The handler reads no filter control and catches nothing
    ''' itself, so an exception from any step stops the steps after it.
    ''' </summary>
    Private Sub BtnGenPoyear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGenPoyear.Click
        StatisticalData()
        GenChartMonthlypo()
        GenChartSummaryofTopfiveStcode()
    End Sub

#End Region

#End Region

End Class
