' Works out the cost of the focused grid row and recalculates the row's totals whenever its
' quantity, price or discount cell is edited. CalcCost opens a connection for the provider chosen
' by myDatabasetype and looks up a unit cost by cost type: standard cost, or a weighted average of
' carried-forward stock plus stock received since the period cutoff. It then writes that cost,
' scaled by Stcut, into Cost. The CellValueChanged handler runs only while mChkLoop is True, and
' it clears that flag around its own corrective writes so they do not re-enter it. After its
' checks it calls CalcAmount, which derives Sumcost, Sumprice and Amount from the row's cells, and
' then CalcTax.
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Partial Public Class Frm_arreduce
    Inherits System.Windows.Forms.Form

#Region "計算成本"
    ''' <summary>
    ''' mStcosttype "1" takes the standard cost, "2" a weighted average, and "3" or any other value
    ''' leaves the unit cost at 0. When mQuan times Stcut is not positive, no lookup runs and Cost
    ''' is set to 0.
    ''' </summary>
    Private Sub CalcCost(ByVal mStcode As String, ByVal mQuan As Decimal, ByVal mStcosttype As String)
        ' A blank or whitespace-only code returns before any connection is opened, leaving the
        ' grid untouched.
        If Trim(mStcode).Length = 0 Then
            Return
        End If

        Dim mSqlstr As String = ""
        Dim mDefQty As Decimal = 0

        ' Any other value of myDatabasetype leaves myConn and myCmd as they were set by earlier
        ' code.
        Select Case myDatabasetype
            Case 0  'Access
                myConn = New OleDbConnection  '連接設定
                myCmd = New OleDbCommand  '執行設定
            Case 1  'SQL Server
                myConn = New SqlConnection  '連接設定
                myCmd = New SqlCommand  '執行設定
            Case 2  'MySQL
                myConn = New MySqlConnection  '連接設定
                myCmd = New MySqlCommand  '執行設定
        End Select

        Try
            With myConn
                ' The connection is closed first because ConnectionString cannot be changed while
                ' it is open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn   '連接設定
                .Open()  '開啟連接
            End With

            ' Defaults to today, so a product with no row below counts receipts from tomorrow
            ' onward.
            Dim mStdayprocess As Date = Date.Now   '截止日期
            Dim mChkStremain As Decimal = 0 '結轉數量加總
            Dim mChkStremaincost As Decimal = 0  '結轉成本單價加總
            Dim mChkStremainsumcost As Decimal = 0  '結轉成本小計加總
            Dim mInstocks As Decimal = 0 '總入庫量
            Dim mIncosts As Decimal = 0 '總入庫成本
            Dim mInsumcosts As Decimal = 0 '總入庫小計成本
            Dim mStprice As Decimal = 0 '單位成本
            Dim mTotStockqty As Decimal = 0 '實體量
            Dim mTotStopcost As Decimal = 0   '總量成本
            Dim mQty As Decimal = 0
            Dim mStcut As Decimal = 0

            mStcut = GridView.GetFocusedRowCellValue("Stcut")
            ' Only the sign of mQty matters here, e.g. mQuan 3 with Stcut 12 gives 36 and the
            ' lookup proceeds.
            mQty = mQuan * GridView.GetFocusedRowCellValue("Stcut")
            If mQty > 0 Then
                If mStcosttype = "1" Then
                    mSqlstr = "Select * From Stcodemain Where Stcode = @Stcode "
                    With myCmd
                        .CommandType = CommandType.Text  '執行指令
                        .CommandText = mSqlstr  '設定執行的SQL
                        .Connection = myConn  '連線
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Stcode", mStcode)
                        mySqldr = .ExecuteReader  '指令開始執行
                    End With
                    mySqldr.Read()   '讀取

                    If mySqldr.HasRows = True Then
                        ' Stdcost is a per-base-unit figure; it is multiplied by mStcut when
                        ' written to Cost.
                        mStprice = mySqldr.Item("Stdcost")
                    Else
                        mStprice = 0
                    End If
                    mySqldr.close() '關閉
                End If

                If mStcosttype = "2" Then
                    mSqlstr = "Select * From Stcodemain Where Stcode = @Stcode "
                    With myCmd
                        .CommandType = CommandType.Text  '執行指令
                        .CommandText = mSqlstr  '設定執行的SQL
                        .Connection = myConn  '連線
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Stcode", mStcode)
                        mySqldr = .ExecuteReader  '指令開始執行
                    End With
                    mySqldr.Read()   '讀取

                    If mySqldr.HasRows = True Then    '如果有讀到東西
                        mStdayprocess = mySqldr.Item("Stdayprocess") '本期截止日
                    End If
                    mySqldr.close() '關閉

                    '計算結轉資料
                    mSqlstr = "Select Sum(Stremain) As ChkStremain,Sum(Stremaincost) As ChkStremaincost,Sum(Stremainsumcost) As ChkStremainsumcost "
                    ' Sums every carried-forward row for the code. With no rows the sums come back
                    ' DBNull, so the zero defaults are kept.
                    mSqlstr = mSqlstr & "From Stcoderemain Where Stcode = @Stcode "
                    With myCmd
                        .CommandType = CommandType.Text  '執行指令
                        .CommandText = mSqlstr  '設定執行的SQL
                        .Connection = myConn  '連線
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Stcode", mStcode)
                        mySqldr = .ExecuteReader  '指令開始執行
                    End With
                    mySqldr.Read()   '讀取

                    If mySqldr.HasRows = True Then
                        If Not IsDBNull(mySqldr.Item("ChkStremain")) Then
                            mChkStremain = mySqldr.Item("ChkStremain")
                        End If

                        If Not IsDBNull(mySqldr.Item("ChkStremaincost")) Then
                            mChkStremaincost = mySqldr.Item("ChkStremaincost")
                        End If

                        If Not IsDBNull(mySqldr.Item("ChkStremainsumcost")) Then
                            mChkStremainsumcost = mySqldr.Item("ChkStremainsumcost")
                        End If
                    End If
                    mySqldr.close() '關閉

                    '計算進貨資料
                    Dim ChkDate2 As Date = DateAdd(DateInterval.Day, 1, mStdayprocess)
                    ' The window runs from the day after the cutoff to the date in TxtDays. The
                    ' dates are put into the SQL text through SeekDate, and only the code is a
                    ' parameter.
                    mSqlstr = "Select Sum(Instock) As Instocks, Sum(Incost) As Incosts, Sum(Insumcost) As Insumcosts "
                    mSqlstr = mSqlstr & " From Stcard Where Stcode = @Stcode "
                    mSqlstr = mSqlstr & " And Days Between " & SeekDate(ChkDate2) & " And " & SeekDate(TxtDays.DateTime) & " "
                    With myCmd
                        .CommandType = CommandType.Text  '執行指令
                        .CommandText = mSqlstr  '設定執行的SQL
                        .Connection = myConn  '連線
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Stcode", mStcode)
                        mySqldr = .ExecuteReader  '指令開始執行
                    End With
                    mySqldr.Read()   '讀取

                    If mySqldr.HasRows = True Then
                        If Not IsDBNull(mySqldr.Item("Instocks")) Then
                            mInstocks = mySqldr.Item("Instocks")
                        End If

                        If Not IsDBNull(mySqldr.Item("Incosts")) Then
                            mIncosts = mySqldr.Item("Incosts")
                        End If

                        If Not IsDBNull(mySqldr.Item("Insumcosts")) Then
                            mInsumcosts = mySqldr.Item("Insumcosts")
                        End If
                    End If
                    mySqldr.close() '關閉

                    '計算實體庫存與總成本
                    mTotStockqty = mChkStremain + mInstocks
                    ' The average is built from subtotal sums, not summed unit costs. Example: 10
                    ' units carried at 500 plus 30 received at 1800 gives 40 units costing 2300,
                    ' so the unit cost is 57.5.
                    mTotStopcost = mChkStremainsumcost + mInsumcosts

                    '算出單位成本
                    If mTotStockqty > 0 Then
                        ' Guards against division by zero. A zero or negative total quantity
                        ' leaves the unit cost at 0, so Cost becomes 0.
                        mStprice = mTotStopcost / mTotStockqty
                    End If
                End If

                '進貨平均實價
                If mStcosttype = "3" Then
                    mStprice = 0
                End If
            End If

            If mStprice > 0 Then
                ' Example: unit cost 57.5 with Stcut 12 writes ConV2Unit(690) as the row's Cost.
                GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), ConV2Unit(mStprice * mStcut)) '成本單價
            Else
                GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), 0.0) '成本單價
            End If
        Catch ex As Exception
            ' Any database or conversion error is shown with the mErrorMsg prefix, and Cost keeps
            ' its previous value.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Runs on every path, so the reader and connection are closed even after an exception.
            If mySqldr IsNot Nothing AndAlso Not mySqldr.IsClosed Then mySqldr.Close()
            If myConn IsNot Nothing Then myConn.Close()
        End Try
    End Sub
#End Region

#Region "GridView_CellValueChanged"
    Private Sub GridView_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridView.CellValueChanged
        '如果啟動Loop
        If mChkLoop = True Then
            If e.Column.Name = "Quan" Then
                Dim mQuanCount As Decimal = 0
                Dim mChkSumQuan As Decimal = 0

                ' Rows whose code is "-" skip both the quantity limit and the first amount
                ' recalculation.
                If GridView.GetFocusedRowCellValue("Stcode") <> "-" Then  '如果不是自訂品號
                    ' A quantity above Oldquan is rejected. Quan is restored with mChkLoop off so
                    ' the restore does not run this handler again.
                    If e.Value > GridView.GetFocusedRowCellValue("Oldquan") Then
                        MessageBox.Show(mWarningMsg6, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        mChkLoop = False
                        GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), GridView.GetFocusedRowCellValue("Oldquan"))
                        mChkLoop = True
                        Exit Sub
                    End If

                    ' For standard items, amounts are computed here and again at the end of this
                    ' branch.
                    Call CalcAmount()  '金額計算
                    Call CalcTax()        '計算稅額
                End If

                If GridView.GetFocusedRowCellValue("SNtype") = "Y" Then
                    ' Counts the serial-number rows in mySN that belong to this row's Item.
                    For i As Integer = 0 To myDataset.Tables("mySN").Rows.Count - 1
                        If myDataset.Tables("mySN").Rows(i)("Item") = GridView.GetFocusedRowCellValue("Item") Then
                            mQuanCount = mQuanCount + 1
                        End If
                    Next

                    ' If the entered quantity differs from the serial count, Quan is forced to the
                    ' count and the handler exits. The change event that write raises runs this
                    ' handler again, and that pass sets Stquan and the amounts.
                    If mQuanCount <> GridView.GetFocusedRowCellValue("Quan") Then
                        GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), mQuanCount) '數量
                        Exit Sub
                    End If
                End If

                ' Stock quantity is the entered quantity in base units, e.g. 2 × Stcut 12 = 24.
                mChkSumQuan = e.Value * GridView.GetFocusedRowCellValue("Stcut")
                GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), mChkSumQuan) '庫存數量

                '金額計算
                Call CalcAmount()

                '計算稅額
                Call CalcTax()
            End If

            If e.Column.Name = "Price" Then
                Dim mQuanCount As Decimal = 0

                ' Oldquan is the divisor used to turn the original subtotal back into a unit
                ' price.
                mQuanCount = GridView.GetFocusedRowCellValue("Oldquan")

                '金額計算
                Call CalcAmount()

                '計算稅額
                Call CalcTax()

                If GridView.GetFocusedRowCellValue("Stcode") <> "-" Then  '如果不是自訂品號
                    ' Sumprice here is the value CalcAmount just wrote from the new price.
                    If GridView.GetFocusedRowCellValue("Sumprice") > GridView.GetFocusedRowCellValue("Oldsumprice") Then
                        MessageBox.Show(mWarningMsg3, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        mChkLoop = False
                        If mQuanCount > 0 Then
                            ' Example: Oldsumprice 1000 and Oldquan 4 reset Price to 250. With
                            ' Oldquan 0 the entered price stays, but the amounts are still
                            ' recomputed.
                            GridView.SetFocusedRowCellValue(GridView.Columns("Price"), GridView.GetFocusedRowCellValue("Oldsumprice") / mQuanCount)
                        End If
                        mChkLoop = True

                        Call CalcAmount()
                        '計算稅額
                        Call CalcTax()
                        Exit Sub
                    End If
                End If
            End If

            ' A discount change only triggers recalculation, with no limit check.
            If e.Column.Name = "Reduceitemmoney" Then
                '金額計算
                Call CalcAmount()

                '計算稅額
                Call CalcTax()
            End If
        End If
    End Sub
#End Region

#Region "計算金額"
    ''' <summary>
    ''' Reads the focused row only. Any exception, such as a null cell, is swallowed silently by the
    ''' empty Catch, leaving whatever cells were already written.
    ''' </summary>
    Private Sub CalcAmount()
        Dim mOldqty As Decimal = 0
        Dim mQty As Decimal = 0
        Dim mPrice As Decimal = 0
        Dim mSumcost As Decimal = 0
        Dim mCost As Decimal = 0
        Dim mSumprice As Decimal = 0

        Dim mReduceitemmoney As Decimal = 0
        Dim mAmount As Decimal = 0

        Try
            mOldqty = GridView.GetFocusedRowCellValue("Oldquan")
            mQty = GridView.GetFocusedRowCellValue("Quan")     '數量
            mCost = GridView.GetFocusedRowCellValue("Cost")     '成本單價
            mPrice = GridView.GetFocusedRowCellValue("Price") '單價

            ' A zero quantity falls back to Oldquan, e.g. Quan 0 and Oldquan 5 prices 5 units.
            If mQty = 0 Then mQty = mOldqty

            If mCost > 0 Then
                GridView.SetFocusedRowCellValue(GridView.Columns("Sumcost"), ConV2Unit(mCost * mQty)) '成本小計
            Else
                GridView.SetFocusedRowCellValue(GridView.Columns("Sumcost"), 0.0) '成本小計
            End If

            If mPrice > 0 Then
                GridView.SetFocusedRowCellValue(GridView.Columns("Sumprice"), ConV2Unit(mPrice * mQty)) '小計
            Else
                GridView.SetFocusedRowCellValue(GridView.Columns("Sumprice"), 0.0) '小計
            End If

            mReduceitemmoney = GridView.GetFocusedRowCellValue("Reduceitemmoney") '金額折抵

            ' The discount is subtracted from the unrounded product, and ConV2Unit is applied once
            ' to the result. A discount larger than the line gives a negative Amount.
            mAmount = (mPrice * mQty) - mReduceitemmoney
            GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), ConV2Unit(mAmount)) '金額

            ' These are the grid cells, not the fallback values. Only when both Price and Quan are
            ' zero is Amount forced to 0 instead of minus the discount.
            If GridView.GetFocusedRowCellValue("Price") = 0 And _
               GridView.GetFocusedRowCellValue("Quan") = 0 Then
                GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), 0.0) '金額
            End If

        Catch
        End Try
    End Sub
#End Region

End Class
