' Saves the record from the toolbar button: if add or edit rights allow it, the caption's mode
' picks AddData or EditData.
Imports System.Drawing.Imaging
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient

Partial Public Class Frm_apcode
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        SaveData()
    End Sub

    Private Sub SaveData()

        ' Saving stops only when both flags are "N".
        If mCanadd = "N" And mCanedit = "N" Then
            Exit Sub
        Else

            ' Any ChkMode result other than "A" leads to EditData.
            If ChkMode(Me.Text) = "A" Then
                AddData()
            Else
                EditData()
            End If
        End If
    End Sub

End Class
