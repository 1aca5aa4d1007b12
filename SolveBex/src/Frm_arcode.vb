' Declares the controls and starting state of a Windows Forms window for searching by a code: a
' label, a text box, search and clear buttons, and a DevExpress grid with two columns plus
' calculator and button editors. The partial class also holds string flags, image and byte fields,
' and Thai prompt texts. The constructor builds the controls through InitializeComponent, and
' Dispose releases the component container before the base form.
Imports System.Data.SqlClient
Imports Microsoft.Win32
Imports Stimulsoft.Report
Imports Stimulsoft.Report.Export
Imports Stimulsoft.Base.Drawing
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports System.Resources
Imports System.Threading
Imports Stimulsoft.Report.Viewer
Imports System.Drawing.Drawing2D.GraphicsPath


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_arcode

    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents LbSeektopic As System.Windows.Forms.Label
    Friend WithEvents BtnSeekarcode As System.Windows.Forms.Button
    Friend WithEvents TxtSeekarcode As System.Windows.Forms.TextBox
    Friend WithEvents GridControlSeekarcode As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewSeekarcode As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Arcode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Arname As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' Six calculator editors and one button editor are declared as repository items, which a
    ''' DevExpress grid can assign to its columns as in-place editors.
    ''' </summary>
    Friend WithEvents RepositoryItemCalcEdit19 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemCalcEdit20 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemCalcEdit21 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemCalcEdit22 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemCalcEdit23 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemCalcEdit24 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemButtonEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents BtnCleartext As System.Windows.Forms.Button

    ''' <summary>
    ''' The six permission flags are strings that all start as "Y", not Booleans, so any check on
    ''' them must compare text.
    ''' </summary>
    Private mCanopen As String = "Y"
    Private mCanadd As String = "Y"
    Private mCanedit As String = "Y"
    Private mCandelete As String = "Y"
    Private mCanprint As String = "Y"
    Private mCandesign As String = "Y"
    Private mFormtext As String = ""
    ''' <summary>
    ''' This flag starts as "N", the opposite of the permission flags above.
    ''' </summary>
    Private mChkrundoc As String = "N"
    Private mChkLoop As Boolean = False
    Private mImmages As Object
    Private mBitConvert() As Byte
    Private mPathfile As String = ""
    Private mByte() As Byte

    ''' <summary>
    ''' Ends with "because" and a space, so text appended after it reads as the reason.
    ''' </summary>
    Private mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Private mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Private mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Private mDeleteMsg As String = "ต้องการลบข้อมูลนี้หรือไม่ ? "
    Private mWarningMsg As String = "ไม่มีการป้อนรหัสโปรดตรวจสอบ !"
    Private mDeletePicture As String = "ต้องการลบรูปภาพนี้หรือไม่ !"
    Private mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Private mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The container can be Nothing, so it is checked before disposing, and only during
            ' explicit disposal.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sitting in Finally, the base form is disposed even if disposing the container
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
