' Holds the designer-managed part of a Windows Forms form that shows stock totals. It declares the
' form's controls, its flag fields and its alert-message strings, and it releases the form's
' component container on disposal. The constructor builds the controls, and everything else on the
' form depends on them existing.
Imports MySql.Data.MySqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_showanalysis_stocktotal
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the component container throws.
        Try
            ' When disposing is False the call comes from finalization, so managed components are
            ' not touched. The components field stays Nothing if no container was ever created.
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
    ''' WithEvents lets handler methods bind to these controls through Handles clauses. Friend makes
    ''' the controls reachable from anywhere in the assembly.
    ''' </summary>
    Friend WithEvents TxtMultiend As System.Windows.Forms.TextBox
    Friend WithEvents TxtMultibegin As System.Windows.Forms.TextBox
    Friend WithEvents LbStcheck As System.Windows.Forms.Label
    Friend WithEvents ComboType As System.Windows.Forms.ComboBox
    Friend WithEvents LbStgroupcode As System.Windows.Forms.Label
    Friend WithEvents ComboStgroupcode As System.Windows.Forms.ComboBox
    Friend WithEvents Costlow As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Sumcost As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Remainquanlow As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BtnCalclowstock As System.Windows.Forms.Button
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents BtnRefresh As System.Windows.Forms.Button
    Friend WithEvents BtnLow As System.Windows.Forms.Button
    Friend WithEvents Stremains As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Instocks As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Outstocks As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ProgressBarStock As System.Windows.Forms.ProgressBar
    Friend WithEvents RepositoryItemTextEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RepositoryItemCalcEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpCalc2 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpCalc As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit

    ''' <summary>
    ''' Flags are kept as "Y"/"N" strings rather than Booleans, and they start out permissive with
    ''' "Y".
    ''' </summary>
    Dim mCanopen As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"
    Dim mFormtext As String = ""
    Dim mChkrundoc As String = "N"
    Dim mChkLoop As Boolean = False
#Region "Alert Message And Variable"
    ''' <summary>
    ''' This error text ends with a space so that a reason can be appended directly after it.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mWarningMsg1 As String = "ไม่มีการป้อนเลขที่เอกสารโปรดตรวจสอบ !"
    Dim mWarningMsg2 As String = "ไม่มีการป้อนรายการสินค้าโปรดตรวจสอบ !"
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"
#End Region

    ''' <summary>
    ''' The field initializers above have already run by the time InitializeComponent creates the
    ''' controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
