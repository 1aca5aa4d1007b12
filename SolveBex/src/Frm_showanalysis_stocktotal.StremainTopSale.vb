' Builds two stock reports for this form from the database chosen by myDatabasetype (0 OleDb, 1
' SQL Server, 2 MySQL): a stock-remaining list with a computed value per item, and a top-selling
' list for a date range. Each report puts a fresh connection in the shared myConn field and
' assembles SQL text. While it does, SqlParam records user values in a list and returns
' placeholders, and AddSqlParams then attaches those values to the adapter's command before Fill.
' The list must be filled in the order the placeholders appear in the text, since OleDb binds by
' position. Results are adjusted in the DataTable and bound to a grid.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Partial Public Class Frm_showanalysis_stocktotal
    Inherits System.Windows.Forms.Form

    Private Function SqlParam(ByVal values As List(Of String), ByVal value As String) As String
        values.Add(value)
        If myDatabasetype = 0 Then Return "?"
        Return "@p" & (values.Count - 1)
    End Function

    Private Sub AddSqlParams(ByVal cmd As IDbCommand, ByVal values As List(Of String))
        For n As Integer = 0 To values.Count - 1
            Dim prm As IDbDataParameter = cmd.CreateParameter()
            prm.ParameterName = "@p" & n
            prm.Value = values(n)
            cmd.Parameters.Add(prm)
        Next
    End Sub

