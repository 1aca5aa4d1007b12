' Declares the controls of a Windows Forms form: DevExpress grid columns, three tab pages that
' each host a grid control and grid view, combo box repository editors, a progress bar, and a
' SqlTransaction field. Every control field is declared WithEvents, so any method whose Handles
' clause names one of them is hooked to that event whenever the field is assigned. The Office
' Interop and SqlClient imports let the class refer to interop and ADO.NET types without their
' full namespace.
Imports Microsoft.Office.Interop
Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_exportdata
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each of these columns shows data only after it is added to a view's Columns collection and
    ''' given a FieldName that matches a field of the bound data source. The field name alone binds
    ''' nothing.
    ''' </summary>
    Friend WithEvents Apcode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Aptitle As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Apname As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Apcallname As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Apgroupcode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Apaddr1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Apaddr2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Apdocaddr1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Apdocaddr2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Apemail As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Apwebsite As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Apbirthday As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Apsex As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Aplevel As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Apcreditmoney As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Apcreditday As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Apcomments As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Appicture As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Latitude As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Longitude As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Aptaxid As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Apbranchcode As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' Repository items are in-place editors. This combo box affects editing only in a column whose
    ''' ColumnEdit, or a grid whose RepositoryItems, refers to it.
    ''' </summary>
    Friend WithEvents RpArphonetype As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents TabPage11 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' A GridControl shows data through its views. The GridView declared next to each grid control
    ''' is a separate object and appears only once it is set as that control's MainView.
    ''' </summary>
    Friend WithEvents GridControlApcontact As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewApcontact As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn107 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn108 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn109 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn110 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn111 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn112 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn113 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemComboBox21 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents TabPage12 As System.Windows.Forms.TabPage
    Friend WithEvents GridControlApgroupcode As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewApgroupcode As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn114 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn115 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TabPage13 As System.Windows.Forms.TabPage
    Friend WithEvents GridControlApphone As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewApphone As DevExpress.XtraGrid.Views.Grid.GridView
    ''' <summary>
    ''' A column object separate from Apcode, because a GridColumn belongs to the Columns collection
    ''' of only one view.
    ''' </summary>
    Friend WithEvents Apcode2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Apphonetype As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Apphoneno As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Apphoneext As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' Setting Value outside the Minimum to Maximum range throws ArgumentOutOfRangeException, so
    ''' any progress update must be kept within that range.
    ''' </summary>
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar

    'Power checking

    Dim mTr As SqlTransaction

End Class
