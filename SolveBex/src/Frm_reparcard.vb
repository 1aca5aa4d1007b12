' Holds the control fields and simple per-form state of a Windows Forms window and handles its
' construction and disposal. The controls are toolbar buttons, two tab controls, radio buttons,
' DevExpress date editors, text boxes with buttons beside them, a combo box, labels, panels, a
' progress bar and two DevExpress chart controls. The constructor builds the control tree through
' InitializeComponent, and only after that do the WithEvents fields point at live controls.
' Dispose frees the components container first and then hands off to the base Form.
Imports DevExpress.XtraCharts
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_reparcard
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are declared WithEvents, assigning a control to one automatically
    ''' attaches any handler that names it in a Handles clause. Reassigning the field, or setting it
    ''' to Nothing, detaches those handlers again.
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
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents LbBeginday As System.Windows.Forms.Label
    Friend WithEvents TxtEndday As DevExpress.XtraEditors.DateEdit
    Friend WithEvents TxtBeginday As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LbEndday As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtMultibegin As System.Windows.Forms.TextBox
    Friend WithEvents BtnMultiBegincode As System.Windows.Forms.Button
    Friend WithEvents LbArcodeBegin As System.Windows.Forms.Label
    Friend WithEvents RadioButton12 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton11 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton10 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton9 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents TxtMultiend As System.Windows.Forms.TextBox
    Friend WithEvents BtnMultiEndcode As System.Windows.Forms.Button
    Friend WithEvents LbArcodeEnd As System.Windows.Forms.Label
    Friend WithEvents LbUsercodeEnd As System.Windows.Forms.Label
    Friend WithEvents LbUsercodeBegin As System.Windows.Forms.Label
    Friend WithEvents LbRefdocEnd As System.Windows.Forms.Label
    Friend WithEvents LbRefdocBegin As System.Windows.Forms.Label
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents RadioButton15 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton14 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton13 As System.Windows.Forms.RadioButton
    Friend WithEvents LbTypedoc As System.Windows.Forms.Label
    Friend WithEvents ComboTypedoc As System.Windows.Forms.ComboBox
    Friend WithEvents TabControlFHD As System.Windows.Forms.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Both charts are declared with fully qualified DevExpress types, so the Imports line above is
    ''' not needed for these declarations.
    ''' </summary>
    Friend WithEvents ChartMonthlyarcard As DevExpress.XtraCharts.ChartControl
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents TxtTotalpayment As System.Windows.Forms.Label
    Friend WithEvents LbTotalpayment As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents BtnPrint As System.Windows.Forms.Button
    Friend WithEvents BtnGen As System.Windows.Forms.Button
    Friend WithEvents TxtYear As System.Windows.Forms.TextBox
    Friend WithEvents LbYear As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TxtTotalmoney As System.Windows.Forms.Label
    Friend WithEvents LbTotalmoney As System.Windows.Forms.Label
    Friend WithEvents ChartTopcustomer As DevExpress.XtraCharts.ChartControl

    ''' <summary>
    ''' These permission-style flags are strings that start as "Y" rather than Booleans, so any
    ''' check against them has to compare text exactly, including case.
    ''' </summary>
    Dim mCanopen As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"
    Dim mFormtext As String = ""
    ''' <summary>
    ''' These message texts are fixed when the form is created. mErrorMsg ends with a space, so
    ''' anything concatenated after it is separated from the prefix by that space.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mWarningMsg As String = "ไม่มีการป้อนข้อมูลโปรดตรวจสอบ !"
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"

    ''' <summary>
    ''' InitializeComponent must run before any control field is touched; until then every
    ''' WithEvents field is Nothing, and using one would throw a NullReferenceException.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure the base Form is disposed even if releasing the components
        ' container throws.
        Try
            ' disposing is False when the runtime calls this from the finalizer, and other managed
            ' objects must not be touched then. The Nothing check covers a form whose designer
            ' code never created the container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Calling the base Dispose lets Form release its window handle and child controls
            ' whichever branch ran above.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
