' Part of a form class that holds its state: string permission flags, a document-numbering flag,
' image and byte-array fields, and Thai message texts, while the constructor only builds the
' designer controls.
Imports System
Imports System.Drawing.Image
Imports System.Drawing.Imaging.ImageFormat
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Columns


Partial Public Class Frm_stcode
    ''' <summary>
    ''' Each permission flag starts as the string "Y" rather than a Boolean, so checks against these
    ''' fields must compare strings.
    ''' </summary>
    Private mCanopen As String = "Y"
    Private mCanadd As String = "Y"
    Private mCanedit As String = "Y"
    Private mCandelete As String = "Y"
    Private mCanprint As String = "Y"
    Private mCandesign As String = "Y" 'Design
    Private mFormtext As String = ""
    Private mChkrundoc As String = "N" 'ตรวจสอบการรันเลขที่เอกสาร [Y] = มีการรันเลขเอกสาร
    Private mChkLoop As Boolean = False
    Private mImmages As Object
    ''' <summary>
    ''' Both byte arrays start as Nothing, so code reading them must check they have been filled
    ''' first.
    ''' </summary>
    Private mBitConvert As Byte()
    Private mPathfile As String = ""
    Private mByte As Byte()
    '-----------------------------------------
    Private mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก " 'กรณี Cansave ไม่ใช่ [Y]
    Private mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? " 'บันทึกข้อมูล
    Private mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? " 'แก้ไขข้อมูล
    Private mDeleteMsg As String = "ต้องการลบข้อมูลนี้หรือไม่ ? " 'การลบข้อมูล
    Private mWarningMsg As String = "ไม่มีการป้อนข้อมูลโปรดตรวจสอบ !" 'ไม่มีข้อมูลในฟอร์ม
    Private mWarningPDMsg As String = "ไม่มีการป้อนข้อมูลสินค้าโปรดตรวจสอบ !" 'ไม่มีข้อมูลสินค้าในช่อง textbox
    Private mWarningCountMsg As String = "ไม่มีการป้อนข้อมูลหน่วยนับโปรดตรวจสอบ !"
    Private mWarningPDgroupMsg As String = "ไม่มีการป้อนข้อมูลกลุ่มสินค้าโปรดตรวจสอบ !"
    Private mClearPicMsg As String = "ต้องการลบรูปภาพนี้หรือไม่ ?"
    Private mNotFoundMsg As String = "ไม่พบช้อมูล โปรดตรวจสอบ !"
    Private mDupMsg As String = "ช้อมูลซ้ำ โปรดตรวจสอบ !" 'ตรวจพบข้อมูลซ้ำ
    Private mCheckBarcode As String = ""

    ''' <summary>
    ''' InitializeComponent must run first, since the form's controls don't exist until it returns.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
