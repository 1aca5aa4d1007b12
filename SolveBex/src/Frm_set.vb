' Declares the state of a Windows Forms form that works with grid data, partly through DevExpress
' controls. It holds the WithEvents control fields, then the string and Boolean flags and fixed
' Thai message texts that the form's other members read. Construction runs only
' InitializeComponent. Dispose releases the component container before handing off to the base
' form. The class is Partial, so the members that set and read these fields live in other parts of
' the same class.
Imports System.Data.SqlClient
Imports VB = Microsoft.VisualBasic
Imports System.ComponentModel
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_set
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The RepositoryItem fields are in-place editors that grid columns use for cell editing, while
    ''' the GridColumn fields are the columns themselves. Because each field is declared WithEvents,
    ''' event handlers elsewhere in the class can attach to it with Handles clauses, and they stay
    ''' bound if the field is reassigned.
    ''' </summary>
    Friend WithEvents RpQuan As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents Stquan As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Cost As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpCost As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents Sumcost As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpAmount As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpReduceitemmoney As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RpPrice As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents TxtComments As System.Windows.Forms.TextBox
    Friend WithEvents LbComments As System.Windows.Forms.Label
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LbSetcosttype As System.Windows.Forms.Label
    Friend WithEvents ComboSetcosttype As System.Windows.Forms.ComboBox
    Friend WithEvents LbSetSNtype As System.Windows.Forms.Label
    Friend WithEvents ComboSetSNtype As System.Windows.Forms.ComboBox
    Friend WithEvents LbSetminus As System.Windows.Forms.Label
    Friend WithEvents ComboSetminus As System.Windows.Forms.ComboBox
    Friend WithEvents TxtSetinputquan As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbSetinputquan As System.Windows.Forms.Label
    Friend WithEvents LbSetSN As System.Windows.Forms.Label
    Friend WithEvents TxtSetquan As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbSetquan As System.Windows.Forms.Label
    Friend WithEvents TxtTotalsetcost As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbTotalsetcost As System.Windows.Forms.Label
    Friend WithEvents TxtSetcost As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbSetcost As System.Windows.Forms.Label
    Friend WithEvents TxtSetcut As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbSetcut As System.Windows.Forms.Label
    Friend WithEvents BtnRefreshSetlocation As System.Windows.Forms.Button
    Friend WithEvents ComboSetLocationcode As System.Windows.Forms.ComboBox
    Friend WithEvents RpTotalsetcost As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents BtnGenQuan As System.Windows.Forms.Button
    ''' <summary>
    ''' The tab page, the two DateEdit fields, the search text box and GridControlSeekset with its
    ''' view and columns make up a separate search area next to the entry controls above.
    ''' </summary>
    Friend WithEvents TabControlFHD As System.Windows.Forms.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents BtnCleartext As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtEndday As DevExpress.XtraEditors.DateEdit
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtBeginday As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LbSeektopic As System.Windows.Forms.Label
    Friend WithEvents BtnSeekset As System.Windows.Forms.Button
    Friend WithEvents TxtSeekset As System.Windows.Forms.TextBox
    Friend WithEvents GridControlSeekset As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewSeekset As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Days As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Docno As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Setcode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpSeekAmount As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents Setdes As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Totalsetcost As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BtnRundocLot As System.Windows.Forms.Button

    ''' <summary>
    ''' The permission flags hold the strings "Y" or "N" rather than Booleans, and each one starts
    ''' as "Y". Code that tests them has to compare the text exactly, so a lowercase "y" or an empty
    ''' string would not match "Y".
    ''' </summary>
    Dim mCanopen As String = "Y"
    Dim mCanadd As String = "Y"
    Dim mCanedit As String = "Y"
    Dim mCandelete As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"
    Dim mFormtext As String = ""
    ''' <summary>
    ''' Unlike the permission flags, these two switches start as "N", and mChkLoop starts as False.
    ''' </summary>
    Dim mChkrundoc As String = "N"
    Dim mChkruntax As String = "N"
    Dim mChkLoop As Boolean = False
    ''' <summary>
    ''' No initializer is given, so this Decimal starts at 0 until other code assigns it.
    ''' </summary>
    Dim mCreditmoney As Decimal
    Dim mShowSN As Boolean = False 'สำหรับเปิดช่อง Series ให้กรอกโดยตรงไม่ต้องคลิกเลือกจากตารางรายการ
    Dim mShowFIFO As Boolean = False
    ''' <summary>
    ''' mErrorMsg ends with a trailing space, so any text appended after it stays separated. The
    ''' add, edit and delete texts end with a question mark for confirmation prompts. The numbered
    ''' warning texts are fixed values, so changing one changes every prompt that shows it.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Dim mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Dim mDeleteMsg As String = "ต้องการยกเลิกข้อมูลนี้หรือไม่ ? "
    Dim mWarningMsg1 As String = "ไม่มีการป้อนเลขที่เอกสารโปรดตรวจสอบ !"
    Dim mWarningMsg2 As String = "ไม่มีการป้อนรายการสินค้าโปรดตรวจสอบ !"
    Dim mWarningMsg3 As String = "ไม่มีการป้อน Series สินค้าโปรดตรวจสอบ !"
    Dim mWarningMsg4 As String = "จำนวน Series ไม่เท่ากัน โปรดตรวจสอบ !"
    Dim mWarningMsg5 As String = "สินค้าไม่สามารถติดลบได้ โปรดตรวจสอบ ! "
    Dim mWarningMsg6 As String = "ไม่มีการป้อนรหัสสินค้าชุด โปรดตรวจสอบ ! "
    Dim mWarningMsg7 As String = "ไม่มีการป้อนรหัสคลังสินค้า โปรดตรวจสอบ ! "
    Dim mWarningMsg8 As String = "ไม่มีการป้อน Series สินค้าชุด โปรดตรวจสอบ ! "
    Dim mWarningMsg9 As String = "สินค้าเป็น Sreries ไม่สามารถป้อนจำนวนได้มากกว่า 1 โปรดตรวจสอบ ! "
    Dim mWarningMsg10 As String = "สินค้า Sreries No. ซ้ำ โปรดตรวจสอบ ! "
    Dim mWarningMsg11 As String = "ไม่สามารถป้อนสินค้าที่เป็น Sreries ได้ ต้องป้อนจำนวนชุดเป็น 1 เท่านั้น "
    Dim mWarningMsg12 As String = "ไม่มีการป้อน Lot Number สินค้าโปรดตรวจสอบ !"
    Dim mWarningMsg13 As String = "จำนวน Lot Number ไม่เท่ากัน โปรดตรวจสอบ !"
    Dim mWarningMsg14 As String = "จำนวนสินค้าใน Lot Number นี้ไม่พอ โปรดตรวจสอบ !"
    Dim mWarningMsg15 As String = "จำนวนสินค้าใน Lot Number ไม่ตรงกัน โปรดตรวจสอบ !"
    Dim mWarningMsg16 As String = "เป็นสินค้า Lot ไม่สามารถแก้ไขข้อมูลได้ โปรดตรวจสอบ !"
    Dim mWarningMsg17 As String = "ไม่มีการป้อน Series No./Lot สินค้าโปรดตรวจสอบ !"
    Dim mWarningMsg18 As String = "Lot Number สินค้าชุด ซ้ำ โปรดตรวจสอบ !"
    Dim mWarningMsg19 As String = "ไม่พบ Series No./Lot สินค้าโปรดตรวจสอบ !"
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูลซ้ำโปรดตรวจสอบ !"
    Dim mDupMsg2 As String = "ข้อมูลสินค้าซ้ำ ต้องการทำงานต่อ หรือไม่ !"

    ''' <summary>
    ''' VB runs the field initializers above after the implicit base constructor and before this
    ''' body. The flags and messages therefore already hold their defaults when InitializeComponent
    ''' runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure MyBase.Dispose always runs, even if disposing the component
        ' container throws. Without it, the base form's cleanup could be skipped.
        Try
            ' The container is released only on an explicit Dispose call (disposing is True) and
            ' only if it was ever created. Because of the IsNot Nothing test, a form with no
            ' container-held components skips this step without a null reference error.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
