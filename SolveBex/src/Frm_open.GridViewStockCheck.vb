' Handles edits to stock lines in the form's grid, recalculating quantities and amounts and
' checking stock on hand before a line is kept. Editing Stcode loads the item, editing Quan or
' Cost recalculates the row, and the function keys run the form's save, delete, print and close
' actions. Edits to Quan and Cost are corrected against the lot table myDsOpenLot or the serial
' table myDsOpenSN. The shared flag mChkLoop is cleared around programmatic cell writes so this
' handler ignores its own changes. A quantity edit runs in order: serial check, Stquan,
' CalcAmount, then CheckQuanInStock against the database.
Imports MySql.Data.MySqlClient
Partial Public Class Frm_open
    Inherits System.Windows.Forms.Form

    Private Sub GridView_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridView.CellValueChanged
        Dim mStcode As String
        Dim mStquan As Decimal

        ' When mChkLoop is False, the change came from this code's own SetFocusedRowCellValue
        ' calls and is ignored, which keeps the handler from recursing.
        If mChkLoop = True Then
            If e.Column.Name = "Stcode" Then
                mStcode = CStr(e.Value) ' เก็บค่า stcode
                ' A code of "-" is not looked up.
                If Trim(mStcode) <> "-" Then
                    ShowStcode((mStcode), 1)
                End If
            End If

            If e.Column.Name = "Quan" Then
                ' For lot-tracked lines (SNtype "F"), the quantity cannot be typed in. It is reset
                ' to the sum of Lotquan over the Openlotno rows whose Item matches this row.
                If GridView.GetFocusedRowCellValue("SNtype") = "F" Then
                    Dim mLotlot As Decimal = 0
                    For mRow As Integer = 0 To myDsOpenLot.Tables("Openlotno").Rows.Count - 1
                        If GridView.GetFocusedRowCellValue("Item") = myDsOpenLot.Tables("Openlotno").Rows(mRow)("Item") Then
                            mLotlot = mLotlot + myDsOpenLot.Tables("Openlotno").Rows(mRow)("Lotquan")
                        End If
                    Next

                    MessageBox.Show(mWarningMsg13, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                    ' The flag is cleared so that writing Quan back does not run this handler
                    ' again.
                    mChkLoop = False
                    With GridView
                        .SetFocusedRowCellValue(.Columns("Quan"), mLotlot)
                    End With
                    mChkLoop = True

                    Return
                End If

                Dim mChkSN, mRemain As Decimal

                mChkSN = 0
                mRemain = 0
                ' For serial-tracked lines (SNtype "Y"), Quan must equal the number of mySN rows
                ' for this Item.
                If GridView.GetFocusedRowCellValue("SNtype") = "Y" Then
                    For mRow As Integer = 0 To myDsOpenSN.Tables("mySN").Rows.Count - 1
                        If myDsOpenSN.Tables("mySN").Rows(mRow)("Item") = GridView.GetFocusedRowCellValue("Item") Then
                            mChkSN = mChkSN + 1
                        End If
                    Next

                    If mChkSN <> GridView.GetFocusedRowCellValue("Quan") Then
                        MessageBox.Show(mWarningMsg5, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        ' mChkLoop stays True here, so writing the serial count back goes through
                        ' this handler again. That pass then finds the counts equal and goes on to
                        ' compute Stquan.
                        With GridView
                            .SetFocusedRowCellValue(.Columns("Quan"), mChkSN)
                        End With
                        Return
                    End If

                End If

                ' Stquan is the entered quantity times the Stcut factor. For example, Quan 3 with
                ' Stcut 12 gives Stquan 36, and that converted figure is what gets checked against
                ' stock.
                mStquan = e.Value * GridView.GetFocusedRowCellValue("Stcut")
                With GridView
                    .SetFocusedRowCellValue(.Columns("Stquan"), mStquan)
                End With

                ' CalcAmount must run before the stock check, because a failed check clears the
                ' row and recalculates the totals itself.
                CalcAmount()
                CheckQuanInStock(mStquan)

            End If


            If e.Column.Name = "Cost" Then
                ' Editing the cost of a lot-tracked line is refused. Quantity and cost are rebuilt
                ' from the lot rows instead.
                If GridView.GetFocusedRowCellValue("SNtype") = "F" Then

                    Dim mQuanF As Decimal = 0
                    Dim mAmountF As Decimal = 0
                    For mRow As Integer = 0 To myDsOpenLot.Tables("Openlotno").Rows.Count - 1
                        If GridView.GetFocusedRowCellValue("Item") = myDsOpenLot.Tables("Openlotno").Rows(mRow)("Item") Then
                            mQuanF = mQuanF + myDsOpenLot.Tables("Openlotno").Rows(mRow)("Lotquan")
                            mAmountF = mAmountF + myDsOpenLot.Tables("Openlotno").Rows(mRow)("Lotsumcost")
                        End If
                    Next

                    MessageBox.Show(mWarningMsg13, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                    mChkLoop = False
                    With GridView
                        .SetFocusedRowCellValue(.Columns("Quan"), mQuanF)
                        If mQuanF > 0 Then
                            ' Cost becomes the average lot cost. For example, lots of 2 units
                            ' (Lotsumcost 100) and 3 units (Lotsumcost 170) give Quan 5, Cost 54
                            ' and Sumcost 270. The else branch avoids dividing by zero when no
                            ' lots match.
                            .SetFocusedRowCellValue(.Columns("Cost"), Math.Round(mAmountF / mQuanF, 2))
                            .SetFocusedRowCellValue(.Columns("Sumcost"), mAmountF)
                            .SetFocusedRowCellValue(.Columns("Amount"), mAmountF)

                        Else
                            .SetFocusedRowCellValue(.Columns("Cost"), 0)
                            .SetFocusedRowCellValue(.Columns("Sumcost"), 0)
                            .SetFocusedRowCellValue(.Columns("Amount"), 0)
                        End If
                        .SetFocusedRowCellValue(.Columns("Stquan"), mQuanF * .GetFocusedRowCellValue("Stcut"))
                        ' The footer summary is refreshed before its value is copied into
                        ' TxtTotalamount, so the textbox does not show the old total.
                        .UpdateTotalSummary()
                    End With
                    TxtTotalamount.Value = Amount.SummaryItem.SummaryValue
                    mChkLoop = True

                    Return

                End If

                CalcAmount()

            End If
        End If
    End Sub

    ''' <summary>
    ''' Checks whether the focused row's Stquan is covered by stock on hand. The check is skipped
    ''' unless the item's Stminus flag in Stcodemain is "N". If stock falls short, the row is wiped.
    ''' </summary>
    Private Sub CheckQuanInStock(ByVal mStquan As Decimal)
        Dim myStrSql As String = ""
        Dim mStminus As String
        Dim mQuanMain, mQuanSub As Decimal

        Try
            ' The shared connection is closed if it is open and then reopened, so the connection
            ' string is reset on every call. The Finally block closes it again on every exit,
            ' early returns included.
            With myModule.myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' If no Stcodemain row is found, mStminus keeps the default "Y" and the check is
            ' skipped.
            mStminus = "Y"
            myStrSql = "Select * From Stcodemain Where Stcode = @Stcode "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myStrSql
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Stcode", GridView.GetFocusedRowCellValue("Stcode"))
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mStminus = mySqldr.Item("Stminus")
            End If
            mySqldr.Close()

            If mStminus = "Y" Then
                Return
            End If

            myStrSql = "Select Sum(Stremain) As ChkStremain From Stcoderemain Where Stcode = @Stcode "
            ' Serial-tracked items are summed across all locations. Other items are summed only
            ' for the row's Locationcode. The parameter is always added, even when the SQL does
            ' not use it.
            If GridView.GetFocusedRowCellValue("SNtype") <> "Y" Then
                myStrSql = myStrSql & " And Locationcode = @Locationcode "
            End If

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myStrSql
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Stcode", GridView.GetFocusedRowCellValue("Stcode"))
                .Parameters.AddWithValue("@Locationcode", GridView.GetFocusedRowCellValue("Locationcode"))
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()

            ' SUM returns one row even when nothing matches, but its value is NULL then. The
            ' IsDBNull test keeps the total at 0 in that case.
            mQuanMain = 0
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("ChkStremain")) Then
                    mQuanMain = mySqldr.Item("ChkStremain")
                End If
            End If

            mySqldr.Close()

            ' Available stock is the Stcoderemain total plus the net Instock minus Outstock from
            ' Stcard.
            myStrSql = "Select Sum(Instock-Outstock) As Remain From Stcard Where Stcode = @Stcode "
            If GridView.GetFocusedRowCellValue("SNtype") <> "Y" Then
                myStrSql = myStrSql & " And Locationcode = @Locationcode "
            End If

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myStrSql
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Stcode", GridView.GetFocusedRowCellValue("Stcode"))
                .Parameters.AddWithValue("@Locationcode", GridView.GetFocusedRowCellValue("Locationcode"))
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()

            mQuanSub = 0
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("Remain")) Then
                    mQuanSub = mySqldr.Item("Remain")
                End If
            End If

            mySqldr.Close()

            If mStminus = "N" Then
                ' For example, a remain of 10 plus a card balance of 4, against a request of 20,
                ' gives -6, so the line is rejected.
                If (mQuanMain + mQuanSub - mStquan) < 0 Then
                    MessageBox.Show(mWarningMsg7, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                    ' The row's fields are reset to defaults with the flag cleared, so none of
                    ' these writes triggers the quantity or code logic.
                    mChkLoop = False
                    With GridView
                        .SetFocusedRowCellValue(.Columns("Stcode"), "") ' ล้างค่าใน gridview
                        .SetFocusedRowCellValue(.Columns("Stdes"), "") ' ล้างค่าใน gridview
                        .SetFocusedRowCellValue(.Columns("Stgroupcode"), "") ' ล้างค่าใน gridview
                        .SetFocusedRowCellValue(.Columns("Stitem"), 0.0) ' ล้างค่าใน gridview
                        .SetFocusedRowCellValue(.Columns("Usecount"), "") ' ล้างค่าใน gridview
                        .SetFocusedRowCellValue(.Columns("Stcut"), 0.0)
                        .SetFocusedRowCellValue(.Columns("Locationcode"), "")
                        .SetFocusedRowCellValue(.Columns("Cuttype"), "Y")
                        .SetFocusedRowCellValue(.Columns("Costtype"), "1")
                        .SetFocusedRowCellValue(.Columns("Stminus"), "Y") ' ล้างค่าใน gridview
                        .SetFocusedRowCellValue(.Columns("SNtype"), "1") ' ล้างค่าใน gridview
                        .SetFocusedRowCellValue(.Columns("SNshow"), "") ' ล้างค่าใน gridview
                        .SetFocusedRowCellValue(.Columns("Quan"), 0.0)
                        .SetFocusedRowCellValue(.Columns("Stquan"), 0.0)
                        .SetFocusedRowCellValue(.Columns("Cost"), 0.0)
                        .SetFocusedRowCellValue(.Columns("Sumcost"), 0.0)
                        .SetFocusedRowCellValue(.Columns("Amount"), 0.0) ' ล้างค่าใน gridview
                        If GridView.RowCount = 0 Then
                            TxtTotalamount.Value = 0
                        Else
                            CalcAmount()
                        End If

                    End With

                    mChkLoop = True
                    GridView.Focus()
                    Return
                End If

            End If

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            myConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Sets Sumcost and Amount of the focused row to Quan times Cost, rounded to 2 decimals, then
    ''' copies the grid's Amount footer total into TxtTotalamount. Math.Round on Decimal rounds
    ''' midpoints to even, so Quan 3 and Cost 12.345 give 37.035, which becomes 37.04.
    ''' </summary>
    Private Sub CalcAmount()
        Dim mStquan, mStcost, mStamount As Decimal

        mStquan = 0
        mStcost = 0
        mStamount = 0

        Try
            ' A null or non-numeric cell makes the conversion throw. The Catch then shows the
            ' error and leaves the row's amounts unchanged.
            mStquan = GridView.GetFocusedRowCellValue("Quan")
            mStcost = GridView.GetFocusedRowCellValue("Cost")
            mStamount = mStcost * mStquan

            With GridView
                .SetFocusedRowCellValue(.Columns("Sumcost"), Math.Round(mStamount, 2))
                .SetFocusedRowCellValue(.Columns("Amount"), Math.Round(mStamount, 2))
            End With

            GridView.UpdateTotalSummary()
            TxtTotalamount.Value = Amount.SummaryItem.SummaryValue

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub GridView_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.GotFocus
        ' While the grid has focus, KeyPreview is off, so the form does not receive keys before
        ' the grid. LostFocus turns it back on.
        Me.KeyPreview = False
    End Sub

    Private Sub GridView_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.LostFocus
        Me.KeyPreview = True
    End Sub

    Private Sub GridView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView.KeyDown
        ' กดปุ่ม F2 
        If e.KeyCode = Keys.F2 Then
            ' The function keys below call the form's actions straight from the grid, since the
            ' form does not preview keys while the grid is focused.
            SaveData()
        End If

        'กดปุ่ม F3 เพื่อลบข้อมูล
        If e.KeyCode = Keys.F3 Then
            DeleteData()
        End If

        'กดปุ่ม F4 ล้างข้อมูลทั้งหมด
        If e.KeyCode = Keys.F4 Then
            ClearText()
        End If

        'กดปุ่ม F5 เพื่อพิมพ์
        If e.KeyCode = Keys.F5 Then
            PrintData("P")
        End If

        'กดปุ่ม F6 เพื่อดูแบบฟอร์ม  
        If e.KeyCode = Keys.F6 Then
            PrintData("D")
        End If

        'กดปุ่ม F9 ปิดฟอร์ม
        If e.KeyCode = Keys.F9 Then
            Me.Close()
        End If

        'กดปุ่ม F12 แก้ไข/เรียกดู
        If e.KeyCode = Keys.F12 Then
            Me.Text = myModule.SwitchMode(Me.Text)
        End If

        ' Ctrl+L opens the language dialog, except when myVersion is "SS". The form's name is
        ' passed to the dialog through myFormParameterStrA.
        If e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim f As New Frm_language
                ' With the "ORG" size setting, the dialog is placed at the stored screen
                ' coordinates. With "FHD" it is centred on the screen.
                If myFormSize = "ORG" Then
                    f.Location = New Point(myScreenX, myScreenY)
                End If

                If myFormSize = "FHD" Then
                    f.StartPosition = FormStartPosition.CenterScreen
                End If

                f.ShowDialog()
                f.Dispose()
            End If
        End If
    End Sub

    Private Sub BtnRundoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRundoc.Click
        ' The form is switched to Add mode and mChkrundoc is set before Rundoc runs, so that
        ' Rundoc sees both.
        Me.Text = myModule.SetMode(mFormtext, "Add")
        mChkrundoc = "Y"
        Rundoc()
    End Sub
End Class
