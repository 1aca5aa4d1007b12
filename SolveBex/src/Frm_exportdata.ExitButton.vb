' Closes the export form when its toolbar exit item is clicked.
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports Microsoft.Office.Interop
Partial Public Class Frm_exportdata
    Inherits System.Windows.Forms.Form
   
    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        ' A form opened with Show is disposed on Close, but one opened with ShowDialog is only
        ' hidden.
        Me.Close()
    End Sub
   
End Class
