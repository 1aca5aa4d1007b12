' Handles bill-level and line-level discounts, taking payment, and choosing the customer from a
' smartcard. Each handler fills a modal dialog and then reads its answer from the shared
' myFormParameterStr fields. Going in, StrC carries the discount mode ("%" or "$") and StrD the
' caption; coming out, StrA is the money discount and StrB the percent, and an empty StrA means
' cancelled. After a change the bill is recomputed through CalcAmount, CalcPromotion and CalcTax.
' It is then stored by UpdateData or, for the whole-bill discount, by a direct Salehead update.
' Payment ends the sale only when the dialog returns "CloseSale" in StrB.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System.IO.Ports
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid
Imports DevExpress.Utils
Imports Stimulsoft.Report
Imports System.Math
Imports DevComponents.DotNetBar
Imports ObdaBex.myModule
Imports System.IO
Imports Stimulsoft
Imports Microsoft.Win32
Imports System.Management
Imports DevExpress.XtraEditors.Repository
Partial Public Class Frm_main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Whole-bill discount. It needs DataStatus not starting with "N" and POS_reduceall other than
    ''' "N". The dialog works on LabelTotalamount plus LabelTotalnovat. It opens in percent mode
    ''' when a percent is already set, and otherwise in money mode with the current money discount.
    ''' </summary>
    Private Sub BtnReduceall_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnReduceall.Click

        If Mid(DataStatus.Text, 1, 1) = "N" Then 'ไม่ได้เชื่อมต่อ Database
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            TxtInputdata.Focus()
            Exit Sub
        End If
        If POS_reduceall = "N" Then Exit Sub

        Dim Frm3 As New Frm_calcreducetotal()

        Dim NReduce_percent As Decimal = CDec(LabelTotalreducepercent.Text)

        Frm3.TxtAmount.Value = CDec(LabelTotalamount.Text) + CDec(LabelTotalnovat.Text)
        If NReduce_percent > 0 Then
            Frm3.Calc.Text = NReduce_percent
            myFormParameterStrC = "%" ' Discount in Percent
        Else
            Frm3.Calc.Text = CDec(LabelTotalreducemoney.Text)
            myFormParameterStrC = "$" ' Discount in Money
        End If

        If myLanguage = "TH" Then
            myFormParameterStrD = "ส่วนลดรวม"
        Else
            myFormParameterStrD = "discount all"
        End If

        Frm3.LbArcode.Text = LabelArcode.Text
        Frm3.ShowDialog(Me)

        TxtInputdata.Focus()

        ' Results are formatted back into the labels; for example, StrA "1234.5" becomes
        ' "1,234.50".
        If myFormParameterStrA.Length > 0 Then
            LabelTotalreducemoney.Text = Format(CDec(myFormParameterStrA), "#,###,###,###.00")
            LabelTotalreducepercent.Text = Format(CDec(myFormParameterStrB), "#,###,###,###.00")

            ' This format gives ".00" for zero because every # digit is optional, so a zero
            ' discount is rewritten as "0.00" for display.
            If CDec(LabelTotalreducemoney.Text) = 0 Then
                LabelTotalreducemoney.Text = "0.00"
                CalcPromotion(LabelPromotioncode.Text)
                CalcTax()
            End If

            ' Promotion and tax are recalculated after the new discount so the totals written
            ' below are current.
            CalcPromotion(LabelPromotioncode.Text)
            CalcTax()

            ' The shared myConn and myCmd are replaced on each call with a new connection and
            ' command for the provider that myDatabasetype selects.
            Select Case myDatabasetype
                Case 0  'OleDb Access
                    myConn = New OleDbConnection
                    myCmd = New OleDbCommand
                Case 1  'SQLServer
                    myConn = New SqlClient.SqlConnection
                    myCmd = New SqlClient.SqlCommand
                Case 2  'MySql
                    myConn = New MySql.Data.MySqlClient.MySqlConnection
                    myCmd = New MySql.Data.MySqlClient.MySqlCommand
            End Select

            Dim sql = ""

            Try
                With myConn
                    If .State = ConnectionState.Open Then
                        .Close()
                    End If
                    .ConnectionString = myStrConn
                    .Open()
                End With

                ' The header update runs inside a read-committed transaction, which is committed
                ' only after ExecuteNonQuery succeeds.
                myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted) 'Start Transection

                'update head
                sql = "Update Salehead " & " Set "
                ' Text values are quoted with single quotes doubled. Decimals are written in the
                ' invariant culture, so a comma decimal separator does not reach the SQL.
                sql = sql & "Days='" & CheckDate(TxtDays.DateTime) & "',"
                sql = sql & "Times='" & Replace(LabelTimes.Text, "'", "''") & "',"
                sql = sql & "Totalamount=" & CDec(LabelTotalamount.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                sql = sql & "Totalreducepercent=" & CDec(LabelTotalreducepercent.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                sql = sql & "Totalreducemoney=" & CDec(LabelTotalreducemoney.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                sql = sql & "Totalpromotion=" & CDec(LabelTotalpromotion.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                sql = sql & "Totalall=" & CDec(LabelTotalall.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                sql = sql & "Totaltrade=" & CDec(LabelTotaltrade.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                sql = sql & "Totaltax=" & CDec(LabelTotaltax.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                sql = sql & "Totalnovat=" & CDec(LabelTotalnovat.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                ' Totalremain is written with the same value as Totalall, so the stored remaining
                ' balance equals the full bill total.
                sql = sql & "Totalremain=" & CDec(LabelTotalall.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                sql = sql & "Usercode='" & Replace(myUserCode, "'", "''") & "' "
                ' Only the row whose Docno matches LabelDocno is changed. If no row matches, the
                ' update touches nothing and still commits.
                sql = sql & "Where Docno='" & Replace(LabelDocno.Text, "'", "''") & "' "

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = sql
                    .Connection = myConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With

                myTr.Commit() 'Commit Transection
                myConn.Close()

                TxtInputdata.Focus()

            Catch ex As Exception
                MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ' Rollback is wrapped in its own Try because the failure may have come before
                ' BeginTransaction ran, in which case rolling back can itself throw.
                Try
                    myTr.Rollback()
                Catch
                End Try
            Finally
                ' The connection is closed here on every path, including after the commit above.
                myConn.Close()
                TxtInputdata.Focus()
            End Try

        End If


        TxtInputdata.Focus()

    End Sub

    ''' <summary>
    ''' Discount on the focused line. Besides the connection, empty-grid and POS_reduceitem checks,
    ''' FIFO lines (SNtype starting with "F") are refused and the input box is cleared. The dialog
    ''' shows LabelTotalamount as its amount. It opens in percent mode when the line already has a
    ''' percent, and otherwise with the line's money discount.
    ''' </summary>
    Private Sub BtnReduceitem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnReduceitem.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then 'ไม่ได้เชื่อมต่อ Database
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            TxtInputdata.Focus()
            Exit Sub
        End If
        If GridView.RowCount = 0 Then
            TxtInputdata.Focus()
            Exit Sub
        End If
        If POS_reduceitem = "N" Then Exit Sub 'Can't use reduceitem 

        If Mid(GridView.GetFocusedRowCellValue("SNtype"), 1, 1) = "F" Then
            TxtInputdata.Text = ""
            TxtInputdata.Focus()
            Exit Sub
        End If

        Dim NQty As Decimal
        Dim NPrice As Decimal
        Dim Nreduceitempercent As Decimal
        Dim Reduceitemmoney As Decimal
        Dim NAmount As Decimal

        Reduceitemmoney = 0
        Nreduceitempercent = 0

        Dim Frm3 As New Frm_calcreduce()

        Dim NReduce_percent As Decimal = CDec(GridView.GetFocusedRowCellValue("Reduceitempercent"))

        Frm3.TxtAmount.Value = CDec(LabelTotalamount.Text)
        If NReduce_percent > 0 Then
            Frm3.Calc.Text = NReduce_percent
            myFormParameterStrC = "%" ' Discount in Percent
        Else
            Frm3.Calc.Text = GridView.GetFocusedRowCellValue("Reduceitemmoney")
            myFormParameterStrC = "$" ' Discount in Money
        End If

        If myLanguage = "TH" Then
            myFormParameterStrD = "ส่วนลดในรายการ"
        Else
            myFormParameterStrD = "discount item"
        End If

        Frm3.ShowDialog(Me)

        TxtInputdata.Focus()

        Dim SNtype As String
        Dim Stcodex As String


        If myFormParameterStrA.Length > 0 Then
            ' Both results are rounded to two places through Format and CDec; for example, a
            ' percent of 12.346 becomes 12.35.
            Reduceitemmoney = CDec(Format(CDec(myFormParameterStrA), "#,###,###,###.00"))  ' ส่วนลด (บาท)
            Nreduceitempercent = CDec(Format(CDec(myFormParameterStrB), "#,###,###,###.00"))  ' ส่วนลด (%)

            Try
                NPrice = GridView.GetFocusedRowCellValue("Price")  ' ราคาต่อหน่วย
                Stcodex = GridView.GetFocusedRowCellValue("Stcode")
                SNtype = GridView.GetFocusedRowCellValue("SNtype")
                NQty = GridView.GetFocusedRowCellValue("Quan") 'จำนวน 

                NAmount = 0

                ' Price is written back unchanged. Sumprice is refreshed as price times quantity,
                ' before the discount is applied.
                GridView.SetFocusedRowCellValue(GridView.Columns("Price"), NPrice) ' ราคาต่อหน่วย
                GridView.SetFocusedRowCellValue(GridView.Columns("Sumprice"), (NPrice * NQty)) ' ราคารวม = จำนวน * ราคาต่อหน่วย

                ' คำนวณส่วนลด และคำนวณยอดรวม
                If Nreduceitempercent > 0 Then
                    ' A percent overrides the money figure. For example, price 50, quantity 4 and
                    ' 10 percent give a discount of 20 and an amount of 180. With a percent of 0,
                    ' the returned money discount is used as it is.
                    Reduceitemmoney = ((NPrice * NQty * Nreduceitempercent) / 100)
                End If
                NAmount = (NPrice * NQty) - Reduceitemmoney

                GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitempercent"), Nreduceitempercent)
                GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitemmoney"), Reduceitemmoney)
                GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), NAmount)

                ' With no item code the new grid values stay, but no bill totals are recalculated.
                ' Finally still clears the input box.
                If Trim(Stcodex).Length = 0 Then
                    Exit Sub
                End If
                ' Lines with SNtype "N" recompute the bill totals and save with
                ' UpdateData("Edit"); any other SN type goes to UpdatePriceforSN instead.
                If SNtype = "N" Then
                    'คำนวณยอดรวมในบิล
                    CalcAmount()
                    CalcPromotion(LabelPromotioncode.Text)
                    CalcTax()
                    ' ปรับบัญชีฐานข้อมูล ยอดขาย การลดต่างๆ
                    UpdateData("Edit")
                Else
                    UpdatePriceforSN()
                End If
            Catch ex As Exception
                MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ' Exit Sub inside Catch still runs the Finally block, so the input box is cleared
                ' after an error too.
                Exit Sub
            Finally
                TxtInputdata.Text = ""
                TxtInputdata.Focus()
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Opens the payment dialog chosen by the first character of LabelSaletype. Type "1" uses the
    ''' cash form and every other type uses Frm_receiveother; type "2" must first pass a customer
    ''' check. Both dialogs receive the bill total, document and tax numbers, tax type and
    ''' salesperson.
    ''' </summary>
    Private Sub Recivemoney()
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            TxtInputdata.Focus()
            Exit Sub
        End If

        If GridView.RowCount = 0 Then
            TxtInputdata.Focus()
            Exit Sub
        End If

        If Mid(LabelSaletype.Text, 1, 1) = "1" Then
            Dim FormCash = New Frm_receivecashmoney
            ' When POS_receivemoney is "N", the cash form shows no control box, so it cannot be
            ' closed from its title bar.
            If POS_receivemoney = "N" Then
                FormCash.ControlBox = False
            Else
                FormCash.ControlBox = True
            End If
            FormCash.TxtTotalmoney.Text = LabelTotalall.Text
            FormCash.LabelDocno.Text = LabelDocno.Text
            FormCash.LabelTaxdoc.Text = LabelTaxdoc.Text
            FormCash.LabelTaxtype.Text = Mid(LabelTaxtype.Text, 1, 1)
            FormCash.LabelPersoncode.Text = LabelPersoncode.Text
            FormCash.LabelPersonname.Text = LabelPersonname.Text
            FormCash.ShowDialog(Me)
            TxtInputdata.Focus()
            ' LabelTaxdoc takes StrA after the dialog whether or not the sale was closed.
            LabelTaxdoc.Text = Trim(myModule.myFormParameterStrA)
            ' Only "CloseSale" in StrB finishes the sale: LinkToAccount, SetTemp and ClearText
            ' run, promotions are reset for the sale date, and every total label returns to
            ' "0.00". Otherwise the bill stays open.
            If myModule.myFormParameterStrB = "CloseSale" Then
                LinkToAccount()
                SetTemp()
                ClearText()
                SetPromotion(Me.TxtDays.DateTime)
                LabelTotalallshow.Text = "0.00"
                LabelPartNo.Text = "0.00"
                LabelQuan.Text = "0.00"
                LabelTotalamount.Text = "0.00"
                LabelTotalreducemoney.Text = "0.00"
                LabelTotalreducepercent.Text = "0.00"
                LabelTotalpromotion.Text = "0.00"
                LabelTotaltrade.Text = "0.00"
                LabelTotaltax.Text = "0.00"
                LabelTotalall.Text = "0.00"
                LabelTotalnovat.Text = "0.00"
                TxtInputdata.Focus()
            End If
        Else
            ' For sale type "2", a customer code that trims to one character stops the payment
            ' with mWarningMsg2.
            If Mid(LabelSaletype.Text, 1, 1) = "2" Then
                ' เงินเชื่อ
                If Trim(LabelArcode.Text).Length = 1 Then
                    MessageBox.Show(mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    TxtInputdata.Focus()
                    Exit Sub
                End If
            End If
            Dim FormOther = New Frm_receiveother
            FormOther.TxtTotalmoney.Text = LabelTotalall.Text
            FormOther.LabelDocno.Text = LabelDocno.Text
            FormOther.LabelTaxdoc.Text = LabelTaxdoc.Text
            FormOther.LabelTaxtype.Text = Mid(LabelTaxtype.Text, 1, 1)
            FormOther.LabelPersoncode.Text = LabelPersoncode.Text
            FormOther.LabelPersonname.Text = LabelPersonname.Text
            FormOther.LabelArcode.Text = LabelArcode.Text
            FormOther.LabelArname.Text = LabelArname.Text
            FormOther.LabelSaletype.Text = LabelSaletype.Text
            FormOther.ShowDialog(Me)
            TxtInputdata.Focus()
            LabelTaxdoc.Text = Trim(myModule.myFormParameterStrA)
            ' Closing steps are the same as in the cash branch.
            If myModule.myFormParameterStrB = "CloseSale" Then
                LinkToAccount()
                SetTemp()
                ClearText()
                SetPromotion(Me.TxtDays.DateTime)
                LabelTotalallshow.Text = "0.00"
                LabelPartNo.Text = "0.00"
                LabelQuan.Text = "0.00"
                LabelTotalamount.Text = "0.00"
                LabelTotalreducemoney.Text = "0.00"
                LabelTotalreducepercent.Text = "0.00"
                LabelTotalpromotion.Text = "0.00"
                LabelTotaltrade.Text = "0.00"
                LabelTotaltax.Text = "0.00"
                LabelTotalall.Text = "0.00"
                LabelTotalnovat.Text = "0.00"
                TxtInputdata.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Takes the customer from a smartcard. A non-empty StrA returned by Frm_smartcard is the
    ''' customer code. The bill is then recalculated and saved in the same order as for a customer
    ''' chosen in BtnSeek_Click, with mChkArCodeUpdate set only around UpdateData.
    ''' </summary>
    Private Sub BtnSmartcard_Click(sender As System.Object, e As System.EventArgs) Handles BtnSmartcard.Click

        '--------------- ตรวจสอบการเชื่อมต่อ
        If Mid$(Me.DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.TxtInputdata.Focus()
            Exit Sub
        End If

        Dim F As New Frm_smartcard
        F.ShowDialog(Me)

        If Trim(myFormParameterStrA).Length > 0 Then
            Me.TxtInputdata.Text = Trim(myFormParameterStrA)
            ' StrA is emptied before SeekArcode, so later readers of the shared field do not see
            ' the card value.
            myFormParameterStrA = ""
            SeekArcode("")
            '---------------- ยอดตัวลด
            SetPromotion(Me.TxtDays.DateTime)
            CalcAmount()
            '------------ คำนวณโปรโมชั่น
            CalcPromotion(Me.LabelPromotioncode.Text)
            CalcTax()
            mChkArCodeUpdate = True
            UpdateData("Edit")
            mChkArCodeUpdate = False
        End If

        Me.TxtInputdata.Focus()

    End Sub

End Class
