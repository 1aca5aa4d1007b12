' Declares the designer-managed half of a Windows Forms window whose controls include a tab page,
' date editors, a search text box and button, and a DevExpress grid with its view, columns and a
' calculator editor. The constructor builds these controls through InitializeComponent. Dispose
' releases the designer's component container. The class also holds per-form settings: "Y"/"N"
' permission flags, run flags, a loop flag, and the Thai confirmation and warning texts shown to
' the user.
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient
Imports DevExpress.XtraPrinting
Imports System.Drawing.Printing
Imports DevExpress.XtraGrid.Columns

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_transfer
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if releasing the components throws.
        Try
            ' Managed components are released only on an explicit Dispose (disposing True), not
            ' from the finalizer; components stays Nothing when no designer component needed a
            ' container.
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
    ''' WithEvents lets handler methods bind to these controls through Handles clauses.
    ''' </summary>
    Friend WithEvents BtnBarcode As System.Windows.Forms.Button
    Friend WithEvents TabControlFHD As System.Windows.Forms.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents BtnCleartext As System.Windows.Forms.Button
    Friend WithEvents LbEndday As System.Windows.Forms.Label
    Friend WithEvents TxtEndday As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LbBeginday As System.Windows.Forms.Label
    Friend WithEvents TxtBeginday As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LbSeektopic As System.Windows.Forms.Label
    Friend WithEvents BtnSeektransfer As System.Windows.Forms.Button
    Friend WithEvents TxtSeektransfer As System.Windows.Forms.TextBox
    Friend WithEvents GridControlSeektransfer As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewSeektransfer As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Days As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Docno As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Personname As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' A repository item is an editor definition that grid columns reference, not a control placed
    ''' on the form.
    ''' </summary>
    Friend WithEvents RpSeekAmount As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents Refstcarditem As DevExpress.XtraGrid.Columns.GridColumn

    ''' <summary>
    ''' Permission flags are stored as "Y"/"N" text, and every one starts as "Y".
    ''' </summary>
    Private mCanopen As String = "Y"
    Private mCanadd As String = "Y"
    Private mCanedit As String = "Y"
    Private mCandelete As String = "Y"
    Private mCanprint As String = "Y"
    Private mCandesign As String = "Y"
    Private mFormtext As String = ""

    ''' <summary>
    ''' These flags start off: both text flags as "N" and the loop flag as False.
    ''' </summary>
    Private mChkrundoc As String = "N"
    Private mChkruntax As String = "N"
    Private mChkLoop As Boolean = False


    ''' <summary>
    ''' The error prefix ends with a space so a reason can be appended directly after it.
    ''' </summary>
    Private mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Private mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Private mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Private mDeleteMsg As String = "ต้องการยกเลิกข้อมูลนี้หรือไม่ ? "
    ''' <summary>
    ''' The numbered warnings are Thai texts covering missing input, negative or invalid quantities,
    ''' identical warehouses and duplicate or short SN/Lot data.
    ''' </summary>
    Private mWarningMsg1 As String = "ไม่มีการป้อนเลขที่เอกสารโปรดตรวจสอบ !"
    Private mWarningMsg2 As String = "ไม่มีการป้อนคลังสินค้า โปรดตรวจสอบ !"
    Private mWarningMsg3 As String = "สินค้าไม่สามารถติดลบได้ โปรดตรวจสอบ ! "
    Private mWarningMsg4 As String = "สินค้าไม่สามารถป้อนจำนวนได้ โปรดตรวจสอบ ! "
    Private mWarningMsg5 As String = "ไม่มีการป้อนจำนวนสินค้า โปรดตรวจสอบ ! "
    Private mWarningMsg6 As String = "คลังสินค้าเหมือนกัน โปรดตรวจสอบ ! "
    Private mWarningMsg7 As String = "ข้อมูล SN/Lot No. ซ้ำ โปรดตรวจสอบ !"
    Private mWarningMsg8 As String = "จำนวนสินค้าใน Lot นี้ไม่พอ โปรดตรวจสอบ !"
    Private mWarningMsg9 As String = "ข้อมูลอ้างถึง Lot No. ซ้ำไม่สามารถโอนซ้ำได้ โปรดตรวจสอบ !"

    Private mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Private mDupMsg As String = "ข้อมูลซ้ำโปรดตรวจสอบ !"
    Private mDupMsg2 As String = "ข้อมูลสินค้าซ้ำ ต้องการทำงานต่อหรือไม่ !"

    ''' <summary>
    ''' InitializeComponent must run first so every WithEvents control exists before the form is
    ''' used.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
