' A designer-generated partial form for a barcode-driven stock transfer screen. It holds a barcode
' text box and a quantity editor, a DevExpress grid whose columns and repository editors show the
' item lines, and paired combo boxes for the main and transfer locations. It also keeps Y/N
' permission flags, a current DataRow, a clear-status string and a set of Thai message texts.
' Every control field starts as Nothing until the constructor calls InitializeComponent.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_barcodereadtrans
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent creates and wires every control declared below, so any code that reads
    ''' these fields must run after this constructor.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form still releases its resources even if
        ' disposing the component container throws.
        Try
            ' The container is released only on an explicit Dispose call (disposing True), never
            ' during finalization, and the Nothing check covers a form whose container was never
            ' created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStripClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TxtBarcode As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The grid shows its rows through GridView, and each GridColumn field below is one column of
    ''' that view.
    ''' </summary>
    Friend WithEvents GridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Stcode As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' Button-edit repository items like this one are declared WithEvents so form code can handle
    ''' clicks on their buttons.
    ''' </summary>
    Friend WithEvents RpStcode As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents Stdes As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Stgroupcode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Stitem As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Usecount As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpUscount As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents Stcut As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Locationsrc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpLocationcode As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents Cuttype As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Costtype As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Stminus As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents SNtype As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpSN As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents Quan As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' Calc-edit repository items give grid cells a numeric editor with a calculator drop-down.
    ''' </summary>
    Friend WithEvents RpQuan As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents Stquan As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpReduceitemmoney As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RpCost As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpAmount As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents ToolStripSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TxtQuan As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents Productmoney As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BtnDelquan As System.Windows.Forms.Button
    Friend WithEvents BtnAddquan As System.Windows.Forms.Button
    Friend WithEvents BtnRemoveItem As System.Windows.Forms.Button
    Friend WithEvents BtnClearinput As System.Windows.Forms.Button
    Friend WithEvents BtnClearAll As System.Windows.Forms.Button
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents Barcodeitem As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents SN As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' The main and transfer locations each get a combo box, a lookup button and a label, and
    ''' mWarningMsg2 is the text shown when both name the same location.
    ''' </summary>
    Friend WithEvents ComboLocationmain As System.Windows.Forms.ComboBox
    Friend WithEvents BtnLocationmain As System.Windows.Forms.Button
    Friend WithEvents LbLocationmain As System.Windows.Forms.Label
    Friend WithEvents ComboLocationtrans As System.Windows.Forms.ComboBox
    Friend WithEvents BtnLocationtrans As System.Windows.Forms.Button
    Friend WithEvents LbLocationtrans As System.Windows.Forms.Label
    Friend WithEvents Locationdes As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Refstcarditem As DevExpress.XtraGrid.Columns.GridColumn

    ''' <summary>
    ''' The permission flags are strings that start as "Y" rather than Booleans, so any test on them
    ''' must compare text.
    ''' </summary>
    Private mCanopen As String = "Y"
    Private mCanadd As String = "Y"
    ''' <summary>
    ''' myRow stays Nothing until code assigns it a row, so readers must check for Nothing first.
    ''' </summary>
    Private myRow As DataRow
    Dim mClearStatus As String = ""
    Dim mDigitalChk As Boolean = False
    ''' <summary>
    ''' The messages are Thai text, and this one reads "cannot manage data because " with a trailing
    ''' space, so a reason can be appended to it.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Dim mWarningMsg As String = "ไม่มีการป้อนเลขที่เอกสารโปรดตรวจสอบ !"
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"
    ''' <summary>
    ''' Warnings 1 to 6 cover, in order: a location going negative, both locations being the same, a
    ''' duplicate serial number, a serial number's location matching the destination, a Lot No.
    ''' reference already transferred, and a Lot No. not found in the location.
    ''' </summary>
    Dim mWarningMsg1 As String = "คลังสินค้าไม่สามารถติดลบได้ โปรดตรวจสอบ !"
    Dim mWarningMsg2 As String = "คลังสินค้าเหมือนกันกรุณาเลือกรหัสคลังใหม่ โปรดตรวจสอบ !"
    Dim mWarningMsg3 As String = "Serial number ซ้ำ โปรดตรวจสอบ !"
    Dim mWarningMsg4 As String = "รหัสคลัง Serial number ซ้ำกับคลังปลายทาง โปรดตรวจสอบ !"
    Dim mWarningMsg5 As String = "ข้อมูลอ้างถึง Lot No. ซ้ำไม่สามารถโอนซ้ำได้ โปรดตรวจสอบ !"
    Dim mWarningMsg6 As String = "ไม่พบ Lot No. ในคลังสินค้านี้ โปรดตรวจสอบ !"

End Class
