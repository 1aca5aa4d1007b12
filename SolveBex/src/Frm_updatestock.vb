' Declares the designer-built half of a stock-update form. It holds the form's controls: a toolbar
' with save, clear and exit buttons, start and end text boxes with seek buttons, group and
' location combo boxes, an item grid with its columns and cell editors, a progress bar, and a
' second tab with a code-search grid. It also holds the default permission flags and the Thai
' message texts used by this form. The constructor builds the controls through
' InitializeComponent, and Dispose releases the component container before the base form tears
' down its handles.
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraTreeList
Imports BrightIdeasSoftware
Imports DevExpress.Utils
Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_updatestock
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if releasing the container throws, so the
        ' window handle and child controls are still freed.
        Try
            ' When disposing is False the call comes from the finalizer, so other managed objects,
            ' including the container, must not be touched.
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
    ''' Declaring these fields WithEvents lets handler methods attach through Handles clauses.
    ''' Assigning a new control to a field moves those handlers to the new control.
    ''' </summary>
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents LbStfirst As System.Windows.Forms.Label
    Friend WithEvents BtnSeekfirst As System.Windows.Forms.Button
    Friend WithEvents TxtStfirst As System.Windows.Forms.TextBox
    Friend WithEvents TxtStend As System.Windows.Forms.TextBox
    Friend WithEvents BtnSeekend As System.Windows.Forms.Button
    Friend WithEvents LbStend As System.Windows.Forms.Label
    Friend WithEvents BtnSearching As System.Windows.Forms.Button
    Friend WithEvents BtnRemoveItem As System.Windows.Forms.Button
    Friend WithEvents BtnAddItem As System.Windows.Forms.Button
    Friend WithEvents GridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Stcode As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' The Rp fields are DevExpress repository items, which are in-place editors the grid creates
    ''' for cells. One repository item can serve several columns, so changing its settings affects
    ''' every column that uses it.
    ''' </summary>
    Friend WithEvents RpStcode As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents Stdes As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Stcount As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpUscount As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RpLocationcode As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RpQuan As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpPrice As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpSN As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RpReduceitemmoney As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RpCost As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpAmount As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents Remain As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Updatestock As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents LbStgroupcode As System.Windows.Forms.Label
    Friend WithEvents ComboStgroupcode As System.Windows.Forms.ComboBox
    Friend WithEvents BtnRefreshstgroup As System.Windows.Forms.Button
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents RepositoryItemCalcEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents Locationcode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CkUpdate As System.Windows.Forms.CheckBox
    Friend WithEvents Sumcost As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Stcut As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Cost As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BtnRefreshLocationseek As System.Windows.Forms.Button
    Friend WithEvents LabelLocationSeek As System.Windows.Forms.Label
    Friend WithEvents ComboLocationSeek As System.Windows.Forms.ComboBox
    Friend WithEvents TabControlFHD As System.Windows.Forms.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents LbSeektopic As System.Windows.Forms.Label
    Friend WithEvents BtnSeekstcode As System.Windows.Forms.Button
    Friend WithEvents TxtSeekstcode As System.Windows.Forms.TextBox
    Friend WithEvents GridControlSeekstcode As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewSeekstcode As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents StcodeSeek As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents StdesSeek As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BtnCleartext As System.Windows.Forms.Button

    ''' <summary>
    ''' The permission flags are strings holding "Y" rather than Booleans. Any check against them
    ''' must compare with the same letter and case.
    ''' </summary>
    Dim mCanopen As String = "Y"
    Dim mCanadd As String = "Y"
    Dim mCanedit As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"
    Dim mFormtext As String = ""
    ''' <summary>
    ''' This Boolean starts False with each new form instance, so it does not carry over from a
    ''' previously opened form.
    ''' </summary>
    Dim mChkLoop As Boolean = False
    ''' <summary>
    ''' The message texts are plain instance fields. Changing one here changes the wording for this
    ''' form only.
    ''' </summary>
    Dim mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Dim mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mDupMsg As String = "ข้อมูลซ้ำโปรดตรวจสอบ !"
    ''' <summary>
    ''' This text asks whether to continue after a duplicate item is found, while mDupMsg on the
    ''' line above only reports the duplicate.
    ''' </summary>
    Dim mDupMsg2 As String = "ข้อมูลสินค้าซ้ำ ต้องการทำงานต่อ หรือไม่ !"
    Dim mWarningMsg2 As String = "ไม่มีการป้อนรายการสินค้าโปรดตรวจสอบ !"

    ''' <summary>
    ''' InitializeComponent must run before any control field is read, because the WithEvents fields
    ''' stay Nothing until it assigns them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
