' Declares part of a form class that holds permission flags, all starting as "Y", a set of message
' text fields and two Boolean flags that start as False. Its constructor builds the designer
' controls, and its Dispose override releases the designer component container.
Imports Stimulsoft.Report
Imports Stimulsoft.Report.Dictionary

Imports Stimulsoft.Report.Components
Imports Stimulsoft.Base
Imports Stimulsoft.Base.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Imports MySql.Data.MySqlClient
Imports DevComponents.DotNetBar
Imports Microsoft.Office.Interop
Partial Public Class Frm_exportdata
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim mCanopen As String = "Y"
    Dim mCanadd As String = "Y"
    Dim mCanedit As String = "Y"
    Dim mCandelete As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"
    Dim mFormtext As String = ""

    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Dim mWarningMsg As String = "ไม่มีการป้อนข้อมูลโปรดตรวจสอบ ! "
    Dim mWarningMsg2 As String = "ต้องการบันทึกไฟล์Excellสำหรับกรอกข้อมูลหรือไม่! "
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ ! รหัสที่ซ้ำคือ "
    Dim mExportMsg As String = "ส่งออกข้อมูลสำเร็จ ! "
    Dim mLoadMsg As String = "เลือกข้อมูลสำเร็จ "
    Dim mSelectMsg As String = "ไม่มีการเลือกข้อมูล โปรดตรวจสอบ ! "

    Dim mCheckselection As Boolean = False
    Dim mCheckemtry As Boolean = False

    ''' <summary>
    ''' InitializeComponent creates the form's controls, so no control can be used before this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the component container throws.
        Try
            ' The container is released only on an explicit Dispose (disposing True) and only if
            ' it exists, so a Nothing container is skipped.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
