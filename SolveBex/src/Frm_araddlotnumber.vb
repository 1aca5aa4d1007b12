' Declares the controls and form-level state of a Windows Form built around a DevExpress grid
' whose columns hold per-lot number, quantity, location, cost, price, reduction, amount and
' remaining values, with calculator editors beside it for totals. Alongside the controls it keeps
' "Y"/"N" permission flags, prompt texts, and a DataSet with a SqlDataAdapter shared across the
' class. The constructor must build the controls before anything touches them, and Dispose
' releases the component container before the base form.
Imports System.Data.SqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_araddlotnumber
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods in this class attach to these controls' events through Handles
    ''' clauses, and Friend lets other code in the same assembly reach them directly.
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
    ''' Repository items are DevExpress in-place editor definitions that grid columns can use for
    ''' editing cells, separate from the standalone editors declared as fields.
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
    ''' Flags are strings compared against "Y" or "N" rather than Booleans, and all six permission
    ''' flags start as "Y", so every action is allowed until something sets a flag to another value.
    ''' </summary>
    Dim mCanopen As String = "Y"
    Dim mCanadd As String = "Y"
    Dim mCanedit As String = "Y"
    Dim mCandelete As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"
    Dim mFormtext As String = ""
    ''' <summary>
    ''' Unlike the permission flags, this one starts as "N".
    ''' </summary>
    Dim mChkrundoc As String = "N"
    Dim mChkLoop As Boolean = False

    ''' <summary>
    ''' Message texts are held as fields so each prompt's wording lives in one place; this one ends
    ''' with a space, leaving room for text to be appended after it.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Dim mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Dim mDeleteMsg As String = "ต้องการลบข้อมูลนี้หรือไม่ ? "

    Dim mWarningMsg1 As String = "ไม่มีการป้อน Lot Number โปรดตรวจสอบ !"
    Dim mWarningMsg2 As String = "Lot Number ซ้ำโปรดตรวจสอบ !"
    Dim mWarningMsg3 As String = "ต้องการล้างข้อมูล Lotno เพื่อเลือกใหม่หรือไม่ ?"
    Dim mWarningMsg4 As String = "จำนวนสินค้า Lotno นี้ไม่พอ โปรดตรวจสอบ !"
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"

    ''' <summary>
    ''' Neither field has an initializer, so both stay Nothing until assigned, and any use before
    ''' that raises a NullReferenceException.
    ''' </summary>
    Dim ds As DataSet
    Dim da As SqlClient.SqlDataAdapter

    ''' <summary>
    ''' InitializeComponent has to run first, because every WithEvents control field is Nothing
    ''' until it creates them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The disposing test keeps managed components from being touched when the call comes from
        ' finalization, and the Nothing test covers a form with no container-held components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs whatever disposing is, so the form's own resources are always
        ' released after the container.
        MyBase.Dispose(disposing)
    End Sub

End Class
