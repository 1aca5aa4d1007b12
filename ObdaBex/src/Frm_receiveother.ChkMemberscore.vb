' Shows a member's score after a sale: it looks up the customer's active points membership, adds
' one point for each full Scorecondition amount in the sale total and writes the result to
' LbMemberscore. myDatabasetype chooses OleDb, SQL Server or MySQL objects for the shared myConn
' and myCmd.
Imports System.Drawing.Printing
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports DevExpress.XtraGrid.Views.Grid
Imports Winsock2007
Imports Microsoft.Win32
Imports MySql.Data.MySqlClient

Partial Class Frm_receiveother
    Inherits System.Windows.Forms.Form

    Private Sub ChkMemberscore(ByVal mArcode As String, ByVal mCurrday As Date, ByVal mTotalall As Decimal, ByVal mSaletype As String)
        ' Reset first so that a failed lookup leaves 0 on screen.
        LbMemberscore.Text = "0"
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
        Dim mSQL As String = ""
        Dim mKeepScore As Boolean = False
        Dim mScoreCondition As Decimal = 0
        Dim mMemberScore As Decimal = 0
        Dim CurrentScore As Decimal
        Dim mHasNumber As String
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' OleDb matches parameters by position with "?", while the other providers match the
            ' "@Arcode" name.
            Dim mArcodeParam As String = If(myDatabasetype = 0, "?", "@Arcode")
            mSQL = "Select * From Armember Where Arcode=" & mArcodeParam & " And Keepscore = 'Y' And " & SeekDate(mCurrday) & " Between Memberbeginday And Memberendday "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                Dim mParam As Object = .CreateParameter()
                mParam.ParameterName = "@Arcode"
                ' A Nothing code is sent as an empty string.
                mParam.Value = If(mArcode, "")
                .Parameters.Add(mParam)
                mySqldr = .ExecuteReader()
                ' Parameters are cleared after executing so the command holds none into its next
                ' use.
                .Parameters.Clear()
            End With
            ' Only the first matching membership row is read; no row means no score is kept.
            mySqldr.Read()
            If mySqldr.HasRows = False Then

                mScoreCondition = 0
                mMemberScore = 0
                mKeepScore = False
            Else
                mScoreCondition = mySqldr.Item("Scorecondition")
                mMemberScore = mySqldr.Item("Memberscore")
                mKeepScore = True
            End If
            mySqldr.Close()
            ' Sale types "3" and "4" earn nothing, and a zero Scorecondition would otherwise cause
            ' a division by zero below.
            If mScoreCondition = 0 Or mTotalall = 0 Or mSaletype = "3" Or mSaletype = "4" Then mKeepScore = False
            CurrentScore = 0
            If mKeepScore = True Then
                ' Example: a total of 250 with a condition of 100 gives Floor(2.5) = 2, so an
                ' existing score of 10 becomes 12.
                mHasNumber = Math.Floor((mTotalall / mScoreCondition))
                CurrentScore = mMemberScore + CDec(mHasNumber)
            End If
            LbMemberscore.Text = CurrentScore

            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' Closing here also covers the error path.
            myConn.Close()
        End Try

    End Sub
End Class
