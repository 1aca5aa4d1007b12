' Declares the sale form's controls and its form-level state; the matching designer partial builds
' the layout, and the constructor here runs that setup. The declared controls mix plain WinForms
' labels, text boxes, buttons, a tab control and a timer with DevExpress grid columns, calc
' editors and date editors. The form-level fields hold string permission flags that default to
' "Y", run-mode flags that default to "N", and Thai confirmation and warning texts ready to show
' to the user. The MySQL client namespace is imported so the class's database code can use its
' types unqualified.
Imports MySql.Data.MySqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_sale
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Controls are declared WithEvents, so methods of this class can attach to their events with
    ''' Handles clauses; each field stays Nothing until InitializeComponent assigns it.
    ''' </summary>
    Friend WithEvents LbArbranchcode As System.Windows.Forms.Label
    Friend WithEvents LbArtaxid As System.Windows.Forms.Label
    Friend WithEvents TxtArbranchcode As System.Windows.Forms.TextBox
    Friend WithEvents TxtArtaxid As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Saleacc, Vatcalc and the columns below are DevExpress grid columns rather than controls, so
    ''' they only take effect once they are added to a grid view's column collection.
    ''' </summary>
    Friend WithEvents Saleacc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BtnSmartCard As System.Windows.Forms.Button
    Friend WithEvents TimerSmartcard As System.Windows.Forms.Timer
    Friend WithEvents BtnCalcreduce As System.Windows.Forms.Button
    Friend WithEvents TxtTotalnovat As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbTotalnovat As System.Windows.Forms.Label
    Friend WithEvents Vatcalc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BtnInsertrow As System.Windows.Forms.Button
    Friend WithEvents BtnMovedownrow As System.Windows.Forms.Button
    Friend WithEvents BtnMoveuprow As System.Windows.Forms.Button
    Friend WithEvents TabControlFHD As System.Windows.Forms.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents BtnCleartext As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtEndday As DevExpress.XtraEditors.DateEdit
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtBeginday As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LbSeektopic As System.Windows.Forms.Label
    Friend WithEvents BtnSeeksale As System.Windows.Forms.Button
    Friend WithEvents TxtSeeksale As System.Windows.Forms.TextBox
    Friend WithEvents GridControlSeeksale As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewSeeksale As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Days As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Docno As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Arname As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Totalremain As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' RpSeekAmount is a repository editor, which a grid column uses to edit and display cell
    ''' values in place of a standalone control.
    ''' </summary>
    Friend WithEvents RpSeekAmount As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit

    ''' <summary>
    ''' Permission flags are text, not Boolean, so any check must compare against "Y" or "N"; all of
    ''' them start as "Y", giving full access until reassigned.
    ''' </summary>
    Dim mCanopen As String = "Y"
    Dim mCanadd As String = "Y"
    Dim mCanedit As String = "Y"
    Dim mCandelete As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"
    Dim mFormtext As String = ""
    ''' <summary>
    ''' Both run flags start as "N", unlike the permission flags above, so their mode is off by
    ''' default.
    ''' </summary>
    Dim mChkrundoc As String = "N"
    Dim mChkruntax As String = "N"
    Dim mChkLoop As Boolean = False
    ''' <summary>
    ''' A Decimal field with no initializer starts at 0.
    ''' </summary>
    Dim mCreditmoney As Decimal
    Dim mShowSN As Boolean = False
    Dim mShowFIFO As Boolean = False
    Dim mQR As String = ""
    Dim mQRName As String = ""
    ''' <summary>
    ''' mDigitalChk is typed Object but holds a boxed False, so comparisons on it are late-bound
    ''' rather than checked at compile time.
    ''' </summary>
    Dim mDigitalChk As Object = False
    ''' <summary>
    ''' mDsTemp has no initializer and stays Nothing until assigned, so it must be set before any
    ''' member is read from it.
    ''' </summary>
    Dim mDsTemp As DataSet
    ''' <summary>
    ''' User-facing Thai texts; mErrorMsg ends with a space so a reason can be appended directly
    ''' after it.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Dim mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Dim mDeleteMsg As String = "ต้องการยกเลิกข้อมูลนี้หรือไม่ ? "
    Dim mWarningMsg1 As String = "ไม่มีการป้อนเลขที่เอกสารโปรดตรวจสอบ !"
    Dim mWarningMsg2 As String = "ไม่มีการป้อนรายการสินค้าโปรดตรวจสอบ !"
    Dim mWarningMsg3 As String = "ไม่มีการป้อน Series สินค้าโปรดตรวจสอบ !"
    Dim mWarningMsg4 As String = "จำนวนเงินไม่เท่ากับจำนวนที่ชำระ โปรดตรวจสอบ !"
    Dim mWarningMsg5 As String = "จำนวน Series ไม่เท่ากัน โปรดตรวจสอบ !"
    Dim mWarningMsg6 As String = "ไม่มีการป้อนเลขที่ใบเสร็จโปรดตรวจสอบ ! "
    Dim mWarningMsg7 As String = "ไม่มีการป้อนรหัสลูกค้าโปรดตรวจสอบ ! "
    Dim mWarningMsg8 As String = "สินค้าไม่สามารถติดลบได้ โปรดตรวจสอบ ! "
    Dim mWarningMsg9 As String = "ลูกค้าเกินวงเงินเครดิต โปรดตรวจสอบ ! "
    Dim mWarningMsg10 As String = "เอกสารนี้มีการบันทึกข้อมูลในระบบลูกหนี้ โปรดตรวจสอบ !"
    Dim mWarningMsg11 As String = "ไม่สามารถทำรายการได้ เนื่องจากเอกสารนี้มีบันทึกข้อมูลการลดหนี้ !"
    Dim mWarningMsg12 As String = "ไม่สามารถทำรายการได้ เนื่องจากเอกสารนี้มีบันทึกข้อมูลการเพิ่มหนี้ !"
    Dim mWarningMsg13 As String = "ข้อมูลเอกสารนี้ ถูกใช้งานไปแล้ว ต้องการทำงานต่อไป หรือ ไม่ ?"
    Dim mWarningMsg14 As String = "ไม่มีการป้อน Lot Number สินค้าโปรดตรวจสอบ !"
    Dim mWarningMsg15 As String = "จำนวน Lot Number ไม่เท่ากัน โปรดตรวจสอบ !"
    Dim mWarningMsg16 As String = "จำนวนสินค้าใน Lot Number นี้ไม่พอ โปรดตรวจสอบ !"
    Dim mWarningMsg17 As String = "จำนวนสินค้าใน Lot Number ไม่ตรงกัน โปรดตรวจสอบ !"
    Dim mSaleMsg1 As String = "ขายสินค้าเงินสดให้ "
    Dim mSaleMsg2 As String = "ขายสินค้าเงินเชื่อให้ "
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูลซ้ำโปรดตรวจสอบ !"
    Dim mDupMsg2 As String = "ข้อมูลสินค้าซ้ำ ต้องการทำงานต่อ หรือไม่ !"
    Dim mSourcedoc As String = "Smart INV.NET Sale"
    Dim mDupTaxMsg As String = "ข้อมูลเลขที่ใบเสร็จซ้ำโปรดตรวจสอบ !"

    ''' <summary>
    ''' InitializeComponent must run first, because until it does every WithEvents control field is
    ''' Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
