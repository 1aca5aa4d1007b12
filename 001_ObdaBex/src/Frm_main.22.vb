Imports ObdaBex.myModule
Partial Public Class Frm_main
    Inherits System.Windows.Forms.Form

    Private Sub Recivemoney()
        ' A status text starting with "N" blocks payment before any dialog opens, and focus goes
        ' back to the input box.
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            TxtInputdata.Focus()
            Exit Sub
        End If

        ' With no rows in the grid there is nothing to pay, so this returns without a message.
        If GridView.RowCount = 0 Then
            TxtInputdata.Focus()
            Exit Sub
        End If

        If Mid(LabelSaletype.Text, 1, 1) = "1" Then
            Dim FormCash = New Frm_receivecashmoney
            ' When POS_receivemoney is "N", the cash dialog has no title-bar close button.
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
            ' The tax document label is overwritten from the dialog result even when the sale is
            ' not closed.
            LabelTaxdoc.Text = Trim(myModule.myFormParameterStrA)
            ' The dialog reports back only through the shared module fields. Only the exact value
            ' "CloseSale" finishes the sale; any other value leaves the lines and totals in place.
            If myModule.myFormParameterStrB = "CloseSale" Then
                ' Posting runs before SetTemp and ClearText, so it still sees the sale's working
                ' data.
                LinkToAccount()
                SetTemp()
                ClearText()
                ' Promotions are reapplied for the date in TxtDays once the sale is cleared.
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
            If Mid(LabelSaletype.Text, 1, 1) = "2" Then
                ' เงินเชื่อ
                If Trim(LabelArcode.Text).Length = 1 Then
                    MessageBox.Show(mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    TxtInputdata.Focus()
                    Exit Sub
                End If
            End If
            ' Every sale type except "1" opens this dialog, but only type "2" has its customer
            ' code checked.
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
End Class
