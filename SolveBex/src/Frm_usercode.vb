' Declares a Windows Forms window whose fields are a toolstrip of actions, labelled text boxes for
' a user record, a picture box with add and remove buttons, and a DevExpress grid for searching by
' code, plus string flags and messages kept as form state. The constructor builds the controls.
' Dispose releases them through the components container and then the base form. The other fields
' take fixed defaults when the form is created. Because the class is Partial, other declarations
' of Frm_usercode in the project are merged into this one type.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_usercode
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent has to run before anything else in the constructor, because until it
    ''' does, every WithEvents control field below is still Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes MyBase.Dispose run even if disposing the container throws, so the
        ' base form still releases its handle and child controls.
        Try
            ' When disposing is False, which is the finalizer path, managed objects must not be
            ' touched, so only the base call runs. The components field can also be Nothing if it
            ' was never assigned.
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
    ''' These fields are declared WithEvents, so any method with a Handles clause for one of these
    ''' controls is attached when the field is assigned and detached when it is reassigned.
    ''' </summary>
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripDel As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripDesign As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents TxtPasswords As System.Windows.Forms.TextBox
    Friend WithEvents LbPasswords As System.Windows.Forms.Label
    Friend WithEvents LbDepart As System.Windows.Forms.Label
    Friend WithEvents TxtDepart As System.Windows.Forms.TextBox
    Friend WithEvents ComboPrguser As System.Windows.Forms.ComboBox
    Friend WithEvents LbPrguser As System.Windows.Forms.Label
    Friend WithEvents Picture As System.Windows.Forms.PictureBox
    Friend WithEvents TxtUsermail As System.Windows.Forms.TextBox
    Friend WithEvents LbUsermail As System.Windows.Forms.Label
    Friend WithEvents TxtUseraddr2 As System.Windows.Forms.TextBox
    Friend WithEvents TxtPositions As System.Windows.Forms.TextBox
    Friend WithEvents LbPosition As System.Windows.Forms.Label
    Friend WithEvents TxtUseraddr1 As System.Windows.Forms.TextBox
    Friend WithEvents LbUseraddr1 As System.Windows.Forms.Label
    Friend WithEvents TxtUsernickname As System.Windows.Forms.TextBox
    Friend WithEvents LbUsernickname As System.Windows.Forms.Label
    Friend WithEvents TxtUsername As System.Windows.Forms.TextBox
    Friend WithEvents LbUsername As System.Windows.Forms.Label
    Friend WithEvents LbUsercode As System.Windows.Forms.Label
    Friend WithEvents LbUsertitle As System.Windows.Forms.Label
    Friend WithEvents TxtUsercode As System.Windows.Forms.TextBox
    Friend WithEvents TxtUsertitle As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents BtnSeek As System.Windows.Forms.Button
    Friend WithEvents LbUsertel As System.Windows.Forms.Label
    Friend WithEvents TxtUsertel As System.Windows.Forms.TextBox
    Friend WithEvents TxtUserfax As System.Windows.Forms.TextBox
    Friend WithEvents LbUserfax As System.Windows.Forms.Label
    Friend WithEvents TxtUserwebsite As System.Windows.Forms.TextBox
    Friend WithEvents LbUserwebsite As System.Windows.Forms.Label
    Friend WithEvents BtnRemovePicture As System.Windows.Forms.Button
    Friend WithEvents BtnAddPicture As System.Windows.Forms.Button
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents BtnWebcam As System.Windows.Forms.Button
    Friend WithEvents BtnRundoc As System.Windows.Forms.Button
    Friend WithEvents TabControlFHD As System.Windows.Forms.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents LbSeektopic As System.Windows.Forms.Label
    Friend WithEvents BtnSeekUsercode As System.Windows.Forms.Button
    Friend WithEvents TxtSeekUsercode As System.Windows.Forms.TextBox
    ''' <summary>
    ''' These grid, view, column and image fields come from DevExpress XtraGrid, unlike the other
    ''' controls, which are System.Windows.Forms types.
    ''' </summary>
    Friend WithEvents GridControlSeekUsercode As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewSeekUsercode As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Usercode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Usertitle As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents Username As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BtnCleartext As System.Windows.Forms.Button

    ''' <summary>
    ''' The permission flags are "Y" or "N" strings rather than Booleans. All six start as "Y", so
    ''' any comparison against "Y" succeeds until something sets a flag differently.
    ''' </summary>
    Private mCanopen As String = "Y"
    Private mCanadd As String = "Y"
    Private mCanedit As String = "Y"
    Private mCandelete As String = "Y"
    Private mCanprint As String = "Y"
    Private mCandesign As String = "Y"
    ''' <summary>
    ''' Unlike the six permission flags above, this flag starts as "N".
    ''' </summary>
    Private mChkrundoc As String = "N"
    Private mFormtext As String = ""
    ''' <summary>
    ''' A Dim at class level is Private. The array stays Nothing until it is assigned, so any code
    ''' that reads it must allow for Nothing.
    ''' </summary>
    Dim mByteToedit As Byte()
    Private mPathfile As String = ""
    ''' <summary>
    ''' The message texts are Thai. This one reads "Cannot manage data because " and ends with a
    ''' space, so it reads as the start of a longer sentence. The others ask whether to save, edit
    ''' or delete this data, or warn that nothing was entered, nothing was found, or the data is a
    ''' duplicate.
    ''' </summary>
    Private mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Private mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Private mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Private mDeleteMsg As String = "ต้องการลบข้อมูลนี้หรือไม่ ? "
    Private mWarningMsg As String = "ไม่มีการป้อนข้อมูลโปรดตรวจสอบ !"
    Private mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Private mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"

End Class
