' Declares the designer-side part of a Windows Forms report window that uses DevExpress date
' editors and charts. It holds string option flags and message texts, releases designer components
' on disposal, and declares each control as a WithEvents field so Handles clauses in the rest of
' the class can bind to its events. The controls cover filter inputs (begin and end dates, begin
' and end codes with picker buttons, radio buttons, and location, buy-type and tax-type combos), a
' year box with generate and print buttons, two monthly charts, and count and total labels.
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraCharts

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_repapreduce
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each flag starts as the text "Y" rather than a Boolean, so any check on it must compare
    ''' strings.
    ''' </summary>
    Dim mCanopen As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"
    ''' <summary>
    ''' Starts empty and is not assigned anywhere in this part of the class.
    ''' </summary>
    Dim mFormtext As String = ""
    ''' <summary>
    ''' The text ends with a space so that a cause can be appended directly after it.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "    'แสดงเมื่อเกิดข้อผิดพลาด
    Dim mWarningMsg As String = "ไม่มีการป้อนข้อมูลโปรดตรวจสอบ !"  'แสดงเมื่อป้อนข้อมูลไม่ครบ
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"      'แสดงเมื่อไม่พบข้อมูล

    ''' <summary>
    ''' InitializeComponent must run before any control field is touched, because the WithEvents
    ''' fields stay Nothing until it creates them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form release its handle and child controls even if
        ' disposing the designer components throws.
        Try
            ' Components are freed only on an explicit Dispose, where disposing is True; during
            ' finalization, managed objects may already be gone. The field is Nothing when no
            ' designer components were created.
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
    ''' <summary>
    ''' These are DevExpress DateEdit editors rather than the standard DateTimePicker, so date
    ''' values come from the DevExpress editor model.
    ''' </summary>
    Friend WithEvents TxtEndday As DevExpress.XtraEditors.DateEdit
    Friend WithEvents TxtBeginday As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LbEndday As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtMultibegin As System.Windows.Forms.TextBox
    Friend WithEvents BtnMultiBegincode As System.Windows.Forms.Button
    Friend WithEvents LbApcodeBegin As System.Windows.Forms.Label
    Friend WithEvents RadioButton9 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents TxtMultiend As System.Windows.Forms.TextBox
    Friend WithEvents BtnMultiEndcode As System.Windows.Forms.Button
    Friend WithEvents LbApcodeEnd As System.Windows.Forms.Label
    Friend WithEvents LbUsercodeEnd As System.Windows.Forms.Label
    Friend WithEvents LbUsercodeBegin As System.Windows.Forms.Label
    Friend WithEvents BtnRefreshLocation As System.Windows.Forms.Button
    Friend WithEvents LbLocationmain As System.Windows.Forms.Label
    Friend WithEvents ComboLocationmain As System.Windows.Forms.ComboBox
    Friend WithEvents LbSaletype As System.Windows.Forms.Label
    Friend WithEvents ComboBuytype As System.Windows.Forms.ComboBox
    Friend WithEvents ComboTaxtype As System.Windows.Forms.ComboBox
    Friend WithEvents LbTaxtype As System.Windows.Forms.Label
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents TabControlFHD As System.Windows.Forms.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents ChartMonthlycount As DevExpress.XtraCharts.ChartControl
    Friend WithEvents ChartMonthlyamount As DevExpress.XtraCharts.ChartControl
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Although named with a Txt prefix, TxtTotalall and TxtCountdocno are Labels, so the totals
    ''' they show are read-only output, not user input.
    ''' </summary>
    Friend WithEvents TxtTotalall As System.Windows.Forms.Label
    Friend WithEvents LbTotalall As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents BtnPrint As System.Windows.Forms.Button
    Friend WithEvents BtnGen As System.Windows.Forms.Button
    Friend WithEvents TxtYear As System.Windows.Forms.TextBox
    Friend WithEvents LbYear As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TxtCountdocno As System.Windows.Forms.Label
    Friend WithEvents LbCountdocno As System.Windows.Forms.Label
End Class
