<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_aradd
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Required designer variable.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripDel As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripDesign As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents TxtDocno As System.Windows.Forms.TextBox
    Friend WithEvents BtnSeek As System.Windows.Forms.Button
    Friend WithEvents LbDocno As System.Windows.Forms.Label
    Friend WithEvents BtnRundoc As System.Windows.Forms.Button
    Friend WithEvents LbDays As System.Windows.Forms.Label
    Friend WithEvents TxtDays As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LbArname As System.Windows.Forms.Label
    Friend WithEvents TxtArname As System.Windows.Forms.TextBox
    Friend WithEvents LbAraddr As System.Windows.Forms.Label
    Friend WithEvents TxtAraddr1 As System.Windows.Forms.TextBox
    Friend WithEvents TxtAraddr2 As System.Windows.Forms.TextBox
    Friend WithEvents TxtArtel As System.Windows.Forms.TextBox
    Friend WithEvents LbAptel As System.Windows.Forms.Label
    Friend WithEvents LbComments As System.Windows.Forms.Label
    Friend WithEvents TxtComments As System.Windows.Forms.TextBox
    Friend WithEvents GridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Stcode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Stdes As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Usecount As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Stgroupcode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents SNshow As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Quan As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TxtTotalamount As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TxtTotalall As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents BtnRemoveItem As System.Windows.Forms.Button
    Friend WithEvents Amount As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TxtTimes As System.Windows.Forms.MaskedTextBox
    Friend WithEvents LbTimes As System.Windows.Forms.Label
    Friend WithEvents ComboTaxtype As System.Windows.Forms.ComboBox
    Friend WithEvents LbSaletype As System.Windows.Forms.Label
    Friend WithEvents LbTaxtype As System.Windows.Forms.Label
    Friend WithEvents ComboSaletype As System.Windows.Forms.ComboBox
    Friend WithEvents LbTaxrate As System.Windows.Forms.Label
    Friend WithEvents TxtTaxrate As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbArtitle As System.Windows.Forms.Label
    Friend WithEvents TxtArtitle As System.Windows.Forms.TextBox
    Friend WithEvents BtnSeekSaledoc As System.Windows.Forms.Button
    Friend WithEvents TxtSaledoc As System.Windows.Forms.TextBox
    Friend WithEvents LbSaledoc As System.Windows.Forms.Label
    Friend WithEvents TxtArcode As System.Windows.Forms.TextBox
    Friend WithEvents LbArcode As System.Windows.Forms.Label
    Friend WithEvents LbApfax As System.Windows.Forms.Label
    Friend WithEvents TxtArfax As System.Windows.Forms.TextBox
    Friend WithEvents Lbemail As System.Windows.Forms.Label
    Friend WithEvents TxtAremail As System.Windows.Forms.TextBox
    Friend WithEvents TxtTotaltrade As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TxtTotaltax As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents Stitem As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Stcut As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Locationcode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Costtype As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Stminus As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents SNtype As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Sumcost As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Reduceitempercent As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Reduceitemmoney As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Item As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Stquan As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Cost As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Cuttype As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LbArpricetype As System.Windows.Forms.Label
    Friend WithEvents ComboArpricetype As System.Windows.Forms.ComboBox
    Friend WithEvents LbReason As System.Windows.Forms.Label
    Friend WithEvents TxtReason As System.Windows.Forms.TextBox
    Friend WithEvents Price As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Sumprice As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Freestatus As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Freelink As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LbOldmoney As System.Windows.Forms.Label
    Friend WithEvents TxtOldmoney As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TxtNewtax As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbNewtax As System.Windows.Forms.Label
    Friend WithEvents TxtNewdiff As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbNewdiff As System.Windows.Forms.Label
    Friend WithEvents TxtNewall As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbNewall As System.Windows.Forms.Label
    Friend WithEvents LbNewmoney As System.Windows.Forms.Label
    Friend WithEvents TxtNewmoney As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbTaxdoc As System.Windows.Forms.Label
    Friend WithEvents TxtTaxdoc As System.Windows.Forms.TextBox
    Friend WithEvents LbSaleday As System.Windows.Forms.Label
    Friend WithEvents TxtSaleday As DevExpress.XtraEditors.DateEdit
    Friend WithEvents RpReturnstock As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents RpStcode As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RpUscount As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RpLocationcode As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RpSN As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RpQuan As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpPrice As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpCost As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpReduceitemmoney As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RpAmount As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents Oldquan As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Oldsumprice As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BtnAddMoney As System.Windows.Forms.Button
    Friend WithEvents BtnAddItem As System.Windows.Forms.Button
    Friend WithEvents Oldprice As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LbArbranchcode As System.Windows.Forms.Label
    Friend WithEvents LbArtaxid As System.Windows.Forms.Label
    Friend WithEvents Vatcalc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TxtTotalnovat As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TabControlFHD As System.Windows.Forms.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents BtnCleartext As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtEndday As DevExpress.XtraEditors.DateEdit
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtBeginday As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LbSeektopic As System.Windows.Forms.Label
    Friend WithEvents BtnSeekaradd As System.Windows.Forms.Button
    Friend WithEvents TxtSeekaradd As System.Windows.Forms.TextBox
    Friend WithEvents GridControlSeekaradd As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewSeekaradd As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Days As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Docno As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Arname As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Newall As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpSeekAmount As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents ImageList As System.Windows.Forms.ImageList

    Private mCanopen As String = "Y"
    Private mCanadd As String = "Y"
    Private mCanedit As String = "Y"
    Private mCandelete As String = "Y"
    Private mCanprint As String = "Y"
    Private mCandesign As String = "Y"
    Private mFormtext As String = ""
    Private mChkrundoc As String = "N"
    Private mChkruntax As String = "N"
    Private mChkLoop As Boolean = False
    Private mDsTemp As DataSet
    Private mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Private mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Private mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Private mDeleteMsg As String = "ต้องการยกเลิกข้อมูลนี้หรือไม่ ? "
    Private mWarningMsg1 As String = "ไม่มีการป้อนเลขที่เอกสารโปรดตรวจสอบ !"
    Private mWarningMsg2 As String = "มีรายการเพิ่มหนี้เอกสารนี้แล้ว โปรดตรวจสอบ !"
    Private mWarningMsg3 As String = "จำนวนเงินไม่เท่ากับจำนวนที่ชำระ โปรดตรวจสอบ !"
    Private mWarningMsg4 As String = "จำนวน Series ไม่เท่ากัน โปรดตรวจสอบ !"
    Private mWarningMsg5 As String = "ไม่มีการป้อน Series สินค้าโปรดตรวจสอบ !"
    Private mWarningMsg6 As String = "ไม่มีการป้อนเลขที่การขายโปรดตรวจสอบ !"
    Private mWarningMsg7 As String = "สินค้าไม่สามารถติดลบได้ โปรดตรวจสอบ ! "
    Private mWarningMsg8 As String = "ไม่มีการป้อนยอดเงินเพิ่มหนี้ โปรดตรวจสอบ ! "
    Private mWarningMsg9 As String = "ไม่มีการป้อน Lot Number สินค้าโปรดตรวจสอบ !"
    Private mWarningMsg10 As String = "จำนวน Lot Number ไม่เท่ากัน โปรดตรวจสอบ !"
    Private mWarningMsg11 As String = "จำนวนสินค้าใน Lot Number นี้ไม่พอ โปรดตรวจสอบ !"
    Private mWarningMsg12 As String = "จำนวนสินค้าใน Lot Number ไม่ตรงกัน โปรดตรวจสอบ !"
    Private mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Private mDupMsg As String = "ข้อมูลซ้ำโปรดตรวจสอบ !"
    Private mDupMsg2 As String = "ข้อมูลสินค้าซ้ำ ต้องการลบข้อมูลนี้หรือไม่ !"
    Private mSourcedoc As String = "Smart INV.NET ARAdd"
    Private mArMsg As String = "เพิ่มหนี้ให้ "

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
