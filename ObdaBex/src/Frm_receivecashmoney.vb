' Declares the controls and running payment state of a form for taking payment on a sale, with
' buttons for each payment type, a grid of payment rows, a calculator, two print documents and a
' timer. The constructor builds the controls through InitializeComponent, and Dispose releases the
' component container before the base form is disposed.
Imports MySql.Data.MySqlClient
Imports System.IO.Ports
Imports System.Threading

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_receivecashmoney
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handler methods attach to these controls' events through Handles clauses.
    ''' </summary>
    Friend WithEvents BtnCredit As System.Windows.Forms.Button
    Friend WithEvents LbTotalmoney As System.Windows.Forms.Label
    Friend WithEvents BtnCash As System.Windows.Forms.Button
    Friend WithEvents BtnCheque As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnDel As System.Windows.Forms.Button
    Friend WithEvents BtnTrans As System.Windows.Forms.Button
    Friend WithEvents BtnClosesale As System.Windows.Forms.Button
    Friend WithEvents BtnOpencashdrawer As System.Windows.Forms.Button
    Friend WithEvents BtnPrintbill As System.Windows.Forms.Button
    Friend WithEvents BtnOther As System.Windows.Forms.Button
    Friend WithEvents LbChangemoney As System.Windows.Forms.Label
    Friend WithEvents LbTotalrecivemoney As System.Windows.Forms.Label
    Friend WithEvents TxtChangemoney As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TxtRecvmoney As System.Windows.Forms.TextBox
    Friend WithEvents TxtTotalmoney As System.Windows.Forms.TextBox
    Friend WithEvents Calc As Infragistics.Win.UltraWinEditors.UltraWinCalc.UltraCalculator
    Friend WithEvents BtnUp As System.Windows.Forms.Button
    Friend WithEvents BtnDown As System.Windows.Forms.Button
    Friend WithEvents LabelDocno As System.Windows.Forms.Label
    Friend WithEvents LabelTaxdoc As System.Windows.Forms.Label
    Friend WithEvents GridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Item As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Paytype As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Part As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Accnumber As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Accdays As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Cashmoney As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LabelTaxtype As System.Windows.Forms.Label
    Friend WithEvents LabelPersonname As System.Windows.Forms.Label
    Friend WithEvents LabelPersoncode As System.Windows.Forms.Label
    ''' <summary>
    ''' Two separate PrintDocument objects, so each can have its own PrintPage output.
    ''' </summary>
    Friend WithEvents PrintBillSlip As System.Drawing.Printing.PrintDocument
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handler may update controls
    ''' directly.
    ''' </summary>
    Friend WithEvents TimerCalc As System.Windows.Forms.Timer
    Friend WithEvents Acccode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents PrintOpencash As System.Drawing.Printing.PrintDocument
    Friend WithEvents LbMemberscore As System.Windows.Forms.Label

    ''' <summary>
    ''' Thai message texts: a prefix meaning the data could not be handled because of a reason
    ''' appended after it, then "no data to print", "cannot close the sale because no payment is
    ''' recorded" and "amount is not complete, cannot close the sale".
    ''' </summary>
    Private mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Private mNoDataMsg As String = "ไม่พบข้อมูลที่ต้องการพิมพ์ โปรดตรวจสอบ ! "
    Private mClosesaleMsg As String = "ไม่สามารถปิดการขายเนื่องจากยังไม่มีบันทึกการรับเงิน โปรดตรวจสอบ !"
    Private mMoneyMsg As String = "จำนวนเงินไม่ครบ ไม่สามารถปิดการขายโปรดตรวจ !"
    'รวมรับเงิน
    Private mTotalreceivemoney As Decimal = 0

    'รวมเงินแยกแต่ละประเภท
    Private mTotalreceiveall As Decimal = 0

    'ยอดเงินทอน
    Private mChangemoney As Decimal = 0

    'เช็คการเปิดลิ้นชัก
    Private mChkOpencashdrawer As Boolean = True

    ''' <summary>
    ''' Both strings start empty and the flag starts True until something assigns them.
    ''' </summary>
    Private mQR As String = ""
    Private mQRName As String = ""
    Private mChkCalc As Boolean = True

    ''' <summary>
    ''' Every control field stays Nothing until InitializeComponent runs, so no control may be
    ''' touched before this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block runs the base Dispose even if disposing the components throws.
        Try
            ' The components container is only released on an explicit Dispose, not on the
            ' finalizer path, and only if it was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
