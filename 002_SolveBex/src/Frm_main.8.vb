Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports DevExpress
Imports DevExpress.XtraEditors
Imports MySql.Data.MySqlClient
Imports VB = Microsoft.VisualBasic
Partial Public Class Frm_main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The Handles clause, not the method name, ties this to mnuRepStset, so renaming the method
    ''' keeps the wiring.
    ''' </summary>
    Private Sub BtnRepStset_Click(sender As System.Object, e As System.EventArgs) Handles mnuRepStset.Click
        ' Only an N in the first position blocks. Any other first character lets the click go on
        ' to the permission check.
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Only the exact answer Y opens the screen; any other answer ends the click without a
        ' message.
        If OpenPermission("Frm_repset") = "Y" Then
            ' When CheckForm returns True, no new instance is created and nothing else happens.
            If CheckForm("Frm_repset") = False Then
                Dim nFrm_repset As Frm_repset = New Frm_repset()
                ' MdiParent is set before Show so the screen opens inside this window. Assigning
                ' it throws unless this window is an MDI container.
                nFrm_repset.MdiParent = Me
                nFrm_repset.Show()
            End If
        End If

    End Sub

    ''' <summary>
    ''' The name string passed to both calls matches the class created below. Keep the three in step
    ''' when renaming the form.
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
    ''' Every report handler repeats this three-step gate of status, permission, then CheckForm. A
    ''' change to the rule has to be made in each one.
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

    Private Sub mnuRepSale_Click(sender As Object, e As System.EventArgs) Handles mnuRepSale.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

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

            If CheckForm("Frm_repsaledetail") = False Then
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

        If OpenPermission("Frm_repsaleanalysis") = "Y" Then

            If CheckForm("Frm_repsaleanalysis") = False Then
                Dim nFrm_repsaleanalysis As Frm_repsaleanalysis = New Frm_repsaleanalysis()
                nFrm_repsaleanalysis.MdiParent = Me
                nFrm_repsaleanalysis.Show()
            End If
        End If

    End Sub

    ''' <summary>
    ''' The barcode screen ignores myFormSize and always opens as a non-modal child.
    ''' </summary>
    Private Sub ToolsBtnBarcode_Click(sender As Object, e As System.EventArgs) Handles ToolsBtnBarcode.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If OpenPermission("Frm_barcode") = "Y" Then

            If CheckForm("Frm_barcode") = False Then
                Dim nFrm_barcode As Frm_barcode = New Frm_barcode()
                nFrm_barcode.MdiParent = Me
                nFrm_barcode.Show()
            End If
        End If

    End Sub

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
    ''' Unlike every other item here, this skips the connection and permission checks, and the user
    ''' code alone decides.
    ''' </summary>
    Private Sub ButtonItemUnregis_Click(sender As System.Object, e As System.EventArgs) Handles ButtonItemUnregis.Click
        ' Only the exact code NS opens the dialog; for any other user the click does nothing.
        If myUserCode = "NS" Then
            Dim Frm_unregister As Frm_unregister = New Frm_unregister
            ' Modal with this window as owner. A fresh instance is made on each click with no
            ' CheckForm test.
            Frm_unregister.ShowDialog(Me)
        End If

    End Sub

    Private Sub mnuRepPresale_Click(sender As System.Object, e As System.EventArgs) Handles mnuRepPresale.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If OpenPermission("Frm_reppresale") = "Y" Then
            If CheckForm("Frm_reppresale") = False Then
                Dim nFrm_reppresale As Frm_reppresale = New Frm_reppresale()
                nFrm_reppresale.MdiParent = Me
                nFrm_reppresale.Show()
            End If
        End If

    End Sub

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

    Private Sub mnuRepArcard_Click(sender As System.Object, e As System.EventArgs) Handles mnuRepArcard.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If OpenPermission("Frm_reparcard") = "Y" Then
            If CheckForm("Frm_reparcard") = False Then
                Dim nFrm_reparcard As Frm_reparcard = New Frm_reparcard()
                nFrm_reparcard.MdiParent = Me
                nFrm_reparcard.Show()
            End If
        End If

    End Sub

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
    ''' The permission screen passes through the same OpenPermission gate, so a user refused
    ''' Frm_permission cannot open it from here.
    ''' </summary>
    Private Sub ToolsBtnPermit_Click(sender As Object, e As System.EventArgs) Handles ToolsBtnPermit.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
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

        If OpenPermission("Frm_programlog") = "Y" Then
            If CheckForm("Frm_programlog") = False Then
                Dim nFrm_programlog As Frm_programlog = New Frm_programlog()
                nFrm_programlog.MdiParent = Me
                nFrm_programlog.Show()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same gate as the report items; the form name string and the class name must be edited
    ''' together.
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

    Private Sub mnuRepAradd_Click(sender As System.Object, e As System.EventArgs) Handles mnuRepAradd.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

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

    Private Sub mnuRepArdeposit_Click(sender As System.Object, e As System.EventArgs) Handles mnuRepArdeposit.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If OpenPermission("Frm_repardeposit") = "Y" Then
            If CheckForm("Frm_repardeposit") = False Then
                Dim nFrm_repardeposit As Frm_repardeposit = New Frm_repardeposit()
                nFrm_repardeposit.MdiParent = Me
                nFrm_repardeposit.Show()
            End If
        End If

    End Sub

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

    Private Sub mnuRepCashmoney_Click(sender As System.Object, e As System.EventArgs) Handles mnuRepCashmoney.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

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
                Dim nFrm_adjustprice As Frm_adjustprice = New Frm_adjustprice()
                nFrm_adjustprice.MdiParent = Me
                nFrm_adjustprice.Show()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Checks run in the same order as the report items. Only after both pass does the database
    ''' type choose between the form and the external tool.
    ''' </summary>
    Private Sub mnuBackupdata_Click(sender As System.Object, e As System.EventArgs) Handles mnuBackupdata.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If OpenPermission("Frm_backup") = "Y" Then

            If CheckForm("Frm_backup") = False Then

                ' Type 2 skips the Frm_backup form and launches a separate program instead; every
                ' other value uses the form.
                If myDatabasetype <> 2 Then
                    If CheckForm("Frm_backup") = False Then
                        Dim Frm_backup As Frm_backup = New Frm_backup()
                        ' ORG opens the form as a child inside this window, and FHD opens it
                        ' centred and modal. The two checks are independent, so only these two
                        ' values show the form.
                        If myFormSize = "ORG" Then
                            Frm_backup.MdiParent = Me
                            Frm_backup.Show()
                        End If
                        If myFormSize = "FHD" Then
                            ' ShowDialog with Me as owner blocks this handler until the form
                            ' closes. MdiParent stays unset on this path because a form with an
                            ' MDI parent cannot be shown modally.
                            Frm_backup.StartPosition = FormStartPosition.CenterScreen
                            Frm_backup.ShowDialog(Me)
                        End If

                    End If
                Else

                    ' A missing or unstartable executable raises an exception here, which is
                    ' caught and reported instead of ending the program.
                    Try
                        ' StartupPath has no trailing backslash, so the literal starts with one.
                        ' The tool is looked up under the program's own folder, not the current
                        ' directory.
                        Dim MyAppPath As String = Application.StartupPath + "\Backup\MySqlBackup.exe"

                        ' Process.Start returns as soon as the tool is launched; this handler does
                        ' not wait for the backup to finish or look at its result.
                        Dim Mybackprocess As System.Diagnostics.Process = Process.Start(MyAppPath)

                    Catch ex As Exception
                        ' mErrorMsg is the lead text and the exception message follows it with no
                        ' separator added.
                        MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End Try

                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' There is no database type branch here; the screen is always a form, shown according to
    ''' myFormSize.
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
                ' Same split as the backup screen: a child window for ORG, a centred modal dialog
                ' for FHD.
                If myFormSize = "FHD" Then
                    Frm_accdatalogin.StartPosition = FormStartPosition.CenterScreen
                    Frm_accdatalogin.ShowDialog(Me)
                End If

            End If
        End If
    End Sub

End Class
