' Declares a Windows form whose fields hold grid columns, cell editors, labels, text boxes,
' calculator and date editors, and a second tab with a date-range search grid. It also carries
' permission flags, Thai-language confirmation and warning texts, and a few run-state flags. The
' constructor only calls InitializeComponent, and Dispose releases the component container before
' the base form tears itself down. Because every control field is declared WithEvents, Handles
' clauses in any part of this partial class can attach to their events.
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraReports
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_arreduce
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally guarantees MyBase.Dispose runs even if releasing the component container
        ' throws, so the form's own handle and resources are still freed.
        Try
            ' When disposing is False the call comes from the finalizer, where other managed
            ' objects must not be touched, so the container is released only on an explicit
            ' dispose; components stays Nothing when no components were ever added.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base form is disposed last, after this class has released what it owns.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Grid columns for the item rows; the Old columns (quantity, total) sit beside the new values,
    ''' and Vatcalc is a separate column alongside the tax editors.
    ''' </summary>
    Friend WithEvents Reduceitempercent As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Reduceitemmoney As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Item As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Stquan As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Cost As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Cuttype As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' Header inputs: a combo box for the price type and a free-text reason box.
    ''' </summary>
    Friend WithEvents LbArpricetype As System.Windows.Forms.Label
    Friend WithEvents ComboArpricetype As System.Windows.Forms.ComboBox
    Friend WithEvents LbReason As System.Windows.Forms.Label
    Friend WithEvents TxtReason As System.Windows.Forms.TextBox
    Friend WithEvents Price As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Sumprice As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Freestatus As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Freelink As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LbOldmoney As System.Windows.Forms.Label
    ''' <summary>
    ''' CalcEdit fields hold the old amount, new amount, tax, difference, grand total, total
    ''' reduction and total without VAT as numeric values rather than free text.
    ''' </summary>
    Friend WithEvents TxtOldmoney As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TxtNewtax As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbNewtax As System.Windows.Forms.Label
    Friend WithEvents TxtNewdiff As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbNewdiff As System.Windows.Forms.Label
    Friend WithEvents TxtNewall As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbNewall As System.Windows.Forms.Label
    Friend WithEvents LbNewmoney As System.Windows.Forms.Label
    Friend WithEvents TxtNewmoney As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbTaxdoc As System.Windows.Forms.Label
    Friend WithEvents TxtTaxdoc As System.Windows.Forms.TextBox
    Friend WithEvents LbSaleday As System.Windows.Forms.Label
    Friend WithEvents TxtSaleday As DevExpress.XtraEditors.DateEdit
    ''' <summary>
    ''' Repository items are in-cell editors; the ButtonEdit ones show a button inside the cell and
    ''' the CalcEdit ones take numeric input.
    ''' </summary>
    Friend WithEvents RpStcode As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RpUscount As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RpLocationcode As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RpSN As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RpQuan As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpPrice As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpCost As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpReduceitemmoney As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RpAmount As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents Oldquan As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Oldsumprice As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BtnAddMoney As System.Windows.Forms.Button
    Friend WithEvents BtnAddItem As System.Windows.Forms.Button
    Friend WithEvents LbArbranchcode As System.Windows.Forms.Label
    Friend WithEvents LbArtaxid As System.Windows.Forms.Label
    Friend WithEvents TxtTotalreduce As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TxtTotalnovat As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents Vatcalc As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' Controls on the search tab: a begin and end date, a search box with its button, a clear
    ''' button, and a grid listing date, document number, name and grand total.
    ''' </summary>
    Friend WithEvents TabControlFHD As System.Windows.Forms.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents BtnCleartext As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtEndday As DevExpress.XtraEditors.DateEdit
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtBeginday As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LbSeektopic As System.Windows.Forms.Label
    Friend WithEvents BtnSeekarreduce As System.Windows.Forms.Button
    Friend WithEvents TxtSeekarreduce As System.Windows.Forms.TextBox
    Friend WithEvents GridControlSeekarreduce As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewSeekarreduce As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Days As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Docno As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Arname As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Newall As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpSeekAmount As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit

#Region "Parameter"
#Region "Check Authorization"
    ''' <summary>
    ''' Every permission flag starts as "Y", so all actions begin permitted; they are strings, so
    ''' any check must compare text such as "Y" and "N" rather than a Boolean.
    ''' </summary>
    Private mCanopen As String = "Y"
    Private mCanadd As String = "Y"
    Private mCanedit As String = "Y"
    Private mCandelete As String = "Y"
    Private mCanprint As String = "Y"
    Private mCandesign As String = "Y"
#End Region
    ''' <summary>
    ''' Form caption text, empty until assigned.
    ''' </summary>
    Private mFormtext As String = ""
    ''' <summary>
    ''' Run flags kept as "Y"/"N" strings and starting at "N", while mChkLoop below is a real
    ''' Boolean starting False.
    ''' </summary>
    Private mChkrundoc As String = "N"
    Private mChkruntax As String = "N"
    Private mChkLoop As Boolean = False
