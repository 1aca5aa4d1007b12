' Keeps the form's cash dataset in step with the deposit total for the current document number.
' AddCash adds one cash row built from the form's fields when no row references the document. When
' exactly one row references it, a changed deposit total is copied into that row. When several
' rows reference it, it warns and opens Frm_cashmoney so the user can split the amount across
' them.
Partial Public Class Frm_apdeposit
    Inherits System.Windows.Forms.Form

    Private Sub AddCash()
        Dim drNew As DataRow
        Dim mGroupCode As String = ""

        ' With no rows at all, no matching is needed: one row is added and no change test runs.
        If myDsCash.Tables("View_cash").Rows.Count = 0 Then

            drNew = myDsCash.Tables("View_cash").NewRow
            drNew("Srcdoc") = Me.Name
            drNew("Refdoc") = TxtDocno.Text
            drNew("Cashstatus") = "2"
            drNew("Transday") = TxtDays.DateTime
            drNew("Roundcode") = myRoundcode
            drNew("Machineno") = myMachineNo
            drNew("Totalcashmoney") = TxtTotaldeposit.Value
            drNew("Comments") = TxtComments.Text
            drNew("Personcode") = ""
            drNew("Personname") = ""
            drNew("Usercode") = myUserCode
            drNew("Item") = 1
            drNew("Paytype") = "1"
            drNew("Part") = ""
            drNew("Accnumber") = ""
            drNew("Accdays") = TxtDays.DateTime
            drNew("Cashmoney") = TxtTotaldeposit.Value
            drNew("Acccode") = myCashacc
            myDsCash.Tables("View_cash").Rows.Add(drNew)

        Else
            ' mV counts rows whose Refdoc equals the document number, and mR keeps the first
            ' match's index. For example, matches at rows 2 and 5 give mV = 2 and mR = 2.
            Dim mV As Integer = 0
            Dim mR As Integer = 0

            For mI As Integer = 0 To myDsCash.Tables("View_cash").Rows.Count - 1
                If TxtDocno.Text = myDsCash.Tables("View_cash").Rows(mI).Item("Refdoc") Then
                    If mV = 0 Then mR = mI
                    mV = mV + 1
                End If
            Next
            If mV = 0 Then
                drNew = myDsCash.Tables("View_cash").NewRow
                drNew("Srcdoc") = Me.Name
                drNew("Refdoc") = TxtDocno.Text
                drNew("Cashstatus") = "2"
                drNew("Transday") = TxtDays.DateTime
                drNew("Roundcode") = myRoundcode
                drNew("Machineno") = myMachineNo
                drNew("Totalcashmoney") = TxtTotaldeposit.Value
                drNew("Comments") = TxtComments.Text
                drNew("Personcode") = ""
                drNew("Personname") = ""
                drNew("Usercode") = myUserCode
                drNew("Item") = 1
                drNew("Paytype") = "1"
                drNew("Part") = ""
                drNew("Accnumber") = ""
                drNew("Accdays") = TxtDays.DateTime
                drNew("Cashmoney") = TxtTotaldeposit.Value
                drNew("Acccode") = myCashacc
                myDsCash.Tables("View_cash").Rows.Add(drNew)
                ' mR must point at the new last row so the change test below reads it. Since that
                ' row was just filled from the same deposit value, the totals normally match and
                ' nothing more happens.
                mR = myDsCash.Tables("View_cash").Rows.Count - 1
            End If

            ' The change test reads the total of the first cash row that matched the document
            ' number.
            If TxtTotaldeposit.Value <> myDsCash.Tables("View_cash").Rows(mR).Item("Totalcashmoney") Then
                ' Only a single matching row is overwritten directly.
                If mV = 1 Then
                    myDsCash.Tables("View_cash").Rows(mR).Item("Totalcashmoney") = TxtTotaldeposit.Value
                    myDsCash.Tables("View_cash").Rows(mR).Item("Cashmoney") = TxtTotaldeposit.Value
                Else
                    ' Several matching rows cannot be updated automatically, so the dialog
                    ' receives the document number, form name, date and the whole deposit as the
                    ' remaining amount.
                    MessageBox.Show(mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Dim F As New Frm_cashmoney
                    F.TxtDocno.Text = TxtDocno.Text
                    F.TxtForname.Text = Me.Name
                    F.TxtDays.DateTime = TxtDays.DateTime
                    F.TxtTotalremain.Value = TxtTotaldeposit.Value
                    F.ShowDialog(Me)
                End If
            End If
        End If
    End Sub

End Class
