<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_repcashmoney
    Inherits System.Windows.Forms.Form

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

    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStripExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripDesign As System.Windows.Forms.ToolStripButton
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents LbBeginday As System.Windows.Forms.Label
    Friend WithEvents TxtEndday As DevExpress.XtraEditors.DateEdit
    Friend WithEvents TxtBeginday As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LbEndday As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtMulticode As System.Windows.Forms.TextBox
    Friend WithEvents BtnMulticode As System.Windows.Forms.Button
    Friend WithEvents LbPersoncode As System.Windows.Forms.Label
    Friend WithEvents RadioButton12 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton11 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton10 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton9 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents BtnRoundcoderefresh As System.Windows.Forms.Button
    Friend WithEvents LbRoundcode As System.Windows.Forms.Label
    Friend WithEvents ComboRoundcode As System.Windows.Forms.ComboBox
    Friend WithEvents RadioButton13 As System.Windows.Forms.RadioButton
    Friend WithEvents LbPaytype As System.Windows.Forms.Label
    Friend WithEvents ComboPaytype As System.Windows.Forms.ComboBox
    Friend WithEvents BtnMachinenorefresh As System.Windows.Forms.Button
    Friend WithEvents LbMachineno As System.Windows.Forms.Label
    Friend WithEvents ComboMachineno As System.Windows.Forms.ComboBox
    Friend WithEvents LbUsercode As System.Windows.Forms.Label
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents RadioButton15 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton14 As System.Windows.Forms.RadioButton
    Friend WithEvents TxtMulticodeend As System.Windows.Forms.TextBox
    Friend WithEvents BtnMulticodeend As System.Windows.Forms.Button
    Friend WithEvents LbPersoncodeend As System.Windows.Forms.Label
    Friend WithEvents TabControlFHD As System.Windows.Forms.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents ChartIncome As DevExpress.XtraCharts.ChartControl
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TxtCredit As System.Windows.Forms.Label
    Friend WithEvents LbCredit As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents TxtOther As System.Windows.Forms.Label
    Friend WithEvents LbOther As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents BtnPrintSaleyear As System.Windows.Forms.Button
    Friend WithEvents BtnGenSaleyear As System.Windows.Forms.Button
    Friend WithEvents TxtSaleyear As System.Windows.Forms.TextBox
    Friend WithEvents LbSaleyear As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents TxtMoneytransfer As System.Windows.Forms.Label
    Friend WithEvents LbMoneytransfer As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TxtCash As System.Windows.Forms.Label
    Friend WithEvents LbCash As System.Windows.Forms.Label
    Friend WithEvents ChartPayment As DevExpress.XtraCharts.ChartControl
End Class
