' Designer half of a partial form laying out a search label, a search text box, seek and
' clear-text buttons, and a DevExpress grid whose Totalcreditmoney column edits through a
' calculator repository item. It also holds "Y"/"N" permission flags and Thai message texts, for
' use by code elsewhere in the class.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_arcard
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets the other part of the partial class attach handlers to these controls with
    ''' Handles clauses.
    ''' </summary>
    Friend WithEvents LbSeektopic As System.Windows.Forms.Label
    Friend WithEvents BtnSeek As System.Windows.Forms.Button
    Friend WithEvents TxtSeekarcard As System.Windows.Forms.TextBox
    Friend WithEvents GridControlSeekarcard As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewSeekarcard As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Arcode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Arname As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Totalcreditmoney As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpTotalcreditmoney As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents BtnCleartext As System.Windows.Forms.Button

    ''' <summary>
    ''' Flags are "Y"/"N" strings, all starting at "Y", so each action is allowed until changed;
    ''' mChkLoop alone is Boolean.
    ''' </summary>
    Private mCanopen As String = "Y"
    Private mCanadd As String = "Y"
    Private mCanedit As String = "Y"
    Private mCandelete As String = "Y"
    Private mCanprint As String = "Y"
    Private mCandesign As String = "Y"
    Private mFormtext As String = ""
    Private mChkrundoc As String = "N"
    Private mChkLoop As Boolean = False
    Private mShowall As String = "Y"

    ''' <summary>
    ''' mErrorMsg ends with "because", so a reason is appended; the next three ask to confirm save,
    ''' edit or cancel.
    ''' </summary>
    Private mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Private mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Private mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Private mDeleteMsg As String = "ต้องการยกเลิกข้อมูลนี้หรือไม่ ? "
    Private mWarningMsg1 As String = "ไม่มีการป้อนเลขที่เอกสารโปรดตรวจสอบ !"
    Private mWarningMsg2 As String = "ไม่มีการป้อนรายการสินค้าโปรดตรวจสอบ !"
    Private mWarningMsg3 As String = "จำนวนเงินไม่เท่ากับจำนวนที่ชำระ โปรดตรวจสอบ !"
    Private mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Private mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"
    Private mDupMsg2 As String = "ข้อมูลสินค้าซ้ำ ต้องการลบข้อมูลนี้หรือไม่ !"

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base form dispose even if disposing components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
