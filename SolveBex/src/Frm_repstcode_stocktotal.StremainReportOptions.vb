' Turns a signed stock quantity into text that splits it across the stock code's package units,
' and switches which filter controls the stock-total report form shows for each report option.
' ShowStremain reads the (Usecount, Stcut) rows for one code through the shared myAdapter and
' myConn, with the provider chosen by myDatabasetype. It then divides the absolute quantity by
' each Stcut from largest to smallest and joins each nonzero count with its unit name. The
' RadioButton handlers share no data with it: each sets Visible, Location and sometimes Text on
' the form's controls, and the last handler to run decides the layout left on screen.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Partial Public Class Frm_repstcode_stocktotal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the breakdown text for ChkStquan of stock code ChkStcode. With unit rows Stcut 12
    ''' "box" and 1 "piece", 30 gives "2 box 6 piece": 30 Mod 12 = 6, so the first row counts
    ''' Truncate(30/12) = 2 and carries 6, and 6 Mod 1 = 0, so the second row counts 6/1 = 6. With
    ''' the same rows, -30 gives "-2 box 6 piece" and 0 gives "".
    ''' </summary>
    Public Function ShowStremain(ByVal ChkStcode As String, ByVal ChkStquan As Decimal) As String
        Dim Objcmd As New SqlCommand
        Dim DsShow As DataSet
        ' Holds the remainder of the current quantity after dividing by the current row's Stcut.
        Dim StCalc As Decimal = 0
        Dim StRemain As String = ""
        Dim Strtotal As String = ""
        Dim StValue As Decimal = 0
        ' Sign state: "" for zero or positive, "-" for negative before any row has used it, and
        ' "-1" once a loop branch has recorded that the result needs a leading minus.
        Dim StPlus As String = ""
        Dim StCal As Decimal = 0
        '=============Test Charge Stremain================
        StCal = ChkStquan

        Dim sqlstr As String
        ' Stcut is the size of a unit and Usecount the name printed after its count.
        sqlstr = "Select Usecount,Stcut From Stcodecount Where Stcode=@Stcode "
        ' Grouping on both columns folds repeated (Usecount, Stcut) pairs into one row, so a unit
        ' is not counted twice.
        sqlstr &= " Group by Usecount,Stcut "
        ' Descending order makes the loop fill the largest unit first and leaves the smallest unit
        ' in the last row, which the loop treats specially.
        sqlstr &= " Order by Stcut DESC "

        Dim tableShow As DataTable
        ' Picks the adapter and command classes for the provider. A value other than 0, 1 or 2
        ' builds no new adapter, and Fill then runs on whatever myAdapter already holds.
        Select Case myDatabasetype
            Case 0
                myAdapter = New OleDb.OleDbDataAdapter
                ' OleDb binds parameters by position with "?", so the named marker is replaced in
                ' the text and the one value is bound by order.
                myAdapter.SelectCommand = New OleDbCommand(sqlstr.Replace("@Stcode", "?"), myConn)
                myAdapter.SelectCommand.Parameters.AddWithValue("@Stcode", ChkStcode)
            Case 1
                myAdapter = New SqlDataAdapter
                myAdapter.SelectCommand = New SqlCommand(sqlstr, myConn)
                myAdapter.SelectCommand.Parameters.AddWithValue("@Stcode", ChkStcode)
            Case 2
                myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(sqlstr, myConn)
                myAdapter.SelectCommand.Parameters.AddWithValue("@Stcode", ChkStcode)
        End Select
        ' A new DataSet on each call keeps the table from an earlier stock code from being reused.
        ' Fill opens myConn if it is closed and closes it again afterwards.
        DsShow = New DataSet
        ' If the code has no unit rows, the table is empty and the quantity is given without a
        ' unit name.
        myAdapter.Fill(DsShow, "Stcodecount")
        tableShow = DsShow.Tables("Stcodecount")
        Dim RowCount As Integer
        Dim NewRow As Integer

        ' The sign is kept apart because the loop divides Math.Abs of the quantity, so every count
        ' it produces is zero or positive.
        If StCal < 0 Then
            StPlus = "-"
        Else
            StPlus = ""
        End If
        ' A breakdown is built only when there are at least two units. With one unit row, or none,
        ' the quantity is printed as it is.
        If tableShow.Rows.Count > 1 Then
            For NewRow = 0 To tableShow.Rows.Count - 1
                ' Stcut comes from the row as an Object, so the Mod and the divisions below are
                ' late-bound.
                StCalc = Math.Abs(StCal) Mod tableShow.Rows(NewRow)("Stcut")
                If StCalc > 0 Then
                    ' A leftover on the last (smallest) unit cannot be carried any further, so the
                    ' whole remaining amount is printed as a count of that unit. With units of 12
                    ' and 5, 14 leaves 2 after the first row, and 2 Mod 5 = 2 prints "2" for the
                    ' 5-unit.
                    If NewRow = tableShow.Rows.Count - 1 Then
                        StValue = Math.Abs(StCal)
                    Else
                        ' The whole number of this unit that fits. When the unit is larger than
                        ' the quantity this is 0, and the row adds nothing to the text.
                        StValue = Math.Truncate(Math.Abs(StCal) / tableShow.Rows(NewRow)("Stcut"))
                    End If
                    If StPlus = "-" Then
                        ' Moving to "-1" records the sign once, so later rows don't reach the
                        ' negation branch below while StCal is already positive.
                        StPlus = "-1"
                    End If
                    ' Only the remainder, which is never negative, is passed on to the smaller
                    ' units.
                    StCal = StCalc
                Else

                    ' This branch is reached with "-" only when the first divisible row sees the
                    ' original negative StCal. Multiplying by -1 makes the count positive, and the
                    ' minus is added once at the end through the "-1" marker.
                    If StPlus = "-" Then
                        ' Assigning the number -1 to the String gives "-1", the same marker the
                        ' other branch sets.
                        StPlus = -1
                        StValue = (StPlus * CDbl(StCal)) / tableShow.Rows(NewRow)("Stcut")
                    Else
                        StValue = StCal / tableShow.Rows(NewRow)("Stcut")
                    End If
                    ' With nothing left to carry, each later row sees 0 Mod Stcut = 0 and a count
                    ' of 0, so it adds nothing.
                    StCal = 0
                End If
                ' The first row starts the text. Zero counts are left out, so a quantity smaller
                ' than the largest unit leaves StRemain empty here.
                If NewRow = 0 Then
                    If Not StValue = 0 Then
                        StRemain = StValue & " " & tableShow.Rows(NewRow)("Usecount")
                    Else
                        StRemain = ""
                    End If
                Else
                    If Not StValue = 0 Then
                        ' Each later unit is appended after a space. If the first row added
                        ' nothing, the result begins with that space; for example 5 with 12/1
                        ' units gives " 5 piece".
                        StRemain = StRemain & " " & StValue & " " & tableShow.Rows(NewRow)("Usecount")
                    Else
                        StRemain = StRemain
                    End If
                End If
            Next
        Else
            ' Only the single-unit path can return a zero count, such as "0 piece", or with no
            ' unit rows just "0".
            StRemain = StCal & If(tableShow.Rows.Count = 0, "", " " & tableShow.Rows(0)("Usecount"))
        End If
        ' An empty breakdown, such as a zero quantity on the multi-unit path, returns "". On the
        ' single-unit path StPlus stays "-", and a negative quantity keeps the minus that is
        ' already part of StCal's text.
        If StRemain.Length > 0 Then
            ' Only the "-1" marker set in either branch of the loop adds the prefix. A "-" that
            ' was never changed adds nothing.
            If StPlus = "-1" Then
                StPlus = "-"
                Strtotal = StPlus & StRemain
            Else
                Strtotal = StRemain
            End If
        End If
        ' Strtotal keeps its initial "" unless one of the branches above set it.
        Return Strtotal
    End Function
  
    ''' <summary>
    ''' Closes the report options form.
    ''' </summary>
    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Range layout: the begin and end text boxes (both cleared) with their seek buttons are placed
    ''' at the top of the filter area, and ChkTransaction sits below them. RadioButton6 and
    ''' RadioButton7 set up the same layout. This handler, like the others, does not test Checked,
    ''' so it also runs when this option is being unchecked.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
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

        ' Only the controls this option uses are made visible; the rest of the filter controls are
        ' hidden explicitly so no earlier option's controls stay on screen.
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
        TxtMultibegin.Text = ""
        TxtMultibegin.Visible = True
        TxtMultibegin.Location = New Point(695, 30)
        TxtMultiend.Text = ""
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
        ChkTransaction.Location = New Point(695, 82)
    End Sub


    ''' <summary>
    ''' Single-choice layout for the stock-group combo box with its refresh button. The range text
    ''' boxes are cleared, hidden and given positions lower down, and ChkTransaction moves up to the
    ''' second row.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        LbFirstday.Visible = False
        LbBeginday.Visible = False
        LbEndday.Visible = False
        LbMultibegin.Visible = False
        LbMultiend.Visible = False
        LbPrice.Visible = False
        LbStgroupcode.Visible = True
        LbStgroupcode.Location = New Point(590, 33)
        LbBrandcode.Visible = False
        LbColorcode.Visible = False
        LbClasscode.Visible = False
        LbLocationmain.Visible = False
        LbMonth.Visible = False
        LbYears.Visible = False
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        ' Hidden controls keep the position given here until another option moves them again.
        TxtMultibegin.Location = New Point(697, 56)
        TxtMultiend.Location = New Point(697, 82)
        TxtYear.Visible = False
        ComboPricetype.Visible = False
        ComboStgroupcode.Visible = True
        ComboStgroupcode.Location = New Point(695, 30)
        ComboBrandcode.Visible = False
        ComboColorcode.Visible = False
        ComboClasscode.Visible = False
        ComboLocationmain.Visible = False
        ComboMonth.Visible = False
        BtnSeekBegin.Visible = False
        BtnSeekEnd.Visible = False
        BtnRefresh.Visible = True
        BtnRefresh.Location = New Point(855, 28)
        BtnRefreshBrand.Visible = False
        BtnRefreshColor.Visible = False
        BtnRefreshClass.Visible = False
        BtnRefreshLocation.Visible = False
        ChkTransaction.Visible = True
        ChkQuan.Visible = False
        ChkTransaction.Location = New Point(695, 56)
    End Sub

    ''' <summary>
    ''' Same layout as the stock-group option, but it shows the brand combo box and the brand
    ''' refresh button instead.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        LbFirstday.Visible = False
        LbBeginday.Visible = False
        LbEndday.Visible = False
        LbMultibegin.Visible = False
        LbMultiend.Visible = False
        LbPrice.Visible = False
        LbStgroupcode.Visible = False
        LbBrandcode.Visible = True
        LbBrandcode.Location = New Point(590, 33)
        LbColorcode.Visible = False
        LbClasscode.Visible = False
        LbLocationmain.Visible = False
        LbMonth.Visible = False
        LbYears.Visible = False
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        TxtMultibegin.Location = New Point(697, 56)
        TxtMultiend.Location = New Point(697, 82)
        TxtYear.Visible = False
        ComboPricetype.Visible = False
        ComboStgroupcode.Visible = False
        ComboBrandcode.Visible = True
        ComboBrandcode.Location = New Point(695, 30)
        ComboColorcode.Visible = False
        ComboClasscode.Visible = False
        ComboLocationmain.Visible = False
        ComboMonth.Visible = False
        BtnSeekBegin.Visible = False
        BtnSeekEnd.Visible = False
        BtnRefresh.Visible = False
        BtnRefreshBrand.Visible = True
        BtnRefreshBrand.Location = New Point(855, 28)
        BtnRefreshColor.Visible = False
        BtnRefreshClass.Visible = False
        BtnRefreshLocation.Visible = False
        ChkTransaction.Visible = True
        ChkQuan.Visible = False
        ChkTransaction.Location = New Point(695, 56)
    End Sub
    ''' <summary>
    ''' Same single-choice layout, showing the color combo box and its own refresh button.
    ''' </summary>
    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        LbFirstday.Visible = False
        LbBeginday.Visible = False
        LbEndday.Visible = False
        LbMultibegin.Visible = False
        LbMultiend.Visible = False
        LbPrice.Visible = False
        LbStgroupcode.Visible = False
        LbBrandcode.Visible = False
        LbColorcode.Visible = True
        LbColorcode.Location = New Point(590, 33)
        LbClasscode.Visible = False
        LbLocationmain.Visible = False
        LbMonth.Visible = False
        LbYears.Visible = False
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        TxtMultibegin.Location = New Point(697, 56)
        TxtMultiend.Location = New Point(697, 82)
        TxtYear.Visible = False
        ComboPricetype.Visible = False
        ComboStgroupcode.Visible = False
        ComboBrandcode.Visible = False
        ComboColorcode.Visible = True
        ComboColorcode.Location = New Point(695, 30)
        ComboClasscode.Visible = False
        ComboLocationmain.Visible = False
        ComboMonth.Visible = False
        BtnSeekBegin.Visible = False
        BtnSeekEnd.Visible = False
        BtnRefresh.Visible = False
        BtnRefreshBrand.Visible = False
        BtnRefreshColor.Visible = True
        BtnRefreshColor.Location = New Point(855, 28)
        BtnRefreshClass.Visible = False
        BtnRefreshLocation.Visible = False
        ChkTransaction.Visible = True
        ChkQuan.Visible = False
        ChkTransaction.Location = New Point(695, 56)
    End Sub
    ''' <summary>
    ''' Same single-choice layout for the class combo box and its refresh button. Unlike the other
    ''' combo-box options, it sets TxtBeginday visible while its label stays hidden.
    ''' </summary>
    Private Sub RadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
        LbFirstday.Visible = False
        LbBeginday.Visible = False
        LbEndday.Visible = False
        LbMultibegin.Visible = False
        LbMultiend.Visible = False
        LbPrice.Visible = False
        LbStgroupcode.Visible = False
        LbBrandcode.Visible = False
        LbColorcode.Visible = False
        LbClasscode.Visible = True
        LbClasscode.Location = New Point(590, 33)
        LbLocationmain.Visible = False
        LbMonth.Visible = False
        LbYears.Visible = False
        TxtBeginday.Visible = True
        TxtEndday.Visible = False
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        TxtMultibegin.Location = New Point(697, 56)
        TxtMultiend.Location = New Point(697, 82)
        TxtYear.Visible = False
        ComboPricetype.Visible = False
        ComboStgroupcode.Visible = False
        ComboBrandcode.Visible = False
        ComboColorcode.Visible = False
        ComboClasscode.Visible = True
        ComboClasscode.Location = New Point(695, 30)
        ComboLocationmain.Visible = False
        ComboMonth.Visible = False
        BtnSeekBegin.Visible = False
        BtnSeekEnd.Visible = False
        BtnRefresh.Visible = False
        BtnRefreshBrand.Visible = False
        BtnRefreshColor.Visible = False
        BtnRefreshClass.Visible = True
        BtnRefreshClass.Location = New Point(855, 28)
        BtnRefreshLocation.Visible = False
        ChkTransaction.Visible = True
        ChkQuan.Visible = False
        ChkTransaction.Location = New Point(695, 56)
    End Sub
    ''' <summary>
    ''' Same range layout as RadioButton1, with both range boxes cleared and ChkTransaction below
    ''' them.
    ''' </summary>
    Private Sub RadioButton6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged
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
        TxtMultibegin.Visible = True
        TxtMultibegin.Location = New Point(695, 30)
        TxtMultiend.Text = ""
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
        ChkTransaction.Location = New Point(695, 82)
    End Sub

    ''' <summary>
    ''' Same range layout as RadioButton1 and RadioButton6.
    ''' </summary>
    Private Sub RadioButton7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton7.CheckedChanged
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
        TxtMultibegin.Visible = True
        TxtMultibegin.Location = New Point(695, 30)
        TxtMultiend.Text = ""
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
        ChkTransaction.Location = New Point(695, 82)
    End Sub

    ''' <summary>
    ''' Date-and-range layout: the first-day and end-day labels and both day text boxes take the top
    ''' rows, and the range labels, boxes and seek buttons move down about one row. ChkTransaction
    ''' is hidden, though it is still moved.
    ''' </summary>
    Private Sub RadioButton8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton8.CheckedChanged
        LbFirstday.Visible = True
        LbBeginday.Visible = False
        LbEndday.Visible = True
        LbMultibegin.Visible = True
        ' The range controls start lower here (y 85 and 112 for the labels, 82 and 108 for the
        ' boxes) to leave room for the two day fields above them.
        LbMultibegin.Location = New Point(590, 85)
        LbMultiend.Visible = True
        LbMultiend.Location = New Point(590, 112)
        LbPrice.Visible = False
        LbStgroupcode.Visible = False
        LbBrandcode.Visible = False
        LbClasscode.Visible = False
        LbColorcode.Visible = False
        LbLocationmain.Visible = False
        LbMonth.Visible = False
        LbYears.Visible = False
        TxtBeginday.Visible = True
        TxtEndday.Visible = True
        TxtMultibegin.Visible = True
        TxtMultibegin.Text = ""
        TxtMultibegin.Location = New Point(695, 82)
        TxtMultiend.Text = ""
        TxtMultiend.Visible = True
        TxtMultiend.Location = New Point(695, 108)
        TxtYear.Visible = False
        ComboPricetype.Visible = False
        ComboStgroupcode.Visible = False
        ComboBrandcode.Visible = False
        ComboClasscode.Visible = False
        ComboColorcode.Visible = False
        ComboLocationmain.Visible = False
        ComboMonth.Visible = False
        BtnSeekBegin.Visible = True
        BtnSeekBegin.Location = New Point(855, 80)
        BtnSeekEnd.Visible = True
        BtnSeekEnd.Location = New Point(855, 107)
        BtnRefresh.Visible = False
        BtnRefreshBrand.Visible = False
        BtnRefreshClass.Visible = False
        BtnRefreshColor.Visible = False
        BtnRefreshLocation.Visible = False
        ChkTransaction.Visible = False
        ChkQuan.Visible = False
        ChkTransaction.Location = New Point(697, 134)
    End Sub
    ''' <summary>
    ''' Single-date layout: the begin-day label and TxtBeginday are shown, and the range labels,
    ''' boxes and seek buttons move down one row. ChkTransaction is shown beneath them.
    ''' </summary>
    Private Sub RadioButton9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton9.CheckedChanged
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
        LbMultibegin.Location = New Point(590, 59)
        LbMultiend.Location = New Point(590, 85)
        LbMonth.Visible = False
        LbYears.Visible = False
        TxtBeginday.Visible = True
        TxtEndday.Visible = False
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = True
        TxtMultiend.Visible = True
        TxtMultibegin.Location = New Point(695, 56)
        TxtMultiend.Location = New Point(695, 82)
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
        BtnSeekBegin.Location = New Point(855, 54)
        BtnSeekEnd.Location = New Point(855, 80)
        ChkTransaction.Visible = True
        ChkQuan.Visible = False
        ChkTransaction.Location = New Point(697, 108)
    End Sub
    ''' <summary>
    ''' Range-only layout at the top rows, like RadioButton1, but with ChkTransaction hidden.
    ''' </summary>
    Private Sub RadioButton10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton10.CheckedChanged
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
        LbLocationmain.Visible = False
        LbMultibegin.Location = New Point(590, 33)
        LbMultiend.Location = New Point(590, 59)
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
        BtnSeekBegin.Location = New Point(855, 28)
        BtnSeekEnd.Location = New Point(855, 54)
        ChkTransaction.Visible = False
        ChkQuan.Visible = False
        ChkTransaction.Location = New Point(697, 82)
    End Sub

End Class
