' Builds the grid of stock items for a stock update, showing each item's expected quantity on hand
' and unit cost at one location. FindSTData first fetches an empty-shaped table from View_stcode
' and then the list of items that match the code range and group on the form. For each item it
' reads its last processing day, its carried-forward balance and the movements on the stock card
' since that day. From these it derives the quantity and an average cost. The items are added to
' the first table, which is bound to GridControl; mChkLoop is True only after a full pass.
Imports MySql.Data.MySqlClient

Partial Public Class Frm_updatestock
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Nothing gives an empty string. Single quotes are doubled for every database type. Only for
    ''' MySQL (type 2) are backslashes doubled as well, because MySQL reads a backslash inside a
    ''' string literal as an escape. For example, on MySQL O'B\x becomes O''B\\x.
    ''' </summary>
    Private Function EscapeSqlValue(ByVal mValue As String) As String
        If mValue Is Nothing Then Return ""
        If myDatabasetype = 2 Then mValue = mValue.Replace("\", "\\")
        Return mValue.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Uses the shared myConn, myCmd, myAdapter and mySqldr fields, so it must not overlap another
    ''' user of them. It reopens the connection and closes it on both success and failure.
    ''' </summary>
    Public Sub FindSTData()
        Dim mDataSet As DataSet
        Dim mDataSet2 As DataSet
        Dim mDs As DataRow
        Dim mStr As String = ""
        Dim mDayprocess As Date
        Dim mBalance As Decimal
        Dim mStcost As Decimal
        Dim mCode As String
        Dim mCosttype As String

        Dim mInst As Decimal
        Dim mInstcost As Decimal
        Dim mInsumcost As Decimal
        Dim mOutst As Decimal
        Dim mRemain As Decimal
        Dim mRemaincost As Decimal
        Dim mRemainsumcost As Decimal
        Dim mStartdate As Date
        Dim mMaxstock As Decimal
        Dim mMaxcost As Decimal

        ' Stays False if any query throws, so callers can tell whether the grid was filled
        ' completely.
        mChkLoop = False
        ' 0 selects OleDb, 1 selects SQL Server and 2 selects MySQL. The same three-way choice is
        ' repeated for each adapter below.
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

        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Many columns are aliases of Stdcost, which gives the table the extra Stremain, Quan,
            ' Cost, Total, Remain and Updatestock columns. The filter on a fixed code is there to
            ' get the column layout. Any rows that happened to match would stay in the grid.
            mStr = "Select Stcode, Stbarcode, Stdes, Stcount,Stdcost, Stdcost As Stremain, Stdcost As Quan, Stdcost As Cost, "
            mStr = mStr & "Stdcost As Total, Stdcost As Remain, Stdcost As Updatestock,Stcut "
            mStr = mStr & " From View_stcode Where Stcode ='XXXXBLANKXXXX' "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    With myAdapter
                        .SelectCommand = New OleDb.OleDbCommand(mStr, myConn)
                    End With
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    With myAdapter
                        .SelectCommand = New SqlClient.SqlCommand(mStr, myConn)
                    End With
                Case 2
                    myAdapter = New MySqlDataAdapter
                    With myAdapter
                        .SelectCommand = New MySqlCommand(mStr, myConn)
                    End With
            End Select
            mDataSet = New DataSet
            myAdapter.Fill(mDataSet, "View_stcode")

            'Find stockinit '
            mStr = "Select * From Stcodemain Where Cuttype<>'N'  "
            ' If both bounds are given, it filters by an inclusive BETWEEN range. If only one
            ' bound is given, it matches that code exactly. If neither is given, no code filter is
            ' added.
            If TxtStfirst.Text <> "" And TxtStend.Text <> "" Then
                mStr = mStr & " And Stcode Between '" & EscapeSqlValue(TxtStfirst.Text) & "' And '" & EscapeSqlValue(TxtStend.Text) & "' "
            ElseIf TxtStfirst.Text = "" And TxtStend.Text <> "" Then
                mStr = mStr & " And Stcode ='" & EscapeSqlValue(TxtStend.Text) & "' "
            ElseIf TxtStfirst.Text <> "" And TxtStend.Text = "" Then
                mStr = mStr & " And Stcode ='" & EscapeSqlValue(TxtStfirst.Text) & "' "
            End If

            ' Index 0 of the group combo means no group filter.
            If ComboStgroupcode.SelectedIndex <> 0 Then
                mStr = mStr & " And Stgroupcode='" & EscapeSqlValue(GetStgroupcode()) & "' "
            End If

            mStr = mStr & " And SNtype = 'N' "
            mStr = mStr & " Order by Stcode "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    With myAdapter
                        .SelectCommand = New OleDb.OleDbCommand(mStr, myConn)
                    End With
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    With myAdapter
                        .SelectCommand = New SqlClient.SqlCommand(mStr, myConn)
                    End With
                Case 2
                    myAdapter = New MySqlDataAdapter
                    With myAdapter
                        .SelectCommand = New MySqlCommand(mStr, myConn)
                    End With
            End Select

            mDataSet2 = New DataSet
            myAdapter.Fill(mDataSet2, "View_stcode")

            ' ต้นงวด '
            mStartdate = DateAdd(DateInterval.Day, 1, myStdayprocess)

            ProgressBar.Maximum = mDataSet2.Tables("View_stcode").Rows.Count
            ProgressBar.Minimum = 0

            ' Every total is reset at the start of each item, so nothing carries over from the
            ' previous item. mDayprocess falls back to Now when Stcodemain has no row for the
            ' code.
            For i As Integer = 0 To mDataSet2.Tables("View_stcode").Rows.Count - 1
                mInst = 0 : mOutst = 0 : mInsumcost = 0 : mStcost = 0 : mMaxstock = 0
                mCode = ""
                mCosttype = ""
                mInstcost = 0 : mMaxcost = 0
                mDayprocess = Now
                mBalance = 1

                mRemain = 0 : mRemaincost = 0 : mRemainsumcost = 0

                mCode = mDataSet2.Tables("View_stcode").Rows(i)("Stcode")
                mCosttype = mDataSet2.Tables("View_stcode").Rows(i)("Costtype")

                mStr = "Select * From Stcodemain Where Stcode ='" & EscapeSqlValue(mCode) & "' "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mStr
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                ' When there is no row, Read returns False and HasRows guards the Item access. The
                ' Close call still runs in either case.
                If mySqldr.HasRows = True Then
                    mDayprocess = mySqldr.Item("Stdayprocess")
                End If
                mySqldr.close()

                ' Find last remain '
                mStr = "Select Sum(Stremain) As ChkStremain,Sum(Stremaincost) As ChkStremaincost,Sum(Stremainsumcost) As ChkStremainsumcost "
                mStr = mStr & "From Stcoderemain Where Stcode ='" & EscapeSqlValue(mCode) & "' And Locationcode = '" & EscapeSqlValue(GetLocationcodeCard()) & "' "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mStr
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    If IsDBNull(mySqldr.Item("ChkStremain")) = False Then
                        mRemain = mySqldr.Item("ChkStremain")
                    End If
                    If IsDBNull(mySqldr.Item("ChkStremaincost")) = False Then
                        mRemaincost = mySqldr.Item("ChkStremaincost")
                    End If
                    If IsDBNull(mySqldr.Item("ChkStremainsumcost")) = False Then
                        mRemainsumcost = mySqldr.Item("ChkStremainsumcost")
                    End If
                End If
                mySqldr.close()

                ' InStock '
                mStartdate = DateAdd(DateInterval.Day, 1, mDayprocess)

                mStr = "Select Sum(Instock) As Instocks, Sum(Incost) As Incosts, Sum(Insumcost) As Insumcosts,Sum(Outstock) As Outstocks "
                mStr = mStr & " From Stcard Where Stcode ='" & EscapeSqlValue(mCode) & "' "
                mStr = mStr & " And Days Between " & SeekDate(mStartdate) & " And " & SeekDate(Now.Date) & " And Locationcode = '" & EscapeSqlValue(GetLocationcodeCard()) & "' "

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mStr
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    If IsDBNull(mySqldr.Item("Instocks")) = False Then
                        mInst = mySqldr.Item("Instocks")
                    End If
                    If IsDBNull(mySqldr.Item("Incosts")) = False Then
                        mInstcost = mySqldr.Item("Incosts")
                    End If
                    If IsDBNull(mySqldr.Item("Insumcosts")) = False Then
                        mInsumcost = mySqldr.Item("Insumcosts")
                    End If
                    If IsDBNull(mySqldr.Item("Outstocks")) = False Then
                        mOutst = mySqldr.Item("Outstocks")
                    End If
                End If
                mySqldr.close()

                ' Sum เงิน = ยอดนำเข้าทั้งงวด + ยอดยกมา '

                mMaxstock = mRemain + mInst
                mMaxcost = mRemainsumcost + mInsumcost

                If mMaxstock > 0 Then
                    mStcost = mMaxcost / mMaxstock
                End If

                ' The cost type overrides the average. Type 1 takes the standard cost Stdcost from
                ' the item row, type 3 forces 0, and any other type keeps the average.
                If mCosttype = "1" Then    ' Fix-cost '
                    mStcost = CDec(mDataSet2.Tables("View_stcode").Rows(i)("Stdcost"))
                ElseIf mCosttype = "3" Then
                    mStcost = 0
                End If

                ' Only a positive cost goes through ConV2Unit. Zero or negative results are stored
                ' as 0.
                If mStcost > 0 Then
                    mStcost = ConV2Unit(mStcost)
                Else
                    mStcost = 0
                End If

                ' Table Define '
                mDs = mDataSet.Tables("View_stcode").NewRow

                mDs("Stcode") = mDataSet2.Tables("View_stcode").Rows(i)("Stcode")
                mDs("Stdes") = mDataSet2.Tables("View_stcode").Rows(i)("Stdes")
                mDs("Stcount") = mDataSet2.Tables("View_stcode").Rows(i)("Stcount")

                mDs("Stcut") = 1    ' Type defalt =N '
                ' The expected quantity is received plus carried minus issued, rounded to 2
                ' places. For example, 30 + 10 - 15 = 25. Updatestock starts at 0 so the user can
                ' enter the counted figure.
                mDs("Remain") = Math.Round(mInst + mRemain - mOutst, 2)
                mDs("Updatestock") = 0.0
                mDs("Cost") = mStcost
                mDataSet.Tables("View_stcode").Rows.Add(mDs)
                ' Moves the bar to the index of the row just added, and the bar is set to Maximum
                ' once the loop ends. With no items, Maximum is 0 and the loop does not run.
                ProgressBar.Value = i
            Next
            GridControl.DataSource = mDataSet.Tables("View_stcode")
            ProgressBar.Value = ProgressBar.Maximum
            myConn.Close()

            mChkLoop = True

        Catch ex As Exception
            ' mChkLoop is left False, and any rows already added are not bound to the grid.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try

    End Sub


    ''' <summary>
    ''' Only calls SetLocationcodeCard. The grid is not rebuilt here, so its figures stay as they
    ''' are until FindSTData runs again.
    ''' </summary>
    Private Sub BtnRefreshLocationseek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefreshLocationseek.Click
        SetLocationcodeCard()
    End Sub

End Class
