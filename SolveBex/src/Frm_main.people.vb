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
Imports System.Data.Odbc
Imports DevExpress
Imports DevExpress.XtraEditors
Imports VB = Microsoft.VisualBasic

Partial Public Class Frm_main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Click handlers that open Frm_arcode, Frm_apcode, Frm_usercode, Frm_permission and
    ''' Frm_programlog as non-modal MDI children of Frm_main. Each one first stops with mConnectMsg
    ''' when DataStatus.Text begins with "N". It then requires OpenPermission to return "Y" for the
    ''' form's name. It creates and shows a new instance only when CheckForm returns False for that
    ''' same name. BtnQ2 and mnuArcode run identical code for Frm_arcode, so either control gives
    ''' the same result.
    ''' </summary>
    Private Sub BtnQ2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnQ2.Click

        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If OpenPermission("Frm_arcode") <> "Y" Then
            Exit Sub
        End If
        If CheckForm("Frm_arcode") = False Then
            Dim frm As New Frm_arcode()
            frm.MdiParent = Me
            frm.Show()
        End If
    End Sub

    ''' <summary>
    ''' Duplicates BtnQ2_Click. A change to the Frm_arcode gate in one handler has to be repeated in
    ''' the other to keep the button and the menu item consistent.
    ''' </summary>
    Private Sub mnuArcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuArcode.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Early exit: any value other than "Y", including an empty string, ends the handler before
        ' CheckForm is consulted, and no message is shown.
        If OpenPermission("Frm_arcode") <> "Y" Then
            Exit Sub
        End If
        If CheckForm("Frm_arcode") = False Then
            Dim frm As New Frm_arcode()
            frm.MdiParent = Me
            frm.Show()
        End If
    End Sub

    Private Sub mnuApcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuApcode.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If OpenPermission("Frm_apcode") <> "Y" Then
            Exit Sub
        End If
        ' CheckForm receives the same key string as OpenPermission, so both tests concern the name
        ' "Frm_apcode" and must stay in step with the type created below.
        If CheckForm("Frm_apcode") = False Then
            ' Nothing is passed to the new Frm_apcode. Any setup it needs has to happen inside the
            ' form itself.
            Dim frm As New Frm_apcode()
            frm.MdiParent = Me
            frm.Show()
        End If
    End Sub

    ''' <summary>
    ''' The user code window sits behind the same permission gate as every other item. A user
    ''' without "Y" for "Frm_usercode" cannot reach it from here.
    ''' </summary>
    Private Sub ToolsBtnUsercode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsBtnUsercode.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If OpenPermission("Frm_usercode") = "Y" Then
            If CheckForm("Frm_usercode") = False Then
                Dim NewForm As New Frm_usercode
                ' MdiParent is assigned before Show so the window opens inside Frm_main rather
                ' than as its own top-level window.
                NewForm.MdiParent = Me
                NewForm.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The permission screen passes through the same OpenPermission gate, so a user refused
    ''' Frm_permission cannot open it from here.
    ''' </summary>
    Private Sub ToolsBtnPermit_Click(sender As Object, e As System.EventArgs) Handles ToolsBtnPermit.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            ' Warning and Exclamation share one underlying value, so this message looks the same
            ' as those in handlers that use Exclamation.
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If


        If OpenPermission("Frm_permission") = "Y" Then
            ' Not CheckForm(...) is the same test as the CheckForm(...) = False used elsewhere.
            If Not CheckForm("Frm_permission") Then
                Dim nFrm_permission As Frm_permission = New Frm_permission()
                nFrm_permission.MdiParent = Me
                nFrm_permission.Show()
            End If
        End If

    End Sub

    Private Sub ToolsBtnProgramlog_Click(sender As Object, e As System.EventArgs) Handles ToolsBtnProgramlog.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' The order is the same as elsewhere: connection test, then OpenPermission, then
        ' CheckForm. No permission lookup is made while the status reads "N".
        If OpenPermission("Frm_programlog") = "Y" Then
            If CheckForm("Frm_programlog") = False Then
                Dim nFrm_programlog As Frm_programlog = New Frm_programlog()
                nFrm_programlog.MdiParent = Me
                ' Show returns at once, so the handler ends while the log window stays open beside
                ' the other MDI children.
                nFrm_programlog.Show()
            End If
        End If

    End Sub

End Class
