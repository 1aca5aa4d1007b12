Imports DevExpress.XtraCharts.Designer
Imports System.Security.Principal
Imports MySql.Data.MySqlClient
Partial Public Class Frm_main
    Inherits System.Windows.Forms.Form

    Private Sub Frm_main_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If (e.Control And e.KeyCode = Keys.P) Then
            Me.ToolsBtnStockprocess.Visible = True
        End If

        If (e.Control And e.KeyCode = Keys.L) Then
            If myVersion <> "SS" Then
                If Mid(DataStatus.Text, 1, 1) = "N" Then
                    Exit Sub
                End If
                myFormParameterStrA = Me.Name
                Dim Frm_language_1 As New Frm_language
                Frm_language_1.Location = New System.Drawing.Point(myScreenX, myScreenY)
                Frm_language_1.ShowDialog()
            End If
        End If

        If (e.Control And e.Alt And e.KeyCode = Keys.D) Then
            If myUserCode = "NS" Then
                If Mid(DataStatus.Text, 1, 1) = "N" Then
                    MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
                If MessageBox.Show(mResetDBMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    ResetDatabase()
                End If

            End If
        End If
        If (e.Control And e.Alt And e.KeyCode = Keys.U) Then
            If myUserCode = "NS" Then
                Dim Frm_unregister_ As New Frm_unregister
                Frm_unregister_.ShowDialog(Me)
            End If
        End If

        If (e.Control And e.Alt And e.KeyCode = Keys.R) Then
            Dim Frm_readcpuid_ As New Frm_readcpuid
            Frm_readcpuid_.ShowDialog(Me)
        End If
        If (e.Control And e.Alt And e.KeyCode = Keys.N) Then
            If MessageBox.Show("Activate Software Now ! ", "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ActivateNow(myXFile)
            End If
        End If
        If (e.Control And e.Alt And e.KeyCode = Keys.B) Then
            If Mid(DataStatus.Text, 1, 1) = "N" Then
                MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            If myEdition = "E" Then
                If CheckForm("Frm_branchcode") = False Then
                    mnuBranchcode.Visible = True
                    Dim Frm_branchcode_ As New Frm_branchcode
                    Frm_branchcode_.MdiParent = Me
                    Frm_branchcode_.Show()
                End If
            End If
        End If
    End Sub
End Class
