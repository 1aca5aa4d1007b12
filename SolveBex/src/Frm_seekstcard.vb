' Declares a Windows Forms window that combines a search text box, radio buttons, date and
' calculator editors, a location combo box and four DevExpress grids, together with Thai message
' texts for error and warning prompts. Every control field is WithEvents, so handlers in the class
' can attach to their events with Handles clauses. The constructor must run InitializeComponent
' before any of these fields are touched, since only that call assigns them. Dispose releases the
' components container and then the base form, in that order.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_seekstcard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Container that Dispose releases; it stays Nothing when no component was registered with it,
    ''' which is why Dispose checks it first.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents ToolStripExit As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' The four grid controls (this one, GridControlSN, GridControlLocation and GridControlLot) are
    ''' each paired with a GridView field that holds its column objects.
    ''' </summary>
    Friend WithEvents GridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Stcode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Stdes As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ToolStripClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents BtnSeek As System.Windows.Forms.Button
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents LbSeektopic As System.Windows.Forms.Label
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents TxtSeek As System.Windows.Forms.TextBox
    Friend WithEvents SN As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Usecount As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Locationcode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Barcodeitem As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Stremains As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Remain As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Remainall As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LbDays As System.Windows.Forms.Label
    ''' <summary>
    ''' TxtDays and TxtDayschk are DevExpress date editors, not plain text boxes, so their values
    ''' are read as dates rather than as strings.
    ''' </summary>
    Friend WithEvents TxtDays As DevExpress.XtraEditors.DateEdit
    Friend WithEvents Stitem As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridControlSN As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewSN As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Chkconf As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Locationcodesrc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Inseries As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Quan As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BtnRefreshLocation As System.Windows.Forms.Button
    Friend WithEvents LbLocationmain As System.Windows.Forms.Label
    Friend WithEvents ComboLocationmain As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Repository check-box editor; a grid column shows check boxes only if this item is assigned
    ''' as that column's editor.
    ''' </summary>
    Friend WithEvents RpChkconf As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents ToolStripSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents LbQuan As System.Windows.Forms.Label
    Friend WithEvents TxtQuan As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents GridControlLocation As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewLocation As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Locationcode1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Quan1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Locationdes1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Locationdes As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Stcarditem1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents ChkAll As System.Windows.Forms.CheckBox
    Friend WithEvents ChkCalcstock As System.Windows.Forms.CheckBox
    Friend WithEvents Stcut As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridControlLot As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewLot As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Lotno As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Lotremain As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BtnRundoc As System.Windows.Forms.Button
    Friend WithEvents LbBarcode As System.Windows.Forms.Label
    Friend WithEvents TxtBarcode As System.Windows.Forms.TextBox
    Friend WithEvents LbYears As System.Windows.Forms.Label
    Friend WithEvents TxtDayschk As DevExpress.XtraEditors.DateEdit

    ''' <summary>
    ''' Error prefix ending in a space, so a reason can be appended directly after it.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    ''' <summary>
    ''' Warning texts in Thai: 1 says no transfer quantity was entered, 2 that stock cannot go
    ''' negative, 3 that a source location must be chosen, 4 that the chosen locations are the same,
    ''' 5 that a new Lot number is needed, and 6 that the destination Lot number is a duplicate.
    ''' </summary>
    Dim mWarningMsg1 As String = "ไม่มีการป้อนจำนวนสินค้าที่ต้องการโอน โปรดตรวจสอบ !"
    Dim mWarningMsg2 As String = "คลังสินค้าไม่สามารถติดลบได้ โปรดตรวจสอบ !"
    Dim mWarningMsg3 As String = "กรุณาเลือกรหัสคลังต้นทาง โปรดตรวจสอบ !"
    Dim mWarningMsg4 As String = "คลังสินค้าเหมือนกันกรุณาเลือกรหัสคลังใหม่ โปรดตรวจสอบ !"
    Dim mWarningMsg5 As String = "กรุณาป้อนเลข Lot ใหม่ โปรดตรวจสอบ !"
    Dim mWarningMsg6 As String = "Lot Number ปลายทางซ้ำ โปรดตรวจสอบ !"

    ''' <summary>
    ''' InitializeComponent creates and lays out every WithEvents control. Code in this constructor
    ''' that runs before that call would find all of them still Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form dispose even if releasing the container throws.
        Try
            ' The container is released only on an explicit Dispose call (disposing True). During
            ' finalization managed objects may already be gone, so they are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This call lets the base Form release its window handle and child controls.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
