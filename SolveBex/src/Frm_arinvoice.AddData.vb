' Saves a new receivable invoice after the user confirms. It opens a fresh connection of the
' configured kind (0 OleDb, 1 SQL Server, 2 MySQL) and starts one read-committed transaction that
' every later statement joins through the shared myConn, myCmd and myTr. In that transaction it
' may take the next document number from the Docno table, rejects a number that already exists,
' inserts the head row, then for each grid row inserts a detail row and stamps matching Arcard
' rows with the invoice number. SqlText and SqlNumber turn values into literals that are spliced
' straight into the SQL text. The commit comes only after all inserts and AdditemFHD succeed;
' otherwise a rollback is attempted.
Imports MySql.Data.MySqlClient
Partial Public Class Frm_arinvoice
    Inherits System.Windows.Forms.Form

#Region "Declare Variable"
#End Region

#Region "Add Record"
    ''' <summary>
    ''' Nothing or DBNull becomes an empty string and single quotes are doubled. For database type
    ''' 2, backslashes are doubled as well, because MySQL reads a backslash as an escape inside
    ''' string literals; there O'Neil\A becomes O''Neil\\A.
    ''' </summary>
    Private Function SqlText(ByVal Value As Object) As String
        Dim Txt As String = ""
        If Value IsNot Nothing AndAlso Not IsDBNull(Value) Then Txt = CStr(Value)
        If myDatabasetype = 2 Then Txt = Txt.Replace("\", "\\")
        Return Txt.Replace("'", "''")
    End Function

    ''' <summary>
    ''' The invariant culture always writes a dot as the decimal separator, so 1234.5 stays 1234.5
    ''' whatever the user's locale. A value that cannot convert to Decimal throws, which AddData's
    ''' Catch turns into a rollback.
    ''' </summary>
    Private Function SqlNumber(ByVal Value As Object) As String
        Dim Inv As System.Globalization.CultureInfo = System.Globalization.CultureInfo.InvariantCulture
        Return Convert.ToDecimal(Value, Inv).ToString(Inv)
    End Function

    Private Sub AddData()
        If mCanadd = "N" Then Exit Sub
        Dim Str As String = ""
        Dim DrDup As OleDb.OleDbDataReader
        Dim TrDup As OleDb.OleDbTransaction
        Dim sqlDrDup As SqlClient.SqlDataReader
        Dim sqlTrDup As SqlClient.SqlTransaction
        Dim mysqlDrDup As MySql.Data.MySqlClient.MySqlDataReader
        Dim mysqlTrDup As MySql.Data.MySqlClient.MySqlTransaction
        Dim i, j As Integer
        ' This check runs before auto-numbering, so the box must hold some text even when a
        ' generated number will replace it.
        If TxtDocno.Text.Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' Only the provider classes differ by kind; all later steps work through the shared myConn
        ' and myCmd.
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
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
                myDbType = New MySqlDbType
        End Select
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            ' A number is drawn only when both flags are "Y". mChkrundoc is set back to "N" only
            ' after a successful commit, so a failed save draws again on retry.
            If myRunDoc = "Y" Then
                If mChkrundoc = "Y" Then
                    ' Locks the branch row first, so only one save at a time reads and bumps the run.
                    Str = "Update Docno Set Arinvoicedocrun=Arinvoicedocrun Where BranchNo = " & If(myDatabasetype = 0, "?", "@BranchNo")
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = Str
                        .Connection = myConn
                        .Transaction = myTr
                        ' OleDb binds the "?" marker by position, so the parameter name matters
                        ' only for the other two providers.
                        .Parameters.AddWithValue("@BranchNo", myBranchNo)
                        .ExecuteNonQuery()
                        .Parameters.Clear()
                    End With
                    Str = "Select * From Docno Where BranchNo = '" & SqlText(myBranchNo) & "'"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = Str
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader()
                    End With
                    ' Read is called before HasRows is tested. If the branch has no Docno row, the
                    ' run is untouched and TxtDocno keeps the user's text.
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If myWorkBranch = "Y" Then
                            ' With ref INV, branch 01 and a stored run of 41, the number is INV01-
                            ' followed by RunDigit(42). Without the branch flag it is INV followed
                            ' by RunDigit(42).
                            TxtDocno.Text = Trim(mySqldr.Item("Arinvoicedocref")) & Trim(myBranchNo) & "-" & RunDigit(mySqldr.Item("Arinvoicedocrun") + 1)
                        Else
                            TxtDocno.Text = Trim(mySqldr.Item("Arinvoicedocref")) & RunDigit(mySqldr.Item("Arinvoicedocrun") + 1)
                        End If
                        ' The stored run advances by exactly one, matching the number just shown.
                        i = mySqldr.Item("Arinvoicedocrun")
                        i += 1
                        mySqldr.Close()
                        Str = "Update Docno Set Arinvoicedocrun=" & i & " Where BranchNo = '" & SqlText(myBranchNo) & "'"
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = Str
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                    End If
                    mySqldr.Close()
                End If
            End If
            ' The duplicate check runs inside the same transaction, so it also sees the number
            ' just generated.
            Str = "Select * From Arinvoicehead Where Docno='" & SqlText(TxtDocno.Text) & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Str
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' Leaving here passes through Finally, which closes the connection without
                ' committing.
                MessageBox.Show(mDupMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            mySqldr.Close()
            ' Text fields are quoted, dates go through CheckDate, and Totalall is written unquoted
            ' as a number. The column list and the value list must stay in the same order.
            Str = "Insert Into Arinvoicehead (Docno,Docday,Docdateline,Arcode,Artitle,Arname," _
            & "Araddr1,Araddr2,Aremail,Artel,Arfax,Artaxid,Arbranchcode,Totalall,Usercode,Comments,BranchNo)" _
            & "Values ('" & SqlText(TxtDocno.Text) & "'," _
            & "'" & CheckDate(TxtDocday.DateTime) & "'," _
            & "'" & CheckDate(TxtDocdateline.DateTime) & "'," _
            & "'" & SqlText(TxtArcode.Text) & "'," _
            & "'" & SqlText(TxtArtitle.Text) & "'," _
            & "'" & SqlText(TxtArname.Text) & "'," _
            & "'" & SqlText(TxtAraddr1.Text) & "'," _
            & "'" & SqlText(TxtAraddr2.Text) & "'," _
            & "'" & SqlText(TxtAremail.Text) & "'," _
            & "'" & SqlText(TxtArtel.Text) & "'," _
            & "'" & SqlText(TxtArfax.Text) & "'," _
            & "'" & SqlText(TxtArtaxid.Text) & "'," _
            & "'" & SqlText(TxtArbranchcode.Text) & "'," _
            & "" & SqlNumber(TxtTotalall.Value) & ","
            Str = Str _
            & "'" & SqlText(myUserCode) & "'," _
            & "'" & SqlText(TxtComments.Text) & "'," _
            & "'" & SqlText(myBranchNo) & "')"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Str
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            ' GetFocusedRowCellValue reads only the focused row, so MoveFirst here and MoveNext at
            ' the end of each pass give one detail insert per grid row, in display order.
            GridView.MoveFirst()
            For j = 0 To GridView.RowCount - 1
                Str = "Insert Into Arinvoicedetail " _
                & "(Docno,Item,Days,Times,Refdoc,Taxdoc,Dateline,Part,Totalmoney,Totalpayment,Totalreduce,Totaladd,Totalcredit) " _
                & "Values ('" & SqlText(TxtDocno.Text) & "',"
                Str = Str _
                & "" & SqlNumber(GridView.GetFocusedRowCellValue("Item")) & "," _
                & "'" & CheckDate(GridView.GetFocusedRowCellValue("Days")) & "'," _
                & "'" & SqlText(GridView.GetFocusedRowCellValue("Times")) & "'," _
                & "'" & SqlText(GridView.GetFocusedRowCellValue("Refdoc")) & "'," _
                & "'" & SqlText(GridView.GetFocusedRowCellValue("Taxdoc")) & "'," _
                & "'" & CheckDate(GridView.GetFocusedRowCellValue("Dateline")) & "'," _
                & "'" & SqlText(GridView.GetFocusedRowCellValue("Part")) & "'," _
                & "" & SqlNumber(GridView.GetFocusedRowCellValue("Totalmoney")) & "," _
                & "" & SqlNumber(GridView.GetFocusedRowCellValue("Totalpayment")) & "," _
                & "" & SqlNumber(GridView.GetFocusedRowCellValue("Totalreduce")) & "," _
                & "" & SqlNumber(GridView.GetFocusedRowCellValue("Totaladd")) & "," _
                & "" & SqlNumber(GridView.GetFocusedRowCellValue("Totalcredit")) & ")"
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = Str
                    .Connection = myConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With
                'update ar card
                Str = " Update Arcard Set Refarinvoice='" & SqlText(TxtDocno.Text) & "'  "
                ' The Refdoc<>'' guard keeps a row with a blank Refdoc from stamping every Arcard
                ' row whose Refdoc is also blank.
                Str = Str & " Where Refdoc='" & SqlText(GridView.GetFocusedRowCellValue("Refdoc")) & "' And Refdoc<>'' "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = Str
                    .Connection = myConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With
                GridView.MoveNext()
            Next
            ' Focus goes back to the first row before AdditemFHD runs inside the still-open
            ' transaction.
            GridView.MoveFirst()
            AdditemFHD()
            ' Commit happens only here, so the number bump, the head, the details and the Arcard
            ' stamps are kept together or not at all.
            myTr.Commit()
            myConn.Close()
            If myClearText = "Y" Then ClearText()
            mChkrundoc = "N"
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Errors from the rollback itself are swallowed, so the user sees only the first
            ' error.
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' Finally runs on every path, including the duplicate exit. It resets the caption to
            ' Add mode and closes the connection.
            Me.Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try
    End Sub
#End Region
End Class
