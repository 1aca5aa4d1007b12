Imports DevExpress.XtraGrid.Views
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports System.Data.SqlClient

Partial Public Class Frm_apcode
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the supplier shown on the form over its stored record inside one transaction. It first
    ''' checks that the code exists, then updates the Apcode columns and, as a separate statement,
    ''' the picture. Next it deletes and re-inserts the phone, contact and document-link rows from
    ''' the three grids, runs EdititemFHD, and commits only at the end. A failure at any step before
    ''' the commit rolls back the work done so far.
    ''' </summary>
    Private Sub EditData()
        '*<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<
        If mCanedit = "N" Then Exit Sub
        ' A blank code stops here, before any connection or transaction is created.
        If Trim(TxtApcode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' Answering No to the confirmation ends the save before the database is touched.
        If MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' The connection, the command and myDbType all come from the same provider. myDbType is
        ' used further down only to name provider types such as Binary, Image, LongBlob and
        ' VarChar, so it has to match the connection made here. Any value other than 0, 1 or 2
        ' leaves all three objects as they were.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
                myDbType = New OleDbType

            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
                myDbType = New SqlDbType

            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
                myDbType = New MySqlDbType
        End Select

        Dim mStr As String = ""
        Try
            '---check Apcode---
            If myConn.State = ConnectionState.Open Then
                myConn.Close()
            End If
            ' ConnectionString can only be changed while the connection is closed, which is why
            ' the close above comes first.
            With myConn
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Every later command is given myTr, so the update and the delete-and-insert of the
            ' child rows either all commit together or all roll back together.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            ' ParamMark supplies the placeholder text and AddText supplies the value under the
            ' same name. Every statement below uses this same pairing.
            mStr = "Select * From  Apcode Where Apcode=" & ParamMark("Apcode")
            AddText("Apcode", TxtApcode.Text)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStr
                .Connection = myConn
                .Transaction = myTr
            End With

            ' Read moves to the first row, and HasRows then tells whether the code exists at all.
            mySqldr = myCmd.ExecuteReader()
            mySqldr.Read()
            ' For an unknown code the form title is switched to Add mode and the method exits. The
            ' Finally block still runs on this path.
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Text = SetMode(mFormtext, "Add")
                Exit Sub
            End If

            ' The reader is closed before myCmd runs anything else, because a connection cannot
            ' run another command while a reader is still open on it.
            mySqldr.Close()          'Close Reader
            '---------------------------------------------------------------------------- Apcode
            Dim myUploadfile As Byte()
            ' These bytes are used by the picture step below when mPathfile is set. Otherwise
            ' myUploadfile stays Nothing.
            If Trim(mPathfile).Length > 0 Then
                myUploadfile = System.IO.File.ReadAllBytes(mPathfile)
            End If

            ' Clears the Apcode parameter left from the existence check. Apcode is added again
            ' last, to match the Where clause.
            myCmd.Parameters.Clear()
            mStr = "Update Apcode Set "
            mStr = mStr & "Aptitle=" & ParamMark("Aptitle") & ", "
            mStr = mStr & "Apname=" & ParamMark("Apname") & ", "
            mStr = mStr & "Apcallname=" & ParamMark("Apcallname") & ", "
            mStr = mStr & "Apgroupcode=" & ParamMark("Apgroupcode") & ", "
            mStr = mStr & "Apaddr1=" & ParamMark("Apaddr1") & ", "
            mStr = mStr & "Apaddr2=" & ParamMark("Apaddr2") & ", "

            mStr = mStr & "Apdocaddr1=" & ParamMark("Apdocaddr1") & ", "
            mStr = mStr & "Apdocaddr2=" & ParamMark("Apdocaddr2") & ", "

            mStr = mStr & "Apemail=" & ParamMark("Apemail") & ", "
            mStr = mStr & "Apwebsite=" & ParamMark("Apwebsite") & ", "
            mStr = mStr & "Apbirthday=" & ParamMark("Apbirthday") & ", "
            '--------------------------Apsex,Aplevel------------------------------
            If ComboApsex.SelectedIndex = 0 Then           'N
                mStr = mStr & "Apsex='N', "
            ElseIf ComboApsex.SelectedIndex = 1 Then       'M
                mStr = mStr & "Apsex='M', "
            ElseIf ComboApsex.SelectedIndex = 2 Then       'F
                mStr = mStr & "Apsex='F', "
            End If

            ' The six levels map in the same way, for example index 3 gives 'D'. Any index outside
            ' 0 to 5 leaves Aplevel unchanged.
            If ComboAplevel.SelectedIndex = 0 Then           'A
                mStr = mStr & "Aplevel='A', "
            ElseIf ComboAplevel.SelectedIndex = 1 Then       'B
                mStr = mStr & "Aplevel='B', "
            ElseIf ComboAplevel.SelectedIndex = 2 Then       'C
                mStr = mStr & "Aplevel='C', "
            ElseIf ComboAplevel.SelectedIndex = 3 Then       'D
                mStr = mStr & "Aplevel='D', "
            ElseIf ComboAplevel.SelectedIndex = 4 Then       'E
                mStr = mStr & "Aplevel='E', "
            ElseIf ComboAplevel.SelectedIndex = 5 Then       'F
                mStr = mStr & "Aplevel='F', "
            End If
            '----------------------------------------------------------
            mStr = mStr & "Apcreditmoney=" & Convert.ToString(TxtApcreditmoney.Value, System.Globalization.CultureInfo.InvariantCulture) & ", "
            ' Like Apcreditmoney above, the number is written straight into the SQL text using the
            ' invariant culture. This keeps the decimal separator a dot whatever the regional
            ' settings, so 1500.5 becomes "1500.5" and never "1500,5".
            mStr = mStr & "Apcreditday=" & Convert.ToString(TxtApcreditday.Value, System.Globalization.CultureInfo.InvariantCulture) & ", "

            mStr = mStr & "Apcomments=" & ParamMark("Apcomments") & ","

            mStr = mStr & "Latitude=" & ParamMark("Latitude") & ", "
            mStr = mStr & "Longitude=" & ParamMark("Longitude") & ","
            mStr = mStr & "Aptaxid=" & ParamMark("Aptaxid") & ","
            mStr = mStr & "Apbranchcode=" & ParamMark("Apbranchcode") & ","
            mStr = mStr & "Acccode=" & ParamMark("Acccode") & " "
            mStr = mStr & "Where Apcode=" & ParamMark("Apcode") & " "
            ' The AddText calls follow the order of the placeholders in mStr, ending with Apcode
            ' for the Where clause. Keep that order when adding a column, because providers that
            ' bind by position depend on it.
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
            AddText("Apcomments", TxtApcomments.Text)
            AddText("Latitude", TxtLatitude.Text)
            AddText("Longitude", TxtLongitude.Text)
            AddText("Aptaxid", TxtAptaxid.Text)
            ' Branch code and account code are stored trimmed. The other text fields are stored
            ' exactly as typed.
            AddText("Apbranchcode", Trim(TxtApbranchcode.Text))
            AddText("Acccode", Trim(TxtAcccode.Text))
            AddText("Apcode", TxtApcode.Text)

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStr
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            '----------------------------------------------------------------------------
            myCmd.Parameters.Clear()
            ' The picture has its own update per provider, because each one names its binary type
            ' differently: Binary for OLE DB, Image for SQL Server and LongBlob for MySQL.
            Select Case myDatabasetype
                Case 0   'Access
                    ' Access treats the unknown names Appictures and Apcodes as parameters, and
                    ' OLE DB fills them in the order they are added. The picture parameter
                    ' therefore has to be added before the code.
                    mStr = "Update Apcode Set "
                    mStr = mStr & "Appicture=Appictures "
                    mStr = mStr & "Where Apcode=Apcodes "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mStr
                        .Connection = myConn
                        ' A newly chosen file writes its bytes. No picture on screen writes
                        ' DBNull, which clears the column. Otherwise the bytes held in mBitConvert
                        ' are written.
                        If mPathfile.Length > 0 Then
                            .Parameters.Add("Appictures", myDbType.Binary, myUploadfile.Length).Value = myUploadfile
                        ElseIf Picture.Image Is Nothing Then
                            .Parameters.Add("Appictures", myDbType.Binary).Value = DBNull.Value
                        Else
                            .Parameters.Add("Appictures", myDbType.Binary, mBitConvert.Length).Value = mBitConvert
                        End If

                        '---------------------------------------------   where
                        .Parameters.Add("Apcodes", myDbType.VarChar, 30).Value = TxtApcode.Text
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With

                Case 1   '-- SQL
                    mStr = "Update Apcode Set "
                    mStr = mStr & "Appicture=@Appictures "
                    ' Here the code is placed in the SQL as a quoted literal through QuoteText
                    ' instead of as a parameter. For example, O'Neil becomes 'O''Neil'.
                    mStr = mStr & "Where Apcode='" & QuoteText(TxtApcode.Text) & "' "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mStr
                        .Connection = myConn
                        If mPathfile.Length > 0 Then
                            .Parameters.Add("@Appictures", myDbType.Image, myUploadfile.Length).Value = myUploadfile
                        ElseIf Picture.Image Is Nothing Then
                            .Parameters.Add("@Appictures", myDbType.Image).Value = DBNull.Value
                        Else
                            .Parameters.Add("@Appictures", myDbType.Image, mBitConvert.Length).Value = mBitConvert
                        End If

                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With

                Case 2  '----- MySQL
                    mStr = "Update Apcode Set "
                    mStr = mStr & "Appicture=@Appictures "
                    ' MySQL binds both values by name, @Appictures and @Apcodes.
                    mStr = mStr & "Where Apcode=@Apcodes "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mStr
                        .Connection = myConn
                        If mPathfile.Length > 0 Then
                            .Parameters.Add("@Appictures", myDbType.LongBlob, myUploadfile.Length).Value = myUploadfile
                        ElseIf Picture.Image Is Nothing Then
                            .Parameters.Add("@Appictures", myDbType.LongBlob).Value = DBNull.Value
                        Else
                            .Parameters.Add("@Appictures", myDbType.LongBlob, mBitConvert.Length).Value = mBitConvert
                        End If

                        '---------------------------------------------   where
                        .Parameters.Add("@Apcodes", myDbType.VarChar, 30).Value = TxtApcode.Text
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
            End Select

            '------------------------------ Delete Apphone
            myCmd.Parameters.Clear()
            ' Each child table is emptied for this supplier and then refilled from its grid. The
            ' grid therefore becomes the complete set, and any row removed from the grid is gone
            ' from the table.
            AddText("Apcode", TxtApcode.Text)
            mStr = "Delete From Apphone "
            mStr = mStr & "Where Apcode=" & ParamMark("Apcode")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStr
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            ' The loop reads through the focused row: MoveFirst and then MoveNext on each pass
            ' walk the focus down the grid, while K only counts the passes.
            GridView.MoveFirst()
            For K As Integer = 0 To GridView.RowCount - 1
                ' Rows with a blank phone number are skipped and are not saved.
                If Trim(GridView.GetFocusedRowCellValue("Apphoneno")).Length > 0 Then
                    mStr = "Insert Into Apphone(Apcode,Apphonetype,Apphoneno,Apphoneext)"
                    mStr = mStr & " Values (" & ParamMark("Apcode") & ","
                    mStr = mStr & ParamMark("Apphonetype") & ","
                    mStr = mStr & ParamMark("Apphoneno") & ","
                    mStr = mStr & ParamMark("Apphoneext") & ")"
                    myCmd.Parameters.Clear()
                    AddText("Apcode", TxtApcode.Text)
                    ' Only the first character of the phone type is stored, so "Mobile" would be
                    ' saved as "M".
                    AddText("Apphonetype", Mid(GridView.GetFocusedRowCellValue("Apphonetype"), 1, 1))
                    AddText("Apphoneno", GridView.GetFocusedRowCellValue("Apphoneno"))
                    AddText("Apphoneext", GridView.GetFocusedRowCellValue("Apphoneext"))

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mStr
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With

                End If
                GridView.MoveNext()
            Next
            ' Focus goes back to the first row so that the grid is not left on its last row.
            GridView.MoveFirst()

            '------------------------------ Delete Apcontact
            myCmd.Parameters.Clear()
            AddText("Apcode", TxtApcode.Text)
            mStr = "Delete From Apcontact "
            mStr = mStr & "Where Apcode=" & ParamMark("Apcode")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStr
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            GridViewContact.MoveFirst()
            For K As Integer = 0 To GridViewContact.RowCount - 1
                ' Contacts with a blank name are dropped, just like blank phone rows.
                If Trim(GridViewContact.GetFocusedRowCellValue("Apcontactname")).Length > 0 Then
                    mStr = "Insert Into Apcontact(Apcode,Apcontacttitle,Apcontactname,Apcontactposition,Apcontacttel,"
                    mStr = mStr & "Apcontactmail,Apcontactbirthday)"
                    mStr = mStr & "Values (" & ParamMark("Apcode") & ","
                    mStr = mStr & ParamMark("Apcontacttitle") & ","
                    mStr = mStr & ParamMark("Apcontactname") & ","
                    mStr = mStr & ParamMark("Apcontactposition") & ","
                    mStr = mStr & ParamMark("Apcontacttel") & ","
                    mStr = mStr & ParamMark("Apcontactmail") & ","
                    mStr = mStr & ParamMark("Apcontactbirthday") & ")"
                    myCmd.Parameters.Clear()
                    AddText("Apcode", TxtApcode.Text)
                    AddText("Apcontacttitle", GridViewContact.GetFocusedRowCellValue("Apcontacttitle"))
                    AddText("Apcontactname", GridViewContact.GetFocusedRowCellValue("Apcontactname"))
                    AddText("Apcontactposition", GridViewContact.GetFocusedRowCellValue("Apcontactposition"))
                    AddText("Apcontacttel", GridViewContact.GetFocusedRowCellValue("Apcontacttel"))
                    AddText("Apcontactmail", GridViewContact.GetFocusedRowCellValue("Apcontactmail"))
                    AddText("Apcontactbirthday", GridViewContact.GetFocusedRowCellValue("Apcontactbirthday"))

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mStr
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With

                End If
                GridViewContact.MoveNext()
            Next
            GridViewContact.MoveFirst()


            '------------------------------ Delete Apdoclink
            myCmd.Parameters.Clear()
            AddText("Apcode", TxtApcode.Text)
            mStr = "Delete From Apdoclink "
            mStr = mStr & "Where Apcode=" & ParamMark("Apcode")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStr
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            GridViewApdoclink.MoveFirst()
            For K As Integer = 0 To GridViewApdoclink.RowCount - 1
                ' Links without a path are skipped. ToString is called on the cell value, which is
                ' taken to be present.
                If GridViewApdoclink.GetFocusedRowCellValue("Apdoclinkpath").ToString.Length > 0 Then
                    mStr = "Insert Into Apdoclink(Apcode,Apdoclinkitem,Apdoclinkday,Apdoclinkdes,Apdoclinkpath)"
                    mStr = mStr & " Values (" & ParamMark("Apcode") & ","
                    ' The item number is K + 1, the row's position in the grid, not the stored
                    ' Apdoclinkitem. If rows 1 and 3 have paths and row 2 does not, they are saved
                    ' as items 1 and 3.
                    mStr = mStr & "'" & K + 1 & "',"
                    ' The date text from CheckDate goes into the SQL as a quoted literal, not as a
                    ' parameter.
                    mStr = mStr & "'" & CheckDate(GridViewApdoclink.GetFocusedRowCellValue("Apdoclinkday")) & "',"
                    mStr = mStr & ParamMark("Apdoclinkdes") & ","
                    mStr = mStr & ParamMark("Apdoclinkpath") & ")"
                    myCmd.Parameters.Clear()
                    AddText("Apcode", TxtApcode.Text)
                    AddText("Apdoclinkdes", GridViewApdoclink.GetFocusedRowCellValue("Apdoclinkdes"))
                    AddText("Apdoclinkpath", GridViewApdoclink.GetFocusedRowCellValue("Apdoclinkpath"))


                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mStr
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With

                End If
                GridViewApdoclink.MoveNext()
            Next
            GridViewApdoclink.MoveFirst()

            '--------------------------item
            EdititemFHD()

            ' The commit happens only after EdititemFHD has also finished without an exception.
            myTr.Commit()
            myConn.Close()

            GridView.MoveFirst()
            ' Clearing the form after a save is controlled by the setting myClearText.
            If myClearText = "Y" Then
                ClearText()
            End If
            mChkrundoc = "N"

        Catch ex As Exception
            ' Any failure above, including one inside EdititemFHD, ends up here and rolls back
            ' everything not yet committed.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                myTr.Rollback()
            Catch
                ' This catch block will be entered if the connection 
                ' failed to open in the first place.
            End Try

        Finally
            ' Runs on every path, including the not-found exit and after a rollback.
            myConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Concatenating with "" turns Nothing into an empty string and any other value into text
    ''' before the quotes are doubled. For example, O'Neil becomes O''Neil.
    ''' </summary>
    Private Function QuoteText(ByVal value As Object) As String
        ' A quote in the text is doubled so that it stays inside the SQL literal.
        Return Replace("" & value, "'", "''")
    End Function

End Class
