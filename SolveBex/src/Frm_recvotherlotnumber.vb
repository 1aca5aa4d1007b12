''' <summary>
''' Edits the lot rows of one item line: it loads that item's rows from the shared myDsRecvOtherLot
''' table into the grid, lets the user add rows from a barcode, a generated lot number or a blank
''' row, recalculates money per row, and on confirm writes the rows back into the shared table. Each
''' database step builds myConn and myCmd for the provider picked by myDatabasetype (0 OleDb, 1
''' SqlClient, 2 MySql) and opens them with myStrConn. Lot numbers are checked against the other
''' grid rows through ChkDupGrid and against Stcard rows of other documents through ChkDupLotno.
''' Results go back to the caller in myFormParameterStrA/B/C: quantity, total amount and total
''' reduction on confirm, and zeros on exit. mChkLoop is cleared while code writes grid cells, so
''' CellValueChanged reacts only to user edits.
''' </summary>
Public Class Frm_recvotherlotnumber
    Dim mCanopen As String = "Y"
    Dim mCanadd As String = "Y"
    Dim mCanedit As String = "Y"
    Dim mCandelete As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"
    Dim mFormtext As String = ""
    Dim mChkrundoc As String = "N"
    ''' <summary>
    ''' Gate for GridView_CellValueChanged. Calcamount, BtnAddItem_Click and AddLotno set it to
    ''' False while they write cells themselves and back to True when done (Finally or Catch), so
    ''' their own writes do not start the duplicate checks or a recursive recalculation.
    ''' </summary>
    Dim mChkLoop As Boolean = False
    ''' <summary>
    ''' Built-in message texts. SetLanguage replaces each of them when the language file has a
    ''' matching MSG record, so they must keep these defaults until Load has run SetLanguage.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Dim mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Dim mDeleteMsg As String = "ต้องการลบข้อมูลนี้หรือไม่ ? "
    Dim mWarningMsg1 As String = "ไม่มีการป้อน Lot Number โปรดตรวจสอบ !"
    Dim mWarningMsg2 As String = "Lot Number ซ้ำโปรดตรวจสอบ !"
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"

    ''' <summary>
    ''' Shared by ShowLotno, ChkDupLotno and OKData, each of which assigns a new DataSet. The grid
    ''' is bound to the DataTable object that ShowLotno created, so later reassignments of this
    ''' field do not change what the grid shows.
    ''' </summary>
    Private ds As DataSet
    Private da As SqlClient.SqlDataAdapter

    ''' <summary>
    ''' Acts only while KeyPreview is True, which the GridView focus handlers switch off while the
    ''' grid has focus. Enter and Down move forward with a simulated Tab and Up moves back with
    ''' Shift+Tab. F2 runs the same validation and save as the OK button. F9 closes without touching
    ''' the return parameters, so the caller gets the values Load set.
    ''' </summary>
    Private Sub Frm_recvotherlotnumber_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F2 Then
            Call BtnOk_Click(BtnOk, EventArgs.Empty)
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf e.Control = True And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                Dim mKeepA As String = myFormParameterStrA
                myFormParameterStrA = Name
                Dim FormLanguage As New Frm_language
                FormLanguage.Location = New Point(myScreenX, myScreenY)
                FormLanguage.ShowDialog()
                FormLanguage.Dispose()
                myFormParameterStrA = mKeepA
            End If
        End If

    End Sub

    Private Sub Frm_recvotherlotnumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Marks the Enter character as handled, so that only the Tab sent by the KeyDown handler
        ' acts on the key press.
        If e.KeyChar = ChrW(Keys.Enter) Then e.Handled = True

    End Sub

    ''' <summary>
    ''' The language setup runs before any data access, so the messages read from the language file
    ''' are already in place if loading the lots fails.
    ''' </summary>
    Private Sub Frm_recvotherlotnumber_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        Call SetLanguage()

        ' Return values are set at the start: the current quantity in A and zero in B and C.
        ' Closing with F9 or the window's close box leaves exactly these for the caller, because
        ' only BtnOk (through OKData) and BtnExit overwrite them.
        myFormParameterStrA = CStr(TxtQuan.Value)
        myFormParameterStrB = CStr(0)
        myFormParameterStrC = CStr(0)
        mFormtext = Me.Text

        Call ClearText()
        Call ShowLotno()

    End Sub

    Private Sub ClearText()
        TxtBarcode.Text = ""

    End Sub

    Private Sub SetLanguage()
        ' Reads Application.StartupPath\Language\<form name>.ns. Each line is comma separated and
        ' its first field names the kind of record, which selects the shared helper that applies
        ' it.
        Dim msFile As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        Dim sr As IO.StreamReader
        Dim msLine As String
        Dim mFields() As String
        Dim mText As String
        ' Without a language file, the texts from the designer and the built-in messages stay as
        ' they are.
        If Not IO.File.Exists(msFile) Then
            Exit Sub
        End If

        sr = IO.File.OpenText(msFile)
        Try
            msLine = sr.ReadLine
            Do While Not msLine Is Nothing
                mFields = Split(msLine, ",")
                mText = Trim(mFields(0))
                If mText = "LAB" Or mText = "BTN" Or mText = "CHB" Or mText = "TOT" Or mText = "GRB" Or mText = "TAB" Then
                    ShowLangText(Me, TabControl, ToolTip, mFields)
                End If
                If mText = "RBT" Then
                    ShowLangRadio(Me, TabControl, mFields)
                End If
                If mText = "CMB" Then
                    ShowLangCombo(Me, TabControl, mFields)
                End If
                If mText = "FRM" Then
                    ShowLangForm(Me, mFields)
                End If
                If mText = "TST" Or mText = "TSP" Then
                    ShowLangToolStrip(Me, mFields)
                End If
                If mText = "GRD" Then
                    ShowLangGrid(Me, GridView, mFields)
                End If
                If mText = "MSG" Then
                    ' For MSG records the second field is the message key (ADD, EDT, DEL, WAN1,
                    ' WAN2, DUP, NFD, ERR). An unknown key is ignored.
                    If mFields(1) = "ADD" Then mAddMsg = ShowLangMSG(mFields(1), mFields)
                    If mFields(1) = "EDT" Then mEditMsg = ShowLangMSG(mFields(1), mFields)
                    If mFields(1) = "DEL" Then mDeleteMsg = ShowLangMSG(mFields(1), mFields)
                    If mFields(1) = "WAN1" Then mWarningMsg1 = ShowLangMSG(mFields(1), mFields)
                    If mFields(1) = "WAN2" Then mWarningMsg2 = ShowLangMSG(mFields(1), mFields)
                    If mFields(1) = "DUP" Then mDupMsg = ShowLangMSG(mFields(1), mFields)
                    If mFields(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(mFields(1), mFields)
                    If mFields(1) = "ERR" Then mErrorMsg = ShowLangMSG(mFields(1), mFields)
                End If
                msLine = sr.ReadLine
                ' Trim turns a missing line at end of file into an empty string, so this test ends
                ' the loop both at end of file and at the first blank line. Records after a blank
                ' line are never applied.
                If Trim(msLine).Length = 0 Then Exit Do
            Loop
            sr.Close()
        Finally
            ' Disposes the reader even when a helper throws part way through the file. Close has
            ' already run on the normal path.
            If Not sr Is Nothing Then
                sr.Dispose()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Fills the location dropdown and loads this item's lot rows into the grid from
    ''' myDsRecvOtherLot. Lotlocation is held there as a bare code and is shown here as "code =
    ''' description". Calcamount runs at the end so that the total boxes match the loaded rows.
    ''' </summary>
    Private Sub ShowLotno()
        ' Any myDatabasetype other than 0, 1 or 2 leaves myConn and myCmd as they were from
        ' earlier use.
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
        Dim msSql As String = ""
        Dim mcChkLotlocation As String
        Dim mLotlocation As String
        Dim dr As DataRow

        Try
            With myConn
                ' Closes first because the ConnectionString of an open connection cannot be
                ' changed.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            '*************** Combo Warehouse ***************
            msSql = "Select * From Locationcode Order by Locationcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = msSql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ' Dropdown entries use the form "code = description". OKData later cuts each stored
            ' value at the first "=" to get the code back, so both sides must keep this format.
            Me.RpLotlocation.Items.Clear()
            Do While mySqldr.Read
                Me.RpLotlocation.Items.Add(mySqldr("Locationcode") & " = " & mySqldr("Locationdes"))
            Loop
            mySqldr.Close()
            ' In edition "E" the choices are replaced by one entry: the current location code with
            ' the branch name.
            If myEdition = "E" Then
                Me.RpLotlocation.Items.Clear()
                Me.RpLotlocation.Items.Add(myLocationcode & " = " & myBranchName)
            End If
            '***************

            msSql = "Select * From Recvotherlotno Where Docno='XXXXBlankXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(msSql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(msSql, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(msSql, myConn)
            End Select
            ds = New DataSet
            myAdapter.Fill(ds, "Recvotherlotno")
            Dim mCheck As Integer = 0
            Dim mLotquan As Decimal = 0
            ' Copies only the shared rows whose Item equals TxtItem. For example, shared rows for
            ' items 1, 1 and 2 with TxtItem 1 give two grid rows.
            For mRowcheck As Integer = 0 To myDsRecvOtherLot.Tables("Recvotherlotno").Rows.Count - 1
                If Me.TxtItem.Value = myDsRecvOtherLot.Tables("Recvotherlotno").Rows(mRowcheck).Item("Item") Then
                    dr = ds.Tables("Recvotherlotno").NewRow

                    dr.Item("Item") = Me.TxtItem.Value
                    dr.Item("Stcode") = Me.TxtStcode.Text
                    dr.Item("Lotno") = myDsRecvOtherLot.Tables("Recvotherlotno").Rows(mRowcheck).Item("Lotno")
                    'สาขา

                    msSql = "Select * From Locationcode Where Locationcode= @Locationcode  "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = msSql
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Locationcode", myDsRecvOtherLot.Tables("Recvotherlotno").Rows(mRowcheck).Item("Lotlocation").ToString)
                        mySqldr = .ExecuteReader
                    End With
                    ' Read returns False on an empty result. HasRows guards the field access, so a
                    ' missing code only leaves mLotlocation empty.
                    mySqldr.Read()

                    mLotlocation = ""
                    If mySqldr.HasRows = True Then
                        mLotlocation = mySqldr("Locationcode") & " = " & mySqldr("Locationdes")
                    End If
                    mySqldr.Close()
                    dr.Item("Lotlocation") = mLotlocation

                    dr.Item("Lotquan") = (myDsRecvOtherLot.Tables("Recvotherlotno").Rows(mRowcheck).Item("Lotquan"))
                    dr.Item("Lotcost") = (myDsRecvOtherLot.Tables("Recvotherlotno").Rows(mRowcheck).Item("Lotcost"))
                    dr.Item("Lotsumcost") = (myDsRecvOtherLot.Tables("Recvotherlotno").Rows(mRowcheck).Item("Lotsumcost"))
                    dr.Item("Lotreducemoney") = (myDsRecvOtherLot.Tables("Recvotherlotno").Rows(mRowcheck).Item("Lotreducemoney"))
                    dr.Item("Lotamountcost") = (myDsRecvOtherLot.Tables("Recvotherlotno").Rows(mRowcheck).Item("Lotamountcost"))
                    dr.Item("Expdate") = (myDsRecvOtherLot.Tables("Recvotherlotno").Rows(mRowcheck).Item("Expdate"))
                    ds.Tables("Recvotherlotno").Rows.Add(dr)
                    mCheck = mCheck + 1

                End If
            Next

            Me.GridControl.DataSource = ds.Tables("Recvotherlotno")
            Call Calcamount()
            myConn.Close()
        Catch ex As Exception
            ' Any failure (connection, query or a missing column in the shared table) shows
            ' mNotFoundMsg with the exception text. The grid keeps whatever binding it had before.
            MessageBox.Show(mNotFoundMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when Stcard already has a row with this Stcode whose Inseries equals the lot
    ''' number and whose Refdoc differs from LbRefdoc. Rows of the document being edited are
    ''' excluded, so saving it again does not flag its own lots. A blank lot number returns False
    ''' without any query.
    ''' </summary>
    Public Function ChkDupLotno(ByVal mStcode As String, ByVal mLotno As String)
        '-----------------------------------------------------------------------
        ' Object    : Check Dup Lotno  เช็คค่าใน Table
        '-----------------------------------------------------------------------
        Dim msSql As String = ""
        Dim myCount As Integer
        Dim RetunValue As Boolean

        RetunValue = False

        If Trim(mLotno).Length = 0 Then
            '--------------------------------------------- Function Return ---------------------------------------------
            ChkDupLotno = RetunValue

            Exit Function
            '-----------------------------------------------------------------------------------------------------------
        End If

        ' Replaces the shared myConn and myCmd. Callers must therefore finish their own reader
        ' work before they call this; AddLotno and the cell handler call it only after their
        ' lookups are done.
        If myConn IsNot Nothing Then myConn.Close()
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
            'Check ว่าเคยทำด้วย Stcode และ Lotno นี้แล้วหรือยัง
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            msSql = "Select * From Stcard Where Stcode=@Stcode And Inseries =@Inseries And Refdoc <> @Refdoc "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(msSql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(msSql, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(msSql, myConn)
            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue("@Stcode", mStcode)
            myAdapter.SelectCommand.Parameters.AddWithValue("@Inseries", mLotno)
            myAdapter.SelectCommand.Parameters.AddWithValue("@Refdoc", LbRefdoc.Text)
            ' Overwrites the ds field. This does not affect the grid, which stays bound to the
            ' table ShowLotno created.
            ds = New DataSet
            myAdapter.Fill(ds, "Stcard")
            myConn.Close()

            myCount = 0

            ' Any matching row counts as a duplicate, so the count only serves as a yes/no test.
            If ds.Tables("Stcard").Rows.Count > 0 Then
                myCount = myCount + 1
            End If

            If myCount > 0 Then
                RetunValue = True
            End If
            ChkDupLotno = RetunValue
        Catch ex As Exception
            MessageBox.Show(mNotFoundMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
            Exit Function
        End Try

    End Function


    ''' <summary>
    ''' Counts the grid rows whose Lotno equals the argument and reports a duplicate at two or more,
    ''' because the value being checked normally comes from one of those rows. With lots A, B, A,
    ''' checking A gives 2 (True) and checking B gives 1 (False). A blank value returns False, so
    ''' empty rows are never reported.
    ''' </summary>
    Public Function ChkDupGrid(ByVal mLotno As String)
        '-----------------------------------------------------------------------
        ' Object    : Check Dup Lotno  เช็คค่าใน Grid  
        '-----------------------------------------------------------------------
        Dim mCount As Integer
        Dim mResult As Boolean = False
        If Trim(mLotno).Length = 0 Then
            Return mResult
        End If

        mCount = 0
        For mRow As Integer = 0 To Me.GridView.RowCount - 1

            If Me.GridView.GetRowCellValue(mRow, Me.GridView.Columns("Lotno")) = mLotno Then
                mCount = mCount + 1
            End If

        Next
        If mCount >= 2 Then
            mResult = True
        End If
        Return mResult

    End Function

    ''' <summary>
    ''' Validates in three passes and stops at the first failing row: a blank lot number, a lot
    ''' repeated within the grid, then a lot already used in Stcard by another document. Each
    ''' failure shows a warning and leaves that row focused. OKData runs only when all three passes
    ''' succeed.
    ''' </summary>
    Private Sub BtnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOk.Click
        If Me.GridView.RowCount = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim ChkError As Boolean = False
        ' The loops walk the rows by moving the focus, because the checks read the focused row's
        ' cell. The loop counter only limits how many steps are taken.
        GridView.MoveFirst()
        Dim mRowIndex As Integer = 0

        For mRow As Integer = 0 To Me.GridView.RowCount - 1

            mRowIndex = GridView.FocusedRowHandle

            'Check Grid ค่าว่าง
            If Trim(Me.GridView.GetFocusedRowCellValue("Lotno")).Length = 0 Then
                ChkError = True
                MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                GridView.FocusedRowHandle = mRowIndex
                Exit Sub
            End If
            GridView.MoveNext()


        Next
        '-------------------------
        ' Grid
        '-------------------------   
        GridView.MoveFirst()

        For mRow As Integer = 0 To Me.GridView.RowCount - 1
            mRowIndex = GridView.FocusedRowHandle
            ' Check ค่าซ้ำใน Grid เอง

            If ChkDupGrid(Me.GridView.GetFocusedRowCellValue("Lotno")) = True Then
                ChkError = True
                MessageBox.Show(Me.GridView.GetFocusedRowCellValue("Lotno") & " " & mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                GridView.FocusedRowHandle = mRowIndex
                Exit Sub
            End If
            GridView.MoveNext()

        Next
        '-------------------------
        ' DataTable
        '-------------------------   
        GridView.MoveFirst()
        For mRow As Integer = 0 To Me.GridView.RowCount - 1
            mRowIndex = GridView.FocusedRowHandle

            ' Makes one database round trip per grid row, and each call opens and closes its own
            ' connection.
            If ChkDupLotno(Me.TxtStcode.Text, Me.GridView.GetFocusedRowCellValue("Lotno")) = True Then
                ChkError = True
                MessageBox.Show(Me.GridView.GetFocusedRowCellValue("Lotno") & " " & mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                GridView.FocusedRowHandle = mRowIndex
                Exit Sub
            End If
            GridView.MoveNext()

        Next

        ' This point is reached only when no pass exited early.
        If ChkError = False Then
            GridView.MoveFirst()

            Call OKData()
        End If

    End Sub
    ''' <summary>
    ''' Rebuilds the shared myDsRecvOtherLot. Rows for other items are kept, this item's rows are
    ''' replaced by the non-blank grid rows, and then the totals go back to the caller and the form
    ''' closes.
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
        Dim msSql As String = ""
        Dim dr As DataRow
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Dim mEditData As Integer = 0
            '**********************************************
            ' ให้เอาเท่าที่บน Form มาลง ที่ DataTable
            '********************************************
            msSql = "Select * From Recvotherlotno Where Docno='XXXXBlankXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(msSql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(msSql, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(msSql, myConn)
            End Select
            ds = New DataSet
            myAdapter.Fill(ds, "Recvotherlotno")
            ' Stages the rows of every other item. This item's old rows are left out, because the
            ' grid now holds their replacements.
            For mRowEdit As Integer = 0 To myDsRecvOtherLot.Tables("Recvotherlotno").Rows.Count - 1
                '-------------------------------------------------------
                'ต้อง Fillter Data ก่อน Line นี้
                '-------------------------------------------------------
                If Me.TxtItem.Value <> myDsRecvOtherLot.Tables("Recvotherlotno").Rows(mRowEdit).Item("Item") Then
                    dr = ds.Tables("Recvotherlotno").NewRow

                    dr.Item("Item") = (myDsRecvOtherLot.Tables("Recvotherlotno").Rows(mRowEdit).Item("Item"))
                    dr.Item("Stcode") = (myDsRecvOtherLot.Tables("Recvotherlotno").Rows(mRowEdit).Item("Stcode"))
                    dr.Item("Lotno") = (myDsRecvOtherLot.Tables("Recvotherlotno").Rows(mRowEdit).Item("Lotno"))
                    ' Stores the location as the trimmed text before the first "=". "WH01 = Main"
                    ' becomes "WH01", and a bare code with no "=" passes through unchanged.
                    dr.Item("Lotlocation") = Trim(CStr(myDsRecvOtherLot.Tables("Recvotherlotno").Rows(mRowEdit).Item("Lotlocation").ToString.Split("=")(0)))
                    dr.Item("Lotquan") = (myDsRecvOtherLot.Tables("Recvotherlotno").Rows(mRowEdit).Item("Lotquan"))
                    dr.Item("Lotcost") = (myDsRecvOtherLot.Tables("Recvotherlotno").Rows(mRowEdit).Item("Lotcost"))
                    dr.Item("Lotsumcost") = (myDsRecvOtherLot.Tables("Recvotherlotno").Rows(mRowEdit).Item("Lotsumcost"))
                    dr.Item("Lotreducemoney") = (myDsRecvOtherLot.Tables("Recvotherlotno").Rows(mRowEdit).Item("Lotreducemoney"))
                    dr.Item("Lotamountcost") = (myDsRecvOtherLot.Tables("Recvotherlotno").Rows(mRowEdit).Item("Lotamountcost"))
                    dr.Item("Expdate") = (myDsRecvOtherLot.Tables("Recvotherlotno").Rows(mRowEdit).Item("Expdate"))

                    ds.Tables("Recvotherlotno").Rows.Add(dr)

                End If
            Next

            '************************************************************************************************************************
            ' ให้เอาเท่าที่บน Form มาลง ที่ DataTable ใน 2 ครั้ง  ครั้งที่ 1 สำหรับ รายการที่ไม่ตรงเงื่อนไข() ครั้งที่ 2 สำหรับรายการที่ตรง เงื่อนไข()
            '************************************************************************************************************************
            '--------------------------------------------------------------------------------
            ' Add Data จาก DataSource เพิ่มนะ
            '--------------------------------------------------------------------------------
            myDsRecvOtherLot.Clear()
            '--------------------------------------------------------------------------------
            If ds.Tables("Recvotherlotno").Rows.Count > 0 Then
                For mRowEdit As Integer = 0 To ds.Tables("Recvotherlotno").Rows.Count - 1
                    '-------------------------------------------------------

                    If Me.TxtItem.Value <> ds.Tables("Recvotherlotno").Rows(mRowEdit).Item("Item") Then
                        dr = myDsRecvOtherLot.Tables("Recvotherlotno").NewRow

                        dr.Item("Item") = (ds.Tables("Recvotherlotno").Rows(mRowEdit).Item("Item"))
                        dr.Item("Stcode") = (ds.Tables("Recvotherlotno").Rows(mRowEdit).Item("Stcode"))
                        dr.Item("Lotno") = (ds.Tables("Recvotherlotno").Rows(mRowEdit).Item("Lotno"))
                        dr.Item("Lotlocation") = Trim(CStr(ds.Tables("Recvotherlotno").Rows(mRowEdit).Item("Lotlocation").ToString.Split("=")(0)))
                        dr.Item("Lotquan") = (ds.Tables("Recvotherlotno").Rows(mRowEdit).Item("Lotquan"))
                        dr.Item("Lotcost") = (ds.Tables("Recvotherlotno").Rows(mRowEdit).Item("Lotcost"))
                        dr.Item("Lotsumcost") = (ds.Tables("Recvotherlotno").Rows(mRowEdit).Item("Lotsumcost"))
                        dr.Item("Lotreducemoney") = (ds.Tables("Recvotherlotno").Rows(mRowEdit).Item("Lotreducemoney"))
                        dr.Item("Lotamountcost") = (ds.Tables("Recvotherlotno").Rows(mRowEdit).Item("Lotamountcost"))
                        dr.Item("Expdate") = (ds.Tables("Recvotherlotno").Rows(mRowEdit).Item("Expdate"))

                        myDsRecvOtherLot.Tables("Recvotherlotno").Rows.Add(dr)
                    End If

                Next
                '------------------------------------------------
                For mRow As Integer = 0 To Me.GridView.RowCount - 1
                    ' Grid rows with a blank Lotno are dropped. Item and Stcode come from the
                    ' form's fields, not from the grid cells.
                    If Trim(CStr(Me.GridView.GetRowCellValue(mRow, Me.GridView.Columns("Lotno")))).Length > 0 Then
                        dr = myDsRecvOtherLot.Tables("Recvotherlotno").NewRow
                        dr.Item("Item") = (Me.TxtItem.Value)
                        dr.Item("Stcode") = (Me.TxtStcode.Text)
                        dr.Item("Lotno") = (Me.GridView.GetRowCellValue(mRow, Me.GridView.Columns("Lotno")))
                        dr.Item("Lotlocation") = Trim(CStr(Me.GridView.GetRowCellValue(mRow, Me.GridView.Columns("Lotlocation")).ToString.Split("=")(0)))
                        dr.Item("Lotquan") = Me.GridView.GetRowCellValue(mRow, Me.GridView.Columns("Lotquan"))
                        dr.Item("Lotcost") = Me.GridView.GetRowCellValue(mRow, Me.GridView.Columns("Lotcost"))
                        dr.Item("Lotsumcost") = Me.GridView.GetRowCellValue(mRow, Me.GridView.Columns("Lotsumcost"))
                        dr.Item("Lotreducemoney") = Me.GridView.GetRowCellValue(mRow, Me.GridView.Columns("Lotreducemoney"))
                        dr.Item("Lotamountcost") = Me.GridView.GetRowCellValue(mRow, Me.GridView.Columns("Lotamountcost"))
                        dr.Item("Expdate") = Me.GridView.GetRowCellValue(mRow, Me.GridView.Columns("Expdate"))
                        myDsRecvOtherLot.Tables("Recvotherlotno").Rows.Add(dr)
                    End If
                Next
            Else
                For mRow As Integer = 0 To Me.GridView.RowCount - 1
                    If Trim(CStr(Me.GridView.GetRowCellValue(mRow, Me.GridView.Columns("Lotno")))).Length > 0 Then
                        dr = myDsRecvOtherLot.Tables("Recvotherlotno").NewRow
                        dr.Item("Item") = (Me.TxtItem.Value)
                        dr.Item("Stcode") = (Me.TxtStcode.Text)
                        dr.Item("Lotno") = (Me.GridView.GetRowCellValue(mRow, Me.GridView.Columns("Lotno")))
                        dr.Item("Lotlocation") = Trim(CStr(Me.GridView.GetRowCellValue(mRow, Me.GridView.Columns("Lotlocation")).ToString.Split("=")(0)))
                        dr.Item("Lotquan") = Me.GridView.GetRowCellValue(mRow, Me.GridView.Columns("Lotquan"))
                        dr.Item("Lotcost") = Me.GridView.GetRowCellValue(mRow, Me.GridView.Columns("Lotcost"))
                        dr.Item("Lotsumcost") = Me.GridView.GetRowCellValue(mRow, Me.GridView.Columns("Lotsumcost"))
                        dr.Item("Lotreducemoney") = Me.GridView.GetRowCellValue(mRow, Me.GridView.Columns("Lotreducemoney"))
                        dr.Item("Lotamountcost") = Me.GridView.GetRowCellValue(mRow, Me.GridView.Columns("Lotamountcost"))
                        dr.Item("Expdate") = Me.GridView.GetRowCellValue(mRow, Me.GridView.Columns("Expdate"))
                        myDsRecvOtherLot.Tables("Recvotherlotno").Rows.Add(dr)
                    End If
                Next
            End If


            '***********************

            myFormParameterStrA = CStr(TxtQuan.Value)
            myFormParameterStrB = CStr(TxtTotallotamount.Value)
            myFormParameterStrC = CStr(TxtTotallotlotreducemoney.Value)

            Me.Close()
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mNotFoundMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
            Exit Sub
        End Try
    End Sub


    ''' <summary>
    ''' Sets all three return values to zero and leaves the shared lot table untouched. Confirming
    ''' instead returns the totals from OKData.
    ''' </summary>
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        myFormParameterStrA = CStr(0)
        myFormParameterStrB = CStr(0)
        myFormParameterStrC = CStr(0)

        Me.Close()

    End Sub

    ''' <summary>
    ''' Adds a row with a blank lot number and the item's default location. The location is
    ''' Stcodemain.Locationmain for TxtStcode, replaced by myLocationcode when that is not blank,
    ''' then looked up to get the "code = description" text the dropdown uses. Only the quantity
    ''' total is refreshed afterwards.
    ''' </summary>
    Private Sub BtnAddItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddItem.Click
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
        Dim msSql As String = ""
        Dim mLocationmain As String
        Dim mLocationcodeListitem As String
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Kept False while the new row's cells are written, so CellValueChanged does not run
            ' duplicate checks on the blank lot number.
            mChkLoop = False

            mLocationmain = ""
            'หาค่า Locationmain
            msSql = "Select * From Stcodemain Where Stcode = @Stcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = msSql
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Stcode", Me.TxtStcode.Text)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()

            If mySqldr.HasRows = True Then
                mLocationmain = CStr(mySqldr("Locationmain"))
            End If
            mySqldr.Close()

            ' A non-blank myLocationcode always wins over the item's own main location.
            If Trim(myLocationcode).Length <> 0 Then mLocationmain = myLocationcode

            msSql = "Select * From Locationcode Where Locationcode= @Locationcode  "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = msSql
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Locationcode", mLocationmain)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()

            mLocationcodeListitem = ""
            If mySqldr.HasRows = True Then
                mLocationcodeListitem = mySqldr("Locationcode") & " = " & mySqldr("Locationdes")
            End If
            mySqldr.Close()
            '***************         
            GridView.MoveLast()
            ' The cells are filled on the grid's new-item row. The second AddNewRow turns that
            ' filled row into a regular row and focuses a fresh new row, which DeleteRow then
            ' throws away.
            GridView.AddNewRow()

            GridView.SetFocusedRowCellValue(Me.GridView.Columns("Item"), Me.TxtItem.Value)

            GridView.SetFocusedRowCellValue(Me.GridView.Columns("Lotno"), "")
            GridView.SetFocusedRowCellValue(Me.GridView.Columns("Lotlocation"), mLocationcodeListitem)
            ' New rows start with quantity 1, all money columns at 0 and no expiry date, so the
            ' amount columns stay 0 until quantity, cost or reduction is edited.
            GridView.SetFocusedRowCellValue(Me.GridView.Columns("Lotquan"), 1)
            GridView.SetFocusedRowCellValue(Me.GridView.Columns("Lotcost"), 0.0)
            GridView.SetFocusedRowCellValue(Me.GridView.Columns("Lotsumcost"), 0.0)
            GridView.SetFocusedRowCellValue(Me.GridView.Columns("Lotreducemoney"), 0.0)
            GridView.SetFocusedRowCellValue(Me.GridView.Columns("Lotamountcost"), 0.0)
            GridView.SetFocusedRowCellValue(Me.GridView.Columns("Expdate"), "")
            GridView.AddNewRow()
            GridView.DeleteRow(GridView.FocusedRowHandle)

            ' The footer summaries must be updated before SummaryValue is read. Otherwise TxtQuan
            ' would show the total from before this row was added.
            GridView.UpdateTotalSummary()
            Me.TxtQuan.Value = CDec(Lotquan.SummaryItem.SummaryValue)

            mChkLoop = True
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mNotFoundMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            mChkLoop = True
            myConn.Close()
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Deletes the focused row, then Calcamount refreshes the totals and also recalculates
    ''' whichever row gets focus after the deletion.
    ''' </summary>
    Private Sub BtnRemoveItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRemoveItem.Click
        Dim mQuan As Integer = 0
        Dim mRowIndex As Integer = GridView.FocusedRowHandle
        Dim mParSpec As String = CStr(Me.GridView.GetFocusedRowCellValue("Lotno"))
        Dim mParItem As Integer = 0
        Dim mParSpecitem As Integer = 0

        GridView.DeleteRow(mRowIndex)
        Call Calcamount()

    End Sub

    ''' <summary>
    ''' Turns KeyPreview off while the grid has focus, so Enter and the arrow keys reach the grid
    ''' editor instead of being changed into Tab by the form's KeyDown. LostFocus switches it back
    ''' on.
    ''' </summary>
    Private Sub GridView_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridView.GotFocus
        Me.KeyPreview = False

    End Sub

    Private Sub GridView_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridView.LostFocus
        Me.KeyPreview = True
    End Sub

    ''' <summary>
    ''' Enter or Tab adds the scanned lot number. Focus goes back to the barcode box either way,
    ''' ready for the next scan.
    ''' </summary>
    Private Sub TxtBarcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtBarcode.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            Call AddLotno()
        End If
        Me.TxtBarcode.Focus()
    End Sub

    ''' <summary>
    ''' Adds a row whose lot number is the barcode text and checks it against the grid and Stcard.
    ''' The default location is found as in BtnAddItem_Click, and the expiry is computed from the
    ''' item's Stcodemain.Expdate day count. A blank barcode does nothing.
    ''' </summary>
    Private Sub AddLotno()
        If Trim(TxtBarcode.Text).Length = 0 Then Exit Sub
        Dim mExpmonth As Integer
        Dim mDay As String
        Dim mMonth As String
        Dim mYeara As String
        Dim mDate As String
        Dim mDateloop As Date
        mChkLoop = False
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
        Dim msSql As String = ""
        Dim mLocationmain As String
        Dim mLocationcodeListitem As String
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mLocationmain = ""
            mExpmonth = 0
            'หาค่า Locationmain
            msSql = "Select * From Stcodemain Where Stcode = @Stcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = msSql
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Stcode", Me.TxtStcode.Text)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()

            If mySqldr.HasRows = True Then
                mLocationmain = CStr(mySqldr("Locationmain"))
                ' Stcodemain.Expdate holds a whole number of days. When it is 0 or the item has no
                ' Stcodemain row, the expiry cell is left blank.
                mExpmonth = CInt(mySqldr("Expdate"))
            End If
            mySqldr.Close()

            If Trim(myLocationcode).Length <> 0 Then mLocationmain = myLocationcode

            msSql = "Select * From Locationcode Where Locationcode= @Locationcode  "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = msSql
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Locationcode", mLocationmain)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()

            mLocationcodeListitem = ""
            If mySqldr.HasRows = True Then
                mLocationcodeListitem = mySqldr("Locationcode") & " = " & mySqldr("Locationdes")
            End If
            mySqldr.Close()

            GridView.AddNewRow()
            GridView.SetFocusedRowCellValue(Me.GridView.Columns("Item"), Me.TxtItem.Value)
            GridView.SetFocusedRowCellValue(Me.GridView.Columns("Stcode"), Me.TxtStcode.Text)
            GridView.SetFocusedRowCellValue(Me.GridView.Columns("Lotno"), TxtBarcode.Text)
            GridView.SetFocusedRowCellValue(Me.GridView.Columns("Lotlocation"), mLocationcodeListitem)
            GridView.SetFocusedRowCellValue(Me.GridView.Columns("Lotquan"), 1)
            GridView.SetFocusedRowCellValue(Me.GridView.Columns("Lotcost"), 0.0)
            GridView.SetFocusedRowCellValue(Me.GridView.Columns("Lotsumcost"), 0.0)
            GridView.SetFocusedRowCellValue(Me.GridView.Columns("Lotreducemoney"), 0.0)
            GridView.SetFocusedRowCellValue(Me.GridView.Columns("Lotamountcost"), 0.0)
            If mExpmonth > 0 Then
                ' Expiry is the receipt date itself plus the item's Expdate days.
                mDateloop = TxtDays.DateTime.Date
                mDateloop = DateAdd(DateInterval.Day, CDbl(mExpmonth), mDateloop)
                ' Builds the expiry text as dd/MM/yyyy. Day and month are padded to two digits, so
                ' day 4 of month 2 gives "04/02/". The year is the third part of
                ' ToString("dd\/MM\/yyyy"), whose escaped slashes stay literal, so it follows the
                ' calendar of the current culture.
                mDay = Trim(mDateloop.Day)
                mMonth = Trim(mDateloop.Month)
                mYeara = mDateloop.ToString("dd\/MM\/yyyy").Split("/")(2)
                If mDay.Length = 1 Then mDay = "0" & mDay
                If mMonth.Length = 1 Then mMonth = "0" & mMonth
                mDate = mDay & "/" & mMonth & "/" & mYeara
                GridView.SetFocusedRowCellValue(Me.GridView.Columns("Expdate"), mDate)
            Else
                GridView.SetFocusedRowCellValue(Me.GridView.Columns("Expdate"), "")
            End If
            GridView.AddNewRow()
            GridView.DeleteRow(GridView.FocusedRowHandle)
            Dim mRow As Integer = 0
            Dim mChkSumSerial As Boolean = False
            ' Remembers the row focused after the commit. If a duplicate is found, focus goes back
            ' to this row and its Lotno is blanked, whichever row the scan was on. mChkLoop is
            ' still False at that point, so blanking it does not start the cell handler.
            mRow = GridView.FocusedRowHandle
            GridView.MoveFirst()
            'Check ค่าซ้ำใน Grid เอง
            For mRowchk As Integer = 0 To Me.GridView.RowCount - 1
                If ChkDupGrid(Me.GridView.GetFocusedRowCellValue("Lotno")) = True Then
                    mChkSumSerial = True
                    MessageBox.Show(Me.GridView.GetFocusedRowCellValue("Lotno") & " " & mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    GridView.FocusedRowHandle = mRow
                    GridView.SetFocusedRowCellValue(Me.GridView.Columns("Lotno"), "")
                    Exit Sub
                End If
                GridView.MoveNext()
            Next
            '-------------------------
            ' DataTable
            '-------------------------   
            GridView.MoveFirst()
            ' Checks every grid row against Stcard, not only the new one, with one query per row.
            For mRowchk As Integer = 0 To Me.GridView.RowCount - 1

                If ChkDupLotno(TxtStcode.Text, Me.GridView.GetFocusedRowCellValue("Lotno")) = True Then
                    mChkSumSerial = True
                    MessageBox.Show(Me.GridView.GetFocusedRowCellValue("Lotno") & " " & mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    GridView.FocusedRowHandle = mRow
                    GridView.SetFocusedRowCellValue(Me.GridView.Columns("Lotno"), "")
                    Exit Sub
                End If
                GridView.MoveNext()

            Next
            ' Quantity and amount totals are refreshed only when both duplicate checks pass. After
            ' an early exit the totals are left as they were before this row was added.
            GridView.UpdateTotalSummary()
            ' The Lotquan summary is the quantity sum over all rows.
            Me.TxtQuan.Value = CDec(Lotquan.SummaryItem.SummaryValue)
            Me.TxtTotallotamount.Value = CDec(Lotamountcost.SummaryItem.SummaryValue)

            myConn.Close()
            mChkLoop = True

            ' The barcode box is cleared only on success. After a duplicate or an error the text
            ' stays so it can be corrected.
            Me.TxtBarcode.Text = ""
        Catch ex As Exception
            MessageBox.Show(mNotFoundMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        Finally
            myConn.Close()
            mChkLoop = True
        End Try

    End Sub

    ''' <summary>
    ''' Generates a lot number: Stcode, "-", the LbYears text, two-digit month, two-digit day, then
    ''' the long time string with its colons removed (for example "14:05:30" becomes "140530"; the
    ''' time pattern depends on the culture). It only fills the barcode box, and the row is added
    ''' when the user presses Enter or Tab there.
    ''' </summary>
    Private Sub BtnRundoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRundoc.Click
        Me.TxtBarcode.Text = Me.TxtStcode.Text & "-" & Me.LbYears.Text & IIf(DateTime.Now.Month < 10, "0" & DateTime.Now.Month, DateTime.Now.Month) & IIf(DateTime.Now.Day < 10, "0" & DateTime.Now.Day, DateTime.Now.Day) & Replace(DateTime.Now.ToLongTimeString, ":", "")
        TxtBarcode.Focus()

    End Sub

    ''' <summary>
    ''' Acts only on user edits (mChkLoop True). A Lotno change runs the grid and Stcard duplicate
    ''' scans and blanks the edited row's lot number on the first hit. Quantity, cost and reduction
    ''' changes recalculate the focused row and the totals.
    ''' </summary>
    Private Sub GridView_CellValueChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridView.CellValueChanged
        Dim mCurrent As Integer = 0
        Dim mChkSumSerial As Boolean = False
        If mChkLoop = True Then
            If e.Column.Name = "Lotno" Then
                mCurrent = GridView.FocusedRowHandle
                GridView.MoveFirst()
                ' Check ค่าซ้ำใน Grid เอง
                For mRow As Integer = 0 To Me.GridView.RowCount - 1
                    If ChkDupGrid(Me.GridView.GetFocusedRowCellValue("Lotno")) = True Then
                        mChkSumSerial = True
                        MessageBox.Show(Me.GridView.GetFocusedRowCellValue("Lotno") & " " & mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        GridView.FocusedRowHandle = mCurrent
                        GridView.SetFocusedRowCellValue(Me.GridView.Columns("Lotno"), "")
                        Exit Sub
                    End If
                    GridView.MoveNext()
                Next
                '-------------------------
                ' DataTable
                '-------------------------   
                GridView.MoveFirst()
                For mRow As Integer = 0 To Me.GridView.RowCount - 1
                    If ChkDupLotno(TxtStcode.Text, Me.GridView.GetFocusedRowCellValue("Lotno")) = True Then
                        mChkSumSerial = True
                        MessageBox.Show(Me.GridView.GetFocusedRowCellValue("Lotno") & " " & mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        GridView.FocusedRowHandle = mCurrent
                        GridView.SetFocusedRowCellValue(Me.GridView.Columns("Lotno"), "")
                        Exit Sub
                    End If
                    GridView.MoveNext()
                Next
                ' Puts focus back on the edited row, because both scans moved the focus through
                ' the whole grid.
                GridView.FocusedRowHandle = mCurrent
            End If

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
    ''' Recalculates only the focused row: Lotsumcost = round(cost × quantity, 2) and Lotamountcost
    ''' = round(cost × quantity − reduction, 2), then refreshes all three total boxes. With quantity
    ''' 3, cost 12.505 and reduction 5, the sum is 37.515 and is stored as 37.52 (Decimal rounding
    ''' goes to the even digit), and the amount is 32.515, stored as 32.52.
    ''' </summary>
    Public Sub Calcamount()
        ' Cleared so that the cell writes below do not start CellValueChanged, which would call
        ' this method again. Finally sets it back even after an error.
        mChkLoop = False
        Dim mLotquan As Decimal = 0
        Dim mLotcost As Decimal = 0
        Dim mLotreducemoney As Decimal = 0
        Dim mLotamountcost As Decimal = 0
        Try
            mLotquan = CDec(GridView.GetFocusedRowCellValue("Lotquan"))
            mLotcost = CDec(GridView.GetFocusedRowCellValue("Lotcost"))
            GridView.SetFocusedRowCellValue(Me.GridView.Columns("Lotsumcost"), Math.Round(mLotcost * mLotquan, 2))
            ' A null reduction counts as 0. A null quantity or cost makes CDec throw, and the
            ' error message is shown.
            If IsDBNull(GridView.GetFocusedRowCellValue("Lotreducemoney")) = False Then
                mLotreducemoney = CDec(GridView.GetFocusedRowCellValue("Lotreducemoney"))
            End If
            mLotamountcost = (mLotcost * mLotquan) - mLotreducemoney
            GridView.SetFocusedRowCellValue(Me.GridView.Columns("Lotamountcost"), Math.Round(mLotamountcost, 2))

            GridView.UpdateTotalSummary()
            Me.TxtQuan.Value = CDec(Lotquan.SummaryItem.SummaryValue)
            Me.TxtTotallotamount.Value = CDec(Lotamountcost.SummaryItem.SummaryValue)
            Me.TxtTotallotlotreducemoney.Value = CDec(Lotreducemoney.SummaryItem.SummaryValue)
            mChkLoop = True
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Finally
            mChkLoop = True
        End Try
    End Sub

    ''' <summary>
    ''' Opens the reduction calculator with the current reduction and a base amount of cost ×
    ''' quantity. It sets myFormParameterStrC to "$" for the dialog and reads the result from
    ''' myFormParameterStrA. A non-empty result is written to Lotreducemoney, which triggers
    ''' Calcamount through CellValueChanged. The previous A and C values are restored afterwards.
    ''' </summary>
    Private Sub RpLotreducemoney_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpLotreducemoney.ButtonClick
        Dim data As Frm_calcreduce = New Frm_calcreduce()
        data.Location = New Point(159, 101)
        data.Calc.Text = Convert.ToString(Me.GridView.GetFocusedRowCellValue("Lotreducemoney"))
        Dim mKeepA As String = myFormParameterStrA
        Dim mKeepC As String = myFormParameterStrC
        myFormParameterStrC = "$"

        data.TxtAmount.Value = GridView.GetFocusedRowCellValue("Lotcost") * GridView.GetFocusedRowCellValue("Lotquan")
        data.ShowDialog(Me)
        data.Dispose()

        ' An empty myFormParameterStrA leaves the reduction unchanged.
        If myFormParameterStrA.Length > 0 Then
            Me.GridView.SetFocusedRowCellValue(Me.GridView.Columns("Lotreducemoney"), CDec(myFormParameterStrA))
        End If
        myFormParameterStrA = mKeepA
        myFormParameterStrC = mKeepC
        ' Keeps KeyPreview off because focus returns to the grid editor after the dialog closes.
        Me.KeyPreview = False
    End Sub

End Class
