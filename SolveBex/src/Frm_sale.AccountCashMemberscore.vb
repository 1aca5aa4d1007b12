' Adds to the sale form the steps that tie a sale document to other records: withdrawing its
' journal entry from the accounting database, preparing a journal-detail table, keeping the
' in-memory cash payment rows in line with the remaining total, and adding or removing member
' points. Provider classes for OLE DB, SQL Server or MySQL are chosen from myDatabasetype (0, 1,
' 2), so the same code runs against any of the three. The database methods share the form-level
' connection, command, transaction and reader fields, so each call replaces whatever the previous
' one left in them. Each opens its connection and works inside a ReadCommitted transaction. On
' failure it shows the error and rolls back, and it closes the connection in Finally.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Partial Public Class Frm_sale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Deletes this document's journal entry from the accounting database when its Postdata is "N",
    ''' returning True only when the deletes ran. A disabled account link, no matching header, any
    ''' other Postdata or an error all return False.
    ''' </summary>
    Private Function RemoveFromAccount() As Boolean
        Dim vReturn As Boolean = False
        Dim vSourcedoc As String
        Dim mSql As String
        Dim mPostdata As String
        Dim mID As Integer

        ' Either setting skips the accounting database entirely and returns False.
        If myLinkaccount = "0" Or myAccStrConn = "N" Then
            Return vReturn
        End If
        ' Only the first 9 characters of mSourcedoc are matched, as a prefix through Like with a
        ' trailing %. A 12-character source matches any Sourcedoc starting with its first 9, and a
        ' shorter one is used whole.
        vSourcedoc = Microsoft.VisualBasic.Strings.Mid(mSourcedoc, 1, 9)
        Select Case myDatabasetype
            Case 0
                myAccConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myAccConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myAccConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        mSql = ""
        Try
            With myAccConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myAccStrConn
                .Open()
            End With
            myTr = myAccConn.BeginTransaction(IsolationLevel.ReadCommitted)
            ' Defaulting to "Y" makes the no-row case fall through to the commit without deleting
            ' anything.
            mPostdata = "Y"
            mID = 0
            mSql = "Select * From GJtemphead Where Refdoc = @Refdoc And Sourcedoc Like @Sourcedoc "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myAccConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Refdoc", TxtDocno.Text)
                .Parameters.AddWithValue("@Sourcedoc", vSourcedoc & "%")
                mySqldr = .ExecuteReader
            End With
            ' Only the first matching header is read; its Postdata decides whether to delete, and
            ' its ID picks the detail rows.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mPostdata = mySqldr.Item("Postdata")
                mID = mySqldr.Item("ID")
            End If
            mySqldr.Close()
            If mPostdata = "N" Then
                ' The header delete reuses the select's filter, so every matching header is
                ' removed, while the details below are removed only for the first header's ID.
                mSql = "Delete From  GJtemphead Where Refdoc = @Refdoc And Sourcedoc Like @Sourcedoc "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSql
                    .Connection = myAccConn
                    .Transaction = myTr
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Refdoc", TxtDocno.Text)
                    .Parameters.AddWithValue("@Sourcedoc", vSourcedoc & "%")
                    .ExecuteNonQuery()
                End With
                ' The ID is placed directly in the text, so Clear drops the two parameters left
                ' from the header delete and none are added.
                mSql = "Delete From  GJtempdetail Where ID = " & mID & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSql
                    .Connection = myAccConn
                    .Transaction = myTr
                    .Parameters.Clear()
                    .ExecuteNonQuery()
                End With
                vReturn = True
            End If
            ' The commit also runs when nothing was deleted, ending the transaction opened for the
            ' read.
            myTr.Commit()
            myAccConn.Close()
            Return vReturn
        Catch ex As Exception
            ' After the message the function ends without a Return, so it yields False.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            myAccConn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Builds mDsTemp as a fresh DataSet whose GJtempdetail table is filled from the accounting
    ''' database with only rows whose Acccode is 'Blank'. Fill gives the table the columns of the
    ''' database table.
    ''' </summary>
    Private Sub SetDsTemp()
        Select Case myDatabasetype
            Case 0
                myAccConn = New OleDbConnection
            Case 1
                myAccConn = New SqlConnection
            Case 2
                myAccConn = New MySqlConnection
        End Select
        Dim mSql As String = ""
        Try

            With myAccConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myAccStrConn
                .Open()
            End With
            mSql = "Select * From GJtempdetail Where Acccode='Blank' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mSql, myAccConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mSql, myAccConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mSql, myAccConn)
            End Select
            mDsTemp = New DataSet
            mDsTemp.Clear()
            ' Fill leaves an already open connection open, so it is closed here and again by
            ' Finally.
            myAdapter.Fill(mDsTemp, "GJtempdetail")
            myAccConn.Close() : Exit Sub
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            myAccConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' For a sale type starting with "1", makes sure myDsCash's View_cash table has a cash row for
    ''' this document that matches TxtTotalremain. Nothing is written to a database here.
    ''' </summary>
    Private Sub AddCash()
        Dim mSql As String = ""
        Dim TRow As DataRow
        Dim I As Integer
        Dim mCount As Integer
        Dim vFrm As Frm_cashmoney
        'check ยอดเงินสดลด ให้เพิ่มรายการรับเงินสดด้วย
        If Mid$(ComboSaletype.Text, 1, 1) = "1" Then
            ' An empty table gets one cash row (Item 1, Paytype "1", account myCashacc) whose
            ' total and cash amount both equal the remaining total, and no comparison follows in
            ' this branch.
            If myDsCash.Tables("View_cash").Rows.Count = 0 Then
                TRow = myDsCash.Tables("View_cash").NewRow
                TRow("Srcdoc") = Me.Name
                TRow("Refdoc") = TxtDocno.Text
                TRow("Cashstatus") = "1"
                TRow("Transday") = TxtDays.DateTime
                TRow("Roundcode") = myRoundcode
                TRow("Machineno") = myMachineNo
                TRow("Totalcashmoney") = TxtTotalremain.Value
                TRow("Comments") = TxtComments.Text
                TRow("Personcode") = ""
                TRow("Personname") = ""
                TRow("Usercode") = myUserCode
                TRow("Item") = 1
                TRow("Paytype") = "1"
                TRow("Part") = ""
                TRow("Accnumber") = ""
                TRow("Accdays") = TxtDays.DateTime
                TRow("Cashmoney") = TxtTotalremain.Value
                TRow("Acccode") = myCashacc
                myDsCash.Tables("View_cash").Rows.Add(TRow)
            Else
                mCount = 0
                ' Counts rows whose Refdoc equals the document number, and TRow ends as the last
                ' such row. For rows with Refdoc A, B, A and document A, mCount is 2 and TRow is
                ' the third row.
                For I = 0 To myDsCash.Tables("View_cash").Rows.Count - 1
                    If TxtDocno.Text = myDsCash.Tables("View_cash").Rows(I).Item("Refdoc") Then
                        mCount = mCount + 1
                        TRow = myDsCash.Tables("View_cash").Rows(I)
                    End If
                Next
                ' With no row for this document a new one is added and becomes TRow, so the
                ' comparison below finds equal totals and changes nothing.
                If mCount = 0 Then
                    TRow = myDsCash.Tables("View_cash").NewRow
                    TRow("Srcdoc") = Me.Name
                    TRow("Refdoc") = TxtDocno.Text
                    TRow("Cashstatus") = "1"
                    TRow("Transday") = TxtDays.DateTime
                    TRow("Roundcode") = myRoundcode
                    TRow("Machineno") = myMachineNo
                    TRow("Totalcashmoney") = TxtTotalremain.Value
                    TRow("Comments") = TxtComments.Text
                    TRow("Personcode") = ""
                    TRow("Personname") = ""
                    TRow("Usercode") = myUserCode
                    TRow("Item") = 1
                    TRow("Paytype") = "1"
                    TRow("Part") = ""
                    TRow("Accnumber") = ""
                    TRow("Accdays") = TxtDays.DateTime
                    TRow("Cashmoney") = TxtTotalremain.Value
                    TRow("Acccode") = myCashacc
                    myDsCash.Tables("View_cash").Rows.Add(TRow)
                End If
                ' Compares against this document's cash row. With one row, its total and cash
                ' amount follow the new remaining total.
                If TxtTotalremain.Value <> TRow.Item("Totalcashmoney") Then
                    ' With more than one row for this document, the rows are left unchanged here.
                    ' The user is warned, and Frm_cashmoney opens modally with the document
                    ' number, form name, date and remaining total.
                    If mCount = 1 Then
                        TRow.Item("Totalcashmoney") = TxtTotalremain.Value
                        TRow.Item("Cashmoney") = TxtTotalremain.Value
                    Else
                        MessageBox.Show(mWarningMsg4, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        vFrm = New Frm_cashmoney
                        vFrm.TxtDocno.Text = TxtDocno.Text
                        vFrm.TxtForname.Text = Me.Name
                        vFrm.TxtDays.DateTime = TxtDays.DateTime
                        vFrm.TxtTotalremain.Value = TxtTotalremain.Value
                        vFrm.ShowDialog(Me)
                        ' ShowDialog does not dispose the form, so it is disposed once the dialog
                        ' closes.
                        vFrm.Dispose()
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds or removes a customer's member points for a sale total, using the main connection
    ''' string rather than the accounting one. The points are the whole number of times the total
    ''' covers the member's Scorecondition.
    ''' </summary>
    Private Sub CalcMemberscore(ByVal mArcode As String, ByVal mCurrday As Date, ByVal mTotalall As Decimal, ByVal mMode As String, ByVal mSaletype As String)
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Dim mSql As String = ""
        Dim mFound As Boolean = False
        Dim mScorecondition As Decimal = 0
        Dim mOldscore As Decimal = 0
        Dim mNewscore As Decimal
        Dim mNewtotalscore As String
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            ' A member row counts only if Keepscore is 'Y' and the sale date lies between
            ' Memberbeginday and Memberendday. The date text from SeekDate goes straight into the
            ' SQL.
            mSql = "Select * From Armember Where Arcode=@Arcode And Keepscore = 'Y' And " & SeekDate(mCurrday) & " Between Memberbeginday And Memberendday "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Arcode", mArcode)
                mySqldr = .ExecuteReader
            End With
            ' Only the first qualifying row supplies the threshold and the current score, and no
            ' row leaves both at 0.
            mySqldr.Read()
            If mySqldr.HasRows = False Then
                mScorecondition = 0
                mOldscore = 0
                mFound = False

            Else
                mScorecondition = mySqldr.Item("Scorecondition")
                mOldscore = mySqldr.Item("Memberscore")
                mFound = True
            End If
            mySqldr.Close()
            ' A zero threshold, which would divide by zero, a zero total, or sale type "3" or "4"
            ' leaves the score untouched.
            If mScorecondition = 0 Or mTotalall = 0 Or mSaletype = "3" Or mSaletype = "4" Then mFound = False
            If mFound = True Then
                ' Floor drops the remainder: a total of 1250 with Scorecondition 100 gives 12
                ' points. The result is held as text and turned back into a Decimal below.
                mNewtotalscore = Math.Floor(mTotalall / mScorecondition)
                mNewscore = 0
                ' Any mode other than "Add" subtracts the points.
                If mMode = "Add" Then
                    mNewscore = mOldscore + CDec(mNewtotalscore)
                Else
                    mNewscore = mOldscore - CDec(mNewtotalscore)
                End If
                ' Scores never go below 0: an old score of 5 less 12 points becomes 0, so the
                ' change written is -5.
                If mNewscore < 0 Then mNewscore = 0
                With myCmd
                    mSql = "Update Armember Set "
                    ' The update adds the difference to the stored score rather than setting
                    ' mNewscore. The difference is written as a literal in parentheses, so a
                    ' negative value stays valid SQL.
                    mSql = mSql & "Memberscore=Memberscore+(" & (mNewscore - mOldscore) & ") "
                    mSql = mSql & " Where Arcode =@Arcode "
                    .CommandType = CommandType.Text
                    .CommandText = mSql
                    .Connection = myConn
                    .Transaction = myTr
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Arcode", mArcode)
                    .ExecuteNonQuery()
                End With
            End If
            myTr.Commit()
            myConn.Close() : Exit Sub
        Catch ex As Exception
            ' The message is shown and any partial update is rolled back, and a failing rollback
            ' is ignored.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            myConn.Close()
        End Try
    End Sub
End Class
