' Holds the designer-side half of a Windows form that combines standard WinForms controls with
' DevExpress date, calculator and chart editors. The constructor builds the controls, and Dispose
' releases them when the form closes. Every control is kept in a Friend WithEvents field so that
' event handlers can attach to it. The class also keeps three "Y" string flags, an empty form-text
' field and three fixed Thai message strings as per-instance state.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports DevExpress.XtraPrinting
Imports DevExpress

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_reprecvanalysis
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run first, because the WithEvents control fields stay Nothing until
    ''' it creates and assigns them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form is disposed even if disposing the component
        ' container throws.
        Try
            ' The components container is released only on an explicit Dispose, not during
            ' finalization. It is also skipped when the designer never created the container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form call frees the window handle and the child controls, whatever happened
            ' in the Try block.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, any handler declared with Handles is unhooked from the
    ''' old control and hooked to the new one whenever a field is reassigned.
    ''' </summary>
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents BtnSeekStcode As System.Windows.Forms.Button
    Friend WithEvents TxtStcode As System.Windows.Forms.TextBox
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
    Friend WithEvents LbStcode As System.Windows.Forms.Label
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents LbStgroupcode As System.Windows.Forms.Label
    Friend WithEvents ComboStgroupcode As System.Windows.Forms.ComboBox
    Friend WithEvents BtnStgrouprefresh As System.Windows.Forms.Button
    ''' <summary>
    ''' The year entry is a MaskedTextBox, so its Text property includes mask characters unless the
    ''' mask settings strip them.
    ''' </summary>
    Friend WithEvents TxtYear As System.Windows.Forms.MaskedTextBox
    Friend WithEvents LbYear As System.Windows.Forms.Label
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents LbBeginday As System.Windows.Forms.Label
    ''' <summary>
    ''' The begin and end dates use DevExpress DateEdit instead of a plain TextBox, so their values
    ''' come back as typed dates and not as free text.
    ''' </summary>
    Friend WithEvents TxtEndday As DevExpress.XtraEditors.DateEdit
    Friend WithEvents TxtBeginday As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LbEndday As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' CalcEdit is a DevExpress numeric editor that has a drop-down calculator.
    ''' </summary>
    Friend WithEvents TxtTop As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbTopquan As System.Windows.Forms.Label
    Friend WithEvents ComboTop As System.Windows.Forms.ComboBox
    Friend WithEvents LbTopcondition As System.Windows.Forms.Label
    Friend WithEvents TabControlFHD As System.Windows.Forms.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' The two DevExpress ChartControl fields sit next to each other and are separate instances, so
    ''' each one has its own series and data binding.
    ''' </summary>
    Friend WithEvents ChartTopfivestgroupcode As DevExpress.XtraCharts.ChartControl
    Friend WithEvents ChartTopfivestcode As DevExpress.XtraCharts.ChartControl
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents BtnPrintRecvyear As System.Windows.Forms.Button
    Friend WithEvents BtnGenRecvyear As System.Windows.Forms.Button
    Friend WithEvents TxtRecvyear As System.Windows.Forms.TextBox
    Friend WithEvents LbRecvyear As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TxtCashrecv As System.Windows.Forms.Label
    Friend WithEvents LbCashrecv As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents TxtOtherrecv As System.Windows.Forms.Label
    Friend WithEvents LbOtherrecv As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents TxtCreditrecv As System.Windows.Forms.Label
    Friend WithEvents LbCreditrecv As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TxtGrandtotal As System.Windows.Forms.Label
    Friend WithEvents LbGrandtotal As System.Windows.Forms.Label

    ''' <summary>
    ''' These flags are strings compared against "Y", not Booleans, and each one starts as "Y".
    ''' </summary>
    Dim mCanopen As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"
    Dim mFormtext As String = ""

    ''' <summary>
    ''' This string ends with a trailing space, so any text appended to it stays separated from the
    ''' prefix.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mWarningMsg As String = "ไม่มีการป้อนข้อมูลโปรดตรวจสอบ !"
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
End Class
