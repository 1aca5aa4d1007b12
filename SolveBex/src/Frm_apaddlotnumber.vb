''' <summary>
''' Lets the user enter a quantity, cost and reduction for each lot of one item in a grid filled
''' from the Recvlotno table, then writes the result into the shared dataset myDsApLot and the
''' global myFormParameterStr slots before closing. On load, ShowLotno reads the lots for the stock
''' code, document and item on the form, lays any values already held in myDsApLot over them, and
''' Calcamount fills the row amounts and total boxes. Grid edits go through
''' GridView_CellValueChanged, which checks lot numbers for duplicates and recalculates amounts.
''' Saving (BtnOk or F2) rejects blank or repeated lot numbers, then OKData replaces this item's
''' rows in myDsApLot. Each database call builds its own connection from myDatabasetype and
''' myStrConn.
''' </summary>
Public Class Frm_apaddlotnumber
    Dim mCanopen As String = "Y"
    Dim mCanadd As String = "Y"
    Dim mCanedit As String = "Y"
    Dim mCandelete As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"
    Dim mFormtext As String = ""
    Dim mChkrundoc As String = "N"
    ''' <summary>
    ''' Gate for GridView_CellValueChanged. It is False at start and while Calcamount writes cells,
    ''' so those writes are ignored, and so are any changes made before the first Calcamount run
    ''' ends. Calcamount sets it back to True when it finishes.
    ''' </summary>
    Dim mChkLoop As Boolean = False
    ''' <summary>
    ''' These are default message texts. SetLanguage replaces each one when the language file has a
    ''' MSG line with its key: ERR, ADD, EDT, DEL, WAN1 to WAN4, NFD or DUP.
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
    ''' Scratch dataset. ShowLotno, ChkDupLotno and OKData each replace it with a new DataSet. The
    ''' grid stays bound to the Recvlotno table object that ShowLotno built, so later replacements
    ''' do not change what the grid shows.
    ''' </summary>
    Dim ds As DataSet
    Dim da As SqlClient.SqlDataAdapter

    ''' <summary>
    ''' Form-level shortcuts. For keys pressed in child controls this runs only while KeyPreview is
    ''' True, and the grid's focus handlers turn that off. Enter and Down move to the next control,
    ''' Up moves back, F2 saves, F9 closes and Ctrl+L opens the language editor.
    ''' </summary>
    Private Sub Frm_apaddlotnumber_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.SendWait("{Tab}")
        End If
        If e.KeyCode = Keys.Down Then
            System.Windows.Forms.SendKeys.SendWait("{Tab}")
        End If
        If e.KeyCode = Keys.Up Then
            System.Windows.Forms.SendKeys.SendWait("+{Tab}")
        End If
        If e.KeyCode = Keys.F2 Then
            ' F2 makes the same blank and duplicate checks as BtnOk before saving.
            Call BtnOk_Click(BtnOk, EventArgs.Empty)
        End If
        ' Closing here leaves the return slots as Load set them: A holds the starting quantity and
        ' B to E hold 0.
        If e.KeyCode = Keys.F9 Then
            Me.Close()
        End If
        If e.Control And e.KeyCode = Keys.L Then
            ' myFormParameterStrA carries this form's name while the language dialog is open. It
            ' is restored afterwards because it also holds this form's return quantity.
            If myVersion <> "SS" Then
                Dim mKeepA As String = myFormParameterStrA
                myFormParameterStrA = Me.Name
                Dim f As New Frm_language
                f.Location = New Point(myScreenX, myScreenY)
                f.ShowDialog()
                f.Dispose()
                myFormParameterStrA = mKeepA
            End If
        End If
    End Sub

    Private Sub Frm_apaddlotnumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Swallows the Enter character, which KeyDown has already turned into a Tab.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub

    Private Sub Frm_apaddlotnumber_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        Call SetLanguage()
        ' The return slots start as A = the quantity already in TxtQuan and B to E = 0. Any close
        ' other than OK or BtnExit leaves them so.
        myFormParameterStrA = TxtQuan.Value
        myFormParameterStrB = 0
        myFormParameterStrC = 0
        myFormParameterStrD = 0
        myFormParameterStrE = 0
        mFormtext = Me.Text
        Call ClearText()

        ' Each branch ends in ShowLotno, so the grid is loaded at least once whatever myDsApLot
        ' holds.
        If myDsApLot.Tables("Apaddlotno").Rows.Count > 0 Then
            For mIndex = 0 To myDsApLot.Tables("Apaddlotno").Rows.Count - 1
                If TxtItem.Value = myDsApLot.Tables("Apaddlotno").Rows(mIndex)("Item") Then
                    Call ShowLotno()
                    Exit Sub
                Else
                    Call ShowLotno()
                End If
            Next
        Else
            Call ShowLotno()
        End If
    End Sub
    Private Sub ClearText()

        TxtLotno.Text = ""
    End Sub
    Private Sub SetLanguage()
        ' Looks for Language\<form name>.ns under the startup folder. With no file, the built-in
        ' texts and messages stay.
        Dim mFile As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not System.IO.File.Exists(mFile) Then
            Exit Sub
        End If
        Using tr As System.IO.StreamReader = System.IO.File.OpenText(mFile)
            Dim mStr As String
            Dim mType As String
            Dim mPart() As String
            mStr = tr.ReadLine
            Do While Not mStr Is Nothing
                ' Each line is split on commas. Field 0 names the kind of element and picks the
                ' helper. On MSG lines, field 1 is the message key.
                mPart = Split(mStr, ",")
                mType = Trim(mPart(0))
                If mType = "LAB" Or mType = "BTN" Or mType = "CHB" _
                    Or mType = "TOT" Or mType = "GRB" Or mType = "TAB" Then
                    Call ShowLangText(Me, TabControl, ToolTip, mPart)
                End If
                If mType = "RBT" Then
                    Call ShowLangRadio(Me, TabControl, mPart)
                End If
                If mType = "CMB" Then
                    Call ShowLangCombo(Me, TabControl, mPart)
                End If
                If mType = "FRM" Then
                    Call ShowLangForm(Me, mPart)
                End If
                If mType = "TST" Or mType = "TSP" Then
                    Call ShowLangToolStrip(Me, mPart)
                End If
                If mType = "GRD" Then
                    Call ShowLangGrid(Me, GridView, mPart)
                End If
                If mType = "MSG" Then
                    If mPart(1) = "ADD" Then mAddMsg = ShowLangMSG(mPart(1), mPart)
                    If mPart(1) = "EDT" Then mEditMsg = ShowLangMSG(mPart(1), mPart)
                    If mPart(1) = "DEL" Then mDeleteMsg = ShowLangMSG(mPart(1), mPart)
                    If mPart(1) = "WAN1" Then mWarningMsg1 = ShowLangMSG(mPart(1), mPart)
                    If mPart(1) = "WAN2" Then mWarningMsg2 = ShowLangMSG(mPart(1), mPart)
                    If mPart(1) = "WAN3" Then mWarningMsg3 = ShowLangMSG(mPart(1), mPart)
                    If mPart(1) = "WAN4" Then mWarningMsg4 = ShowLangMSG(mPart(1), mPart)
                    If mPart(1) = "DUP" Then mDupMsg = ShowLangMSG(mPart(1), mPart)
                    If mPart(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(mPart(1), mPart)
                    If mPart(1) = "ERR" Then mErrorMsg = ShowLangMSG(mPart(1), mPart)
                End If
                mStr = tr.ReadLine
                ' Reading stops at end of file, because Trim of Nothing gives an empty string. It
                ' also stops at the first blank line, so lines after a blank line are never read.
                If Trim(mStr).Length = 0 Then Exit Do
            Loop
            tr.Close()
        End Using
    End Sub

    Private Sub BtnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefresh.Click
        ' On Yes, ShowLotno rebuilds the grid from the database and myDsApLot, so edits not yet
        ' saved with OK are lost.
        If MessageBox.Show(mWarningMsg3, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Call ShowLotno()
        End If
    End Sub

    ''' <summary>
    ''' Fills the grid with the Recvlotno rows for the current stock code, receiving document and
    ''' item. It overlays the entries kept in myDsApLot, then runs Calcamount.
    ''' </summary>
    Private Sub ShowLotno()
        ' The connection and command classes follow myDatabasetype: 0 is OleDb, 1 is SQL Server
        ' and 2 is MySQL.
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
        Dim mSql As String = ""
        Try
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()
            ' Lotremain is selected as a copy of the stored Lotquan. It keeps the database
            ' quantity after the loop below overwrites Lotquan with the entered one.
            mSql = "Select Recvlotno.*,Lotquan As Lotremain From Recvlotno Where Stcode = @Stcode  "
            mSql &= " And Docno =@Docno  "
            mSql &= " And Item =" & TxtItem.Value & "  "
            mSql &= " Order by Lotno "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)
            End Select
            ' The stock code comes from TxtStcode and the document number from the LbRecvdoc
            ' label.
            myAdapter.SelectCommand.Parameters.AddWithValue("@Stcode", TxtStcode.Text)
            myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", LbRecvdoc.Text)
            ds = New DataSet
            myAdapter.Fill(ds, "Recvlotno")
            Dim i As Integer
            Dim j As Integer
            Dim mChk As Boolean

            ' Values already entered for a lot come back from myDsApLot, matched on Item and Lotno. A
            ' lot with no earlier entry starts with quantity and totals at 0. Its Lotcost and
            ' Lotreducemoney keep the stored values.
            For i = 0 To ds.Tables("Recvlotno").Rows.Count - 1
                mChk = False
                For j = 0 To myDsApLot.Tables("Apaddlotno").Rows.Count - 1
                    ' If several myDsApLot rows match the same lot and item, the values of the
                    ' last one stay.
                    If ds.Tables("Recvlotno").Rows(i)("Lotno") = myDsApLot.Tables("Apaddlotno").Rows(j)("Lotno") _
                        And TxtItem.Value = myDsApLot.Tables("Apaddlotno").Rows(j)("Item") Then
                        ds.Tables("Recvlotno").Rows(i)("Lotquan") = myDsApLot.Tables("Apaddlotno").Rows(j)("Lotquan")
                        ds.Tables("Recvlotno").Rows(i)("Lotcost") = myDsApLot.Tables("Apaddlotno").Rows(j)("Lotcost")
                        ds.Tables("Recvlotno").Rows(i)("Lotsumcost") = myDsApLot.Tables("Apaddlotno").Rows(j)("Lotsumcost")
                        ds.Tables("Recvlotno").Rows(i)("Lotreducemoney") = myDsApLot.Tables("Apaddlotno").Rows(j)("Lotreducemoney")
                        ds.Tables("Recvlotno").Rows(i)("Lotamountcost") = myDsApLot.Tables("Apaddlotno").Rows(j)("Lotamountcost")
                        mChk = True
                    End If
                Next
                If mChk = False Then
                    ds.Tables("Recvlotno").Rows(i)("Lotquan") = 0
                    ds.Tables("Recvlotno").Rows(i)("Lotsumcost") = 0
                    ds.Tables("Recvlotno").Rows(i)("Lotamountcost") = 0
                End If
            Next
            Dim dt As DataTable
            dt = ds.Tables("Recvlotno")
            ' Sorting the view by Lotno keeps the grid in the same order as the query.
            dt.DefaultView.Sort = "Lotno ASC"
            GridControl.DataSource = dt.DefaultView
            ' Calcamount recomputes the focused row and fills the total boxes. It also sets
            ' mChkLoop to True, which turns on the CellValueChanged handler.
            Call Calcamount()
            myConn.Close()
        Catch ex As Exception
            ' Any failure shows the not-found message with the exception text and leaves the grid
            ' as it was.
            MessageBox.Show(mNotFoundMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when Stcard already has a row with this stock code and Inseries equal to the
    ''' lot number, under a Refdoc other than LbRefdoc. A blank lot number returns False without
    ''' opening a connection.
    ''' </summary>
    Public Function ChkDupLotno(ByVal mStcode As String, ByVal mLotno As String)
        Dim mSql As String = ""
        Dim mChk As Boolean = False
        If Trim(mLotno).Length = 0 Then
            ChkDupLotno = mChk
            Exit Function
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
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()
            mSql = "Select * From Stcard Where Stcode=@Stcode And Inseries =@Inseries" _
                    & " And Refdoc <> @Refdoc "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)
            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue("@Stcode", mStcode)
            myAdapter.SelectCommand.Parameters.AddWithValue("@Inseries", mLotno)
            myAdapter.SelectCommand.Parameters.AddWithValue("@Refdoc", LbRefdoc.Text)
            ds = New DataSet
            myAdapter.Fill(ds, "Stcard")
            Dim mCount As Integer = 0
            ' One matching row or many gives the same True.
            If ds.Tables("Stcard").Rows.Count > 0 Then
                mCount += 1
            End If
            If mCount > 0 Then
                mChk = True
            End If
            myConn.Close()
            ChkDupLotno = mChk
            Exit Function
        Catch ex As Exception
            MessageBox.Show(mNotFoundMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
            Exit Function
        End Try

    End Function

    ''' <summary>
    ''' Counts the grid rows whose Lotno equals mLotno. The row being checked counts itself, so a
    ''' count of two or more means another row shares the value. Example: lots A, B, A give True for
    ''' A (count 2) and False for B (count 1). A blank value returns False.
    ''' </summary>
    Public Function ChkDupGrid(ByVal mLotno As String)
        Dim mChk As Boolean = False
        If Trim(mLotno).Length = 0 Then
            ChkDupGrid = mChk
            Exit Function
        End If

        Dim mCount As Integer = 0
        For mIndex = 0 To GridView.RowCount - 1
            If GridView.GetRowCellValue(mIndex, GridView.Columns("Lotno")) = mLotno Then
                mCount += 1
            End If
        Next
        If mCount >= 2 Then
            mChk = True
        End If
        ChkDupGrid = mChk
    End Function
    ''' <summary>
    ''' Validation before save. An empty grid, any row with a blank lot number, or any lot number
    ''' found twice stops with a warning and focus on that row. OKData runs only when every check
    ''' passes.
    ''' </summary>
    Private Sub BtnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOk.Click
        If GridView.RowCount = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Dim mChk As Boolean = False
        ' The loop walks rows by moving the focus, since GetFocusedRowCellValue reads only the
        ' focused row.
        GridView.MoveFirst()
        Dim mFocusIndex As Integer = 0
        For mIndex = 0 To GridView.RowCount - 1
            mFocusIndex = GridView.FocusedRowHandle
            If Trim(GridView.GetFocusedRowCellValue("Lotno")).Length = 0 Then
                mChk = True
                MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                GridView.FocusedRowHandle = mFocusIndex
                Exit Sub
            End If
            GridView.MoveNext()
        Next
        GridView.MoveFirst()
        ' The second pass finds repeated lot numbers. The message names the repeated value.
        For mIndex = 0 To GridView.RowCount - 1
            mFocusIndex = GridView.FocusedRowHandle
            If ChkDupGrid(GridView.GetFocusedRowCellValue("Lotno")) = True Then
                mChk = True
                MessageBox.Show(GridView.GetFocusedRowCellValue("Lotno") & " " & mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                GridView.FocusedRowHandle = mFocusIndex
                Exit Sub
            End If
            GridView.MoveNext()
        Next
        GridView.MoveFirst()
        If mChk = False Then
            GridView.MoveFirst()
            Call OKData()
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds myDsApLot so that this item's rows are replaced by the grid's rows and every other
    ''' item's rows stay. It then fills the return slots and closes the form.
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
        Dim mSql As String = ""
        Try
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()
            Dim mRowCount As Integer = 0
            ' The filter is meant to match no row, so Fill yields an empty Apaddlotno table with
            ' the database columns. It serves as scratch space, and the connection is used only
            ' for this read.
            mSql = "Select * From Apaddlotno Where Docno='XXXXBlankXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)
            End Select
            ds = New DataSet
            myAdapter.Fill(ds, "Apaddlotno")

            Dim dr As DataRow
            Dim i As Integer
            Dim j As Integer
            Dim k As Integer
            ' Rows for other items are copied aside. Rows for TxtItem are left out, so they get
            ' replaced rather than added to.
            For i = 0 To myDsApLot.Tables("Apaddlotno").Rows.Count - 1
                If TxtItem.Value <> myDsApLot.Tables("Apaddlotno").Rows(i)("Item") Then
                    dr = ds.Tables("Apaddlotno").NewRow
                    dr("Item") = myDsApLot.Tables("Apaddlotno").Rows(i)("Item")
                    dr("Stcode") = myDsApLot.Tables("Apaddlotno").Rows(i)("Stcode")
                    dr("Lotno") = myDsApLot.Tables("Apaddlotno").Rows(i)("Lotno")
                    ' Lotlocation keeps only the trimmed text before the first "=", so "A1 =
                    ' Shelf" becomes "A1".
                    dr("Lotlocation") = Trim(myDsApLot.Tables("Apaddlotno").Rows(i)("Lotlocation").ToString.Split("=")(0))
                    dr("Lotquan") = myDsApLot.Tables("Apaddlotno").Rows(i)("Lotquan")
                    dr("Lotcost") = myDsApLot.Tables("Apaddlotno").Rows(i)("Lotcost")
                    dr("Lotsumcost") = myDsApLot.Tables("Apaddlotno").Rows(i)("Lotsumcost")
                    dr("Lotreducemoney") = myDsApLot.Tables("Apaddlotno").Rows(i)("Lotreducemoney")
                    dr("Lotamountcost") = myDsApLot.Tables("Apaddlotno").Rows(i)("Lotamountcost")
                    ds.Tables("Apaddlotno").Rows.Add(dr)
                End If
            Next
            ' Clear empties every table in myDsApLot. The copies made above are how the other
            ' items' rows survive it.
            myDsApLot.Clear()
            If ds.Tables("Apaddlotno").Rows.Count > 0 Then
                For j = 0 To ds.Tables("Apaddlotno").Rows.Count - 1
                    If TxtItem.Value <> ds.Tables("Apaddlotno").Rows(j)("Item") Then
                        dr = myDsApLot.Tables("Apaddlotno").NewRow
                        dr("Item") = ds.Tables("Apaddlotno").Rows(j)("Item")
                        dr("Stcode") = ds.Tables("Apaddlotno").Rows(j)("Stcode")
                        dr("Lotno") = ds.Tables("Apaddlotno").Rows(j)("Lotno")
                        dr("Lotlocation") = Trim(ds.Tables("Apaddlotno").Rows(j)("Lotlocation").ToString.Split("=")(0))
                        dr("Lotquan") = ds.Tables("Apaddlotno").Rows(j)("Lotquan")
                        dr("Lotcost") = ds.Tables("Apaddlotno").Rows(j)("Lotcost")
                        dr("Lotsumcost") = ds.Tables("Apaddlotno").Rows(j)("Lotsumcost")
                        dr("Lotreducemoney") = ds.Tables("Apaddlotno").Rows(j)("Lotreducemoney")
                        dr("Lotamountcost") = ds.Tables("Apaddlotno").Rows(j)("Lotamountcost")
                        myDsApLot.Tables("Apaddlotno").Rows.Add(dr)
                    End If
                Next
                ' A grid row is added only with a non-blank lot number and a quantity above 0, so
                ' a lot left at 0 is dropped. Example: with item 2 lot C held and item 1 edited to
                ' A=5, B=0, D=2, myDsApLot ends as item 2 C, item 1 A, item 1 D.
                For k = 0 To GridView.RowCount - 1
                    If Trim(GridView.GetRowCellValue(k, GridView.Columns("Lotno"))).Length > 0 Then

                        If GridView.GetRowCellValue(k, GridView.Columns("Lotquan")) > 0 Then
                            dr = myDsApLot.Tables("Apaddlotno").NewRow
                            dr("Item") = TxtItem.Value
                            dr("Stcode") = TxtStcode.Text
                            dr("Lotno") = GridView.GetRowCellValue(k, GridView.Columns("Lotno"))
                            dr("Lotlocation") = Trim(GridView.GetRowCellValue(k, GridView.Columns("Lotlocation")).ToString.Split("=")(0))
                            dr("Lotquan") = GridView.GetRowCellValue(k, GridView.Columns("Lotquan"))
                            dr("Lotcost") = GridView.GetRowCellValue(k, GridView.Columns("Lotcost"))
                            dr("Lotsumcost") = GridView.GetRowCellValue(k, GridView.Columns("Lotsumcost"))
                            dr("Lotreducemoney") = GridView.GetRowCellValue(k, GridView.Columns("Lotreducemoney"))
                            dr("Lotamountcost") = GridView.GetRowCellValue(k, GridView.Columns("Lotamountcost"))
                            myDsApLot.Tables("Apaddlotno").Rows.Add(dr)
                        End If

                    End If
                Next
            Else
                ' When no other item has rows, the grid rows are appended the same way.
                For k = 0 To GridView.RowCount - 1
                    If Trim(GridView.GetRowCellValue(k, GridView.Columns("Lotno"))).Length > 0 Then
                        If GridView.GetRowCellValue(k, GridView.Columns("Lotquan")) > 0 Then
                            dr = myDsApLot.Tables("Apaddlotno").NewRow
                            dr("Item") = TxtItem.Value
                            dr("Stcode") = TxtStcode.Text
                            dr("Lotno") = GridView.GetRowCellValue(k, GridView.Columns("Lotno"))
                            dr("Lotlocation") = Trim(GridView.GetRowCellValue(k, GridView.Columns("Lotlocation")).ToString.Split("=")(0))
                            dr("Lotquan") = GridView.GetRowCellValue(k, GridView.Columns("Lotquan"))
                            dr("Lotcost") = GridView.GetRowCellValue(k, GridView.Columns("Lotcost"))
                            dr("Lotsumcost") = GridView.GetRowCellValue(k, GridView.Columns("Lotsumcost"))
                            dr("Lotreducemoney") = GridView.GetRowCellValue(k, GridView.Columns("Lotreducemoney"))
                            dr("Lotamountcost") = GridView.GetRowCellValue(k, GridView.Columns("Lotamountcost"))
                            myDsApLot.Tables("Apaddlotno").Rows.Add(dr)
                        End If
                    End If
                Next
            End If
            ' Return slots on OK are: A = total quantity, B = total after reductions, C = total
            ' reduction as a Decimal (0 if it does not convert), E = total before reductions. D
            ' keeps the 0 set on Load.
            myFormParameterStrA = TxtQuan.Value
            myFormParameterStrB = TxtTotallotamount.Value
            myFormParameterStrC = TxtTotallotlotreducemoney.Value
            myFormParameterStrE = TxtTotallotsumcost.Value
            Try
                myFormParameterStrC = CDec(myFormParameterStrC)
            Catch ex As Exception
                myFormParameterStrC = 0
            End Try

            Me.Close()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mNotFoundMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
            Exit Sub
        End Try
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Cancelling zeroes every return slot, quantity included. Closing with F9 instead keeps
        ' the Load values.
        myFormParameterStrA = 0
        myFormParameterStrB = 0
        myFormParameterStrC = 0
        myFormParameterStrD = 0
        myFormParameterStrE = 0
        Me.Close()
    End Sub

    Private Sub GridView_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.GotFocus
        ' Key preview is off while the grid has focus, so Enter and the arrow keys act inside the
        ' grid instead of moving between controls.
        Me.KeyPreview = False
    End Sub

    Private Sub GridView_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.LostFocus
        Me.KeyPreview = True
    End Sub
    Private Sub GridView_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridView.CellValueChanged
        Dim mChecklotno As Integer = 0
        Dim mChk As Boolean = False
        ' Nothing runs while mChkLoop is False. Without that, Calcamount's own writes to
        ' Lotsumcost and Lotamountcost would come back here.
        If mChkLoop = True Then
            ' A changed lot number is checked twice: first against the other rows in the grid,
            ' then against Stcard rows from other documents. Focus then returns to the edited row;
            ' on the first hit its lot number is cleared.
            If e.Column.Name = "Lotno" Then
                mChecklotno = GridView.FocusedRowHandle
                GridView.MoveFirst()
                ' The scan tests every row, so a repeat between any two rows also clears the lot
                ' number of the row just edited.
                For mIndex1 = 0 To GridView.RowCount - 1
                    If ChkDupGrid(GridView.GetFocusedRowCellValue("Lotno")) = True Then
                        mChk = True
                        MessageBox.Show(GridView.GetFocusedRowCellValue("Lotno") & " " & mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        GridView.FocusedRowHandle = mChecklotno
                        ' Clearing the cell raises this handler again. A blank lot number passes
                        ' both checks, so that second call goes through quietly.
                        GridView.SetFocusedRowCellValue(GridView.Columns("Lotno"), "")
                        Exit Sub
                    End If
                    GridView.MoveNext()
                Next
                GridView.MoveFirst()
                ' Each grid row costs one Stcard query through ChkDupLotno, so a long grid means
                ' many round trips.
                For mIndex1 = 0 To GridView.RowCount - 1
                    If ChkDupLotno(TxtStcode.Text, GridView.GetFocusedRowCellValue("Lotno")) = True Then
                        mChk = True
                        MessageBox.Show(GridView.GetFocusedRowCellValue("Lotno") & " " & mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        GridView.FocusedRowHandle = mChecklotno
                        GridView.SetFocusedRowCellValue(GridView.Columns("Lotno"), "")
                        Exit Sub
                    End If
                    GridView.MoveNext()
                Next
                ' When no duplicate is found, focus goes back to the edited row that was saved
                ' before the scans.
                GridView.FocusedRowHandle = mChecklotno
            End If
            ' Edits to quantity, cost or reduction recompute the focused row, which is the edited
            ' one, and the totals.
            If e.Column.Name = "Lotquan" Then
                Call Calcamount()
            End If
            If e.Column.Name = "Lotcost" Then
                Call Calcamount()
            End If
            If e.Column.Name = "Lotreducemoney" Then
                Call Calcamount()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Recomputes only the focused row. Lotsumcost = Lotcost × Lotquan, and Lotamountcost = that
    ''' product minus Lotreducemoney, where DBNull counts as 0. It then refreshes the grid summaries
    ''' and copies the four totals into the text boxes. Example: quantity 4, cost 2.50 and reduction
    ''' 1.25 give 10.00 and 8.75.
    ''' </summary>
    Sub Calcamount()
        ' Finally sets mChkLoop back to True even when an error is reported, so a failed
        ' recalculation does not leave the handler switched off.
        mChkLoop = False
        Dim mQuan As Decimal = 0
        Dim mPrice As Decimal = 0
        Dim mReducemoney As Decimal = 0
        Dim mAmount As Decimal = 0
        Try
            mQuan = GridView.GetFocusedRowCellValue("Lotquan")
            mPrice = GridView.GetFocusedRowCellValue("Lotcost")
            ' Math.Round on a Decimal rounds a midpoint to the even digit, so 0.125 becomes 0.12.
            GridView.SetFocusedRowCellValue(GridView.Columns("Lotsumcost"), Math.Round(mPrice * mQuan, 2))
            If Not IsDBNull(GridView.GetFocusedRowCellValue("Lotreducemoney")) Then
                mReducemoney = GridView.GetFocusedRowCellValue("Lotreducemoney")
            End If
            mAmount = (mPrice * mQuan) - mReducemoney
            GridView.SetFocusedRowCellValue(GridView.Columns("Lotamountcost"), Math.Round(mAmount, 2))
            ' Summaries are refreshed before reading, so the totals include the row just
            ' recomputed.
            GridView.UpdateTotalSummary()
            TxtQuan.Value = Lotquan.SummaryItem.SummaryValue
            TxtTotallotsumcost.Value = Lotsumcost.SummaryItem.SummaryValue
            TxtTotallotamount.Value = Lotamountcost.SummaryItem.SummaryValue
            TxtTotallotlotreducemoney.Value = Lotreducemoney.SummaryItem.SummaryValue
            mChkLoop = True
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Finally
            mChkLoop = True
        End Try
    End Sub

    ''' <summary>
    ''' Opens the reduction calculator for the focused row. It gives the dialog the current
    ''' reduction and the gross amount, cost × quantity. myFormParameterStrA and C are saved and
    ''' restored around the dialog, because they hold this form's return values.
    ''' </summary>
    Private Sub RpLotreducemoney_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpLotreducemoney.ButtonClick
        Dim mForm As New Frm_calcreduce
        mForm.Location = New Point(159, 101)
        mForm.Calc.Text = Convert.ToString(GridView.GetFocusedRowCellValue("Lotreducemoney"))
        Dim mKeepA As String = myFormParameterStrA
        Dim mKeepC As String = myFormParameterStrC
        ' myFormParameterStrC holds "$" only while the dialog is open.
        myFormParameterStrC = "$"
        mForm.TxtAmount.Value = GridView.GetFocusedRowCellValue("Lotcost") * GridView.GetFocusedRowCellValue("Lotquan")
        mForm.ShowDialog(Me)
        mForm.Dispose()
        ' A non-empty myFormParameterStrA after the dialog is written as a Decimal into
        ' Lotreducemoney. The CellValueChanged that follows reruns Calcamount.
        If myFormParameterStrA.Length > 0 Then
            GridView.SetFocusedRowCellValue(GridView.Columns("Lotreducemoney"), CDec(myFormParameterStrA))
        End If
        myFormParameterStrA = mKeepA
        myFormParameterStrC = mKeepC
        ' Key preview stays off, since focus returns to the grid after the dialog.
        KeyPreview = False
    End Sub

End Class
