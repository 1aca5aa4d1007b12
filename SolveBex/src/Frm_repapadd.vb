' Holds the controls and startup state of a Windows Forms report screen. It has a date range,
' begin and end code filters, location, buy-type and tax-type choices, a year box, a progress bar,
' and two DevExpress charts with total and count labels. The constructor builds every control
' through InitializeComponent. Dispose releases the designer's component container before the base
' form. Three permission-style string flags and three Thai message texts are kept per form
' instance.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Management
Imports System.Security.Cryptography

Imports VB = Microsoft.VisualBasic.Constants

Imports Stimulsoft.Report.Chart
Imports DevExpress.XtraCharts
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.BandedGrid


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_repapadd
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base form's disposal run even if disposing the component container
        ' throws.
        Try
            ' disposing is False when called from the finalizer, where managed objects must not be
            ' touched; components stays Nothing if the designer added no container-held
            ' components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers follow these fields, so assigning a new control instance to
    ''' one moves its handlers to the new control.
    ''' </summary>
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStripExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripDesign As System.Windows.Forms.ToolStripButton
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' The date range uses DevExpress DateEdit editors rather than the standard picker, so their
    ''' values come through the DevExpress editor API.
    ''' </summary>
    Friend WithEvents LbBeginday As System.Windows.Forms.Label
    Friend WithEvents TxtEndday As DevExpress.XtraEditors.DateEdit
    Friend WithEvents TxtBeginday As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LbEndday As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The begin and end code filters each pair a plain TextBox with a button, and the end side
    ''' mirrors the begin side.
    ''' </summary>
    Friend WithEvents TxtMultibegin As System.Windows.Forms.TextBox
    Friend WithEvents BtnMultiBegincode As System.Windows.Forms.Button
    Friend WithEvents LbApcodeBegin As System.Windows.Forms.Label
    Friend WithEvents RadioButton9 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents TxtMultiend As System.Windows.Forms.TextBox
    Friend WithEvents BtnMultiEndcode As System.Windows.Forms.Button
    Friend WithEvents LbApcodeEnd As System.Windows.Forms.Label
    Friend WithEvents LbUsercodeEnd As System.Windows.Forms.Label
    Friend WithEvents LbUsercodeBegin As System.Windows.Forms.Label
    Friend WithEvents BtnRefreshLocation As System.Windows.Forms.Button
    Friend WithEvents LbLocationmain As System.Windows.Forms.Label
    Friend WithEvents ComboLocationmain As System.Windows.Forms.ComboBox
    Friend WithEvents LbBuytype As System.Windows.Forms.Label
    Friend WithEvents ComboBuytype As System.Windows.Forms.ComboBox
    Friend WithEvents ComboTaxtype As System.Windows.Forms.ComboBox
    Friend WithEvents LbTaxtype As System.Windows.Forms.Label
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents TabControlFHD As System.Windows.Forms.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Two separate chart controls are kept, one for monthly counts and one for monthly amounts.
    ''' </summary>
    Friend WithEvents ChartMonthlycount As DevExpress.XtraCharts.ChartControl
    Friend WithEvents ChartMonthlyamount As DevExpress.XtraCharts.ChartControl
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Despite the Txt prefix, TxtTotalall is a Label, so its value is display text and cannot be
    ''' typed in by the user.
    ''' </summary>
    Friend WithEvents TxtTotalall As System.Windows.Forms.Label
    Friend WithEvents LbTotalall As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents BtnPrint As System.Windows.Forms.Button
    Friend WithEvents BtnGen As System.Windows.Forms.Button
    ''' <summary>
    ''' TxtYear is a free-text TextBox, so any year read from it arrives as a string and may be
    ''' empty or non-numeric.
    ''' </summary>
    Friend WithEvents TxtYear As System.Windows.Forms.TextBox
    Friend WithEvents LbYear As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TxtCountdocno As System.Windows.Forms.Label
    Friend WithEvents LbCountdocno As System.Windows.Forms.Label

    ''' <summary>
    ''' The open, print and design flags are strings that start as "Y", not Booleans, so any test
    ''' against them has to compare the same literal.
    ''' </summary>
    Dim mCanopen As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"
    Dim mFormtext As String = ""

    ''' <summary>
    ''' The error text ends with a space after its Thai "because" wording, the form of a prefix that
    ''' a reason can be appended to.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mWarningMsg As String = "ไม่มีการป้อนข้อมูลโปรดตรวจสอบ !"
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"

    ''' <summary>
    ''' InitializeComponent creates and lays out the WithEvents controls, so code that touches them
    ''' must run after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
