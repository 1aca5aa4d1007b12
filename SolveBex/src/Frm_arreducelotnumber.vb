' Lets the user spread one item's quantity over the lots recorded for a sales document, entering a
' quantity, price and reduction money for each lot while row sums and grid totals are
' recalculated. On load, the document's lots come from Salelotno, and any choices already held for
' this item in the shared dataset myDsArLot are laid over them. OK checks the grid, rebuilds
' myDsArLot from the other items' rows plus this item's lots with a nonzero quantity, and hands
' the totals back through the globals myFormParameterStrA to E. Database work goes through the
' shared myConn and myAdapter objects, built for OLE DB, SQL Server or MySQL according to
' myDatabasetype. The mChkLoop flag stops the cell-change handler and Calcamount from re-entering
' each other.
Imports System.IO
Public Class Frm_arreducelotnumber

    Dim mCanopen As String = "Y"
    Dim mCanadd As String = "Y"
    Dim mCanedit As String = "Y"
    Dim mCandelete As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"
    Dim mFormtext As String = ""
    Dim mChkrundoc As String = "N"
    ''' <summary>
    ''' Gate read by GridView_CellValueChanged. It starts False, so cell changes are ignored until
    ''' the first Calcamount finishes (Load, then ShowLotno, then Calcamount). Calcamount clears it
    ''' while it writes cells, so its own writes do not call it again.
    ''' </summary>
    Dim mChkLoop As Boolean = False
    ''' <summary>
    ''' The message fields below are defaults. SetLanguage may replace them from the form's language
    ''' file, matched by the code in the line's second field (ERR, ADD, EDT, DEL, WAN1 to WAN4, NFD,
    ''' DUP). mErrorMsg and mNotFoundMsg are used as prefixes placed before an exception's text.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Dim mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Dim mDeleteMsg As String = "ต้องการลบข้อมูลนี้หรือไม่ ? "
    Dim mWarningMsg1 As String = "ไม่มีการป้อน Lot Number โปรดตรวจสอบ !"
    Dim mWarningMsg2 As String = "Lot Number ซ้ำโปรดตรวจสอบ !"
    Dim mWarningMsg3 As String = "ต้องการล้างข้อมูล Lotno เพื่อเลือกใหม่หรือไม่ ?"
    Dim mWarningMsg4 As String = "จำนวนสินค้า Lotno นี้ไม่พอ โปรดตรวจสอบ !"
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"
    ''' <summary>
    ''' Shared by ShowLotno, ChkDupLotno and OKData, and each of them puts a new DataSet here. The
    ''' grid keeps the table ShowLotno loaded, because it is bound to that table's DefaultView and
    ''' not to this field.
    ''' </summary>
    Dim ds As DataSet
    Dim da As SqlClient.SqlDataAdapter

    ''' <summary>
    ''' Reaches the form only while KeyPreview is True. The grid's GotFocus handler turns KeyPreview
    ''' off, so these keys act only outside the grid: Enter and Down move to the next control, Up
    ''' moves back, F2 runs OK, F9 closes, and Ctrl+L opens the language editor.
    ''' </summary>
    Private Sub Frm_arreducelotnumber_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim mForm As Frm_language
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F2 Then
            BtnOk_Click(BtnOk, EventArgs.Empty)
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                ' Frm_language reads the form name from myFormParameterStrA, so the caller's value
                ' is kept here and put back after the dialog closes.
                Dim mKeepA As String = myFormParameterStrA
                myFormParameterStrA = Me.Name
                mForm = New Frm_language
                mForm.Location = New System.Drawing.Point(myScreenX, myScreenY)
                mForm.ShowDialog()
                mForm.Dispose()
                myFormParameterStrA = mKeepA
            End If
        End If
    End Sub

    ''' <summary>
    ''' KeyDown has already turned Enter into a Tab, so the Return character is marked handled and
    ''' does not reach the focused control as well.
    ''' </summary>
    Private Sub Frm_arreducelotnumber_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            e.Handled = True
        End If
    End Sub
    Private Sub Frm_arreducelotnumber_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        SetLanguage()
        ' Starting values for the results handed back. They stay as set here if the form is closed
        ' by any route other than OK or Exit. Calcamount later changes TxtQuan but not these
        ' globals.
        myFormParameterStrA = TxtQuan.Value
        myFormParameterStrB = 0
        myFormParameterStrC = 0
        myFormParameterStrD = 0
        myFormParameterStrE = 0
        mFormtext = Me.Text
        ClearText()
        ShowLotno()
    End Sub
    Private Sub ClearText()
        TxtLotno.Text = ""
    End Sub
    ''' <summary>
    ''' Reads Language\&lt;form name&gt;.ns under the startup folder, if it exists. Each
    ''' comma-separated line is sent to a handler chosen by its first field. Reading stops at end of
    ''' file or at the first blank line after the first line.
    ''' </summary>
    Private Sub SetLanguage()
        Dim mCfg As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If File.Exists(mCfg) = False Then
            Exit Sub
        End If
        Dim myLineStr As String
        Dim mySubStr() As String
        Dim mStr As String
        Using fs As StreamReader = File.OpenText(mCfg)
            myLineStr = fs.ReadLine
            Do Until myLineStr Is Nothing
                mySubStr = Split(myLineStr, ",")
                mStr = Trim(mySubStr(0))
                If mStr = "LAB" Or mStr = "BTN" Or mStr = "CHB" Or mStr = "TOT" Or mStr = "GRB" Or mStr = "TAB" Then
                    ShowLangText(Me, TabControl, ToolTip, mySubStr)
                End If
                If mStr = "RBT" Then
                    ShowLangRadio(Me, TabControl, mySubStr)
                End If
                If mStr = "CMB" Then
                    ShowLangCombo(Me, TabControl, mySubStr)
                End If
                If mStr = "FRM" Then
                    ShowLangForm(Me, mySubStr)
                End If
                If mStr = "TST" Or mStr = "TSP" Then
                    ShowLangToolStrip(Me, mySubStr)
                End If
                If mStr = "GRD" Then
                    ShowLangGrid(Me, GridView, mySubStr)
                End If
                ' A MSG line must have a second field to choose which message it replaces.
                If mStr = "MSG" Then
                    If mySubStr(1) = "ADD" Then mAddMsg = ShowLangMSG(mySubStr(1), mySubStr)
                    If mySubStr(1) = "EDT" Then mEditMsg = ShowLangMSG(mySubStr(1), mySubStr)
                    If mySubStr(1) = "DEL" Then mDeleteMsg = ShowLangMSG(mySubStr(1), mySubStr)
                    If mySubStr(1) = "WAN1" Then mWarningMsg1 = ShowLangMSG(mySubStr(1), mySubStr)
                    If mySubStr(1) = "WAN2" Then mWarningMsg2 = ShowLangMSG(mySubStr(1), mySubStr)
                    If mySubStr(1) = "WAN3" Then mWarningMsg3 = ShowLangMSG(mySubStr(1), mySubStr)
                    If mySubStr(1) = "WAN4" Then mWarningMsg4 = ShowLangMSG(mySubStr(1), mySubStr)
                    If mySubStr(1) = "DUP" Then mDupMsg = ShowLangMSG(mySubStr(1), mySubStr)
                    If mySubStr(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(mySubStr(1), mySubStr)
                    If mySubStr(1) = "ERR" Then mErrorMsg = ShowLangMSG(mySubStr(1), mySubStr)
                End If
                myLineStr = fs.ReadLine
                ' VB's Trim gives an empty string for Nothing, so this test ends the loop both at
                ' end of file and at a blank line.
                If Trim(myLineStr).Length = 0 Then Exit Do
            Loop
            fs.Close()
        End Using
    End Sub
    Private Sub BtnRefresh_Click(sender As System.Object, e As System.EventArgs) Handles BtnRefresh.Click
        ' After confirmation, reloads the lots from the database and lays myDsArLot over them
        ' again. Grid edits not yet saved by OK are lost, because myDsArLot changes only in
        ' OKData.
        If MessageBox.Show(mWarningMsg3, "Message", System.Windows.Forms.MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ShowLotno()
        End If
    End Sub
    ''' <summary>
    ''' Fills the grid with every Salelotno lot for the stock code, document and item on the form.
    ''' It then lays over them the values this item already has in myDsArLot, and finally
    ''' recalculates the totals.
    ''' </summary>
    Private Sub ShowLotno()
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
        Dim mSearch As String = ""
        Dim mTable As DataTable
        Try
            With myConn
                ' myConn is shared by the whole program, so it is closed if still open before it
                ' is pointed at myStrConn and opened again.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Lotremain is a second copy of the stored Lotquan. The loop below overwrites Lotquan
            ' with the chosen or zero quantity, while Lotremain keeps the stored amount for
            ' Calcamount to check against. For example, stored 10 and chosen 4 gives Lotremain 10
            ' and Lotquan 4. Single quotes are doubled so each value stays inside its SQL string
            ' literal.
            mSearch = "Select Salelotno.*,Lotquan As Lotremain From Salelotno Where Stcode = '" & Replace(TxtStcode.Text, "'", "''") & "'  "
            mSearch = mSearch & " And Docno ='" & Replace(LbSaledoc.Text, "'", "''") & "'  "
            ' The item number is written into the SQL as a bare number, without quotes.
            mSearch = mSearch & " And Item =" & TxtItem.Value & "  "
            mSearch = mSearch & " Order by Lotno "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mSearch, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mSearch, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSearch, myConn)
            End Select
            ds = New DataSet
            myAdapter.Fill(ds, "Salelotno")

            For mIns As Integer = 0 To ds.Tables("Salelotno").Rows.Count - 1
                Dim mFound As Boolean = False
                ' Matching is on Lotno and Item. There is no Exit For, so if several rows in
                ' myDsArLot share the lot and item, the last one wins.
                For mIns2 As Integer = 0 To myDsArLot.Tables("Arreducelotno").Rows.Count - 1
                    If ds.Tables("Salelotno").Rows(mIns)("Lotno") = myDsArLot.Tables("Arreducelotno").Rows(mIns2)("Lotno") AndAlso TxtItem.Value = myDsArLot.Tables("Arreducelotno").Rows(mIns2)("Item") Then
                        ds.Tables("Salelotno").Rows(mIns)("Lotquan") = myDsArLot.Tables("Arreducelotno").Rows(mIns2)("Lotquan")
                        ds.Tables("Salelotno").Rows(mIns)("Lotprice") = myDsArLot.Tables("Arreducelotno").Rows(mIns2)("Lotprice")
                        ds.Tables("Salelotno").Rows(mIns)("Lotsumprice") = myDsArLot.Tables("Arreducelotno").Rows(mIns2)("Lotsumprice")
                        ds.Tables("Salelotno").Rows(mIns)("Lotcost") = myDsArLot.Tables("Arreducelotno").Rows(mIns2)("Lotcost")
                        ds.Tables("Salelotno").Rows(mIns)("Lotsumcost") = myDsArLot.Tables("Arreducelotno").Rows(mIns2)("Lotsumcost")
                        ds.Tables("Salelotno").Rows(mIns)("Lotreducemoney") = myDsArLot.Tables("Arreducelotno").Rows(mIns2)("Lotreducemoney")
                        ds.Tables("Salelotno").Rows(mIns)("Lotamount") = myDsArLot.Tables("Arreducelotno").Rows(mIns2)("Lotamount")
                        mFound = True
                    End If
                Next
                ' A lot with no earlier choice starts at quantity 0 with zero sums. Its price,
                ' cost and reduction money keep the values read from Salelotno, so typing a
                ' quantity is enough to produce totals.
                If mFound = False Then
                    ds.Tables("Salelotno").Rows(mIns)("Lotquan") = 0
                    ds.Tables("Salelotno").Rows(mIns)("Lotsumcost") = 0
                    ds.Tables("Salelotno").Rows(mIns)("Lotsumprice") = 0
                    ds.Tables("Salelotno").Rows(mIns)("Lotamount") = 0
                End If
            Next
            mTable = ds.Tables("Salelotno")
            mTable.DefaultView.Sort = "Lotno ASC"
            GridControl.DataSource = mTable.DefaultView
            ' Calculates the focused row and copies the grid's column totals into the total boxes.
            ' It also sets mChkLoop to True, which turns on the cell-change handler.
            Calcamount()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mNotFoundMsg & ex.Message, "Message", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Returns True when Stcard holds a row for this stock code whose Inseries equals the lot and
    ''' whose Refdoc differs from LbRefdoc. An empty lot gives False without a query. If the query
    ''' fails, a message is shown and the function ends without a Return, so it gives Nothing, which
    ''' the caller's = True test does not count as a duplicate.
    ''' </summary>
    Function ChkDupLotno(ByVal mStcode As String, ByVal mLotno As String)
        Dim mSearchSQL As String = ""
        Dim mCount As Integer
        Dim mFound As Boolean = False
        If Trim(mLotno).Length = 0 Then
            Return mFound
        End If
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
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mSearchSQL = "Select * From Stcard Where Stcode='" & Replace(mStcode, "'", "''") & "' And Inseries ='" & Replace(mLotno, "'", "''") & "' And Refdoc <> '" & Replace(LbRefdoc.Text, "'", "''") & "' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mSearchSQL, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mSearchSQL, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSearchSQL, myConn)
            End Select
            ds = New DataSet
            myAdapter.Fill(ds, "Stcard")
            mCount = 0
            If ds.Tables("Stcard").Rows.Count > 0 Then
                mCount = mCount + 1
            End If
            If mCount > 0 Then
                mFound = True
            End If
            myConn.Close()
            Return mFound
        Catch ex As Exception
            MessageBox.Show(mNotFoundMsg & ex.Message, "Message", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Function
    ''' <summary>
    ''' Counts the grid rows whose Lotno equals the value. The row being checked counts itself, so
    ''' two or more means a duplicate. For lots A, B, A, checking A gives 2 and True, and checking B
    ''' gives 1 and False. An empty lot gives False.
    ''' </summary>
    Function ChkDupGrid(ByVal mLotno As String)
        Dim mCount As Integer
        Dim mFound As Boolean = False
        If Trim(mLotno).Length = 0 Then
            Return mFound
        End If
        mCount = 0
        For i As Integer = 0 To GridView.RowCount - 1
            If GridView.GetRowCellValue(i, GridView.Columns("Lotno")) = mLotno Then
                mCount = mCount + 1
            End If
        Next
        If mCount >= 2 Then
            mFound = True
        End If
        Return mFound
    End Function
    ''' <summary>
    ''' Checks the grid before saving: it must have rows, no row may have a blank lot, and no lot
    ''' may appear twice. Each pass moves the focused row because the checks read through
    ''' GetFocusedRowCellValue. Focus is left on the failing row. A lot is blank only after the
    ''' cell-change handler has cleared a duplicate.
    ''' </summary>
    Private Sub BtnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOk.Click
        If GridView.RowCount = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Dim mFound As Boolean = False
        Dim mPosition As Integer
        GridView.MoveFirst()
        mPosition = 0
        For i As Integer = 0 To GridView.RowCount - 1
            mPosition = GridView.FocusedRowHandle
            If Trim(GridView.GetFocusedRowCellValue("Lotno")).Length = 0 Then
                mFound = True
                MessageBox.Show(mWarningMsg1, "Message", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Warning)
                GridView.FocusedRowHandle = mPosition
                Exit Sub
            End If
            GridView.MoveNext()
        Next
        GridView.MoveFirst()
        For i As Integer = 0 To GridView.RowCount - 1
            mPosition = GridView.FocusedRowHandle
            If ChkDupGrid(GridView.GetFocusedRowCellValue("Lotno")) = True Then
                mFound = True
                MessageBox.Show(GridView.GetFocusedRowCellValue("Lotno") & " " & mWarningMsg2, "Message", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Warning)
                GridView.FocusedRowHandle = mPosition
                Exit Sub
            End If
            GridView.MoveNext()
        Next
        GridView.MoveFirst()
        If mFound = False Then
            GridView.MoveFirst()
            OKData()
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the shared myDsArLot table. Rows for other items are kept (Lotlocation cut to its
    ''' text before the first '='), all rows for this item are dropped, and each grid row with a lot
    ''' and a quantity above 0 is added. The totals are then handed back through the globals and the
    ''' form closes.
    ''' </summary>
    Private Sub OKData()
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
        Dim mSearch As String = ""
        Dim mCount As Integer
        Dim mRow As DataRow
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mCount = 0
            ' The query is used to get an empty DataTable with the Arreducelotno columns. That
            ' table holds the other items' rows while myDsArLot is cleared.
            mSearch = "Select * From Arreducelotno Where Docno='XXXXBlankXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mSearch, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mSearch, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSearch, myConn)
            End Select
            ds = New DataSet
            myAdapter.Fill(ds, "Arreducelotno")

            For i As Integer = 0 To myDsArLot.Tables("Arreducelotno").Rows.Count - 1
                If TxtItem.Value <> myDsArLot.Tables("Arreducelotno").Rows(i)("Item") Then
                    mRow = ds.Tables("Arreducelotno").NewRow
                    mRow("Item") = myDsArLot.Tables("Arreducelotno").Rows(i)("Item")
                    mRow("Stcode") = myDsArLot.Tables("Arreducelotno").Rows(i)("Stcode")
                    mRow("Lotno") = myDsArLot.Tables("Arreducelotno").Rows(i)("Lotno")
                    ' Only the text before the first '=' is kept, trimmed. For example, "A1 = x"
                    ' becomes "A1".
                    mRow("Lotlocation") = Trim(myDsArLot.Tables("Arreducelotno").Rows(i)("Lotlocation").ToString.Split(New Char() {"="c})(0))
                    mRow("Lotquan") = myDsArLot.Tables("Arreducelotno").Rows(i)("Lotquan")
                    mRow("Lotprice") = myDsArLot.Tables("Arreducelotno").Rows(i)("Lotprice")
                    mRow("Lotsumprice") = myDsArLot.Tables("Arreducelotno").Rows(i)("Lotsumprice")
                    mRow("Lotcost") = myDsArLot.Tables("Arreducelotno").Rows(i)("Lotcost")
                    mRow("Lotsumcost") = myDsArLot.Tables("Arreducelotno").Rows(i)("Lotsumcost")
                    mRow("Lotreducemoney") = myDsArLot.Tables("Arreducelotno").Rows(i)("Lotreducemoney")
                    mRow("Lotamount") = myDsArLot.Tables("Arreducelotno").Rows(i)("Lotamount")
                    ds.Tables("Arreducelotno").Rows.Add(mRow)
                End If
            Next
            ' Empties every table in the shared dataset, so the rows kept aside above are the only
            ' earlier rows that survive. For example, with item 1 lot A 3 and item 2 lot B 5
            ' stored, saving item 2 with B 2 and C 0 leaves item 1 A 3 and item 2 B 2.
            myDsArLot.Clear()
            If ds.Tables("Arreducelotno").Rows.Count > 0 Then
                For i As Integer = 0 To ds.Tables("Arreducelotno").Rows.Count - 1
                    If TxtItem.Value <> ds.Tables("Arreducelotno").Rows(i)("Item") Then
                        mRow = myDsArLot.Tables("Arreducelotno").NewRow
                        mRow("Item") = ds.Tables("Arreducelotno").Rows(i)("Item")
                        mRow("Stcode") = ds.Tables("Arreducelotno").Rows(i)("Stcode")
                        mRow("Lotno") = ds.Tables("Arreducelotno").Rows(i)("Lotno")
                        mRow("Lotlocation") = Trim(ds.Tables("Arreducelotno").Rows(i)("Lotlocation").ToString.Split(New Char() {"="c})(0))
                        mRow("Lotquan") = ds.Tables("Arreducelotno").Rows(i)("Lotquan")
                        mRow("Lotprice") = ds.Tables("Arreducelotno").Rows(i)("Lotprice")
                        mRow("Lotsumprice") = ds.Tables("Arreducelotno").Rows(i)("Lotsumprice")
                        mRow("Lotcost") = ds.Tables("Arreducelotno").Rows(i)("Lotcost")
                        mRow("Lotsumcost") = ds.Tables("Arreducelotno").Rows(i)("Lotsumcost")
                        mRow("Lotreducemoney") = ds.Tables("Arreducelotno").Rows(i)("Lotreducemoney")
                        mRow("Lotamount") = ds.Tables("Arreducelotno").Rows(i)("Lotamount")
                        myDsArLot.Tables("Arreducelotno").Rows.Add(mRow)
                    End If
                Next
                ' Grid rows with a quantity of 0 or less are left out, so lots the user did not
                ' use are not stored.
                For i As Integer = 0 To GridView.RowCount - 1
                    If Trim(GridView.GetRowCellValue(i, GridView.Columns("Lotno"))).Length > 0 Then
                        If GridView.GetRowCellValue(i, GridView.Columns("Lotquan")) > 0 Then
                            mRow = myDsArLot.Tables("Arreducelotno").NewRow
                            mRow("Item") = TxtItem.Value
                            mRow("Stcode") = TxtStcode.Text
                            mRow("Lotno") = GridView.GetRowCellValue(i, GridView.Columns("Lotno"))
                            mRow("Lotlocation") = Trim(GridView.GetRowCellValue(i, GridView.Columns("Lotlocation")).ToString.Split(New Char() {"="c})(0))
                            mRow("Lotquan") = GridView.GetRowCellValue(i, GridView.Columns("Lotquan"))
                            mRow("Lotprice") = GridView.GetRowCellValue(i, GridView.Columns("Lotprice"))
                            mRow("Lotsumprice") = GridView.GetRowCellValue(i, GridView.Columns("Lotsumprice"))
                            mRow("Lotcost") = GridView.GetRowCellValue(i, GridView.Columns("Lotcost"))
                            mRow("Lotsumcost") = GridView.GetRowCellValue(i, GridView.Columns("Lotsumcost"))
                            mRow("Lotreducemoney") = GridView.GetRowCellValue(i, GridView.Columns("Lotreducemoney"))
                            mRow("Lotamount") = GridView.GetRowCellValue(i, GridView.Columns("Lotamount"))
                            myDsArLot.Tables("Arreducelotno").Rows.Add(mRow)
                        End If
                    End If
                Next
            Else
                For i As Integer = 0 To GridView.RowCount - 1
                    If Trim(GridView.GetRowCellValue(i, GridView.Columns("Lotno"))).Length > 0 Then
                        If GridView.GetRowCellValue(i, GridView.Columns("Lotquan")) > 0 Then
                            mRow = myDsArLot.Tables("Arreducelotno").NewRow
                            mRow("Item") = TxtItem.Value
                            mRow("Stcode") = TxtStcode.Text
                            mRow("Lotno") = GridView.GetRowCellValue(i, GridView.Columns("Lotno"))
                            mRow("Lotlocation") = Trim(GridView.GetRowCellValue(i, GridView.Columns("Lotlocation")).ToString.Split(New Char() {"="c})(0))
                            mRow("Lotquan") = GridView.GetRowCellValue(i, GridView.Columns("Lotquan"))
                            mRow("Lotprice") = GridView.GetRowCellValue(i, GridView.Columns("Lotprice"))
                            mRow("Lotsumprice") = GridView.GetRowCellValue(i, GridView.Columns("Lotsumprice"))
                            mRow("Lotcost") = GridView.GetRowCellValue(i, GridView.Columns("Lotcost"))
                            mRow("Lotsumcost") = GridView.GetRowCellValue(i, GridView.Columns("Lotsumcost"))
                            mRow("Lotreducemoney") = GridView.GetRowCellValue(i, GridView.Columns("Lotreducemoney"))
                            mRow("Lotamount") = GridView.GetRowCellValue(i, GridView.Columns("Lotamount"))
                            myDsArLot.Tables("Arreducelotno").Rows.Add(mRow)
                        End If
                    End If
                Next

            End If

            ' Results for the caller: A total quantity, B total amount, C total reduction money, D
            ' total price, E total cost.
            myFormParameterStrA = TxtQuan.Value
            myFormParameterStrB = TxtTotallotamount.Value
            myFormParameterStrC = TxtTotallotlotreducemoney.Value
            myFormParameterStrD = TxtTotallotprice.Value
            myFormParameterStrE = TxtTotallotsumcost.Value
            Try
                ' C is turned into a Decimal. It falls back to 0 if the summary value cannot be
                ' converted.
                myFormParameterStrC = CDec(myFormParameterStrC)
            Catch ex As Exception
                myFormParameterStrC = 0
            End Try
            Me.Close()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mNotFoundMsg & ex.Message, "Message", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Cancelling hands back zero for every result, so the caller can tell that nothing was
        ' chosen.
        myFormParameterStrA = 0
        myFormParameterStrB = 0
        myFormParameterStrC = 0
        myFormParameterStrD = 0
        myFormParameterStrE = 0
        Me.Close()
    End Sub
    ''' <summary>
    ''' KeyPreview is off while the grid has focus, so Enter and the arrow keys work in the grid
    ''' editor and are not turned into Tab moves. F2 and F9 have no effect there.
    ''' </summary>
    Private Sub GridView_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.GotFocus
        Me.KeyPreview = False
    End Sub
    Private Sub GridView_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.LostFocus
        Me.KeyPreview = True
    End Sub
    ''' <summary>
    ''' Runs only when mChkLoop is True. A lot edit is checked first against the other grid rows,
    ''' then against Stcard with one query per row. Quantity, price and reduction edits recalculate
    ''' the focused row.
    ''' </summary>
    Private Sub GridView_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridView.CellValueChanged
        Dim mPosition As Integer = 0
        Dim mFound As Boolean = False
        If mChkLoop = False Then
            Exit Sub
        End If
        ' Each pass moves focus through every row. When it finds a duplicate, it returns to the
        ' edited row and blanks its lot; otherwise focus goes back to the edited row afterwards.
        If e.Column.Name = "Lotno" Then
            mPosition = GridView.FocusedRowHandle
            GridView.MoveFirst()
            For i As Integer = 0 To GridView.RowCount - 1
                If ChkDupGrid(GridView.GetFocusedRowCellValue("Lotno")) = True Then
                    mFound = True
                    ' The lot shown is the first row found with a duplicate, which may be an
                    ' earlier row than the one edited. The cell that is cleared is always the
                    ' edited row at mPosition. Clearing it raises this event again with an empty
                    ' lot.
                    MessageBox.Show(GridView.GetFocusedRowCellValue("Lotno") & " " & mWarningMsg2, "Message", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    GridView.FocusedRowHandle = mPosition
                    GridView.SetFocusedRowCellValue(GridView.Columns("Lotno"), "")
                    Exit Sub
                End If
                GridView.MoveNext()
            Next
            GridView.MoveFirst()
            For i As Integer = 0 To GridView.RowCount - 1
                ' Every row's lot is checked against the database each time, not only the edited
                ' one.
                If ChkDupLotno(TxtStcode.Text, GridView.GetFocusedRowCellValue("Lotno")) = True Then
                    mFound = True
                    MessageBox.Show(GridView.GetFocusedRowCellValue("Lotno") & " " & mWarningMsg2, "Message", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    GridView.FocusedRowHandle = mPosition
                    GridView.SetFocusedRowCellValue(GridView.Columns("Lotno"), "")
                    Exit Sub
                End If
                GridView.MoveNext()
            Next
            GridView.FocusedRowHandle = mPosition
        End If
        If e.Column.Name = "Lotquan" Then Calcamount()
        If e.Column.Name = "Lotprice" Then Calcamount()
        If e.Column.Name = "Lotreducemoney" Then Calcamount()
    End Sub
    ''' <summary>
    ''' Recalculates the focused row, then copies the grid column summaries into the total boxes.
    ''' mChkLoop stays False while it writes cells and is set back to True in Finally, even after an
    ''' error.
    ''' </summary>
    Sub Calcamount()
        Dim mLotquan, mLotprice, mLotsumcost As Decimal
        Dim mLotreducemoney As Decimal = 0
        Dim mLotsumamount As Decimal = 0
        mChkLoop = False
        Try
            ' The stock check applies only when Lotremain is above 0. For example, Lotremain 10
            ' and Lotquan 12 gives a warning and resets the quantity to 0. A Lotremain of 0 or
            ' less places no limit.
            If GridView.GetFocusedRowCellValue("Lotremain") > 0 Then
                If GridView.GetFocusedRowCellValue("Lotremain") < GridView.GetFocusedRowCellValue("Lotquan") Then
                    MessageBox.Show(mWarningMsg4, "Message", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    ' The reset happens while mChkLoop is False, so it does not call Calcamount
                    ' again. The row and totals are then recalculated directly.
                    GridView.SetFocusedRowCellValue(GridView.Columns("Lotquan"), 0)
                    Calcamount()
                    mChkLoop = True
                    Exit Sub
                End If
            End If
            mLotquan = GridView.GetFocusedRowCellValue("Lotquan")
            mLotprice = GridView.GetFocusedRowCellValue("Lotprice")
            mLotsumcost = GridView.GetFocusedRowCellValue("Lotcost")
            GridView.SetFocusedRowCellValue(GridView.Columns("Lotsumprice"), Math.Round(mLotprice * mLotquan, 2))
            GridView.SetFocusedRowCellValue(GridView.Columns("Lotsumcost"), Math.Round(mLotsumcost * mLotquan, 2))
            ' A null reduction counts as 0.
            If Not IsDBNull(GridView.GetFocusedRowCellValue("Lotreducemoney")) Then mLotreducemoney = GridView.GetFocusedRowCellValue("Lotreducemoney")
            ' Rounded only after the reduction is taken off. For example, price 12.50, quantity 3
            ' and reduction 5 give 37.50 - 5 = 32.50.
            mLotsumamount = (mLotprice * mLotquan) - mLotreducemoney
            GridView.SetFocusedRowCellValue(GridView.Columns("Lotamount"), Math.Round(mLotsumamount, 2))
            ' The summaries are refreshed first so that the values copied below include the cells
            ' just written. Lotquan, Lotsumprice and the others here are the grid's column
            ' objects.
            GridView.UpdateTotalSummary()
            TxtQuan.Value = Lotquan.SummaryItem.SummaryValue
            TxtTotallotprice.Value = Lotsumprice.SummaryItem.SummaryValue
            TxtTotallotsumcost.Value = Lotsumcost.SummaryItem.SummaryValue
            TxtTotallotamount.Value = Lotamount.SummaryItem.SummaryValue
            TxtTotallotlotreducemoney.Value = Lotreducemoney.SummaryItem.SummaryValue
            mChkLoop = True
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            mChkLoop = True
        End Try
    End Sub
    ''' <summary>
    ''' Opens the reduction calculator with the current reduction and the row's price times quantity
    ''' as its base amount. C holds "$" while the dialog is open. Both A and C are put back
    ''' afterwards.
    ''' </summary>
    Private Sub RpLotreducemoney_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpLotreducemoney.ButtonClick
        Dim mCalcReduce As New Frm_calcreduce
        mCalcReduce.Location = New Point(159, 101)
        mCalcReduce.Calc.Text = Convert.ToString(GridView.GetFocusedRowCellValue("Lotreducemoney"))
        Dim mKeepA As String = myFormParameterStrA
        Dim mKeepC As String = myFormParameterStrC
        myFormParameterStrC = "$"
        mCalcReduce.TxtAmount.Value = GridView.GetFocusedRowCellValue("Lotprice") * GridView.GetFocusedRowCellValue("Lotquan")
        mCalcReduce.ShowDialog(Me)
        mCalcReduce.Dispose()
        ' An empty A leaves the reduction as it was. Otherwise the value is written into the cell,
        ' and the cell-change handler then runs Calcamount for the row.
        If myFormParameterStrA.Length > 0 Then
            GridView.SetFocusedRowCellValue(GridView.Columns("Lotreducemoney"), CDec(myFormParameterStrA))
        End If
        myFormParameterStrA = mKeepA
        myFormParameterStrC = mKeepC
        ' Focus is taken to be back in the grid, so KeyPreview stays off, as GridView_GotFocus
        ' would set it.
        Me.KeyPreview = False
    End Sub
End Class
