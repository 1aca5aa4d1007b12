' Fills the class-code combo box from the Classcode table and lets the rest of the form read back
' the chosen code. SetClasscode picks a provider by myDatabasetype, adds every row after an "ALL"
' entry and selects that entry. GetClasscode later strips the description from the selected text.
' Keyboard and toolbar handlers send F5, F6 and the Print and Design buttons to PrintData with "P"
' or "D", and turn Enter and the arrow keys into focus moves.
Imports Microsoft.VisualBasic
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class Frm_repstcode_stocktotal
    Inherits System.Windows.Forms.Form

    Private Sub SetClasscode()
        Dim mySql As String = ""

        ' Database type 0 uses OLE DB, 1 SQL Server and 2 MySQL, and the shared myConn, myCmd and
        ' mySqldr fields hold the provider objects.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select

        Try

            Cursor.Current = Cursors.WaitCursor

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn

                .Open()
            End With

            mySql = "Select * From Classcode Order by Classcode "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With

            ComboClasscode.Items.Clear()
            ' ALL stays at index 0 and is selected below, so it is the default; each row is shown
            ' as code, space, equals sign, space, description.
            ComboClasscode.Items.Add("ALL")
            Do While mySqldr.Read
                ComboClasscode.Items.Add(mySqldr.Item("Classcode") & " = " & mySqldr.Item("Classdes"))
            Loop
            mySqldr.Close()
            myConn.Close()

            If ComboClasscode.Items.Count > 0 Then ComboClasscode.SelectedIndex = 0

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Public Function GetClasscode() As String
        Dim ii As Integer = 0

        GetClasscode = ""
        ' The scan runs down to position 1, so the last match kept is the leftmost equals sign;
        ' cutting two characters short drops the space before it, so "A1 = Food" yields "A1" and
        ' "ALL" yields an empty string.
        For ii = Me.ComboClasscode.Text.Length - 1 To 1 Step -1
            If Mid(Me.ComboClasscode.Text, ii, 1) = "=" Then
                GetClasscode = Mid(Me.ComboClasscode.Text, 1, ii - 2)
            End If
        Next
    End Function

    Private Sub Frm_repstcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim myFrmName As Form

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
        ElseIf e.Control = True And e.KeyCode = Keys.L Then
            ' Ctrl+L opens the language dialog and passes this form's name through
            ' myFormParameterStrA; it is skipped when myVersion is SS.
            If myVersion = "SS" Then Exit Sub
            myFormParameterStrA = Me.Name
            myFrmName = New Frm_language
            If myFormSize = "ORG" Then myFrmName.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then myFrmName.StartPosition = FormStartPosition.CenterScreen
            myFrmName.ShowDialog()
            myFrmName.Dispose()
        End If
    End Sub

    Private Sub Frm_repstcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' KeyDown has already turned Enter into Tab, and marking its character handled keeps
        ' controls from acting on it as well.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub

    Private Sub ToolStripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        PrintData("P")
    End Sub

    Private Sub ToolStripDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        PrintData("D")
    End Sub

End Class
