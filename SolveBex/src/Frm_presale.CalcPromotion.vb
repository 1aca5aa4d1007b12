' Works out the promotion discount for the presale grid from rule rows in View_proreduce and
' writes it to TxtTotalpromotion. CalcPromotion builds an OleDb, SQL Server or MySQL connection
' and adapter according to myDatabasetype, loads the rules for one promotion code, and branches on
' the first row's Protype. R1 applies a single rule to the whole bill, while R2 and R3 walk the
' grid once per rule row and sum the lines whose Stgroupcode or Stcode matches Procode. It uses
' the form-level myConn, myCmd, myAdapter, myStrConn and mErrorMsg. The Leave handler only acts
' when the code box is blank: it clears the promotion and recalculates tax.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports DevExpress.XtraEditors
Partial Public Class Frm_presale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The result is reset to zero first, so a blank code, an empty grid, no rule rows or an
    ''' unrecognised Protype all end with zero promotion.
    ''' </summary>
    Private Sub CalcPromotion(ByVal mPromotioncode As String)
        TxtTotalpromotion.Value = 0
        If Trim(mPromotioncode).Length = 0 Then
            Exit Sub
        End If
        If GridView.RowCount = 0 Then
            Exit Sub
        End If
        GridView.UpdateTotalSummary() ' ถ้าไม่ใส่ AmountSummaryValue จะมีค่าเท่ากับศูนย์
        ' TxtTotalamount is overwritten here with the whole-bill amount, even when no rule ends up
        ' applying.
        TxtTotalamount.Value = CDec(Amount.SummaryItem.SummaryValue)
        Dim mTotalstquan As Decimal = CDec(Quan.SummaryItem.SummaryValue)
        ' Type 0 is OleDb, 1 is SQL Server and 2 is MySQL. Any other value leaves myConn and myCmd
        ' as they were before the call.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Dim mSql As String = ""
        Dim mProtype As String = ""
        Dim mProCalc As String = ""
        Dim mProValue As Decimal = 0
        Dim mProReduceby As String = ""
        Dim mProReduce As Decimal = 0
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mSql = "Select * From View_proreduce Where Promotioncode=@Promotioncode Order By Procode"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    ' OleDb binds parameters by position with ? markers, so the named marker is
                    ' swapped out and the value is added positionally.
                    Dim mOleCmd As New OleDbCommand(mSql.Replace("@Promotioncode", "?"), myConn)
                    mOleCmd.Parameters.AddWithValue("?", mPromotioncode)
                    myAdapter.SelectCommand = mOleCmd
                Case 1
                    myAdapter = New SqlDataAdapter
                    Dim mSqlCmd As New SqlCommand(mSql, myConn)
                    mSqlCmd.Parameters.AddWithValue("@Promotioncode", mPromotioncode)
                    myAdapter.SelectCommand = mSqlCmd
                Case 2
                    myAdapter = New MySqlDataAdapter
                    Dim mMyCmd As New MySqlCommand(mSql, myConn)
                    mMyCmd.Parameters.AddWithValue("@Promotioncode", mPromotioncode)
                    myAdapter.SelectCommand = mMyCmd
            End Select

            Dim mDataset As New DataSet
            myAdapter.Fill(mDataset, "View_proreduce")
            ' Exiting inside Try still runs Finally, so the connection is closed on this path too.
            If mDataset.Tables("View_proreduce").Rows.Count = 0 Then
                TxtTotalpromotion.Value = 0
                Exit Sub
            End If
            ' Protype, and for R1 every rule field, is taken only from the first row in Procode
            ' order. Under R1 any further rows are ignored.
            mProtype = CStr(mDataset.Tables("View_proreduce").Rows(0).Item("Protype"))
            mProCalc = CStr(mDataset.Tables("View_proreduce").Rows(0).Item("Procalc"))
            mProValue = CDec(mDataset.Tables("View_proreduce").Rows(0).Item("Provalue"))
            mProReduceby = CStr(mDataset.Tables("View_proreduce").Rows(0).Item("Proreduceby"))
            mProReduce = CDec(mDataset.Tables("View_proreduce").Rows(0).Item("Proreduce"))
            ' Procalc "1" tests the bill amount against Provalue and "2" tests total quantity.
            ' Proreduceby "1" takes a percentage of the amount; any other value gives a fixed sum
            ' for each full step of Provalue.
            If mProtype = "R1" Then
                If mProCalc = "1" Then
                    If TxtTotalamount.Value >= mProValue Then
                        If mProReduceby = "1" Then     ' ลดแบบเปอร์เซ็น
                            ' Example: amount 1,500 with Proreduce 5 gives 75 off.
                            TxtTotalpromotion.Value = (TxtTotalamount.Value * mProReduce) / 100

                        Else
                            Dim mPromo As Integer = 0
                            ' Example: amount 1,250, Provalue 500 and Proreduce 20 give Floor(2.5)
                            ' = 2 steps, so 40 off.
                            mPromo = Math.Floor(TxtTotalamount.Value / mProValue)
                            TxtTotalpromotion.Value = mPromo * mProReduce
                        End If
                    End If
                End If
                If mProCalc = "2" Then
                    ' The threshold is quantity here, but the percentage branch below still takes
                    ' its percentage of the amount.
                    If mTotalstquan >= mProValue Then
                        If mProReduceby = "1" Then     ' ลดแบบเปอร์เซ็น
                            TxtTotalpromotion.Value = (TxtTotalamount.Value * mProReduce) / 100

                        Else
                            Dim mPromo As Integer = 0
                            ' Example: quantity 7, Provalue 3 and Proreduce 10 give Floor(2.33) =
                            ' 2 steps, so 20 off.
                            mPromo = Math.Floor(mTotalstquan / mProValue)
                            TxtTotalpromotion.Value = mPromo * mProReduce
                        End If
                    End If
                End If
            End If
            ' R2 treats each rule row as a separate rule for one stock group and adds the
            ' discounts of all rows together.
            If mProtype = "R2" Then
                ' The row walk below moves the grid focus, so the original focused row is saved
                ' here and restored after the loop.
                Dim mCurForcus As Integer = GridView.FocusedRowHandle
                Dim mTotalstamount As Decimal = 0
                Dim mTotalrecdiscount As Decimal = 0
                Dim mTotalquan As Decimal = 0
                For mCount = 0 To mDataset.Tables("View_proreduce").Rows.Count - 1

                    ' The totals are reset for each rule row, so every rule sees only its own
                    ' group's lines. Rows with the same Procode would each count those lines
                    ' again.
                    mTotalstamount = 0
                    mTotalquan = 0
                    GridView.MoveFirst()
                    For mCount2 = 0 To GridView.RowCount - 1
                        ' Values are read through the focused row, so the scan depends on
                        ' MoveFirst and then one MoveNext per pass visiting every row exactly
                        ' once.
                        If mDataset.Tables("View_proreduce").Rows(mCount).Item("Procode") = GridView.GetFocusedRowCellValue(GridView.Columns("Stgroupcode")) Then
                            mTotalstamount += GridView.GetFocusedRowCellValue(GridView.Columns("Amount"))
                            mTotalquan += GridView.GetFocusedRowCellValue(GridView.Columns("Quan"))
                        End If

                        GridView.MoveNext()
                    Next
                    ' Unlike R1, the rule fields are re-read from each row, so every group can
                    ' have its own threshold and reduction.
                    mProCalc = CStr(mDataset.Tables("View_proreduce").Rows(mCount).Item("Procalc"))
                    mProValue = CDec(mDataset.Tables("View_proreduce").Rows(mCount).Item("Provalue"))
                    mProReduceby = CStr(mDataset.Tables("View_proreduce").Rows(mCount).Item("Proreduceby"))
                    mProReduce = CDec(mDataset.Tables("View_proreduce").Rows(mCount).Item("Proreduce"))

                    If mProCalc = "1" Then
                        If mTotalstamount >= mProValue Then
                            If mProReduceby = "1" Then     ' ลดแบบเปอร์เซ็น
                                ' Example: group amount 800 with Proreduce 10 adds 80 to the
                                ' running discount.
                                mTotalrecdiscount += (mTotalstamount * mProReduce) / 100

                            Else
                                Dim mPromo As Integer = 0
                                mPromo = Math.Floor(mTotalstamount / mProValue)
                                mTotalrecdiscount += mPromo * mProReduce
                            End If
                        End If
                    End If
                    If mProCalc = "2" Then
                        If mTotalquan >= mProValue Then
                            If mProReduceby = "1" Then     ' ลดแบบเปอร์เซ็น
                                ' The quantity decides eligibility, but the percentage is applied
                                ' to the group's amount.
                                mTotalrecdiscount += (mTotalstamount * mProReduce) / 100

                            Else
                                Dim mPromo As Integer = 0
                                mPromo = Math.Floor(mTotalquan / mProValue)
                                mTotalrecdiscount += mPromo * mProReduce
                            End If
                        End If
                    End If

                Next
                ' The sum over all rule rows becomes the promotion. It stays zero when no group
                ' reaches its threshold.
                TxtTotalpromotion.Value = mTotalrecdiscount
                GridView.FocusedRowHandle = mCurForcus
            End If

            ' R3 repeats the R2 logic but matches rule rows to grid lines by Stcode, so each rule
            ' applies to a single stock item.
            If mProtype = "R3" Then
                Dim mCurForcus As Integer = GridView.FocusedRowHandle
                Dim mTotalstamount As Decimal = 0
                Dim mTotalrecdiscount As Decimal = 0
                Dim mTotalquan As Decimal = 0
                For mCount = 0 To mDataset.Tables("View_proreduce").Rows.Count - 1

                    mTotalstamount = 0
                    mTotalquan = 0
                    GridView.MoveFirst()
                    For mCount2 = 0 To GridView.RowCount - 1
                        ' Lines with the same Stcode are pooled, so an item entered twice counts
                        ' toward one threshold.
                        If mDataset.Tables("View_proreduce").Rows(mCount).Item("Procode") = GridView.GetFocusedRowCellValue(GridView.Columns("Stcode")) Then
                            mTotalstamount += GridView.GetFocusedRowCellValue(GridView.Columns("Amount"))
                            mTotalquan += GridView.GetFocusedRowCellValue(GridView.Columns("Quan"))
                        End If

                        GridView.MoveNext()
                    Next
                    mProCalc = CStr(mDataset.Tables("View_proreduce").Rows(mCount).Item("Procalc"))
                    mProValue = CDec(mDataset.Tables("View_proreduce").Rows(mCount).Item("Provalue"))
                    mProReduceby = CStr(mDataset.Tables("View_proreduce").Rows(mCount).Item("Proreduceby"))
                    mProReduce = CDec(mDataset.Tables("View_proreduce").Rows(mCount).Item("Proreduce"))

                    If mProCalc = "1" Then
                        If mTotalstamount >= mProValue Then
                            If mProReduceby = "1" Then     ' ลดแบบเปอร์เซ็น
                                mTotalrecdiscount += (mTotalstamount * mProReduce) / 100

                            Else
                                Dim mPromo As Integer = 0
                                mPromo = Math.Floor(mTotalstamount / mProValue)
                                mTotalrecdiscount += mPromo * mProReduce
                            End If
                        End If
                    End If
                    If mProCalc = "2" Then
                        If mTotalquan >= mProValue Then
                            If mProReduceby = "1" Then     ' ลดแบบเปอร์เซ็น
                                mTotalrecdiscount += (mTotalstamount * mProReduce) / 100

                            Else
                                Dim mPromo As Integer = 0
                                mPromo = Math.Floor(mTotalquan / mProValue)
                                mTotalrecdiscount += mPromo * mProReduce
                            End If
                        End If
                    End If

                Next
                ' The per-item discounts are summed the same way as for R2.
                TxtTotalpromotion.Value = mTotalrecdiscount
                GridView.FocusedRowHandle = mCurForcus
            End If

            ' Finally closes the connection again, so every path ends with it closed.
            myConn.Close()

        Catch ex As Exception
            ' The cursor is reset before the error is shown. The promotion keeps whatever value
            ' had been assigned before the failure.
            Windows.Forms.Cursor.Current = Cursors.Default
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Finally
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' A blank code clears the promotion and calls CalcTax so the totals reflect the removal. A
    ''' non-blank code does nothing here.
    ''' </summary>
    Private Sub TxtPromotioncode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPromotioncode.Leave
        If Trim(TxtPromotioncode.Text).Length = 0 Then
            TxtTotalpromotion.Value = 0

            CalcTax()
            Exit Sub
        End If

    End Sub
End Class
