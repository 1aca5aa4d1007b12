Imports System
Imports Stimulsoft.Report
Imports System.Data.OleDb
Imports System.DateTime
Imports System.Math
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Printing
Imports MySql.Data.MySqlClient
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports System.IO

Partial Public Class Frm_main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens Frm_open as an MDI child of this form, but only after a connection check and a
    ''' permission check. The other handlers below follow the same three steps for their own form.
    ''' </summary>
    Private Sub ToolsBtnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsBtnOpen.Click
        ' Only the first character of the status text is tested. Any status starting with "N"
        ' shows mConnectMsg and stops before permissions are looked up.
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' The form name passed here is the key for the permission lookup. Any result other than
        ' "Y" ends the click with no window and no message.
        If OpenPermission("Frm_open") = "Y" Then
            ' A new instance is created only when CheckForm returns False for the same name, so a
            ' True result opens nothing.
            If CheckForm("Frm_open") = False Then
                Dim NewForm As New Frm_open
                ' MdiParent is set before Show, so the child opens inside this window rather than
                ' as a separate top-level form.
                NewForm.MdiParent = Me
                NewForm.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same steps for Frm_transfer, keyed by that name in both the permission call and the
    ''' CheckForm call.
    ''' </summary>
    Private Sub ToolsBtnTransfer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsBtnTransfer.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If OpenPermission("Frm_transfer") = "Y" Then
            If CheckForm("Frm_transfer") = False Then
                Dim NewForm As New Frm_transfer
                NewForm.MdiParent = Me
                NewForm.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same steps for Frm_updatestock. The Else branch leaves the handler when CheckForm returns
    ''' True.
    ''' </summary>
    Private Sub mnuUpdatestock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUpdatestock.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If OpenPermission("Frm_updatestock") = "Y" Then
            If CheckForm("Frm_updatestock") = False Then
                Dim FForm As New Frm_updatestock
                FForm.MdiParent = Me
                FForm.Show()
            Else
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same steps for Frm_stockprocess, with the same name used for the permission and CheckForm
    ''' calls.
    ''' </summary>
    Private Sub mnuStockprocess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuStockprocess.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If OpenPermission("Frm_stockprocess") = "Y" Then
            If CheckForm("Frm_stockprocess") = False Then
                Dim Fformt As New Frm_stockprocess
                Fformt.MdiParent = Me
                Fformt.Show()
            Else
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same steps for Frm_checkstocktotal, with the same name used for the permission and CheckForm
    ''' calls.
    ''' </summary>
    Private Sub mnuCheckstocktotal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCheckstocktotal.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If OpenPermission("Frm_checkstocktotal") = "Y" Then
            If CheckForm("Frm_checkstocktotal") = False Then
                Dim Fformt As New Frm_checkstocktotal
                Fformt.MdiParent = Me
                Fformt.Show()
            Else
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Repeats ToolsBtnOpen_Click step for step, so both controls lead to the same Frm_open checks
    ''' and window.
    ''' </summary>
    Private Sub BtnQ8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnQ8.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If OpenPermission("Frm_open") = "Y" Then
            If CheckForm("Frm_open") = False Then
                Dim FForm As New Frm_open
                FForm.MdiParent = Me
                FForm.Show()
            Else
                Exit Sub
            End If
        End If
    End Sub

End Class
