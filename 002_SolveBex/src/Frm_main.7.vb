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

Partial Public Class Frm_main
    Inherits System.Windows.Forms.Form

#Region "Menu"

    ''' <summary>
    ''' Every handler in this region keeps the same order. It checks the connection, then the
    ''' permission, then whether the window is already open, and only then creates a new child
    ''' window. Keep that order when adding items, so no permission lookup or window creation
    ''' happens while disconnected.
    ''' </summary>
    Private Sub mnuStgroupcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuStgroupcode.Click
        ' Mid returns an empty string when the text is shorter than the start position, so an
        ' unset label does not raise an error here and is treated as connected.
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            ' This is the only case that tells the user why nothing opened. A refused permission
            ' or an already open window ends the click silently.
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Only the exact value "Y" opens the window. Any other return, such as "N" or an empty
        ' string, does nothing and shows no message.
        If OpenPermission("Frm_stgroupcode") = "Y" Then
            ' The same name string is passed to both calls and matches the class created below.
            ' When renaming a form, change the literal in both places, or the permission and
            ' open-window checks will refer to a different name than the window that opens.
            If CheckForm("Frm_stgroupcode") = False Then
                Dim NewForm As New Frm_stgroupcode
                ' Assigning MdiParent before Show makes the window open inside the main window as
                ' a child. This form must be an MDI container, otherwise the assignment throws.
                NewForm.MdiParent = Me
                ' Show returns at once, and the handler does not wait for the child to close. The
                ' window stays open after the local variable goes out of scope.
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
    Private Sub mnuStcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuStcode.Click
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
    Private Sub ToolsBtnPO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsBtnPO.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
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
        If OpenPermission("Frm_recv") = "Y" Then
            If CheckForm("Frm_recv") = False Then
                Dim NewForm As New Frm_recv
                NewForm.MdiParent = Me
                NewForm.Show()
            End If
        End If
    End Sub
    Private Sub ToolsBtnAPDeposit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsBtnApdeposit.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If OpenPermission("Frm_apdeposit") = "Y" Then
            If CheckForm("Frm_apdeposit") = False Then
                Dim NewForm As New Frm_apdeposit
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
        If OpenPermission("Frm_promotionreduce") = "Y" Then
            If CheckForm("Frm_promotionreduce") = False Then
                Dim NewForm As New Frm_promotionreduce
                NewForm.MdiParent = Me
                NewForm.Show()
            End If
        End If
    End Sub
    Private Sub mnuPromotionfree_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPromotionfree.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If OpenPermission("Frm_promotionfree") = "Y" Then
            If CheckForm("Frm_promotionfree") = False Then
                Dim NewForm As New Frm_promotionfree
                NewForm.MdiParent = Me
                NewForm.Show()
            End If
        End If
    End Sub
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
    Private Sub ToolsBtnApcard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsBtnApcard.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If OpenPermission("Frm_apcard") = "Y" Then
            If CheckForm("Frm_apcard") = False Then
                Dim NewForm As New Frm_apcard
                NewForm.MdiParent = Me
                NewForm.Show()
            End If
        End If
    End Sub
    Private Sub ToolsBtnAppay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsBtnAppay.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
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
    Private Sub ToolsBtnApreduce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsBtnApreduce.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If OpenPermission("Frm_apreduce") = "Y" Then
            If CheckForm("Frm_apreduce") = False Then
                Dim NewForm As New Frm_apreduce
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

    Private Sub ToolsBtnRecvother_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsBtnRecvother.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If OpenPermission("Frm_recvother") = "Y" Then
            If CheckForm("Frm_recvother") = False Then
                Dim NewForm As New Frm_recvother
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
    Private Sub ToolsBtnApadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsBtnApadd.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If OpenPermission("Frm_apadd") = "Y" Then
            If CheckForm("Frm_apadd") = False Then
                Dim NewForm As New Frm_apadd
                NewForm.MdiParent = Me
                NewForm.Show()
            End If
        End If
    End Sub
    Private Sub ToolsBtnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsBtnOpen.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If OpenPermission("Frm_open") = "Y" Then
            If CheckForm("Frm_open") = False Then
                Dim NewForm As New Frm_open
                NewForm.MdiParent = Me
                NewForm.Show()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Company details are also blocked while the status reads "N", like every other item.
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
    ''' The settings window cannot be opened while the status reads "N", because the connection
    ''' check comes before everything else.
    ''' </summary>
    Private Sub ToolsBtnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsBtnSet.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If OpenPermission("Frm_set") = "Y" Then
            If CheckForm("Frm_set") = False Then
                Dim NewForm As New Frm_set
                NewForm.MdiParent = Me
                NewForm.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' This handler is bound to the menu item mnuRepStcode. Which report window opens depends on
    ''' myCalcStockTotal, read at the moment of each click.
    ''' </summary>
    Private Sub BtnRepStcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRepStcode.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Only the exact value "N" selects the plain report. Any other value, including an empty
        ' one, selects the stock total variant.
        If myCalcStockTotal = "N" Then
            If OpenPermission("Frm_repstcode") = "Y" Then
                If CheckForm("Frm_repstcode") = False Then
                    Dim NewForm As New Frm_repstcode()
                    NewForm.MdiParent = Me
                    NewForm.Show()
                End If
            End If
        Else
            ' The stock total variant is checked under its own name for both permission and open
            ' window. A user allowed only "Frm_repstcode" gets nothing here.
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
    ''' This handler works the same way as the stock code report. myCalcStockTotal decides between
    ''' the plain analysis window and its stock total variant on each click.
    ''' </summary>
    Private Sub BtnRepStcodeanalysis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRepStcodeanalysis.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' As above, only "N" picks the plain analysis window. Every other value falls through to
        ' the stock total variant.
        If myCalcStockTotal = "N" Then
            If OpenPermission("Frm_repstcodeanalysis") = "Y" Then
                If CheckForm("Frm_repstcodeanalysis") = False Then
                    Dim NewForm As New Frm_repstcodeanalysis()
                    NewForm.MdiParent = Me
                    NewForm.Show()
                End If
            End If
        Else
            ' Permission for "Frm_repstcodeanalysis" does not carry over to this variant, because
            ' the check uses this name.
            If OpenPermission("Frm_repstcodeanalysis_stocktotal") = "Y" Then
                If CheckForm("Frm_repstcodeanalysis_stocktotal") = False Then
                    Dim NewForm As New Frm_repstcodeanalysis_stocktotal()
                    NewForm.MdiParent = Me
                    NewForm.Show()
                End If
            End If
        End If
    End Sub

#End Region

End Class
