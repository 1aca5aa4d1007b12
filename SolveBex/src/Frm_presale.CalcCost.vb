' Computes a cost for the grid's focused row from stock data and writes it into that row's "Cost"
' column. Both routines open a fresh connection for the provider selected by myDatabasetype. They
' read a per-unit cost for the stock code according to a cost-type code, multiply it by the row's
' "Stcut" value, and store the product through ConV2Unit, or 0 when no positive cost was found.
' StcodeParam binds the stock code onto the shared myCmd and returns the placeholder text that
' each query embeds. The form-level myConn, myCmd and mySqldr are shared state, so each routine
' closes the reader and connection in its Finally block and reports errors in a message box
' instead of rethrowing them.
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System.Data.OleDb
Imports System.Data
Imports System.Security.Cryptography
Imports Stimulsoft.Report
Imports MySql.Data.MySqlClient
Imports VB = Microsoft.VisualBasic

Partial Public Class Frm_presale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Formats the number with group separators and at most two decimals, then assigns that string
    ''' back to a Decimal, so the returned value is rounded to two places; for example, 1234.567
    ''' becomes "1,234.57" and then 1234.57.
    ''' </summary>
    Function ConV2Unit(ByVal mNumbercon As Decimal) As Object
        Dim mCelsius As Decimal = 0.0
        mCelsius = Format(mNumbercon, "#,###,###,##0.##")
        Return mCelsius
    End Function

    Private Function StcodeParam(ByVal cmd As Object, ByVal mStcode As String) As String
        Dim prm As Object
        cmd.Parameters.Clear()
        prm = cmd.CreateParameter()
        prm.ParameterName = "@Stcode"
        prm.Value = mStcode
        cmd.Parameters.Add(prm)
        If myDatabasetype = 0 Then
            Return "?"
        End If
        Return "@Stcode"
    End Function

    ''' <summary>
    ''' Cost type "1" reads the standard cost from Stcodemain. Type "2" derives an average cost from
    ''' the stored remaining balances plus later receipts. Type "3" or any other code leaves the
    ''' cost at 0. No lookup happens unless mQuan is positive.
    ''' </summary>
    Private Sub CalcCost(ByVal mStcode As String, ByVal mQuan As Decimal, ByVal mStcosttype As String)
        Dim mSqlStr As String = ""
        Dim cmd As Object
        Dim mValueCut, mStdcost, mCost As Decimal
        Dim mDaystockto, mDaytokeep As Date
        Dim mChkremain, mChkremaincost, mChksumcost, mChktotalcost, mChktotalinstock As Decimal
        Dim mInstock, mIncost, mInsumcost As Decimal

        mCost = 0.0

        ' Closes any earlier connection before the shared objects are replaced.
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

        ' Creates the connection object again, so the second instance is the one opened below,
        ' while myCmd keeps the command created in the first block.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select

        Try

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Now is only a fallback; for type "2" it is replaced by the item's Stdayprocess date
            ' when the code exists.
            mDaytokeep = Date.Now
            mChkremain = 0.0
            mChkremaincost = 0.0
            mChksumcost = 0.0
            mInstock = 0.0
            mIncost = 0.0
            mInsumcost = 0.0
            mChktotalinstock = 0.0
            mChktotalcost = 0.0
            mStdcost = 0.0
            mValueCut = 0.0
            ' The cost written at the end is the per-unit cost multiplied by this Stcut value from
            ' the focused row.
            mValueCut = GridView.GetFocusedRowCellValue("Stcut")

            If mQuan > 0 Then

                If mStcosttype = "1" Then

                    mSqlStr = "Select * From Stcodemain Where Stcode =" & StcodeParam(myCmd, mStcode) & " "
                    cmd = myCmd
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = mSqlStr
                    cmd.Connection = myConn
                    mySqldr = cmd.ExecuteReader()
                    cmd = Nothing

                    ' Read runs before HasRows is checked, so an unknown code gives a cost of 0
                    ' without touching Item.
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        mStdcost = mySqldr.Item("Stdcost")
                    Else
                        mStdcost = 0
                    End If
                    mySqldr.close()

                End If

                If mStcosttype = "2" Then

                    mSqlStr = "Select * From Stcodemain Where Stcode =" & StcodeParam(myCmd, mStcode) & " "
                    cmd = myCmd
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = mSqlStr
                    cmd.Connection = myConn
                    mySqldr = cmd.ExecuteReader()
                    cmd = Nothing

                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        mDaytokeep = mySqldr.Item("Stdayprocess")
                    End If
                    mySqldr.close()

                    ' SUM over no matching rows returns NULL, so the IsDBNull guards leave those
                    ' totals at 0.
                    mSqlStr = "Select Sum(Stremain) As ChkStremain,Sum(Stremaincost) As ChkStremaincost,Sum(Stremainsumcost) As ChkStremainsumcost "
                    mSqlStr = mSqlStr + "From Stcoderemain Where Stcode =" & StcodeParam(myCmd, mStcode) & " "
                    cmd = myCmd
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = mSqlStr
                    cmd.Connection = myConn
                    mySqldr = cmd.ExecuteReader()
                    cmd = Nothing

                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If Not IsDBNull(mySqldr.Item("ChkStremain")) Then
                            mChkremain = mySqldr.Item("ChkStremain")
                        End If
                        If Not IsDBNull(mySqldr.Item("ChkStremaincost")) Then
                            mChkremaincost = mySqldr.Item("ChkStremaincost")
                        End If
                        If Not IsDBNull(mySqldr.Item("ChkStremainsumcost")) Then
                            mChksumcost = mySqldr.Item("ChkStremainsumcost")
                        End If
                    End If
                    mySqldr.close()

                    ' The receipt window starts the day after Stdayprocess and excludes that day
                    ' itself; for example, a process day of the 10th counts Stcard rows from the
                    ' 11th through the TxtDays date.
                    mDaystockto = DateAdd(DateInterval.Day, 1, mDaytokeep)

                    mSqlStr = "Select Sum(Instock) As Instocks, Sum(Incost) As Incosts, Sum(Insumcost) As Insumcosts "
                    mSqlStr = mSqlStr + " From Stcard Where Stcode =" & StcodeParam(myCmd, mStcode) & " "
                    ' SeekDate turns the dates into literal SQL text; only the stock code goes in
                    ' as a parameter.
                    mSqlStr = mSqlStr & " And Days Between " & SeekDate(mDaystockto) & " And " & SeekDate(TxtDays.DateTime) & " "
                    cmd = myCmd
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = mSqlStr
                    cmd.Connection = myConn
                    mySqldr = cmd.ExecuteReader()
                    cmd = Nothing

                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If Not IsDBNull(mySqldr.Item("Instocks")) Then
                            mInstock = mySqldr.Item("Instocks")
                        End If
                        If Not IsDBNull(mySqldr.Item("Incosts")) Then
                            mIncost = mySqldr.Item("Incosts")
                        End If
                        If Not IsDBNull(mySqldr.Item("Insumcosts")) Then
                            mInsumcost = mySqldr.Item("Insumcosts")
                        End If
                    End If
                    mySqldr.close()

                    ' Example: 10 units remaining with a summed cost of 1000, plus 5 units
                    ' received costing 650, gives 15 units and 1650, so the average per-unit cost
                    ' is 110.
                    mChktotalinstock = mChkremain + mInstock
                    mChktotalcost = mChksumcost + mInsumcost

                    ' Guards against dividing by zero; with no stock at all the cost stays 0 and
                    ' the cell gets 0.
                    If mChktotalinstock > 0 Then
                        mStdcost = mChktotalcost / mChktotalinstock
                    End If

                End If

                If mStcosttype = "3" Then
                    mStdcost = 0.0
                End If

            End If

            ' Only a positive cost is multiplied and rounded; for example, 110 × Stcut 12 writes
            ' 1320, and a zero or negative cost writes 0.
            If mStdcost > 0 Then
                GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), ConV2Unit(mStdcost * mValueCut))
            Else
                GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), 0.0)
            End If

        Catch ex As Exception
            ' Any failure before the write leaves the Cost cell with its previous value.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Runs on both the normal path and the exception path, closing the reader before its
            ' connection.
            If mySqldr IsNot Nothing AndAlso Not mySqldr.IsClosed Then mySqldr.Close()
            If myConn IsNot Nothing Then myConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Does nothing when myCalcStockTotal is "N" or the code is blank. The lookup depends on mQuan
    ''' × Stcut being positive rather than on mQuan alone. For type "2" it takes the precomputed
    ''' Cost from Stocktotal instead of averaging the balances.
    ''' </summary>
    Private Sub CalcCostStockTotal(ByVal mStcode As String, ByVal mQuan As Decimal, ByVal mStcosttype As String)
        Dim mSqlStr As String
        Dim cmd As Object
        Dim mDaytokeep As Date
        Dim mChkremain, mChkremaincost, mChksumcost, mChktotalcost, mChktotalinstock As Decimal
        Dim mInstock, mIncost, mInsumcost As Decimal
        Dim mValueCut, mStdcost, mCost, mtotalqty As Decimal

        If myCalcStockTotal = "N" Then
            Exit Sub
        End If

        If Trim(mStcode).Length = 0 Then Exit Sub

        mSqlStr = ""
        mCost = 0.0

        ' Unlike CalcCost, the connection is created only once here.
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

            mDaytokeep = Date.Now
            mChkremain = 0.0
            mChkremaincost = 0.0
            mChksumcost = 0.0
            mInstock = 0.0
            mIncost = 0.0
            mInsumcost = 0.0
            mChktotalcost = 0.0
            mChktotalinstock = 0.0
            mStdcost = 0.0
            mtotalqty = 0.0

            mValueCut = 0.0
            mValueCut = GridView.GetFocusedRowCellValue("Stcut")

            ' Example: mQuan 3 and Stcut 12 give 36, so the lookup runs; if either value is 0, no
            ' query is made and 0 is written.
            mtotalqty = mQuan * mValueCut
            If mtotalqty > 0 Then

                If mStcosttype = "1" Then

                    mSqlStr = "Select * From Stcodemain Where Stcode =" & StcodeParam(myCmd, mStcode) & " "
                    cmd = myCmd
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = mSqlStr
                    cmd.Connection = myConn
                    mySqldr = cmd.ExecuteReader()
                    cmd = Nothing

                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        mStdcost = mySqldr.Item("Stdcost")
                    Else
                        mStdcost = 0
                    End If
                    mySqldr.close()

                End If

                If mStcosttype = "2" Then

                    mSqlStr = "Select * From Stocktotal Where Stcode =" & StcodeParam(myCmd, mStcode) & " "
                    cmd = myCmd
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = mSqlStr
                    cmd.Connection = myConn
                    mySqldr = cmd.ExecuteReader()
                    cmd = Nothing

                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        ' When Stocktotal has no row for the code, mStdcost stays 0 and the cell
                        ' is set to 0.
                        mStdcost = mySqldr.Item("Cost")
                    End If
                    mySqldr.close()

                End If

                If mStcosttype = "3" Then
                    mStdcost = 0.0
                End If

            End If

            If mStdcost > 0 Then
                ' The written value is the per-unit cost multiplied by Stcut, not by mQuan, just
                ' as in CalcCost.
                GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), ConV2Unit(mStdcost * mValueCut))
            Else
                GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), 0.0)
            End If

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Same cleanup as in CalcCost, so the shared connection is never left open after a
            ' call.
            If mySqldr IsNot Nothing AndAlso Not mySqldr.IsClosed Then mySqldr.Close()
            If myConn IsNot Nothing Then myConn.Close()
        End Try

    End Sub

End Class
