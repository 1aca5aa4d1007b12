' Holds the designer-generated part of a Windows Forms report window that combines date-range and
' radio-button filter inputs, a DevExpress grid column with repository editors, two DevExpress
' charts, a progress bar and total labels. The constructor must build the controls before any
' other code reads these fields, and Dispose tears them down again. Below the controls sit
' class-level permission flags, a form caption and fixed Thai message strings that the rest of the
' form can read.
Imports Microsoft.VisualBasic
Imports System
Imports System.Security.Cryptography
Imports System.Diagnostics
Imports DevExpress.XtraEditors
Imports MySql.Data.MySqlClient
Imports MySql.Data
Imports DevExpress.XtraSplashScreen
Imports DevExpress.XtraCharts

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_repapdeposit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent has to run before anything else so that every WithEvents control field
    ''' is non-null once the constructor returns.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container stays Nothing when the designer added no non-visual components,
        ' so the guard avoids a NullReferenceException. Managed cleanup runs only when disposing
        ' is True, because on a finalizer pass those objects may already have been finalized.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both paths, so child controls and the window handle are released
        ' even when components is Nothing.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these fields, and assigning a new instance to a
    ''' field moves those handlers onto the new control. Friend makes the fields reachable from
    ''' anywhere in the assembly.
    ''' </summary>
    Friend WithEvents ToolStripExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents Apphoneext As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' DevExpress repository items are shared editor templates that grid columns point to, not one
    ''' control per cell, so one change here affects every cell that uses it.
    ''' </summary>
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
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents TabControlFHD As System.Windows.Forms.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents ChartProfit As DevExpress.XtraCharts.ChartControl
    Friend WithEvents ChartTopSuppliers As DevExpress.XtraCharts.ChartControl
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents BtnPrint As System.Windows.Forms.Button
    Friend WithEvents BtnGen As System.Windows.Forms.Button
    Friend WithEvents TxtYearchart As System.Windows.Forms.TextBox
    Friend WithEvents LbYearchart As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TxtGrandtotal As System.Windows.Forms.Label
    Friend WithEvents LbGrandtotal As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TxtTotaldoc As System.Windows.Forms.Label
    Friend WithEvents LbTotaldoc As System.Windows.Forms.Label

    ''' <summary>
    ''' Class-level Dim fields are Private. These permission flags are strings holding "Y" or "N",
    ''' not Booleans, so any test against them must compare exact, case-sensitive text.
    ''' </summary>
    Dim mCanopen As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"
    Dim mFormtext As String = ""
    ''' <summary>
    ''' mChkrundoc follows the same "Y"/"N" string convention, starting at "N", while mChkLoop is a
    ''' real Boolean that starts False.
    ''' </summary>
    Dim mChkrundoc As String = "N"
    Dim mChkLoop As Boolean = False
    ''' <summary>
    ''' The trailing space in mErrorMsg keeps any text concatenated after it separated from the
    ''' prefix.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mWarningMsg1 As String = "ไม่มีการป้อนเลขที่เอกสารโปรดตรวจสอบ !"
    Dim mWarningMsg2 As String = "ไม่มีการป้อนรายการสินค้าโปรดตรวจสอบ !"
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"

End Class
