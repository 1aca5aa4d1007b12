' Fills the form's statistics text boxes with yearly counts for the current branch, read from the
' Salehead table. StatisticalData takes the year from TxtSaleyear, chooses connection and command
' types from myDatabasetype, and opens the shared myConn with myStrConn. It then runs five count
' queries in sequence on the shared myConn, myCmd and mySqldr, closing the reader after each one.
' All five queries use the same inclusive range for that year and differ only in their status and
' sale-type filters.
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports System.Globalization

Partial Public Class Frm_repsaledetail
    Inherits System.Windows.Forms.Form

    Private Sub StatisticalData()
        ' Only blank or whitespace input is caught here. Non-numeric text gets past this check,
        ' fails later at CInt and is handled by the Catch block.
        If Trim(TxtSaleyear.Text).Length = 0 Then
            MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            ' The values 0, 1 and 2 select OleDb, SqlClient or MySQL objects. Any other value
            ' leaves myConn and myCmd as they were before this call.
            Select Case myDatabasetype
                Case 0
                    myConn = New OleDb.OleDbConnection
                    myCmd = New OleDb.OleDbCommand
                Case 1
                    myConn = New SqlClient.SqlConnection
                    myCmd = New SqlClient.SqlCommand
                Case 2
                    myConn = New MySqlConnection
                    myCmd = New MySqlCommand
            End Select

            Dim mySql As String = ""
            Dim mrecord As Integer = 0
            Cursor.Current = Cursors.WaitCursor
            Try
                With myConn
                    ' Closing first lets ConnectionString be reassigned, which ADO.NET allows only
                    ' while the connection is closed.
                    If .State = ConnectionState.Open Then .Close()
                    .ConnectionString = myStrConn
                    .Open()
                End With

                Dim mFromy As Integer = CInt(TxtSaleyear.Text)
                Dim mToy As Integer = CInt(TxtSaleyear.Text)

                ' Years above 2500 are reduced by 543, so an entry of 2566 becomes 2023. A year of
                ' 2500 or lower is used unchanged.
                If mFromy > 2500 Then
                    mFromy = mFromy - 543
                End If

                If mToy > 2500 Then
                    mToy = mToy - 543
                End If

                ' For the year 2023 this parses "01/01/2023". InvariantCulture keeps the parse
                ' independent of the machine's regional settings.
                Dim mFromDate As Date = Date.ParseExact("01/" & 1.ToString("00") & "/" & mFromy.ToString, "dd/MM/yyyy", CultureInfo.InvariantCulture)
                ' December always has 31 days, so this gives "31/12/2023" for 2023. Together with
                ' the line above, this forms the inclusive Between range used by every query.
                Dim mTodate As Date = Date.ParseExact(DateTime.DaysInMonth(mToy, 12).ToString & "/" & 12.ToString("00") & "/" & mToy.ToString, "dd/MM/yyyy", CultureInfo.InvariantCulture)
                Dim mTotaldoc As Decimal = 0.0
                Dim mTotalcancel As Decimal = 0.0
                Dim mCashsale As Decimal = 0.0
                Dim mCreditsale As Decimal = 0.0
                Dim mOthersale As Decimal = 0.0

                mySql = "Select Count(*) As Totaldoc From Salehead "
                mySql &= " Where Days Between " & SeekDate(mFromDate.Date) & " And " & SeekDate(mTodate.Date)
                ' This query counts rows with status X. The cash, credit and other queries below
                ' add a Saletype filter to the same X condition, and the next query counts status
                ' C. The branch number is spliced into the SQL text as a literal.
                mySql &= " And Salestatus ='" & "X" & "' And BranchNo='" & myBranchNo & "' "

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySql
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                ' Count(*) returns a single row even when nothing matches, so a period with no
                ' matching rows yields 0 through the normal path.
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    If Not IsDBNull(mySqldr.Item("Totaldoc")) Then
                        mTotaldoc = CDec(mySqldr.Item("Totaldoc"))
                    Else
                        mTotaldoc = 0
                    End If
                End If
                ' The reader has to be closed before myCmd can execute again on the same
                ' connection.
                mySqldr.Close()

                mySql = "Select Count(*) As Totalcancel From Salehead "
                mySql &= " Where Days Between " & SeekDate(mFromDate.Date) & " And " & SeekDate(mTodate.Date)
                mySql &= " And Salestatus ='" & "C" & "' And BranchNo='" & myBranchNo & "' "

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySql
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    If Not IsDBNull(mySqldr.Item("Totalcancel")) Then
                        mTotalcancel = CDec(mySqldr.Item("Totalcancel"))
                    Else
                        mTotalcancel = 0
                    End If
                End If
                mySqldr.Close()

                mySql = "Select Count(*) As Cashsale From Salehead "
                mySql &= " Where Days Between " & SeekDate(mFromDate.Date) & " And " & SeekDate(mTodate.Date)
                mySql &= " And Salestatus ='" & "X" & "' And BranchNo='" & myBranchNo & "' "
                mySql &= " And Saletype ='" & "1" & "' "

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySql
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    If Not IsDBNull(mySqldr.Item("Cashsale")) Then
                        mCashsale = CDec(mySqldr.Item("Cashsale"))
                    Else
                        mCashsale = 0
                    End If
                End If
                mySqldr.Close()

                mySql = "Select Count(*) As Creditsale From Salehead "
                mySql &= " Where Days Between " & SeekDate(mFromDate.Date) & " And " & SeekDate(mTodate.Date)
                mySql &= " And Salestatus ='" & "X" & "' And BranchNo='" & myBranchNo & "' "
                mySql &= " And Saletype ='" & "2" & "' "

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySql
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    If Not IsDBNull(mySqldr.Item("Creditsale")) Then
                        mCreditsale = CDec(mySqldr.Item("Creditsale"))
                    Else
                        mCreditsale = 0
                    End If
                End If
                mySqldr.Close()

                mySql = "Select Count(*) As Othersale From Salehead "
                mySql &= " Where Days Between " & SeekDate(mFromDate.Date) & " And " & SeekDate(mTodate.Date)
                mySql &= " And Salestatus ='" & "X" & "' And BranchNo='" & myBranchNo & "' "
                ' Sale types 3 and 4 are counted together. The parentheses stop the Or from
                ' bypassing the status and branch conditions.
                mySql &= " And (Saletype ='" & "3" & "' or Saletype ='" & "4" & "') "

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySql
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    If Not IsDBNull(mySqldr.Item("Othersale")) Then
                        mOthersale = CDec(mySqldr.Item("Othersale"))
                    Else
                        mOthersale = 0
                    End If
                End If
                mySqldr.Close()

                ' The document and cancellation counts are shown without decimals. The three
                ' sale-type counts use N2, so they show two decimal places.
                TxtTotaldoc.Text = mTotaldoc.ToString("N0")
                TxtTotalcancel.Text = mTotalcancel.ToString("N0")
                TxtCashsale.Text = mCashsale.ToString("N2")
                TxtCreditsale.Text = mCreditsale.ToString("N2")
                TxtOthersale.Text = mOthersale.ToString("N2")

                myConn.Close()

            Catch ex As Exception
                ' Parse, connection and query errors all end here, with the exception text
                ' appended to mErrorMsg. None of the five text boxes is updated on error, because
                ' they are all set only after the last query.
                MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                Cursor.Current = Cursors.Default
                ' This runs on both success and failure. Closing an already closed ADO.NET
                ' connection has no effect, so repeating the close from the Try block does no
                ' harm.
                myConn.Close()
            End Try
        End If
    End Sub

End Class
