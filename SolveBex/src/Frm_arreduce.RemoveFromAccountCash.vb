' Reverses this form's document in a separate accounting database and manages the document's cash
' rows. RemoveFromAccount deletes an unposted journal header and its details inside one
' transaction. SetDsTemp loads the journal-detail columns into a new DataSet. AddCash adds or
' updates this document's row in the cash table of the shared cash DataSet. The methods reuse the
' form-level connection, command, transaction and adapter fields, replacing them on each call, and
' choose the provider from myDatabasetype: 0 is OleDb, 1 is SQL Server and 2 is MySQL.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Partial Public Class Frm_arreduce
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' OleDb binds parameters by position through "?" markers, so for type 0 the name is dropped.
    ''' The other providers use named "@" markers.
    ''' </summary>
    Private Function ParamMark(ByVal name As String) As String
        If myDatabasetype = 0 Then Return "?"
        Return "@" & name
    End Function

    Private Sub AddParam(ByVal name As String, ByVal value As Object)
        Dim prm As Object = myCmd.CreateParameter()
        prm.ParameterName = "@" & name
        If value Is Nothing Then value = ""
        prm.Value = value
        myCmd.Parameters.Add(prm)
    End Sub

    Private Function RemoveFromAccount() As Boolean
        Dim mResult As Boolean = False
        ' When the document is not linked to accounting, or the connection string is "N", no
        ' connection is opened and False is returned.
        If myLinkaccount = "0" Or myAccStrConn = "N" Then Return mResult
        Select Case myDatabasetype
            Case 0
                myAccConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myAccConn = New SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myAccConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Dim str As String = ""
        Try
            With myAccConn
                ' The connection object is shared across the form, so an open one is closed before
                ' its connection string is replaced.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myAccStrConn
                .Open()
            End With
            myTr = myAccConn.BeginTransaction(IsolationLevel.ReadCommitted)
            ' The default of "Y" means that when no header matches, nothing is deleted and the
            ' result stays False.
            Dim mPostdata As String = "Y"
            Dim mID As Integer = 0
            str = "Select * From GJtemphead Where Refdoc = " & ParamMark("Refdoc") & " And Sourcedoc = " & ParamMark("Sourcedoc") & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = str
                .Connection = myAccConn
                .Transaction = myTr
                .Parameters.Clear()
                AddParam("Refdoc", TxtDocno.Text)
                AddParam("Sourcedoc", mSourcedoc)
                mySqldr = .ExecuteReader
            End With
            ' Only the first matching header is read, and its ID is used to find the detail rows.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mPostdata = mySqldr.Item("Postdata")
                mID = mySqldr.Item("ID")
            End If
            mySqldr.Close()
            ' Only unposted entries are removed. A header with Postdata "Y" is left in place, the
            ' empty transaction is committed and False is returned.
            If mPostdata = "N" Then
                str = "Delete From  GJtemphead Where Refdoc = " & ParamMark("Refdoc") & " And Sourcedoc = " & ParamMark("Sourcedoc") & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = str
                    .Connection = myAccConn
                    .Transaction = myTr
                    .Parameters.Clear()
                    AddParam("Refdoc", TxtDocno.Text)
                    AddParam("Sourcedoc", mSourcedoc)
                    .ExecuteNonQuery()
                End With
                ' Detail rows are linked to the header by its numeric ID, which is concatenated
                ' directly into the SQL.
                str = "Delete From  GJtempdetail Where ID = " & mID & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = str
                    .Connection = myAccConn
                    .Transaction = myTr
                    .Parameters.Clear()
                    .ExecuteNonQuery()
                End With
                mResult = True
            End If
            ' The commit also runs when nothing was deleted. On an exception the function falls
            ' through to its default of False.
            myTr.Commit()
            myAccConn.Close()
            Return mResult
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Errors raised by the rollback itself are discarded, so the warning box is the only
            ' error shown.
            Try
                myTr.Rollback()
            Catch

            End Try
        Finally
            myAccConn.Close()
        End Try
    End Function
    Private Sub SetDsTemp()
        Select Case myDatabasetype
            Case 0
                myAccConn = New OleDb.OleDbConnection
            Case 1
                myAccConn = New SqlConnection
            Case 2
                myAccConn = New MySqlConnection
        End Select
        Dim str As String = ""
        Try
            With myAccConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myAccStrConn
                .Open()
            End With
            ' The filter keeps only rows whose Acccode is the literal 'Blank'. The filled table
            ' therefore carries GJtempdetail's columns for later use.
            str = "Select * From GJtempdetail Where Acccode='Blank' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(str, myAccConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(str, myAccConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(str, myAccConn)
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


    Public Sub AddCash()
        Dim DtRow As DataRow
        Dim mStr As String = ""
        Dim mRowcount As Integer = 0
        ' Cash rows are handled only when the sale-type text starts with "1".
        If Mid(ComboSaletype.Text, 1, 1) = "1" Then
            ' An empty cash table gets this document's row with Cashstatus "2".
            If myDsCash.Tables("View_cash").Rows.Count = 0 Then
                DtRow = myDsCash.Tables("View_cash").NewRow
                DtRow("Srcdoc") = Me.Name
                DtRow("Refdoc") = TxtDocno.Text
                DtRow("Cashstatus") = "2"
                DtRow("Transday") = TxtDays.DateTime
                DtRow("Roundcode") = myRoundcode
                DtRow("Machineno") = myMachineNo
                DtRow("Totalcashmoney") = TxtNewall.Value
                DtRow("Comments") = TxtComments.Text
                DtRow("Personcode") = ""
                DtRow("Personname") = ""
                DtRow("Usercode") = myUserCode
                DtRow("Item") = 1
                DtRow("Paytype") = "1"
                DtRow("Part") = ""
                DtRow("Accnumber") = ""
                DtRow("Accdays") = TxtDays.DateTime
                DtRow("Cashmoney") = TxtNewall.Value
                DtRow("Acccode") = myCashacc

                myDsCash.Tables("View_cash").Rows.Add(DtRow)
            Else
                ' The loop counts every row whose Refdoc equals this document number. DtRow is
                ' left holding the last match.
                For mRow As Integer = 0 To myDsCash.Tables("View_cash").Rows.Count - 1
                    If TxtDocno.Text = myDsCash.Tables("View_cash").Rows(mRow)("Refdoc") Then
                        mRowcount = mRowcount + 1
                        DtRow = myDsCash.Tables("View_cash").Rows(mRow)
                    End If
                Next
                ' When no row matches, a new row is added with Cashstatus "1". Its Totalcashmoney
                ' equals TxtNewall, so the amount check below finds no difference.
                If mRowcount = 0 Then
                    DtRow = myDsCash.Tables("View_cash").NewRow
                    DtRow("Srcdoc") = Me.Name
                    DtRow("Refdoc") = TxtDocno.Text
                    DtRow("Cashstatus") = "1"
                    DtRow("Transday") = TxtDays.DateTime
                    DtRow("Roundcode") = myRoundcode
                    DtRow("Machineno") = myMachineNo
                    DtRow("Totalcashmoney") = TxtNewall.Value
                    DtRow("Comments") = TxtComments.Text
                    DtRow("Personcode") = ""
                    DtRow("Personname") = ""
                    DtRow("Usercode") = myUserCode
                    DtRow("Item") = 1
                    DtRow("Paytype") = "1"
                    DtRow("Part") = ""
                    DtRow("Accnumber") = ""
                    DtRow("Accdays") = TxtDays.DateTime
                    DtRow("Cashmoney") = TxtNewall.Value
                    DtRow("Acccode") = myCashacc

                    myDsCash.Tables("View_cash").Rows.Add(DtRow)
                End If
                ' The comparison uses this document's row.
                If TxtNewall.Value <> DtRow("Totalcashmoney") Then
                    ' With exactly one row, both amounts are overwritten. For example, a stored
                    ' 500 and a new total of 650 make both Totalcashmoney and Cashmoney 650.
                    If mRowcount = 1 Then
                        DtRow("Totalcashmoney") = TxtNewall.Value
                        DtRow("Cashmoney") = TxtNewall.Value
                    Else
                        ' With several rows, the split cannot be adjusted automatically. A modal
                        ' Frm_cashmoney dialog receives the document number, the form name, the
                        ' date and the new total as the remaining amount, and is disposed once it
                        ' closes.
                        MessageBox.Show(mWarningMsg4, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Dim Frm_cashmoney As New Frm_cashmoney
                        Frm_cashmoney.TxtDocno.Text = TxtDocno.Text
                        Frm_cashmoney.TxtForname.Text = Me.Name
                        Frm_cashmoney.TxtDays.DateTime = TxtDays.DateTime
                        Frm_cashmoney.TxtTotalremain.Value = TxtNewall.Value
                        Frm_cashmoney.ShowDialog(Me)
                        Frm_cashmoney.Dispose()
                    End If
                End If
            End If

        End If
    End Sub
End Class
