Imports System.Management
Imports System.Security.Principal
Imports System.IO
Imports System.Net.Sockets
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System
Imports Stimulsoft.Report
Imports System.DateTime
Imports System.Math
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Printing
Imports MySql.Data.MySqlClient
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid

Partial Public Class Frm_main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the same sales screen as ToolsBtnSale_Click, but leaves through early exits instead of
    ''' nested Ifs. Both handlers check the name "Frm_sale", so which of the two buttons is clicked
    ''' makes no difference to the result.
    ''' </summary>
    Private Sub BtnQ3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnQ3.Click

        ' Mid takes only the first character. Any status text that begins with "N" blocks the
        ' click, while an empty Text gives an empty string and lets the click continue.
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Any answer other than exactly "Y", including an empty string, ends the click silently.
        ' Unlike the status check above, it shows no message.
        If OpenPermission("Frm_sale") <> "Y" Then
            Exit Sub
        End If
        ' A new instance is built only when CheckForm returns False. When it returns True, nothing
        ' is created, so the click adds no further copy of the screen.
        If CheckForm("Frm_sale") = False Then
            Dim frm As New Frm_sale()
            ' MdiParent is set before Show so the screen opens as a child inside this window. The
            ' assignment throws unless this window is an MDI container.
            frm.MdiParent = Me
            frm.Show()
        End If
    End Sub

    ''' <summary>
    ''' Uses the same "Frm_presale" name and class as BtnQ9_Click, so both controls are governed by
    ''' one permission entry and one open-window check.
    ''' </summary>
    Private Sub ToolsBtnPresale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsBtnPresale.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If OpenPermission("Frm_presale") = "Y" Then
            If CheckForm("Frm_presale") = False Then
                Dim NewForm As New Frm_presale
                NewForm.MdiParent = Me
                NewForm.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Gated by the same name string as BtnQ3_Click. A change to either gate has to be copied to
    ''' the other, or the two buttons will stop behaving alike.
    ''' </summary>
    Private Sub ToolsBtnSale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsBtnSale.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If OpenPermission("Frm_sale") = "Y" Then
            If CheckForm("Frm_sale") = False Then
                Dim NewForm As New Frm_sale()
                NewForm.MdiParent = Me
                NewForm.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' This handler and the account handlers after it differ only in the name string and the class
    ''' they create. The string passed to OpenPermission and CheckForm must match the class, or the
    ''' permission and open-window checks will refer to a different screen.
    ''' </summary>
    Private Sub ToolsBtnArdeposit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsBtnArdeposit.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If OpenPermission("Frm_ardeposit") = "Y" Then
            If CheckForm("Frm_ardeposit") = False Then
                Dim NewForm As New Frm_ardeposit
                NewForm.MdiParent = Me
                NewForm.Show()
            End If
        End If
    End Sub

    Private Sub ToolsBtnArcard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsBtnArcard.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If OpenPermission("Frm_arcard") = "Y" Then
            If CheckForm("Frm_arcard") = False Then
                Dim NewForm As New Frm_arcard
                NewForm.MdiParent = Me
                NewForm.Show()
            End If
        End If
    End Sub

    Private Sub ToolsBtnArpay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsBtnArpay.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If OpenPermission("Frm_arpay") = "Y" Then
            If CheckForm("Frm_arpay") = False Then
                Dim NewForm As New Frm_arpay
                NewForm.MdiParent = Me
                NewForm.Show()
            End If
        End If
    End Sub

    Private Sub ToolsBtnArreduce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsBtnArreduce.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If OpenPermission("Frm_arreduce") = "Y" Then
            If CheckForm("Frm_arreduce") = False Then
                Dim NewForm As New Frm_arreduce
                NewForm.MdiParent = Me
                NewForm.Show()
            End If
        End If
    End Sub

    Private Sub ToolsBtnAradd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsBtnAradd.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If OpenPermission("Frm_aradd") = "Y" Then
            If CheckForm("Frm_aradd") = False Then
                Dim NewForm As New Frm_aradd
                NewForm.MdiParent = Me
                NewForm.Show()
            End If
        End If
    End Sub

    Private Sub ToolsBtnArinvoice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsBtnArinvoice.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If OpenPermission("Frm_arinvoice") = "Y" Then
            If CheckForm("Frm_arinvoice") = False Then
                ' FForm is local, so this handler keeps no reference to the screen once Show
                ' returns.
                Dim FForm As New Frm_arinvoice
                FForm.MdiParent = Me
                FForm.Show()
            Else
                Exit Sub
            End If
        End If
    End Sub

    Private Sub ToolsBtnCalcinvoice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsBtnCalcinvoice.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' The calculation screen passes through the same status, permission and open-window gate
        ' as the other account screens.
        If OpenPermission("Frm_calcinvoice") = "Y" Then
            If CheckForm("Frm_calcinvoice") = False Then
                Dim FCalcInvoice As New Frm_calcinvoice
                FCalcInvoice.MdiParent = Me
                FCalcInvoice.Show()
            Else
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Repeats ToolsBtnPresale_Click with an added Else that only ends the handler. Both paths open
    ''' "Frm_presale" under the same checks.
    ''' </summary>
    Private Sub BtnQ9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnQ9.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If OpenPermission("Frm_presale") = "Y" Then
            If CheckForm("Frm_presale") = False Then
                Dim Fformt As New Frm_presale
                Fformt.MdiParent = Me
                Fformt.Show()
            Else
                Exit Sub
            End If
        End If
    End Sub

End Class
