' Saves edits to an existing user record. After permission, empty-code and confirmation checks, it
' picks provider objects by myDatabasetype and opens the connection with a read-committed
' transaction. It confirms the row exists, then updates the text columns and the picture column in
' two separate statements. When mySameuser is "Y" and a Personcode row with the same code exists,
' the same details and picture are copied there. SqlParam adds each value to myCmd while the SQL
' text is being built, so myCmd.Parameters is cleared before every statement and the values are
' added in the order their placeholders appear.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.IO
Imports Microsoft.Win32
Imports Stimulsoft.Report
Imports DevComponents.DotNetBar

Partial Public Class Frm_usercode
    Inherits System.Windows.Forms.Form

#Region "SUB_AND_FUNCTION"


    ''' <summary>
    ''' Runs the whole edit inside one transaction. A not-found row, any exception, or a declined
    ''' confirmation leaves the database unchanged.
    ''' </summary>
    Private Sub EditData()
        ' With editing disabled the method returns silently, without any message.
        If mCanedit = "N" Then
            Exit Sub
        End If
        If TxtUsercode.Text.Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' Answering No returns before any connection is opened.
        If MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' 0 selects OleDb, 1 selects SqlClient and 2 selects MySQL; any other value leaves myConn,
        ' myCmd and myDbType as they were before the call. myDbType only supplies members such as
        ' Binary, image and LongBlob for the picture parameters below.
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

        Dim myquery As String = ""
        Try
            Cursor.Current = Cursors.WaitCursor

            With myConn
                ' ConnectionString cannot be reassigned while the connection is open, so an open
                ' connection is closed first.
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Every command below sets Transaction to myTr, because a command run on a connection
            ' with a pending transaction must be enlisted in it.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)


            ' SqlParam appends to the collection, so anything left from an earlier command must be
            ' removed first.
            myCmd.Parameters.Clear()
            ' With OleDb this yields "Usercode=?" with a positional parameter; with the other
            ' providers it yields "Usercode=@Usercode".
            myquery = "Select * From Usercode Where Usercode=" & SqlParam("Usercode", TxtUsercode.Text)

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myquery
                .Connection = myConn
                .Transaction = myTr

                mySqldr = .ExecuteReader
            End With
            ' HasRows reports whether the result has any rows, independent of the Read call. When
            ' there are none, the form title is switched to Add mode and the method leaves without
            ' committing; Finally still closes the connection.
            mySqldr.Read()
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Text = SetMode(mFormtext, "Add")
                Exit Sub
            End If
            ' The reader must be closed before another command can run on the same connection.
            mySqldr.Close()

            Dim myBytes As Byte() = Nothing

            ' A non-blank mPathfile means a new picture file was chosen. A missing or unreadable
            ' file throws here, before any update, and is rolled back in Catch.
            If Trim(mPathfile).Length > 0 Then
                myBytes = System.IO.File.ReadAllBytes(mPathfile)
            End If

            Dim myEncryptPwd As String = ""
            ' A blank password box leaves myEncryptPwd as "", which is then written to Passwords
            ' as an empty string.
            If Trim(TxtPasswords.Text).Length > 0 Then
                myEncryptPwd = ShowEncode(TxtPasswords.Text, myKey)
            End If

            ' Placeholders are added in text order, which OleDb needs because it binds "?" values
            ' by position.
            myCmd.Parameters.Clear()
            myquery = "Update Usercode Set "
            myquery &= "Usertitle=" & SqlParam("Usertitle", TxtUsertitle.Text) & ","
            myquery &= "Username=" & SqlParam("Username", TxtUsername.Text) & ","
            myquery &= "Usernickname=" & SqlParam("Usernickname", TxtUsernickname.Text) & ","
            myquery &= "Depart=" & SqlParam("Depart", TxtDepart.Text) & ","
            myquery &= "Positions=" & SqlParam("Positions", TxtPositions.Text) & ","
            myquery &= "Useraddr1=" & SqlParam("Useraddr1", TxtUseraddr1.Text) & ","
            myquery &= "Useraddr2=" & SqlParam("Useraddr2", TxtUseraddr2.Text) & ","
            myquery &= "Usertel=" & SqlParam("Usertel", TxtUsertel.Text) & ","
            myquery &= "Userfax=" & SqlParam("Userfax", TxtUserfax.Text) & ","
            myquery &= "Usermail=" & SqlParam("Usermail", TxtUsermail.Text) & ","
            myquery &= "Userwebsite=" & SqlParam("Userwebsite", TxtUserwebsite.Text) & ","
            ' Index 0 writes 'Y' and index 1 writes 'N'. Any other index, such as -1 with nothing
            ' selected, omits Prguser so the stored value is kept. The SQL stays valid because
            ' Passwords always follows the last comma.
            If ComboPrguser.SelectedIndex = 0 Then
                myquery &= "Prguser='Y',"
            ElseIf ComboPrguser.SelectedIndex = 1 Then
                myquery &= "Prguser='N',"
            End If
            myquery &= "Passwords=" & SqlParam("Passwords", myEncryptPwd) & " "
            myquery &= "Where Usercode=" & SqlParam("Usercode", TxtUsercode.Text)

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myquery
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            ' The picture is written in its own statement with an explicitly typed binary
            ' parameter. The three branches differ only in the parameter prefix and the provider's
            ' binary type.
            myCmd.Parameters.Clear()
            Select Case myDatabasetype
                Case 0
                    myquery = "Update Usercode Set "
                    myquery &= "Userpicture=Userpictures "
                    myquery &= "Where Usercode=Usercodes"

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = myquery
                        .Connection = myConn
                        ' Picture source, in priority order: bytes of a newly chosen file; DBNull
                        ' when the picture box is empty, which clears the column; otherwise
                        ' mByteToedit, the bytes already held for the shown picture.
                        If Trim(mPathfile).Length > 0 Then
                            .Parameters.Add("Userpictures", myDbType.Binary, myBytes.Length).Value = myBytes
                        Else
                            If Picture.Image Is Nothing = True Then
                                .Parameters.Add("Userpictures", myDbType.Binary).Value = DBNull.Value
                            Else
                                .Parameters.Add("Userpictures", myDbType.Binary, mByteToedit.Length).Value = mByteToedit
                            End If
                        End If

                        ' The picture parameter is added before the code parameter, matching their
                        ' order in the statement text.
                        .Parameters.Add("Usercodes", myDbType.VarChar, 30).Value = TxtUsercode.Text
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                Case 1
                    myquery = "Update Usercode Set "
                    myquery &= "Userpicture=@Userpictures "
                    myquery &= "Where Usercode=@Usercodes"

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = myquery
                        .Connection = myConn
                        ' Same choice as the OleDb branch, using SqlClient's image type and
                        ' @-prefixed names.
                        If Trim(mPathfile).Length > 0 Then
                            .Parameters.Add("@Userpictures", myDbType.image, myBytes.Length).Value = myBytes
                        Else
                            If Picture.Image Is Nothing = True Then
                                .Parameters.Add("@Userpictures", myDbType.image).Value = DBNull.Value
                            Else
                                .Parameters.Add("@Userpictures", myDbType.image, mByteToedit.Length).Value = mByteToedit
                            End If
                        End If

                        .Parameters.Add("@Usercodes", myDbType.VarChar, 30).Value = TxtUsercode.Text
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                Case 2
                    myquery = "Update Usercode Set "
                    myquery &= "Userpicture=@Userpictures "
                    myquery &= "Where Usercode=@Usercodes"

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = myquery
                        .Connection = myConn
                        ' Same choice again, using LongBlob for MySQL.
                        If Trim(mPathfile).Length > 0 Then
                            .Parameters.Add("@Userpictures", myDbType.LongBlob, myBytes.Length).Value = myBytes
                        Else
                            If Picture.Image Is Nothing = True Then
                                .Parameters.Add("@Userpictures", myDbType.LongBlob).Value = DBNull.Value
                            Else
                                .Parameters.Add("@Userpictures", myDbType.LongBlob, mByteToedit.Length).Value = mByteToedit
                            End If
                        End If

                        .Parameters.Add("@Usercodes", myDbType.VarChar, 30).Value = TxtUsercode.Text
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
            End Select

            ' When "Y", the user's details are mirrored into the Personcode table under the same
            ' code, within the same transaction.
            If mySameuser = "Y" Then
                myCmd.Parameters.Clear()
                myquery = "Select * From Personcode Where Personcode=" & SqlParam("Personcode", TxtUsercode.Text)

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = myquery
                    .Connection = myConn
                    .Transaction = myTr
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                ' Personcode is only updated if a matching row already exists; no row is inserted.
                If mySqldr.HasRows = True Then
                    mySqldr.Close()
                    myCmd.Parameters.Clear()
                    myquery = "Update Personcode Set "
                    myquery &= "Persontitle=" & SqlParam("Persontitle", TxtUsertitle.Text) & ","
                    myquery &= "Personname=" & SqlParam("Personname", TxtUsername.Text) & ","
                    myquery &= "Personnickname=" & SqlParam("Personnickname", TxtUsernickname.Text) & ","
                    myquery &= "Depart=" & SqlParam("Depart", TxtDepart.Text) & ","
                    myquery &= "Positions=" & SqlParam("Positions", TxtPositions.Text) & ","
                    myquery &= "Personaddr1=" & SqlParam("Personaddr1", TxtUseraddr1.Text) & ","
                    myquery &= "Personaddr2=" & SqlParam("Personaddr2", TxtUseraddr2.Text) & ","
                    ' The law address columns receive the same two address lines as Personaddr1
                    ' and Personaddr2. Telephone and fax are not copied.
                    myquery &= "Personlawaddr1=" & SqlParam("Personlawaddr1", TxtUseraddr1.Text) & ","
                    myquery &= "Personlawaddr2=" & SqlParam("Personlawaddr2", TxtUseraddr2.Text) & ","
                    myquery &= "Personmail=" & SqlParam("Personmail", TxtUsermail.Text) & ","
                    myquery &= "Personwebsite=" & SqlParam("Personwebsite", TxtUserwebsite.Text) & " "
                    myquery &= "Where Personcode=" & SqlParam("Personcode", TxtUsercode.Text)

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = myquery
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With


                    ' The person picture follows the same three-way source choice as the user
                    ' picture.
                    myCmd.Parameters.Clear()
                    Select Case myDatabasetype
                        Case 0
                            myquery = "Update Personcode Set "
                            myquery &= "Personpicture=Personpictures "
                            myquery &= "Where Personcode=Personcodes"

                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = myquery
                                .Connection = myConn
                                If Trim(mPathfile).Length > 0 Then
                                    .Parameters.Add("Personpictures", myDbType.Binary, myBytes.Length).Value = myBytes
                                Else
                                    If Picture.Image Is Nothing = True Then
                                        .Parameters.Add("Personpictures", myDbType.Binary).Value = DBNull.Value
                                    Else
                                        .Parameters.Add("Personpictures", myDbType.Binary, mByteToedit.Length).Value = mByteToedit
                                    End If

                                End If

                                .Parameters.Add("Personcodes", myDbType.VarChar, 30).Value = TxtUsercode.Text
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With
                        Case 1
                            myquery = "Update Personcode Set "
                            myquery &= "Personpicture=@Personpictures "
                            myquery &= "Where Personcode=@Personcodes"

                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = myquery
                                .Connection = myConn
                                If Trim(mPathfile).Length > 0 Then
                                    .Parameters.Add("@Personpictures", myDbType.image, myBytes.Length).Value = myBytes
                                Else
                                    If Picture.Image Is Nothing = True Then
                                        .Parameters.Add("@Personpictures", myDbType.image).Value = DBNull.Value
                                    Else
                                        .Parameters.Add("@Personpictures", myDbType.image, mByteToedit.Length).Value = mByteToedit
                                    End If

                                End If

                                .Parameters.Add("@Personcodes", myDbType.VarChar, 30).Value = TxtUsercode.Text
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With
                        Case 2
                            myquery = "Update Personcode Set "
                            myquery &= "Personpicture=@Personpictures "
                            myquery &= "Where Personcode=@Personcodes"

                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = myquery
                                .Connection = myConn
                                If Trim(mPathfile).Length > 0 Then
                                    .Parameters.Add("@Personpictures", myDbType.LongBlob, myBytes.Length).Value = myBytes
                                Else
                                    If Picture.Image Is Nothing = True Then
                                        .Parameters.Add("@Personpictures", myDbType.LongBlob).Value = DBNull.Value
                                    Else
                                        .Parameters.Add("@Personpictures", myDbType.LongBlob, mByteToedit.Length).Value = mByteToedit
                                    End If

                                End If

                                .Parameters.Add("@Personcodes", myDbType.VarChar, 30).Value = TxtUsercode.Text
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With
                    End Select
                End If
                ' Closes the reader in the case where no Personcode row was found.
                mySqldr.Close()
            End If

            ' Called after all updates and before Commit.
            EdititemFHD()

            ' Commit comes before the optional field clearing, so clearing only happens once the
            ' changes are stored.
            myTr.Commit()
            myConn.Close()
            If myClearText = "Y" Then
                Call ClearText()
            End If

            ' mChkrundoc is reset to "N" only on a successful save.
            mChkrundoc = "N"

        Catch ex As Exception
            ' The error text is prefixed with mErrorMsg. Rollback has its own Try because it can
            ' also throw, for example when the failure happened before BeginTransaction; such
            ' errors are ignored.
            MessageBox.Show(String.Concat(mErrorMsg, ex.Message), "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                myTr.Rollback()
            Catch exRollEx As Exception
            End Try


        Finally
            ' Runs on every path, including the not-found Exit Sub and the error path.
            myConn.Close()
        End Try

    End Sub

    Private Function SqlParam(ByVal name As String, ByVal value As Object) As String
        Dim paramName As String = If(myDatabasetype = 0, name, "@" & name)
        myCmd.Parameters.AddWithValue(paramName, value)
        Return If(myDatabasetype = 0, "?", paramName)
    End Function

#End Region

End Class
