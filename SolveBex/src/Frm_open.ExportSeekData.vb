' Exports one open document to a pipe-delimited text file and searches open-document headers into
' a grid. Exportdata reads the Openhead, Opendetail and OpenSN rows for a document number over one
' connection and writes them, in that order, into a single file. SeekDataFHD filters headers
' either by a date range or by a text match and binds the result to GridControlSeekopen; clicking
' a grid row copies its Docno into TxtDocno and passes it to ShowOpen. Both methods use the
' form-level myDatabasetype, myConn, myAdapter and myStrConn, where 0, 1 and 2 select the OleDb,
' SqlClient and MySql providers.
Partial Public Class Frm_open
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes header lines first, then detail lines, then serial-number lines, all into one file.
    ''' It stops with a warning and no file when TxtDocno is empty or no header row exists, and it
    ''' stops silently when the save dialog is cancelled.
    ''' </summary>
    Private Sub Exportdata(ByVal mDocno As String)
        ' The same myDatabasetype value later picks the adapter and command classes, so the
        ' connection and the commands always come from one provider.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select


        Dim mDatasets As DataSet

        Dim mSQL As String = ""
        Dim myMonth As String
        Dim myDay As String
        Dim myYear As String

        Try
            Cursor.Current = Cursors.WaitCursor

            With myConn
                ' A provider connection accepts a new ConnectionString only while it is closed.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mSQL = "Select * From Openhead Where Docno=@Docno "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    ' OleDb binds parameters by position through "?" markers, so the named
                    ' placeholder is swapped out and the parameter added below is matched by its
                    ' order.
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(Replace(mSQL, "@Docno", "?"), myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mSQL, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSQL, myConn)
            End Select
            ' If(mDocno, "") turns Nothing into an empty string, so the parameter never receives a
            ' null value.
            myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", If(mDocno, ""))


            mDatasets = New DataSet
            myAdapter.Fill(mDatasets, "Openhead")

            ' This check runs after the query, so an empty TxtDocno ends the export even when rows
            ' were found for mDocno.
            If TxtDocno.Text.Length = 0 Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                myConn.Close()
                Exit Sub
            End If

            ' With no header row for the number, no dialog opens and no file is created.
            If mDatasets.Tables("Openhead").Rows.Count = 0 Then
                Cursor.Current = Cursors.Default
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                myConn.Close()
                Exit Sub
            End If


            myYear = Now.Year
            myMonth = ""
            myDay = ""

            ' Pads to two digits: month 3 gives "3", length 1, so it becomes "03", while 11 stays
            ' "11".
            If Trim(Now.Month).Length = 1 Then
                myMonth = "0" & Now.Month
            Else
                myMonth = Now.Month
            End If


            If Trim(Now.Day).Length = 1 Then
                myDay = "0" & Now.Day
            Else
                myDay = Now.Day
            End If

            ' The dialog proposes the document number as the file name and offers only .txt files.
            SaveFileDialog.FileName = mDocno
            SaveFileDialog.Filter = "Text file|*.txt"
            SaveFileDialog.Title = "Save file"
            SaveFileDialog.FilterIndex = 1
            If SaveFileDialog.ShowDialog(Me) <> DialogResult.OK Then
                myConn.Close()
                Exit Sub
            End If
            ' CreateText replaces an existing file. Using closes the writer even on an exception,
            ' so a failure partway through leaves the lines written so far.
            Using outFile As System.IO.StreamWriter = System.IO.File.CreateText(SaveFileDialog.FileName)

                For Msg As Integer = 0 To mDatasets.Tables("Openhead").Rows.Count - 1
                    ' Each header row becomes one line of 13 fields joined by "|" in this fixed
                    ' order, with no marker field, so a reader has to rely on position.
                    outFile.WriteLine(mDatasets.Tables("Openhead").Rows(Msg).Item("Docno") & "|" & mDatasets.Tables("Openhead").Rows(Msg).Item("Refdoc") & "|" & mDatasets.Tables("Openhead").Rows(Msg).Item("Days") & "|" & mDatasets.Tables("Openhead").Rows(Msg).Item("Times") & "|" & mDatasets.Tables("Openhead").Rows(Msg).Item("Personcode") & "|" & mDatasets.Tables("Openhead").Rows(Msg).Item("Personname") & "|" & mDatasets.Tables("Openhead").Rows(Msg).Item("Projectcode") & "|" & mDatasets.Tables("Openhead").Rows(Msg).Item("Opencode") & "|" & mDatasets.Tables("Openhead").Rows(Msg).Item("Opendes") & "|" & mDatasets.Tables("Openhead").Rows(Msg).Item("Totalall") & "|" & mDatasets.Tables("Openhead").Rows(Msg).Item("Comments") & "|" & mDatasets.Tables("Openhead").Rows(Msg).Item("Usercode") & "|" & mDatasets.Tables("Openhead").Rows(Msg).Item("BranchNo"))
                Next


                ' Ordering by Item keeps the detail lines in item order. The open connection and
                ' the shared myAdapter are reused for this second query.
                mSQL = "Select * From Opendetail Where Docno=@Docno Order By Item"

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(Replace(mSQL, "@Docno", "?"), myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSQL, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSQL, myConn)
                End Select
                myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", If(mDocno, ""))


                ' A fresh DataSet for each query means the table lookup by name sees only this
                ' query's rows.
                mDatasets = New DataSet
                myAdapter.Fill(mDatasets, "Opendetail")

                For Msg As Integer = 0 To mDatasets.Tables("Opendetail").Rows.Count - 1
                    ' Each detail row becomes one line of 19 "|"-joined fields, starting with
                    ' Docno and Item like the serial lines.
                    outFile.WriteLine(mDatasets.Tables("Opendetail").Rows(Msg).Item("Docno") & "|" & mDatasets.Tables("Opendetail").Rows(Msg).Item("Item") & "|" & mDatasets.Tables("Opendetail").Rows(Msg).Item("Stcode") & "|" & mDatasets.Tables("Opendetail").Rows(Msg).Item("Stdes") & "|" & mDatasets.Tables("Opendetail").Rows(Msg).Item("Stgroupcode") & "|" & mDatasets.Tables("Opendetail").Rows(Msg).Item("Stitem") & "|" & mDatasets.Tables("Opendetail").Rows(Msg).Item("Usecount") & "|" & mDatasets.Tables("Opendetail").Rows(Msg).Item("Stcut") & "|" & mDatasets.Tables("Opendetail").Rows(Msg).Item("Locationcode") & "|" & mDatasets.Tables("Opendetail").Rows(Msg).Item("Cuttype") & "|" & mDatasets.Tables("Opendetail").Rows(Msg).Item("Costtype") & "|" & mDatasets.Tables("Opendetail").Rows(Msg).Item("Stminus") & "|" & mDatasets.Tables("Opendetail").Rows(Msg).Item("SNtype") & "|" & mDatasets.Tables("Opendetail").Rows(Msg).Item("SNshow") & "|" & mDatasets.Tables("Opendetail").Rows(Msg).Item("Quan") & "|" & mDatasets.Tables("Opendetail").Rows(Msg).Item("Stquan") & "|" & mDatasets.Tables("Opendetail").Rows(Msg).Item("Cost") & "|" & mDatasets.Tables("Opendetail").Rows(Msg).Item("Sumcost") & "|" & mDatasets.Tables("Opendetail").Rows(Msg).Item("Amount"))
                Next



                mSQL = "Select * From OpenSN Where Docno=@Docno Order By Item"

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(Replace(mSQL, "@Docno", "?"), myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSQL, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSQL, myConn)
                End Select
                myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", If(mDocno, ""))


                mDatasets = New DataSet
                myAdapter.Fill(mDatasets, "OpenSN")

                For Msg As Integer = 0 To mDatasets.Tables("OpenSN").Rows.Count - 1
                    ' The literal first field "SN" marks serial-number lines. Each has 6 fields
                    ' and is tied to its detail line by Item.
                    outFile.WriteLine("SN" & "|" & mDatasets.Tables("OpenSN").Rows(Msg).Item("Docno") & "|" & mDatasets.Tables("OpenSN").Rows(Msg).Item("Item") & "|" & mDatasets.Tables("OpenSN").Rows(Msg).Item("SN") & "|" & mDatasets.Tables("OpenSN").Rows(Msg).Item("SNLocation") & "|" & mDatasets.Tables("OpenSN").Rows(Msg).Item("Stcarditem"))
                Next


            End Using

            myConn.Close()

            ' The success message appears only after the Using block has closed the file.
            MessageBox.Show(mWarningMsg8, "Message", MessageBoxButtons.OK, MessageBoxIcon.Information)


        Catch ex As Exception
            ' Any failure, whether connecting, querying, creating the file or writing, shows
            ' mErrorMsg followed by the exception text.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try

    End Sub

    Private Sub BtnCleartext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCleartext.Click
        TxtSeekopen.Text = ""
    End Sub

    Private Sub BtnSeekopen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekopen.Click
        SeekDataFHD()
    End Sub

    ''' <summary>
    ''' An empty or blank search box filters by the date range; otherwise it matches any Docno or
    ''' Personname containing the text. Rows with an empty Docno are always excluded, and results
    ''' are ordered by Days, then Docno.
    ''' </summary>
    Private Sub SeekDataFHD()

        Cursor.Current = Cursors.WaitCursor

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


        Dim mDatasets As DataSet
        Dim mSQL As String = ""

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With


            mSQL = "Select * From Openhead Where Docno <> '' "

            If Trim(TxtSeekopen.Text) = "" Then
                ' The dates go into the SQL text as whatever SeekDate returns, so only the text
                ' branch uses parameters.
                mSQL = mSQL & " And Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
            Else
                mSQL = mSQL & " And (Docno Like @Seek1 or Personname Like @Seek2)"
            End If

            mSQL = mSQL & " Order by Days,Docno "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    ' Both names become "?", which is why the same value is added twice below, in
                    ' the order the markers appear: Docno first, then Personname.
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(Replace(Replace(mSQL, "@Seek1", "?"), "@Seek2", "?"), myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mSQL, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSQL, myConn)
            End Select
            ' This repeats the Trim test used when the SQL was built, so parameters are added
            ' exactly when the query has placeholders. For example, "   " trims to empty, takes
            ' the date branch and gets no parameters.
            If Trim(TxtSeekopen.Text) <> "" Then
                ' Wrapping in % gives a contains match: "AB" becomes "%AB%". The untrimmed text is
                ' used, so inner and outer spaces stay in the pattern.
                myAdapter.SelectCommand.Parameters.AddWithValue("@Seek1", "%" & TxtSeekopen.Text & "%")
                myAdapter.SelectCommand.Parameters.AddWithValue("@Seek2", "%" & TxtSeekopen.Text & "%")
            End If


            mDatasets = New DataSet
            myAdapter.Fill(mDatasets, "Openhead")

            ' The grid shows the DataTable directly, and its Docno column is read back when a row
            ' is clicked.
            GridControlSeekopen.DataSource = mDatasets.Tables("Openhead")

            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            ' Runs on success and on error alike, so the wait cursor never stays.
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    Private Sub GridViewSeekopen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridViewSeekopen.Click
        ' The row-count guard ensures there is a focused row before its Docno is read.
        If GridViewSeekopen.RowCount > 0 Then
            TxtDocno.Text = GridViewSeekopen.GetFocusedRowCellValue("Docno")
            ShowOpen(TxtDocno.Text)
        End If
    End Sub

End Class
