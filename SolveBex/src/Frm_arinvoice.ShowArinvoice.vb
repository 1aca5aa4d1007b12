' Code-behind for the AR invoice form, working against an OLE DB, SQL Server or MySQL database
' chosen by myDatabasetype. It proposes the next document number, loads one invoice's header and
' detail lines by Docno, and searches invoice headers for a seek grid. Each database routine
' builds a fresh provider connection and command in the shared myConn and myCmd fields, opens the
' connection, queries, fills controls or grids, and closes the connection on both the success and
' error paths. Loading can start from leaving the document number box, the seek dialog, or a click
' in the seek grid, and all three go through ShowArinvoice.
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Office.Interop

Partial Public Class Frm_arinvoice
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the next document number from the Docno row for the current branch, for example
    ''' prefix "INV", branch "01" and run 41 give "INV01-" &amp; RunDigit(42) when myWorkBranch is
    ''' "Y". When myRunDoc is "N" the number is left for the user to type.
    ''' </summary>
    Private Sub Rundoc()
        If myRunDoc = "N" Then Exit Sub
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
        Dim SqlSt As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' OLE DB takes positional "?" placeholders and binds parameters in the order they are
            ' added, so the "@BranchNo" name only matters for the SQL Server and MySQL providers.
            SqlSt = "Select * From Docno " & _
                        "Where BranchNo = " & If(myDatabasetype = 0, "?", "@BranchNo")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = SqlSt
                .Connection = myConn
                ' A Nothing branch number is sent as an empty string, so the query can still run.
                .Parameters.AddWithValue("@BranchNo", If(myBranchNo, ""))
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            ' HasRows is checked after Read. If no Docno row exists for the branch, TxtDocno keeps
            ' whatever it already held.
            If mySqldr.HasRows = True Then
                If myWorkBranch = "Y" Then
                    TxtDocno.Text = Trim(mySqldr.Item("Arinvoicedocref")) & Trim(myBranchNo) & "-" & RunDigit(mySqldr.Item("Arinvoicedocrun") + 1)
                Else
                    TxtDocno.Text = Trim(mySqldr.Item("Arinvoicedocref")) & RunDigit(mySqldr.Item("Arinvoicedocrun") + 1)
                End If

            End If
            mySqldr.Read()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try

    End Sub

    Private Sub BtnRemoveItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRemoveItem.Click
        ' The summary must be recalculated after the delete before its value is copied into the
        ' total box. Otherwise the total would still include the removed row.
        GridView.DeleteRow(Me.GridView.FocusedRowHandle)
        GridView.UpdateTotalSummary()
        TxtTotalall.Value = CDec(Totalcredit.SummaryItem.SummaryValue)
    End Sub

    Private Sub TxtDocno_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDocno.Leave
        ' Leaving an empty box does nothing, so clearing the field does not trigger a failed
        ' lookup.
        If TxtDocno.Text <> "" Then
            ShowArinvoice(TxtDocno.Text)
        End If
    End Sub

    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        Dim FormSeek As Frm_seekarinvoice = New Frm_seekarinvoice
        If myFormSize = "ORG" Then
            FormSeek.Location = New Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            FormSeek.StartPosition = FormStartPosition.CenterScreen
        End If
        ' The dialog is disposed before the result is read. This works because the chosen code is
        ' read from myFormParameterStrA, which is outside the dialog. A blank value means nothing
        ' is loaded.
        FormSeek.ShowDialog(Me)
        FormSeek.Dispose()
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowArinvoice(myFormParameterStrA)
        End If

    End Sub

    ''' <summary>
    ''' Reads one invoice: the header row fills the text boxes and switches the caption to Edit
    ''' mode, then the matching detail rows are bound to GridControl. An empty SeekCode returns at
    ''' once.
    ''' </summary>
    Public Sub ShowArinvoice(ByVal SeekCode As String)
        If SeekCode.Length = 0 Then
            Exit Sub
        End If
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
        Dim SqlSt As String = ""
        Dim SqlHead As String = ""
        Dim SqlDetail As String = ""
        Dim DocParam As String = If(myDatabasetype = 0, "?", "@Docno")
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            SqlHead = "Select * From Arinvoicehead " & _
                      "Where Docno=" & DocParam & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = SqlHead
                .Connection = myConn
                .Parameters.AddWithValue("@Docno", SeekCode)
                mySqldr = .ExecuteReader
            End With
            ' When no header matches, the header controls keep their previous values, but the
            ' detail grid is still rebound, to an empty table.
            mySqldr.Read()
            SqlSt = ""
            If mySqldr.HasRows = True Then
                Text = SetMode(mFormtext, "Edit")
                ' Fields are assigned straight from the reader, so a NULL column fails the
                ' conversion and ends up in the Catch message box. In that case the rest of the
                ' header and the detail grid are not loaded.
                TxtDocno.Text = mySqldr.Item("Docno")
                TxtDocday.DateTime = mySqldr.Item("Docday")
                TxtDocdateline.DateTime = mySqldr.Item("Docdateline")
                TxtArcode.Text = mySqldr.Item("Arcode")
                TxtArtitle.Text = mySqldr.Item("Artitle")
                TxtArname.Text = mySqldr.Item("Arname")
                TxtAraddr1.Text = mySqldr.Item("Araddr1")
                TxtAraddr2.Text = mySqldr.Item("Araddr2")
                TxtAremail.Text = mySqldr.Item("Aremail")
                TxtArbranchcode.Text = mySqldr.Item("Arbranchcode")
                TxtArtaxid.Text = mySqldr.Item("Artaxid")
                TxtTotalall.Value = mySqldr.Item("Totalall")
                TxtComments.Text = mySqldr.Item("Comments")
            End If
            ' The header reader is closed before the detail adapter runs on the same open
            ' connection.
            mySqldr.Close()
            SqlDetail = "Select * From Arinvoicedetail " & _
                        "Where Docno=" & DocParam & "  "
            Dim ds As DataSet
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(SqlDetail, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(SqlDetail, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(SqlDetail, myConn)
            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", SeekCode)
            ds = New DataSet
            ' Fill runs on the connection that is already open and leaves it open, so it is closed
            ' explicitly afterward.
            myAdapter.Fill(ds, "Arinvoicedetail")
            GridControl.DataSource = ds.Tables("Arinvoicedetail")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    Private Sub BtnSeekarinvoice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekarinvoice.Click
        SeekDataFHD()
    End Sub

    ''' <summary>
    ''' Fills the seek grid with invoice headers, sorted by day then number. A blank search box
    ''' filters by the date range, and any other text matches part of the document number or
    ''' customer name.
    ''' </summary>
    Private Sub SeekDataFHD()
        ' The wait cursor is restored in Finally, whether or not the query fails.
        Cursor.Current = Cursors.WaitCursor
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
        Dim SqlSt As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Rows with an empty Docno are always excluded, and the later filters are appended
            ' with And.
            SqlSt = "Select * From Arinvoicehead Where Docno <> '' "
            If Trim(TxtSeekarinvoice.Text) = "" Then
                ' The date bounds are inlined as SQL text produced by SeekDate, so they are not
                ' parameters.
                SqlSt &= " And Docday Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
            Else
                ' For OLE DB both placeholders are "?", so the Docno parameter must be added
                ' before the Arname one to bind correctly.
                SqlSt &= " And (Docno Like " & If(myDatabasetype = 0, "?", "@SeekDocno") & " or Arname Like " & If(myDatabasetype = 0, "?", "@SeekArname") & ")"
            End If
            SqlSt &= " Order by Docday,Docno "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(SqlSt, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(SqlSt, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(SqlSt, myConn)
            End Select
            If Trim(TxtSeekarinvoice.Text) <> "" Then
                ' Whether to search is decided on trimmed text, but the untrimmed text is wrapped
                ' in wildcards. For example, " 0012" becomes "% 0012%", so leading spaces take
                ' part in the match.
                myAdapter.SelectCommand.Parameters.AddWithValue("@SeekDocno", "%" & TxtSeekarinvoice.Text & "%")
                myAdapter.SelectCommand.Parameters.AddWithValue("@SeekArname", "%" & TxtSeekarinvoice.Text & "%")
            End If
            Dim ds As DataSet = New DataSet
            myAdapter.Fill(ds, "Arinvoicehead")
            GridControlSeekarinvoice.DataSource = ds.Tables("Arinvoicehead")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub BtnCleartext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCleartext.Click
        ' With the box blank, the next seek falls back to the date range filter.
        TxtSeekarinvoice.Text = ""
    End Sub

    Private Sub GridViewSeekarinvoice_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridViewSeekarinvoice.Click
        ' The row count guard avoids reading a focused cell from an empty grid. Writing the number
        ' into TxtDocno also leaves it ready for the Leave handler.
        If GridViewSeekarinvoice.RowCount > 0 Then
            TxtDocno.Text = GridViewSeekarinvoice.GetFocusedRowCellValue("Docno")
            ShowArinvoice(TxtDocno.Text)
        End If

    End Sub
End Class
