' These two routines price the focused grid row's stock code and write the result into its "Cost"
' cell. The shared flag myCalcStockTotal decides which one runs: CalcCost returns at once when it
' is "Y", and CalcCostStockTotal returns at once when it is "N". Both replace the shared myConn
' and myCmd with a provider pair chosen by myDatabasetype and open the connection with myStrConn.
' Each query result goes through the shared mySqldr, which is closed before the next query runs.
' Cost type "1" uses the standard cost, "2" uses a stock-based cost that differs between the two
' routines, and "3" gives zero. The unit cost is multiplied by Stcut and passed through ConV2Unit.
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports System.Data.SqlClient
Partial Public Class Frm_po
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' mQuan and mStcosttype come from the caller. Stcut is read from whichever grid row has focus,
    ''' so that row must be the one being priced.
    ''' </summary>
    Private Sub CalcCost(ByVal mStcode As String, ByVal mQuan As Decimal, ByVal mStcosttype As String)
        ' "Y" leaves pricing to CalcCostStockTotal. Any other value, including empty, lets this
        ' routine run.
        If myCalcStockTotal = "Y" Then
            Exit Sub
        End If
        ' A blank or whitespace-only code returns without opening a connection or touching the
        ' grid.
        If Trim(mStcode).Length = 0 Then
            Exit Sub
        End If
        Dim mChkStremain As Decimal
        Dim mChkStremaincost As Decimal
        Dim mChkStremainsumcost As Decimal
        Dim mInstock As Decimal
        Dim mIncost As Decimal
        Dim mInsumcost As Decimal
        Dim mStockTotal As Decimal
        Dim mStockTotalsumcost As Decimal
        Dim mStockTotalCost As Decimal
        Dim mStcut As Decimal
        Dim mStdcost As Decimal
        Dim mStdayprocess As Date
        Dim mBillDate As Date

        Dim mSqlstring As String = ""
        Dim cmd1 As Object

        Dim dr1 As OleDbDataReader
        Dim dr2 As SqlDataReader
        Dim dr3 As MySqlDataReader
        Dim cmd2 As Object
        Dim cmd4 As Object

        Dim mValue As Decimal = 0

        '0 --> Access;1-->SQL;2-->MySql
        If myConn IsNot Nothing Then myConn.Close()
        ' 0 selects OleDb, 1 selects SqlClient and 2 selects MySql. The earlier connection has
        ' just been closed, and a fresh command object is built each call, so later code can
        ' assign it to cmd1, cmd2 and cmd4 without carrying state over.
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
            ' If Stcodemain has no row for the code, this stays at the current time, and the
            ' Stcard window then starts the day after today.
            mStdayprocess = Now

            mChkStremain = 0
            mChkStremaincost = 0
            mChkStremainsumcost = 0

            mInstock = 0
            mIncost = 0
            mInsumcost = 0
            mStockTotalCost = 0
            mStockTotalsumcost = 0
            mStdcost = 0
            mStockTotal = 0
            mStcut = 0

            ' Example: mQuan 3 with Stcut 12 gives mStockTotal 36, which is positive, so a lookup
            ' runs.
            mStcut = GridView.GetFocusedRowCellValue("Stcut")          '單位1 :基數可以製成多少單位2
            mStockTotal = mQuan * mStcut                   '實際收入數量

            ' A zero or negative product, such as quantity 0 or Stcut 0, skips every lookup.
            ' mStdcost stays 0 and the Cost cell is set to 0.
            If mStockTotal > 0 Then
                If mStcosttype = "1" Then                  '採用標準成本計價

                    '標準成本
                    mSqlstring = "Select * From Stcodemain Where Stcode = @Stcode "
                    ' cmd1 is the shared myCmd. Clearing its parameters before adding @Stcode
                    ' stops a parameter from an earlier query being sent twice.
                    cmd1 = myCmd
                    With cmd1
                        .CommandType = CommandType.Text
                        .CommandText = mSqlstring
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Stcode", mStcode)
                    End With
                    ' The reader must be closed before another command runs on the same
                    ' connection, which is why each block ends with .close().
                    mySqldr = cmd1.ExecuteReader
                    cmd1 = Nothing
                    With mySqldr
                        .Read()                                 '讀取記錄 
                        ' HasRows decides between the first row's Stdcost and zero. Read is called
                        ' first, so the row is already current when Item is used.
                        If .HasRows = True Then
                            mStdcost = .Item("Stdcost")
                        Else
                            mStdcost = 0
                        End If
                        .close()
                    End With
                End If                   '為採用標準成本

                ' This path builds a weighted average: remaining balances from Stcoderemain plus
                ' Stcard movements dated after Stdayprocess, up to the date in TxtDays.
                If mStcosttype = "2" Then                 '採用指定的平均庫存法計價
                    '實際成本
                    '計算庫存及支出金額
                    mSqlstring = "Select * From Stcodemain Where Stcode = @Stcode "
                    cmd1 = myCmd
                    With cmd1
                        .CommandType = CommandType.Text
                        .CommandText = mSqlstring
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Stcode", mStcode)
                    End With
                    mySqldr = cmd1.ExecuteReader
                    cmd1 = Nothing
                    With mySqldr
                        .Read()                                 '讀取記錄 
                        If .HasRows = True Then
                            ' Stdayprocess is taken as the start of the period. Without a row, the
                            ' default from Now stays.
                            mStdayprocess = .Item("Stdayprocess")
                        End If
                        .close()
                    End With
                    'period is between beginning date,stdayprocess ~  enddate
                    '計算庫存資料
                    '尚未過帳時的期初存貨
                    mSqlstring = "Select Sum(Stremain) As ChkStremain,Sum(Stremaincost) As ChkStremaincost,Sum(Stremainsumcost) As ChkStremainsumcost "
                    mSqlstring = mSqlstring & "From Stcoderemain Where Stcode = @Stcode "
                    cmd2 = myCmd
                    With cmd2
                        .CommandType = CommandType.Text
                        .CommandText = mSqlstring
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Stcode", mStcode)
                    End With
                    ' SUM over no matching rows returns one row of NULLs. The IsDBNull checks then
                    ' leave the three totals at 0.
                    mySqldr = cmd2.ExecuteReader
                    cmd2 = Nothing
                    With mySqldr
                        .Read()                                 '讀取記錄 
                        If .HasRows = True Then
                            If Not IsDBNull(.Item("ChkStremain")) Then
                                mChkStremain = .Item("ChkStremain")
                            End If
                            If Not IsDBNull(.Item("ChkStremaincost")) Then
                                mChkStremaincost = .Item("ChkStremaincost")
                            End If
                            If Not IsDBNull(.Item("ChkStremainsumcost")) Then
                                mChkStremainsumcost = .Item("ChkStremainsumcost")
                            End If
                        End If
                        .close()
                    End With
                    ' Between includes both ends, so the start moves one day past Stdayprocess.
                    ' That keeps rows dated on Stdayprocess out of the window. Example: a
                    ' Stdayprocess on the 10th gives a window from the 11th to the TxtDays date.
                    mBillDate = DateAdd(DateInterval.Day, 1, mStdayprocess)       '起始日期應加一天,否則會找到起始日資料
                    '期間除外進貨,以外之交易
                    'mBillDate, TxtDays.DateTime 期間
                    mSqlstring = "Select Sum(Instock) As Instocks, Sum(Incost) As Incosts, Sum(Insumcost) As Insumcosts "
                    mSqlstring = mSqlstring & " From Stcard Where Stcode = @Stcode "
                    ' The two dates are put into the SQL text through SeekDate. Only Stcode is
                    ' passed as a parameter.
                    mSqlstring = mSqlstring & " And Days Between " & SeekDate(mBillDate) & " And " & SeekDate(TxtDays.DateTime) & " "
                    cmd4 = myCmd
                    With cmd4
                        .CommandType = CommandType.Text
                        .CommandText = mSqlstring
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Stcode", mStcode)
                    End With
                    mySqldr = cmd4.ExecuteReader
                    cmd4 = Nothing
                    With mySqldr
                        .Read()                                 '讀取記錄 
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
                        End If
                        .close()
                    End With
                    ' Despite its name, mStockTotalCost holds a quantity. Example: remaining 10
                    ' units worth 500 plus 30 units in worth 1700 gives a quantity of 40 and a
                    ' total of 2200.
                    mStockTotalCost = mChkStremain + mInstock                     '此為庫存+進貨+交易(可用于數量)
                    mStockTotalsumcost = mChkStremainsumcost + mInsumcost         '總金額
                    ' Continuing the example, 2200 / 40 gives a unit cost of 55. A quantity of
                    ' zero or less skips the division, so mStdcost stays 0 and no divide-by-zero
                    ' occurs.
                    If mStockTotalCost > 0 Then
                        mStdcost = mStockTotalsumcost / mStockTotalCost               '若有庫存時,此為平均庫存單位成本之金額
                    End If
                End If                                  '為指定平均庫存成本

                ' Type "3" forces zero. Any cost type other than "1", "2" or "3" also leaves
                ' mStdcost at 0.
                If mStcosttype = "3" Then                 '採用次數計價
                    mStdcost = 0
                End If                                  '為指定平均庫存成本
            End If                                    '採未收入數量>0
            ' The cell holds the cost per base unit times Stcut. With the example, 55 × 12 = 660
            ' is passed to ConV2Unit. A zero or negative unit cost writes 0.0 instead.
            If mStdcost > 0 Then
                GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), ConV2Unit(mStdcost * mStcut))
            Else
                GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), 0.0)
            End If

        Catch ex As Exception
            ' The cell is written inside the Try, so after an error it keeps its previous value.
            ' The user sees mErrorMsg followed by the exception text.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' The connection is closed whether the pricing succeeded or failed.
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Same flow as CalcCost, but for cost type "2" it reads a stored unit cost from Stocktotal
    ''' instead of averaging balances and card movements.
    ''' </summary>
    Private Sub CalcCostStockTotal(ByVal mStcode As String, ByVal mQuan As Decimal, ByVal mStcosttype As String)
        '這是0;庫存計價的
        If myCalcStockTotal = "N" Then
            ' "N" leaves pricing to CalcCost. Any other value lets this routine run.
            Exit Sub
        End If
        ' A blank or whitespace-only code returns before any database work.
        If Trim(mStcode).Length = 0 Then
            Exit Sub
        End If
        Dim mChkStremain As Decimal
        Dim mChkStremaincost As Decimal
        Dim mChkStremainsumcost As Decimal
        Dim mInstock As Decimal
        Dim mIncost As Decimal
        Dim mInsumcost As Decimal
        Dim mStockTotal As Decimal
        Dim mStockTotalsumcost As Decimal
        Dim mStockTotalCost As Decimal
        Dim mStcut As Decimal
        Dim mStdcost As Decimal
        Dim mEndDate As Date

        Dim mSqlstring As String = ""
        Dim cmd1 As Object

        Dim dr1 As OleDbDataReader
        Dim dr2 As SqlDataReader
        Dim dr3 As MySqlDataReader

        Dim mValue As Decimal = 0

        '0 --> Access;1-->SQL;2-->MySql
        If myConn IsNot Nothing Then myConn.Close()
        ' The provider pair is rebuilt each call from myDatabasetype, using the same 0/1/2 mapping
        ' as CalcCost.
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
            mEndDate = Now

            mChkStremain = 0
            mChkStremaincost = 0
            mChkStremainsumcost = 0

            mInstock = 0
            mIncost = 0
            mInsumcost = 0
            mStockTotalCost = 0
            mStockTotalsumcost = 0
            mStdcost = 0
            mStockTotal = 0
            mStcut = 0

            ' Example: mQuan 2 with Stcut 6 gives mStockTotal 12, so the cost lookup runs.
            mStcut = GridView.GetFocusedRowCellValue("Stcut")          '單位1 :基數可以製成多少單位2
            mStockTotal = mQuan * mStcut                   '實際收入數量

            ' When the product is not positive, no query runs and the Cost cell is set to 0.
            If mStockTotal > 0 Then
                If mStcosttype = "1" Then                  '採用標準成本計價

                    '標準成本
                    mSqlstring = "Select * From Stcodemain Where Stcode = @Stcode "
                    cmd1 = myCmd
                    With cmd1
                        .CommandType = CommandType.Text
                        .CommandText = mSqlstring
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Stcode", mStcode)
                    End With
                    ' The reader is kept in the shared mySqldr and closed before the routine
                    ' continues.
                    mySqldr = cmd1.ExecuteReader
                    cmd1 = Nothing
                    With mySqldr
                        .Read()                                 '讀取記錄 
                        ' The first Stcodemain row supplies Stdcost. If there is no row, the cost
                        ' is zero.
                        If .HasRows = True Then
                            mStdcost = .Item("Stdcost")
                        Else
                            mStdcost = 0
                        End If
                        .close()
                    End With
                End If                   '為採用標準成本

                ' Only the first Stocktotal row for the code is read. Its Cost field is taken as
                ' the unit cost as it stands. If there is no row, mStdcost keeps its initial 0.
                If mStcosttype = "2" Then                 '採用庫存記錄計算庫存
                    '取得庫存單位成本 
                    mSqlstring = "Select * From Stocktotal Where Stcode = @Stcode "
                    cmd1 = myCmd
                    With cmd1
                        .CommandType = CommandType.Text
                        .CommandText = mSqlstring
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Stcode", mStcode)
                    End With
                    mySqldr = cmd1.ExecuteReader
                    cmd1 = Nothing
                    With mySqldr
                        .Read()                                 '讀取記錄 
                        If .HasRows = True Then
                            mStdcost = .Item("Cost")
                        End If
                        .close()
                    End With

                End If                   '為採用庫存記錄計算庫存

                ' Type "3" gives zero, as in CalcCost. Unlisted cost types also end with mStdcost
                ' at 0.
                If mStcosttype = "3" Then                 '採用次數計價
                    mStdcost = 0
                End If                                  '為指定平均庫存成本
            End If                                    '採未收入數量>0
            ' Example: a stored Cost of 40 with Stcut 6 passes 240 to ConV2Unit. A zero or
            ' negative stored cost writes 0.0.
            If mStdcost > 0 Then
                GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), ConV2Unit(mStdcost * mStcut))
            Else
                GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), 0.0)
            End If

        Catch ex As Exception
            ' A failed query or conversion shows mErrorMsg with the exception text and skips the
            ' cell update.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' The connection is closed on both the success and the error path.
            myConn.Close()
        End Try
    End Sub
End Class
