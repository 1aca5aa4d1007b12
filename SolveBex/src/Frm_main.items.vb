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
    ''' Click handlers that open Frm_stcode, Frm_promotionreduce, Frm_promotionfree, Frm_set,
    ''' Frm_barcode, Frm_adjustprice and Frm_adjuststdcost as non-modal MDI children of Frm_main,
    ''' all by one three-step gate. First, the first character of DataStatus.Text is tested for "N";
    ''' on a match, mConnectMsg is shown and nothing else runs. Next, OpenPermission must return
    ''' exactly "Y" for the form's name string. Last, a new instance is created, parented to
    ''' Frm_main and shown only when CheckForm returns False for that same name. BtnQ1 and mnuStcode
    ''' both reach Frm_stcode by this path.
    ''' </summary>
    Private Sub BtnQ1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnQ1.Click

        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If OpenPermission("Frm_stcode") <> "Y" Then
            Exit Sub
        End If
        If CheckForm("Frm_stcode") = False Then
            Dim frm As New Frm_stcode()
            frm.MdiParent = Me
            frm.Show()
        End If

    End Sub

    ''' <summary>
    ''' Follows the same path as BtnQ1_Click but uses a nested If instead of the early Exit Sub on a
    ''' non-"Y" permission. The outcome is the same: nothing opens and no message is shown.
    ''' </summary>
    Private Sub mnuStcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuStcode.Click
        ' Mid(DataStatus.Text, 1, 1) takes only the first character, so any status that begins
        ' with "N" blocks. For example, "No connection" gives "N" and stops here, while
        ' "Connected" gives "C" and goes on. An empty status gives "" and is let through.
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If OpenPermission("Frm_stcode") = "Y" Then
            If CheckForm("Frm_stcode") = False Then
                Dim NewForm As New Frm_stcode
                NewForm.MdiParent = Me
                NewForm.Show()
            End If
        End If
    End Sub

    Private Sub mnuPromotionreduce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPromotionreduce.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' The key passed to OpenPermission and CheckForm matches the type built below. If the form
        ' is renamed, all three must change together, or the gate will test a different name from
        ' the form it opens.
        If OpenPermission("Frm_promotionreduce") = "Y" Then
            If CheckForm("Frm_promotionreduce") = False Then
                Dim NewForm As New Frm_promotionreduce
                ' MdiParent is set before Show so the window opens inside Frm_main's client area
                ' and not as a separate top-level window. WinForms throws if Frm_main is not an
                ' MDI container.
                NewForm.MdiParent = Me
                NewForm.Show()
            End If
        End If
    End Sub

    Private Sub mnuPromotionfree_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPromotionfree.Click
        ' The connection test runs before OpenPermission. While the status reads "N", no
        ' permission lookup is made, and the user sees mConnectMsg even for forms they have no
        ' right to open.
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If OpenPermission("Frm_promotionfree") = "Y" Then
            If CheckForm("Frm_promotionfree") = False Then
                Dim NewForm As New Frm_promotionfree
                NewForm.MdiParent = Me
                ' Show is non-modal: it returns at once and the handler ends, while the child
                ' stays open on its own.
                NewForm.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The settings window cannot be opened while the status reads "N", because the connection
    ''' check comes before everything else.
    ''' </summary>
    Private Sub ToolsBtnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsBtnSet.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Any result other than "Y", including an empty string, ends the handler silently. This
        ' code shows no refusal message.
        If OpenPermission("Frm_set") = "Y" Then
            If CheckForm("Frm_set") = False Then
                Dim NewForm As New Frm_set
                NewForm.MdiParent = Me
                NewForm.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The barcode screen ignores myFormSize and always opens as a non-modal child.
    ''' </summary>
    Private Sub ToolsBtnBarcode_Click(sender As Object, e As System.EventArgs) Handles ToolsBtnBarcode.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            ' MessageBoxIcon.Warning has the same underlying value as the Exclamation used by
            ' other handlers, so the icon shown is the same.
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If OpenPermission("Frm_barcode") = "Y" Then

            ' When CheckForm returns True for "Frm_barcode", no second instance is built and the
            ' click has no further effect here.
            If CheckForm("Frm_barcode") = False Then
                Dim nFrm_barcode As Frm_barcode = New Frm_barcode()
                nFrm_barcode.MdiParent = Me
                nFrm_barcode.Show()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Price adjustment opens as a non-modal child like the reports, whatever myFormSize holds.
    ''' </summary>
    Private Sub mnuAdjustprice_Click(sender As System.Object, e As System.EventArgs) Handles mnuAdjustprice.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If OpenPermission("Frm_adjustprice") = "Y" Then

            If CheckForm("Frm_adjustprice") = False Then
                ' A new Frm_adjustprice is constructed only after both gates pass, so its
                ' constructor never runs for a blocked click.
                Dim nFrm_adjustprice As Frm_adjustprice = New Frm_adjustprice()
                nFrm_adjustprice.MdiParent = Me
                nFrm_adjustprice.Show()
            End If
        End If

    End Sub

    Private Sub mnuAdjuststdcost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdjuststdcost.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If OpenPermission("Frm_adjuststdcost") = "Y" Then
            If CheckForm("Frm_adjuststdcost") = False Then
                Dim FForm As New Frm_adjuststdcost
                FForm.MdiParent = Me
                FForm.Show()
            Else
                Exit Sub
            End If
        End If
    End Sub

End Class
