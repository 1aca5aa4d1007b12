' Recalculates the remaining stock shown in each row of the main grid, and lets the user search
' item codes to fill a start and end code range. ParamName adapts SQL placeholders to the active
' provider (myDatabasetype 0 OleDb, 1 SqlClient, 2 MySql). Both query routines create a fresh
' connection and command for that provider in the shared form fields before running. Findremain
' reads each item's last process day, its summed carried-forward balance and the stock card
' movements since then, and writes the result into the row's Remain cell. Clicking a search result
' fills the first code box, then the end box, which runs FindSTData.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class Frm_updatestock
    Inherits System.Windows.Forms.Form

    Private Function ParamName(ByVal mName As String) As String
        If myDatabasetype = 0 Then
            Return "?"
        End If
        Return "@" & mName
    End Function

    Private Sub Findremain()

        ' mChkLoop stays False while rows are processed; the Finally block sets it back to True
        ' whether the loop finished or failed.
        mChkLoop = False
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
        Try
            With myConn

                If .State = ConnectionState.Open Then
                    .Close()
                End If

                .ConnectionString = myStrConn
                .Open()

            End With

            Dim i As Integer
            Dim mStcode As String = ""
            Dim mSqlStr As String = ""

            Dim mTotalstock As Decimal
            Dim mTotalcost As Decimal
            Dim mCost As Decimal
            Dim mDate As Date
            Dim mStartdate As Date
            Dim mInstock As Decimal
            Dim mIncost As Decimal
            Dim mInsumcost As Decimal
            Dim mOutstock As Decimal
            Dim mRemain As Decimal
            Dim mRemaincost As Decimal
            Dim mRemainsumcost As Decimal
            Dim mRemainstock As Decimal
            Dim mCosttype As String


            ' The bar runs from 0 to RowCount; each processed row sets Value to its index, and the
            ' final step moves it to Maximum.
            ProgressBar.Maximum = GridView.RowCount
            ProgressBar.Minimum = 0

            For i = 0 To GridView.RowCount - 1
                ' Rows with an empty Stcode are skipped and keep whatever Remain value they
                ' already had.
                If GridView.GetRowCellValue(i, GridView.Columns("Stcode")) <> "" Then
                    ' Every accumulator is reset for each row, so a query that returns no row or
                    ' only NULL sums leaves zero instead of the previous item's figures.
                    mInstock = 0
                    mOutstock = 0
                    mInsumcost = 0
                    mCost = 0
                    mTotalstock = 0
                    mStcode = ""
                    mCosttype = ""
                    mIncost = 0
                    mTotalcost = 0
                    ' If the item has no Stcodemain row, mDate stays at now, the start date
                    ' becomes tomorrow, and the Stcard date range matches nothing.
                    mDate = Date.Now
                    mRemain = 0
                    mRemaincost = 0
                    mRemainsumcost = 0
                    mRemainstock = 0

                    mStcode = GridView.GetRowCellValue(i, GridView.Columns("Stcode"))
                    mCosttype = GridView.GetRowCellValue(i, GridView.Columns("Costtype"))

                    mSqlStr = "Select * From Stcodemain Where Stcode =" & ParamName("Stcode") & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSqlStr
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue(ParamName("Stcode"), mStcode)

                        mySqldr = .ExecuteReader

                    End With
                    With mySqldr
                        ' Read is called before HasRows is checked, and only the first returned
                        ' row is used.
                        .Read()
                        If .HasRows = True Then
                            mDate = .Item("Stdayprocess")
                        End If
                        .Close()
                    End With

                    ' SUM over no matching rows yields NULL, which is why each column is checked
                    ' with IsDBNull and otherwise left at zero.
                    mSqlStr = "Select Sum(Stremain) As ChkStremain,Sum(Stremaincost) As ChkStremaincost,Sum(Stremainsumcost) As ChkStremainsumcost "
                    mSqlStr = mSqlStr & "From Stcoderemain Where Stcode =" & ParamName("Stcode") & " And Locationcode = " & ParamName("Locationcode") & " "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSqlStr
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue(ParamName("Stcode"), mStcode)
                        ' Both the balance and the movement queries filter on the location from
                        ' GetLocationcodeCard, so the computed remain applies to that one
                        ' location.
                        .Parameters.AddWithValue(ParamName("Locationcode"), GetLocationcodeCard())

                        mySqldr = .ExecuteReader

                    End With

                    With mySqldr
                        .Read()
                        If .HasRows = True Then
                            If Not IsDBNull(.Item("ChkStremain")) Then
                                mRemain = .Item("ChkStremain")
                            End If
                            If Not IsDBNull(.Item("ChkStremaincost")) Then
                                mRemaincost = .Item("ChkStremaincost")
                            End If
                            If Not IsDBNull(.Item("ChkStremainsumcost")) Then
                                mRemainsumcost = .Item("ChkStremainsumcost")
                            End If
                        End If
                        .Close()
                    End With
                    ' Movements are counted from the day after Stdayprocess through today, and
                    ' BETWEEN includes both ends. For example, Stdayprocess on the 10th gives a
                    ' range of the 11th to today.
                    mStartdate = DateAdd(DateInterval.Day, 1, mDate)
                    mSqlStr = "Select Sum(Instock) As Instocks, Sum(Incost) As Incosts, Sum(Insumcost) As Insumcosts,Sum(Outstock) As Outstocks "
                    mSqlStr = mSqlStr & " From Stcard Where Stcode =" & ParamName("Stcode") & " "
                    ' Dates are inserted as text through SeekDate rather than as parameters. The
                    ' only placeholders therefore stay in the order Stcode, then Locationcode,
                    ' which matches the order the parameters are added below, as OleDb requires.
                    mSqlStr = mSqlStr & " And Days Between " & SeekDate(mStartdate) & " And " & SeekDate(Date.Now.Date) & " And Locationcode = " & ParamName("Locationcode") & " "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSqlStr
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue(ParamName("Stcode"), mStcode)
                        .Parameters.AddWithValue(ParamName("Locationcode"), GetLocationcodeCard())

                        mySqldr = .ExecuteReader

                    End With
                    With mySqldr
                        .Read()
                        If .HasRows = True Then
                            If Not IsDBNull(.Item("Instocks")) Then
                                mInstock = .Item("Instocks")
                            End If
                            If Not IsDBNull(.Item("Incosts")) Then
                                mIncost = .Item("Incosts")
                            End If
                            If Not IsDBNull(.Item("Insumcosts")) Then
                                mInsumcost = .Item("Insumcosts")
                            End If
                            If Not IsDBNull(.Item("Outstocks")) Then
                                mOutstock = .Item("Outstocks")
                            End If
                        End If
                        .Close()
                    End With
                    mTotalstock = mRemain + mInstock
                    mTotalcost = mRemainsumcost + mInsumcost
                    If (mTotalstock) > 0 Then
                        mCost = mTotalcost / mTotalstock
                    End If

                    If mCosttype = "1" Then
                        mCost = GridView.GetRowCellValue(i, GridView.Columns("Cost"))
                    End If
                    If mCosttype = "3" Then
                        mCost = 0
                    End If

                    If (mCost) > 0 Then
                        mCost = ConV2Unit(mCost)
                    Else
                        mCost = 0
                    End If
                    ' Balance plus inflow minus outflow, rounded to two decimals. For example,
                    ' remain 10, in 5 and out 3 give 12, which is written to the row's Remain
                    ' cell.
                    mRemainstock = Math.Round((mInstock + mRemain) - mOutstock, 2)
                    GridView.SetRowCellValue(i, GridView.Columns("Remain"), mRemainstock)
                    ProgressBar.Value = i
                End If

            Next
            ' Rows are processed up to index RowCount - 1, so this moves the bar to full once the
            ' loop ends.
            ProgressBar.Value = ProgressBar.Maximum


            myConn.Close()

        Catch myerror As Exception
            ' An error shows a single warning and stops the loop; rows processed before the
            ' failure keep their new Remain values.
            MessageBox.Show(mErrorMsg & myerror.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            mChkLoop = True
            ' This runs after the normal close as well; Close on an already closed ADO.NET
            ' connection has no effect.
            myConn.Close()
        End Try
    End Sub

    Private Sub BtnSeekstcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekstcode.Click
        SeekDataFHD()
    End Sub
    ''' <summary>
    ''' Loads every Stcodemain row whose code or description contains the typed text into the search
    ''' grid, ordered by code.
    ''' </summary>
    Private Sub SeekDataFHD()
        Cursor.Current = Cursors.WaitCursor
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
        Try
            With myConn

                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()

            End With


            Dim mSqlStr As String = ""
            Dim myDs As DataSet


            ' Two separately named parameters carry the same value, because OleDb binds by
            ' position and needs one value for each "?".
            mSqlStr = "Select * From Stcodemain Where Stcode Like " & ParamName("Seek1") & " or Stdes Like " & ParamName("Seek2")

            mSqlStr = mSqlStr & " Order by Stcode "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter With {.SelectCommand = New OleDbCommand(mSqlStr, myConn)}
                Case 1
                    myAdapter = New SqlDataAdapter With {.SelectCommand = New SqlCommand(mSqlStr, myConn)}
                Case 2
                    myAdapter = New MySqlDataAdapter With {.SelectCommand = New MySqlCommand(mSqlStr, myConn)}
            End Select
            ' Surrounding the text with % turns LIKE into a contains match on either column.
            myAdapter.SelectCommand.Parameters.AddWithValue(ParamName("Seek1"), "%" & TxtSeekstcode.Text & "%")
            myAdapter.SelectCommand.Parameters.AddWithValue(ParamName("Seek2"), "%" & TxtSeekstcode.Text & "%")
            myDs = New DataSet
            myAdapter.Fill(myDs, "Stcodemain")
            ' The grid is bound to the filled table, so each search replaces the previous results.
            GridControlSeekstcode.DataSource = myDs.Tables("Stcodemain")


            myConn.Close()

        Catch myerror As Exception
            MessageBox.Show(mErrorMsg & myerror.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            ' The wait cursor is restored in Finally, so it is reset after both success and error.
            Cursor.Current = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' When the start box is empty (whitespace counts as empty after Trim), the clicked code fills
    ''' it. Every later click replaces the end code and runs FindSTData again with the new range.
    ''' </summary>
    Private Sub GridViewSeekstcode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridViewSeekstcode.Click
        If GridViewSeekstcode.RowCount > 0 Then
            If Trim(TxtStfirst.Text) = "" Then
                TxtStfirst.Text = GridViewSeekstcode.GetFocusedRowCellValue("Stcode")
            Else
                TxtStend.Text = GridViewSeekstcode.GetFocusedRowCellValue("Stcode")
                FindSTData()
            End If

        End If
    End Sub

    Private Sub BtnCleartext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCleartext.Click
        ' Only the search text is cleared; the grid results and the chosen code range stay as they
        ' are.
        TxtSeekstcode.Text = ""
    End Sub


End Class
