' Declares a Windows form with a DevExpress grid of lot rows, header text boxes for stock code and
' description, quantity and total fields, and OK, Exit and Refresh buttons. Grid columns cover lot
' number, item, location, quantity, cost, price, reduce money, amount and remainder, and some
' cells edit through the repository items. Beyond the controls, the class holds permission flags,
' Thai prompt and warning texts, and one DataSet with one SqlDataAdapter. The constructor calls
' InitializeComponent, the designer's setup routine, so the controls exist before the form is
' shown.
Imports System.Data.SqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_salelotnumber
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Child components are freed only on an explicit Dispose (disposing True) and only when
        ' the container was created; on the finalizer path managed objects are left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths so the base Form still releases its window handle and child controls.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls; the grid control hosts GridView, and
    ''' the GridColumn fields below are that view's columns.
    ''' </summary>
    Friend WithEvents GridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Lotno As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LbChkStcode As System.Windows.Forms.Label
    Friend WithEvents BtnOk As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents LbChkQuan As System.Windows.Forms.Label
    Friend WithEvents Item As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TxtItem As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TxtQuan As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TxtStcode As System.Windows.Forms.TextBox
    Friend WithEvents Lotquan As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TxtStdes As System.Windows.Forms.TextBox
    Friend WithEvents LbStdes As System.Windows.Forms.Label
    ''' <summary>
    ''' Repository items are in-place cell editors shared by grid columns, not standalone controls
    ''' on the form.
    ''' </summary>
    Friend WithEvents RpSN As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents Lotlocation As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpLotlocation As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents LbRefdoc As System.Windows.Forms.Label
    Friend WithEvents LbSrcdoc As System.Windows.Forms.Label
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents TxtLotno As System.Windows.Forms.TextBox
    Friend WithEvents LbBarcode As System.Windows.Forms.Label
    Friend WithEvents Lotcost As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Lotsumcost As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Lotreducemoney As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Lotamount As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Lotremain As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpLotreducemoney As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RepositoryItemCalcEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemDateEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents RepositoryItemTextEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RepositoryItemCalcEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemCalcEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    ''' <summary>
    ''' The total boxes are CalcEdit fields separate from the grid, so any figures in them are not
    ''' updated by the grid itself.
    ''' </summary>
    Friend WithEvents TxtTotallotamount As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtTotallotlotreducemoney As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbTotallotlotreducemoney As System.Windows.Forms.Label
    Friend WithEvents RepositoryItemTextEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RepositoryItemCalcEdit4 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents Lotprice As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BtnRefresh As System.Windows.Forms.Button
    Friend WithEvents RepositoryItemCalcEdit5 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents TxtTotallotprice As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbTotallotprice As System.Windows.Forms.Label
    Friend WithEvents LbPricetype As System.Windows.Forms.Label
    Friend WithEvents LbArcode As System.Windows.Forms.Label
    Friend WithEvents Lotsumprice As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TxtTotallotsumcost As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbChkMode As System.Windows.Forms.Label

    ''' <summary>
    ''' Permission flags are "Y"/"N" strings, not Booleans, so any check must compare text; every
    ''' flag starts as allowed.
    ''' </summary>
    Private mCanopen As String = "Y"
    Private mCanadd As String = "Y"
    Private mCanedit As String = "Y"
    Private mCandelete As String = "Y"
    Private mCanprint As String = "Y"
    Private mCandesign As String = "Y"
    Private mFormtext As String = ""
    ''' <summary>
    ''' Unlike the permission flags, this flag starts as "N".
    ''' </summary>
    Private mChkrundoc As String = "N"

    Private mChkLoop As Boolean = False

    ''' <summary>
    ''' Ends with a trailing space after the Thai word for "because" so a reason can be appended
    ''' straight after it.
    ''' </summary>
    Private mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    ''' <summary>
    ''' The add, edit and delete prompts are Thai yes/no questions asking whether to save, change or
    ''' remove the current data.
    ''' </summary>
    Private mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Private mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Private mDeleteMsg As String = "ต้องการลบข้อมูลนี้หรือไม่ ? "
    ''' <summary>
    ''' The four warnings cover a missing lot number, a duplicate lot number, clearing the chosen
    ''' lots to pick again, and too little stock in a lot.
    ''' </summary>
    Private mWarningMsg1 As String = "ไม่มีการป้อน Lot Number โปรดตรวจสอบ !"
    Private mWarningMsg2 As String = "Lot Number ซ้ำโปรดตรวจสอบ !"
    Private mWarningMsg3 As String = "ต้องการล้างข้อมูล Lotno เพื่อเลือกใหม่หรือไม่ ?"
    Private mWarningMsg4 As String = "จำนวนสินค้า Lotno นี้ไม่พอ โปรดตรวจสอบ !"
    Private mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Private mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"

    ''' <summary>
    ''' Both start as Nothing; each must be assigned before it is used.
    ''' </summary>
    Private ds As DataSet
    Private da As SqlDataAdapter

    ''' <summary>
    ''' InitializeComponent must run first, because until it does every WithEvents control field is
    ''' still Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
