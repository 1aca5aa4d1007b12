' Opens the report windows listed under the stock, receiving, transfer, purchase-order and related
' report menus. Each handler follows the same path. First comes a connection gate: if
' DataStatus.Text starts with "N", the user sees mConnectMsg and nothing opens. Next,
' OpenPermission must return "Y" for the form's name string. Then CheckForm must return False for
' that same string before a new instance is built, made an MDI child of this window and shown
' without blocking. The two stock-code handlers add one more step: they use myCalcStockTotal to
' choose between a plain form and a stock-total form.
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
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports DevExpress
Imports DevExpress.XtraEditors
Imports VB = Microsoft.VisualBasic

Partial Public Class Frm_main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the stock-code report. In each branch, the name string given to OpenPermission and
    ''' CheckForm matches the class that branch constructs, so both checks apply to the variant
    ''' actually shown.
    ''' </summary>
    Private Sub BtnRepStcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRepStcode.Click
        ' Only the first character of the status text is compared, so any status starting with "N"
        ' stops this handler before any permission lookup, whatever follows that character.
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Only the exact value "N" picks the plain Frm_repstcode. Any other value, such as "Y",
        ' falls through to the stock-total form.
        If myCalcStockTotal = "N" Then
            ' If permission is refused (any result other than "Y"), the handler ends silently with
            ' no message, unlike the connection check above.
            If OpenPermission("Frm_repstcode") = "Y" Then
                ' A new instance is built only when CheckForm returns False. On True, the handler
                ' ends without creating or showing anything.
                If CheckForm("Frm_repstcode") = False Then
                    Dim NewForm As New Frm_repstcode()
                    ' Setting MdiParent before Show places the report inside this window's MDI
                    ' client area instead of as a separate top-level window.
                    NewForm.MdiParent = Me
                    NewForm.Show()
                End If
            End If
        Else
            ' The stock-total branch checks permission and open state under its own name, so
            ' access is granted per variant name, not per menu item.
            If OpenPermission("Frm_repstcode_stocktotal") = "Y" Then
                If CheckForm("Frm_repstcode_stocktotal") = False Then
                    Dim NewForm As New Frm_repstcode_stocktotal()
                    NewForm.MdiParent = Me
                    NewForm.Show()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies the same connection gate and variant choice as the stock-code report, this time to
    ''' the stock-code analysis pair.
    ''' </summary>
    Private Sub BtnRepStcodeanalysis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRepStcodeanalysis.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Here too, only "N" gives Frm_repstcodeanalysis; every other value gives
        ' Frm_repstcodeanalysis_stocktotal.
        If myCalcStockTotal = "N" Then
            If OpenPermission("Frm_repstcodeanalysis") = "Y" Then
                If CheckForm("Frm_repstcodeanalysis") = False Then
                    Dim NewForm As New Frm_repstcodeanalysis()
                    NewForm.MdiParent = Me
                    NewForm.Show()
                End If
            End If
        Else
            If OpenPermission("Frm_repstcodeanalysis_stocktotal") = "Y" Then
                If CheckForm("Frm_repstcodeanalysis_stocktotal") = False Then
                    Dim NewForm As New Frm_repstcodeanalysis_stocktotal()
                    NewForm.MdiParent = Me
                    NewForm.Show()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' From here on, handlers make no variant choice: each has one name string, one class, and the
    ''' same connection, permission and CheckForm steps.
    ''' </summary>
    Private Sub BtnRepStset_Click(sender As System.Object, e As System.EventArgs) Handles mnuRepStset.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            ' MessageBoxIcon.Warning has the same underlying value as the Exclamation used in the
            ' stock-code handlers, so the connection message looks identical in both.
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If OpenPermission("Frm_repset") = "Y" Then
            If CheckForm("Frm_repset") = False Then
                Dim nFrm_repset As Frm_repset = New Frm_repset()
                nFrm_repset.MdiParent = Me
                nFrm_repset.Show()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Transfer report, opened under the permission and CheckForm key "Frm_reptransfer".
    ''' </summary>
    Private Sub BtnRepTransfers_Click(sender As System.Object, e As System.EventArgs) Handles mnuRepTransfers.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If OpenPermission("Frm_reptransfer") = "Y" Then
            If CheckForm("Frm_reptransfer") = False Then
                Dim nFrm_reptransfer As Frm_reptransfer = New Frm_reptransfer()
                nFrm_reptransfer.MdiParent = Me
                nFrm_reptransfer.Show()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Receiving report. Its key "Frm_reprecv" is the class name, like every other key in this
    ''' file.
    ''' </summary>
    Private Sub mnuRepRecv_Click(sender As Object, e As System.EventArgs) Handles mnuRepRecv.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If OpenPermission("Frm_reprecv") = "Y" Then
            If CheckForm("Frm_reprecv") = False Then
                Dim nFrm_reprecv As Frm_reprecv = New Frm_reprecv()
                nFrm_reprecv.MdiParent = Me
                nFrm_reprecv.Show()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Receiving detail report, keyed "Frm_reprecvdetail". It is checked separately from the
    ''' summary receiving report, so one can be allowed without the other.
    ''' </summary>
    Private Sub mnuRepRecvdetail_Click(sender As System.Object, e As System.EventArgs) Handles mnuRepRecvdetail.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If OpenPermission("Frm_reprecvdetail") = "Y" Then
            If CheckForm("Frm_reprecvdetail") = False Then
                Dim nFrm_reprecvdetail As Frm_reprecvdetail = New Frm_reprecvdetail()
                nFrm_reprecvdetail.MdiParent = Me
                nFrm_reprecvdetail.Show()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Report for other receipts, keyed "Frm_reprecvother".
    ''' </summary>
    Private Sub mnuRepRecvother_Click(sender As System.Object, e As System.EventArgs) Handles mnuRepRecvother.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If OpenPermission("Frm_reprecvother") = "Y" Then
            If CheckForm("Frm_reprecvother") = False Then
                Dim nFrm_reprecvother As Frm_reprecvother = New Frm_reprecvother()
                nFrm_reprecvother.MdiParent = Me
                nFrm_reprecvother.Show()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Opening report, keyed "Frm_repopen", with the same gate order: connection, then permission,
    ''' then CheckForm.
    ''' </summary>
    Private Sub mnuRepOpen_Click(sender As Object, e As System.EventArgs) Handles mnuRepOpen.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If OpenPermission("Frm_repopen") = "Y" Then

            If CheckForm("Frm_repopen") = False Then
                Dim nFrm_repopen As Frm_repopen = New Frm_repopen()
                nFrm_repopen.MdiParent = Me
                nFrm_repopen.Show()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Receiving analysis report, keyed "Frm_reprecvanalysis".
    ''' </summary>
    Private Sub mnuReprecvanalysis_Click(sender As System.Object, e As System.EventArgs) Handles mnuRepRecvanalysis.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If OpenPermission("Frm_reprecvanalysis") = "Y" Then

            If CheckForm("Frm_reprecvanalysis") = False Then
                Dim nFrm_reprecvanalysis As Frm_reprecvanalysis = New Frm_reprecvanalysis()
                nFrm_reprecvanalysis.MdiParent = Me
                nFrm_reprecvanalysis.Show()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Purchase-order report, keyed "Frm_reppo".
    ''' </summary>
    Private Sub mnuRepPO_Click(sender As System.Object, e As System.EventArgs) Handles mnuRepPO.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If OpenPermission("Frm_reppo") = "Y" Then
            If CheckForm("Frm_reppo") = False Then
                Dim nFrm_reppo As Frm_reppo = New Frm_reppo()
                nFrm_reppo.MdiParent = Me
                nFrm_reppo.Show()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Frm_repapcard report, opened under its own class name as the key.
    ''' </summary>
    Private Sub mnuRepApcard_Click(sender As System.Object, e As System.EventArgs) Handles mnuRepApcard.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If OpenPermission("Frm_repapcard") = "Y" Then
            If CheckForm("Frm_repapcard") = False Then
                Dim nFrm_repapcard As Frm_repapcard = New Frm_repapcard()
                nFrm_repapcard.MdiParent = Me
                nFrm_repapcard.Show()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Frm_repapadd report. It has the same three-step path and no variant choice.
    ''' </summary>
    Private Sub mnuRepApadd_Click(sender As System.Object, e As System.EventArgs) Handles mnuRepApadd.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If OpenPermission("Frm_repapadd") = "Y" Then
            If CheckForm("Frm_repapadd") = False Then
                Dim nFrm_repapadd As Frm_repapadd = New Frm_repapadd()
                nFrm_repapadd.MdiParent = Me
                nFrm_repapadd.Show()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Frm_repapreduce report, keyed by its class name.
    ''' </summary>
    Private Sub mnuRepApreduce_Click(sender As System.Object, e As System.EventArgs) Handles mnuRepApreduce.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If OpenPermission("Frm_repapreduce") = "Y" Then
            If CheckForm("Frm_repapreduce") = False Then
                Dim nFrm_repapreduce As Frm_repapreduce = New Frm_repapreduce()
                nFrm_repapreduce.MdiParent = Me
                nFrm_repapreduce.Show()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Frm_repapdeposit report, the last handler here, following the same connection, permission
    ''' and CheckForm order as all the others.
    ''' </summary>
    Private Sub mnuRepApdeposit_Click(sender As System.Object, e As System.EventArgs) Handles mnuRepApdeposit.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If OpenPermission("Frm_repapdeposit") = "Y" Then
            If CheckForm("Frm_repapdeposit") = False Then
                Dim nFrm_repapdeposit As Frm_repapdeposit = New Frm_repapdeposit()
                nFrm_repapdeposit.MdiParent = Me
                nFrm_repapdeposit.Show()
            End If
        End If

    End Sub

End Class
