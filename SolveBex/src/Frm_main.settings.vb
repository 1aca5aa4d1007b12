' Handles the main window's tools, help and settings commands by opening the matching child or
' dialog form. The calculator and about windows open after only the CheckForm test, and the
' language dialog opens modally with no test. The company, document-number, backup,
' accounting-login, account, import and export commands first require that DataStatus.Text does
' not start with "N" and that OpenPermission returns "Y". Backup and the accounting login are
' shown either as MDI children or as centred modal dialogs depending on myFormSize. For database
' type 2, backup runs an external program instead of a form.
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
    ''' The calculator skips the connection and permission checks, so it opens even when the status
    ''' text starts with "N".
    ''' </summary>
    Private Sub ButtonItemCal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItemCal.Click
        If CheckForm("Frm_calculator") = False Then
            Dim frm As New Frm_calculator()
            frm.MdiParent = Me
            frm.Show()
        End If
    End Sub

    ''' <summary>
    ''' ButtonItemAbout and ControlBtnAbout run the same steps against the same "Frm_about" key, so
    ''' either control opens the about window.
    ''' </summary>
    Private Sub ButtonItemAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItemAbout.Click
        If CheckForm("Frm_about") = False Then
            Dim frm As New Frm_about()
            frm.MdiParent = Me
            frm.Show()
        End If

    End Sub

    Private Sub ControlBtnAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ControlBtnAbout.Click
        If CheckForm("Frm_about") = False Then
            Dim frm As New Frm_about()
            frm.MdiParent = Me
            frm.Show()
        End If
    End Sub

    ''' <summary>
    ''' Mirrors ButtonItemCal_Click for the second calculator control, using the same
    ''' "Frm_calculator" key.
    ''' </summary>
    Private Sub ControlBtnCal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ControlBtnCal.Click
        If CheckForm("Frm_calculator") = False Then
            Dim frm As New Frm_calculator()
            frm.MdiParent = Me
            frm.Show()
        End If
    End Sub

    ''' <summary>
    ''' There is no CheckForm test here: each click builds a new language dialog, and ShowDialog
    ''' blocks this window until that dialog closes.
    ''' </summary>
    Private Sub ControlBtnLang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ControlBtnLang.Click
        Dim frm As New Frm_setlanguage
        ' Location is assigned before ShowDialog, so it is already set when the dialog first
        ' appears.
        frm.Location = New Point(myScreenX, myScreenY)
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Company settings take the gated path: connection check, then permission "Y", then CheckForm
    ''' False before a new MDI child is shown.
    ''' </summary>
    Private Sub ToolsBtnCompany_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsBtnCompany.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If OpenPermission("Frm_company") = "Y" Then
            If CheckForm("Frm_company") = False Then
                Dim NewForm As New Frm_company
                NewForm.MdiParent = Me
                NewForm.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Document-number settings follow the same gated path under the key "Frm_docno".
    ''' </summary>
    Private Sub ToolsBtnDocno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsBtnDocno.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If OpenPermission("Frm_docno") = "Y" Then
            If CheckForm("Frm_docno") = False Then
                Dim NewForm As New Frm_docno
                NewForm.MdiParent = Me
                NewForm.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Backup picks one of two mechanisms by myDatabasetype: any type other than 2 uses the
    ''' Frm_backup form, while type 2 launches a separate executable.
    ''' </summary>
    Private Sub mnuBackupdata_Click(sender As System.Object, e As System.EventArgs) Handles mnuBackupdata.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If OpenPermission("Frm_backup") = "Y" Then

            If CheckForm("Frm_backup") = False Then

                If myDatabasetype <> 2 Then
                    If CheckForm("Frm_backup") = False Then
                        Dim Frm_backup As Frm_backup = New Frm_backup()
                        ' "ORG" hosts the form as a non-modal MDI child, and "FHD" shows it
                        ' centred as a modal dialog owned by this window. The two tests are
                        ' independent Ifs, so a value matching neither leaves the constructed form
                        ' unshown.
                        If myFormSize = "ORG" Then
                            Frm_backup.MdiParent = Me
                            Frm_backup.Show()
                        End If
                        If myFormSize = "FHD" Then
                            Frm_backup.StartPosition = FormStartPosition.CenterScreen
                            ' ShowDialog(Me) blocks input to the main window and holds this
                            ' handler until the backup form closes.
                            Frm_backup.ShowDialog(Me)
                        End If

                    End If
                Else

                    Try
                        ' The tool is looked up under the program's own folder, not the current
                        ' directory.
                        Dim MyAppPath As String = IO.Path.Combine(Application.StartupPath, "Backup", "MySqlBackup.exe")

                        ' Process.Start returns once the program is launched. The handler does not
                        ' wait for the backup to finish or check its result.
                        Dim Mybackprocess As System.Diagnostics.Process = Process.Start(MyAppPath)

                    Catch ex As Exception
                        ' A failed launch, for example because the executable is missing, raises
                        ' an exception. It is reported here with mErrorMsg prefixed to the system
                        ' message, and the main window carries on.
                        MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End Try

                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' The accounting login form follows the same myFormSize rule as Frm_backup: an MDI child for
    ''' "ORG" and a centred modal dialog for "FHD".
    ''' </summary>
    Private Sub mnuAccDBConnect_Click(sender As Object, e As System.EventArgs) Handles mnuAccDBConnect.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If OpenPermission("Frm_accdatalogin") = "Y" Then

            If CheckForm("Frm_accdatalogin") = False Then
                Dim Frm_accdatalogin As Frm_accdatalogin = New Frm_accdatalogin

                If myFormSize = "ORG" Then
                    Frm_accdatalogin.MdiParent = Me
                    Frm_accdatalogin.Show()
                End If
                If myFormSize = "FHD" Then
                    Frm_accdatalogin.StartPosition = FormStartPosition.CenterScreen
                    Frm_accdatalogin.ShowDialog(Me)
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Account settings, import and export share one shape: the gated path plus an Else that only
    ''' leaves the sub when CheckForm returns True.
    ''' </summary>
    Private Sub mnuSetaccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSetaccount.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If OpenPermission("Frm_setaccount") = "Y" Then
            If CheckForm("Frm_setaccount") = False Then
                Dim FForm As New Frm_setaccount
                FForm.MdiParent = Me
                FForm.Show()
            Else
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Import form, gated under the key "Frm_importdata", which is also its class name.
    ''' </summary>
    Private Sub mnuImportData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImportData.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If OpenPermission("Frm_importdata") = "Y" Then
            If CheckForm("Frm_importdata") = False Then
                Dim FForm As New Frm_importdata
                FForm.MdiParent = Me
                FForm.Show()
            Else
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Export form, gated the same way under the key "Frm_exportdata".
    ''' </summary>
    Private Sub mnuExportdata_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExportdata.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If OpenPermission("Frm_exportdata") = "Y" Then
            If CheckForm("Frm_exportdata") = False Then
                Dim FForm As New Frm_exportdata
                FForm.MdiParent = Me
                FForm.Show()
            Else
                Exit Sub
            End If
        End If
    End Sub

End Class
