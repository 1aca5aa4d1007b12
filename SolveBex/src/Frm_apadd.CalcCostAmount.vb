' Works out the cost and amount of the grid's focused row and recalculates them when the user
' edits a cell in that row. CalcCost finds a unit cost for a stock code by cost type, multiplies
' it by the row's Stcut and writes it into Cost. The CellValueChanged handler acts by the edited
' column: Stcode loads the code, Quan checks serial or lot counts and sets Stquan, and Cost or
' Reduceitemmoney recompute the amount. CalcAmountQuan and CalcAmountCost then fill Sumcost and
' Amount before CalcTax runs. All database work uses shared connection, command and reader fields,
' and myDatabasetype picks their provider.
Imports System.Math
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraEditors.Repository

Partial Public Class Frm_apadd
    Inherits System.Windows.Forms.Form

#Region "Class Variables"
#End Region

#Region "本單計算成本"
    ''' <summary>
    ''' A blank code exits at once and leaves Cost as it was. A quantity of zero or less, or a cost
    ''' type other than "1" or "2", leaves the unit cost at 0, so Cost is written as 0.
    ''' </summary>
    Private Sub CalcCost(ByVal mStcode As String, ByVal mQuan As Decimal, ByVal mStcosttype As String)
        '計單件成本
        If Trim(mStcode).Length = 0 Then Exit Sub
        Dim myStr As String = ""
        Dim mySnamelot As Decimal = 0
        ' OleDb takes positional "?" markers, while SqlClient and MySql take named ones. The same
        ' string serves as both the marker in the SQL text and the parameter name.
        Dim myParam As String = If(myDatabasetype = 0, "?", "@Stcode")

        ' Only the values 0, 1 and 2 are handled. Any other value keeps whatever myConn and myCmd
        ' already hold.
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
                ' The connection string cannot be changed on an open connection, so a connection
                ' left open is closed first.
                If .State = Data.ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Defaults to today. Cost type "2" replaces it with the stock code's Stdayprocess
            ' column when the code is found.
            Dim myDays As Date = Date.Now()
            Dim mySincedate As Date

            Dim ChkStremain As Decimal = 0
            Dim ChkStremaincost As Decimal = 0
            Dim ChkStremainsumcost As Decimal = 0
            Dim Instock As Decimal = 0
            Dim Incost As Decimal = 0
            Dim Insumcost As Decimal = 0
            Dim Stremain As Decimal = 0
            Dim Stremainsumcost As Decimal = 0
            Dim Stdayprocess As Decimal = 0
            Dim Stcut As Decimal = 0
            ' Multiplier for the unit cost. It is read before any query and applied only when Cost
            ' is written at the end.
            Stcut = GridView.GetFocusedRowCellValue("Stcut")

            If mQuan > 0 Then
                If mStcosttype = "1" Then
                    myStr = "Select * From Stcodemain Where Stcode = " & myParam & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = myStr
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue(myParam, mStcode)
                        mySqldr = .ExecuteReader
                    End With
                    ' Only the first matching row is used. With no match, HasRows is False and the
                    ' unit cost stays 0.
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        Stdayprocess = mySqldr.Item("Stdcost")
                    Else
                        Stdayprocess = 0
                    End If
                    mySqldr.close()
                End If

                If mStcosttype = "2" Then
                    myStr = "Select * From Stcodemain Where Stcode = " & myParam & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = myStr
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue(myParam, mStcode)
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        ' This reads the table's Stdayprocess column as a date into myDays, not
                        ' into the local Stdayprocess variable that holds the unit cost.
                        myDays = mySqldr.Item("Stdayprocess")
                    End If
                    mySqldr.close()

                    '計庫存量/金額
                    myStr = "Select Sum(Stremain) As ChkStremain,Sum(Stremaincost) As ChkStremaincost,Sum(Stremainsumcost) As ChkStremainsumcost "
                    ' Totals all Stcoderemain rows for the code. SUM returns NULL when no row
                    ' matches, which the DBNull checks below turn into 0.
                    myStr = myStr & "From Stcoderemain Where Stcode = " & myParam & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = myStr
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue(myParam, mStcode)
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If IsDBNull(mySqldr.Item("ChkStremain")) = False Then
                            ChkStremain = mySqldr.Item("ChkStremain")
                        End If
                        If IsDBNull(mySqldr.Item("ChkStremaincost")) = False Then
                            ChkStremaincost = mySqldr.Item("ChkStremaincost")
                        End If
                        If IsDBNull(mySqldr.Item("ChkStremainsumcost")) = False Then
                            ChkStremainsumcost = mySqldr.Item("ChkStremainsumcost")
                        End If
                    End If
                    mySqldr.close()

                    '計加權平均單位成本
                    '計當日庫存/金額
                    mySincedate = DateAdd(DateInterval.Day, 1, myDays)
                    ' Adds card entries from the day after myDays up to the form's TxtDays date,
                    ' both ends included by BETWEEN. The dates go into the SQL text through
                    ' SeekDate, and only the stock code is a parameter.
                    myStr = "Select Sum(Instock) As Instocks, Sum(Incost) As Incosts, Sum(Insumcost) As Insumcosts "
                    myStr = myStr & " From Stcard Where Stcode = " & myParam & " "
                    myStr = myStr & " And Days Between " & SeekDate(mySincedate) & " And " & SeekDate(TxtDays.DateTime) & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = myStr
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue(myParam, mStcode)
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If IsDBNull(mySqldr.Item("Instocks")) = False Then
                            Instock = mySqldr.Item("Instocks")
                        End If
                        If IsDBNull(mySqldr.Item("Incosts")) = False Then
                            Incost = mySqldr.Item("Incosts")
                        End If
                        If IsDBNull(mySqldr.Item("Insumcosts")) = False Then
                            Insumcost = mySqldr.Item("Insumcosts")
                        End If
                    End If
                    mySqldr.close()

                    ' Weighted average, for example: remaining 10 pieces costing 500 plus 5
                    ' received costing 400 gives 15 pieces and 900, so the unit cost is 60. With
                    ' Stcut 2, Cost becomes ConV2Unit(120).
                    Stremain = ChkStremain + Instock
                    Stremainsumcost = ChkStremainsumcost + Insumcost
                    '計單位成本
                    If Stremain > 0 Then
                        ' The Stremain > 0 guard avoids dividing by zero. When stock totals zero
                        ' or below, the unit cost stays 0 and Cost is set to 0.
                        Stdayprocess = Stremainsumcost / Stremain
                    End If
                End If

                If mStcosttype = "3" Then
                    Stdayprocess = 0
                End If
            End If

            If Stdayprocess > 0 Then
                GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), ConV2Unit(Stdayprocess * Stcut))
            Else
                GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), 0.0)
            End If

        Catch ex As Exception
            ' On any error the message is shown and Cost is not written. The Finally block still
            ' closes the connection.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Finally
            If myConn IsNot Nothing Then myConn.Close()
        End Try
    End Sub

