' Fills a combo box with round codes read from the Roundcode table, reads the selected code back
' out of it, and maps keys and toolbar buttons to form actions. SetRoundcode picks the connection
' and command classes by myDatabasetype, then runs the query through the shared myConn, myCmd and
' mySqldr. Each entry is written as "code = begin - end", and GetRoundcode recovers the code from
' the text before the "=".
Imports MySql.Data.MySqlClient
Partial Public Class Frm_repsalecash
    Inherits System.Windows.Forms.Form

    Private Sub SetRoundcode()
        ' Only values 0, 1 and 2 create new objects; any other value reuses whatever myConn and
        ' myCmd already hold.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        Dim mySql As String = ""
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                ' An open connection is closed first because ADO.NET does not allow
                ' ConnectionString to be changed while the connection is open.
                If myConn.State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mySql = "Select * From Roundcode Order By Roundcode"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ComboRoundcode.Items.Clear()
            ' "ALL" is added before the rows only for these four options, so it becomes index 0
            ' and is the one selected below.
            If (RadioButton3.Checked = True) Or (RadioButton4.Checked = True) _
            Or (RadioButton7.Checked = True) Or (RadioButton8.Checked = True) Then
                ComboRoundcode.Items.Add("ALL")
            End If
            While mySqldr.Read
                ComboRoundcode.Items.Add(mySqldr.Item("Roundcode") & " = " & mySqldr.Item("Roundbegin") & " - " & mySqldr.Item("Roundend"))
            End While
            mySqldr.Close()

            ' With no rows and no "ALL" entry, nothing is selected and the combo text stays empty.
            If ComboRoundcode.Items.Count > 0 Then ComboRoundcode.SelectedIndex = 0

            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            myConn.Close()
            Cursor.Current = Cursors.Default
        End Try
    End Sub
    Public Function GetRoundcode() As String
        Dim counter As Integer = 0
        GetRoundcode = ""
        ' The scan runs from right to left and each "=" found overwrites the result, so the
        ' leftmost "=" wins. For example, "R1 = 08:00 - 12:00" has "=" at position 4, so Mid
        ' returns the first 2 characters, "R1". "ALL" has no "=" and returns "".
        For counter = ComboRoundcode.Text.Length - 1 To 1 Step -1
            If Mid(ComboRoundcode.Text, counter, 1) = "=" Then
                GetRoundcode = Mid(ComboRoundcode.Text, 1, counter - 2)
            End If
        Next
    End Function
   
    Private Sub Frm_repsalecash_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F4 Then
            ClearText()
        ElseIf e.KeyCode = Keys.F5 Then
            PrintData("P")
        ElseIf e.KeyCode = Keys.F6 Then
            PrintData("D")
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F12 Then
            Me.Text = SwitchMode(Me.Text)
        ElseIf e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim cFrm_language As New Frm_language
                If myFormSize = "ORG" Then cFrm_language.Location = New Point(myScreenX, myScreenY)
                If myFormSize = "FHD" Then cFrm_language.StartPosition = FormStartPosition.CenterScreen
                cFrm_language.ShowDialog()
                cFrm_language.Dispose()
            End If
        End If
    End Sub
    Private Sub Frm_repsalecash_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Swallows the Enter character, which KeyDown has already turned into a Tab.
        If e.KeyChar = Chr(13) Then e.Handled = True
    End Sub
    ''' <summary>
    ''' The toolbar buttons run the same print ("P") and design ("D") actions as F5 and F6.
    ''' </summary>
    Private Sub ToolStripPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        PrintData("P")
    End Sub
    Private Sub ToolStripDesign_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        PrintData("D")
    End Sub
End Class
