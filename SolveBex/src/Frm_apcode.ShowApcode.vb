' Loads one record, chosen by its code, into the form. The matching Apcode row fills the text
' boxes, combo boxes and picture. Its group code then drives a second lookup for the group
' description, and three related tables fill the grids. The shared fields myConn, myCmd, mySqldr
' and myAdapter are rebuilt for the provider that myDatabasetype selects, and one connection
' opened at the start serves every query. GetApgroupcode reads back the "code = description" text
' that the lookup writes into the group combo.
Imports System.Data.SqlClient
Imports System.IO

Partial Public Class Frm_apcode
    Inherits System.Windows.Forms.Form

    Private Sub ShowApcode(ByVal SeekCode As String)
        ' An empty code leaves the form as it is, with no connection opened.
        If SeekCode.Length = 0 Then
            Exit Sub
        End If

        Select Case myDatabasetype
            Case DBType.OLDB
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case DBType.SQL
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case DBType.MySql
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        Dim mySQL As String = ""
        ' OLE DB commands take positional "?" placeholders, while SqlClient and MySQL match the
        ' named "@Code". So every query below adds a parameter called "@Code", and OLE DB binds it
        ' by position instead.
        Dim vMark As String = If(myDatabasetype = DBType.OLDB, "?", "@Code")

        Try
            With myConn
                ' The connection field is replaced by a new object just above, so this close only
                ' matters if the same object is reused.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mySQL = "Select * From Apcode Where Apcode=" & vMark
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySQL
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Code", SeekCode)
                mySqldr = .ExecuteReader
            End With
            ' HasRows is tested after Read, so a missing code skips the whole fill block and the
            ' fields keep their earlier values.
            mySqldr.Read()
            Dim vGroupCode As String = ""
            If mySqldr.HasRows = True Then
                Text = SetMode(mFormtext, "Edit")
                TxtApcode.Text = mySqldr("Apcode").ToString()
                TxtAptitle.Text = mySqldr("Aptitle").ToString()
                TxtApname.Text = mySqldr("Apname").ToString()
                TxtApcallname.Text = mySqldr("Apcallname").ToString()
                ' The group code is kept for the second query. When no row matched, it stays "",
                ' and the group lookup then runs with an empty code.
                vGroupCode = mySqldr("Apgroupcode")
                TxtApaddr1.Text = mySqldr("Apaddr1").ToString()
                TxtApaddr2.Text = mySqldr("Apaddr2").ToString()
                TxtApdocaddr1.Text = mySqldr("Apdocaddr1").ToString()
                TxtApdocaddr2.Text = mySqldr("Apdocaddr2").ToString()
                TxtApemail.Text = mySqldr("Apemail").ToString()
                TxtApwebsite.Text = mySqldr("Apwebsite").ToString()
                TxtApbirthday.Text = mySqldr("Apbirthday").ToString()
                TxtAptaxid.Text = mySqldr("Aptaxid").ToString()
                TxtApbranchcode.Text = mySqldr("Apbranchcode").ToString()
                TxtAcccode.Text = mySqldr("Acccode").ToString()
                ' Only N, M and F map to entries 0 to 2. Any other stored value leaves the combo's
                ' current selection unchanged.
                If mySqldr("Apsex") = "N" Then
                    ComboApsex.SelectedIndex = 0
                ElseIf mySqldr("Apsex") = "M" Then
                    ComboApsex.SelectedIndex = 1
                ElseIf mySqldr("Apsex") = "F" Then
                    ComboApsex.SelectedIndex = 2
                End If
                ' Levels A to F map to indexes 0 to 5 in order. Other values leave the selection
                ' as it was.
                If mySqldr("Aplevel") = "A" Then
                    ComboAplevel.SelectedIndex = 0
                ElseIf mySqldr("Aplevel") = "B" Then
                    ComboAplevel.SelectedIndex = 1
                ElseIf mySqldr("Aplevel") = "C" Then
                    ComboAplevel.SelectedIndex = 2
                ElseIf mySqldr("Aplevel") = "D" Then
                    ComboAplevel.SelectedIndex = 3
                ElseIf mySqldr("Aplevel") = "E" Then
                    ComboAplevel.SelectedIndex = 4
                ElseIf mySqldr("Aplevel") = "F" Then
                    ComboAplevel.SelectedIndex = 5
                End If
                TxtApcreditmoney.Value = mySqldr("Apcreditmoney")
                TxtApcreditday.Value = mySqldr("Apcreditday")
                TxtApcomments.Text = mySqldr("Apcomments").ToString()
                TxtLatitude.Text = mySqldr("Latitude").ToString()
                TxtLongitude.Text = mySqldr("Longitude").ToString()
                ' A NULL picture clears the image box, so an earlier record's picture is not
                ' shown.
                If Not IsDBNull(mySqldr("Appicture")) Then
                    mImmages = mySqldr("Appicture")
                    mBitConvert = mySqldr("Appicture")
                    Me.Picture.Image = ConvertToImage(mImmages)
                Else
                    Me.Picture.Image = Nothing
                End If
            End If
            ' The reader must be closed before the next command runs on the same open connection.
            mySqldr.Close()

            mySQL = "Select * From Apgroupcode Where Apgroupcode=" & vMark
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySQL
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Code", vGroupCode)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' The combo shows the group as "code = description", which is the format
                ' GetApgroupcode parses.
                ComboApgroupcode.Text = mySqldr("Apgroupcode") & " = " & mySqldr("Apgroupdes")
            Else
                ComboApgroupcode.Text = ""
            End If
            mySqldr.Close()

            'Phone
            mySQL = "Select * From Apphone Where Apcode= " & vMark
            Select Case myDatabasetype
                Case DBType.OLDB
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySQL, myConn)
                Case DBType.SQL
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySQL, myConn)
                Case DBType.MySql
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySQL, myConn)
            End Select
            ' Each adapter gets a new command, so the parameter is added fresh rather than
            ' cleared. It uses SeekCode, not the code read from the row.
            myAdapter.SelectCommand.Parameters.AddWithValue("@Code", SeekCode)
            Dim Ds As New DataSet
            ' Fill uses the connection that is already open and leaves it open for the next
            ' adapter.
            myAdapter.Fill(Ds, "Apphone")
            GridControl.DataSource = Ds.Tables("Apphone")

            'Contact
            mySQL = "Select * From Apcontact Where Apcode= " & vMark
            Select Case myDatabasetype
                Case DBType.OLDB
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySQL, myConn)
                Case DBType.SQL
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySQL, myConn)
                Case DBType.MySql
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySQL, myConn)
            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue("@Code", SeekCode)
            ' A new DataSet is used for each grid, so each grid stays bound to its own table.
            Ds = New DataSet
            myAdapter.Fill(Ds, "Apcontact")
            GridControlContact.DataSource = Ds.Tables("Apcontact")

            'Doc Link
            mySQL = "Select * From Apdoclink Where Apcode= " & vMark
            Select Case myDatabasetype
                Case DBType.OLDB
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySQL, myConn)
                Case DBType.SQL
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySQL, myConn)
                Case DBType.MySql
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySQL, myConn)
            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue("@Code", SeekCode)
            Ds = New DataSet
            myAdapter.Fill(Ds, "Apdoclink")
            GridControlApdoclink.DataSource = Ds.Tables("Apdoclink")

            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' The error path also closes the connection, so a failed query does not leave it open.
            myConn.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Takes the raw picture column value and expects it to be a byte array.
    ''' </summary>
    Private Shared Function ConvertToImage(ByVal imageObj As Object) As Image
        Dim imageBys As Byte()
        imageBys = CType(imageObj, Byte())
        Dim ms As New MemoryStream(imageBys)
        Using (ms)
            Using img As Image = Image.FromStream(ms)
                ' Image.FromStream needs its stream to stay open for the image's lifetime. Copying
                ' into a new Bitmap gives an image that outlives the disposed stream and source
                ' image.
                Return New Bitmap(img)
            End Using
        End Using
    End Function

    Public Function GetApgroupcode() As String
        Dim CtrPos As Integer = 0
        Dim CodeGroup = ""
        ' Scans from the second-to-last character down to the first, with 1-based Mid positions.
        ' There is no early exit, so the leftmost "=" sets the final result.
        For CtrPos = ComboApgroupcode.Text.Length - 1 To 1 Step -1
            If Mid(ComboApgroupcode.Text, CtrPos, 1) = "=" Then
                ' Keeps the text before the space that precedes "=". For "G01 = Retail", "=" is at
                ' position 5, so Mid(text, 1, 3) gives "G01".
                CodeGroup = Mid(ComboApgroupcode.Text, 1, CtrPos - 2)
            End If
        Next
        ' Returns "" when the combo text contains no "=".
        Return CodeGroup
    End Function

End Class
