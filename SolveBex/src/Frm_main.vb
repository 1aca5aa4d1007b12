' Partial Windows Forms main window that declares its DotNetBar toolbar buttons and menu items
' WithEvents, so Handles clauses can bind to their events, keeps Thai message texts, and disposes
' its component container before the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_main
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Toolbar buttons are ButtonX controls while menu entries are ButtonItem objects, and both are
    ''' Friend so other code in the assembly can reach them.
    ''' </summary>
    Friend WithEvents ToolsBtnArinvoice As DevComponents.DotNetBar.ButtonX
    Friend WithEvents mnuRepArinvoice As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuBranchcode As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuUpdatestock As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ToolsBtnHoldtax As DevComponents.DotNetBar.ButtonX
    Friend WithEvents mnuImportData As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuExportdata As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuAdjuststdcost As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ToolsBtnCalcinvoice As DevComponents.DotNetBar.ButtonX
    Friend WithEvents mnuStockprocess As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuCheckstocktotal As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents BtnQ6 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents BtnQ9 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents BtnQ8 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents BtnQ7 As DevComponents.DotNetBar.ButtonItem

    ''' <summary>
    ''' Thai prompt asking whether to delete all data, followed by its completion notice.
    ''' </summary>
    Private mResetDBMsg As String = "ต้องการลบข้อมูลทั้งหมดหรือไม่ ?"
    Private mResetDBCompleteMsg As String = "ลบข้อมูลทั้งหมดเสร็จสิ้น !"
    Private mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    ''' <summary>
    ''' Thai notice that the database cannot be reached and should be checked.
    ''' </summary>
    Private mConnectMsg As String = "ไม่สามารถติดต่อกับฐานข้อมูล โปรดตรวจสอบ ! "
    Private mFormSizeStatus As Boolean = True

    ''' <summary>
    ''' Control fields above stay Nothing until InitializeComponent assigns them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' disposing is False on the finalizer path, where managed components must not be
            ' touched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Running in Finally means the base form is still disposed even if disposing the
            ' container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
