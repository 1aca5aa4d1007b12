' Declares one part of a WinForms sales-report form whose designer-generated control fields cover
' a toolstrip, date-range editors, begin/end text boxes with seek buttons, grouped radio buttons,
' filter combo boxes, two tab controls, DevExpress charts, progress bars and total labels. It also
' holds per-instance flag and message fields, a constructor and a Dispose override. Control flow
' is simple: New builds the control tree through InitializeComponent. Dispose later releases the
' components container before handing off to the base Form. Because the class is Partial, these
' fields are shared by every other part of Frm_repsale.
Imports System
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports DevExpress.XtraCharts
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_repsale
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes each control reachable from any code in the same assembly. WithEvents lets
    ''' Handles clauses bind to it, and assigning a new instance to the field moves those handlers
    ''' to that instance.
    ''' </summary>
    Friend WithEvents ToolStripExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents Apphoneext As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' These repository items are in-place editor definitions for DevExpress grid cells. A column
    ''' only uses one when its ColumnEdit points at it, so they live on the form rather than on a
    ''' single column.
    ''' </summary>
    Friend WithEvents RepositoryItemButtonEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RepositoryItemCalcEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemCalcEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemCalcEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    ''' <summary>
    ''' The begin and end DateEdit pairs bound a report period. A range check, if any, must be done
    ''' by the code that reads them, since the editors are independent.
    ''' </summary>
    Friend WithEvents LbEndday As System.Windows.Forms.Label
    Friend WithEvents TxtEndday As DevExpress.XtraEditors.DateEdit
    Friend WithEvents TxtBeginday As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ToolStripDesign As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GroupBoxConditionhead As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Radio buttons are exclusive only within their parent container. Buttons placed in
    ''' GroupBoxConditionhead, GroupBoxTabpage2 or a tab page therefore form separate choice groups.
    ''' </summary>
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Each begin/end text box pairs with a BtnSeek or BtnSrc button and a label, giving the user a
    ''' code range to type or pick.
    ''' </summary>
    Friend WithEvents TxtMultibegin As System.Windows.Forms.TextBox
    Friend WithEvents TxtMultiend As System.Windows.Forms.TextBox
    Friend WithEvents LbMultiend As System.Windows.Forms.Label
    Friend WithEvents LbMultibegin As System.Windows.Forms.Label
    Friend WithEvents BtnSeekEnd As System.Windows.Forms.Button
    Friend WithEvents BtnSeekBegin As System.Windows.Forms.Button
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' There are two progress bars, and which one a long operation should advance depends on the
    ''' tab it runs from.
    ''' </summary>
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents LbBeginday As System.Windows.Forms.Label
    Friend WithEvents LbStbegin As System.Windows.Forms.Label
    Friend WithEvents RadioButton19 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton18 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton17 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton16 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton15 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton14 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton13 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton12 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton11 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton10 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton9 As System.Windows.Forms.RadioButton
    Friend WithEvents LbUserbegin As System.Windows.Forms.Label
    Friend WithEvents LbPersonbegin As System.Windows.Forms.Label
    Friend WithEvents LbStgroupcode As System.Windows.Forms.Label
    ''' <summary>
    ''' The refresh buttons next to these combos sit beside the group-code lists they serve, for
    ''' reloading their contents.
    ''' </summary>
    Friend WithEvents ComboStgroupcode As System.Windows.Forms.ComboBox
    Friend WithEvents BtnRefreshStgroup As System.Windows.Forms.Button
    Friend WithEvents ComboTaxtype As System.Windows.Forms.ComboBox
    Friend WithEvents LbTaxtype As System.Windows.Forms.Label
    Friend WithEvents LbUserend As System.Windows.Forms.Label
    Friend WithEvents LbPersonend As System.Windows.Forms.Label
    Friend WithEvents LbStend As System.Windows.Forms.Label
    Friend WithEvents LbSaletype As System.Windows.Forms.Label
    Friend WithEvents ComboSaletype As System.Windows.Forms.ComboBox
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents RadioButton20 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton21 As System.Windows.Forms.RadioButton
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents LbBeginday2 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxTabpage2 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton23 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton22 As System.Windows.Forms.RadioButton
    Friend WithEvents BtnSrcend As System.Windows.Forms.Button
    Friend WithEvents TxtBeginday2 As DevExpress.XtraEditors.DateEdit
    Friend WithEvents BtnSrcbegin As System.Windows.Forms.Button
    Friend WithEvents LbEndday2 As System.Windows.Forms.Label
    Friend WithEvents TxtSrcend As System.Windows.Forms.TextBox
    Friend WithEvents LbArcodeend2 As System.Windows.Forms.Label
    Friend WithEvents TxtEndday2 As DevExpress.XtraEditors.DateEdit
    Friend WithEvents TxtSrcbegin As System.Windows.Forms.TextBox
    Friend WithEvents LbArcodebegin2 As System.Windows.Forms.Label
    Friend WithEvents BtnRefreshar As System.Windows.Forms.Button
    Friend WithEvents ComboArgroupcode As System.Windows.Forms.ComboBox
    Friend WithEvents LbArgroupcode As System.Windows.Forms.Label
    ''' <summary>
    ''' PowerPacks shapes are drawn by a ShapeContainer. The rectangles render only while their
    ''' container stays on the form.
    ''' </summary>
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents RectangleShape1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents ShapeContainer2 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents RectangleShape2 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    ''' <summary>
    ''' TabControlFHD holds the yearly view, where the sale-year text box, the generate and print
    ''' buttons, two charts and the total, cost, cancel and profit labels share TabPage4.
    ''' </summary>
    Friend WithEvents TabControlFHD As System.Windows.Forms.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents TxtTotalcancel As System.Windows.Forms.Label
    Friend WithEvents LbTotalcancel As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TxtGrandtotal As System.Windows.Forms.Label
    Friend WithEvents LbGrandtotal As System.Windows.Forms.Label
    Friend WithEvents TxtSaleyear As System.Windows.Forms.TextBox
    Friend WithEvents LbSaleyear As System.Windows.Forms.Label
    Friend WithEvents ChartProfit As DevExpress.XtraCharts.ChartControl
    Friend WithEvents BtnPrintSaleyear As System.Windows.Forms.Button
    Friend WithEvents BtnGenSaleyear As System.Windows.Forms.Button
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents LbProfit As System.Windows.Forms.Label
    Friend WithEvents TxtProfit As System.Windows.Forms.Label
    Friend WithEvents ChartMonthlysales As DevExpress.XtraCharts.ChartControl
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TxtTotalcost As System.Windows.Forms.Label
    Friend WithEvents LbTotalcost As System.Windows.Forms.Label

    ''' <summary>
    ''' A class-level Dim is Private. The three flags start as "Y" and the form text starts empty.
    ''' All of these initializers run after the base Form constructor and before the rest of New.
    ''' </summary>
    Dim mCanopen As String = "Y", mCanprint As String = "Y", mCandesign As String = "Y", mFormtext As String = ""
    ''' <summary>
    ''' This is a "Y"/"N" string flag rather than a Boolean, so callers must compare the text
    ''' exactly.
    ''' </summary>
    Dim mChkrundoc As String = "N"
    ''' <summary>
    ''' This is a plain Boolean guard that starts False for each new form instance.
    ''' </summary>
    Dim mChkLoop As Boolean = False
    ''' <summary>
    ''' These are Thai message texts kept as instance fields. Every new form therefore gets its own
    ''' copy initialized to these values.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mWarningMsg1 As String = "ไม่มีการป้อนเลขที่เอกสารโปรดตรวจสอบ !"
    Dim mWarningMsg2 As String = "ไม่มีการป้อนรายการสินค้าโปรดตรวจสอบ !"
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"

    ''' <summary>
    ''' InitializeComponent must run before any control field is touched, because every WithEvents
    ''' field above is Nothing until it creates and wires the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' DebuggerNonUserCode makes the debugger treat this method as non-user code, so with Just My
    ''' Code on it is stepped over.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only when called through Dispose(), not from a finalizer. Only then is
        ' it correct to release the managed components container. The Nothing check covers forms
        ' whose designer never created that container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call must run on both paths so the Form disposes its child controls and
        ' releases its window handle.
        MyBase.Dispose(disposing)
    End Sub

End Class
