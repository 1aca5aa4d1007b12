' Windows Forms designer partial for the form: it holds the DevExpress grid column and editor
' fields, per-form permission flags, and Thai user-message strings, and its constructor runs the
' designer setup. Dispose frees the component container before the base form.
#Region "Import"
#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_ardeposit
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if releasing the components throws.
        Try
            ' When disposing is False, the call comes from finalization, so managed components are
            ' left alone; components is Nothing when the designer registered none.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ''' <summary>
    ''' Container for designer-created components; it is released in Dispose.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Part As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Deposit As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpDeposit As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemComboBox1 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents GridView3 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LbComments As System.Windows.Forms.Label

#Region "Varible"

    ''' <summary>
    ''' Permissions are stored as "Y"/"N" strings, not Booleans, and every one defaults to granted.
    ''' </summary>
    Dim mCanopen As String = "Y"                    ' ให้สิทธิ์เปิดแบบฟอร์ม
    Dim mCanadd As String = "Y"                     ' ให้สิทธิ์เพิ่มข้อมูล
    Dim mCanedit As String = "Y"                    ' ให้สิทธิ์แก้ไขข้อมูล
    Dim mCandelete As String = "Y"                  ' ให้สิทธิ์ลบข้อมูล
    Dim mCanprint As String = "Y"                   ' ให้สิทธิ์พิมพ์รายงาน
    Dim mCandesign As String = "Y"                  ' ให้สิทธิ์ออกแบบรายงาน
    Dim mFormtext As String = ""                    ' Title Form
    ''' <summary>
    ''' Unlike the permission flags, the running-number check defaults to "N".
    ''' </summary>
    Dim mChkrundoc As String = "N"                  ' ตัวแปรตรวจสอบการรัน Running No.
    Dim mChkLoop As Boolean = False

    ' Message for User
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Dim mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Dim mDeleteMsg As String = "ต้องการลบข้อมูลนี้หรือไม่ ? "
    Dim mWarningMsg1 As String = "ไม่มีการป้อนเลขที่เอกสารโปรดตรวจสอบ !"
    Dim mWarningMsg2 As String = "จำนวนเงินไม่เท่ากับจำนวนที่ชำระ โปรดตรวจสอบ !"
    Dim mWarningMsg3 As String = "ไม่มีการป้อนรายละเอียดการชำระ โปรดตรวจสอบ !"
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"

#End Region

    ''' <summary>
    ''' The WithEvents control fields start as Nothing, so they are usable only after
    ''' InitializeComponent runs here.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
