' Removes a document's unposted journal entry from a linked accounting database, loads a
' detail-shaped working table, and keeps a cash row for the current document in myDsCash.
' RemoveFromAccount and SetDsTemp create a connection of the provider picked by myDatabasetype (0
' OleDb, 1 SQL Server, 2 MySQL) and open it with myAccStrConn. DocFilter and SetDocParameters must
' be used together on myCmd: one writes the Refdoc/Sourcedoc condition and the other binds
' TxtDocno and mSourcedoc to it. AddCash works only on the in-memory View_cash table and opens
' Frm_cashmoney when the amounts need the user to resolve them.
Imports System.Data.SqlClient
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid
Imports DevExpress.Utils

Partial Public Class Frm_arpay
    Inherits System.Windows.Forms.Form

    Private Function DocFilter() As String
        If myDatabasetype = 0 Then
            Return "Refdoc = ? And Sourcedoc = ? "
        End If
        Return "Refdoc = @Refdoc And Sourcedoc = @Sourcedoc "
    End Function
    ''' <summary>
    ''' Clears any earlier parameters so each reuse of myCmd carries exactly these two keys. The
    ''' late-bound Object lets the same code build parameters for all three providers.
    ''' </summary>
    Private Sub SetDocParameters()
        myCmd.Parameters.Clear()
        Dim Prm As Object = myCmd.CreateParameter()
        Prm.ParameterName = "@Refdoc"
        Prm.Value = TxtDocno.Text
        myCmd.Parameters.Add(Prm)
        Prm = myCmd.CreateParameter()
        Prm.ParameterName = "@Sourcedoc"
        ' A Nothing mSourcedoc is bound as an empty string, so it matches rows whose Sourcedoc is
        ' empty.
        Prm.Value = If(mSourcedoc, "")
        myCmd.Parameters.Add(Prm)
    End Sub
    ''' <summary>
    ''' Returns True only when an unposted header was found and its header and detail rows were
    ''' deleted. It returns False when no link is configured, when the header is posted or missing,
    ''' or when an exception is caught, since the Catch path returns nothing.
    ''' </summary>
    Private Function RemoveFromAccount() As Boolean
        Dim IsRemoved As Boolean = False
        ' Either a link flag of "0" or a connection string of "N" means there is no accounting
        ' database to touch.
        If myLinkaccount = "0" Or myAccStrConn = "N" Then
            Return IsRemoved
        End If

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
        Dim SQLstr As String = ""
        Try
            With myAccConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myAccStrConn
                .Open()
            End With
            ' The lookup and both deletes share one transaction, so the header and detail rows are
            ' removed together or not at all.
            myTr = myAccConn.BeginTransaction(IsolationLevel.ReadCommitted)
            'Remove Header
            Dim StatusHead As String = "Y"
            Dim ItemCode As Integer = 0
            ' StatusHead starts as "Y", so a document with no header is treated as posted and
            ' nothing is deleted.
            SQLstr = "Select * From GJtemphead Where " & DocFilter()
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = SQLstr
                .Connection = myAccConn
                .Transaction = myTr
                SetDocParameters()
                mySqldr = .ExecuteReader
            End With
            ' Only the first matching header is used. Its ID is the key of its GJtempdetail rows.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                StatusHead = mySqldr.Item("Postdata")
                ItemCode = mySqldr.Item("ID")
            End If
            mySqldr.Close()
            ' Rows are deleted only when Postdata is exactly "N".
            If StatusHead = "N" Then 'ยังไม่ทำการลงบัญชี
                SQLstr = "Delete From  GJtemphead Where " & DocFilter()
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = SQLstr
                    .Connection = myAccConn
                    .Transaction = myTr
                    SetDocParameters()
                    .ExecuteNonQuery()
                End With
                ' ItemCode was read before the header was deleted. The statement embeds the ID, so
                ' the parameters are cleared before it runs.
                SQLstr = "Delete From  GJtempdetail Where ID = " & ItemCode & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = SQLstr
                    .Connection = myAccConn
                    .Transaction = myTr
                    .Parameters.Clear()
                    .ExecuteNonQuery()
                End With
                IsRemoved = True
            End If
            ' Commit also runs when nothing was deleted, which ends the transaction opened for the
            ' lookup.
            myTr.Commit()
            myAccConn.Close()
            Return IsRemoved
        Catch ex As Exception
            ' The error is shown and a rollback is tried. A failed rollback is ignored.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' This runs on every path, including after the Close on the success path.
            myAccConn.Close()
        End Try
    End Function
    ''' <summary>
    ''' Loads the GJtempdetail rows whose Acccode is 'Blank' into a new mDsTemp under the table name
    ''' "GJtempdetail", giving callers a table with the detail columns. Errors are only shown to the
    ''' user.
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
        Dim SQLstr As String = ""
        Try
            With myAccConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myAccStrConn
                .Open()
            End With
            SQLstr = "Select * From GJtempdetail Where Acccode='Blank' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(SQLstr, myAccConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(SQLstr, myAccConn)
                Case 2
                    myAdapter = New MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlClient.MySqlCommand(SQLstr, myAccConn)
            End Select
            ' A new DataSet on each call keeps earlier rows from carrying over.
            mDsTemp = New DataSet
            mDsTemp.Clear()
            myAdapter.Fill(mDsTemp, "GJtempdetail")
            myAccConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            myAccConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Ensures View_cash has a row for TxtDocno with Cashstatus "1", Paytype "1", account
    ''' myCashacc, and the received amount as both totals.
    ''' </summary>
    Private Sub AddCash()
        Dim mDr As DataRow
        Dim sql As String = ""
        ' When the table is empty, a row is added directly. There is no amount check in that
        ' branch.
        If myDsCash.Tables("View_cash").Rows.Count = 0 Then
            mDr = myDsCash.Tables("View_cash").NewRow
            mDr("Srcdoc") = Me.Name
            mDr("Refdoc") = TxtDocno.Text
            mDr("Cashstatus") = "1" '0 = ทั่วไป/1 = ไม่ลง Cash
            mDr("Transday") = TxtDays.DateTime
            mDr("Roundcode") = myRoundcode
            mDr("Machineno") = myMachineNo
            mDr("Totalcashmoney") = TxtTotalreceivemoney.Value
            mDr("Comments") = TxtComments.Text
            mDr("Personcode") = ""
            mDr("Personname") = ""
            mDr("Usercode") = myUserCode
            mDr("Item") = 1
            mDr("Paytype") = "1"
            mDr("Part") = ""
            mDr("Accnumber") = ""
            mDr("Accdays") = TxtDays.DateTime
            mDr("Cashmoney") = TxtTotalreceivemoney.Value
            mDr("Acccode") = myCashacc
            myDsCash.Tables("View_cash").Rows.Add(mDr)
        Else
            Dim K As Integer = 0
            ' K counts the rows whose Refdoc equals the document number, and mDr ends on the last
            ' match. For example, two matching rows give K = 2 with mDr on the second.
            For i As Integer = 0 To myDsCash.Tables("View_cash").Rows.Count - 1
                If TxtDocno.Text = myDsCash.Tables("View_cash").Rows(i).Item("Refdoc") Then
                    K = K + 1
                    mDr = myDsCash.Tables("View_cash").Rows(i)
                End If
            Next
            ' With no match, a row is added with the same values as in the empty-table case. Its
            ' total then equals the received amount, so the check below does nothing.
            If K = 0 Then
                mDr = myDsCash.Tables("View_cash").NewRow
                mDr("Srcdoc") = Me.Name
                mDr("Refdoc") = TxtDocno.Text
                mDr("Cashstatus") = "1" '0 = ทั่วไป/1 = ไม่ลง Cash
                mDr("Transday") = TxtDays.DateTime
                mDr("Roundcode") = myRoundcode
                mDr("Machineno") = myMachineNo
                mDr("Totalcashmoney") = TxtTotalreceivemoney.Value
                mDr("Comments") = TxtComments.Text
                mDr("Personcode") = ""
                mDr("Personname") = ""
                mDr("Usercode") = myUserCode
                mDr("Item") = 1
                mDr("Paytype") = "1"
                mDr("Part") = ""
                mDr("Accnumber") = ""
                mDr("Accdays") = TxtDays.DateTime
                mDr("Cashmoney") = TxtTotalreceivemoney.Value
                mDr("Acccode") = myCashacc
                myDsCash.Tables("View_cash").Rows.Add(mDr)
            End If
            ' The received amount is checked against this document's row.
            If TxtTotalreceivemoney.Value <> mDr.Item("Totalcashmoney") Then
                ' With exactly one match, both amounts are overwritten: a row holding 500 with 650
                ' received becomes 650 and 650. With several matches, the user is warned instead
                ' and Frm_cashmoney opens modally, prefilled with the document, form name, date
                ' and the received amount as the remaining amount.
                If K = 1 Then
                    mDr.Item("Totalcashmoney") = TxtTotalreceivemoney.Value
                    mDr.Item("Cashmoney") = TxtTotalreceivemoney.Value
                Else
                    MessageBox.Show(mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Dim frm As New Frm_cashmoney
                    frm.TxtDocno.Text = TxtDocno.Text
                    frm.TxtForname.Text = Me.Name
                    frm.TxtDays.DateTime = TxtDays.DateTime
                    frm.TxtTotalremain.Value = TxtTotalreceivemoney.Value
                    frm.ShowDialog(Me)
                    frm.Dispose()
                End If

            End If
        End If

    End Sub
End Class
