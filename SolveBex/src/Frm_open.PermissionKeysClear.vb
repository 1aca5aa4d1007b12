' Handles user permissions, keyboard shortcuts and resetting for an opening-balance entry form.
' CleckPermission reads the current user's Permission row for this form, disables toolbar buttons
' and may close the form. ClearText puts the header back into Add mode and optionally fills in the
' person. It then calls SetTemp, which rebinds the detail grid to an empty Opendetail table with
' blank numbered rows, and then SetTempSN. All database work uses the shared connection, command,
' reader and adapter objects on myModule, built for the provider that myDatabasetype selects. Each
' method opens and closes that shared connection itself.
Imports Stimulsoft.Report
Imports Stimulsoft.Base
Imports Stimulsoft.Report.Dialogs
Imports Stimulsoft.Report.CodeDom
Partial Public Class Frm_open
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a new connection and command for the provider in myDatabasetype: 0 is OleDb, 1 is
    ''' SqlClient and 2 is MySQL. Any other value leaves whatever objects myModule already holds.
    ''' </summary>
    Private Sub CleckPermission()
        Select Case myModule.myDatabasetype

            Case 0
                myModule.myConn = New OleDb.OleDbConnection
                myModule.myCmd = New OleDb.OleDbCommand
            Case 1
                myModule.myConn = New SqlClient.SqlConnection
                myModule.myCmd = New SqlClient.SqlCommand
            Case 2
                myModule.myConn = New MySql.Data.MySqlClient.MySqlConnection
                myModule.myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        Dim mSqlCmd As String = ""
        Dim mFormName As String


        mFormName = Me.Name
        Try
            With myModule.myConn
                ' The connection is closed first so that ConnectionString can be reassigned,
                ' because it cannot be changed on an open connection.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myModule.myStrConn
                .Open()

            End With
            ' Single quotes are doubled so that a user code or form name containing an apostrophe
            ' stays inside the SQL string literal.
            mSqlCmd = "Select * From Permission Where Usercode='" & Replace(myModule.myUserCode, "'", "''") & "' "
            mSqlCmd = mSqlCmd & "And Formname='" & Replace(mFormName, "'", "''") & "'"
            With myModule.myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlCmd
                .Connection = myModule.myConn
                myModule.mySqldr = .ExecuteReader
            End With
            ' Only the first matching row is used. If there is no row, the m-flags keep their
            ' earlier values and no button is disabled.
            myModule.mySqldr.Read()
            If myModule.mySqldr.HasRows = True Then
                ' ToUpper makes "n" count the same as "N". A DBNull value becomes an empty string,
                ' which is not "N" and so does not restrict anything.
                mCanopen = myModule.mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = myModule.mySqldr.Item("Canadd").ToString.ToUpper
                mCanedit = myModule.mySqldr.Item("Canedit").ToString.ToUpper
                mCandelete = myModule.mySqldr.Item("Candelete").ToString.ToUpper
                mCanprint = myModule.mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = myModule.mySqldr.Item("Candesign").ToString.ToUpper

                ' Save is disabled only when both adding and editing are denied. For example,
                ' Canadd "N" with Canedit "Y" leaves Save enabled.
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
                If mCanopen = "N" Then
                    myModule.myConn.Close()
                    ' Close is posted through BeginInvoke so that it runs after the current call
                    ' returns, rather than closing the form in the middle of this method.
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                End If

            End If
            myModule.myConn.Close()
        Catch ex As Exception
            ' The message is prefixed with mErrorMsg, the connection is closed, and the permission
            ' flags and buttons stay as they were when the exception occurred.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myModule.myConn.Close()
            Exit Sub
        End Try

    End Sub
    ''' <summary>
    ''' Enter and Down move focus forward with a simulated Tab, and Up moves back with Shift+Tab.
    ''' The function keys call the same actions as the toolbar.
    ''' </summary>
    Private Sub Frm_open_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")

        ElseIf e.KeyCode = Keys.F2 Then
            Call SaveData()
        ElseIf e.KeyCode = Keys.F3 Then
            Call DeleteData()
        ElseIf e.KeyCode = Keys.F4 Then
            Call ClearText()
        ElseIf e.KeyCode = Keys.F5 Then
            ' F5 and F6 share PrintData, which is told apart only by the mode letter "P" or "D"
            ' passed to it.
            Call PrintData("P")
        ElseIf e.KeyCode = Keys.F6 Then
            Call PrintData("D")
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F12 Then
            ' F12 replaces the caption with whatever SwitchMode returns for the current caption.
            Text = SwitchMode(Text)
        ElseIf e.Control And e.KeyCode = Keys.L Then
            ' The language dialog is skipped entirely when myVersion is "SS". The form's name
            ' reaches the dialog through myFormParameterStrA.
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim f As New Frm_language
                ' "ORG" places the dialog at the saved screen coordinates and "FHD" centres it.
                ' Any other value keeps the default start position.
                If myFormSize = "ORG" Then f.Location = New Point(myScreenX, myScreenY)

                If myFormSize = "FHD" Then f.StartPosition = FormStartPosition.CenterScreen
                f.ShowDialog()
                f.Dispose()
            End If
        End If
    End Sub
    Private Sub Frm_open_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' This swallows the Enter character that KeyDown has already turned into a Tab, so the
        ' focused control does not also receive it.
        If e.KeyChar = Chr(13) Then e.Handled = True
    End Sub
    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
    ''' <summary>
    ''' Resets the form for a new document. The connection is open only while the optional
    ''' Personcode lookup runs.
    ''' </summary>
    Private Sub ClearText()

        Dim mSqlCmd As String = ""
        Try
            With myModule.myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myModule.myStrConn
                .Open()

            End With
            Me.Text = myModule.SetMode(mFormtext, "Add")
            ' The working date is reset to today and the round code cleared only when myWorkround
            ' is "N". Otherwise both carry over to the next entry.
            If myWorkround = "N" Then
                myModule.myTransday = Now.Date
                myRoundcode = ""
            End If
            Me.TxtDocno.Text = ""
            Me.TxtRefdoc.Text = ""
            Me.TxtDays.DateTime = myTransday
            Me.TxtTimes.Text = myModule.Timenow()
            Me.TxtRefdoc.Text = ""
            ' When mySameuser is "Y", the person fields come from the user's Personcode row. If
            ' there is no such row, they fall back to the login code and name.
            If mySameuser = "Y" Then
                mSqlCmd = "Select * From Personcode Where Personcode='" & Replace(myModule.myUserCode, "'", "''") & "' "
                With myModule.myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSqlCmd
                    .Connection = myModule.myConn
                    myModule.mySqldr = .ExecuteReader
                End With

                myModule.mySqldr.Read()
                If myModule.mySqldr.HasRows = True Then
                    Me.TxtPersoncode.Text = myModule.mySqldr.Item("Personcode")
                    Me.TxtPersonname.Text = myModule.mySqldr.Item("Personname").ToString
                Else
                    Me.TxtPersoncode.Text = myModule.myUserCode
                    Me.TxtPersonname.Text = myModule.myUserName
                End If
                ' The reader is closed so that the shared connection and command can be reused
                ' later.
                myModule.mySqldr.Close()
            Else
                Me.TxtPersoncode.Text = ""
                Me.TxtPersonname.Text = ""
            End If
            Me.TxtProjectcode.Text = ""
            Me.TxtOpencode.Text = ""
            Me.TxtOpendes.Text = ""
            Me.TxtTotalamount.Value = 0

            Me.TxtComments.Text = ""

            ' The connection is closed before SetTemp because SetTemp replaces myConn with a new
            ' object.
            myModule.myConn.Close()
            Call SetTemp()
            Call SetTempSN()
            TxtDocno.Focus()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myModule.myConn.Close()
            Exit Sub
        End Try


    End Sub
    ''' <summary>
    ''' mChkLoop stays False while the grid is rebuilt. Finally sets it back to True whether or not
    ''' an exception occurs.
    ''' </summary>
    Private Sub SetTemp()
        mChkLoop = False
        Select Case myModule.myDatabasetype
            Case 0
                myModule.myConn = New OleDb.OleDbConnection
            Case 1
                myModule.myConn = New SqlClient.SqlConnection
            Case 2
                myModule.myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        Dim mSqlCmd As String = ""
        Dim mDsOpenbalance As DataSet

        ' Only rows whose Docno equals this fixed value are fetched, so with no such rows the
        ' table carries just the columns that the grid binds to.
        mSqlCmd = "Select * From Opendetail Where Docno='XXXXBLANKXXXX' "
        Try
            With myModule.myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myModule.myStrConn
                .Open()
            End With

            Select Case myModule.myDatabasetype
                Case 0
                    myModule.myAdapter = New OleDb.OleDbDataAdapter(mSqlCmd, CType(myModule.myConn, OleDb.OleDbConnection))
                Case 1
                    myModule.myAdapter = New SqlClient.SqlDataAdapter(mSqlCmd, CType(myModule.myConn, SqlClient.SqlConnection))
                Case 2
                    myModule.myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter(mSqlCmd, CType(myModule.myConn, MySql.Data.MySqlClient.MySqlConnection))
            End Select
            mDsOpenbalance = New DataSet
            myModule.myAdapter.Fill(mDsOpenbalance, "Opendetail")
            GridControl.DataSource = mDsOpenbalance.Tables("Opendetail")

            Dim RecordCount, I As Integer
            ' Adds 17 blank rows, or 32 when myFormSize is "FHD", with Item numbered 1 to
            ' RecordCount.
            RecordCount = 17
            If myFormSize = "FHD" Then RecordCount = 32
            For I = 1 To RecordCount
                ' AddNewRow focuses the new row, so each SetFocusedRowCellValue that follows fills
                ' that row. Its defaults are zero amounts, Cuttype "Y", Costtype "1", Stminus "Y"
                ' and SNtype "N".
                GridView.AddNewRow()
                GridView.SetFocusedRowCellValue(GridView.Columns("Item"), I)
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
            ' The loop leaves focus on the last added row, so this returns focus to row 1.
            GridView.MoveFirst()

            ' The same fixed-Docno query loads an empty Openlotno table into myModule.myDsOpenLot,
            ' where it is kept at module level rather than bound to this grid.
            mSqlCmd = "Select * From Openlotno Where Docno='XXXXBlankXXXX' "
            Select Case myModule.myDatabasetype
                Case 0
                    myModule.myAdapter = New OleDb.OleDbDataAdapter(mSqlCmd, CType(myModule.myConn, OleDb.OleDbConnection))
                Case 1
                    myModule.myAdapter = New SqlClient.SqlDataAdapter(mSqlCmd, CType(myModule.myConn, SqlClient.SqlConnection))
                Case 2
                    myModule.myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter(mSqlCmd, CType(myModule.myConn, MySql.Data.MySqlClient.MySqlConnection))
            End Select
            myModule.myDsOpenLot = New DataSet
            myModule.myDsOpenLot.Clear()
            myModule.myAdapter.Fill(myModule.myDsOpenLot, "Openlotno")

            myModule.myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Exit Sub still runs the Finally block, so mChkLoop is restored and the connection
            ' closed after an error.
            Exit Sub
        Finally
            mChkLoop = True
            myModule.myConn.Close()
        End Try
    End Sub
End Class
