' Holds the designer-side part of the payment form: its constructor, its disposal, and the fields
' for its WinForms and DevExpress controls. The class also sets the form's starting state: six
' permission flags, document-run flags, an empty temporary DataSet reference, and the Thai message
' texts it shows to users. The constructor builds the controls first, so every WithEvents field is
' filled before other code on the form runs. Dispose releases the component container before the
' base form tears itself down.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_arpay
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Calling InitializeComponent here creates and lays out the controls. Without it, every
    ''' WithEvents field below would stay Nothing and the first use would throw.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure MyBase.Dispose still runs if releasing the components
        ' throws, so the form's window handle is still freed.
        Try
            ' Components are released only when disposing is True, that is, on an explicit Dispose
            ' call rather than on finalization. The IsNot Nothing test covers a form whose
            ' container was never created.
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
    ''' WithEvents lets methods attach to these controls through Handles clauses. The Rp* repository
    ''' items are the in-place editors (calculator, date, text, button, check) that the grid columns
    ''' use for cell editing.
    ''' </summary>
    Friend WithEvents RpReduceitemmoney As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents Item As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BtnAddMoney As System.Windows.Forms.Button
    Friend WithEvents Receivemoney As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpPlusmoney As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents Paymoney As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpRemainmoney As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpTaxdoc As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RpReceivemoney As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpDateline As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents RpTotalmoney As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpTotalpayment As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpTotalcredit As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpPaymoney As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpTaxcostmoney As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents TxtPaymoney As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents BtnCalcPay As System.Windows.Forms.Button
    Friend WithEvents RpChkpay As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents LbAremail As System.Windows.Forms.Label
    Friend WithEvents TxtAremail As System.Windows.Forms.TextBox
    Friend WithEvents LbBranchcode As System.Windows.Forms.Label
    Friend WithEvents TxtBranchcode As System.Windows.Forms.TextBox
    Friend WithEvents LbTaxid As System.Windows.Forms.Label
    Friend WithEvents TxtTaxid As System.Windows.Forms.TextBox
    Friend WithEvents TxtRefarinvoice As System.Windows.Forms.TextBox
    Friend WithEvents LbRefarinvoice As System.Windows.Forms.Label
    Friend WithEvents BtnRefarinvoice As System.Windows.Forms.Button
    Friend WithEvents TabControlFHD As System.Windows.Forms.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents BtnCleartext As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtEndday As DevExpress.XtraEditors.DateEdit
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtBeginday As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LbSeektopic As System.Windows.Forms.Label
    Friend WithEvents BtnSeekarpay As System.Windows.Forms.Button
    Friend WithEvents TxtSeekarpay As System.Windows.Forms.TextBox
    Friend WithEvents GridControlSeekarpay As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewSeekarpay As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Days As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Docno As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Arname As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpSeekAmount As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents Totalreceivemoney As DevExpress.XtraGrid.Columns.GridColumn

    '@[In]  mCanopen As String เก็บสิทธิการเรียกดูข้อมูล
    '@[In]  mCanadd As String เก็บสิทธิการเพิ่มข้อมูล
    '@[In]  mCanedit As String เก็บสิทธิการแก้ไขข้อมูล
    '@[In]  mCandelete As String เก็บสิทธิการยกเลิกข้อมูล
    '@[In]  mCanprint As String เก็บสิทธิการพิมพ์เอกสาร
    '@[In]  mCandesign As String เก็บสิทธิการออกแบบเอกสาร
    Private mCanopen As String = "Y"
    ''' <summary>
    ''' Each right starts as "Y", so the form opens with view, add, edit, cancel, print and design
    ''' all granted unless something assigns a different value.
    ''' </summary>
    Private mCanadd As String = "Y"
    Private mCanedit As String = "Y"
    Private mCandelete As String = "Y"
    Private mCanprint As String = "Y"
    Private mCandesign As String = "Y"

    '@[In]  mFormtext As String เก็บค่าว่าฟอร์มที่เรียกใช้งานเป็นฟอร์มอะไร ที่อยู่ในระบบ
    Private mFormtext As String = ""

    '@[In]  mChkrundoc As String เก็บค่าระบบรันเอกสารอัตโนมัติ
    Dim mChkrundoc As String = "N"
    '@[In]  mChkLoop As Boolean เก็บค่าการรันเอกสารซ้ำ
    Dim mChkLoop As Boolean = False
    '@[In]  mDsTemp As DataSet เรียกใช้ dataset ชั่วคราว
    Dim mDsTemp As DataSet

    ''' <summary>
    ''' The account value starts empty until it is set.
    ''' </summary>
    Private mAracc As String = ""
    '@[In]  mErrorMsg As String ข้อความประมวลผลผิดพลาด
    Private mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    ''' <summary>
    ''' These three prompts ask the user to confirm saving, editing or cancelling a record.
    ''' </summary>
    Private mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Private mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Private mDeleteMsg As String = "ต้องการยกเลิกข้อมูลนี้หรือไม่ ? "
    ''' <summary>
    ''' These warnings cover a missing document number, an amount that differs from the amount paid,
    ''' a duplicate sale number (asking whether to continue), and a payment total to check.
    ''' </summary>
    Private mWarningMsg1 As String = "ไม่มีการป้อนเลขที่เอกสารโปรดตรวจสอบ !"
    Private mWarningMsg2 As String = "จำนวนเงินไม่เท่ากับจำนวนที่ชำระ โปรดตรวจสอบ !"
    Private mWarningMsg3 As String = "เลขที่การขายซ้ำ ต้องการทำงานต่อหรือไม่ !"
    Private mWarningMsg4 As String = "โปรดตรวจสอบยอดการชำระเงิน !"
    ''' <summary>
    ''' These messages report that no data was found, that the data is a duplicate, and that the
    ''' invoice data is a duplicate.
    ''' </summary>
    Private mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Private mDupMsg As String = "ข้อมูลซ้ำโปรดตรวจสอบ !"
    Private mDupMsg1 As String = "ข้อมูลใบแจ้งหนี้ซ้ำโปรดตรวจสอบ !"
    ''' <summary>
    ''' This means "received debt payment from" and is a prefix, so a customer name would follow it.
    ''' </summary>
    Private mARMsg As String = "รับชำระหนี้จาก"
    Private mSourcedoc As String = "Smart INV.NET Arpay"

End Class
