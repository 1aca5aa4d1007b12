' Lets the user choose a stock item and a source for it (a location, ticked serial numbers, or a
' lot), checks that choice against the database, and passes it back through shared module values
' before the form closes. The F2 key and the Save button both call SaveData. SaveData reads the
' item's SNtype from Stcodemain and then takes one of three paths: location stock for "N", serials
' for "Y", and lot for "F". Each path sets the myFormParameterStrA to E values only after its
' checks pass; the serial path also fills the mySN table in myDataset. The connection and command
' objects are shared fields picked by myDatabasetype, so one code path serves OleDb, SQL Server
' and MySQL.
Imports MySql.Data

Partial Public Class Frm_seekstcard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enter and Down move focus forward and Up moves it back by sending simulated Tab keystrokes,
    ''' so the order follows the form's tab order; F2 saves, F4 clears, F7 searches and F9 closes.
    ''' </summary>
    Private Sub Frm_seekstcard_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F2 Then
            ' F2 and the Save button both pass the Stcode of the focused main-grid row; with no
            ' focused row the value is Nothing, Trim turns it into "", and SaveData returns at
            ' once.
            SaveData(GridView.GetFocusedRowCellValue("Stcode"))
        ElseIf e.KeyCode = Keys.F4 Then
            ClearText()
        ElseIf e.KeyCode = Keys.F7 Then
            SeekData()
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                ' Frm_language receives this form's name through the shared myFormParameterStrA
                ' while the dialog is open; the value is reset to "" afterwards so no stale name
                ' is left behind.
                myFormParameterStrA = Me.Name
                Dim myfrmLanguage As Frm_language = New Frm_language
                ' With "ORG" the dialog is placed at myScreenX, myScreenY and with "FHD" it is
                ' centred; any other myFormSize keeps the default position.
                If myFormSize = "ORG" Then
                    myfrmLanguage.Location = New Point(myScreenX, myScreenY)
                End If
                If myFormSize = "FHD" Then
                    myfrmLanguage.StartPosition = FormStartPosition.CenterScreen
                End If
                myfrmLanguage.ShowDialog()
                myfrmLanguage.Dispose()
                myFormParameterStrA = ""
            End If
        End If
    End Sub
    Private Sub Frm_seekstcard_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' KeyDown has already turned Enter into a Tab; marking the Enter character as handled
        ' stops the focused control from processing it further.
        If Asc(e.KeyChar) = Keys.Enter Then e.Handled = True
    End Sub
    Private Sub ToolStripSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        SaveData(GridView.GetFocusedRowCellValue("Stcode"))
    End Sub

    ''' <summary>
    ''' Results leave only through the shared myFormParameterStr values and the mySN table, not
    ''' through a return value. Every Exit Sub inside the Try still runs Finally, which closes the
    ''' reader and the connection.
    ''' </summary>
    Sub SaveData(ByVal SeekCode As String)
        '--- Select Case Database Type
        If Trim(SeekCode).Length = 0 Then Exit Sub
        ' 0 selects OleDb, 1 SQL Server and 2 MySQL; any other value leaves myConn and myCmd as an
        ' earlier call left them.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlClient.MySqlConnection
                myCmd = New MySqlClient.MySqlCommand
        End Select

        Try
            '--- Prepare to save 
            If SeekCode.Length = 0 Then Exit Sub
            With myConn
                ' A connection left open by earlier use is closed first, so the new connection
                ' string takes effect on a fresh open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            '--- Check Stcode defind Sn , Location or Lot No.
            Dim mySNtype As String = "N"
            Dim strSql As String = "Select  * From  Stcodemain" & _
                    " Where Stcode = @Stcode "
            '--- Begin Reader
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Stcode", SeekCode)
                mySqldr = .ExecuteReader
            End With

            ' Only the first Stcodemain row is read. If the code has no row there, mySNtype stays
            ' "N", none of the checks below run, and the "N" save path further down still
            ' executes.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mySNtype = mySqldr.Item("SNtype")
                ' Each branch also sets which source grid is visible and whether a quantity can be
                ' typed; the quantity and row-count checks stop the save before any stock query
                ' runs.
                If mySNtype = "N" Then
                    GridControlSN.Visible = False
                    GridControlLocation.Visible = True
                    TxtQuan.Enabled = True
                    '--- Check Zero or Minus
                    If TxtQuan.Value <= 0 Then
                        MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                    '--- Check Row Location
                    If GridViewLocation.RowCount = 0 Then
                        MessageBox.Show(mWarningMsg3, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                ElseIf mySNtype = "Y" Then
                    GridControlSN.Visible = True
                    GridControlLocation.Visible = False
                    GridControlLot.Visible = False
                    TxtQuan.Enabled = False
                    '--- Check Row SN
                    If GridViewSN.RowCount = 0 Then
                        MessageBox.Show(mWarningMsg3, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                ElseIf mySNtype = "F" Then
                    GridControlSN.Visible = False
                    GridControlLocation.Visible = False
                    GridControlLot.Visible = True
                    TxtQuan.Enabled = True
                    '--- Check Zero or Minus
                    If TxtQuan.Value <= 0 Then
                        MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                    '--- Check Row Lot
                    If GridViewLot.RowCount = 0 Then
                        MessageBox.Show(mWarningMsg3, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                End If
            End If
            ' This close runs only on the success path; the early exits above leave the reader for
            ' Finally to close.
            mySqldr.Close()

            '--- Transfer Parameter to Form P/O 
            Dim Sumrows As Integer
            Dim instock As Decimal
            Dim outstock As Decimal
            Dim Stremain As Decimal
            Dim FinalPrice As Decimal
            Dim Cflot As Boolean
            Dim mynewRow As DataRow

            If mySNtype = "N" Then
                '--- Check Same Locationcode
                If GridViewLocation.GetFocusedRowCellValue(GridViewLocation.Columns("Locationcode")) = GetLocationcode() Then
                    MessageBox.Show(mWarningMsg4, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                '--- Check Stremain Minus
                strSql = "Select   Locationcode.Locationcode,Locationcode.Locationdes,Sum(Stcard.Outstock * 0) As Quan,Locationcode.Locationcode As Chkconf, "
                strSql = strSql & " Sum(Stcard.Instock) As Instocks, Sum(Stcard.Outstock) As Outstocks,(Select Sum(Stcoderemain.Stremain) From Stcoderemain Where Stcoderemain.Locationcode = Locationcode.Locationcode And Stcoderemain.Stcode = Stcard.Stcode) As Stremains "
                strSql = strSql & " From (Locationcode LEFT OUTER JOIN "
                strSql = strSql & " Stcard ON Locationcode.Locationcode = Stcard.Locationcode) "
                strSql = strSql & " Where Stcard.Stcode = @Stcode "
                strSql = strSql & " And Stcard.Locationcode = @Locationcode "
                strSql = strSql & " Group by Locationcode.Locationcode,Locationcode.Locationdes,Stcard.Stcode "

                '--- Set Adapter
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(strSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(strSql, myConn)
                    Case 2
                        myAdapter = New MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlClient.MySqlCommand(strSql, myConn)
                End Select
                ' For OleDb, parameters bind by position, so they must be added in their SQL
                ' order: @Stcode, then @Locationcode. Prefixing "" turns a Nothing cell into an
                ' empty string.
                myAdapter.SelectCommand.Parameters.AddWithValue("@Stcode", SeekCode)
                myAdapter.SelectCommand.Parameters.AddWithValue("@Locationcode", "" & GridViewLocation.GetFocusedRowCellValue(GridViewLocation.Columns("Locationcode")))
                '--- Create myDatase 
                Dim myDatasetcheck As New DataSet
                myAdapter.Fill(myDatasetcheck, "Locationcode")

                instock = 0
                Stremain = 0
                outstock = 0
                FinalPrice = 0

                ' When the query returns no row, the stock check is skipped and the save goes
                ' ahead.
                If myDatasetcheck.Tables("Locationcode").Rows.Count > 0 Then
                    If IsDBNull(myDatasetcheck.Tables("Locationcode").Rows(0).Item("Instocks")) = False Then
                        instock = myDatasetcheck.Tables("Locationcode").Rows(0).Item("Instocks")
                    End If
                    If IsDBNull(myDatasetcheck.Tables("Locationcode").Rows(0).Item("Outstocks")) = False Then
                        outstock = myDatasetcheck.Tables("Locationcode").Rows(0).Item("Outstocks")
                    End If
                    If IsDBNull(myDatasetcheck.Tables("Locationcode").Rows(0).Item("Stremains")) = False Then
                        Stremain = myDatasetcheck.Tables("Locationcode").Rows(0).Item("Stremains")
                    End If
                    ' Available stock is in minus out plus Stremain, and it is compared with
                    ' quantity times Stcut. For example, 50 in, 20 out and 5 remaining give 35; a
                    ' quantity of 4 with Stcut 10 needs 40, so the warning shows and the save
                    ' stops.
                    FinalPrice = instock - outstock + Stremain
                    If FinalPrice < (TxtQuan.Value * GridView.GetFocusedRowCellValue("Stcut")) Then
                        MessageBox.Show(mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                End If
                ' StrB carries the source location, StrC the target from GetLocationcode and StrD
                ' the quantity.
                If GridView.RowCount > 0 Then
                    myFormParameterStrA = GridView.GetFocusedRowCellValue("Stcode")
                    myFormParameterStrB = GridViewLocation.GetFocusedRowCellValue("Locationcode")
                    myFormParameterStrC = GetLocationcode()
                    myFormParameterStrD = TxtQuan.Value
                    myFormParameterStrE = GridView.GetFocusedRowCellValue("Stitem")
                End If
                Me.Close()
            ElseIf mySNtype = "Y" Then
                ' Only ticked rows are checked; an unticked serial at the target location is
                ' ignored.
                For Row As Integer = 0 To GridViewSN.RowCount - 1
                    If GridViewSN.GetRowCellValue(Row, GridViewSN.Columns("Chkconf")) = "Y" Then
                        If GridViewSN.GetRowCellValue(Row, GridViewSN.Columns("Locationcode")) = GetLocationcode() Then
                            MessageBox.Show(mWarningMsg4, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            GridViewSN.FocusedRowHandle = Row
                            Exit Sub
                        End If
                    End If
                Next
                ' The return parameters are set after the ticked serials are checked. No source
                ' location is passed for serial items, because each serial row carries its own.
                If GridViewSN.RowCount > 0 Then
                    myFormParameterStrA = GridView.GetFocusedRowCellValue("Stcode")
                    myFormParameterStrB = ""
                    myFormParameterStrC = GetLocationcode()
                    myFormParameterStrD = TxtQuan.Value
                    myFormParameterStrE = GridView.GetFocusedRowCellValue("Stitem")
                End If
                Sumrows = 0
                ' Only serials ticked with Chkconf "Y" are added to mySN. A ticked serial already
                ' at the target location is rejected above, before any row is added, and that
                ' row is focused.
                For Row As Integer = Sumrows To GridViewSN.RowCount - 1
                    If GridViewSN.GetRowCellValue(Row, GridViewSN.Columns("Chkconf")) = "Y" Then
                        ' Ticked serials are appended to the mySN table of myDataset; this code
                        ' only adds rows and never clears the table.
                        mynewRow = myDataset.Tables("mySN").NewRow
                        mynewRow("Item") = GridViewSN.GetRowCellValue(Row, GridViewSN.Columns("Stcarditem"))
                        mynewRow("SN") = GridViewSN.GetRowCellValue(Row, GridViewSN.Columns("Inseries"))
                        mynewRow("SNLocation") = GridViewSN.GetRowCellValue(Row, GridViewSN.Columns("Locationcode"))
                        mynewRow("SNLocationdes") = GridViewSN.GetRowCellValue(Row, GridViewSN.Columns("Locationdes"))
                        myDataset.Tables("mySN").Rows.Add(mynewRow)
                    End If
                Next
                Me.Close()
            ElseIf mySNtype = "F" Then
                ' A lot save needs a barcode; it is checked against Stcard and packed into StrB
                ' below.
                If Trim(TxtBarcode.Text).Length = 0 Then
                    MessageBox.Show(mWarningMsg5, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If

                '--- Check RemovableStocklot = True or False
                Cflot = False
                ' Any Stcard row whose Inseries equals the entered barcode stops the save with
                ' mWarningMsg6, so the barcode must not already exist. That exit leaves the reader
                ' open until Finally closes it.
                strSql = "Select  * From  Stcard" & _
                      " Where Inseries = @Inseries "
                '--- Begin Reader
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = strSql
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Inseries", TxtBarcode.Text)
                    mySqldr = .ExecuteReader
                End With

                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    Cflot = True
                End If
                If Cflot = True Then
                    MessageBox.Show(mWarningMsg6, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                mySqldr.Close()

                '--- Check Lot Not Remove
                If GridViewLot.GetFocusedRowCellValue(GridViewLot.Columns("Locationcode")) = GetLocationcode() Then
                    MessageBox.Show(mWarningMsg4, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If

                '--- Chec Lotremain Minus
                If GridViewLot.GetFocusedRowCellValue("Lotremain") < (TxtQuan.Value * GridView.GetFocusedRowCellValue("Stcut")) Then
                    MessageBox.Show(mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                If GridViewLot.RowCount > 0 Then
                    myFormParameterStrA = GridView.GetFocusedRowCellValue("Stcode")
                    ' StrB joins the source location, the barcode and the lot's Stcarditem with "
                    ' = ", for example "A01 = B77 = 5", so all three travel in one string.
                    myFormParameterStrB = GridViewLot.GetFocusedRowCellValue("Locationcode") & " = " & TxtBarcode.Text & " = " & GridViewLot.GetFocusedRowCellValue("Stcarditem")
                    myFormParameterStrC = GetLocationcode()
                    myFormParameterStrD = TxtQuan.Value
                    myFormParameterStrE = GridView.GetFocusedRowCellValue("Stitem")
                End If
                Me.Close()
            End If
            ' An SNtype other than N, Y or F reaches here without saving and without a message,
            ' and the form stays open.
            myConn.Close()
        Catch ex As Exception
            ' The error is shown and not rethrown, so the caller sees the form's values unchanged
            ' unless a branch had already set them.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            ' The reader is closed only if one was created and is still open, which covers every
            ' early exit that skipped the explicit closes.
            If mySqldr IsNot Nothing AndAlso Not mySqldr.IsClosed Then mySqldr.Close()
            myConn.Close()
        End Try
    End Sub

    Private Sub GridView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.Click
        ' Passes the clicked row's Stcode to ShowStlocation; SaveData later reads the source grids
        ' for whichever main-grid row is focused.
        Call ShowStlocation(GridView.GetFocusedRowCellValue("Stcode"))
    End Sub

End Class
