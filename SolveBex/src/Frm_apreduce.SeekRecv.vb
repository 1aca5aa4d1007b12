' Loads a receive document into the form through ShowRecv, using a code chosen in the Frm_seekrecv
' lookup dialog or typed into TxtRecvdoc.
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraEditors
Partial Public Class Frm_apreduce
    Inherits System.Windows.Forms.Form

    Private Sub BtnSeekRecv_Click(sender As Object, e As EventArgs) Handles BtnSeekRecv.Click
        Dim f As New Frm_seekrecv
        ' Any myFormSize other than "ORG" or "FHD" leaves the default position.
        If myFormSize = "ORG" Then f.Location = New Point(myScreenX, myScreenY)
        If myFormSize = "FHD" Then f.StartPosition = FormStartPosition.CenterScreen
        f.ShowDialog(Me)
        f.Dispose()
        ' The dialog hands back its choice in the shared myFormParameterStrA, and a blank or
        ' all-space value loads nothing.
        If Trim(myFormParameterStrA).Length > 0 Then ShowRecv(myFormParameterStrA)
    End Sub
    Private Sub TxtRecvcode_Leave(sender As Object, e As EventArgs) Handles TxtRecvdoc.Leave
        ' This runs each time the box loses focus, and empty text skips the load.
        If TxtRecvdoc.Text.Length > 0 Then ShowRecv(TxtRecvdoc.Text)
    End Sub

End Class
