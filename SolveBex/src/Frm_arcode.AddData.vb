' Saves a new customer record and its related rows in one database transaction, driven by the
' form's controls and grids. AddData checks permission and input and asks for confirmation. It can
' take the next customer number from the Docno counter, rejects duplicate codes, and then inserts
' the Arcode row, a picture update, and the phone, contact, document-link and membership rows.
' Every statement goes through the shared connection, command and transaction fields. Text values
' are bound through AddTextParam, so the command's parameter list must be cleared before each
' statement is built.
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports Stimulsoft.Report
Imports System.IO
Partial Public Class Frm_arcode
    Inherits System.Windows.Forms.Form

    Private Sub AddData()
        ' When adding is not permitted, the method returns silently with no message and no
        ' database work.
        If mCanadd = "N" Then
            Exit Sub
        End If

        ' The code box must be non-empty even when automatic numbering is on, because this check
        ' runs before the number is generated and overwrites the box.
        If Trim(TxtArcode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If


        ' A fresh connection and command are created on each call, matched to the configured
        ' provider: 0 is OleDb, 1 is SQL Server and 2 is MySQL. The myDbType value is only used to
        ' reach that provider's type enumeration when the picture parameter is added.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection

                myCmd = New OleDb.OleDbCommand
                myDbType = New OleDb.OleDbType
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
                myDbType = New SqlDbType
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
                myDbType = New MySql.Data.MySqlClient.MySqlDbType
        End Select
        Dim vcmdstr As String = ""

        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            ' All statements below share this ReadCommitted transaction. Commit happens only after
            ' every insert succeeds, so a failure at any step leaves none of the customer's rows
            ' behind.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            Dim vrunno As Integer

            ' Automatic numbering needs both the global setting and the form flag to be "Y".
            If myRunDoc = "Y" Then
                If mChkrundoc = "Y" Then
                    vcmdstr = "Select * From Docno"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = vcmdstr
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If myWorkBranch = "Y" Then
                            ' The new code is the Docno prefix, plus "00-" in branch mode, plus
                            ' RunDigit applied to the next run number. For example, with Arcoderun
                            ' 41 the number passed is 42, giving "AR" & RunDigit(42), or "AR00-" &
                            ' RunDigit(42) with branches, when the prefix is "AR".
                            TxtArcode.Text = Trim(mySqldr("Arcoderef")) & "00-" & RunDigit(mySqldr("Arcoderun") + 1)
                        Else
                            TxtArcode.Text = Trim(mySqldr("Arcoderef")) & RunDigit(mySqldr("Arcoderun") + 1)
                        End If

                        vrunno = mySqldr("Arcoderun")
                        vrunno = vrunno + 1
                        mySqldr.Close()
                        ' The counter is advanced inside the same transaction, so it is only kept
                        ' if the customer is actually saved. The statement has no Where clause, so
                        ' every Docno row receives the new value.
                        vcmdstr = "Update Docno Set Arcoderun=" & vrunno & ""
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = vcmdstr
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With

                    End If
                    mySqldr.Close()
                End If

            End If

            ' AddTextParam names its parameters from the current parameter count, so the list is
            ' cleared before each statement to restart numbering at @p0.
            myCmd.Parameters.Clear()
            vcmdstr = "Select * From  Arcode Where Arcode=" & AddTextParam(TxtArcode.Text)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = vcmdstr
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            ' When the code already exists, the method leaves without committing. The Finally
            ' block still runs, resetting the caption and closing the connection.
            If mySqldr.HasRows = True Then
                MessageBox.Show(mDupMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            mySqldr.Close()
            Dim mStream As Byte()
            ' The picture file is read only when a path was chosen; otherwise mStream stays unset
            ' and the branches below do not touch it.
            If Trim(mPathfile).Length > 0 Then
                mStream = File.ReadAllBytes(mPathfile)
            End If
            myCmd.Parameters.Clear()
            vcmdstr = "Insert Into  Arcode (Arcode,Artitle,Arname,Arcallname,Argroupcode,Araddr1,Araddr2,Ardocaddr1,Ardocaddr2,Aremail,"
            vcmdstr &= " Arwebsite,Arbirthday,Arsex,Arlevel,Arpricetype,Arcreditmoney,Arcreditday,Armember,Arcomments,Latitude,Longitude,Artaxid,Arbranchcode,Acccode) "

            ' Each AddTextParam call appends a placeholder and adds its parameter in the same
            ' order. OleDb binds "?" markers by position, so that order must match the column
            ' list.
            vcmdstr = vcmdstr & " Values( " & AddTextParam(TxtArcode.Text) & ", "
            vcmdstr = vcmdstr & AddTextParam(TxtArtitle.Text) & ", "
            vcmdstr = vcmdstr & AddTextParam(TxtArname.Text) & ", "
            vcmdstr = vcmdstr & AddTextParam(TxtArcallname.Text) & ", "
            vcmdstr = vcmdstr & AddTextParam(GetArgroupcode()) & ", "
            vcmdstr = vcmdstr & AddTextParam(TxtAraddr1.Text) & ", "
            vcmdstr = vcmdstr & AddTextParam(TxtAraddr2.Text) & ", "
            vcmdstr = vcmdstr & AddTextParam(TxtArdocaddr1.Text) & ", "
            vcmdstr = vcmdstr & AddTextParam(TxtArdocaddr2.Text) & ", "
            vcmdstr = vcmdstr & AddTextParam(TxtAremail.Text) & ", "
            vcmdstr = vcmdstr & AddTextParam(TxtArwebsite.Text) & ", "
            vcmdstr = vcmdstr & AddTextParam(TxtArbirthday.Text) & ", "

            ' Combo positions map to stored codes: sex 0/1/2 become N/M/F. Level 0–5 becomes A–F,
            ' and price type 0–5 becomes A–E then L.
            If ComboArsex.SelectedIndex = 0 Then
                vcmdstr = vcmdstr & "'N', "
            ElseIf ComboArsex.SelectedIndex = 1 Then
                vcmdstr = vcmdstr & "'M', "
            ElseIf ComboArsex.SelectedIndex = 2 Then
                vcmdstr = vcmdstr & "'F', "
            End If

            If ComboArlevel.SelectedIndex = 0 Then
                vcmdstr = vcmdstr & "'A', "
            ElseIf ComboArlevel.SelectedIndex = 1 Then
                vcmdstr = vcmdstr & "'B', "
            ElseIf ComboArlevel.SelectedIndex = 2 Then
                vcmdstr = vcmdstr & "'C', "
            ElseIf ComboArlevel.SelectedIndex = 3 Then
                vcmdstr = vcmdstr & "'D', "
            ElseIf ComboArlevel.SelectedIndex = 4 Then
                vcmdstr = vcmdstr & "'E', "
            ElseIf ComboArlevel.SelectedIndex = 5 Then
                vcmdstr = vcmdstr & "'F', "
            End If

            If ComboArpricetype.SelectedIndex = 0 Then
                vcmdstr = vcmdstr & "'A', "
            ElseIf ComboArpricetype.SelectedIndex = 1 Then
                vcmdstr = vcmdstr & "'B', "
            ElseIf ComboArpricetype.SelectedIndex = 2 Then
                vcmdstr = vcmdstr & "'C', "
            ElseIf ComboArpricetype.SelectedIndex = 3 Then
                vcmdstr = vcmdstr & "'D', "
            ElseIf ComboArpricetype.SelectedIndex = 4 Then
                vcmdstr = vcmdstr & "'E', "
            ElseIf ComboArpricetype.SelectedIndex = 5 Then
                vcmdstr = vcmdstr & "'L', "
            End If
            ' Numbers are written with the invariant culture so the decimal separator is always a
            ' dot. For example, a credit of 1500.5 is written as 1500.5 and not as 1500,5, which
            ' the SQL would read as two values.
            vcmdstr = vcmdstr & "" & Convert.ToString(TxtArcreditmoney.Value, System.Globalization.CultureInfo.InvariantCulture) & ", "
            vcmdstr = vcmdstr & "" & Convert.ToString(TxtArcreditday.Value, System.Globalization.CultureInfo.InvariantCulture) & ", "

            If ComboArmember.SelectedIndex = 0 Then
                vcmdstr = vcmdstr & "'N', "
            ElseIf ComboArmember.SelectedIndex = 1 Then
                vcmdstr = vcmdstr & "'Y', "
            End If

            vcmdstr = vcmdstr & AddTextParam(TxtArcomments.Text) & ","
            vcmdstr = vcmdstr & AddTextParam(TxtLatitude.Text) & ","
            vcmdstr = vcmdstr & AddTextParam(TxtLongitude.Text) & ","
            vcmdstr = vcmdstr & AddTextParam(TxtArtaxid.Text) & ","
            vcmdstr = vcmdstr & AddTextParam(Trim(TxtArbranchcode.Text)) & ","
            vcmdstr = vcmdstr & AddTextParam(Trim(TxtAcccode.Text)) & ")"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = vcmdstr
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With


            ' The picture is stored by a separate update after the insert, using the provider's
            ' binary type: Binary for OleDb, Image for SQL Server and LongBlob for MySQL. The new
            ' file's bytes are preferred; with no file and no image the column is set to null, and
            ' otherwise the bytes already held in mBitConvert are written.
            myCmd.Parameters.Clear()
            Select Case myDatabasetype
                Case 0
                    vcmdstr = "Update Arcode Set "
                    vcmdstr = vcmdstr & "Arpicture=Arpictures "
                    vcmdstr = vcmdstr & "Where Arcode=Arcodes "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = vcmdstr
                        .Connection = myConn
                        If mPathfile.Length > 0 Then
                            .Parameters.Add("Arpictures", myDbType.Binary, mStream.Length).Value = mStream
                        ElseIf Picture.Image Is Nothing = True Then
                            .Parameters.Add("Arpictures", myDbType.Binary).Value = DBNull.Value
                        Else
                            .Parameters.Add("Arpictures", myDbType.Binary, mBitConvert.Length).Value = mBitConvert
                        End If

                        ' OleDb ignores parameter names and binds by position, so the picture
                        ' parameter must be added before the code parameter to match the
                        ' statement's order.
                        .Parameters.Add("Arcodes", myDbType.VarChar, 30).Value = TxtArcode.Text
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                Case 1
                    vcmdstr = "Update Arcode Set "
                    vcmdstr = vcmdstr & "Arpicture=@Arpictures "
                    vcmdstr = vcmdstr & "Where Arcode=@Arcodes "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = vcmdstr
                        .Connection = myConn
                        If mPathfile.Length > 0 Then
                            .Parameters.Add("@Arpictures", myDbType.Image, mStream.Length).Value = mStream
                        ElseIf Picture.Image Is Nothing = True Then
                            .Parameters.Add("@Arpictures", myDbType.Image).Value = DBNull.Value
                        Else
                            .Parameters.Add("@Arpictures", myDbType.Image, mBitConvert.Length).Value = mBitConvert
                        End If
                        .Parameters.Add("@Arcodes", myDbType.VarChar, 30).Value = TxtArcode.Text

                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                Case 2
                    vcmdstr = "Update Arcode Set "
                    vcmdstr = vcmdstr & "Arpicture=@Arpictures "
                    vcmdstr = vcmdstr & "Where Arcode=@Arcodes "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = vcmdstr
                        .Connection = myConn
                        If mPathfile.Length > 0 Then
                            .Parameters.Add("@Arpictures", myDbType.LongBlob, mStream.Length).Value = mStream
                        ElseIf Picture.Image Is Nothing = True Then
                            .Parameters.Add("@Arpictures", myDbType.LongBlob).Value = DBNull.Value
                        Else
                            .Parameters.Add("@Arpictures", myDbType.LongBlob, mBitConvert.Length).Value = mBitConvert
                        End If
                        .Parameters.Add("@Arcodes", myDbType.VarChar, 30).Value = TxtArcode.Text

                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
            End Select

            Dim w As Integer
            ' The grid is walked by moving its focused row from the first row and reading the
            ' focused row's cells on each pass. RowCount bounds the loop.
            GridView.MoveFirst()
            For w = 0 To GridView.RowCount - 1
                ' Rows with a blank phone number are skipped.
                If Trim(GridView.GetFocusedRowCellValue("Arphoneno")).Length > 0 Then
                    myCmd.Parameters.Clear()
                    vcmdstr = "Insert Into Arphone(Arcode,Arphonetype,Arphoneno,Arphoneext)"
                    vcmdstr = vcmdstr & " Values (" & AddTextParam(TxtArcode.Text) & ","
                    ' Only the first character of the phone type text is stored.
                    vcmdstr = vcmdstr & AddTextParam(Mid(GridView.GetFocusedRowCellValue("Arphonetype"), 1, 1)) & ","
                    vcmdstr = vcmdstr & AddTextParam(GridView.GetFocusedRowCellValue("Arphoneno")) & ","
                    vcmdstr = vcmdstr & AddTextParam(GridView.GetFocusedRowCellValue("Arphoneext")) & ")"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = vcmdstr
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                End If
                GridView.MoveNext()
            Next

            GridView.MoveFirst()
            GridViewContact.MoveFirst()


            For w = 0 To GridViewContact.RowCount - 1
                ' Contact rows are saved only when they have a name.
                If GridViewContact.GetFocusedRowCellValue("Arcontactname").ToString.Length > 0 Then
                    myCmd.Parameters.Clear()
                    vcmdstr = "Insert Into Arcontact(Arcode,Arcontacttitle,Arcontactname,Arcontactposition,Arcontactbirthday,"
                    vcmdstr &= "Arcontacttel,Arcontactmail)"
                    vcmdstr = vcmdstr & " Values (" & AddTextParam(TxtArcode.Text) & ","
                    vcmdstr = vcmdstr & AddTextParam(GridViewContact.GetFocusedRowCellValue("Arcontacttitle")) & ","
                    vcmdstr = vcmdstr & AddTextParam(GridViewContact.GetFocusedRowCellValue("Arcontactname")) & ","
                    vcmdstr = vcmdstr & AddTextParam(GridViewContact.GetFocusedRowCellValue("Arcontactposition")) & ","
                    vcmdstr = vcmdstr & AddTextParam(GridViewContact.GetFocusedRowCellValue("Arcontactbirthday")) & ","
                    vcmdstr = vcmdstr & AddTextParam(GridViewContact.GetFocusedRowCellValue("Arcontacttel")) & ","
                    vcmdstr = vcmdstr & AddTextParam(GridViewContact.GetFocusedRowCellValue("Arcontactmail")) & ")"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = vcmdstr
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                End If
                GridViewContact.MoveNext()
            Next

            GridViewContact.MoveFirst()
            GridViewArdoclink.MoveFirst()

            For w = 0 To GridViewArdoclink.RowCount - 1
                If GridViewArdoclink.GetFocusedRowCellValue("Ardoclinkpath").ToString.Length > 0 Then
                    myCmd.Parameters.Clear()
                    vcmdstr = "Insert Into Ardoclink(Arcode,Ardoclinkitem,Ardoclinkday,Ardoclinkdes,Ardoclinkpath)"
                    vcmdstr = vcmdstr & " Values (" & AddTextParam(TxtArcode.Text) & ","
                    ' The item number is the row's grid position plus one, so a skipped row
                    ' without a path leaves a gap in the numbering.
                    vcmdstr = vcmdstr & "'" & w + 1 & "',"
                    vcmdstr = vcmdstr & AddTextParam(CheckDate(GridViewArdoclink.GetFocusedRowCellValue("Ardoclinkday"))) & ","
                    vcmdstr = vcmdstr & AddTextParam(GridViewArdoclink.GetFocusedRowCellValue("Ardoclinkdes")) & ","
                    vcmdstr = vcmdstr & AddTextParam(GridViewArdoclink.GetFocusedRowCellValue("Ardoclinkpath")) & ")"

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = vcmdstr
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                End If
                GridViewArdoclink.MoveNext()
            Next
            GridViewArdoclink.MoveFirst()

            myCmd.Parameters.Clear()
            ' One membership row is always inserted with the customer, whatever the member
            ' setting.
            vcmdstr = "Insert Into  Armember (Arcode,Memberbeginday,Memberendday,Keepscore,Memberscore,Scorecondition,Promotioncode,Promotiondes,Membercondition1,Membercondition2)"
            vcmdstr = vcmdstr & " Values( " & AddTextParam(TxtArcode.Text) & ", "
            vcmdstr = vcmdstr & AddTextParam(CheckDate(TxtMemberbeginday.DateTime)) & ", "
            vcmdstr = vcmdstr & AddTextParam(CheckDate(TxtMemberendday.DateTime)) & ", "

            ' Keep-score position 0 is stored as 'Y' and position 1 as 'N'.
            If ComboKeepscore.SelectedIndex = 0 Then
                vcmdstr = vcmdstr & "'Y', "
            ElseIf ComboKeepscore.SelectedIndex = 1 Then
                vcmdstr = vcmdstr & "'N', "
            End If

            vcmdstr = vcmdstr & "" & Convert.ToString(TxtMemberscore.Value, System.Globalization.CultureInfo.InvariantCulture) & ", "
            vcmdstr = vcmdstr & "" & Convert.ToString(TxtScorecondition.Value, System.Globalization.CultureInfo.InvariantCulture) & ", "

            vcmdstr = vcmdstr & AddTextParam(TxtPromotioncode.Text) & ", "
            vcmdstr = vcmdstr & AddTextParam(TxtPromotiondes.Text) & ", "
            vcmdstr = vcmdstr & AddTextParam(TxtMembercondition1.Text) & ", "
            vcmdstr = vcmdstr & AddTextParam(TxtMembercondition2.Text) & ") "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = vcmdstr
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            myCmd.Parameters.Clear()

            ' AdditemFHD runs before the commit, so an exception raised inside it takes the
            ' rollback path like any other failure.
            AdditemFHD()

            myTr.Commit()
            myConn.Close()

            If myClearText = "Y" Then
                ClearText()
            End If

            ' The numbering flag is cleared after a successful save, so the next add does not draw
            ' another number until the flag is set to "Y" again.
            mChkrundoc = "N"

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Try
                ' Errors from the rollback itself are swallowed so the user sees only the original
                ' error message.
                myTr.Rollback()

            Catch

            End Try

        Finally
            ' The Finally block runs on every exit, including the duplicate-code exit inside the
            ' Try. It restores the caption to add mode and closes the connection.
            Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try

    End Sub

    Private Function AddTextParam(ByVal value As Object) As String
        Dim vcmd As IDbCommand = CType(myCmd, IDbCommand)
        Dim vparam As IDbDataParameter = vcmd.CreateParameter()
        Dim vname As String = "@p" & vcmd.Parameters.Count
        vparam.ParameterName = vname
        ' Concatenating with an empty string turns the value into text, and a Nothing value
        ' becomes an empty string.
        vparam.Value = "" & value
        vcmd.Parameters.Add(vparam)
        If myDatabasetype = 0 Then
            Return "?"
        End If
        Return vname
    End Function

End Class
