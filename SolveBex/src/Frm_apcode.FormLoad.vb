' Prepares the form on load by running its language, permission, sizing and field-clearing setup
' in order.
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils.Drawing
Partial Public Class Frm_apcode
    Inherits System.Windows.Forms.Form

    Private Sub Frm_apcode_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Call CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        Call SetLanguage()
        ' Read after SetLanguage, so it holds whatever title text that call leaves on the form.
        mFormtext = Me.Text
        Call CleckPermission()
        Call Formsizemode()
        Call ClearText()
    End Sub

End Class
