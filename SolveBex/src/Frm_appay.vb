' Windows Forms designer class for a form whose controls include DevExpress grid columns, in-cell
' repository editors, date range pickers, a search box and payment entry controls. The constructor
' builds every control through InitializeComponent, and Dispose releases the components container
' that holds them. Besides the controls, the class holds per-form permission flags as "Y"/"N"
' strings, a few working values, and Thai prompt and warning texts for message boxes.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_appay
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run first, because until it does every WithEvents control field
    ''' below is Nothing and any handler or property access on them would fail.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the components container
        ' throws.
        Try
            ' Owned components are released only on an explicit Dispose (disposing True), not from
            ' finalization, and only if a container was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs last so the base Form tears down its handle and child controls after the
            ' components this class owns are gone.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Rp fields are DevExpress repository items, meaning editor definitions that grid columns use
    ''' to draw and edit cells. Declaring them WithEvents lets handlers attach through Handles
    ''' clauses.
    ''' </summary>
    Friend WithEvents RpReduceitemmoney As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents Item As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BtnAddMoney As System.Windows.Forms.Button
    Friend WithEvents Netpay As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpPlusmoney As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents Paymoney As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpRemainmoney As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpTaxdoc As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RpNetpay As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpDateline As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents RpTotalmoney As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpTotalpayment As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpTotalcredit As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpPaymoney As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpTaxcostmoney As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents TxtPaymoney As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents BtnCalcPay As System.Windows.Forms.Button
    Friend WithEvents RpChkpay As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents LbApemail As System.Windows.Forms.Label
    Friend WithEvents TxtApemail As System.Windows.Forms.TextBox
    Friend WithEvents LbBranchcode As System.Windows.Forms.Label
    Friend WithEvents TxtBranchcode As System.Windows.Forms.TextBox
    Friend WithEvents LbTaxid As System.Windows.Forms.Label
    Friend WithEvents TxtTaxid As System.Windows.Forms.TextBox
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
    ''' GridViewSeekappay is the view shown inside this grid control, and Days, Docno, Apname and
    ''' Totalnetpay are its columns.
    ''' </summary>
    Friend WithEvents GridControlSeekappay As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewSeekappay As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Days As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Docno As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Apname As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Totalnetpay As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpSeekAmount As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit

    ''' <summary>
    ''' Permission flags are strings compared against "Y", not Booleans, and all default to allowing
    ''' the action until changed.
    ''' </summary>
    Dim mCanopen As String = "Y"
    Dim mCanadd As String = "Y"
    Dim mCanedit As String = "Y"
    Dim mCandelete As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"
    Dim mFormtext As String = ""
    ''' <summary>
    ''' Unlike the permission flags, this flag starts at "N".
    ''' </summary>
    Dim mChkrundoc As String = "N"
    Dim mChkLoop As Boolean = False
    ''' <summary>
    ''' Stays Nothing until a DataSet is assigned, so reading it before then raises
    ''' NullReferenceException.
    ''' </summary>
    Dim mDsTemp As DataSet
    Dim mApacc As String = ""

    ''' <summary>
    ''' Prompt and warning texts live in fields, so every message box that uses one shows the same
    ''' wording.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "   '------ข้อความเมื่อไม่สำเร็จ
    Dim mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "      '------ข้อความก่อนการบันทึกข้อมูล
    Dim mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "    '------ข้อความก่อนการแก้ไขข้อมูล
    Dim mDeleteMsg As String = "ต้องการยกเลิกข้อมูลนี้หรือไม่ ? "  '------ข้อความก่อนการลบข้อมูล

    Dim mWarningMsg1 As String = "ไม่มีการป้อนเลขที่เอกสารโปรดตรวจสอบ !"
    Dim mWarningMsg3 As String = "จำนวนเงินไม่เท่ากับจำนวนที่ชำระ โปรดตรวจสอบ !"
    Dim mWarningMsg4 As String = "เลขที่การรับสินค้าซ้ำ ต้องการทำงานต่อหรือไม่ !"
    Dim mWarningMsg5 As String = "โปรดตรวจสอบยอดการชำระเงิน !"
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูลซ้ำโปรดตรวจสอบ !"
    Dim mDupMsg2 As String = "ข้อมูลสินค้าซ้ำ ต้องการลบข้อมูลนี้หรือไม่ !"
    Dim mAPMsg As String = "ชำระหนี้ให้"

    Dim mSourcedoc As String = "Smart INV.NET Appay"
End Class
