' Handles the line grid of a receiving document and the controls around it. An edit to Quan, Cost
' or Reduceitemmoney recomputes that row's amounts with CalcAmount and then the document totals
' and tax with CalcTax; CalcAmount must run first because CalcTax sums the Amount column. Quantity
' edits are first checked against the serial and lot tables. The mChkLoop flag is cleared by
' CalcTax while it walks the rows, and CellValueChanged ignores edits while it is False. The
' shortcut keys, Rundoc (which builds the next number from the Docno table), and the seek dialog
' and document-number box (which load records through ShowRecv) complete the form's handling.
Partial Public Class Frm_recv
    Inherits System.Windows.Forms.Form

    Private Sub GridView_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridView.CellValueChanged
        If mChkLoop = True Then

            ' Stcode value "-" is skipped; any other code, including blank, is passed to
            ' ShowStcode with mode 1.
            If e.Column.Name = "Stcode" Then
                Dim mStcode As String
                mStcode = e.Value
                If Trim(mStcode) <> "-" Then
                    ShowStcode(mStcode, 1)
                End If
            End If

            If e.Column.Name = "Quan" Then
                Dim mStore As Decimal = 0
                Dim mPurchase As Decimal = 0
                ' For serial rows the quantity must equal the number of mySN rows with the same
                ' Item; for example, three serials against a typed 5 gives a warning and resets
                ' Quan to 3. Exit Sub then skips the recalculation below.
                If GridView.GetFocusedRowCellValue("SNtype") = "Y" Then
                    For ix As Integer = 0 To myDsRecvSN.Tables("mySN").Rows.Count - 1
                        If myDsRecvSN.Tables("mySN").Rows(ix)("Item") = GridView.GetFocusedRowCellValue("Item") Then
                            mPurchase = mPurchase + 1
                        End If
                    Next
                    If mPurchase <> GridView.GetFocusedRowCellValue("Quan") Then
                        MessageBox.Show(mWarningMsg5, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), mPurchase)
                        Exit Sub
                    End If
                End If
                ' Lot rows follow the same rule, but compare against the sum of Lotquan over the
                ' Recvlotno rows for this Item. A row with any other SNtype is not checked.
                If GridView.GetFocusedRowCellValue("SNtype") = "F" Then
                    For ix As Integer = 0 To myDsRecvLot.Tables("Recvlotno").Rows.Count - 1
                        If myDsRecvLot.Tables("Recvlotno").Rows(ix)("Item") = GridView.GetFocusedRowCellValue("Item") Then
                            mPurchase = mPurchase + (myDsRecvLot.Tables("Recvlotno").Rows(ix)("Lotquan"))
                        End If
                    Next
                    If mPurchase <> GridView.GetFocusedRowCellValue("Quan") Then
                        MessageBox.Show(mWarningMsg13, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), mPurchase)
                        Exit Sub
                    End If
                End If

                Dim mStquan As Decimal
                ' Stock quantity is the received quantity times Stcut; for example, Quan 3 with
                ' Stcut 12 stores Stquan 36. The focused row is assumed to be the edited row.
                mStquan = e.Value * GridView.GetFocusedRowCellValue("Stcut")
                GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), mStquan)

                Call CalcAmount()
                Call CalcTax()
            End If

            If e.Column.Name = "Cost" Then
                Call CalcAmount()
                Call CalcTax()
            End If
            If e.Column.Name = "Reduceitemmoney" Then
                Call CalcAmount()
                Call CalcTax()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sumcost is Cost times Quan, and Amount is that product less the line discount; for example,
    ''' Quan 3, Cost 10 and Reduceitemmoney 5 give Sumcost 30 and Amount 25. Only Reduceitemmoney is
    ''' null-checked, so an unreadable Quan or Cost ends in the error message.
    ''' </summary>
    Private Sub CalcAmount()
        Dim mQuan, mCost, mAmount As Decimal
        Dim mReduceitem As Decimal

        mQuan = 0
        mCost = 0
        mReduceitem = 0

        mAmount = 0
        Try
            mQuan = GridView.GetFocusedRowCellValue("Quan")
            mCost = GridView.GetFocusedRowCellValue("Cost")

            GridView.SetFocusedRowCellValue(GridView.Columns("Sumcost"), ConV2Unit(mCost * mQuan))
            ' A null line discount counts as zero.
            If IsDBNull(GridView.GetFocusedRowCellValue("Reduceitemmoney")) = False Then
                mReduceitem = GridView.GetFocusedRowCellValue("Reduceitemmoney")
            End If

            mAmount = (mCost * mQuan) - mReduceitem
            GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), ConV2Unit(mAmount))

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub CalcTax()
        Try
            ' Returns before the guard is cleared, so mChkLoop stays as it was when the grid is
            ' empty.
            If GridView.RowCount = 0 Then Exit Sub
            ' While False, CellValueChanged ignores every edit; Finally sets it back even when an
            ' exception occurs.
            mChkLoop = False
            Dim mCurrRow As Integer
            Dim mTotalNovat, mTotalAmount As Decimal
            Dim mTax As String
            ' The focused row is saved because the loop below moves focus through every row, and
            ' it is restored afterwards.
            mCurrRow = GridView.FocusedRowHandle

            mTotalNovat = 0
            GridView.MoveFirst()
            For ix As Integer = 0 To GridView.RowCount - 1
                ' Rows with a blank Stcode are left out, and rows marked Vatcalc "N" add their
                ' Amount to the no-VAT total.
                If Trim(GridView.GetFocusedRowCellValue("Stcode")).Length > 0 Then
                    If GridView.GetFocusedRowCellValue("Vatcalc") = "N" Then mTotalNovat = mTotalNovat + GridView.GetFocusedRowCellValue("Amount")
                End If
                GridView.MoveNext()
            Next
            GridView.FocusedRowHandle = mCurrRow
            TxtTotalnovat.Value = mTotalNovat
            ' Refreshes the grid summary so the Amount total read next includes the amounts just
            ' written by CalcAmount.
            GridView.UpdateTotalSummary()

            TxtTotalamount.Value = Amount.SummaryItem.SummaryValue

            ' From here TxtTotalamount holds only the taxable part: the grid total minus the
            ' no-VAT total.
            TxtTotalamount.Value = TxtTotalamount.Value - TxtTotalnovat.Value
            If TxtTotalreducepercent.Value > 0 Then
                ' The percentage is applied to the taxable plus no-VAT total, but it is subtracted
                ' only from the taxable part. For example, 900 taxable, 100 no-VAT and 10 percent
                ' give a discount of 100 and mTotalAmount 800.
                TxtTotalreducemoney.Value = ((TxtTotalamount.Value + TxtTotalnovat.Value) * TxtTotalreducepercent.Value) / 100
                If TxtTotalreducemoney.Value = 0 Then
                    TxtTotalreducepercent.Value = 0
                End If
            End If
            mTotalAmount = TxtTotalamount.Value - TxtTotalreducemoney.Value

            ' The first character of the tax-type combo text selects one of three branches; any
            ' other character leaves the tax fields unchanged.
            mTax = Mid(ComboTaxtype.Text, 1, 1)
            If mTax = "1" Then ''ภาษีรวมใน
                ' After the discount, a negative taxable amount sets tax and trade value to zero,
                ' and the grand total becomes no-VAT minus discount plus taxable.
                If mTotalAmount < 0 Then
                    TxtTotaltax.Value = 0
                    TxtTotaltrade.Value = 0
                    TxtTotalall.Value = Math.Round(((TxtTotalnovat.Value - TxtTotalreducemoney.Value) + TxtTotalamount.Value), 2, MidpointRounding.AwayFromZero)
                    TxtTotalremain.Value = Math.Round((TxtTotalall.Value - TxtTotaldeposit.Value), 2, MidpointRounding.AwayFromZero)
                Else
                    ' The tax is taken out of a price that already includes it; for example, 107
                    ' at a 7 percent rate gives tax 107*7/107 = 7.00 and trade value 100.00.
                    TxtTotaltax.Value = Math.Round(((mTotalAmount * TxtTaxrate.Value) / (100 + TxtTaxrate.Value)), 2, MidpointRounding.AwayFromZero)
                    TxtTotaltrade.Value = Math.Round((mTotalAmount - TxtTotaltax.Value), 2, MidpointRounding.AwayFromZero)
                    TxtTotalall.Value = Math.Round((TxtTotaltrade.Value + TxtTotaltax.Value + TxtTotalnovat.Value), 2, MidpointRounding.AwayFromZero)
                    TxtTotalremain.Value = Math.Round((TxtTotalall.Value - TxtTotaldeposit.Value), 2, MidpointRounding.AwayFromZero)
                End If
            End If
            If mTax = "2" Then ''ภาษีแยกนอก
                If mTotalAmount < 0 Then
                    TxtTotaltax.Value = 0
                    TxtTotaltrade.Value = 0
                    TxtTotalall.Value = Math.Round(((TxtTotalnovat.Value - TxtTotalreducemoney.Value) + TxtTotalamount.Value), 2, MidpointRounding.AwayFromZero)
                    TxtTotalremain.Value = Math.Round((TxtTotalall.Value - TxtTotaldeposit.Value), 2, MidpointRounding.AwayFromZero)
                Else
                    TxtTotaltrade.Value = Math.Round(mTotalAmount, 2, MidpointRounding.AwayFromZero)
                    ' Here the tax is added on top: a trade value of 100 at 7 percent gives tax
                    ' 7.00, and the grand total is 107 plus the no-VAT total.
                    TxtTotaltax.Value = Math.Round((TxtTotaltrade.Value * TxtTaxrate.Value) / 100, 2, MidpointRounding.AwayFromZero)
                    TxtTotalall.Value = Math.Round((TxtTotaltrade.Value + TxtTotaltax.Value + TxtTotalnovat.Value), 2, MidpointRounding.AwayFromZero)
                    TxtTotalremain.Value = Math.Round((TxtTotalall.Value - TxtTotaldeposit.Value), 2, MidpointRounding.AwayFromZero)
                End If
            End If
            If mTax = "3" Then ''ภาษีศูนย์%
                If mTotalAmount < 0 Then
                    TxtTotaltax.Value = 0
                    TxtTotaltrade.Value = 0
                    TxtTotalall.Value = Math.Round(((TxtTotalnovat.Value - TxtTotalreducemoney.Value) + TxtTotalamount.Value), 2, MidpointRounding.AwayFromZero)
                    TxtTotalremain.Value = Math.Round((TxtTotalall.Value - TxtTotaldeposit.Value), 2, MidpointRounding.AwayFromZero)
                Else
                    TxtTotaltrade.Value = Math.Round(mTotalAmount, 2, MidpointRounding.AwayFromZero)
                    TxtTotaltax.Value = 0
                    TxtTotalall.Value = Math.Round((TxtTotaltrade.Value + TxtTotaltax.Value + TxtTotalnovat.Value), 2, MidpointRounding.AwayFromZero)
                    TxtTotalremain.Value = Math.Round((TxtTotalall.Value - TxtTotaldeposit.Value), 2, MidpointRounding.AwayFromZero)
                End If
            End If
            ' Tax and trade value are parsed back from the displayed text and rounded again to two
            ' places.
            TxtTotaltax.Value = Math.Round(CDec(TxtTotaltax.Text), 2, MidpointRounding.AwayFromZero)
            TxtTotaltrade.Value = Math.Round(CDec(TxtTotaltrade.Text), 2, MidpointRounding.AwayFromZero)


        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            mChkLoop = True
        End Try
    End Sub

    Private Sub GridView_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.GotFocus
        ' KeyPreview is off while the grid has focus, so the form does not see the keys first and
        ' the grid's KeyDown handles the shortcuts itself. It is turned back on when the grid
        ' loses focus.
        KeyPreview = False
    End Sub

    Private Sub GridView_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.LostFocus
        KeyPreview = True
    End Sub

    Private Sub GridView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView.KeyDown
        If e.KeyCode = Keys.Down Then
            ' Down sends Tab then Shift+Tab, and Up sends the reverse, so focus moves one cell and
            ' comes back to where it started.
            SendKeys.SendWait("{Tab}")
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
            SendKeys.SendWait("{Tab}")
        Else
            If e.KeyCode = Keys.F2 Then
                Call SaveData()
            End If
            If e.KeyCode = Keys.F3 Then
                Call DeleteData()
            End If
            If e.KeyCode = Keys.F4 Then
                Call ClearText()
            End If
            If e.KeyCode = Keys.F5 Then
                Call PrintData("P")
            End If
            If e.KeyCode = Keys.F6 Then
                Call PrintData("D")
            End If
            If e.KeyCode = Keys.F9 Then
                Me.Close()
            End If
            If e.KeyCode = Keys.F12 Then Text = SwitchMode(Me.Text)
            ' Comparison binds tighter than And, so this tests Control together with the L key.
            ' The form name is passed to the language dialog through myFormParameterStrA.
            If e.Control And e.KeyCode = Keys.L Then
                If myVersion <> "SS" Then
                    myFormParameterStrA = Me.Name
                    Dim F_Frm_language As Frm_language = New Frm_language()
                    If myFormSize = "ORG" Then F_Frm_language.Location = New Point(myScreenX, myScreenY)
                    If myFormSize = "FHD" Then F_Frm_language.StartPosition = FormStartPosition.CenterScreen
                    F_Frm_language.ShowDialog()
                    F_Frm_language.Dispose()
                End If
            End If
        End If
    End Sub

    Private Sub BtnRundoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRundoc.Click
        Text = SetMode(mFormtext, "Add")
        ' The form is put into Add mode and mChkrundoc is set to "Y" before a new number is
        ' generated.
        mChkrundoc = "Y"
        Call Rundoc()
    End Sub

    Private Sub Rundoc()

        If myRunDoc = "N" Then Exit Sub ''ถ้าไม่ใช้รหัสเว้นระยะโดยไม่รัน
        Dim mySqlstr As String
        ' The connection and command types follow myDatabasetype: 0 is OleDb, 1 is SqlClient and 2
        ' is MySql. No other value creates a connection.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        '**********เปิดการเชื่อมต่อกับฐานข้อมูล********************************************
        mySqlstr = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ''' เลขที่เอกสาร
            mySqlstr = "Select * From Docno Where BranchNo = " & If(myDatabasetype = 0, "?", "@BranchNo")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySqlstr
                .Connection = myConn
                Dim myParam As Object = .CreateParameter()
                myParam.ParameterName = "@BranchNo"
                myParam.Value = "" & myBranchNo
                .Parameters.Add(myParam)
                mySqldr = .ExecuteReader
            End With
            ' Only the first matching row is read. With no row, HasRows is False and TxtDocno
            ' keeps its text.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If myWorkBranch = "Y" Then
                    ' The number is the Recvdocref prefix, then the branch number and "-" when
                    ' branch numbering is on, then RunDigit of the stored counter plus one. For
                    ' example, prefix "RC", branch "01" and counter 41 give "RC01-" followed by
                    ' RunDigit(42). The counter is only read here, not written back.
                    TxtDocno.Text = Trim(mySqldr.Item("Recvdocref")) & Trim(myBranchNo) & "-" & RunDigit(mySqldr.Item("Recvdocrun") + 1)
                Else
                    TxtDocno.Text = Trim(mySqldr.Item("Recvdocref")) & RunDigit(mySqldr.Item("Recvdocrun") + 1)
                End If

            End If
            mySqldr.Close()

            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        Dim F_seekrecv As New Frm_seekrecv
        If myFormSize = "ORG" Then F_seekrecv.Location = New Point(myScreenX, myScreenY)
        If myFormSize = "FHD" Then F_seekrecv.StartPosition = FormStartPosition.CenterScreen
        F_seekrecv.ShowDialog(Me)
        F_seekrecv.Dispose()
        ' The seek dialog hands back the chosen document number through myFormParameterStrA; a
        ' blank value means nothing is loaded.
        If Trim(myFormParameterStrA).Length > 0 Then Call ShowRecv(myFormParameterStrA)
    End Sub

    Private Sub TxtDocno_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDocno.Leave
        ' Leaving the box with any non-empty text loads that document through ShowRecv.
        If TxtDocno.Text.Length > 0 Then
            Call ShowRecv(TxtDocno.Text)
        End If
    End Sub

End Class
