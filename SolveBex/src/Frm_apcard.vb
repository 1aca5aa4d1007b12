' Designer half of a partial Windows Form that lays out a tabbed search area: a display-condition
' combo box, a search text box with search and clear buttons, and a DevExpress grid with code,
' name and credit-money total columns, the total using a calculator editor. The constructor calls
' InitializeComponent, Dispose releases the components container before base disposal, and
' instance fields hold Y/N permission flags and Thai message texts.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Frm_apcard
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes MyBase.Dispose run even if disposing the container throws.
        Try
            ' The container is released only when disposing is True, meaning an explicit Dispose
            ' call rather than a finalizer, and only if it was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents LbCondition As System.Windows.Forms.Label
    Friend WithEvents ComboShow As System.Windows.Forms.ComboBox
    Friend WithEvents TabControlFHD As System.Windows.Forms.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents BtnCleartext As System.Windows.Forms.Button
    Friend WithEvents LbSeektopic As System.Windows.Forms.Label
    Friend WithEvents BtnSeektopic As System.Windows.Forms.Button
    Friend WithEvents TxtSeektopic As System.Windows.Forms.TextBox
    Friend WithEvents GridControlSeekapcard As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewSeekapcard As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Apcode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Apname As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Totalcreditmoney As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpTotalcreditmoney As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit

    ''' <summary>
    ''' The permission flags are "Y"/"N" strings, all defaulting to "Y".
    ''' </summary>
    Dim mCanopen As String = "Y"
    Dim mCanadd As String = "Y"
    Dim mCanedit As String = "Y"
    Dim mCandelete As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"
    Dim mFormtext As String = ""

    Dim mChkrundoc As String = "N"
    Dim mChkLoop As Boolean = False
    Dim mShowall As String = "N"

    ''' <summary>
    ''' The Thai texts are an error prefix ("cannot manage data because"), save, edit and delete
    ''' confirmations, and warnings for a missing code, an amount not equal to the paid amount, data
    ''' not found and duplicate data.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Dim mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Dim mDeleteMsg As String = "ต้องการลบข้อมูลนี้หรือไม่ ? "
    Dim mWarningMsg1 As String = "ไม่มีการป้อนรหัส โปรดตรวจสอบ"
    Dim mWarningMsg2 As String = "จำนวนเงินไม่เท่ากับจำนวนที่ชำระ โปรดตรวจสอบ !"
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"

    ''' <summary>
    ''' VB runs these field initializers after the base constructor and before InitializeComponent.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
