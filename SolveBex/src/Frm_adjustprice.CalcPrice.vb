' Recomputes the adjusted price columns of a price-adjustment grid from each row's five old
' prices, and lets the user pick the starting and ending stock codes through a lookup dialog.
' CalcPrice reads the increase/decrease choice, the percent or money amount, the fixed-price check
' box and the price-type selector. It then walks the grid by moving its focused row and writes the
' results into the Adjprice cells of each row in turn. It opens a connection of the configured
' database kind around the pass and reports completion or errors in message boxes. The two seek
' handlers share one pattern: show Frm_seekstcode modally, then copy the shared
' myFormParameterStrA into the begin or end code box.
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Partial Public Class Frm_adjustprice
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the Adjprice cells for every grid row. Each row's prices are read and written through
    ''' the focused row, so the loop depends on MoveFirst before it and MoveNext at its end; no
    ''' index is used to address the row.
    ''' </summary>
    Private Sub CalcPrice()
        ' An empty grid returns before any connection is created or the progress bar changes.
        If GridView.RowCount = 0 Then Return
        ProgressBar.Value = 0
        GridView.MoveFirst()
        ' 0 picks OLE DB, 1 SQL Server and 2 MySQL; any other value keeps whatever objects myConn
        ' and myCmd already hold.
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
        Dim myProcessstring As String = ""
        Dim myVnname As String = ""
        Dim myDateString As String = ""
        Dim myQty As Decimal
        Dim myRef As String = ""
        Dim cFldPrice As Integer = 0
        Dim mSprice, mBprice1, mBprice2, mBprice3, mBprice4, mCprice As Decimal
        Dim cCost As Decimal
        Dim mPercent As Decimal
        Dim dRecv As Object
        ' Value is later set to the row index, so the bar spans 0 to RowCount - 1 and reaches its
        ' maximum on the last row.
        ProgressBar.Maximum = GridView.RowCount - 1
        Try
            With myConn
                ' A connection that is still open is closed first, so the connection string can be
                ' assigned and the connection reopened.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' A positive percent clears the money box, so at most one of the two amounts drives
            ' the calculation. With percent 10 and money 5, the money box becomes 0 and only the
            ' 10 percent is applied.
            If TxtAdjpercent.Value > 0 Then TxtAdjmoney.Value = 0
            GridView.MoveFirst()
            For nRow As Integer = 0 To GridView.RowCount - 1
                ' All five results and the working amount start each row at zero, so a row never
                ' inherits values from the previous one.
                mSprice = 0 : mBprice1 = 0 : mBprice2 = 0 : mBprice3 = 0 : mBprice4 = 0 : mCprice = 0 : mPercent = 0
                ' Index 0 raises prices; any other index lowers them. The same percent-then-money
                ' pair of checks repeats for OldpriceA to OldpriceE, feeding mSprice and mBprice1
                ' to mBprice4.
                If ComboAdjprice.SelectedIndex = 0 Then
                    If TxtAdjpercent.Value > 0 Then
                        ' Example: OldpriceA 100 with 10 percent gives an amount of 10 and a new
                        ' price of 110.
                        mPercent = CDec(GridView.GetFocusedRowCellValue("OldpriceA") * TxtAdjpercent.Value / 100)
                        mSprice = CDec(GridView.GetFocusedRowCellValue("OldpriceA") + mPercent)
                    End If
                    ' A positive percent has already zeroed the money box, so this check only
                    ' takes effect when the percent is zero; money 5 on OldpriceA 100 gives 105.
                    If TxtAdjmoney.Value > 0 Then
                        mPercent = TxtAdjmoney.Value
                        mSprice = CDec(GridView.GetFocusedRowCellValue("OldpriceA") + mPercent)
                    End If
                    mPercent = 0
                    If TxtAdjpercent.Value > 0 Then
                        mPercent = CDec(GridView.GetFocusedRowCellValue("OldpriceB") * TxtAdjpercent.Value / 100)
                        mBprice1 = CDec(GridView.GetFocusedRowCellValue("OldpriceB") + mPercent)
                    End If
                    If TxtAdjmoney.Value > 0 Then
                        mPercent = TxtAdjmoney.Value
                        mBprice1 = CDec(GridView.GetFocusedRowCellValue("OldpriceB") + mPercent)
                    End If
                    mPercent = 0
                    If TxtAdjpercent.Value > 0 Then
                        mPercent = CDec(GridView.GetFocusedRowCellValue("OldpriceC") * TxtAdjpercent.Value / 100)
                        mBprice2 = CDec(GridView.GetFocusedRowCellValue("OldpriceC") + mPercent)
                    End If
                    If TxtAdjmoney.Value > 0 Then
                        mPercent = TxtAdjmoney.Value
                        mBprice2 = CDec(GridView.GetFocusedRowCellValue("OldpriceC") + mPercent)
                    End If
                    mPercent = 0
                    If TxtAdjpercent.Value > 0 Then
                        mPercent = CDec(GridView.GetFocusedRowCellValue("OldpriceD") * TxtAdjpercent.Value / 100)
                        mBprice3 = CDec(GridView.GetFocusedRowCellValue("OldpriceD") + mPercent)
                    End If
                    If TxtAdjmoney.Value > 0 Then
                        mPercent = TxtAdjmoney.Value
                        mBprice3 = CDec(GridView.GetFocusedRowCellValue("OldpriceD") + mPercent)
                    End If
                    mPercent = 0
                    If TxtAdjpercent.Value > 0 Then
                        mPercent = CDec(GridView.GetFocusedRowCellValue("OldpriceE") * TxtAdjpercent.Value / 100)
                        mBprice4 = CDec(GridView.GetFocusedRowCellValue("OldpriceE") + mPercent)
                    End If
                    If TxtAdjmoney.Value > 0 Then
                        mPercent = TxtAdjmoney.Value
                        mBprice4 = CDec(GridView.GetFocusedRowCellValue("OldpriceE") + mPercent)
                    End If
                Else
                    ' The decrease path mirrors the increase path with subtraction: OldpriceA 100
                    ' with 10 percent gives 90, and with money 5 gives 95. A money amount larger
                    ' than the old price gives a negative result.
                    If TxtAdjpercent.Value > 0 Then
                        mPercent = CDec(GridView.GetFocusedRowCellValue("OldpriceA") * TxtAdjpercent.Value / 100)
                        mSprice = CDec(GridView.GetFocusedRowCellValue("OldpriceA") - mPercent)
                    End If
                    If TxtAdjmoney.Value > 0 Then
                        mPercent = TxtAdjmoney.Value
                        mSprice = CDec(GridView.GetFocusedRowCellValue("OldpriceA") - mPercent)
                    End If
                    mPercent = 0
                    If TxtAdjpercent.Value > 0 Then
                        mPercent = CDec(GridView.GetFocusedRowCellValue("OldpriceB") * TxtAdjpercent.Value / 100)
                        mBprice1 = CDec(GridView.GetFocusedRowCellValue("OldpriceB") - mPercent)
                    End If
                    If TxtAdjmoney.Value > 0 Then
                        mPercent = TxtAdjmoney.Value
                        mBprice1 = CDec(GridView.GetFocusedRowCellValue("OldpriceB") - mPercent)
                    End If
                    mPercent = 0
                    If TxtAdjpercent.Value > 0 Then
                        mPercent = CDec(GridView.GetFocusedRowCellValue("OldpriceC") * TxtAdjpercent.Value / 100)
                        mBprice2 = CDec(GridView.GetFocusedRowCellValue("OldpriceC") - mPercent)
                    End If
                    If TxtAdjmoney.Value > 0 Then
                        mPercent = TxtAdjmoney.Value
                        mBprice2 = CDec(GridView.GetFocusedRowCellValue("OldpriceC") - mPercent)
                    End If
                    mPercent = 0
                    If TxtAdjpercent.Value > 0 Then
                        mPercent = CDec(GridView.GetFocusedRowCellValue("OldpriceD") * TxtAdjpercent.Value / 100)
                        mBprice3 = CDec(GridView.GetFocusedRowCellValue("OldpriceD") - mPercent)
                    End If
                    If TxtAdjmoney.Value > 0 Then
                        mPercent = TxtAdjmoney.Value
                        mBprice3 = CDec(GridView.GetFocusedRowCellValue("OldpriceD") - mPercent)
                    End If
                    mPercent = 0
                    If TxtAdjpercent.Value > 0 Then
                        mPercent = CDec(GridView.GetFocusedRowCellValue("OldpriceE") * TxtAdjpercent.Value / 100)
                        mBprice4 = CDec(GridView.GetFocusedRowCellValue("OldpriceE") - mPercent)
                    End If
                    If TxtAdjmoney.Value > 0 Then
                        mPercent = TxtAdjmoney.Value
                        mBprice4 = CDec(GridView.GetFocusedRowCellValue("OldpriceE") - mPercent)
                    End If
                End If
                ' With no amount in either box, the old prices are copied unchanged, so the
                ' write-back below still fills the Adjprice cells with the current prices rather
                ' than zeros.
                If TxtAdjpercent.Value = 0 And TxtAdjmoney.Value = 0 Then
                    mSprice = CDec(GridView.GetFocusedRowCellValue("OldpriceA"))
                    mBprice1 = CDec(GridView.GetFocusedRowCellValue("OldpriceB"))
                    mBprice2 = CDec(GridView.GetFocusedRowCellValue("OldpriceC"))
                    mBprice3 = CDec(GridView.GetFocusedRowCellValue("OldpriceD"))
                    mBprice4 = CDec(GridView.GetFocusedRowCellValue("OldpriceE"))
                End If
                ' Unchecked: the computed prices are written, rounded to two places with
                ' Math.Round's default banker's rounding, so 10.125 becomes 10.12. Checked: the
                ' money box value itself is written as the new price, without regard to the old
                ' prices.
                If ChkFixprice.Checked = False Then
                    ' Price type 0 writes all five Adjprice columns; 1 to 5 write only column A to
                    ' E respectively, leaving the others as they were. Any other index writes
                    ' nothing for the row.
                    If ComboPricetype.SelectedIndex = 0 Then

                        GridView.SetFocusedRowCellValue(GridView.Columns("AdjpriceA"), Math.Round(mSprice, 2))
                        GridView.SetFocusedRowCellValue(GridView.Columns("AdjpriceB"), Math.Round(mBprice1, 2))
                        GridView.SetFocusedRowCellValue(GridView.Columns("AdjpriceC"), Math.Round(mBprice2, 2))
                        GridView.SetFocusedRowCellValue(GridView.Columns("AdjpriceD"), Math.Round(mBprice3, 2))
                        GridView.SetFocusedRowCellValue(GridView.Columns("AdjpriceE"), Math.Round(mBprice4, 2))

                    ElseIf ComboPricetype.SelectedIndex = 1 Then
                        GridView.SetFocusedRowCellValue(GridView.Columns("AdjpriceA"), Math.Round(mSprice, 2))
                    ElseIf ComboPricetype.SelectedIndex = 2 Then
                        GridView.SetFocusedRowCellValue(GridView.Columns("AdjpriceB"), Math.Round(mBprice1, 2))
                    ElseIf ComboPricetype.SelectedIndex = 3 Then
                        GridView.SetFocusedRowCellValue(GridView.Columns("AdjpriceC"), Math.Round(mBprice2, 2))
                    ElseIf ComboPricetype.SelectedIndex = 4 Then
                        GridView.SetFocusedRowCellValue(GridView.Columns("AdjpriceD"), Math.Round(mBprice3, 2))
                    ElseIf ComboPricetype.SelectedIndex = 5 Then
                        GridView.SetFocusedRowCellValue(GridView.Columns("AdjpriceE"), Math.Round(mBprice4, 2))

                    End If
                Else
                    ' Uses the same column selection as the unchecked case, but every chosen
                    ' column receives the same flat amount from the money box.
                    If ComboPricetype.SelectedIndex = 0 Then
                        GridView.SetFocusedRowCellValue(GridView.Columns("AdjpriceA"), TxtAdjmoney.Value)
                        GridView.SetFocusedRowCellValue(GridView.Columns("AdjpriceB"), TxtAdjmoney.Value)
                        GridView.SetFocusedRowCellValue(GridView.Columns("AdjpriceC"), TxtAdjmoney.Value)
                        GridView.SetFocusedRowCellValue(GridView.Columns("AdjpriceD"), TxtAdjmoney.Value)
                        GridView.SetFocusedRowCellValue(GridView.Columns("AdjpriceE"), TxtAdjmoney.Value)

                    ElseIf ComboPricetype.SelectedIndex = 1 Then
                        GridView.SetFocusedRowCellValue(GridView.Columns("AdjpriceA"), TxtAdjmoney.Value)
                    ElseIf ComboPricetype.SelectedIndex = 2 Then
                        GridView.SetFocusedRowCellValue(GridView.Columns("AdjpriceB"), TxtAdjmoney.Value)
                    ElseIf ComboPricetype.SelectedIndex = 3 Then
                        GridView.SetFocusedRowCellValue(GridView.Columns("AdjpriceC"), TxtAdjmoney.Value)
                    ElseIf ComboPricetype.SelectedIndex = 4 Then
                        GridView.SetFocusedRowCellValue(GridView.Columns("AdjpriceD"), TxtAdjmoney.Value)
                    ElseIf ComboPricetype.SelectedIndex = 5 Then
                        GridView.SetFocusedRowCellValue(GridView.Columns("AdjpriceE"), TxtAdjmoney.Value)
                    End If
                End If

                ' Moving focus here is what advances the loop, since the next pass reads cells
                ' through GetFocusedRowCellValue.
                GridView.MoveNext()
                ProgressBar.Value = nRow
            Next nRow
            ' Focus returns to the first row once the pass has finished.
            GridView.MoveFirst()
            MessageBox.Show(mWarningMsg3, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            With ProgressBar
                .Value = 0
            End With
            ' The connection is closed here and again in Finally; closing an already closed
            ' ADO.NET connection does nothing, so the second call does not raise.
            myConn.Close()
        Catch ex As Exception
            ' Any failure, such as the connection not opening or a cell that cannot convert to
            ' Decimal, ends the pass at the row reached; rows already processed keep their new
            ' Adjprice values.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' A rollback is attempted on the shared myTr and any error from it is swallowed, so a
            ' missing or finished transaction cannot raise a second exception from inside the
            ' handler.
            Try
                myTr.Rollback()
            Catch
            End Try
            ' Return still runs the Finally block, which closes the connection.
            Return
        Finally
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the stock-code lookup modally and copies its result into the begin-code box. The
    ''' dialog reports its choice through the shared myFormParameterStrA, which is read after
    ''' ShowDialog returns.
    ''' </summary>
    Private Sub BtnSeekbegin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekbegin.Click
        Dim myForm As Frm_seekstcode
        myForm = New Frm_seekstcode
        ' ORG places the dialog at the stored screen coordinates and FHD centres it; any other
        ' setting keeps the form's default position.
        If myFormSize = "ORG" Then
            myForm.Location = New Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            myForm.StartPosition = FormStartPosition.CenterScreen
        End If
        myForm.ShowDialog(Me)
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
        ' explicitly once the dialog returns.
        myForm.Dispose()
        ' A blank or whitespace-only result leaves the box's existing text unchanged.
        If Trim(myFormParameterStrA).Length > 0 Then
            Me.TxtStcodebegin.Text = myFormParameterStrA
        End If
    End Sub

    ''' <summary>
    ''' Performs the same lookup as the begin-code handler but writes the chosen code into the
    ''' end-code box instead.
    ''' </summary>
    Private Sub BtnSeekend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekend.Click
        Dim myForm As Frm_seekstcode
        myForm = New Frm_seekstcode
        If myFormSize = "ORG" Then
            myForm.Location = New Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            myForm.StartPosition = FormStartPosition.CenterScreen
        End If
        myForm.ShowDialog(Me)
        myForm.Dispose()
        If Trim(myFormParameterStrA).Length > 0 Then
            Me.TxtStcodeend.Text = myFormParameterStrA
        End If
    End Sub
End Class
