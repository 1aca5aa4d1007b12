' Designer half of a search form that pairs a text box with a DevExpress grid of document columns,
' plus form-level permission flags and message texts. Dispose frees designer components before the
' base form, and the constructor builds the controls.
Imports MySql.Data.MySqlClient
Imports Stimulsoft.Report
Imports System.Drawing.Imaging
Imports DevExpress.XtraCharts

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_po
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose (disposing True) and only if
        ' the designer created the container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on every path, including finalization, so the form's own resources
        ' are always freed.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TxtSeekpo As System.Windows.Forms.TextBox
    Friend WithEvents GridControlSeekpo As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewSeekpo As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Days As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Docno As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Totalremain As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpSeekAmount As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents Apname As DevExpress.XtraGrid.Columns.GridColumn

    ''' <summary>
    ''' Permission flags hold "Y"/"N" strings and start by allowing every action.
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
    Dim mDigitalChk As Object = False

    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Dim mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Dim mDeleteMsg As String = "ต้องการลบข้อมูลนี้หรือไม่ ? "
    Dim mWarningMsg As String = "ไม่มีการป้อนเลขที่เอกสารโปรดตรวจสอบ !"
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูลสินค้าซ้ำ ต้องการทำงานต่อ หรือไม่ !"
    Dim mWarningMsg1 As String = "ไม่มีการป้อนรายการสินค้าโปรดตรวจสอบ !"

    ''' <summary>
    ''' InitializeComponent must run first so the WithEvents fields exist before any handler can
    ''' fire.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
