' Fills the Cost cell of the sale grid's focused row with a unit cost for a stock code, times the
' row's Stcut value. A shared myModule connection and command are rebuilt for OleDb, SQL Server or
' MySQL, opened, queried through a single Stcode parameter and closed in Finally. CalcCost runs
' only when myCalcStockTotal is not "Y" and, for cost type "2", builds an average from
' Stcoderemain and Stcard totals. CalcCostStockTotal runs only when the flag is not "N" and reads
' a ready cost from Stocktotal. Type "1" uses Stcodemain.Stdcost in both, and type "3" gives zero.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class Frm_sale
    Inherits System.Windows.Forms.Form

#Region "Private "
    Private Sub SetStcodeParameter(ByVal mCmd As Object, ByVal mStcode As String)
        mCmd.Parameters.Clear()
        Dim mParam As Object = mCmd.CreateParameter()
        mParam.ParameterName = "@Stcode"
        mParam.Value = mStcode
        mCmd.Parameters.Add(mParam)
    End Sub

    ''' <summary>
    ''' Sets the focused row's Cost from the item's cost type, using mStcosttype "1", "2" or "3".
    ''' Cost is written as 0 when the quantity is not positive or no cost above zero is found.
    ''' </summary>
    Private Sub CalcCost(ByVal mStcode As String, ByVal mQuan As Decimal, ByVal mStcosttype As String)
        If myModule.myCalcStockTotal = "Y" Then Exit Sub
        If Trim(mStcode).Length = 0 Then Exit Sub
        Dim mStr As String = ""
        Dim mCost As Decimal = 0
        ' Any open connection on the shared object is closed before the object is replaced. A
        ' myDatabasetype other than 0, 1 or 2 keeps the previous connection and command objects.
        If myModule.myConn IsNot Nothing Then myModule.myConn.Close()
        Select Case myModule.myDatabasetype
            Case 0
                myModule.myConn = New OleDb.OleDbConnection
                myModule.myCmd = New OleDb.OleDbCommand
            Case 1
                myModule.myConn = New SqlConnection
                myModule.myCmd = New SqlCommand
            Case 2
                myModule.myConn = New MySqlConnection
                myModule.myCmd = New MySqlCommand
        End Select
        ' OleDb text uses a positional "?" marker, while SqlClient and MySQL use the named marker
        ' that SetStcodeParameter supplies.
        Dim mStcodeParam As String = If(myModule.myDatabasetype = 0, "?", "@Stcode")
        Try
            With myModule.myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myModule.myStrConn
                .Open()
            End With
            Dim mDateStr As Date = Date.Now
            Dim mInstocks As Decimal = 0
            Dim mIncosts As Decimal = 0
            Dim mInsumcosts As Decimal = 0
            Dim mInstocke As Decimal = 0
            Dim mIncoste As Decimal = 0
            Dim mInsumcoste As Decimal = 0
            Dim mquanto As Decimal = 0
            Dim mCosto As Decimal = 0
            Dim mstdcost As Decimal = 0
            Dim mcut As Decimal = 0
            ' Stcut is the multiplier applied to the unit cost when the Cost cell is written at
            ' the end.
            mcut = GridView.GetFocusedRowCellValue("Stcut")
            ' For zero or negative quantities no query runs, mstdcost stays 0 and the cell gets 0.
            If mQuan > 0 Then
                If mStcosttype = "1" Then
                    mStr = "Select * From Stcodemain Where Stcode =" & mStcodeParam & " "
                    With myModule.myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mStr
                        .Connection = myModule.myConn
                        SetStcodeParameter(myModule.myCmd, mStcode)
                        myModule.mySqldr = .ExecuteReader
                    End With
                    ' Read is called before HasRows is checked. HasRows still reports whether the
                    ' code matched, and a missing code gives cost 0.
                    myModule.mySqldr.Read()
                    If myModule.mySqldr.HasRows = True Then
                        mstdcost = myModule.mySqldr.Item("Stdcost")
                    Else
                        mstdcost = 0
                    End If
                    myModule.mySqldr.close()
                End If
                'ที่มา average
                If mStcosttype = "2" Then
                    ' Average cost is taken from the last processing date onward. Stdayprocess is
                    ' read first, and mDateStr keeps Date.Now when the code has no row.
                    mStr = "Select * From Stcodemain Where Stcode =" & mStcodeParam & " "
                    With myModule.myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mStr
                        .Connection = myModule.myConn
                        SetStcodeParameter(myModule.myCmd, mStcode)
                        myModule.mySqldr = .ExecuteReader
                    End With
                    myModule.mySqldr.Read()
                    If myModule.mySqldr.HasRows = True Then
                        mDateStr = myModule.mySqldr.Item("Stdayprocess")
                    End If
                    ' Each reader is closed before the next ExecuteReader because the same
                    ' connection and command are reused.
                    myModule.mySqldr.close()
                    'บวกยอดยกมา
                    mStr = "Select Sum(Stremain) As ChkStremain,Sum(Stremaincost) As ChkStremaincost,Sum(Stremainsumcost) As ChkStremainsumcost "
                    mStr = mStr & "From Stcoderemain Where Stcode =" & mStcodeParam & " "
                    With myModule.myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mStr
                        .Connection = myModule.myConn
                        SetStcodeParameter(myModule.myCmd, mStcode)
                        myModule.mySqldr = .ExecuteReader
                    End With
                    myModule.mySqldr.Read()
                    If myModule.mySqldr.HasRows = True Then
                        If IsDBNull(myModule.mySqldr.Item("ChkStremain")) = False Then
                            mInstocks = myModule.mySqldr.Item("ChkStremain")
                        End If
                        If IsDBNull(myModule.mySqldr.Item("ChkStremaincost")) = False Then
                            mIncosts = myModule.mySqldr.Item("ChkStremaincost")
                        End If
                        If IsDBNull(myModule.mySqldr.Item("ChkStremainsumcost")) = False Then
                            mInsumcosts = myModule.mySqldr.Item("ChkStremainsumcost")
                        End If
                    End If
                    myModule.mySqldr.close()
                    ' Stcard movements start the day after Stdayprocess, so movements on the
                    ' processing day itself are not counted again on top of the Stcoderemain
                    ' balances.
                    Dim mDateStrnext As Date = DateAdd(DateInterval.Day, 1, mDateStr)
                    mStr = "Select Sum(Instock) As Instocks, Sum(Incost) As Incosts, Sum(Insumcost) As Insumcosts "
                    mStr = mStr & " From Stcard Where Stcode =" & mStcodeParam & " "
                    ' The range runs up to the sale date in TxtDays, and only the Stcode value
                    ' goes through a parameter.
                    mStr = mStr & " And Days Between " & myModule.SeekDate(mDateStrnext) & " And " & myModule.SeekDate(TxtDays.DateTime) & " "
                    With myModule.myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mStr
                        .Connection = myModule.myConn
                        SetStcodeParameter(myModule.myCmd, mStcode)
                        myModule.mySqldr = .ExecuteReader
                    End With
                    myModule.mySqldr.Read()
                    If myModule.mySqldr.HasRows = True Then
                        If IsDBNull(myModule.mySqldr.Item("Instocks")) = False Then
                            mInstocke = myModule.mySqldr.Item("Instocks")
                        End If
                        If IsDBNull(myModule.mySqldr.Item("Incosts")) = False Then
                            mIncoste = myModule.mySqldr.Item("Incosts")
                        End If
                        If IsDBNull(myModule.mySqldr.Item("Insumcosts")) = False Then
                            mInsumcoste = myModule.mySqldr.Item("Insumcosts")
                        End If
                    End If
                    myModule.mySqldr.close()
                    ' Example: a balance of 10 units with sum cost 500, plus incoming 30 units
                    ' with sum cost 1700, gives 40 units and 2200, an average of 55.
                    mquanto = mInstocks + mInstocke
                    mCosto = mInsumcosts + mInsumcoste
                    ' Without units on hand or incoming, the division is skipped and the cost
                    ' stays 0.
                    If mquanto > 0 Then
                        mstdcost = mCosto / mquanto
                    End If
                End If
                ' Type "3" forces a zero cost, so the cell is set to 0.
                If mStcosttype = "3" Then
                    mstdcost = 0
                End If
            End If
            'ใช้ราคาปริยาย
            If mstdcost > 0 Then
                ' Example: unit cost 55 with Stcut 12 writes 660.00. Results are rounded to two
                ' decimals.
                GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), Math.Round(mstdcost * mcut, 2))
            Else
                GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), 0.0)
            End If
        Catch ex As Exception
            ' Any query or conversion error only shows a message, and the Cost cell is left as it
            ' was.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' Runs on success and on error, so the shared connection is closed after every call.
            If myModule.myConn IsNot Nothing Then myModule.myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Counterpart of CalcCost used when myCalcStockTotal is not "N". The average cost comes
    ''' straight from Stocktotal instead of being summed from balances and stock cards.
    ''' </summary>
    Private Sub CalcCostStockTotal(ByVal mStcode As String, ByVal mQuan As Decimal, ByVal mStcosttype As String)
        If myModule.myCalcStockTotal = "N" Then Exit Sub
        If Trim(mStcode).Length = 0 Then Exit Sub
        Dim mStr As String = ""
        Dim mCost As Decimal = 0
        If myModule.myConn IsNot Nothing Then myModule.myConn.Close()
        Select Case myModule.myDatabasetype
            Case 0
                myModule.myConn = New OleDb.OleDbConnection
                myModule.myCmd = New OleDb.OleDbCommand
            Case 1
                myModule.myConn = New SqlConnection
                myModule.myCmd = New SqlCommand
            Case 2
                myModule.myConn = New MySqlConnection
                myModule.myCmd = New MySqlCommand
        End Select
        Dim mStcodeParam As String = If(myModule.myDatabasetype = 0, "?", "@Stcode")
        Try
            With myModule.myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myModule.myStrConn
                .Open()
            End With
            Dim mstdcost As Decimal = 0
            Dim mquanto As Decimal = 0
            Dim mcut As Decimal = 0
            mcut = GridView.GetFocusedRowCellValue("Stcut")
            ' The guard here uses quantity times Stcut. Example: quantity 2 with Stcut 0 gives 0,
            ' no query runs and Cost becomes 0.
            mquanto = mQuan * mcut
            If mquanto > 0 Then
                If mStcosttype = "1" Then
                    mStr = "Select * From Stcodemain Where Stcode =" & mStcodeParam & " "
                    With myModule.myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mStr
                        .Connection = myModule.myConn
                        SetStcodeParameter(myModule.myCmd, mStcode)
                        myModule.mySqldr = .ExecuteReader
                    End With
                    myModule.mySqldr.Read()
                    If myModule.mySqldr.HasRows = True Then
                        mstdcost = myModule.mySqldr.Item("Stdcost")
                    Else
                        mstdcost = 0
                    End If
                    myModule.mySqldr.close()
                End If
                'ที่มา average
                If mStcosttype = "2" Then
                    ' The Cost column of the Stocktotal row is used as the average unit cost. If
                    ' no row exists, mstdcost stays 0.
                    mStr = "Select * From Stocktotal Where Stcode =" & mStcodeParam & " "
                    With myModule.myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mStr
                        .Connection = myModule.myConn
                        SetStcodeParameter(myModule.myCmd, mStcode)
                        myModule.mySqldr = .ExecuteReader
                    End With
                    myModule.mySqldr.Read()
                    If myModule.mySqldr.HasRows = True Then
                        mstdcost = myModule.mySqldr.Item("Cost")
                    End If
                    myModule.mySqldr.close()
                End If
                If mStcosttype = "3" Then
                    mstdcost = 0
                End If
            End If
            'ใช้ราคาปริยาย
            If mstdcost > 0 Then
                ' The cell gets the same rounding as in CalcCost: the unit cost times Stcut,
                ' rounded to two decimals.
                GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), Math.Round(mstdcost * mcut, 2))
            Else
                GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), 0.0)
            End If
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' The shared connection is closed whether the lookup succeeded or failed.
            If myModule.myConn IsNot Nothing Then myModule.myConn.Close()
        End Try
    End Sub
#End Region

End Class
