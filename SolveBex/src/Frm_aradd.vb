' Runs the form's startup sequence when the form loads, in a fixed order that ends by calling
' ClearText.
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Controls
Imports DevComponents.DotNetBar
Imports DevComponents.Editors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Data
Imports DevExpress.Utils
Imports Stimulsoft.Report

Partial Public Class Frm_aradd
    Inherits System.Windows.Forms.Form

    Private Sub Frm_aradd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        SetLanguage()
        ' Read after SetLanguage, so mFormtext holds whatever title text that call leaves on the
        ' form.
        mFormtext = Me.Text
        CleckPermission()
        Formsizemode()
        ClearText()

    End Sub
End Class
