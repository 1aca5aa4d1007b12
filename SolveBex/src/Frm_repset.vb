' Declares the controls and private state of a Windows Forms report form. The form has a toolbar,
' begin and end date editors, radio-button options, paired range text boxes with lookup buttons, a
' location combo with a refresh button, a year box, two DevExpress charts, total labels and a
' progress bar. The constructor builds these controls through InitializeComponent, and Dispose
' releases them. The string fields at the end hold "Y"/"N" flags and Thai-language prompt texts.
Imports System
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Drawing.Printing.PrintDocument
Imports Microsoft.Office.Interop.Excel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevComponents.DotNetBar
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraCharts
Imports MySql.Data.MySqlClient
Imports System.Math
Imports DevExpress.XtraPrinting
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_repset
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent creates the controls and assigns them to the WithEvents fields below.
    ''' Any code that reads those fields must run after this call, or it sees Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is Nothing when the designer added nothing that needs container disposal, so
        ' the check prevents a null call. disposing is True only on an explicit Dispose call, not
        ' during finalization, and managed objects are released only then.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on every path, so the form's window handle and child controls are
        ' released even when the branch above was skipped.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are declared WithEvents, Handles clauses bind to whatever instance a
    ''' field currently holds. Assigning a new control to a field moves its handlers to that
    ''' control.
    ''' </summary>
    Friend WithEvents ToolStripExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents Apphoneext As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemButtonEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RepositoryItemCalcEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemCalcEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemCalcEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    ''' <summary>
    ''' The begin and end DateEdit controls form a pair, with this label and LbBeginday captioning
    ''' them.
    ''' </summary>
    Friend WithEvents LbEndday As System.Windows.Forms.Label
    Friend WithEvents TxtEndday As DevExpress.XtraEditors.DateEdit
    Friend WithEvents TxtBeginday As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ToolStripDesign As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GroupBoxConditionhead As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' TxtMultibegin and TxtMultiend pair with BtnSeekBegin and BtnSeekEnd to give a begin and end
    ''' value for a range.
    ''' </summary>
    Friend WithEvents TxtMultibegin As System.Windows.Forms.TextBox
    Friend WithEvents TxtMultiend As System.Windows.Forms.TextBox
    Friend WithEvents LbMultiend As System.Windows.Forms.Label
    Friend WithEvents LbMultibegin As System.Windows.Forms.Label
    Friend WithEvents BtnSeekEnd As System.Windows.Forms.Button
    Friend WithEvents BtnSeekBegin As System.Windows.Forms.Button
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents LbBeginday As System.Windows.Forms.Label
    Friend WithEvents LbStend As System.Windows.Forms.Label
    Friend WithEvents LbStbegin As System.Windows.Forms.Label
    Friend WithEvents BtnRefreshLocation As System.Windows.Forms.Button
    Friend WithEvents LbLocationmain As System.Windows.Forms.Label
    Friend WithEvents ComboLocationmain As System.Windows.Forms.ComboBox
    Friend WithEvents LbYear As System.Windows.Forms.Label
    Friend WithEvents TxtYear As System.Windows.Forms.MaskedTextBox
    Friend WithEvents TabControlFHD As System.Windows.Forms.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents BtnPrintSaleyear As System.Windows.Forms.Button
    Friend WithEvents BtnGenSaleyear As System.Windows.Forms.Button
    Friend WithEvents TxtSaleyear As System.Windows.Forms.TextBox
    Friend WithEvents LbSaleyear As System.Windows.Forms.Label
    Friend WithEvents ChartTop5ProductSet As DevExpress.XtraCharts.ChartControl
    Friend WithEvents ChartYearSetdoc As DevExpress.XtraCharts.ChartControl
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents LbTotalSetcode As System.Windows.Forms.Label
    Friend WithEvents TxtTotalSetcode As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TxtTotaldoc As System.Windows.Forms.Label
    Friend WithEvents LbTotaldoc As System.Windows.Forms.Label
    Friend WithEvents ImageList As System.Windows.Forms.ImageList

    ''' <summary>
    ''' The permission flags are strings compared as "Y" or "N" rather than Booleans. They default
    ''' to allowing open, print and design.
    ''' </summary>
    Private mCanopen As String = "Y"
    Private mCanprint As String = "Y"
    Private mCandesign As String = "Y"
    Private mFormtext As String = ""
    ''' <summary>
    ''' Unlike the permission flags above, this flag starts as "N".
    ''' </summary>
    Private mChkrundoc As String = "N"
    '------------------------------------------------------
    Dim mChkLoop As Boolean = False
    ''' <summary>
    ''' The text ends with a space because it is a prefix, meant to have a reason text appended
    ''' before it is shown.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    ''' <summary>
    ''' These three prompts are yes/no questions asking for confirmation before a save, an edit and
    ''' a delete.
    ''' </summary>
    Dim mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Dim mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Dim mDeleteMsg As String = "ต้องการลบข้อมูลนี้หรือไม่ ? "
    ''' <summary>
    ''' The warnings report, in order, an empty document number, an empty product list, data not
    ''' found, and duplicate data.
    ''' </summary>
    Dim mWarningMsg1 As String = "ไม่มีการป้อนเลขที่เอกสารโปรดตรวจสอบ !"
    Dim mWarningMsg2 As String = "ไม่มีการป้อนรายการสินค้าโปรดตรวจสอบ !"
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"
End Class
