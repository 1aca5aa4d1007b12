' Keeps a payment document in step with the accounting database and with the in-memory cash table.
' RemoveFromAccount deletes the document's unposted journal header and its detail rows in one
' transaction, and uses SetDocParameters to bind the document keys on each keyed command.
' SetDsTemp loads GJtempdetail rows into mDsTemp through a data adapter. AddCash makes sure
' View_cash in myDsCash has a cash row for the document that matches the net pay. The accounting
' methods pick their provider from myDatabasetype (0 OleDb, 1 SqlClient, 2 MySQL) and reassign the
' shared form-level myAccConn, myCmd, myTr and mySqldr on each call.
Imports MySql.Data
Imports MySql.Data.MySqlClient


Partial Public Class Frm_appay
    Inherits System.Windows.Forms.Form

#Region "Member Variables"

#End Region


#Region "Method"
    ''' <summary>
    ''' Replaces any earlier parameters on cmd with two: the document number from TxtDocno first,
    ''' then mSourcedoc. The order matters because OleDb ignores the names and binds its '?' markers
    ''' by position, and Refdoc comes before Sourcedoc in the SQL. For SqlClient and MySQL, the
    ''' names passed in must match the placeholders.
    ''' </summary>
    Private Sub SetDocParameters(ByVal cmd As Object, ByVal refParam As String, ByVal srcParam As String)
        cmd.Parameters.Clear()
        Dim mParam As Object = cmd.CreateParameter()
        mParam.ParameterName = refParam
        mParam.Value = TxtDocno.Text
        cmd.Parameters.Add(mParam)
        mParam = cmd.CreateParameter()
        mParam.ParameterName = srcParam
        mParam.Value = mSourcedoc
        cmd.Parameters.Add(mParam)
    End Sub

    ''' <summary>
    ''' Returns True only when a journal header with Postdata "N" was found, deleted together with
    ''' its details, and committed. It returns False when linking is off, when no header matches,
    ''' when the header is posted, or when any step fails.
    ''' </summary>
    Private Function RemoveFromAccount() As Boolean
        Dim mRemoved As Boolean = False
        'ถ้าเชื่อมบัญชีจะไปลบในบัญชี
        If (myModule.myLinkaccount = "0") Or (myModule.myAccStrConn = "N") Then Return mRemoved
        Select Case myDatabasetype
            Case 0
                myAccConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myAccConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myAccConn = New MySqlClient.MySqlConnection
                myCmd = New MySqlClient.MySqlCommand
        End Select

        Dim mSQL As String = ""
        Dim j As Integer
        Dim mPostdata As String
        Dim mId As Integer
        Dim mRefParam As String = "@Refdoc"
        Dim mSrcParam As String = "@Sourcedoc"
        ' OleDb takes positional '?' markers, so both placeholders become '?'. The other providers
        ' keep the named markers.
        If myDatabasetype = 0 Then
            mRefParam = "?"
            mSrcParam = "?"
        End If
        Try
            With myAccConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myAccStrConn
                .Open()
            End With
            ' The lookup and both deletes share this transaction, so a failure after the header
            ' delete is undone by the rollback.
            myTr = myAccConn.BeginTransaction(IsolationLevel.ReadCommitted)

            mPostdata = "Y"
            mId = 0
            mSQL = "Select * From GJtemphead Where Refdoc = " & mRefParam & " And Sourcedoc = " & mSrcParam & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myAccConn
                .Transaction = myTr
                SetDocParameters(myCmd, "@Refdoc", "@Sourcedoc")
                mySqldr = .ExecuteReader
            End With

            ' Only the first matching header is read. With no match, HasRows is False and
            ' mPostdata stays "Y", so nothing is deleted.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mPostdata = mySqldr.Item("Postdata")
                mId = mySqldr.Item("ID")
            End If
            ' The reader is closed before the same connection runs the delete commands.
            mySqldr.Close()

            If mPostdata = "N" Then
                mSQL = "Delete From  GJtemphead Where Refdoc = " & mRefParam & " And Sourcedoc = " & mSrcParam & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSQL
                    .Connection = myAccConn
                    .Transaction = myTr
                    SetDocParameters(myCmd, "@Refdoc", "@Sourcedoc")
                    .ExecuteNonQuery()
                End With

                ' mId is an Integer read from the header, so it is joined straight into the SQL.
                ' Parameters.Clear below drops the two document parameters, which this statement
                ' has no placeholders for.
                mSQL = "Delete From  GJtempdetail Where ID = " & mId & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSQL
                    .Connection = myAccConn
                    .Transaction = myTr
                    .Parameters.Clear()
                    .ExecuteNonQuery()
                End With
                mRemoved = True
            End If
            myTr.Commit()
            myAccConn.Close()
            Return mRemoved
        Catch ex As Exception
            ' After this the function ends without a Return, so it yields False. Errors from the
            ' rollback are swallowed so that Finally still closes the connection.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                myTr.Rollback()

            Catch ex2 As Exception
            End Try
        Finally

            myAccConn.Close()

        End Try
    End Function
    ''' <summary>
    ''' Builds a new mDsTemp holding the GJtempdetail columns and only the rows whose Acccode is
    ''' 'Blank', under the table name GJtempdetail. On failure, the error is shown and mDsTemp is
    ''' not filled.
    ''' </summary>
    Private Sub SetDsTemp()
        Select Case myDatabasetype
            Case 0
                myAccConn = New OleDb.OleDbConnection
            Case 1
                myAccConn = New SqlClient.SqlConnection
            Case 2
                myAccConn = New MySqlClient.MySqlConnection
        End Select
        Dim mSQL As String = ""
        Dim j As Integer
        Try
            With myAccConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myAccStrConn
                .Open()
            End With

            mSQL = "Select * From GJtempdetail Where Acccode='Blank' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mSQL, myAccConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mSQL, myAccConn)
                Case 2
                    myAdapter = New MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mSQL, myAccConn)
            End Select

            mDsTemp = New DataSet
            mDsTemp.Clear()
            myAdapter.Fill(mDsTemp, "GJtempdetail")

            myAccConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            myAccConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Ensures View_cash has a row for this document with status "2", pay type "1", item 1, account
    ''' myCashacc, cash equal to TxtTotalnetpay, and Srcdoc set to this form's Name. A single
    ''' existing row is updated to the current net pay. Two or more rows send the user to
    ''' Frm_cashmoney to split the amount.
    ''' </summary>
    Private Sub AddCash()
        Dim mDr As DataRow
        Dim mDocno As String = ""
        ' An empty table needs no search or amount check, because the new row already carries the
        ' net pay.
        If myDsCash.Tables("View_cash").Rows.Count = 0 Then
            mDr = myDsCash.Tables("View_cash").NewRow
            mDr("Srcdoc") = Me.Name
            mDr("Refdoc") = TxtDocno.Text
            mDr("Cashstatus") = "2"

            mDr("Transday") = TxtDays.DateTime
            mDr("Roundcode") = myRoundcode

            mDr("Machineno") = myMachineNo
            mDr("Totalcashmoney") = TxtTotalnetpay.Value
            mDr("Comments") = TxtComments.Text

            mDr("Personcode") = ""
            mDr("Personname") = ""
            mDr("Usercode") = myUserCode

            mDr("Item") = 1
            mDr("Paytype") = "1"
            mDr("Part") = ""
            mDr("Accnumber") = ""
            mDr("Accdays") = TxtDays.DateTime
            mDr("Cashmoney") = TxtTotalnetpay.Value
            mDr("Acccode") = myCashacc

            myDsCash.Tables("View_cash").Rows.Add(mDr)
        Else
            Dim mCount As Integer
            mCount = 0
            ' Counts the rows with this document number. mDr ends on the last one found.
            For j As Integer = 0 To myDsCash.Tables("View_cash").Rows.Count - 1
                If TxtDocno.Text = myDsCash.Tables("View_cash").Rows(j).Item("Refdoc") Then
                    mCount += 1
                    mDr = myDsCash.Tables("View_cash").Rows(j)
                End If
            Next

            ' A row is added only when this document has none, so calling again does not add a
            ' duplicate.
            If mCount = 0 Then
                mDr = myDsCash.Tables("View_cash").NewRow
                mDr("Srcdoc") = Me.Name
                mDr("Refdoc") = TxtDocno.Text
                mDr("Cashstatus") = "2"

                mDr("Transday") = TxtDays.DateTime
                mDr("Roundcode") = myRoundcode

                mDr("Machineno") = myMachineNo
                mDr("Totalcashmoney") = TxtTotalnetpay.Value
                mDr("Comments") = TxtComments.Text

                mDr("Personcode") = ""
                mDr("Personname") = ""
                mDr("Usercode") = myUserCode

                mDr("Item") = 1
                mDr("Paytype") = "1"
                mDr("Part") = ""
                mDr("Accnumber") = ""
                mDr("Accdays") = TxtDays.DateTime
                mDr("Cashmoney") = TxtTotalnetpay.Value
                mDr("Acccode") = myCashacc

                myDsCash.Tables("View_cash").Rows.Add(mDr)
            End If

            ' This is checked against this document's row. With one row, both amounts are
            ' overwritten, so a 500 row with a net pay of 650 becomes 650. With more rows, the
            ' user splits the full net pay in Frm_cashmoney.
            If TxtTotalnetpay.Value <> mDr.Item("Totalcashmoney") Then
                ' A count of 0 cannot reach here, since the row just added holds the net pay. So
                ' the Else branch runs only for two or more rows.
                If mCount = 1 Then
                    mDr.Item("Totalcashmoney") = TxtTotalnetpay.Value
                    mDr.Item("Cashmoney") = TxtTotalnetpay.Value
                Else
                    MessageBox.Show(mWarningMsg3, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Dim frm As New Frm_cashmoney
                    frm.TxtDocno.Text = TxtDocno.Text
                    frm.TxtForname.Text = Me.Name
                    frm.TxtDays.DateTime = TxtDays.DateTime
                    frm.TxtTotalremain.Value = TxtTotalnetpay.Value
                    ' The dialog is modal, so AddCash returns only after the user closes it.
                    frm.ShowDialog(Me)
                    frm.Dispose()
                End If
            End If
        End If
    End Sub
#End Region


End Class
