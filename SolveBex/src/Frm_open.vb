' Windows Forms form holding search controls: text boxes with seek buttons for an open code and a
' project code, a begin and end date range, and a DevExpress grid that lists results. The
' constructor builds these controls through InitializeComponent, and Dispose releases the
' designer's component container before the base form is disposed. Private fields hold permission
' flags, run-mode flags and the Thai-language prompt and warning texts.
Imports System.Data.SqlClient
Imports System.Math
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports DevExpress.Utils

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_open
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Calls InitializeComponent, which creates and lays out the controls declared below, so
    ''' nothing may read those fields before this call returns.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form's Dispose run even if releasing the component
        ' container throws.
        Try
            ' Components are released only on an explicit Dispose, where disposing is True, and
            ' only if the designer created a container.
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
    ''' WithEvents lets Handles clauses bind to these controls, so renaming or retyping one breaks
    ''' those bindings.
    ''' </summary>
    Friend WithEvents TxtOpencode As System.Windows.Forms.TextBox
    Friend WithEvents LbOpencode As System.Windows.Forms.Label
    Friend WithEvents BtnSeekOpencode As System.Windows.Forms.Button
    Friend WithEvents TxtProjectcode As System.Windows.Forms.TextBox
    Friend WithEvents LbProjectcode As System.Windows.Forms.Label
    Friend WithEvents BtnSeekProjectcode As System.Windows.Forms.Button
    Friend WithEvents LbPersoncode As System.Windows.Forms.Label
    Friend WithEvents LbPersonname As System.Windows.Forms.Label
    Friend WithEvents BtnQuickGen As System.Windows.Forms.Button
    Friend WithEvents BtnBarcode As System.Windows.Forms.Button
    Friend WithEvents BtnExport As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents LbOpendes As System.Windows.Forms.Label
    Friend WithEvents TabControlFHD As System.Windows.Forms.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents BtnCleartext As System.Windows.Forms.Button
    Friend WithEvents LbEndday As System.Windows.Forms.Label
    ''' <summary>
    ''' The begin and end days use DevExpress DateEdit controls rather than plain text boxes, so
    ''' their values are dates.
    ''' </summary>
    Friend WithEvents TxtEndday As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LbBeginday As System.Windows.Forms.Label
    Friend WithEvents TxtBeginday As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LbSeektopic As System.Windows.Forms.Label
    Friend WithEvents BtnSeekopen As System.Windows.Forms.Button
    Friend WithEvents TxtSeekopen As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The grid shows its rows through GridViewSeekopen with four columns, and RpSeekAmount is a
    ''' calculator editor that a column can use to show amounts.
    ''' </summary>
    Friend WithEvents GridControlSeekopen As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewSeekopen As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Days As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Docno As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Personname As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Totalall As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpSeekAmount As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit

    '-----------------Start Var Part-----------------'
    Private mCanopen As String = "Y"
    ''' <summary>
    ''' Like mCanopen, these permission flags are strings set to "Y", not Booleans, so any check
    ''' must compare text.
    ''' </summary>
    Private mCanadd As String = "Y"
    Private mCanedit As String = "Y"
    Private mCandelete As String = "Y"
    Private mCanprint As String = "Y"
    Private mCandesign As String = "Y"
    Private mFormtext As String = ""
    ''' <summary>
    ''' These run flags are strings that start as "N".
    ''' </summary>
    Private mChkrundoc As String = "N"
    Private mChkruntax As String = "N"

    ''' <summary>
    ''' These Boolean flags start False, and mCreditmoney starts at 0 because it has no initialiser.
    ''' </summary>
    Private mChkLoop As Boolean = False
    Private mShowSN As Boolean = False
    Private mCreditmoney As Decimal
    Private mShowFIFO As Boolean = False


    'Alert Part'
    Private mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    ''' <summary>
    ''' mErrorMsg ends in a space so a reason can be appended after it, while these three strings
    ''' are yes-or-no confirmation questions for save, edit and cancel.
    ''' </summary>
    Private mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Private mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Private mDeleteMsg As String = "ต้องการยกเลิกข้อมูลนี้หรือไม่ ? "

    ''' <summary>
    ''' The numbered warnings cover a missing document number, items, series or lot numbers, amounts
    ''' that do not match, negative stock and a finished export.
    ''' </summary>
    Private mWarningMsg1 As String = "ไม่มีการป้อนเลขที่เอกสารโปรดตรวจสอบ !"
    Private mWarningMsg2 As String = "ไม่มีการป้อนรายการสินค้าโปรดตรวจสอบ !"
    Private mWarningMsg3 As String = "ไม่มีการป้อน Series สินค้าโปรดตรวจสอบ !"
    Private mWarningMsg4 As String = "จำนวนเงินไม่เท่ากับจำนวนที่ชำระ โปรดตรวจสอบ !"
    Private mWarningMsg5 As String = "จำนวน Series ไม่เท่ากัน โปรดตรวจสอบ !"
    Private mWarningMsg6 As String = "ไม่มีการป้อนเหตุผลการเบิก โปรดตรวจสอบ ! "
    Private mWarningMsg7 As String = "สินค้าไม่สามารถติดลบได้ โปรดตรวจสอบ ! "
    Private mWarningMsg8 As String = "Export ข้อมูลสำเร็จแล้ว"
    Private mWarningMsg9 As String = "ไม่มีการป้อน Lot Number สินค้าโปรดตรวจสอบ !"
    Private mWarningMsg10 As String = "จำนวน Lot Number ไม่เท่ากัน โปรดตรวจสอบ !"
    Private mWarningMsg11 As String = "จำนวนสินค้าใน Lot Number นี้ไม่พอ โปรดตรวจสอบ !"
    Private mWarningMsg12 As String = "จำนวนสินค้าใน Lot Number ไม่ตรงกัน โปรดตรวจสอบ !"
    Private mWarningMsg13 As String = "เป็นสินค้า Lot ไม่สามารถแก้ไขข้อมูลได้ โปรดตรวจสอบ !"

    ''' <summary>
    ''' The not-found message is shown when a lookup returns nothing.
    ''' </summary>
    Private mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"

    ''' <summary>
    ''' mDupMsg reports duplicate data, while mDupMsg2 asks whether to continue despite a duplicate
    ''' item.
    ''' </summary>
    Private mDupMsg As String = "ข้อมูลซ้ำโปรดตรวจสอบ !"
    Private mDupMsg2 As String = "ข้อมูลสินค้าซ้ำ ต้องการทำงานต่อ หรือไม่ !"


    '-----------------End Var Part-----------------'
End Class
