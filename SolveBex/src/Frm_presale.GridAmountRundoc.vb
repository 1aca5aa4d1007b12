' Keeps the pre-sale form's item grid and its money totals in step with each other, fetches the
' next document number, and handles keys and lookups. A cell edit in GridView calls CalcAmount for
' the focused row, then CalcPromotion, then CalcTax, which walks every row and fills the total
' boxes. The shared flag mChkLoop links them: CalcTax clears it while it moves focus through the
' rows, and the edit handler does nothing while it is False. Rundoc and the seek button share
' database and parameter fields with other code on the form.
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports Infragistics.Win.UltraWinEditors
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid
Partial Public Class Frm_presale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Does nothing while mChkLoop is False, so edits made while CalcTax walks the rows do not set
    ''' off a new round of calculation. The column's Name, not its caption, picks the branch.
    ''' </summary>
    Private Sub GridView_CellValueChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridView.CellValueChanged
        Dim mStcode As String
        Dim mQuan As Decimal
        '-----------------------
        If mChkLoop = True Then
            ' A code of "-" is skipped, so such a line is not looked up as a stock item.
            If e.Column.Name = "Stcode" Then
                mStcode = CType(e.Value, String)
                If Trim(mStcode) <> "-" Then
                    ShowStcode(mStcode, 1)
                End If
            End If
            '-----------------------
            If e.Column.Name = "Quan" Then
                '---------------------------
                mQuan = CType(e.Value, Decimal)
                ' Stquan is the stock quantity: Stcut times the quantity sold, e.g. Stcut 12 and
                ' Quan 2 give 24.
                GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), GridView.GetFocusedRowCellValue("Stcut") * mQuan)
                ' These three calls keep this order: the row Amount must be set before the
                ' promotion is worked out, and CalcTax reads both.
                Call CalcAmount()
                Call CalcPromotion(TxtPromotioncode.Text)
                Call CalcTax()
            End If
            '-----------------------
            If e.Column.Name = "Cost" Then
                ' Sumcost is set from Stquan here, before CalcAmount runs for the row.
                GridView.SetFocusedRowCellValue(GridView.Columns("Sumcost"), GridView.GetFocusedRowCellValue("Stquan") * e.Value)
                Call CalcAmount()
                Call CalcPromotion(TxtPromotioncode.Text)
                Call CalcTax()
            End If
            '-----------------------
            If e.Column.Name = "Reduceitemmoney" Then
                Call CalcAmount()
                Call CalcPromotion(TxtPromotioncode.Text)
                Call CalcTax()
            End If
            '-----------------------
            If e.Column.Name = "Price" Then
                Call CalcAmount()
                Call CalcPromotion(TxtPromotioncode.Text)
                Call CalcTax()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Works only on the focused row, so a caller must first move focus to the row that changed.
    ''' Each value starts at zero, so a failed read leaves zeros rather than stale numbers.
    ''' </summary>
    Private Sub CalcAmount()
        Dim mQuan, mStquan, mCost, mPrice, mAmount As Decimal
        Dim mReduceitemmoney As Decimal
        '-----------------------------
        mQuan = 0
        mStquan = 0
        mAmount = 0
        mReduceitemmoney = 0
        mCost = 0
        mPrice = 0
        '-----------------------------
        Try
            mQuan = GridView.GetFocusedRowCellValue("Quan")
            mStquan = GridView.GetFocusedRowCellValue("Stquan")
            mCost = GridView.GetFocusedRowCellValue("Cost")
            GridView.SetFocusedRowCellValue(GridView.Columns("Sumcost"), mCost * mQuan)
            mPrice = GridView.GetFocusedRowCellValue("Price")
            GridView.SetFocusedRowCellValue(GridView.Columns("Sumprice"), mPrice * mQuan)
            ' An empty line discount counts as zero. For example, Price 50, Quan 3 and a discount
            ' of 10 give Sumprice 150 and Amount 140.
            If Not IsDBNull(GridView.GetFocusedRowCellValue("Reduceitemmoney")) Then
                mReduceitemmoney = GridView.GetFocusedRowCellValue("Reduceitemmoney")
            End If
            mAmount = mPrice * mQuan - mReduceitemmoney
            GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), mAmount)
            '------------------
        Catch ex As Exception
            ' Any conversion or grid error is shown to the user instead of being thrown, and the
            ' row keeps whatever was written before the error.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", _
                                                 MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Builds all the footer totals from the grid. The Exit Sub on an empty grid is inside Try, so
    ''' Finally still sets mChkLoop back to True.
    ''' </summary>
    Private Sub CalcTax()
        Dim mRow, mI As Integer
        Dim mN, mTrade As Decimal
        Dim mTemp As String
        Try
            If GridView.RowCount = 0 Then Exit Sub
            ' Moving focus through the rows below must not set off the edit handler.
            mChkLoop = False
            mRow = GridView.FocusedRowHandle
            mN = 0
            ' Rows are visited by moving the focused row, because the loop reads each value
            ' through GetFocusedRowCellValue.
            GridView.MoveFirst()
            For mI = 0 To GridView.RowCount - 1
                If Trim(GridView.GetFocusedRowCellValue("Stcode")).Length > 0 Then
                    ' Only lines marked "N" in Vatcalc, and that have a stock code, go into the
                    ' non-VAT total.
                    If GridView.GetFocusedRowCellValue("Vatcalc") = "N" Then
                        mN += GridView.GetFocusedRowCellValue("Amount")
                    End If
                End If
                GridView.MoveNext()
            Next
            ' Puts focus back on the row the user was editing.
            GridView.FocusedRowHandle = mRow
            TxtTotalnovat.Value = mN
            GridView.UpdateTotalSummary()
            ' The grid's Amount summary holds all lines, so subtracting the non-VAT part leaves
            ' the taxable amount.
            TxtTotalamount.Value = CType(Amount.SummaryItem.SummaryValue, Decimal)
            TxtTotalamount.Value = TxtTotalamount.Value - TxtTotalnovat.Value
            ' A percent discount is taken from the full amount, non-VAT lines included. With a
            ' percent of zero, the money discount already in the box is kept.
            If TxtTotalreducepercent.Value > 0 Then
                TxtTotalreducemoney.Value = ((TxtTotalamount.Value + TxtTotalnovat.Value) * TxtTotalreducepercent.Value / 100)
            End If
            ' mTrade is the taxable base after the bill discount and promotion. A negative base
            ' drops to the zero-tax branch below.
            mTrade = TxtTotalamount.Value - TxtTotalreducemoney.Value - TxtTotalpromotion.Value
            ' Only the first character of the tax type choice is read. A value other than 1, 2 or
            ' 3 leaves the totals below unchanged.
            mTemp = Mid(ComboTaxtype.Text, 1, 1)
            If mTemp = "1" Then
                If mTrade < 0 Then
                    TxtTotaltax.Value = 0
                    TxtTotaltrade.Value = 0
                    TxtTotalall.Value = Math.Round(TxtTotalnovat.Value - TxtTotalreducemoney.Value - TxtTotalpromotion.Value + TxtTotalamount.Value, 2, MidpointRounding.AwayFromZero)
                    TxtTotalremain.Value = Math.Round(TxtTotalall.Value - TxtTotaldeposit.Value, 2, MidpointRounding.AwayFromZero)
                Else
                    ' Type 1 is price including tax. At a rate of 7, a base of 107 splits into tax
                    ' 7.00 and trade 100.00.
                    TxtTotaltax.Value = Math.Round((mTrade * TxtTaxrate.Value) / (100 + (TxtTaxrate.Value)), 2, MidpointRounding.AwayFromZero)
                    TxtTotaltrade.Value = Math.Round(mTrade - (TxtTotaltax.Value), 2, MidpointRounding.AwayFromZero)
                    TxtTotalall.Value = Math.Round(TxtTotaltrade.Value + TxtTotaltax.Value + TxtTotalnovat.Value, 2, MidpointRounding.AwayFromZero)
                    TxtTotalremain.Value = Math.Round(TxtTotalall.Value - TxtTotaldeposit.Value, 2, MidpointRounding.AwayFromZero)
                End If
            End If
            '----------------------------------------------------------------------
            If mTemp = "2" Then
                If mTrade < 0 Then
                    TxtTotaltax.Value = 0
                    TxtTotaltrade.Value = 0
                    ' In the negative case, the total is the sum of the parts minus the discounts,
                    ' with no tax.
                    TxtTotalall.Value = Math.Round(TxtTotalnovat.Value - TxtTotalreducemoney.Value - TxtTotalpromotion.Value + TxtTotalamount.Value, 2, MidpointRounding.AwayFromZero)
                    TxtTotalremain.Value = Math.Round(TxtTotalall.Value - TxtTotaldeposit.Value, 2, MidpointRounding.AwayFromZero)
                Else
                    TxtTotaltrade.Value = Math.Round(mTrade, 2, MidpointRounding.AwayFromZero)
                    ' Type 2 adds tax on top: a base of 100 at 7 gives tax 7.00 and a total of 107
                    ' plus the non-VAT amount.
                    TxtTotaltax.Value = Math.Round(TxtTotaltrade.Value * TxtTaxrate.Value / 100, 2, MidpointRounding.AwayFromZero)
                    TxtTotalall.Value = Math.Round(TxtTotaltrade.Value + TxtTotaltax.Value + TxtTotalnovat.Value, 2, MidpointRounding.AwayFromZero)
                    TxtTotalremain.Value = Math.Round(TxtTotalall.Value - TxtTotaldeposit.Value, 2, MidpointRounding.AwayFromZero)
                End If
            End If
            If mTemp = "3" Then
                If mTrade < 0 Then
                    TxtTotaltax.Value = 0
                    TxtTotaltrade.Value = 0
                    TxtTotalall.Value = Math.Round(TxtTotalnovat.Value - TxtTotalreducemoney.Value - TxtTotalpromotion.Value + TxtTotalamount.Value, 2, MidpointRounding.AwayFromZero)
                    TxtTotalremain.Value = Math.Round(TxtTotalall.Value - TxtTotaldeposit.Value, 2, MidpointRounding.AwayFromZero)
                Else
                    ' Type 3 charges no tax; the whole base is counted as trade.
                    TxtTotaltrade.Value = Math.Round(mTrade, 2, MidpointRounding.AwayFromZero)
                    TxtTotaltax.Value = 0
                    TxtTotalall.Value = Math.Round(TxtTotaltrade.Value + TxtTotaltax.Value + TxtTotalnovat.Value, 2, MidpointRounding.AwayFromZero)
                    TxtTotalremain.Value = Math.Round(TxtTotalall.Value - TxtTotaldeposit.Value, 2, MidpointRounding.AwayFromZero)
                End If
            End If
            ' Tax and trade are rounded again to two places from the text shown in their boxes.
            TxtTotaltax.Value = Math.Round(CType(TxtTotaltax.Text, Decimal), 2, MidpointRounding.AwayFromZero)
            TxtTotaltrade.Value = Math.Round(CType(TxtTotaltrade.Text, Decimal), 2, MidpointRounding.AwayFromZero)
            '--------------------------------------------------------------------------
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", _
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Finally
            mChkLoop = True
        End Try
    End Sub
    Private Sub GridView_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridView.GotFocus
        ' Key preview is off while the grid has focus, so the form does not also act on the keys
        ' handled in GridView_KeyDown.
        Me.KeyPreview = False
    End Sub
    Private Sub GridView_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridView.LostFocus
        Me.KeyPreview = True
    End Sub
    Private Sub GridView_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView.KeyDown
        '-----------------------
        If e.KeyCode.Equals(Keys.Down) Then
            ' The Tab and Shift+Tab are sent in opposite order to each other, so their cell moves
            ' cancel out.
            SendKeys.SendWait("{Tab}")
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode.Equals(Keys.Up) Then
            SendKeys.SendWait("+{Tab}")
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode.Equals(Keys.F2) Then
            ' The function keys do the same jobs as on the rest of the form: F2 save, F3 delete,
            ' F4 clear, F5 and F6 print with "P" or "D", F9 close, F12 switch mode.
            SaveData()
        ElseIf e.KeyCode.Equals(Keys.F3) Then
            DeleteData()
        ElseIf e.KeyCode.Equals(Keys.F4) Then
            ClearText()
        ElseIf e.KeyCode.Equals(Keys.F5) Then
            PrintData("P")
        ElseIf e.KeyCode.Equals(Keys.F6) Then
            PrintData("D")
        ElseIf e.KeyCode.Equals(Keys.F9) Then
            Me.Close()
        ElseIf e.KeyCode.Equals(Keys.F12) Then
            Me.Text = SwitchMode(Me.Text)
        ElseIf e.Control And e.KeyCode.Equals(Keys.L) Then
            ' The form name goes through the shared myFormParameterStrA, which the language form
            ' can read.
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim mFrm As New Frm_language
                If myFormSize = "ORG" Then
                    mFrm.Location = New Point(myScreenX, myScreenY)
                End If
                If myFormSize = "FHD" Then
                    mFrm.StartPosition = FormStartPosition.CenterScreen
                End If
                mFrm.ShowDialog()
                mFrm.Dispose()
            End If
        End If
    End Sub
    Private Sub BtnRundoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRundoc.Click
        ' Puts the form into Add mode and marks, through mChkrundoc, that the number came from
        ' running the document number.
        Me.Text = SetMode(mFormtext, "Add")
        mChkrundoc = "Y"
        Call Rundoc()
    End Sub
    ''' <summary>
    ''' Only shows the next number. The counter in the Docno table is read here but not changed.
    ''' </summary>
    Private Sub Rundoc()
        Dim mStr As String = ""
        Dim mOledr As OleDbDataReader
        Dim mSqldr As SqlClient.SqlDataReader
        Dim mMySqldr As MySql.Data.MySqlClient.MySqlDataReader
        '---------------------
        If myRunDoc = "N" Then Exit Sub
        '---------------------
        Select Case myDatabasetype
            ' The connection and command types follow myDatabasetype: 0 OleDb, 1 SQL Server, 2
            ' MySQL. Any other value keeps the objects already in myConn and myCmd.
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            '--------------------------------
            mStr = "Select * From Docno Where BranchNo = @BranchNo"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStr
                .Connection = myConn
                .Parameters.AddWithValue("@BranchNo", myBranchNo)
                ' The reader goes into the shared mySqldr, not the local readers declared above.
                mySqldr = .ExecuteReader
            End With
            '-----------
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If myWorkBranch = "Y" Then
                    ' With work branches on, the branch and a dash go between the prefix and the
                    ' number: prefix "PS", branch "01" and a stored run of 41 give "PS01-"
                    ' followed by RunDigit(42).
                    TxtDocno.Text = Trim(mySqldr.Item("Presaledocref")) & Trim(myBranchNo) & "-" & RunDigit(mySqldr.Item("Presaledocrun") + 1)
                Else
                    TxtDocno.Text = Trim(mySqldr.Item("Presaledocref")) & RunDigit(mySqldr.Item("Presaledocrun") + 1)
                End If
            End If
            '-----------------------
            mySqldr.Close()
            '-----------------------
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", _
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' The connection is closed on failure too, so the next call can open it again.
            myConn.Close()
            Exit Sub
        End Try
    End Sub
    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        Dim mFrm As New Frm_seekpresale
        '------------------------------------
        If myFormSize = "ORG" Then
            mFrm.Location = New Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            mFrm.StartPosition = FormStartPosition.CenterScreen
        End If
        mFrm.ShowDialog(Me)
        mFrm.Dispose()
        ' The seek form passes the chosen document back through myFormParameterStrA. An empty
        ' value means nothing was picked.
        If Trim(myFormParameterStrA).Length > 0 Then
            Call ShowPresale(myFormParameterStrA)
        End If
    End Sub
    Private Sub TxtDocno_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtDocno.Leave
        ' Leaving the document number box loads that pre-sale. An empty box loads nothing.
        If TxtDocno.Text.Length > 0 Then
            Call ShowPresale(TxtDocno.Text)
        End If
    End Sub
End Class
