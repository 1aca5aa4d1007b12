' Adds a new person record through a single database transaction, working with an OleDb, SQL
' Server or MySQL connection depending on myDatabasetype. AddData checks the form's flags and asks
' for confirmation. It may then draw the next running number from Docno and refuses a person code
' that already exists. It then inserts the person row, its picture and each non-blank phone row
' from the grid, and optionally a matching Usercode row with its own picture. AddParameter builds
' every value placeholder so one SQL text works for all three providers. The form fields mCanadd,
' mChkrundoc, mPathfile and mBitConvert, and the shared connection, command, reader and
' transaction objects, carry state between these steps.
Imports System.IO
Partial Public Class Frm_personcode
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Nothing is written unless all three gates pass: adding is allowed, a person code is entered,
    ''' and the user answers Yes. Every statement in this method runs on myConn inside myTr, so an
    ''' exception in any step rolls back all the earlier ones.
    ''' </summary>
    Private Sub AddData()

        ' Only the exact value "N" blocks adding; any other value lets the method go on.
        If mCanadd = "N" Then

        Else
            ' An empty code stops here even when a running number would later replace it, because
            ' the number is only drawn inside the transaction below.
            If TxtPersoncode.Text.Length = 0 Then
                MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                ' Answering No leaves the method without opening a connection.
                If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Else

                    ' A new connection and command are made for the selected provider on every
                    ' call: 0 is OleDb, 1 is SQL Server and 2 is MySQL.
                    Select Case myModule.myDatabasetype
                        Case 0
                            myConn = New OleDb.OleDbConnection
                            myCmd = New OleDb.OleDbCommand
                            Dim myOleDbType As OleDb.OleDbType
                            ' Only the enum type of myDbType matters here; the later
                            ' myDbType.Binary, .image and .LongBlob pick that provider's blob
                            ' type.
                            myOleDbType = Nothing
                            myDbType = myOleDbType
                        Case 1
                            myConn = New SqlClient.SqlConnection
                            myCmd = New SqlClient.SqlCommand
                            Dim mySqlType As SqlDbType
                            mySqlType = Nothing
                            myDbType = mySqlType
                        Case 2
                            myConn = New MySql.Data.MySqlClient.MySqlConnection
                            myCmd = New MySql.Data.MySqlClient.MySqlCommand
                            myDbType = New MySql.Data.MySqlClient.MySqlDbType
                    End Select

                    Dim mySQL As String = ""

                    Try
                        ' Closing first lets ConnectionString be replaced, which a connection does
                        ' not allow while it is open.
                        If myConn.State = ConnectionState.Open Then myConn.Close()
                        myConn.ConnectionString = myStrConn
                        myConn.Open()


                        ' Everything from the number update to AdditemFHD commits or rolls back
                        ' together.
                        myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

                        ' A running number is drawn only when both the global flag and this form's
                        ' per-add flag are "Y"; otherwise the typed code is used as is.
                        If myRunDoc = "Y" Then
                            If mChkrundoc = "Y" Then

                                myCmd.Parameters.Clear()
                                mySQL = "Select * From Docno Where BranchNo = " + AddParameter(myCmd, myBranchNo)

                                With myCmd

                                    .CommandType = CommandType.Text
                                    .CommandText = mySQL

                                    .Connection = myConn
                                    .Transaction = myTr
                                    mySqldr = .ExecuteReader

                                End With


                                ' Read moves onto the first row so Item can be used; when the
                                ' branch has no Docno row, HasRows is False and the typed code is
                                ' kept.
                                mySqldr.Read()
                                If mySqldr.HasRows = True Then

                                    If myWorkBranch = "Y" Then
                                        ' With branch numbering the code is ref, branch, dash,
                                        ' then RunDigit of the next run. For example ref "P",
                                        ' branch "01" and run 41 give "P01-" followed by
                                        ' RunDigit(42).
                                        TxtPersoncode.Text = Trim(mySqldr.Item("Personcoderef")) + Trim(myBranchNo) + "-" + RunDigit(mySqldr.Item("Personcoderun") + 1)
                                    Else
                                        TxtPersoncode.Text = Trim(mySqldr.Item("Personcoderef")) + RunDigit(mySqldr.Item("Personcoderun") + 1)
                                    End If


                                    ' The reader must be closed before the update below, because
                                    ' the command cannot execute while its reader is still open.
                                    Dim myRun As Integer = mySqldr.Item("Personcoderun")

                                    myRun = myRun + 1
                                    mySqldr.Close()

                                    myCmd.Parameters.Clear()
                                    ' The new counter is written inside the same transaction, so
                                    ' it is kept only if the whole add commits.
                                    mySQL = "Update Docno Set " +
                                            "Personcoderun=" + CStr(myRun) +
                                            " Where BranchNo = " + AddParameter(myCmd, myBranchNo)

                                    With myCmd

                                        .CommandType = CommandType.Text
                                        .CommandText = mySQL

                                        .Connection = myConn
                                        .Transaction = myTr
                                        .ExecuteNonQuery()

                                    End With

                                End If

                                ' Closing the reader again is harmless when it was already closed
                                ' after reading the row.
                                mySqldr.Close()
                            End If
                        End If

                        myCmd.Parameters.Clear()
                        ' The duplicate check runs after the code may have been generated, so
                        ' generated and typed codes are both checked.
                        mySQL = "Select * From Personcode Where Personcode=" + AddParameter(myCmd, TxtPersoncode.Text) + " "

                        With myCmd

                            .CommandType = CommandType.Text
                            .CommandText = mySQL

                            .Connection = myConn
                            .Transaction = myTr
                            mySqldr = .ExecuteReader

                        End With


                        mySqldr.Read()
                        ' On a duplicate, Exit Sub still runs the Finally block, which closes the
                        ' connection. Commit is never called on this path, so the counter change
                        ' above is not committed.
                        If mySqldr.HasRows = True Then
                            MessageBox.Show(mDupMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Exit Sub
                        End If

                        mySqldr.Close()

                        Dim myBinary() As Byte

                        ' The file is read before any insert. A missing or unreadable file
                        ' therefore throws into the Catch before the person row is written.
                        If Trim(mPathfile).Length > 0 Then
                            myBinary = File.ReadAllBytes(mPathfile)
                        End If


                        ' Thirteen values are bound in column order; with AddParameter they become
                        ' @p0 to @p12, or thirteen "?" marks for OleDb.
                        myCmd.Parameters.Clear()
                        mySQL = "Insert Into Personcode (Personcode,Persontitle,Personname,Personnickname,Depart,Positions,"
                        mySQL = mySQL + "Personaddr1,Personaddr2,Personlawaddr1,Personlawaddr2,Personmail,Personwebsite,BranchNo)"
                        mySQL = mySQL + "Values (" + AddParameter(myCmd, TxtPersoncode.Text) + ","
                        mySQL = mySQL + AddParameter(myCmd, TxtPersontitle.Text) + ","
                        mySQL = mySQL + AddParameter(myCmd, TxtPersonname.Text) + ","
                        mySQL = mySQL + AddParameter(myCmd, TxtPersonnickname.Text) + ","
                        mySQL = mySQL + AddParameter(myCmd, TxtDepart.Text) + ","
                        mySQL = mySQL + AddParameter(myCmd, TxtPositions.Text) + ","
                        mySQL = mySQL + AddParameter(myCmd, TxtPersonaddr1.Text) + ","
                        mySQL = mySQL + AddParameter(myCmd, TxtPersonaddr2.Text) + ","
                        mySQL = mySQL + AddParameter(myCmd, TxtPersonlawaddr1.Text) + ","
                        mySQL = mySQL + AddParameter(myCmd, TxtPersonlawaddr2.Text) + ","
                        mySQL = mySQL + AddParameter(myCmd, TxtPersonmail.Text) + ","
                        mySQL = mySQL + AddParameter(myCmd, TxtPersonwebsite.Text) + ","
                        mySQL = mySQL + AddParameter(myCmd, myBranchNo) + ")"

                        With myCmd

                            .CommandType = CommandType.Text
                            .CommandText = mySQL

                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                            ' The picture update adds its parameters by hand, so the AddParameter
                            ' values from the insert must be cleared first.
                            .Parameters.Clear()

                        End With

                        ' The picture is stored by a separate update after the insert. Its value
                        ' comes from the chosen file, or from mBitConvert when no file was chosen
                        ' but a picture is shown, or DBNull when there is no picture.
                        Select Case myDatabasetype
                            Case 0

                                ' Under OleDb the unquoted names Personpictures and Personcodes
                                ' act as parameters bound by position. The picture parameter must
                                ' therefore be added before the code parameter, matching their
                                ' order in the text.
                                mySQL = "Update Personcode Set "
                                mySQL = mySQL + "Personpicture=Personpictures "
                                mySQL = mySQL + "Where Personcode=Personcodes"

                                With myCmd

                                    .CommandType = CommandType.Text
                                    .CommandText = mySQL
                                    .Connection = myConn


                                    If Trim(mPathfile).Length > 0 Then
                                        ' myBinary is always set here, because this test matches
                                        ' the one that read the file.
                                        .Parameters.Add("Personpictures", myDbType.Binary, myBinary.Length).Value = myBinary
                                    Else
                                        If Picture.Image Is Nothing Then
                                            .Parameters.Add("Personpictures", myDbType.Binary).Value = DBNull.Value
                                        Else
                                            .Parameters.Add("Personpictures", myDbType.Binary, mBitConvert.Length).Value = mBitConvert
                                        End If
                                    End If

                                    ' The code parameter is sized to 30 characters; a longer code
                                    ' is cut to that size when sent.
                                    .Parameters.Add("Personcodes", myDbType.VarChar, 30).Value = TxtPersoncode.Text
                                    .Transaction = myTr
                                    .ExecuteNonQuery()


                                End With

                            Case 1

                                ' SQL Server binds the @-named parameters by name, so their order
                                ' of addition does not matter here.
                                mySQL = "Update Personcode Set "
                                mySQL = mySQL + "Personpicture=@Personpictures "
                                mySQL = mySQL + "Where Personcode=@Personcodes"

                                With myCmd

                                    .CommandType = CommandType.Text
                                    .CommandText = mySQL
                                    .Connection = myConn


                                    If Trim(mPathfile).Length > 0 Then
                                        ' The image type is used as the blob type for SQL Server.
                                        .Parameters.Add("@Personpictures", myDbType.image, myBinary.Length).Value = myBinary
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

                            Case 2

                                ' MySQL also binds by @ name, with LongBlob as the picture type.
                                mySQL = "Update Personcode Set "
                                mySQL = mySQL + "Personpicture=@Personpictures "
                                mySQL = mySQL + "Where Personcode=@Personcodes"

                                With myCmd

                                    .CommandType = CommandType.Text
                                    .CommandText = mySQL
                                    .Connection = myConn


                                    If Trim(mPathfile).Length > 0 Then
                                        .Parameters.Add("@Personpictures", myDbType.LongBlob, myBinary.Length).Value = myBinary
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


                        ' The loop moves grid focus row by row, because each read takes the
                        ' focused row. RowCount iterations with MoveNext after each row visit
                        ' every row once.
                        GridView.MoveFirst()

                        For i As Integer = 0 To GridView.RowCount - 1

                            ' Rows with a blank phone number are skipped, so an empty trailing
                            ' grid row adds nothing.
                            If Trim(GridView.GetFocusedRowCellValue("Personphoneno")).Length > 0 Then

                                myCmd.Parameters.Clear()
                                mySQL = "Insert Into Personphone "
                                mySQL = mySQL + "(Personcode,Personphonetype,Personphoneno,Personphoneext) "
                                mySQL = mySQL + "Values (" + AddParameter(myCmd, TxtPersoncode.Text) + ","
                                ' Only the first character of the phone type is stored; a type of
                                ' "Mobile" is saved as "M".
                                mySQL = mySQL + AddParameter(myCmd, Mid(GridView.GetFocusedRowCellValue("Personphonetype"), 1, 1)) + ","
                                mySQL &= AddParameter(myCmd, Convert.ToString(GridView.GetFocusedRowCellValue("Personphoneno"))) & ","
                                mySQL &= AddParameter(myCmd, Convert.ToString(GridView.GetFocusedRowCellValue("Personphoneext"))) & ")"

                                With myCmd

                                    .CommandType = CommandType.Text
                                    .CommandText = mySQL

                                    .Connection = myConn
                                    .Transaction = myTr
                                    .ExecuteNonQuery()
                                    .Parameters.Clear()

                                End With

                            End If

                            GridView.MoveNext()

                        Next

                        ' Focus is returned to the first row after the loop.
                        GridView.MoveFirst()

                        ' When a user is to be made from the person, the Usercode row shares the
                        ' person code as its key.
                        If mySameuser = "Y" Then

                            myCmd.Parameters.Clear()
                            mySQL = "Select * From Usercode Where Usercode=" + AddParameter(myCmd, TxtPersoncode.Text) + " "

                            With myCmd

                                .CommandType = CommandType.Text
                                .CommandText = mySQL

                                .Connection = myConn
                                .Transaction = myTr
                                mySqldr = .ExecuteReader

                            End With


                            mySqldr.Read()
                            ' An existing Usercode with this code is left untouched, and no
                            ' picture is copied onto it.
                            If mySqldr.HasRows = False Then

                                mySqldr.Close()

                                myCmd.Parameters.Clear()
                                ' Fifteen columns are inserted; the three literal values are not
                                ' parameters, so the @p numbering skips them.
                                mySQL = "Insert Into Usercode (Usercode,Usertitle,Username,Usernickname,Depart,Positions,"
                                mySQL = mySQL + "Useraddr1,Useraddr2,Usertel,Userfax,Usermail,Userwebsite,Prguser,Passwords,BranchNo)"
                                mySQL = mySQL + "Values (" + AddParameter(myCmd, TxtPersoncode.Text) + ","
                                mySQL = mySQL + AddParameter(myCmd, TxtPersontitle.Text) + ","
                                mySQL = mySQL + AddParameter(myCmd, TxtPersonname.Text) + ","
                                mySQL = mySQL + AddParameter(myCmd, TxtPersonnickname.Text) + ","
                                mySQL = mySQL + AddParameter(myCmd, TxtDepart.Text) + ","
                                mySQL = mySQL + AddParameter(myCmd, TxtPositions.Text) + ","
                                mySQL = mySQL + AddParameter(myCmd, TxtPersonaddr1.Text) + ","
                                mySQL = mySQL + AddParameter(myCmd, TxtPersonaddr2.Text) + ","
                                ' Tel and fax get a single space and Prguser a fixed literal. Passwords
                                ' gets an encoded random value, so the user logs in only once a
                                ' password is set in the user window.
                                mySQL = mySQL + "' ',"
                                mySQL = mySQL + "' ',"
                                mySQL = mySQL + AddParameter(myCmd, TxtPersonmail.Text) + ","
                                mySQL = mySQL + AddParameter(myCmd, TxtPersonwebsite.Text) + ","
                                mySQL = mySQL + "'Y',"
                                ' Guid "N" format gives 32 hex digits, which are then encoded with
                                ' myKey.
                                mySQL = mySQL + AddParameter(myCmd, ShowEncode(Guid.NewGuid().ToString("N"), myKey)) + ","
                                mySQL = mySQL + AddParameter(myCmd, myBranchNo) + ")"

                                With myCmd

                                    .CommandType = CommandType.Text
                                    .CommandText = mySQL

                                    .Connection = myConn
                                    .Transaction = myTr
                                    .ExecuteNonQuery()
                                    .Parameters.Clear()

                                End With

                                ' The user picture follows the same source and provider rules as
                                ' the person picture above, including positional binding under
                                ' OleDb.
                                Select Case myDatabasetype
                                    Case 0

                                        mySQL = "Update Usercode Set "
                                        mySQL = mySQL + "Userpicture=Userpictures "
                                        mySQL = mySQL + "Where Usercode=Usercodes"

                                        With myCmd
                                            .CommandType = CommandType.Text
                                            .CommandText = mySQL
                                            .Connection = myConn

                                            If Trim(mPathfile).Length > 0 Then
                                                .Parameters.Add("Userpictures", myDbType.Binary, myBinary.Length).Value = myBinary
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
                                    Case 1

                                        mySQL = "Update Usercode Set "
                                        mySQL = mySQL + "Userpicture=@Userpictures "
                                        mySQL = mySQL + "Where Usercode=@Usercodes"

                                        With myCmd
                                            .CommandType = CommandType.Text
                                            .CommandText = mySQL
                                            .Connection = myConn

                                            If Trim(mPathfile).Length > 0 Then
                                                .Parameters.Add("@Userpictures", myDbType.image, myBinary.Length).Value = myBinary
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

                                    Case 2

                                        mySQL = "Update Usercode Set "
                                        mySQL = mySQL + "Userpicture=@Userpictures "
                                        mySQL = mySQL + "Where Usercode=@Usercodes"

                                        With myCmd
                                            .CommandType = CommandType.Text
                                            .CommandText = mySQL
                                            .Connection = myConn

                                            If Trim(mPathfile).Length > 0 Then
                                                .Parameters.Add("@Userpictures", myDbType.LongBlob, myBinary.Length).Value = myBinary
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

                            ' This closes the reader on the path where the Usercode already
                            ' existed; on the insert path it was closed earlier.
                            mySqldr.Close()

                        End If

                        ' AdditemFHD runs before Commit, so an exception from it is caught below
                        ' and rolls back every insert made so far.
                        AdditemFHD()

                        ' Only here do the counter, person, picture, phone and user changes become
                        ' permanent.
                        myTr.Commit()
                        myConn.Close()

                        ' The form is cleared only after a successful commit, so a failed add
                        ' keeps the entered data for another try.
                        If myClearText = "Y" Then ClearText()

                        ' Resetting the flag means the next add does not draw a running number
                        ' unless the flag is set to "Y" again.
                        mChkrundoc = "N"

                    Catch ex As Exception
                        ' The provider's error text is appended to mErrorMsg so the user sees the
                        ' cause.
                        MessageBox.Show(mErrorMsg + ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Try
                            ' A failed rollback is ignored so the Finally block still runs.
                            myTr.Rollback()
                        Catch

                        End Try

                    Finally
                        ' The Finally runs on success, on error and on the duplicate exit,
                        ' restoring the Add title and closing the connection each time.
                        Text = SetMode(mFormtext, "Add")
                        myConn.Close()
                    End Try


                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' AddParameter adds a provider-neutral parameter through IDbCommand and returns the
    ''' placeholder text to put in the SQL, so one statement text works for all three providers.
    ''' </summary>
    Private Function AddParameter(ByVal cmd As IDbCommand, ByVal value As Object) As String
        Dim p As IDbDataParameter = cmd.CreateParameter()
        ' Names come from the current count, so after Parameters.Clear the first call gives @p0,
        ' the next @p1 and so on.
        p.ParameterName = "@p" & cmd.Parameters.Count.ToString()
        p.Value = value
        cmd.Parameters.Add(p)
        ' OleDb takes positional "?" marks, so values bind in the order they are added. That order
        ' matches the left-to-right order in which the SQL text is built.
        If myDatabasetype = 0 Then Return "?"
        Return p.ParameterName
    End Function


End Class
