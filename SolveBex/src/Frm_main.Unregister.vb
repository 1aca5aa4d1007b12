' Opens the unregister dialog modally when the toolbar button is clicked, but only for user code
' "NS".
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports DevExpress
Imports DevExpress.XtraEditors
Imports MySql.Data.MySqlClient
Imports VB = Microsoft.VisualBasic
Partial Public Class Frm_main
    Inherits System.Windows.Forms.Form












    Private Sub ButtonItemUnregis_Click(sender As System.Object, e As System.EventArgs) Handles ButtonItemUnregis.Click
        ' Any other myUserCode value makes the click silently do nothing.
        If myUserCode = "NS" Then
            Dim Frm_unregister As Frm_unregister = New Frm_unregister
            ' Blocks until the dialog closes, with this form as its owner.
            Frm_unregister.ShowDialog(Me)
        End If

    End Sub



















End Class
