' Looks up a stock item by code or barcode for the focused row of the stock-update grid. It fills
' that row with the item's description, counts and remaining quantity, then hands costing on to
' CalcCost. ShowStcode runs three queries in turn over one connection and one command held in
' myModule, closing each reader before the command is reused. AddQueryParam binds each value on
' that shared command, so its parameter list is cleared before each query is built. Success is
' reported through mChkLoop, and ConV2Unit rounds a decimal to two places through a formatted
' string.
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports System.Resources
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class Frm_updatestock
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds a parameter to the shared command and returns the marker to splice into the SQL text.
    ''' For database type 0 (OleDb) the marker is a positional "?", and for the other types it is
    ''' the parameter name. OleDb binds by position, so parameters must be added in the same order
    ''' their markers appear in the text. Building the text inline with these calls keeps that
    ''' order, because concatenation runs left to right. A Nothing value is stored as an empty
    ''' string.
    ''' </summary>
    Private Function AddQueryParam(ByVal mName As String, ByVal mValue As Object) As String
        Dim mParam As Object = myModule.myCmd.CreateParameter()
        mParam.ParameterName = mName
        mParam.Value = If(mValue, "")
        myModule.myCmd.Parameters.Add(mParam)
        If myModule.myDatabasetype = 0 Then
            Return "?"
        Else
            Return mName
        End If
    End Function

    ''' <summary>
    ''' Fills the focused grid row for SeekCode and computes its remaining quantity. mChkLoop starts
    ''' False, so any early exit or exception leaves it False for the caller.
    ''' </summary>
    Private Sub ShowStcode(ByVal SeekCode As String)
        Dim mQry As String = ""
        Dim mStcode As String
        Dim mCosttype As String
        Dim mDayprocess As Date
        Dim mInstock As Decimal
        Dim mIncost As Decimal
        Dim mInsumcost As Decimal
        Dim mOutstock As Decimal
        Dim mRemaincost As Decimal
        Dim mRemainsumcost As Decimal
        Dim mRemain As Decimal
        Dim mTotalstock As Decimal
        Dim mAvgCost As Decimal
        Dim mStdcost As Decimal
        Dim mRemainstcode As Decimal
        Dim mLocationcode As String = myModule.myLocationcode
        mChkLoop = False
        If Trim(myModule.myLocationcode).Length = 0 Then
            mLocationcode = GetLocationcodeCard()
        End If
        ' A new connection and command are created on each call to match the configured provider:
        ' 0 is OleDb, 1 is SQL Server and 2 is MySQL.
        Select Case myModule.myDatabasetype
            Case 0
                myModule.myConn = New OleDb.OleDbConnection
                myModule.myCmd = New OleDb.OleDbCommand
            Case 1
                myModule.myConn = New SqlClient.SqlConnection
                myModule.myCmd = New SqlClient.SqlCommand
            Case 2
                myModule.myConn = New MySql.Data.MySqlClient.MySqlConnection
                myModule.myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Try
            '*** Open Connection ***
            With myModule.myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myModule.myStrConn
                .Open()
            End With
            '***
            myModule.myCmd.Parameters.Clear()
            ' The condition matches either the item code or the barcode, so SeekCode is bound
            ' twice; with OleDb the two "?" markers are filled in order by @Stcode1 and then
            ' @Stcode2. Only rows with SNtype 'N' qualify.
            mQry = "Select * From View_stcode Where (Stcode =" & AddQueryParam("@Stcode1", SeekCode) & " Or Stbarcode = " & AddQueryParam("@Stcode2", SeekCode) & ") "
            mQry = mQry + " And SNtype ='N' "
            '***
            With myModule.myCmd
                .CommandType = CommandType.Text
                .CommandText = mQry
                .Connection = myModule.myConn
                myModule.mySqldr = .ExecuteReader
            End With
            ' Only the first matching row is used. HasRows is checked afterwards, so an empty
            ' result falls through to the branch that clears the row.
            myModule.mySqldr.Read()
            mDayprocess = DateAdd(DateInterval.Day, 1, myStdayprocess)
            mInstock = 0.0
            mIncost = 0.0
            mInsumcost = 0.0
            mOutstock = 0.0
            mTotalstock = 0.0
            mStcode = ""
            mCosttype = ""
            mAvgCost = 0.0
            mStdcost = 0.0
            mRemainstcode = 0.0
            If myModule.mySqldr.HasRows = True Then
                mStcode = myModule.mySqldr.Item("Stcode")
                mCosttype = myModule.mySqldr.Item("Costtype")
                mStdcost = myModule.mySqldr.Item("Stdcost")
                GridView.SetFocusedRowCellValue(GridView.Columns("Stcode"), myModule.mySqldr.Item("Stcode"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Stdes"), myModule.mySqldr.Item("Stdes"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Stcount"), myModule.mySqldr.Item("Stcount"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Stcut"), myModule.mySqldr.Item("Stcut"))
                ' Stcut is kept to pass to CalcCost. The reader is closed before the next query
                ' because the same command and connection are reused.
                mRemainstcode = myModule.mySqldr.Item("Stcut")
                myModule.mySqldr.Close()
                '------------------      Seek Remaincost    Start      -------------------
                mRemain = 0.0
                mRemaincost = 0.0
                mRemainsumcost = 0.0
                '***
                myModule.myCmd.Parameters.Clear()
                ' SUM without GROUP BY returns one row even when nothing matches, with NULL
                ' totals. That is why each column below is tested with IsDBNull and otherwise left
                ' at zero.
                mQry = "Select Sum(Stremain) As ChkStremain,Sum(Stremaincost) As ChkStremaincost,Sum(Stremainsumcost) As ChkStremainsumcost "
                mQry += " From Stcoderemain Where Stcode =" & AddQueryParam("@Stcode", mStcode) & " "
                mQry += " And Locationcode =" & AddQueryParam("@Locationcode", GetLocationcodeCard()) & " "
                '***
                With myModule.myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mQry
                    .Connection = myModule.myConn
                    myModule.mySqldr = .ExecuteReader
                End With
                myModule.mySqldr.Read()
                '***
                '--------- Calc StRemain -----
                If myModule.mySqldr.HasRows = True Then
                    If Not IsDBNull(myModule.mySqldr.Item("ChkStremain")) Then
                        mRemain = myModule.mySqldr.Item("ChkStremain")
                    End If
                    If Not IsDBNull(myModule.mySqldr.Item("ChkStremaincost")) Then
                        mRemaincost = myModule.mySqldr.Item("ChkStremaincost")
                    End If
                    If Not IsDBNull(myModule.mySqldr.Item("ChkStremainsumcost")) Then
                        mRemainsumcost = myModule.mySqldr.Item("ChkStremainsumcost")
                    End If
                End If
                '***
                myModule.mySqldr.close()
                '------------------      Seek Remaincost    Start      -------------------
                myModule.myCmd.Parameters.Clear()
                mQry = "Select Sum(Instock) As Instocks, Sum(Insumcost) As Insumcosts,Sum(Incost) As Incosts, Sum(Outstock) As Outstocks  "
                mQry = mQry + " From Stcard Where Stcode =" & AddQueryParam("@Stcode", mStcode) & " "
                ' Only card movements from the day after myStdayprocess through today are summed,
                ' and BETWEEN includes both ends. For example, a process day of the 10th with
                ' today being the 15th covers the 11th to the 15th. SeekDate puts the dates into
                ' the text and adds no parameters, so under OleDb the bound order stays @Stcode,
                ' then @Locationcode.
                mQry = mQry + " And Days Between " & SeekDate(mDayprocess) & " And " & SeekDate(Date.Now.Date) & " "
                mQry = mQry + " And Locationcode =" & AddQueryParam("@Locationcode", GetLocationcodeCard()) & " "
                '***
                With myModule.myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mQry
                    .Connection = myModule.myConn
                    myModule.mySqldr = .ExecuteReader
                End With
                myModule.mySqldr.Read()
                '***
                '--------- Calc Remain ----- Zero
                If myModule.mySqldr.HasRows = True Then
                    If Not IsDBNull(myModule.mySqldr.Item("Instocks")) Then
                        mInstock = myModule.mySqldr.Item("Instocks")
                    End If
                    If Not IsDBNull(myModule.mySqldr.Item("Incosts")) Then
                        mIncost = myModule.mySqldr.Item("Incosts")
                    End If
                    If Not IsDBNull(myModule.mySqldr.Item("Insumcosts")) Then
                        mInsumcost = myModule.mySqldr.Item("Insumcosts")
                    End If
                    If Not IsDBNull(myModule.mySqldr.Item("Outstocks")) Then
                        mOutstock = myModule.mySqldr.Item("Outstocks")
                    End If
                End If
                myModule.mySqldr.Close()
                '---------- Avg Cost ---------
                mTotalstock = mInstock + mRemain
                mInsumcost = mInsumcost + mRemainsumcost
                If mTotalstock > 0 Then
                    mAvgCost = mInsumcost / mTotalstock
                End If
                If mCosttype = "1" Then
                    mAvgCost = mStdcost
                ElseIf mCosttype = "3" Then
                    mAvgCost = 0.0
                End If
                'Calc Cost
                GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), 0.0)
                ' Remain is the opening balance plus receipts minus issues, rounded to two places:
                ' 10 + 5 - 3.456 = 11.544 gives 11.54. Math.Round on a Decimal rounds midpoints to
                ' even, so 0.125 gives 0.12.
                GridView.SetFocusedRowCellValue(GridView.Columns("Remain"), Math.Round(mInstock + mRemain - mOutstock, 2))
                GridView.SetFocusedRowCellValue(GridView.Columns("Updatestock"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Sumcost"), 0.0)
                '-------------------------------------------------------
                'End Calc
                CalcCost(mStcode, mRemainstcode, mCosttype)
                '***
                If myModule.CheckDup(mStcode, "Stcode", GridView) = True Then
                    If MessageBox.Show(mDupMsg2, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                        GridView.SetFocusedRowCellValue(GridView.Columns("Stcode"), "")
                        GridView.SetFocusedRowCellValue(GridView.Columns("Stdes"), "")
                        GridView.SetFocusedRowCellValue(GridView.Columns("Stcount"), "")
                        GridView.SetFocusedRowCellValue(GridView.Columns("Remain"), 0.0)
                        GridView.SetFocusedRowCellValue(GridView.Columns("Updatestock"), 0.0)
                        GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), 0.0)
                        GridView.SetFocusedRowCellValue(GridView.Columns("Stcut"), 0.0)
                        GridView.Focus()
                        myModule.myConn.Close()
                        Exit Sub
                    End If
                End If

            Else
                ' No item matched, so the row's fields are reset and no values from an earlier
                ' code are left behind.
                GridView.SetFocusedRowCellValue(GridView.Columns("Stcode"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Stdes"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Stcount"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Remain"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Updatestock"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Stcut"), 0.0)
            End If
            ' On the not-found path the first query's reader is still open, and it is closed here.
            myModule.mySqldr.Close()
            myModule.myConn.Close()
            mChkLoop = True
        Catch ex As Exception
            ' A failure in any query or cast shows the message and closes the connection, and
            ' mChkLoop stays False.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myModule.myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Rounds to two decimals by formatting the value and letting the implicit conversion parse the
    ''' text back: 1234.567 becomes "1,234.57" and then 1234.57. With no declared return type, the
    ''' function returns an Object holding the Decimal. A failed conversion is caught and returns 0.
    ''' </summary>
    Public Function ConV2Unit(ByVal mNumbercon As Decimal)
        Try
            Dim mCalPrice As Decimal = 0.0
            mCalPrice = Format(mNumbercon, "#,###,###,###.##")
            ConV2Unit = mCalPrice
        Catch
            ConV2Unit = 0.0
        End Try
    End Function
End Class
