' Loads the ledger rows of View_apcard for one Apcode into a grid, along with header fields and
' phone and fax numbers for that code. ShowApcard fills everything from a given code and sets the
' date range from the rows it reads. ShowCardbyEvent, run by the refresh button, reloads only the
' grid for the code already in TxtApcode, limited to that date range. Both pick provider classes
' by myDatabasetype and a row filter by the first character of ComboShow. Editing any of four
' money cells recomputes that row's Totalcredit and the Totalcredit summary copied into
' TxtTotalcredit.
Imports Infragistics.Win
Imports System.Drawing.Printing
Imports System.Drawing.Font
Imports System.Drawing.Color
Imports System.Drawing.Drawing2D
Imports System.Linq.Expressions
Imports System.Windows.Forms
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Utils.Menu

Partial Public Class Frm_apcard
    Inherits System.Windows.Forms.Form

    Private Sub ShowApcard(ByVal SeekCode As String)
        Dim mDataSet As DataSet
        Dim mSqlstr As String
        Dim mApphoneno, mApphoneType As String
        Dim mLntel, mLntelType As Integer
        Dim mParam As String
        ' An empty code returns at once and leaves the form as it was.
        If SeekCode.Length = 0 Then Exit Sub

        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        mSqlstr = ""
        mApphoneno = ""
        mApphoneType = ""
        mParam = "@Apcode"
        ' OleDb binds by position with "?", so the name given to the parameter later only matters
        ' for SqlClient and MySql; in all three cases the single value fills the single marker.
        If myDatabasetype = 0 Then mParam = "?"

        Try
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()

            ' ComboShow's first character selects the filter: 1 gives rows with status X, 2 gives
            ' status X rows with nonzero Totalcredit, and 3 gives status C. Any other character
            ' leaves mSqlstr empty, so the fill fails and the Catch shows the message.
            If Mid(ComboShow.Text, 1, 1) = "1" Then
                mSqlstr = "Select * From View_apcard Where Apcode=" & mParam & " And  Status = 'X' Order by Dateline,Times,Refdoc "
            End If
            If Mid(ComboShow.Text, 1, 1) = "2" Then
                mSqlstr = "Select * From View_apcard Where Apcode=" & mParam & " And Totalcredit <> 0 And Status = 'X' Order by Dateline,Times,Refdoc "
            End If
            If Mid(ComboShow.Text, 1, 1) = "3" Then
                mSqlstr = "Select * From View_apcard Where Apcode=" & mParam & " And  Status = 'C' Order by Dateline,Times,Refdoc "
            End If

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mSqlstr, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mSqlstr, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSqlstr, myConn)
            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue("@Apcode", SeekCode)

            mDataSet = New DataSet
            myAdapter.Fill(mDataSet, "View_apcard")

            GridControl.DataSource = mDataSet.Tables("View_apcard")

            ' The same query runs a second time through myCmd only to read header fields from the
            ' first row. The @Apcode parameter added here stays in myCmd.Parameters, and the
            ' Apphone query below reuses it.
            myCmd.CommandType = CommandType.Text
            myCmd.CommandText = mSqlstr
            myCmd.Connection = myConn
            myCmd.Parameters.AddWithValue("@Apcode", SeekCode)
            mySqldr = myCmd.ExecuteReader

            ' Read is called before HasRows is checked. With no rows, every header field is reset,
            ' and the blank TxtApcode then skips the phone lookup.
            mySqldr.Read()
            Dim mApcode As String
            mApcode = ""
            If mySqldr.HasRows = True Then
                mApcode = mySqldr.Item("Apcode")
                TxtApcode.Text = mApcode
                TxtAptitle.Text = mySqldr.Item("Aptitle")
                TxtApname.Text = mySqldr.Item("Apname")
                TxtApaddr1.Text = mySqldr.Item("Apaddr1")
                TxtApaddr2.Text = mySqldr.Item("Apaddr2")
                TxtApemail.Text = mySqldr.Item("Apemail")
                TxtApcreditmoney.Value = mySqldr.Item("Apcreditmoney")
            Else
                TxtApcode.Text = ""
                TxtAptitle.Text = ""
                TxtApname.Text = ""
                TxtApaddr1.Text = ""
                TxtApaddr2.Text = ""
                TxtApemail.Text = ""
                TxtApcreditmoney.Value = 0
            End If
            mySqldr.Close()
            TxtAptel.Text = ""
            TxtApfax.Text = ""
            If Trim(TxtApcode.Text).Length > 0 Then
                'Phone
                mSqlstr = "Select * From Apphone Where Apcode=" & mParam
                myCmd.CommandType = CommandType.Text
                myCmd.CommandText = mSqlstr
                myCmd.Connection = myConn
                mySqldr = myCmd.ExecuteReader
                mApphoneno = ""
                mApphoneType = ""
                mLntel = 0
                mLntelType = 0
                ' Rows with Apphonetype "4" go to the fax list and all other rows go to the phone
                ' list. Each list keeps only its first two numbers, adding ",number" and "-ext"
                ' when an extension exists. For example, 021 with no extension and 022 with
                ' extension 15 build ",021,022-15".
                Do While mySqldr.Read
                    If mySqldr.Item("Apphonetype") <> "4" Then
                        mLntel = mLntel + 1
                        If mLntel < 3 Then
                            mApphoneType = mApphoneType & "," + mySqldr.Item("Apphoneno")
                            If mySqldr.Item("Apphoneext").Length <> 0 Then mApphoneType = mApphoneType & "-" & mySqldr.Item("Apphoneext")
                        End If
                    End If
                    If mySqldr.Item("Apphonetype") = "4" Then
                        mLntelType = mLntelType + 1
                        If mLntelType < 3 Then
                            mApphoneno = mApphoneno & "," + mySqldr.Item("Apphoneno")
                            If mySqldr.Item("Apphoneext").Length <> 0 Then mApphoneno = mApphoneno & "-" & mySqldr.Item("Apphoneext")
                        End If
                    End If
                Loop
                mySqldr.Close()
                ' Mid starting at position 2 drops the leading comma, so ",021,022-15" shows as
                ' "021,022-15".
                If mApphoneType.Length > 0 Then TxtAptel.Text = Mid(mApphoneType, 2, mApphoneType.Length)
                If mApphoneno.Length > 0 Then TxtApfax.Text = Mid(mApphoneno, 2, mApphoneno.Length)

            End If
            TxtAptitle.Focus()

            ' The rows are ordered by Dateline, so the first and last rows give the earliest and
            ' latest dates. ShowCardbyEvent later filters on this range.
            If GridView.RowCount > 0 Then
                GridView.MoveFirst()
                TxtBeginday.DateTime = GridView.GetFocusedRowCellValue("Dateline")
                GridView.MoveLast()
                TxtEndday.DateTime = GridView.GetFocusedRowCellValue("Dateline")
            End If
            GridView.MoveFirst()
            ' The footer summary is recomputed before it is read, so TxtTotalcredit matches the
            ' newly bound rows.
            GridView.UpdateTotalSummary()
            TxtTotalcredit.Value = Totalcredit.SummaryItem.SummaryValue
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    Private Sub GridView_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridView.CellValueChanged
        ' While mChkLoop is False, edits do not trigger recalculation.
        If mChkLoop = False Then Exit Sub

        If e.Column.Name = "Totalmoney" Then
            CalcCard()
        End If

        If e.Column.Name = "Totalpayment" Then
            CalcCard()
        End If

        If e.Column.Name = "Totalreduce" Then
            CalcCard()
        End If
        If e.Column.Name = "Totaladd" Then
            CalcCard()
        End If
    End Sub

    ''' <summary>
    ''' Works on the focused row, so it assumes the edited row is the focused one. Totalcredit =
    ''' Totalmoney − Totalpayment − Totalreduce + Totaladd, for example 1000 − 300 − 50 + 20 = 670.
    ''' Any error inside the Try is ignored, leaving the cell and the total unchanged.
    ''' </summary>
    Private Sub CalcCard()
        Dim mTotalmoney, mTotalpayment, mTotalreduce, mTotaladd As Decimal
        Dim mTotalcredit As Decimal
        mTotalmoney = GridView.GetFocusedRowCellValue("Totalmoney")
        mTotalpayment = GridView.GetFocusedRowCellValue("Totalpayment")
        mTotalreduce = GridView.GetFocusedRowCellValue("Totalreduce")
        mTotaladd = GridView.GetFocusedRowCellValue("Totaladd")
        mTotalcredit = 0
        Try

            mTotalcredit = mTotalmoney - mTotalpayment - mTotalreduce + mTotaladd

            ' Writing Totalcredit may raise CellValueChanged again, but that column name is not
            ' one of the four checked, so CalcCard is not re-entered.
            GridView.SetFocusedRowCellValue(GridView.Columns("Totalcredit"), mTotalcredit)

            ' The footer total is refreshed so TxtTotalcredit includes the edited row.
            GridView.UpdateTotalSummary()
            TxtTotalcredit.Value = Totalcredit.SummaryItem.SummaryValue

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Rounds to at most two decimals by formatting to a string and converting back to Decimal.
    ''' Under comma grouping and a dot decimal, 1234.567 becomes "1,234.57" and then 1234.57. With
    ''' no As clause, the value is returned as Object.
    ''' </summary>
    Public Function ConV2Unit(ByVal mNumbercon As Decimal)
        Dim mNumberModen As Decimal
        mNumberModen = 0
        mNumberModen = Format(mNumbercon, "#,###,###,##0.##")
        Return mNumberModen
    End Function

    Private Sub BtnRefresh_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles BtnRefresh.Click
        ShowCardbyEvent()
    End Sub

    ''' <summary>
    ''' Reloads only the grid. The header fields, phone and fax boxes, and date boxes are left as
    ''' they are.
    ''' </summary>
    Private Sub ShowCardbyEvent()
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim mDataSet As DataSet
        Dim mSqlstr As String
        Dim mParam As String
        mSqlstr = ""
        mParam = "@Apcode"
        If myDatabasetype = 0 Then mParam = "?"
        Try
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()

            ' Uses the same ComboShow filter codes as ShowApcard, but the sort order is added only
            ' after the date clause below.
            If Mid(ComboShow.Text, 1, 1) = "1" Then
                mSqlstr = "Select * From View_apcard Where Apcode=" & mParam & " And  Status = 'X' "
            End If
            If Mid(ComboShow.Text, 1, 1) = "2" Then
                mSqlstr = "Select * From View_apcard Where Apcode=" & mParam & " And Totalcredit <> 0 And Status = 'X' "
            End If
            If Mid(ComboShow.Text, 1, 1) = "3" Then
                mSqlstr = "Select * From View_apcard Where Apcode=" & mParam & " And  Status = 'C' "
            End If
            ' The date clause must come after the status filter and before Order by. An
            ' unrecognised ComboShow code leaves the string beginning with " And", so the query
            ' fails into the Catch.
            mSqlstr = mSqlstr & " And Dateline Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
            mSqlstr = mSqlstr & " Order by Dateline,Times,Refdoc"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mSqlstr, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mSqlstr, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSqlstr, myConn)
            End Select
            ' The code comes from TxtApcode, so a code must already have been loaded by
            ' ShowApcard. A blank box returns no rows.
            myAdapter.SelectCommand.Parameters.AddWithValue("@Apcode", TxtApcode.Text)
            mDataSet = New DataSet
            myAdapter.Fill(mDataSet, "View_apcard")
            GridControl.DataSource = mDataSet.Tables("View_apcard")

            GridView.UpdateTotalSummary()
            ' The total is read after the rebind so that it covers only the rows in the chosen
            ' date range.
            TxtTotalcredit.Value = Totalcredit.SummaryItem.SummaryValue
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    Private Sub BtnSeektopic_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles BtnSeektopic.Click
        SeekDataFHD()
    End Sub

End Class
