' Numbers, loads and saves open documents, sharing one connection, command and reader held in
' myModule across every query. Rundoc proposes the next number from the branch's Docno row.
' BtnSeek and leaving TxtDocno pass a number to ShowOpen, which reads the Openhead header and,
' when found, switches to Edit mode, binds the lines to the grid and fills the serial and lot
' datasets in myModule. SaveData calls SortItem to renumber the lines and carry serial and lot
' rows along, then picks AddData or EditData from the mode held in the caption.
Partial Public Class Frm_open
    Inherits System.Windows.Forms.Form

    '------------------------------------------------------------------------------
    '------------------------------------------------------------------------------
    '------------------------------------------------------------------------------
    '------------------------------------------------------------------------------
    Private Sub Rundoc()
        ' When myRunDoc is "N", numbering is skipped and TxtDocno keeps whatever it already holds.
        If myModule.myRunDoc = "N" Then
            Exit Sub
        End If
        ' Database type picks the provider: 0 OleDb, 1 SQL Server client, 2 MySQL. For each of
        ' these, the shared connection and command are replaced with new objects, so nothing from
        ' an earlier query carries over.
        Select Case myModule.myDatabasetype
            Case 0
                myModule.myConn = New Data.OleDb.OleDbConnection
                myModule.myCmd = New Data.OleDb.OleDbCommand
            Case 1
                myModule.myConn = New SqlClient.SqlConnection
                myModule.myCmd = New SqlClient.SqlCommand
            Case 2
                myModule.myConn = New MySql.Data.MySqlClient.MySqlConnection
                myModule.myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim mySql As String = ""
        ' OleDb matches parameters by position through "?" and ignores the name given to
        ' AddWithValue, while the other providers match "@BranchNo" by name, so one AddWithValue
        ' call serves all three.
        Dim myParam As String = If(myModule.myDatabasetype = 0, "?", "@BranchNo")
        Try
            With myModule.myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myModule.myStrConn
                .Open()
            End With
            mySql = "Select * From Docno Where BranchNo = " & myParam & " "
            With myModule.myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myModule.myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@BranchNo", myModule.myBranchNo)
                myModule.mySqldr = .ExecuteReader
            End With
            ' Only the first Docno row for the branch is used. HasRows reports whether the query
            ' returned rows regardless of Read, so with no row TxtDocno is left unchanged.
            myModule.mySqldr.Read()
            If myModule.mySqldr.HasRows = True Then
                If myModule.myWorkBranch = "Y" Then
                    ' With work-branch numbering, the branch code and a dash sit between prefix
                    ' and counter. For example, Opendocref "OP", branch "01" and Opendocrun 41
                    ' give "OP01-" followed by RunDigit(42). Nothing is written back to Docno
                    ' here.
                    TxtDocno.Text = Trim(myModule.mySqldr.Item("Opendocref")) & Trim(myModule.myBranchNo) & "-" & myModule.RunDigit(myModule.mySqldr.Item("Opendocrun") + 1)
                Else
                    ' Without branch numbering, the same values give "OP" followed by
                    ' RunDigit(42).
                    TxtDocno.Text = Trim(myModule.mySqldr.Item("Opendocref")) & myModule.RunDigit(myModule.mySqldr.Item("Opendocrun") + 1)
                End If
            End If
            myModule.mySqldr.Close()
            myModule.myConn.Close()
        Catch ex As Exception
            ' Any failure, from opening the connection to reading a column, is shown and the
            ' connection closed; TxtDocno keeps its prior text.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myModule.myConn.Close()
            Exit Sub
        End Try
    End Sub
    '------------------------------------------------------------------------------
    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        ' The seek form hands back its choice through myModule.myFormParameterStrA rather than a
        ' return value, and that value is read only after ShowDialog returns and the form is
        ' disposed.
        Dim BrowseForm As New Frm_seekopen
        ' "ORG" places the dialog at the saved screen coordinates and "FHD" centres it; any other
        ' setting leaves the dialog's own position settings in force.
        If myModule.myFormSize = "ORG" Then
            BrowseForm.Location = New Point(myModule.myScreenX, myModule.myScreenY)
        End If
        If myModule.myFormSize = "FHD" Then
            BrowseForm.StartPosition = FormStartPosition.CenterScreen
        End If
        BrowseForm.ShowDialog(Me)
        BrowseForm.Dispose()
        ' A blank or all-space value loads nothing.
        If Trim(myModule.myFormParameterStrA).Length > 0 Then
            ShowOpen(myModule.myFormParameterStrA)
        End If
    End Sub
    '------------------------------------------------------------------------------
    Private Sub TxtDocno_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDocno.Leave
        ' Leaving the box with any text reloads that document. If no header matches, a loaded
        ' document's lines, serials and lots are cleared and the form returns to Add mode.
        If TxtDocno.Text.Length > 0 Then
            ShowOpen(TxtDocno.Text)
        End If
    End Sub
    '------------------------------------------------------------------------------
    Private Sub ShowOpen(ByVal SeekDoc As String)
        ' An empty number returns before any state changes, so mChkLoop keeps its previous value.
        If SeekDoc.Length = 0 Then
            Exit Sub
        End If
        Dim myDs As DataSet
        ' mChkLoop stays False unless the whole load finishes; an exception leaves it False.
        mChkLoop = False
        Select Case myModule.myDatabasetype
            Case 0
                myModule.myConn = New Data.OleDb.OleDbConnection
                myModule.myCmd = New Data.OleDb.OleDbCommand
            Case 1
                myModule.myConn = New SqlClient.SqlConnection
                myModule.myCmd = New SqlClient.SqlCommand
            Case 2
                myModule.myConn = New MySql.Data.MySqlClient.MySqlConnection
                myModule.myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim mySql As String = ""
        ' Same placeholder scheme as Rundoc: "?" by position for OleDb, the "@Docno" name for the
        ' others. All four queries here reuse it.
        Dim myParam As String = If(myModule.myDatabasetype = 0, "?", "@Docno")
        Try
            With myModule.myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myModule.myStrConn
                .Open()
            End With
            mySql = "Select * From Openhead Where Docno=" & myParam & " "
            With myModule.myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myModule.myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", SeekDoc)
                myModule.mySqldr = .ExecuteReader
            End With
            myModule.mySqldr.Read()
            If myModule.mySqldr.HasRows = True Then
                ' The caption carries the mode. SetMode marks it as Edit and ChkMode later reads
                ' it back, which is how SaveData chooses EditData.
                Me.Text = myModule.SetMode(mFormtext, "Edit")
                '-----
                TxtDocno.Text = myModule.mySqldr.Item("Docno")
                ' Each column is converted implicitly from Object. A NULL in any of them fails the
                ' conversion and lands in the Catch, with the fields before it already filled.
                TxtRefdoc.Text = myModule.mySqldr.Item("Refdoc")
                TxtDays.DateTime = myModule.mySqldr.Item("Days")
                TxtTimes.Text = myModule.mySqldr.Item("Times")
                TxtPersoncode.Text = myModule.mySqldr.Item("Personcode")
                TxtPersonname.Text = myModule.mySqldr.Item("Personname")
                TxtProjectcode.Text = myModule.mySqldr.Item("Projectcode")
                TxtOpencode.Text = myModule.mySqldr.Item("Opencode")
                TxtOpendes.Text = myModule.mySqldr.Item("Opendes")
                TxtTotalamount.Value = myModule.mySqldr.Item("Totalall")
                TxtComments.Text = myModule.mySqldr.Item("Comments")
                ' The reader is closed before the adapters run because they reuse the same open
                ' connection, and providers commonly refuse a second command while a reader is
                ' open on it.
                myModule.mySqldr.Close()
                '-----OPEN DETAILS
                mySql = "Select * From Opendetail Where Docno=" & myParam & " Order By Item"
                ' Each of the three detail queries gets a new adapter and command of the matching
                ' provider on the still-open connection. Fill leaves an already-open connection
                ' open, so it is closed only at the end.
                Select Case myModule.myDatabasetype
                    Case 0
                        myModule.myAdapter = New Data.OleDb.OleDbDataAdapter
                        myModule.myAdapter.SelectCommand = New Data.OleDb.OleDbCommand(mySql, myModule.myConn)
                    Case 1
                        myModule.myAdapter = New SqlClient.SqlDataAdapter
                        myModule.myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myModule.myConn)
                    Case 2
                        myModule.myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myModule.myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySql, myModule.myConn)
                End Select
                ' Each new command starts with no parameters, so the document number is bound
                ' afresh for every query.
                myModule.myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", SeekDoc)
                myDs = New DataSet
                myModule.myAdapter.Fill(myDs, "Opendetail")
                ' Lines are ordered by Item before binding, so grid order starts out matching the
                ' stored numbering that SortItem later rewrites.
                GridControl.DataSource = myDs.Tables("Opendetail")
                '-----OPEN SN
                mySql = "Select * From OpenSN Where Docno=" & myParam
                Select Case myModule.myDatabasetype
                    Case 0
                        myModule.myAdapter = New Data.OleDb.OleDbDataAdapter
                        myModule.myAdapter.SelectCommand = New Data.OleDb.OleDbCommand(mySql, myModule.myConn)
                    Case 1
                        myModule.myAdapter = New SqlClient.SqlDataAdapter
                        myModule.myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myModule.myConn)
                    Case 2
                        myModule.myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myModule.myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySql, myModule.myConn)
                End Select
                myModule.myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", SeekDoc)
                ' The serial and lot sets are replaced here when a header is found, and blanked
                ' below when a loaded document gives way to a new number. SortItem expects the
                ' tables named "mySN" and "Openlotno" to exist here.
                myModule.myDsOpenSN = New DataSet
                myModule.myAdapter.Fill(myModule.myDsOpenSN, "mySN")
                '-----OPEN LOT
                mySql = "Select * From Openlotno Where Docno=" & myParam & " "
                Select Case myModule.myDatabasetype
                    Case 0
                        myModule.myAdapter = New Data.OleDb.OleDbDataAdapter
                        myModule.myAdapter.SelectCommand = New Data.OleDb.OleDbCommand(mySql, myModule.myConn)
                    Case 1
                        myModule.myAdapter = New SqlClient.SqlDataAdapter
                        myModule.myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myModule.myConn)
                    Case 2
                        myModule.myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myModule.myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySql, myModule.myConn)
                End Select
                myModule.myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", SeekDoc)
                myModule.myDsOpenLot = New DataSet
                myModule.myAdapter.Fill(myModule.myDsOpenLot, "Openlotno")
            ElseIf myModule.ChkMode(Me.Text) = "E" Then
                ' A typed number with no header is a new document: as on Clear, Add mode and
                ' blank lines, serials and lots, but the number and header fields stay.
                myModule.mySqldr.Close()
                ' This runs only when the form was in Edit mode. In Add mode neither branch runs
                ' for an unknown number, so the grid, serials and lots stay as they are.
                myModule.myConn.Close()
                Me.Text = myModule.SetMode(mFormtext, "Add")
                Call SetTemp()
                Call SetTempSN()
            End If
            '------
            myModule.mySqldr.Close()
            myModule.myConn.Close()
            ' This is set only on this path; the Catch exits with it still False.
            mChkLoop = True
        Catch ex As Exception
            ' Errors are shown, not rethrown. The caption and any fields or datasets already
            ' replaced stay as they were when the error occurred.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myModule.myConn.Close()
            Exit Sub
        End Try
    End Sub
    '------------------------------------------------------------------------------
    Sub SortItem()
        Dim myOldItem As Integer = 0
        ' Serial and lot rows already moved to a new number are not moved again by a later line.
        Dim movedRows As New System.Collections.Generic.HashSet(Of DataRow)
        ' Grid rows are walked in display order and numbered from 1, so deleted or reordered lines
        ' close their gaps; for example, items 1, 3, 4 become 1, 2, 3.
        For xRow As Integer = 0 To GridView.RowCount - 1
            ' The old number is read before it is overwritten, because it is the only link from a
            ' line to its serial or lot rows.
            myOldItem = GridView.GetRowCellValue(xRow, "Item")
            GridView.SetRowCellValue(xRow, "Item", xRow + 1)
            ' Lines flagged "Y" own serial rows and lines flagged "F" own lot rows; any other flag
            ' only gets its Item renumbered.
            If GridView.GetRowCellValue(xRow, "SNtype") = "Y" Then
                If myModule.myDsOpenSN.Tables("mySN").Rows.Count > 0 Then
                    For xSN As Integer = 0 To myModule.myDsOpenSN.Tables("mySN").Rows.Count - 1
                        ' Without the moved-row check, a swap would be undone. Lines with old
                        ' items 2 then 1 first turn item-2 serials into 1; the second line would
                        ' then match those same rows as item 1 and move them to 2 along with the
                        ' real item-1 serials.
                        If Not movedRows.Contains(myModule.myDsOpenSN.Tables("mySN").Rows(xSN)) AndAlso myModule.myDsOpenSN.Tables("mySN").Rows(xSN).Item("Item") = myOldItem Then
                            myModule.myDsOpenSN.Tables("mySN").Rows(xSN).Item("Item") = xRow + 1
                            movedRows.Add(myModule.myDsOpenSN.Tables("mySN").Rows(xSN))
                        End If
                    Next
                End If
            ElseIf GridView.GetRowCellValue(xRow, "SNtype") = "F" Then
                If myModule.myDsOpenLot.Tables("Openlotno").Rows.Count > 0 Then
                    For xLot As Integer = 0 To myModule.myDsOpenLot.Tables("Openlotno").Rows.Count - 1
                        ' The same moved-row set guards lot rows, so a lot renumbered for an
                        ' earlier line keeps its new number.
                        If Not movedRows.Contains(myModule.myDsOpenLot.Tables("Openlotno").Rows(xLot)) AndAlso myModule.myDsOpenLot.Tables("Openlotno").Rows(xLot).Item("Item") = myOldItem Then
                            myModule.myDsOpenLot.Tables("Openlotno").Rows(xLot).Item("Item") = xRow + 1
                            movedRows.Add(myModule.myDsOpenLot.Tables("Openlotno").Rows(xLot))
                        End If
                    Next
                End If
            End If
        Next xRow
    End Sub
    '------------------------------------------------------------------------------
    Private Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        SaveData()
    End Sub
    '------------------------------------------------------------------------------
    Private Sub SaveData()
        ' Saving stops here only when both add and edit rights are "N". With either right present,
        ' the caption mode alone decides which routine runs.
        If mCanadd = "N" And mCanedit = "N" Then
            Exit Sub
        End If
        ' Renumbering runs first so that AddData or EditData see contiguous Item values, with
        ' serial and lot rows already matched to them. It needs the "mySN" and "Openlotno" tables
        ' to exist beforehand.
        SortItem()
        ' The mode comes from the caption text set by SetMode: "A" goes to AddData, and anything
        ' else, including Edit, goes to EditData.
        If myModule.ChkMode(Me.Text) = "A" Then
            AddData()
        Else
            EditData()
        End If
    End Sub
End Class
