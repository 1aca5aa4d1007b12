' Saves a new supplier record (the Apcode row, its picture, phone, contact and document-link rows)
' in a single database transaction, against one of three providers chosen by myDatabasetype.
' AddData optionally draws the next running code from Docno, rejects a code that already exists,
' inserts the main row, then sets the picture in a separate update and walks each grid to insert
' its child rows. ParamMark, AddValue and AddText build every parameterised statement, so
' placeholder text and parameter names stay in step with the provider. All commands share the
' form-level myConn, myCmd, myTr and mySqldr objects, so each statement clears and refills the
' same parameter collection before it runs.
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.IO
Imports DevExpress.XtraGrid
Imports Infragistics.Win.UltraWinEditors
Partial Public Class Frm_apcode
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Does nothing when adding is not allowed, and asks for confirmation before touching the
    ''' database. Any exception shows the message and rolls back, so child rows are never left
    ''' without their main row.
    ''' </summary>
    Private Sub AddData()
        If mCanadd = "N" Then Exit Sub
        ' The code box must be filled even when a running number will replace it below, because
        ' this check runs first.
        If Trim(TxtApcode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        ' Picks the provider objects: 0 is OleDb, 1 is SQL Server, 2 is MySQL. myDbType holds that
        ' provider's type enum so the picture update can use its Binary, Image or LongBlob member.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
                myDbType = New OleDbType
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
                myDbType = New SqlDbType
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
                myDbType = New MySqlDbType
        End Select

        Dim StrSql As String
        StrSql = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Every statement below runs in this ReadCommitted transaction, which is committed
            ' only after the last grid and AdditemFHD have finished.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            Dim Apcoderun As Integer
            ' A running code is used only when the system setting myRunDoc and the form flag
            ' mChkrundoc are both "Y".
            If myRunDoc = "Y" Then
                If mChkrundoc = "Y" Then
                    StrSql = "Select * From Docno"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = StrSql
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    ' With no Docno row the typed code is kept and the counter is left alone.
                    If mySqldr.HasRows = True Then
                        If myWorkBranch = "Y" Then
                            ' Example: Apcoderef "AP" and Apcoderun 41 give "AP00-" & RunDigit(42)
                            ' with branch work on, else "AP" & RunDigit(42). Docno is then set to
                            ' 42.
                            TxtApcode.Text = Trim(mySqldr.Item("Apcoderef")) & "00-" & RunDigit(mySqldr.Item("Apcoderun") + 1)
                        Else
                            TxtApcode.Text = Trim(mySqldr.Item("Apcoderef")) & RunDigit(mySqldr.Item("Apcoderun") + 1)
                        End If
                        Apcoderun = mySqldr.Item("Apcoderun")
                        Apcoderun = Apcoderun + 1
                        mySqldr.Close()
                        ' This update has no Where clause, so it writes the counter to every Docno
                        ' row. It runs in the transaction, so it is kept only if the whole add
                        ' commits.
                        StrSql = "Update Docno Set Apcoderun=" & Apcoderun & ""
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = StrSql
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                    End If
                    ' Closes the reader on the path where Docno had no rows, too.
                    mySqldr.Close()
                End If
            End If
            ' Duplicate check on the final code, which is the running code when one was drawn.
            StrSql = "Select * From  Apcode Where Apcode=" & ParamMark("Apcode")
            myCmd.Parameters.Clear()
            AddText("Apcode", TxtApcode.Text)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = StrSql
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' Leaves before any insert. The Finally block still resets the caption and closes
                ' the connection.
                MessageBox.Show(mDupMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            mySqldr.Close()
            Dim Pic As Byte()
            ' The picture file is read before the insert, so an unreadable path fails the whole
            ' add before the main row is written.
            If Trim(mPathfile).Length > 0 Then
                Pic = File.ReadAllBytes(mPathfile)
            End If

            StrSql = "Insert Into  Apcode (Apcode,Aptitle,Apname,Apcallname,Apgroupcode,Apaddr1,Apaddr2,Apdocaddr1,Apdocaddr2,Apemail,"
            StrSql = StrSql & " Apwebsite,Apbirthday,Apsex,Aplevel,Apcreditmoney,Apcreditday,Apcomments,Latitude,Longitude,Aptaxid,Apbranchcode,Acccode) "
            StrSql = StrSql & " Values( " & ParamMark("Apcode") & ", "
            StrSql = StrSql & ParamMark("Aptitle") & ", "
            StrSql = StrSql & ParamMark("Apname") & ", "
            StrSql = StrSql & ParamMark("Apcallname") & ", "
            StrSql = StrSql & ParamMark("Apgroupcode") & ", "
            StrSql = StrSql & ParamMark("Apaddr1") & ", "
            StrSql = StrSql & ParamMark("Apaddr2") & ", "
            StrSql = StrSql & ParamMark("Apdocaddr1") & ", "
            StrSql = StrSql & ParamMark("Apdocaddr2") & ", "
            StrSql = StrSql & ParamMark("Apemail") & ", "
            StrSql = StrSql & ParamMark("Apwebsite") & ", "
            StrSql = StrSql & ParamMark("Apbirthday") & ", "
            ' Sex and level go into the SQL as literals, not parameters. Sex index 0, 1, 2 becomes
            ' 'N', 'M', 'F'. Level index 0 to 5 becomes 'A' to 'F'.
            If ComboApsex.SelectedIndex = 0 Then
                StrSql = StrSql & "'N', "
            ElseIf ComboApsex.SelectedIndex = 1 Then
                StrSql = StrSql & "'M', "
            ElseIf ComboApsex.SelectedIndex = 2 Then
                StrSql = StrSql & "'F', "
            End If
            If ComboAplevel.SelectedIndex = 0 Then
                StrSql = StrSql & "'A', "
            ElseIf ComboAplevel.SelectedIndex = 1 Then
                StrSql = StrSql & "'B', "
            ElseIf ComboAplevel.SelectedIndex = 2 Then
                StrSql = StrSql & "'C', "
            ElseIf ComboAplevel.SelectedIndex = 3 Then
                StrSql = StrSql & "'D', "
            ElseIf ComboAplevel.SelectedIndex = 4 Then
                StrSql = StrSql & "'E', "
            ElseIf ComboAplevel.SelectedIndex = 5 Then
                StrSql = StrSql & "'F', "
            End If
            ' Under OleDb each placeholder is a bare "?", matched by position. The AddText and
            ' AddValue calls below must stay in the same order as these placeholders, and the two
            ' literals take no parameter.
            StrSql = StrSql & ParamMark("Apcreditmoney") & ", "
            StrSql = StrSql & ParamMark("Apcreditday") & ", "
            StrSql = StrSql & ParamMark("Apcomments") & ","
            StrSql = StrSql & ParamMark("Latitude") & ","
            StrSql = StrSql & ParamMark("Longitude") & ","
            StrSql = StrSql & ParamMark("Aptaxid") & ","
            StrSql = StrSql & ParamMark("Apbranchcode") & ","
            StrSql = StrSql & ParamMark("Acccode") & ")"
            myCmd.Parameters.Clear()
            AddText("Apcode", TxtApcode.Text)
            AddText("Aptitle", TxtAptitle.Text)
            AddText("Apname", TxtApname.Text)
            AddText("Apcallname", TxtApcallname.Text)
            AddText("Apgroupcode", GetApgroupcode())
            AddText("Apaddr1", TxtApaddr1.Text)
            AddText("Apaddr2", TxtApaddr2.Text)
            AddText("Apdocaddr1", TxtApdocaddr1.Text)
            AddText("Apdocaddr2", TxtApdocaddr2.Text)
            AddText("Apemail", TxtApemail.Text)
            AddText("Apwebsite", TxtApwebsite.Text)
            AddText("Apbirthday", TxtApbirthday.Text)
            ' The numeric editor values go through AddValue, not AddText, so they keep their type
            ' instead of being sent as text.
            AddValue("Apcreditmoney", TxtApcreditmoney.Value)
            AddValue("Apcreditday", TxtApcreditday.Value)
            AddText("Apcomments", TxtApcomments.Text)
            AddText("Latitude", TxtLatitude.Text)
            AddText("Longitude", TxtLongitude.Text)
            AddText("Aptaxid", TxtAptaxid.Text)
            ' The branch and account codes are trimmed; the other text fields are stored as typed.
            AddText("Apbranchcode", Trim(TxtApbranchcode.Text))
            AddText("Acccode", Trim(TxtAcccode.Text))
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = StrSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            ' The picture is written in a second statement on the row just inserted, with a
            ' provider-specific binary type sized to the byte count.
            myCmd.Parameters.Clear()
            Select Case myDatabasetype
                Case 0
                    StrSql = "Update Apcode Set "
                    StrSql = StrSql & "Appicture=Appictures "
                    StrSql = StrSql & "Where Apcode=Apcodes "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = StrSql
                        .Connection = myConn
                    End With
                    ' Source order: a file chosen by the user, otherwise the bytes already held in
                    ' mBitConvert when an image is shown, otherwise DBNull.
                    If mPathfile.Length > 0 Then
                        myCmd.Parameters.Add("Appictures", myDbType.Binary, Pic.Length).Value = Pic
                    Else
                        If Picture.Image Is Nothing Then
                            myCmd.Parameters.Add("Appictures", myDbType.Binary).Value = DBNull.Value
                        Else
                            myCmd.Parameters.Add("Appictures", myDbType.Binary, mBitConvert.Length).Value = mBitConvert
                        End If
                    End If
                    myCmd.Parameters.Add("Apcodes", myDbType.VarChar, 30).Value = TxtApcode.Text
                    With myCmd
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                ' SQL Server stores the bytes as Image, with named @ parameters.
                Case 1
                    StrSql = "Update Apcode Set "
                    StrSql = StrSql & "Appicture=@Appictures "
                    StrSql = StrSql & "Where Apcode=@Apcodes "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = StrSql
                        .Connection = myConn
                    End With
                    If mPathfile.Length > 0 Then
                        myCmd.Parameters.Add("@Appictures", myDbType.Image, Pic.Length).Value = Pic
                    Else
                        If Picture.Image Is Nothing Then
                            myCmd.Parameters.Add("@Appictures", myDbType.Image).Value = DBNull.Value
                        Else
                            myCmd.Parameters.Add("@Appictures", myDbType.Image, mBitConvert.Length).Value = mBitConvert
                        End If
                    End If
                    myCmd.Parameters.Add("@Apcodes", myDbType.VarChar, 30).Value = TxtApcode.Text
                    With myCmd
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                ' MySQL stores the bytes as LongBlob.
                Case 2
                    StrSql = "Update Apcode Set "
                    StrSql = StrSql & "Appicture=@Appictures "
                    StrSql = StrSql & "Where Apcode=@Apcodes "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = StrSql
                        .Connection = myConn
                    End With
                    If mPathfile.Length > 0 Then
                        myCmd.Parameters.Add("@Appictures", myDbType.LongBlob, Pic.Length).Value = Pic
                    Else
                        If Picture.Image Is Nothing Then
                            myCmd.Parameters.Add("@Appictures", myDbType.LongBlob).Value = DBNull.Value
                        Else
                            myCmd.Parameters.Add("@Appictures", myDbType.LongBlob, mBitConvert.Length).Value = mBitConvert
                        End If
                    End If
                    myCmd.Parameters.Add("@Apcodes", myDbType.VarChar, 30).Value = TxtApcode.Text
                    With myCmd
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
            End Select

            ' Each grid is walked by moving the focused row from the first row through RowCount
            ' rows and reading the focused cells. Focus is put back on the first row afterwards.
            GridView.MoveFirst()
            For i = 0 To GridView.RowCount - 1
                ' Rows with a blank phone number are skipped.
                If Trim(GridView.GetFocusedRowCellValue("Apphoneno")).Length > 0 Then
                    StrSql = "Insert Into Apphone(Apcode,Apphonetype,Apphoneno,Apphoneext)"
                    StrSql = StrSql & " Values (" & ParamMark("Apcode") & ","
                    StrSql = StrSql & ParamMark("Apphonetype") & ","
                    StrSql = StrSql & ParamMark("Apphoneno") & ","
                    StrSql = StrSql & ParamMark("Apphoneext") & ")"
                    myCmd.Parameters.Clear()
                    AddText("Apcode", TxtApcode.Text)
                    ' Only the first character of the phone type text is stored.
                    AddText("Apphonetype", Mid(GridView.GetFocusedRowCellValue("Apphonetype"), 1, 1))
                    AddText("Apphoneno", GridView.GetFocusedRowCellValue("Apphoneno"))
                    AddText("Apphoneext", GridView.GetFocusedRowCellValue("Apphoneext"))
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = StrSql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                End If
                GridView.MoveNext()
            Next
            GridView.MoveFirst()

            GridViewContact.MoveFirst()
            For i = 0 To GridViewContact.RowCount - 1
                ' Contact rows are written only when a name is present.
                If GridViewContact.GetFocusedRowCellValue("Apcontactname").ToString.Length > 0 Then
                    StrSql = "Insert Into Apcontact(Apcode,Apcontacttitle,Apcontactname,Apcontactposition,Apcontactbirthday,"
                    StrSql = StrSql & "Apcontacttel,Apcontactmail)"
                    StrSql = StrSql & " Values (" & ParamMark("Apcode") & ","
                    StrSql = StrSql & ParamMark("Apcontacttitle") & ","
                    StrSql = StrSql & ParamMark("Apcontactname") & ","
                    StrSql = StrSql & ParamMark("Apcontactposition") & ","
                    StrSql = StrSql & ParamMark("Apcontactbirthday") & ","
                    StrSql = StrSql & ParamMark("Apcontacttel") & ","
                    StrSql = StrSql & ParamMark("Apcontactmail") & ")"
                    myCmd.Parameters.Clear()
                    AddText("Apcode", TxtApcode.Text)
                    AddText("Apcontacttitle", GridViewContact.GetFocusedRowCellValue("Apcontacttitle"))
                    AddText("Apcontactname", GridViewContact.GetFocusedRowCellValue("Apcontactname"))
                    AddText("Apcontactposition", GridViewContact.GetFocusedRowCellValue("Apcontactposition"))
                    AddText("Apcontactbirthday", GridViewContact.GetFocusedRowCellValue("Apcontactbirthday"))
                    AddText("Apcontacttel", GridViewContact.GetFocusedRowCellValue("Apcontacttel"))
                    AddText("Apcontactmail", GridViewContact.GetFocusedRowCellValue("Apcontactmail"))
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = StrSql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                End If
                GridViewContact.MoveNext()
            Next
            GridViewContact.MoveFirst()

            GridViewApdoclink.MoveFirst()
            For i = 0 To GridViewApdoclink.RowCount - 1
                ' Only rows with a path are saved.
                If GridViewApdoclink.GetFocusedRowCellValue("Apdoclinkpath").ToString.Length > 0 Then

                    StrSql = "Insert Into Apdoclink(Apcode,Apdoclinkitem,Apdoclinkday,Apdoclinkdes,Apdoclinkpath)"
                    StrSql = StrSql & " Values (" & ParamMark("Apcode") & ","
                    StrSql = StrSql & ParamMark("Apdoclinkitem") & ","
                    StrSql = StrSql & ParamMark("Apdoclinkday") & ","
                    StrSql = StrSql & ParamMark("Apdoclinkdes") & ","
                    StrSql = StrSql & ParamMark("Apdoclinkpath") & ")"
                    myCmd.Parameters.Clear()
                    AddText("Apcode", TxtApcode.Text)
                    ' The item number is the row position, not a count of saved rows. Paths on
                    ' rows 1 and 3 are stored as items "1" and "3".
                    AddText("Apdoclinkitem", CStr(i + 1))
                    AddText("Apdoclinkday", CheckDate(GridViewApdoclink.GetFocusedRowCellValue("Apdoclinkday")))
                    AddText("Apdoclinkdes", GridViewApdoclink.GetFocusedRowCellValue("Apdoclinkdes"))
                    AddText("Apdoclinkpath", GridViewApdoclink.GetFocusedRowCellValue("Apdoclinkpath"))

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = StrSql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With

                End If
                GridViewApdoclink.MoveNext()
            Next
            GridViewApdoclink.MoveFirst()
            ' Runs while the connection and transaction are still open, before Commit.
            AdditemFHD()

            myTr.Commit()
            myConn.Close()
            If myClearText = "Y" Then
                ClearText()
            End If
            ' Reset so the next add does not draw another running code unless the flag is set
            ' again.
            mChkrundoc = "N"

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' A failed rollback is ignored so the original error message is the one shown.
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' Runs on every exit, including the duplicate and error paths. It sets the caption
            ' back to Add mode and closes the connection.
            Me.Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try

    End Sub

    Private Function ParamMark(ByVal name As String) As String
        If myDatabasetype = 0 Then Return "?"
        Return "@" & name
    End Function

    ''' <summary>
    ''' Nothing is sent as DBNull. For providers 1 and 2 the name gets an "@" prefix to match
    ''' ParamMark; for OleDb the name is kept, but order alone decides the match.
    ''' </summary>
    Private Sub AddValue(ByVal name As String, ByVal value As Object)
        If value Is Nothing Then value = DBNull.Value
        If myDatabasetype = 0 Then
            myCmd.Parameters.AddWithValue(name, value)
        Else
            myCmd.Parameters.AddWithValue("@" & name, value)
        End If
    End Sub

    ''' <summary>
    ''' Convert.ToString turns Nothing and DBNull into an empty string, so text parameters get ""
    ''' rather than a database null.
    ''' </summary>
    Private Sub AddText(ByVal name As String, ByVal value As Object)
        AddValue(name, Convert.ToString(value))
    End Sub

End Class
