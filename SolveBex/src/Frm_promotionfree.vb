' Holds the field and lifecycle part of a Windows Forms promotion window. DevExpress calculator
' editors serve as numeric cell editors, and a grid view, standard inputs and two date editors
' carry the promotion fields. Each instance keeps its own "Y"/"N" permission flags and fixed Thai
' message texts. The constructor must build the controls before the form is used, and Dispose
' releases them.
Imports MySql.Data.MySqlClient
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Runtime.InteropServices
Imports System.Data.Odbc
Imports System.Security.Cryptography
Imports DevExpress.XtraPrinting

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_promotionfree
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Repository calc editors are shared editor templates that grid columns can reference, giving
    ''' each numeric cell a calculator drop-down instead of a plain text box.
    ''' </summary>
    Friend WithEvents RpSetreducemoney As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpFreequan As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpMapriceE As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpMacut As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents LbComments As System.Windows.Forms.Label
    Friend WithEvents LbProformember As System.Windows.Forms.Label
    Friend WithEvents LbProtype As System.Windows.Forms.Label
    Friend WithEvents TxtProcondition3 As System.Windows.Forms.TextBox
    Friend WithEvents ComboProtype As System.Windows.Forms.ComboBox
    Friend WithEvents TxtProcondition2 As System.Windows.Forms.TextBox
    Friend WithEvents TxtPromotiondes As System.Windows.Forms.TextBox
    Friend WithEvents LbProcondition As System.Windows.Forms.Label
    Friend WithEvents LbPromotionexp As System.Windows.Forms.Label
    Friend WithEvents TxtProcondition1 As System.Windows.Forms.TextBox
    Friend WithEvents TxtProendday As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LbPromotiondes As System.Windows.Forms.Label
    Friend WithEvents LbProendday As System.Windows.Forms.Label
    Friend WithEvents LbProbeginday As System.Windows.Forms.Label
    Friend WithEvents LbPromotioncode As System.Windows.Forms.Label
    Friend WithEvents BtnSeek As System.Windows.Forms.Button
    Friend WithEvents TxtProbeginday As DevExpress.XtraEditors.DateEdit
    ''' <summary>
    ''' Declared WithEvents, so handlers can attach to its events through Handles clauses.
    ''' </summary>
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LbStcode As System.Windows.Forms.Label
    Friend WithEvents RpSumcost As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit

#Region " Variable "

    ''' <summary>
    ''' Flags are strings compared as "Y" or "N" rather than Booleans; every action flag starts as
    ''' "Y", so everything is allowed until something changes them.
    ''' </summary>
    Dim mCanopen As String = "Y"
    Dim mCanadd As String = "Y"
    Dim mCanedit As String = "Y"
    Dim mCandelete As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"
    Dim mFormtext As String = ""
    ''' <summary>
    ''' Starts as "N", unlike the action flags above it.
    ''' </summary>
    Dim mChkrundoc As String = "N"
    Dim mChkLoop As Boolean = False

    '############ MessageBox #############

    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    ''' <summary>
    ''' Fixed prompt and warning texts, kept per instance so each form carries its own copy.
    ''' </summary>
    Dim mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Dim mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Dim mDeleteMsg As String = "ต้องการลบข้อมูลนี้หรือไม่ ? "
    Dim mWarningMsg1 As String = "ไม่มีการป้อนข้อมูลรหัสโปรโมชั่นโปรดตรวจสอบ !"
    Dim mNotFoundMsg As String = "ไม่พบข้ออมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้ออมูลซ้ำ โปรดตรวจสอบ !"

#End Region

    ''' <summary>
    ''' InitializeComponent must run first so the WithEvents fields hold live controls before any
    ''' handler or caller touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form's cleanup run even if disposing the container
        ' throws.
        Try
            ' The container is released only on an explicit Dispose, and only if one was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
