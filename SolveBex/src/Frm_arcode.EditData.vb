' Saves the customer record on screen back to the database. The Arcode row, its picture, and its
' phone, contact, document-link and membership child rows are all written inside one ReadCommitted
' transaction, so either every write lands or none does. The connection and command objects are
' created for the provider picked by myDatabasetype (0 OleDb, 1 SQL Server, 2 MySQL). Text values
' go through ParamName and AddTextParam, which must be called in matching order. Combo choices and
' numeric spinner values are written straight into the SQL text instead.
Imports System.IO
Imports DevExpress.BonusSkins
Imports DevExpress.LookAndFeel
Imports DevExpress.Skins
Imports DevExpress.UserSkins
Imports System.Data.SqlClient
Imports DevExpress.Utils
Partial Public Class Frm_arcode
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs only when editing is allowed, a code is entered and the user confirms. Child tables are
    ''' replaced wholesale: each one's rows for the code are deleted and the grid rows are inserted
    ''' again. A failure at any step rolls all of it back, so the old rows come back.
    ''' </summary>
    Private Sub EditData()
        Dim mSQL As String
        Dim myDelBit() As Byte
        If mCanedit = "N" Then Exit Sub
        If Trim(TxtArcode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        ' myConn, myCmd and myDbType are shared form fields, so every later statement uses the
        ' provider chosen here. myDbType is used only to reach its provider's type enum members in
        ' the picture update.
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
        mSQL = ""
        Try
            With myConn
                ' ADO.NET refuses a new ConnectionString on an open connection, so an open one is
                ' closed before the string is assigned.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Every command below sets Transaction to myTr. SqlClient rejects a command on a
            ' connection with a pending local transaction unless the command is enlisted in it.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            ' myCmd is reused for each statement, so its parameters are cleared before each one.
            ' Otherwise leftover values would bind to the wrong placeholders.
            myCmd.Parameters.Clear()
            AddTextParam("Arcode", TxtArcode.Text)
            mSQL = "Select * From  Arcode Where Arcode=" & ParamName("Arcode")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            ' Read is called before HasRows. If no row matches, nothing is changed and the form
            ' returns to Add mode, since the code can only be added now.
            mySqldr.Read()
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Text = SetMode(mFormtext, "Add")
                Exit Sub
            End If
            mySqldr.Close()
            ' The picture file is read before anything is written. If the file is missing or
            ' locked, the exception reaches the rollback while nothing has changed yet.
            If Trim(mPathfile).Length > 0 Then
                myDelBit = File.ReadAllBytes(mPathfile)
            End If
            '-------- Edit Arcode Table
            myCmd.Parameters.Clear()
            ' Each clause appends its placeholder and then adds its parameter right away. This
            ' keeps the parameter order equal to the placeholder order, which positional "?"
            ' binding on OleDb depends on.
            mSQL = "Update Arcode Set "
            mSQL += "Artitle=" & ParamName("Artitle") & ", "
            AddTextParam("Artitle", TxtArtitle.Text)
            mSQL += "Arname=" & ParamName("Arname") & ", "
            AddTextParam("Arname", TxtArname.Text)
            mSQL += "Arcallname=" & ParamName("Arcallname") & ", "
            AddTextParam("Arcallname", TxtArcallname.Text)

                mSQL += "Argroupcode=" & ParamName("Argroupcode") & ", "
                AddTextParam("Argroupcode", GetArgroupcode())

            mSQL += "Araddr1=" & ParamName("Araddr1") & ", "
            AddTextParam("Araddr1", TxtAraddr1.Text)
            mSQL += "Araddr2=" & ParamName("Araddr2") & ", "
            AddTextParam("Araddr2", TxtAraddr2.Text)
            mSQL += "Ardocaddr1=" & ParamName("Ardocaddr1") & ", "
            AddTextParam("Ardocaddr1", TxtArdocaddr1.Text)
            mSQL += "Ardocaddr2=" & ParamName("Ardocaddr2") & ", "
            AddTextParam("Ardocaddr2", TxtArdocaddr2.Text)
            mSQL += "Aremail=" & ParamName("Aremail") & ", "
            AddTextParam("Aremail", TxtAremail.Text)
            mSQL += "Arwebsite=" & ParamName("Arwebsite") & ", "
            AddTextParam("Arwebsite", TxtArwebsite.Text)
            mSQL += "Arbirthday=" & ParamName("Arbirthday") & ", "
            AddTextParam("Arbirthday", TxtArbirthday.Text)
            ' A combo index is turned into a one-letter code in the SQL text. An index outside the
            ' listed ones, such as -1 when nothing is selected, adds no clause, so that column
            ' keeps its stored value. Every clause ends in a comma and only the final Acccode
            ' clause does not, so a skipped clause leaves the statement valid.
            If ComboArsex.SelectedIndex = 0 Then
                mSQL += "Arsex='N', "
            ElseIf ComboArsex.SelectedIndex = 1 Then
                mSQL += "Arsex='M', "
            ElseIf ComboArsex.SelectedIndex = 2 Then
                mSQL += "Arsex='F', "
            End If
            If ComboArlevel.SelectedIndex = 0 Then
                mSQL += "Arlevel='A', "
            ElseIf ComboArlevel.SelectedIndex = 1 Then
                mSQL += "Arlevel='B', "
            ElseIf ComboArlevel.SelectedIndex = 2 Then
                mSQL += "Arlevel='C', "
            ElseIf ComboArlevel.SelectedIndex = 3 Then
                mSQL += "Arlevel='D', "
            ElseIf ComboArlevel.SelectedIndex = 4 Then
                mSQL += "Arlevel='E', "
            ElseIf ComboArlevel.SelectedIndex = 5 Then
                mSQL += "Arlevel='F', "
            End If
            If ComboArpricetype.SelectedIndex = 0 Then
                mSQL += "Arpricetype='A', "
            ElseIf ComboArpricetype.SelectedIndex = 1 Then
                mSQL += "Arpricetype='B', "
            ElseIf ComboArpricetype.SelectedIndex = 2 Then
                mSQL += "Arpricetype='C', "
            ElseIf ComboArpricetype.SelectedIndex = 3 Then
                mSQL += "Arpricetype='D', "
            ElseIf ComboArpricetype.SelectedIndex = 4 Then
                mSQL += "Arpricetype='E', "
            ElseIf ComboArpricetype.SelectedIndex = 5 Then
                mSQL += "Arpricetype='L', "
            End If
            ' Invariant culture always writes a period as the decimal separator. On a machine
            ' whose locale uses a comma, 1500.5 therefore stays 1500.5 and not 1500,5, which would
            ' break the SQL.
            mSQL += "Arcreditmoney=" & Convert.ToString(TxtArcreditmoney.Value, System.Globalization.CultureInfo.InvariantCulture) & ", "
            mSQL += "Arcreditday=" & Convert.ToString(TxtArcreditday.Value, System.Globalization.CultureInfo.InvariantCulture) & ", "
            If ComboArmember.SelectedIndex = 0 Then
                mSQL += "Armember='N', "
            ElseIf ComboArmember.SelectedIndex = 1 Then
                mSQL += "Armember='Y', "
            End If
            mSQL += "Arcomments=" & ParamName("Arcomments") & ","
            AddTextParam("Arcomments", TxtArcomments.Text)
            mSQL += "Latitude=" & ParamName("Latitude") & ", "
            AddTextParam("Latitude", TxtLatitude.Text)
            mSQL += "Longitude=" & ParamName("Longitude") & ", "
            AddTextParam("Longitude", TxtLongitude.Text)
            mSQL += "Artaxid=" & ParamName("Artaxid") & ", "
            AddTextParam("Artaxid", TxtArtaxid.Text)
            mSQL += "Arbranchcode=" & ParamName("Arbranchcode") & ","
            ' Branch code and account code are trimmed before saving, while the other text fields
            ' are stored exactly as typed.
            AddTextParam("Arbranchcode", Trim(TxtArbranchcode.Text))
            mSQL += "Acccode=" & ParamName("Acccode") & " "
            AddTextParam("Acccode", Trim(TxtAcccode.Text))
            ' The Arcode parameter is added last because its placeholder comes last in the
            ' statement.
            mSQL += "Where Arcode=" & ParamName("Arcode") & " "
            AddTextParam("Arcode", TxtArcode.Text)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            ' The picture gets its own UPDATE because it needs each provider's binary type: Binary
            ' for OleDb, Image for SQL Server, LongBlob for MySQL. AddTextParam can only send
            ' text. In this update, picture bytes and code are added in the same order as their
            ' names appear in the SQL.
            Select Case myDatabasetype
                Case Is = 0 ' Database Access
                    mSQL = "Update Arcode Set "
                    mSQL += "Arpicture=Arpictures "
                    mSQL += "Where Arcode=Arcodes "
                    myCmd.Parameters.Clear()
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSQL
                        .Connection = myConn
                        ' A newly chosen file wins, using the bytes read earlier. With no file and
                        ' no image shown, the column is set to NULL. Otherwise the bytes already
                        ' held in mBitConvert are written back.
                        If mPathfile.Length > 0 Then
                            .Parameters.Add("Arpictures", myDbType.Binary, myDelBit.Length).Value = myDelBit
                        Else
                            If Picture.Image Is Nothing Then
                                .Parameters.Add("Arpictures", myDbType.Binary).Value = DBNull.Value
                            Else
                                .Parameters.Add("Arpictures", myDbType.Binary, mBitConvert.Length).Value = mBitConvert
                            End If
                        End If

                        .Parameters.Add("Arcodes", myDbType.VarChar, 30).Value = TxtArcode.Text
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                Case Is = 1 ' Database SqlServer
                    mSQL = "Update Arcode Set "
                    mSQL += "Arpicture=@Arpictures "
                    mSQL += "Where Arcode=@Arcodes "
                    myCmd.Parameters.Clear()
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSQL
                        .Connection = myConn
                        If mPathfile.Length > 0 Then
                            .Parameters.Add("@Arpictures", myDbType.Image, myDelBit.Length).Value = myDelBit
                        Else
                            If Picture.Image Is Nothing Then
                                .Parameters.Add("@Arpictures", myDbType.Image).Value = DBNull.Value
                            Else
                                .Parameters.Add("@Arpictures", myDbType.Image, mBitConvert.Length).Value = mBitConvert
                            End If
                        End If

                        .Parameters.Add("@Arcodes", myDbType.VarChar, 30).Value = TxtArcode.Text
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                Case Is = 2 ' Database MySql
                    mSQL = "Update Arcode Set "
                    mSQL += "Arpicture=@Arpictures "
                    mSQL += "Where Arcode=@Arcodes "
                    myCmd.Parameters.Clear()
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSQL
                        .Connection = myConn
                        If mPathfile.Length > 0 Then
                            .Parameters.Add("@Arpictures", myDbType.LongBlob, myDelBit.Length).Value = myDelBit
                        Else
                            If Picture.Image Is Nothing Then
                                .Parameters.Add("@Arpictures", myDbType.LongBlob).Value = DBNull.Value
                            Else
                                .Parameters.Add("@Arpictures", myDbType.LongBlob, mBitConvert.Length).Value = mBitConvert
                            End If

                        End If
                        .Parameters.Add("@Arcodes", myDbType.VarChar, 30).Value = TxtArcode.Text
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
            End Select
            '-------- Add Arphone Table
            myCmd.Parameters.Clear()
            ' Deleting every phone row for the code first means rows removed from the grid
            ' disappear, and kept rows are not duplicated by the inserts below.
            AddTextParam("Arcode", TxtArcode.Text)
            mSQL = "Delete From Arphone "
            mSQL += "Where Arcode=" & ParamName("Arcode")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            ' Cell values are read from the focused row, so the loop walks the grid by moving
            ' focus once per row. A row with a blank phone number is skipped.
            GridView.MoveFirst()
            For i As Integer = 0 To GridView.RowCount - 1
                If Trim(GridView.GetFocusedRowCellValue("Arphoneno")).Length > 0 Then

                    myCmd.Parameters.Clear()
                    mSQL = "Insert Into Arphone(Arcode,Arphonetype,Arphoneno,Arphoneext)"
                    mSQL += " Values (" & ParamName("Arcode") & ","
                    mSQL += ParamName("Arphonetype") & ","
                    mSQL &= ParamName("Arphoneno") & ","
                    mSQL &= ParamName("Arphoneext") & ")"
                    AddTextParam("Arcode", TxtArcode.Text)
                    ' Only the first character of the phone type cell is stored; a cell holding
                    ' "Home" is saved as "H".
                    AddTextParam("Arphonetype", Mid(GridView.GetFocusedRowCellValue("Arphonetype"), 1, 1))
                    AddTextParam("Arphoneno", GridView.GetFocusedRowCellValue("Arphoneno"))
                    AddTextParam("Arphoneext", GridView.GetFocusedRowCellValue("Arphoneext"))
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSQL
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                End If
                GridView.MoveNext()
            Next
            ' Focus is put back on the first row so the grid is left where it started.
            GridView.MoveFirst()
            '----------- Contact
            myCmd.Parameters.Clear()
            ' Contacts are replaced the same way as phones. A row without a contact name is not
            ' inserted.
            AddTextParam("Arcode", TxtArcode.Text)
            mSQL = "Delete From Arcontact "
            mSQL += "Where Arcode=" & ParamName("Arcode")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            GridViewContact.MoveFirst()
            For i As Integer = 0 To GridViewContact.RowCount - 1
                If Trim(GridViewContact.GetFocusedRowCellValue("Arcontactname")).Length > 0 Then
                    myCmd.Parameters.Clear()
                    mSQL = "Insert Into Arcontact(Arcode,Arcontacttitle,Arcontactname,Arcontactposition,Arcontacttel,"
                    mSQL += "Arcontactmail,Arcontactbirthday)"
                    mSQL += "Values (" & ParamName("Arcode") & ","
                    mSQL &= ParamName("Arcontacttitle") & ","
                    mSQL &= ParamName("Arcontactname") & ","
                    mSQL &= ParamName("Arcontactposition") & ","
                    mSQL &= ParamName("Arcontacttel") & ","
                    mSQL &= ParamName("Arcontactmail") & ","
                    mSQL &= ParamName("Arcontactbirthday") & ")"
                    AddTextParam("Arcode", TxtArcode.Text)
                    AddTextParam("Arcontacttitle", GridViewContact.GetFocusedRowCellValue("Arcontacttitle"))
                    AddTextParam("Arcontactname", GridViewContact.GetFocusedRowCellValue("Arcontactname"))
                    AddTextParam("Arcontactposition", GridViewContact.GetFocusedRowCellValue("Arcontactposition"))
                    AddTextParam("Arcontacttel", GridViewContact.GetFocusedRowCellValue("Arcontacttel"))
                    AddTextParam("Arcontactmail", GridViewContact.GetFocusedRowCellValue("Arcontactmail"))
                    AddTextParam("Arcontactbirthday", GridViewContact.GetFocusedRowCellValue("Arcontactbirthday"))
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSQL
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                End If
                GridViewContact.MoveNext()
            Next
            GridViewContact.MoveFirst()
            '----------- Ardoclink
            myCmd.Parameters.Clear()
            ' Document links are replaced the same way. A row whose path is empty is skipped.
            AddTextParam("Arcode", TxtArcode.Text)
            mSQL = "Delete From Ardoclink "
            mSQL += "Where Arcode=" & ParamName("Arcode")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            GridViewArdoclink.MoveFirst()
            For i As Integer = 0 To GridViewArdoclink.RowCount - 1
                If GridViewArdoclink.GetFocusedRowCellValue("Ardoclinkpath").ToString.Length > 0 Then
                    myCmd.Parameters.Clear()
                    mSQL = "Insert Into Ardoclink(Arcode,Ardoclinkitem,Ardoclinkday,Ardoclinkdes,Ardoclinkpath)"
                    mSQL += " Values (" & ParamName("Arcode") & ","
                    mSQL += ParamName("Ardoclinkitem") & ","
                    ' A link without a date keeps its date NULL: the date column takes no empty text.
                    mSQL += If(IsDBNull(GridViewArdoclink.GetFocusedRowCellValue("Ardoclinkday")), "Null", ParamName("Ardoclinkday")) & ","
                    mSQL &= ParamName("Ardoclinkdes") & ","
                    mSQL &= ParamName("Ardoclinkpath") & ")"
                    AddTextParam("Arcode", TxtArcode.Text)
                    ' The item number comes from the grid position, not from a count of saved
                    ' rows. With three rows where the second has no path, the saved items are 1
                    ' and 3.
                    AddTextParam("Ardoclinkitem", i + 1)
                    ' The Ardoclinkday parameter is added only when a date exists. This matches
                    ' the literal Null written into the SQL above and keeps positional binding
                    ' aligned on OleDb.
                    If Not IsDBNull(GridViewArdoclink.GetFocusedRowCellValue("Ardoclinkday")) Then AddTextParam("Ardoclinkday", CheckDate(GridViewArdoclink.GetFocusedRowCellValue("Ardoclinkday")))
                    AddTextParam("Ardoclinkdes", GridViewArdoclink.GetFocusedRowCellValue("Ardoclinkdes"))
                    AddTextParam("Ardoclinkpath", GridViewArdoclink.GetFocusedRowCellValue("Ardoclinkpath"))

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSQL
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                End If
                GridViewArdoclink.MoveNext()
            Next
            GridViewArdoclink.MoveFirst()

            '-------------Armember
            myCmd.Parameters.Clear()
            ' Exactly one membership row is written per save, after the old one is deleted. It is
            ' written whatever Armember value was chosen above.
            AddTextParam("Arcode", TxtArcode.Text)
            mSQL = "Delete From Armember "
            mSQL += "Where Arcode=" & ParamName("Arcode") & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            mSQL = "Insert Into  Armember (Arcode,Memberbeginday,Memberendday,Keepscore,Memberscore,Scorecondition,Promotioncode,Promotiondes,Membercondition1,Membercondition2)"
            myCmd.Parameters.Clear()
            mSQL += " Values( " & ParamName("Arcode") & ", "
            AddTextParam("Arcode", TxtArcode.Text)
            mSQL += ParamName("Memberbeginday") & ", "
            AddTextParam("Memberbeginday", CheckDate(TxtMemberbeginday.DateTime))
            mSQL += ParamName("Memberendday") & ", "
            AddTextParam("Memberendday", CheckDate(TxtMemberendday.DateTime))
            ' Keepscore is written as a literal: index 0 gives 'Y' and index 1 gives 'N'.
            If ComboKeepscore.SelectedIndex = 0 Then
                mSQL += "'" & "Y" & "', "
            ElseIf ComboKeepscore.SelectedIndex = 1 Then
                mSQL += "'" & "N" & "', "
            End If
            ' Member score and score condition are inlined with invariant culture for the same
            ' decimal-separator reason as the credit fields.
            mSQL += "" & Convert.ToString(TxtMemberscore.Value, System.Globalization.CultureInfo.InvariantCulture) & ", "
            mSQL += "" & Convert.ToString(TxtScorecondition.Value, System.Globalization.CultureInfo.InvariantCulture) & ", "
            mSQL += ParamName("Promotioncode") & ", "
            AddTextParam("Promotioncode", TxtPromotioncode.Text)
            mSQL += ParamName("Promotiondes") & ", "
            AddTextParam("Promotiondes", TxtPromotiondes.Text)
            mSQL += ParamName("Membercondition1") & ", "
            AddTextParam("Membercondition1", TxtMembercondition1.Text)
            mSQL += ParamName("Membercondition2") & ") "
            AddTextParam("Membercondition2", TxtMembercondition2.Text)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            myCmd.Parameters.Clear()
            ' EdititemFHD is called while the transaction is still open and before Commit.
            EdititemFHD()
            myTr.Commit()
            myConn.Close()
            GridView.MoveFirst()

            ' The form is cleared only when myClearText is "Y"; otherwise the saved record stays
            ' on screen.
            If myClearText = "Y" Then ClearText()
            mChkrundoc = "N"
        Catch ex As Exception
            ' The user sees mErrorMsg followed by the exception text. The rollback is wrapped in
            ' its own Try so that a failure while rolling back cannot hide that message.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' The form stays in Edit mode, so a code still on screen is updated again by the next
            ' Save; ClearText returns it to Add mode.
            myConn.Close()
        End Try
    End Sub

    Private Function ParamName(ByVal name As String) As String
        If myDatabasetype = 0 Then Return "?"
        Return "@" & name
    End Function

    ''' <summary>
    ''' The parameter is created from the current command, so it always matches the active provider.
    ''' Its name is always "@" plus the name; on OleDb only its position counts.
    ''' </summary>
    Private Sub AddTextParam(ByVal name As String, ByVal value As Object)
        Dim p As IDbDataParameter = myCmd.CreateParameter()
        p.ParameterName = "@" & name
        ' Nothing and DBNull are both stored as an empty string, not NULL. A blank grid cell
        ' therefore saves as "", and the link date handles its NULL separately.
        If value Is Nothing OrElse IsDBNull(value) Then
            p.Value = ""
        Else
            ' Every value is sent as text through CStr, so item number 3 is sent as "3". Dates
            ' from CheckDate are also sent in their string form.
            p.Value = CStr(value)
        End If
        myCmd.Parameters.Add(p)
    End Sub
End Class
