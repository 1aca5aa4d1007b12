' Loads the stock group codes from the Stgroupcode table into a combo box through the OleDb, SQL
' Server or MySQL provider picked by myDatabasetype, and reads the chosen code back out of the
' combo text. The connection, command and reader are the shared fields myConn, myCmd and mySqldr.
' Keyboard handlers turn Enter and the arrow keys into focus moves and map function keys to
' clearing, printing, designing and closing. The toolbar buttons call the same PrintData routine
' that F5 and F6 use.
Imports System.Data.OleDb

Imports System.Windows.Forms
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient


Partial Public Class Frm_reppresale
    Inherits System.Windows.Forms.Form

    Private Sub SetStgroupcode()

        Dim mySqlQuery As String = ""

        ' Values 0, 1 and 2 pick OleDb, SqlClient and MySql; any other value leaves myConn and
        ' myCmd as they were.
        Select Case myDatabasetype

            Case 0
                myConn = New System.Data.OleDb.OleDbConnection
                myCmd = New System.Data.OleDb.OleDbCommand

            Case 1
                myConn = New System.Data.SqlClient.SqlConnection
                myCmd = New System.Data.SqlClient.SqlCommand

            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand

        End Select

        Select Case myDatabasetype

            Case 0
                myConn = New System.Data.OleDb.OleDbConnection

            Case 1
                myConn = New System.Data.SqlClient.SqlConnection

            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection

        End Select

        Try
            Cursor.Current = Cursors.WaitCursor

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mySqlQuery = "Select * From Stgroupcode Order by Stgroupcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySqlQuery
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With

            ComboStgroupcode.Items.Clear()
            ' ALL goes in first, so it always sits at index 0.
            ComboStgroupcode.Items.Add("ALL")
            Do While mySqldr.Read
                ' Each item reads "code = description", the format GetStgroupcode parses.
                ComboStgroupcode.Items.Add(mySqldr.Item("Stgroupcode") & " = " & mySqldr.Item("Stgroupdes"))
            Loop
            mySqldr.Close()
            myConn.Close()

            ' The combo opens on the ALL entry.
            If ComboStgroupcode.Items.Count > 0 Then ComboStgroupcode.SelectedIndex = 0

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Cursor.Current is reset in the Finally block whether the load succeeds or fails.
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Scans right to left and keeps overwriting the result, so the leftmost "=" wins. For "A01 =
    ''' Sales" the "=" is at 5, and Mid(text, 1, 3) gives "A01". "ALL" has no "=", so it gives "".
    ''' </summary>
    Public Function GetStgroupcode() As String
        Dim x As String
        Dim i As Integer = 0
        GetStgroupcode = ""
        For i = ComboStgroupcode.Text.Length - 1 To 1 Step -1
            x = Mid(ComboStgroupcode.Text, i, 1)
            If x = "=" Then
                GetStgroupcode = Mid(ComboStgroupcode.Text, 1, i - 2)
            End If
        Next i
    End Function

    Private Sub Frm_reppresale_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Enter and Down move to the next control with Tab, and Up moves back with Shift+Tab.
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")

        ElseIf e.KeyCode = Keys.F4 Then
            Call ClearText()
        ElseIf e.KeyCode = Keys.F5 Then
            Call PrintData("P")
        ElseIf e.KeyCode = Keys.F6 Then
            Call PrintData("D")
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf (e.Control And e.KeyCode = Keys.L) Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim NewForm As New Frm_language
                If myFormSize = "ORG" Then NewForm.Location = New System.Drawing.Point(myScreenX, myScreenY)
                If myFormSize = "FHD" Then NewForm.StartPosition = FormStartPosition.CenterScreen
                NewForm.ShowDialog()
                NewForm.Dispose()
            End If
        End If
    End Sub

    Private Sub Frm_reppresale_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' Marks Enter as handled so its character is not processed after KeyDown has already sent
        ' Tab.
        If e.KeyChar = Chr(13) Then e.Handled = True
    End Sub

    Private Sub ToolStripPrint_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripPrint.Click
        Call PrintData("P")
    End Sub

    Private Sub ToolStripDesign_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripDesign.Click
        Call PrintData("D")
    End Sub

End Class
