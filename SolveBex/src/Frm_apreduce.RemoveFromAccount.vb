' Undoes an unposted journal entry for the current document in the linked accounting database,
' loads a GJtempdetail table into mDsTemp, and adds or reconciles a cash line for cash purchases.
' RemoveFromAccount and SetDsTemp each build an OLE DB, SQL Server or MySQL connection chosen by
' myDatabasetype. They share the myAccConn, myCmd and myAdapter fields, so neither may run while
' the other holds them. AddCash works only on the in-memory myDsCash table and opens no
' connection.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient


Partial Public Class Frm_apreduce
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Returns True only when a header row for this document and source exists and its Postdata is
    ''' "N", in which case the header and its detail rows are deleted. A missing header, a posted
    ''' header or any exception returns False.
    ''' </summary>
    Private Function RemoveFromAccount() As Boolean
        Dim myresult As Boolean = False
        Dim mypostdata As String = "N"
        Dim myetemp As Integer = 0

        ' Nothing is done when no account link is set or the connection string is the "N" marker.
        If myLinkaccount = "0" Or myAccStrConn = "N" Then Return myresult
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
        Dim mySql As String = ""

        Try
            If myAccConn.State = ConnectionState.Open Then myAccConn.Close()
            myAccConn.ConnectionString = myAccStrConn
            myAccConn.Open()

            ' Both deletes share one transaction, so the header and its detail lines are removed
            ' together or not at all.
            myTr = myAccConn.BeginTransaction(IsolationLevel.ReadCommitted)
            ' Starting at "Y" makes a missing header behave like a posted one, so nothing is
            ' deleted.
            mypostdata = "Y"
            myetemp = 0
            ' Quotes are doubled so that a document number such as O'Neil becomes O''Neil inside
            ' the SQL literal.
            mySql = "Select * From GJtemphead Where Refdoc = '" & Replace(TxtDocno.Text, "'", "''") & "' And Sourcedoc = '" & Replace(mSourcedoc, "'", "''") & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myAccConn
                .Transaction = myTr
                mySqldr = .ExecuteReader

                ' Only the first matching header is read, and HasRows tells whether the query
                ' returned any row at all.
                mySqldr.Read()
                If mySqldr.HasRows = True Then

                    mypostdata = mySqldr.Item("Postdata")
                    myetemp = mySqldr.Item("ID")
                End If
                ' The reader is closed before the same command and connection are reused for the
                ' deletes.
                mySqldr.Close()

                If mypostdata = "N" Then
                    mySql = "Delete From  GJtemphead Where Refdoc = '" & Replace(TxtDocno.Text, "'", "''") & "' And Sourcedoc = '" & Replace(mSourcedoc, "'", "''") & "' "
                    .CommandType = CommandType.Text
                    .CommandText = mySql
                    .Connection = myAccConn
                    .Transaction = myTr
                    .ExecuteNonQuery()

                    ' Detail lines are tied to the header by its ID, so header ID 37 removes every
                    ' GJtempdetail row with ID 37.
                    mySql = "Delete From  GJtempdetail Where ID = " & myetemp & " "
                    .CommandType = CommandType.Text
                    .CommandText = mySql
                    .Connection = myAccConn
                    .Transaction = myTr
                    .ExecuteNonQuery()


                    myresult = True
                End If
            End With

            ' The transaction is committed even when nothing was deleted, which also ends the
            ' read-only case.
            myTr.Commit()
            myAccConn.Close()
            Return myresult
        Catch ex As Exception
            ' After the message the function falls out of the Try without a Return, so it yields
            ' the default False.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Try
                ' Errors from Rollback are swallowed, for example when the connection failed
                ' before a transaction began.
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' This runs after the Return and after the Catch, and closing an already closed
            ' ADO.NET connection raises no error.
            myAccConn.Close()
        End Try

    End Function

    ''' <summary>
    ''' Fills a new mDsTemp with the GJtempdetail rows whose Acccode is the literal 'Blank', which
    ''' gives callers a table with that table's column layout. On error only a message is shown, and
    ''' mDsTemp may be left new and empty.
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
        Dim mySql As String = ""
        Try
            With myAccConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myAccStrConn
                .Open()
            End With

            mySql = "Select * From GJtempdetail Where Acccode='Blank' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mySql, myAccConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mySql, myAccConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mySql, myAccConn)
            End Select
            mDsTemp = New DataSet
            mDsTemp.Clear()
            myAdapter.Fill(mDsTemp, "GJtempdetail")
            myAccConn.Close()
            ' Exit Sub still runs the Finally block.
            Exit Sub
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            myAccConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Acts only when the buy type text starts with "1". It then makes sure myDsCash holds a cash
    ''' line for this document whose amount matches TxtNewall.
    ''' </summary>
    Sub AddCash()
        Dim dr As DataRow
        Dim mySql As String = ""
        If Mid(ComboBuytype.Text, 1, 1) = "1" Then

            ' On an empty table a single row is added with both amounts set to TxtNewall, so no
            ' amount check is needed.
            If myDsCash.Tables("View_cash").Rows.Count = 0 Then
                dr = myDsCash.Tables("View_cash").NewRow
                dr("Srcdoc") = Me.Name
                dr("Refdoc") = TxtDocno.Text
                dr("Cashstatus") = "1"
                dr("Transday") = TxtRecvday.DateTime
                dr("Roundcode") = myRoundcode
                dr("Machineno") = myMachineNo
                dr("Totalcashmoney") = TxtNewall.Value
                dr("Comments") = TxtComments.Text
                dr("Personcode") = ""
                dr("Personname") = ""
                dr("Usercode") = myUserCode
                dr("Item") = 1
                dr("Paytype") = "1"
                dr("Part") = ""
                dr("Accnumber") = ""
                dr("Accdays") = TxtRecvday.DateTime
                dr("Cashmoney") = TxtNewall.Value
                dr("Acccode") = myCashacc
                myDsCash.Tables("View_cash").Rows.Add(dr)
            Else

                Dim mycount As Integer = 0
                Dim mRow As DataRow = Nothing
                Dim mymax As Integer = myDsCash.Tables("View_cash").Rows.Count - 1
                For i As Integer = 0 To mymax
                    ' Every row with this document number is counted, and mRow keeps the last
                    ' match.
                    If TxtDocno.Text = myDsCash.Tables("View_cash").Rows(i)("Refdoc") Then
                        mycount = mycount + 1
                        mRow = myDsCash.Tables("View_cash").Rows(i)

                    End If
                Next
                ' With no match a row is appended and becomes mRow, so the amount check below
                ' finds equal values and does nothing.
                If mycount = 0 Then
                    dr = myDsCash.Tables("View_cash").NewRow
                    dr("Srcdoc") = Me.Name
                    dr("Refdoc") = TxtDocno.Text
                    dr("Cashstatus") = "1"
                    dr("Transday") = TxtRecvday.DateTime
                    dr("Roundcode") = myRoundcode
                    dr("Machineno") = myMachineNo
                    dr("Totalcashmoney") = TxtNewall.Value
                    dr("Comments") = TxtComments.Text
                    dr("Personcode") = ""
                    dr("Personname") = ""
                    dr("Usercode") = myUserCode
                    dr("Item") = 1
                    dr("Paytype") = "1"
                    dr("Part") = ""
                    dr("Accnumber") = ""
                    dr("Accdays") = TxtRecvday.DateTime
                    dr("Cashmoney") = TxtNewall.Value
                    dr("Acccode") = myCashacc
                    myDsCash.Tables("View_cash").Rows.Add(dr)
                    mRow = dr
                End If

                ' The amount is compared with this document's line. With one line the amount is
                ' overwritten; for example, 500 stored and 450 entered makes both fields 450. With
                ' several lines the user is warned and must split the amount in the cash dialog.
                If TxtNewall.Value <> mRow("Totalcashmoney") Then
                    If mycount = 1 Then
                        mRow("Totalcashmoney") = TxtNewall.Value
                        mRow("Cashmoney") = TxtNewall.Value
                    Else
                        ' The cash dialog opens modally with the document, form name, date and new
                        ' total. It is disposed once closed, and its result is not checked.
                        MessageBox.Show(mWarningMsg4, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Dim frmcash As Frm_cashmoney
                        frmcash = New Frm_cashmoney
                        frmcash.TxtDocno.Text = TxtDocno.Text
                        frmcash.TxtForname.Text = Me.Name
                        frmcash.TxtDays.DateTime = TxtDays.DateTime
                        frmcash.TxtTotalremain.Value = TxtNewall.Value
                        frmcash.ShowDialog(Me)
                        frmcash.Dispose()
                    End If

                End If
            End If
        End If
    End Sub


End Class
