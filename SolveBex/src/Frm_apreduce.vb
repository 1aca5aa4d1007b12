' Partial Windows Forms form class that declares the form's controls, DevExpress grid columns and
' in-place editors, plus private state: permission flags, datasets and user-facing message texts.
' Dispose releases the designer's component container before the base form. The constructor runs
' InitializeComponent, so the controls exist as soon as New returns. Every control field is
' declared WithEvents, so methods can attach to its events with Handles clauses.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_apreduce
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The disposing flag is True only on an explicit Dispose call, so the container is
            ' released only then. AndAlso skips the call when no components container was ever
            ' created and the field is still Nothing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This sits in Finally so the base form still releases its window handle and child
            ' controls even if disposing the container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Fields whose names start with Rp are repository items: in-place editor definitions that grid
    ''' columns use when a cell is edited. A button, calc or combo repository item can be shared by
    ''' several columns.
    ''' </summary>
    Friend WithEvents RpSN As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    ''' <summary>
    ''' GridColumn fields define the columns of a DevExpress grid view. Assigning a new object to a
    ''' WithEvents field moves its Handles-bound event handlers to the new instance.
    ''' </summary>
    Friend WithEvents Sumcost As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Reduceitempercent As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Reduceitemmoney As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpReduceitemmoney As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents Item As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BtnAddMoney As System.Windows.Forms.Button
    Friend WithEvents RpLocationcode As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents Stquan As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Cost As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpUscount As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RpQuan As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpCost As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents Cuttype As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpAmount As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents TxtRecvdoc As System.Windows.Forms.TextBox
    Friend WithEvents LbRecvcode As System.Windows.Forms.Label
    Friend WithEvents BtnSeekRecv As System.Windows.Forms.Button
    Friend WithEvents RpComboReturnstock As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents Oldquan As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Oldsumcost As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LbDays As System.Windows.Forms.Label
    ''' <summary>
    ''' DateEdit and CalcEdit controls hold typed date and numeric values, unlike the plain TextBox
    ''' fields declared beside them.
    ''' </summary>
    Friend WithEvents TxtDays As DevExpress.XtraEditors.DateEdit
    Friend WithEvents TxtReason As System.Windows.Forms.TextBox
    Friend WithEvents LbReason As System.Windows.Forms.Label
    Friend WithEvents TxtOldmoney As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbOldmoney As System.Windows.Forms.Label
    Friend WithEvents TxtNewall As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbNewall As System.Windows.Forms.Label
    Friend WithEvents TxtNewtax As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbNewtax As System.Windows.Forms.Label
    Friend WithEvents TxtNewdiff As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbNewdiff As System.Windows.Forms.Label
    Friend WithEvents TxtNewmoney As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbNewmoney As System.Windows.Forms.Label
    Friend WithEvents BtnAddItem As System.Windows.Forms.Button
    Friend WithEvents LbApbranchcode As System.Windows.Forms.Label
    Friend WithEvents LbAptaxid As System.Windows.Forms.Label
    Friend WithEvents TxtTotalreduce As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TxtTotalnovat As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents Vatcalc As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' The TabControl and TabPage group controls into pages. Only one page's controls are visible
    ''' at a time.
    ''' </summary>
    Friend WithEvents TabControlFHD As System.Windows.Forms.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents BtnCleartext As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtEndday As DevExpress.XtraEditors.DateEdit
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtBeginday As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LbSeektopic As System.Windows.Forms.Label
    Friend WithEvents BtnSeektopic As System.Windows.Forms.Button
    Friend WithEvents TxtSeektopic As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The GridControl hosts GridViewSeekapreduce, and the Days, Docno, Apname and Newall columns
    ''' below are declared for a grid view. RpSeekAmount is a calc editor for in-place numeric
    ''' editing.
    ''' </summary>
    Friend WithEvents GridControlSeekapreduce As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewSeekapreduce As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Days As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Docno As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Apname As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Newall As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpSeekAmount As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit

    ''' <summary>
    ''' The six permission flags are strings that hold "Y" by default, so every action starts out
    ''' enabled until something assigns another value.
    ''' </summary>
    Dim mCanopen As String = "Y", mCanadd As String = "Y", mCanedit As String = "Y", mCandelete As String = "Y", mCanprint As String = "Y", mCandesign As String = "Y"
    Dim mFormtext As String = ""
    ''' <summary>
    ''' This is a "Y"/"N" string flag like the permission flags, but it starts as "N".
    ''' </summary>
    Dim mChkrundoc As String = "N"
    ''' <summary>
    ''' This Boolean starts as False.
    ''' </summary>
    Dim mChkLoop As Boolean = False
    ''' <summary>
    ''' The three DataSet fields have no initializer, so each is Nothing until assigned. Reading
    ''' their tables before assignment raises a NullReferenceException.
    ''' </summary>
    Dim ds As DataSet
    Dim ds2 As DataSet
    Dim mDsTemp As DataSet
    ''' <summary>
    ''' The message ends with a space, so any text appended to it stays separated from the prefix.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    ''' <summary>
    ''' The add, edit and delete texts are question prompts, suited to a confirmation dialog shown
    ''' before the matching action.
    ''' </summary>
    Dim mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Dim mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Dim mDeleteMsg As String = "ต้องการยกเลิกข้อมูลนี้หรือไม่ ? "
    ''' <summary>
    ''' The numbered warnings and the not-found and duplicate messages are fixed texts held in
    ''' fields. Changing wording here does not change any check.
    ''' </summary>
    Dim mWarningMsg1 As String = "ไม่มีการป้อนเลขที่เอกสารโปรดตรวจสอบ !"
    Dim mWarningMsg2 As String = "ไม่มีการป้อนรายการสินค้าโปรดตรวจสอบ !"
    Dim mWarningMsg3 As String = "ไม่มีการป้อน Series สินค้าโปรดตรวจสอบ !"
    Dim mWarningMsg4 As String = "จำนวนเงินไม่เท่ากับจำนวนที่ชำระ โปรดตรวจสอบ !"
    Dim mWarningMsg5 As String = "จำนวน Series ไม่เท่ากัน โปรดตรวจสอบ !"
    Dim mWarningMsg6 As String = "ไม่มีการป้อนเลขที่ใบรับสินค้า โปรดตรวจสอบ ! "
    Dim mWarningMsg7 As String = "เกินวงเงินเครดิต โปรดตรวจสอบ ! "
    Dim mWarningMsg8 As String = "เอกสารมีการบันทึกในระบบเจ้าหนี้ด้วย โปรดตรวจสอบ ! "
    Dim mWarningMsg9 As String = "ใบรับสินค้านี้มีการบันทึกลดหนี้ไปแล้ว โปรดตรวจสอบ ! "
    Dim mWarningMsg10 As String = "จำนวนมากกว่า จำนวนเดิม โปรดตรวจสอบ ! "
    Dim mWarningMsg11 As String = "ราคามากกว่า ราคาเดิม โปรดตรวจสอบ ! "
    Dim mWarningMsg12 As String = "รายการสินค้านี้ไม่สมารถ ติดลบในสต๊อกได้ กรุณาตรวจสอบ !"
    Dim mWarningMsg13 As String = "ไม่มีการป้อน Lot Number สินค้าโปรดตรวจสอบ !"
    Dim mWarningMsg14 As String = "จำนวน Lot Number ไม่เท่ากัน โปรดตรวจสอบ !"
    Dim mWarningMsg15 As String = "ไม่สามารถลดหนี้เกิน จำนวน Lot Number คงเหลือได้ โปรดตรวจสอบ !"
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูลซ้ำโปรดตรวจสอบ !"
    Dim mDupMsg2 As String = "ข้อมูลสินค้าซ้ำ ต้องการลบข้อมูลนี้หรือไม่ !"
    ''' <summary>
    ''' This is a fixed identifying string kept in a field so the same value is reused wherever it
    ''' is needed.
    ''' </summary>
    Dim mSourcedoc As String = "Smart INV.NET APReduce"
    ''' <summary>
    ''' Like the error prefix, this text ends with a space, so a value appended after it stays
    ''' separated.
    ''' </summary>
    Dim mApMsg As String = "ลดหนี้จาก "

    ''' <summary>
    ''' InitializeComponent must run first in New, because every control field is Nothing until it
    ''' creates them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
