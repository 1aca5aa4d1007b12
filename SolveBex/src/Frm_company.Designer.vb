<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_company
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents TxtCompanyname As System.Windows.Forms.TextBox
    Friend WithEvents LbCompanyname As System.Windows.Forms.Label
    Friend WithEvents LbCompanyfax As System.Windows.Forms.Label
    Friend WithEvents LbCompanytel As System.Windows.Forms.Label
    Friend WithEvents TxtCompanyaddr2 As System.Windows.Forms.TextBox
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents LbCompanytax As System.Windows.Forms.Label
    Friend WithEvents TxtCompanyshortname As System.Windows.Forms.TextBox
    Friend WithEvents LbCompanyreg As System.Windows.Forms.Label
    Friend WithEvents LbCompanyweb As System.Windows.Forms.Label
    Friend WithEvents TxtCompanyaddr1 As System.Windows.Forms.TextBox
    Friend WithEvents LbOpencode As System.Windows.Forms.Label
    Friend WithEvents TxtCompanybranchcode As System.Windows.Forms.TextBox
    Friend WithEvents LbCompanybranchcode As System.Windows.Forms.Label
    Friend WithEvents LbCompanyshortname As System.Windows.Forms.Label
    Friend WithEvents LbCompanymail As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents LbTaxrate As System.Windows.Forms.Label
    Friend WithEvents LbSettax As System.Windows.Forms.Label
    Friend WithEvents TxtCompanyreg As System.Windows.Forms.TextBox
    Friend WithEvents TxtCompanytax As System.Windows.Forms.TextBox
    Friend WithEvents TxtCompanyweb As System.Windows.Forms.TextBox
    Friend WithEvents TxtCompanymail As System.Windows.Forms.TextBox
    Friend WithEvents TxtCompanyfax As System.Windows.Forms.TextBox
    Friend WithEvents TxtCompanytel As System.Windows.Forms.TextBox
    Friend WithEvents TxtTaxrate As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents ComboSettax As System.Windows.Forms.ComboBox
    Friend WithEvents ComboRunningdoc As System.Windows.Forms.ComboBox
    Friend WithEvents LbRoundcode As System.Windows.Forms.Label
    Friend WithEvents LbRunningdigit As System.Windows.Forms.Label
    Friend WithEvents LbSetbarcode As System.Windows.Forms.Label
    Friend WithEvents LbPricetype As System.Windows.Forms.Label
    Friend WithEvents LbSeekauto As System.Windows.Forms.Label
    Friend WithEvents LbCleartext As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents LbWorkround As System.Windows.Forms.Label
    Friend WithEvents LbRunningdoc As System.Windows.Forms.Label
    Friend WithEvents LbFormcolor As System.Windows.Forms.Label
    Friend WithEvents LbLogclear As System.Windows.Forms.Label
    Friend WithEvents ComboRunningdigit As System.Windows.Forms.ComboBox
    Friend WithEvents ComboSeekauto As System.Windows.Forms.ComboBox
    Friend WithEvents ComboCleartext As System.Windows.Forms.ComboBox
    Friend WithEvents ComboFormcolor As System.Windows.Forms.ComboBox
    Friend WithEvents TxtLogclear As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents ComboSetbarcode As System.Windows.Forms.ComboBox
    Friend WithEvents ComboPricetype As System.Windows.Forms.ComboBox
    Friend WithEvents TxtTransday As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ComboWorkround As System.Windows.Forms.ComboBox
    Friend WithEvents ComboPOSPrintBillpreview As System.Windows.Forms.ComboBox
    Friend WithEvents LbPOSbilladv As System.Windows.Forms.Label
    Friend WithEvents LbPOSBilltaxfile As System.Windows.Forms.Label
    Friend WithEvents LbPrintbillpreview As System.Windows.Forms.Label
    Friend WithEvents LbBilltaxfile5 As System.Windows.Forms.Label
    Friend WithEvents LbBilltmpfile1 As System.Windows.Forms.Label
    Friend WithEvents LbBilltaxfile2 As System.Windows.Forms.Label
    Friend WithEvents TxtBilltaxfile1 As System.Windows.Forms.TextBox
    Friend WithEvents LbBilltaxfile1 As System.Windows.Forms.Label
    Friend WithEvents LbPOSPrintbilltype As System.Windows.Forms.Label
    Friend WithEvents LbBilltmpfile2 As System.Windows.Forms.Label
    Friend WithEvents LbPrintbilltype As System.Windows.Forms.Label
    Friend WithEvents LbBilltaxfile4 As System.Windows.Forms.Label
    Friend WithEvents LbBilltaxfile3 As System.Windows.Forms.Label
    Friend WithEvents BtnDesignPOSBilltmpfile As System.Windows.Forms.Button
    Friend WithEvents BtnSeekPOSBilltmpfile As System.Windows.Forms.Button
    Friend WithEvents BtnDesignPOSBilltaxfile As System.Windows.Forms.Button
    Friend WithEvents BtnSeekPOSBilltaxfile As System.Windows.Forms.Button
    Friend WithEvents BtnDesignBilltmpfile2 As System.Windows.Forms.Button
    Friend WithEvents BtnSeekBilltmpfile2 As System.Windows.Forms.Button
    Friend WithEvents BtnDesignBilltmpfile1 As System.Windows.Forms.Button
    Friend WithEvents BtnSeekBilltmpfile1 As System.Windows.Forms.Button
    Friend WithEvents BtnDesignBilltaxfile5 As System.Windows.Forms.Button
    Friend WithEvents BtnSeekBilltaxfile5 As System.Windows.Forms.Button
    Friend WithEvents BtnDesignBilltaxfile4 As System.Windows.Forms.Button
    Friend WithEvents BtnSeekBilltaxfile4 As System.Windows.Forms.Button
    Friend WithEvents BtnDesignBilltaxfile3 As System.Windows.Forms.Button
    Friend WithEvents BtnSeekBilltaxfile3 As System.Windows.Forms.Button
    Friend WithEvents BtnDesignBilltaxfile2 As System.Windows.Forms.Button
    Friend WithEvents BtnSeekBilltaxfile2 As System.Windows.Forms.Button
    Friend WithEvents BtnDesignBilltaxfile1 As System.Windows.Forms.Button
    Friend WithEvents ComboPOSPrintnow As System.Windows.Forms.ComboBox
    Friend WithEvents TxtPOSBilladv As System.Windows.Forms.TextBox
    Friend WithEvents TxtPOSBilltmpfile As System.Windows.Forms.TextBox
    Friend WithEvents TxtPOSBilltaxfile As System.Windows.Forms.TextBox
    Friend WithEvents TxtBilltmpfile2 As System.Windows.Forms.TextBox
    Friend WithEvents TxtBilltmpfile1 As System.Windows.Forms.TextBox
    Friend WithEvents TxtBilltaxfile5 As System.Windows.Forms.TextBox
    Friend WithEvents TxtBilltaxfile4 As System.Windows.Forms.TextBox
    Friend WithEvents TxtBilltaxfile3 As System.Windows.Forms.TextBox
    Friend WithEvents TxtBilltaxfile2 As System.Windows.Forms.TextBox
    Friend WithEvents BtnSeekBilltaxfile1 As System.Windows.Forms.Button
    Friend WithEvents ComboPrintbillpreview As System.Windows.Forms.ComboBox
    Friend WithEvents ComboPrintbilltype As System.Windows.Forms.ComboBox
    Friend WithEvents LbPOSPrintnow As System.Windows.Forms.Label
    Friend WithEvents LbPOSPrintBillpreview As System.Windows.Forms.Label
    Friend WithEvents LbPOSBilltmpfile As System.Windows.Forms.Label
    Friend WithEvents ComboPOSPrintbilltype As System.Windows.Forms.ComboBox
    Friend WithEvents ComboRoundcode As System.Windows.Forms.ComboBox
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TxtMachineNo As System.Windows.Forms.TextBox
    Friend WithEvents LbMachineNo As System.Windows.Forms.Label
    Friend WithEvents ComboLocationcode As System.Windows.Forms.ComboBox
    Friend WithEvents LbLocationcode As System.Windows.Forms.Label
    Friend WithEvents ComboCashdrawerComport As System.Windows.Forms.ComboBox
    Friend WithEvents LbDisplayComport As System.Windows.Forms.Label
    Friend WithEvents LbCashdrawerComport As System.Windows.Forms.Label
    Friend WithEvents ComboDisplayComport As System.Windows.Forms.ComboBox
    Friend WithEvents ComboSameuser As System.Windows.Forms.ComboBox
    Friend WithEvents LbSameuser As System.Windows.Forms.Label
    Friend WithEvents ComboLinkaccount As System.Windows.Forms.ComboBox
    Friend WithEvents LbLinkaccount As System.Windows.Forms.Label
    Friend WithEvents LbPointmoney As System.Windows.Forms.Label
    Friend WithEvents LbPointchg As System.Windows.Forms.Label
    Friend WithEvents TxtPointmoney As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TxtPointchg As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents ComboDigitalprice As System.Windows.Forms.ComboBox
    Friend WithEvents LbDigitalprice As System.Windows.Forms.Label
    Friend WithEvents LbDigitalstcode As System.Windows.Forms.Label
    Friend WithEvents ComboDigitalstcode As System.Windows.Forms.ComboBox
    Friend WithEvents LbDigitalscale As System.Windows.Forms.Label
    Friend WithEvents TxtDigitalscale As System.Windows.Forms.TextBox
    Friend WithEvents ComboCusdisplay As System.Windows.Forms.ComboBox
    Friend WithEvents LbCusdisplay As System.Windows.Forms.Label
    Friend WithEvents TxtIPAddr As System.Windows.Forms.TextBox
    Friend WithEvents LbCustomerIP As System.Windows.Forms.Label
    Friend WithEvents LbFormSize As System.Windows.Forms.Label
    Friend WithEvents ComboFormSize As System.Windows.Forms.ComboBox
    Friend WithEvents ComboCalcstocktotal As System.Windows.Forms.ComboBox
    Friend WithEvents LbCalcstocktotal As System.Windows.Forms.Label
End Class
