' Runs the payment grid of this form: it recalculates the amount received and the amount remaining
' on each row, copies column totals into the header boxes, maps function keys to form actions, and
' fills in the next document number from the Docno table. The shared flag mChkLoop is cleared
' while the code itself changes grid cells or totals, so that GridView_CellValueChanged ignores
' those changes. It is set back to True afterwards. A money-cell edit runs CalcMoneyInGrid for the
' focused row first and then CalcMoney for the totals.
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Partial Public Class Frm_arpay
    Inherits System.Windows.Forms.Form


    Private Sub BtnRemoveItem_Click(sender As System.Object, e As System.EventArgs) Handles BtnRemoveItem.Click
        ' The flag stays cleared through the delete and the recalculation so these changes don't
        ' re-enter the cell handler. It is restored on the last line.
        mChkLoop = False
        GridView.DeleteRow(GridView.FocusedRowHandle)
        ' CalcMoney exits early on zero rows, so after the last row is deleted the header totals
        ' are set to zero here instead.
        If GridView.RowCount = 0 Then
            TxtTotalpaymoney.Value = 0 : TxtTotaltaxcost.Value = 0 : TxtTotalreduceitem.Value = 0
            TxtTotalplusmoney.Value = 0 : TxtTotalreceivemoney.Value = 0
        Else
            CalcMoney()
        End If
        mChkLoop = True
    End Sub

    Private Sub GridView_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridView.CellValueChanged

        Dim strDocno As String

        ' Skips changes made by the code itself while mChkLoop is False.
        If mChkLoop = False Then Exit Sub

        ' A non-blank reference number typed into Refdoc loads that sale through ShowSale. Blank
        ' or whitespace-only values are ignored.
        If e.Column.Name = "Refdoc" Then
            strDocno = e.Value
            If Trim(strDocno).Length > 0 Then
                ShowSale(strDocno)
            End If
        End If

        ' Each of the money columns below triggers the same two steps: recompute the focused row,
        ' then the footer totals.
        If e.Column.Name = "Totalmoney" Then
            CalcMoneyInGrid() : CalcMoney()
        End If

        If e.Column.Name = "Totalpayment" Then
            CalcMoneyInGrid() : CalcMoney()
        End If

        If e.Column.Name = "Totalcredit" Then
            CalcMoneyInGrid() : CalcMoney()
        End If

        If e.Column.Name = "Reduceitemmoney" Then
            CalcMoneyInGrid() : CalcMoney()
        End If

        If e.Column.Name = "Paymoney" Then
            CalcMoneyInGrid() : CalcMoney()
        End If

        If e.Column.Name = "Taxcostmoney" Then
            CalcMoneyInGrid() : CalcMoney()
        End If

        If e.Column.Name = "Plusmoney" Then
            CalcMoneyInGrid() : CalcMoney()
        End If
    End Sub
    ''' <summary>
    ''' Works on the focused row only. Example: Paymoney 1000, Reduceitemmoney 20, Taxcostmoney 30,
    ''' Plusmoney 5 gives Receivemoney 1000-20-30+5 = 955. With Totalcredit 1500, Remainmoney is
    ''' 1500-1000 = 500.
    ''' </summary>
    Private Sub CalcMoneyInGrid()
        Try
            If GridView.RowCount = 0 Then
                Exit Sub
            End If

            Dim curTotalmoney, curPaymoney, curRemainmoney As Decimal
            Dim curTotalpayment, curTotalcredit, curReduceitemmoney, curTaxcost, curPlusmoney As Decimal
            ' These implicit Object-to-Decimal conversions throw on an empty (DBNull) cell. The
            ' Catch block below then shows the message.
            curTotalmoney = GridView.GetFocusedRowCellValue("Totalmoney")

            curTotalpayment = GridView.GetFocusedRowCellValue("Totalpayment") : curTotalcredit = GridView.GetFocusedRowCellValue("Totalcredit")
            curReduceitemmoney = GridView.GetFocusedRowCellValue("Reduceitemmoney") : curPaymoney = GridView.GetFocusedRowCellValue("Paymoney")
            curTaxcost = GridView.GetFocusedRowCellValue("Taxcostmoney") : curPlusmoney = GridView.GetFocusedRowCellValue("Plusmoney")

            Dim curRecieve As Decimal = 0
            Dim curRemain As Decimal = 0
            curRecieve = curPaymoney - curReduceitemmoney - curTaxcost + curPlusmoney

            curRemain = curTotalcredit - curPaymoney
            ' Writing Receivemoney and Remainmoney raises CellValueChanged again. Those column
            ' names are not handled there, so the writes don't loop.
            GridView.SetFocusedRowCellValue(GridView.Columns("Receivemoney"), curRecieve)
            GridView.SetFocusedRowCellValue(GridView.Columns("Remainmoney"), curRemain)

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' The flag is set to True on every exit, including the early exit for an empty grid.
            mChkLoop = True
        End Try
    End Sub
    Private Sub CalcMoney()
        Try
            If GridView.RowCount = 0 Then
                Exit Sub
            End If
            mChkLoop = False
            ' Refreshes the footer summaries so their SummaryValue includes the latest row edits
            ' before the values are copied to the header boxes.
            GridView.UpdateTotalSummary()
            TxtTotalpaymoney.Value = Paymoney.SummaryItem.SummaryValue
            TxtTotalreduceitem.Value = Reduceitemmoney.SummaryItem.SummaryValue
            TxtTotaltaxcost.Value = Taxcostmoney.SummaryItem.SummaryValue
            TxtTotalplusmoney.Value = Plusmoney.SummaryItem.SummaryValue
            TxtTotalreceivemoney.Value = Receivemoney.SummaryItem.SummaryValue
            mChkLoop = True
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            mChkLoop = True
        End Try
    End Sub

    Private Sub GridView_GotFocus(sender As Object, e As System.EventArgs) Handles GridView.GotFocus
        ' With KeyPreview off while the grid has focus, keys reach GridView_KeyDown without the
        ' form seeing them first. LostFocus turns it back on.
        Me.KeyPreview = False
    End Sub

    Private Sub GridView_LostFocus(sender As Object, e As System.EventArgs) Handles GridView.LostFocus
        Me.KeyPreview = True
    End Sub


    Private Sub GridView_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles GridView.KeyDown
        ' F2 saves, F3 deletes, F4 clears, F5 and F6 print with mode "P" or "D", F9 closes and F12
        ' switches the title mode.
        If e.KeyCode = Keys.F2 Then
            SaveData()

        ElseIf e.KeyCode = Keys.F3 Then
            DeleteData()

        ElseIf e.KeyCode = Keys.F4 Then
            ClearText()

        ElseIf e.KeyCode = Keys.F5 Then
            PrintData("P")

        ElseIf e.KeyCode = Keys.F6 Then
            PrintData("D")


        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()

        ElseIf e.KeyCode = Keys.F12 Then
            Me.Text = SwitchMode(Me.Text)
        End If

        ' Ctrl+L opens the language dialog, except when myVersion is "SS". The form name goes to
        ' the dialog through myFormParameterStrA.
        If e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim mfrm As New Frm_language
                If myFormSize = "ORG" Then
                    mfrm.Location = New Point(myScreenX, myScreenY)
                End If
                If myFormSize = "FHD" Then
                    mfrm.StartPosition = FormStartPosition.CenterScreen
                End If
                mfrm.ShowDialog()
                mfrm.Dispose()
            End If

        End If

    End Sub

    Private Sub BtnRundoc_Click(sender As System.Object, e As System.EventArgs) Handles BtnRundoc.Click
        Me.Text = SetMode(mFormtext, "Add")
        ' Puts the form into Add mode and marks that the number was generated before it is
        ' generated.
        mChkrundoc = "Y"
        Rundoc()
    End Sub
    Private Sub Rundoc()
        Dim strSql As String
        Dim oleReaderG As OleDbDataReader
        Dim sqlReaderG As SqlClient.SqlDataReader
        Dim mysqlReaderG As MySqlDataReader

        ' When myRunDoc is "N", numbering is turned off and TxtDocno is left unchanged.
        If myRunDoc = "N" Then Exit Sub

        ' For any other myDatabasetype value, the connection and command already in myConn and
        ' myCmd are reused as they are.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        strSql = ""
        Try
            With myConn
                If .State = Data.ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            ' OleDb binds parameters by position through "?", while SqlClient and MySQL match the
            ' name, so the single parameter added as "@BranchNo" works for all three.
            Dim strParam As String = If(myDatabasetype = 0, "?", "@BranchNo")
            strSql = "Select * From Docno Where BranchNo = " & strParam
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@BranchNo", myBranchNo)
                mySqldr = .ExecuteReader
            End With
            ' If the branch has no Docno row, Read finds nothing, HasRows is False and TxtDocno
            ' keeps its text.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If myWorkBranch = "Y" Then
                    ' Example: Arpaydocref "AP", branch "01", Arpaydocrun 41 gives "AP01-"
                    ' followed by RunDigit(42). Without a work branch it gives "AP" followed by
                    ' RunDigit(42). The stored counter is only read here, not advanced.
                    TxtDocno.Text = Trim(mySqldr("Arpaydocref")) & Trim(myBranchNo) & "-" & RunDigit(mySqldr("Arpaydocrun") + 1)
                Else
                    TxtDocno.Text = Trim(mySqldr("Arpaydocref")) & RunDigit(mySqldr("Arpaydocrun") + 1)
                End If
            End If

            mySqldr.Close() : myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    Private Sub BtnSeek_Click(sender As System.Object, e As System.EventArgs) Handles BtnSeek.Click
        Dim mfrm As New Frm_seekarpay
        If myFormSize = "ORG" Then
            mfrm.Location = New Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            mfrm.StartPosition = FormStartPosition.CenterScreen
        End If
        ' The seek dialog passes the chosen document number back through myFormParameterStrA. A
        ' non-blank value is loaded with ShowArpay.
        mfrm.ShowDialog(Me)
        mfrm.Dispose()
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowArpay(myFormParameterStrA)
        End If
    End Sub


    Private Sub TxtDocno_Leave(sender As Object, e As System.EventArgs) Handles TxtDocno.Leave
        ' Leaving the number box with any text loads the payment that has that number.
        If TxtDocno.Text.Length > 0 Then
            ShowArpay(Me.TxtDocno.Text)
        End If
    End Sub

End Class
