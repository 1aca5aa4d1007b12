' Fills the receiving-summary form for the year typed in TxtRecvyear. StatisticalData counts
' Recvhead rows for two Buystatus codes in the current branch and shows the counts in two text
' boxes. GenChartSummaryofTopfiveSuppliers sums Totalall per supplier code and plots up to the
' five largest on ChartTopfivesum. Both routines pick connection and command classes from the
' shared myDatabasetype and open the shared myConn with myStrConn. Both close it in Finally.
' ParamMark and AddParam let one SQL text carry the branch or supplier value as a parameter for
' any of the three providers.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraCharts

Partial Public Class Frm_reprecvdetail
    Inherits System.Windows.Forms.Form

    Private Function ParamMark(ByVal name As String) As String
        If myDatabasetype = 0 Then
            Return "?"
        End If
        Return "@" & name
    End Function

    ''' <summary>
    ''' Takes the command as Object so one routine serves all three providers through late binding.
    ''' The name always gets the at-sign prefix, and with the question-mark style the order of
    ''' AddParam calls is what matches values to placeholders. A Nothing value is sent as an empty
    ''' string.
    ''' </summary>
    Private Sub AddParam(ByVal cmd As Object, ByVal name As String, ByVal value As String)
        Dim prm As Object = cmd.CreateParameter()
        prm.ParameterName = "@" & name
        prm.Value = If(value, "")
        cmd.Parameters.Add(prm)
    End Sub

    Private Sub StatisticalData()

        Dim xDs As DataSet
        Dim xSql As String = ""
        Dim xCnt As Integer = 0
        Dim mySqldro As OleDbDataReader
        Dim mySqlDrs As SqlDataReader
        Dim mySqlDre As MySqlDataReader
        Dim xDate1 As Date
        Dim xDate2 As Date
        Dim xTotalDaysInmonth As Integer
        Dim TotalGrand As Decimal = 0
        Dim TotalCancel As Decimal = 0
        Dim xYear1 As Integer
        Dim xYear2 As Integer

        ' A blank year stops here with a warning before any connection is made. A non-numeric year
        ' is caught later when CInt fails inside the Try.
        If Trim(TxtRecvyear.Text).Length = 0 Then
            MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Only types 0, 1 and 2 create new objects; any other value leaves myConn and myCmd as
        ' they were.
        Select Case myDatabasetype
            Case 0 : myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1 : myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2 : myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        xSql = ""
        xCnt = 0
        Cursor.Current = Cursors.WaitCursor

        Try
            With myConn
                ' An open connection is closed first because its ConnectionString cannot be
                ' reassigned while open.
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            xYear1 = CInt(TxtRecvyear.Text)
            xYear2 = CInt(TxtRecvyear.Text)
            ' Years above 2500 are moved down by 543, so 2566 becomes 2023, while 2023 is used as
            ' typed.
            If xYear1 > 2500 Then xYear1 = xYear1 - 543
            If xYear2 > 2500 Then xYear2 = xYear2 - 543
            ''#######################START#########################
            xDate1 = DateTime.ParseExact("01/" & 1.ToString("00") & "/" & xYear1.ToString(), "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
            ' The range runs from 1 January to the last day of December of the same year; for 2023
            ' DaysInMonth gives 31, so xDate2 is 31/12/2023. Both dates are parsed from dd/MM/yyyy
            ' text with the invariant culture, so the machine's calendar does not alter them.
            xTotalDaysInmonth = DateTime.DaysInMonth(xYear2, 12)
            xDate2 = DateTime.ParseExact(xTotalDaysInmonth.ToString() & "/" & 12.ToString("00") & "/" & xYear2.ToString(), "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)

            TotalGrand = 0
            TotalCancel = 0
            xSql = "Select Count(*) As Totaldoc From Recvhead "
            ' Dates are written into the SQL text through SeekDate; only the branch number travels
            ' as a parameter.
            xSql = xSql & " Where Days Between " & SeekDate(xDate1.Date) & " And " & SeekDate(xDate2.Date)
            xSql = xSql & " And Buystatus ='X' And BranchNo=" & ParamMark("BranchNo") & " "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = xSql
                .Connection = myConn
                .Parameters.Clear()
                AddParam(myCmd, "BranchNo", myBranchNo)
                ' The reader goes into the shared mySqldr, which must be closed before myCmd runs
                ' its next query on the same connection.
                mySqldr = .ExecuteReader
            End With

            ' Count(*) returns one row, so a single Read is enough; a NULL count is kept as zero.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("Totaldoc")) Then
                    TotalGrand = mySqldr.Item("Totaldoc")
                Else
                    TotalGrand = 0
                End If
            End If
            mySqldr.Close()

            ' Same year and branch, but counting rows with status C for the second text box.
            xSql = "Select Count(*) As Totalcancel From Recvhead "
            xSql = xSql & " Where Days Between " & SeekDate(xDate1.Date) & " And " & SeekDate(xDate2.Date)
            xSql = xSql & " And Buystatus ='C' And BranchNo=" & ParamMark("BranchNo") & " "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = xSql
                .Connection = myConn
                .Parameters.Clear()
                AddParam(myCmd, "BranchNo", myBranchNo)

                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("Totalcancel")) Then
                    TotalCancel = mySqldr.Item("Totalcancel")
                Else
                    TotalCancel = 0
                End If
            End If
            mySqldr.Close()

            ' Counts are shown with two decimals, e.g. 12 appears as 12.00.
            TxtGrandtotal.Text = TotalGrand.ToString("N2")
            TxtTotalcancel.Text = TotalCancel.ToString("N2")

            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            ' Closing again in Finally covers the error path; on success the close inside Try has
            ' already run.
            myConn.Close()
        End Try

    End Sub

    Private Sub GenChartSummaryofTopfiveSuppliers()

        Dim xDs As DataSet
        Dim xSql As String = ""
        Dim xCnt As Integer = 0
        Dim mySqldro As OleDbDataReader
        Dim mySqlDrs As SqlDataReader
        Dim mySqlDre As MySqlDataReader
        Dim mArgument() As String
        Dim xDate1 As Date
        Dim xDate2 As Date
        Dim xTotalDaysInmonth As Integer
        Dim mCurSeriesIndex As Integer
        Dim mSampleStr() As String
        Dim xYear1 As Integer
        Dim xYear2 As Integer

        If Trim(TxtRecvyear.Text).Length = 0 Then
            Exit Sub
        End If

        Select Case myDatabasetype
            Case 0 : myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1 : myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2 : myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        xSql = ""
        xCnt = 0
        Cursor.Current = Cursors.WaitCursor

        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            xYear1 = CInt(TxtRecvyear.Text)
            xYear2 = CInt(TxtRecvyear.Text)
            If xYear1 > 2500 Then xYear1 = xYear1 - 543
            If xYear2 > 2500 Then xYear2 = xYear2 - 543

            ''#######################START#########################
            xDate1 = DateTime.ParseExact("01/" & 1.ToString("00") & "/" & xYear1.ToString(), "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
            xTotalDaysInmonth = DateTime.DaysInMonth(xYear2, 12)
            xDate2 = DateTime.ParseExact(xTotalDaysInmonth.ToString() & "/" & 12.ToString("00") & "/" & xYear2.ToString(), "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)

            ' Sums Totalall per supplier code for the year and branch, largest first, so row 0
            ' holds the biggest total.
            xSql = "Select Apcode, Sum(Totalall) As Totalalls From Recvhead "
            xSql = xSql & " Where Days Between " & SeekDate(xDate1.Date) & " And " & SeekDate(xDate2.Date) & " "
            xSql = xSql & " And Buystatus ='X' And BranchNo=" & ParamMark("BranchNo") & " "
            xSql = xSql & " Group By Apcode Order By Totalalls Desc"

            Select Case myDatabasetype
                Case 0 : myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(xSql, myConn)
                Case 1 : myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(xSql, myConn)
                Case 2 : myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(xSql, myConn)
            End Select
            ' The branch parameter goes on the adapter's own command; myCmd stays free for the
            ' name lookups in the loop below.
            AddParam(myAdapter.SelectCommand, "BranchNo", myBranchNo)

            xDs = New DataSet
            myAdapter.Fill(xDs, "Recvhead")

            ' ReDim sizes the array to the row count plus one slot, and only the first five
            ' entries are filled.
            ReDim mArgument(xDs.Tables("Recvhead").Rows.Count)

            mSampleStr = New String() {"A", "B", "C", "D", "E"}

            ' Each series is renamed A to E in order and reset to one placeholder point labelled
            ' with that letter. Series that get no supplier row keep this placeholder.
            For i As Integer = 0 To ChartTopfivesum.Series.Count - 1
                Dim series As Series = ChartTopfivesum.Series(i)

                If i < mSampleStr.Length Then
                    series.Name = mSampleStr(i)
                Else
                    series.Name = "Unnamed"
                End If

                series.Points.Clear()

                Dim p As New SeriesPoint(mSampleStr(i))
                series.Points.Add(p)
            Next

            For xCnt = 0 To xDs.Tables("Recvhead").Rows.Count - 1
                ' Leaves after five rows, which are the five largest totals because of the
                ' descending order.
                If xCnt > 4 Then Exit For
                xSql = "Select * From Apcode Where Apcode = " & ParamMark("Apcode")
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = xSql
                    .Connection = myConn
                    .Parameters.Clear()
                    AddParam(myCmd, "Apcode", xDs.Tables("Recvhead").Rows(xCnt).Item("Apcode").ToString())

                    mySqldr = .ExecuteReader
                End With

                mySqldr.Read()
                ' The supplier's Apname becomes the point label. When no Apcode row matches, or
                ' its Apcode is NULL, the label is Empty plus the row index, e.g. Empty2.
                If mySqldr.HasRows = True Then
                    If Not IsDBNull(mySqldr.Item("Apcode")) Then
                        mArgument(xCnt) = mySqldr.Item("Apname")
                    Else
                        mArgument(xCnt) = "Empty" & xCnt
                    End If
                Else
                    mArgument(xCnt) = "Empty" & xCnt
                End If
                mySqldr.Close()


                ' Row n's total replaces the placeholder in series n as its only point. The label
                ' is treated as category text and the total as a number.
                With ChartTopfivesum
                    .Series(xCnt).Points.Clear()
                    .Series(xCnt).ArgumentScaleType = DevExpress.XtraCharts.ScaleType.Qualitative
                    .Series(xCnt).ValueScaleType = DevExpress.XtraCharts.ScaleType.Numerical
                    .Series(xCnt).Points.Add(New SeriesPoint(mArgument(xCnt), New Double() {xDs.Tables("Recvhead").Rows(xCnt).Item("Totalalls")}))
                End With
            Next

            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try

    End Sub

End Class
