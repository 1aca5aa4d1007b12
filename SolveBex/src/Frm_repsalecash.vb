' Holds the designer-side half of a Windows report form: its constructor, disposal logic, the
' control fields, and a few form-level state values. The controls are a toolbar, a filter group
' with radio buttons, a start-date editor, combo boxes with refresh buttons, a progress bar, and
' tabs holding two DevExpress charts with label panels beside them. InitializeComponent must run
' before any of these fields is used, because until then they are Nothing. Declaring them
' WithEvents lets Handles clauses anywhere in this partial class bind to their events.
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.Utils.Drawing
Imports DevExpress.Data
Imports DevExpress.XtraPrinting
Imports System.Drawing.Color
Imports Microsoft.Office.Interop

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_repsalecash
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent builds and lays out every control declared below, so it must stay the
    ''' first statement in the constructor.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False the call comes from the finalizer, so managed components are
        ' left alone. The container can also be Nothing when no components were ever added, and
        ' the IsNot check covers that case.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs whether or not the branch above was taken, so the base form always releases its own
        ' handles.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The toolbar buttons for exit, clear, print and design sit on the ToolStrip below, and their
    ''' Click events are reachable through WithEvents.
    ''' </summary>
    Friend WithEvents ToolStripExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' A grid column and three editor repository items, declared with WithEvents like the other
    ''' controls.
    ''' </summary>
    Friend WithEvents Apphoneext As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemButtonEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RepositoryItemCalcEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemCalcEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemCalcEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    ''' <summary>
    ''' This DateEdit holds the start date, and LbBeginday is its caption.
    ''' </summary>
    Friend WithEvents TxtBeginday As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ToolStripDesign As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GroupBoxConditionhead As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' These radio buttons sit together, so only one of them in the same container can be checked
    ''' at a time.
    ''' </summary>
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' The text box with its label and seek button takes a start value for a multi-item condition.
    ''' </summary>
    Friend WithEvents TxtMultibegin As System.Windows.Forms.TextBox
    Friend WithEvents LbMultibegin As System.Windows.Forms.Label
    Friend WithEvents BtnSeekBegin As System.Windows.Forms.Button
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents LbBeginday As System.Windows.Forms.Label
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents LbDoctype As System.Windows.Forms.Label
    ''' <summary>
    ''' Each of these combo boxes has a caption label, and two of them also have a refresh button.
    ''' </summary>
    Friend WithEvents ComboDoctype As System.Windows.Forms.ComboBox
    Friend WithEvents BtnRoundcoderefresh As System.Windows.Forms.Button
    Friend WithEvents LbRoundcode As System.Windows.Forms.Label
    Friend WithEvents ComboRoundcode As System.Windows.Forms.ComboBox
    Friend WithEvents BtnMachinenorefresh As System.Windows.Forms.Button
    Friend WithEvents LbMachineno As System.Windows.Forms.Label
    Friend WithEvents ComboMachineno As System.Windows.Forms.ComboBox
    Friend WithEvents ComboPaytype As System.Windows.Forms.ComboBox
    Friend WithEvents LbPaytype As System.Windows.Forms.Label
    Friend WithEvents RadioButton9 As System.Windows.Forms.RadioButton
    Friend WithEvents TabControlFHD As System.Windows.Forms.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' The chart on TabPage4 sits beside label panels, each pairing a caption with a value label.
    ''' </summary>
    Friend WithEvents ChartQuanpayment As DevExpress.XtraCharts.ChartControl
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TxtQuanpos As System.Windows.Forms.Label
    Friend WithEvents LbQuanpos As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents TxtTotalpos As System.Windows.Forms.Label
    Friend WithEvents LbTotalpos As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents BtnPrintSaleyear As System.Windows.Forms.Button
    Friend WithEvents BtnGenSaleyear As System.Windows.Forms.Button
    Friend WithEvents TxtSaleyear As System.Windows.Forms.TextBox
    Friend WithEvents LbSaleyear As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents TxtTotalmainsale As System.Windows.Forms.Label
    Friend WithEvents LbTotalmainsale As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TxtQuanmainsale As System.Windows.Forms.Label
    Friend WithEvents LbQuanmainsale As System.Windows.Forms.Label
    ''' <summary>
    ''' The second chart sits alongside ChartQuanpayment.
    ''' </summary>
    Friend WithEvents ChartTotalpayment As DevExpress.XtraCharts.ChartControl

    ''' <summary>
    ''' These permission and mode flags are stored as the strings "Y" or "N" rather than Boolean, so
    ''' any check must compare the exact uppercase text.
    ''' </summary>
    Dim mCanopen As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"
    Dim mFormtext As String = ""
    Dim mChkrundoc As String = "N"
    ''' <summary>
    ''' This is a plain Boolean flag and starts as False.
    ''' </summary>
    Dim mChkLoop As Boolean = False


    ''' <summary>
    ''' User-facing Thai messages. The error prefix ends with a space so that any text appended to
    ''' it stays separated.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mWarningMsg1 As String = "ไม่มีการป้อนเลขที่เอกสารโปรดตรวจสอบ !"
    Dim mWarningMsg2 As String = "ไม่มีการป้อนรายการสินค้าโปรดตรวจสอบ !"
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"

End Class
