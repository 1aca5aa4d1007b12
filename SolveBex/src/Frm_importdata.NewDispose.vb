' Holds the form's shared state, construction and disposal: string permission flags, Thai
' user-facing message texts, and the file path, file name and sheet name fields, all starting
' empty. The constructor builds the designer controls, and Dispose releases the designer component
' container before the base form cleans up.
Imports System.Data.SqlClient

Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.Utils
Imports System.Security.Permissions
Imports Microsoft.Office.Interop
Imports System.IO

Partial Public Class Frm_importdata
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

#Region "VARIABLE"
    ''' <summary>
    ''' Permission flags are the strings "Y", not Booleans, and every one starts as allowed.
    ''' </summary>
    Dim mCanopen As String = "Y"
    Dim mCanadd As String = "Y"
    Dim mCanedit As String = "Y"
    Dim mCandelete As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"
    Dim mFormtext As String = ""

    Private mAddMsg As String = "ต้องการนำเข้าข้อมูลนี้หรือไม่ ? "
    Private mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Private mDeleteMsg As String = "ต้องการลบข้อมูลนี้หรือไม่ ? "
    Private mWarningMsg As String = "ไม่มีการป้อนข้อมูลโปรดตรวจสอบ !"
    Private mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Private mImportMsg As String = "นำเข้าข้อมูลสำเร็จ"
    Private mSelectMsg As String = "ไม่มีการเลือกข้อมูล โปรดตรวจสอบ !"
    Private mSelectdataMsg As String = "ไม่มีการเลือกแฟ้มข้อมูล โปรดตรวจสอบ !"
    ''' <summary>
    ''' The duplicate and error texts end in a space, so detail can follow them directly.
    ''' </summary>
    Private mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ ! รหัสที่ซ้ำคือ "
    Private mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Private mErrorMsg2 As String = "ไม่สามารถจัดการข้อมูล เนื่องจากพบข้อผิดพลาดมากกว่ากำหนด"
    Private mErrorMsg3 As String = "พบปัญหาการนำเข้าข้อมูลโปรดตรวจสอบ !"
    Private mErrorMsg4 As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก ชนิดของไฟล์ต้องเป็น .xlsx เท่านั้น"
    ''' <summary>
    ''' These start as String.Empty rather than Nothing, so string operations on them do not meet a
    ''' null before a file is chosen.
    ''' </summary>
    Private path As String = String.Empty
    Private fileN As String = String.Empty
    Private sheet As String = String.Empty
    Private mCheckselection As Boolean = False
    Private mCheckversionexcel As Boolean = False

#End Region

    ''' <summary>
    ''' InitializeComponent must run here, or the designer controls do not exist.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base form's Dispose still runs if disposing the components
        ' throws.
        Try
            ' When disposing is False, the container is left untouched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
