Imports Microsoft.Office.Interop

Imports System.Data.OleDb
Imports System.Data.SqlClient

Partial Public Class Frm_importdata
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Clicking the Save toolbar button goes through SaveData instead of calling AddData directly,
    ''' so the selection check always runs first.
    ''' </summary>
    Private Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        SaveData()
    End Sub
    Private Sub SaveData()
        ' Without a selection, warn and exit so AddData never runs.
        If mCheckselection = False Then
            MessageBox.Show(mSelectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Reached only when mCheckselection is True, and in that case no message box is shown.
        AddData()

    End Sub

End Class
