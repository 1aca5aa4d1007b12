' Lets the user search stock items and copy a chosen one into the barcode grid, using whichever of
' three providers myModule.myDatabasetype selects (0 OleDb, 1 SqlClient, 2 MySQL). The search
' button runs a LIKE query over View_stcode and binds the result to the search grid. Clicking a
' search result puts its barcode into the first GridView row whose Barcodeitem is empty, then
' looks the item up again to fill that row's code, description, quantity and price. The handlers
' share the form-level myConn, myCmd, myAdapter and mySqldr, create a new connection and command
' for each query, and hold mChkLoop False while they change GridView rows.
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports System.Data.SqlClient


Partial Public Class Frm_barcode
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Re-enables the manual barcode entry fields and empties GridView, resetting the progress bar
    ''' as well.
    ''' </summary>
    Private Sub RadioButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.Click
        Dim i As Integer
        Me.TxtBarcodedes.Enabled = True
        Me.TxtBarcodebegin.Enabled = True
        Me.TxtBarcodeend.Enabled = True
        Me.TxtQuan.Enabled = True

        ProgressBar.Value = 0
        mChkLoop = False
        ' The row count is read once before the loop, so it runs once for each row present at the
        ' start, deleting the selected row each pass; mChkLoop stays False until every pass is
        ' done.
        Me.GridView.MoveFirst()
        If Me.GridView.RowCount > 0 Then
            For i = 0 To Me.GridView.RowCount - 1
                Me.GridView.DeleteSelectedRows()
                Me.GridView.MoveNext()
            Next
        End If
        mChkLoop = True
    End Sub


    Private Sub BtnSeekstcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekstcode.Click
        SeekDataFHD()
    End Sub

    ''' <summary>
    ''' Runs the search typed in TxtSeekstcode and shows the matches in GridControlSeekstcode, with
    ''' a wait cursor while the query runs.
    ''' </summary>
    Private Sub SeekDataFHD()
        Cursor.Current = Cursors.WaitCursor

        Select Case myModule.myDatabasetype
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

        Dim myds As DataSet
        Dim strSQL As String = ""
        Dim prm As String = "@SeekText"
        ' OleDb takes only positional "?" markers, while SqlClient and MySQL take the named
        ' @SeekText.
        If myModule.myDatabasetype = 0 Then prm = "?"
        ' Wraps the text in wildcards, so typing ABC matches any value that contains ABC; empty
        ' text becomes "%%" and matches every row.
        Dim seekText As String = "%" & Me.TxtSeekstcode.Text & "%"

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Matches the text against Stcode, Barcodeitem or Stdes, keeps only rows with Stitem =
            ' 1 and sorts by Stcode.
            strSQL = "Select * From View_stcode Where (Stcode Like " & prm & " or Barcodeitem Like " & prm
            strSQL = strSQL & " or Stdes Like " & prm & ") And Stitem = 1 "
            strSQL = strSQL & " Order by Stcode "

            Select Case myModule.myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(strSQL, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(strSQL, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(strSQL, myConn)
            End Select
            ' The named providers bind @SeekText once for all three uses. OleDb fills its three
            ' "?" markers in order, so the same value is added two more times.
            myAdapter.SelectCommand.Parameters.AddWithValue(prm, seekText)
            If myModule.myDatabasetype = 0 Then
                myAdapter.SelectCommand.Parameters.AddWithValue(prm, seekText)
                myAdapter.SelectCommand.Parameters.AddWithValue(prm, seekText)
            End If
            myds = New DataSet
            myAdapter.Fill(myds, "View_stcode")

            ' The grid is bound straight to the filled table, so each search replaces the previous
            ' result.
            Me.GridControlSeekstcode.DataSource = myds.Tables("View_stcode")

            With myConn
                .Close()
            End With

        Catch ex As Exception
            ' On any failure the error text follows mErrorMsg and the connection is closed; the
            ' Finally block then restores the cursor in both cases.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            With myConn
                .Close()
            End With
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Fills only the first GridView row whose Barcodeitem is empty and then stops. If no row is
    ''' empty, nothing changes.
    ''' </summary>
    Private Sub GridViewSeekstcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridViewSeekstcode.Click
        Dim i As Integer
        mChkLoop = False
        For i = 0 To GridView.RowCount - 1
            If GridView.GetRowCellValue(i, Me.GridView.Columns("Barcodeitem")) = "" Then
                GridView.SetRowCellValue(i, Me.GridView.Columns("Barcodeitem"), Me.GridViewSeekstcode.GetFocusedRowCellValue(Me.GridViewSeekstcode.Columns("Barcodeitem")))
                ' A lookup runs only when the chosen barcode is not blank; a blank barcode is
                ' copied into the row and nothing more.
                If Trim(Convert.ToString(Me.GridViewSeekstcode.GetFocusedRowCellValue(Me.GridViewSeekstcode.Columns("Barcodeitem")))).Length > 0 Then
                    ShowStcodeseek(CStr(Me.GridViewSeekstcode.GetFocusedRowCellValue(Me.GridViewSeekstcode.Columns("Barcodeitem"))), i)
                End If
                Exit For
            End If
        Next i
        ' Sets the flag back to True even when ShowStcodeseek failed and left it False.
        mChkLoop = True
    End Sub

    ''' <summary>
    ''' Fills row n of GridView from the View_stcode record whose Stcode or Barcodeitem equals
    ''' SeekCode.
    ''' </summary>
    Private Sub ShowStcodeseek(ByVal SeekCode As String, ByVal n As Integer)
        Dim strSQL As String = ""
        mChkLoop = False
        Select Case myModule.myDatabasetype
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
        Dim prm As String = "@SeekCode"
        If myModule.myDatabasetype = 0 Then prm = "?"
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            strSQL = "Select * From View_stcode Where Stcode =" & prm & " Or Barcodeitem = " & prm
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSQL
                .Parameters.AddWithValue(prm, SeekCode)
                ' OleDb binds its two "?" markers by position, so the value is added twice; the
                ' named providers bind @SeekCode once for both comparisons.
                If myModule.myDatabasetype = 0 Then .Parameters.AddWithValue(prm, SeekCode)
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ' Only the first matching record is read. HasRows guards the field reads, so a missing
            ' code leaves the row as it was.
            mySqldr.Read()
            Dim Stcode As String = ""
            Dim Items As String = ""

            If mySqldr.HasRows = True Then
                Stcode = mySqldr("Stcode")
                Me.GridView.SetRowCellValue(n, Me.GridView.Columns("Stcode"), mySqldr("Stcode"))
                Me.GridView.SetRowCellValue(n, Me.GridView.Columns("Barcodeitem"), mySqldr("Barcodeitem"))
                Me.GridView.SetRowCellValue(n, Me.GridView.Columns("Stdes"), mySqldr("Stdes"))
                Me.GridView.SetRowCellValue(n, Me.GridView.Columns("Stitem"), mySqldr("Stitem"))
                Me.GridView.SetRowCellValue(n, Me.GridView.Columns("Usecount"), mySqldr("Usecount"))
                ' A newly filled row always starts with a quantity of 1.
                Me.GridView.SetRowCellValue(n, Me.GridView.Columns("Quan"), 1.0)

                ' Combo indexes 0 to 4 pick PriceA to PriceE; for example, index 2 copies PriceC.
                ' Any other index leaves Price unchanged, but Pricetype still gets the combo text.
                If Me.ComboPricetype.SelectedIndex = 0 Then
                    Me.GridView.SetRowCellValue(n, Me.GridView.Columns("Price"), mySqldr("PriceA"))
                ElseIf Me.ComboPricetype.SelectedIndex = 1 Then
                    Me.GridView.SetRowCellValue(n, Me.GridView.Columns("Price"), mySqldr("PriceB"))
                ElseIf Me.ComboPricetype.SelectedIndex = 2 Then
                    Me.GridView.SetRowCellValue(n, Me.GridView.Columns("Price"), mySqldr("PriceC"))
                ElseIf Me.ComboPricetype.SelectedIndex = 3 Then
                    Me.GridView.SetRowCellValue(n, Me.GridView.Columns("Price"), mySqldr("PriceD"))
                ElseIf Me.ComboPricetype.SelectedIndex = 4 Then
                    Me.GridView.SetRowCellValue(n, Me.GridView.Columns("Price"), mySqldr("PriceE"))
                End If
                Me.GridView.SetRowCellValue(n, Me.GridView.Columns("Pricetype"), Me.ComboPricetype.Text)

                Dim stcu As Decimal = 0
                stcu = mySqldr("Stcut")

            End If

            ' The reader is closed before its connection. mChkLoop is set back to True only on
            ' this success path.
            mySqldr.Close()
            myConn.Close()
            mChkLoop = True
        Catch ex As Exception
            ' If an error occurs, the message is shown and the connection closed, but mChkLoop
            ' stays False until the caller resets it.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    Private Sub BtnCleartext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCleartext.Click
        Me.TxtSeekstcode.Text = ""
    End Sub

End Class
