' Declares the designer-side half of a Windows Forms price-adjustment form: its control fields,
' disposal, constructor, two permission flags and a set of Thai user messages. The control fields
' cover a DevExpress grid with item code, description and count columns, plus paired Oldprice and
' Adjprice columns for the letters A through E. Inputs include group and code-range filters,
' price-type, usage and adjustment selectors, and amount and percent CalcEdit boxes. A second tab
' control holds a code search box and its own grid. The constructor must run InitializeComponent
' first, because until then every WithEvents field is Nothing.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_adjustprice
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form still releases its handle and child controls even
        ' if disposing the component container throws.
        Try
            ' disposing is False when called from the finalizer, so managed components are only
            ' touched on an explicit Dispose; components stays Nothing when the designer added no
            ' non-visual components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers in the form's other partial code attach through Handles clauses;
    ''' reassigning one of these fields moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents BtnCalc As System.Windows.Forms.Button
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents GridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Stcode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Stdes As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Stcount As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents RepositoryItemTextEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RepositoryItemTextEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RepositoryItemTextEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    ''' <summary>
    ''' Oldprice and Adjprice columns come in pairs for A to E, so adding a price level means
    ''' declaring both a column pair and a matching Rp editor.
    ''' </summary>
    Friend WithEvents OldpriceA As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents AdjpriceA As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    ''' <summary>
    ''' CalcEdit boxes take numeric input with a drop-down calculator, unlike the plain TextBox
    ''' code-range fields.
    ''' </summary>
    Friend WithEvents TxtAdjmoney As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbAdjmoney As System.Windows.Forms.Label
    Friend WithEvents TxtAdjpercent As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbAdjpercent As System.Windows.Forms.Label
    Friend WithEvents ComboAdjprice As System.Windows.Forms.ComboBox
    Friend WithEvents LbAdjprice As System.Windows.Forms.Label
    Friend WithEvents ComboStgroupcode As System.Windows.Forms.ComboBox
    Friend WithEvents LbStgroupcode As System.Windows.Forms.Label
    Friend WithEvents BtnRefreshstgroup As System.Windows.Forms.Button
    Friend WithEvents TxtStcodeend As System.Windows.Forms.TextBox
    Friend WithEvents LbStcodeend As System.Windows.Forms.Label
    Friend WithEvents BtnSeekend As System.Windows.Forms.Button
    Friend WithEvents TxtStcodebegin As System.Windows.Forms.TextBox
    Friend WithEvents LbStcodebegin As System.Windows.Forms.Label
    Friend WithEvents BtnSeekbegin As System.Windows.Forms.Button
    Friend WithEvents ComboPricetype As System.Windows.Forms.ComboBox
    Friend WithEvents LbPricetype As System.Windows.Forms.Label
    Friend WithEvents ToolStripSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents Stitem As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents OldpriceB As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents AdjpriceB As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents OldpriceC As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents AdjpriceC As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents OldpriceD As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents AdjpriceD As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents OldpriceE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents AdjpriceE As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' Each RepositoryItemCalcEdit is a shared in-cell editor definition that grid columns
    ''' reference, not a control placed on the form.
    ''' </summary>
    Friend WithEvents RpAdjpriceA As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpAdjpriceB As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpAdjpriceC As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpAdjpriceD As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpAdjpriceE As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents ComboUsecount As System.Windows.Forms.ComboBox
    Friend WithEvents LbUsecount As System.Windows.Forms.Label
    Friend WithEvents ChkFixprice As System.Windows.Forms.CheckBox
    Friend WithEvents TabControlFHD As System.Windows.Forms.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents LbSeektopic As System.Windows.Forms.Label
    Friend WithEvents BtnSeekstcode As System.Windows.Forms.Button
    Friend WithEvents TxtSeekstcode As System.Windows.Forms.TextBox
    ''' <summary>
    ''' This second grid is a separate control from GridControl and has its own view and columns.
    ''' </summary>
    Friend WithEvents GridControlSeekstcode As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewSeekstcode As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents StcodeSeek As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents StdesSeek As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BtnCleartext As System.Windows.Forms.Button

    '-----------------------------------สิทธิการใช้งาน-----------------------
    Private mCanopen As String = "Y"
    ''' <summary>
    ''' The flags hold the strings "Y" rather than Booleans, so any check against them compares
    ''' text, and both default to allowed.
    ''' </summary>
    Private mCanadd As String = "Y"

    ''' <summary>
    ''' The error text ends in a trailing space, reading as "cannot manage data because ", so a
    ''' reason can be appended after it.
    ''' </summary>
    Private mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Private mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Private mWarningMsg As String = "ไม่สามารถประมวลผลได้ โปรดตรวจสอบ !"
    ''' <summary>
    ''' mWarningMsg2 asks whether to run this price processing, and mWarningMsg3 reports that
    ''' processing finished.
    ''' </summary>
    Private mWarningMsg2 As String = "ต้องการประมวลผลราคาครั้งนี้หรือไม่ ?"
    Private mWarningMsg3 As String = "ประมวลผลราคาเสร็จสิ้น"
    ''' <summary>
    ''' This message reports that saving the price adjustment finished, which is separate from the
    ''' processing-finished message above.
    ''' </summary>
    Private mWarningMsg4 As String = "บันทึกการปรับราคาเสร็จสิ้น"

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
End Class
