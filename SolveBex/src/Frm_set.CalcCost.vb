' Works out a unit cost for a stock code and writes it to the form, either to the TxtSetcost box
' (when the type is "Set") or to the Cost cell of the grid's focused row. The myCalcStockTotal
' flag picks the route: CalcCost runs only when it is not "Y", and CalcCostStockTotal runs only
' when it is not "N". Each routine closes the shared myConn, builds a fresh connection and command
' for the provider in myDatabasetype, and opens it. It then runs one or more single-row queries
' through the shared myCmd and mySqldr, using StcodeParameter to bind the stock code. Errors are
' shown in a message box rather than raised, and the connection is closed in Finally.
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports excel = Microsoft.Office.Interop.Excel
Partial Public Class Frm_set
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Binds mStcode as the only parameter of the shared myCmd and returns the placeholder text to
    ''' put into the SQL. myCmd must already be the command for the current provider, because the
    ''' parameter is created from it.
    ''' </summary>
    Private Function StcodeParameter(ByVal mStcode As String) As String
        Dim xParam As Object = myCmd.CreateParameter()
        xParam.ParameterName = "@Stcode"
        xParam.Value = mStcode
        ' Clearing first drops the parameter left by the previous query, so a reused command never
        ' carries two @Stcode values.
        myCmd.Parameters.Clear()
        myCmd.Parameters.Add(xParam)
        ' OleDb (type 0) uses positional "?" markers, while SqlClient and MySql match the
        ' parameter by its name.
        If myDatabasetype = 0 Then Return "?"
        Return "@Stcode"
    End Function

    ''' <summary>
    ''' Cost types: "1" uses the standard cost, "2" uses a moving average from stock remains plus
    ''' later receipts, and "3" or any other value gives zero.
    ''' </summary>
    Private Sub CalcCost(ByVal mStcode As String, ByVal mQuan As Decimal, ByVal mStcosttype As String, ByVal mType As String)

        ' Skipped when totals mode is on, because CalcCostStockTotal covers that case.
        If myCalcStockTotal = "Y" Then
            Return
        End If

        If Trim(mStcode).Length = 0 Then
            Return
        End If

        Dim xSqlCmd As String = ""
        Dim xSetCost As Decimal = 0

        ' A new connection and command pair is built on every call so that the command type always
        ' matches myDatabasetype before StcodeParameter uses it.
        If myConn IsNot Nothing Then myConn.Close()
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
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Dim mDate As Date = Date.Now
            Dim mChkStremain As Decimal = 0
            Dim mChkStremaincosts As Decimal = 0
            Dim mChkStremainsumcosts As Decimal = 0
            Dim mInstocks As Decimal = 0
            Dim mIncosts As Decimal = 0
            Dim mInsumcosts As Decimal = 0
            Dim mTotStocks As Decimal = 0
            Dim mTotCosts As Decimal = 0
            Dim mTotSumcosts As Decimal = 0
            Dim mStcut As Decimal = 0

            ' Stcut from the focused grid row is the multiplier for the final cost in both
            ' branches below.
            mStcut = GridView.GetFocusedRowCellValue("Stcut")

            ' The scaled quantity only decides whether any lookup happens: zero or a negative
            ' result leaves the cost at 0.
            If mType = "Set" Then
                mQuan = mQuan * TxtSetcut.Value
            Else
                mQuan = mQuan * GridView.GetFocusedRowCellValue("Stcut")
            End If
            If mQuan > 0 Then

                If mStcosttype = "1" Then
                    xSqlCmd = "Select * From Stcodemain Where Stcode =" & StcodeParameter(mStcode) & " "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = xSqlCmd
                        .Connection = myConn

                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    ' When no row is found, the cost is 0, and the else branch below then clears
                    ' both the grid cell and TxtSetcost.
                    If mySqldr.HasRows = True Then
                        xSetCost = mySqldr.Item("Stdcost")
                    Else
                        xSetCost = 0
                    End If
                    mySqldr.close()
                End If

                If mStcosttype = "2" Then
                    xSqlCmd = "Select * From Stcodemain Where Stcode =" & StcodeParameter(mStcode) & " "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = xSqlCmd
                        .Connection = myConn

                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        ' If the stock code has no master row, mDate keeps its initial value of
                        ' Date.Now.
                        mDate = mySqldr.Item("Stdayprocess")
                    End If
                    mySqldr.close()

                    ' SUM returns NULL when no rows match, so each total below is taken only when
                    ' it is not DBNull and otherwise stays 0.
                    xSqlCmd = "Select Sum(Stremain) As ChkStremain,Sum(Stremaincost) As ChkStremaincost,Sum(Stremainsumcost) As ChkStremainsumcost "
                    xSqlCmd = xSqlCmd & "From Stcoderemain Where Stcode =" & StcodeParameter(mStcode) & " "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = xSqlCmd
                        .Connection = myConn

                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If Not IsDBNull(mySqldr.Item("ChkStremain")) Then mChkStremain = mySqldr.Item("ChkStremain")
                        If Not IsDBNull(mySqldr.Item("ChkStremaincost")) Then mChkStremaincosts = mySqldr.Item("ChkStremaincost")
                        If Not IsDBNull(mySqldr.Item("ChkStremainsumcost")) Then mChkStremainsumcosts = mySqldr.Item("ChkStremainsumcost")
                    End If
                    mySqldr.close()


                    ' Receipts are counted from the day after Stdayprocess up to the TxtDays date.
                    ' BETWEEN includes both end days.
                    Dim mDate2 As Date = DateAdd(DateInterval.Day, 1, mDate)


                    xSqlCmd = "Select Sum(Instock) As Instocks, Sum(Incost) As Incosts, Sum(Insumcost) As Insumcosts "
                    xSqlCmd = xSqlCmd & " From Stcard Where Stcode =" & StcodeParameter(mStcode) & " "
                    xSqlCmd = xSqlCmd & " And Days Between " & SeekDate(mDate2) & " And " & SeekDate(TxtDays.DateTime) & " "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = xSqlCmd
                        .Connection = myConn

                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If Not IsDBNull(mySqldr.Item("Instocks")) Then mInstocks = mySqldr.Item("Instocks")
                        If Not IsDBNull(mySqldr.Item("Incosts")) Then mIncosts = mySqldr.Item("Incosts")
                        If Not IsDBNull(mySqldr.Item("Insumcosts")) Then mInsumcosts = mySqldr.Item("Insumcosts")
                    End If
                    mySqldr.close()

                    ' Example: 10 units remaining worth 500 in total, plus 30 units received worth
                    ' 1700, gives 2200 / 40 = 55 per unit.
                    mTotStocks = mChkStremain + mInstocks
                    mTotSumcosts = mChkStremainsumcosts + mInsumcosts
                    ' The guard prevents division by zero; with no stock on hand, the cost stays
                    ' 0.
                    If mTotStocks > 0 Then
                        xSetCost = mTotSumcosts / mTotStocks
                    End If
                End If
                If mStcosttype = "3" Then
                    xSetCost = 0
                End If
            End If

            ' The unit cost is multiplied by the row's Stcut and rounded to 2 places. For example,
            ' 55 × 2 = 110.00 in either target.
            If xSetCost > 0 Then
                If mType = "Set" Then
                    TxtSetcost.Value = Math.Round(xSetCost * mStcut, 2)
                Else

                    GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), Math.Round(xSetCost * mStcut, 2))
                End If
            Else
                ' With a zero or negative cost, both the grid cell and TxtSetcost are reset,
                ' whatever mType is.
                GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), 0.0)
                TxtSetcost.Value = 0
            End If

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' The reader is closed before the connection so the next call starts with no open
            ' reader on myConn.
            If mySqldr IsNot Nothing Then mySqldr.Close()
            If myConn IsNot Nothing Then myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' This is the totals-mode variant. Cost type "2" reads a stored Cost from Stocktotal instead
    ''' of averaging remains and receipts; type "1" is the same as in CalcCost.
    ''' </summary>
    Private Sub CalcCostStockTotal(ByVal mStcode As String, ByVal mQuan As Decimal, ByVal mStcosttype As String, ByVal mType As String)

        If myCalcStockTotal = "N" Then
            Return
        End If

        If Trim(mStcode).Length = 0 Then
            Return
        End If

        Dim xSqlCmd As String = ""
        Dim xSetCost As Decimal = 0

        If myConn IsNot Nothing Then myConn.Close()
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
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With


            Dim mCost As Decimal = 0
            Dim mTotCosts As Decimal = 0
            Dim mStcut As Decimal = 0

            mStcut = GridView.GetFocusedRowCellValue("Stcut")

            ' Here the gate is mQuan × the row's Stcut. TxtSetcut is not used, even when the type
            ' is "Set".
            mTotCosts = mQuan * mStcut

            If mTotCosts > 0 Then

                If mStcosttype = "1" Then
                    xSqlCmd = "Select * From Stcodemain Where Stcode =" & StcodeParameter(mStcode) & " "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = xSqlCmd
                        .Connection = myConn

                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        mCost = mySqldr.Item("Stdcost")
                    Else
                        mCost = 0
                    End If
                    mySqldr.close()
                End If

                If mStcosttype = "2" Then

                    ' Cost is read only when a Stocktotal row exists; otherwise mCost stays 0 and
                    ' both targets are cleared below.
                    xSqlCmd = "Select * From Stocktotal Where Stcode =" & StcodeParameter(mStcode) & " "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = xSqlCmd
                        .Connection = myConn

                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        mCost = mySqldr.Item("Cost")
                    End If
                    mySqldr.close()


                End If
                If mStcosttype = "3" Then
                    mCost = 0
                End If

            End If

            ' Same output rule as CalcCost: the cost is multiplied by Stcut and rounded to 2
            ' places, and a non-positive cost zeroes both the grid cell and TxtSetcost.
            If mCost > 0 Then
                If mType = "Set" Then
                    TxtSetcost.Value = Math.Round(mCost * mStcut, 2)
                Else
                    GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), Math.Round(mCost * mStcut, 2))
                End If
            Else
                GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), 0.0)
                TxtSetcost.Value = 0
            End If



        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Only the connection is closed here; each reader opened above is closed right after
            ' its read.
            If myConn IsNot Nothing Then myConn.Close()
        End Try

    End Sub

End Class
