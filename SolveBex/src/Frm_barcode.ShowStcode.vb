' Fills the focused row of a DevExpress grid on the barcode form from stock records, and adds and
' removes grid rows. ShowStcode looks a scanned code up as either a stock code or an item barcode.
' It writes the description, unit, use count, quantity and a price chosen by the price-type combo.
' The use-count button opens a picker dialog, after which ShowStcount re-reads the row's unit and
' price from the per-unit count table. Both lookups build a provider-specific connection and
' command from myDatabasetype in shared form fields, and use ParamMark and AddParam so the same
' SQL runs on each provider. The flag mChkLoop is cleared while the code writes cells and restored
' afterwards.
Partial Public Class Frm_barcode
    Inherits System.Windows.Forms.Form

    Private Function ParamMark(ByVal Index As Integer) As String
        If myDatabasetype = 0 Then Return "?"
        Return "@p" & Index
    End Function
    Private Sub AddParam(ByVal Index As Integer, ByVal Value As Object)
        Dim mParam As Object = myCmd.CreateParameter()
        mParam.ParameterName = "@p" & Index
        mParam.Value = Value
        myCmd.Parameters.Add(mParam)
    End Sub
    ''' <summary>
    ''' Looks SeekCode up and, when it is found, overwrites the focused grid row; no row is added,
    ''' so the caller must first focus the row to fill. A miss leaves the row as it was.
    ''' </summary>
    Private Sub ShowStcode(ByVal SeekCode As String)
        Dim myStrSql As String

        myStrSql = ""
        mChkLoop = False
        '------------------ ไม่ต้องแก้ไข ------------------------------
        Select Case myDatabasetype
            ' Each database type gets a fresh connection and command of the matching provider;
            ' these fields are shared with ShowStcount.
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        '-------------------------------------------------------------
        Dim mResult As String
        Try
            ' ต่อฐานข้อมูล

            With myConn
                ' A connection string can only be changed on a closed connection, hence the close
                ' before assigning it.
                If .State = ConnectionState.Open Then .Close() '' เลือกปิดเพื่อป้องกันการค้างของฐานข้อมูล
                .ConnectionString = myStrConn
                .Open()
            End With

            ' ---------------- งานเพื่อเรียกดูข้อมูล -------------------------------*
            myStrSql = "Select * From View_stcode Where Stcode =" & ParamMark(0) & " Or Barcodeitem = " & ParamMark(1)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myStrSql
                .Connection = myConn
                .Parameters.Clear()
                AddParam(0, SeekCode)
                AddParam(1, SeekCode)
                mySqldr = .ExecuteReader
            End With
            '---------------------------------------------------------------------

            'แจ้งผลการทำงาน
            mySqldr.Read()
            mResult = ""
            Dim mBarcodeitem As String = ""
            ' Only the first matching row is read; HasRows reports whether the query returned
            ' anything at all.
            If mySqldr.HasRows = True Then
                mResult = CStr(mySqldr("Stcode"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Stcode"), mySqldr("Stcode"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Barcodeitem"), mySqldr("Barcodeitem"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Stdes"), mySqldr("Stdes"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Stitem"), mySqldr("Stitem"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), mySqldr("Usecount"))
                ' Every successful lookup resets the quantity to 1.
                GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), 1.0)
                ' Combo index 0 to 4 selects PriceA to PriceE, so index 2 copies PriceC; any other
                ' index leaves Price untouched.
                If ComboPricetype.SelectedIndex = 0 Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Price"), mySqldr("PriceA"))
                ElseIf ComboPricetype.SelectedIndex = 1 Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Price"), mySqldr("PriceB"))
                ElseIf ComboPricetype.SelectedIndex = 2 Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Price"), mySqldr("PriceC"))
                ElseIf ComboPricetype.SelectedIndex = 3 Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Price"), mySqldr("PriceD"))
                ElseIf ComboPricetype.SelectedIndex = 4 Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Price"), mySqldr("PriceE"))
                End If
                ' The combo's text is stored as the row's price type; ShowStcount later compares
                ' it with "A" to "E", so a later unit change reprices the row only when the combo
                ' text is one of those letters.
                GridView.SetFocusedRowCellValue(GridView.Columns("Pricetype"), CStr(ComboPricetype.Text))
                Dim mStcut As Decimal = 0
                mStcut = mySqldr("Stcut")
            End If
            mySqldr.Close() '''- ** เลือกปิดเพื่อป้องกันการค้างของฐานข้อมูล
            myConn.Close()
        Catch ex As Exception
            ' Any failure, including a connection error, is shown to the user with the mErrorMsg
            ' prefix instead of being rethrown.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        Finally
            ' Runs on success, failure and early exit, so mChkLoop always ends as True.
            mChkLoop = True
        End Try
    End Sub
    ''' <summary>
    ''' Opens the unit picker modally with the focused row's code and description, then applies the
    ''' choice read from myFormParameterStrA; a blank or space-only value changes nothing.
    ''' </summary>
    Private Sub RpUsecount_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpUsecount.ButtonClick
        Dim myForm As New Frm_seekstcount
        myForm.Location = New System.Drawing.Point(159, 101)
        myForm.TxtStcode.Text = CStr(GridView.GetFocusedRowCellValue("Stcode"))
        myForm.TxtStdes.Text = CStr(GridView.GetFocusedRowCellValue("Stdes"))
        myForm.ShowDialog(Me)
        myForm.Dispose()
        If Trim(myFormParameterStrA).Length > 0 Then
            ' ShowStcount sets mChkLoop back to True in its Finally block, which is why the flag
            ' is cleared again before writing Item.
            Call ShowStcount(myFormParameterStrA)
            mChkLoop = False
            GridView.SetFocusedRowCellValue(GridView.Columns("Item"), myFormParameterStrA)
            mChkLoop = True
        End If

    End Sub
    ''' <summary>
    ''' Re-reads unit, use count, barcode and price for the focused row's stock code from
    ''' Stcodecount. SeekCode is only tested for emptiness; the unit number actually queried comes
    ''' from myFormParameterStrA.
    ''' </summary>
    Private Sub ShowStcount(ByVal SeekCode As String)
        Dim myStrSql As String
        '------------------ ไม่ต้องแก้ไข ------------------------------
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        '-------------------------------------------------------------
        Dim mResult As String
        Dim mStcurrent As Decimal = 0
        Dim mStcode As String
        Dim mQty As Decimal = 0
        Try
            ' Exiting here still runs Finally, which sets mChkLoop to True even though it was
            ' never cleared.
            If SeekCode.Length = 0 Then Exit Sub
            mChkLoop = False
            ' ต่อฐานข้อมูล
            With myConn
                If .State = ConnectionState.Open Then .Close() '' เลือกปิดเพื่อป้องกันการค้างของฐานข้อมูล
                .ConnectionString = myStrConn
                .Open()
            End With

            ' ---------------- งานเพื่อเรียกดูข้อมูล -------------------------------*
            mResult = ""
            mStcode = GridView.GetFocusedRowCellValue("Stcode")
            myStrSql = "Select * From Stcodecount Where Stcode =" & ParamMark(0)
            myStrSql = myStrSql & " And Stitem =" & ParamMark(1)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myStrSql
                .Connection = myConn
                .Parameters.Clear()
                AddParam(0, mStcode)
                ' Val takes the leading number of the text: "3" gives 3, "2x" gives 2, and text
                ' with no leading digits gives 0.
                AddParam(1, Val(myFormParameterStrA))
                mySqldr = .ExecuteReader
            End With
            mQty = GridView.GetFocusedRowCellValue("Quan")
            '---------------------------------------------------------------------

            'แจ้งผลการทำงาน
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                GridView.SetFocusedRowCellValue(GridView.Columns("Stitem"), mySqldr("Stitem"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), mySqldr("Usecount"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Barcodeitem"), mySqldr("Barcodeitem"))
                ' The price column is chosen by the letter stored in the row's Pricetype; a blank
                ' or other value leaves Price unchanged.
                If GridView.GetFocusedRowCellValue("Pricetype") = "A" Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Price"), mySqldr("PriceA"))
                ElseIf GridView.GetFocusedRowCellValue("Pricetype") = "B" Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Price"), mySqldr("PriceB"))
                ElseIf GridView.GetFocusedRowCellValue("Pricetype") = "C" Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Price"), mySqldr("PriceC"))
                ElseIf GridView.GetFocusedRowCellValue("Pricetype") = "D" Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Price"), mySqldr("PriceD"))
                ElseIf GridView.GetFocusedRowCellValue("Pricetype") = "E" Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Price"), mySqldr("PriceE"))
                End If
            End If
            mySqldr.Close() '''- ** เลือกปิดเพื่อป้องกันการค้างของฐานข้อมูล
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        Finally
            mChkLoop = True
        End Try

    End Sub
    Private Sub BtnRemoveItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnRemoveItem.Click
        mChkLoop = False
        ' Deletion is skipped on an empty grid; otherwise the focused row is the one removed.
        If GridView.RowCount > 0 Then
            GridView.DeleteRow(GridView.FocusedRowHandle)
        End If
        mChkLoop = True
    End Sub
    Private Sub BtnAddItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAddItem.Click
        mChkLoop = False
        ' The new row becomes focused, so the following writes fill it with defaults: empty text,
        ' unit 0, quantity 1, price 0.
        GridView.AddNewRow()
        GridView.SetFocusedRowCellValue(GridView.Columns("Stcode"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Barcodeitem"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Stdes"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Stitem"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Pricetype"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), 1.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Price"), 0.0)

        ' A second row is added and deleted at once, so the net effect is the one defaulted row
        ' added above.
        GridView.AddNewRow()
        GridView.DeleteRow(GridView.FocusedRowHandle)
        mChkLoop = True
    End Sub
End Class
