' Declares the designer half of a Windows form class: WithEvents fields for its labels, panels,
' picture boxes, DevExpress grid columns and in-place editors, a date editor, two serial ports, a
' print document, a Winsock control and a tooltip. It also holds private settings: message text,
' Boolean and "Y" flag fields, two DataSets, and a constructor. Because the class is Partial and
' carries the DesignerGenerated attribute, other declarations of Frm_main compile into this same
' class. New calls InitializeComponent and does nothing else.
Imports System.Threading
Imports MySql.Data.MySqlClient
Imports DevComponents.DotNetBar
Imports System.Printing
Imports System.Management
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraReports.UI
Imports Winsock2007
Imports System.Threading.Thread

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_main
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods declared with a Handles clause on these fields receive their events,
    ''' and keeps those handlers attached when a field is assigned a new control.
    ''' </summary>
    Friend WithEvents LabelSaletype As System.Windows.Forms.Label
    Friend WithEvents LbSaletype As System.Windows.Forms.Label
    Friend WithEvents PanelList As System.Windows.Forms.Panel
    Friend WithEvents LbPartNo As System.Windows.Forms.Label
    Friend WithEvents LbQuan As System.Windows.Forms.Label
    Friend WithEvents LabelQuan As System.Windows.Forms.Label
    Friend WithEvents LabelPartNo As System.Windows.Forms.Label
    Friend WithEvents LabelDrop As System.Windows.Forms.Label
    Friend WithEvents LbDrop As System.Windows.Forms.Label
    Friend WithEvents LabelPromotioncode As System.Windows.Forms.Label
    Friend WithEvents LabelArname As System.Windows.Forms.Label
    Friend WithEvents LabelArcode As System.Windows.Forms.Label
    Friend WithEvents LabelTimes As System.Windows.Forms.Label
    Friend WithEvents LabelDays As System.Windows.Forms.Label
    Friend WithEvents LabelDocno As System.Windows.Forms.Label
    Friend WithEvents LabelArpricetype As System.Windows.Forms.Label
    Friend WithEvents LbArpricetype As System.Windows.Forms.Label
    Friend WithEvents PictureShow As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    ''' <summary>
    ''' These are DevExpress GridColumn objects rather than data fields, so they hold column
    ''' settings such as caption and editor.
    ''' </summary>
    Friend WithEvents Locationcode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Cuttype As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Costtype As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Stminus As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents SNtype As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents SN As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Freelink As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents PanelTotal As System.Windows.Forms.Panel
    Friend WithEvents PanelBtn As System.Windows.Forms.Panel
    ''' <summary>
    ''' Repository items are DevExpress in-place editors that a grid column can use for its cells,
    ''' and one item can be shared by several columns.
    ''' </summary>
    Friend WithEvents RpQuan As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RpPrice As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RpReduceitemmoney As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RepositoryItemTextEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    ''' <summary>
    ''' Despite its name, TxtDays is a DevExpress DateEdit, so it holds a date rather than plain
    ''' text.
    ''' </summary>
    Friend WithEvents TxtDays As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LabelTotalreducepercent As System.Windows.Forms.Label
    Friend WithEvents SNshow As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents SNLocation As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Stcarditem As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LabelPersonname As System.Windows.Forms.Label
    Friend WithEvents ListDropsale As System.Windows.Forms.ListBox
    Friend WithEvents LabelTaxdoc As System.Windows.Forms.Label
    ''' <summary>
    ''' Two separate SerialPort fields give two independent connections, each with its own port name
    ''' and line settings.
    ''' </summary>
    Friend WithEvents SerialPort As System.IO.Ports.SerialPort
    Friend WithEvents LCDPort As System.IO.Ports.SerialPort
    Friend WithEvents LabelArmember As System.Windows.Forms.Label
    Friend WithEvents LbShowLCD As System.Windows.Forms.Label
    Friend WithEvents Saleacc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Vatcalc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LabelTotalnovat As System.Windows.Forms.Label
    Friend WithEvents BtnSmartcard As System.Windows.Forms.Button
    ''' <summary>
    ''' As a WithEvents PrintDocument, its PrintPage event can be handled here, and it fires each
    ''' time Print is called.
    ''' </summary>
    Friend WithEvents PrintOpencash As System.Drawing.Printing.PrintDocument
    ''' <summary>
    ''' Winsock comes from the imported Winsock2007 library, and its events can be handled because
    ''' the field is declared WithEvents.
    ''' </summary>
    Friend WithEvents Winsock As Winsock2007.Winsock
    Friend WithEvents PictureWinsockON As System.Windows.Forms.PictureBox
    Friend WithEvents PictureWinsockOFF As System.Windows.Forms.PictureBox
    Friend WithEvents LbShowPoint As System.Windows.Forms.Label
    Friend WithEvents LabelPoint As System.Windows.Forms.Label
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents BtnLotno As System.Windows.Forms.Button

