' Searches the stock code table for rows whose code or description contains the text in the seek
' box, and shows the matches in a grid. Clicking a match puts its code into both ends of the code
' range, then refreshes the item display and the price calculation. The search builds a
' provider-specific connection, command and adapter according to myDatabasetype, shares the
' form-level myConn and myAdapter fields, and closes the connection whether the fill succeeds or
' fails.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class Frm_adjustprice
    Inherits System.Windows.Forms.Form

    Private Sub SeekDataFHD()
        Dim myDataset As DataSet
        Dim myStr As String = ""

        Cursor.Current = Cursors.WaitCursor
        ' Values 0, 1 and 2 create new Access, SQL Server or MySQL objects; any other value
        ' creates nothing and leaves whatever myConn already held.
        Select Case myDatabasetype
            Case 0 ' Access 
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1 ' Ms Sql
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2 ' Mysql
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Try
            With myConn
                ' The connection is closed first because a provider will not accept a new
                ' ConnectionString while the connection is open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            myStr = "Select * From Stcodemain Where Stcode Like @Seek1 or Stdes Like @Seek2"
            myStr = myStr & " Order by Stcode "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    Dim myOleDbCmd As New OleDb.OleDbCommand(myStr, CType(myConn, OleDb.OleDbConnection))
                    ' OleDb binds parameters by position, so these calls must stay in the same
                    ' order as the placeholders. With "AB" typed, both placeholders become %AB%.
                    myOleDbCmd.Parameters.AddWithValue("@Seek1", "%" & TxtSeekstcode.Text & "%")
                    myOleDbCmd.Parameters.AddWithValue("@Seek2", "%" & TxtSeekstcode.Text & "%")
                    myAdapter.SelectCommand = myOleDbCmd
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    Dim mySqlCmd As New SqlClient.SqlCommand(myStr, CType(myConn, SqlClient.SqlConnection))
                    mySqlCmd.Parameters.AddWithValue("@Seek1", "%" & TxtSeekstcode.Text & "%")
                    mySqlCmd.Parameters.AddWithValue("@Seek2", "%" & TxtSeekstcode.Text & "%")
                    myAdapter.SelectCommand = mySqlCmd
                Case 2
                    myAdapter = New MySqlDataAdapter
                    Dim myMySqlCmd As New MySqlCommand(myStr, CType(myConn, MySqlConnection))
                    myMySqlCmd.Parameters.AddWithValue("@Seek1", "%" & TxtSeekstcode.Text & "%")
                    myMySqlCmd.Parameters.AddWithValue("@Seek2", "%" & TxtSeekstcode.Text & "%")
                    myAdapter.SelectCommand = myMySqlCmd
            End Select
            myDataset = New DataSet
            myAdapter.Fill(myDataset, "Stcodemain")
            GridControlSeekstcode.DataSource = myDataset.Tables("Stcodemain")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub GridViewSeekstcode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridViewSeekstcode.Click
        SetTemp()
        ' An empty grid has no focused row to read, so nothing is copied.
        If GridViewSeekstcode.RowCount > 0 Then
            ComboStgroupcode.SelectedIndex = 0
            ' Using the same code for the start and end of the range narrows it to the one clicked
            ' item.
            TxtStcodebegin.Text = GridViewSeekstcode.GetFocusedRowCellValue("Stcode")
            TxtStcodeend.Text = GridViewSeekstcode.GetFocusedRowCellValue("Stcode")
            ShowStcode()
            CalcPrice()
        End If
    End Sub

    Private Sub BtnCleartext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCleartext.Click
        ' The grid keeps its last results until SeekDataFHD runs again.
        TxtSeekstcode.Text = ""
    End Sub
End Class
