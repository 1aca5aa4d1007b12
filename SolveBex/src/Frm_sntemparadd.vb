' Lets the user pick serial numbers for one line item (TxtItem) of a document and keeps the picks
' in the shared table myDataset "mySN". On load the location combo is filled and the grid shows
' the serials already held in mySN for this item, all checked. A seek replaces the grid with the
' serials saved in AraddSN for this document, checked, plus the in-stock serials of TxtStcode from
' Stcard, unchecked. The Chktype column holds "Y" or "N" as the check flag. OKData copies checked
' rows not yet in mySN, while unchecking a row removes its serial from mySN at once. The count of
' checked rows goes to TxtQuan and the shared myFormParameterStrA; every database routine rebuilds
' the shared myConn and myCmd for myDatabasetype 0 (OleDb), 1 (SqlClient) or 2 (MySQL).
Imports System.IO
Public Class Frm_sntemparadd
    Dim mCanopen As String = "Y" '' data 
    Dim mCanadd As String = "Y" '' add
    Dim mCanedit As String = "Y" '' edit
    Dim mCandelete As String = "Y" '' delete
    Dim mCanprint As String = "Y" '' print
    Dim mCandesign As String = "Y" '' design
    Dim mFormtext As String = ""
    Dim mChkrundoc As String = "N"
    Dim mChkLoop As Boolean = False
    ''' <summary>
    ''' These message texts are defaults. SetLanguage replaces them from MSG rows of the form's
    ''' language file, and the error handlers show the exception text appended to mErrorMsg or
    ''' mNotFoundMsg.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก " '' ERR
    Dim mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? " '' ADD
    Dim mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? " '' EDT
    Dim mDeleteMsg As String = "ต้องการลบข้อมูลนี้หรือไม่ ? " '' DEL
    Dim mWarningMsg1 As String = "ไม่มีการป้อนเลขที่เอกสารโปรดตรวจสอบ !"
    Dim mWarningMsg2 As String = "Series Number ซ้ำโปรดตรวจสอบ !" '' WAN
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !" '' NFD
    Dim mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !" '' DUP
    ''' <summary>
    ''' Holds the table that ShowSN builds and binds. SeekStcardSN binds the grid to a local DataSet
    ''' of the same name instead, so after a seek this field no longer backs the grid.
    ''' </summary>
    Dim ds As DataSet
    Dim da As SqlClient.SqlDataAdapter
    ''' <summary>
    ''' Enter and Down move forward by sending Tab, and Up moves back with Shift+Tab. F2 saves
    ''' through OKData and then closes, F9 closes without saving. Ctrl+L opens the language editor
    ''' unless myVersion is "SS".
    ''' </summary>
    Private Sub Frm_sntemparadd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim f As Frm_language
        If e.KeyCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            System.Windows.Forms.SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            System.Windows.Forms.SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F2 Then
            OKData()
            Me.Close()
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                ' The form name is handed to the language editor through the shared
                ' myFormParameterStrA before the dialog opens.
                myFormParameterStrA = Me.Name
                f = New Frm_language
                f.Location = New Point(myScreenX, myScreenY)
                f.ShowDialog()
                f.Dispose()
            End If
        End If
    End Sub
    Private Sub Frm_sntemparadd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' KeyDown has already turned Enter into a Tab, so marking the character handled keeps it
        ' from also reaching the focused control.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub
    Private Sub Frm_sntemparadd_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The language file is created for this form's controls and grid first, then applied to
        ' them.
        CreateLanguageFileWithGrid(Me, TabControl, GridControl) ' create language file
        SetLanguage() ' set language
        ' Starts the shared result at the quantity the form opened with, so it still holds a value
        ' if ShowSN fails before it writes its own count.
        myFormParameterStrA = TxtQuan.Value
        mFormtext = Me.Text
        ' ClearText only reloads the location combo, so the combo is filled before ShowSN runs.
        ClearText()
        ShowSN()
    End Sub
    Private Sub ClearText()
        SetLocationcodeCard()
    End Sub
    Private Sub SetLanguage()
        ' The file is named after the form. If it is missing, nothing changes and the default
        ' captions and messages stay.
        Dim mFileName As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not File.Exists(mFileName) Then
        Else
            Using ofile As System.IO.StreamReader = System.IO.File.OpenText(mFileName)
                Dim StrLine As String '' Language Row
                Dim strWord() As String '' Split Word
                Dim StrKeyword As String ' Keyword Language
                StrLine = ofile.ReadLine '' Read First Line
                Do Until StrLine Is Nothing
                    ' Each line is comma-separated. Element 0 picks the kind of control to
                    ' relabel, and for MSG rows element 1 picks which message field to replace.
                    strWord = Split(StrLine, ",")
                    StrKeyword = Trim(strWord(0))
                    If StrKeyword = "LAB" Or StrKeyword = "BTN" Or StrKeyword = "CHB" Or _
                       StrKeyword = "TOT" Or StrKeyword = "GRB" Or StrKeyword = "TAB" Then '' Label Or Button Or CheckBox Or TabText
                        ShowLangText(Me, TabControl, ToolTip, strWord)
                    ElseIf StrKeyword = "RBT" Then '' Radio Button
                        ShowLangRadio(Me, TabControl, strWord)
                    ElseIf StrKeyword = "CMB" Then '' Combo Box
                        ShowLangCombo(Me, TabControl, strWord)
                    ElseIf StrKeyword = "FRM" Then '' Form Text
                        ShowLangForm(Me, strWord)
                    ElseIf StrKeyword = "TST" Or StrKeyword = "TSP" Then
                        ShowLangToolStrip(Me, strWord)
                    ElseIf StrKeyword = "GRD" Then
                        ShowLangGrid(Me, GridView, strWord)
                    ElseIf StrKeyword = "MSG" Then '' Message 
                        If strWord(1) = "ADD" Then '' mAddMsg
                            mAddMsg = ShowLangMSG(strWord(1), strWord)
                        End If
                        If strWord(1) = "EDT" Then '' mEditMsg
                            mEditMsg = ShowLangMSG(strWord(1), strWord)
                        End If
                        If strWord(1) = "DEL" Then '' mDeleteMsg
                            mDeleteMsg = ShowLangMSG(strWord(1), strWord)
                        End If
                        If strWord(1) = "WAN1" Then '' WAN
                            mWarningMsg1 = ShowLangMSG(strWord(1), strWord)
                        End If
                        If strWord(1) = "WAN2" Then '' WAN
                            mWarningMsg2 = ShowLangMSG(strWord(1), strWord)
                        End If
                        If strWord(1) = "DUP" Then '' mDupMsg
                            mDupMsg = ShowLangMSG(strWord(1), strWord)
                        End If
                        If strWord(1) = "NFD" Then '' mNotFoundMsg
                            mNotFoundMsg = ShowLangMSG(strWord(1), strWord)
                        End If
                        If strWord(1) = "ERR" Then '' mErrorMsg
                            mErrorMsg = ShowLangMSG(strWord(1), strWord)
                        End If
                    End If
                    StrLine = ofile.ReadLine
                    ' Reading stops at the first blank line, so any lines after it are ignored. At
                    ' end of file ReadLine returns Nothing, which Trim turns into "", so the same
                    ' test also ends the loop.
                    If Trim(StrLine).Length = 0 Then Exit Do
                Loop
                ofile.Close()
            End Using
        End If
    End Sub
    ''' <summary>
    ''' Builds the grid from the serials already recorded in mySN for the current item, all marked
    ''' as checked, and sets the quantity to how many were found.
    ''' </summary>
    Private Sub ShowSN()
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
        Dim mComStr As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' The aliases give the table RowNo and Chktype columns besides AraddSN's own. The rows
            ' shown come from mySN below, so this query mainly supplies the column layout.
            mComStr = "Select AraddSN.*,Item As RowNo,SN As Chktype From AraddSN Where Docno='XXXXBlankXXXX'"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mComStr, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mComStr, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mComStr, myConn)
            End Select
            ds = New DataSet
            myAdapter.Fill(ds, "AraddSN")
            Dim mNo As Integer = 0
            Dim RowIndex As Integer
            Dim drNew As DataRow
            ' Only mySN rows whose Item equals TxtItem are copied. RowNo keeps that row's index in
            ' mySN.
            For RowIndex = 0 To myDataset.Tables("mySN").Rows.Count - 1
                If TxtItem.Value = myDataset.Tables("mySN").Rows(RowIndex)("Item") Then
                    drNew = ds.Tables("AraddSN").NewRow
                    drNew("RowNo") = RowIndex
                    drNew("Chktype") = "Y"
                    drNew("Item") = TxtItem.Value
                    drNew("SN") = myDataset.Tables("mySN").Rows(RowIndex)("SN")
                    ' Turns the stored location code into the display text "code = description",
                    ' for example "01" into "01 = Main". The same form is later parsed back by
                    ' GetLocation in OKData.
                    mComStr = "Select * From Locationcode Where Locationcode= " & SqlParamName("Locationcode") & "  "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mComStr
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Locationcode", myDataset.Tables("mySN").Rows(RowIndex)("SNLocation"))
                        mySqldr = .ExecuteReader
                    End With
                    Dim mSNLocation As String = ""
                    ' When no location matches, Read returns false and HasRows is false, so the
                    ' location text is left as "".
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        mSNLocation = mySqldr("Locationcode") & " = " & mySqldr("Locationdes")
                    End If
                    mySqldr.Close()
                    drNew("SNLocation") = mSNLocation
                    drNew("Stcarditem") = myDataset.Tables("mySN").Rows(RowIndex)("Stcarditem")
                    ds.Tables("AraddSN").Rows.Add(drNew)
                    mNo = mNo + 1
                End If
            Next
            GridControl.DataSource = ds.Tables("AraddSN")
            ' With nothing to show, the location combo is reloaded. SetLocationcodeCard replaces
            ' the shared myConn with a new connection of its own, so this one is closed first.
            If ds.Tables("AraddSN").Rows.Count = 0 Then
                myConn.Close()
                SetLocationcodeCard()
            End If
            ' mNo counts only the rows added above, so the quantity equals the number of this
            ' item's serials found in mySN.
            TxtQuan.Value = mNo
            myFormParameterStrA = mNo
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mNotFoundMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
    Private Sub BtnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOk.Click
        OKData()
    End Sub
    ''' <summary>
    ''' Commits the grid to mySN and closes the form. Each checked row with a serial is appended
    ''' unless its serial is already in mySN, and the quantity becomes the number of checked rows.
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
        Dim mComStr As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Values are read through the focused row, so the loop moves focus from the first row
            ' one step per pass, RowCount times.
            GridView.MoveFirst()
            Dim mSNDup As Integer = 0
            Dim RowIndex As Integer
            Dim drNew As DataRow
            For RowIndex = 0 To GridView.RowCount - 1
                ' Rows with an empty serial, and rows not checked, are passed over.
                If GridView.GetFocusedRowCellValue("SN") <> "" Then
                    If GridView.GetFocusedRowCellValue("Chktype") = "Y" Then
                        If myDataset.Tables("mySN").Rows.Count > 0 Then
                            Dim mSNIndex As Integer
                            ' The duplicate test compares only SN across every mySN row, whatever
                            ' its Item. For example, if "A1" is held for item 2, checking "A1" for
                            ' item 3 adds nothing.
                            For mSNIndex = 0 To myDataset.Tables("mySN").Rows.Count - 1
                                If GridView.GetFocusedRowCellValue("SN") = myDataset.Tables("mySN").Rows(mSNIndex)("SN") Then
                                    mSNDup = mSNDup + 1
                                End If
                            Next
                            If mSNDup = 0 Then
                                drNew = myDataset.Tables("mySN").NewRow
                                drNew("Item") = TxtItem.Value
                                drNew("SN") = GridView.GetFocusedRowCellValue("SN")
                                ' GetLocation strips " = description", so mySN holds the bare
                                ' code, which is what ShowSN looks up. For example, "01 = Main" is
                                ' stored as "01".
                                drNew("SNLocation") = GetLocation(GridView.GetFocusedRowCellValue("SNLocation"))
                                drNew("Stcarditem") = GridView.GetFocusedRowCellValue("Stcarditem")
                                myDataset.Tables("mySN").Rows.Add(drNew)
                            End If
                        Else
                            drNew = myDataset.Tables("mySN").NewRow
                            drNew("Item") = TxtItem.Value
                            drNew("SN") = GridView.GetFocusedRowCellValue("SN")
                            drNew("SNLocation") = GetLocation(GridView.GetFocusedRowCellValue("SNLocation"))
                            drNew("Stcarditem") = GridView.GetFocusedRowCellValue("Stcarditem")
                            myDataset.Tables("mySN").Rows.Add(drNew)
                        End If
                    End If
                End If
                ' The duplicate counter is reset for each grid row. Without the reset, one match
                ' would block every later row.
                mSNDup = 0
                GridView.MoveNext()
            Next
            ' The second pass counts every checked row, including those already in mySN, so the
            ' quantity reflects the whole selection.
            Dim mNo As Integer = 0
            GridView.MoveFirst()
            For RowIndex = 0 To GridView.RowCount - 1
                If GridView.GetFocusedRowCellValue("Chktype") = "Y" Then
                    mNo = mNo + 1
                End If
                GridView.MoveNext()
            Next
            TxtQuan.Value = mNo
            myFormParameterStrA = TxtQuan.Value
            ' Closing the form does not end this method, so the connection is still closed
            ' afterwards. On the F2 path KeyDown calls Close again after this.
            Me.Close()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mNotFoundMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Removes the focused row from the grid and, if mySN holds the same item and serial, one
    ''' matching mySN row. With several matches mSNIndex keeps the last, so only that one is
    ''' removed. The quantity is set to the remaining row count, checked or not.
    ''' </summary>
    Private Sub BtnRemoveItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim RowIndex As Integer = 0
        Dim mRowhandle As Integer = GridView.FocusedRowHandle
        Dim mSN As String = GridView.GetFocusedRowCellValue("SN")
        Dim mSNIndex As Integer = 0
        Dim mSNDup As Integer = 0
        If myDataset.Tables("mySN").Rows.Count > 0 Then
            For RowIndex = 0 To myDataset.Tables("mySN").Rows.Count - 1
                If myDataset.Tables("mySN").Rows(RowIndex)("Item") = TxtItem.Value And myDataset.Tables("mySN").Rows(RowIndex)("SN") = mSN Then
                    mSNDup = mSNDup + 1
                    mSNIndex = RowIndex
                End If
            Next
            If mSNDup > 0 Then
                myDataset.Tables("mySN").Rows.RemoveAt(mSNIndex)
                GridView.DeleteRow(mRowhandle)
            Else
                GridView.DeleteRow(mRowhandle)
            End If
        Else
            GridView.DeleteRow(GridView.FocusedRowHandle)
        End If
        TxtQuan.Value = GridView.RowCount
    End Sub
    Private Sub BtnRefreshLocationseek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefreshLocationseek.Click
        SetLocationcodeCard()
    End Sub
    ''' <summary>
    ''' Fills ComboLocationSeek with "ALL" followed by "code = description" entries, then picks the
    ''' starting entry.
    ''' </summary>
    Private Sub SetLocationcodeCard()
        Dim mComStr As String = ""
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
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' With no stock code, every location is listed. Otherwise only locations that have
            ' Stcard rows for that code are listed, and Group By collapses repeats.
            If Trim(TxtStcode.Text).Length = 0 Then
                mComStr = "Select * From Locationcode Order by Locationcode "
            Else
                mComStr = "Select Stcard.Locationcode, Locationcode.Locationdes From Stcard ,Locationcode "
                mComStr = mComStr & "Where Stcard.Locationcode=Locationcode.Locationcode And Stcard.Stcode = " & SqlParamName("Stcode") & " "
                mComStr = mComStr & "Group By Stcard.Locationcode, Locationcode.Locationdes"
            End If
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mComStr
                .Connection = myConn
                .Parameters.Clear()
                If Trim(TxtStcode.Text).Length > 0 Then
                    .Parameters.AddWithValue("@Stcode", TxtStcode.Text)
                End If
                mySqldr = .ExecuteReader
            End With
            ComboLocationSeek.Items.Clear()
            ' "ALL" always sits at index 0. SeekStcardSN treats index 0 as "no location filter",
            ' and GetLocationcodeCard returns "" for it because it has no "=".
            ComboLocationSeek.Items.Add("ALL")
            While mySqldr.Read
                ComboLocationSeek.Items.Add(mySqldr("Locationcode") & " = " & mySqldr("Locationdes"))
            End While
            mySqldr.Close()
            myConn.Close()
            ' The count is always at least 1 here because "ALL" was added.
            If ComboLocationSeek.Items.Count > 0 Then
                ' In branch mode each entry is selected in turn until its first two characters
                ' equal myLocationcode, and that match locks the combo. Each selection raises
                ' SelectedIndexChanged, which reruns SeekStcardSN whenever TxtStcode has text. If
                ' nothing matches, the last entry stays selected and the combo stays enabled.
                If myWorkBranch = "Y" Then
                    Dim mLocation As String = ""
                    Dim myCnt As Integer
                    For myCnt = 0 To ComboLocationSeek.Items.Count - 1
                        ComboLocationSeek.SelectedIndex = myCnt
                        ' Only two characters are compared. For example, "01 = Main" gives "01".
                        mLocation = Mid(ComboLocationSeek.Text, 1, 2)
                        If mLocation = myLocationcode Then
                            ComboLocationSeek.Enabled = False
                            Exit For
                        End If
                    Next
                Else
                    ComboLocationSeek.SelectedIndex = 0
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Extracts the location code from the combo text. The loop runs from Length-1 down to 1
    ''' without stopping, so the last assignment comes from the leftmost "=". It keeps i-2
    ''' characters, dropping the space before it. For example, in "01 = Main" the "=" is at 4,
    ''' giving "01". The last character is never examined, and "ALL" or an empty text gives "".
    ''' </summary>
    Public Function GetLocationcodeCard() As String
        Dim i As Integer = 0
        Dim pLocationcode As String = ""
        For i = ComboLocationSeek.Text.Length - 1 To 1 Step -1
            If Mid(ComboLocationSeek.Text, i, 1) = "=" Then
                pLocationcode = Mid(ComboLocationSeek.Text, 1, i - 2)
            End If
        Next
        Return pLocationcode
    End Function
    ''' <summary>
    ''' Same parsing as GetLocationcodeCard, applied to a passed string. It has no declared return
    ''' type, so it returns Object.
    ''' </summary>
    Public Function GetLocation(ByVal mLocation As String)
        Dim i As Integer = 0
        Dim pLocationcode As String = ""
        For i = mLocation.Length - 1 To 1 Step -1
            If Mid(mLocation, i, 1) = "=" Then
                pLocationcode = Mid(mLocation, 1, i - 2)
            End If
        Next
        Return pLocationcode
    End Function
    Private Function SqlParamName(ByVal pName As String) As String
        If myDatabasetype = 0 Then
            Return "?"
        End If
        Return "@" & pName
    End Function
    ''' <summary>
    ''' A seek runs only when a stock code has been typed.
    ''' </summary>
    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        If TxtStcode.Text.Length > 0 Then
            SeekStcardSN(TxtStcode.Text)
        End If
    End Sub
    Private Sub ComboLocationSeek_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboLocationSeek.SelectedIndexChanged
        If TxtStcode.Text.Length > 0 Then
            SeekStcardSN(TxtStcode.Text)
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the grid for the typed stock code. Serials already saved in AraddSN for this item
    ''' and document come first as checked, then the Stcard serials with SNstatus 'Y' as unchecked,
    ''' limited to the chosen location unless "ALL" is selected.
    ''' </summary>
    Private Sub SeekStcardSN(ByVal SeekCode As String)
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
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        Dim mComStr As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Chktype is aliased from SN only to get the column. Every loaded row is overwritten
            ' with "Y" below.
            mComStr = "Select AraddSN.*,SN As Chktype  From AraddSN Where Item=" & TxtItem.Value & " "
            mComStr = mComStr & " And Docno =" & SqlParamName("Docno") & " "
            mComStr = mComStr & " Order By SN "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mComStr, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mComStr, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mComStr, myConn)
            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", TxtDocno.Text)
            Dim ds As DataSet = New DataSet
            myAdapter.Fill(ds, "AraddSN")
            Dim RowIndex As Integer
            For RowIndex = 0 To ds.Tables("AraddSN").Rows.Count - 1
                ' Saved serials are shown as checked, and their stored location code is replaced
                ' by "code = description", or "" when the code is not found.
                ds.Tables("AraddSN").Rows(RowIndex)("Chktype") = "Y"
                mComStr = "Select * From Locationcode Where Locationcode= " & SqlParamName("Locationcode") & "  "

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mComStr
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Locationcode", ds.Tables("AraddSN").Rows(RowIndex)("SNLocation"))
                    mySqldr = .ExecuteReader
                End With
                Dim mSNLocation As String = ""
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    mSNLocation = mySqldr("Locationcode") & " = " & mySqldr("Locationdes")
                End If
                mySqldr.Close()
                ds.Tables("AraddSN").Rows(RowIndex)("SNLocation") = mSNLocation
            Next
            ' The location condition is added only when the combo is not on "ALL". Stcode is added
            ' before Locationcode, matching the placeholder order that OleDb depends on.
            mComStr = "Select Inseries As Chktype,Inseries,Locationcode,Stcarditem From Stcard Where Stcode=" & SqlParamName("Stcode") & " And SNstatus='Y' "
            If ComboLocationSeek.SelectedIndex <> 0 Then
                mComStr = mComStr & " And Locationcode =" & SqlParamName("Locationcode") & " "
            End If
            mComStr = mComStr & " Order By Inseries "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mComStr, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mComStr, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mComStr, myConn)
            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue("@Stcode", SeekCode)
            If ComboLocationSeek.SelectedIndex <> 0 Then
                myAdapter.SelectCommand.Parameters.AddWithValue("@Locationcode", GetLocationcodeCard())
            End If
            Dim myDatasetSN As DataSet = New DataSet
            myAdapter.Fill(myDatasetSN, "Stcard")
            ' Each stock serial becomes an unchecked row in the same table, with the same location
            ' lookup as above.
            For RowIndex = 0 To myDatasetSN.Tables("Stcard").Rows.Count - 1
                Dim drNew As DataRow
                drNew = ds.Tables("AraddSN").NewRow
                drNew("Chktype") = "N"
                drNew("Item") = TxtItem.Value
                drNew("SN") = myDatasetSN.Tables("Stcard").Rows(RowIndex)("Inseries")
                mComStr = "Select * From Locationcode Where Locationcode= " & SqlParamName("Locationcode") & "  "

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mComStr
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Locationcode", myDatasetSN.Tables("Stcard").Rows(RowIndex)("Locationcode"))
                    mySqldr = .ExecuteReader
                End With
                Dim mSNLocation As String = ""
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    mSNLocation = mySqldr("Locationcode") & " = " & mySqldr("Locationdes")
                End If
                mySqldr.Close()
                drNew("SNLocation") = mSNLocation
                drNew("Stcarditem") = myDatasetSN.Tables("Stcard").Rows(RowIndex)("Stcarditem")
                ds.Tables("AraddSN").Rows.Add(drNew)
            Next
            ' The grid now shows this local table, replacing whatever was shown before. The check,
            ' count and find routines all work on it through GridView.
            GridControl.DataSource = ds.Tables("AraddSN")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Sets Chktype on every row by walking the focus, then restores the original focused row. Each
    ''' change raises CellValueChanged, so unchecking all also removes each row's serial for this
    ''' item from mySN.
    ''' </summary>
    Private Sub ChkAllItem_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkAllItem.CheckedChanged
        Dim mRowhandle As Integer = GridView.FocusedRowHandle '' Current Row
        Dim RowIndex As Integer
        If ChkAllItem.Checked = True Then
            GridView.MoveFirst()
            For RowIndex = 0 To GridView.RowCount - 1
                GridView.SetFocusedRowCellValue(GridView.Columns("Chktype"), "Y")
                GridView.MoveNext()
            Next
        Else
            GridView.MoveFirst()
            For RowIndex = 0 To GridView.RowCount - 1
                GridView.SetFocusedRowCellValue(GridView.Columns("Chktype"), "N")
                GridView.MoveNext()
            Next
        End If
        GridView.FocusedRowHandle = mRowhandle '' Return Current Row
    End Sub
    ''' <summary>
    ''' Moving focus off the row and back, then closing the editor, ends the check-box edit so its
    ''' value is written to the row before counts or OKData read it.
    ''' </summary>
    Private Sub RpChktype_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RpChktype.CheckedChanged
        Dim mRowhandle As Integer = GridView.FocusedRowHandle '' Current Row
        GridView.MoveNext()
        GridView.FocusedRowHandle = mRowhandle '' Return Current Row
        GridView.CloseEditor()
    End Sub
    ''' <summary>
    ''' Recounts the checked rows by walking the focus and puts the result in TxtQuan, then restores
    ''' the original focused row.
    ''' </summary>
    Private Sub BtnRefreshCount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefreshCount.Click
        Dim mRowhandle As Integer = GridView.FocusedRowHandle '' Current Row
        Dim mCount As Integer = 0
        Dim RowIndex As Integer
        GridView.MoveFirst()
        For RowIndex = 0 To GridView.RowCount - 1
            If GridView.GetFocusedRowCellValue("Chktype") = "Y" Then
                mCount = mCount + 1
            End If
            GridView.MoveNext()
        Next
        GridView.FocusedRowHandle = mRowhandle '' Return Current Row
        TxtQuan.Value = mCount
    End Sub
    ''' <summary>
    ''' Only unchecking acts here: the last mySN row with this item and serial is removed at once,
    ''' while checking is only applied to mySN by OKData. The test uses the column's Name, not its
    ''' field name.
    ''' </summary>
    Private Sub GridView_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridView.CellValueChanged
        If e.Column.Name = "Chktype" Then
            Dim mValue As String = e.Value
            If mValue = "N" Then
                Dim RowIndex As Integer = 0
                Dim mRowhandle As Integer = GridView.FocusedRowHandle
                Dim mSN As String = GridView.GetFocusedRowCellValue("SN")
                Dim mSNIndex As Integer = 0
                Dim mSNDup As Integer = 0
                If myDataset.Tables("mySN").Rows.Count > 0 Then
                    For RowIndex = 0 To myDataset.Tables("mySN").Rows.Count - 1
                        If myDataset.Tables("mySN").Rows(RowIndex)("Item") = TxtItem.Value And myDataset.Tables("mySN").Rows(RowIndex)("SN") = mSN Then
                            mSNDup = mSNDup + 1
                            mSNIndex = RowIndex
                        End If
                    Next
                    If mSNDup > 0 Then
                        myDataset.Tables("mySN").Rows.RemoveAt(mSNIndex)
                    End If
                End If
                Dim mCount As Integer = 0
                ' The loop index is passed as a row handle to GetRowCellValue, so the count covers
                ' rows 0 to RowCount-1 without moving focus.
                For RowIndex = 0 To GridView.RowCount - 1
                    If GridView.GetRowCellValue(RowIndex, "Chktype") = "Y" Then
                        mCount = mCount + 1
                    End If
                Next
                TxtQuan.Value = mCount
            End If
        End If
    End Sub
    Private Sub BtnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFind.Click
        FindSN()
    End Sub
    Private Sub TxtSeek_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSeek.Leave
        FindSN()
    End Sub
    ''' <summary>
    ''' Checks the first grid row whose serial equals TxtSeek exactly. The match must be exact, so
    ''' leading or trailing spaces in the typed text prevent it.
    ''' </summary>
    Private Sub FindSN()
        If Trim(TxtSeek.Text).Length = 0 Then Exit Sub
        Dim mSeekSN As String = TxtSeek.Text '' Seek SN
        Dim mFind As Boolean = False '' Found SN ?
        Dim mRowhandle As Integer = GridView.FocusedRowHandle '' Current Row
        Dim RowIndex As Integer = 0
        GridView.MoveFirst()
        For RowIndex = 0 To GridView.RowCount - 1
            ' Rows with a blank serial are skipped before comparing.
            If Trim(GridView.GetFocusedRowCellValue("SN")).Length > 0 Then
                If mSeekSN = GridView.GetFocusedRowCellValue("SN") Then
                    ' Focus stays on the found row. Setting the value raises CellValueChanged with
                    ' "Y", which changes nothing there.
                    GridView.SetFocusedRowCellValue(GridView.Columns("Chktype"), "Y")
                    mFind = True
                    Exit For
                End If
            End If
            GridView.MoveNext()
        Next
        ' If nothing was found, focus returns to the row that was focused before. If a row was
        ' found, the box is cleared and refocused ready for the next serial.
        If mFind = False Then
            GridView.FocusedRowHandle = mRowhandle '' Return Current Row
        Else
            TxtSeek.Text = ""
            TxtSeek.Focus()
        End If
    End Sub
End Class
