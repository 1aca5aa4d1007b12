' Declares the controls and starting state of a Windows Forms window for a stock analysis report.
' The inputs are a date range, a year and month, a price type, a group code and a start-to-end
' code range, chosen through seven radio buttons. The outputs are two DevExpress charts and three
' value labels. A toolbar offers print, design, clear and exit actions. The constructor must run
' InitializeComponent first, because every field below starts as Nothing until it does. Dispose
' releases the designer's component container before the base form tears down its own handles.
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop
Imports Stimulsoft.Report
Imports DevExpress.XtraCharts

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_repstcodeanalysis_stocktotal
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handler methods attach to these buttons through Handles clauses. Assigning a
    ''' new instance to a field moves the wiring to that instance.
    ''' </summary>
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripDesign As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The seven radio buttons share GroupBox1, so Windows Forms keeps at most one of them checked
    ''' at a time.
    ''' </summary>
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents LbDateend As System.Windows.Forms.Label
    Friend WithEvents LbDatebegin As System.Windows.Forms.Label
    ''' <summary>
    ''' The DevExpress DateEdit controls hold the begin and end bounds of the date range.
    ''' </summary>
    Friend WithEvents TxtDateend As DevExpress.XtraEditors.DateEdit
    Friend WithEvents TxtDatebegin As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents LbYear As System.Windows.Forms.Label
    Friend WithEvents LbMonth As System.Windows.Forms.Label
    ''' <summary>
    ''' A MaskedTextBox limits the year to the characters its mask allows, while the month is picked
    ''' from a list instead.
    ''' </summary>
    Friend WithEvents TxtYear As System.Windows.Forms.MaskedTextBox
    Friend WithEvents ComboMonth As System.Windows.Forms.ComboBox
    Friend WithEvents BtnStgrouprefresh As System.Windows.Forms.Button
    Friend WithEvents LbPricetype As System.Windows.Forms.Label
    Friend WithEvents LbStgroupcode As System.Windows.Forms.Label
    Friend WithEvents ComboPricetype As System.Windows.Forms.ComboBox
    Friend WithEvents ComboStgroupcode As System.Windows.Forms.ComboBox
    Friend WithEvents BtnSeekStcodeend As System.Windows.Forms.Button
    Friend WithEvents TxtStcodebegin As System.Windows.Forms.TextBox
    Friend WithEvents BtnSeekStcodebegin As System.Windows.Forms.Button
    Friend WithEvents TxtStcodeend As System.Windows.Forms.TextBox
    Friend WithEvents LbStcodeend As System.Windows.Forms.Label
    Friend WithEvents LbStcodebegin As System.Windows.Forms.Label
    Friend WithEvents TabControlFHD As System.Windows.Forms.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents BtnPrintSaleyear As System.Windows.Forms.Button
    Friend WithEvents BtnGenSaleyear As System.Windows.Forms.Button
    Friend WithEvents TxtSaleyear As System.Windows.Forms.TextBox
    Friend WithEvents LbSaleyear As System.Windows.Forms.Label
    ''' <summary>
    ''' Both charts come from DevExpress.XtraCharts, which is also the reason for the Imports at the
    ''' top.
    ''' </summary>
    Friend WithEvents ChartTopProfit As DevExpress.XtraCharts.ChartControl
    Friend WithEvents ChartTopCost As DevExpress.XtraCharts.ChartControl
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents LbAveragecost As System.Windows.Forms.Label
    ''' <summary>
    ''' Despite the Txt prefix, the total remain, total cost and average cost outputs are read-only
    ''' Labels, not editable boxes.
    ''' </summary>
    Friend WithEvents TxtAveragecost As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents LbTotalcost As System.Windows.Forms.Label
    Friend WithEvents TxtTotalcost As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TxtTotalremain As System.Windows.Forms.Label
    Friend WithEvents LbTotalremain As System.Windows.Forms.Label

    ''' <summary>
    ''' The permission flags are strings that start as "Y", not Booleans. Any check on them must
    ''' compare text.
    ''' </summary>
    Private mCanopen As String = "Y"
    Private mCanprint As String = "Y"
    Private mCandesign As String = "Y"
    Private mFormtext As String = ""
    ''' <summary>
    ''' The error prefix, which reads "cannot manage data because", ends in a space so that a reason
    ''' can follow it. The warning asks the user to check empty input, and the not-found message
    ''' reports that no data matched.
    ''' </summary>
    Private mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Private mWarningMsg As String = "ไม่มีการป้อนข้อมูลโปรดตรวจสอบ !"
    Private mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"

    ''' <summary>
    ''' Controls exist only after InitializeComponent, so nothing should touch them before this
    ''' call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The disposing flag is False when Dispose runs from the finalizer. In that case
            ' managed objects such as the component container must be left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placing this in Finally means the base form still frees its resources even if
            ' disposing the container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
