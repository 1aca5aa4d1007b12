' Keeps one document's accounting and cash records in step with this form. RemoveFromAccount
' deletes the document's unposted journal header and detail rows. SetDsTemp loads journal-detail
' rows into mDsTemp. AddCash adds or updates the document's row in the in-memory View_cash table.
' The two database methods share the fields myAccConn, myCmd, myTr and myAdapter. Each of those
' two methods builds a fresh connection object for the provider chosen by myDatabasetype (0 OleDb,
' 1 SQL Server, 2 MySQL), opens it with myAccStrConn and closes it before returning.
Imports DevComponents.DotNetBar
Imports Infragistics.Win
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Drawing.Printing
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrintingLinks
Imports System.Management
Imports System.Management.ManagementObjectSearcher

Partial Public Class Frm_apadd
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when a header row for TxtDocno and mSourcedoc was found with Postdata "N"
    ''' and both deletes ran without error. In every other case, including errors, it returns False.
    ''' </summary>
    Private Function RemoveFromAccount() As Boolean
        RemoveFromAccount = False
        Dim QrAcc As String = ""
        Dim Hcheck As String
        Dim Lineid As Integer
        Dim Prm As Object
        Dim PRefdoc As String
        Dim PSourcedoc As String
        ' Either setting means no accounting link, so nothing is touched and the result stays
        ' False.
        If myLinkaccount = "0" Or myAccStrConn = "N" Then Exit Function
        Select Case myDatabasetype
            Case 0
                myAccConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myAccConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myAccConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        ' OleDb takes only positional "?" markers, so its parameter values bind in the order they
        ' are added below: Refdoc first, then Sourcedoc. The other providers match by name.
        PRefdoc = If(myDatabasetype = 0, "?", "@Refdoc")
        PSourcedoc = If(myDatabasetype = 0, "?", "@Sourcedoc")

        Try
            With myAccConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myAccStrConn
                .Open()
            End With
            ' The select and both deletes run in this one transaction, so an error in any of them
            ' leaves neither table changed once the rollback runs.
            myTr = myAccConn.BeginTransaction(IsolationLevel.ReadCommitted)
            ' Starting at "Y" means a document with no header row is treated like a posted one,
            ' and nothing gets deleted.
            Hcheck = "Y"
            Lineid = 0
            QrAcc = "Select * From GJtemphead Where Refdoc = " & PRefdoc & " And Sourcedoc = " & PSourcedoc & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = QrAcc
                .Connection = myAccConn
                .Transaction = myTr
                .Parameters.Clear()
                Prm = .CreateParameter()
                Prm.ParameterName = "@Refdoc"
                Prm.Value = TxtDocno.Text
                .Parameters.Add(Prm)
                Prm = .CreateParameter()
                Prm.ParameterName = "@Sourcedoc"
                Prm.Value = mSourcedoc & ""
                .Parameters.Add(Prm)
                mySqldr = .ExecuteReader
            End With
            ' Only the first matching header row is read, so its Postdata and ID decide the
            ' outcome.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                Hcheck = mySqldr.Item("Postdata")
                Lineid = mySqldr.Item("ID")
            End If
            mySqldr.Close()
            If Hcheck = "N" Then
                ' The Refdoc and Sourcedoc parameters added for the select are still on myCmd.
                ' Clearing them before this delete would leave its markers unbound.
                QrAcc = "Delete From  GJtemphead Where Refdoc = " & PRefdoc & " And Sourcedoc = " & PSourcedoc & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = QrAcc
                    .Connection = myAccConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With

                ' The detail rows are matched on the header's ID value. For example, a header with
                ' Postdata "N" and ID 57 removes that header and every GJtempdetail row whose ID
                ' is 57.
                QrAcc = "Delete From  GJtempdetail Where ID = " & Lineid & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = QrAcc
                    .Connection = myAccConn
                    .Transaction = myTr
                    ' The ID is joined into the SQL text, so the leftover parameters are cleared
                    ' first.
                    .Parameters.Clear()
                    .ExecuteNonQuery()
                End With
                RemoveFromAccount = True
            End If
            ' The commit also runs when Hcheck was not "N". In that case nothing was changed and
            ' the function returns False.
            myTr.Commit()
            myAccConn.Close()
            Exit Function
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                ' Any failure of the rollback itself is swallowed, so the message box is the only
                ' report.
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' This runs after Exit Function as well, so the connection is closed on every path.
            myAccConn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Fills mDsTemp with the GJtempdetail columns and any rows whose Acccode is 'Blank'. The
    ''' result is stored under the table name "GJtempdetail". On error only a message is shown, and
    ''' mDsTemp keeps whatever it held before the failing step.
    ''' </summary>
    Private Sub SetDsTemp()
        Select Case myDatabasetype
            Case 0 : myAccConn = New OleDb.OleDbConnection
            Case 1 : myAccConn = New SqlClient.SqlConnection
            Case 2 : myAccConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        Dim Sql As String = ""
        Try
            With myAccConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myAccStrConn
                .Open()
            End With
            Sql = "Select * From GJtempdetail Where Acccode='Blank' "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(Sql, myAccConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(Sql, myAccConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(Sql, myAccConn)
            End Select
            ' Each call replaces the dataset, so rows added to an earlier mDsTemp are dropped.
            mDsTemp = New DataSet
            mDsTemp.Clear()
            myAdapter.Fill(mDsTemp, "GJtempdetail")
            myAccConn.Close()
        Catch x As Exception
            MessageBox.Show(mErrorMsg & x.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            myAccConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Works only on the View_cash table in myDsCash; no database call is made here. Transday and
    ''' Accdays both take TxtRecvday, and Item is 1.
    ''' </summary>
    Public Sub AddCash()
        Dim myDrNew As DataRow
        Dim Accflex As String = ""
        ' Only buy types whose text starts with "1" produce a cash row. Any other type leaves
        ' View_cash unchanged.
        If Mid(ComboBuytype.Text, 1, 1) = "1" Then
            If myDsCash.Tables("View_cash").Rows.Count = 0 Then
                myDrNew = myDsCash.Tables("View_cash").NewRow
                myDrNew.Item("Srcdoc") = Me.Name
                myDrNew.Item("Refdoc") = TxtDocno.Text
                myDrNew.Item("Cashstatus") = "1"
                myDrNew.Item("Transday") = TxtRecvday.DateTime
                myDrNew.Item("Roundcode") = myRoundcode
                myDrNew.Item("Machineno") = myMachineNo
                myDrNew.Item("Totalcashmoney") = TxtNewall.Value
                myDrNew.Item("Comments") = TxtComments.Text
                myDrNew.Item("Personcode") = ""
                myDrNew.Item("Personname") = ""
                myDrNew.Item("Usercode") = myUserCode
                myDrNew.Item("Item") = 1
                myDrNew.Item("Paytype") = "1"
                myDrNew.Item("Part") = ""
                myDrNew.Item("Accnumber") = ""
                myDrNew.Item("Accdays") = TxtRecvday.DateTime
                myDrNew.Item("Cashmoney") = TxtNewall.Value
                myDrNew.Item("Acccode") = myCashacc
                myDsCash.Tables("View_cash").Rows.Add(myDrNew)
            Else
                Dim n As Integer = 0
                ' Counts every row whose Refdoc equals TxtDocno. myDrNew is left pointing at the
                ' last match.
                For i As Integer = 0 To myDsCash.Tables("View_cash").Rows.Count - 1
                    If TxtDocno.Text = myDsCash.Tables("View_cash").Rows(i).Item("Refdoc") Then
                        n = n + 1
                        myDrNew = myDsCash.Tables("View_cash").Rows(i)
                    End If
                Next
                If n = 0 Then
                    myDrNew = myDsCash.Tables("View_cash").NewRow
                    myDrNew.Item("Srcdoc") = Me.Name
                    myDrNew.Item("Refdoc") = TxtDocno.Text
                    myDrNew.Item("Cashstatus") = "1"
                    myDrNew.Item("Transday") = TxtRecvday.DateTime
                    myDrNew.Item("Roundcode") = myRoundcode
                    myDrNew.Item("Machineno") = myMachineNo
                    myDrNew.Item("Totalcashmoney") = TxtNewall.Value
                    myDrNew.Item("Comments") = TxtComments.Text
                    myDrNew.Item("Personcode") = ""
                    myDrNew.Item("Personname") = ""
                    myDrNew.Item("Usercode") = myUserCode
                    myDrNew.Item("Item") = 1
                    myDrNew.Item("Paytype") = "1"
                    myDrNew.Item("Part") = ""
                    myDrNew.Item("Accnumber") = ""
                    myDrNew.Item("Accdays") = TxtRecvday.DateTime
                    myDrNew.Item("Cashmoney") = TxtNewall.Value
                    myDrNew.Item("Acccode") = myCashacc
                    myDsCash.Tables("View_cash").Rows.Add(myDrNew)
                Else
                ' The new total is compared only with the last matching row. For example, with one
                ' match holding 500 and TxtNewall at 600, both money columns become 600. With two
                ' matches the dialog opens instead.
                If TxtNewall.Value <> myDrNew.Item("Totalcashmoney") Then
                    If n = 1 Then
                        myDrNew.Item("Totalcashmoney") = TxtNewall.Value
                        myDrNew.Item("Cashmoney") = TxtNewall.Value
                    Else
                        ' When several rows carry this document, the amount cannot be put on one
                        ' row. The user splits TxtNewall across them in Frm_cashmoney, which gets
                        ' the document number, this form's name and the date.
                        MessageBox.Show(mWarningMsg3, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Dim myF As New Frm_cashmoney
                        myF.TxtDocno.Text = TxtDocno.Text
                        myF.TxtForname.Text = Me.Name
                        myF.TxtDays.DateTime = TxtDays.DateTime
                        myF.TxtTotalremain.Value = TxtNewall.Value
                        myF.ShowDialog(Me)
                    End If

                End If
                End If
            End If
        End If
    End Sub
End Class
