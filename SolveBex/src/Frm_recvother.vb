' Holds the form's designer-managed component container, its control references, and the
' per-instance flags and message texts that the other parts of this partial class share. Dispose
' releases the container's components only on an explicit dispose, then always passes control to
' the base Form's Dispose. Every field here starts at its declared default each time a form is
' constructed. The constructor runs InitializeComponent before anything else, so the WithEvents
' control fields are populated before other code uses them.
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Columns
Imports Microsoft.Office.Interop

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_recvother
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure MyBase.Dispose still runs even if disposing the components
        ' throws.
        Try
            ' components is Nothing when the designer added no components. When disposing is False
            ' the call comes from finalization, and managed objects are left alone.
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
    ''' Declaring the controls WithEvents lets Handles clauses bind to them, and assigning a new
    ''' object to one of these fields moves its handlers to that object.
    ''' </summary>
    Friend WithEvents TxtOpendes As System.Windows.Forms.TextBox
    Friend WithEvents TxtOpencode As System.Windows.Forms.TextBox
    Friend WithEvents LbOpencode As System.Windows.Forms.Label
    Friend WithEvents BtnSeekOpencode As System.Windows.Forms.Button
    Friend WithEvents TxtProjectcode As System.Windows.Forms.TextBox
    Friend WithEvents LbProjectcode As System.Windows.Forms.Label
    Friend WithEvents BtnSeekProjectcode As System.Windows.Forms.Button
    Friend WithEvents BtnQuickGen As System.Windows.Forms.Button
    Friend WithEvents BtnBarcode As System.Windows.Forms.Button
    Friend WithEvents BtnImport As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TabControlFHD As System.Windows.Forms.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents BtnCleartext As System.Windows.Forms.Button
    Friend WithEvents LbEndday As System.Windows.Forms.Label
    Friend WithEvents TxtEndday As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LbBeginday As System.Windows.Forms.Label
    Friend WithEvents TxtBeginday As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LbSeektopic As System.Windows.Forms.Label
    Friend WithEvents BtnSeekrecvother As System.Windows.Forms.Button
    Friend WithEvents TxtSeekrecvother As System.Windows.Forms.TextBox
    Friend WithEvents GridControlSeekrecvother As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewSeekrecvother As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Days As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Docno As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Personname As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Totalall As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpSeekAmount As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit

    ''' <summary>
    ''' Permission flags are "Y"/"N" strings rather than Booleans, and they all start as "Y".
    ''' </summary>
    Private mCanopen As String = "Y"
    Private mCanadd As String = "Y"
    Private mCanedit As String = "Y"
    Private mCandelete As String = "Y"
    Private mCanprint As String = "Y"
    Private mCandesign As String = "Y"
    Private mFormtext As String = ""
    ''' <summary>
    ''' This flag uses the same "Y"/"N" string convention but starts as "N".
    ''' </summary>
    Private mChkrundoc As String = "N"
    ''' <summary>
    ''' These Boolean switches all start as False.
    ''' </summary>
    Private mChkLoop As Boolean = False
    Private mShowSN As Boolean = False
    Private mShowFIFO As Boolean = False

    ''' <summary>
    ''' mErrorMsg ends with a space, so any text appended after it stays separated from it.
    ''' </summary>
    Private mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Private mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Private mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Private mDeleteMsg As String = "ต้องการยกเลิกข้อมูลนี้หรือไม่ ? "
    Private mWarningMsg1 As String = "ไม่มีการป้อนเลขที่เอกสารโปรดตรวจสอบ !"
    Private mWarningMsg2 As String = "ไม่มีการป้อนรายการสินค้าโปรดตรวจสอบ !"
    Private mWarningMsg3 As String = "ไม่มีการป้อน Series สินค้าโปรดตรวจสอบ !"
    Private mWarningMsg4 As String = "จำนวน Series ไม่เท่ากัน โปรดตรวจสอบ !"
    Private mWarningMsg5 As String = "มี Serial number ซ้ำกับที่มีในสต๊อก โปรดตรวจสอบ !"
    Private mWarningMsg6 As String = "ไม่สามารถนำเข้าข้อมูลได้ เนื่องจากกำลังอยู่ในสถานะแก้ไขข้อมูล "
    Private mWarningMsg7 As String = "ไม่มีการป้อน Lot Number สินค้าโปรดตรวจสอบ !"
    Private mWarningMsg8 As String = "จำนวน Lot Number ไม่เท่ากัน โปรดตรวจสอบ !"
    Private mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Private mDupMsg As String = "ข้อมูลซ้ำโปรดตรวจสอบ !"
    Private mDupMsg2 As String = "ข้อมูลสินค้าซ้ำ ต้องการทำงานต่อ หรือไม่ !"
    Private mDupImport As String = "ข้อมูลนี้ได้ทำการ Import ข้อมูลแล้ว ต้องการทำงานต่อหรือไม่ ?"
    ''' <summary>
    ''' These fields have no initializer, so the two strings start as Nothing rather than empty and
    ''' the row count starts at 0.
    ''' </summary>
    Private mNamedialog As String
    Private mNamesheet As String
    Private mCountrow_excel As Integer

    ''' <summary>
    ''' A Dim at class level is Private, and these two start as String.Empty, not Nothing.
    ''' </summary>
    Dim path As String = String.Empty
    Dim fileN As String = String.Empty

    ''' <summary>
    ''' InitializeComponent has to come first, because the WithEvents control fields stay Nothing
    ''' until it creates the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
