' A Windows Forms window for withholding-tax records, with nine numbered date rows, reference and
' branch inputs, and a search tab that filters a grid by text and by begin and end dates. Dispose
' releases the designer's component container and then the base form. The form also keeps string
' flags (default "Y") that gate open, add, edit, delete, print and design actions. Its Thai
' message strings hold a shared error prefix, confirmation prompts and warnings.
Imports MySql.Data.MySqlClient
Imports DevExpress.Utils.Drawing
Imports DevExpress.Utils
Imports DevExpress.XtraPrinting

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_holdtax
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every WithEvents control field starts as Nothing, so InitializeComponent has to run first,
    ''' before any code reads a control or any of its events is wired.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if disposing the component container throws,
        ' so the form's own handle and controls are still released.
        Try
            ' The container is disposed only when disposing is True, which means a Dispose call
            ' and not finalization. It is also skipped when the container was never created and is
            ' still Nothing.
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
    ''' Controls come in numbered groups 9 down to 1. Each group is a date label, a DateEdit and an
    ''' amount label, so any change to one row should be repeated in the other eight.
    ''' </summary>
    Friend WithEvents LbMoney9 As System.Windows.Forms.Label
    Friend WithEvents TxtDay9 As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LbDay9 As System.Windows.Forms.Label
    Friend WithEvents LbMoney8 As System.Windows.Forms.Label
    Friend WithEvents TxtDay8 As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LbDay8 As System.Windows.Forms.Label
    Friend WithEvents LbMoney7 As System.Windows.Forms.Label
    Friend WithEvents TxtDay7 As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LbDay7 As System.Windows.Forms.Label
    Friend WithEvents LbMoney6 As System.Windows.Forms.Label
    Friend WithEvents TxtDay6 As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LbDay6 As System.Windows.Forms.Label
    Friend WithEvents LbMoney5 As System.Windows.Forms.Label
    Friend WithEvents TxtDay5 As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LbDay5 As System.Windows.Forms.Label
    Friend WithEvents LbMoney4 As System.Windows.Forms.Label
    Friend WithEvents TxtDay4 As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LbDay4 As System.Windows.Forms.Label
    Friend WithEvents LbMoney3 As System.Windows.Forms.Label
    Friend WithEvents TxtDay3 As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LbDay3 As System.Windows.Forms.Label
    Friend WithEvents LbMoney2 As System.Windows.Forms.Label
    Friend WithEvents TxtDay2 As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LbDay2 As System.Windows.Forms.Label
    Friend WithEvents LbMoney1 As System.Windows.Forms.Label
    Friend WithEvents TxtDay1 As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LbDay1 As System.Windows.Forms.Label
    Friend WithEvents TxtBranchcodeap As System.Windows.Forms.TextBox
    Friend WithEvents LbBranchap As System.Windows.Forms.Label
    Friend WithEvents BtnSeekcode As System.Windows.Forms.Button
    Friend WithEvents TxtApaddr2 As System.Windows.Forms.TextBox
    Friend WithEvents BtnSeekref As System.Windows.Forms.Button
    Friend WithEvents TxtRefdoc As System.Windows.Forms.TextBox
    Friend WithEvents LbRefdoc As System.Windows.Forms.Label
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents TabControlFHD As System.Windows.Forms.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents BtnCleartext As System.Windows.Forms.Button
    Friend WithEvents LbEndday As System.Windows.Forms.Label
    Friend WithEvents TxtEndday As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LbBeginday As System.Windows.Forms.Label
    Friend WithEvents TxtBeginday As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LbSeektopic As System.Windows.Forms.Label
    Friend WithEvents BtnSeekardeposit As System.Windows.Forms.Button
    Friend WithEvents TxtSeekholdtax As System.Windows.Forms.TextBox
    Friend WithEvents GridControlSeekholdtax As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewSeekholdtax As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Days As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Docno As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Apname As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Totaltax As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' A calculator editor kept in the grid's repository, declared apart from the columns so that
    ''' it can be shared as an in-place editor for amount cells.
    ''' </summary>
    Friend WithEvents RpSeekAmount As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit

    ''' <summary>
    ''' A document-number flag that holds the text "Y" or "N" rather than a Boolean, so any check
    ''' must compare the string exactly.
    ''' </summary>
    Private mChkrundoc As String = "N"
    ''' <summary>
    ''' Defaults to 0 until it is set.
    ''' </summary>
    Private mItem As Integer


    ''' <summary>
    ''' All six permission flags default to "Y", so every action stays allowed unless something sets
    ''' a flag to another value.
    ''' </summary>
    Private mCanopen As String = "Y"
    Private mCanadd As String = "Y"
    Private mCanedit As String = "Y"
    Private mCandelete As String = "Y"
    Private mCanprint As String = "Y"
    Private mCandesign As String = "Y"
    Private mFormtext As String = ""

    ''' <summary>
    ''' This one ends in a trailing space, so it reads as a prefix with the reason text added after
    ''' it.
    ''' </summary>
    Private mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Private mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Private mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Private mDeleteMsg As String = "ต้องการยกเลิกข้อมูลนี้หรือไม่ ? "
    Private mWarningMsg1 As String = "ไม่มีการป้อนเลขที่เอกสารโปรดตรวจสอบ !"

    ''' <summary>
    ''' Not-found, report-not-found and duplicate warnings, each ending with a request to check the
    ''' input.
    ''' </summary>
    Private mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Private mNotFoundMsg2 As String = "ไม่พบข้อมูลที่ต้องการรายงานโปรดตรวจสอบ ! "
    Private mDupMsg As String = "ข้อมูลซ้ำโปรดตรวจสอบ !"
End Class
