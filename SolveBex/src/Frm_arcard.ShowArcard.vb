' Loads one customer's receivable card: a grid of View_arcard rows, header fields, and up to two
' phone and two fax numbers. ShowArcard takes a code, fills the grid, and reads the first row into
' the header. It also reads Arphone and sets the date boxes from the first and last grid rows.
' ShowCardbyEvent reloads the grid from TxtArcode and those date boxes. Both methods rebuild the
' shared myConn, myCmd, myAdapter and mySqldr each time. CalcCard recomputes the focused row's
' credit when an amount cell changes, then refreshes the credit total.
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils

Partial Public Class Frm_arcard
    Inherits System.Windows.Forms.Form

    Private Sub ShowArcard(ByVal SeekCode As String)

        ' An empty code returns at once, so the grid and header keep whatever they showed before.
        If SeekCode.Length = 0 Then
            Exit Sub
        End If


        ' myDatabasetype picks the provider: 0 OleDb (Access), 1 SqlClient, 2 MySQL. A fresh
        ' connection and command are built on every call.
        Select Case myDatabasetype
            Case 0   'Access
                myConn = New OleDb.OleDbConnection()
                myCmd = New OleDb.OleDbCommand()
            Case 1   'SQL
                myConn = New SqlClient.SqlConnection()
                myCmd = New SqlClient.SqlCommand()
            Case 2   'MySQL
                myConn = New MySql.Data.MySqlClient.MySqlConnection()
                myCmd = New MySql.Data.MySqlClient.MySqlCommand()
        End Select


        Dim RsData As System.Data.DataSet

        Dim sql As String = ""


        Dim Tel As String = ""
        Dim TelCount As Integer
        Dim Fax As String = ""
        Dim FaxCount As Integer

        Dim pArcode As String = "@Arcode"
        ' OleDb binds parameters by position through "?", so the "@Arcode" name added later only
        ' matters to the other two providers.
        If myDatabasetype = 0 Then pArcode = "?"

        Try



            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With


            ' The first character of ComboShow.Text picks the filter: "1" is status X, "2" is
            ' status X with a nonzero Totalcredit, "3" is status C.
            If Mid(ComboShow.Text, 1, 1) = "1" Then
                sql = "Select * From View_arcard Where Arcode=" & pArcode & " And  Status = 'X' Order by Dateline,Times,Refdoc,Taxdoc "
            End If

            If Mid(ComboShow.Text, 1, 1) = "2" Then
                sql = "Select * From View_arcard Where Arcode=" & pArcode & " And Totalcredit <> 0 And Status = 'X' Order by Dateline,Times,Refdoc,Taxdoc "
            End If

            If Mid(ComboShow.Text, 1, 1) = "3" Then
                sql = "Select * From View_arcard Where Arcode=" & pArcode & " And  Status = 'C' Order by Dateline,Times,Refdoc,Taxdoc "
            End If


            Select Case myDatabasetype
                Case 0   'Access
                    myAdapter = New OleDb.OleDbDataAdapter()
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(sql, CType(myConn, OleDb.OleDbConnection))
                Case 1   'SQL
                    myAdapter = New SqlClient.SqlDataAdapter()
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(sql, CType(myConn, SqlClient.SqlConnection))
                Case 2   'MySQL
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter()
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(sql, CType(myConn, MySql.Data.MySqlClient.MySqlConnection))
            End Select

            ' The adapter's select command is new on each call, so the code parameter must be
            ' attached here before Fill.
            myAdapter.SelectCommand.Parameters.AddWithValue("@Arcode", SeekCode)

            RsData = New System.Data.DataSet
            myAdapter.Fill(RsData, "View_arcard")
            ' The grid binds to the filled table. The column summary read below is computed from
            ' these rows.
            GridControl.DataSource = RsData.Tables("View_arcard")

            ' The same query runs again through a reader, only to take header fields from its
            ' first row.
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = sql
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Arcode", SeekCode)
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()

            Dim custno As String = ""

            ' HasRows is checked after Read. With no rows, every header box is cleared and custno
            ' stays empty, which skips the phone lookup below.
            If mySqldr.HasRows = True Then

                custno = mySqldr.Item("Arcode")

                TxtArcode.Text = custno
                TxtArtitle.Text = mySqldr.Item("Artitle")
                TxtArname.Text = mySqldr.Item("Arname")
                TxtAraddr1.Text = mySqldr.Item("Araddr1")
                TxtAraddr2.Text = mySqldr.Item("Araddr2")
                TxtAremail.Text = mySqldr.Item("Aremail")
                ' The phone and fax boxes are not set here. They are filled from Arphone further
                ' down.
                TxtCreditmoney.Value = mySqldr.Item("Arcreditmoney")
            Else
                TxtArcode.Text = ""
                TxtArtitle.Text = ""
                TxtArname.Text = ""
                TxtAraddr1.Text = ""
                TxtAraddr2.Text = ""
                TxtAremail.Text = ""
                TxtArtel.Text = ""
                TxtArfax.Text = ""
                TxtCreditmoney.Value = 0
            End If

            ' The reader must be closed before myCmd runs another query on the same connection.
            mySqldr.Close()

            '電話,傳真  資料

            If Trim(TxtArcode.Text).Length > 0 Then

                ' custno comes from the view row, not from the typed code.
                If custno <> "" Then

                    sql = "Select * From Arphone Where Arcode=" & pArcode

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = sql
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Arcode", custno)
                        mySqldr = .ExecuteReader
                    End With
                    Tel = ""
                    Fax = ""
                    TelCount = 0
                    FaxCount = 0

                    While mySqldr.Read

                        ' Type "4" counts as fax and any other type as phone. Only the first two
                        ' of each are kept, each with a leading comma and an optional
                        ' "-extension". For example, phone rows 021 (ext 12), 022 and 023 give
                        ' ",021-12,022".
                        If mySqldr.Item("Arphonetype") <> "4" Then
                            TelCount = TelCount + 1

                            If TelCount < 3 Then
                                Tel = Tel & "," + mySqldr.Item("Arphoneno")

                                If mySqldr.Item("Arphoneext").Length <> 0 Then
                                    Tel = Tel & "-" & mySqldr.Item("Arphoneext")
                                End If
                            End If

                        End If

                        If mySqldr.Item("Arphonetype") = "4" Then
                            FaxCount = FaxCount + 1

                            If FaxCount < 3 Then
                                Fax = Fax & "," + mySqldr.Item("Arphoneno")

                                If mySqldr.Item("Arphoneext").Length <> 0 Then
                                    Fax = Fax & "-" & mySqldr.Item("Arphoneext")
                                End If
                            End If

                        End If
                    End While

                    mySqldr.Close()

                    If Tel.Length > 0 Then
                        ' Mid from position 2 drops the leading comma, so ",021-12,022" becomes
                        ' "021-12,022".
                        TxtArtel.Text = Mid(Tel, 2, Tel.Length)
                    Else
                        TxtArtel.Text = ""
                    End If

                    If Fax.Length > 0 Then
                        TxtArfax.Text = Mid(Fax, 2, Fax.Length)
                    Else
                        TxtArfax.Text = ""
                    End If

                End If

                TxtArtitle.Focus()

            End If

            ' The rows are ordered by Dateline first, so the first and last rows give the earliest
            ' and latest dates. ShowCardbyEvent later uses them as its range. An empty grid leaves
            ' both date boxes unchanged.
            If GridView.RowCount > 0 Then
                GridView.MoveFirst()
                TxtBeginday.DateTime = GridView.GetFocusedRowCellValue("Dateline")
                GridView.MoveLast()
                TxtEndday.DateTime = GridView.GetFocusedRowCellValue("Dateline")
            End If

            ' Focus goes back to the first row after the date reads moved it to the last.
            GridView.MoveFirst()

            GridView.UpdateTotalSummary()

            ' The Totalcredit column's summary value becomes the card's total credit.
            TxtTotalcreditmoney.Value = Totalcredit.SummaryItem.SummaryValue

            myConn.Close()

        Catch ee As Exception
            ' On any error the message is shown and the connection is closed, so the next call
            ' starts from a closed state.
            MessageBox.Show(mErrorMsg & ee.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try

    End Sub

    Private Sub GridView_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridView.CellValueChanged

        ' While mChkLoop is False, cell edits do not trigger any recalculation.
        If mChkLoop = False Then
            Exit Sub
        End If

        ' Only the four amount columns cause a recalculation. A change in a column with any other
        ' name is ignored.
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
    ''' Credit is money minus payment minus reduce plus add for the focused row. For example, 1000 -
    ''' 300 - 50 + 20 = 670.
    ''' </summary>
    Private Sub CalcCard()

        Dim moneyValue As Decimal = GridView.GetFocusedRowCellValue("Totalmoney")
        Dim paymentValue As Decimal = GridView.GetFocusedRowCellValue("Totalpayment")
        Dim reduceValue As Decimal = GridView.GetFocusedRowCellValue("Totalreduce")
        Dim addValue As Decimal = GridView.GetFocusedRowCellValue("Totaladd")

        Dim creditValue As Decimal = 0
        ' Any error in the subtraction, the cell write or the summary update is swallowed, and the
        ' earlier cell value and total stay.
        Try
            creditValue = moneyValue - paymentValue - reduceValue + addValue

            ' Writing the result back into the grid keeps the Totalcredit summary in step with the
            ' edit.
            GridView.SetFocusedRowCellValue(GridView.Columns("Totalcredit"), creditValue)

            GridView.UpdateTotalSummary()

            TxtTotalcreditmoney.Value = Totalcredit.SummaryItem.SummaryValue

        Catch ex As Exception
        End Try

    End Sub

    Private Sub BtnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefresh.Click

        ShowCardbyEvent()

    End Sub

    ''' <summary>
    ''' Reloads only the grid, using the code in TxtArcode and the date boxes. The header fields and
    ''' phone numbers are left as they are.
    ''' </summary>
    Private Sub ShowCardbyEvent()

        Select Case myDatabasetype
            Case 0   'Access
                myConn = New OleDb.OleDbConnection()
                myCmd = New OleDb.OleDbCommand()
            Case 1   'SQL
                myConn = New SqlClient.SqlConnection()
                myCmd = New SqlClient.SqlCommand()
            Case 2   'MySQL
                myConn = New MySql.Data.MySqlClient.MySqlConnection()
                myCmd = New MySql.Data.MySqlClient.MySqlCommand()
        End Select


        Dim RsData As System.Data.DataSet
        Dim sql As String = ""

        Dim pArcode As String = "@Arcode"
        If myDatabasetype = 0 Then pArcode = "?"

        Try

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With


            ' When ComboShow starts with anything other than 1, 2 or 3, this unfiltered-status
            ' query stays, so every status is shown.
            sql = "Select * From View_arcard Where Arcode=" & pArcode & " "

            If Mid(ComboShow.Text, 1, 1) = "1" Then
                sql = "Select * From View_arcard Where Arcode=" & pArcode & " And  Status = 'X' "
            End If

            If Mid(ComboShow.Text, 1, 1) = "2" Then
                sql = "Select * From View_arcard Where Arcode=" & pArcode & " And Totalcredit <> 0 And Status = 'X' "
            End If

            If Mid(ComboShow.Text, 1, 1) = "3" Then
                sql = "Select * From View_arcard Where Arcode=" & pArcode & " And  Status = 'C' "
            End If


            ' Each branch ends in a WHERE clause, so the date range can be joined with " And ".
            ' SeekDate turns the two dates into literals inside the SQL text.
            sql = sql & " And Dateline Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "

            ' The order is applied after the date filter, since ORDER BY must come last.
            sql = sql & " Order by Dateline,Times,Refdoc,Taxdoc "

            Select Case myDatabasetype
                Case 0   'Access
                    myAdapter = New OleDb.OleDbDataAdapter()
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(sql, CType(myConn, OleDb.OleDbConnection))
                Case 1   'SQL
                    myAdapter = New SqlClient.SqlDataAdapter()
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(sql, CType(myConn, SqlClient.SqlConnection))
                Case 2   'MySQL
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter()
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(sql, CType(myConn, MySql.Data.MySqlClient.MySqlConnection))
            End Select

            ' The code comes from TxtArcode, which ShowArcard set from the view's first row.
            myAdapter.SelectCommand.Parameters.AddWithValue("@Arcode", TxtArcode.Text)

            RsData = New System.Data.DataSet
            myAdapter.Fill(RsData, "View_arcard")
            GridControl.DataSource = RsData.Tables("View_arcard")

            GridView.UpdateTotalSummary()

            TxtTotalcreditmoney.Value = Totalcredit.SummaryItem.SummaryValue

            myConn.Close()

            ' mShowall becomes "N" only after a reload succeeds. The error path leaves it
            ' unchanged.
            mShowall = "N"


        Catch ee As Exception
            MessageBox.Show(mErrorMsg & ee.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try

    End Sub

    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click

        SeekDataFHD()

    End Sub

End Class
