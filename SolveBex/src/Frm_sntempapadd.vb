' Lets the user view and edit the serial numbers of one item line. At load, the rows of the
' dataset table mySN whose Item matches TxtItem are copied into the grid. The user then adds
' serials one at a time, by barcode or as a generated numeric range, or removes them, and OKData
' writes the grid back into mySN. Each database step creates a connection and command for the
' provider picked by myDatabasetype (0 OleDb, 1 SqlClient, 2 MySql) and stores them in myConn and
' myCmd, which later methods reuse. New serials are rejected when the same value is already in the
' grid or in Stcard for the same stock code, and mChkLoop is switched off while code fills cells
' so that the CellValueChanged checks run only for user edits.
Imports MySql.Data.MySqlClient
Public Class Frm_sntempapadd
    Private mCanopen As String = "Y"
    Private mCanadd As String = "Y"
    Private mCanedit As String = "Y"
    Private mCandelete As String = "Y"
    Private mCanprint As String = "Y"
    Private mCandesign As String = "Y"
    Private mFormtext As String = ""
    Private mChkrundoc As String = "N"
    ''' <summary>
    ''' Guard for GridView_CellValueChanged: while it is False the handler returns at once. Methods
    ''' that write cells themselves set it False first and True again when done. It starts False and
    ''' becomes True when Load calls ClearText.
    ''' </summary>
    Dim mChkLoop As Boolean = False

    ''' <summary>
    ''' Default message texts. SetLanguage replaces each one when the language file has a MSG line
    ''' with its key (ERR, ADD, EDT, DEL, WAN1, WAN2, NFD, DUP).
    ''' </summary>
    Private mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Private mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Private mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Private mDeleteMsg As String = "ต้องการลบข้อมูลนี้หรือไม่ ? "
    Private mWarningMsg1 As String = "ไม่มีการป้อนเลขที่เอกสารโปรดตรวจสอบ !"
    Private mWarningMsg2 As String = "Series Number ซ้ำโปรดตรวจสอบ !"
    Private mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Private mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"

    Dim ds As DataSet
    Dim dsRecv As DataSet

    Dim da As SqlClient.SqlDataAdapter
    Dim daRecv As SqlClient.SqlDataAdapter

    ''' <summary>
    ''' Enter and Down move to the next control by sending Tab, and Up sends Shift+Tab to move back.
    ''' F2 saves and closes, F9 closes without saving, and Ctrl+L opens the language editor unless
    ''' myVersion is "SS".
    ''' </summary>
    Private Sub Frm_sntempapadd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            System.Windows.Forms.SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            System.Windows.Forms.SendKeys.SendWait("+{Tab}")

        ElseIf e.KeyCode = Keys.F2 Then
            OKData()
            ' OKData closes the form only when it succeeds, so this second Close makes F2 close
            ' the form even after OKData has shown an error.
            Me.Close()
        End If
        If e.KeyCode = Keys.F9 Then
            Me.Close()
        End If
        If e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                ' The editor is shown modally and disposed as soon as it returns; this form's name
                ' goes out through myFormParameterStrA before it opens.
                myFormParameterStrA = Me.Name
                Dim frmLan As Frm_language
                frmLan = New Frm_language
                frmLan.Location = New Point(myScreenX, myScreenY)
                frmLan.ShowDialog()
                frmLan.Dispose()
            End If
        End If
    End Sub

    Private Sub Frm_sntempapadd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Marks the Enter character as handled, since KeyDown has already turned Enter into a Tab.
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Order matters: the language file is built and applied first, and myFormParameterStrA takes
    ''' the incoming TxtQuan value so it holds a count even if ShowSN fails. ShowSN then loads the
    ''' rows and overwrites both with the real count.
    ''' </summary>
    Private Sub Frm_sntempapadd_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        Call SetLanguage()
        myFormParameterStrA = TxtQuan.Value
        mFormtext = Me.Text
        Call ClearText()
        Call ShowSN()
    End Sub

    ''' <summary>
    ''' Resets the range inputs with mChkLoop off and always leaves it True, so calling this also
    ''' ends any suppression the caller started.
    ''' </summary>
    Private Sub ClearText()
        mChkLoop = False
        TxtSeries.Text = ""
        TxtNumbegin.Value = 0
        TxtNumend.Value = 0
        mChkLoop = True
    End Sub

    ''' <summary>
    ''' Applies Language\&lt;form name&gt;.ns under the startup folder; if the file is missing, the
    ''' default texts stay. Each line is split on commas, and its first field picks the helper that
    ''' applies it.
    ''' </summary>
    Private Sub SetLanguage()
        Dim mFileS As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If System.IO.File.Exists(mFileS) = False Then Exit Sub
        Dim mStr As String, mStrAry() As String
        Dim mUse As String
        Dim objReader As System.IO.StreamReader
        objReader = System.IO.File.OpenText(mFileS)
        Using objReader
            mStr = objReader.ReadLine
            Do Until mStr Is Nothing
                mStrAry = Split(mStr, ",")
                mUse = Trim(mStrAry(0))
                If mUse = "LAB" Or mUse = "BTN" Or mUse = "CHB" Or mUse = "TOT" Or mUse = "GRB" Or mUse = "TAB" Then
                    Call ShowLangText(Me, TabControl, ToolTip, mStrAry)
                End If
                If mUse = "RBT" Then
                    Call ShowLangRadio(Me, TabControl, mStrAry)
                End If
                If mUse = "CMB" Then
                    Call ShowLangCombo(Me, TabControl, mStrAry)
                End If
                If mUse = "FRM" Then
                    Call ShowLangForm(Me, mStrAry)
                End If
                If mUse = "TST" Or mUse = "TSP" Then
                    Call ShowLangToolStrip(Me, mStrAry)
                End If
                If mUse = "GRD" Then
                    Call ShowLangGrid(Me, GridView, mStrAry)
                End If
                ' MSG lines carry the message key in the second field. For example, a line
                ' starting "MSG,ADD" replaces mAddMsg with what ShowLangMSG returns for that line.
                If mUse = "MSG" Then
                    If mStrAry(1) = "ADD" Then
                        mAddMsg = ShowLangMSG(mStrAry(1), mStrAry)
                    End If
                    If mStrAry(1) = "EDT" Then
                        mEditMsg = ShowLangMSG(mStrAry(1), mStrAry)
                    End If
                    If mStrAry(1) = "DEL" Then
                        mDeleteMsg = ShowLangMSG(mStrAry(1), mStrAry)
                    End If
                    If mStrAry(1) = "WAN1" Then
                        mWarningMsg1 = ShowLangMSG(mStrAry(1), mStrAry)
                    End If
                    If mStrAry(1) = "WAN2" Then
                        mWarningMsg2 = ShowLangMSG(mStrAry(1), mStrAry)
                    End If
                    If mStrAry(1) = "DUP" Then
                        mDupMsg = ShowLangMSG(mStrAry(1), mStrAry)
                    End If
                    If mStrAry(1) = "NFD" Then
                        mNotFoundMsg = ShowLangMSG(mStrAry(1), mStrAry)
                    End If
                    If mStrAry(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(mStrAry(1), mStrAry)
                    End If
                End If
                mStr = objReader.ReadLine
                ' Reading stops at the first blank line as well as at the end of the file. Trim
                ' turns the Nothing returned at the end of the file into an empty string, so both
                ' cases leave here.
                If Trim(mStr).Length = 0 Then
                    Exit Do
                End If
            Loop
            objReader.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Loads the location choices and the grid. The grid table comes from ApaddSN's column layout,
    ''' with Item aliased as RowNo, and its rows are built from mySN rather than read from the
    ''' database.
    ''' </summary>
    Private Sub ShowSN()
        ' 0 selects OleDb, 1 SqlClient and 2 MySql. Any other value leaves myConn and myCmd as
        ' they were.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Dim mSql As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Every location becomes one dropdown entry in the form "code = description";
            ' GetLocation later cuts the code back out of this text.
            mSql = "Select * From Locationcode Order by Locationcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            RpSNLocation.Items.Clear()
            Do While mySqldr.Read
                RpSNLocation.Items.Add(mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes"))
            Loop
            mySqldr.Close()
            ' Edition "E" replaces the full list with only the user's own location, myLocationcode
            ' paired with myBranchName.
            If myEdition = "E" Then
                RpSNLocation.Items.Clear()
                RpSNLocation.Items.Add(myLocationcode & " = " & myBranchName)
            End If

            ' The rows added to this table come from mySN, not from this query, so the fill is
            ' used for the table's columns.
            mSql = "Select ApaddSN.*,Item As RowNo From ApaddSN Where Docno='XXXXBlankXXXX'"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    With myAdapter
                        .SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                    End With
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    With myAdapter
                        .SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    End With
                Case 2
                    myAdapter = New MySqlDataAdapter
                    With myAdapter
                        .SelectCommand = New MySqlCommand(mSql, myConn)
                    End With
            End Select
            ds = New DataSet
            myAdapter.Fill(ds, "ApaddSN")

            Dim mCountSN As Integer = 0
            Dim I As Integer
            Dim mDr As DataRow
            ' Copies only the mySN rows of the current item. RowNo keeps the row's index in mySN:
            ' with mySN items 1, 2, 1 and TxtItem 1, the grid gets two rows with RowNo 0 and 2,
            ' and the count is 2.
            For I = 0 To myDataset.Tables("mySN").Rows.Count - 1
                If TxtItem.Value = myDataset.Tables("mySN").Rows(I)("Item") Then
                    mDr = ds.Tables("ApaddSN").NewRow
                    mDr("RowNo") = I
                    mDr("Item") = TxtItem.Value
                    mDr("SN") = myDataset.Tables("mySN").Rows(I)("SN")
                    ' Turns the stored location code into its "code = description" display text.
                    ' An unknown code gives an empty cell, because HasRows is checked after the
                    ' single Read.
                    mSql = "Select * From Locationcode Where Locationcode= '" & Replace(myDataset.Tables("mySN").Rows(I)("SNLocation") & "", "'", "''") & "'  "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    Dim mLocation As String = ""
                    If mySqldr.HasRows = True Then
                        mLocation = mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes")
                    End If
                    mySqldr.Close()
                    mDr("SNLocation") = mLocation
                    ds.Tables("ApaddSN").Rows.Add(mDr)

                    mCountSN += 1
                End If
            Next I
            ' The grid shows the built table, and TxtQuan and myFormParameterStrA both take the
            ' number of serials found for this item.
            GridControl.DataSource = ds.Tables("ApaddSN")
            TxtQuan.Value = mCountSN
            myFormParameterStrA = mCountSN
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mNotFoundMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when Stcard already has a row with this stock code and this Inseries value. It
    ''' closes and then replaces the shared myConn and myCmd, so the caller's connection objects are
    ''' no longer the ones in use after it returns.
    ''' </summary>
    Public Function ChkDupSN(ByVal mStcode As String, ByVal mSN As String)
        If myConn IsNot Nothing Then myConn.Close()
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Dim mSql As String = ""
        Dim mChkDup As Boolean = False
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mSql = "Select * From Stcard Where Stcode='" & Replace(mStcode, "'", "''") & "' And Inseries ='" & Replace(mSN, "'", "''") & "' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    With myAdapter
                        .SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                    End With
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    With myAdapter
                        .SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    End With
                Case 2
                    myAdapter = New MySqlDataAdapter
                    With myAdapter
                        .SelectCommand = New MySqlCommand(mSql, myConn)
                    End With
            End Select
            ds = New DataSet
            myAdapter.Fill(ds, "Stcard")
            Dim mCount As Integer = 0
            If ds.Tables("Stcard").Rows.Count > 0 Then
                mCount += 1
            End If
            If mCount > 0 Then
                mChkDup = True
            End If
            myConn.Close()
            Return mChkDup
        Catch ex As Exception
            MessageBox.Show(mNotFoundMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
            ' On any error, the message is shown and True is returned, so callers treat the serial
            ' as a duplicate and drop it rather than keep an unchecked value.
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Counts the grid rows whose SN equals mSN and reports a duplicate only when there are more
    ''' than one, because the value being checked already sits in its own row. It walks the grid by
    ''' moving the focused row, so afterwards focus is no longer where the caller left it.
    ''' </summary>
    Public Function ChkDupGrid(ByVal mSN As String)
        Dim mChkDup As Boolean = False
        Dim mCount As Integer = 0
        GridView.MoveFirst()
        For I As Integer = 0 To GridView.RowCount - 1
            If GridView.GetFocusedRowCellValue("SN") = mSN Then
                mCount += 1
            End If
            GridView.MoveNext()
        Next I

        If mCount > 1 Then
            mChkDup = True
        End If
        Return mChkDup
    End Function

    Private Sub BtnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOk.Click
        OKData()
    End Sub

    ''' <summary>
    ''' Writes the grid back into mySN. Rows of this item that are gone from the grid are removed,
    ''' rows whose SN is still present get their location updated, and new SNs are appended. Then
    ''' the form closes.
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
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Dim mSql As String = ""

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            GridView.MoveFirst()

            Dim I As Integer, J As Integer
            ' A serial of this item that no grid row holds any more was edited away, so its mySN row goes.
            For J = myDataset.Tables("mySN").Rows.Count - 1 To 0 Step -1
                ' The loop runs from the last row down so that RemoveAt never shifts a row that
                ' has not yet been checked.
                If myDataset.Tables("mySN").Rows(J)("Item") = TxtItem.Value And Not SNInGrid(myDataset.Tables("mySN").Rows(J)("SN") & "") Then
                    myDataset.Tables("mySN").Rows.RemoveAt(J)
                End If
            Next J
            Dim mRow As DataRow
            Dim mCountSN As Integer = 0
            ' Visits each grid row by moving focus from the first row. Rows with an empty SN, such
            ' as a blank row added by BtnAddItem, are skipped and never stored.
            For I = 0 To GridView.RowCount - 1
                If GridView.GetFocusedRowCellValue("SN") <> "" Then
                    If myDataset.Tables("mySN").Rows.Count > 0 Then
                        For J = 0 To myDataset.Tables("mySN").Rows.Count - 1
                            ' Matching is by SN alone, whatever the Item of the mySN row. Every
                            ' match gets its location converted from "code = description" back to
                            ' the bare code.
                            If GridView.GetFocusedRowCellValue("SN") = myDataset.Tables("mySN").Rows(J)("SN") Then
                                mCountSN += 1
                                myDataset.Tables("mySN").Rows(J)("SNLocation") = GetLocation(GridView.GetFocusedRowCellValue("SNLocation"))
                            End If
                        Next J
                        ' mCountSN counts matches for the current grid row only; zero means this
                        ' SN is new, so a row is appended for the current item.
                        If mCountSN = 0 Then
                            mRow = myDataset.Tables("mySN").NewRow
                            mRow("Item") = TxtItem.Value
                            mRow("SN") = GridView.GetFocusedRowCellValue("SN")
                            mRow("SNLocation") = GetLocation(GridView.GetFocusedRowCellValue("SNLocation"))
                            myDataset.Tables("mySN").Rows.Add(mRow)
                        End If
                    Else
                        mRow = myDataset.Tables("mySN").NewRow
                        mRow("Item") = TxtItem.Value
                        mRow("SN") = GridView.GetFocusedRowCellValue("SN")
                        mRow("SNLocation") = GetLocation(GridView.GetFocusedRowCellValue("SNLocation"))
                        myDataset.Tables("mySN").Rows.Add(mRow)
                    End If

                End If
                ' Reset so that the match count of one grid row does not carry over to the next.
                mCountSN = 0
                GridView.MoveNext()
            Next I
            ' The count passed on is whatever TxtQuan shows at this point, not a recount of mySN.
            myFormParameterStrA = TxtQuan.Value
            Me.Close()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mNotFoundMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Reads cells by row index instead of moving focus, so OKData's focused-row walk that follows
    ''' still starts at the first row.
    ''' </summary>
    Private Function SNInGrid(ByVal mSN As String) As Boolean
        For K As Integer = 0 To GridView.RowCount - 1
            If GridView.GetRowCellValue(K, "SN") & "" = mSN Then Return True
        Next K
        Return False
    End Function

    ''' <summary>
    ''' Returns the text before the leftmost "=" found from the first character up to the one before
    ''' last, minus two characters. For "A01 = Main store", the "=" is at position 5, so Mid(…, 1,
    ''' 3) gives "A01". Text without "=", or an empty string, returns "".
    ''' </summary>
    Public Function GetLocation(ByVal mLocation As String)
        Dim mSupCode As String
        Dim mSupLen As Integer
        mSupLen = 0
        mSupCode = ""
        For mSupLen = mLocation.Length - 1 To 1 Step -1
            If Mid(mLocation, mSupLen, 1) = "=" Then
                mSupCode = Mid(mLocation, 1, mSupLen - 2)
            End If
        Next
        Return mSupCode
    End Function

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Adds one row for this item with an empty SN and the default location, which the user then
    ''' fills in. mChkLoop is off while the cells are set.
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
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Dim mSql As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mChkLoop = False
            ' In edition "E" the default is the user's own location; otherwise it is the first
            ' location in code order.
            If myEdition = "E" Then
                mSql = "Select * From Locationcode Where Locationcode= '" & Replace(myLocationcode, "'", "''") & "' "
            Else
                mSql = "Select * From Locationcode Order by Locationcode "
            End If
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            Dim mLocation As String = ""
            If mySqldr.HasRows = True Then
                mLocation = mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes")
            End If
            mySqldr.Close()
            GridView.MoveLast()
            ' Sets the cells on a new row. The second AddNewRow moves focus off the filled row so
            ' it is committed, and the blank row it opens is deleted at once. AddSN and BtnAddSN
            ' use the same pattern.
            GridView.AddNewRow()
            GridView.SetFocusedRowCellValue(GridView.Columns("Item"), TxtItem.Value)
            GridView.SetFocusedRowCellValue(GridView.Columns("SN"), "")
            GridView.SetFocusedRowCellValue(GridView.Columns("SNLocation"), mLocation)
            GridView.AddNewRow()
            GridView.DeleteRow(GridView.FocusedRowHandle)
            ' The quantity follows the number of grid rows, blank ones included.
            TxtQuan.Value = GridView.RowCount
            mChkLoop = True
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mNotFoundMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Removes the focused grid row and, if mySN holds a row with this item and SN, one mySN row as
    ''' well. When there are several matches, mIndex keeps the last one, so only that row is
    ''' removed.
    ''' </summary>
    Private Sub BtnRemoveItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRemoveItem.Click
        Dim I As Integer = 0
        Dim mRowHd As Integer = GridView.FocusedRowHandle
        Dim mSN As String = Me.GridView.GetFocusedRowCellValue("SN")
        Dim mIndex As Integer = 0
        Dim mInt As Integer = 0

        If myDataset.Tables("mySN").Rows.Count > 0 Then
            For I = 0 To myDataset.Tables("mySN").Rows.Count - 1
                If myDataset.Tables("mySN").Rows(I)("Item") = TxtItem.Value And myDataset.Tables("mySN").Rows(I)("SN") = mSN Then
                    mInt += 1
                    mIndex = I
                End If
            Next I
            If mInt > 0 Then
                myDataset.Tables("mySN").Rows.RemoveAt(mIndex)
                GridView.DeleteRow(mRowHd)
            Else
                GridView.DeleteRow(mRowHd)
            End If
        Else
            GridView.DeleteRow(GridView.FocusedRowHandle)
        End If
        TxtQuan.Value = GridView.RowCount
    End Sub

    ''' <summary>
    ''' Generates serials from TxtNumbegin to TxtNumend. Each one is TxtSeries plus the number,
    ''' zero-padded to the width of TxtNumend's text, and each is checked against the grid and
    ''' Stcard as it is added.
    ''' </summary>
    Private Sub BtnAddSN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddSN.Click
        mChkLoop = False
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Dim mSql As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mChkLoop = False
            If myEdition = "E" Then
                mSql = "Select * From Locationcode Where Locationcode= '" & Replace(myLocationcode, "'", "''") & "' "
            Else
                mSql = "Select * From Locationcode Order by Locationcode "
            End If
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            Dim mLocation As String = ""
            If mySqldr.HasRows = True Then
                mLocation = mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes")
            End If
            mySqldr.Close()
            Dim mLen As Integer
            ' The padding width is the length of the trimmed end-number text; for an end value of
            ' 12 it is 2.
            mLen = Trim(TxtNumend.Text).Length
            Dim mNum As Integer = TxtNumend.Value - TxtNumbegin.Value
            Dim mZero As String = ""
            ' When begin equals end, nothing is generated. The flag is restored and the connection
            ' closed before leaving, because otherwise CellValueChanged would stay disabled.
            If mNum = 0 Then mChkLoop = True : myConn.Close() : Exit Sub

            Dim I As Integer
            For I = 1 To mNum + 1
                If Trim(TxtNumbegin.Text).Length <= mLen Then
                    GridView.AddNewRow()
                    GridView.SetFocusedRowCellValue(GridView.Columns("Item"), TxtItem.Value)
                    ' The zero count uses the length of the number being written, but the test
                    ' uses the next number. For 9, the next number 10 has length 2 ≤ 2, and 2 − 1
                    ' gives one zero, so the result is "09".
                    If Trim(TxtNumbegin.Value + I).Length <= mLen Then
                        For J As Integer = 1 To mLen - Trim(TxtNumbegin.Value + I - 1).Length
                            mZero = mZero & "0"
                        Next J
                    End If

                    GridView.SetFocusedRowCellValue(GridView.Columns("SN"), TxtSeries.Text & mZero & (TxtNumbegin.Value + I - 1))
                    GridView.SetFocusedRowCellValue(GridView.Columns("SNLocation"), mLocation)
                    GridView.AddNewRow()
                    GridView.DeleteRow(GridView.FocusedRowHandle)
                    Dim mFocusIndex As Integer = GridView.FocusedRowHandle

                    ' After each new row the whole grid is scanned, and any row whose SN appears
                    ' more than once is reported and deleted.
                    GridView.MoveFirst()
                    For K As Integer = 0 To GridView.RowCount - 1
                        If ChkDupGrid(GridView.GetFocusedRowCellValue("SN")) = True Then
                            MessageBox.Show(GridView.GetFocusedRowCellValue("SN") & " " & mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            GridView.DeleteRow(GridView.FocusedRowHandle)
                        End If
                        GridView.MoveNext()
                    Next K

                    ' Focus returns to the row that was focused after the commit, so the Stcard
                    ' check reads that row's SN.
                    GridView.FocusedRowHandle = mFocusIndex
                    ' A serial already in Stcard for this stock code is reported and deleted. The
                    ' quantity is refreshed, the inputs are cleared, and the remaining numbers of
                    ' the range are not generated.
                    If ChkDupSN(TxtStcode.Text, GridView.GetFocusedRowCellValue("SN")) = True Then
                        MessageBox.Show(GridView.GetFocusedRowCellValue("SN") & " " & mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        GridView.DeleteRow(GridView.FocusedRowHandle)
                        TxtQuan.Value = GridView.RowCount
                        ClearText()
                        Exit For
                    End If
                End If
                ' Padding is rebuilt from empty for every number.
                mZero = ""
            Next I
            mChkLoop = True
            TxtQuan.Value = GridView.RowCount
            ClearText()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mNotFoundMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Checks an SN the user has typed. If Stcard already holds it for this stock code under
    ''' another document, the cell is blanked. If another grid row already holds the same value, the
    ''' edited row is deleted.
    ''' </summary>
    Private Sub GridView_CellValueChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridView.CellValueChanged
        Dim mSqlC As String
        Try
            If mChkLoop = False Then Exit Sub
            ' Reuses whatever myConn object the last connecting method created, since this handler
            ' does not create one.
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mSqlC = ""
            If e.Column.Name = "SN" Then
                If e.Value <> "" Then
                    mSqlC = "Select * From Stcard Where Inseries ='" & Replace(e.Value & "", "'", "''") & "' And Stcode ='" & Replace(TxtStcode.Text, "'", "''") & "' "
                    ' Stcard rows whose Refdoc equals TxtRefdoc or whose Srcdoc equals TxtSrcdoc
                    ' are excluded, so only a record under another document counts as a clash.
                    mSqlC = mSqlC & " And Refdoc <> '" & Replace(TxtRefdoc.Text, "'", "''") & "' And Srcdoc<>'" & Replace(TxtSrcdoc.Text, "'", "''") & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSqlC
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    Dim mLocation As String = ""
                    If mySqldr.HasRows = True Then
                        MessageBox.Show(GridView.GetFocusedRowCellValue("SN") & " " & mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        ' Blanking the cell while mChkLoop is True raises this handler again with
                        ' an empty value, which skips the Stcard query.
                        GridView.SetFocusedRowCellValue(GridView.Columns("SN"), "")
                    End If
                    mySqldr.Close()
                End If
                ' Runs for empty values too. When the value is already in another row, the row
                ' that was edited is focused through e.RowHandle and deleted.
                If ChkDupGrid(e.Value) = True Then
                    GridView.FocusedRowHandle = e.RowHandle
                    MessageBox.Show(GridView.GetFocusedRowCellValue("SN") & " " & mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    GridView.DeleteRow(GridView.FocusedRowHandle)
                    myConn.Close()
                    Exit Sub
                End If

            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mNotFoundMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Enter or Tab in the barcode box adds the scanned serial. Focus goes back to the box either
    ''' way, ready for the next scan.
    ''' </summary>
    Private Sub TxtBarcode_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtBarcode.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            Call AddSN()
        End If
        TxtBarcode.Focus()
    End Sub

    ''' <summary>
    ''' Adds the barcode text as a serial of this item. The location is the stock item's main
    ''' location, or myLocationcode when that is not blank. A serial already in Stcard or already in
    ''' the grid is removed again.
    ''' </summary>
    Private Sub AddSN()
        If Trim(TxtBarcode.Text).Length = 0 Then
            Exit Sub
        End If
        mChkLoop = False
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Dim mSql As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Dim mLocationcode As String = ""
            ' Locationmain of the stock item from Stcodemain is the default; it stays empty when
            ' the stock code is not found.
            mSql = "Select * From Stcodemain Where Stcode = '" & Replace(TxtStcode.Text, "'", "''") & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mLocationcode = mySqldr.Item("Locationmain")
            End If
            mySqldr.Close()

            ' A non-blank myLocationcode always overrides the stock item's main location.
            If Trim(myLocationcode).Length <> 0 Then mLocationcode = myLocationcode

            mSql = "Select * From Locationcode Where Locationcode = '" & Replace(mLocationcode, "'", "''") & "' Order by Locationcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            Dim mLocation As String = ""
            If mySqldr.HasRows = True Then
                mLocation = mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes")
            End If

            mySqldr.Close()
            GridView.AddNewRow()
            GridView.SetFocusedRowCellValue(GridView.Columns("Item"), TxtItem.Value)
            GridView.SetFocusedRowCellValue(GridView.Columns("SN"), TxtBarcode.Text)
            GridView.SetFocusedRowCellValue(GridView.Columns("SNLocation"), mLocation)
            GridView.AddNewRow()
            GridView.DeleteRow(GridView.FocusedRowHandle)

            ' The Stcard check runs first. On a clash the new row is deleted, the barcode box is
            ' cleared and the flag is restored before leaving.
            If ChkDupSN(TxtStcode.Text, GridView.GetFocusedRowCellValue("SN")) = True Then
                MessageBox.Show(GridView.GetFocusedRowCellValue("SN") & " " & mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                GridView.DeleteRow(GridView.FocusedRowHandle)
                TxtBarcode.Text = ""
                mChkLoop = True
                Exit Sub
            End If

            ' ChkDupGrid counts the new row itself, so a second matching row means the scanned
            ' serial was already in the grid.
            If ChkDupGrid(GridView.GetFocusedRowCellValue("SN")) = True Then
                MessageBox.Show(GridView.GetFocusedRowCellValue("SN") & " " & mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                GridView.DeleteRow(GridView.FocusedRowHandle)
                TxtBarcode.Text = ""
                mChkLoop = True
                Exit Sub
            End If
            ' Totals are recalculated before the summary value is read into TxtQuan, so the count
            ' includes the row just added.
            GridView.UpdateTotalSummary()
            TxtQuan.Value = SN.SummaryItem.SummaryValue
            myConn.Close()
            mChkLoop = True
            TxtBarcode.Text = ""
        Catch ex As Exception
            MessageBox.Show(mNotFoundMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
End Class
