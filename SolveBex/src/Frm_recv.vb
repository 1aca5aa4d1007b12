' Holds part of a Windows Forms class: a constructor that builds the designer controls, disposal
' of the designer component container, and form-level fields with permission flags, option
' switches and Thai message text. The fields are private instance state, set here only to their
' defaults.
Imports MySql.Data.MySqlClient
Imports System.Management
Imports VB = Microsoft.VisualBasic
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_recv
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run before any code touches the form's controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base class dispose even if disposing the components throws.
        Try
            ' Components are disposed only on an explicit Dispose call, not during finalization,
            ' and are skipped when no container was created.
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
    ''' Each permission flag is a "Y" string rather than a Boolean, and all of them start as "Y".
    ''' </summary>
    Dim mCanopen As String = "Y", mCanadd As String = "Y", mCanedit As String = "Y", mCandelete As String = "Y", mCanprint As String = "Y", mCandesign As String = "Y"
    Dim mFormtext As String = ""
    ''' <summary>
    ''' Unlike the "Y" permission flags, this string flag starts as "N".
    ''' </summary>
    Dim mChkrundoc As String = "N"
    Dim mChkLoop As Boolean = False
    Dim mShowSN As Boolean = False
    Dim mShowFIFO As Boolean = False
    ''' <summary>
    ''' Declared As Object, so it holds a boxed Boolean False, not a typed Boolean.
    ''' </summary>
    Dim mDigitalChk As Object = False
    Dim mDsTemp As DataSet
    ''' <summary>
    ''' The error prefix and the confirmation prompts that follow are fixed Thai strings in
    ''' user-facing wording.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Dim mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Dim mDeleteMsg As String = "ต้องการยกเลิกข้อมูลนี้หรือไม่ ? "
    ''' <summary>
    ''' The numbered warnings are separate fields, each with its own Thai text.
    ''' </summary>
    Dim mWarningMsg1 As String = "ไม่มีการป้อนเลขที่เอกสารโปรดตรวจสอบ !"
    Dim mWarningMsg2 As String = "ไม่มีการป้อนรายการสินค้าโปรดตรวจสอบ !"
    Dim mWarningMsg3 As String = "ไม่มีการป้อน Series สินค้าโปรดตรวจสอบ !"
    Dim mWarningMsg4 As String = "จำนวนเงินไม่เท่ากับจำนวนที่ชำระ โปรดตรวจสอบ !"
    Dim mWarningMsg5 As String = "จำนวน Series ไม่เท่ากัน โปรดตรวจสอบ !"
    Dim mWarningMsg6 As String = "ไม่มีการป้อนรหัสผู้จำหน่าย โปรดตรวจสอบ ! "
    Dim mWarningMsg7 As String = "เกินวงเงินเครดิต โปรดตรวจสอบ ! "
    Dim mWarningMsg8 As String = "เอกสารมีการบันทึกในระบบเจ้าหนี้ โปรดตรวจสอบ ! "
    Dim mWarningMsg9 As String = "ไม่สามารถทำรายการได้ เนื่องจากเอกสารนี้มีบันทึกข้อมูลการลดหนี้ !"
    Dim mWarningMsg10 As String = "ไม่สามารถทำรายการได้ เนื่องจากเอกสารนี้มีบันทึกข้อมูลการเพิ่มหนี้ !"
    Dim mWarningMsg11 As String = "ข้อมูลเอกสารนี้ ถูกใช้งานไปแล้ว ต้องการทำงานต่อไป หรือ ไม่ ?"
    Dim mWarningMsg12 As String = "ไม่มีการป้อน Lot Number สินค้าโปรดตรวจสอบ !"
    Dim mWarningMsg13 As String = "จำนวน Lot Number ไม่เท่ากัน โปรดตรวจสอบ !"
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูลซ้ำโปรดตรวจสอบ !"
    Dim mDupMsg2 As String = "ข้อมูลสินค้าซ้ำ ต้องการทำงานต่อ หรือไม่ !"
    Dim mBuyMsg1 As String = "ซื้อสดจาก "
    Dim mBuyMsg2 As String = "ซื้อเชื่อจาก "
    ''' <summary>
    ''' A fixed text label stored in a form field.
    ''' </summary>
    Dim mSourcedoc As String = "Smart INV.NET Recv"

End Class
