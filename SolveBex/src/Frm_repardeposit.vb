' Declares the designer half of a Windows Forms report window. The fields hold the toolbar
' buttons, the begin and end date pickers, a group of radio buttons, range text boxes with seek
' buttons, tab pages, a progress bar, DevExpress charts and grid repository editors. Each control
' field is WithEvents, so handlers in the rest of the class can bind to it with Handles clauses.
' The constructor builds the controls, and Dispose releases the components container. The class
' also keeps per-form permission flags and fixed Thai message strings that other members of the
' class can read.
Imports MySql.Data.MySqlClient
Imports System.Math
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_repardeposit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Until InitializeComponent runs, every WithEvents control field below is Nothing, so no code
    ''' in the constructor may touch a control before this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on an explicit Dispose, when disposing is True. The
        ' Nothing check avoids a NullReferenceException when no component was ever placed in the
        ' container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call comes last so the Form frees its window handle and child controls only
        ' after the container's components are gone.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these are WithEvents fields, assigning a new instance to one moves any Handles-bound
    ''' event handlers to that new object.
    ''' </summary>
    Friend WithEvents ToolStripExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents Apphoneext As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemButtonEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RepositoryItemCalcEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemCalcEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemCalcEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents LbEndday As System.Windows.Forms.Label
    Friend WithEvents TxtEndday As DevExpress.XtraEditors.DateEdit
    Friend WithEvents TxtBeginday As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ToolStripDesign As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GroupBoxConditionhead As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents TxtMultibegin As System.Windows.Forms.TextBox
    Friend WithEvents TxtMultiend As System.Windows.Forms.TextBox
    Friend WithEvents LbMultiend As System.Windows.Forms.Label
    Friend WithEvents LbMultibegin As System.Windows.Forms.Label
    Friend WithEvents BtnSeekEnd As System.Windows.Forms.Button
    Friend WithEvents BtnSeekBegin As System.Windows.Forms.Button
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents LbBeginday As System.Windows.Forms.Label
    Friend WithEvents LbUserbegin As System.Windows.Forms.Label
    Friend WithEvents LbUserend As System.Windows.Forms.Label
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents TabControlFHD As System.Windows.Forms.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TxtCashsale As System.Windows.Forms.Label
    Friend WithEvents LbTotaldoc As System.Windows.Forms.Label
    Friend WithEvents ChartTopcustomer As DevExpress.XtraCharts.ChartControl
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents BtnPrintSaleyear As System.Windows.Forms.Button
    Friend WithEvents BtnGenSaleyear As System.Windows.Forms.Button
    Friend WithEvents TxtSaleyear As System.Windows.Forms.TextBox
    Friend WithEvents LbSaleyear As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TxtGrandtotal As System.Windows.Forms.Label
    Friend WithEvents LbGrandtotal As System.Windows.Forms.Label
    Friend WithEvents ChartProfit As DevExpress.XtraCharts.ChartControl
    Friend WithEvents ImageList As System.Windows.Forms.ImageList

    ''' <summary>
    ''' Permission flags use "Y"/"N" strings rather than Booleans. They start at "Y", so opening,
    ''' printing and designing are all allowed unless something sets them to another value.
    ''' </summary>
    Dim mCanopen As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"

    Dim mFormtext As String = ""
    ''' <summary>
    ''' This flag follows the same "Y"/"N" string convention as the permission fields and starts at
    ''' "N". The loop flag next to it is a plain Boolean that starts at False.
    ''' </summary>
    Dim mChkrundoc As String = "N"
    Dim mChkLoop As Boolean = False

    ''' <summary>
    ''' This message ends with a space, so any text joined after it stays separated from the prefix.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    ''' <summary>
    ''' These user-facing messages are held once per form instance, so every use within the class
    ''' shows the same wording.
    ''' </summary>
    Dim mWarningMsg1 As String = "ไม่มีการป้อนเลขที่เอกสารโปรดตรวจสอบ !"
    Dim mWarningMsg2 As String = "ไม่มีการป้อนรายการสินค้าโปรดตรวจสอบ !"
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"
End Class
