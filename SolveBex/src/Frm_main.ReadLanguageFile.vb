' Reads a comma-separated translation file named after the form from a Language folder beside the
' executable, and copies the text for the current language into the form's buttons, ribbon tabs,
' tool buttons and menu items. On each line, field 0 is a group tag (BTN, RTI, TBN, MNU or MSG),
' field 1 the control or message key, and fields 3, 4 and 5 the texts for the TH, EN and OT
' settings of myLanguage. MSG lines are handed with all their fields to ShowLangMSG, and the
' results are kept in mConnectMsg and mErrorMsg for later use. Reading stops at the end of the
' file or at the first blank line after the first line.
Imports System.IO
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.PowerPacks

Partial Public Class Frm_main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only overwrites texts named in the file, so controls the file does not mention keep their
    ''' designer text; returns silently when the file is absent.
    ''' </summary>
    Private Sub ReadLanguageFile()

        ' The file name follows the form's runtime Name, not its class name; with Name "Frm_main"
        ' the path is StartupPath\Language\Frm_main.ns.
        Dim sFileData As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        Dim FileMD As StreamReader

        ' Twd holds the group tag of the current line, x the text chosen for the current language,
        ' and Data the split fields.
        Dim s, x, Twd, Data() As String

        If Not File.Exists(sFileData) Then Exit Sub

        ' File.OpenText reads the file as UTF-8, so translated texts must be saved in that
        ' encoding to show correctly.
        FileMD = File.OpenText(sFileData)
        Try
            ' Priming read: the loop tests s before each line is processed, and the next read
            ' happens at the bottom of the loop.
            s = FileMD.ReadLine()
            Do Until (s Is Nothing)

                ' Split has no quoting, so a text containing a comma is cut short at that comma
                ' and its remainder lands in the next field.
                Data = Split(s, ",")
                ' Each line needs at least as many fields as the column for the active language.
                ' For example, a line with four fields works under TH (index 3) but throws under
                ' EN (index 4). The exception leaves the loop and reaches the caller, and labels
                ' already set stay changed.
                Twd = Trim(Data(0))
                ' Reset for every line, so a myLanguage other than TH, EN or OT leaves x empty and
                ' blanks every control the file names.
                x = ""
                If myLanguage = "TH" Then x = Trim(Data(3))
                If myLanguage = "EN" Then x = Trim(Data(4))
                If myLanguage = "OT" Then x = Trim(Data(5))

                ' Each key is tested against every name in its group, with no early exit; a key
                ' that matches no name is ignored.
                If Twd = "BTN" Then
                    If Trim(Data(1)) = "BtnQ1" Then BtnQ1.Text = x
                    If Trim(Data(1)) = "BtnQ2" Then BtnQ2.Text = x
                    If Trim(Data(1)) = "BtnQ3" Then BtnQ3.Text = x
                    If Trim(Data(1)) = "BtnQ4" Then BtnQ4.Text = x
                    If Trim(Data(1)) = "BtnQ5" Then BtnQ5.Text = x
                    If Trim(Data(1)) = "BtnQ6" Then BtnQ6.Text = x
                    If Trim(Data(1)) = "BtnQ7" Then BtnQ7.Text = x
                    If Trim(Data(1)) = "BtnQ8" Then BtnQ8.Text = x
                    If Trim(Data(1)) = "BtnQ9" Then BtnQ9.Text = x
                    If Trim(Data(1)) = "BtnQConnect" Then BtnQConnect.Text = x
                    If Trim(Data(1)) = "BtnQLogin" Then BtnQLogin.Text = x
                    If Trim(Data(1)) = "BtnQWeb" Then BtnQWeb.Text = x
                End If

                ' RTI lines rename ribbon tabs, and TBN lines rename tool buttons, using the same
                ' key-to-control matching as the BTN group.
                If Twd = "RTI" Then
                    If Trim(Data(1)) = "RibbonTabItem1" Then RibbonTabItem1.Text = x
                    If Trim(Data(1)) = "RibbonTabItem2" Then RibbonTabItem2.Text = x
                    If Trim(Data(1)) = "RibbonTabItem3" Then RibbonTabItem3.Text = x
                    If Trim(Data(1)) = "RibbonTabItem4" Then RibbonTabItem4.Text = x
                    If Trim(Data(1)) = "RibbonTabItem5" Then RibbonTabItem5.Text = x
                    If Trim(Data(1)) = "RibbonTabItem6" Then RibbonTabItem6.Text = x
                    If Trim(Data(1)) = "RibbonTabItem7" Then RibbonTabItem7.Text = x
                End If

                If Twd = "TBN" Then
                    If Trim(Data(1)) = "ToolsBtnArcode" Then ToolsBtnArcode.Text = x
                    If Trim(Data(1)) = "ToolsBtnApcode" Then ToolsBtnApcode.Text = x
                    If Trim(Data(1)) = "ToolsBtnStcode" Then ToolsBtnStcode.Text = x
                    If Trim(Data(1)) = "ToolsBtnSalecode" Then ToolsBtnSalecode.Text = x
                    If Trim(Data(1)) = "ToolsBtnRepBasiccode" Then ToolsBtnRepBasiccode.Text = x
                    If Trim(Data(1)) = "ToolsBtnBarcode" Then ToolsBtnBarcode.Text = x
                    If Trim(Data(1)) = "ToolsBtnPresale" Then ToolsBtnPresale.Text = x
                    If Trim(Data(1)) = "ToolsBtnSale" Then ToolsBtnSale.Text = x
                    If Trim(Data(1)) = "ToolsBtnArdeposit" Then ToolsBtnArdeposit.Text = x
                    If Trim(Data(1)) = "ToolsBtnRepsale" Then ToolsBtnRepsale.Text = x
                    If Trim(Data(1)) = "ToolsBtnRepcash" Then ToolsBtnRepcash.Text = x
                    If Trim(Data(1)) = "ToolsBtnPO" Then ToolsBtnPO.Text = x
                    If Trim(Data(1)) = "ToolsBtnRecv" Then ToolsBtnRecv.Text = x
                    If Trim(Data(1)) = "ToolsBtnApdeposit" Then ToolsBtnApdeposit.Text = x
                    If Trim(Data(1)) = "ToolsBtnReprecvive" Then ToolsBtnReprecvive.Text = x
                    If Trim(Data(1)) = "ToolsBtnRecvother" Then ToolsBtnRecvother.Text = x
                    If Trim(Data(1)) = "ToolsBtnOpen" Then ToolsBtnOpen.Text = x
                    If Trim(Data(1)) = "ToolsBtnTransfer" Then ToolsBtnTransfer.Text = x
                    If Trim(Data(1)) = "ToolsBtnSet" Then ToolsBtnSet.Text = x
                    If Trim(Data(1)) = "ToolsBtnStockprocess" Then ToolsBtnStockprocess.Text = x
                    If Trim(Data(1)) = "ToolsBtnRepstock" Then ToolsBtnRepstock.Text = x
                    If Trim(Data(1)) = "ToolsBtnArcard" Then ToolsBtnArcard.Text = x
                    If Trim(Data(1)) = "ToolsBtnArinvoice" Then ToolsBtnArinvoice.Text = x
                    If Trim(Data(1)) = "ToolsBtnArpay" Then ToolsBtnArpay.Text = x
                    If Trim(Data(1)) = "ToolsBtnAradd" Then ToolsBtnAradd.Text = x
                    If Trim(Data(1)) = "ToolsBtnArreduce" Then ToolsBtnArreduce.Text = x
                    If Trim(Data(1)) = "ToolsBtnRepArcard" Then ToolsBtnRepArcard.Text = x
                    If Trim(Data(1)) = "ToolsBtnApcard" Then ToolsBtnApcard.Text = x
                    If Trim(Data(1)) = "ToolsBtnAppay" Then ToolsBtnAppay.Text = x
                    If Trim(Data(1)) = "ToolsBtnApadd" Then ToolsBtnApadd.Text = x
                    If Trim(Data(1)) = "ToolsBtnApreduce" Then ToolsBtnApreduce.Text = x
                    If Trim(Data(1)) = "ToolsBtnRepApcard" Then ToolsBtnRepApcard.Text = x
                    If Trim(Data(1)) = "ToolsBtnDBConfig" Then ToolsBtnDBConfig.Text = x
                    If Trim(Data(1)) = "ToolsBtnCompany" Then ToolsBtnCompany.Text = x
                    If Trim(Data(1)) = "ToolsBtnDocno" Then ToolsBtnDocno.Text = x
                    If Trim(Data(1)) = "ToolsBtnUsercode" Then ToolsBtnUsercode.Text = x
                    If Trim(Data(1)) = "ToolsBtnPermit" Then ToolsBtnPermit.Text = x
                    If Trim(Data(1)) = "ToolsBtnProgramlog" Then ToolsBtnProgramlog.Text = x
                    If Trim(Data(1)) = "ToolsBtnHoldtax" Then ToolsBtnHoldtax.Text = x
                    If Trim(Data(1)) = "ToolsBtnCalcinvoice" Then ToolsBtnCalcinvoice.Text = x
                End If

                ' Keys must match the spellings written here exactly, including case.
                If Twd = "MNU" Then
                    If Trim(Data(1)) = "mnuArgroupcode" Then mnuArgroupcode.Text = x
                    If Trim(Data(1)) = "mnuArcode" Then mnuArcode.Text = x
                    If Trim(Data(1)) = "mnuApgroupcode" Then mnuApgroupcode.Text = x
                    If Trim(Data(1)) = "mnuApcode" Then mnuApcode.Text = x
                    If Trim(Data(1)) = "mnuLocationcode" Then mnuLocationcode.Text = x
                    If Trim(Data(1)) = "mnuStgroupcode" Then mnuStgroupcode.Text = x
                    If Trim(Data(1)) = "mnuBrandcode" Then mnuBrandcode.Text = x
                    If Trim(Data(1)) = "mnuColorcode" Then mnuColorcode.Text = x
                    If Trim(Data(1)) = "mnuClasscode" Then mnuClasscode.Text = x
                    If Trim(Data(1)) = "mnuStcode" Then mnuStcode.Text = x
                    If Trim(Data(1)) = "mnuProjectcode" Then mnuProjectcode.Text = x
                    If Trim(Data(1)) = "mnuOpencode" Then mnuOpencode.Text = x
                    If Trim(Data(1)) = "mnuRoundcode" Then mnuRoundcode.Text = x
                    If Trim(Data(1)) = "mnuPersoncode" Then mnuPersoncode.Text = x
                    If Trim(Data(1)) = "mnuBranchcode" Then mnuBranchcode.Text = x
                    If Trim(Data(1)) = "mnuPromotionreduce" Then mnuPromotionreduce.Text = x
                    If Trim(Data(1)) = "mnuPromotionfree" Then mnuPromotionfree.Text = x
                    If Trim(Data(1)) = "mnuRepSale" Then mnuRepSale.Text = x
                    If Trim(Data(1)) = "mnuRepSaledetail" Then mnuRepSaledetail.Text = x
                    If Trim(Data(1)) = "mnuRepSaleanalysis" Then mnuRepSaleanalysis.Text = x
                    If Trim(Data(1)) = "mnuRepPresale" Then mnuRepPresale.Text = x
                    If Trim(Data(1)) = "mnuRepArdeposit" Then mnuRepArdeposit.Text = x
                    If Trim(Data(1)) = "mnuRepSalecash" Then mnuRepSalecash.Text = x
                    If Trim(Data(1)) = "mnuRepCashmoney" Then mnuRepCashmoney.Text = x
                    If Trim(Data(1)) = "mnuRepRecv" Then mnuRepRecv.Text = x
                    If Trim(Data(1)) = "mnuRepRecvdetail" Then mnuRepRecvdetail.Text = x
                    ' The key in the file must be spelled "mnuReprecvanalysis" with a lowercase r,
                    ' even though it sets mnuRepRecvanalysis.
                    If Trim(Data(1)) = "mnuReprecvanalysis" Then mnuRepRecvanalysis.Text = x
                    If Trim(Data(1)) = "mnuRepPO" Then mnuRepPO.Text = x
                    If Trim(Data(1)) = "mnuRepApdeposit" Then mnuRepApdeposit.Text = x
                    If Trim(Data(1)) = "mnuRepStcode" Then mnuRepStcode.Text = x
                    If Trim(Data(1)) = "mnuRepStcodeanalysis" Then mnuRepStcodeanalysis.Text = x
                    If Trim(Data(1)) = "mnuRepOpen" Then mnuRepOpen.Text = x
                    If Trim(Data(1)) = "mnuRepRecvother" Then mnuRepRecvother.Text = x
                    If Trim(Data(1)) = "mnuRepTransfers" Then mnuRepTransfers.Text = x
                    If Trim(Data(1)) = "mnuRepStset" Then mnuRepStset.Text = x
                    If Trim(Data(1)) = "mnuRepArcard" Then mnuRepArcard.Text = x
                    If Trim(Data(1)) = "mnuRepArinvoice" Then mnuRepArinvoice.Text = x
                    If Trim(Data(1)) = "mnuRepAradd" Then mnuRepAradd.Text = x
                    If Trim(Data(1)) = "mnuRepArreduce" Then mnuRepArreduce.Text = x
                    If Trim(Data(1)) = "mnuRepApcard" Then mnuRepApcard.Text = x
                    If Trim(Data(1)) = "mnuRepApadd" Then mnuRepApadd.Text = x
                    If Trim(Data(1)) = "mnuRepApreduce" Then mnuRepApreduce.Text = x
                    If Trim(Data(1)) = "mnuAdjustprice" Then mnuAdjustprice.Text = x
                    If Trim(Data(1)) = "mnuUpdatestock" Then mnuUpdatestock.Text = x
                    If Trim(Data(1)) = "mnuAdjuststdcost" Then mnuAdjuststdcost.Text = x
                End If

                ' Unlike the other groups, the MSG keys are compared without Trim, so " NDB" with
                ' a leading space is not recognised. A later NDB or ERR line replaces the message
                ' stored by an earlier one.
                If Twd = "MSG" Then
                    If Data(1) = "NDB" Then mConnectMsg = ShowLangMSG(Data(1), Data)
                    If Data(1) = "ERR" Then mErrorMsg = ShowLangMSG(Data(1), Data)
                End If

                ' Trim turns Nothing at the end of the file into an empty string, so the length
                ' test below ends the loop both at the end of the file and at a blank line. Lines
                ' after the first blank line are never read. The very first line is not checked
                ' this way: if it is blank, splitting it gives one field, and indexing field 3 or
                ' later throws.
                s = FileMD.ReadLine
                If Trim(s).Length = 0 Then
                    Exit Do
                End If
            Loop

            ' Closing here and disposing in Finally means the reader is released twice on success;
            ' StreamReader tolerates this.
            FileMD.Close()

        Finally
            ' Runs even when a malformed line throws, so the file handle is released before the
            ' exception reaches the caller.
            If FileMD IsNot Nothing Then CType(FileMD, IDisposable).Dispose()
        End Try


    End Sub

End Class
