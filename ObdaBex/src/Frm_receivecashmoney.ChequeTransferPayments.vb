' Adds one payment row per click to the payment grid from three non-cash payment buttons, each
' tagging the row with its own Paytype code. Each handler first takes the grid's Cashmoney summary
' as the amount already entered. It then works out the new row's amount from Calc, TxtTotalmoney,
' TxtRecvmoney and TxtChangemoney and opens Frm_receivedes as a modal dialog. The dialog exchange
' runs through the shared myFormParameterStrA to D values: A is set to the Paytype code before the
' dialog opens, and all four are read back afterward to fill the account columns. Each handler
' then commits the row, refreshes the summary, clears Calc, calls AddData and updates the customer
' display when a port is set.
Partial Public Class Frm_receivecashmoney
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Records a row with Paytype 3; the three handlers differ only in that code and in what the
    ''' dialog is given before it opens.
    ''' </summary>
    Private Sub BtnCheque_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCheque.Click
        Dim xFrom As Frm_receivedes
        Dim xItem As Integer

        mChkCalc = False
        ' Taken before the new row exists, so it is the sum of the rows already entered and is
        ' subtracted below to leave only what is still owed.
        mTotalreceivemoney = Cashmoney.SummaryItem.SummaryValue

        ' A zero Calc on an empty grid means the whole total goes into one row; a zero Calc once
        ' rows exist adds nothing.
        If CDec(Calc.Text) = 0 Then
            If (GridView.RowCount = 0) Then
                Calc.Text = TxtTotalmoney.Text
            Else
                Exit Sub
            End If
        End If

        xItem = 0
        ' Item numbers continue from the last row, which MoveLast focuses: if the last row's Item
        ' is 2, the new row gets 3.
        If (GridView.RowCount = 0) Then
            xItem = 1
        Else
            GridView.MoveLast()
            xItem = GridView.GetFocusedRowCellValue("Item") + 1
        End If
        GridView.AddNewRow()
        GridView.SetFocusedRowCellValue(GridView.Columns("Item"), xItem)
        GridView.SetFocusedRowCellValue(GridView.Columns("Paytype"), "3")
        ' Example with TxtTotalmoney 300 and 100 already entered: Calc 500 overshoots, so the row
        ' gets 300 - 100 = 200; otherwise, if TxtRecvmoney is 350 with change 50, it gets 350 - 50
        ' - 100 = 200; otherwise it takes Calc as typed, e.g. 150.
        If CDec(Calc.Text) > CDec(TxtTotalmoney.Text) Then
            GridView.SetFocusedRowCellValue(GridView.Columns("Cashmoney"), CDec(TxtTotalmoney.Text) - mTotalreceivemoney)
        Else
            If (CDec(TxtRecvmoney.Text) > CDec(TxtTotalmoney.Text)) Then
                GridView.SetFocusedRowCellValue(GridView.Columns("Cashmoney"), CDec(TxtRecvmoney.Text) - CDec(TxtChangemoney.Text) - mTotalreceivemoney)
            Else
                GridView.SetFocusedRowCellValue(GridView.Columns("Cashmoney"), CDec(Calc.Text))
            End If
        End If

        'Show customer receive 
        myFormParameterStrA = "3"
        xFrom = New Frm_receivedes
        xFrom.ShowDialog(Me)
        ' The dialog reports back through the same shared values. When both A and B come back
        ' empty, the row gets blank account fields and myTransday as its date. When either is set,
        ' C must hold text that CDate can convert.
        If myFormParameterStrA.Length > 0 Or myFormParameterStrB.Length > 0 Then
            GridView.SetFocusedRowCellValue(GridView.Columns("Accnumber"), myFormParameterStrA)
            GridView.SetFocusedRowCellValue(GridView.Columns("Part"), myFormParameterStrB)
            GridView.SetFocusedRowCellValue(GridView.Columns("Accdays"), CDate(myFormParameterStrC))
            GridView.SetFocusedRowCellValue(GridView.Columns("Acccode"), myFormParameterStrD)
        Else
            GridView.SetFocusedRowCellValue(GridView.Columns("Accnumber"), "")
            GridView.SetFocusedRowCellValue(GridView.Columns("Part"), "")
            GridView.SetFocusedRowCellValue(GridView.Columns("Accdays"), myTransday)
            GridView.SetFocusedRowCellValue(GridView.Columns("Acccode"), "")
        End If
        ' Adding another new row moves the edit off the filled row, and the blank row just created
        ' is then deleted so only the payment row remains.
        GridView.AddNewRow()
        GridView.DeleteRow(GridView.FocusedRowHandle)
        ' Refreshing here lets the next click's Cashmoney summary snapshot include this row.
        GridView.UpdateTotalSummary()
        Calc.Clear()
        AddData()
        ' The customer display is updated only when a display port name is set.
        If Trim(myDisplayComport).Length > 0 Then Frm_main.ShowLCDDisplay("C", TxtTotalmoney.Text, TxtChangemoney.Text)
    End Sub

    ''' <summary>
    ''' Same flow as BtnCheque_Click with Paytype 4, except the dialog is first shown the bill total
    ''' and this row's amount.
    ''' </summary>
    Private Sub BtnTrans_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTrans.Click
        Dim xFrom As Frm_receivedes
        Dim xItem As Integer
        mChkCalc = False
        mTotalreceivemoney = Cashmoney.SummaryItem.SummaryValue

        If CDec(Calc.Text) = 0 Then
            If (GridView.RowCount = 0) Then
                Calc.Text = TxtTotalmoney.Text
            Else
                Exit Sub
            End If
        End If

        xItem = 0
        If (GridView.RowCount = 0) Then
            xItem = 1
        Else
            GridView.MoveLast()
            xItem = GridView.GetFocusedRowCellValue("Item") + 1
        End If
        GridView.AddNewRow()
        GridView.SetFocusedRowCellValue(GridView.Columns("Item"), xItem)
        GridView.SetFocusedRowCellValue(GridView.Columns("Paytype"), "4")
        If CDec(Calc.Text) > CDec(TxtTotalmoney.Text) Then
            GridView.SetFocusedRowCellValue(GridView.Columns("Cashmoney"), CDec(TxtTotalmoney.Text) - mTotalreceivemoney)
        Else
            If (CDec(TxtRecvmoney.Text) > CDec(TxtTotalmoney.Text)) Then
                GridView.SetFocusedRowCellValue(GridView.Columns("Cashmoney"), CDec(TxtRecvmoney.Text) - CDec(TxtChangemoney.Text) - mTotalreceivemoney)
            Else
                GridView.SetFocusedRowCellValue(GridView.Columns("Cashmoney"), CDec(Calc.Text))
            End If
        End If

        'Show customer receive 
        myFormParameterStrA = "4"
        xFrom = New Frm_receivedes
        ' These labels are filled after the row amount is set above, so LbTransmoney shows the
        ' Cashmoney just computed for the new row.
        xFrom.LbTotalall.Text = TxtTotalmoney.Text
        xFrom.LbTransmoney.Text = GridView.GetFocusedRowCellValue("Cashmoney")
        xFrom.ShowDialog(Me)
        If myFormParameterStrA.Length > 0 Or myFormParameterStrB.Length > 0 Then
            GridView.SetFocusedRowCellValue(GridView.Columns("Accnumber"), myFormParameterStrA)
            GridView.SetFocusedRowCellValue(GridView.Columns("Part"), myFormParameterStrB)
            GridView.SetFocusedRowCellValue(GridView.Columns("Accdays"), CDate(myFormParameterStrC))
            GridView.SetFocusedRowCellValue(GridView.Columns("Acccode"), myFormParameterStrD)
        Else
            GridView.SetFocusedRowCellValue(GridView.Columns("Accnumber"), "")
            GridView.SetFocusedRowCellValue(GridView.Columns("Part"), "")
            GridView.SetFocusedRowCellValue(GridView.Columns("Accdays"), myTransday)
            GridView.SetFocusedRowCellValue(GridView.Columns("Acccode"), "")
        End If
        ' Posts the row as in BtnCheque_Click before the summary is refreshed.
        GridView.AddNewRow()
        GridView.DeleteRow(GridView.FocusedRowHandle)
        GridView.UpdateTotalSummary()
        Calc.Clear()
        AddData()
        If Trim(myDisplayComport).Length > 0 Then Frm_main.ShowLCDDisplay("C", TxtTotalmoney.Text, TxtChangemoney.Text)
    End Sub

    ''' <summary>
    ''' Same flow as BtnCheque_Click with Paytype 5; the dialog gets only the code in
    ''' myFormParameterStrA.
    ''' </summary>
    Private Sub BtnOther_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOther.Click
        Dim xFrom As Frm_receivedes
        Dim xItem As Integer
        mChkCalc = False
        mTotalreceivemoney = Cashmoney.SummaryItem.SummaryValue

        ' As in the other handlers, nothing is added when Calc is zero and rows already exist.
        If CDec(Calc.Text) = 0 Then
            If (GridView.RowCount = 0) Then
                Calc.Text = TxtTotalmoney.Text
            Else
                Exit Sub
            End If
        End If

        xItem = 0
        If (GridView.RowCount = 0) Then
            xItem = 1
        Else
            GridView.MoveLast()
            xItem = GridView.GetFocusedRowCellValue("Item") + 1
        End If
        GridView.AddNewRow()
        GridView.SetFocusedRowCellValue(GridView.Columns("Item"), xItem)
        GridView.SetFocusedRowCellValue(GridView.Columns("Paytype"), "5")
        If CDec(Calc.Text) > CDec(TxtTotalmoney.Text) Then
            GridView.SetFocusedRowCellValue(GridView.Columns("Cashmoney"), CDec(TxtTotalmoney.Text) - mTotalreceivemoney)
        Else
            If (CDec(TxtRecvmoney.Text) > CDec(TxtTotalmoney.Text)) Then
                GridView.SetFocusedRowCellValue(GridView.Columns("Cashmoney"), CDec(TxtRecvmoney.Text) - CDec(TxtChangemoney.Text) - mTotalreceivemoney)
            Else
                GridView.SetFocusedRowCellValue(GridView.Columns("Cashmoney"), CDec(Calc.Text))
            End If
        End If

        'Show customer receive 
        myFormParameterStrA = "5"
        xFrom = New Frm_receivedes
        xFrom.ShowDialog(Me)
        ' Account number, part, date and code come back from the dialog; empty A and B fall back
        ' to blanks and myTransday.
        If myFormParameterStrA.Length > 0 Or myFormParameterStrB.Length > 0 Then
            GridView.SetFocusedRowCellValue(GridView.Columns("Accnumber"), myFormParameterStrA)
            GridView.SetFocusedRowCellValue(GridView.Columns("Part"), myFormParameterStrB)
            GridView.SetFocusedRowCellValue(GridView.Columns("Accdays"), CDate(myFormParameterStrC))
            GridView.SetFocusedRowCellValue(GridView.Columns("Acccode"), myFormParameterStrD)
        Else
            GridView.SetFocusedRowCellValue(GridView.Columns("Accnumber"), "")
            GridView.SetFocusedRowCellValue(GridView.Columns("Part"), "")
            GridView.SetFocusedRowCellValue(GridView.Columns("Accdays"), myTransday)
            GridView.SetFocusedRowCellValue(GridView.Columns("Acccode"), "")
        End If
        GridView.AddNewRow()
        GridView.DeleteRow(GridView.FocusedRowHandle)
        GridView.UpdateTotalSummary()
        Calc.Clear()
        ' AddData runs only after the row is posted, the summary refreshed and Calc cleared.
        AddData()
        If Trim(myDisplayComport).Length > 0 Then Frm_main.ShowLCDDisplay("C", TxtTotalmoney.Text, TxtChangemoney.Text)
    End Sub
End Class
