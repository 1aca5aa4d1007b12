' Resets a purchase-order entry form and prepares its item grid, search grid and keyboard
' handling. ClearText blanks the header fields and totals, then calls SetTempPodetail, which opens
' a connection of the type chosen by myDatabasetype, fills Podetail rows whose Docno is 'BLANK'
' into a new DataSet, binds that table to GridControl and adds 11 or 26 default item rows.
' SetTempBlank binds the same query without adding rows, and SetTempSeek binds Pohead rows for a
' placeholder document number to GridControlSeekpo. mChkLoop is held False during these
' programmatic updates and set back to True at the end. Function keys in the grid call the save,
' delete, clear and print routines.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Imports DevComponents.DotNetBar

Imports DevComponents.DotNetBar.SuperGrid
Imports DevComponents.DotNetBar.SuperGrid.Style
Imports DevComponents.Editors
Imports DevComponents.DotNetBar.Controls

Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors

Partial Public Class Frm_po
    Inherits System.Windows.Forms.Form

    Private Sub ClearText()
        mChkLoop = False
        Text = SetMode(mFormtext, "Add")
        ' Only when myWorkround is "N" are the transaction day and round code reset; otherwise the
        ' earlier myTransday is kept and reused for both TxtDays and TxtSendday below.
        If myWorkround = "N" Then
            myTransday = Now.Date
            myRoundcode = ""
        End If
        TxtDocno.Text = ""
        TxtRefdoc.Text = ""
        TxtRefdeposit.Text = ""
        TxtDays.DateTime = myTransday
        TxtTimes.Text = Timenow()
        TxtApcode.Text = ""
        TxtAptitle.Text = ""
        TxtApname.Text = ""
        TxtApaddr1.Text = ""
        TxtApaddr2.Text = ""
        TxtAptel.Text = ""
        TxtApfax.Text = ""
        TxtApemail.Text = ""
        TxtAptaxid.Text = ""
        TxtApbranchcode.Text = ""
        ComboBuytype.SelectedIndex = 0
        TxtSendday.DateTime = myTransday
        ' mySetTax is converted to a one-based position, so "1" selects the first tax type; it
        ' must convert to an integer from 1 up to the combo's item count.
        ComboTaxtype.SelectedIndex = CInt(mySetTax) - 1
        TxtTaxrate.Value = myTaxrate
        TxtTotalamount.Value = 0.0
        TxtTotalreducepercent.Value = 0.0
        TxtTotalreducemoney.Value = 0.0
        TxtTotaldeposit.Value = 0.0
        TxtTotalall.Value = 0.0
        TxtTotaltrade.Value = 0.0
        TxtTotaltax.Value = 0.0
        TxtTotalremain.Value = 0.0
        TxtTotalnovat.Value = 0.0
        TxtComments.Text = ""
        ' SetTempPodetail sets mChkLoop to True in its Finally block, so the flag is already True
        ' again when this call returns.
        SetTempPodetail()
        '==========================================================================
        '               Clear Po 
        '==========================================================================
        TxtDocno.Focus()
        mChkLoop = True
    End Sub
    Private Sub SetTempPodetail()
        mChkLoop = False
        ' 0 selects OleDb, 1 SQL Server and 2 MySQL; any other value keeps whatever connection
        ' object myConn already held.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select
        Dim mySql As String = ""
        mySql = "Select * From Podetail Where Docno='BLANK' "
        Dim myData As DataSet
        Dim myRow As Integer
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mySql, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mySql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mySql, myConn)
            End Select
            myData = New DataSet
            ' The filled table carries the column layout of Podetail, which the default rows below
            ' depend on for their column names.
            myAdapter.Fill(myData, "Podetail")

            GridControl.DataSource = myData.Tables("Podetail")

            ' 11 default rows normally, 26 when myFormSize is "FHD".
            Dim mSelect As Integer = 11
            If myFormSize = "FHD" Then
                mSelect = 26
            End If
            ' Each row is numbered in Item from 1 upward, with Stitem 1, Vatcalc "Y", zero in
            ' numeric columns and empty text elsewhere; e.g. with 11 rows the Item values run 1 to
            ' 11.
            For myRow = 1 To mSelect
                GridView.AddNewRow()
                GridView.SetFocusedRowCellValue(GridView.Columns("Item"), myRow)
                GridView.SetFocusedRowCellValue(GridView.Columns("Stcode"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Stdes"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Stgroupcode"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Stitem"), 1)
                GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Stcut"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Locationcode"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Cuttype"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Costtype"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Stminus"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("SNtype"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Sumcost"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitempercent"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitemmoney"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Buyacc"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Vatcalc"), "Y")
            Next
            GridView.MoveFirst()
            myConn.Close()
        Catch ex As Exception
            ' If a step fails partway, any rows already added stay in the grid, and the error text
            ' is shown after mErrorMsg.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            mChkLoop = True
            ' Closing an already closed ADO.NET connection does nothing, so repeating Close after
            ' the one in the Try block has no effect.
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Same connection and query as SetTempPodetail, but binds the result without adding default
    ''' rows, so the grid shows only what the query returned.
    ''' </summary>
    Private Sub SetTempBlank()
        mChkLoop = False
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select
        Dim mySql As String = ""
        mySql = "Select * From Podetail Where Docno='BLANK' "
        Dim myData As DataSet
        Dim myRow As Integer
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mySql, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mySql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mySql, myConn)
            End Select
            myData = New DataSet
            myAdapter.Fill(myData, "Podetail")

            GridControl.DataSource = myData.Tables("Podetail")

            GridView.MoveFirst()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            mChkLoop = True
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Unlike the two methods above, this one leaves mChkLoop unchanged.
    ''' </summary>
    Private Sub SetTempSeek()
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select
        Dim mySql As String = ""
        Dim myData As DataSet
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' The placeholder document number is used so the fill gives the Pohead column layout
            ' for the seek grid.
            mySql = "Select * from Pohead Where Docno = '" & "XXXXBLANKXXXX" & "' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mySql, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mySql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mySql, myConn)
            End Select
            myData = New DataSet
            myAdapter.Fill(myData, "Pohead")

            GridControlSeekpo.DataSource = myData.Tables("Pohead")

            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            myConn.Close()
        End Try
    End Sub
    Private Sub Frm_po_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' Marking Enter as handled stops further processing of that key press; with KeyPreview on,
        ' the form sees it before the focused control.
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
        End If
    End Sub
    Private Sub ToolStripExit_Click(sender As Object, e As EventArgs) Handles ToolStripExit.Click
        Close()
    End Sub
    Private Sub GridView_GotFocus(sender As Object, e As EventArgs) Handles GridView.GotFocus
        ' KeyPreview is turned off while the grid has focus, so the form's KeyPress handler does
        ' not mark Enter as handled before the grid receives it; it is turned back on when the
        ' grid loses focus.
        Me.KeyPreview = False
    End Sub
    Private Sub GridView_LostFocus(sender As Object, e As EventArgs) Handles GridView.LostFocus
        Me.KeyPreview = True
    End Sub
    Private Sub GridView_KeyDown(sender As Object, e As KeyEventArgs) Handles GridView.KeyDown
        ' The Tab and Shift+Tab pair moves focus one cell and back, leaving the same cell focused.
        ' SendWait waits until each keystroke is processed, and e is not marked handled, so the
        ' arrow key still reaches the grid.
        If e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.F2 Then
            SaveData()
        End If
        If e.KeyCode = Keys.F3 Then DeleteData()
        If e.KeyCode = Keys.F4 Then ClearText()
        If e.KeyCode = Keys.F5 Then PrintData("P")
        If e.KeyCode = Keys.F6 Then PrintData("D")
        If e.KeyCode = Keys.F9 Then Me.Close()
        If e.KeyCode = Keys.F12 Then
            Text = SwitchMode(Text)
        End If
        ' Comparison binds tighter than And, so this is Ctrl held together with L.
        If e.Control And e.KeyCode = Keys.L Then
            ' The language form is not opened when myVersion is "SS"; myFormParameterStrA passes
            ' it this form's name.
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim myLanguage As New Frm_language
                ' "ORG" places the dialog at myScreenX, myScreenY, "FHD" centres it, and any other
                ' size uses the default start position.
                If myFormSize = "ORG" Then
                    myLanguage.Location = New Point(myScreenX, myScreenY)
                End If
                If myFormSize = "FHD" Then
                    myLanguage.StartPosition = FormStartPosition.CenterScreen
                End If
                myLanguage.ShowDialog()
                myLanguage.Dispose()
            End If
        End If
    End Sub
    Private Sub BtnAdditem_Click(sender As Object, e As EventArgs) Handles BtnAdditem.Click
        mChkLoop = False
        ' The new row's number is one above the last row's Item; e.g. a last row with Item 11
        ' gives a new row numbered 12.
        GridView.MoveLast()
        Dim myRow As Integer = CInt(GridView.GetFocusedRowCellValue("Item"))
        GridView.AddNewRow()
        GridView.SetFocusedRowCellValue(GridView.Columns("Item"), myRow + 1)
        GridView.SetFocusedRowCellValue(GridView.Columns("Stcode"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Stdes"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Stgroupcode"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Stitem"), 1)
        GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Stcut"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Locationcode"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Cuttype"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Costtype"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Stminus"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("SNtype"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Sumcost"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitempercent"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitemmoney"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Buyacc"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Vatcalc"), "Y")
        ' The second AddNewRow moves focus off the filled row to a fresh row, which is deleted at
        ' once, leaving the filled row in the grid.
        GridView.AddNewRow()
        GridView.DeleteRow(GridView.FocusedRowHandle)
        mChkLoop = True
    End Sub
    Private Sub BtnRemoveitem_Click(sender As Object, e As EventArgs) Handles BtnRemoveitem.Click
        mChkLoop = False
        GridView.DeleteRow(GridView.FocusedRowHandle)
        ' While rows remain, totals and tax are recalculated; with none left, the summary fields
        ' are zeroed directly, except the deposit, remaining and no-VAT totals, which keep their
        ' values.
        If GridView.RowCount > 0 Then
            CalcAmount()
            CalcTax()
        Else
            TxtTotalamount.Value = 0.0
            TxtTotalreducepercent.Value = 0.0
            TxtTotalreducemoney.Value = 0.0
            TxtTotalall.Value = 0.0
            TxtTotaltax.Value = 0.0
            TxtTotaltrade.Value = 0.0
        End If
        mChkLoop = True
    End Sub
    Private Sub BtnAutorun_Click(sender As Object, e As EventArgs) Handles BtnAutorun.Click
        Text = SetMode(mFormtext, "Add")
        ' mChkrundoc is set to "Y" before Rundoc is called, and the form caption is switched to
        ' Add mode first.
        mChkrundoc = "Y"
        Rundoc()
    End Sub
End Class
