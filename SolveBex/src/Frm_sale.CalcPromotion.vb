' Works out the promotion discount for the bill in the sale form and keeps the tax figure in step
' with it. The two lookup buttons open modal search forms, which hand the chosen code back through
' the shared myFormParameterStrA. Leaving the deposit box runs CalcPromotion and then CalcTax.
' Clearing the promotion code sets the discount to zero and runs only CalcTax. CalcPromotion reads
' the promotion's rows from View_proreduce through whichever database kind myDatabasetype selects.
' It applies rule type R1, R2 or R3 and writes the result to TxtTotalpromotion.
Imports VB = Microsoft.VisualBasic
Imports MySql.Data.MySqlClient
Imports System.Data
Partial Public Class Frm_sale
    Inherits System.Windows.Forms.Form

    Private Sub BtnPromotioncode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPromotioncode.Click
        Dim myFrm As New Frm_seekpromotionreduce
        ' With myFormSize "ORG" the dialog opens at the stored screen coordinates, and with "FHD"
        ' it is centred. Any other value keeps the dialog's own start position.
        If myFormSize = "ORG" Then myFrm.Location = New Point(myScreenX, myScreenY)
        If myFormSize = "FHD" Then myFrm.StartPosition = FormStartPosition.CenterScreen
        myFrm.ShowDialog(Me)
        myFrm.Dispose()
        ' An empty or blank return clears the promotion box, unlike the person-code lookup below,
        ' which keeps the old code when nothing comes back.
        If Trim(myFormParameterStrA).Length > 0 Then TxtPromotioncode.Text = myFormParameterStrA Else TxtPromotioncode.Text = ""
    End Sub

    Private Sub BtnSeekPersoncode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekPersoncode.Click
        Dim myFrm As New Frm_seekpersoncode
        If myFormSize = "ORG" Then myFrm.Location = New Point(myScreenX, myScreenY)
        If myFormSize = "FHD" Then myFrm.StartPosition = FormStartPosition.CenterScreen
        myFrm.ShowDialog(Me)
        myFrm.Dispose()
        ' The box changes only when the dialog returned a non-blank code, so the previous person
        ' code survives a cancel.
        If Trim(myFormParameterStrA).Length > 0 Then TxtPersoncode.Text = myFormParameterStrA
    End Sub

    Private Sub TxtTotaldeposit_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtTotaldeposit.Leave
        ' The promotion is recalculated before tax so that CalcTax sees the new discount.
        CalcPromotion(TxtPromotioncode.Text)
        CalcTax()
    End Sub

    Private Sub TxtPromotioncode_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtPromotioncode.Leave
        ' Only a cleared code is handled here. A typed code takes effect when the deposit box is
        ' left.
        If Trim(TxtPromotioncode.Text).Length = 0 Then
            TxtTotalpromotion.Value = 0
            CalcTax()
        End If
    End Sub

    ''' <summary>
    ''' Sets TxtTotalpromotion from the given code and the current grid rows. The connection goes
    ''' into the shared myConn field and is closed in Finally on every path, including the early
    ''' exits inside Try.
    ''' </summary>
    Private Sub CalcPromotion(ByVal mPromotioncode As String)
        Dim mSql As String
        Dim mProcalc, mProreduceby As String
        Dim mProtype As String
        Dim mProvalue, mQuan As Decimal
        Dim mProreduce As Decimal
        Dim mDr As OleDb.OleDbDataReader
        Dim mDr1 As SqlClient.SqlDataReader
        Dim mDr2 As MySqlDataReader
        Dim i, amt1, amt2, j, max, max1, i1 As Integer
        Dim myCalc, myCalc1, totalpromotion As Decimal

        ' Resetting first means that each early exit and each unmet threshold leaves a discount of
        ' zero.
        TxtTotalpromotion.Value = 0
        ' โปรโมชั่น
        If Trim(mPromotioncode).Length = 0 Then Exit Sub
        If GridView.RowCount = 0 Then Exit Sub

        ' Refreshes the grid footer summaries, so the Amount and Quan totals read next match the
        ' current rows.
        GridView.UpdateTotalSummary()
        TxtTotalamount.Value = Amount.SummaryItem.SummaryValue
        mQuan = Quan.SummaryItem.SummaryValue

        ' myDatabasetype picks the provider: 0 is OleDb, 1 is SQL Server and 2 is MySQL. Any other
        ' value creates no new objects.
        Select Case myDatabasetype
            Case 0 : myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1 : myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2 : myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        mSql = ""
        mProtype = ""
        mProcalc = ""
        mProvalue = 0
        mProreduceby = ""
        mProreduce = 0
        Try
            With myConn
                ' A connection left open is closed first so that its connection string can be set
                ' again.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn : .Open()
            End With

            mSql = "Select * From View_proreduce Where Promotioncode=@Promotioncode Order By Procode"
            Select Case myDatabasetype
                Case 0 : myAdapter = New OleDb.OleDbDataAdapter
                    ' OleDb takes positional "?" placeholders, so the named marker is swapped out
                    ' of the SQL. The parameter is still added under its name and is bound by
                    ' position.
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(Replace(mSql, "@Promotioncode", "?"), myConn)
                    myAdapter.SelectCommand.Parameters.AddWithValue("@Promotioncode", mPromotioncode)
                Case 1 : myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    myAdapter.SelectCommand.Parameters.AddWithValue("@Promotioncode", mPromotioncode)
                Case 2 : myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mSql, myConn)
                    myAdapter.SelectCommand.Parameters.AddWithValue("@Promotioncode", mPromotioncode)
            End Select

            Dim myDs As New DataSet
            myAdapter.Fill(myDs, "View_proreduce")
            If myDs.Tables("View_proreduce").Rows.Count = 0 Then
                TxtTotalpromotion.Value = 0
                Exit Sub
            End If

            ' The first row, which is the lowest Procode, supplies the settings. R1 uses only this
            ' row, while R2 and R3 reread the settings for each row.
            mProtype = myDs.Tables("View_proreduce").Rows(0)!Protype
            mProcalc = myDs.Tables("View_proreduce").Rows(0)!Procalc
            mProvalue = myDs.Tables("View_proreduce").Rows(0)!Provalue
            mProreduceby = myDs.Tables("View_proreduce").Rows(0)!Proreduceby
            mProreduce = myDs.Tables("View_proreduce").Rows(0)!Proreduce
            ' R1 works on the whole bill. Procalc "1" tests the bill amount against Provalue, and
            ' "2" tests the total quantity. Proreduceby "1" takes Proreduce percent of the amount.
            ' Any other value gives Proreduce for each whole multiple of Provalue. For example, an
            ' amount of 2500 with Provalue 1000 and Proreduce 50 gives Int(2.5)=2, so the discount
            ' is 100. As a percentage of 5, the same amount gives 125.
            If mProtype = "R1" Then
                If mProcalc = "1" Then
                    If TxtTotalamount.Value >= mProvalue Then
                        If mProreduceby = "1" Then
                            TxtTotalpromotion.Value = TxtTotalamount.Value * mProreduce / 100
                        Else
                            i = 0
                            i = Int(TxtTotalamount.Value / mProvalue)
                            TxtTotalpromotion.Value = i * mProreduce
                        End If
                    End If
                End If
                If mProcalc = "2" Then
                    ' Quan
                    If mQuan >= mProvalue Then
                        If mProreduceby = "1" Then
                            ' Even under the quantity test, the percentage is taken of the amount
                            ' and not of the quantity.
                            TxtTotalpromotion.Value = TxtTotalamount.Value * mProreduce / 100
                        Else
                            j = 0
                            j = Int(mQuan / mProvalue)
                            TxtTotalpromotion.Value = j * mProreduce
                        End If
                    End If
                End If
            End If

            ' R2 handles each promotion row separately. For each row it walks the whole grid by
            ' moving the focus from the first row. It sums Amount and Quan over the rows whose
            ' Stgroupcode equals that row's Procode. It then applies that row's own Procalc and
            ' Proreduceby rule, and adds the result to a running total.
            If mProtype = "R2" Then
                ' เฉพาะรายการ Atomatic
                max = GridView.FocusedRowHandle    ' จำตำแหน่งเดิมของทุก record เพื่อใช้เป็นส่วนลดสิ้นบิล
                totalpromotion = 0
                myCalc = 0
                myCalc1 = 0
                For i = 0 To myDs.Tables("View_proreduce").Rows.Count - 1
                    myCalc = 0
                    myCalc1 = 0
                    ' Each promotion row needs a fresh pass, so the focus goes back to the top.
                    ' Because the focus moves, the saved handle is restored after the loop.
                    GridView.MoveFirst()
                    For j = 0 To GridView.RowCount - 1
                        If myDs.Tables("View_proreduce").Rows(i)!Procode = GridView.GetFocusedRowCellValue(GridView.Columns("Stgroupcode")) Then
                            myCalc = myCalc + GridView.GetFocusedRowCellValue(GridView.Columns("Amount"))
                            myCalc1 = myCalc1 + GridView.GetFocusedRowCellValue(GridView.Columns("Quan"))
                        End If
                        GridView.MoveNext()
                    Next
                    mProcalc = myDs.Tables("View_proreduce").Rows(i)!Procalc
                    mProvalue = myDs.Tables("View_proreduce").Rows(i)!Provalue
                    mProreduceby = myDs.Tables("View_proreduce").Rows(i)!Proreduceby
                    mProreduce = myDs.Tables("View_proreduce").Rows(i)!Proreduce
                    If mProcalc = "1" Then
                        If myCalc >= mProvalue Then
                            If mProreduceby = "1" Then
                                totalpromotion = totalpromotion + (myCalc * mProreduce / 100)
                            Else
                                amt1 = 0
                                ' Int truncates, so 2500 against a Provalue of 1000 counts 2
                                ' steps, and a group below Provalue adds nothing.
                                amt1 = Int(myCalc / mProvalue)
                                totalpromotion = totalpromotion + (amt1 * mProreduce)
                            End If
                        End If
                    End If
                    If mProcalc = "2" Then
                        If myCalc1 >= mProvalue Then
                            If mProreduceby = "1" Then
                                ' As in R1, the percentage uses the matched amount even when the
                                ' threshold is on quantity.
                                totalpromotion = totalpromotion + (myCalc * mProreduce / 100)
                            Else
                                amt2 = 0
                                amt2 = Int(myCalc1 / mProvalue)
                                totalpromotion = totalpromotion + (amt2 * mProreduce)
                            End If
                        End If
                    End If
                Next
                ' The total is written only after every promotion row has been processed.
                TxtTotalpromotion.Value = totalpromotion
                GridView.FocusedRowHandle = max
            End If

            ' R3 follows the same steps as R2, but it matches Procode against each grid row's
            ' Stcode column instead of Stgroupcode.
            If mProtype = "R3" Then
                ' เฉพาะรายการ ไม่ขายตอนกดสี
                max1 = GridView.FocusedRowHandle    ' จำตำแหน่งเดิมของทุก record เพื่อใช้เป็นส่วนลดสิ้นบิล
                totalpromotion = 0
                myCalc = 0
                myCalc1 = 0
                For i1 = 0 To myDs.Tables("View_proreduce").Rows.Count - 1
                    myCalc = 0
                    myCalc1 = 0
                    GridView.MoveFirst()
                    For j = 0 To GridView.RowCount - 1
                        If myDs.Tables("View_proreduce").Rows(i1)!Procode = GridView.GetFocusedRowCellValue(GridView.Columns("Stcode")) Then
                            myCalc = myCalc + GridView.GetFocusedRowCellValue(GridView.Columns("Amount"))
                            myCalc1 = myCalc1 + GridView.GetFocusedRowCellValue(GridView.Columns("Quan"))
                        End If
                        GridView.MoveNext()
                    Next
                    mProcalc = myDs.Tables("View_proreduce").Rows(i1)!Procalc
                    mProvalue = myDs.Tables("View_proreduce").Rows(i1)!Provalue
                    mProreduceby = myDs.Tables("View_proreduce").Rows(i1)!Proreduceby
                    mProreduce = myDs.Tables("View_proreduce").Rows(i1)!Proreduce
                    If mProcalc = "1" Then
                        If myCalc >= mProvalue Then
                            If mProreduceby = "1" Then
                                totalpromotion = totalpromotion + (myCalc * mProreduce / 100)
                            Else
                                amt1 = 0
                                amt1 = Int(myCalc / mProvalue)
                                totalpromotion = totalpromotion + (amt1 * mProreduce)
                            End If
                        End If
                    End If
                    If mProcalc = "2" Then
                        If myCalc1 >= mProvalue Then
                            If mProreduceby = "1" Then
                                ' The percentage is again taken of the matched amount, myCalc, and
                                ' not the matched quantity.
                                totalpromotion = totalpromotion + (myCalc * mProreduce / 100)
                            Else
                                amt2 = 0
                                amt2 = Int(myCalc1 / mProvalue)
                                totalpromotion = totalpromotion + (amt2 * mProreduce)
                            End If
                        End If
                    End If
                Next
                TxtTotalpromotion.Value = totalpromotion
                ' Restores the row the user had focused before the scan moved it.
                GridView.FocusedRowHandle = max1
            End If

            myConn.Close()
            Exit Sub
        Catch ex As Exception
            ' The cursor goes back to the default before the warning appears. The discount keeps
            ' whatever value was last written, which is zero at the least.
            Windows.Forms.Cursor.Current = Cursors.Default
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            myConn.Close()
        End Try
    End Sub

End Class
