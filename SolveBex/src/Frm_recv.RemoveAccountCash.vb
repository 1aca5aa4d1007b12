' Removes unposted journal entries for the current receiving document, loads journal-detail rows
' into a DataSet, and keeps the document's cash row in step with its total. RemoveFromAccount and
' SetDsTemp each build a new shared connection for the provider chosen by myDatabasetype (0 OleDb,
' 1 SqlClient, 2 MySQL) and open it with myAccStrConn. AccParamName writes the placeholder text
' that matches that provider. AddCash works only on the in-memory myDsCash table and does not
' touch the database. The form-level connection, command, reader and adapter are replaced on each
' call rather than kept between calls.
Imports MySql.Data.MySqlClient
Partial Public Class Frm_recv
    Inherits System.Windows.Forms.Form


    Private Function AccParamName(ByVal mName As String) As String
        If myDatabasetype = 0 Then
            Return "?"
        End If
        Return "@" & mName
    End Function

    ''' <summary>
    ''' Returns True only when a header for this document and source was found with Postdata N and
    ''' then deleted with its details. It returns False when linking is off, when no header matches,
    ''' or when the header is already posted. It also returns False after a caught error, because
    ''' the Catch path falls through to End Function with the Boolean default.
    ''' </summary>
    Private Function RemoveFromAccount() As Boolean

        Dim mRemoved As Boolean = False

        If myLinkaccount = "0" Or myAccStrConn = "N" Then
            Return mRemoved
        End If

        ' Any other myDatabasetype value leaves the previous connection and command objects in
        ' place.
        Select Case myDatabasetype
            Case 0
                myAccConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myAccConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myAccConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        '-----------delete-----------
        Dim mTmpcmd As String = ""
        Dim mPostdata As String
        Dim mID As Integer

        Try

            With myAccConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myAccStrConn
                .Open()
            End With

            ' Both deletes share this transaction, so either both are committed or the rollback in
            ' Catch undoes both.
            myTr = myAccConn.BeginTransaction(IsolationLevel.ReadCommitted)

            ' With these defaults, a missing header is treated like a posted one: nothing is
            ' deleted and the result is False.
            mPostdata = "Y"
            mID = 0

            mTmpcmd = "Select * From GJtemphead Where Refdoc = " & AccParamName("Refdoc") & " And Sourcedoc = " & AccParamName("Sourcedoc") & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mTmpcmd
                .Parameters.Clear()
                .Parameters.AddWithValue("@Refdoc", TxtDocno.Text)
                .Parameters.AddWithValue("@Sourcedoc", mSourcedoc & "")
                .Connection = myAccConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With

            ' Only the first matching header is read, and its ID chooses which detail rows are
            ' removed. The HasRows check guards the Item reads, which would fail if no row had
            ' been read.
            mySqldr.Read()

            If mySqldr.HasRows = True Then
                mPostdata = mySqldr.Item("Postdata")
                mID = mySqldr.Item("ID")
            End If
            mySqldr.Close()

            If mPostdata = "N" Then

                ' The two parameters are added in the same order as in the select, which keeps
                ' OleDb's positional binding correct.
                mTmpcmd = "Delete From  GJtemphead Where Refdoc = " & AccParamName("Refdoc") & " And Sourcedoc = " & AccParamName("Sourcedoc") & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mTmpcmd
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Refdoc", TxtDocno.Text)
                    .Parameters.AddWithValue("@Sourcedoc", mSourcedoc & "")
                    .Connection = myAccConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With

                ' Detail rows are linked by the header ID, which is joined into the SQL as an
                ' integer. Parameters.Clear drops the two values left over from the header delete.
                mTmpcmd = "Delete From  GJtempdetail Where ID = " & mID & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mTmpcmd
                    .Parameters.Clear()
                    .Connection = myAccConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With

                mRemoved = True
            End If

            ' Commit also runs when nothing was deleted, and then it only ends the transaction.
            myTr.Commit()
            myAccConn.Close()
            Return mRemoved

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' A failed rollback is swallowed, so the first error message is the only one the user
            ' sees.
            Try
                myTr.Rollback()

            Catch

            End Try
        Finally
            ' This runs on every path, after the earlier Close as well. Closing an ADO.NET
            ' connection that is already closed does nothing.
            myAccConn.Close()
        End Try

    End Function

    ''' <summary>
    ''' Fills a new mDsTemp with a table named GJtempdetail that holds the detail rows whose Acccode
    ''' is the literal Blank. If an error happens before the new DataSet is made, the old mDsTemp
    ''' stays in place.
    ''' </summary>
    Private Sub SetDsTemp()


        Select Case myDatabasetype
            Case 0
                myAccConn = New OleDb.OleDbConnection
            Case 1
                myAccConn = New SqlClient.SqlConnection
            Case 2
                myAccConn = New MySqlConnection
        End Select

        Dim mTmpcmd As String = ""

        Try
            With myAccConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myAccStrConn
                .Open()
            End With


            mTmpcmd = "Select * From GJtempdetail Where Acccode='Blank' "

            ' The adapter and command must come from the same provider as the connection built
            ' above.
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mTmpcmd, myAccConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mTmpcmd, myAccConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mTmpcmd, myAccConn)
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
    ''' Only buy types whose text starts with 1 create or adjust a cash row. Mid of an empty text
    ''' returns an empty string, so nothing happens in that case. The new row takes the remaining
    ''' total into both Totalcashmoney and Cashmoney.
    ''' </summary>
    Private Sub AddCash()

        '====================Add cash============================
        Dim mTmpcmd As String = ""

        If Mid(ComboBuytype.Text, 1, 1) = "1" Then
            If myDsCash.Tables("View_cash").Rows.Count = 0 Then
                Dim dr As DataRow = myDsCash.Tables("View_cash").NewRow

                dr("Srcdoc") = Me.Name
                dr("Refdoc") = TxtDocno.Text
                dr("Cashstatus") = "2"
                dr("Transday") = TxtDays.DateTime
                dr("Roundcode") = myRoundcode
                dr("Machineno") = myMachineNo
                dr("Totalcashmoney") = TxtTotalremain.Value
                dr("Comments") = TxtComments.Text
                dr("Personcode") = ""
                dr("Personname") = ""
                dr("Usercode") = myUserCode
                dr("Item") = 1
                dr("Paytype") = "1"
                dr("Part") = ""
                dr("Accnumber") = ""
                dr("Accdays") = TxtDays.DateTime
                dr("Cashmoney") = TxtTotalremain.Value
                dr("Acccode") = myCashacc

                myDsCash.Tables("View_cash").Rows.Add(dr)
            Else
                Dim mRecno As Integer = 0
                Dim mRow As DataRow = Nothing

                ' Counts this document's rows and keeps the last one found. Example: with rows for
                ' documents A, B, A and TxtDocno set to A, mRecno becomes 2 and mRow is the third
                ' row.
                For i As Integer = 0 To myDsCash.Tables("View_cash").Rows.Count - 1
                    If TxtDocno.Text = myDsCash.Tables("View_cash").Rows(i).Item("Refdoc") Then
                        mRecno = mRecno + 1
                        mRow = myDsCash.Tables("View_cash").Rows(i)
                    End If
                Next

                If mRecno = 0 Then
                    Dim dr As DataRow = myDsCash.Tables("View_cash").NewRow

                    dr("Srcdoc") = Me.Name
                    dr("Refdoc") = TxtDocno.Text
                    dr("Cashstatus") = "2"
                    dr("Transday") = TxtDays.DateTime
                    dr("Roundcode") = myRoundcode
                    dr("Machineno") = myMachineNo
                    dr("Totalcashmoney") = TxtTotalremain.Value
                    dr("Comments") = TxtComments.Text
                    dr("Personcode") = ""
                    dr("Personname") = ""
                    dr("Usercode") = myUserCode
                    dr("Item") = 1
                    dr("Paytype") = "1"
                    dr("Part") = ""
                    dr("Accnumber") = ""
                    dr("Accdays") = TxtDays.DateTime
                    dr("Cashmoney") = TxtTotalremain.Value
                    dr("Acccode") = myCashacc

                    myDsCash.Tables("View_cash").Rows.Add(dr)
                    mRow = dr
                End If

                ' The current total is checked against this document's row. A row that was just
                ' added always matches, so nothing happens for it.
                If TxtTotalremain.Value <> mRow.Item("Totalcashmoney") Then
                    ' With a single row, both amounts follow the new total, so a row at 100
                    ' becomes 120. With several rows, the code does not split the change itself.
                    ' It warns the user and opens Frm_cashmoney as a modal dialog with this
                    ' document's number, form name, date and total.
                    If mRecno = 1 Then
                        mRow.Item("Totalcashmoney") = TxtTotalremain.Value
                        mRow.Item("Cashmoney") = TxtTotalremain.Value

                    Else
                        MessageBox.Show(mWarningMsg4, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Dim frm As New Frm_cashmoney
                        frm.TxtDocno.Text = TxtDocno.Text
                        frm.TxtForname.Text = Me.Name
                        frm.TxtDays.DateTime = TxtDays.DateTime
                        frm.TxtTotalremain.Value = TxtTotalremain.Value
                        frm.ShowDialog(Me)
                        frm.Dispose()
                    End If
                End If
            End If
        End If
    End Sub

End Class