#Region "BtnGenStremain_Click"
    ''' <summary>
    ''' Each click rebuilds the list from a new query and a new DataSet; nothing from the previous
    ''' run is reused.
    ''' </summary>
    Private Sub BtnGenStremain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGenStremain.Click
        Call GenStremain()
    End Sub

    Private Sub GenStremain()

        ' Replaces the shared connection and command with new objects of the chosen provider; a
        ' value outside 0 to 2 leaves whatever the fields already held.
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

        Dim sql As String = ""
        Dim mParamValues As New List(Of String)

        Dim mydataset As DataSet

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' In branch mode the quantity comes from the Stocklocation row for myLocationcode. The
            ' location test sits in the join condition rather than the Where, so items with no
            ' stock there still appear with a null quantity. This query has no Total column.
            If myWorkBranch = "Y" Then
                sql = "Select Stcodemain.Stcode,Stcodemain.Stdes,Stcodemain.Stdcost,Stcodemain.Costtype,Stcodemain.Stcount,"
                sql = sql & " Stocklocation.Quan As Remainquan,Stocktotal.Cost,Stocklocation.Locationcode, "
                sql = sql & " Stcodemain.Stdcost As Amount "
                sql = sql & " From ((Stcodemain LEFT JOIN  Stocktotal ON Stcodemain.Stcode = Stocktotal.Stcode) "
                sql = sql & " LEFT JOIN Stocklocation ON (Stocklocation.Stcode = Stcodemain.Stcode AND Stocklocation.Locationcode = " & SqlParam(mParamValues, myLocationcode) & " )) "
                sql = sql & " Where  Stcodemain.Cuttype<>'N' "
                ' Code filter: both bounds give a range, and only an end gives an exact match on
                ' it. A begin with TxtMultiend empty gives an exact match on the begin. Any other
                ' combination adds no code filter and lists every item whose Cuttype isn't N.
                If TxtBegincode.Text <> "" And TxtEndcode.Text <> "" Then
                    sql = sql & " And Stcodemain.Stcode Between " & SqlParam(mParamValues, TxtBegincode.Text) & " And " & SqlParam(mParamValues, TxtEndcode.Text) & " "
                Else
                    If TxtBegincode.Text = "" And TxtEndcode.Text <> "" Then
                        sql = sql & " And Stcodemain.Stcode =" & SqlParam(mParamValues, TxtEndcode.Text) & " "
                    Else
                        If TxtBegincode.Text <> "" And TxtMultiend.Text = "" Then
                            sql = sql & " And Stcodemain.Stcode =" & SqlParam(mParamValues, TxtBegincode.Text) & " "
                        End If
                    End If
                End If

                sql = sql & " Order by Stcodemain.Stcode"
            Else
                ' Outside branch mode quantity and cost come straight from Stocktotal, with
                ' Sumcost exposed as Total for the Costtype 4 rows below.
                sql = "Select Stcodemain.Stcode,Stcodemain.Stdes,Stcodemain.Stdcost,Stcodemain.Costtype,Stcodemain.Stcount, "
                sql = sql & " Stocktotal.Totalquan As Remainquan ,Stocktotal.Cost,Stocktotal.Sumcost As Total,Stcodemain.Stdcost As Amount "
                sql = sql & " From (Stcodemain LEFT JOIN  Stocktotal ON Stcodemain.Stcode = Stocktotal.Stcode) "
                sql = sql & " Where  Stcodemain.Cuttype<>'N' "
                If TxtBegincode.Text <> "" And TxtEndcode.Text <> "" Then
                    sql = sql & " And Stcodemain.Stcode Between " & SqlParam(mParamValues, TxtBegincode.Text) & " And " & SqlParam(mParamValues, TxtEndcode.Text) & " "
                Else
                    If TxtBegincode.Text = "" And TxtEndcode.Text <> "" Then
                        sql = sql & " And Stcodemain.Stcode =" & SqlParam(mParamValues, TxtEndcode.Text) & " "
                    Else
                        If TxtBegincode.Text <> "" And TxtMultiend.Text = "" Then
                            sql = sql & " And Stcodemain.Stcode =" & SqlParam(mParamValues, TxtBegincode.Text) & " "
                        End If
                    End If
                End If

                sql = sql & " Order by Stcodemain.Stcode"
            End If

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(sql, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(sql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(sql, myConn)
            End Select
            ' Runs only after the SQL text is complete, so every placeholder already has its value
            ' in the list.
            AddSqlParams(myAdapter.SelectCommand, mParamValues)

            mydataset = New DataSet
            ' Amount is selected as a copy of Stdcost only to give the table a column that the
            ' loop then overwrites with the computed value.
            myAdapter.Fill(mydataset, "Stcodemain")

            '--กำหนด  progressbar
            ProgressBarStock.Maximum = mydataset.Tables("Stcodemain").Rows.Count
            ProgressBarStock.Value = 0

            Dim i As Integer
            Dim mquan As Decimal
            Dim mstdcost As Decimal
            Dim mtotal As Decimal

            For i = 0 To mydataset.Tables("Stcodemain").Rows.Count - 1
                mstdcost = 0
                mquan = 0
                mtotal = 0

                ' A null quantity, as for an item with no Stocktotal or location row, is written
                ' back as 0 so the grid shows zero, and mquan stays 0.
                If Not IsDBNull(mydataset.Tables("Stcodemain").Rows(i)("Remainquan")) Then
                    mquan = mydataset.Tables("Stcodemain").Rows(i)("Remainquan")
                Else
                    mydataset.Tables("Stcodemain").Rows(i)("Remainquan") = 0.0
                End If

                ' Costtype picks the unit cost. Type 1 uses Stdcost and also shows it in Cost, and
                ' type 2 uses Cost with null shown as 0. Type 3 shows 0 and leaves the unit cost
                ' at 0, so its Amount is 0, and other types also keep a unit cost of 0.
                If mydataset.Tables("Stcodemain").Rows(i)("Costtype") = "1" Then  '--ดูราคาทุนใน stcodemain
                    If Not IsDBNull(mydataset.Tables("Stcodemain").Rows(i)("Stdcost")) Then
                        mstdcost = mydataset.Tables("Stcodemain").Rows(i)("Stdcost")
                        mydataset.Tables("Stcodemain").Rows(i)("Cost") = mydataset.Tables("Stcodemain").Rows(i)("Stdcost")
                    End If
                ElseIf mydataset.Tables("Stcodemain").Rows(i)("Costtype") = "2" Then
                    If Not IsDBNull(mydataset.Tables("Stcodemain").Rows(i)("Cost")) Then
                        mstdcost = mydataset.Tables("Stcodemain").Rows(i)("Cost")
                    Else
                        mydataset.Tables("Stcodemain").Rows(i)("Cost") = 0.0
                    End If
                ElseIf mydataset.Tables("Stcodemain").Rows(i)("Costtype") = "3" Then  ' -act จะต้องคำนวณเอง
                    mydataset.Tables("Stcodemain").Rows(i)("Cost") = 0.0
                End If
                ' Value is quantity times unit cost rounded to 2 places, for example 12.5 x 3.333
                ' = 41.6625 gives 41.66.
                If mydataset.Tables("Stcodemain").Rows(i)("Costtype") <> "4" Then
                    mydataset.Tables("Stcodemain").Rows(i)("Amount") = Math.Round(mquan * mstdcost, 2)
                Else
                    '        '--กรณี Actrual cost ไม่คำนวณ

                    If mydataset.Tables("Stcodemain").Columns.Contains("Total") AndAlso Not IsDBNull(mydataset.Tables("Stcodemain").Rows(i)("Total")) Then mtotal = mydataset.Tables("Stcodemain").Rows(i)("Total")
                    ' Costtype 4 takes the stored Total as its value. In branch mode that column
                    ' doesn't exist, so mtotal stays 0 and Amount becomes 0.
                    mydataset.Tables("Stcodemain").Rows(i)("Amount") = Math.Round(mtotal, 2)
                End If
                '        '-Show Progree bar
                'ห้ามลบ
                ProgressBarStock.Value = i
            Next
            ' Inside the loop Value only reaches the last index, one short of Maximum, so it is
            ' set to Maximum here; with no rows both are 0.
            ProgressBarStock.Value = ProgressBarStock.Maximum

            GridControlStcard.DataSource = mydataset.Tables("Stcodemain")

            myConn.Close()
        Catch ex As Exception
            ' On failure the grid keeps its earlier data, and the connection is closed here
            ' because this method has no Finally.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try

    End Sub
#End Region

#Region "BtnGenTopsale_Click"
    Private Sub BtnGenTopsale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGenTopsale.Click
        Call GenTopSale()
    End Sub

    Private Sub GenTopSale()
        Dim strSQL As String
        Dim mIndex As Integer
        Dim mParamValues As New List(Of String)

        Try
            Cursor.Current = Cursors.WaitCursor

            ' Same provider switch as the stock list; both reports overwrite the same shared
            ' connection, command and adapter fields.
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


            strSQL = ""

            Cursor.Current = Cursors.WaitCursor
            With myConn

                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Sums quantity and amount per item from View_sale over the date range, for rows with
            ' Salestatus X in this branch. The dates go into the text through SeekDate, and only
            ' the branch number is a parameter.
            strSQL = "Select  Stcode,Stdes,Sum(Stquan) As SumQuan,Sum(Amount) As SumAmount From View_sale "

            strSQL += "Where Days Between " & SeekDate(TxtBegintop.DateTime) & "And " & SeekDate(TxtEndtop.DateTime) & " And "
            strSQL += "Salestatus = 'X' And BranchNo=" & SqlParam(mParamValues, myBranchNo) & " "

            strSQL += "Group by Stcode,Stdes "

            ' A first ComboTop character of 1 ranks by quantity, and anything else ranks by
            ' amount. The OleDb query repeats the aggregate in Order By, and the others sort by
            ' the column alias.
            If Mid(ComboTop.Text, 1, 1) = "1" Then
                If myDatabasetype = 0 Then
                    strSQL += "Order By Sum(Stquan)  Desc "
                Else
                    strSQL += "Order By SumQuan Desc "
                End If
            Else
                If myDatabasetype = 0 Then
                    strSQL += "Order By Sum(Amount)  Desc "
                Else
                    strSQL += "Order By SumAmount Desc "
                End If
            End If

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(strSQL, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(strSQL, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(strSQL, myConn)
            End Select
            AddSqlParams(myAdapter.SelectCommand, mParamValues)

            Dim mydataset As New DataSet
            myAdapter.Fill(mydataset, "View_sale")
            GridControlTop.DataSource = mydataset.Tables("View_sale")

            ' Keeps only the first TxtTop rows: with 10 and 25 rows, indices 10 to 24 are deleted,
            ' and with TxtTop at or above the count nothing is. Rows loaded by Fill are unchanged,
            ' so Delete only marks them and the indices stay stable during the loop. The count is
            ' read from the grid view, which is why the table is bound first.
            mIndex = Convert.ToInt32(TxtTop.Value)

            For i As Integer = mIndex To GridViewTop.RowCount - 1
                mydataset.Tables("View_sale").Rows(i).Delete()
            Next
            ' Binding again shows the table without the rows marked deleted.
            GridControlTop.DataSource = mydataset.Tables("View_sale")

            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' Runs on success and failure alike, restoring the cursor set at the start; closing a
            ' connection that is already closed does not raise an error.
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub
#End Region

#Region "BtnGenprofit_Click"
    Private Sub BtnGenprofit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGenprofit.Click
        ' The click only hands over to GenProfit, as the other buttons do with their own report
        ' methods.
        Call GenProfit()
    End Sub

#End Region

End Class
