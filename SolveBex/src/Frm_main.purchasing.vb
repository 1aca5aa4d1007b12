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
    ''' Click handlers that open Frm_po, Frm_recv, Frm_apdeposit, Frm_apcard, Frm_appay,
    ''' Frm_apreduce, Frm_recvother, Frm_apadd and Frm_holdtax as non-modal MDI children of
    ''' Frm_main. Each handler runs the same sequence. It tests the first character of
    ''' DataStatus.Text for "N" and shows mConnectMsg on a match. It then requires OpenPermission to
    ''' return "Y". It builds, parents and shows a new instance only when CheckForm returns False.
    ''' BtnQ6 and BtnQ7 repeat the ToolsBtnRecv and ToolsBtnRecvother paths, so Frm_recv and
    ''' Frm_recvother each have two entry points that share one permission key.
    ''' </summary>
    Private Sub ToolsBtnPO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsBtnPO.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' The key string equals the type name created below. Renaming the form means changing both
        ' the OpenPermission and CheckForm arguments as well.
        If OpenPermission("Frm_po") = "Y" Then
            If CheckForm("Frm_po") = False Then
                Dim NewForm As New Frm_po
                NewForm.MdiParent = Me
                NewForm.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The Handles clause binds this method, not its name. It runs for ToolsBtnRecv and opens
    ''' Frm_recv.
    ''' </summary>
    Private Sub ToolsBtnRecvST_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsBtnRecv.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' This uses the same "Frm_recv" key as BtnQ6_Click, so one permission result and one
        ' CheckForm answer govern both controls.
        If OpenPermission("Frm_recv") = "Y" Then
            If CheckForm("Frm_recv") = False Then
                Dim NewForm As New Frm_recv
                NewForm.MdiParent = Me
                NewForm.Show()
            End If
        End If
    End Sub

    Private Sub ToolsBtnAPDeposit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsBtnApdeposit.Click
        ' Example: a status of "Not connected" yields "N", so mConnectMsg is shown and the handler
        ' returns. "Online" yields "O" and continues to the permission check.
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If OpenPermission("Frm_apdeposit") = "Y" Then
            ' When CheckForm returns True, nothing is created and no message appears. The click
            ' then has no visible effect from this code.
            If CheckForm("Frm_apdeposit") = False Then
                Dim NewForm As New Frm_apdeposit
                NewForm.MdiParent = Me
                NewForm.Show()
            End If
        End If
    End Sub

    Private Sub ToolsBtnApcard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsBtnApcard.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If OpenPermission("Frm_apcard") = "Y" Then
            If CheckForm("Frm_apcard") = False Then
                ' The new Frm_apcard is constructed only after both gates pass, so its constructor
                ' never runs for a disconnected or unpermitted user.
                Dim NewForm As New Frm_apcard
                NewForm.MdiParent = Me
                NewForm.Show()
            End If
        End If
    End Sub

    Private Sub ToolsBtnAppay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsBtnAppay.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            ' Exclamation maps to the same icon value as Warning, so this message looks the same
            ' as those from handlers that use Warning.
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If OpenPermission("Frm_appay") = "Y" Then
            If CheckForm("Frm_appay") = False Then
                Dim NewForm As New Frm_appay
                NewForm.MdiParent = Me
                NewForm.Show()
            End If
        End If
    End Sub

    Private Sub ToolsBtnApreduce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsBtnApreduce.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Creation is reachable only when the status test passed, OpenPermission returned "Y" and
        ' CheckForm returned False. Each failed test falls through to End Sub with no message.
        If OpenPermission("Frm_apreduce") = "Y" Then
            If CheckForm("Frm_apreduce") = False Then
                Dim NewForm As New Frm_apreduce
                NewForm.MdiParent = Me
                NewForm.Show()
            End If
        End If
    End Sub

    Private Sub ToolsBtnRecvother_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsBtnRecvother.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' This shares the "Frm_recvother" key with BtnQ7_Click, so both controls get the same
        ' permission and CheckForm answer.
        If OpenPermission("Frm_recvother") = "Y" Then
            If CheckForm("Frm_recvother") = False Then
                Dim NewForm As New Frm_recvother
                NewForm.MdiParent = Me
                NewForm.Show()
            End If
        End If
    End Sub

    Private Sub ToolsBtnApadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsBtnApadd.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If OpenPermission("Frm_apadd") = "Y" Then
            If CheckForm("Frm_apadd") = False Then
                Dim NewForm As New Frm_apadd
                ' MdiParent must be set before Show for the window to open inside Frm_main.
                ' WinForms throws if Frm_main is not an MDI container.
                NewForm.MdiParent = Me
                NewForm.Show()
            End If
        End If
    End Sub

    Private Sub ToolsBtnHoldtax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsBtnHoldtax.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' A result other than "Y", including an empty string, skips the whole block silently.
        If OpenPermission("Frm_holdtax") = "Y" Then
            If CheckForm("Frm_holdtax") = False Then
                Dim FForm As New Frm_holdtax
                FForm.MdiParent = Me
                FForm.Show()
            Else
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Toolbar counterpart of ToolsBtnRecvST_Click, with the same checks and the same "Frm_recv"
    ''' key. Either control gets the same gate result.
    ''' </summary>
    Private Sub BtnQ6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnQ6.Click

        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If OpenPermission("Frm_recv") = "Y" Then
            If CheckForm("Frm_recv") = False Then
                Dim FForm As New Frm_recv
                FForm.MdiParent = Me
                FForm.Show()
            Else
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' A second entry point for Frm_recvother that matches ToolsBtnRecvother_Click step for step,
    ''' apart from the Else branch.
    ''' </summary>
    Private Sub BtnQ7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnQ7.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If OpenPermission("Frm_recvother") = "Y" Then
            If CheckForm("Frm_recvother") = False Then
                Dim FForm As New Frm_recvother
                FForm.MdiParent = Me
                FForm.Show()
            Else
                ' The Else only ends the handler when CheckForm reports True. Without it the
                ' result would be the same, since nothing follows.
                Exit Sub
            End If
        End If
    End Sub

End Class
