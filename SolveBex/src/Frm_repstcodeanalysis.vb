' Declares the controls of a Windows Forms report screen: a start and end code range with seek
' buttons, seven radio buttons, price-type and group combo boxes, year, month and date-range
' inputs, a progress bar, two DevExpress charts and labels for total, remaining and average
' figures. Each control is a WithEvents field, so handler methods in the class can attach with
' Handles clauses. The class also keeps three Y/N flags and three message strings per instance.
' The constructor and Dispose wrap the designer setup and teardown. Option Strict Off permits late
' binding and implicit narrowing conversions throughout the class.
Option Strict Off
Option Explicit On

Imports DevExpress.XtraCharts
Imports Stimulsoft.Report

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_repstcodeanalysis
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents fields hold Nothing until InitializeComponent assigns them, so no control can be
    ''' touched before the constructor runs.
    ''' </summary>
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents TxtStcodeend As System.Windows.Forms.TextBox
    Friend WithEvents BtnSeekStcodebegin As System.Windows.Forms.Button
    Friend WithEvents TxtStcodebegin As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripDesign As System.Windows.Forms.ToolStripButton
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents BtnSeekStcodeend As System.Windows.Forms.Button
    Friend WithEvents LbStcodeend As System.Windows.Forms.Label
    Friend WithEvents LbStcodebegin As System.Windows.Forms.Label
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents LbPricetype As System.Windows.Forms.Label
    Friend WithEvents LbStgroupcode As System.Windows.Forms.Label
    Friend WithEvents ComboPricetype As System.Windows.Forms.ComboBox
    Friend WithEvents ComboStgroupcode As System.Windows.Forms.ComboBox
    Friend WithEvents BtnStgrouprefresh As System.Windows.Forms.Button
    Friend WithEvents TxtYear As System.Windows.Forms.MaskedTextBox
    Friend WithEvents ComboMonth As System.Windows.Forms.ComboBox
    Friend WithEvents LbYear As System.Windows.Forms.Label
    Friend WithEvents LbMonth As System.Windows.Forms.Label
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents LbDatebegin As System.Windows.Forms.Label
    ''' <summary>
    ''' The two date inputs are DevExpress DateEdit controls rather than standard WinForms ones, so
    ''' their values are read through that library's API.
    ''' </summary>
    Friend WithEvents TxtDateend As DevExpress.XtraEditors.DateEdit
    Friend WithEvents TxtDatebegin As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LbDateend As System.Windows.Forms.Label
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TabControlFHD As System.Windows.Forms.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents BtnPrintSaleyear As System.Windows.Forms.Button
    Friend WithEvents BtnGenSaleyear As System.Windows.Forms.Button
    Friend WithEvents TxtSaleyear As System.Windows.Forms.TextBox
    Friend WithEvents LbSaleyear As System.Windows.Forms.Label
    Friend WithEvents ChartTopProfit As DevExpress.XtraCharts.ChartControl
    Friend WithEvents ChartTopCost As DevExpress.XtraCharts.ChartControl
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents LbAveragecost As System.Windows.Forms.Label
    ''' <summary>
    ''' Despite the Txt prefix, TxtAveragecost, TxtTotalcost and TxtTotalremain are Labels, so they
    ''' display figures read-only and the user cannot type into them.
    ''' </summary>
    Friend WithEvents TxtAveragecost As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents LbTotalcost As System.Windows.Forms.Label
    Friend WithEvents TxtTotalcost As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TxtTotalremain As System.Windows.Forms.Label
    Friend WithEvents LbTotalremain As System.Windows.Forms.Label
    Friend WithEvents ImageList As System.Windows.Forms.ImageList

    ''' <summary>
    ''' These flags are strings holding "Y" rather than Booleans, and each one starts as "Y".
    ''' </summary>
    Dim mCanopen As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"
    Dim mFormtext As String = ""
    ''' <summary>
    ''' mErrorMsg ends with a trailing space, so text appended to it reads as one continuous
    ''' sentence.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mWarningMsg As String = "ไม่มีการป้อนข้อมูลโปรดตรวจสอบ !"
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"

    ''' <summary>
    ''' InitializeComponent must run first, because it creates the controls that every other member
    ''' relies on.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is still disposed even if disposing the
        ' component container throws.
        Try
            ' components stays Nothing when the designer added no components, and disposing is
            ' False on the finalizer path, where managed objects must not be touched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
