' Builds two stock reports for the form: per-item remaining stock with cost and amount, and a
' top-selling list. myDatabasetype picks the provider for both reports (0 OleDb, 1 SqlClient, 2
' MySql), and that choice also sets the parameter placeholder style. The stock report first fills
' a dataset with the item list, then for each row runs two aggregate queries on the shared myCmd
' and writes computed values back into that row before binding it to the grid. The top-sale report
' fills one aggregated, sorted table and trims it to the requested count. Both reports reuse the
' form-level myConn, myCmd and myAdapter, so they rebuild these on each run.
Imports DevExpress.XtraCharts
Partial Public Class Frm_showanalysis
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the stock-remain report; any failure inside is caught and shown as a message rather
    ''' than raised here.
    ''' </summary>
    Private Sub BtnGenStremain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGenStremain.Click
        Call GenStremain()


    End Sub
    ''' <summary>
    ''' Computes, for each item with Cuttype 'Y', remaining quantity = stored remain + card stock-in
    ''' − card stock-out, then picks a unit cost from Costtype and fills Remainquan, Cost and Amount
    ''' in the dataset.
    ''' </summary>
    Sub GenStremain()
        ' Creates a new connection and command of the provider type, so state from an earlier run
        ' is not reused.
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

        Dim mySqlStr As String = ""
        Dim mydataset As DataSet
        Dim mySqldr0 As OleDb.OleDbDataReader
        Dim mySqldr1 As SqlClient.SqlDataReader
        Dim mySqldr2 As MySql.Data.MySqlClient.MySqlDataReader
        Dim myDate As Date
        Dim I As Integer
        Dim SumInstock, SumOutstock, Remaininstock, Costofremain, Amountofremain, SumIncosts As Decimal
        Dim SumInsumcosts, SumRemain, SumRemaincosts, SumRemainsumcosts, CosforACP As Decimal
        Try

            With myConn
                ' ADO.NET does not allow ConnectionString to change while the connection is open,
                ' so it is closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Card movements are summed from the day after myStdayprocess, so the Stcoderemain
            ' totals act as the opening balance and that day itself is not counted twice.
            myDate = DateAdd(DateInterval.Day, 1, myStdayprocess)

            ' OleDb binds parameters by position with "?", so the AddWithValue calls below must
            ' follow the order in which the placeholders appear in the text; the other providers
            ' bind by the @ name.
            Dim mBeginParam As String = If(myDatabasetype = 0, "?", "@Begincode")
            Dim mEndParam As String = If(myDatabasetype = 0, "?", "@Endcode")
            Dim mCodeParam As String = If(myDatabasetype = 0, "?", "@Stcode")
            Dim mLocationParam As String = If(myDatabasetype = 0, "?", "@Locationcode")
            mySqlStr = " SELECT   Stcodemain.Stcode,Stcodemain.Stbarcode,Stcodemain.Stdes,Stcodemain.Stcount,Stcodemain.Costtype,Stcodemain.Stdcost,"
            mySqlStr = mySqlStr & " Max(Stcardsum.Instocks) As Instocks, Max(Stcardsum.Outstocks) AS Outstocks,Sum(Stcoderemain.Stremain) As Stremains, "
            ' Stdcost*0 yields three zero columns of the cost column's numeric type, which act as
            ' writable slots the loop later overwrites per row.
            mySqlStr = mySqlStr & " Sum(Stcodemain.Stdcost*0) As Remainquan,Sum(Stcodemain.Stdcost*0) As Cost,Sum(Stcodemain.Stdcost*0) As Amount  "
            mySqlStr = mySqlStr & " FROM  ((Stcodemain LEFT OUTER JOIN "
            mySqlStr = mySqlStr & " (Select Stcode, Sum(Instock) As Instocks, Sum(Outstock) As Outstocks From Stcard Group By Stcode) As Stcardsum ON Stcodemain.Stcode = Stcardsum.Stcode) LEFT OUTER JOIN "
            mySqlStr = mySqlStr & " Stcoderemain ON Stcodemain.Stcode = Stcoderemain.Stcode) "
            mySqlStr = mySqlStr & " Where Stcodemain.Cuttype='Y' "

            ' Both codes give a range, and only one code gives an exact match on that code. If
            ' both are empty, all items with Cuttype 'Y' are listed.
            If TxtBegincode.Text <> "" And TxtEndcode.Text <> "" Then
                mySqlStr = mySqlStr & " And Stcodemain.Stcode Between " & mBeginParam & " And " & mEndParam & " "
            ElseIf TxtBegincode.Text = "" And TxtEndcode.Text <> "" Then
                mySqlStr = mySqlStr & " And Stcodemain.Stcode =" & mEndParam & " "
            ElseIf TxtBegincode.Text <> "" And TxtEndcode.Text = "" Then
                mySqlStr = mySqlStr & " And Stcodemain.Stcode =" & mBeginParam & " "
            End If
            ' In branch mode, only remain rows of the current location are kept.
            If myWorkBranch = "Y" Then mySqlStr = mySqlStr & " And Stcoderemain.Locationcode = " & mLocationParam & " "
            mySqlStr = mySqlStr & " Group by Stcodemain.Stcode,Stcodemain.Stbarcode,Stcodemain.Stdes,Stcodemain.Stdcost,Stcodemain.Stcount,"
            mySqlStr = mySqlStr & " Stcodemain.Costtype "

            mySqlStr = mySqlStr & " Order By Stcodemain.Stcode "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySqlStr, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySqlStr, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySqlStr, myConn)


            End Select
            ' A parameter is added only when its placeholder was emitted, so the count matches the
            ' SQL text.
            If TxtBegincode.Text <> "" Then myAdapter.SelectCommand.Parameters.AddWithValue("@Begincode", TxtBegincode.Text)
            If TxtEndcode.Text <> "" Then myAdapter.SelectCommand.Parameters.AddWithValue("@Endcode", TxtEndcode.Text)
            If myWorkBranch = "Y" Then myAdapter.SelectCommand.Parameters.AddWithValue("@Locationcode", myLocationcode)

            mydataset = New DataSet
            ' Allows up to 420 seconds for the item query.
            myAdapter.SelectCommand.CommandTimeout = 420
            myAdapter.Fill(mydataset, "Stcodemain")
            ProgressBarStock.Maximum = mydataset.Tables("Stcodemain").Rows.Count
            ProgressBarStock.Value = 0
            ' Each item costs two extra round trips, so the run time grows with the row count and
            ' the progress bar tracks it.
            For I = 0 To mydataset.Tables("Stcodemain").Rows.Count - 1
                ' Totals are reset per item, so an item with no card or remain rows gets zeros
                ' instead of the previous item's values.
                SumRemain = 0
                SumInstock = 0
                SumOutstock = 0
                Remaininstock = 0
                SumIncosts = 0
                SumInsumcosts = 0
                CosforACP = 0
                Amountofremain = 0
                Costofremain = 0
                mySqlStr = "Select Sum(Instock) As Instocks, Sum(Incost) As Incosts, Sum(Insumcost) As Insumcosts,Sum(Outstock) As Outstocks "
                mySqlStr = mySqlStr & " From Stcard Where Stcode =" & mCodeParam & " "
                ' The date bounds come from SeekDate and are spliced into the text rather than
                ' bound as parameters.
                mySqlStr = mySqlStr & " And Days Between " & SeekDate(myDate) & " And " & SeekDate(TxtStprocessday.DateTime) & " "
                If myWorkBranch = "Y" Then mySqlStr = mySqlStr & " And Locationcode = " & mLocationParam & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySqlStr
                    .Connection = myConn
                    ' Clearing is needed because myCmd is reused for every query in the loop.
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Stcode", mydataset.Tables("Stcodemain").Rows(I).Item("Stcode"))
                    If myWorkBranch = "Y" Then .Parameters.AddWithValue("@Locationcode", myLocationcode)
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                ' An aggregate query with no GROUP BY returns one row even with no matches, but
                ' the sums are DBNull then, hence the null checks.
                If mySqldr.HasRows = True Then
                    If Not IsDBNull(mySqldr.Item("Instocks")) Then SumInstock = mySqldr.Item("Instocks")
                    If Not IsDBNull(mySqldr.Item("Outstocks")) Then SumOutstock = mySqldr.Item("Outstocks")
                    If Not IsDBNull(mySqldr.Item("Incosts")) Then SumIncosts = mySqldr.Item("Incosts")
                    If Not IsDBNull(mySqldr.Item("Insumcosts")) Then SumInsumcosts = mySqldr.Item("Insumcosts")
                End If
                ' The reader must be closed before myCmd runs again on the same connection.
                mySqldr.close()
                SumRemaincosts = 0
                SumRemainsumcosts = 0
                mySqlStr = "Select Sum(Stremain) As ChkStremain,Sum(Stremaincost) As ChkStremaincost,Sum(Stremainsumcost) As ChkStremainsumcost "
                mySqlStr = mySqlStr & "From Stcoderemain Where Stcode =" & mCodeParam & " "
                If myWorkBranch = "Y" Then mySqlStr = mySqlStr & " And Locationcode = " & mLocationParam & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySqlStr
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Stcode", mydataset.Tables("Stcodemain").Rows(I).Item("Stcode"))
                    If myWorkBranch = "Y" Then .Parameters.AddWithValue("@Locationcode", myLocationcode)
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    If Not IsDBNull(mySqldr.Item("ChkStremain")) Then SumRemain = mySqldr.Item("ChkStremain")
                    If Not IsDBNull(mySqldr.Item("ChkStremaincost")) Then SumRemaincosts = mySqldr.Item("ChkStremaincost")
                    If Not IsDBNull(mySqldr.Item("ChkStremainsumcost")) Then SumRemainsumcosts = mySqldr.Item("ChkStremainsumcost")
                End If
                mySqldr.close()
                ' Costtype "1" uses the standard cost Stdcost as is.
                If mydataset.Tables("Stcodemain").Rows(I).Item("Costtype") = "1" Then
                    Costofremain = mydataset.Tables("Stcodemain").Rows(I).Item("Stdcost")
                    mydataset.Tables("Stcodemain").Rows(I).Item("Cost") = Costofremain
                ElseIf mydataset.Tables("Stcodemain").Rows(I).Item("Costtype") = "2" Then
                    ' Costtype "2" is a weighted average. For example, remain 10 units worth 500
                    ' plus stock-in of 5 units worth 300 gives 800/15 = 53.333, which rounds to
                    ' 53.33. With zero or negative quantity, Costofremain stays 0.
                    CosforACP = SumRemain + SumInstock
                    Amountofremain = SumRemainsumcosts + SumInsumcosts
                    If CosforACP > 0 Then Costofremain = Amountofremain / CosforACP
                    Costofremain = Math.Round(Costofremain, 2, MidpointRounding.AwayFromZero)
                    mydataset.Tables("Stcodemain").Rows(I).Item("Cost") = Costofremain
                ElseIf mydataset.Tables("Stcodemain").Rows(I).Item("Costtype") = "3" Then
                    mydataset.Tables("Stcodemain").Rows(I).Item("Cost") = 0
                End If
                ' Example: remain 10 + in 5 − out 3 = 12, giving an amount of 12 × 53.33 = 639.96.
                Remaininstock = SumRemain + SumInstock - SumOutstock
                mydataset.Tables("Stcodemain").Rows(I).Item("Remainquan") = Remaininstock
                mydataset.Tables("Stcodemain").Rows(I).Item("Amount") = Remaininstock * Costofremain
                ProgressBarStock.Value = I
            Next
            ' The loop stops one short of Maximum, so the bar is filled explicitly.
            ProgressBarStock.Value = ProgressBarStock.Maximum
            GridControlStcard.DataSource = mydataset.Tables("Stcodemain")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Runs the top-sale report.
    ''' </summary>
    Private Sub BtnGenTopsale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGenTopsale.Click
        Call GenTopSale()
    End Sub
    ''' <summary>
    ''' Lists items from View_sale with Salestatus 'X' for the current branch between the two chosen
    ''' dates, sorted by total quantity or amount, and keeps only the first TxtTop rows.
    ''' </summary>
    Sub GenTopSale()
        Try
            Cursor.Current = Cursors.WaitCursor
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
            Dim mySqlStr As String = ""
            Dim myDataset As DataSet
            Dim mySqldr As OleDb.OleDbDataReader
            Dim mySqldr1 As SqlClient.SqlDataReader
            Dim mySqldr2 As MySql.Data.MySqlClient.MySqlDataReader
            Dim I, mRow As Integer


            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Each row is one item, with totals summed across all its sales in the date range.
            mySqlStr = "Select  Stcode,Stdes,Sum(Stquan) As SumQuan,Sum(Amount) As SumAmount From View_sale "
            mySqlStr = mySqlStr & "Where Days Between " & SeekDate(TxtBegintop.DateTime) & "And " & SeekDate(TxtEndtop.DateTime) & " And "
            mySqlStr = mySqlStr & "Salestatus = 'X' And BranchNo=" & If(myDatabasetype = 0, "?", "@BranchNo") & " "
            mySqlStr = mySqlStr & "Group by Stcode,Stdes "
            ' A combo text starting with "1" sorts by quantity, and anything else sorts by amount.
            If Mid(ComboTop.Text, 1, 1) = "1" Then
                If myDatabasetype = 0 Then
                    ' For OleDb the aggregate expression is repeated in ORDER BY instead of the
                    ' SumQuan alias.
                    mySqlStr = mySqlStr & "Order By Sum(Stquan)  Desc "
                Else
                    mySqlStr = mySqlStr & "Order By SumQuan Desc "
                End If
            Else
                If myDatabasetype = 0 Then
                    mySqlStr = mySqlStr & "Order By Sum(Amount)  Desc "
                Else
                    mySqlStr = mySqlStr & "Order By SumAmount Desc "
                End If
            End If
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySqlStr, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySqlStr, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySqlStr, myConn)
            End Select
            ' This is the only parameter, so positional OleDb binding has no ordering concern.
            myAdapter.SelectCommand.Parameters.AddWithValue("@BranchNo", myBranchNo)
            myDataset = New DataSet
            myAdapter.Fill(myDataset, "View_sale")
            GridControlTop.DataSource = myDataset.Tables("View_sale")
            ' Example: with TxtTop 10 and 25 rows, rows 10–24 are deleted and the 10 highest
            ' remain. Delete only marks rows after Fill, so the indexes stay valid while the loop
            ' runs.
            mRow = Convert.ToInt32(TxtTop.Value)
            For I = mRow To GridViewTop.RowCount - 1
                myDataset.Tables("View_sale").Rows(I).Delete()
            Next
            ' The table is bound again so the grid reflects the deleted rows.
            GridControlTop.DataSource = myDataset.Tables("View_sale")

            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' Finally restores the cursor and closes the connection whether or not the query
            ' failed.
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Delegates to GenProfit.
    ''' </summary>
    Private Sub BtnGenprofit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGenprofit.Click
        Call GenProfit()
    End Sub

End Class
