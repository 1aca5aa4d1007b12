' Works out a rounded unit cost for one stock code and saves the grid's edits for this form.
' CalcCost sets the shared connection aside and opens its own connection of the configured
' provider type. Each query it runs filters by stock code through AddStcodeParameter. When it
' finishes, the caller's connection is put back. The save button first makes the grid commit
' whatever is being edited, then SaveData checks rights and passes on to EditData.
Imports MySql.Data.MySqlClient

Partial Public Class Frm_checkstocktotal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The cost type picks the method: "1" reads Stdcost, "2" computes a weighted average cost, and
    ''' "3" or any other value yields 0. A zero or negative quantity skips all queries and also
    ''' yields 0.
    ''' </summary>
    Public Function CalcCost(ByVal mStcode As String, ByVal mQuan As Decimal, ByVal mStcosttype As String)
        If Trim(mStcode).Length = 0 Then Return 0
        Dim mSql As String = "" : Dim mCost As Decimal = 0
        ' ShowData goes on reading through its own open myConn after each call, so that one is
        ' put back in Finally once this function's own connection is closed.
        Dim mCallerConn As Object = myConn
        ' myDatabasetype picks the provider: 0 for OleDb, 1 for SqlClient, 2 for MySql. The
        ' command is created together with the connection so that the two match.
        Select Case myDatabasetype
            Case 0 : myConn = New OleDb.OleDbConnection : myCmd = New OleDb.OleDbCommand
            Case 1 : myConn = New SqlClient.SqlConnection : myCmd = New SqlClient.SqlCommand
            Case 2 : myConn = New MySqlConnection : myCmd = New MySqlCommand
        End Select
        ' OleDb binds "?" placeholders by position, so the "@Stcode" name set in
        ' AddStcodeParameter only counts for the named-parameter providers.
        Dim mStcodeParam As String = If(myDatabasetype = 0, "?", "@Stcode")
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn : .Open()
            End With
            ' If Stcodemain has no row for the code, this value stays as now, so the Stcard window
            ' below starts tomorrow and matches nothing.
            Dim mDateBegin As Date = Date.Now
            Dim mStremainQuan As Decimal = 0 : Dim mStremainCost As Decimal = 0 : Dim mStremainSumCost As Decimal = 0
            Dim mStcardQuan As Decimal = 0 : Dim mStcardCost As Decimal = 0 : Dim mStcardSumCost As Decimal = 0
            Dim mStockQuan As Decimal = 0 : Dim mStockSumCost As Decimal = 0
            Dim mAvgCost As Decimal = 0
            If mQuan > 0 Then
                If mStcosttype = "1" Then
                    mSql = "Select * From Stcodemain Where Stcode =" & mStcodeParam & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        AddStcodeParameter(mStcode)
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        mAvgCost = mySqldr.Item("Stdcost")
                    Else : mAvgCost = 0
                    End If
                    mySqldr.close()
                End If
                If mStcosttype = "2" Then
                    mSql = "Select * From Stcodemain Where Stcode =" & mStcodeParam & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        AddStcodeParameter(mStcode)
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        ' Stdayprocess anchors the Stcard window: only card rows dated after this
                        ' day are added to the Stcoderemain balances.
                        mDateBegin = mySqldr.Item("Stdayprocess")
                    End If

                    mySqldr.close()
                    mSql = "Select Sum(Stremain) As ChkStremain,Sum(Stremaincost) As ChkStremaincost,Sum(Stremainsumcost) As ChkStremainsumcost "
                    mSql = mSql & "From Stcoderemain Where Stcode =" & mStcodeParam & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        AddStcodeParameter(mStcode)
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        ' An aggregate over no matching rows still returns one row, holding NULLs,
                        ' so these guards leave the totals at zero.
                        If Not IsDBNull(mySqldr.Item("ChkStremain")) Then mStremainQuan = mySqldr.Item("ChkStremain")
                        If Not IsDBNull(mySqldr.Item("ChkStremaincost")) Then mStremainCost = mySqldr.Item("ChkStremaincost")
                        If Not IsDBNull(mySqldr.Item("ChkStremainsumcost")) Then mStremainSumCost = mySqldr.Item("ChkStremainsumcost")
                    End If
                    mySqldr.close()

                    ' For example, a Stdayprocess of the 10th gives a window from the 11th through
                    ' today, and Between includes both ends.
                    Dim mDateLower As Date = DateAdd(DateInterval.Day, 1, mDateBegin)
                    mSql = "Select Sum(Instock) As Instocks, Sum(Incost) As Incosts, Sum(Insumcost) As Insumcosts "
                    mSql = mSql & " From Stcard Where Stcode =" & mStcodeParam & " " & " And Days Between " & SeekDate(mDateLower) & " And " & SeekDate(Date.Now.Date) & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        AddStcodeParameter(mStcode)
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If Not IsDBNull(mySqldr.Item("Instocks")) Then mStcardQuan = mySqldr.Item("Instocks")
                        If Not IsDBNull(mySqldr.Item("Incosts")) Then mStcardCost = mySqldr.Item("Incosts")
                        If Not IsDBNull(mySqldr.Item("Insumcosts")) Then mStcardSumCost = mySqldr.Item("Insumcosts")
                    End If
                    mySqldr.close()

                    ' Worked example: a remain of 10 units with sum cost 500, plus card movements
                    ' of 5 units with sum cost 300, gives 15 units and 800. The average is then
                    ' 53.333…, returned as 53.33.
                    mStockQuan = mStremainQuan + mStcardQuan
                    mStockSumCost = mStremainSumCost + mStcardSumCost
                    ' When the combined quantity is zero or below, the average stays 0 and the
                    ' division is skipped.
                    If mStockQuan > 0 Then mAvgCost = mStockSumCost / mStockQuan
                End If
                If mStcosttype = "3" Then
                    mAvgCost = 0
                End If
            End If
            Return Math.Round(mAvgCost, 2)
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            If mySqldr IsNot Nothing Then mySqldr.Close()
            If myConn IsNot Nothing Then myConn.Close()
            ' This restores the connection that ShowData is still reading through, after this
            ' function's own connection has been closed.
            myConn = mCallerConn
        End Try
    End Function

    ''' <summary>
    ''' myCmd is shared across queries, so the parameter list is cleared each time to leave exactly
    ''' one stock-code parameter per query.
    ''' </summary>
    Private Sub AddStcodeParameter(ByVal mValue As String)
        Dim mParameter As Object = myCmd.CreateParameter()
        mParameter.ParameterName = "@Stcode"
        mParameter.Value = mValue
        myCmd.Parameters.Clear()
        myCmd.Parameters.Add(mParameter)
    End Sub

    Private Sub ToolStripSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        ' Moving focus to the next row and back, then closing the editor, pushes the pending cell
        ' value into the grid's data before it is saved.
        Dim mRow As Integer = GridView.FocusedRowHandle
        GridView.MoveNext()
        GridView.FocusedRowHandle = mRow
        GridView.CloseEditor()
        SaveData()
    End Sub

    Private Sub SaveData()
        ' Saving stops only when both add and edit rights are "N". If either right is granted,
        ' EditData runs.
        If mCanadd = "N" And mCanedit = "N" Then Exit Sub
        EditData()
    End Sub
End Class
