' Removes this document's unposted journal draft from the accounting database, prepares an empty
' journal-detail dataset, and adds or updates the document's cash receipt row in memory.
' RemoveFromAccount and SetDsTemp choose the connection, command and adapter classes by
' myDatabasetype. Both reuse the shared myAccConn field, which they open with myAccStrConn and
' close when done. RemoveFromAccount runs its read and both deletes in one read-committed
' transaction held in myTr, so the head and detail deletes commit or roll back together. AddCash
' touches no database and works only on the View_cash table of myDsCash, matching rows by the
' document number in TxtDocno.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Partial Public Class Frm_aradd
    Inherits System.Windows.Forms.Form

#Region "Method"
    ''' <summary>
    ''' Returns True only when a head row with Postdata "N" matched this document and source and was
    ''' deleted with its detail rows. A posted or missing draft commits an empty transaction and
    ''' returns False. When linking is "0" or the connection string is "N", Return Nothing yields
    ''' False for a Boolean and no database is touched.
    ''' </summary>
    Private Function RemoveFromAccount() As Boolean
        Dim mStatus As Boolean = False
        If myLinkaccount = "0" Or myAccStrConn = "N" Then
            Return Nothing
        End If

        ' If myDatabasetype matches no case, myAccConn and myCmd keep whatever objects they
        ' already held.
        Select Case myDatabasetype
            Case DbType.AccessDB
                myAccConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case DbType.SqlServer
                myAccConn = New SqlConnection
                myCmd = New SqlCommand
            Case DbType.MySql
                myAccConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        Dim mStr As String = ""
        Try

            With myAccConn
                ' Closing first lets the connection string be reassigned, which an open connection
                ' does not allow.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myAccStrConn
                .Open()
            End With
            myTr = myAccConn.BeginTransaction(IsolationLevel.ReadCommitted)

            ' The "Y" default makes a missing head row count as posted, so nothing is deleted.
            Dim mPostData As String = "Y"
            Dim mHdID As Integer = 0
            mStr = "Select * From GJtemphead Where Refdoc = @Refdoc And Sourcedoc = @Sourcedoc "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStr
                .Connection = myAccConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Refdoc", TxtDocno.Text)
                ' A Nothing mSourcedoc is sent as an empty string, so the parameter always has a
                ' value.
                .Parameters.AddWithValue("@Sourcedoc", If(mSourcedoc, ""))
                mySqldr = .ExecuteReader
            End With

            ' Only the first matching head row is read; its ID is the key that links to the detail
            ' rows.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' These values must be read before the reader closes, because the next commands
                ' reuse the same connection and transaction.
                mPostData = mySqldr.Item("Postdata")
                mHdID = mySqldr.Item("ID")
            End If
            mySqldr.Close()

            If mPostData = "N" Then
                mStr = "Delete From  GJtemphead Where Refdoc = @Refdoc And Sourcedoc = @Sourcedoc "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mStr
                    .Connection = myAccConn
                    .Transaction = myTr
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Refdoc", TxtDocno.Text)
                    .Parameters.AddWithValue("@Sourcedoc", If(mSourcedoc, ""))
                    .ExecuteNonQuery()
                End With

                ' The detail rows are matched on the head's ID, so head ID 42 gives "Delete From
                ' GJtempdetail Where ID = 42". The ID is joined into the text, so Parameters.Clear
                ' below drops the parameters left from the head delete.
                mStr = "Delete From  GJtempdetail Where ID = " & mHdID & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mStr
                    .Connection = myAccConn
                    .Transaction = myTr
                    .Parameters.Clear()
                    .ExecuteNonQuery()
                End With
                mStatus = True
            End If

            myTr.Commit()
            myAccConn.Close()
            Return mStatus
        Catch ex As Exception
            ' After any failure the message is shown and the transaction rolled back, and the
            ' function ends without a Return, giving False.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                ' The empty inner Catch keeps a failed rollback from escaping the handler.
                myTr.Rollback()
            Catch

            End Try
        Finally
            ' This runs after the success path as well; closing an ADO.NET connection that is
            ' already closed has no effect.
            myAccConn.Close()
        End Try
    End Function
    ''' <summary>
    ''' Fills mDsTemp from GJtempdetail, keeping only rows whose Acccode is the literal 'Blank'.
    ''' This gives a table with the detail columns for later use.
    ''' </summary>
    Private Sub SetDsTemp()
        Select Case myDatabasetype
            Case DbType.AccessDB
                myAccConn = New OleDbConnection

            Case DbType.SqlServer
                myAccConn = New SqlConnection

            Case DbType.MySql
                myAccConn = New MySqlConnection

        End Select

        Dim mStr As String = ""
        Try
            With myAccConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myAccStrConn
                .Open()
            End With


            mStr = "Select * From GJtempdetail Where Acccode='Blank' "
            Select Case myDatabasetype
                Case DbType.AccessDB
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mStr, myAccConn)
                Case DbType.SqlServer
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mStr, myAccConn)
                Case DbType.MySql
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mStr, myAccConn)
            End Select

            ' A new DataSet replaces the old one and drops its rows; Fill then creates the table
            ' named GJtempdetail.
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
    ''' Runs only when the sale type text begins with "1". It makes sure View_cash has a row for
    ''' this document that carries the TxtNewall total and the cash account myCashacc.
    ''' </summary>
    Sub AddCash()
        Dim NewRow As DataRow
        Dim i As Integer
        Dim mStr As String = ""
        Dim mTotalrowcash As Integer
        Dim mRow As DataRow = Nothing
        If Mid(ComboSaletype.Text, 1, 1) = "1" Then
            ' With an empty table the row is added directly and the mismatch check below is
            ' skipped.
            If myDsCash.Tables("View_cash").Rows.Count = 0 Then
                NewRow = myDsCash.Tables("View_cash").NewRow()
                ' Srcdoc takes the form's Name, the same value passed to Frm_cashmoney as
                ' TxtForname below.
                NewRow("Srcdoc") = Name
                NewRow("Refdoc") = TxtDocno.Text
                NewRow("Cashstatus") = "1"
                NewRow("Transday") = TxtDays.DateTime
                NewRow("Roundcode") = myRoundcode
                NewRow("Machineno") = myMachineNo
                NewRow("Totalcashmoney") = TxtNewall.Value
                NewRow("Comments") = TxtComments.Text
                NewRow("Personcode") = ""
                NewRow("Personname") = ""
                NewRow("Usercode") = myUserCode
                NewRow("Item") = 1
                NewRow("Paytype") = "1"
                NewRow("Part") = ""
                NewRow("Accnumber") = ""
                NewRow("Accdays") = TxtDays.DateTime
                NewRow("Cashmoney") = TxtNewall.Value
                NewRow("Acccode") = myCashacc
                myDsCash.Tables("View_cash").Rows.Add(NewRow)

            Else
                'check docno
                mTotalrowcash = 0
                ' Counts the rows whose Refdoc equals the document number; mRow ends up holding
                ' the last match.
                For i = 0 To myDsCash.Tables("View_cash").Rows.Count - 1

                    If TxtDocno.Text = myDsCash.Tables("View_cash").Rows(i).Item("Refdoc") Then
                        mTotalrowcash += 1
                        mRow = myDsCash.Tables("View_cash").Rows(i)
                    End If

                Next
                ' With no match, a new row is added and mRow points to it. Its total was just
                ' copied from TxtNewall, so the comparison below finds no difference.
                If mTotalrowcash = 0 Then
                    NewRow = myDsCash.Tables("View_cash").NewRow()
                    NewRow("Srcdoc") = Name
                    NewRow("Refdoc") = TxtDocno.Text
                    NewRow("Cashstatus") = "1"
                    NewRow("Transday") = TxtDays.DateTime
                    NewRow("Roundcode") = myRoundcode
                    NewRow("Machineno") = myMachineNo
                    NewRow("Totalcashmoney") = TxtNewall.Value
                    NewRow("Comments") = TxtComments.Text
                    NewRow("Personcode") = ""
                    NewRow("Personname") = ""
                    NewRow("Usercode") = myUserCode
                    NewRow("Item") = 1
                    NewRow("Paytype") = "1"
                    NewRow("Part") = ""
                    NewRow("Accnumber") = ""
                    NewRow("Accdays") = TxtDays.DateTime
                    NewRow("Cashmoney") = TxtNewall.Value
                    NewRow("Acccode") = myCashacc
                    myDsCash.Tables("View_cash").Rows.Add(NewRow)
                    mRow = NewRow
                End If
                ' This document's row Totalcashmoney is taken as the current receipt total for comparison.
                If TxtNewall.Value <> mRow.Item("Totalcashmoney") Then
                    ' With exactly one row the amounts are overwritten in place: a row holding 500
                    ' with TxtNewall at 650 gets Totalcashmoney and Cashmoney of 650. With several
                    ' rows the user is warned and Frm_cashmoney opens modally, with the new total
                    ' as the remaining amount.
                    If mTotalrowcash = 1 Then
                        mRow.Item("Totalcashmoney") = TxtNewall.Value
                        mRow.Item("Cashmoney") = TxtNewall.Value
                    Else
                        MessageBox.Show(mWarningMsg3, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Dim frm As New Frm_cashmoney
                        frm.TxtDocno.Text = TxtDocno.Text
                        frm.TxtForname.Text = Me.Name
                        frm.TxtDays.DateTime = TxtDays.DateTime
                        frm.TxtTotalremain.Value = TxtNewall.Value
                        frm.ShowDialog(Me)
                        ' A form shown with ShowDialog is not disposed when it closes, so it is
                        ' released here.
                        frm.Dispose()
                    End If
                End If
            End If
        End If
    End Sub
#End Region
End Class
