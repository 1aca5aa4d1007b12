<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_arinvoice
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripDel As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripDesign As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents LbArname As System.Windows.Forms.Label
    Friend WithEvents TxtArname As System.Windows.Forms.TextBox
    Friend WithEvents LbAraddr As System.Windows.Forms.Label
    Friend WithEvents TxtAraddr1 As System.Windows.Forms.TextBox
    Friend WithEvents TxtAraddr2 As System.Windows.Forms.TextBox
    Friend WithEvents TxtArtel As System.Windows.Forms.TextBox
    Friend WithEvents LbAptel As System.Windows.Forms.Label
    Friend WithEvents GridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Days As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Times As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Dateline As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Refdoc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LbTotalreducepercent As System.Windows.Forms.Label
    Friend WithEvents TxtTotalall As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents LbArtitle As System.Windows.Forms.Label
    Friend WithEvents TxtArtitle As System.Windows.Forms.TextBox
    Friend WithEvents TxtArcode As System.Windows.Forms.TextBox
    Friend WithEvents LbArcode As System.Windows.Forms.Label
    Friend WithEvents BtnSeekArcode As System.Windows.Forms.Button
    Friend WithEvents LbApfax As System.Windows.Forms.Label
    Friend WithEvents TxtArfax As System.Windows.Forms.TextBox
    Friend WithEvents Lbemail As System.Windows.Forms.Label
    Friend WithEvents TxtAremail As System.Windows.Forms.TextBox
    Friend WithEvents Taxdoc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Part As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Totalmoney As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Totalreduce As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Totaladd As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Totalcredit As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Item As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Totalpayment As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpDays As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents RpDateline As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents RpTotalmoney As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpTotalpayment As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpTotalreduce As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpTotaladd As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpTotalcredit As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpStatus As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents RpTaxdoc As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RpRefdoc As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents TxtDocno As System.Windows.Forms.TextBox
    Friend WithEvents LbDocno As System.Windows.Forms.Label
    Friend WithEvents BtnRundoc As System.Windows.Forms.Button
    Friend WithEvents LbDocday As System.Windows.Forms.Label
    Friend WithEvents TxtDocday As DevExpress.XtraEditors.DateEdit
    Friend WithEvents BtnSeek As System.Windows.Forms.Button
    Friend WithEvents LbDocdateline As System.Windows.Forms.Label
    Friend WithEvents TxtDocdateline As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LbArbranchcode As System.Windows.Forms.Label
    Friend WithEvents LbArtaxid As System.Windows.Forms.Label
    Friend WithEvents TxtArbranchcode As System.Windows.Forms.TextBox
    Friend WithEvents TxtArtaxid As System.Windows.Forms.TextBox
    Friend WithEvents BtnRemoveItem As System.Windows.Forms.Button
    Friend WithEvents BtnAddcard As System.Windows.Forms.Button
    Friend WithEvents TxtComments As System.Windows.Forms.TextBox
    Friend WithEvents LbComments As System.Windows.Forms.Label
    Friend WithEvents TabControlFHD As System.Windows.Forms.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents BtnCleartext As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtEndday As DevExpress.XtraEditors.DateEdit
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtBeginday As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LbSeektopic As System.Windows.Forms.Label
    Friend WithEvents BtnSeekarinvoice As System.Windows.Forms.Button
    Friend WithEvents TxtSeekarinvoice As System.Windows.Forms.TextBox
    Friend WithEvents GridControlSeekarinvoice As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewSeekarinvoice As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Docday As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Docno As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Arname As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Totalall As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpSeekAmount As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
End Class
