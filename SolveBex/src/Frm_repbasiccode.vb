' Declares the controls of a report form and its starting state. The form holds a tab control with
' panels of total labels, two DevExpress chart controls, a PrintForm printer, and a year text box
' with generate and print buttons. It also keeps string flags and message texts as fields. The
' constructor runs InitializeComponent, and Dispose releases the component container before base
' disposal.
Imports System.Data.SqlClient

Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports System.Data.OleDb
Imports System.Runtime.InteropServices

Imports System.Linq.Expressions

Imports System.ComponentModel

Imports Microsoft.VisualBasic.PowerPacks
Imports Excel = Microsoft.Office.Interop.Excel

Imports DevExpress.XtraPrinting

Imports DevExpress.XtraCharts
Imports System.Drawing.Drawing2D


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_repbasiccode
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers attach to these controls through Handles clauses, and
    ''' reassigning a field moves that wiring to the new instance.
    ''' </summary>
    Friend WithEvents LbMonthexp As System.Windows.Forms.Label
    Friend WithEvents TabControlFHD As System.Windows.Forms.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TxtApcodetotal As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TxtArcodetotal As System.Windows.Forms.Label
    Friend WithEvents LbArcodetotal As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents LbStcodetotal As System.Windows.Forms.Label
    Friend WithEvents TxtStcodetotal As System.Windows.Forms.Label
    Friend WithEvents LbApcodetotal As System.Windows.Forms.Label
    Friend WithEvents ChartSalearcode As DevExpress.XtraCharts.ChartControl
    Friend WithEvents ChartArlevel As DevExpress.XtraCharts.ChartControl
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents PrintForm As Microsoft.VisualBasic.PowerPacks.Printing.PrintForm
    Friend WithEvents BtnPrintSaleyear As System.Windows.Forms.Button
    Friend WithEvents BtnGenSaleyear As System.Windows.Forms.Button
    Friend WithEvents TxtSaleyear As System.Windows.Forms.TextBox
    Friend WithEvents LbSaleyear As System.Windows.Forms.Label

    ''' <summary>
    ''' These flags hold "Y" or "N" strings instead of Boolean values, so any check must compare
    ''' against those exact letters.
    ''' </summary>
    Dim mCanopen As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"
    Dim mFormtext As String = ""
    Dim mChkrundoc As String = "N"

    Dim mChkLoop As Boolean = False
    ''' <summary>
    ''' These are user-facing Thai messages. mErrorMsg ends in a space, so any text appended to it
    ''' stays separated from it.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mWarningMsg1 As String = "ไม่มีการป้อนเลขที่เอกสารโปรดตรวจสอบ !"
    Dim mWarningMsg2 As String = "ไม่มีการป้อนรายการสินค้าโปรดตรวจสอบ !"
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"

    ''' <summary>
    ''' InitializeComponent must run before any other code in the constructor, because the control
    ''' fields stay Nothing until it creates them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit Dispose call, where disposing is True, and
        ' only when the designer created one.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case so that the form's own window resources are released.
        MyBase.Dispose(disposing)
    End Sub

End Class