#Region "Parameter"
    '-------------------------- 2.Deffind Dataset --------------------------
    Dim mDsTemp As DataSet 'ใช้แสดงผลข้อมูล DataView
    '------------------------- 4.Deffind Msg Error -------------------------
    Private mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    ''' <summary>
    ''' Yes/no question texts that ask the user to confirm saving, editing or deleting the current
    ''' record.
    ''' </summary>
    Private mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Private mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Private mDeleteMsg As String = "ต้องการลบข้อมูลนี้หรือไม่ ? "
    ''' <summary>
    ''' Validation texts: no document number entered, a reduction already exists for the document,
    ''' new price above old price, amount not equal to the paid amount, serial counts differ, new
    ''' quantity above old, and no serial, sale number or lot number entered.
    ''' </summary>
    Private mWarningMsg1 As String = "ไม่มีการป้อนเลขที่เอกสารโปรดตรวจสอบ !"
    Private mWarningMsg2 As String = "มีรายการลดหนี้เอกสารนี้แล้ว โปรดตรวจสอบ !"
    Private mWarningMsg3 As String = "ราคาใหม่มากกว่าราคาเดิม โปรดตรวจสอบ !"
    Private mWarningMsg4 As String = "จำนวนเงินไม่เท่ากับจำนวนที่ชำระ โปรดตรวจสอบ !"
    Private mWarningMsg5 As String = "จำนวน Series ไม่เท่ากัน โปรดตรวจสอบ !"
    Private mWarningMsg6 As String = "จำนวนใหม่มากกว่าจำนวนเดิม โปรดตรวจสอบ !"
    Private mWarningMsg7 As String = "ไม่มีการป้อน Series สินค้าโปรดตรวจสอบ !"
    Private mWarningMsg8 As String = "ไม่มีการป้อนเลขที่การขายโปรดตรวจสอบ !"
    Private mWarningMsg9 As String = "ไม่มีการป้อน Lot Number สินค้าโปรดตรวจสอบ !"
    ''' <summary>
    ''' Shown when the item quantity within a lot number does not match.
    ''' </summary>
    Private mWarningMsg10 As String = "จำนวนสินค้าใน Lot Number ไม่ตรงกัน โปรดตรวจสอบ !"
    ''' <summary>
    ''' Generic not-found and duplicate-data texts; mDupMsg2 also asks whether to delete the
    ''' duplicated item.
    ''' </summary>
    Private mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Private mDupMsg As String = "ข้อมูลซ้ำโปรดตรวจสอบ !"
    Private mDupMsg2 As String = "ข้อมูลสินค้าซ้ำ ต้องการลบข้อมูลนี้หรือไม่ !"
    '--------------------- 5.Deffind Other Parameter ----------------------
    Private mSourcedoc As String = "Smart INV.NET ARReduce"
    ''' <summary>
    ''' The text ends with a space so a name appended after it stays separated, for example mArMsg
    ''' &amp; name gives the prefix, one space, then the name.
    ''' </summary>
    Private mArMsg As String = "ลดหนี้ให้ "
#End Region

#End Region

    ''' <summary>
    ''' The constructor's only step is InitializeComponent.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
