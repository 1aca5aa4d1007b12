' Posts the deposit entered on this form into the cash DataSet held by myModule, in the View_cash
' table. The method reads the form's document number, date, total and comments, plus session
' values from myModule. It then either appends one row or adjusts an existing one. Rows belong to
' this deposit only when their Refdoc equals the document number, and when several rows match, the
' work passes to Frm_cashmoney.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Data
Imports DevExpress.XtraGrid.Columns

Partial Public Class Frm_ardeposit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes this deposit into the shared View_cash table. An empty table gets one new row.
    ''' Otherwise a row is added only if none carries this document number, and this document's
    ''' row total is then reconciled.
    ''' </summary>
    Private Sub AddCash()
        Dim StrReference As String = ""
        Dim dsRows As DataRow

        ' With no rows there is nothing to match, so a row is added directly. Cashmoney equals
        ' Totalcashmoney because the whole deposit is booked to myModule.myCashacc as item 1.
        If myModule.myDsCash.Tables("View_cash").Rows.Count = 0 Then
            dsRows = myModule.myDsCash.Tables("View_cash").NewRow
            dsRows("Srcdoc") = "" & Me.Name & ""
            dsRows("Refdoc") = "" & TxtDocno.Text & ""
            dsRows("Cashstatus") = "1"
            dsRows("Transday") = TxtDays.DateTime
            dsRows("Roundcode") = myModule.myRoundcode
            dsRows("Machineno") = myModule.myMachineNo
            dsRows("Totalcashmoney") = TxtTotaldeposit.Value
            dsRows("Comments") = TxtComments.Text
            dsRows("Personcode") = ""
            dsRows("Personname") = ""
            dsRows("Usercode") = myModule.myUserCode
            dsRows("Item") = 1
            dsRows("Paytype") = "1"
            dsRows("Part") = ""
            dsRows("Accnumber") = ""
            dsRows("Accdays") = TxtDays.DateTime
            dsRows("Cashmoney") = TxtTotaldeposit.Value
            dsRows("Acccode") = myModule.myCashacc
            myModule.myDsCash.Tables("View_cash").Rows.Add(dsRows)
        Else
            ' Counts the rows whose Refdoc equals the document number; it holds a match count, not
            ' an amount.
            Dim mtotalcash As Integer = 0
            For i As Integer = 0 To myModule.myDsCash.Tables("View_cash").Rows.Count - 1 Step 1
                If TxtDocno.Text = myModule.myDsCash.Tables("View_cash").Rows(i).Item("Refdoc") Then
                    mtotalcash += 1
                    ' dsRows ends up as the last matching row: matches at indices 1 and 4 leave
                    ' row 4.
                    dsRows = myModule.myDsCash.Tables("View_cash").Rows(i)
                End If
            Next
            ' On no match, the new row takes the deposit as its total, so the comparison below
            ' finds the two equal and changes nothing.
            If mtotalcash = 0 Then
                dsRows = myModule.myDsCash.Tables("View_cash").NewRow
                dsRows("Srcdoc") = "" & Me.Name & ""
                dsRows("Refdoc") = "" & TxtDocno.Text & ""
                dsRows("Cashstatus") = "1"
                dsRows("Transday") = TxtDays.DateTime
                dsRows("Roundcode") = myModule.myRoundcode
                dsRows("Machineno") = myModule.myMachineNo
                dsRows("Totalcashmoney") = TxtTotaldeposit.Value
                dsRows("Comments") = TxtComments.Text
                dsRows("Personcode") = ""
                dsRows("Personname") = ""
                dsRows("Usercode") = myModule.myUserCode
                dsRows("Item") = 1
                dsRows("Paytype") = "1"
                dsRows("Part") = ""
                dsRows("Accnumber") = ""
                dsRows("Accdays") = TxtDays.DateTime
                dsRows("Cashmoney") = TxtTotaldeposit.Value
                dsRows("Acccode") = myModule.myCashacc
                myModule.myDsCash.Tables("View_cash").Rows.Add(dsRows)
            End If

            ' The comparison reads this document's row.
            If TxtTotaldeposit.Value <> dsRows.Item("Totalcashmoney") Then
                ' With exactly one match, both amount columns are overwritten: a stored 500 and a
                ' deposit of 650 become 650 in Totalcashmoney and Cashmoney.
                If mtotalcash = 1 Then
                    dsRows.Item("Totalcashmoney") = TxtTotaldeposit.Value
                    dsRows.Item("Cashmoney") = TxtTotaldeposit.Value
                Else
                    ' Two or more rows share the document number, so no single row is edited. The
                    ' user sees mWarningMsg2, and Frm_cashmoney opens modally with the document
                    ' number, this form's name, the date and the full deposit as the remaining
                    ' amount.
                    MessageBox.Show(mWarningMsg2, "Message", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Warning)
                    Dim myFrm As New Frm_cashmoney
                    With myFrm
                        .TxtDocno.Text = TxtDocno.Text
                        .TxtForname.Text = Me.Name
                        .TxtDays.DateTime = Me.TxtDays.DateTime
                        .TxtTotalremain.Value = TxtTotaldeposit.Value
                        .ShowDialog(Me)
                    End With
                    ' A form shown with ShowDialog is not disposed when it closes, so it is
                    ' released here after the dialog returns.
                    myFrm.Dispose()
                End If


            End If

        End If

    End Sub
End Class
