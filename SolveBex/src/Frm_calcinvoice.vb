' Declares the designer half of a Windows form that shows invoice-style records in two DevExpress
' grids: a header grid and a detail grid whose columns carry dates, document references and money
' totals. The toolbar, tab page, date pickers, buttons and progress bar are declared here, along
' with string permission flags and Thai-language message texts. The constructor runs
' InitializeComponent, which creates and wires these controls. Dispose releases the designer's
' component container before the base form is disposed. The Stimulsoft imports bring in report
' classes, while the DevExpress imports cover the grid, editor and mask types.
Imports Stimulsoft.Report
Imports Stimulsoft.Report.Components
Imports Stimulsoft.Report.Design
Imports Stimulsoft.Report.Export
Imports Stimulsoft.Report.Dialogs
Imports System.Data.OleDb
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Data
Imports System.Drawing.Printing
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils
Imports DevExpress.Data.Mask
Imports DevExpress.XtraGrid

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_calcinvoice
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control is declared WithEvents, so methods in the class can handle its events through
    ''' Handles clauses. Every field stays Nothing until InitializeComponent assigns it.
    ''' </summary>
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStripExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    ''' <summary>
    ''' Header grid. Its columns follow, from the customer code down to the grand total.
    ''' </summary>
    Friend WithEvents GridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Arcode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Arname As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Docno As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Docday As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' Three calculator editors with numbered names. They are declared apart from the named Rp
    ''' editors that belong to the detail columns.
    ''' </summary>
    Friend WithEvents RepositoryItemCalcEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemCalcEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemCalcEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents Totalall As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemTextEd As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    ''' <summary>
    ''' Detail grid. Each of its money and date columns is followed by a repository editor whose
    ''' name is the column name with an Rp prefix.
    ''' </summary>
    Friend WithEvents GridControlDetail As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewDetail As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Item As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Days As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpDays As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents Times As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Refdoc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpRefdoc As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents Taxdoc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpTaxdoc As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents Dateline As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpDateline As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents Part As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Totalmoney As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpTotalmoney As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents Totalpayment As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpTotalpayment As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents Totalreduce As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpTotalreduce As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents Totaladd As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpTotaladd As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents Totalcredit As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpTotalcredit As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpStatus As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    ''' <summary>
    ''' Date filters for the document day and deadline. Each has a label and a DevExpress DateEdit,
    ''' next to the seek, add-card and remove-item buttons.
    ''' </summary>
    Friend WithEvents LbDocday As System.Windows.Forms.Label
    Friend WithEvents TxtDocday As DevExpress.XtraEditors.DateEdit
    Friend WithEvents BtnSeek As System.Windows.Forms.Button
    Friend WithEvents ToolStripPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripDesign As System.Windows.Forms.ToolStripButton
    Friend WithEvents LbDocdateline As System.Windows.Forms.Label
    Friend WithEvents TxtDocdateline As DevExpress.XtraEditors.DateEdit
    Friend WithEvents Docdateline As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BtnAddcard As System.Windows.Forms.Button
    Friend WithEvents LbCondition As System.Windows.Forms.Label
    Friend WithEvents BtnRemoveItem As System.Windows.Forms.Button

#Region "Variable"
    ''' <summary>
    ''' Per-action permission flags are stored as "Y" strings rather than Booleans. They all start
    ''' as "Y", so every action is allowed until something sets a flag to another value.
    ''' </summary>
    Private mCanopen As String = "Y"
    Private mCanadd As String = "Y"
    Private mCanedit As String = "Y"
    Private mCandelete As String = "Y"
    Private mCanprint As String = "Y"
    Private mCandesign As String = "Y"
    Private mFormtext As String = ""
    ''' <summary>
    ''' This error text ends with a trailing space, so it reads as a prefix that is joined to a
    ''' reason.
    ''' </summary>
    Private mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    ''' <summary>
    ''' Confirmation, warning, not-found and duplicate texts are kept as fields so the form's
    ''' prompts are defined in one place.
    ''' </summary>
    Private mAddMsg As String = "ต้องการประมวลผลและบันทึกข้อมูลนี้หรือไม่ ? "
    Private mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Private mDeleteMsg As String = "ต้องการลบข้อมูลนี้หรือไม่ ? "
    Private mWarningMsg As String = "ไม่มีการป้อนข้อมูลโปรดตรวจสอบ !"
    Private mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Private mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"
    Private mCondition As String = "กรุณาเลือกรูปแบบการประมวลผล"
#End Region

    ''' <summary>
    ''' InitializeComponent has to run first, because until it does every control field above is
    ''' Nothing. Any code added to the constructor belongs after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure MyBase.Dispose still runs if disposing the container throws.
        Try
            ' The container is disposed only on an explicit Dispose call, not from a finalizer.
            ' The null check covers a form whose designer created no container components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
