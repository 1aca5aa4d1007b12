' Partial class of a reporting form: it declares the designer's controls, which are panels pairing
' caption and value labels, a year text box with generate and print buttons, and a DevExpress
' chart, plus fixed settings and message text. The constructor builds the controls, and Dispose
' tears down the designer's component container before the base form.
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports Stimulsoft.Report
Imports DevExpress.XtraCharts
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_reppresale
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when no designer component needed a container, so the check
        ' avoids a null reference, and it is released only on an explicit Dispose, not from the
        ' finalizer.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Base disposal runs in both cases, after the components are released.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents TxtNoapprove As System.Windows.Forms.Label
    Friend WithEvents LbNoapprove As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents BtnPrintSaleyear As System.Windows.Forms.Button
    Friend WithEvents BtnGenSaleyear As System.Windows.Forms.Button
    Friend WithEvents TxtSaleyear As System.Windows.Forms.TextBox
    Friend WithEvents LbSaleyear As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents TxtApprove As System.Windows.Forms.Label
    Friend WithEvents LbApprove As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TxtPresale As System.Windows.Forms.Label
    Friend WithEvents LbPresale As System.Windows.Forms.Label
    Friend WithEvents ChartPresaleapprove As DevExpress.XtraCharts.ChartControl

    ''' <summary>
    ''' These flags are "Y"/"N" strings rather than Booleans, and all three start as "Y".
    ''' </summary>
    Dim mCanopen As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"
    Dim mFormtext As String = ""

    ''' <summary>
    ''' The flag mChkrundoc uses the same "Y"/"N" string convention and starts as "N", while
    ''' mChkLoop is a real Boolean.
    ''' </summary>
    Dim mChkrundoc As String = "N"
    Dim mChkLoop As Boolean = False

    ''' <summary>
    ''' The text ends with a space, so any text appended to it stays separated.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mWarningMsg1 As String = "ไม่มีการป้อนเลขที่เอกสารโปรดตรวจสอบ !"
    Dim mWarningMsg2 As String = "ไม่มีการป้อนรายการสินค้าโปรดตรวจสอบ !"
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"

End Class
