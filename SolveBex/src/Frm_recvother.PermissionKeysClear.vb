' Enforces per-user permissions on this receive form, maps keyboard shortcuts to its actions, and
' resets the form to a blank entry state with a prefilled detail grid. All database work goes
' through the shared myConn, myCmd, mySqldr and myAdapter objects, chosen by myDatabasetype (0
' OleDb, 1 SQL Server, 2 MySQL). ClearText reuses the existing myConn and myCmd, then closes the
' connection before calling SetTemp, which replaces myConn with a new object. Any database error
' is shown in a warning box instead of being raised.
Partial Public Class Frm_recvother
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Reads the one Permission row for the logged-in user and this form's Name, then disables
    ''' toolbar buttons or closes the form. With no matching row, nothing is disabled.
    ''' </summary>
    Private Sub CleckPermission()
        ' A myDatabasetype outside 0 to 2 keeps whatever connection and command objects already
        ' exist.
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

        Dim SqlStr As String = ""
        Dim Selectname As String
        Selectname = Me.Name

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' OleDb uses positional "?" markers, so the parameter names are ignored there. The
            ' Usercode parameter must stay added before Formname to match the order in the SQL.
            SqlStr = "Select * From Permission Where Usercode=" & If(myDatabasetype = 0, "?", "@Usercode") & " "
            SqlStr = SqlStr & "And Formname=" & If(myDatabasetype = 0, "?", "@Formname")

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = SqlStr
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Usercode", myUserCode)
                .Parameters.AddWithValue("@Formname", Selectname)
                mySqldr = .ExecuteReader
                .Parameters.Clear()
            End With

            ' Only the first row is used. HasRows is true whenever the query returned any row.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' Values are upper-cased, so both "n" and "N" deny. An empty or other value leaves
                ' the button enabled.
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                mCanedit = mySqldr.Item("Canedit").ToString.ToUpper
                mCandelete = mySqldr.Item("Candelete").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper
                ' Save stays available if the user may either add or edit; it is disabled only
                ' when both are "N".
                If mCanadd = "N" And mCanedit = "N" Then
                    ToolStripSave.Enabled = False
                End If
                If mCandelete = "N" Then
                    ToolStripDel.Enabled = False
                End If
                If mCanprint = "N" Then
                    ToolStripPrint.Enabled = False
                End If
                If mCandesign = "N" Then
                    ToolStripDesign.Enabled = False
                End If
                ' BeginInvoke defers Close until the current event finishes, so the form can be
                ' shut even while it is still loading.
                If mCanopen = "N" Then
                    myConn.Close()
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                End If
            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Enter and Down move focus forward with a simulated Tab. Up sends Shift+Tab ("+" is the Shift
    ''' modifier). The function keys drive save, delete, clear, print, design and close.
    ''' </summary>
    Private Sub Frm_recvother_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F2 Then
            SaveData()
        ElseIf e.KeyCode = Keys.F3 Then
            DeleteData()
        ElseIf e.KeyCode = Keys.F4 Then
            ClearText()
        ElseIf e.KeyCode = Keys.F5 Then
            PrintData("P")
        ElseIf e.KeyCode = Keys.F6 Then
            PrintData("D")
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F12 Then
            Me.Text = SwitchMode(Me.Text)
        ElseIf (e.Control And e.KeyCode = Keys.L) Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim myfm As New Frm_language
                ' "ORG" places the dialog at the stored screen coordinates; "FHD" centres it. Any
                ' other size uses the dialog's own default position.
                If myFormSize = "ORG" Then
                    myfm.Location = New Point(myScreenX, myScreenY)
                End If

                If myFormSize = "FHD" Then
                    myfm.StartPosition = FormStartPosition.CenterScreen
                End If
                myfm.ShowDialog()
                myfm.Dispose()
            End If
        End If
    End Sub

    Private Sub Frm_recvother_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Marks the carriage-return character as handled so it does not reach the focused control
        ' after KeyDown has already turned Enter into a Tab.
        If e.KeyChar = ChrW(13) Then e.Handled = True
    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub

    ''' <summary>
    ''' Puts the form into Add mode and blanks the header fields. The person fields are filled when
    ''' mySameuser is "Y". It then rebuilds the detail grid and serial-number table and focuses the
    ''' document number.
    ''' </summary>
    Private Sub ClearText()
        Dim SqlStr As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Me.Text = SetMode(mFormtext, "Add")

            ' When myWorkround is "N", the shared transaction date resets to today and the round
            ' code is cleared. Otherwise the previously set myTransday is kept for the new entry.
            If myWorkround = "N" Then
                myTransday = Now().Date
                myRoundcode = ""
            End If

            TxtDocno.Text = ""
            TxtRefdoc.Text = ""
            TxtDays.DateTime = myTransday
            TxtTimes.Text = Timenow()

            ' Looks up the logged-in user's own Personcode record so the new document defaults to
            ' that person.
            If mySameuser = "Y" Then
                SqlStr = "Select * From Personcode Where Personcode=" & If(myDatabasetype = 0, "?", "@Personcode") & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = SqlStr
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Personcode", myUserCode)
                    mySqldr = .ExecuteReader
                    .Parameters.Clear()
                End With
                mySqldr.Read()

                If mySqldr.HasRows = True Then
                    TxtPersoncode.Text = mySqldr.Item("Personcode")
                    TxtPersonname.Text = mySqldr.Item("Personname").ToString
                Else
                    ' With no matching Personcode row, it falls back to the login code and name.
                    TxtPersoncode.Text = myUserCode
                    TxtPersonname.Text = myUserName
                End If
                mySqldr.Close()
            Else
                TxtPersoncode.Text = ""
                TxtPersonname.Text = ""
            End If

            TxtProjectcode.Text = ""
            TxtOpencode.Text = ""
            TxtOpendes.Text = ""
            TxtTotalamount.Value = 0
            TxtComments.Text = ""

            ' The connection is closed here because SetTemp creates a new myConn and opens it
            ' itself.
            myConn.Close()
            SetTemp()
            SetTempSN()
            TxtDocno.Focus()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Binds the grid to an empty Recvotherdetail table and adds numbered placeholder rows. It also
    ''' loads an empty Recvotherlotno table into myDsRecvOtherLot.
    ''' </summary>
    Private Sub SetTemp()
        Dim i, j As Integer
        Dim SqlStr As String = ""
        ' mChkLoop stays False while rows are being built and is set back to True in Finally, so
        ' it ends True whether or not loading fails.
        mChkLoop = False

        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        ' The fixed Docno is used to obtain the table's columns. It returns data only if a
        ' document is actually numbered 'BLANK'.
        SqlStr = "Select * From Recvotherdetail Where Docno='BLANK' "
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(SqlStr, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(SqlStr, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(SqlStr, myConn)
            End Select

            Dim ds As New DataSet
            myAdapter.Fill(ds, "Recvotherdetail")
            GridControl.DataSource = ds.Tables("Recvotherdetail")
            ' There are 17 blank rows, or 32 when myFormSize is "FHD". For example, FHD gives Item
            ' values 1 through 32.
            i = 17
            If myFormSize = "FHD" Then
                i = 32
            End If

            For j = 1 To i
                GridView.AddNewRow()
                ' Each new row becomes the focused row, so these calls fill that row with Item j
                ' and default values: Cuttype "Y", Costtype "1", Stminus "Y", SNtype "N", and zero
                ' for numeric fields.
                GridView.SetFocusedRowCellValue(GridView.Columns("Item"), j)
                GridView.SetFocusedRowCellValue(GridView.Columns("Stcode"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Stdes"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Stgroupcode"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Stitem"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Stcut"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Locationcode"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Cuttype"), "Y")
                GridView.SetFocusedRowCellValue(GridView.Columns("Costtype"), "1")
                GridView.SetFocusedRowCellValue(GridView.Columns("Stminus"), "Y")
                GridView.SetFocusedRowCellValue(GridView.Columns("SNtype"), "N")
                GridView.SetFocusedRowCellValue(GridView.Columns("SNshow"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Sumcost"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), 0.0)
            Next
            ' Returns focus to row 1 after adding rows moved it to the last one.
            GridView.MoveFirst()

            ' Set Temp for SN Mode
            SqlStr = "Select * From Recvotherlotno Where Docno='XXXXBlankXXXX' "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(SqlStr, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(SqlStr, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(SqlStr, myConn)
            End Select

            ' A fresh DataSet is created on every reset, so lot rows from a previous document are
            ' discarded.
            myDsRecvOtherLot = New DataSet
            myDsRecvOtherLot.Clear()
            myAdapter.Fill(myDsRecvOtherLot, "Recvotherlotno")

            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Runs on both success and error, which restores the flag and closes the connection.
            mChkLoop = True
            myConn.Close()
        End Try
    End Sub

End Class
