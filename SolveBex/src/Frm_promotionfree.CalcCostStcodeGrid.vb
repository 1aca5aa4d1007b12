' Manages the stock-code grid of the promotion form: it looks up a unit cost for a row, keeps each
' row's Stquan and Sumcost in step with edits, and adds, deletes or fills rows. CalcCost reads one
' code's cost from the database over the shared myConn, myCmd and mySqldr, then writes Cost into
' the focused row. GridViewStcode_CellValueChanged reacts to edits of Stcode, Quan and Cost only
' while the shared flag mChkLoop is True. The add-row and count-unit handlers set mChkLoop to
' False around their own writes, so their defaults do not start lookups or recalculation.
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports System.Data.SqlClient

Partial Public Class Frm_promotionfree
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The unit cost depends on mStcosttype. "1" uses Stdcost from Stcodemain. "2" uses a weighted
    ''' average: the opening balance from Stcoderemain plus purchases in Stcard, with total cost
    ''' divided by total stock. "3" gives 0. For example, a balance of 10 units costing 500 plus
    ''' purchases of 5 units costing 350 gives 850 / 15 = 56.67 per unit.
    ''' </summary>
    Private Sub CalcCost(mStcode As String, mQuan As Decimal, mStcosttype As String)
        Dim mSQLStr As String
        Dim mAveragecost As Decimal
        Dim t_Incost As OleDbDataReader
        Dim t_sqlIncost As SqlDataReader
        Dim t_myIncost As MySqlDataReader
        Dim mInstock As Decimal
        Dim mIncost As Decimal
        Dim mIncosts As Decimal
        Dim mInsumcosts As Decimal
        Dim mStdayprocess As Date
        Dim mChkStremain As Decimal
        Dim mChkStremaincost As Decimal
        Dim mChkStremainsumcost As Decimal
        Dim mChkStremaindate As Date
        Dim mTotalStock As Decimal
        Dim mTotalCost As Decimal
        Dim mCostPerUnit As Decimal
        Dim mCostAdj As Decimal
        Dim myCmd1 As Object
        Dim myCmd2 As Object
        Dim myCmd3 As Object
        Dim mStcodeParam As String
        ' A blank or whitespace-only code returns before the connection or the grid is touched.
        If Trim(mStcode).Length = 0 Then Exit Sub
        mSQLStr = ""
        mAveragecost = 0
        ' The shared myConn and myCmd are replaced by provider objects chosen by myDatabasetype: 0
        ' is OleDb, 1 is SqlClient and 2 is MySql.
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
        ' OleDb binds parameters by position through ?, so the name "@Stcode" passed to
        ' AddWithValue matters only for SqlClient and MySql.
        mStcodeParam = If(myDatabasetype = 0, "?", "@Stcode")

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' If no Stcodemain row supplies Stdayprocess, this default of now moves the Stcard
            ' range to start tomorrow and end today, and BETWEEN then matches no days.
            mStdayprocess = Date.Now

            mChkStremain = 0
            mChkStremaincost = 0
            mChkStremainsumcost = 0
            mIncost = 0
            mInstock = 0
            mInsumcosts = 0
            mIncosts = 0
            mAveragecost = 0
            mCostPerUnit = 0
            mTotalCost = 0
            mCostAdj = 0
            ' Stcut scales the final per-unit cost into Cost. A DBNull or non-numeric Stcut makes
            ' CDec throw, and the Catch below reports it.
            mCostAdj = CDec(GridViewStcode.GetFocusedRowCellValue("Stcut"))
            ' This product is only a gate. When quantity or Stcut is zero or negative, no cost
            ' lookup runs and Cost is set to 0. Stcut is read from GridViewStcode's focused row, and
            ' type "2" later reuses the variable for a different total.
            mTotalCost = CDec(mQuan * GridViewStcode.GetFocusedRowCellValue("Stcut"))
            If mTotalCost > 0 Then
                If mStcosttype = "1" Then
                    mSQLStr = "Select * From Stcodemain Where Stcode =" & mStcodeParam & " "
                    ' The Object aliases of the shared myCmd let the same late-bound calls run
                    ' against any of the three providers. Clearing them afterwards clears only the
                    ' alias.
                    myCmd1 = myCmd
                    With myCmd1
                        .CommandType = CommandType.Text
                        .CommandText = mSQLStr
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Stcode", mStcode)
                        ' Each reader is kept in the shared mySqldr and closed before the next
                        ' ExecuteReader runs on the same connection.
                        mySqldr = .ExecuteReader
                    End With
                    myCmd1 = Nothing
                    ' The result of Read is ignored and HasRows decides. When several rows match,
                    ' only the first row's Stdcost is used.
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        mCostPerUnit = CDec(mySqldr.Item("Stdcost"))
                    Else
                        mCostPerUnit = 0
                    End If
                    mySqldr.Close()
                End If
                If mStcosttype = "2" Then
                    mSQLStr = "Select * From Stcodemain Where Stcode =" & mStcodeParam & " "
                    myCmd2 = myCmd
                    With myCmd2
                        .CommandType = CommandType.Text
                        .CommandText = mSQLStr
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Stcode", mStcode)
                        mySqldr = .ExecuteReader
                    End With
                    myCmd2 = Nothing
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        ' Stdayprocess is the closing date of the stored balance. Movements after
                        ' it are taken from Stcard.
                        mStdayprocess = CDate(mySqldr.Item("Stdayprocess"))
                    End If
                    mySqldr.Close()

                    'รับจำนวน,ราคาปิดงบช่วงใหม่
                    mSQLStr = "Select Sum(Stremain) As ChkStremain,Sum(Stremaincost) As ChkStremaincost,Sum(Stremainsumcost) As ChkStremainsumcost "
                    ' An aggregate without GROUP BY returns one row even when nothing matches,
                    ' with NULL sums. The IsDBNull checks therefore leave those totals at 0.
                    mSQLStr = mSQLStr & "From Stcoderemain Where Stcode =" & mStcodeParam & " "
                    myCmd3 = myCmd
                    With myCmd3
                        .CommandType = CommandType.Text
                        .CommandText = mSQLStr
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Stcode", mStcode)
                        mySqldr = .ExecuteReader
                    End With
                    myCmd3 = Nothing
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If Not IsDBNull(mySqldr.Item("ChkStremain")) Then
                            mChkStremain = CDec(mySqldr.Item("ChkStremain"))
                        End If
                        If Not IsDBNull(mySqldr.Item("ChkStremaincost")) Then
                            mChkStremaincost = CDec(mySqldr.Item("ChkStremaincost"))
                        End If
                        If Not IsDBNull(mySqldr.Item("ChkStremainsumcost")) Then
                            mChkStremainsumcost = CDec(mySqldr.Item("ChkStremainsumcost"))
                        End If
                    End If
                    mySqldr.Close()

                    'รับจำนวน,ราคาซื้อช่วงใหม่
                    mChkStremaindate = DateAdd(DateInterval.Day, 1, mStdayprocess)
                    mSQLStr = "Select Sum(Instock) As Instocks, Sum(Incost) As Incosts, Sum(Insumcost) As Insumcosts "
                    mSQLStr = mSQLStr & " From Stcard Where Stcode =" & mStcodeParam & " "
                    mSQLStr = mSQLStr & " And Days Between " & SeekDate((mChkStremaindate)) & " And " & SeekDate(Now.Date) & " "
                    myCmd3 = myCmd
                    With myCmd3
                        .CommandType = CommandType.Text
                        .CommandText = mSQLStr
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Stcode", mStcode)
                        mySqldr = .ExecuteReader
                    End With
                    myCmd3 = Nothing
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If Not IsDBNull(mySqldr.Item("Instocks")) Then
                            mInstock = CDec(mySqldr.Item("Instocks"))
                        End If
                        If Not IsDBNull(mySqldr.Item("Incosts")) Then
                            mIncosts = CDec(mySqldr.Item("Incosts"))
                        End If
                        If Not IsDBNull(mySqldr.Item("Insumcosts")) Then
                            mInsumcosts = CDec(mySqldr.Item("Insumcosts"))
                        End If
                    End If
                    mySqldr.Close()

                    ' The average uses the summed total costs (Stremainsumcost and Insumcost)
                    ' weighted by quantity. It does not use the per-unit cost columns.
                    mTotalStock = mChkStremain + mInstock
                    mTotalCost = mChkStremainsumcost + mInsumcosts

                    ' Guards the division. Zero or negative total stock leaves mCostPerUnit at 0,
                    ' so Cost becomes 0.
                    If mTotalStock > 0 Then
                        mCostPerUnit = mTotalCost / mTotalStock
                    End If

                End If
                ' Type "3" and any other unmatched type leave mCostPerUnit at 0.
                If mStcosttype = "3" Then
                    mCostPerUnit = 0
                End If
            End If
            ' Only a positive unit cost is scaled and written. For example, 12.5 per unit with
            ' Stcut 12 passes 150 to ConV2Unit. A zero or negative cost writes 0.
            If mCostPerUnit > 0 Then
                GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Cost"), ConV2Unit((mCostPerUnit * mCostAdj)))
            Else
                GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Cost"), CDbl(0))
            End If

        Catch ex As Exception
            ' Any failed query or conversion ends here and leaves the row's Cost unchanged.
            ' Finally closes the connection on both paths.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            If myConn IsNot Nothing Then myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Edits to Stcode load details through ShowStcodeDetail unless the code is "-". Edits to Quan
    ''' set Stquan to Quan × Stcut (3 × 12 = 36) and then recompute Sumcost. Edits to Cost only
    ''' recompute Sumcost.
    ''' </summary>
    Private Sub GridViewStcode_CellValueChanged(ByVal sender As Object, ByVal e As CellValueChangedEventArgs) Handles GridViewStcode.CellValueChanged

        If mChkLoop = True Then
            If e.Column.Name = "Stcode" Then
                Dim mStcode As String
                mStcode = e.Value
                If Trim(mStcode) <> "-" Then
                    ShowStcodeDetail(mStcode)
                End If
            End If
            If e.Column.Name = "Quan" Then
                Dim Stquan As Decimal
                Stquan = CDec(e.Value * GridViewStcode.GetFocusedRowCellValue("Stcut"))
                GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Stquan"), CDec(Stquan))
                CalcSumCost()
            End If
            If e.Column.Name = "Cost" Then
                CalcSumCost()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sumcost is Cost × Quan passed through ConV2Unit, so Cost 150 and Quan 3 give 450. Conversion
    ''' errors from empty or DBNull cells are swallowed and leave Sumcost as it was.
    ''' </summary>
    Private Sub CalcSumCost()
        Dim mQuan As Decimal
        Dim mCost As Decimal
        Dim mSumcost As Decimal
        Dim mItems As Decimal
        mQuan = 0
        mCost = 0
        mSumcost = 0
        mItems = 0
        Try
            mQuan = CDec(GridViewStcode.GetFocusedRowCellValue("Quan"))
            mCost = CDec(GridViewStcode.GetFocusedRowCellValue("Cost"))
            GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Sumcost"), ConV2Unit((mCost * mQuan)))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Adds a row with Item set to the current row count. Cuttype, Stminus and SNtype default to Y,
    ''' Y and N, Costtype defaults to "1", and the numeric cells default to 0.
    ''' </summary>
    Private Sub BtnAditemSt_Click(sender As System.Object, e As System.EventArgs) Handles BtnAditemSt.Click
        mChkLoop = False
        GridViewStcode.AddNewRow()
        GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Item"), GridViewStcode.RowCount)
        GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Stcode"), "")
        GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Stdes"), "")
        GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Stgroupcode"), "")
        GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Stitem"), CDbl(0))
        GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Usecount"), "")
        GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Stcut"), CDbl(0))
        GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Locationcode"), "")
        GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Cuttype"), "Y")
        GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Costtype"), "1")
        GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Stminus"), "Y")
        GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("SNtype"), "N")
        GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Quan"), CDbl(0))
        GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Stquan"), CDbl(0))
        GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Cost"), CDbl(0))
        GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Sumcost"), CDbl(0))
        ' Adding a second new row and deleting the focused one discards that extra row. The first
        ' row keeps the defaults written above.
        GridViewStcode.AddNewRow()
        GridViewStcode.DeleteRow(GridViewStcode.FocusedRowHandle)
        mChkLoop = True
    End Sub

    ''' <summary>
    ''' Removes only the focused row, without confirmation. The other rows' Sumcost values are not
    ''' touched.
    ''' </summary>
    Private Sub BtnDeleteitemSt_Click(sender As System.Object, e As System.EventArgs) Handles BtnDeleteitemSt.Click
        If GridViewStcode.RowCount > 0 Then
            GridViewStcode.DeleteRow(GridViewStcode.FocusedRowHandle)
        End If
    End Sub

    ''' <summary>
    ''' Opens Frm_seekstcount as a modal dialog seeded with the focused row's Stcode and Stdes.
    ''' After the dialog closes, a non-blank myFormParameterStrA is passed to ShowStcount and
    ''' written into Stitem while mChkLoop is off. A blank value changes nothing.
    ''' </summary>
    Private Sub RpUscount_ButtonClick(ByVal sender As System.Object, ByVal e As ButtonPressedEventArgs) Handles RpUscount.ButtonClick
        Dim mFrm As New Frm_seekstcount
        mFrm.Location = New Point(159, 101)
        mFrm.TxtStcode.Text = GridViewStcode.GetFocusedRowCellValue("Stcode")
        mFrm.TxtStdes.Text = GridViewStcode.GetFocusedRowCellValue("Stdes")
        mFrm.ShowDialog(Me)
        mFrm.Dispose()
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowStcount(myFormParameterStrA)
            mChkLoop = False
            GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Stitem"), myFormParameterStrA)
            mChkLoop = True
        End If
    End Sub
End Class
