' Computes line and document totals for a sales grid on the main form, and handles focus and
' lot-button visibility as the user moves through rows. CalcAmount works only on the focused row
' and writes Sumcost, Sumprice, Reduceitemmoney and Amount, rounded through ConV2Unit. CalcTax
' walks every row to total the non-VAT amounts. It then reads the refreshed Amount and Quan footer
' summaries, applies the header discount and promotion labels, and splits the result into trade
' amount, tax and grand total labels according to LabelTaxtype. CheckDupGrid and CalcTax both move
' the grid focus while scanning and restore the saved handle afterwards.
Imports DevExpress.XtraEditors
Imports System
Imports System.Data.SqlClient
Imports System.Management
Imports System.Windows.Forms
Imports Stimulsoft.Report
Imports Stimulsoft.Report.CrossTab
Imports Stimulsoft.Report.Components
Imports System.Globalization
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class Frm_main
    Inherits System.Windows.Forms.Form

    Private Sub CalcAmount()
        ' Rows of SNtype "F" are left untouched, so their stored sums and amount stay as they
        ' were.
        If (GridView.GetFocusedRowCellValue("SNtype")) = "F" Then
            Exit Sub
        End If
        Dim Mquan As Decimal = 0
        Dim Mstquan As Decimal = 0
        Dim Mcost As Decimal = 0
        Dim MPrice As Decimal = 0
        Dim Msumprice As Decimal = 0
        Dim Msumcost As Decimal = 0
        Dim MAmount As Decimal = 0
        Try
            Mquan = (GridView.GetFocusedRowCellValue("Quan"))
            Mstquan = (GridView.GetFocusedRowCellValue("Stquan"))
            Mcost = (GridView.GetFocusedRowCellValue("Cost"))
            MPrice = (GridView.GetFocusedRowCellValue("Price"))
            Dim ReducePercent As Decimal = (GridView.GetFocusedRowCellValue("Reduceitempercent"))
            Dim ReduceMoney As Decimal
            ' A non-zero percent overrides the stored discount money; e.g. price 50, quantity 4,
            ' percent 10 gives 50*4*10/100 = 20. With percent 0 the existing Reduceitemmoney is
            ' reused.
            If ReducePercent = 0 Then
                ReduceMoney = (GridView.GetFocusedRowCellValue("Reduceitemmoney"))
            Else
                ReduceMoney = ((MPrice * Mquan) * ReducePercent) / 100
            End If

            ' Cost or price of zero or below writes 0 instead of a product, so negative sums never
            ' appear.
            If Mcost > 0 Then
                GridView.SetFocusedRowCellValue(GridView.Columns("Sumcost"), ConV2Unit(Mcost * Mquan))
            Else
                GridView.SetFocusedRowCellValue(GridView.Columns("Sumcost"), 0.0)
            End If
            If MPrice > 0 Then
                GridView.SetFocusedRowCellValue(GridView.Columns("Sumprice"), ConV2Unit(MPrice * Mquan))
            Else
                GridView.SetFocusedRowCellValue(GridView.Columns("Sumprice"), 0.0)
            End If
            ' Amount uses the unrounded product minus the discount, e.g. 200 - 20 = 180, and is
            ' rounded only when written.
            MAmount = (MPrice * Mquan) - ReduceMoney
            GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitemmoney"), ConV2Unit(ReduceMoney))
            GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), ConV2Unit(MAmount))
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    Public Function ConV2Unit(ByVal mNumbercon As Decimal) As Object
        Try
            Dim mRealValue As Decimal = 0
            ' Formatting to two decimals and assigning the string back to a Decimal rounds the
            ' value, e.g. 1234.567 becomes "1,234.57" and then 1234.57. The parse back follows the
            ' current culture, and any failure returns 0.
            mRealValue = Format(mNumbercon, "#,###,###,###.00")
            Return mRealValue
        Catch
            Return 0.0
        End Try
    End Function
    Public Sub CalcTax()
        Try
            If GridView.RowCount = 0 Then
                TxtInputdata.Focus()
                Exit Sub
            End If
            Dim Mamount As Decimal
            ' The loop below moves focus row by row, so the current handle is saved here and
            ' restored after the scan.
            Dim Mfocus As Integer = GridView.FocusedRowHandle
            Dim MamountNoVat As Decimal = 0
            GridView.MoveFirst()
            For I = 0 To GridView.RowCount - 1
                ' Rows with a blank Stcode are skipped; only rows marked Vatcalc "N" add to the
                ' non-VAT total.
                If Trim(GridView.GetFocusedRowCellValue("Stcode")).Length > 0 Then
                    If GridView.GetFocusedRowCellValue("Vatcalc") = "N" Then
                        MamountNoVat = MamountNoVat + GridView.GetFocusedRowCellValue("Amount")
                    End If
                End If
                GridView.MoveNext()
            Next I
            GridView.FocusedRowHandle = Mfocus
            LabelTotalnovat.Text = Format(MamountNoVat, "#,###,###.##")

            ' The footer summaries are refreshed first so that Amount and Quan include the latest
            ' cell edits.
            GridView.UpdateTotalSummary()
            Dim Mamountsummary As Decimal = Amount.SummaryItem.SummaryValue
            Dim MQuansummary As Decimal = Quan.SummaryItem.SummaryValue

            ' The label text is converted to Decimal; non-numeric text throws and ends in the
            ' message box below.
            Dim ReducePercent As Decimal = LabelTotalreducepercent.Text
            Dim ReduceMoney As Decimal = 0
            Mamount = Mamountsummary - MamountNoVat
            LabelTotalamount.Text = Format(Mamount, "#,###,###.00")
            If Mamount = 0 Then
                LabelTotalamount.Text = "0.00"
            End If

            ' The percent discount applies to the whole total, VAT and non-VAT; e.g. (900 + 100) *
            ' 5 / 100 = 50. With percent 0, whatever LabelTotalreducemoney already shows is kept.
            If ReducePercent > 0 Then
                ReduceMoney = (((Mamount + MamountNoVat) * ReducePercent) / 100)
                LabelTotalreducemoney.Text = Format(ReduceMoney, "#,###,###.00")
                If ReduceMoney = 0 Then
                    LabelTotalreducemoney.Text = "0.00"
                End If

            End If

            ' The first character of the tax-type label selects the mode; any value other than 1,
            ' 2 or 3 leaves trade, tax and total at zero.
            Dim Mtaxtype As String = Mid(LabelTaxtype.Text, 1, 1)
            Dim Mtotalall As Decimal = 0
            Dim Mtax As Decimal = 0
            Dim Mamounttrade As Decimal = 0
            ' Both the discount and the promotion are taken only from the VAT-able part, e.g. 900
            ' - 50 - 0 = 850.
            Dim MAmountdiscount As Decimal = (Mamount - CDec(LabelTotalreducemoney.Text)) - CDec(LabelTotalpromotion.Text)

            If Mtaxtype = "1" Then
                ' When the discounts exceed the VAT-able amount, no tax is charged and the excess
                ' is taken from the non-VAT part instead.
                If MAmountdiscount < 0 Then
                    Mtax = 0.00
                    Mamounttrade = 0.00
                    Mtotalall = ((MamountNoVat - CDec(LabelTotalreducemoney.Text)) - CDec(LabelTotalpromotion.Text)) + Mamount
                Else
                    ' Tax-inclusive mode extracts the tax from the price; e.g. 850 at a rate of 7
                    ' gives 850*7/107 ≈ 55.61, a trade amount ≈ 794.39, and a total of 850 + 100 =
                    ' 950.
                    Mtax = (MAmountdiscount * myModule.myTaxrate) / (100 + myModule.myTaxrate)
                    Mamounttrade = MAmountdiscount - Mtax
                    Mtotalall = Mamounttrade + Mtax + MamountNoVat
                End If
            End If

            If Mtaxtype = "2" Then
                If MAmountdiscount < 0 Then
                    Mtax = 0.00
                    Mamounttrade = 0.00
                    Mtotalall = ((MamountNoVat - CDec(LabelTotalreducemoney.Text)) - CDec(LabelTotalpromotion.Text)) + Mamount
                Else
                    Mamounttrade = MAmountdiscount
                    ' Tax-exclusive mode adds the tax on top, e.g. 850*7/100 = 59.5, for a total
                    ' of 850 + 59.5 + 100 = 1009.5.
                    Mtax = (Mamounttrade * myTaxrate) / 100
                    Mtotalall = Mamounttrade + Mtax + MamountNoVat
                End If
            End If

            If Mtaxtype = "3" Then
                If MAmountdiscount < 0 Then
                    Mtax = 0.00
                    Mamounttrade = 0.00
                    Mtotalall = ((MamountNoVat - CDec(LabelTotalreducemoney.Text)) - CDec(LabelTotalpromotion.Text)) + Mamount
                Else
                    Mamounttrade = MAmountdiscount
                    ' Mode 3 charges no tax, so the total is the discounted VAT-able amount plus
                    ' the non-VAT amount.
                    Mtax = 0.00
                    Mtotalall = Mamounttrade + Mtax + MamountNoVat
                End If
            End If

            ' Zero is written explicitly because the "#" pattern would render it as ".00".
            If Mtotalall = 0 Then
                LabelTotalall.Text = "0.00"
            Else
                LabelTotalall.Text = Format(Mtotalall, "#,###,###.00")
            End If

            If Mamounttrade = 0 Then
                LabelTotaltrade.Text = "0.00"
            Else
                LabelTotaltrade.Text = Format(Mamounttrade, "#,###,###.00")
            End If

            If Mtax = 0 Then
                LabelTotaltax.Text = "0.00"
            Else
                LabelTotaltax.Text = Format(Mtax, "#,###,###.00")
            End If
            If MamountNoVat = 0 Then
                LabelTotalnovat.Text = "0.00"
            Else
                LabelTotalnovat.Text = Format(MamountNoVat, "#,###,###.00")
            End If

            LabelTotalallshow.Text = LabelTotalall.Text
            ' The count covers every grid row, including those with a blank Stcode.
            LabelPartNo.Text = Format(GridView.RowCount, "#,###,###.00")
            LabelQuan.Text = Format(MQuansummary, "#,###,###.00")
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Lot entry is offered only for SNtype "F" rows, and version "SS" always hides the button.
    ''' </summary>
    Private Sub GridView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridView.Click
        If (GridView.GetFocusedRowCellValue("SNtype")) = "F" Then
            BtnLotno.Visible = True
        Else
            BtnLotno.Visible = False
        End If
        If myModule.myVersion = "SS" Then
            BtnLotno.Visible = False
        End If
        TxtInputdata.Focus()
    End Sub

    Private Sub BtnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUp.Click
        ' The focus moves first, so the visibility check applies to the newly focused row.
        GridView.MovePrev()
        If (GridView.GetFocusedRowCellValue("SNtype")) = "F" Then
            BtnLotno.Visible = True
        Else
            BtnLotno.Visible = False
        End If
        If myModule.myVersion = "SS" Then
            BtnLotno.Visible = False
        End If
        TxtInputdata.Focus()
    End Sub

    Private Sub BtnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDown.Click
        GridView.MoveNext()
        If (GridView.GetFocusedRowCellValue("SNtype")) = "F" Then
            BtnLotno.Visible = True
        Else
            BtnLotno.Visible = False
        End If
        If myModule.myVersion = "SS" Then
            BtnLotno.Visible = False
        End If
        TxtInputdata.Focus()
    End Sub

    ''' <summary>
    ''' Returns False at once for SNtype "Y" or "F" or when mDigitalChk is set. Otherwise returns
    ''' True when any row holds the same field value and the same Stitem.
    ''' </summary>
    Function CheckDupGrid(ByVal mCheckValue As String, ByVal mCheckItem As Integer, ByVal mFieldname As String, ByVal ShowGrid As GridView, ByVal mSNtype As String) As Boolean
        If mSNtype = "Y" Then
            Return False
        End If
        If mSNtype = "F" Then
            Return False
        End If
        If mDigitalChk = True Then
            Return False
        End If
        Dim Mfocus As Integer = ShowGrid.FocusedRowHandle
        Dim I As Integer = 0
        Dim MWasDup As Boolean = False
        Dim mCount As Integer = 0
        ShowGrid.MoveFirst()
        For I = 0 To ShowGrid.RowCount - 1
            If Trim(ShowGrid.GetFocusedRowCellValue(mFieldname)).Length > 0 Then
                ' And does not short-circuit, so Stitem is converted with CInt on every row that
                ' has a non-blank field.
                If CStr(mCheckValue) = ShowGrid.GetFocusedRowCellValue(mFieldname) _
                    And mCheckItem = CInt(ShowGrid.GetFocusedRowCellValue("Stitem")) Then
                    mCount = mCount + 1
                End If
            End If
            ShowGrid.MoveNext()
        Next
        If mCount > 0 Then
            MWasDup = True
        End If
        ShowGrid.FocusedRowHandle = Mfocus
        Return MWasDup
    End Function

    Private Sub BtnClearinput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClearinput.Click
        ' Switches keyboard input to English before clearing the entry box for the next entry.
        Dim en As New CultureInfo("EN")
        System.Windows.Forms.InputLanguage.CurrentInputLanguage = InputLanguage.FromCulture(en)
        TxtInputdata.Text = ""
        TxtInputdata.Focus()
    End Sub
End Class
