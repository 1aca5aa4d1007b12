' This partial form class provides the Dispose override, the designer-managed controls and the
' form-level state. The controls are DevExpress grid columns, repository cell editors, numeric and
' date editors, WinForms text boxes, labels, buttons and a tab control, and the designer creates
' them when the constructor calls InitializeComponent. The state is a set of Y/N string flags, a
' loop Boolean, a DataSet and user-facing Thai message strings. The MySQL, Stimulsoft report, grid
' view and Drawing2D imports bring those namespaces into scope for the class.
Imports MySql.Data.MySqlClient
Imports Stimulsoft.Report
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Drawing.Drawing2D

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_apadd
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes the base class cleanup run even if disposing the component
        ' container throws.
        Try
            ' The container is disposed only when disposing is True, because a False value means
            ' managed objects must not be touched. The container stays Nothing when the designer
            ' adds no components that need one.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form disposal runs in every case, whether or not the components container
            ' existed.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Rp-prefixed fields are repository editors that grid columns use to edit cells. WithEvents
    ''' lets handlers attach to them through Handles clauses.
    ''' </summary>
    Friend WithEvents RpSN As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    ''' <summary>
    ''' These GridColumn fields belong to grid views and bind cells to data fields. Their values are
    ''' set when InitializeComponent runs.
    ''' </summary>
    Friend WithEvents Sumcost As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Reduceitempercent As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Reduceitemmoney As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpReduceitemmoney As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents Item As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BtnAddMoney As System.Windows.Forms.Button
    Friend WithEvents RpLocationcode As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents Stquan As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Cost As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpUscount As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    ''' <summary>
    ''' RepositoryItemCalcEdit gives a grid cell a numeric editor with a calculator drop-down.
    ''' </summary>
    Friend WithEvents RpQuan As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpCost As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents Cuttype As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpAmount As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents TxtRecvdoc As System.Windows.Forms.TextBox
    Friend WithEvents LbRecvcode As System.Windows.Forms.Label
    Friend WithEvents BtnSeekRecv As System.Windows.Forms.Button
    ''' <summary>
    ''' This repository combo box limits a grid cell to a choice from a list.
    ''' </summary>
    Friend WithEvents RpComboReturnstock As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents Oldquan As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Oldsumcost As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LbDays As System.Windows.Forms.Label
    ''' <summary>
    ''' DateEdit is a DevExpress date editor with a calendar drop-down.
    ''' </summary>
    Friend WithEvents TxtDays As DevExpress.XtraEditors.DateEdit
    Friend WithEvents TxtReason As System.Windows.Forms.TextBox
    Friend WithEvents LbReason As System.Windows.Forms.Label
    ''' <summary>
    ''' These CalcEdit fields are standalone numeric editors on the form, each paired with a label.
    ''' </summary>
    Friend WithEvents TxtOldmoney As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbOldmoney As System.Windows.Forms.Label
    Friend WithEvents TxtNewall As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbNewall As System.Windows.Forms.Label
    Friend WithEvents TxtNewtax As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbNewtax As System.Windows.Forms.Label
    Friend WithEvents TxtNewdiff As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbNewdiff As System.Windows.Forms.Label
    Friend WithEvents TxtNewmoney As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbNewmoney As System.Windows.Forms.Label
    Friend WithEvents BtnAddItem As System.Windows.Forms.Button
    Friend WithEvents Oldcost As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LbApbranchcode As System.Windows.Forms.Label
    Friend WithEvents LbAptaxid As System.Windows.Forms.Label
    Friend WithEvents TxtTotalnovat As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents Vatcalc As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' This tab control holds TabPage4, which contains the search controls declared below.
    ''' </summary>
    Friend WithEvents TabControlFHD As System.Windows.Forms.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents BtnCleartext As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtEndday As DevExpress.XtraEditors.DateEdit
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtBeginday As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LbSeektopic As System.Windows.Forms.Label
    Friend WithEvents BtnSeektopic As System.Windows.Forms.Button
    Friend WithEvents TxtSeektopic As System.Windows.Forms.TextBox
    ''' <summary>
    ''' This grid control shows search results through its GridView, whose columns are the
    ''' GridColumn fields that follow.
    ''' </summary>
    Friend WithEvents GridControlSeekapadd As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewSeekapadd As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Days As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Docno As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Apname As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Newall As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpSeekAmount As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit

    ''' <summary>
    ''' These flags are Strings holding "Y" or "N" rather than Booleans, and all start as "Y". A
    ''' check therefore has to match the exact text, and "y" or "Yes" would not equal "Y" under a
    ''' binary comparison.
    ''' </summary>
    Dim mCanopen As String = "Y"
    Dim mCanadd As String = "Y"
    Dim mCanedit As String = "Y"
    Dim mCandelete As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"
    Dim mFormtext As String = ""

    ''' <summary>
    ''' Unlike the flags above, this one starts as "N".
    ''' </summary>
    Dim mChkrundoc As String = "N"
    Dim mChkLoop As Boolean = False
    ''' <summary>
    ''' The DataSet stays Nothing until it is assigned, so reading it before then raises a
    ''' NullReferenceException.
    ''' </summary>
    Dim mDsTemp As DataSet

    ''' <summary>
    ''' The trailing space keeps any text joined after this message separated from it.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Dim mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Dim mDeleteMsg As String = "ต้องการยกเลิกข้อมูลนี้หรือไม่ ? "
    ''' <summary>
    ''' The warning messages are numbered one to nine. Messages 8 and 9 follow below, apart from the
    ''' first seven.
    ''' </summary>
    Dim mWarningMsg1 As String = "ไม่มีการป้อนเลขที่เอกสารโปรดตรวจสอบ !"
    Dim mWarningMsg2 As String = "ไม่มีการป้อน Series สินค้าโปรดตรวจสอบ !"
    Dim mWarningMsg3 As String = "จำนวนเงินไม่เท่ากับจำนวนที่ชำระ โปรดตรวจสอบ !"
    Dim mWarningMsg4 As String = "จำนวน Series ไม่เท่ากัน โปรดตรวจสอบ !"
    Dim mWarningMsg5 As String = "ไม่มีการป้อนเลขที่ใบรับสินค้า โปรดตรวจสอบ ! "
    Dim mWarningMsg6 As String = "ใบรับสินค้านี้มีการบันทึกเพิ่มหนี้ไปแล้ว โปรดตรวจสอบ ! "
    Dim mWarningMsg7 As String = "ไม่มีการป้อนยอดเงินเพิ่มหนี้ โปรดตรวจสอบ ! "

    Dim mWarningMsg8 As String = "ไม่มีการป้อน Lot Number สินค้าโปรดตรวจสอบ !"
    Dim mWarningMsg9 As String = "จำนวน Lot Number ไม่เท่ากัน โปรดตรวจสอบ !"
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูลซ้ำโปรดตรวจสอบ !"
    Dim mDupMsg2 As String = "ข้อมูลสินค้าซ้ำ ต้องการลบข้อมูลนี้หรือไม่ !"
    Dim mSourcedoc As String = "Smart INV.NET APAdd"
    Dim mApMsg As String = "เพิ่มหนี้จาก "

    ''' <summary>
    ''' InitializeComponent must run first, because it creates every WithEvents control above. Until
    ''' then those fields are Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
