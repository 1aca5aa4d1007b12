' Declares the controls and state fields of a Windows Forms stock-total report form: a sale-year
' input with a generate button, two DevExpress charts, three label panels for totals, a month
' combo box and a masked year box. The constructor calls InitializeComponent from the
' designer-generated partial class to build these controls, and Dispose releases them when the
' form closes.
Imports Excel = Microsoft.Office.Interop.Excel 'Excel 2003
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_repstcode_stocktotal
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets event handlers attach through Handles clauses and lets other code in
    ''' the same assembly reach these controls.
    ''' </summary>
    Friend WithEvents BtnGenSaleyear As System.Windows.Forms.Button
    Friend WithEvents TxtSaleyear As System.Windows.Forms.TextBox
    Friend WithEvents LbSaleyear As System.Windows.Forms.Label
    Friend WithEvents ChartTopsaleProductAmount As DevExpress.XtraCharts.ChartControl
    Friend WithEvents ChartTopsaleProductCount As DevExpress.XtraCharts.ChartControl
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents LbTotalcutN As System.Windows.Forms.Label
    ''' <summary>
    ''' TxtTotalcutN and the other Txt-prefixed totals are Labels, not TextBoxes, so users can't
    ''' edit the values they show.
    ''' </summary>
    Friend WithEvents TxtTotalcutN As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents LbTotalcutY As System.Windows.Forms.Label
    Friend WithEvents TxtTotalcutY As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TxtTotalstock As System.Windows.Forms.Label
    Friend WithEvents LbTotalstock As System.Windows.Forms.Label
    Friend WithEvents RadioButton18 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton17 As System.Windows.Forms.RadioButton
    Friend WithEvents LbYears As System.Windows.Forms.Label
    Friend WithEvents LbMonth As System.Windows.Forms.Label
    Friend WithEvents ComboMonth As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' TxtYear is a MaskedTextBox, so year entry is limited by whatever mask the designer sets.
    ''' </summary>
    Friend WithEvents TxtYear As System.Windows.Forms.MaskedTextBox

    ''' <summary>
    ''' These flags hold "Y"/"N" text rather than Boolean values, so any check must compare against
    ''' those exact strings.
    ''' </summary>
    Dim mCanopen As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"
    Dim mFormtext As String = ""

    Dim mChkrundoc As String = "N"

    Dim mChkLoop As Boolean = False

    'ข้อความ MsgError
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Dim mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Dim mDeleteMsg As String = "ต้องการลบข้อมูลนี้หรือไม่ ? "
    Dim mWarningMsg1 As String = "ไม่มีการป้อนเลขที่เอกสารโปรดตรวจสอบ !"
    Dim mWarningMsg2 As String = "ไม่มีการป้อนรายการสินค้าโปรดตรวจสอบ !"
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"
    '------------------------------------------------------------------

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the components throws.
        Try
            ' When disposing is False, the call comes from finalization and managed components
            ' must not be touched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
