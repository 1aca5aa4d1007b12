' Form logic for the stock-code screen that checks grid barcodes against other stock codes, shows
' current remaining stock and cost, and fills a stock-card movement grid with an opening balance.
' Each routine picks the OleDb, SQL Server or MySQL classes from myDatabasetype and reuses the
' form's shared myConn, myCmd, mySqldr and myAdapter. Each opens and closes its own connection and
' reports errors in a message box. BtnCalcStcard_Click runs the stock-card routines in order:
' current remain, the movement grid with its opening balance, then the FIFO view.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class Frm_stcode
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the inside of a quoted SQL literal by doubling single quotes, so O'Neil becomes
    ''' O''Neil. Backslashes are doubled only for MySQL (type 2), because MySQL treats them as
    ''' escape characters inside strings.
    ''' </summary>
    Private Function SqlLiteral(ByVal mValue As String) As String
        Dim mText As String = Replace(mValue, "'", "''")
        If myDatabasetype = 2 Then mText = Replace(mText, "\", "\\")
        Return mText
    End Function

    ''' <summary>
    ''' Sets mCheckBarcode to the first grid barcode already stored in Stcodecount. Mode "A" reports
    ''' any match; mode "E" reports only a match that belongs to a stock code other than TxtStcode.
    ''' It stays empty when nothing conflicts, when the mode is neither value, or when an error is
    ''' caught.
    ''' </summary>
    Private Sub CheckBarcode(ByVal mMode As String)
        TxtStcomments.Focus()
        mCheckBarcode = ""
        Select Case myDatabasetype
            ' 0 selects OleDb, 1 selects SQL Server and 2 selects MySQL; any other value leaves
            ' the previous objects in place.
            Case 0 : myConn = New OleDbConnection : myCmd = New OleDbCommand
            Case 1 : myConn = New SqlConnection : myCmd = New SqlCommand
            Case 2 : myConn = New MySqlConnection : myCmd = New MySqlCommand
        End Select

        Dim mSQLstr As String = ""
        Dim ua As OleDbDataReader
        Dim ub As SqlDataReader
        Dim uc As MySqlDataReader

        Try
            With myConn
                ' The connection object is shared across the form, so it is closed before its
                ' connection string is reassigned.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With


            'Again, we verify search database records

            GridView.MoveFirst()

            Dim mRow As Integer

            ' The loop index only counts rows. The row actually read is the grid's focused row,
            ' which MoveFirst sets and MoveNext advances at the end of each pass.
            For mRow = 0 To GridView.RowCount - 1

                Dim mBarcodeitem As String = Trim(GridView.GetFocusedRowCellValue("Barcodeitem"))
                Dim mStcode As String = ""
                Dim mFound As Boolean = False

                ' Blank barcodes are skipped without a query but still advance the focused row.
                If Trim(mBarcodeitem).Length > 0 Then
                    'Is there any same Model In database

                    mSQLstr = "Select * From Stcodecount Where Barcodeitem='" & SqlLiteral(mBarcodeitem) & "'"

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSQLstr
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With

                    ' Only the first matching record is examined. HasRows tells whether the
                    ' barcode exists at all.
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        mFound = True
                        mStcode = mySqldr.Item("Stcode")
                    End If
                    mySqldr.Close()

                    ' Example in mode "E": if barcode X is stored under stock code B while
                    ' TxtStcode holds A, X is reported. If it is stored under A, the record being
                    ' edited owns it and the loop continues.
                    If mFound = True Then
                        If mMode = "A" Then
                            mCheckBarcode = mBarcodeitem
                            Exit For
                        ElseIf mMode = "E" Then
                            If TxtStcode.Text <> mStcode Then
                                mCheckBarcode = mBarcodeitem
                                Exit For
                            End If
                        End If
                    End If

                End If

                GridView.MoveNext()
            Next

            myConn.Close()
            ' Puts the focus back on the first row after the scan, including when Exit For stopped
            ' it part-way.
            GridView.MoveFirst()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try


    End Sub

    ''' <summary>
    ''' Sums the remaining quantity and cost in Stcoderemain for one stock code. A blank location
    ''' code covers all locations. The totals go to the two remain labels.
    ''' </summary>
    Private Sub CalcStcoderemain(ByVal mStcode As String, ByVal mLocationcode As String)

        ' Cost types whose text starts with "4" get no remain figures, and the labels keep their
        ' previous values.
        If Mid(Me.ComboCosttype.Text, 1, 1) = "4" Then Exit Sub

        Select Case myDatabasetype
            Case 0 : myConn = New OleDbConnection : myCmd = New OleDbCommand
            Case 1 : myConn = New SqlConnection : myCmd = New SqlCommand
            Case 2 : myConn = New MySqlConnection : myCmd = New MySqlCommand
        End Select

        Dim mSQLstr As String = ""
        Dim ua As OleDbDataReader
        Dim ub As SqlDataReader
        Dim uc As MySqlDataReader

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            If Trim(mLocationcode).Length = 0 Then
                mSQLstr = "Select Sum(Stremain) As ChkStremain,Sum(Stremainsumcost) As ChkStremainsumcost From Stcoderemain Where Stcode='" & SqlLiteral(mStcode) & "'"
            Else
                mSQLstr = "Select Sum(Stremain) As ChkStremain,Sum(Stremainsumcost) As ChkStremainsumcost From Stcoderemain Where Stcode='" & SqlLiteral(mStcode) & "' And "
                mSQLstr = mSQLstr & "Locationcode='" & SqlLiteral(mLocationcode) & "'"
            End If

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQLstr
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()

            Dim mStremain As Decimal = 0
            Dim mStremainsumcost As Decimal = 0

            ' SUM returns NULL when no rows match. The totals then stay 0, and the cost total is
            ' read only when the quantity total exists.
            If Not IsDBNull(mySqldr.Item("ChkStremain")) Then
                mStremain = mySqldr.Item("ChkStremain")
                mStremainsumcost = mySqldr.Item("ChkStremainsumcost")
            End If

            mySqldr.Close()

            ' A zero total is shown as "0.0". Other values use the grouped pattern, so 1234.5
            ' becomes "1,234.50".
            If mStremain = 0 Then
                Me.LbStremaindata.Text = "0.0"
            Else
                Me.LbStremaindata.Text = Format(mStremain, "#,###,###.00")
            End If

            If mStremainsumcost = 0 Then
                Me.LbStremainsumcostdata.Text = "0.0"
            Else
                Me.LbStremainsumcostdata.Text = Format(mStremainsumcost, "#,###,###.00")
            End If

            myConn.close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try

    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' An empty stock code does nothing. Otherwise the three routines run in order, each opening
    ''' its own connection.
    ''' </summary>
    Private Sub BtnCalcStcard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCalcStcard.Click

        If TxtStcode.Text.Length <= 0 Then
            Exit Sub
        End If

        CalcStcoderemain(TxtStcode.Text, GetLocationcodeCard())
        SetStcard(TxtStcode.Text)
        SetStcardFIFO(TxtStcode.Text)


    End Sub

    ''' <summary>
    ''' Loads the Stcard rows for SeekCode between the begin and end dates into the grid. It then
    ''' totals the movements before the begin date to show the opening remain, and passes the
    ''' in-quantity and in-cost totals to CalcRemain.
    ''' </summary>
    Private Sub SetStcard(ByVal SeekCode As String)

        If Mid(Me.ComboCosttype.Text, 1, 1) = "4" Then Exit Sub

        Dim mRs As DataSet

        Select Case myDatabasetype
            Case 0 : myConn = New OleDbConnection : myCmd = New OleDbCommand
            Case 1 : myConn = New SqlConnection : myCmd = New SqlCommand
            Case 2 : myConn = New MySqlConnection : myCmd = New MySqlCommand
        End Select

        Select Case myDatabasetype
            Case 0 : myConn = New OleDbConnection
            Case 1 : myConn = New SqlConnection
            Case 2 : myConn = New MySqlConnection
        End Select


        Dim mSQLstr As String = ""
        mSQLstr = "Select * From Stcard Where Stcode='" & SqlLiteral(SeekCode) & "' "
        mSQLstr = mSQLstr & " And Days Between " & SeekDate(TxtBeginday.DateTime) & _
            " And " & SeekDate(TxtEndday.DateTime) & " "


        ' Index 0 of ComboLocationSeek means no location filter. Any other choice filters both
        ' queries by GetLocationcodeCard.
        If Me.ComboLocationSeek.SelectedIndex <> 0 Then
            mSQLstr = mSQLstr & " And Locationcode ='" & SqlLiteral(GetLocationcodeCard()) & "' "
        End If

        ' Sorting by day, time and then the in and out series keeps movements on the same day in
        ' posting order.
        mSQLstr = mSQLstr & " Order By Days,Times,Inseries,Outseries"

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Select Case myDatabasetype
                Case 0 : myAdapter = New OleDbDataAdapter With {.SelectCommand = New OleDbCommand(mSQLstr, myConn)}
                Case 1 : myAdapter = New SqlDataAdapter With {.SelectCommand = New SqlCommand(mSQLstr, myConn)}
                Case 2 : myAdapter = New MySqlDataAdapter With {.SelectCommand = New MySqlCommand(mSQLstr, myConn)}
            End Select
            mRs = New DataSet

            With myAdapter
                .Fill(mRs, "Stcard")
            End With

            'Instock, Outstock, Remain
            Me.GridControlStcard.DataSource = mRs.Tables("Stcard")

            ' The opening balance window always ends on the day before the begin date. It starts
            ' on the day after the processed date shown in LbStdayprocessdata, unless that start
            ' would fall after the end.
            Dim mStartForCount As Date

            'First, we start ++++++++++++++++++++

            mStartForCount = DateAdd(DateInterval.Day, 1, CDate(Me.LbStdayprocessdata.Text))

            Dim mStdate As Date = DateAdd(DateInterval.Day, -1, Me.TxtBeginday.DateTime)

            mSQLstr = "Select Sum(Instock) As Instocks, Sum(Outstock) As Outstocks, Sum(Insumcost) As Insumcosts "
            mSQLstr = mSQLstr & " From Stcard Where Stcode ='" & SqlLiteral(SeekCode) & "' "

            ' Example: with the label at day 10, the start is day 11. A begin date of day 11 gives
            ' an end of day 10, so the window falls back to starting at myStdayprocess. A begin
            ' date of day 20 gives a window of days 11 to 19.
            If mStartForCount.Date > mStdate.Date Then
                mSQLstr = mSQLstr & " And Days Between " & SeekDate(myStdayprocess) & _
               " And " & SeekDate(mStdate) & " "
            Else
                mSQLstr = mSQLstr & " And Days Between " & SeekDate(mStartForCount) & _
                " And " & SeekDate(mStdate) & " "
            End If

            If Me.ComboLocationSeek.SelectedIndex <> 0 Then
                mSQLstr = mSQLstr & " And Locationcode ='" & SqlLiteral(GetLocationcodeCard()) & "' "
            End If

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQLstr
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With


            mySqldr.Read()

            Dim mInstock As Decimal = 0
            Dim mOutstock As Decimal = 0
            Dim mInsumcost As Decimal = 0

            ' Each sum is read separately because any of them may be NULL when no movements fall
            ' in the window.
            If mySqldr.HasRows = True Then

                If Not IsDBNull(mySqldr.Item("Instocks")) Then
                    mInstock = mySqldr.Item("Instocks")
                End If

                If Not IsDBNull(mySqldr.Item("Outstocks")) Then
                    mOutstock = mySqldr.Item("Outstocks")
                End If

                If Not IsDBNull(mySqldr.Item("Insumcosts")) Then
                    mInsumcost = mySqldr.Item("Insumcosts")
                End If

                ' Opening remain equals in minus out. For example, 150 in and 40 out shows
                ' "110.00".
                If mInstock - mOutstock = 0 Then
                    Me.LbRemaindata.Text = "0.00"
                Else
                    Me.LbRemaindata.Text = Format(mInstock - mOutstock, "#,###,###.00")
                End If

            Else
                Me.LbRemaindata.Text = "0.00"
            End If

            mySqldr.Close()

            ' Runs even when no rows were found, in which case it receives zeros.
            CalcRemain(mInstock, mInsumcost)

            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' Finally closes the connection on both the normal path and the error path.
            myConn.Close()
        End Try

    End Sub


End Class
