' Saves a new stock item from this form into the database chosen by myDatabasetype, where 0 means
' OleDb, 1 SqlClient and 2 MySQL. AddData first checks the inputs and asks the user to confirm. It
' then opens one ReadCommitted transaction for all of its writes: it can assign a running item
' code, inserts the Stcodemain row, stores the picture, and adds one Stcodecount row per filled
' unit row and one Stdoclink row per linked document. After AdditemFHD it commits. EscapeSqlText
' and SqlNumber format the values that are written straight into the SQL text.
Imports MySql.Data.MySqlClient
Imports System.IO
Imports System.Drawing.Imaging
Imports System.Data.SqlClient
Imports System.Management

Partial Public Class Frm_stcode
    Inherits Form

    ''' <summary>
    ''' Exits quietly when adding is disabled. Each failed check shows a warning and returns before
    ''' any connection is opened, so no rollback is needed at this stage.
    ''' </summary>
    Private Sub AddData()
        If mCanadd = "N" Then
            Exit Sub
        End If
        If Trim(TxtStcode.Text).Length = 0 Then
            MessageBox.Show(mWarningPDMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If Trim(TxtStcount.Text).Length = 0 Then
            MessageBox.Show(mWarningCountMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If Trim(ComboStgroupcode.Text).Length = 0 Then
            MessageBox.Show(mWarningPDgroupMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' An empty unit grid uses the same warning as an empty count field. Below, at least one
        ' row must also have a non-blank Usecount.
        If GridView.RowCount = 0 Then
            MessageBox.Show(mWarningCountMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If


        ' The grid is read through its focused row, so the loop moves the focus rather than
        ' indexing rows. It resets to the first row afterwards because later code relies on
        ' starting there.
        GridView.MoveFirst()

        Dim chkexists As Boolean = False
        For J = 0 To GridView.RowCount - 1
            If Trim(GridView.GetFocusedRowCellValue("Usecount")).Length > 0 Then
                chkexists = True
                Exit For
            End If
            GridView.MoveNext()
        Next

        GridView.MoveFirst()
        If chkexists = False Then
            MessageBox.Show(mWarningCountMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' A non-empty mCheckBarcode after CheckBarcode("A") is reported as a duplicate barcode. It
        ' is then reset so a leftover value cannot block the next attempt.
        CheckBarcode("A")
        If Trim(mCheckBarcode).Length > 0 Then
            MessageBox.Show(mDupMsg & " Barcode : " & mCheckBarcode, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            mCheckBarcode = ""
            Exit Sub
        End If
        If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' A cut type whose text starts with "N" forces the first Stminus option before the value
        ' is saved.
        If Mid(ComboCuttype.Text, 1, 1) = "N" Then
            ComboStminus.SelectedIndex = 0
        End If

        '**********************************************************
        'บันทึกฐานข้อมูลรายการสินค้า
        '**********************************************************
        Select Case myDatabasetype
            ' The connection, command and parameter type enum are created to match the provider.
            ' The picture update further down relies on myDbType having the matching provider
            ' enum.
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
                myDbType = New OleDb.OleDbType
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
                myDbType = New SqlDbType
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
                myDbType = New MySqlDbType
        End Select
        Dim StrSql As String = ""
        Dim dradd As OleDb.OleDbDataReader
        Dim MyTraadd As OleDb.OleDbTransaction
        Dim drSQLadd As SqlClient.SqlDataReader
        Dim MyTraSQLadd As SqlClient.SqlTransaction
        Dim dradd41 As MySqlDataReader
        Dim MyTraadd41 As MySqlTransaction
        Dim I As Integer
        Dim XSaleacc As String
        Dim Xbuyacc As String
        Dim XStdcost As Decimal
        Dim XStcode As Integer

        Try
            ' The connection is closed before a new ConnectionString is set, because ADO.NET does
            ' not allow changing it on an open connection.
            If myConn.State = ConnectionState.Open Then
                myConn.Close()
            End If
            myConn.ConnectionString = myStrConn
            myConn.Open()
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            ' Automatic numbering replaces the typed item code. With a branch-style code the
            ' result is Stcoderef, then "00-", then RunDigit(Stcoderun + 1); otherwise the "00-"
            ' is left out. For example, if Stcoderun is 41, the code ends with RunDigit(42) and
            ' Docno is updated to 42 inside the same transaction. Because the update is in the
            ' transaction, the counter only advances if the whole save commits.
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
                    If mySqldr.HasRows = True Then
                        If myWorkBranch = "Y" Then
                            TxtStcode.Text = Trim(mySqldr.Item("Stcoderef")) & "00-" & RunDigit(mySqldr.Item("Stcoderun") + 1)
                        Else
                            TxtStcode.Text = Trim(mySqldr.Item("Stcoderef")) & RunDigit(mySqldr.Item("Stcoderun") + 1)
                        End If
                        XStcode = mySqldr.Item("Stcoderun")
                        XStcode = XStcode + 1
                        mySqldr.Close()
                        ' There is no WHERE clause, so every Docno row gets the new counter.
                        StrSql = "Update Docno Set Stcoderun=" & XStcode & ""
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = StrSql
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                    End If
                    mySqldr.Close()
                End If
            End If
            ' The duplicate check runs after numbering so that a generated code is checked too. On
            ' a hit the method returns before Commit, so the counter update is not saved. Finally
            ' still runs on this Exit Sub.
            StrSql = "Select * From  Stcodemain Where Stcode='" & EscapeSqlText(TxtStcode.Text) & "'"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = StrSql
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()

            If mySqldr.HasRows = True Then
                MessageBox.Show(mDupMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            mySqldr.Close()

            XSaleacc = TxtSaleacc.Text
            Xbuyacc = TxtBuyacc.Text

            ' With account link mode "2", the sale and purchase accounts come from the item's
            ' group row. If no group row is found, the values typed on the form are kept.
            If myLinkaccount = "2" Then
                StrSql = "Select * From  Stgroupcode Where Stgroupcode='" & EscapeSqlText(GetStgroupcode()) & "'"
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = StrSql
                    .Connection = myConn
                    .Transaction = myTr
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    XSaleacc = mySqldr.Item("Saleacc")
                    Xbuyacc = mySqldr.Item("Buyacc")
                End If
                mySqldr.Close()
            End If

            Dim xPic() As Byte
            ' xPic is filled only when a picture file path is set. The picture update reads it
            ' under the same condition, so it is never used unassigned.
            If Trim(mPathfile).Length > 0 Then
                xPic = File.ReadAllBytes(mPathfile)
            End If

            ' Cost type "4" forces SNtype index 2 and Stminus index 1 before the insert, so the
            ' stored values follow the cost type rather than the user's choice. With SNtype at
            ' index 2, the S/N branch in the unit loop cannot apply.
            If Mid(ComboCosttype.Text, 1, 1) = "4" Then
                ComboSNtype.SelectedIndex = 2
                ComboStminus.SelectedIndex = 1
            End If

            ' Text values are quoted and passed through EscapeSqlText. Stdcost and Expdate are
            ' written unquoted, while Minquan and Maxquan are quoted. Stbarcode is inserted empty.
            StrSql = "Insert Into  Stcodemain (Stcode,Stbarcode,Stdes,Stgroupcode,Minquan,Maxquan,Cuttype,Costtype,Stdcost,Stcount,"
            StrSql = StrSql & " Locationmain,Expdate,Brandcode, Colorcode,Classcode,Stmodel,Stsize,SNtype,Stminus,Stcomments,Stdayprocess,Saleacc,Buyacc,Vatcalc) "
            StrSql = StrSql & " Values( '" & EscapeSqlText(TxtStcode.Text) & "', "
            StrSql = StrSql & "'', "
            StrSql = StrSql & "'" & EscapeSqlText(TxtStdes.Text) & "', "
            StrSql = StrSql & "'" & EscapeSqlText(GetStgroupcode()) & "', "
            StrSql = StrSql & "'" & TxtMinquan.Value & "', "
            StrSql = StrSql & "'" & TxtMaxquan.Value & "', "
            StrSql = StrSql & "'" & Mid(ComboCuttype.Text, 1, 1) & "', "
            StrSql = StrSql & "'" & Mid(ComboCosttype.Text, 1, 1) & "', "
            StrSql = StrSql & "" & TxtStdcost.Value & ", "
            StrSql = StrSql & "'" & EscapeSqlText(TxtStcount.Text) & "', "
            StrSql = StrSql & "'" & EscapeSqlText(GetLocationcode()) & "', "
            StrSql = StrSql & "" & TxtExpdate.Value & ", "
            StrSql = StrSql & "'" & EscapeSqlText(GetBrandcode()) & "', "
            StrSql = StrSql & "'" & EscapeSqlText(GetColorcode()) & "', "
            StrSql = StrSql & "'" & EscapeSqlText(GetClasscode()) & "', "
            StrSql = StrSql & "'" & EscapeSqlText(TxtStmodel.Text) & "', "
            StrSql = StrSql & "'" & EscapeSqlText(TxtStsize.Text) & "', "
            StrSql = StrSql & "'" & Mid(ComboSNtype.Text, 1, 1) & "', "
            StrSql = StrSql & "'" & Mid(ComboStminus.Text, 1, 1) & "', "
            StrSql = StrSql & "'" & EscapeSqlText(TxtStcomments.Text) & "',"
            StrSql = StrSql & "'" & CheckDate(myStdayprocess) & "',"
            StrSql = StrSql & "'" & EscapeSqlText(XSaleacc) & "',"
            StrSql = StrSql & "'" & EscapeSqlText(Xbuyacc) & "',"
            ' The stored Vatcalc is the opposite of the checkbox: checked saves 'N' and unchecked
            ' saves 'Y'.
            If CheckBoxVatcalc.Checked = True Then
                StrSql = StrSql & "'N')"
            Else
                StrSql = StrSql & "'Y')"
            End If

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = StrSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With


            ' The picture is written in a second statement because binary data cannot be
            ' concatenated into the SQL text. The source is chosen in this order: the selected
            ' file's bytes, then mBitConvert when the picture box shows an image, else DBNull. The
            ' column type is Binary, Image or LongBlob depending on the provider.
            Select Case myDatabasetype
                Case 0
                    ' For OleDb the parameters are added in the order the placeholders appear: the
                    ' picture first, then the code.
                    StrSql = "Update Stcodemain Set "
                    StrSql = StrSql & "Stpicture=Stpictures "
                    StrSql = StrSql & "Where Stcode=Stcodes "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = StrSql
                        .Connection = myConn
                        If mPathfile.Length > 0 Then
                            .Parameters.Add("Stpictures", myDbType.Binary, xPic.Length).Value = xPic
                        Else

                            If Picture.Image Is Nothing Then
                                .Parameters.Add("Stpictures", myDbType.Binary).Value = DBNull.Value
                            Else
                                .Parameters.Add("Stpictures", myDbType.Binary, mBitConvert.Length).Value = mBitConvert
                            End If

                        End If
                        .Parameters.Add("Stcodes", myDbType.VarChar, 30).Value = TxtStcode.Text
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                Case 1
                    StrSql = "Update Stcodemain Set "
                    StrSql = StrSql & "Stpicture=@Stpictures "
                    ' For SqlClient only the picture is a parameter; the code is written into the
                    ' SQL as an escaped literal.
                    StrSql = StrSql & "Where Stcode='" & EscapeSqlText(TxtStcode.Text) & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = StrSql
                        .Connection = myConn
                        If mPathfile.Length > 0 Then
                            .Parameters.Add("@Stpictures", myDbType.Image, xPic.Length).Value = xPic
                        Else

                            If Picture.Image Is Nothing Then
                                .Parameters.Add("@Stpictures", myDbType.Image).Value = DBNull.Value
                            Else
                                .Parameters.Add("@Stpictures", myDbType.Image, mBitConvert.Length).Value = mBitConvert
                            End If

                        End If
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                Case 2
                    StrSql = "Update Stcodemain Set "
                    StrSql = StrSql & "Stpicture=@Stpictures "
                    StrSql = StrSql & "Where Stcode=@Stcodes "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = StrSql
                        .Connection = myConn
                        If mPathfile.Length > 0 Then
                            .Parameters.Add("@Stpictures", myDbType.LongBlob, xPic.Length).Value = xPic
                        Else

                            If Picture.Image Is Nothing Then
                                .Parameters.Add("@Stpictures", myDbType.LongBlob).Value = DBNull.Value
                            Else
                                .Parameters.Add("@Stpictures", myDbType.LongBlob, mBitConvert.Length).Value = mBitConvert
                            End If

                        End If
                        .Parameters.Add("@Stcodes", myDbType.VarChar, 30).Value = TxtStcode.Text
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
            End Select

            GridView.MoveFirst()
            ' Stitem is the grid row number plus one, so skipped blank rows leave gaps. For
            ' example, if rows 1 and 3 are filled, they are saved as items 1 and 3. Item 1 always
            ' gets Stcut 1, whatever the grid shows.
            For I = 0 To GridView.RowCount - 1
                XStdcost = 0.00
                If Trim(GridView.GetFocusedRowCellValue("Usecount")).Length > 0 Then

                    ' For the S/N type every saved row gets Stcut 1, and the loop stops at the
                    ' first filled row after row 0. At most the first grid row is therefore saved.
                    If ComboSNtype.SelectedIndex = 1 Then  'ประเภท S/N
                        XStdcost = 1
                        If I > 0 Then
                            Exit For
                        End If
                    Else
                        XStdcost = GridView.GetFocusedRowCellValue("Stcut")
                    End If
                    StrSql = "Insert Into Stcodecount(Stcode,Stitem,Usecount,Stcut,PriceA,PriceB,PriceC,PriceD,PriceE,Barcodeitem)"
                    StrSql = StrSql & "Values ('" & EscapeSqlText(TxtStcode.Text) & "',"
                    StrSql = StrSql & "" & I + 1 & ","
                    StrSql = StrSql & "'" & EscapeSqlText(GridView.GetFocusedRowCellValue("Usecount")) & "',"
                    If I + 1 = 1 Then
                        XStdcost = 1
                    End If
                    StrSql = StrSql & "" & XStdcost & ","
                    ' Price cells go through SqlNumber, so a blank price is saved as 0 and
                    ' decimals use a dot.
                    StrSql = StrSql & "" & SqlNumber(GridView.GetFocusedRowCellValue("PriceA")) & ","
                    StrSql = StrSql & "" & SqlNumber(GridView.GetFocusedRowCellValue("PriceB")) & ","
                    StrSql = StrSql & "" & SqlNumber(GridView.GetFocusedRowCellValue("PriceC")) & ","
                    StrSql = StrSql & "" & SqlNumber(GridView.GetFocusedRowCellValue("PriceD")) & ","
                    StrSql = StrSql & "" & SqlNumber(GridView.GetFocusedRowCellValue("PriceE")) & ","
                    StrSql = StrSql & "'" & EscapeSqlText(GridView.GetFocusedRowCellValue("Barcodeitem")) & "')"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = StrSql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                End If
                ' Cost type "4" ends the loop after the first row, whether or not that row was
                ' filled.
                If Mid(ComboCosttype.Text, 1, 1) = "4" Then
                    Exit For
                End If
                GridView.MoveNext()
            Next
            GridView.MoveFirst()

            GridViewStdoclink.MoveFirst()
            ' Only rows with a non-blank path are inserted. Stdoclinkitem is the row number plus
            ' one, and the day is formatted by CheckDate.
            For I = 0 To GridViewStdoclink.RowCount - 1
                If Trim(GridViewStdoclink.GetFocusedRowCellValue("Stdoclinkpath")).Length > 0 Then

                    StrSql = "Insert Into Stdoclink(Stcode,Stdoclinkitem,Stdoclinkday,Stdoclinkdes,Stdoclinkpath)"
                    StrSql = StrSql & "Values ('" & EscapeSqlText(TxtStcode.Text) & "',"
                    StrSql = StrSql & "" & I + 1 & ","
                    StrSql = StrSql & "'" & CheckDate(GridViewStdoclink.GetFocusedRowCellValue("Stdoclinkday")) & "',"
                    StrSql = StrSql & "'" & EscapeSqlText(GridViewStdoclink.GetFocusedRowCellValue("Stdoclinkdes")) & "',"
                    ' Both branches escape the path the same way. On MySQL, EscapeSqlText also
                    ' doubles the backslashes, which Windows paths contain.
                    If myDatabasetype = 2 Then
                        Dim strx As String
                        strx = EscapeSqlText(GridViewStdoclink.GetFocusedRowCellValue("Stdoclinkpath"))
                        StrSql = StrSql & "'" & strx & "')"
                    Else
                        StrSql = StrSql & "'" & EscapeSqlText(GridViewStdoclink.GetFocusedRowCellValue("Stdoclinkpath")) & "')"
                    End If
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = StrSql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                End If
                GridViewStdoclink.MoveNext()
            Next
            GridViewStdoclink.MoveFirst()

            ' AdditemFHD runs before Commit, so if it throws, the whole item save is rolled back.
            AdditemFHD()

            myTr.Commit()
            myConn.Close()
            If myClearText = "Y" Then
                ClearText()
            End If

            ' The numbering flag is cleared only after a successful save. A later add therefore
            ' keeps the typed code unless the flag is set to "Y" again.
            mChkrundoc = "N"

        Catch ex As Exception
            ' Any failure shows the error and rolls back. A failure of the rollback itself is
            ' swallowed so that Finally still runs.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Try
                myTr.Rollback()
            Catch

            End Try
        Finally
            ' The form title is returned to add mode and the connection is closed on every path
            ' through the Try, including the duplicate-code exit.
            Me.Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Nothing and DBNull become an empty string. Single quotes are doubled for every provider, so
    ''' O'Neil becomes O''Neil. Only for MySQL, where a backslash escapes the next character,
    ''' backslashes are doubled first, so C:\a becomes C:\\a. The caller adds the surrounding
    ''' quotes.
    ''' </summary>
    Private Function EscapeSqlText(ByVal value As Object) As String
        Dim s As String = ""
        If value IsNot Nothing AndAlso Not IsDBNull(value) Then
            s = CStr(value)
        End If
        If myDatabasetype = 2 Then
            s = Replace(s, "\", "\\")
        End If
        Return Replace(s, "'", "''")
    End Function

    ''' <summary>
    ''' Returns an unquoted numeric literal for the Stcodecount insert. A value of Nothing also
    ''' concatenates to an empty string and therefore gives "0".
    ''' </summary>
    Private Function SqlNumber(ByVal value As Object) As String
        ' An empty numeric cell is saved as 0, the column's default.
        If ("" & value).Length = 0 Then Return "0"
        ' A decimal is written with a dot whatever the machine's locale, as SQL reads it.
        Return Convert.ToString(value, System.Globalization.CultureInfo.InvariantCulture)
    End Function
End Class
