' Manages the barcode form's grid of label rows. It fills prices from the View_stcode view when
' the price type changes, clears all rows, sets print quantities and builds numbered barcode rows
' from a range. Database calls pick an OleDb, SQL Server or MySQL provider from myDatabasetype and
' share the form-level myConn, myCmd and mySqldr objects. Bulk grid writes clear the shared
' mChkLoop flag so that GridView_CellValueChanged does not start its own lookups, and the flag is
' set back when the pass ends, even after an error. Grid work goes through the focused row, which
' the code moves row by row.
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Partial Public Class Frm_barcode
    Inherits System.Windows.Forms.Form

#Region "Declare Variable"

#End Region

#Region "Pricetype changed"

    ''' <summary>
    ''' Reprices every grid row from the price column that matches the chosen combo index, using one
    ''' open connection for the whole pass.
    ''' </summary>
    Private Sub ComboPricetype_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboPricetype.SelectedIndexChanged
        Dim mSql As String = ""
        Dim mCurrentRow, mI As Integer
        Dim mParam As Object

        ' Keeps GridView_CellValueChanged from starting another lookup for each cell this routine
        ' writes. It is set back to True when the pass ends.
        mChkLoop = False

        ' Value 0 selects OleDb, 1 selects SqlClient and 2 selects MySQL. The same provider choice
        ' also decides the placeholder style of the query below.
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
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mCurrentRow = 0
            ' Remembers the user's focused row so it can be restored after the loop has moved
            ' focus across every row.
            mCurrentRow = GridView.FocusedRowHandle
            GridView.MoveFirst()
            For mI = 0 To GridView.RowCount - 1
                If myDatabasetype = 0 Then
                    ' OleDb binds "?" placeholders by position, so the Stcode parameter must be
                    ' added before Usecount. The other providers match the @-names.
                    mSql = "Select * From View_stcode where Stcode = ? And Usecount = ? "
                Else
                    mSql = "Select * From View_stcode where Stcode = @Stcode And Usecount = @Usecount "
                End If
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSql
                    .Connection = myConn
                    .Parameters.Clear()
                    mParam = .CreateParameter()
                    mParam.ParameterName = "@Stcode"
                    ' Prefixing "" turns the cell value into a string, so an empty cell is sent as
                    ' "" instead of failing the conversion.
                    mParam.Value = "" & GridView.GetFocusedRowCellValue("Stcode")
                    .Parameters.Add(mParam)
                    mParam = .CreateParameter()
                    mParam.ParameterName = "@Usecount"
                    mParam.Value = "" & GridView.GetFocusedRowCellValue("Usecount")
                    .Parameters.Add(mParam)
                    mySqldr = .ExecuteReader
                End With
                ' Only the first matching record is used. If no record matches, HasRows is False
                ' and the row's price and type are left unchanged.
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    ' Index 0 to 4 maps to PriceA to PriceE. For example, index 2 copies PriceC
                    ' into Price. Any other index leaves Price alone but still writes the combo
                    ' text below.
                    If ComboPricetype.SelectedIndex = 0 Then
                        GridView.SetFocusedRowCellValue(GridView.Columns("Price"), mySqldr.Item("PriceA"))
                    ElseIf ComboPricetype.SelectedIndex = 1 Then
                        GridView.SetFocusedRowCellValue(GridView.Columns("Price"), mySqldr.Item("PriceB"))
                    ElseIf ComboPricetype.SelectedIndex = 2 Then
                        GridView.SetFocusedRowCellValue(GridView.Columns("Price"), mySqldr.Item("PriceC"))
                    ElseIf ComboPricetype.SelectedIndex = 3 Then
                        GridView.SetFocusedRowCellValue(GridView.Columns("Price"), mySqldr.Item("PriceD"))
                    ElseIf ComboPricetype.SelectedIndex = 4 Then
                        GridView.SetFocusedRowCellValue(GridView.Columns("Price"), mySqldr.Item("PriceE"))
                    End If

                    GridView.SetFocusedRowCellValue(GridView.Columns("Pricetype"), ComboPricetype.Text)

                End If

                ' The reader must be closed before the next ExecuteReader on the same connection,
                ' or the following row's query would fail.
                mySqldr.Close()
                GridView.MoveNext()
            Next
            GridView.FocusedRowHandle = mCurrentRow
            mySqldr.Close()
            myConn.Close()

            mChkLoop = True
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
            mChkLoop = True
        End Try
    End Sub
    ''' <summary>
    ''' Runs the lookups only when mChkLoop is True, so cells written by the bulk routines in this
    ''' class do not cascade into further queries.
    ''' </summary>
    Private Sub GridView_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridView.CellValueChanged

        If mChkLoop = True Then

            ' A non-blank Barcodeitem entry triggers a lookup for that code. Blank or space-only
            ' text is ignored.
            If e.Column.Name = "Barcodeitem" Then
                Dim mBarcodeItem As String = e.Value
                If Trim(mBarcodeItem).Length > 0 Then
                    ShowStcode(mBarcodeItem)
                End If
            End If
            ' When a row's price type is edited, it is repriced only if the row already carries a
            ' stock code.
            If e.Column.Name = "Pricetype" Then
                Dim mStcode As String = GridView.GetFocusedRowCellValue("Stcode")
                If Trim(mStcode).Length > 0 Then
                    ChangePricetype()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Reprices just the focused row, using the letter already in its Pricetype cell rather than
    ''' the combo selection.
    ''' </summary>
    Private Sub ChangePricetype()
        Dim mSql As String = ""
        Dim mParam As Object

        ' Clears mChkLoop because the Price write below would otherwise re-enter
        ' GridView_CellValueChanged.
        mChkLoop = False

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
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            If myDatabasetype = 0 Then
                mSql = "Select * From View_stcode where Stcode = ? And Usecount = ? "
            Else
                mSql = "Select * From View_stcode where Stcode = @Stcode And Usecount = @Usecount "
            End If
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Parameters.Clear()
                mParam = .CreateParameter()
                mParam.ParameterName = "@Stcode"
                mParam.Value = "" & GridView.GetFocusedRowCellValue("Stcode")
                .Parameters.Add(mParam)
                mParam = .CreateParameter()
                mParam.ParameterName = "@Usecount"
                mParam.Value = "" & GridView.GetFocusedRowCellValue("Usecount")
                .Parameters.Add(mParam)
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()
            If mySqldr.HasRows = True Then

                ' Letters A to E select PriceA to PriceE. Any other value, including an empty one,
                ' leaves Price unchanged.
                If GridView.GetFocusedRowCellValue("Pricetype") = "A" Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Price"), mySqldr.Item("PriceA"))
                ElseIf GridView.GetFocusedRowCellValue("Pricetype") = "B" Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Price"), mySqldr.Item("PriceB"))
                ElseIf GridView.GetFocusedRowCellValue("Pricetype") = "C" Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Price"), mySqldr.Item("PriceC"))
                ElseIf GridView.GetFocusedRowCellValue("Pricetype") = "D" Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Price"), mySqldr.Item("PriceD"))
                ElseIf GridView.GetFocusedRowCellValue("Pricetype") = "E" Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Price"), mySqldr.Item("PriceE"))
                End If


            End If

            mySqldr.Close()
            myConn.Close()
            mChkLoop = True
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
            mChkLoop = True
        End Try
    End Sub