#Region "Variable"
    ''''''' Form Main SET
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    ''' <summary>
    ''' At class level a Dim field is Private. These strings are user-facing Thai message text kept
    ''' as editable fields rather than constants.
    ''' </summary>
    Dim mConnectMsg As String = "ไม่สามารถติดต่อกับฐานข้อมูล โปรดตรวจสอบ ! "
    Dim mDeleteMsg As String = "ต้องการลบข้อมูลรายการขายทั้งหมด ?"
    Dim mCancelMsg As String = "ต้องการยกเลิกข้อมูลรายการขายนี้หรือไม่ ?"
    Dim mWarningMsg1 As String = "สินค้าไม่สามารถติดลบได้ โปรดตรวจสอบ ! "
    Dim mWarningMsg2 As String = "ไม่มีการป้อนรหัสลูกค้า โปรดตรวจสอบ ! "
    Dim mWarningMsg4 As String = "ลูกค้าเกินวงเงินเครดิต โปรดตรวจสอบ !"
    Dim mClosesaleMsg As String = "ไม่สามารถจบการทำงาน เนื่องจากยังไม่ได้ปิดการขาย  โปรดตรวจสอบ ! "
    Dim mSaleMsg1 As String = "ขายสดให้ "
    Dim mSaleMsg2 As String = "ขายเชื่อให้ "
    Dim mSaleMsg3 As String = "ขายสดหน้าร้าน"
    Dim mSaleMsg4 As String = "ขายเชื่อหน้าร้าน "
    ''' <summary>
    ''' Both flags start False; the explicit initializer matches the Boolean default.
    ''' </summary>
    Dim mChkFoundStcode As Boolean = False
    Dim mDigitalChk As Boolean = False

    ''' <summary>
    ''' These flags are Strings set to "Y", not Booleans, so any test against them compares text,
    ''' and a value such as "y" or "" would not equal "Y".
    ''' </summary>
    Dim POS_arcode As String = "Y"
    Dim POS_cancelsale As String = "Y"
    Dim POS_cashdrawer As String = "Y"
    Dim POS_deleteall As String = "Y"
    Dim POS_deleteitem As String = "Y"
    Dim POS_dropsale As String = "Y"
    Dim POS_personcode As String = "Y"
    Dim POS_price As String = "Y"
    Dim POS_pricetype As String = "Y"
    Dim POS_quan As String = "Y"
    Dim POS_recallsale As String = "Y"
    Dim POS_receivemoney As String = "Y"
    Dim POS_reduceall As String = "Y"
    Dim POS_reduceitem As String = "Y"
    Dim POS_saletype As String = "Y"
    Dim POS_taxtype As String = "Y"
    Dim POS_usercount As String = "Y"

    ''' <summary>
    ''' Neither DataSet is created here, so both stay Nothing until assigned, and reading their
    ''' Tables before that throws a NullReferenceException.
    ''' </summary>
    Dim mDsTemp As DataSet
    Dim mDsCash As DataSet
    ''' <summary>
    ''' A fixed text value stored in a field rather than a constant, so it can be changed at run
    ''' time.
    ''' </summary>
    Dim mSourcedoc As String = "Smart INV.NET POS"
    Dim mArShowacccode As String = ""
    ''' <summary>
    ''' Starts True, unlike the other Boolean fields in this region, which start False.
    ''' </summary>
    Dim mFormSizeStatus As Boolean = True
    ''' <summary>
    ''' Starts as an empty string rather than Nothing, so string methods on it do not throw before
    ''' it is set.
    ''' </summary>
    Dim mIPAddress As String = ""

    Dim mFoundArcode As Boolean = False
    Dim mChkArCodeUpdate As Boolean = False

#End Region

    ''' <summary>
    ''' The constructor runs only the designer setup, so any other start-up work must happen
    ''' elsewhere, for example in a Load handler.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
