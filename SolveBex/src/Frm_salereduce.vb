''' <summary>
''' Sets up the discount lines of one sale in a grid and hands them back to the calling code through
''' shared variables. On load it reads the customer's member points for TxtArcode and copies any
''' lines already in myDsreduce into a local table bound to the grid. Cell edits, guarded by
''' mChkLoop, work out each line's discount and remainder. The refresh button chains all lines from
''' TxtTotalamount. OKData rebuilds myDsreduce from the grid, puts the total discount in
''' myFormParameterStrA and closes. The exit button clears that value, which tells the caller the
''' form was cancelled.
''' </summary>
Public Class Frm_salereduce

    '===Open=Add=Edit=Del=Print=Close=Can=Design
    Private mCanopen As String = "Y"
    Private mCanadd As String = "Y"
    Private mCanedit As String = "Y"
    Private mCandelete As String = "Y"
    Private mCanprint As String = "Y"
    Private mCandesign As String = "Y"

    Private mFormtext As String = ""
    Private mChkrundoc As String = "N"
    ''' <summary>
    ''' Re-entry guard for GridView_CellValueChanged, which recalculates only while this is True. It
    ''' starts False, so edits made before the first add-item or refresh click are not recalculated.
    ''' Code that writes cells itself sets it False first, so its own writes do not fire the handler
    ''' again.
    ''' </summary>
    Private mChkLoop As Boolean = False


    '--- Default Message ----
    Private mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    ''' <summary>
    ''' Default texts. SetLanguage replaces each one when the language file has a MSG line whose
    ''' second field is its code: ADD, EDT, DEL, WAN1, WAN2, DUP, NFD or ERR.
    ''' </summary>
    Private mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Private mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Private mDeleteMsg As String = "ต้องการลบข้อมูลนี้หรือไม่ ? "
    ''' <summary>
    ''' Shown when the points on all type-3 lines add up to more than TxtMemberscore. The cell
    ''' handler and the refresh button both check this.
    ''' </summary>
    Private mWarningMsg1 As String = "ยอดแต้มสะคงเหลือไม่พอ โปรดตรวจสอบ"
    Private mWarningMsg2 As String = "Series Number ซ้ำโปรดตรวจสอบ !"
    ''' <summary>
    ''' Both ShowReduce and OKData use this text as the prefix of their exception dialog, with the
    ''' exception's own message added after it.
    ''' </summary>
    Private mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Private mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"

    ''' <summary>
    ''' Local copy of the Salereduce lines that the grid is bound to. OKData copies it back into the
    ''' shared myDsreduce.
    ''' </summary>
    Dim ds As DataSet
    Dim da As SqlClient.SqlDataAdapter


    ''' <summary>
    ''' Enter and Down move focus with Tab, and Up moves back with Shift+Tab. F2 confirms the lines.
    ''' F9 closes without clearing myFormParameterStrA, unlike the exit button, so the caller keeps
    ''' whatever value was there.
    ''' </summary>
    Private Sub Frm_salereduce_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F2 Then
            OKData()
            Me.Close()
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf e.Control And e.KeyCode = Keys.L Then
            ' The form name goes to the language editor through myFormParameterStrA. Load sets it
            ' back to "" after the language file is applied.
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim VarLanguage As New Frm_language
                VarLanguage.Location = New Point(myScreenX, myScreenY)
                VarLanguage.ShowDialog()
                VarLanguage.Dispose()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Marks Enter as handled, because KeyDown has already turned it into a Tab move.
    ''' </summary>
    Private Sub Frm_salereduce_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
        End If
    End Sub

    Private Sub Frm_salereduce_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The language file is created from this form's controls before SetLanguage reads it, so
        ' the texts are set before ShowReduce loads any data.
        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        SetLanguage()
        myFormParameterStrA = ""
        mFormtext = Me.Text
        ShowReduce()
    End Sub

    ''' <summary>
    ''' Reads the form's .ns file one comma-separated line at a time. The first field picks which
    ''' helper applies the line. A MSG line needs a second field naming which message to replace.
    ''' Lines with an unknown first field are skipped.
    ''' </summary>
    Private Sub SetLanguage()
        ' 1. if no language file then exit sub
        Dim FileName As String = Application.StartupPath() & "\Language\" & Me.Name & ".ns"
        If Not IO.File.Exists(FileName) Then
            Exit Sub
        End If
        ' 2. if has language file then load
        Dim ALine As String
        Dim ALanguageString() As String
        Dim ALanguageType As String
        Using sRead As IO.StreamReader = IO.File.OpenText(FileName)
            ALine = sRead.ReadLine()
            Do While Not ALine Is Nothing
                ALanguageString = Split(ALine, ",")
                ALanguageType = Trim(ALanguageString(0))  ' FRM, TST, MNU, CMB, LAB, BTN, GRD, TAB
                Select Case ALanguageType
                    Case "LAB", "BTN", "CHB", "TOT", "GRB", "TAB" ' Group Box
                        ShowLangText(Me, TabControl, ToolTip, ALanguageString)
                    Case "RBT" ' radio button
                        ShowLangRadio(Me, TabControl, ALanguageString)
                    Case "CMB" ' combobox and check box
                        ShowLangCombo(Me, TabControl, ALanguageString)
                    Case "FRM" ' window form
                        ShowLangForm(Me, ALanguageString)
                    Case "TST", "TSP" ' Toolstrip
                        ShowLangToolStrip(Me, ALanguageString)
                    Case "GRD" ' Grid
                        ShowLangGrid(Me, GridView, ALanguageString)
                    Case "MSG"
                        If ALanguageString(1) = "ADD" Then
                            mAddMsg = ShowLangMSG(ALanguageString(1), ALanguageString)
                        End If
                        If ALanguageString(1) = "EDT" Then
                            mEditMsg = ShowLangMSG(ALanguageString(1), ALanguageString)
                        End If
                        If ALanguageString(1) = "DEL" Then
                            mDeleteMsg = ShowLangMSG(ALanguageString(1), ALanguageString)
                        End If
                        If ALanguageString(1) = "WAN1" Then
                            mWarningMsg1 = ShowLangMSG(ALanguageString(1), ALanguageString)
                        End If
                        If ALanguageString(1) = "WAN2" Then
                            mWarningMsg2 = ShowLangMSG(ALanguageString(1), ALanguageString)
                        End If
                        If ALanguageString(1) = "DUP" Then
                            mDupMsg = ShowLangMSG(ALanguageString(1), ALanguageString)
                        End If
                        If ALanguageString(1) = "NFD" Then
                            mNotFoundMsg = ShowLangMSG(ALanguageString(1), ALanguageString)
                        End If
                        If ALanguageString(1) = "ERR" Then
                            mErrorMsg = ShowLangMSG(ALanguageString(1), ALanguageString)
                        End If
                End Select
                ALine = sRead.ReadLine()

                ' Trim of Nothing gives an empty string, so this ends the loop both at end of file
                ' and at the first blank line. Any lines after a blank line are never read.
                If Trim(ALine).Length = 0 Then Exit Do
            Loop
            sRead.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Opens a connection of the kind set by myDatabasetype: 0 for OleDb, 1 for SQL Server, 2 for
    ''' MySQL. It then loads the member points, fills the grid from myDsreduce and updates the
    ''' total. On any exception it shows the error and closes the connection.
    ''' </summary>
    Private Sub ShowReduce()
        Select Case (myDatabasetype)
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
        Dim mySql As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            '--Salereduce
            TxtMemberscore.Value = 0
            If myDatabasetype = 0 Then
                ' OleDb uses the positional ? marker and binds parameters by order, so the @Arcode
                ' name added below still fills it.
                mySql = "Select * From View_armember Where Arcode=? "
            Else
                mySql = "Select * From View_armember Where Arcode=@Arcode "
            End If
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Parameters.AddWithValue("@Arcode", TxtArcode.Text)
                mySqldr = .ExecuteReader
            End With
            ' Only the first row returned is used.
            mySqldr.Read()
            Dim mArmember As String = ""
            If mySqldr.HasRows = True Then
                ' Points are taken only for a customer flagged "Y". Any other customer keeps a
                ' score of 0, so any positive type-3 points fail the points check.
                If mySqldr.Item("Armember") = "Y" Then
                    TxtMemberscore.Value = mySqldr.Item("Memberscore")
                End If
            End If
            mySqldr.Close()
            '-----
            mySql = "Select * From Salereduce Where Docno='XXXXBlankXXXX'"
            Select Case (myDatabasetype)
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySql, myConn)
            End Select
            ds = New DataSet
            myAdapter.Fill(ds, "Salereduce")
            Dim SumG As Integer = 0
            For Index As Integer = 0 To (myDsreduce.Tables("Salereduce").Rows.Count - 1)
                ' Docno is not copied here, because OKData writes it again from TxtDocno.
                Dim newRow As DataRow = ds.Tables("Salereduce").NewRow()
                newRow("Item") = myDsreduce.Tables("Salereduce").Rows(Index)("Item")
                newRow("Reducetype") = myDsreduce.Tables("Salereduce").Rows(Index)("Reducetype")
                newRow("Refreduce") = myDsreduce.Tables("Salereduce").Rows(Index)("Refreduce")
                newRow("Amountmoney") = myDsreduce.Tables("Salereduce").Rows(Index)("Amountmoney")
                newRow("Reducerate") = myDsreduce.Tables("Salereduce").Rows(Index)("Reducerate")
                newRow("Reducemoney") = myDsreduce.Tables("Salereduce").Rows(Index)("Reducemoney")
                newRow("Remainmoney") = myDsreduce.Tables("Salereduce").Rows(Index)("Remainmoney")
                ds.Tables("Salereduce").Rows.Add(newRow)
                SumG += 1
            Next
            GridControl.DataSource = ds.Tables("Salereduce")

            CalcReduce()

            myConn.Close()

        Catch ex As Exception

            MessageBox.Show(mNotFoundMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    Private Sub BtnOk_Click(sender As System.Object, e As System.EventArgs) Handles BtnOk.Click

        OKData()

    End Sub

    ''' <summary>
    ''' Refills myDsreduce with the Salereduce columns, then adds one row per grid line, numbering
    ''' Item from 1 in grid order. The total discount goes to myFormParameterStrA as the result, and
    ''' the form closes. On an exception the form stays open.
    ''' </summary>
    Private Sub OKData()
        Select Case (myDatabasetype)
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
        Dim mySql As String = ""

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mySql = "Select * From Salereduce Where Docno='XXXXBlankXXXX'"
            Select Case (myDatabasetype)
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySql, myConn)
            End Select
            myDsreduce = New DataSet
            myAdapter.Fill(myDsreduce, "Salereduce")
            For Index As Integer = 0 To GridView.RowCount - 1
                Dim newRow As DataRow = myDsreduce.Tables("Salereduce").NewRow()
                newRow("Docno") = TxtDocno.Text
                newRow("Item") = Index + 1
                ' Only the first character of the shown reduce type is stored, so a type shown as
                ' "1 ..." is saved as "1". The calculations below test the same character.
                newRow("Reducetype") = Mid(GridView.GetRowCellValue(Index, GridView.Columns("Reducetype")), 1, 1)
                newRow("Refreduce") = GridView.GetRowCellValue(Index, GridView.Columns("Refreduce"))
                newRow("Amountmoney") = GridView.GetRowCellValue(Index, GridView.Columns("Amountmoney"))
                newRow("Reducerate") = GridView.GetRowCellValue(Index, GridView.Columns("Reducerate"))
                newRow("Reducemoney") = GridView.GetRowCellValue(Index, GridView.Columns("Reducemoney"))
                newRow("Remainmoney") = GridView.GetRowCellValue(Index, GridView.Columns("Remainmoney"))
                myDsreduce.Tables("Salereduce").Rows.Add(newRow)
            Next
            myFormParameterStrA = TxtTotalreducemoney.Value
            myConn.Close()

            Me.Close()
        Catch ex As Exception

            MessageBox.Show(mNotFoundMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub


    Private Sub BtnExit_Click(sender As System.Object, e As System.EventArgs) Handles BtnExit.Click
        myFormParameterStrA = ""
        Me.Close()
    End Sub

    ''' <summary>
    ''' Recalculates the focused line after a cell edit. A rate on type 1 is a percent of the line's
    ''' amount: 1000 at rate 5 gives 50.00. A rate on type 3 is a number of points, converted as
    ''' rate * myPointmoney / myPointchg and rounded to whole units. For example, 100 points with 10
    ''' and 100 gives 10. The remainder is amount minus discount, 1000 - 50 = 950. Later lines are
    ''' not changed; only the refresh button chains them.
    ''' </summary>
    Private Sub GridView_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridView.CellValueChanged
        If mChkLoop = False Then

        Else
            ' Turned off so that the SetFocusedRowCellValue calls below do not run this handler
            ' again. Finally turns it back on, including after the early Return.
            mChkLoop = False
            Try
                Dim amountValue As Decimal = GridView.GetRowCellValue(GridView.FocusedRowHandle, GridView.Columns("Amountmoney"))
                Dim reduceValue As Decimal = 0
                Dim Reduce As Decimal = 0
                If e.Column.Name = "Reducerate" Then
                    If Mid(GridView.GetRowCellValue(GridView.FocusedRowHandle, GridView.Columns("Reducetype")), 1, 1) = "1" Then
                        reduceValue = Math.Round((amountValue * e.Value) / 100, 2)
                    ElseIf Mid(GridView.GetRowCellValue(GridView.FocusedRowHandle, GridView.Columns("Reducetype")), 1, 1) = "3" Then
                        Dim chkrow As Integer = 0
                        Dim newrow As Integer = GridView.FocusedRowHandle

                        ' The sum includes the value just typed, since the cell already holds it.
                        ' chkrow is an Integer, so each rate is rounded to a whole number as it is
                        ' added. The loop moves focus row by row, so the edited row's handle is
                        ' saved before it and put back after it.
                        For Index As Integer = 0 To GridView.RowCount - 1
                            If Mid(GridView.GetRowCellValue(Index, GridView.Columns("Reducetype")), 1, 1) = "3" Then
                                chkrow += GridView.GetRowCellValue(Index, GridView.Columns("Reducerate"))
                            End If
                            GridView.MoveNext()
                        Next
                        GridView.FocusedRowHandle = newrow
                        ' Over the member's points: the line goes back to no discount and its full
                        ' amount. CalcReduce runs before the early Return, so the total still
                        ' matches the grid.
                        If chkrow > TxtMemberscore.Value Then
                            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            reduceValue = 0
                            GridView.SetFocusedRowCellValue(GridView.Columns("Reducerate"), 0.0)
                            GridView.SetFocusedRowCellValue(GridView.Columns("Reducemoney"), 0.0)
                            GridView.SetFocusedRowCellValue(GridView.Columns("Remainmoney"), GridView.GetRowCellValue(GridView.FocusedRowHandle, GridView.Columns("Amountmoney")))
                            CalcReduce()
                            Return
                        End If
                        reduceValue = Math.Round((e.Value * myPointmoney) / myPointchg, 0)
                    End If
                End If
                ' Types 2 and 4 take the typed amount as the discount; a typed amount on another
                ' type leaves reduceValue at 0, so the line's discount is cleared. An edit of any
                ' other column keeps the line's discount and works out its remainder again.
                If e.Column.Name = "Reducemoney" Then
                    If Mid(GridView.GetRowCellValue(GridView.FocusedRowHandle, GridView.Columns("Reducetype")), 1, 1) = "2" Or Mid(GridView.GetRowCellValue(GridView.FocusedRowHandle, GridView.Columns("Reducetype")), 1, 1) = "4" Then
                        reduceValue = e.Value
                    End If
                ElseIf e.Column.Name <> "Reducerate" Then
                    reduceValue = GridView.GetRowCellValue(GridView.FocusedRowHandle, GridView.Columns("Reducemoney"))
                End If
                GridView.SetFocusedRowCellValue(GridView.Columns("Reducemoney"), reduceValue)
                GridView.SetFocusedRowCellValue(GridView.Columns("Remainmoney"), amountValue - reduceValue)
                CalcReduce()
            Catch ex As Exception
            Finally
                mChkLoop = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Makes the grid recompute its footer totals, then copies the sum of the Reducemoney column's
    ''' summary item into TxtTotalreducemoney. Every path that changes a discount calls this, so the
    ''' box matches the grid.
    ''' </summary>
    Public Sub CalcReduce()
        GridView.UpdateTotalSummary()
        TxtTotalreducemoney.Value = Reducemoney.SummaryItem.SummaryValue
    End Sub

    ''' <summary>
    ''' Adds a line with the first reduce type and no discount. The first line starts from
    ''' TxtTotalamount. A later line takes the remainder of the row at RowCount - 2 as both its
    ''' amount and its remainder: after a 950 remainder, the new line shows 950 and 950. The guard
    ''' stays off while cells are filled, so none of these writes recalculate.
    ''' </summary>
    Private Sub BtnAddItem_Click(sender As System.Object, e As System.EventArgs) Handles BtnAddItem.Click
        mChkLoop = False
        GridView.AddNewRow()
        GridView.SetFocusedRowCellValue(GridView.Columns("Reducetype"), RpReducetype.Items(0))
        GridView.SetFocusedRowCellValue(GridView.Columns("Refreduce"), "")

        If GridView.RowCount - 1 = 0 Then
            GridView.SetFocusedRowCellValue(GridView.Columns("Amountmoney"), TxtTotalamount.Value)
            GridView.SetFocusedRowCellValue(GridView.Columns("Reducerate"), 0.0)
            GridView.SetFocusedRowCellValue(GridView.Columns("Reducemoney"), 0.0)
            GridView.SetFocusedRowCellValue(GridView.Columns("Remainmoney"), TxtTotalamount.Value)
        Else
            If GridView.FocusedRowHandle = 0 Then
                GridView.SetFocusedRowCellValue(GridView.Columns("Amountmoney"), TxtTotalamount.Value)
            Else
                GridView.SetFocusedRowCellValue(GridView.Columns("Amountmoney"), GridView.GetRowCellValue(GridView.RowCount - 2, GridView.Columns("Remainmoney")))
            End If

            GridView.SetFocusedRowCellValue(GridView.Columns("Reducerate"), 0.0)
            GridView.SetFocusedRowCellValue(GridView.Columns("Reducemoney"), 0.0)
            If GridView.FocusedRowHandle = 0 Then
                GridView.SetFocusedRowCellValue(GridView.Columns("Remainmoney"), TxtTotalamount.Value)
            Else
                GridView.SetFocusedRowCellValue(GridView.Columns("Remainmoney"), GridView.GetRowCellValue(GridView.RowCount - 2, GridView.Columns("Remainmoney")))
            End If
        End If
        ' Calling AddNewRow again moves off the line just filled. The extra row it opens is then
        ' deleted, which leaves only the filled line in the grid.
        GridView.AddNewRow()
        GridView.DeleteRow(GridView.FocusedRowHandle)
        mChkLoop = True
    End Sub

    ''' <summary>
    ''' Only the total is updated. Later lines keep their amounts until the refresh button chains
    ''' them again.
    ''' </summary>
    Private Sub BtnRemoveItem_Click(sender As System.Object, e As System.EventArgs) Handles BtnRemoveItem.Click

        GridView.DeleteRow(GridView.FocusedRowHandle)
        CalcReduce()
    End Sub

    ''' <summary>
    ''' Recomputes every line in grid order, passing each line's remainder on as the next line's
    ''' amount. Type 1 is a percent and type 3 is points. Types 2 and 4 keep their typed discount,
    ''' and any other type gets none. Example: total 1000, a type-1 line at 10% gives 100 and leaves
    ''' 900; a type-2 line of 50 then leaves 850, so the total discount is 150.
    ''' </summary>
    Private Sub BtnRefreshCalc_Click(sender As System.Object, e As System.EventArgs) Handles BtnRefreshCalc.Click
        mChkLoop = False
        Try
            Dim amountValue As Decimal = TxtTotalamount.Value
            Dim reduceValue As Decimal = 0
            Dim Reduce As Decimal = 0

            For Index As Integer = 0 To GridView.RowCount - 1
                reduceValue = 0
                Reduce = 0
                GridView.SetRowCellValue(Index, GridView.Columns("Amountmoney"), amountValue)
                If Mid(GridView.GetRowCellValue(Index, GridView.Columns("Reducetype")), 1, 1) = "1" Then
                    reduceValue = Math.Round((amountValue * GridView.GetRowCellValue(Index, GridView.Columns("Reducerate"))) / 100, 2)
                ElseIf Mid(GridView.GetRowCellValue(Index, GridView.Columns("Reducetype")), 1, 1) = "3" Then
                    Dim chkrow As Integer = 0
                    ' The points sum covers all type-3 lines, so the same check runs again for
                    ' each type-3 line reached.
                    For i As Integer = 0 To GridView.RowCount - 1
                        If Mid(GridView.GetRowCellValue(i, GridView.Columns("Reducetype")), 1, 1) = "3" Then
                            chkrow += GridView.GetRowCellValue(i, GridView.Columns("Reducerate"))
                        End If
                    Next
                    If chkrow > TxtMemberscore.Value Then
                        MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        reduceValue = 0
                        GridView.SetRowCellValue(Index, GridView.Columns("Reducerate"), 0.0)
                        GridView.SetRowCellValue(Index, GridView.Columns("Reducemoney"), 0.0)
                        GridView.SetRowCellValue(Index, GridView.Columns("Remainmoney"), amountValue)
                        CalcReduce()
                        ' Rows after this one are left as they were. Finally still turns the
                        ' guard back on.
                        Return
                    End If
                    ' Same conversion as the cell handler, applied to this row's stored rate.
                    reduceValue = Math.Round((GridView.GetRowCellValue(Index, GridView.Columns("Reducerate")) * myPointmoney) / myPointchg, 0)
                ElseIf Mid(GridView.GetRowCellValue(Index, GridView.Columns("Reducetype")), 1, 1) = "2" Or Mid(GridView.GetRowCellValue(Index, GridView.Columns("Reducetype")), 1, 1) = "4" Then
                    reduceValue = GridView.GetRowCellValue(Index, GridView.Columns("Reducemoney"))
                End If
                GridView.SetRowCellValue(Index, GridView.Columns("Reducemoney"), reduceValue)
                GridView.SetRowCellValue(Index, GridView.Columns("Remainmoney"), amountValue - reduceValue)
                amountValue = amountValue - reduceValue
            Next
            CalcReduce()
        Catch ex As Exception
        Finally
            mChkLoop = True
        End Try
    End Sub

End Class
