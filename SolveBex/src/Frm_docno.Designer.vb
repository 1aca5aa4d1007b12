<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_docno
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
    Friend WithEvents LbArcode As System.Windows.Forms.Label
    Friend WithEvents LbApdeposit As System.Windows.Forms.Label
    Friend WithEvents LbProcode As System.Windows.Forms.Label
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents LbRecv As System.Windows.Forms.Label
    Friend WithEvents LbPresale As System.Windows.Forms.Label
    Friend WithEvents LbPo As System.Windows.Forms.Label
    Friend WithEvents LbPersoncode As System.Windows.Forms.Label
    Friend WithEvents TxtArcoderef As System.Windows.Forms.TextBox
    Friend WithEvents LbStcode As System.Windows.Forms.Label
    Friend WithEvents LbApcode As System.Windows.Forms.Label
    Friend WithEvents LbArdeposit As System.Windows.Forms.Label
    Friend WithEvents LbTemp As System.Windows.Forms.Label
    Friend WithEvents LbSale As System.Windows.Forms.Label
    Friend WithEvents TxtArcoderun As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TxtTaxdocrun As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TxtTaxdocref As System.Windows.Forms.TextBox
    Friend WithEvents TxtTempdocrun As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TxtTempdocref As System.Windows.Forms.TextBox
    Friend WithEvents TxtSaledocrun As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TxtSaledocref As System.Windows.Forms.TextBox
    Friend WithEvents TxtPresaledocrun As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TxtPresaledocref As System.Windows.Forms.TextBox
    Friend WithEvents TxtRecvdocrun As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TxtRecvdocref As System.Windows.Forms.TextBox
    Friend WithEvents TxtPodocrun As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TxtPodocref As System.Windows.Forms.TextBox
    Friend WithEvents TxtArdepositdocrun As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TxtArdepositdocref As System.Windows.Forms.TextBox
    Friend WithEvents TxtApdepositdocrun As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TxtApdepositdocref As System.Windows.Forms.TextBox
    Friend WithEvents TxtProcoderun As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TxtProcoderef As System.Windows.Forms.TextBox
    Friend WithEvents TxtPersoncoderun As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TxtPersoncoderef As System.Windows.Forms.TextBox
    Friend WithEvents TxtStcoderun As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TxtStcoderef As System.Windows.Forms.TextBox
    Friend WithEvents TxtApcoderun As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TxtApcoderef As System.Windows.Forms.TextBox
    Friend WithEvents LbTax As System.Windows.Forms.Label
    Friend WithEvents LbApadd As System.Windows.Forms.Label
    Friend WithEvents LbAradd As System.Windows.Forms.Label
    Friend WithEvents TxtApadddocrun As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TxtApadddocref As System.Windows.Forms.TextBox
    Friend WithEvents TxtAradddocrun As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TxtAradddocref As System.Windows.Forms.TextBox
    Friend WithEvents LbApreduce As System.Windows.Forms.Label
    Friend WithEvents LbArreduce As System.Windows.Forms.Label
    Friend WithEvents LbAppay As System.Windows.Forms.Label
    Friend WithEvents LbArpay As System.Windows.Forms.Label
    Friend WithEvents TxtApreducedocrun As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TxtApreducedocref As System.Windows.Forms.TextBox
    Friend WithEvents TxtArreducedocrun As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TxtArreducedocref As System.Windows.Forms.TextBox
    Friend WithEvents TxtAppaydocrun As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TxtAppaydocref As System.Windows.Forms.TextBox
    Friend WithEvents TxtArpaydocrun As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TxtArpaydocref As System.Windows.Forms.TextBox
    Friend WithEvents LbOpen As System.Windows.Forms.Label
    Friend WithEvents LbTransfer As System.Windows.Forms.Label
    Friend WithEvents TxtTransferdocrun As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TxtTransferdocref As System.Windows.Forms.TextBox
    Friend WithEvents TxtOpendocrun As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TxtOpendocref As System.Windows.Forms.TextBox
    Friend WithEvents TxtRecvotherdocrun As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TxtRecvotherdocref As System.Windows.Forms.TextBox
    Friend WithEvents LbRecvother As System.Windows.Forms.Label
    Friend WithEvents TxtSetdocrun As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TxtSetdocref As System.Windows.Forms.TextBox
    Friend WithEvents LbSet As System.Windows.Forms.Label
    Friend WithEvents TxtArinvoicedocrun As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TxtArinvoicedocref As System.Windows.Forms.TextBox
    Friend WithEvents LbArinvoice As System.Windows.Forms.Label
    Friend WithEvents LbUsercode As System.Windows.Forms.Label
    Friend WithEvents TxtUsercoderun As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TxtUsercoderef As System.Windows.Forms.TextBox
    Friend WithEvents LbTaxslip As System.Windows.Forms.Label
    Friend WithEvents TxtTaxslipdocrun As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TxtTaxslipdocref As System.Windows.Forms.TextBox
    Friend WithEvents TxtHoldtaxdocrun As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TxtHoldtaxdocref As System.Windows.Forms.TextBox
    Friend WithEvents LbHoldtax As System.Windows.Forms.Label
End Class