#End Region

#Region "Remove All Barcode data in Gridview"

    ''' <summary>
    ''' Deletes grid rows while mChkLoop is False, so row changes start no lookups.
    ''' </summary>
    Private Sub BtnRemoveItemAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnRemoveItemAll.Click
        Dim mI As Integer

        mChkLoop = False
        GridView.MoveFirst()
        If GridView.RowCount > 0 Then
            For mI = 0 To GridView.RowCount - 1
                ' Each pass deletes the current selection and then steps forward, running once per
                ' row counted before the loop began.
                GridView.DeleteSelectedRows()
                GridView.MoveNext()
            Next
        End If
        mChkLoop = True
    End Sub

#End Region

#Region "Generate Barcode"

    ''' <summary>
    ''' Writes TxtQuan into the Quan column according to the chosen radio button. In range mode it
    ''' also appends one new row per number.
    ''' </summary>
    Private Sub BtnGenbarcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGenbarcode.Click
        Dim mI, mLoopCount As Integer
        Dim mNumber As Decimal
        ' Mode 1 sets the quantity on every existing row.
        If RadioButton1.Checked = True Then
            GridView.MoveFirst()
            For mI = 0 To GridView.RowCount - 1
                GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), TxtQuan.Value)
                GridView.MoveNext()
            Next
        End If

        ' Mode 2 sets the quantity on the focused row only.
        If RadioButton2.Checked = True Then
            GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), TxtQuan.Value)
        End If

        If RadioButton3.Checked = True Then
            GridView.MoveFirst()
            For mI = 0 To GridView.RowCount - 1
                GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), TxtQuan.Value)
                GridView.MoveNext()
            Next

        End If


        If RadioButton3.Checked = True Then
            Try
                Cursor.Current = Cursors.WaitCursor

                mLoopCount = 0
                ' The range is inclusive, so begin 5 and end 120 give a maximum of 115 and 116
                ' rows. If end is not greater than begin, Exit Sub leaves before adding rows, and
                ' Finally still restores the cursor.
                mLoopCount = TxtBarcodeend.Value - TxtBarcodebegin.Value
                If mLoopCount <= 0 Then Exit Sub

                ProgressBar.Maximum = mLoopCount
                ProgressBar.Minimum = 0

                ' mChkLoop is not cleared here, so each Barcodeitem written can reach
                ' GridView_CellValueChanged and its lookup.
                For mNumber = TxtBarcodebegin.Value To TxtBarcodeend.Value

                    GridView.AddNewRow()
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stcode"), "")
                    ' The barcode is the prefix text followed by the number zero-padded by
                    ' RunDigitBarcode. For example, prefix "AB" with 7 in a range ending at 120
                    ' gives "AB007".
                    GridView.SetFocusedRowCellValue(GridView.Columns("Barcodeitem"), TxtBarcodedes.Text & RunDigitBarcode(mNumber))
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stdes"), "")
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stitem"), 0.0)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Pricetype"), "")
                    GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), "")
                    GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), TxtQuan.Value)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Price"), 0.0)

                    ' Calling AddNewRow again closes the row just filled, and the fresh empty row
                    ' it opens is deleted straight away.
                    GridView.AddNewRow()
                    GridView.DeleteRow(GridView.FocusedRowHandle)
                    ' Progress counts from 0 at the first number up to the maximum at the last
                    ' one.
                    ProgressBar.Value = CInt(mNumber - TxtBarcodebegin.Value)
                Next
                ProgressBar.Value = ProgressBar.Maximum
                GridView.MoveFirst()

            Catch ex As Exception
                MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Finally
                Cursor.Current = Cursors.Default
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Rebuilds the padded text for each number from begin up to mNum and returns it when mNum is
    ''' reached. Each number is padded with zeros to the digit count of the end value.
    ''' </summary>
    Private Function RunDigitBarcode(ByVal mNum As Integer) As String
        Dim mFirstTextBarcode As String = ""
        Dim mNumber As Decimal
        Dim mYy, mXx As Integer

        For mNumber = TxtBarcodebegin.Value To TxtBarcodeend.Value
            mFirstTextBarcode = ""
            If mNumber < TxtBarcodeend.Value Then
                mYy = 0
                ' Pad length is the end value's digit count minus this number's count. For
                ' example, end 120 and number 7 gives 3 - 1 = 2 zeros, so "007".
                mYy = CStr(TxtBarcodeend.Value).Length - CStr(mNumber).Length

                For mXx = 1 To mYy
                    mFirstTextBarcode = mFirstTextBarcode & "0"
                Next

                mFirstTextBarcode = mFirstTextBarcode & mNumber
            Else
                mFirstTextBarcode = mFirstTextBarcode & mNumber
            End If
            If mNum = mNumber Then
                Return mFirstTextBarcode
            End If
        Next

        ' Reached only when mNum lies outside the range. It then returns the text built for the
        ' last number, which is the end value.
        Return mFirstTextBarcode
    End Function

#End Region

#Region "change state keypreview"

    ''' <summary>
    ''' While the grid has focus, the form stops previewing keys, so keystrokes go to the grid's
    ''' editors. Key preview is turned back on when the grid loses focus.
    ''' </summary>
    Private Sub GridView_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.GotFocus
        Me.KeyPreview = False
    End Sub

    Private Sub GridView_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.LostFocus
        Me.KeyPreview = True
    End Sub

#End Region

#Region "Select generate barcode from stcode master or user define"

    ''' <summary>
    ''' Stock-code mode disables the range inputs, resets the quantity to 1 and clears the progress
    ''' bar before calling SetStcode.
    ''' </summary>
    Private Sub RadioButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton1.Click
        TxtBarcodedes.Enabled = False
        TxtBarcodebegin.Enabled = False
        TxtBarcodeend.Enabled = False
        TxtQuan.Value = 1
        TxtQuan.Enabled = True
        ProgressBar.Value = 0
        SetStcode()
    End Sub

    ''' <summary>
    ''' Focused-row mode resets the same inputs as RadioButton1_Click but leaves the grid rows as
    ''' they are.
    ''' </summary>
    Private Sub RadioButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton2.Click
        TxtBarcodedes.Enabled = False
        TxtBarcodebegin.Enabled = False
        TxtBarcodeend.Enabled = False
        TxtQuan.Value = 1
        TxtQuan.Enabled = True
        ProgressBar.Value = 0
    End Sub

#End Region

End Class
