' Fills the Cost cell of the focused grid row with a unit cost read from the stock database,
' multiplied by the row's Stcut factor. Both calculation routines build a fresh connection and
' command for the provider chosen by myDatabasetype. They share the form-level myConn, myCmd and
' mySqldr fields with StcodeParam, which must run after myCmd is created because it attaches the
' item-code parameter to it. CalcCost derives a weighted average from carried-over stock and later
' receipts. CalcCostStockTotal instead reads a stored cost from Stocktotal and can be switched off
' through myCalcStockTotal. Errors appear in a message box, and the Finally block closes the
' reader and connection.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Partial Public Class Frm_open
    Inherits System.Windows.Forms.Form

    Private Function StcodeParam(ByVal mStcode As String) As String
        Dim mParam As Object = myCmd.CreateParameter()
        mParam.ParameterName = "@Stcode"
        mParam.Value = mStcode
        myCmd.Parameters.Clear()
        myCmd.Parameters.Add(mParam)
        If myDatabasetype = 0 Then Return "?"
        Return "@Stcode"
    End Function

    ''' <summary>
    ''' Cost types: "1" takes the standard cost Stdcost, and "2" takes a weighted average of
    ''' carried-over and received stock. "3", or any other value, leaves the unit cost at 0.
    ''' </summary>
    Private Sub CalcCost(ByVal mStcode As String, ByVal mQuan As Decimal, ByVal mStcosttype As String)
        If Trim(mStcode).Length = 0 Then Exit Sub

        Dim mStrSqld As String = ""
        Dim mStdcost As Decimal = 0

        Dim mChkStremain, mChkStremaincost, mChkStremainsumcost, mIncosts, mIncostsum, mInstocks, mQuancost, mQuancut As Decimal
        Dim myDateFirst As Date
        Dim mCost2, mCost3, mStTotalCostPrice As Decimal

        ' A new connection and command are built on each call so the provider matches
        ' myDatabasetype; an unrecognised type leaves the previous objects in place.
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
            myDateFirst = Date.Now
            mChkStremain = 0 : mChkStremaincost = 0 : mChkStremainsumcost = 0
            mInstocks = 0 : mIncosts = 0 : mIncostsum = 0
            mStTotalCostPrice = 0 : mCost3 = 0 : mCost2 = 0 : mQuancost = 0
            mQuancut = 0
            mQuancut = CDec(GridView.GetFocusedRowCellValue("Stcut"))
            ' If quantity times Stcut is zero or negative, every lookup is skipped and Cost is
            ' written as 0.
            mQuancost = mQuan * mQuancut
            If mQuancost > 0 Then
                If mStcosttype = "1" Then
                    mStrSqld = "Select * From Stcodemain Where Stcode =" & StcodeParam(mStcode) & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mStrSqld
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    With mySqldr
                        ' Only the first matching row is read. A NULL Stdcost fails the implicit
                        ' Decimal conversion and is handled by the Catch.
                        .Read()
                        If .HasRows = True Then
                            mCost2 = .Item("Stdcost")
                        Else
                            mCost2 = 0
                        End If
                        .close()
                    End With
                End If

                If mStcosttype = "2" Then
                    mStrSqld = "Select * From Stcodemain Where Stcode =" & StcodeParam(mStcode) & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mStrSqld
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    With mySqldr
                        .Read()
                        If .HasRows = True Then
                            ' Stdayprocess becomes the start of the receipt window. If the item
                            ' has no Stcodemain row, myDateFirst keeps Date.Now, so the window
                            ' starts tomorrow.
                            myDateFirst = (.Item("Stdayprocess"))
                        End If
                        .close()
                    End With


                    ' Quantities and costs are summed over all Stcoderemain rows for the code; SUM
                    ' over no rows yields NULL, which the IsDBNull checks leave at 0.
                    mStrSqld = "Select Sum(Stremain) As ChkStremain,Sum(Stremaincost) As ChkStremaincost,Sum(Stremainsumcost) As ChkStremainsumcost "
                    mStrSqld += "From Stcoderemain Where Stcode =" & StcodeParam(mStcode) & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mStrSqld
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    With mySqldr
                        .Read()
                        If .HasRows = True Then
                            If Not IsDBNull(.Item("ChkStremain")) Then mChkStremain = (.Item("ChkStremain"))
                            If Not IsDBNull(.Item("ChkStremaincost")) Then mChkStremaincost = (.Item("ChkStremaincost"))
                            If Not IsDBNull(.Item("ChkStremainsumcost")) Then mChkStremainsumcost = (.Item("ChkStremainsumcost"))
                        End If
                        .close()
                    End With

                    ' Stcard receipts are summed from the day after the start date through the
                    ' date in TxtDays, both ends included by BETWEEN.
                    Dim myFromDate As DateTime = DateAdd(DateInterval.Day, 1, myDateFirst)
                    mStrSqld = "Select Sum(Instock) As Instocks, Sum(Incost) As Incosts, Sum(Insumcost) As Insumcosts "
                    mStrSqld += " From Stcard Where Stcode =" & StcodeParam(mStcode) & " "
                    mStrSqld += " And Days Between " & SeekDate(myFromDate) & " And " & SeekDate(TxtDays.DateTime) & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mStrSqld
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    With mySqldr
                        .Read()
                        If .HasRows = True Then
                            If Not IsDBNull(.Item("Instocks")) Then mInstocks = (.Item("Instocks"))
                            If Not IsDBNull(.Item("Incosts")) Then mIncosts = (.Item("Incosts"))
                            If Not IsDBNull(.Item("Insumcosts")) Then mIncostsum = (.Item("Insumcosts"))
                        End If
                        .close()
                    End With
                    ' Example: 10 units remaining worth 500 plus 30 received worth 1700 give 40
                    ' units and 2200, an average of 55; with Stcut 2 the Cost cell becomes 110.
                    ' With no stock the division is skipped and the cost stays 0.
                    mStTotalCostPrice = mChkStremain + mInstocks
                    mCost3 = mChkStremainsumcost + mIncostsum
                    If mStTotalCostPrice > 0 Then mCost2 = mCost3 / mStTotalCostPrice
                End If

                If mStcosttype = "3" Then mCost2 = 0


            End If

            ' The cell receives unit cost times Stcut rounded to two decimals; a zero or negative
            ' unit cost is written as 0.
            If mCost2 > 0 Then
                GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), Math.Round((mCost2 * mQuancut), 2))
            Else
                GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), 0.0)
            End If
        Catch ex As Exception
            ' Any failure, such as a failed open or a missing column, is reported with the
            ' mErrorMsg prefix and leaves the Cost cell unchanged.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' mySqldr is a shared field that may still hold an open reader, so it is closed only
            ' when not already closed, before the connection is released.
            If mySqldr IsNot Nothing AndAlso Not mySqldr.IsClosed Then mySqldr.Close()
            If myConn IsNot Nothing Then myConn.Close()
        End Try


    End Sub

    ''' <summary>
    ''' Follows the same flow as CalcCost, except that cost type "2" takes a precomputed Cost from
    ''' Stocktotal instead of averaging stock movements. It returns at once when myCalcStockTotal is
    ''' "N".
    ''' </summary>
    Private Sub CalcCostStockTotal(ByVal mStcode As String, ByVal mQuan As Decimal, ByVal mStcosttype As String)
        If myCalcStockTotal = "N" Then Exit Sub
        If Trim(mStcode).Length = 0 Then Exit Sub

        Dim mStrSqld As String = ""
        Dim mStdcost As Decimal = 0

        Dim mChkStremain, mChkStremaincost, mChkStremainsumcost, mIncosts, mIncostsum, mInstocks, mQuancost, mQuancut As Decimal
        Dim myDateFirst As Date
        Dim mCost2, mCost3, mStTotalCostPrice As Decimal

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
            myDateFirst = Date.Now
            mChkStremain = 0 : mChkStremaincost = 0 : mChkStremainsumcost = 0
            mInstocks = 0 : mIncosts = 0 : mIncostsum = 0
            mStTotalCostPrice = 0 : mCost3 = 0 : mCost2 = 0 : mQuancost = 0
            mQuancut = 0
            mQuancut = CDec(GridView.GetFocusedRowCellValue("Stcut"))
            mQuancost = mQuan * mQuancut
            If mQuancost > 0 Then
                If mStcosttype = "1" Then
                    mStrSqld = "Select * From Stcodemain Where Stcode =" & StcodeParam(mStcode) & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mStrSqld
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    With mySqldr
                        .Read()
                        If .HasRows = True Then
                            mCost2 = .Item("Stdcost")
                        Else
                            mCost2 = 0
                        End If
                        .close()
                    End With
                End If

                If mStcosttype = "2" Then
                    ' Only the first Stocktotal row for the code is used; with no row mCost2 stays
                    ' 0 and Cost is written as 0.
                    mStrSqld = "Select * From Stocktotal Where Stcode =" & StcodeParam(mStcode) & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mStrSqld
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    With mySqldr
                        .Read()
                        If .HasRows = True Then
                            mCost2 = .Item("Cost")
                        End If
                        .close()
                    End With

                End If

                If mStcosttype = "3" Then mCost2 = 0

            End If

            If mCost2 > 0 Then
                ' Stocktotal's Cost is treated as a unit cost, so it is scaled by Stcut and
                ' rounded to two decimals, as in CalcCost.
                GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), Math.Round((mCost2 * mQuancut), 2))
            Else
                GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), 0.0)
            End If
        Catch ex As Exception

            ' A failed query or open is reported here, and the Cost cell keeps its previous value.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Cleanup mirrors CalcCost: an open shared reader is closed before the connection is
            ' released.
            If mySqldr IsNot Nothing AndAlso Not mySqldr.IsClosed Then mySqldr.Close()
            If myConn IsNot Nothing Then myConn.Close()
        End Try


    End Sub
End Class
