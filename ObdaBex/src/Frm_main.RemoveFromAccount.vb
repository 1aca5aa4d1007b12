' Removes an unposted journal entry from a separate accounting database, and checks a customer's
' credit limit before money is received. RemoveFromAccount reads the temporary journal header for
' the current document and deletes that header and its details inside one transaction, but only
' when its Postdata flag is "N". The receive-money button runs ChkCreditAr for sale types starting
' with "2", shows a warning if the limit would be exceeded, and then calls Recivemoney whether or
' not the check passed. Both methods replace the shared connection and command objects on myModule
' according to myDatabasetype.
Imports System.IO
Imports System.IO.Ports
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraEditors
Imports Stimulsoft.Report
Imports Stimulsoft.Report.Components
Imports Stimulsoft.Report.Dialogs

Partial Public Class Frm_main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Type 0 uses OleDb, whose "?" markers are positional, so the AddSqlParameter calls must
    ''' follow the same order as the markers in the SQL text.
    ''' </summary>
    Private Function SqlParameterMarker(ByVal name As String) As String
        If myModule.myDatabasetype = 0 Then Return "?"
        Return "@" & name
    End Function

    Private Function RemoveFromAccount() As Boolean
        ' If either setting has one of these values, the method returns False without opening any
        ' connection.
        If myModule.myLinkaccount = "0" Or myModule.myAccStrConn = "N" Then
            Return False
        End If

        Dim mChkUpdate As Boolean = False
        ' The nine-character prefix gets "%" appended below, so the LIKE matches any Sourcedoc
        ' starting with it. For example, "ABCDEFGHIJK" becomes "ABCDEFGHI%".
        Dim mSoucredoc As String = Mid(mSourcedoc, 1, 9)

        Select Case myModule.myDatabasetype
            Case 0
                myModule.myAccConn = New OleDbConnection
                myModule.myCmd = New OleDb.OleDbCommand
            Case 1
                myModule.myAccConn = New SqlConnection
                myModule.myCmd = New SqlClient.SqlCommand
            Case 2
                myModule.myAccConn = New MySqlConnection
                myModule.myCmd = New MySqlCommand
        End Select
        Dim mySql As String = ""
        Try
            With myModule.myAccConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myModule.myAccStrConn
                .Open()
            End With

            '==== ลบ Head

            myModule.myTr = myModule.myAccConn.BeginTransaction(IsolationLevel.ReadCommitted)

            ' The "Y" default means nothing is deleted when no header row matches, so the method
            ' returns False in that case.
            Dim mCheck As String = "Y"
            Dim mID As Integer = 0

            mySql = "Select * From GJtemphead Where Refdoc = " & SqlParameterMarker("Refdoc") & " " _
                & " And Sourcedoc Like " & SqlParameterMarker("Sourcedoc") & " "

            With myModule.myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myModule.myAccConn
                .Transaction = myModule.myTr
                .Parameters.Clear()
                AddSqlParameter("Refdoc", LabelDocno.Text)
                AddSqlParameter("Sourcedoc", mSoucredoc & "%")
                myModule.mySqldr = .ExecuteReader
            End With
            ' Only the first matching header is used; if several match, just its Postdata and ID
            ' are kept.
            myModule.mySqldr.Read()
            If myModule.mySqldr.HasRows = True Then
                mCheck = myModule.mySqldr.Item("Postdata")
                mID = myModule.mySqldr.Item("ID")
            End If

            ' The reader is closed before the same command and connection are reused for the
            ' deletes.
            myModule.mySqldr.Close()

            If mCheck = "N" Then
                mySql = "Delete From  GJtemphead Where Refdoc = " & SqlParameterMarker("Refdoc") & " " _
                    & " And Sourcedoc Like " & SqlParameterMarker("Sourcedoc") & " "

                With myModule.myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySql
                    .Connection = myModule.myAccConn
                    .Transaction = myModule.myTr
                    .Parameters.Clear()
                    AddSqlParameter("Refdoc", LabelDocno.Text)
                    AddSqlParameter("Sourcedoc", mSoucredoc & "%")
                    .ExecuteNonQuery()
                End With

                '==== ลบ Details
                mySql = "Delete From  GJtempdetail Where ID = " & mID & " "

                ' Detail rows are matched by the header ID read earlier, so deleting the header
                ' first does not lose the key.
                With myModule.myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySql
                    .Connection = myModule.myAccConn
                    .Transaction = myModule.myTr
                    .Parameters.Clear()
                    .ExecuteNonQuery()
                End With

                mChkUpdate = True
            End If

            ' The commit runs even when nothing was deleted; this ends the transaction before the
            ' connection closes.
            myModule.myTr.Commit()

            myModule.myAccConn.Close()
            Return mChkUpdate
        Catch ex As Exception
            ' No Return follows this Catch, so the function yields False after an error. A failing
            ' rollback is ignored, and Finally still closes the connection.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                myModule.myTr.Rollback()
            Catch

            End Try
        Finally
            myModule.myAccConn.Close()
        End Try

    End Function

    Private Sub BtnRecivemoney_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRecivemoney.Click
        Dim myDocno As String = LabelDocno.Text
        '== Check Credit
        If Mid(LabelSaletype.Text, 1, 1) = "2" Then
            ' The warning does not block anything, because Recivemoney below runs in either case.
            If Not ChkCreditAr() Then
                MessageBox.Show(mWarningMsg4, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If

        Recivemoney()

    End Sub

    ''' <summary>
    ''' Uses the main connection string, not the accounting one. Returns True when the customer's
    ''' credit allows the current total, and False otherwise or after an error.
    ''' </summary>
    Public Function ChkCreditAr() As Boolean
        Select Case myModule.myDatabasetype
            Case 0
                myModule.myConn = New OleDbConnection
                myModule.myCmd = New OleDb.OleDbCommand
            Case 1
                myModule.myConn = New SqlConnection
                myModule.myCmd = New SqlClient.SqlCommand
            Case 2
                myModule.myConn = New MySqlConnection
                myModule.myCmd = New MySqlCommand
        End Select

        Dim mySql As String = ""
        Dim rd As OleDbDataReader
        Dim rd1 As SqlDataReader
        Dim rd2 As MySqlDataReader
        Dim mCredit As Decimal
        Dim mOutstanding As Decimal
        Try
            With myModule.myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myModule.myStrConn
                .Open()
            End With
            mySql = "Select * From Arcode Where Arcode=" & SqlParameterMarker("Arcode") & " "
            With myModule.myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myModule.myConn
                .Parameters.Clear()
                AddSqlParameter("Arcode", LabelArcode.Text)
                myModule.mySqldr = .ExecuteReader
            End With
            myModule.mySqldr.Read()

            mCredit = 0
            If myModule.mySqldr.HasRows = True Then
                ' If no customer row exists, the credit stays 0 and the check passes.
                mCredit = myModule.mySqldr.Item("Arcreditmoney")
            End If

            myModule.mySqldr.Close()

            ' A credit of zero is treated as no limit, so the second query is skipped.
            If mCredit = 0 Then
                Return True
            End If

            ' Sums Totalcredit over Status 'X' card rows for this customer. The current document
            ' is excluded so its own amount is not counted twice when it is added below.
            mySql = "Select Sum(Totalcredit) As Totalremains From Arcard Where Arcode=" & SqlParameterMarker("Arcode") & " And Status='X' "
            mySql = mySql & " And Refdoc<>" & SqlParameterMarker("Refdoc") & " "
            With myModule.myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myModule.myConn
                .Parameters.Clear()
                AddSqlParameter("Arcode", LabelArcode.Text)
                AddSqlParameter("Refdoc", LabelDocno.Text)
                myModule.mySqldr = .ExecuteReader
            End With
            myModule.mySqldr.Read()

            mOutstanding = 0
            If myModule.mySqldr.HasRows = True Then
                ' SUM over no rows returns NULL, so the outstanding amount then stays 0.
                If Not IsDBNull(myModule.mySqldr.Item("Totalremains")) Then
                    mOutstanding = myModule.mySqldr.Item("Totalremains")
                End If
            End If
            myModule.mySqldr.Close()

            ' For example, with a credit of 10000 and outstanding 8000, a total of 2500 gives
            ' 10500 and fails. A total of 2000 gives exactly 10000, which passes.
            If (mOutstanding + CDec(LabelTotalall.Text)) > mCredit Then
                Return False
            Else
                Return True
            End If

        Catch ex As Exception
            ' With no Return on this path, the function gives False, so the caller shows the
            ' credit warning after the error message.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myModule.myConn.Close()

        Finally
            myModule.myConn.Close()
        End Try

    End Function

End Class
