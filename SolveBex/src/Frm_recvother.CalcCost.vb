' Fills the Cost cell of the grid's focused row with a unit cost times that row's Stcut value, and
' picks the unit cost by a cost-type code. CalcCost and CalcCostStockTotal are alternatives gated
' by myCalcStockTotal: "Y" skips the first and "N" skips the second. Both rebuild the shared
' myConn and myCmd for the configured database type, run single-parameter queries through
' StcodeParameterName and SetStcodeParameter, and close the connection in Finally. Each reader is
' closed before the next ExecuteReader on the same connection. Errors go to a message box and are
' not rethrown.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Partial Public Class Frm_recvother
    Inherits System.Windows.Forms.Form

    Private Function StcodeParameterName() As String
        If myDatabasetype = DBtype.Access Then Return "?"
        Return "@Stcode"
    End Function

    Private Sub SetStcodeParameter(ByVal mStcode As String)
        Dim mCommand As IDbCommand = DirectCast(myCmd, IDbCommand)
        mCommand.Parameters.Clear()
        Dim mParameter As IDbDataParameter = mCommand.CreateParameter()
        mParameter.ParameterName = "@Stcode"
        mParameter.Value = mStcode
        mCommand.Parameters.Add(mParameter)
    End Sub

    ''' <summary>
    ''' Sets the Cost cell when stock-total costing is not "Y". Type "1" uses the item's standard
    ''' cost. Type "2" uses a weighted average of carried-forward balances plus receipts since
    ''' Stdayprocess. Type "3", or any other code, gives zero. mQuan only serves as a gate here.
    ''' </summary>
    Private Sub CalcCost(ByVal mStcode As String, ByVal mQuan As Decimal, ByVal mStcosttype As String)
        If myCalcStockTotal = "Y" Then Exit Sub
        If Trim(mStcode).Length = 0 Then Exit Sub
        Dim mSqldr As String = ""
        Dim mStdcost As Decimal = 0
        ' The caller's connection is closed before myConn is replaced, so it is not left open.
        If myConn IsNot Nothing Then myConn.Close()
        ' Makes a new connection and command pair for the configured provider. If no case matches,
        ' the previous objects, already closed above, stay in place.
        Select Case myDatabasetype
            Case DBtype.Access ''ฐานข้อมูลเป็น Access Connection และ Command 
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case DBtype.Sql 'ฐานข้อมูลเป็น SqlServer
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case DBtype.MySql
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Dim mDatetemp As Date
            Dim mQuanRemain As Decimal = 0, mCostRemain As Decimal = 0, mSumCostRemain As Decimal = 0
            Dim mQuanIn As Decimal = 0, mCostIn As Decimal = 0, mSumCostIn As Decimal = 0
            Dim mQuanSum As Decimal = 0, mSumCost As Decimal = 0
            Dim mQtyStock As Decimal = 0
            mDatetemp = Date.Now
            mQuanRemain = 0 : mCostRemain = 0 : mSumCostRemain = 0
            mQuanIn = 0 : mCostIn = 0 : mSumCostIn = 0
            mQuanSum = 0 : mSumCost = 0 : mStdcost = 0
            mQtyStock = 0
            ' A DBNull or non-numeric Stcut makes CDec throw, which lands in the Catch and leaves
            ' Cost unchanged.
            mQtyStock = CDec(GridView.GetFocusedRowCellValue("Stcut"))
            ' mCostIn works here only as a positive-quantity gate. For example, mQuan 3 with Stcut
            ' 0 gives 0, so no query runs and Cost becomes 0.
            mCostIn = mQuan * mQtyStock
            If mCostIn > 0 Then
                If mStcosttype = "1" Then
                    mSqldr = "Select * From Stcodemain Where Stcode =" & StcodeParameterName() & " "
                    SetStcodeParameter(mStcode)
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSqldr
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    ' Read returns False when no row matches, and HasRows is then False too, so an
                    ' unknown item gives a zero standard cost.
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        mStdcost = mySqldr.Item("Stdcost")
                    Else
                        mStdcost = 0
                    End If
                    mySqldr.close()
                End If
                If mStcosttype = "2" Then
                    mSqldr = "Select * From Stcodemain Where Stcode =" & StcodeParameterName() & " "
                    SetStcodeParameter(mStcode)
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSqldr
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        ' With no row, mDatetemp keeps Date.Now, so the receipt window below
                        ' starts tomorrow.
                        mDatetemp = mySqldr.Item("Stdayprocess")
                    End If
                    mySqldr.close()
                    'หายอดเบิก-รับ ยกมา
                    mSqldr = "Select Sum(Stremain) As ChkStremain,Sum(Stremaincost) As ChkStremaincost,Sum(Stremainsumcost) As ChkStremainsumcost "
                    mSqldr = mSqldr & "From Stcoderemain Where Stcode =" & StcodeParameterName() & " "
                    SetStcodeParameter(mStcode)
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSqldr
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If IsDBNull(mySqldr.Item("ChkStremain")) = False Then
                            mQuanRemain = mySqldr.Item("ChkStremain")
                        End If
                        If IsDBNull(mySqldr.Item("ChkStremaincost")) = False Then
                            mCostRemain = mySqldr.Item("ChkStremaincost")
                        End If
                        If IsDBNull(mySqldr.Item("ChkStremainsumcost")) = False Then
                            mSumCostRemain = mySqldr.Item("ChkStremainsumcost")
                        End If
                    End If
                    mySqldr.close()
                    ' Receipts are summed from the day after mDatetemp through the form's TxtDays
                    ' date, and Between includes both ends. The dates are spliced in as SQL text
                    ' by SeekDate, so only Stcode is a parameter.
                    Dim mDateadd As Date = DateAdd(DateInterval.Day, 1, mDatetemp)
                    'หายอดรับ 
                    mSqldr = "Select Sum(Instock) As Instocks, Sum(Incost) As Incosts, Sum(Insumcost) As Insumcosts "
                    mSqldr = mSqldr & " From Stcard Where Stcode =" & StcodeParameterName() & " "
                    mSqldr = mSqldr & " And Days Between " & SeekDate(mDateadd) & " And " & SeekDate(TxtDays.DateTime) & " "
                    SetStcodeParameter(mStcode)
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSqldr
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If IsDBNull(mySqldr.Item("Instocks")) = False Then
                            mQuanIn = mySqldr.Item("Instocks")
                        End If
                        If IsDBNull(mySqldr.Item("Incosts")) = False Then
                            mCostIn = mySqldr.Item("Incosts")
                        End If
                        If IsDBNull(mySqldr.Item("Insumcosts")) = False Then
                            mSumCostIn = mySqldr.Item("Insumcosts")
                        End If
                    End If
                    mySqldr.close()
                    ' Weighted average example: 10 units worth 500 carried forward plus receipts
                    ' of 5 units worth 400 gives 900 / 15 = 60 per unit.
                    mQuanSum = mQuanRemain + mQuanIn
                    mSumCost = mSumCostRemain + mSumCostIn
                    ' A zero or negative combined quantity skips the division, which leaves
                    ' mStdcost and therefore Cost at 0.
                    If mQuanSum > 0 Then
                        mStdcost = mSumCost / mQuanSum
                    End If
                End If
                If mStcosttype = "3" Then
                    mStdcost = 0
                End If
            End If
            ' Cost is the unit cost times Stcut, rounded to two decimals; for example, 60 × 2
            ' writes 120.00. A unit cost that is zero or negative writes 0.
            If mStdcost > 0 Then
                GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), Math.Round(mStdcost * mQtyStock, 2))
            Else
                GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), 0.0)
            End If
        Catch ex As Exception
            ' Any failure, such as a missing column or a bad cast, is shown with the mErrorMsg
            ' prefix and the method simply returns.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' Runs on both the success and error paths, so the connection opened above is not left
            ' open after an exception.
            If myConn IsNot Nothing AndAlso myConn.State = ConnectionState.Open Then myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Runs whenever myCalcStockTotal is not "N". Types "1" and "3" behave as in CalcCost, but type
    ''' "2" reads a ready-made unit cost from the item's Stocktotal row instead of computing an
    ''' average.
    ''' </summary>
    Private Sub CalcCostStockTotal(ByVal mStcode As String, ByVal mQuan As Decimal, ByVal mStcosttype As String)
        If myCalcStockTotal = "N" Then Exit Sub
        If Trim(mStcode).Length = 0 Then Exit Sub
        Dim mSqldr As String = ""
        Dim mStdcost As Decimal = 0
        If myConn IsNot Nothing Then myConn.Close()
        Select Case myDatabasetype
            Case DBtype.Access ''ฐานข้อมูลเป็น Access Connection และ Command 
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case DBtype.Sql 'ฐานข้อมูลเป็น SqlServer
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case DBtype.MySql
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Dim mDatetemp As Date
            Dim mQuanRemain As Decimal = 0, mCostRemain As Decimal = 0, mSumCostRemain As Decimal = 0
            Dim mQuanIn As Decimal = 0, mCostIn As Decimal = 0, mSumCostIn As Decimal = 0
            Dim mQuanSum As Decimal = 0, mSumCost As Decimal = 0
            Dim mQtyStock As Decimal = 0
            mDatetemp = Date.Now
            mQuanRemain = 0 : mCostRemain = 0 : mSumCostRemain = 0
            mQuanIn = 0 : mCostIn = 0 : mSumCostIn = 0
            mQuanSum = 0 : mSumCost = 0 : mStdcost = 0
            mQtyStock = 0
            mQtyStock = CDec(GridView.GetFocusedRowCellValue("Stcut"))
            ' Same gate as in CalcCost: no query runs unless mQuan times Stcut is positive.
            mCostIn = mQuan * mQtyStock
            If mCostIn > 0 Then
                If mStcosttype = "1" Then
                    mSqldr = "Select * From Stcodemain Where Stcode =" & StcodeParameterName() & " "
                    SetStcodeParameter(mStcode)
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSqldr
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        mStdcost = mySqldr.Item("Stdcost")
                    Else
                        mStdcost = 0
                    End If
                    mySqldr.close()
                End If
                If mStcosttype = "2" Then
                    ' The Cost column of Stocktotal is used directly as the unit cost. With no
                    ' row, mStdcost stays 0 and Cost is written as 0.
                    mSqldr = "Select * From Stocktotal Where Stcode =" & StcodeParameterName() & " "
                    SetStcodeParameter(mStcode)
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSqldr
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        mStdcost = mySqldr.Item("Cost")
                    End If
                    mySqldr.close()
                End If
                If mStcosttype = "3" Then
                    mStdcost = 0
                End If
            End If
            ' Same rounding as CalcCost, which rounds half to even for Decimal. For example, a
            ' unit cost of 12.345 with Stcut 3 gives 37.035, which is written as 37.04.
            If mStdcost > 0 Then
                GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), Math.Round(mStdcost * mQtyStock, 2))
            Else
                GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), 0.0)
            End If
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' Closes the connection on both paths, matching CalcCost.
            If myConn IsNot Nothing AndAlso myConn.State = ConnectionState.Open Then myConn.Close()
        End Try
    End Sub

End Class
