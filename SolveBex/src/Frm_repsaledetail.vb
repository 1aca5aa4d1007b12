' Declares the Frm_repsaledetail form: labels grouped in panels, two DevExpress chart controls, an
' image list and a radio button, plus string flags and message texts held in private fields. The
' constructor builds the controls before anything can use them, and Dispose releases the
' components container before passing control to the base form.
Imports System.Data.SqlClient
Imports System.Math
Imports DevExpress.XtraEditors
Imports Stimulsoft.Report

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_repsaledetail
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents LbSaleyear As System.Windows.Forms.Label
    Friend WithEvents ChartTopsaleCustomer As DevExpress.XtraCharts.ChartControl
    Friend WithEvents ChartTopsaleEmp As DevExpress.XtraCharts.ChartControl
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents LbCashsale As System.Windows.Forms.Label
    Friend WithEvents TxtCashsale As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents LbTotalcancel As System.Windows.Forms.Label
    Friend WithEvents TxtTotalcancel As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TxtTotaldoc As System.Windows.Forms.Label
    Friend WithEvents LbTotaldoc As System.Windows.Forms.Label
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents LbCreditsale As System.Windows.Forms.Label
    Friend WithEvents TxtCreditsale As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents LbOthersale As System.Windows.Forms.Label
    Friend WithEvents TxtOthersale As System.Windows.Forms.Label
    Friend WithEvents RadioButton14 As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' These flags hold "Y" or "N" as text rather than Booleans, so any test against them must
    ''' compare the exact uppercase letter.
    ''' </summary>
    Private mCanopen As String = "Y"
    Private mCanprint As String = "Y"
    Private mCandesign As String = "Y"
    Private mFormtext As String = ""
    Private mChkrundoc As String = "N"

    Private mChkLoop As Boolean = False
    'Variable for message
    Private mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Private mWarningMsg1 As String = "ไม่มีการป้อนเลขที่เอกสารโปรดตรวจสอบ !"
    Private mWarningMsg2 As String = "ไม่มีการป้อนรายการสินค้าโปรดตรวจสอบ !"
    Private mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Private mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"

    ''' <summary>
    ''' InitializeComponent must run first so that the WithEvents control fields are assigned before
    ''' any handler or code touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit dispose, not on the finalizer path,
        ' and only when the container was actually created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base dispose runs in every case, even when there was no components container to
        ' release.
        MyBase.Dispose(disposing)
    End Sub

End Class
