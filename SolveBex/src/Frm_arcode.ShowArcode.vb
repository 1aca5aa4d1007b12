' Loads one customer record, selected by its code, into this form and its detail grids, using the
' provider chosen by myDatabasetype (0 OleDb, 1 SqlClient, 2 MySQL). ShowArcode opens the shared
' myConn once and runs five queries on it in order. The Arcode row fills the text boxes, combos
' and picture, and its group code then drives the Argroupcode lookup. Phone, contact and
' document-link rows are bound to three grids through myAdapter, and the Armember row fills the
' membership fields. Any exception is shown in a message box and the connection is closed.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Drawing.Imaging
Partial Public Class Frm_arcode
    Inherits System.Windows.Forms.Form

    Private Sub ShowArcode(ByVal SeekCode As String)

        ' An empty code returns before any connection is made, so the form keeps whatever it
        ' showed before.
        If SeekCode.Length = 0 Then
            Exit Sub
        End If

        ' The shared fields myConn and myCmd are rebuilt for the selected provider on every call.
        ' Any value other than 0, 1 or 2 leaves the objects these fields already held.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        Dim mString As String = ""
        Dim mDs As DataSet
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' With OleDb the @ name is bound by position rather than by name. That works here
            ' because each query has exactly one parameter.
            mString = "Select * From Arcode Where Arcode=@Arcode"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mString
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Arcode", SeekCode)
                mySqldr = .ExecuteReader()
            End With
            ' Read advances to the first row only, and HasRows then tells whether the code
            ' matched. If there is no match, the caption and every control keep their previous
            ' contents.
            mySqldr.Read()

            Dim mArgroupcode As String = ""
            If mySqldr.HasRows = True Then
                ' Switches the window caption to the Edit text that SetMode builds from mFormtext,
                ' so a found code is treated as an existing record.
                Text = SetMode(mFormtext, "Edit")
                ' A NULL in any of these text columns is shown as an empty text box.
                TxtArcode.Text = mySqldr.Item("Arcode").ToString()
                TxtArtitle.Text = mySqldr.Item("Artitle").ToString()
                TxtArname.Text = mySqldr.Item("Arname").ToString()
                TxtArcallname.Text = mySqldr.Item("Arcallname").ToString()
                ' Unlike the text columns, this value is assigned without ToString. A NULL group
                ' code therefore raises a cast error that the Catch below reports.
                mArgroupcode = mySqldr.Item("Argroupcode")
                TxtAraddr1.Text = mySqldr.Item("Araddr1").ToString()
                TxtAraddr2.Text = mySqldr.Item("Araddr2").ToString()
                TxtArdocaddr1.Text = mySqldr.Item("Ardocaddr1").ToString()
                TxtArdocaddr2.Text = mySqldr.Item("Ardocaddr2").ToString()
                TxtAremail.Text = mySqldr.Item("Aremail").ToString()
                TxtArwebsite.Text = mySqldr.Item("Arwebsite").ToString()
                TxtArbirthday.Text = mySqldr.Item("Arbirthday").ToString()

                ' Each code letter maps to a fixed combo position: N to 0, M to 1, F to 2. Any
                ' other letter leaves the current selection unchanged.
                If mySqldr.Item("Arsex") = "N" Then
                    ComboArsex.SelectedIndex = 0
                ElseIf mySqldr.Item("Arsex") = "M" Then
                    ComboArsex.SelectedIndex = 1
                ElseIf mySqldr.Item("Arsex") = "F" Then
                    ComboArsex.SelectedIndex = 2
                End If

                ' Levels A through F map to indexes 0 through 5, so a stored C selects index 2.
                If mySqldr.Item("Arlevel") = "A" Then
                    ComboArlevel.SelectedIndex = 0
                ElseIf mySqldr.Item("Arlevel") = "B" Then
                    ComboArlevel.SelectedIndex = 1
                ElseIf mySqldr.Item("Arlevel") = "C" Then
                    ComboArlevel.SelectedIndex = 2
                ElseIf mySqldr.Item("Arlevel") = "D" Then
                    ComboArlevel.SelectedIndex = 3
                ElseIf mySqldr.Item("Arlevel") = "E" Then
                    ComboArlevel.SelectedIndex = 4
                ElseIf mySqldr.Item("Arlevel") = "F" Then
                    ComboArlevel.SelectedIndex = 5
                End If

                ' Price types A through E take indexes 0 through 4, and L takes index 5.
                If mySqldr.Item("Arpricetype") = "A" Then
                    ComboArpricetype.SelectedIndex = 0
                ElseIf mySqldr.Item("Arpricetype") = "B" Then
                    ComboArpricetype.SelectedIndex = 1
                ElseIf mySqldr.Item("Arpricetype") = "C" Then
                    ComboArpricetype.SelectedIndex = 2
                ElseIf mySqldr.Item("Arpricetype") = "D" Then
                    ComboArpricetype.SelectedIndex = 3
                ElseIf mySqldr.Item("Arpricetype") = "E" Then
                    ComboArpricetype.SelectedIndex = 4
                ElseIf mySqldr.Item("Arpricetype") = "L" Then
                    ComboArpricetype.SelectedIndex = 5
                End If

                If mySqldr.Item("Armember") = "N" Then
                    ComboArmember.SelectedIndex = 0
                ElseIf mySqldr.Item("Armember") = "Y" Then
                    ComboArmember.SelectedIndex = 1
                End If

                ' Numeric and date controls receive the raw column values, so a NULL here also
                ' ends in the Catch.
                TxtArcreditmoney.Value = mySqldr.Item("Arcreditmoney")
                TxtArcreditday.Value = mySqldr.Item("Arcreditday")
                TxtArcomments.Text = mySqldr.Item("Arcomments").ToString()
                TxtLatitude.Text = mySqldr.Item("Latitude").ToString()
                TxtLongitude.Text = mySqldr.Item("Longitude").ToString()
                TxtArtaxid.Text = mySqldr.Item("Artaxid").ToString()

                TxtArbranchcode.Text = mySqldr.Item("Arbranchcode").ToString()
                TxtAcccode.Text = mySqldr.Item("Acccode").ToString()

                ' The picture column holds bytes that ConvertToImage turns into the displayed
                ' image. The same bytes are also kept in mBitConvert. A NULL clears the picture
                ' box instead of leaving an earlier customer's image.
                If Not IsDBNull(mySqldr.Item("Arpicture")) Then
                    mImmages = mySqldr.Item("Arpicture")
                    mBitConvert = mySqldr.Item("Arpicture")
                    Picture.Image = ConvertToImage(mImmages)
                Else
                    Picture.Image = Nothing
                End If

            End If
            ' The reader must be closed before myCmd runs again, because SqlClient (without MARS)
            ' and MySQL allow only one open reader per connection.
            mySqldr.Close()

            mString = "Select * From Argroupcode Where Argroupcode=@Argroupcode"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mString
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Argroupcode", mArgroupcode)
                mySqldr = .ExecuteReader()
            End With

            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' The combo shows the code and description joined by " = ", so group G1 with
                ' description Wholesale displays "G1 = Wholesale". No match blanks the combo.
                ComboArgroupcode.Text = mySqldr.Item("Argroupcode") & " = " & mySqldr.Item("Argroupdes")
            Else
                ComboArgroupcode.Text = ""
            End If
            mySqldr.Close()

            ' Each grid gets a new adapter whose own command carries the @Arcode parameter,
            ' separate from myCmd. Fill leaves an already open connection open, so myConn stays
            ' usable for the later queries.
            mString = "Select * From Arphone Where Arcode= @Arcode"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mString, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mString, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mString, myConn)
            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue("@Arcode", SeekCode)

            ' A fresh DataSet per grid keeps the three tables independent. Each grid's DataSource
            ' then holds its own table.
            mDs = New DataSet
            myAdapter.Fill(mDs, "Arphone")
            Me.GridControl.DataSource = mDs.Tables("Arphone")

            mString = "Select * From Arcontact Where Arcode= @Arcode"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mString, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mString, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mString, myConn)
            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue("@Arcode", SeekCode)

            mDs = New DataSet
            myAdapter.Fill(mDs, "Arcontact")
            Me.GridControlContact.DataSource = mDs.Tables("Arcontact")

            mString = "Select * From Ardoclink Where Arcode= @Arcode"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mString, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mString, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mString, myConn)
            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue("@Arcode", SeekCode)

            mDs = New DataSet
            myAdapter.Fill(mDs, "Ardoclink")
            Me.GridControlArdoclink.DataSource = mDs.Tables("Ardoclink")


            ' Membership details come from a separate Armember table keyed by the same customer
            ' code. Only its first row is used.
            mString = "Select * From Armember Where Arcode=@Arcode"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mString
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Arcode", SeekCode)
                mySqldr = .ExecuteReader()
            End With

            mySqldr.Read()
            If mySqldr.HasRows = True Then
                TxtMemberbeginday.DateTime = mySqldr.Item("Memberbeginday")
                TxtMemberendday.DateTime = mySqldr.Item("Memberendday")
                ' The Keepscore order is the reverse of Armember above: Y selects index 0 and N
                ' selects index 1.
                If mySqldr.Item("Keepscore") = "Y" Then
                    ComboKeepscore.SelectedIndex = 0
                ElseIf mySqldr.Item("Keepscore") = "N" Then
                    ComboKeepscore.SelectedIndex = 1
                End If
                TxtMemberscore.Value = mySqldr.Item("Memberscore")
                TxtScorecondition.Value = mySqldr.Item("Scorecondition")
                ' These strings are assigned without ToString, so a NULL promotion or condition
                ' column raises an error caught below.
                TxtPromotioncode.Text = mySqldr.Item("Promotioncode")
                TxtPromotiondes.Text = mySqldr.Item("Promotiondes")
                TxtMembercondition1.Text = mySqldr.Item("Membercondition1")
                TxtMembercondition2.Text = mySqldr.Item("Membercondition2")
            End If
            mySqldr.Close()

            ' The connection is closed only after all five queries, because every step above
            ' shares it.
            myConn.Close()

        Catch ex As Exception
            ' mErrorMsg is prefixed to the exception text. Closing here releases the connection
            ' whichever query failed.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()

        End Try

    End Sub

End Class
