' Loads class codes from the database into a combo box and reads the selected code back out of it.
' It also maps keys and toolbar buttons to form actions. SetClasscode shares the fields myConn,
' myCmd and mySqldr with the rest of the form. GetClasscode depends on the "code = description"
' text that SetClasscode writes for each item.
Imports Infragistics.Win.UltraWinEditors

Partial Public Class Frm_repstcode
    Inherits System.Windows.Forms.Form

    Private Sub SetClasscode()
        Dim mySql As String = ""

        ' The provider follows myDatabasetype: 0 is OleDb, 1 is SQL Server and 2 is MySQL. Any
        ' other value leaves myConn and myCmd unchanged.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        Select Case myDatabasetype
            Case 0 : myConn = New OleDb.OleDbConnection
            Case 1 : myConn = New SqlClient.SqlConnection
            Case 2 : myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        Dim mySqldr1 As SqlClient.SqlDataReader
        Dim mySqldr2 As MySql.Data.MySqlClient.MySqlDataReader
        Dim ex As Exception

        Dim y As Integer
        Dim x As Integer

        Try
            Cursor.Current = Cursors.WaitCursor

            With myConn
                ' ADO.NET does not allow ConnectionString to be changed on an open connection, so
                ' the connection is closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mySql = "Select * From Classcode " & _
                    "Order by Classcode "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                mySqldr = .ExecuteReader

            End With

            ComboClasscode.Items.Clear()
            ComboClasscode.Items.Add("ALL")
            Do While mySqldr.Read
                ' The " = " separator is what GetClasscode searches for, so changing this format
                ' breaks code extraction.
                ComboClasscode.Items.Add(mySqldr.Item("Classcode") & " = " & mySqldr.Item("Classdes"))
            Loop
            mySqldr.Close()
            myConn.Close()
            If ComboClasscode.Items.Count > 0 Then ComboClasscode.SelectedIndex = 0
            Exit Sub

        Catch ex
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
            Exit Sub
        Finally
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    Public Function GetClasscode() As String
        Dim x As Integer = 0
        GetClasscode = ""
        ' The scan runs backward from the second-to-last character, so the leftmost "=" is the
        ' last one assigned. For "A1 = Books", "=" is at position 4 and Mid(text, 1, 2) gives
        ' "A1", dropping the space. "ALL" has no "=" and returns "".
        For x = ComboClasscode.Text.Length - 1 To 1 Step -1
            If Mid(ComboClasscode.Text, x, 1) = "=" Then
                GetClasscode = Mid(ComboClasscode.Text, 1, x - 2)
            End If
        Next

    End Function

    Private Sub Frm_repstcode_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Enter and Down move focus forward, and Up sends Shift+Tab to move it back.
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

        ElseIf e.Control And e.KeyCode = Keys.L Then
            If Not myVersion = "SS" Then
                ' The language form receives this form's name through a shared field set before it
                ' opens.
                myFormParameterStrA = Me.Name
                Dim FrmLang As New Frm_language
                If myFormSize = "ORG" Then
                    FrmLang.Location = New Point(myScreenX, myScreenY)
                End If

                If myFormSize = "FHD" Then
                    FrmLang.StartPosition = FormStartPosition.CenterScreen
                End If
                FrmLang.ShowDialog()
                ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
                ' here.
                FrmLang.Dispose()

            End If

        End If

    End Sub

    Private Sub Frm_repstcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Enter has already become Tab in KeyDown, so its character is marked handled here.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The toolbar buttons match F5 ("P") and F6 ("D").
    ''' </summary>
    Private Sub ToolStripPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        PrintData("P")
    End Sub

    Private Sub ToolStripDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        PrintData("D")
    End Sub

End Class
