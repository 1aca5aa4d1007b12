' Handles the main window's keyboard shortcuts and the menu and toolbar items that open the
' master-code forms. Each menu handler keeps one order. It refuses while DataStatus.Text begins
' with "N", and goes on only when OpenPermission returns "Y" for the form's name. It then asks
' CheckForm so a form already open is not opened again, and only then shows a new instance as an
' MDI child of this window. The shortcut tests use And on Boolean values, so every part is
' evaluated, and the caption editor gets the form name through the shared myFormParameterStrA.
Imports DevExpress.XtraCharts.Designer
Imports System.Security.Principal
Imports MySql.Data.MySqlClient
Imports System.Management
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
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports System.Data.Odbc
Imports DevExpress
Imports DevExpress.XtraEditors
Imports VB = Microsoft.VisualBasic

Partial Public Class Frm_main
    Inherits System.Windows.Forms.Form

    Private Sub Frm_main_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Ctrl+P shows the stock-process toolbar button; nothing in this handler hides it again.
        If (e.Control And e.KeyCode = Keys.P) Then
            Me.ToolsBtnStockprocess.Visible = True
        End If

        ' Ctrl+L opens the caption editor on Language\Frm_main.ns, passing this form's name in
        ' myFormParameterStrA. It is skipped when myVersion is "SS" or when there is no database.
        ' Only Control is tested, so Ctrl+Alt+L opens it too.
        If (e.Control And e.KeyCode = Keys.L) Then
            If myVersion <> "SS" Then
                If Mid(DataStatus.Text, 1, 1) = "N" Then
                    Exit Sub
                End If
                myFormParameterStrA = Me.Name
                Dim Frm_language_1 As New Frm_language
                ' The editor is placed at the stored screen point and disposed as soon as it
                ' closes.
                Frm_language_1.Location = New System.Drawing.Point(myScreenX, myScreenY)
                Frm_language_1.ShowDialog()
                Frm_language_1.Dispose()
            End If
        End If

        ' Ctrl+Alt+D works only for user code "NS". It needs a database, then shows mResetDBMsg
        ' and runs ResetDatabase only on Yes.
        If (e.Control And e.Alt And e.KeyCode = Keys.D) Then
            If myUserCode = "NS" Then
                If Mid(DataStatus.Text, 1, 1) = "N" Then
                    MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
                If MessageBox.Show(mResetDBMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    ResetDatabase()
                End If

            End If
        End If
        ' Ctrl+Alt+U opens Frm_unregister as a dialog owned by this window, again only for user
        ' code "NS".
        If (e.Control And e.Alt And e.KeyCode = Keys.U) Then
            If myUserCode = "NS" Then
                Dim Frm_unregister_ As New Frm_unregister
                Frm_unregister_.ShowDialog(Me)
            End If
        End If

        ' Ctrl+Alt+R opens Frm_readcpuid for any user and without a database check.
        If (e.Control And e.Alt And e.KeyCode = Keys.R) Then
            Dim Frm_readcpuid_ As New Frm_readcpuid
            Frm_readcpuid_.ShowDialog(Me)
        End If
        If (e.Control And e.Alt And e.KeyCode = Keys.N) Then
            ' Ctrl+Alt+N asks for confirmation and then passes myXFile to ActivateNow, with no
            ' user or database check.
            If MessageBox.Show("Activate Software Now ! ", "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ActivateNow(myXFile)
            End If
        End If
        ' Ctrl+Alt+B needs a database and edition "E". It makes the branch menu item visible and
        ' opens Frm_branchcode as an MDI child whatever myFormSize is, without the OpenPermission
        ' step that the menu item takes.
        If (e.Control And e.Alt And e.KeyCode = Keys.B) Then
            If Mid(DataStatus.Text, 1, 1) = "N" Then
                MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            If myEdition = "E" Then
                If CheckForm("Frm_branchcode") = False Then
                    mnuBranchcode.Visible = True
                    Dim Frm_branchcode_ As New Frm_branchcode
                    Frm_branchcode_.MdiParent = Me
                    Frm_branchcode_.Show()
                End If
            End If
        End If
    End Sub

    Private Sub mnuArgroupcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuArgroupcode.Click

        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' This handler, like those for Apgroupcode and Locationcode, returns early on a permission
        ' other than "Y". The nested form used by the handlers below has the same effect.
        If OpenPermission("Frm_argroupcode") <> "Y" Then
            Exit Sub
        End If
        If CheckForm("Frm_argroupcode") = False Then
            ' frm goes out of scope after Show, while the form stays open as a child of this
            ' window.
            Dim frm As New Frm_argroupcode()
            frm.MdiParent = Me
            frm.Show()
        End If
    End Sub

    Private Sub mnuApgroupcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuApgroupcode.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If OpenPermission("Frm_apgroupcode") <> "Y" Then
            Exit Sub
        End If
        If CheckForm("Frm_apgroupcode") = False Then
            Dim frm As New Frm_apgroupcode()
            frm.MdiParent = Me
            frm.Show()
        End If
    End Sub

    Private Sub mnuLocationcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLocationcode.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If OpenPermission("Frm_locationcode") <> "Y" Then
            Exit Sub
        End If
        If CheckForm("Frm_locationcode") = False Then
            Dim frm As New Frm_locationcode()
            frm.MdiParent = Me
            frm.Show()
        End If
    End Sub

    Private Sub mnuStgroupcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuStgroupcode.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If OpenPermission("Frm_stgroupcode") = "Y" Then
            If CheckForm("Frm_stgroupcode") = False Then
                Dim NewForm As New Frm_stgroupcode
                NewForm.MdiParent = Me
                NewForm.Show()
            End If
        End If
    End Sub

    Private Sub mnuBrandcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBrandcode.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If OpenPermission("Frm_brandcode") = "Y" Then
            If CheckForm("Frm_brandcode") = False Then
                Dim NewForm As New Frm_brandcode
                NewForm.MdiParent = Me
                NewForm.Show()
            End If
        End If
    End Sub

    Private Sub mnuColorcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuColorcode.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If OpenPermission("Frm_colorcode") = "Y" Then
            If CheckForm("Frm_colorcode") = False Then
                Dim NewForm As New Frm_colorcode
                NewForm.MdiParent = Me
                NewForm.Show()
            End If
        End If
    End Sub

    Private Sub mnuClasscode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuClasscode.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If OpenPermission("Frm_classcode") = "Y" Then
            If CheckForm("Frm_classcode") = False Then
                Dim NewForm As New Frm_classcode
                NewForm.MdiParent = Me
                NewForm.Show()
            End If
        End If
    End Sub

    Private Sub mnuRoundcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRoundcode.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If OpenPermission("Frm_roundcode") = "Y" Then
            If CheckForm("Frm_roundcode") = False Then
                Dim NewForm As New Frm_roundcode
                NewForm.MdiParent = Me
                NewForm.Show()
            End If
        End If
    End Sub

    Private Sub mnuPersoncode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPersoncode.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If OpenPermission("Frm_personcode") = "Y" Then
            If CheckForm("Frm_personcode") = False Then
                Dim NewForm As New Frm_personcode
                NewForm.MdiParent = Me
                NewForm.Show()
            End If
        End If
    End Sub

    Private Sub mnuProjectcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjectcode.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If OpenPermission("Frm_projectcode") = "Y" Then
            If CheckForm("Frm_projectcode") = False Then
                Dim NewForm As New Frm_projectcode
                NewForm.MdiParent = Me
                NewForm.Show()
            End If
        End If
    End Sub

    Private Sub mnuOpencode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpencode.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If OpenPermission("Frm_opencode") = "Y" Then
            If CheckForm("Frm_opencode") = False Then
                Dim NewForm As New Frm_opencode
                NewForm.MdiParent = Me
                NewForm.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The report menu follows the same order but warns with the Warning icon rather than
    ''' Exclamation.
    ''' </summary>
    Private Sub ToolsBtnRepBasiccode_Click(sender As Object, e As System.EventArgs) Handles ToolsBtnRepBasiccode.Click

        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If OpenPermission("Frm_repbasiccode") = "Y" Then

            If CheckForm("Frm_repbasiccode") = False Then
                Dim nFrm_repbasiccode As Frm_repbasiccode = New Frm_repbasiccode()
                nFrm_repbasiccode.MdiParent = Me
                nFrm_repbasiccode.Show()
            End If
        End If


    End Sub

    ''' <summary>
    ''' Branch codes open by screen mode: "ORG" as an MDI child, and "FHD" as a centred modal dialog
    ''' owned by this window. Any other myFormSize creates the form without showing it. When the
    ''' form is already open the Else returns, which is the same as falling through.
    ''' </summary>
    Private Sub mnuBranchcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBranchcode.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If OpenPermission("Frm_branchcode") = "Y" Then
            If CheckForm("Frm_branchcode") = False Then
                Dim fformt As New Frm_branchcode
                If myFormSize = "ORG" Then
                    fformt.MdiParent = Me
                    fformt.Show()
                End If
                If myFormSize = "FHD" Then
                    fformt.StartPosition = FormStartPosition.CenterScreen
                    fformt.ShowDialog(Me)
                End If
            Else
                Exit Sub
            End If
        End If
    End Sub

End Class
