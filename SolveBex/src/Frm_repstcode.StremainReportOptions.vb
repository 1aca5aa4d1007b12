' Turns a signed stock quantity for one item code into text that splits it over that item's units,
' and arranges the form's filter inputs for each radio-button choice. ShowStremain reads the
' item's rows from Stcodecount through the shared myDatabasetype, myConn and myAdapter. It
' replaces myAdapter for each of the three known database types, then walks the rows from the
' largest Stcut down, carrying the remainder. Each radio handler hides or shows the same set of
' labels, text boxes, combo boxes and buttons and moves the visible ones onto rows 26 pixels
' apart. ToolStripExit closes the form.
Imports System.Data.SqlClient

Partial Public Class Frm_repstcode
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the breakdown text, or an empty string when a breakdown over two or more rows yields
    ''' no nonzero part, as for a quantity of 0. The sign is kept apart from the amounts: a negative
    ''' quantity is broken down on its absolute value, and one "-" goes in front at the end. With
    ''' rows Stcut 12 "box" and Stcut 1 "piece", 25 gives "2 box 1 piece" and -25 gives "-2 box 1
    ''' piece".
    ''' </summary>
    Public Function ShowStremain(ByVal ChkStcode As String, ByVal ChkStquan As Decimal) As String
        Dim cmdSelect As New SqlCommand
        Dim dsShowdata As DataSet
        Dim StN As Decimal = 0
        Dim Mode As Decimal = 0
        Dim Sign As String
        Dim Sign1 As String
        Dim ReqStr, ReqStr1 As String
        ReqStr = ""
        ReqStr1 = ""
        StN = 0
        Mode = 0
        Sign = ""
        Dim ChkStquan1 As Decimal
        ChkStquan1 = 0
        ' ChkStquan1 is the running quantity. After each row of the loop it holds only what is
        ' still to be spread over the smaller units.
        ChkStquan1 = ChkStquan

        Dim strsql1 As String
        ' The loop depends on the descending Stcut order: it takes the largest unit first and
        ' leaves the remainder for the next row. Grouping on both columns collapses rows that
        ' repeat the same label and Stcut, but two labels with the same Stcut still come back as
        ' two rows.
        strsql1 = "Select Usecount,Stcut From Stcodecount Where Stcode=@Stcode "
        strsql1 = strsql1 & " Group by Usecount,Stcut "
        strsql1 = strsql1 & " Order by Stcut DESC "

        ' The provider is picked by myDatabasetype: 0 for OleDb, 1 for SQL Server and 2 for MySQL.
        ' For any other value myAdapter is not reassigned here and keeps what it held before.
        Select Case myDatabasetype
            Case 0
                myAdapter = New OleDb.OleDbDataAdapter
                myAdapter.SelectCommand = New OleDb.OleDbCommand(strsql1, myConn)
            Case 1
                myAdapter = New SqlClient.SqlDataAdapter
                myAdapter.SelectCommand = New SqlClient.SqlCommand(strsql1, myConn)
            Case 2
                myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(strsql1, myConn)
        End Select
        myAdapter.SelectCommand.Parameters.AddWithValue("@Stcode", ChkStcode)
        dsShowdata = New DataSet
        ' Fill opens myConn if it is closed and closes it again afterwards, so this call works
        ' whether or not the shared connection is open.
        myAdapter.Fill(dsShowdata, "Stcodecount")

        Dim dtShowdata As DataTable

        dtShowdata = dsShowdata.Tables("Stcodecount")
        ' The sign is recorded before the loop because the loop overwrites ChkStquan1 with
        ' non-negative remainders, and after that the original sign can no longer be read from it.
        If ChkStquan1 < 0 Then
            Sign1 = "-"
        Else
            Sign1 = ""
        End If

        ' Only two or more rows give a breakdown. With one row or none, the quantity is shown as
        ' it is and a single row's Stcut is not used.
        If dtShowdata.Rows.Count > 1 Then

            For i = 0 To dtShowdata.Rows.Count - 1
                ' StN is what is left after taking whole units of this row's Stcut out of the
                ' absolute quantity; for 25 and Stcut 12 it is 1. A Stcut of 0 makes this Decimal
                ' Mod throw.
                StN = Math.Abs(ChkStquan1) Mod dtShowdata.Rows(i).Item("Stcut")
                If StN > 0 Then
                    ' On the last row the whole leftover becomes the count without being divided.
                    ' With rows Stcut 12 and 5, a quantity of 27 gives 2 of the first unit and 3
                    ' of the second.
                    If i = dtShowdata.Rows.Count - 1 Then
                        Mode = Math.Abs(ChkStquan1)
                    Else
                        ' The count is taken from the absolute value and the sign goes into the
                        ' "-1" marker below. For example, -25 over 12 gives 2, and the remainder 1
                        ' is carried on.
                        Mode = Math.Truncate(Math.Abs(ChkStquan1) / dtShowdata.Rows(i).Item("Stcut"))
                    End If
                    ' Assigning -1 to the String Sign1 stores the text "-1". That marker says the
                    ' sign has been taken out and must be put back as a prefix at the end.
                    If Sign1 = "-" Then Sign1 = -1
                    ChkStquan1 = StN
                Else
                    ' Here the quantity divides evenly. On a negative quantity's first pass
                    ' ChkStquan1 is still negative, so multiplying by -1 makes the count positive:
                    ' -24 over Stcut 12 gives 2. Once Sign1 holds "-1", ChkStquan1 is already a
                    ' non-negative remainder and is divided as it is.
                    If Sign1 = "-" Then
                        Sign1 = -1
                        Mode = (Sign1 * CDbl(ChkStquan1) / dtShowdata.Rows(i).Item("Stcut"))
                    Else
                        Mode = ChkStquan1 / dtShowdata.Rows(i).Item("Stcut")
                    End If
                    ' Setting the quantity to 0 makes every later row give a remainder of 0 and a
                    ' count of 0, so nothing more is appended.
                    ChkStquan1 = 0
                End If
                ' A first-row count of 0 leaves the text empty, and each later part is added after
                ' a space. So 5 over rows Stcut 12 and 1 gives " 5 piece", which begins with a
                ' space.
                If i = 0 Then
                    If Mode <> 0 Then
                        ReqStr = Mode & " " & dtShowdata.Rows(i).Item("Usecount")
                    Else
                        ReqStr = ""
                    End If
                Else
                    ' A row whose count comes out 0 adds nothing, so units that are not needed are
                    ' left out of the text.
                    If Mode <> 0 Then
                        ReqStr = ReqStr & " " & Mode & " " & dtShowdata.Rows(i).Item("Usecount")
                    Else
                        ReqStr = ReqStr
                    End If
                End If

            Next
        Else
            ' For example, -5 with a single unit gives "-5 piece"; an item with no Stcodecount
            ' row gives the quantity alone, "-5".
            ReqStr = ChkStquan1 & If(dtShowdata.Rows.Count = 0, "", " " & dtShowdata.Rows(0).Item("Usecount"))
        End If

        ' An empty breakdown returns ReqStr1 as it was set at the start, an empty string.
        If ReqStr.Length > 0 Then
            ' Sign1 equals "-1" only when either branch of the loop ran for a negative quantity. In
            ' every other case the text is returned without an added prefix.
            If Sign1 = "-1" Then
                Sign1 = "-"
                ReqStr1 = Sign1 & ReqStr
            Else
                ReqStr1 = ReqStr
            End If
        End If

        Return ReqStr1
    End Function

    ''' <summary>
    ''' Closes the form when the exit toolbar item is clicked.
    ''' </summary>
    Private Sub ToolStripExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shows the begin day and the begin/end text range with its two seek buttons, and puts
    ''' ChkTransaction on the third row. Both range boxes are cleared, so text typed under another
    ''' layout is dropped. The handler does not test Checked, so it also runs when this button is
    ''' cleared.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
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
        ' Labels sit at x 590, 3 pixels below their inputs at x 695, and seek buttons sit at x
        ' 855, 2 pixels above. Rows are 26 pixels apart, at 56, 82 and 108.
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
        ' In each of these handlers, ChkQuan and the price, month, year and location inputs are
        ' set hidden.
        ChkQuan.Visible = False
        ChkTransaction.Location = New Point(695, 108)
    End Sub

    ''' <summary>
    ''' Replaces the text range with ComboStgroupcode and puts BtnRefresh beside it on the first
    ''' row. ChkTransaction moves up to the second row. The range boxes are hidden, but they are
    ''' still cleared and moved back to their default rows.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        LbFirstday.Visible = False
        LbBeginday.Visible = True
        LbEndday.Visible = False
        LbMultibegin.Visible = False
        LbMultiend.Visible = False
        LbPrice.Visible = False
        LbStgroupcode.Visible = True
        LbBrandcode.Visible = False
        LbColorcode.Visible = False
        LbClasscode.Visible = False
        LbLocationmain.Visible = False
        LbStgroupcode.Location = New Point(590, 59)
        LbMonth.Visible = False
        LbYears.Visible = False
        TxtBeginday.Visible = True
        TxtEndday.Visible = False
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        TxtMultibegin.Location = New Point(695, 56)
        TxtMultiend.Location = New Point(695, 82)
        TxtYear.Visible = False
        ComboPricetype.Visible = False
        ComboStgroupcode.Visible = True
        ComboBrandcode.Visible = False
        ComboColorcode.Visible = False
        ComboClasscode.Visible = False
        ComboLocationmain.Visible = False
        ComboStgroupcode.Location = New Point(695, 56)
        ComboMonth.Visible = False
        BtnSeekBegin.Visible = False
        BtnSeekEnd.Visible = False
        BtnRefresh.Visible = True
        BtnRefreshBrand.Visible = False
        BtnRefreshColor.Visible = False
        BtnRefreshClass.Visible = False
        BtnRefreshLocation.Visible = False
        BtnRefresh.Location = New Point(855, 54)
        ChkTransaction.Visible = True
        ChkQuan.Visible = False
        ChkTransaction.Location = New Point(695, 82)
    End Sub

    ''' <summary>
    ''' Same layout as the group choice, with ComboBrandcode and BtnRefreshBrand on the first row
    ''' instead.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        LbFirstday.Visible = False
        LbBeginday.Visible = True
        LbEndday.Visible = False
        LbMultibegin.Visible = False
        LbMultiend.Visible = False
        LbPrice.Visible = False
        LbStgroupcode.Visible = False
        LbBrandcode.Visible = True
        LbColorcode.Visible = False
        LbClasscode.Visible = False
        LbLocationmain.Visible = False
        LbBrandcode.Location = New Point(590, 59)
        LbMonth.Visible = False
        LbYears.Visible = False
        TxtBeginday.Visible = True
        TxtEndday.Visible = False
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        TxtMultibegin.Location = New Point(695, 56)
        TxtMultiend.Location = New Point(695, 82)
        TxtYear.Visible = False
        ComboPricetype.Visible = False
        ComboStgroupcode.Visible = False
        ComboBrandcode.Visible = True
        ComboColorcode.Visible = False
        ComboClasscode.Visible = False
        ComboLocationmain.Visible = False
        ComboBrandcode.Location = New Point(695, 56)
        ComboMonth.Visible = False
        BtnSeekBegin.Visible = False
        BtnSeekEnd.Visible = False
        BtnRefresh.Visible = False
        BtnRefreshBrand.Visible = True
        BtnRefreshColor.Visible = False
        BtnRefreshClass.Visible = False
        BtnRefreshLocation.Visible = False
        BtnRefreshBrand.Location = New Point(855, 54)
        ChkTransaction.Visible = True
        ChkQuan.Visible = False
        ChkTransaction.Location = New Point(695, 82)
    End Sub

    ''' <summary>
    ''' Same layout again, with ComboColorcode and BtnRefreshColor on the first row.
    ''' </summary>
    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        LbFirstday.Visible = False
        LbBeginday.Visible = True
        LbEndday.Visible = False
        LbMultibegin.Visible = False
        LbMultiend.Visible = False
        LbPrice.Visible = False
        LbStgroupcode.Visible = False
        LbBrandcode.Visible = False
        LbColorcode.Visible = True
        LbClasscode.Visible = False
        LbLocationmain.Visible = False
        LbColorcode.Location = New Point(590, 59)
        LbMonth.Visible = False
        LbYears.Visible = False
        TxtBeginday.Visible = True
        TxtEndday.Visible = False
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        TxtMultibegin.Location = New Point(695, 56)
        TxtMultiend.Location = New Point(695, 82)
        TxtYear.Visible = False
        ComboPricetype.Visible = False
        ComboStgroupcode.Visible = False
        ComboBrandcode.Visible = False
        ComboColorcode.Visible = True
        ComboClasscode.Visible = False
        ComboLocationmain.Visible = False
        ComboColorcode.Location = New Point(695, 56)
        ComboMonth.Visible = False
        BtnSeekBegin.Visible = False
        BtnSeekEnd.Visible = False
        BtnRefresh.Visible = False
        BtnRefreshBrand.Visible = False
        BtnRefreshColor.Visible = True
        BtnRefreshClass.Visible = False
        BtnRefreshLocation.Visible = False
        BtnRefreshColor.Location = New Point(855, 54)
        ChkTransaction.Visible = True
        ChkQuan.Visible = False
        ChkTransaction.Location = New Point(695, 82)
    End Sub

    ''' <summary>
    ''' Same layout, with ComboClasscode and BtnRefreshClass on the first row.
    ''' </summary>
    Private Sub RadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
        LbFirstday.Visible = False
        LbBeginday.Visible = True
        LbEndday.Visible = False
        LbMultibegin.Visible = False
        LbMultiend.Visible = False
        LbPrice.Visible = False
        LbStgroupcode.Visible = False
        LbBrandcode.Visible = False
        LbColorcode.Visible = False
        LbClasscode.Visible = True
        LbLocationmain.Visible = False
        LbClasscode.Location = New Point(590, 59)
        LbMonth.Visible = False
        LbYears.Visible = False
        TxtBeginday.Visible = True
        TxtEndday.Visible = False
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        TxtMultibegin.Location = New Point(695, 56)
        TxtMultiend.Location = New Point(695, 82)
        TxtYear.Visible = False
        ComboPricetype.Visible = False
        ComboStgroupcode.Visible = False
        ComboBrandcode.Visible = False
        ComboColorcode.Visible = False
        ComboClasscode.Visible = True
        ComboLocationmain.Visible = False
        ComboClasscode.Location = New Point(695, 56)
        ComboMonth.Visible = False
        BtnSeekBegin.Visible = False
        BtnSeekEnd.Visible = False
        BtnRefresh.Visible = False
        BtnRefreshBrand.Visible = False
        BtnRefreshColor.Visible = False
        BtnRefreshClass.Visible = True
        BtnRefreshLocation.Visible = False
        BtnRefreshClass.Location = New Point(855, 54)
        ChkTransaction.Visible = True
        ChkQuan.Visible = False
        ChkTransaction.Location = New Point(695, 82)
    End Sub

    ''' <summary>
    ''' Sets exactly the same layout as RadioButton1: the begin day, the text range with its seek
    ''' buttons, and ChkTransaction on the third row.
    ''' </summary>
    Private Sub RadioButton6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged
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
        ChkTransaction.Location = New Point(695, 108)
    End Sub

    ''' <summary>
    ''' Identical in every setting to RadioButton1.
    ''' </summary>
    Private Sub RadioButton7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton7.CheckedChanged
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
        ChkTransaction.Location = New Point(695, 108)
    End Sub

    ''' <summary>
    ''' Shows two dates, LbFirstday with TxtBeginday and LbEndday with TxtEndday, on the first two
    ''' rows. Because of that, the range moves down one row to 82 and 108, and its seek buttons
    ''' follow to 80 and 107. ChkTransaction is hidden here and is only moved to a fourth row at
    ''' 134.
    ''' </summary>
    Private Sub RadioButton8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton8.CheckedChanged
        LbFirstday.Visible = True
        LbBeginday.Visible = False
        LbEndday.Visible = True
        LbMultibegin.Visible = True
        LbMultiend.Visible = True
        LbPrice.Visible = False
        LbStgroupcode.Visible = False
        LbBrandcode.Visible = False
        LbClasscode.Visible = False
        LbColorcode.Visible = False
        LbLocationmain.Visible = False
        LbMultibegin.Location = New Point(590, 85)
        LbMultiend.Location = New Point(590, 112)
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
        BtnSeekBegin.Location = New Point(855, 80)
        BtnSeekEnd.Location = New Point(855, 107)
        ChkTransaction.Visible = False
        ChkQuan.Visible = False
        ChkTransaction.Location = New Point(695, 134)
    End Sub

    ''' <summary>
    ''' Identical in every setting to RadioButton1.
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
        ChkTransaction.Location = New Point(695, 108)
    End Sub

    ''' <summary>
    ''' Hides every date input and moves the range up one row to 30 and 56, with the seek buttons at
    ''' 28 and 54. ChkTransaction is hidden and only placed at y 82.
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
        ChkTransaction.Location = New Point(695, 82)
    End Sub

End Class
