' Computes a member's point balance after a sale. It opens a connection for the configured
' provider, reads the member row that keeps score and whose membership covers the sale date, and
' adds the sale's earned points to the stored Memberscore. It returns 0 when no member matches,
' when the condition or total is zero, for sale types "3" or "4", or on error.
Imports Microsoft.VisualBasic.PowerPacks
Imports DevExpress.XtraGrid.Columns
Partial Public Class Frm_sale
    Inherits System.Windows.Forms.Form

    Private Function ChkMemberscore(ByVal mArcode As String, ByVal mCurrday As Date, ByVal mTotalall As Decimal, ByVal mSaletype As String) As Decimal
        Select Case myDatabasetype
            Case 0 '0:OleDb
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1 '1:MSSQL
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2 '2:MySQl
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim mySQL As String = ""
        Dim mFound As Boolean = False
        Dim mScorecondition, myMemberscore, mNewscore As Decimal
        mScorecondition = 0
        myMemberscore = 0
        Try
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn : myConn.Open()

            ' OleDb binds "?" by position, so the parameter name set below only matters for the
            ' named providers.
            Dim mParam As String = If(myDatabasetype = 0, "?", "@Arcode")
            mySQL = "Select * From Armember Where Arcode=" & mParam & " And Keepscore = 'Y' And " & SeekDate(mCurrday) & " Between Memberbeginday And Memberendday "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySQL
                .Connection = myConn
                Dim mPar As Object = .CreateParameter()
                mPar.ParameterName = "@Arcode"
                mPar.Value = If(mArcode, "")
                .Parameters.Add(mPar)
                mySqldr = .ExecuteReader
            End With
            ' Only the first matching row is used.
            mySqldr.Read()
            If mySqldr.HasRows = False Then
                mScorecondition = 0
                myMemberscore = 0
                mFound = False
            Else
                mScorecondition = mySqldr("Scorecondition")
                myMemberscore = mySqldr("Memberscore")
                mFound = True
            End If
            mySqldr.Close()
            ' With no matching row the condition is 0, so this line also leaves mFound False.
            If mScorecondition = 0 Or mTotalall = 0 Or mSaletype = "3" Or mSaletype = "4" Then mFound = False

            mNewscore = 0
            If mFound = True Then
                ' Points are whole multiples of the condition, rounded down. For example, a total
                ' of 250 with a condition of 100 and a stored score of 10 gives floor(2.5) = 2, so
                ' the result is 12.
                Dim myFloor As String = Math.Floor(mTotalall / mScorecondition)
                mNewscore = myMemberscore + CDec(myFloor)
                ' A negative total lowers the score, but never below zero.
                If mNewscore < 0 Then mNewscore = 0
            End If
            myConn.Close()
            Return mNewscore
        Catch ex As Exception
            ' On failure the message is shown and 0 is returned, while Finally still closes the
            ' connection.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : Return 0
        Finally : myConn.Close()
        End Try
    End Function
End Class
