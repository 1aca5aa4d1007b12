' Designer partial class that declares the controls of a form: a contact grid, a grid of document
' links, a search grid with a text box, longitude and latitude boxes beside a web browser, and
' buttons for map, webcam, smart card, web and account lookups. It also holds string flags, byte
' buffers and Thai message texts shared by the rest of the class. The constructor calls
' InitializeComponent, which must run before any control field is used. Dispose releases the
' components container and then the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_apcode
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes MyBase.Dispose run even if disposing the container throws, so the
        ' form's own window and base resources are still released.
        Try
            ' The container is released only on an explicit Dispose, when disposing is True. It is
            ' also skipped when components is Nothing.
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
    ''' Friend fields can be reached from anywhere in the assembly. WithEvents lets handlers bind to
    ''' these controls through Handles clauses. Each field stays Nothing until InitializeComponent
    ''' assigns it, so touching one earlier raises a NullReferenceException.
    ''' </summary>
    Friend WithEvents GridViewContact As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents RepositoryItemComboBox2 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents Apcontacttitle As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Apcontactname As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Apcontactposition As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Apcontactbirthday As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Apcontacttel As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Apcontactmail As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents LbLongitude As System.Windows.Forms.Label
    Friend WithEvents LbLatitude As System.Windows.Forms.Label
    Friend WithEvents TxtLongitude As System.Windows.Forms.TextBox
    Friend WithEvents TxtLatitude As System.Windows.Forms.TextBox
    Friend WithEvents WebBrowser As System.Windows.Forms.WebBrowser
    Friend WithEvents RpArcontactbirthday As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents BtnSeekMap As System.Windows.Forms.Button
    Friend WithEvents GridControlApdoclink As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewApdoclink As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Apdoclinkitem As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Apdoclinkday As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpApdoclinkday As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents Apdoclinkdes As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Apdoclinkpath As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpApdoclinkpath As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RepositoryItemComboBox3 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents BtnRemovedoclink As System.Windows.Forms.Button
    Friend WithEvents BtnAdddoclink As System.Windows.Forms.Button
    Friend WithEvents BtnOpenlinkfile As System.Windows.Forms.Button
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents PrintForm As Microsoft.VisualBasic.PowerPacks.Printing.PrintForm
    Friend WithEvents BtnWebcam As System.Windows.Forms.Button
    Friend WithEvents LbApbranchcode As System.Windows.Forms.Label
    Friend WithEvents LbAptaxid As System.Windows.Forms.Label
    Friend WithEvents TxtApbranchcode As System.Windows.Forms.TextBox
    Friend WithEvents TxtAptaxid As System.Windows.Forms.TextBox
    Friend WithEvents BtnSeekAcccode As System.Windows.Forms.Button
    Friend WithEvents TxtAcccode As System.Windows.Forms.TextBox
    Friend WithEvents LbAcccode As System.Windows.Forms.Label
    Friend WithEvents TimerSmartcard As System.Windows.Forms.Timer
    Friend WithEvents BtnSmartCard As System.Windows.Forms.Button
    Friend WithEvents BtnOpenWeb As System.Windows.Forms.Button
    Friend WithEvents TabControlFHD As System.Windows.Forms.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents LbSeektopic As System.Windows.Forms.Label
    Friend WithEvents BtnSeekstcode As System.Windows.Forms.Button
    Friend WithEvents TxtSeekapcode As System.Windows.Forms.TextBox
    Friend WithEvents RpApphonetype As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents GridControlSeekapcode As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewSeekapcode As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Apcode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Apname As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCalcEdit19 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemCalcEdit20 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemCalcEdit21 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemCalcEdit22 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemCalcEdit23 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemCalcEdit24 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemButtonEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents BtnCleartext As System.Windows.Forms.Button

    ''' <summary>
    ''' These six flags are text values, not Boolean, and all start as "Y". Any test on them must
    ''' compare strings exactly, so a lowercase "y" or a value with extra spaces would not match
    ''' "Y".
    ''' </summary>
    Dim mCanopen As String = "Y"
    Dim mCanadd As String = "Y"
    Dim mCanedit As String = "Y"
    Dim mCandelete As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"
    Dim mFormtext As String = ""
    ''' <summary>
    ''' Unlike the six flags above, mChkrundoc starts as "N". mChkLoop is a true Boolean that starts
    ''' False.
    ''' </summary>
    Dim mChkrundoc As String = "N"
    Dim mChkLoop As Boolean = False
    ''' <summary>
    ''' mImmages is typed Object, so calls on it are late-bound. Both byte arrays start as Nothing
    ''' until assigned, so code must check them before reading Length.
    ''' </summary>
    Dim mImmages As Object
    Dim mBitConvert() As Byte
    Dim mPathfile As String = ""
    Dim mByte() As Byte

    ''' <summary>
    ''' User-facing Thai texts. mErrorMsg reads "cannot manage the data because" and ends with a
    ''' space, so text appended directly after it reads as one sentence.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    ''' <summary>
    ''' The three confirmation prompts ask whether to save, edit or delete the data. Each ends with
    ''' "? ", suited to a yes/no prompt.
    ''' </summary>
    Dim mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Dim mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Dim mDeleteMsg As String = "ต้องการลบข้อมูลนี้หรือไม่ ? "
    Dim mWarningMsg As String = "ไม่มีการป้อนรหัส โปรดตรวจสอบ !"
    Dim mDeletePicture As String = "ต้องการลบรูปภาพนี้หรือไม่ !"
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"

    ''' <summary>
    ''' InitializeComponent has to come first in the constructor, because until it runs every
    ''' control field above is still Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
