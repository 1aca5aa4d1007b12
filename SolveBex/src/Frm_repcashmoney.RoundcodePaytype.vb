' Fills the round-code combo box from the Roundcode table and reads a code back out of the
' selected text, using an OleDb, SQL Server or MySQL connection chosen by myDatabasetype. Each
' item reads "code = begin - end", so the Get functions return the text before the first "=". The
' print and design toolbar buttons both go through PrintData with a mode letter.
Imports MySql.Data.MySqlClient

Partial Public Class Frm_repcashmoney
    Inherits System.Windows.Forms.Form

#Region "Roundcode"
    Private Sub SetRoundcode()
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
        Dim vsql As String = ""
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                ' An open connection is closed first because its ConnectionString cannot be
                ' changed while it is open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            vsql = "Select * From Roundcode Order By Roundcode"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = vsql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ComboRoundcode.Items.Clear()
            ' "ALL" is offered only under these two radio buttons; it has no "=", so GetRoundcode
            ' returns "" for it.
            If RadioButton14.Checked Or RadioButton15.Checked Then ComboRoundcode.Items.Add("ALL")
            Do While mySqldr.Read
                ComboRoundcode.Items.Add(mySqldr.Item("Roundcode") & " = " & mySqldr.Item("Roundbegin") & " - " & mySqldr.Item("Roundend"))
            Loop
            mySqldr.Close()
            If ComboRoundcode.Items.Count > 0 Then ComboRoundcode.SelectedIndex = 0
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        Finally
            myConn.Close()
            Cursor.Current = Cursors.Default
        End Try
    End Sub
    Public Function GetRoundcode() As String
        Dim i As Integer = 0
        GetRoundcode = ""
        ' The scan runs backward and keeps overwriting the result, so the first "=" wins. For "R1
        ' = 08:00 - 12:00", "=" is at position 4 and Mid(text, 1, 2) gives "R1", which drops the
        ' space.
        For i = ComboRoundcode.Text.Length - 1 To 1 Step -1
            If Mid(ComboRoundcode.Text, i, 1) = "=" Then GetRoundcode = Mid(ComboRoundcode.Text, 1, i - 2)
        Next i
    End Function
    Public Function GetPaytype() As String
        Dim i As Integer = 0
        GetPaytype = ""
        ' This uses the same backward scan on the "code = ..." text of ComboPaytype, and returns
        ' "" when there is no "=".
        For i = ComboPaytype.Text.Length - 1 To 1 Step -1
            If Mid(ComboPaytype.Text, i, 1) = "=" Then GetPaytype = Mid(ComboPaytype.Text, 1, i - 2)
        Next i
    End Function
#End Region

#Region "Print Click"
    Private Sub ToolStripPrint_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripPrint.Click
        PrintData("P")
    End Sub
#End Region

#Region "Print Design"
    Private Sub ToolStripDesign_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripDesign.Click
        PrintData("D")
    End Sub
#End Region

End Class
