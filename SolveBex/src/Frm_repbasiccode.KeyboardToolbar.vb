' Turns keystrokes and toolbar clicks into form actions: Enter and the arrow keys move focus
' between fields, F4 clears, F9 closes, and Ctrl+L opens a language dialog. F5/F6 and the two
' toolbar buttons all call PrintData, with "P" for print and "D" for design.
Partial Public Class Frm_repbasiccode
    Inherits System.Windows.Forms.Form

    Private Sub Frm_repbasiccode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter acts like Tab; KeyPress swallows the carriage return itself.
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            ' "+" is the SendKeys code for Shift, so Up moves focus backwards.
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F4 Then
            Call ClearText()
        ElseIf e.KeyCode = Keys.F5 Then
            Call PrintData("P")
        ElseIf e.KeyCode = Keys.F6 Then
            Call PrintData("D")
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf (e.Control) And (e.KeyCode = Keys.L) Then
            If myVersion <> "SS" Then
                ' The language dialog reads this form's name from the shared myFormParameterStrA,
                ' so it is set before the dialog opens.
                myFormParameterStrA = Me.Name
                Dim FrmObj As New Frm_language
                ' Any size mode other than "ORG" or "FHD" leaves the dialog's default position.
                If myFormSize = "ORG" Then
                    FrmObj.Location = New System.Drawing.Point(myScreenX, myScreenY)
                End If
                If myFormSize = "FHD" Then
                    FrmObj.StartPosition = FormStartPosition.CenterScreen
                End If
                FrmObj.ShowDialog()
                FrmObj.Dispose()
            End If
        End If
    End Sub

    Private Sub Frm_repbasiccode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(13) Then
            ' Marks Enter handled so the focused control never receives it after KeyDown turned it
            ' into Tab.
            e.Handled = True
        End If
    End Sub

    Private Sub ToolStripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        Call PrintData("P")
    End Sub

    Private Sub ToolStripDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        Call PrintData("D")
    End Sub

End Class
