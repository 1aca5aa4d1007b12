' Works out a unit cost for a stock item being transferred, and reacts to quantity edits in the
' transfer grid. CalcCost opens the form's shared connection and picks a costing rule from the
' cost-type code. It then queries Stcodemain, Stcoderemain or Stcard through the shared adapter,
' command and reader, and returns the cost rounded to two places. The grid handler turns an edited
' Quan into a base quantity using the row's Stcut, writes it to Stquan, then reopens the shared
' connection and calls CheckQuanInStock with it. Both methods reuse myConn, so each closes and
' reopens it before use, and mChkLoop keeps the handler from reacting to its own writes.
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop

Partial Public Class Frm_transfer
    Inherits System.Windows.Forms.Form

    'คำนวณต้นทุนสินค้า
    Public Function CalcCost(ByVal mStcode As String, ByVal mQuan As Decimal, _
                             ByVal mStcosttype As String, ByVal mLotno As String)
        ' The connection class follows myDatabasetype: 0 is OleDb, 1 is SqlClient and 2 is MySQL.
        ' Any other value leaves myConn as it was.
        If myDatabasetype = 0 Then
            myConn = New OleDb.OleDbConnection
        ElseIf myDatabasetype = 1 Then
            myConn = New SqlClient.SqlConnection
        ElseIf myDatabasetype = 2 Then
            myConn = New MySqlConnection
        End If
        Dim mSql As String = ""
        Dim mDs As DataSet
        ' Local Decimals start at 0, so a sum that comes back as DBNull below leaves its total at
        ' 0.
        Dim mQuanremain, mSumremain, mCostremain, mQuanrec, mCostrec, mSumrec, mCostout As Decimal
        Dim mQuanin, mCostin, mCosttransin As Decimal
        Dim mQuanout, mCostuse, mCosttransout, mLotquan, mLotremain, mLotcost As Decimal
        Dim mQuanstart, mCoststart, mSumcoststart As Decimal
        Dim mDateend As Date
        Dim mQuanend, mCostend, mSumcostend As Decimal
        Dim mCostcal As Decimal
        Dim mDatestartplus As Date
        Dim mPrmStcode As String = "@Stcode"
        Dim mPrmLotno As String = "@Lotno"
        ' OleDb uses ? placeholders and binds by position, so for type 0 each AddWithValue must be
        ' added in the same order as its placeholder in the SQL.
        If myDatabasetype = 0 Then
            mPrmStcode = "?"
            mPrmLotno = "?"
        End If

        Try
            With myConn
                ' Closing first allows the connection string to be reassigned, which an open
                ' connection does not accept.
                If (.State = ConnectionState.Open) Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mLotquan = 0
            mDateend = CDate(Date.Now)
            mQuanstart = 0 : mCoststart = 0 : mSumcoststart = 0 : mQuanend = 0
            mCostend = 0 : mQuanout = 0 : mCostuse = 0 : mCosttransout = 0
            mQuanin = 0 : mCostin = 0 : mCosttransin = 0 : mCosttransin = 0
            mCostremain = 0 : mSumremain = 0 : mCostout = 0
            mLotremain = 0 : mLotcost = 0
            If mQuan > 0 Then
                If mStcosttype = "1" Then   'ระบบคำนวณต้นทุน  1 = ต้นทุนมาตรฐาน OK
                    ' อย่างไรก็คำนวณ ต้นทุนมาตรฐาน
                    mSql = "Select * From Stcodemain Where Stcode =" & mPrmStcode & " "
                    If myDatabasetype = 0 Then
                        myAdapter = New OleDb.OleDbDataAdapter()
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                    ElseIf myDatabasetype = 1 Then
                        myAdapter = New SqlClient.SqlDataAdapter()
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    ElseIf myDatabasetype = 2 Then
                        myAdapter = New MySqlDataAdapter()
                        myAdapter.SelectCommand = New MySqlCommand(mSql, myConn)
                    End If
                    myAdapter.SelectCommand.Parameters.AddWithValue(mPrmStcode, mStcode)
                    mDs = New DataSet
                    myAdapter.Fill(mDs, "Stcodemain")
                    If mDs.Tables("Stcodemain").Rows.Count > 0 Then
                        mCostcal = mDs.Tables("Stcodemain").Rows(0).Item("Stdcost")
                    Else
                        ' An item with no Stcodemain row costs 0.
                        mCostcal = 0
                    End If
                End If
                If mStcosttype = "2" Then   'ระบบคำนวณต้นทุน  2 = ต้นทุนเฉลี่ย
                    ' The sums have no GROUP BY, so exactly one row returns even when no rows
                    ' match; in that case its sums are DBNull and the checks below keep the zeros.
                    mSql = "Select Sum(Stremain) As ChkStremain,Sum(Stremaincost) As ChkStremaincost,Sum(Stremainsumcost) As ChkStremainsumcost "
                    mSql = mSql & "From Stcoderemain Where Stcode =" & mPrmStcode & " "
                    If myDatabasetype = 0 Then
                        myAdapter = New OleDb.OleDbDataAdapter()
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                    ElseIf myDatabasetype = 1 Then
                        myAdapter = New SqlClient.SqlDataAdapter()
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    ElseIf myDatabasetype = 2 Then
                        myAdapter = New MySqlDataAdapter()
                        myAdapter.SelectCommand = New MySqlCommand(mSql, myConn)
                    End If
                    myAdapter.SelectCommand.Parameters.AddWithValue(mPrmStcode, mStcode)
                    mDs = New DataSet
                    myAdapter.Fill(mDs, "Stcoderemain")
                    If mDs.Tables("Stcoderemain").Rows.Count > 0 Then
                        If Not IsDBNull(mDs.Tables("Stcoderemain").Rows(0).Item("ChkStremain")) Then
                            mQuanremain = mDs.Tables("Stcoderemain").Rows(0).Item("ChkStremain")
                        End If
                        If Not IsDBNull(mDs.Tables("Stcoderemain").Rows(0).Item("ChkStremaincost")) Then
                            mCostremain = mDs.Tables("Stcoderemain").Rows(0).Item("ChkStremaincost")
                        End If
                        If Not IsDBNull(mDs.Tables("Stcoderemain").Rows(0).Item("ChkStremainsumcost")) Then
                            mSumremain = mDs.Tables("Stcoderemain").Rows(0).Item("ChkStremainsumcost")
                        End If
                    End If
                    ' ยอดยกมา (สินค้าคงเหลือก่อนวันที่โอน  คงเหลือ ณ วันที่ 30/04/2012  (0/04/2555))
                    mSql = "Select * From Stcodemain Where Stcode =" & mPrmStcode & " "
                    If myDatabasetype = 0 Then
                        myAdapter = New OleDb.OleDbDataAdapter()
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                    ElseIf myDatabasetype = 1 Then
                        myAdapter = New SqlClient.SqlDataAdapter()
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    ElseIf myDatabasetype = 2 Then
                        myAdapter = New MySqlDataAdapter()
                        myAdapter.SelectCommand = New MySqlCommand(mSql, myConn)
                    End If
                    myAdapter.SelectCommand.Parameters.AddWithValue(mPrmStcode, mStcode)
                    mDs = New DataSet
                    myAdapter.Fill(mDs, "Stcodemain")
                    If mDs.Tables("Stcodemain").Rows.Count > 0 Then
                        ' If the item has no Stcodemain row, mDateend keeps the current time, and
                        ' the window below starts tomorrow.
                        mDateend = mDs.Tables("Stcodemain").Rows(0).Item("Stdayprocess") ' 30/4/2555
                    End If
                    mDatestartplus = CDate(Date.Now)
                    ' The window runs from the day after mDateend to the transfer date in TxtDays,
                    ' so only movements after that day are added to the remaining balance.
                    mDatestartplus = DateAdd(DateInterval.Day, 1, mDateend)
                    mSql = "Select Sum(Instock) As Instocks, Sum(Incost) As Incosts, Sum(Insumcost) As Insumcosts "
                    mSql = mSql & " From Stcard Where Stcode =" & mPrmStcode & " "
                    ' The dates go into the SQL text as whatever SeekDate returns, not as
                    ' parameters, so only @Stcode is bound here.
                    mSql = mSql & " And Days Between " & SeekDate(mDatestartplus) & " And " & SeekDate(TxtDays.DateTime) & " " '' ตั้งแต่เปิดวันทำการถัดไป ถึง วันที่โอน
                    If myDatabasetype = 0 Then
                        myAdapter = New OleDb.OleDbDataAdapter()
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                    ElseIf myDatabasetype = 1 Then
                        myAdapter = New SqlClient.SqlDataAdapter()
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    ElseIf myDatabasetype = 2 Then
                        myAdapter = New MySqlDataAdapter()
                        myAdapter.SelectCommand = New MySqlCommand(mSql, myConn)
                    End If
                    myAdapter.SelectCommand.Parameters.AddWithValue(mPrmStcode, mStcode)
                    mDs = New DataSet
                    myAdapter.Fill(mDs, "Stcard")
                    If mDs.Tables("Stcard").Rows.Count > 0 Then
                        If Not IsDBNull(mDs.Tables("Stcard").Rows(0).Item("Instocks")) Then
                            mQuanin = mDs.Tables("Stcard").Rows(0).Item("Instocks")
                        End If
                        If Not IsDBNull(mDs.Tables("Stcard").Rows(0).Item("Incosts")) Then
                            mCostin = mDs.Tables("Stcard").Rows(0).Item("Incosts")
                        End If
                        If Not IsDBNull(mDs.Tables("Stcard").Rows(0).Item("Insumcosts")) Then
                            mCosttransin = mDs.Tables("Stcard").Rows(0).Item("Insumcosts")
                        End If
                    End If
                    ' Example: 10 units remaining worth 1000 in total, plus 5 received worth 600,
                    ' gives (1000+600)/(10+5) = 106.666…, returned as 106.67. mCostremain and
                    ' mCostin are read but take no part. If the start quantity is 0 or less,
                    ' mCostcal stays 0.
                    mQuanstart = mQuanremain + mQuanin
                    mCoststart = mSumremain + mCosttransin
                    If mQuanstart > 0 Then
                        mCostcal = mCoststart / mQuanstart
                    End If
                End If
                If mStcosttype = "3" Then   'ระบบคำนวณต้นทุน  3 = ต้นทุนแต่ละตำแหน่ง
                    mCostcal = 0
                End If
                If mStcosttype = "4" Then   'ระบบคำนวณต้นทุน  4 = ต้นทุน Last in
                    mLotcost = 0
                    ' Lotquan and Lotsumcost are zeroed by multiplying by 0, and only Lotcost is
                    ' read afterwards. Rows match when Inseries equals the trimmed lot number.
                    mSql = "Select Stcarditem As Item,Days, Times, Inseries, Inseries As Lotno, Lotremain, Locationcode As Lotlocation, (Instock*0) As Lotquan, "
                    mSql = mSql & " Incost As Lotcost, (Incost*0) As Lotsumcost "
                    mSql = mSql & " From Stcard Where Stcode = " & mPrmStcode & " "
                    mSql = mSql & " And Inseries =" & mPrmLotno & "   "
                    mSql = mSql & " Order by Days, Times, Inseries "
                    ' This branch uses the shared myCmd and mySqldr instead of an adapter.
                    ' Parameters is cleared before and after use so values from other callers of
                    ' myCmd are not carried in or left behind.
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue(mPrmStcode, mStcode)
                        .Parameters.AddWithValue(mPrmLotno, Trim(mLotno))
                        mySqldr = .ExecuteReader
                    End With
                    ' Read moves to the first row, which is the earliest by Days and then Times,
                    ' so later rows of the same lot are ignored. With no row, mLotcost stays 0.
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        mLotcost = mySqldr.Item("Lotcost")
                    End If
                    mySqldr.close()
                    myCmd.Parameters.Clear()
                    mCostcal = mLotcost
                End If
            End If
            ' AwayFromZero rounds halves away from zero, e.g. 12.345 becomes 12.35 rather than the
            ' banker's 12.34.
            Return Math.Round(mCostcal, 2, MidpointRounding.AwayFromZero)
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' Runs both on success and after a caught error, so the shared connection is left
            ' closed either way.
            myConn.Close()
        End Try
    End Function
    ''' <summary>
    ''' Acts only on edits in the column whose Name is "Quan", and only while mChkLoop is True.
    ''' </summary>
    Private Sub GridView_CellValueChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridView.CellValueChanged

        If mChkLoop = True Then
            If e.Column.Name = "Quan" Then
                Dim mQuantybase As Decimal = 0
                Dim mQuanold As Decimal = 0
                Dim mquantransfer As Decimal = 0
                Dim mQuan As Decimal
                ' Rows whose SNtype is "Y" are forced back to 1 in both Quan and Stquan. mChkLoop
                ' is lowered around these writes so the CellValueChanged events they raise return
                ' at once instead of re-entering this branch.
                If GridView.GetFocusedRowCellValue("SNtype") = "Y" Then
                    MessageBox.Show(mWarningMsg4, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    mChkLoop = False
                    GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), 1.0)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), 1.0)
                    mChkLoop = True
                    Exit Sub
                Else
                    ' Stquan is the entered Quan times the row's Stcut; for example, 3 entered
                    ' with Stcut 12 gives 36.
                    mQuan = e.Value * GridView.GetFocusedRowCellValue("Stcut")
                End If
                ' This write raises CellValueChanged again, but that call stops at the column-name
                ' check because the column is Stquan.
                GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), mQuan)
                ' The connection is opened before CheckQuanInStock runs. Any exception shows a
                ' message and leaves the sub, and Stquan has already been updated by then.
                Try
                    With myConn
                        If (.State = ConnectionState.Open) Then .Close()
                        .ConnectionString = myStrConn
                        .Open()
                    End With
                    '==================== เช็คสินค้าคงเหลือในคลัง ตามตำแหน่งให้ตรวจสอบเมื่อบันทึก
                    CheckQuanInStock(mQuan)
                Catch ex As Exception
                    MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End Try
            End If
        End If
    End Sub
End Class
