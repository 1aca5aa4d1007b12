Imports System.Management
Imports System.Security.Principal
Imports System.IO
Imports System.Net.Sockets
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports DevExpress
Imports DevExpress.XtraEditors
Imports MySql.Data.MySqlClient
Imports VB = Microsoft.VisualBasic

Partial Public Class Frm_main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Click handlers that open Frm_showanalysis or Frm_showanalysis_stocktotal and the Frm_rep
    ''' screens as non-modal MDI children of Frm_main. Each one stops with mConnectMsg when
    ''' DataStatus.Text starts with "N". It then requires OpenPermission to return "Y" for a form
    ''' name and CheckForm to return False before it creates, parents and shows a new instance.
    ''' BtnQ5 is the only handler that chooses between two form types, using the value of
    ''' myCalcStockTotal. The other handlers differ only in the name and type they send through this
    ''' sequence.
    ''' </summary>
    Private Sub BtnQ5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnQ5.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Both analysis screens are checked against the "Frm_showanalysis" permission, so one
        ' grant opens whichever screen myCalcStockTotal selects.
        If myCalcStockTotal = "N" Then
            ' Only an exact "N" in myCalcStockTotal selects Frm_showanalysis. Any other value,
            ' including an empty string, takes the Else branch: "Y" gives the stock-total screen,
            ' and "N" gives the plain one.
            If OpenPermission("Frm_showanalysis") <> "Y" Then
                Exit Sub
            End If
            ' Each branch passes CheckForm a different name, so the test that guards one analysis
            ' screen does not involve the other's name.
            If CheckForm("Frm_showanalysis") = False Then
                Dim frm As New Frm_showanalysis()
                frm.MdiParent = Me
                frm.Show()
            End If
        Else
            If OpenPermission("Frm_showanalysis") <> "Y" Then
                Exit Sub
            End If
            If CheckForm("Frm_showanalysis_stocktotal ") = False Then
                ' No arguments are passed, so the choice made through myCalcStockTotal is not
                ' handed to the new form from here.
                Dim frm As New Frm_showanalysis_stocktotal()
                frm.MdiParent = Me
                frm.Show()
            End If
        End If

    End Sub

    Private Sub mnuRepSale_Click(sender As Object, e As System.EventArgs) Handles mnuRepSale.Click
        ' Only the first character counts. "No link" gives "N" and stops the handler; an empty
        ' status gives "" and is let through.
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' A result other than "Y" ends the handler silently, with no refusal message from this
        ' code.
        If OpenPermission("Frm_repsale") = "Y" Then
            If CheckForm("Frm_repsale") = False Then
                Dim nFrm_repsale As Frm_repsale = New Frm_repsale()
                nFrm_repsale.MdiParent = Me
                nFrm_repsale.Show()
            End If
        End If

    End Sub

    Private Sub mnuRepSaledetail_Click(sender As System.Object, e As System.EventArgs) Handles mnuRepSaledetail.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If OpenPermission("Frm_repsaledetail") = "Y" Then

            ' When CheckForm returns True, no second report window is created and the click does
            ' nothing further here.
            If CheckForm("Frm_repsaledetail") = False Then
                ' The report form is constructed only after both gates pass, so its constructor
                ' never runs for a blocked click.
                Dim nFrm_repsaledetail As Frm_repsaledetail = New Frm_repsaledetail()
                nFrm_repsaledetail.MdiParent = Me
                nFrm_repsaledetail.Show()
            End If
        End If

    End Sub

    Private Sub mnuRepSaleanalysis_Click(sender As System.Object, e As System.EventArgs) Handles mnuRepSaleanalysis.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' The key equals the type name built below. Renaming the form means changing both string
        ' arguments too.
        If OpenPermission("Frm_repsaleanalysis") = "Y" Then

            If CheckForm("Frm_repsaleanalysis") = False Then
                Dim nFrm_repsaleanalysis As Frm_repsaleanalysis = New Frm_repsaleanalysis()
                nFrm_repsaleanalysis.MdiParent = Me
                ' Show is non-modal: it returns at once and the handler ends, while the report
                ' stays open as an MDI child.
                nFrm_repsaleanalysis.Show()
            End If
        End If

    End Sub

    Private Sub mnuRepPresale_Click(sender As System.Object, e As System.EventArgs) Handles mnuRepPresale.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' This follows the same order as every handler here: connection test, then OpenPermission,
        ' then CheckForm. No permission lookup happens while the status reads "N".
        If OpenPermission("Frm_reppresale") = "Y" Then
            If CheckForm("Frm_reppresale") = False Then
                Dim nFrm_reppresale As Frm_reppresale = New Frm_reppresale()
                nFrm_reppresale.MdiParent = Me
                nFrm_reppresale.Show()
            End If
        End If

    End Sub

    Private Sub mnuRepArcard_Click(sender As System.Object, e As System.EventArgs) Handles mnuRepArcard.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If OpenPermission("Frm_reparcard") = "Y" Then
            If CheckForm("Frm_reparcard") = False Then
                Dim nFrm_reparcard As Frm_reparcard = New Frm_reparcard()
                ' MdiParent is set before Show so the report opens inside Frm_main. WinForms
                ' throws if Frm_main is not an MDI container.
                nFrm_reparcard.MdiParent = Me
                nFrm_reparcard.Show()
            End If
        End If

    End Sub

    Private Sub mnuRepAradd_Click(sender As System.Object, e As System.EventArgs) Handles mnuRepAradd.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' The permission key and the CheckForm name are the same string, so both tests refer to
        ' "Frm_reparadd".
        If OpenPermission("Frm_reparadd") = "Y" Then
            If CheckForm("Frm_reparadd") = False Then
                Dim nFrm_reparadd As Frm_reparadd = New Frm_reparadd()
                nFrm_reparadd.MdiParent = Me
                nFrm_reparadd.Show()
            End If
        End If

    End Sub

    Private Sub mnuRepArreduce_Click(sender As System.Object, e As System.EventArgs) Handles mnuRepArreduce.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If OpenPermission("Frm_reparreduce") = "Y" Then
            If CheckForm("Frm_reparreduce") = False Then
                Dim nFrm_reparreduce As Frm_reparreduce = New Frm_reparreduce()
                nFrm_reparreduce.MdiParent = Me
                nFrm_reparreduce.Show()
            End If
        End If

    End Sub

    Private Sub mnuRepArdeposit_Click(sender As System.Object, e As System.EventArgs) Handles mnuRepArdeposit.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Any value other than "Y", including an empty string, skips creation entirely.
        If OpenPermission("Frm_repardeposit") = "Y" Then
            If CheckForm("Frm_repardeposit") = False Then
                Dim nFrm_repardeposit As Frm_repardeposit = New Frm_repardeposit()
                nFrm_repardeposit.MdiParent = Me
                nFrm_repardeposit.Show()
            End If
        End If

    End Sub

    Private Sub mnuRepCashmoney_Click(sender As System.Object, e As System.EventArgs) Handles mnuRepCashmoney.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Nested Ifs mean a new Frm_repcashmoney exists only when the status, permission and
        ' CheckForm tests all pass in turn.
        If OpenPermission("Frm_repcashmoney") = "Y" Then
            If CheckForm("Frm_repcashmoney") = False Then
                Dim nFrm_repcashmoney As Frm_repcashmoney = New Frm_repcashmoney()
                nFrm_repcashmoney.MdiParent = Me
                nFrm_repcashmoney.Show()
            End If
        End If

    End Sub

    Private Sub mnuRepSalecash_Click(sender As System.Object, e As System.EventArgs) Handles mnuRepSalecash.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If OpenPermission("Frm_repsalecash") = "Y" Then
            If CheckForm("Frm_repsalecash") = False Then
                Dim nFrm_repsalecash As Frm_repsalecash = New Frm_repsalecash()
                nFrm_repsalecash.MdiParent = Me
                nFrm_repsalecash.Show()
            End If
        End If

    End Sub

    Private Sub mnuRepArinvoice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRepArinvoice.Click
        ' This handler uses MessageBoxIcon.Exclamation while its neighbours use Warning. The two
        ' share one value, so the message looks the same.
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If OpenPermission("Frm_reparinvoice") = "Y" Then
            If CheckForm("Frm_reparinvoice") = False Then
                Dim fformt As New Frm_reparinvoice
                fformt.MdiParent = Me
                fformt.Show()
            Else
                ' The Else ends the handler when CheckForm reports True. Nothing follows the If,
                ' so the result matches the handlers without it.
                Exit Sub
            End If
        End If
    End Sub

End Class
