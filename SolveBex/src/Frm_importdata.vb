Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports System.Data.OleDb
Imports DevComponents.DotNetBar

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_importdata
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These GridColumn fields are declared WithEvents, so other members of this partial class can
    ''' handle their events with Handles clauses. Assigning a new object to one of these fields
    ''' moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents GridColumn77 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn78 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn79 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn80 As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' A RepositoryItemComboBox holds editor settings, not a visible control. A grid column shows
    ''' it as an in-place combo box only when the column's ColumnEdit refers to it and it is
    ''' registered in that grid's repository.
    ''' </summary>
    Friend WithEvents RepositoryItemComboBox18 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    ''' <summary>
    ''' Each GridControl field is paired with a GridView field. The GridControl is the control
    ''' placed on the form and takes its rows through its DataSource. The GridView only lays those
    ''' rows out once it has been added to that control's views.
    ''' </summary>
    Friend WithEvents GridControlArphone As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewArphone As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn81 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn82 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn83 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn84 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemComboBox19 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    ''' <summary>
    ''' A grid column shows values only when its FieldName matches a column of the data bound to its
    ''' grid. The field name alone, such as Apcode, does not bind it.
    ''' </summary>
    Friend WithEvents GridControlApcode As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewApcode As DevExpress.XtraGrid.Views.Grid.GridView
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
    ''' RpArphonetype is the same kind of settings-only combo box editor as the numbered
    ''' RepositoryItemComboBox fields. It has an effect only on columns whose ColumnEdit points to
    ''' it.
    ''' </summary>
    Friend WithEvents RpArphonetype As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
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
    ''' <summary>
    ''' Like the other grids, this control and its view are separate fields. Replacing one of them
    ''' does not update the other's reference to it.
    ''' </summary>
    Friend WithEvents GridControlApgroupcode As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewApgroupcode As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn114 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn115 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridControlStgroupcode As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewStgroupcode As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Stgroupcode1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Stgroupdes As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemComboBox9 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents GridControlApphone As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewApphone As DevExpress.XtraGrid.Views.Grid.GridView
    ''' <summary>
    ''' The trailing digit is needed because every field in a class must have a unique name, and
    ''' Apcode is already declared above.
    ''' </summary>
    Friend WithEvents Apcode2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Apphonetype As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Apphoneno As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Apphoneext As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Because ToolStripCheck is declared WithEvents, a Click handler for it can be wired with a
    ''' Handles ToolStripCheck.Click clause rather than AddHandler.
    ''' </summary>
    Friend WithEvents ToolStripCheck As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' PictureOK and PictureError are separate PictureBox fields. Each keeps its own Image, Visible
    ''' and Location state independently of the other.
    ''' </summary>
    Friend WithEvents PictureOK As System.Windows.Forms.PictureBox
    Friend WithEvents PictureError As System.Windows.Forms.PictureBox

    ''' <summary>
    ''' mDs is Nothing until a DataSet is assigned, so reading its Tables before then throws
    ''' NullReferenceException. Once assigned, it can hold several DataTables, reachable by name or
    ''' by index.
    ''' </summary>
    Private mDs As DataSet
    ''' <summary>
    ''' This is a SqlClient transaction. Every SqlCommand run under it must use the same connection
    ''' and have its Transaction property set to this object, or ADO.NET throws on execution.
    ''' Nothing written under it is permanent until Commit; a Rollback or a dispose without Commit
    ''' undoes it.
    ''' </summary>
    Private mTr As SqlClient.SqlTransaction
    ''' <summary>
    ''' mNamedialog is Nothing until assigned, so calling String members such as Length or Trim on
    ''' it before then throws NullReferenceException.
    ''' </summary>
    Private mNamedialog As String
    ''' <summary>
    ''' mNamesheet is likewise Nothing until assigned and has the same NullReferenceException risk
    ''' as mNamedialog.
    ''' </summary>
    Private mNamesheet As String
    ''' <summary>
    ''' An Integer reaches 2,147,483,647, far above the 1,048,576-row limit of an .xlsx worksheet,
    ''' so the row count cannot overflow.
    ''' </summary>
    Private mCountrow_excel As Integer

End Class
