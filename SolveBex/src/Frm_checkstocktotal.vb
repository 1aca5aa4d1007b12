' Designer-generated half of a Windows Forms screen for reviewing stock count totals. It declares
' a toolbar with save, clear and exit buttons, a tab holding a DevExpress grid of count lines with
' item, count, location, card total, overall total, difference, adjust type and cost columns, and
' filter controls for location, stock group, a begin/end code range and adjust type, plus a load
' button and progress bar. The same class also holds string permission flags and the Thai
' confirmation and warning texts shown to users.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_checkstocktotal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run first, because every WithEvents control field below stays
    ''' Nothing until it does; the initialized private fields are already set when the constructor
    ''' body runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes the base form's Dispose run even if disposing the component
        ' container throws.
        Try
            ' The component container is released only on an explicit Dispose (disposing is True),
            ' not from a finalizer, and only if the designer created one.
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
    ''' WithEvents lets event handlers bind to these controls with Handles clauses; each field is
    ''' assigned when InitializeComponent runs.
    ''' </summary>
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents TabApdepositcode As System.Windows.Forms.TabPage
    Friend WithEvents GridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents RepositoryItemComboBox1 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents GridView3 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents LbApcode As System.Windows.Forms.Label
    Friend WithEvents RpDeposit As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    ''' <summary>
    ''' These grid columns hold one stock count line each; Totaldiff sits beside Totalcard and
    ''' Totalall for the count difference.
    ''' </summary>
    Friend WithEvents Item As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Times As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Stcode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Stcount As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Locationcode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Stdes As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Totalcard As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Totalall As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Totaldiff As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Adjusttype As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' Repository items are in-cell editors that grid columns share: combo boxes, calculators, date
    ''' pickers and a button edit.
    ''' </summary>
    Friend WithEvents RpAdjusttype As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents RpRefdoc As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RpTotalmoney As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpTotalpayment As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpTotalreduce As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpTotaladd As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpTotalcredit As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpDays As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents RpDateline As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    ''' <summary>
    ''' Location and stock group each pair a combo box with a refresh button; the two seek buttons
    ''' fill the begin and end code range text boxes.
    ''' </summary>
    Friend WithEvents BtnRefreshLocation As System.Windows.Forms.Button
    Friend WithEvents ComboLocationmain As System.Windows.Forms.ComboBox
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents BtnRefreshStgroup As System.Windows.Forms.Button
    Friend WithEvents LbStgroupcode As System.Windows.Forms.Label
    Friend WithEvents ComboStgroupcode As System.Windows.Forms.ComboBox
    Friend WithEvents LbStend As System.Windows.Forms.Label
    Friend WithEvents LbStbegin As System.Windows.Forms.Label
    Friend WithEvents BtnSeekEnd As System.Windows.Forms.Button
    Friend WithEvents BtnSeekBegin As System.Windows.Forms.Button
    Friend WithEvents TxtMultiend As System.Windows.Forms.TextBox
    Friend WithEvents TxtMultibegin As System.Windows.Forms.TextBox
    Friend WithEvents ComboAdjusttype As System.Windows.Forms.ComboBox
    Friend WithEvents BtnLoad As System.Windows.Forms.Button
    Friend WithEvents Cost As DevExpress.XtraGrid.Columns.GridColumn

    ''' <summary>
    ''' Permission flags are "Y"/"N" strings rather than Booleans and default to "Y", so every
    ''' action is allowed until something sets them otherwise.
    ''' </summary>
    Private mCanopen As String = "Y"
    Private mCanadd As String = "Y"
    Private mCanedit As String = "Y"
    Private mCandelete As String = "Y"
    Private mCanprint As String = "Y"
    Private mCandesign As String = "Y"
    Private mFormtext As String = ""

    ''' <summary>
    ''' Run-document and show-all flags start as "N", and the loop guard starts False.
    ''' </summary>
    Private mChkrundoc As String = "N"
    Private mChkLoop As Boolean = False
    Private mShowall As String = "N"

    ''' <summary>
    ''' The error prefix reads "unable to manage data because" with a trailing space, so a reason
    ''' can be appended directly.
    ''' </summary>
    Private mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Private mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Private mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Private mDeleteMsg As String = "ต้องการลบข้อมูลนี้หรือไม่ ? "
    Private mWarningMsg1 As String = "ไม่มีการป้อนรายการที่แก้ไข โปรดตรวจสอบ"
    ''' <summary>
    ''' This warning says the amount does not equal the amount paid; the others confirm save, edit
    ''' or delete, or report missing, not-found or duplicate data.
    ''' </summary>
    Private mWarningMsg2 As String = "จำนวนเงินไม่เท่ากับจำนวนที่ชำระ โปรดตรวจสอบ !"
    Private mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Private mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"
End Class
