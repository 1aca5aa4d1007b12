' Runs the form's load-time setup: it prepares language resources for the form, tab control and
' grid, then saves the caption and calls the permission, sizing and clearing routines in that
' order.
Imports DevExpress.XtraGrid.GridControl
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Object
Imports Stimulsoft.Report
Imports Stimulsoft.Report.Dialogs
Partial Public Class Frm_apadd
    Inherits System.Windows.Forms.Form

    Private Sub Frm_apadd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'ตั้งค่าภาษา

        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        SetLanguage()

        ' Because this runs after SetLanguage, mFormtext keeps the caption as SetLanguage left it.
        mFormtext = Me.Text
        Call CleckPermission()
        Call Formsizemode()
        Call ClearText()
    End Sub

End Class