#End Region

#Region "Commodity Code Changing"

    Private Sub GridView_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridView.CellValueChanged
        ' While mChkLoop is False, edits to the grid trigger no recalculation at all.
        If mChkLoop = True Then
            Dim mStcode As String
            Dim myQuan, myMultiQuan As Decimal
            Dim myChkCnt, myChkLot As Integer

            If e.Column.Name = "Stcode" Then
                mStcode = e.Value
                ' A code of "-" is not looked up.
                If Trim(mStcode) <> "-" Then
                    ShowStcode(mStcode)
                End If
            End If
            If e.Column.Name = "Quan" Then
                myMultiQuan = 0
                myQuan = 0
                ' Amount and tax are worked out first, before the serial and lot checks, so a
                ' failed check below overwrites those values.
                If GridView.GetFocusedRowCellValue("Stcode") <> "-" Then
                    CalcAmountQuan()
                    CalcTax()
                End If
                '檢查 SerialNo. 數量
                If GridView.GetFocusedRowCellValue("SNtype") = "Y" Then
                    ' Each row in mySN whose Item matches the focused row counts as one piece.
                    For myChkCnt = 0 To myDataset.Tables("mySN").Rows.Count - 1
                        If myDataset.Tables("mySN").Rows(myChkCnt).Item("Item") = GridView.GetFocusedRowCellValue("Item") Then
                            myQuan = myQuan + 1
                        End If
                    Next
                    ' If the count and Quan differ, Quan is reset to the count, Amount is set to 0
                    ' and tax is recomputed. For example, 3 serials against an entered 5 gives
                    ' Quan 3 and Amount 0. Stquan is not updated on this path.
                    If myQuan <> GridView.GetFocusedRowCellValue("Quan") Then
                        MessageBox.Show(mWarningMsg4, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        '計件數
                        GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), myQuan)
                        GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), 0.0)
                        CalcTax()
                        Exit Sub
                    End If
                End If

                '檢查 Lot No. 數量
                If GridView.GetFocusedRowCellValue("SNtype") = "F" Then
                    ' Lot quantities for the row's Item are added up. On a mismatch only Quan is
                    ' reset, so Amount and tax keep the values worked out above.
                    For myChkLot = 0 To myDsApLot.Tables("Apaddlotno").Rows.Count - 1
                        If myDsApLot.Tables("Apaddlotno").Rows(myChkLot).Item("Item") = GridView.GetFocusedRowCellValue("Item") Then
                            myQuan = myQuan + myDsApLot.Tables("Apaddlotno").Rows(myChkLot).Item("Lotquan")
                        End If
                    Next
                    If myQuan <> GridView.GetFocusedRowCellValue("Quan") Then
                        MessageBox.Show(mWarningMsg9, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        '計件數
                        GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), myQuan)
                        Exit Sub
                    End If
                End If

                ' Stquan is the entered quantity times Stcut. For example, 4 × 12 = 48.
                myMultiQuan = e.Value * GridView.GetFocusedRowCellValue("Stcut")
                GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), myMultiQuan)

                CalcAmountQuan()
                '計稅務
                CalcTax()
            End If

            ' Cost and Reduceitemmoney edits share CalcAmountCost, which has no Oldcost rule.
            If e.Column.Name = "Cost" Then
                CalcAmountCost()
                CalcTax()
            End If

            If e.Column.Name = "Reduceitemmoney" Then
                CalcAmountCost()
                CalcTax()
            End If

        End If
    End Sub

    ''' <summary>
    ''' A zero Quan falls back to Oldquan. Amount = Cost × Quan − Reduceitemmoney: for example, Cost
    ''' 25, Quan 4 and reduction 10 give Sumcost 100 and Amount 90. The empty Catch drops any
    ''' remaining writes without a message, and values already written stay.
    ''' </summary>
    Private Sub CalcAmountQuan()
        Dim myQuan, myOldQuan, myCost, myAmt, myReducemoney As Decimal
        Dim IsCalc As Boolean
        myQuan = 0
        myOldQuan = 0
        myCost = 0
        myReducemoney = 0
        myAmt = 0
        IsCalc = False

        Try
            myQuan = GridView.GetFocusedRowCellValue("Quan")
            myOldQuan = GridView.GetFocusedRowCellValue("Oldquan")
            myCost = GridView.GetFocusedRowCellValue("Cost")

            If myQuan = 0 Then
                myQuan = myOldQuan
                IsCalc = True
            End If

            ' Sumcost is written only for a positive cost. Amount below is computed whatever the
            ' sign of the cost.
            If myCost > 0 Then
                GridView.SetFocusedRowCellValue(GridView.Columns("Sumcost"), ConV2Unit(myCost * myQuan))
            Else
                GridView.SetFocusedRowCellValue(GridView.Columns("Sumcost"), 0.0)
            End If

            myReducemoney = GridView.GetFocusedRowCellValue("Reduceitemmoney")
            myAmt = (myCost * myQuan) - myReducemoney
            GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), ConV2Unit(myAmt))

            ' When the fallback to Oldquan was used and Cost still equals Oldcost, Amount is
            ' forced to 0.
            If IsCalc = True Then
                If GridView.GetFocusedRowCellValue("Cost") = GridView.GetFocusedRowCellValue("Oldcost") Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), 0.0)
                End If
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Same Sumcost and Amount arithmetic and Oldquan fallback as CalcAmountQuan, but without the
    ''' rule that forces Amount to 0.
    ''' </summary>
    Private Sub CalcAmountCost()
        Dim myQuan, myOldQuan, myCost, myAmt, myReducemoney As Decimal
        myQuan = 0
        myOldQuan = 0
        myCost = 0
        myReducemoney = 0
        myAmt = 0

        Try
            myQuan = GridView.GetFocusedRowCellValue("Quan")
            myOldQuan = GridView.GetFocusedRowCellValue("Oldquan")
            myCost = GridView.GetFocusedRowCellValue("Cost")

            If myQuan = 0 Then
                myQuan = myOldQuan
            End If

            If myCost > 0 Then
                GridView.SetFocusedRowCellValue(GridView.Columns("Sumcost"), ConV2Unit(myCost * myQuan))
            Else
                GridView.SetFocusedRowCellValue(GridView.Columns("Sumcost"), 0.0)
            End If

            myReducemoney = GridView.GetFocusedRowCellValue("Reduceitemmoney")
            myAmt = (myCost * myQuan) - myReducemoney
            GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), ConV2Unit(myAmt))
        Catch
        End Try
    End Sub

#End Region

End Class
