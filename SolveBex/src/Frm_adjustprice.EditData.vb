' Writes adjusted prices from the grid back to the Stcodecount table and handles the form's grid
' shortcuts, focus and option controls. EditData confirms with the user, opens a connection for
' whichever of three providers myDatabasetype selects, and walks the grid by moving its focused
' row. For each row with a stock code it runs one parameterised UPDATE inside a single
' transaction, so the batch commits or rolls back as a whole. The price type in ComboPricetype
' picks the columns written, and SqlParam builds placeholders in the style each provider expects.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports DevExpress.Utils
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views

Partial Public Class Frm_adjustprice
    Inherits System.Windows.Forms.Form

#Region ""
    Private Function SqlParam(ByVal name As String) As String
        If myDatabasetype = 0 Then Return "?"
        Return "@" & name
    End Function

    ''' <summary>
    ''' Saves every grid row's adjusted prices in one transaction, then clears the form on success;
    ''' on any error it shows the message and rolls back.
    ''' </summary>
    Private Sub EditData()
        ProgressBar.Value = 0
        If (GridView.RowCount = 0) Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If (MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No) Then
            Exit Sub
        End If
        ' Connection, command and type objects are rebuilt for the chosen provider on every save;
        ' only values 0 to 2 are handled here.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
                myDbType = New OleDb.OleDbType
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
                myDbType = New SqlDbType
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
                myDbType = New MySql.Data.MySqlClient.MySqlDbType
        End Select
        Dim myStrSql As String = ""
        ' The bar runs from 0 to RowCount-1 because it is set to the loop index, e.g. 3 rows give
        ' Maximum 2 and values 0, 1, 2.
        ProgressBar.Maximum = GridView.RowCount - 1
        Try
            With myConn
                ' Closes a connection left open so the connection string can be reassigned before
                ' opening.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' One transaction covers all row updates, so a failure part way through leaves no row
            ' changed once the rollback runs.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            ' Rows are read through the focused row, so the loop starts at the first row and
            ' advances with MoveNext; the index itself only drives the progress bar.
            GridView.MoveFirst()
            For intI As Integer = 0 To GridView.RowCount - 1
                ' Rows without a stock code are skipped but still advanced past, so the focus and
                ' the index stay in step.
                If Trim(GridView.GetFocusedRowCellValue("Stcode")).Length > 0 Then
                    ' Index 0 writes all five prices; indexes 1 to 5 each write just one column, A
                    ' to E in order.
                    If ComboPricetype.SelectedIndex = 0 Then
                        myStrSql = "Update Stcodecount Set "
                        myStrSql += "PriceA=" & SqlParam("PriceA") & ","
                        myStrSql += "PriceB=" & SqlParam("PriceB") & ","
                        myStrSql += "PriceC=" & SqlParam("PriceC") & ","
                        myStrSql += "PriceD=" & SqlParam("PriceD") & ","
                        myStrSql += "PriceE=" & SqlParam("PriceE") & " "
                        myStrSql += " Where Stcode= " & SqlParam("Stcode") & " "
                        myStrSql += " And Stitem =" & SqlParam("Stitem") & " "
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = myStrSql
                            .Connection = myConn
                            .Transaction = myTr
                            ' Parameters are cleared because the same command object is reused for
                            ' every row. For OleDb the "?" placeholders bind by position, so
                            ' values must be added in the same order as the placeholders appear in
                            ' the SQL text.
                            .Parameters.Clear()
                            ' Each price column is filled from its matching Adjprice grid column,
                            ' while the key columns Stcode and Stitem pick the row to update.
                            .Parameters.AddWithValue("@PriceA", GridView.GetFocusedRowCellValue("AdjpriceA"))
                            .Parameters.AddWithValue("@PriceB", GridView.GetFocusedRowCellValue("AdjpriceB"))
                            .Parameters.AddWithValue("@PriceC", GridView.GetFocusedRowCellValue("AdjpriceC"))
                            .Parameters.AddWithValue("@PriceD", GridView.GetFocusedRowCellValue("AdjpriceD"))
                            .Parameters.AddWithValue("@PriceE", GridView.GetFocusedRowCellValue("AdjpriceE"))
                            .Parameters.AddWithValue("@Stcode", GridView.GetFocusedRowCellValue("Stcode"))
                            .Parameters.AddWithValue("@Stitem", GridView.GetFocusedRowCellValue("Stitem"))
                            .ExecuteNonQuery()
                        End With
                    ElseIf ComboPricetype.SelectedIndex = 1 Then
                        myStrSql = "Update Stcodecount Set "
                        myStrSql += "PriceA=" & SqlParam("PriceA") & " "
                        myStrSql += " Where Stcode= " & SqlParam("Stcode") & " "
                        myStrSql += " And Stitem =" & SqlParam("Stitem") & " "
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = myStrSql
                            .Connection = myConn
                            .Transaction = myTr
                            .Parameters.Clear()
                            .Parameters.AddWithValue("@PriceA", GridView.GetFocusedRowCellValue("AdjpriceA"))
                            .Parameters.AddWithValue("@Stcode", GridView.GetFocusedRowCellValue("Stcode"))
                            .Parameters.AddWithValue("@Stitem", GridView.GetFocusedRowCellValue("Stitem"))
                            .ExecuteNonQuery()
                        End With
                    ElseIf ComboPricetype.SelectedIndex = 2 Then
                        myStrSql = "Update Stcodecount Set "
                        myStrSql += "PriceB=" & SqlParam("PriceB") & " "
                        myStrSql += " Where Stcode= " & SqlParam("Stcode") & " "
                        myStrSql += " And Stitem =" & SqlParam("Stitem") & " "
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = myStrSql
                            .Connection = myConn
                            .Transaction = myTr
                            .Parameters.Clear()
                            .Parameters.AddWithValue("@PriceB", GridView.GetFocusedRowCellValue("AdjpriceB"))
                            .Parameters.AddWithValue("@Stcode", GridView.GetFocusedRowCellValue("Stcode"))
                            .Parameters.AddWithValue("@Stitem", GridView.GetFocusedRowCellValue("Stitem"))
                            .ExecuteNonQuery()
                        End With
                    ElseIf ComboPricetype.SelectedIndex = 3 Then
                        myStrSql = "Update Stcodecount Set "
                        myStrSql += "PriceC=" & SqlParam("PriceC") & " "
                        myStrSql += " Where Stcode= " & SqlParam("Stcode") & " "
                        myStrSql += " And Stitem =" & SqlParam("Stitem") & " "
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = myStrSql
                            .Connection = myConn
                            .Transaction = myTr
                            .Parameters.Clear()
                            .Parameters.AddWithValue("@PriceC", GridView.GetFocusedRowCellValue("AdjpriceC"))
                            .Parameters.AddWithValue("@Stcode", GridView.GetFocusedRowCellValue("Stcode"))
                            .Parameters.AddWithValue("@Stitem", GridView.GetFocusedRowCellValue("Stitem"))
                            .ExecuteNonQuery()
                        End With
                    ElseIf ComboPricetype.SelectedIndex = 4 Then
                        myStrSql = "Update Stcodecount Set "
                        myStrSql += "PriceD=" & SqlParam("PriceD") & " "
                        myStrSql += " Where Stcode= " & SqlParam("Stcode") & " "
                        myStrSql += " And Stitem =" & SqlParam("Stitem") & " "
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = myStrSql
                            .Connection = myConn
                            .Transaction = myTr
                            .Parameters.Clear()
                            .Parameters.AddWithValue("@PriceD", GridView.GetFocusedRowCellValue("AdjpriceD"))
                            .Parameters.AddWithValue("@Stcode", GridView.GetFocusedRowCellValue("Stcode"))
                            .Parameters.AddWithValue("@Stitem", GridView.GetFocusedRowCellValue("Stitem"))
                            .ExecuteNonQuery()
                        End With
                    ElseIf ComboPricetype.SelectedIndex = 5 Then
                        myStrSql = "Update Stcodecount Set "
                        myStrSql += "PriceE=" & SqlParam("PriceE") & " "
                        myStrSql += " Where Stcode= " & SqlParam("Stcode") & " "
                        myStrSql += " And Stitem =" & SqlParam("Stitem") & " "
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = myStrSql
                            .Connection = myConn
                            .Transaction = myTr
                            .Parameters.Clear()
                            .Parameters.AddWithValue("@PriceE", GridView.GetFocusedRowCellValue("AdjpriceE"))
                            .Parameters.AddWithValue("@Stcode", GridView.GetFocusedRowCellValue("Stcode"))
                            .Parameters.AddWithValue("@Stitem", GridView.GetFocusedRowCellValue("Stitem"))
                            .ExecuteNonQuery()
                        End With
                    End If
                End If
                GridView.MoveNext()
                ProgressBar.Value = intI
            Next intI
            ' The focus returns to the first row before the commit, leaving the grid where the
            ' user began.
            GridView.MoveFirst()
            myTr.Commit()
            MessageBox.Show(mWarningMsg4, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ProgressBar.Value = 0
            myConn.Close()
            ClearText()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' A failed rollback is swallowed so the original error message is the one the user
            ' sees.
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' The connection is also closed here so it is released after an error; closing an
            ' already closed connection has no effect.
            myConn.Close()
        End Try
    End Sub
#End Region

#Region ""
    Private Sub GridView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView.KeyDown
        ' Shortcuts while the grid has focus: F2 saves (with the add right), F4 clears, F9 closes.
        If e.KeyCode = Keys.F2 AndAlso mCanadd <> "N" Then EditData()
        If e.KeyCode = Keys.F4 Then ClearText()
        If e.KeyCode = Keys.F9 Then Me.Close()

        ' "=" binds tighter than "And", so this reads as Control held and the key is L.
        If e.Control And e.KeyCode = Keys.L Then
            ' When myVersion is "SS" the language form is not offered.
            If Not myVersion = "SS" Then
                ' The form's name is passed through the shared parameter so the language dialog
                ' knows which form called it.
                myFormParameterStrA = Me.Name
                Dim frmLanguage As Frm_language = New Frm_language
                ' ORG places the dialog at the saved screen position, while FHD centres it on the
                ' screen.
                If myFormSize = "ORG" Then
                    frmLanguage.Location = New Point(myScreenX, myScreenY)
                End If
                If myFormSize = "FHD" Then
                    frmLanguage.StartPosition = FormStartPosition.CenterScreen
                End If
                ' The dialog is modal and is disposed right after it closes.
                frmLanguage.ShowDialog()
                frmLanguage.Dispose()
            End If
        End If
    End Sub
#End Region

#Region ""
    ''' <summary>
    ''' While the grid has focus the form stops previewing keys, so the shortcuts above arrive
    ''' through the grid's own KeyDown.
    ''' </summary>
    Private Sub GridView_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.GotFocus
        Me.KeyPreview = False
    End Sub

    ''' <summary>
    ''' Once focus leaves the grid, the form previews keys again.
    ''' </summary>
    Private Sub GridView_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.LostFocus
        Me.KeyPreview = True
    End Sub
#End Region

#Region ""
    ''' <summary>
    ''' Both branches reset the percentage to 0 and rebuild the working data with SetTemp. A fixed
    ''' price only locks the percentage box, while unchecking unlocks it.
    ''' </summary>
    Private Sub ChkFixprice_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkFixprice.CheckedChanged
        If ChkFixprice.Checked Then
            TxtAdjpercent.Value = 0
            TxtAdjpercent.Enabled = False
            SetTemp()
        Else
            TxtAdjpercent.Value = 0
            TxtAdjpercent.Enabled = True
            SetTemp()
        End If
    End Sub
#End Region

#Region ""
    ''' <summary>
    ''' The seek button always uses the FHD search routine, whatever myFormSize is.
    ''' </summary>
    Private Sub BtnSeekstcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekstcode.Click
        SeekDataFHD()
    End Sub
#End Region


End Class
