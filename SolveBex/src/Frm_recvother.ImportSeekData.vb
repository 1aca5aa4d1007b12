' Imports pipe-delimited text files into the receive-other detail grid and searches saved
' receive-other headers, on OleDb, SQL Server or MySQL depending on myDatabasetype (0, 1 or 2). An
' import runs BtnImport_Click, then ImportfileToDataTable, which fills the form fields path and
' fileN, then SetTemp, then Selectdata, which reads those fields. Selectdata checks the header
' line against existing Comments, then turns each later line into a detail row or a serial-number
' row. SeekDataFHD fills the search grid, and clicking a row loads that document. The methods
' share form-level connection, command, adapter and dataset fields, and each one creates its own
' provider objects before use.
Imports System.IO
Partial Public Class Frm_recvother
    Inherits System.Windows.Forms.Form

    Private Function ParamMarker(ByVal name As String) As String
        If myDatabasetype = 0 Then Return "?"
        Return "@" & name
    End Function

    ''' <summary>
    ''' The command is late-bound as Object so one helper serves all three providers. The name is
    ''' always prefixed with "@" and the value is always passed as a string.
    ''' </summary>
    Private Sub AddParam(ByVal cmd As Object, ByVal name As String, ByVal value As String)
        Dim prm As Object = cmd.CreateParameter()
        prm.ParameterName = "@" & name
        prm.Value = value
        cmd.Parameters.Add(prm)
    End Sub

    ''' <summary>
    ''' Fills myDsBarcode with the View_stcode columns plus extra columns (Quan, Stquan,
    ''' Productmoney aliased from Stdcost, Locationcode from Locationmain), filtered on a fixed
    ''' placeholder Stcode.
    ''' </summary>
    Private Sub SetTempBarcode()
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        Dim strCmd As String = ""

        ' Aliasing Stdcost several times gives each added column Stdcost's data type.
        strCmd = "Select View_stcode.*,Stdcost As Quan,Stdcost As Stquan, Locationmain As Locationcode,Stdcost As Productmoney "
        strCmd &= " From View_stcode Where Stcode='XXXXXBLANKXXXXX' "
        myDsBarcode = New System.Data.DataSet
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(strCmd, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(strCmd, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(strCmd, myConn)
            End Select

            myDsBarcode = New System.Data.DataSet
            myAdapter.Fill(myDsBarcode, "View_stcode")

            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Close on an already closed connection does nothing, so this runs harmlessly after
            ' the Close in the Try block.
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Shows a file dialog and splits the chosen full name into the form fields path and fileN.
    ''' </summary>
    Private Sub ImportfileToDataTable()
        Try
            Dim dialog As New System.Windows.Forms.OpenFileDialog()
            With dialog
                .Filter = "Text files(*.txt)|*.txt|All files (*.*)|*.*"
                .FilterIndex = 1
                .Title = "Import data from Text file"
            End With
            ' Both fields are reset first, so a cancelled dialog leaves fileN empty, and
            ' Selectdata then exits without importing.
            fileN = ""
            path = ""
            If dialog.ShowDialog() = DialogResult.OK Then
                Dim fname As String = dialog.FileName
                mNamedialog = fname
                Dim i As Integer
                Dim tempChar As String
                fileN = ""
                ' Scans backwards to the last backslash, for example "C:\data\in.txt" gives fileN
                ' "in.txt" and path "C:\data\" with its trailing backslash.
                i = fname.Length - 1
                Do While i >= 0
                    tempChar = fname.Substring(i, 1)
                    If tempChar <> "\" Then
                        fileN = tempChar + fileN
                    Else
                        Exit Do
                    End If
                    i = i - 1
                Loop
                path = fname.Substring(0, fname.Length - fileN.Length)

            End If
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub BtnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnImport.Click
        ' Import only runs when ChkMode returns "A" for the form's caption. The three calls must
        ' stay in this order because Selectdata reads the path and fileN set by the dialog.
        If ChkMode(Me.Text) = "A" Then
            ImportfileToDataTable()
            SetTemp()
            Selectdata(path, fileN)
        Else
            MessageBox.Show(mWarningMsg6, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

    End Sub

    ''' <summary>
    ''' Loads empty Recvotherdetail and RecvotherSN tables through the placeholder Docno filters,
    ''' then fills them from the file. The first line is a header, and the following lines are
    ''' either detail lines or lines whose first field is "SN".
    ''' </summary>
    Private Sub Selectdata(ByVal filePath As String, ByVal fileName As String)
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        Dim strCmd As String = ""
        Dim i As Integer
        Dim myDsSelectdata As DataSet
        Dim myDr As DataRow
        Dim myCheck As Boolean
        Dim lines() As String
        Dim b() As String
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            strCmd = "Select * From Recvotherdetail Where Docno='XXXXBLANKXXXX'"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(strCmd, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(strCmd, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(strCmd, myConn)
            End Select

            myDsSelectdata = New System.Data.DataSet
            myAdapter.Fill(myDsSelectdata, "Recvotherdetail")

            '***RecvOtherSN***
            strCmd = "Select * From RecvotherSN Where Docno='XXXXBLANKXXXX'"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(strCmd, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(strCmd, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(strCmd, myConn)
            End Select

            myDsRecvOtherSN = New System.Data.DataSet
            myAdapter.Fill(myDsRecvOtherSN, "mySN")
            If fileName <> "" Then
                ' filePath already ends in a backslash, so the joined name holds two separators.
                lines = File.ReadAllLines(filePath & "\" & fileName)
            Else
                myConn.Close()
                Exit Sub
            End If

            ' If the file has no lines, lines(0) throws and the Catch below reports it.
            b = lines(0).ToString.Split("|")

            TxtComments.Text = b(0)
            '*** Check Duplicate TextDoc ***
            myCheck = False
            ' An existing header with the same Comments marks the file as possibly imported
            ' before.
            strCmd = "Select * from Recvotherhead where Comments = " & ParamMarker("Comments")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strCmd
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                AddParam(myCmd, "Comments", TxtComments.Text)
                mySqldr = .ExecuteReader
            End With
            ' HasRows is read after Read, and either result closes the reader before myCmd is
            ' reused in the loop.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                myCheck = True
            End If
            mySqldr.Close()
            myCmd.Parameters.Clear()
            If myCheck = True Then
                ' Answering Yes continues the import even though a duplicate exists, and No clears
                ' the comment and stops with no rows added.
                If MessageBox.Show(mDupImport, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                    TxtComments.Text = ""
                    myConn.Close()
                    Exit Sub
                End If
            End If
            ' Starts at index 1 to skip the header line.
            For i = 1 To lines.Length - 1
                b = lines(i).ToString.Split("|")
                ' A detail line needs at least 19 fields (0 to 18), and field 2 is the Stcode. A
                ' shorter line throws, which ends the whole import in the Catch before the grid is
                ' bound.
                If b(0) <> "SN" Then
                    strCmd = "Select * from Stcodemain where Stcode = " & ParamMarker("Stcode")
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = strCmd
                        .Connection = myConn
                        .Transaction = myTr
                        .Parameters.Clear()
                        AddParam(myCmd, "Stcode", b(2))
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    ' Only Stcodes found in Stcodemain become rows. Unknown ones are reported and
                    ' skipped, and the rest of the file still imports.
                    If mySqldr.HasRows = True Then
                        myDr = myDsSelectdata.Tables("Recvotherdetail").NewRow()
                        ' Values go in as strings, and the DataRow converts them to each column's
                        ' type. A non-numeric quantity or cost throws and aborts the import.
                        myDr.Item("Item") = b(1)
                        myDr.Item("Stcode") = b(2)
                        myDr.Item("Stdes") = b(3)
                        myDr.Item("Stgroupcode") = b(4)
                        myDr.Item("Stitem") = b(5)
                        myDr.Item("Usecount") = b(6)
                        myDr.Item("Stcut") = b(7)
                        myDr.Item("Locationcode") = b(8)
                        myDr.Item("Cuttype") = b(9)
                        myDr.Item("Costtype") = b(10)
                        myDr.Item("Stminus") = b(11)
                        myDr.Item("SNtype") = b(12)
                        myDr.Item("SNshow") = b(13)
                        myDr.Item("Quan") = b(14)
                        myDr.Item("Stquan") = b(15)
                        myDr.Item("Cost") = b(16)
                        myDr.Item("Sumcost") = b(17)
                        myDr.Item("Amount") = b(18)
                        myDsSelectdata.Tables("Recvotherdetail").Rows.Add(myDr)
                    Else
                        MessageBox.Show(b(2) & " " & b(3) & " " & mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                    mySqldr.Close()
                    myCmd.Parameters.Clear()
                Else
                    ' Serial-number lines are added without any Stcode check. Fields 2 to 4 hold
                    ' Item, SN and SNLocation, and Item links the serial to a detail row's Item
                    ' value.
                    myDr = myDsRecvOtherSN.Tables("mySN").NewRow()
                    myDr.Item("Item") = b(2)
                    myDr.Item("SN") = b(3)
                    myDr.Item("SNLocation") = b(4)
                    myDsRecvOtherSN.Tables("mySN").Rows.Add(myDr)
                End If
            Next
            ' The grid is only rebound after every line succeeds, and CalcAmount then works on the
            ' newly bound rows.
            GridControl.DataSource = myDsSelectdata.Tables("Recvotherdetail")
            CalcAmount()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    Private Sub BtnCleartext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCleartext.Click
        TxtSeekrecvother.Text = ""
    End Sub
    Private Sub BtnSeekrecvother_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSeekrecvother.Click
        SeekDataFHD()
    End Sub

    ''' <summary>
    ''' Fills the search grid from Recvotherhead, sorted by Days then Docno.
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
        Dim strCmd As String = ""
        Dim myDsSeekrecvother As DataSet
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            strCmd = "Select * From Recvotherhead Where Docno <> '' "
            ' A blank search box filters by the date range, using SeekDate's text placed directly
            ' into the SQL. Otherwise the box text is matched against Docno or Personname.
            If Trim(TxtSeekrecvother.Text) = "" Then
                strCmd &= " And Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
            Else
                ' The Docno marker comes before Personname, matching the AddParam order below,
                ' which matters for OleDb's positional markers.
                strCmd &= " And (Docno Like " & ParamMarker("Docno") & " or Personname Like " & ParamMarker("Personname") & ")"
            End If
            strCmd &= " Order by Days,Docno "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(strCmd, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(strCmd, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(strCmd, myConn)
            End Select
            ' Must test the same condition as the WHERE branch above, or the marker and parameter
            ' counts would differ.
            If Trim(TxtSeekrecvother.Text) <> "" Then
                ' Wrapping the text in % on both sides makes a contains-match, for example "05"
                ' finds "RO0512".
                AddParam(myAdapter.SelectCommand, "Docno", "%" & TxtSeekrecvother.Text & "%")
                AddParam(myAdapter.SelectCommand, "Personname", "%" & TxtSeekrecvother.Text & "%")
            End If

            myDsSeekrecvother = New System.Data.DataSet
            myAdapter.Fill(myDsSeekrecvother, "Recvotherhead")
            GridControlSeekrecvother.DataSource = myDsSeekrecvother.Tables("Recvotherhead")

            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            ' Restores the cursor whether or not the query failed.
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub GridViewSeekrecvother_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridViewSeekrecvother.Click
        ' The RowCount guard avoids reading a focused row from an empty grid. Clicking any row
        ' loads that document's Docno through ShowRecvother.
        If GridViewSeekrecvother.RowCount > 0 Then
            TxtDocno.Text = GridViewSeekrecvother.GetFocusedRowCellValue("Docno")
            ShowRecvother(TxtDocno.Text)
        End If
    End Sub
End Class
