' Keeps a payment grid's per-row amounts and form totals in step with user edits, generates the
' next document number from the Docno table, and maps function keys to form actions. An edit to an
' amount column first recomputes the focused row's Netpay and Remainmoney in CalcMoneyInGrid, then
' CalcMoney copies the grid's column summaries into the total boxes. The shared flag mChkLoop acts
' as a guard: it is cleared while code itself changes the grid, so CellValueChanged ignores those
' changes, and is set again afterwards. Rundoc picks the connection and command classes by
' myDatabasetype (0 OleDb, 1 SqlClient, 2 MySQL) before it queries.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class Frm_appay
    Inherits System.Windows.Forms.Form

    Private Sub BtnRemoveItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRemoveItem.Click
        ' Clears the guard so that change events raised while the row is removed do not start a
        ' recalculation; it is set back at the end of this handler.
        mChkLoop = False
        GridView.DeleteRow(GridView.FocusedRowHandle)
        ' CalcMoney exits early when the grid has no rows, so after the last row is deleted the
        ' totals are zeroed here directly rather than left at their old values.
        If GridView.RowCount = 0 Then
            TxtTotalpaymoney.Value = 0
            TxtTotaltaxcost.Value = 0
            TxtTotalreduceitem.Value = 0
            TxtTotalplusmoney.Value = 0
            TxtTotalnetpay.Value = 0
        Else
            Call CalcMoney()
        End If
        mChkLoop = True
    End Sub
    Private Sub GridView_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridView.CellValueChanged
        Dim vCol As String
        ' Writes made by the code itself happen while mChkLoop is False and are ignored here,
        ' which stops the handlers from feeding back into each other.
        If mChkLoop = False Then
            Exit Sub
        End If
        ' A non-blank reference document number loads that document through ShowRecv; a blank one
        ' is ignored.
        If e.Column.Name = "Refdoc" Then
            vCol = Convert.ToString(e.Value)
            If (Trim(vCol).Length > 0) Then
                Call ShowRecv(vCol)
            End If
        End If
        ' Each of the seven amount columns runs the same two steps: row figures first, then form
        ' totals, because the totals include the row's new Netpay.
        If e.Column.Name = "Totalmoney" Then
            Call CalcMoneyInGrid()
            Call CalcMoney()
        End If
        If e.Column.Name = "Totalpayment" Then
            Call CalcMoneyInGrid()
            Call CalcMoney()
        End If
        If e.Column.Name = "Totalcredit" Then
            Call CalcMoneyInGrid()
            Call CalcMoney()
        End If
        If e.Column.Name = "Reduceitemmoney" Then
            Call CalcMoneyInGrid()
            Call CalcMoney()
        End If
        If e.Column.Name = "Paymoney" Then
            Call CalcMoneyInGrid()
            Call CalcMoney()
        End If
        If e.Column.Name = "Taxcostmoney" Then
            Call CalcMoneyInGrid()
            Call CalcMoney()
        End If
        If e.Column.Name = "Plusmoney" Then
            Call CalcMoneyInGrid()
            Call CalcMoney()
        End If
    End Sub
    Private Sub CalcMoneyInGrid()
        Dim vNetpay, vPaymoney, vReduceitemmoney, vTaxcostmoney, vPlusmoney, vTotalmoney, vTotalpay, vTotalcredit, _
            vRemain As Decimal
        Try
            If GridView.RowCount = 0 Then
                Exit Sub
            End If
            ' If a cell is empty, CDec throws; the Catch shows the message, and Netpay and
            ' Remainmoney keep their old values.
            vTotalmoney = CDec(GridView.GetFocusedRowCellValue("Totalmoney")) 'ยอดเงิน
            vTotalpay = CDec(GridView.GetFocusedRowCellValue("Totalpayment")) 'ยอดชำระใบนี้
            vTotalcredit = CDec(GridView.GetFocusedRowCellValue("Totalcredit")) 'ยอดคงเหลือก่อนชำระใบนี้
            vReduceitemmoney = CDec(GridView.GetFocusedRowCellValue("Reduceitemmoney")) 'ส่วนลด
            vPaymoney = CDec(GridView.GetFocusedRowCellValue("Paymoney")) 'ยอดสุทธิ
            vTaxcostmoney = CDec(GridView.GetFocusedRowCellValue("Taxcostmoney"))
            vPlusmoney = CDec(GridView.GetFocusedRowCellValue("Plusmoney"))
            vNetpay = 0
            vRemain = 0
            ' Example: Paymoney 1000, Reduceitemmoney 50, Taxcostmoney 30 and Plusmoney 20 give
            ' Netpay (1000 - 50 - 30) + 20 = 940; Totalcredit 1500 gives Remainmoney 1500 - 1000 =
            ' 500.
            vNetpay = (vPaymoney - vReduceitemmoney - vTaxcostmoney) + vPlusmoney
            vRemain = vTotalcredit - vPaymoney
            ' Netpay and Remainmoney are not among the columns the change handler reacts to, so
            ' writing them does not start another recalculation.
            GridView.SetFocusedRowCellValue(GridView.Columns("Netpay"), vNetpay)
            GridView.SetFocusedRowCellValue(GridView.Columns("Remainmoney"), vRemain)
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' Sets the guard back on even though this method never clears it, so any earlier
            ' caller that cleared it finds it enabled again afterwards.
            mChkLoop = True
        End Try
    End Sub
    Private Sub CalcMoney()
        Dim vPaymoney, vReduceitemmoney, vTaxcostmoney, vPlusmoney, vNetpay As Decimal
        Try
            If GridView.RowCount = 0 Then
                Exit Sub
            End If
            mChkLoop = False
            ' Recomputes the footer summaries first, so the Netpay value just written by
            ' CalcMoneyInGrid is counted before the values are read.
            GridView.UpdateTotalSummary()
            ' Paymoney, Reduceitemmoney, Taxcostmoney, Plusmoney and Netpay here are grid columns,
            ' and each total box takes its column's footer summary value.
            TxtTotalpaymoney.Value = CDec(Paymoney.SummaryItem.SummaryValue)
            TxtTotalreduceitem.Value = CDec(Reduceitemmoney.SummaryItem.SummaryValue)
            TxtTotaltaxcost.Value = CDec(Taxcostmoney.SummaryItem.SummaryValue)
            TxtTotalplusmoney.Value = CDec(Plusmoney.SummaryItem.SummaryValue)
            TxtTotalnetpay.Value = CDec(Netpay.SummaryItem.SummaryValue)
            mChkLoop = True
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            mChkLoop = True
        End Try
    End Sub
    ''' <summary>
    ''' While the grid has focus the form does not preview keys, so function keys reach the grid's
    ''' KeyDown handler below.
    ''' </summary>
    Private Sub GridView_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.GotFocus
        Me.KeyPreview = False
    End Sub
    Private Sub GridView_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.LostFocus
        Me.KeyPreview = True
    End Sub
    Private Sub GridView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView.KeyDown
        If (e.KeyCode = Keys.F2) Then
            SaveData()
        End If
        If (e.KeyCode = Keys.F3) Then
            DeleteData()
        End If
        If (e.KeyCode = Keys.F4) Then
            ClearText()
        End If
        If (e.KeyCode = Keys.F5) Then
            PrintData("P")
        End If
        If (e.KeyCode = Keys.F6) Then
            PrintData("D")
        End If
        If (e.KeyCode = Keys.F9) Then
            Me.Close()
        End If
        If (e.KeyCode = Keys.F12) Then
            Me.Text = SwitchMode(Me.Text)
        End If
        ' Ctrl+L opens the language form unless myVersion is "SS", and passes this form's name to
        ' it through myFormParameterStrA.
        If (e.Control And e.KeyCode = Keys.L) Then
            If (myVersion <> "SS") Then
                myFormParameterStrA = Me.Name
                Dim vFrm_language As New Frm_language
                If (myFormSize = "ORG") Then
                    vFrm_language.Location = New Point(myScreenX, myScreenY)
                End If
                If (myFormSize = "FHD") Then
                    vFrm_language.StartPosition = FormStartPosition.CenterScreen
                End If
                vFrm_language.ShowDialog()
                vFrm_language.Dispose()
            End If
        End If
    End Sub
    Private Sub BtnRundoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRundoc.Click
        ' Puts the form into Add mode and sets mChkrundoc to "Y" before a new number is generated.
        Me.Text = SetMode(mFormtext, "Add")
        mChkrundoc = "Y"
        Call Rundoc()
    End Sub
    Private Sub Rundoc()
        Dim vSql As String
        ' A myRunDoc value of "N" turns automatic numbering off.
        If myRunDoc = "N" Then
            Exit Sub
        End If
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        vSql = ""
        Try
            With myConn
                ' myConn is a shared field, so an open connection is closed before the connection
                ' string is set and it is opened again.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' OleDb uses positional "?" placeholders and matches the single parameter by order;
            ' the other providers match the name @BranchNo.
            If myDatabasetype = 0 Then
                vSql = "Select * From Docno Where BranchNo = ?"
            Else
                vSql = "Select * From Docno Where BranchNo = @BranchNo"
            End If
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = vSql
                .Connection = myConn
                .Parameters.AddWithValue("@BranchNo", myBranchNo)
                mySqldr = .ExecuteReader
            End With
            ' Only the first Docno row for the branch is used; if none exists, TxtDocno keeps its
            ' current text.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If myWorkBranch = "Y" Then
                    ' Example: with Appaydocref "AP", branch "01" and Appaydocrun 41, the number
                    ' is "AP01-" followed by RunDigit(42); without branch working the branch part
                    ' and hyphen are left out.
                    TxtDocno.Text = Trim(mySqldr.Item("Appaydocref")) & Trim(myBranchNo) & "-" & RunDigit(mySqldr.Item("Appaydocrun") + 1)
                Else
                    TxtDocno.Text = Trim(mySqldr.Item("Appaydocref")) & RunDigit(mySqldr.Item("Appaydocrun") + 1)
                End If
            End If
            mySqldr.Close()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' The connection is also closed after an error so the shared myConn is not left open.
            myConn.Close()
        End Try
    End Sub
    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        Dim vFrm_seekappay As New Frm_seekappay
        If (myFormSize = "ORG") Then
            vFrm_seekappay.Location = New Point(myScreenX, myScreenY)
        End If
        If (myFormSize = "FHD") Then
            vFrm_seekappay.StartPosition = FormStartPosition.CenterScreen
        End If
        vFrm_seekappay.ShowDialog(Me)
        vFrm_seekappay.Dispose()
        ' The seek dialog hands back its choice through the shared myFormParameterStrA, and a
        ' non-blank value loads that payment.
        If (Trim(myFormParameterStrA).Length > 0) Then
            Call ShowAppay(myFormParameterStrA)
        End If
    End Sub
    Private Sub TxtDocno_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDocno.Leave
        ' Leaving the document number box with any text in it loads the payment with that number.
        If TxtDocno.Text.Length > 0 Then
            Call ShowAppay(TxtDocno.Text)
        End If
    End Sub
End Class
