' A Windows Forms form that declares designer-generated editor controls, a clear-text button,
' string permission flags, working state and Thai message texts. Its constructor builds the
' controls through InitializeComponent, and Dispose releases the component container before the
' base form cleans up.
Imports Stimulsoft.Report
Imports Stimulsoft.Report.Export
Imports Stimulsoft.Report.Dialogs
Imports MySql.Data.MySqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_personcode
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents RepositoryItemCalcEdit23 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemCalcEdit24 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemButtonEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents BtnCleartext As System.Windows.Forms.Button

    ''' <summary>
    ''' Each of the six permission flags starts as "Y" and is held as a string rather than a
    ''' Boolean.
    ''' </summary>
    Dim mCanopen As String = "Y" : Dim mCanadd As String = "Y" : Dim mCanedit As String = "Y" : Dim mCandelete As String = "Y" : Dim mCanprint As String = "Y" : Dim mCandesign As String = "Y"
    Dim mChkrundoc As String = "N"
    Dim mChkLoop As Boolean = False
    Dim mFormtext As String = ""
    Dim mBitConvert As Byte()
    Dim mPathfile As String = ""
    ''' <summary>
    ''' Thai texts for the error prefix and the save, edit and delete confirmation prompts.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก " : Dim mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? " : Dim mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? " : Dim mDeleteMsg As String = "ต้องการลบข้อมูลนี้หรือไม่ ? "
    Dim mWarningMsg As String = "ไม่มีการป้อนเลขที่เอกสารโปรดตรวจสอบ !" : Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"
    Dim mClearPicMsg As String = "ต้องการลบรูปภาพนี้หรือไม่ !"

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the container throws.
        Try
            ' The container is released only on an explicit Dispose call (disposing True), not
            ' during finalization, and only when it exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
