' Handles keyboard shortcuts and the select button for the export-data form. Keys move focus by
' simulating Tab presses, clear fields, close the form, pass the title through SwitchMode, or open
' the language dialog. Selecting needs at least one checkbox ticked, then runs SetTemp before
' Selectdata.
Imports MySql.Data.MySqlClient


Imports Microsoft.Office.Interop
Imports Microsoft.Office


Partial Public Class Frm_exportdata
    Inherits System.Windows.Forms.Form

    Private Sub Frm_exportdata_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter and Down both move focus forward with a simulated Tab, and Up moves back with
        ' Shift+Tab.
        If (e.KeyCode = Keys.Enter) Or (e.KeyCode = Keys.Down) Then
            System.Windows.Forms.SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then

            System.Windows.Forms.SendKeys.SendWait("+{Tab}")

        ElseIf e.KeyCode = Keys.F2 Then

        ElseIf e.KeyCode = Keys.F4 Then

            ClearText()

        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F12 Then
            Me.Text = SwitchMode(Me.Text)
        Else : If e.Control And e.KeyCode = Keys.L Then

                ' The language dialog is skipped when myVersion is "SS", and otherwise receives
                ' this form's name through myFormParameterStrA.
                If myVersion <> "SS" Then
                    myFormParameterStrA = Me.Name
                    Dim Lang As New Frm_language
                    If myFormSize = "ORG" Then Lang.Location = New Point(myScreenX, myScreenY)
                    If myFormSize = "FHD" Then Lang.StartPosition = FormStartPosition.CenterScreen
                    Lang.ShowDialog()
                    Lang.Dispose()
                End If

            End If

        End If
    End Sub

    Private Sub Frm_exportdata_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub



    Private Sub BtnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelect.Click
        ' Shows a warning and stops when none of the three checkboxes is ticked.
        If ChbAp.Checked = False And ChbAr.Checked = False And ChbSt.Checked = False Then
            MessageBox.Show(mSelectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            SetTemp()
            Selectdata()
            ' Reached only after both SetTemp and Selectdata have returned.
            mCheckselection = True
        End If
    End Sub
End Class
