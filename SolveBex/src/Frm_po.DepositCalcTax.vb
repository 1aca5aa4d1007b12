' Keeps the form's grid line amounts and document totals in step as item discounts and a deposit
' reference change. The discount button and the deposit lookup each open a dialog and read its
' result back through the shared myFormParameterStr fields. ShowApdeposit loads the deposit header
' from whichever database type is configured, then calls CalcAmount to rework the focused row and
' CalcTax to total the grid into the form's total editors. CalcTax moves grid focus across every
' row to read it, then puts focus back on the row that was focused before.
Imports DevExpress.XtraCharts
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrintingLinks

Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository

Imports VB = Microsoft.VisualBasic
Partial Public Class Frm_po
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Seeds the discount dialog with the row's current discount: the percent if it is positive,
    ''' otherwise the money value, with myFormParameterStrC set to "%" or "$" to mark which.
    ''' TxtAmount gets the line total, e.g. Cost 50 and Quan 4 give 200.
    ''' </summary>
    Private Sub RpReduceitem_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpReduceitem.ButtonClick
        Dim F As Frm_calcreduce = New Frm_calcreduce
        F.Location = New System.Drawing.Point(159, 101)
        If IsDBNull(GridView.GetFocusedRowCellValue("Reduceitempercent")) = False AndAlso GridView.GetFocusedRowCellValue("Reduceitempercent") > 0 Then
            F.Calc.Text = GridView.GetFocusedRowCellValue("Reduceitempercent")
            myFormParameterStrC = "%"
        Else
            F.Calc.Text = Convert.ToString(GridView.GetFocusedRowCellValue("Reduceitemmoney"))
            myFormParameterStrC = "$"
        End If
        F.TxtAmount.Value = GridView.GetFocusedRowCellValue("Cost") * GridView.GetFocusedRowCellValue("Quan")
        F.ShowDialog(Me)
        F.Dispose()
        ' The row is updated only when the dialog leaves text in myFormParameterStrA. That text
        ' becomes the money discount and myFormParameterStrB becomes the percent; an empty result
        ' leaves the row unchanged.
        If myFormParameterStrA.Length > 0 Then
            GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitemmoney"), CDec(myFormParameterStrA))
            GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitempercent"), CDec(myFormParameterStrB))
        End If
        KeyPreview = False
    End Sub
    Private Sub TxtRefdiposit_Leave(sender As Object, e As System.EventArgs) Handles TxtRefdeposit.Leave
        ' Reloads the deposit from whatever was typed; a blank box goes through ShowApdeposit's
        ' empty path, which sets the deposit to zero.
        ShowApdeposit(TxtRefdeposit.Text)
    End Sub
    Private Sub BtnDeposit_Click(sender As Object, e As System.EventArgs) Handles BtnSeekdeposit.Click
        Dim mySeekcode As String
        Dim F As Frm_seekapdeposit = New Frm_seekapdeposit
        ' "ORG" places the dialog at the stored screen coordinates and "FHD" centres it; any other
        ' value keeps the dialog's own default position.
        If myFormSize = "ORG" Then
            F.Location = New System.Drawing.Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            F.StartPosition = FormStartPosition.CenterScreen
        End If
        F.ShowDialog(Me)
        F.Dispose()
        ' A blank or whitespace-only result means nothing was picked, so the current deposit is
        ' left as it is.
        If Trim(myFormParameterStrA).Length > 0 Then
            mySeekcode = myFormParameterStrA
            ShowApdeposit(mySeekcode)
        End If
    End Sub
    Private Sub ShowApdeposit(ByVal SeekCode As String)
        Dim mySql As String
        Dim myDataReader As OleDbDataReader
        Dim mydataReader2 As SqlDataReader
        Dim mydataReader3 As MySqlDataReader
        Dim myParam As Object
        ' An empty code clears the deposit and reworks the totals without opening a connection.
        If Trim(SeekCode).Length = 0 Then
            TxtTotaldeposit.Value = 0.0
            CalcTax()
            Exit Sub
        End If
        ' 0 selects OLE DB, 1 SQL Server and 2 MySQL. The shared myConn and myCmd are replaced on
        ' each call, so they never carry state over between lookups.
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
        mySql = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' OLE DB binds "?" placeholders by position, so the parameter name only matters for
            ' the other two providers, which match on @Docno.
            mySql = "Select * From Apdeposithead " &
                    "Where Docno = " & If(myDatabasetype = 0, "?", "@Docno") & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                myParam = .CreateParameter()
                myParam.ParameterName = "@Docno"
                myParam.Value = SeekCode
                .Parameters.Add(myParam)
                mySqldr = .ExecuteReader
            End With
            ' Only the first matching row is read. If no row matches, the reference text and the
            ' deposit keep their previous values.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                TxtRefdeposit.Text = mySqldr("Docno")
                TxtTotaldeposit.Value = mySqldr("Totaldeposit")
            End If
            mySqldr.Close()
            myConn.Close()
            ' The remaining total that CalcTax works out subtracts TxtTotaldeposit, so it must run
            ' after the deposit has been loaded.
            CalcAmount()
            CalcTax()
        Catch ex As Exception
            ' On failure the totals are not recalculated, so they still reflect the previous
            ' deposit.
            MessageBox.Show(mErrorMsg + ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Sets Sumcost = Cost × Quan and Amount = Sumcost − Reduceitemmoney, treating a null discount
    ''' as 0. For example, Cost 12.50, Quan 3 and discount 5 give Sumcost 37.50 and Amount 32.50.
    ''' </summary>
    Private Sub CalcAmount()
        Dim mQuan As Decimal = 0.0
        Dim mStquan As Decimal = 0.0
        Dim mCost As Decimal = 0.0
        Dim mRedourc As Decimal = 0.0
        Dim mAmount As Decimal = 0.0
        Try
            mQuan = GridView.GetFocusedRowCellValue("Quan")
            mStquan = GridView.GetFocusedRowCellValue("Stquan")
            mCost = GridView.GetFocusedRowCellValue("Cost")
            GridView.SetFocusedRowCellValue(GridView.Columns("Sumcost"), ConV2Unit(mCost * mQuan))
            If IsDBNull(GridView.GetFocusedRowCellValue("Reduceitemmoney")) = False Then
                mRedourc = GridView.GetFocusedRowCellValue("Reduceitemmoney")
            End If
            mAmount = (mCost * mQuan) - (mRedourc)
            GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), ConV2Unit(mAmount))

        Catch ex As Exception
            MessageBox.Show(mErrorMsg + ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub CalcTax()
        Dim mNo As Integer
        Dim mAmount As Decimal
        Dim mTaxtyp As String
        Dim mPercent As Decimal
        Try
            ' With an empty grid nothing is touched and every total keeps its old value.
            If GridView.RowCount = 0 Then Exit Sub
            ' mChkLoop stays False while focus is being moved; the Finally block sets it back to
            ' True even if an error occurs.
            mChkLoop = False
            mNo = GridView.FocusedRowHandle
            mAmount = 0.0
            'Reset Grid
            GridView.MoveFirst()
            ' Rows are read through the focused row, which is why focus walks the grid. Only rows
            ' that have a Stcode and a Vatcalc of "N" are added to the no-VAT total.
            For I = 0 To GridView.RowCount - 1
                If Trim(GridView.GetFocusedRowCellValue("Stcode")).Length > 0 Then
                    If GridView.GetFocusedRowCellValue("Vatcalc") = "N" Then
                        mAmount = mAmount + GridView.GetFocusedRowCellValue("Amount")
                    End If
                End If
                GridView.MoveNext()
            Next
            'RollBack grid No
            GridView.FocusedRowHandle = mNo
            TxtTotalnovat.Value = mAmount
            '------------------------------------------------------
            GridView.UpdateTotalSummary()
            'Total amount
            TxtTotalamount.Value = Amount.SummaryItem.SummaryValue
            'reduce amount not contain no vat
            TxtTotalamount.Value = TxtTotalamount.Value - TxtTotalnovat.Value
            'Total reduce percent
            If TxtTotalreducepercent.Value > 0 Then
                ' A percent discount applies to the whole amount, no-VAT part included. For
                ' example, 900 taxable plus 100 no-VAT at 10% gives 100. When the percent is 0,
                ' the existing money discount is kept.
                TxtTotalreducemoney.Value = ((TxtTotalamount.Value + TxtTotalnovat.Value) * TxtTotalreducepercent.Value) / 100
            End If
            'Total before Tax
            mPercent = TxtTotalamount.Value - TxtTotalreducemoney.Value
            ' The first character of the tax type picks the mode: "1" means tax is included, "2"
            ' means tax is added, and "3" means no tax. Any other character leaves the tax totals
            ' as they were.
            mTaxtyp = Mid(ComboTaxtype.Text, 1, 1)
            'Tax included in amount
            If mTaxtyp = "1" Then
                ' When the discount exceeds the taxable amount, tax and trade are zeroed and the
                ' grand total is no-VAT minus the discount plus the taxable amount.
                If mPercent < 0 Then
                    TxtTotaltax.Value = 0.0
                    TxtTotaltrade.Value = 0.0
                    TxtTotalall.Value = Math.Round(TxtTotalnovat.Value - TxtTotalreducemoney.Value + TxtTotalamount.Value, 2, MidpointRounding.AwayFromZero)
                    TxtTotalremain.Value = Math.Round(TxtTotalall.Value - TxtTotaldeposit.Value, 2, MidpointRounding.AwayFromZero)
                Else
                    ' Tax is extracted from a tax-inclusive base. For example, a base of 1070 at a
                    ' 7% rate gives tax 1070×7/107 = 70, trade 1000 and a total of 1070 plus the
                    ' no-VAT part.
                    TxtTotaltax.Value = Math.Round((mPercent * TxtTaxrate.Value) / (100 + TxtTaxrate.Value), 2, MidpointRounding.AwayFromZero)
                    TxtTotaltrade.Value = Math.Round(mPercent - TxtTotaltax.Value, 2, MidpointRounding.AwayFromZero)
                    TxtTotalall.Value = Math.Round(TxtTotaltrade.Value + TxtTotaltax.Value + TxtTotalnovat.Value, 2, MidpointRounding.AwayFromZero)
                    TxtTotalremain.Value = Math.Round(TxtTotalall.Value - TxtTotaldeposit.Value, 2, MidpointRounding.AwayFromZero)
                End If
            End If
            'Tax added to amount
            If mTaxtyp = "2" Then
                If mPercent < 0 Then
                    TxtTotaltax.Value = 0.0
                    TxtTotaltrade.Value = 0.0
                    TxtTotalall.Value = Math.Round(TxtTotalnovat.Value - TxtTotalreducemoney.Value + TxtTotalamount.Value, 2, MidpointRounding.AwayFromZero)
                    TxtTotalremain.Value = Math.Round(TxtTotalall.Value - TxtTotaldeposit.Value, 2, MidpointRounding.AwayFromZero)
                Else
                    TxtTotaltrade.Value = Math.Round(mPercent, 2, MidpointRounding.AwayFromZero)
                    ' Tax is added on top of the base. For example, a base of 1000 at 7% gives tax
                    ' 70 and a total of 1070 plus the no-VAT part.
                    TxtTotaltax.Value = Math.Round((TxtTotaltrade.Value * TxtTaxrate.Value) / 100, 2, MidpointRounding.AwayFromZero)
                    TxtTotalall.Value = Math.Round(TxtTotaltrade.Value + TxtTotaltax.Value + TxtTotalnovat.Value, 2, MidpointRounding.AwayFromZero)
                    TxtTotalremain.Value = Math.Round(TxtTotalall.Value - TxtTotaldeposit.Value, 2, MidpointRounding.AwayFromZero)
                End If
            End If
            If mTaxtyp = "3" Then
                If mPercent < 0 Then
                    TxtTotaltax.Value = 0.0
                    TxtTotaltrade.Value = 0.0
                    TxtTotalall.Value = Math.Round(TxtTotalnovat.Value - TxtTotalreducemoney.Value + TxtTotalamount.Value, 2, MidpointRounding.AwayFromZero)
                    TxtTotalremain.Value = Math.Round(TxtTotalall.Value - TxtTotaldeposit.Value, 2, MidpointRounding.AwayFromZero)
                Else
                    TxtTotaltrade.Value = Math.Round(mPercent, 2, MidpointRounding.AwayFromZero)
                    ' Mode 3 charges no tax, so the total is the taxable base plus the no-VAT
                    ' part.
                    TxtTotaltax.Value = 0.0
                    TxtTotalall.Value = Math.Round(TxtTotaltrade.Value + TxtTotaltax.Value + TxtTotalnovat.Value, 2, MidpointRounding.AwayFromZero)
                    TxtTotalremain.Value = Math.Round(TxtTotalall.Value - TxtTotaldeposit.Value, 2, MidpointRounding.AwayFromZero)
                End If
            End If
            ' Both values are parsed back from the editors' text and rounded again to two
            ' decimals.
            TxtTotaltax.Value = Math.Round(CDec(TxtTotaltax.Text), 2, MidpointRounding.AwayFromZero)
            TxtTotaltrade.Value = Math.Round(CDec(TxtTotaltrade.Text), 2, MidpointRounding.AwayFromZero)
        Catch ex As Exception
            MessageBox.Show(mErrorMsg + ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            mChkLoop = True
        End Try
    End Sub
    ''' <summary>
    ''' Formats the number with at most two decimals and converts the text back to Decimal, so it
    ''' returns the value rounded to two places. For example, 37.456 becomes "37.46" and then 37.46.
    ''' A failed conversion returns 0.
    ''' </summary>
    Public Function ConV2Unit(ByVal mNumbercon As Decimal)
        Try
            Dim mNumberconvert As Decimal = 0.0
            mNumberconvert = Format(mNumbercon, "#,###,###,###.##")
            Return mNumberconvert
        Catch
            Return 0.0
        End Try
    End Function
End Class
