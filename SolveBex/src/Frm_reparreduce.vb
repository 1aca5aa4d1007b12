' Declares the designer-managed part of a Windows Forms form. It holds the form's controls
' (toolbar buttons, tabs, date editors, radio buttons, text boxes, combo boxes, charts and
' labels), a few string flags and message texts, and a constructor that builds the controls
' through InitializeComponent. Dispose releases the designer's component container before handing
' off to the base form's cleanup.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_reparreduce
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is still disposed even if releasing the
        ' container throws.
        Try
            ' The container is released only on an explicit Dispose call (disposing is True), not
            ' during finalization. The Nothing check covers a form whose designer code never
            ' created a container.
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
    ''' WithEvents lets any handler written with a Handles clause attach automatically whenever a
    ''' control is assigned to one of these fields. Assigning a new control detaches those handlers
    ''' from the old one.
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
    Friend WithEvents LbBeginday As System.Windows.Forms.Label
    ''' <summary>
    ''' The two date fields are DevExpress DateEdit editors rather than standard WinForms controls,
    ''' so their value and event members follow the XtraEditors API.
    ''' </summary>
    Friend WithEvents TxtEndday As DevExpress.XtraEditors.DateEdit
    Friend WithEvents TxtBeginday As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LbEndday As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtMultibegin As System.Windows.Forms.TextBox
    Friend WithEvents BtnMultiBegincode As System.Windows.Forms.Button
    Friend WithEvents LbArcodeBegin As System.Windows.Forms.Label
    Friend WithEvents RadioButton9 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents TxtMultiend As System.Windows.Forms.TextBox
    Friend WithEvents BtnMultiEndcode As System.Windows.Forms.Button
    Friend WithEvents LbArcodeEnd As System.Windows.Forms.Label
    Friend WithEvents LbUsercodeEnd As System.Windows.Forms.Label
    Friend WithEvents LbUsercodeBegin As System.Windows.Forms.Label
    Friend WithEvents BtnRefreshLocation As System.Windows.Forms.Button
    Friend WithEvents LbLocationmain As System.Windows.Forms.Label
    Friend WithEvents ComboLocationmain As System.Windows.Forms.ComboBox
    Friend WithEvents LbSaletype As System.Windows.Forms.Label
    Friend WithEvents ComboSaletype As System.Windows.Forms.ComboBox
    Friend WithEvents ComboTaxtype As System.Windows.Forms.ComboBox
    Friend WithEvents LbTaxtype As System.Windows.Forms.Label
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents TabControlFHD As System.Windows.Forms.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Both charts are DevExpress XtraCharts controls, not System.Windows.Forms charts.
    ''' </summary>
    Friend WithEvents ChartMonthlycount As DevExpress.XtraCharts.ChartControl
    Friend WithEvents ChartMonthlyamount As DevExpress.XtraCharts.ChartControl
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents TxtTotalall As System.Windows.Forms.Label
    Friend WithEvents LbTotalall As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents BtnPrint As System.Windows.Forms.Button
    Friend WithEvents BtnGen As System.Windows.Forms.Button
    Friend WithEvents TxtYear As System.Windows.Forms.TextBox
    Friend WithEvents LbYear As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TxtCountdocno As System.Windows.Forms.Label
    Friend WithEvents LbCountdocno As System.Windows.Forms.Label

    ''' <summary>
    ''' Each flag holds a "Y" string rather than a Boolean, and all three start as "Y".
    ''' </summary>
    Dim mCanopen As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"
    ''' <summary>
    ''' The form text starts empty.
    ''' </summary>
    Dim mFormtext As String = ""

    ''' <summary>
    ''' The Thai message texts are kept in fields so that they can be reused. The first one ends in
    ''' a trailing space, so any text appended after it stays separated.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mWarningMsg As String = "ไม่มีการป้อนข้อมูลโปรดตรวจสอบ !"
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"

    ''' <summary>
    ''' Field initializers run before this body. InitializeComponent must run before any code
    ''' touches the controls, because until then every control field is Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
