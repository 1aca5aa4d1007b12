' Prices and totals the focused row of a stock-reduction grid on this form. CalcCost looks up a
' unit cost for a stock code. That cost is either the standard cost or a weighted average of the
' carried-forward balance plus receipts up to the form's date, and CalcCost writes it, scaled by
' the row's Stcut factor, into the Cost cell. The CellValueChanged handler reacts to edits of
' Stcode, Quan, Cost and Reduceitemmoney: it clamps Quan to Oldquan and to serial or lot counts,
' caps Sumcost at Oldsumcost, then calls CalcAmount and CalcTax in that order. CalcAmount derives
' Sumcost and Amount from Quan, Cost and Reduceitemmoney, and the shared flag mChkLoop must be
' False while code writes cells the handler should ignore.
Imports MySql.Data.MySqlClient
Partial Public Class Frm_apreduce
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Cost type "1" takes Stdcost from Stcodemain, "2" a weighted average, and "3" or any other
    ''' value leaves the cost at zero. A blank code leaves the grid untouched, while a zero mQuan or
    ''' Stcut writes a Cost of zero.
    ''' </summary>
    Private Sub CalcCost(ByVal mStcode As String, ByVal mQuan As Decimal, ByVal mStcosttype As String)
        If Trim(mStcode).Length = 0 Then Exit Sub

        Dim mDatestart As Date
        Dim mStremain As Decimal
        Dim mStremaincost As Decimal
        Dim mStremainsumcost As Decimal
        Dim mStcardinstock As Decimal
        Dim mStcardinsumcost As Decimal
        Dim mStcardinstocks As Decimal
        Dim mStcardincosts As Decimal
        Dim mStcardinsumcosts As Decimal
        Dim mDays1 As Date
        Dim mStcostcode As Decimal
        Dim mStcost As Decimal
        Dim mQuancal As Decimal
        Dim mQuanapreducedtl As Decimal

        Dim mSql As String = ""
        ' A connection and command of its own, so the caller's open myConn is not replaced.
        Dim myConn As Object = Nothing
        Dim myCmd As Object = Nothing
        ' OleDb takes positional "?" markers while SqlClient and MySQL take named ones; the value
        ' is always added under "@Stcode" and, as the only parameter, binds by position under
        ' OleDb.
        Dim mStcodeParam As String = If(myDatabasetype = 0, "?", "@Stcode")

        mStcostcode = 0
        ' A myDatabasetype outside 0 to 2 leaves myConn as Nothing, so the With block below throws
        ' and the catch shows the message.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2 'mysql
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString() = myStrConn
                .Open()
            End With

            mDatestart = Date.Now
            mStremain = 0
            mStremaincost = 0
            mStremainsumcost = 0
            mStcardinstock = 0
            mStcardinsumcost = 0
            mStcardinstocks = 0
            mStcardincosts = 0
            mStcardinsumcosts = 0
            mStcost = 0
            mQuancal = 0
            mQuanapreducedtl = 0

            ' The same Stcut factor both gates the lookup here and scales the final Cost written
            ' to the grid.
            mQuanapreducedtl = GridView.GetFocusedRowCellValue("Stcut")
            mQuancal = mQuan * GridView.GetFocusedRowCellValue("Stcut")
            ' mQuancal only decides whether any cost is looked up; at zero or below, mStcost stays
            ' 0 and Cost is set to 0.
            If mQuancal > 0 Then

                If mStcosttype = "1" Then
                    'เอาราคาต้นทุนบวกจัดเก็บ
                    mSql = "Select * From Stcodemain Where Stcode =" & mStcodeParam & " "
                    With myCmd
                        .CommandType() = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Stcode", mStcode)
                        ' mySqldr is not local to this method, and each reader is closed before
                        ' the next ExecuteReader because every query here reuses this one
                        ' connection.
                        mySqldr = .ExecuteReader
                    End With

                    mySqldr.Read()
                    ' The result of Read is ignored; HasRows guards the Item access, so an unknown
                    ' stock code gives a cost of 0.
                    If mySqldr.HasRows = True Then
                        mStcost = mySqldr.Item("Stdcost")
                    Else
                        mStcost = 0
                    End If
                    mySqldr.close()

                End If
                If mStcosttype = "2" Then
                    'คำนวณ

                    'หาวันที่ต้นทาง ถัดไป 1 วัน
                    mSql = "Select * From Stcodemain Where Stcode =" & mStcodeParam & " "
                    With myCmd
                        .CommandType() = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Stcode", mStcode)
                        mySqldr = .ExecuteReader
                    End With

                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        ' The receipts window below starts the day after this date; with no
                        ' Stcodemain row, mDatestart stays at today.
                        mDatestart = mySqldr.Item("Stdayprocess")
                    End If
                    mySqldr.close()

                    'หายอดยกมา

                    mSql = "Select Sum(Stremain) As ChkStremain,Sum(Stremaincost) As ChkStremaincost,Sum(Stremainsumcost) As ChkStremainsumcost "
                    mSql &= "From Stcoderemain Where Stcode =" & mStcodeParam & " "

                    With myCmd
                        .CommandType() = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Stcode", mStcode)
                        mySqldr = .ExecuteReader
                    End With

                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        ' A Sum over no matching rows still returns one row of NULLs, so each
                        ' total stays 0 unless a value is present.
                        If Not IsDBNull(mySqldr.Item("ChkStremain")) Then
                            mStremain = mySqldr.Item("ChkStremain")
                        End If
                        If Not IsDBNull(mySqldr.Item("ChkStremaincost")) Then
                            mStremaincost = mySqldr.Item("ChkStremaincost")
                        End If
                        If Not IsDBNull(mySqldr.Item("ChkStremainsumcost")) Then
                            mStremainsumcost = mySqldr.Item("ChkStremainsumcost")
                        End If

                    End If
                    mySqldr.close()

                    'หายอดนำเข้าระหว่างนี้
                    mDays1 = DateAdd(DateInterval.Day, 1, mDatestart)
                    mSql = "Select Sum(Instock) As Instocks, Sum(Incost) As Incosts, Sum(Insumcost) As Insumcosts "
                    mSql &= " From Stcard Where Stcode =" & mStcodeParam & " "
                    ' Between includes both ends, so receipts dated from the day after mDatestart
                    ' through TxtDays.DateTime are counted; the dates go in as text from SeekDate
                    ' and only Stcode is a parameter.
                    mSql &= " And Days Between " & SeekDate(mDays1) & " And " & SeekDate(TxtDays.DateTime) & " "

                    With myCmd
                        .CommandType() = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Stcode", mStcode)
                        mySqldr = .ExecuteReader
                    End With

                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If Not IsDBNull(mySqldr.Item("Instocks")) Then
                            mStcardinstocks = mySqldr.Item("Instocks")
                        End If
                        If Not IsDBNull(mySqldr.Item("Incosts")) Then
                            mStcardincosts = mySqldr.Item("Incosts")
                        End If
                        If Not IsDBNull(mySqldr.Item("Insumcosts")) Then
                            mStcardinsumcosts = mySqldr.Item("Insumcosts")
                        End If
                    End If
                    mySqldr.close()

                    ' Weighted average example: a balance of 10 units costing 1000 plus receipts
                    ' of 5 units costing 600 gives 15 units, a total cost of 1600 and an mStcost
                    ' of about 106.67; Incosts is summed but not used.
                    mStcardinstock = mStremain + mStcardinstocks
                    mStcardinsumcost = mStremainsumcost + mStcardinsumcosts

                    ' With no stock on hand the division is skipped and the cost stays 0.
                    If mStcardinstock > 0 Then
                        mStcost = mStcardinsumcost / mStcardinstock
                    End If


                End If
                'ไม่ใช้ 3
                If mStcosttype = "3" Then mStcost = 0

            End If
            ' Cost is per row unit: an mStcost of 106.67 with a Stcut of 12 writes
            ' ConV2Unit(1280.04) into the cell.
            If mStcost > 0 Then

                '*Update Grid
                GridView.SetFocusedRowCellValue(GridView.Columns!Cost, ConV2Unit(mStcost * mQuanapreducedtl))
            Else
                GridView.SetFocusedRowCellValue(GridView.Columns!Cost, 0.0)
            End If

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' Runs on success and failure alike, so the private connection is closed whether the
            ' lookups finish or throw.
            If myConn IsNot Nothing Then myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' While mChkLoop is False this handler ignores cell writes made by code; cells written while
    ''' it is True re-enter the handler for that column.
    ''' </summary>
    Private Sub GridView_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridView.CellValueChanged
        Dim mSNcode As String
        Dim mQuan As Decimal
        Dim mQuancal As Decimal
        Dim mQuanremain As Decimal
        Dim i As Integer
        Dim j As Integer
        Dim mStcalqty As Decimal
        If mChkLoop = False Then Exit Sub
        If e.Column.Name = "Stcode" Then
            mSNcode = e.Value
            If Trim(mSNcode) <> "-" Then
                ShowStcode(mSNcode)
            End If
        End If

        If e.Column.Name = "Quan" Then

            mQuanremain = 0
            mQuan = 0

            ' Rows whose Stcode is "-" skip both the cap against Oldquan and the first
            ' recalculation.
            If GridView.GetFocusedRowCellValue("Stcode") <> "-" Then
                'Sale ห้ามเกิน
                If e.Value > GridView.GetFocusedRowCellValue("Oldquan") Then
                    mChkLoop = False
                    GridView.SetFocusedRowCellValue(GridView.Columns!Quan, GridView.GetFocusedRowCellValue("Oldquan"))
                    mChkLoop = True
                    MessageBox.Show(mWarningMsg10, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If

                CalcAmount()
                CalcTax()

            End If
            ' For serial-tracked rows, Quan must equal the number of mySN rows for this Item
            ' marked Chktype "Y". A mismatch rewrites Quan with mChkLoop still on, so the handler
            ' runs again with the corrected value and finishes the work there.
            If GridView.GetFocusedRowCellValue("SNtype") = "Y" Then
                For i = 0 To myDataset.Tables("mySN").Rows.Count - 1
                    If myDataset.Tables("mySN").Rows(i).Item("Item") = GridView.GetFocusedRowCellValue("Item") And myDataset.Tables("mySN").Rows(i).Item("Chktype") = "Y" Then
                        mQuanremain = mQuanremain + 1
                    End If
                Next
                If mQuanremain <> GridView.GetFocusedRowCellValue("Quan") Then
                    GridView.SetFocusedRowCellValue(GridView.Columns!Quan, mQuanremain)
                    Exit Sub
                End If
            End If
            ' For lot rows, Quan must equal the Lotquan total in Apreducelotno for this Item; for
            ' example, lots of 2 and 3 force Quan to 5, and the re-entry then recalculates.
            If GridView.GetFocusedRowCellValue("SNtype") = "F" Then
                For j = 0 To myDsApLot.Tables("Apreducelotno").Rows.Count - 1
                    If myDsApLot.Tables("Apreducelotno").Rows(j).Item("Item") = GridView.GetFocusedRowCellValue("Item") Then
                        mQuanremain = mQuanremain + myDsApLot.Tables("Apreducelotno").Rows(j).Item("Lotquan")
                    End If
                Next
                If mQuanremain <> GridView.GetFocusedRowCellValue("Quan") Then
                    MessageBox.Show(mWarningMsg14, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    GridView.SetFocusedRowCellValue(GridView.Columns!Quan, mQuanremain)
                    Exit Sub
                End If
            End If

            ' Stquan holds the quantity in stock units; for example, a Quan of 3 with a Stcut of
            ' 12 gives 36.
            mQuancal = GridView.GetFocusedRowCellValue("Quan") * GridView.GetFocusedRowCellValue("Stcut")
            GridView.SetFocusedRowCellValue(GridView.Columns!Stquan, mQuancal)

            CalcAmount()
            CalcTax()

        End If
        If e.Column.Name = "Cost" Then

            ' Oldquan, not the edited Quan, is the divisor used when the cost is restored below.
            mStcalqty = GridView.GetFocusedRowCellValue("Oldquan")

            CalcAmount()
            CalcTax()
            If GridView.GetFocusedRowCellValue("Stcode") <> "-" Then

                ' A line's Sumcost may not exceed Oldsumcost. The cost is rolled back to
                ' Oldsumcost / Oldquan with mChkLoop off (500 over 5 gives 100), and it is left as
                ' entered when Oldquan is 0.
                If GridView.GetFocusedRowCellValue("Sumcost") > GridView.GetFocusedRowCellValue("Oldsumcost") Then
                    MessageBox.Show(mWarningMsg11, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    'ตามราคาเก่าที่กำหนดไว้เท่านั้น
                    mChkLoop = False
                    If mStcalqty > 0 Then
                        GridView.SetFocusedRowCellValue(GridView.Columns!Cost, GridView.GetFocusedRowCellValue("Oldsumcost") / mStcalqty)
                    End If
                    mChkLoop = True
                    CalcAmount()
                    CalcTax()
                    Exit Sub
                End If
            End If
        End If
        ' A changed line discount only needs the amounts and tax redone.
        If e.Column.Name = "Reduceitemmoney" Then

            CalcAmount()
            CalcTax()

        End If

    End Sub
    ''' <summary>
    ''' Reads Quan, Oldquan, Cost and Reduceitemmoney from the focused row and writes Sumcost and
    ''' Amount; in the handler, every call is followed by CalcTax.
    ''' </summary>
    Private Sub CalcAmount()
        Dim mNewQuan As Decimal
        Dim mOldQuan As Decimal
        Dim mNewCost As Decimal
        Dim mNewAmount As Decimal
        Dim mReduceitemmoney As Decimal

        mNewQuan = 0
        mOldQuan = 0
        mNewCost = 0
        mReduceitemmoney = 0
        mNewAmount = 0


        Try
            mNewQuan = GridView.GetFocusedRowCellValue("Quan")
            mOldQuan = GridView.GetFocusedRowCellValue("Oldquan")
            mNewCost = GridView.GetFocusedRowCellValue("Cost")

            ' A Quan of 0 falls back to Oldquan, so clearing the quantity still prices the full
            ' original line.
            If mNewQuan = 0 Then mNewQuan = mOldQuan

            ' Sumcost is zero for a zero or negative cost, but Amount below still uses the raw
            ' cost: a Cost of 100, a Quan of 3 and a Reduceitemmoney of 50 give a Sumcost of 300
            ' and an Amount of 250.
            If mNewCost > 0 Then
                GridView.SetFocusedRowCellValue(GridView.Columns!Sumcost, ConV2Unit(mNewCost * mNewQuan))
            Else
                GridView.SetFocusedRowCellValue(GridView.Columns!Sumcost, 0.0)
            End If

            mReduceitemmoney = GridView.GetFocusedRowCellValue("Reduceitemmoney")
            mNewAmount = mNewCost * mNewQuan - mReduceitemmoney
            GridView.SetFocusedRowCellValue(GridView.Columns!Amount, ConV2Unit(mNewAmount))

        Catch ex As Exception
            ' A cell value that cannot convert to Decimal lands here, and any cells already
            ' written keep their new values.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
End Class
