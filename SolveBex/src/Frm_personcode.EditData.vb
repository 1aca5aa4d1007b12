' Updates an existing person record from the form's fields. It runs only when editing is allowed,
' a code is entered and the user confirms the prompt. It then opens a connection for the
' configured provider (Access through OleDb, SQL Server or MySQL) and does all its writes in one
' ReadCommitted transaction. In order, it checks that the record exists, updates the text columns,
' then the picture, then replaces the phone rows from the grid, and, when mySameuser is "Y",
' copies the same details to the matching Usercode row. It then calls EdititemFHD and commits. The
' form-level fields myConn, myCmd, myTr and mySqldr are reused by every statement, so each
' statement must finish before the next one is set up.
Imports System.Data.SqlClient
Imports System.IO
Imports MySql.Data.MySqlClient

Partial Public Class Frm_personcode
    Inherits System.Windows.Forms.Form

#Region "EditData"
    ''****************** EDITDATA routine ******************
    Private Sub EditData()
        ' A value of "N" in mCanedit ends the routine silently, with no message and no database
        ' access.
        If mCanedit = "N" Then
            Exit Sub
        End If
        ' Every statement below uses the text of TxtPersoncode as its key, so an empty code stops
        ' the routine before any connection is opened.
        If TxtPersoncode.Text.Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' Only a Yes answer continues; these early exits sit outside the Try, so the Finally block
        ' that resets the caption does not run for them.
        If MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        Else
            ' Each case creates a fresh connection and command for its provider. It also sets
            ' myDbType, whose members (Binary, image, LongBlob, VarChar) the picture updates read
            ' later. A value matching none of the three cases leaves these objects as they were.
            Select Case myDatabasetype
                Case DBtype.Access
                    myConn = New OleDb.OleDbConnection
                    myCmd = New OleDb.OleDbCommand
                    myDbType = New OleDb.OleDbType
                Case DBtype.SQL
                    myConn = New SqlClient.SqlConnection
                    myCmd = New SqlClient.SqlCommand
                    myDbType = New SqlDbType
                Case DBtype.MySQL
                    myConn = New MySqlConnection
                    myCmd = New MySqlCommand
                    myDbType = New MySqlDbType
            End Select
            Dim fstr As String = ""
            Try
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                With myConn
                    ' A connection that is still open is closed before ConnectionString is set,
                    ' because the string cannot be changed while the connection is open.
                    If .State = ConnectionState.Open Then .Close()
                    .ConnectionString = myStrConn
                    .Open()
                End With
                ' Every command below is given this transaction, so no change is permanent until
                ' Commit. If any step throws, the Catch rolls back all of the earlier steps
                ' together.
                myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

                ''SERCH CHECK RECORD
                fstr = "Select * From Personcode Where Personcode=@Personcode"
                ' The existence check uses a reader. The reader must be closed before the same
                ' connection runs the next command, which is why it is closed on both branches
                ' below.
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = fstr
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Personcode", TxtPersoncode.Text)
                    .Transaction = myTr
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                ' HasRows tells whether the query returned any row, whatever Read returned. On no
                ' match, Exit Sub inside the Try still runs Finally, which closes the connection
                ' again and resets the caption; the transaction is never committed.
                If mySqldr.HasRows = False Then
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    mySqldr.Close()
                    myConn.Close()
                    Exit Sub
                End If
                mySqldr.Close()
                Dim mydata As Byte()
                ' A non-blank mPathfile means the user picked a new picture file, and its bytes
                ' are loaded here. When it is blank, mydata is not filled and the picture updates
                ' below take their value from mBitConvert or store null instead.
                If Trim(mPathfile).Length > 0 Then
                    mydata = File.ReadAllBytes(mPathfile)
                End If
                ' The text columns are set in one statement, and the picture is written by a
                ' separate statement for each provider. Two values that look alike stay apart:
                ' Personaddr fields go to Personaddr columns, and Personlawaddr fields go to
                ' Personlawaddr columns.
                fstr = "Update Personcode Set "
                fstr &= "Persontitle=@Persontitle,"
                fstr &= "Personname=@Personname,"
                fstr &= "Personnickname=@Personnickname,"
                fstr &= "Depart=@Depart,"
                fstr &= "Positions=@Positions,"
                fstr &= "Personaddr1=@Personaddr1,"
                fstr &= "Personaddr2=@Personaddr2,"
                fstr &= "Personlawaddr1=@Personlawaddr1,"
                fstr &= "Personlawaddr2=@Personlawaddr2,"
                fstr &= "Personmail=@Personmail,"
                fstr &= "Personwebsite=@Personwebsite "
                fstr &= "Where Personcode=@Personcode"
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = fstr
                    .Connection = myConn
                    ' The parameters are cleared because the same command object is reused for
                    ' every statement in this routine.
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Persontitle", TxtPersontitle.Text)
                    .Parameters.AddWithValue("@Personname", TxtPersonname.Text)
                    .Parameters.AddWithValue("@Personnickname", TxtPersonnickname.Text)
                    .Parameters.AddWithValue("@Depart", TxtDepart.Text)
                    .Parameters.AddWithValue("@Positions", TxtPositions.Text)
                    .Parameters.AddWithValue("@Personaddr1", TxtPersonaddr1.Text)
                    .Parameters.AddWithValue("@Personaddr2", TxtPersonaddr2.Text)
                    .Parameters.AddWithValue("@Personlawaddr1", TxtPersonlawaddr1.Text)
                    .Parameters.AddWithValue("@Personlawaddr2", TxtPersonlawaddr2.Text)
                    .Parameters.AddWithValue("@Personmail", TxtPersonmail.Text)
                    .Parameters.AddWithValue("@Personwebsite", TxtPersonwebsite.Text)
                    ' OleDb ignores parameter names and binds by position. So for Access the order
                    ' of these AddWithValue calls must match the order of the placeholders, with
                    ' the code last to fill the WHERE clause.
                    .Parameters.AddWithValue("@Personcode", TxtPersoncode.Text)
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With
                ' All three branches apply one rule. New file bytes come first, otherwise the
                ' current image bytes held in mBitConvert, and when the picture box is empty the
                ' column is set to DBNull.
                Select Case myDatabasetype
                    Case DBtype.Access
                        fstr = "Update Personcode Set "
                        ' In Access SQL, a name that is not a column is treated as a parameter, so
                        ' Personpictures and Personcodes are filled by position: picture first,
                        ' code second.
                        fstr &= "Personpicture=Personpictures "
                        fstr &= "Where Personcode=Personcodes"
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = fstr
                            .Connection = myConn
                            .Parameters.Clear()
                            If Trim(mPathfile).Length > 0 Then
                                ' The declared size is the file's byte count, so a 20,480-byte
                                ' file gives a Binary parameter of length 20480.
                                .Parameters.Add("Personpictures", myDbType.Binary, mydata.Length).Value = mydata
                            Else
                                If Picture.Image Is Nothing Then
                                    .Parameters.Add("Personpictures", myDbType.Binary).Value = DBNull.Value
                                Else
                                    .Parameters.Add("Personpictures", myDbType.Binary, mBitConvert.Length).Value = mBitConvert
                                End If
                            End If
                            ' The code parameter is declared as VarChar with size 30 in each
                            ' branch.
                            .Parameters.Add("Personcodes", myDbType.VarChar, 30).Value = TxtPersoncode.Text
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                    Case DBtype.SQL
                        fstr = "Update Personcode Set "
                        fstr &= "Personpicture=@Personpictures "
                        fstr &= "Where Personcode=@Personcodes"
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = fstr
                            .Connection = myConn
                            .Parameters.Clear()
                            If Trim(mPathfile).Length > 0 Then
                                ' For SQL Server the picture is sent as SqlDbType.Image, sized to
                                ' the byte array.
                                .Parameters.Add("@Personpictures", myDbType.image, mydata.Length).Value = mydata
                            Else
                                If Picture.Image Is Nothing Then
                                    .Parameters.Add("@Personpictures", myDbType.image).Value = DBNull.Value
                                Else
                                    .Parameters.Add("@Personpictures", myDbType.image, mBitConvert.Length).Value = mBitConvert
                                End If
                            End If
                            .Parameters.Add("@Personcodes", myDbType.VarChar, 30).Value = TxtPersoncode.Text
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                    Case DBtype.MySQL
                        fstr = "Update Personcode Set "
                        fstr &= "Personpicture=@Personpictures "
                        fstr &= "Where Personcode=@Personcodes"
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = fstr
                            .Connection = myConn
                            .Parameters.Clear()
                            If Trim(mPathfile).Length > 0 Then
                                ' For MySQL the picture is sent as LongBlob, with the same
                                ' three-way choice as the other providers.
                                .Parameters.Add("@Personpictures", myDbType.LongBlob, mydata.Length).Value = mydata
                            Else
                                If Picture.Image Is Nothing Then
                                    .Parameters.Add("@Personpictures", myDbType.LongBlob).Value = DBNull.Value
                                Else
                                    .Parameters.Add("@Personpictures", myDbType.LongBlob, mBitConvert.Length).Value = mBitConvert
                                End If
                            End If
                            .Parameters.Add("@Personcodes", myDbType.VarChar, 30).Value = TxtPersoncode.Text
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                End Select

                ''Delete phones
                fstr = "Delete From Personphone "
                ' The phones are replaced as a whole: every row for this code is deleted, then
                ' rows are inserted again from the grid. Rows removed in the grid therefore
                ' disappear, and because this runs in the transaction, a failed insert also
                ' restores the deleted rows.
                fstr &= "Where Personcode=@Personcode "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = fstr
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Personcode", TxtPersoncode.Text)
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With
                ' The loop reads values through GetFocusedRowCellValue, so it walks the grid by
                ' moving the focused row. It runs RowCount times, with one MoveNext per pass.
                GridView.MoveFirst()
                For I As Integer = 0 To GridView.RowCount - 1
                    ' A row with a blank phone number is skipped and not inserted, even if its
                    ' type or extension is filled in.
                    If Trim(GridView.GetFocusedRowCellValue("Personphoneno")).Length > 0 Then
                        fstr = "Insert Into Personphone "
                        fstr &= "(Personcode,Personphonetype,Personphoneno,Personphoneext) "
                        fstr &= "Values (@Personcode,"
                        fstr &= "@Personphonetype,"
                        fstr &= "@Personphoneno,"
                        fstr &= "@Personphoneext)"
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = fstr
                            .Connection = myConn
                            .Parameters.Clear()
                            .Parameters.AddWithValue("@Personcode", TxtPersoncode.Text)
                            ' Mid(..., 1, 1) keeps only the first character of the type cell, so a
                            ' type shown as "Mobile" is stored as "M".
                            .Parameters.AddWithValue("@Personphonetype", Convert.ToString(Mid(GridView.GetFocusedRowCellValue("Personphonetype"), 1, 1)))
                            .Parameters.AddWithValue("@Personphoneno", Convert.ToString(GridView.GetFocusedRowCellValue("Personphoneno")))
                            .Parameters.AddWithValue("@Personphoneext", Convert.ToString(GridView.GetFocusedRowCellValue("Personphoneext")))
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                    End If
                    GridView.MoveNext()
                Next
                ' Focus is returned to the first row once the grid has been written.
                GridView.MoveFirst()

                ''SAME USER
                If mySameuser = "Y" Then
                    ' When mySameuser is "Y", the Usercode row that has the same code is given the
                    ' same details as the person record.
                    fstr = "Select * From Usercode Where Usercode=@Usercode"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = fstr
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Usercode", TxtPersoncode.Text)
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    ' If no Usercode row matches, nothing is copied and no message is shown. The
                    ' Usercode table gets no law-address values, because only two address fields
                    ' are copied.
                    If mySqldr.HasRows = True Then
                        mySqldr.Close()
                        fstr = "Update Usercode Set "
                        fstr &= "Usertitle=@Usertitle,"
                        fstr &= "Username=@Username,"
                        fstr &= "Usernickname=@Usernickname,"
                        fstr &= "Depart=@Depart,"
                        fstr &= "Positions=@Positions,"
                        fstr &= "Useraddr1=@Useraddr1,"
                        fstr &= "Useraddr2=@Useraddr2,"
                        fstr &= "Usermail=@Usermail,"
                        fstr &= "Userwebsite=@Userwebsite "
                        fstr &= "Where Usercode=@Usercode"
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = fstr
                            .Connection = myConn
                            .Parameters.Clear()
                            .Parameters.AddWithValue("@Usertitle", TxtPersontitle.Text)
                            .Parameters.AddWithValue("@Username", TxtPersonname.Text)
                            .Parameters.AddWithValue("@Usernickname", TxtPersonnickname.Text)
                            .Parameters.AddWithValue("@Depart", TxtDepart.Text)
                            .Parameters.AddWithValue("@Positions", TxtPositions.Text)
                            .Parameters.AddWithValue("@Useraddr1", TxtPersonaddr1.Text)
                            .Parameters.AddWithValue("@Useraddr2", TxtPersonaddr2.Text)
                            .Parameters.AddWithValue("@Usermail", TxtPersonmail.Text)
                            .Parameters.AddWithValue("@Userwebsite", TxtPersonwebsite.Text)
                            .Parameters.AddWithValue("@Usercode", TxtPersoncode.Text)
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                        ' Userpicture is filled by the same rule as Personpicture: file bytes,
                        ' otherwise mBitConvert, otherwise DBNull.
                        Select Case myDatabasetype
                            Case DBtype.Access
                                fstr = "Update Usercode Set "
                                fstr &= "Userpicture=Userpictures "
                                fstr &= "Where Usercode=Usercodes"
                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = fstr
                                    .Connection = myConn
                                    .Parameters.Clear()
                                    If Trim(mPathfile).Length > 0 Then
                                        .Parameters.Add("Userpictures", myDbType.Binary, mydata.Length).Value = mydata
                                    Else
                                        If Picture.Image Is Nothing Then
                                            .Parameters.Add("Userpictures", myDbType.Binary).Value = DBNull.Value
                                        Else
                                            .Parameters.Add("Userpictures", myDbType.Binary, mBitConvert.Length).Value = mBitConvert
                                        End If
                                    End If
                                    .Parameters.Add("Usercodes", myDbType.VarChar, 30).Value = TxtPersoncode.Text
                                    .Transaction = myTr
                                    .ExecuteNonQuery()
                                End With
                            Case DBtype.SQL
                                fstr = "Update Usercode Set "
                                fstr &= "Userpicture=@Userpictures "
                                fstr &= "Where Usercode=@Usercodes"
                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = fstr
                                    .Connection = myConn
                                    .Parameters.Clear()
                                    If Trim(mPathfile).Length > 0 Then
                                        .Parameters.Add("@Userpictures", myDbType.image, mydata.Length).Value = mydata
                                    Else
                                        If Picture.Image Is Nothing Then
                                            .Parameters.Add("@Userpictures", myDbType.image).Value = DBNull.Value
                                        Else
                                            .Parameters.Add("@Userpictures", myDbType.image, mBitConvert.Length).Value = mBitConvert
                                        End If
                                    End If
                                    .Parameters.Add("@Usercodes", myDbType.VarChar, 30).Value = TxtPersoncode.Text
                                    .Transaction = myTr
                                    .ExecuteNonQuery()
                                End With
                            Case DBtype.MySQL
                                fstr = "Update Usercode Set "
                                fstr &= "Userpicture=@Userpictures "
                                fstr &= "Where Usercode=@Usercodes"
                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = fstr
                                    .Connection = myConn
                                    .Parameters.Clear()
                                    If Trim(mPathfile).Length > 0 Then
                                        .Parameters.Add("@Userpictures", myDbType.LongBlob, mydata.Length).Value = mydata
                                    Else
                                        If Picture.Image Is Nothing Then
                                            .Parameters.Add("@Userpictures", myDbType.LongBlob).Value = DBNull.Value
                                        Else
                                            .Parameters.Add("@Userpictures", myDbType.LongBlob, mBitConvert.Length).Value = mBitConvert
                                        End If
                                    End If
                                    .Parameters.Add("@Usercodes", myDbType.VarChar, 30).Value = TxtPersoncode.Text
                                    .Transaction = myTr
                                    .ExecuteNonQuery()
                                End With
                        End Select

                    End If
                    ' This Close also covers the path where no Usercode row was found and the
                    ' reader is still open.
                    mySqldr.Close()
                End If
                ' EdititemFHD is called after all writes and before Commit, so an exception raised
                ' from it reaches the Catch and rolls back the whole edit.
                EdititemFHD()
                ' Commit makes the person, picture, phone and mirrored user changes permanent
                ' together.
                myTr.Commit()
                myConn.Close()
                ' The fields are cleared only when myClearText is "Y". Setting mChkrundoc to "N"
                ' happens only after a successful commit.
                If myClearText = "Y" Then ClearText()
                mChkrundoc = "N"
            Catch ex As Exception
                ' The error text is appended to mErrorMsg. Rollback has its own Try because it can
                ' throw as well, for example on a broken connection, and that second error is
                ' dropped so the first message is the one reported.
                MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Try
                    myTr.Rollback()
                Catch ex2 As Exception
                End Try
            Finally
                ' Finally runs after success, after failure and after the not-found exit. It sets
                ' the caption back through SetMode with "Add" and closes the connection.
                Me.Text = SetMode(mFormtext, "Add")
                myConn.Close()
            End Try
        End If
    End Sub

#End Region

End Class
