' Edits the list of SN values for one item line, kept in table mySN of myDsRecvSN. ShowSN copies
' that item's rows into a local RecvSN table bound to the grid. BtnAddItem, BtnAddSN and the
' barcode box add rows, taking a default location from Stcodemain and Locationcode, and
' BtnRemoveItem deletes rows. BtnOk rejects blank SNs, SNs repeated in the grid and SNs already in
' Stcard under another Refdoc, then OKData writes renames, locations and new rows back to mySN and
' closes the form. Each database step builds a new connection and command in myConn/myCmd as
' chosen by myDatabasetype, and the row count goes back to the caller in myFormParameterStrA.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Public Class Frm_sntemprecv
    Dim mCanopen As String = "Y"
    Dim mCanadd As String = "Y"
    Dim mCanedit As String = "Y"
    Dim mCandelete As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"
    Dim mFormtext As String = ""
    Dim mChkrundoc As String = "N"
    ''' <summary>
    ''' Set to False when an add starts and to True only when BtnAddItem, BtnAddSN or AddSN finishes
    ''' without an exception.
    ''' </summary>
    Dim mChkLoop As Boolean = False
    ''' <summary>
    ''' Default message texts. SetLanguage can replace each one with a MSG line whose second field
    ''' is ERR, ADD, EDT, DEL, WAN1, WAN2, NFD or DUP. mNotFoundMsg is put in front of every
    ''' exception message shown by this form.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Dim mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Dim mDeleteMsg As String = "ต้องการลบข้อมูลนี้หรือไม่ ? "
    Dim mWarningMsg1 As String = "ไม่มีการป้อน Series Number โปรดตรวจสอบ !"
    Dim mWarningMsg2 As String = "Series Number ซ้ำโปรดตรวจสอบ !"
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"
    ''' <summary>
    ''' Holds the grid's RecvSN table after ShowSN. ChkDupSN later assigns a new DataSet to it, so
    ''' after any duplicate check ds no longer points at the table bound to the grid.
    ''' </summary>
    Dim ds As DataSet
    Dim da As SqlDataAdapter
    ''' <summary>
    ''' Runs for keys typed in child controls only while KeyPreview is True, which is why the grid's
    ''' focus handlers turn KeyPreview off. Enter and Down move to the next control, Up moves back,
    ''' F2 runs the same checks as BtnOk and F9 closes without saving.
    ''' </summary>
    Private Sub Frm_sntemprecv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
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
                myFormParameterStrA = Me.Name
                Dim myFrmLanguage As New Frm_language
                myFrmLanguage.Location = New Point(myScreenX, myScreenY)
                myFrmLanguage.ShowDialog()
                myFrmLanguage.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' KeyDown has already turned Enter into a Tab, so the Enter character is swallowed here and
    ''' does not also reach the focused control.
    ''' </summary>
    Private Sub Frm_sntemprecv_KeyPress(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.KeyPressEventArgs) _
        Handles Me.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' The order matters. Language texts load before the grid fills, and ShowSN reads TxtItem, so
    ''' TxtItem must hold the item before Load runs.
    ''' </summary>
    Private Sub Frm_sntemprecv_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        SetLanguage()
        ' The incoming quantity goes into the shared parameter first, so if ShowSN fails part way
        ' the caller still gets the original count.
        myFormParameterStrA = TxtQuan.Value
        mFormtext = Text
        ClearText()

        ShowSN()
    End Sub

    Private Sub ClearText()
        TxtSeries.Text = ""
        TxtBarcode.Text = ""
        TxtNumbegin.Value = 0
        TxtNumend.Value = 0
    End Sub
    ''' <summary>
    ''' Reads Language\&lt;form name&gt;.ns next to the executable. The method does nothing if the
    ''' file is absent. Each line is split on commas, and its first field picks the helper that
    ''' applies it: LAB/BTN/CHB/TOT/GRB/TAB for texts, RBT, CMB, FRM, TST/TSP, GRD, or MSG for this
    ''' form's message fields.
    ''' </summary>
    Private Sub SetLanguage()
        Dim sFile As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not System.IO.File.Exists(sFile) Then
            Exit Sub
        End If
        Using strReader As System.IO.StreamReader = System.IO.File.OpenText(sFile)
            Dim sLine As String = strReader.ReadLine
            Do Until sLine Is Nothing
                Dim myArr() As String = Split(sLine, ",")
                Dim mObject As String = Trim(myArr(0))
                If mObject = "LAB" Or mObject = "BTN" Or mObject = "CHB" Or mObject = "TOT" Or mObject = "GRB" Or mObject = "TAB" Then
                    ShowLangText(Me, TabControl, ToolTip, myArr)
                End If
                If mObject = "RBT" Then
                    ShowLangRadio(Me, TabControl, myArr)
                End If
                If mObject = "CMB" Then
                    ShowLangCombo(Me, TabControl, myArr)
                End If
                If mObject = "FRM" Then
                    ShowLangForm(Me, myArr)
                End If
                If mObject = "TST" Or mObject = "TSP" Then
                    ShowLangToolStrip(Me, myArr)
                End If
                If mObject = "GRD" Then
                    ShowLangGrid(Me, GridView, myArr)
                End If
                ' For MSG lines the second field chooses which message field is replaced. Unknown
                ' codes are ignored.
                If mObject = "MSG" Then
                    If myArr(1) = "ADD" Then mAddMsg = ShowLangMSG(myArr(1), myArr)
                    If myArr(1) = "EDT" Then mEditMsg = ShowLangMSG(myArr(1), myArr)
                    If myArr(1) = "DEL" Then mDeleteMsg = ShowLangMSG(myArr(1), myArr)
                    If myArr(1) = "WAN1" Then mWarningMsg1 = ShowLangMSG(myArr(1), myArr)
                    If myArr(1) = "WAN2" Then mWarningMsg2 = ShowLangMSG(myArr(1), myArr)
                    If myArr(1) = "DUP" Then mDupMsg = ShowLangMSG(myArr(1), myArr)
                    If myArr(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(myArr(1), myArr)
                    If myArr(1) = "ERR" Then mErrorMsg = ShowLangMSG(myArr(1), myArr)
                End If

                sLine = strReader.ReadLine
                ' Reading stops at the first blank line as well as at end of file, because Trim of
                ' Nothing gives an empty string. Lines after a blank line are never applied.
                If Trim(sLine).Length = 0 Then Exit Do
            Loop
            strReader.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Fills the location dropdown, then builds the grid's RecvSN table from the mySN rows whose
    ''' Item equals TxtItem.Value. It sets the quantity box and myFormParameterStrA to the number of
    ''' rows copied.
    ''' </summary>
    Private Sub ShowSN()
        ' 0 builds OleDb, 1 SqlClient and 2 MySql objects. Any other value leaves the previous
        ' myConn and myCmd in place.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Dim mSQL As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mSQL = "Select * From Locationcode Order by Locationcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            RpSNLocation.Items.Clear()
            Do While mySqldr.Read
                RpSNLocation.Items.Add(mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes"))
            Loop
            mySqldr.Close()

            ' For edition "E" the dropdown offers only the current location, shown with the branch
            ' name instead of the Locationcode description.
            If myEdition = "E" Then
                RpSNLocation.Items.Clear()
                RpSNLocation.Items.Add(myLocationcode & " = " & myBranchName)
            End If

            ' The fixed Docno literal means this fill serves to give the local table the RecvSN
            ' columns plus RowNo, an alias of Item. Its rows come from mySN below.
            mSQL = "Select RecvSN.*,Item As RowNo From RecvSN Where Docno='XXXXBlankXXXX'"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mSQL, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mSQL, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mSQL, myConn)
            End Select
            ds = New DataSet
            myAdapter.Fill(ds, "RecvSN")
            Dim i As Integer = 0
            ' Example: if mySN has rows for items 1, 2, 1 and TxtItem is 1, rows 0 and 2 are
            ' copied with RowNo 0 and 2, and i ends at 2.
            For j As Integer = 0 To myDsRecvSN.Tables("mySN").Rows.Count - 1
                If TxtItem.Value = myDsRecvSN.Tables("mySN").Rows(j)("Item") Then
                    Dim NewRow As DataRow = ds.Tables("RecvSN").NewRow
                    ' RowNo keeps the row's index in mySN, not its position in the grid.
                    NewRow("RowNo") = j
                    NewRow("Item") = TxtItem.Value
                    NewRow("SN") = myDsRecvSN.Tables("mySN").Rows(j)("SN")
                    Dim mLocation As String = ""
                    mSQL = "Select * From Locationcode Where Locationcode= @Locationcode  "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSQL
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Locationcode", myDsRecvSN.Tables("mySN").Rows(j)("SNLocation").ToString)
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    ' When the stored SNLocation code has no Locationcode row, the cell stays ""
                    ' instead of showing the bare code.
                    If mySqldr.HasRows = True Then
                        mLocation = mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes")
                    End If
                    mySqldr.Close()
                    NewRow("SNLocation") = mLocation
                    ds.Tables("RecvSN").Rows.Add(NewRow)
                    i = i + 1
                End If
            Next
            ' Marks every loaded row as Unchanged, so OKData's Modified test later matches only
            ' rows the user edited after loading.
            ds.Tables("RecvSN").AcceptChanges()
            GridControl.DataSource = ds.Tables("RecvSN")
            ' Only the rows for this item are counted, so the quantity matches what the grid
            ' shows.
            TxtQuan.Value = i
            myFormParameterStrA = i
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mNotFoundMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Returns True when Stcard already has a row with this Stcode and SN under a Refdoc other than
    ''' LbRefdoc.Text, so the current document's own rows do not count. A blank SN returns False
    ''' without a query. The method replaces myConn, myCmd, myAdapter and ds, and it closes its
    ''' connection before returning.
    ''' </summary>
    Public Function ChkDupSN(ByVal mStcode As String, ByVal mSN As String)
        Dim mSQL As String = ""
        Dim RecCnt As Integer = 0
        Dim mChk As Boolean = False
        If Trim(mSN).Length = 0 Then Return mChk

        ' A connection left open by the caller is closed before it is replaced. Callers that keep
        ' using myConn afterwards are working with this method's closed connection.
        If myConn IsNot Nothing Then myConn.Close()
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' The Refdoc exclusion lets a document being re-edited keep SNs it already posted.
            mSQL = "Select * From Stcard Where Stcode=@Stcode And Inseries =@Inseries And Refdoc <> @Refdoc "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mSQL, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mSQL, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mSQL, myConn)
            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue("@Stcode", mStcode)
            myAdapter.SelectCommand.Parameters.AddWithValue("@Inseries", mSN)
            myAdapter.SelectCommand.Parameters.AddWithValue("@Refdoc", LbRefdoc.Text)
            ds = New DataSet
            myAdapter.Fill(ds, "Stcard")
            RecCnt = 0
            ' RecCnt only ever becomes 0 or 1, so the result is simply whether any matching row
            ' exists.
            If ds.Tables("Stcard").Rows.Count > 0 Then RecCnt += 1
            If RecCnt > 0 Then mChk = True
            myConn.Close()
            Return mChk
        Catch ex As Exception
            MessageBox.Show(mNotFoundMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
            Return True
        End Try
    End Function
    ''' <summary>
    ''' Counts grid rows whose SN equals mSN. The value being checked is normally already in the
    ''' grid, so two or more matches mean a repeat. Example: for rows A, B, A, checking "A" counts 2
    ''' and returns True, while "B" counts 1 and returns False. A blank SN returns False.
    ''' </summary>
    Public Function ChkDupGrid(ByVal mSN As String)
        Dim mChk As Boolean = False
        Dim mCnt As Integer = 0
        If Trim(mSN).Length = 0 Then Return mChk

        mCnt = 0
        For i As Integer = 0 To GridView.RowCount - 1
            If GridView.GetRowCellValue(i, GridView.Columns("SN")) = mSN Then
                mCnt = mCnt + 1
            End If
        Next
        If mCnt >= 2 Then mChk = True
        Return mChk
    End Function
    ''' <summary>
    ''' Runs three passes over the grid in order: blank SN, repeat within the grid, then a match in
    ''' Stcard. Each pass stops at the first failing row and leaves it focused. Only when all three
    ''' pass does OKData save. An empty grid is reported with the same blank-SN message.
    ''' </summary>
    Private Sub BtnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOk.Click
        Dim mEdit As Boolean
        Dim mfocus As Integer
        If GridView.RowCount = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        mEdit = False
        GridView.MoveFirst()
        mfocus = 0
        For i As Integer = 0 To GridView.RowCount - 1
            ' The handle is taken before the check, so the failing row can be focused again after
            ' the message box.
            mfocus = GridView.FocusedRowHandle
            If Trim(GridView.GetFocusedRowCellValue("SN")).Length = 0 Then
                mEdit = True
                MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                GridView.FocusedRowHandle = mfocus
                Exit Sub
            End If
            GridView.MoveNext()
        Next
        GridView.MoveFirst()
        For i As Integer = 0 To GridView.RowCount - 1
            mfocus = GridView.FocusedRowHandle
            If ChkDupGrid(GridView.GetFocusedRowCellValue("SN")) = True Then
                mEdit = True
                MessageBox.Show(GridView.GetFocusedRowCellValue("SN") & " " & mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                GridView.FocusedRowHandle = mfocus
                Exit Sub
            End If
            GridView.MoveNext()
        Next
        ' This pass runs one database query per row, so it comes last, after the cheap in-memory
        ' checks.
        GridView.MoveFirst()
        For i As Integer = 0 To GridView.RowCount - 1
            mfocus = GridView.FocusedRowHandle
            If ChkDupSN(TxtStcode.Text, GridView.GetFocusedRowCellValue("SN")) = True Then
                mEdit = True
                MessageBox.Show(GridView.GetFocusedRowCellValue("SN") & " " & mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                GridView.FocusedRowHandle = mfocus
                Exit Sub
            End If
            GridView.MoveNext()
        Next
        If mEdit = False Then
            GridView.MoveFirst()
            OKData()
        End If
    End Sub
    ''' <summary>
    ''' Writes the grid back into mySN. For each row with a non-blank SN it first renames mySN
    ''' entries when the row's SN was edited, then refreshes the location of every mySN row with
    ''' that SN, or adds a new mySN row if none has it. The form then closes with TxtQuan in
    ''' myFormParameterStrA.
    ''' </summary>
    Private Sub OKData()
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Dim mSQL As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' The row still in edit is ended, so an edited serial shows as Modified below.
            GridView.UpdateCurrentRow()
            GridView.MoveFirst()
            Dim mChkNewdata As Integer = 0
            For i As Integer = 0 To GridView.RowCount - 1
                ' Rows left with a blank SN are skipped and never reach mySN.
                If Trim(GridView.GetFocusedRowCellValue("SN")).Length > 0 Then
                    Dim mDrEdit As DataRow = GridView.GetFocusedDataRow()
                    ' Only rows loaded by ShowSN can be Modified. Rows added in this session stay
                    ' Added even after editing, so they go through the match-or-add step below.
                    If mDrEdit IsNot Nothing AndAlso mDrEdit.RowState = DataRowState.Modified Then
                        For j As Integer = 0 To myDsRecvSN.Tables("mySN").Rows.Count - 1
                            If myDsRecvSN.Tables("mySN").Rows(j)("Item") = TxtItem.Value And myDsRecvSN.Tables("mySN").Rows(j)("SN") = mDrEdit("SN", DataRowVersion.Original) Then
                                myDsRecvSN.Tables("mySN").Rows(j)("SN") = mDrEdit("SN")
                            End If
                        Next
                    End If
                    If myDsRecvSN.Tables("mySN").Rows.Count > 0 Then
                        For j As Integer = 0 To myDsRecvSN.Tables("mySN").Rows.Count - 1
                            ' This match checks SN only, not Item, so an SN shared with another
                            ' item's row also has that row's location overwritten and stops a new
                            ' row being added.
                            If GridView.GetFocusedRowCellValue("SN") = myDsRecvSN.Tables("mySN").Rows(j)("SN") Then
                                mChkNewdata = mChkNewdata + 1
                                myDsRecvSN.Tables("mySN").Rows(j)("SNLocation") = GetLocation(GridView.GetFocusedRowCellValue("SNLocation"))
                            End If
                        Next
                        ' mChkNewdata counts matches for the current grid row only. It is reset
                        ' before moving to the next row.
                        If mChkNewdata = 0 Then
                            Dim NewRow As DataRow = myDsRecvSN.Tables("mySN").NewRow
                            NewRow("Item") = TxtItem.Value
                            NewRow("SN") = GridView.GetFocusedRowCellValue("SN")
                            NewRow("SNLocation") = GetLocation(GridView.GetFocusedRowCellValue("SNLocation"))
                            myDsRecvSN.Tables("mySN").Rows.Add(NewRow)
                        End If
                    Else
                        Dim NewRow As DataRow = myDsRecvSN.Tables("mySN").NewRow
                        NewRow("Item") = TxtItem.Value
                        NewRow("SN") = GridView.GetFocusedRowCellValue("SN")
                        NewRow("SNLocation") = GetLocation(GridView.GetFocusedRowCellValue("SNLocation"))
                        myDsRecvSN.Tables("mySN").Rows.Add(NewRow)
                    End If
                End If
                mChkNewdata = 0
                GridView.MoveNext()
            Next
            ' The quantity box, not the number of rows written, is what the caller receives.
            myFormParameterStrA = TxtQuan.Value
            Me.Close()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mNotFoundMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Takes the code part of a "code = description" string. The loop walks from the second-to-last
    ''' character down to the first, so the leftmost "=" sets the result last. It keeps the text
    ''' before the space that precedes "=".
    ''' </summary>
    Public Function GetLocation(ByVal mLocation As String)
        Dim mSNLocation As String = ""
        ' Example: "A01 = Main" has "=" at position 5, giving Mid(...,1,3) = "A01". An empty
        ' string or a string with no "=" returns "".
        For i As Integer = mLocation.Length - 1 To 1 Step -1
            If Mid(mLocation, i, 1) = "=" Then mSNLocation = Mid(mLocation, 1, i - 2)
        Next
        Return mSNLocation
    End Function
    ''' <summary>
    ''' Closes without OKData, so grid edits are dropped. myFormParameterStrA is left empty instead
    ''' of holding a count. mySN rows already removed by BtnRemoveItem stay removed.
    ''' </summary>
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        myFormParameterStrA = ""
        Me.Close()
    End Sub

    ''' <summary>
    ''' Adds one grid row with a blank SN for the user to type in. Its location is the item's
    ''' Locationmain from Stcodemain, replaced by myLocationcode when that is non-blank, and shown
    ''' as "code = description", or "" if no Locationcode row matches.
    ''' </summary>
    Private Sub BtnAddItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddItem.Click
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        Dim mSQL As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mChkLoop = False
            Dim mLocation As String = ""
            mSQL = "Select * From Stcodemain Where Stcode = @Stcode"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Stcode", TxtStcode.Text)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mLocation = mySqldr.Item("Locationmain")
            End If
            mySqldr.Close()
            ' A non-blank current location always wins over the item's own default location.
            If Trim(myLocationcode).Length <> 0 Then
                mLocation = myLocationcode
            End If

            mSQL = "Select * From Locationcode Where Locationcode = @Locationcode Order by Locationcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Locationcode", mLocation)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            Dim mLocationcode As String = ""
            If mySqldr.HasRows = True Then
                mLocationcode = mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes")
            End If
            mySqldr.Close()
            GridView.MoveLast()
            ' The second AddNewRow ends editing of the filled row and opens another empty new row.
            ' DeleteRow then discards that empty row, so only the filled row stays in the table.
            GridView.AddNewRow()
            GridView.SetFocusedRowCellValue(GridView.Columns("Item"), TxtItem.Value)
            GridView.SetFocusedRowCellValue(GridView.Columns("SN"), "")
            GridView.SetFocusedRowCellValue(GridView.Columns("SNLocation"), mLocationcode)
            GridView.AddNewRow()
            GridView.DeleteRow(GridView.FocusedRowHandle)
            TxtQuan.Value = GridView.RowCount
            mChkLoop = True
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mNotFoundMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the focused grid row. If mySN holds rows with the same Item and SN, one of them is
    ''' removed at once, not when OK is pressed. The quantity box is then reset to the grid's row
    ''' count.
    ''' </summary>
    Private Sub BtnRemoveItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRemoveItem.Click
        Dim mChk As Integer = 0
        Dim mFocus As Integer = GridView.FocusedRowHandle
        Dim mSN As String = GridView.GetFocusedRowCellValue("SN")
        Dim mIndex As Integer = 0
        Dim mChkqty As Integer = 0

        If myDsRecvSN.Tables("mySN").Rows.Count > 0 Then
            For i As Integer = 0 To myDsRecvSN.Tables("mySN").Rows.Count - 1
                If myDsRecvSN.Tables("mySN").Rows(i)("Item") = TxtItem.Value _
                    And myDsRecvSN.Tables("mySN").Rows(i)("SN") = mSN Then
                    mChkqty = mChkqty + 1
                    ' Only the last matching index is kept. Example: if mySN rows 3 and 7 both
                    ' match, only row 7 is removed.
                    mIndex = i
                End If
            Next
            If mChkqty > 0 Then
                myDsRecvSN.Tables("mySN").Rows.RemoveAt(mIndex)
                GridView.DeleteRow(mFocus)
            Else
                GridView.DeleteRow(mFocus)
            End If
        Else
            GridView.DeleteRow(GridView.FocusedRowHandle)
        End If
        TxtQuan.Value = GridView.RowCount
    End Sub

    ''' <summary>
    ''' Adds one row per number from TxtNumbegin to TxtNumend, each SN being TxtSeries plus the
    ''' number, zero-padded to the digit count of the end value. Each new row goes through both
    ''' duplicate checks and is deleted if it fails. The range inputs are cleared afterwards.
    ''' </summary>
    Private Sub BtnAddSN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddSN.Click
        mChkLoop = False
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Dim mSQL As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Dim mLocation As String = ""
            mSQL = "Select * From Stcodemain Where Stcode = @Stcode"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Stcode", TxtStcode.Text)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mLocation = mySqldr.Item("Locationmain")
            End If
            mySqldr.Close()
            If Trim(myLocationcode).Length <> 0 Then
                mLocation = myLocationcode
            End If

            mSQL = "Select * From Locationcode Where Locationcode = @Locationcode Order by Locationcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Locationcode", mLocation)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            Dim mLocationcode As String = ""
            If mySqldr.HasRows = True Then
                mLocationcode = mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes")
            End If
            mySqldr.Close()

            ' The padding width is the length of the end number's text, for example 2 for "12".
            Dim mLenEnd As Integer = Trim(TxtNumend.Text).Length
            Dim mRecCntQty As Integer = CInt((TxtNumend.Value - TxtNumbegin.Value))
            Dim mBlank As String = ""

            ' Equal begin and end values add nothing. When end is below begin the count is
            ' negative, so the loop below has no iterations either.
            If mRecCntQty = 0 Then
                myConn.Close()
                Exit Sub
            End If
            ' The count is inclusive. Example: begin 8, end 12 gives mRecCntQty 4 and five rows, i
            ' from 1 to 5.
            For i As Integer = 1 To mRecCntQty + 1
                If Trim(TxtNumbegin.Text).Length <= mLenEnd Then
                    GridView.AddNewRow()
                    GridView.SetFocusedRowCellValue(GridView.Columns("Item"), TxtItem.Value)

                    ' The padding is sized to the current number, begin + i - 1. With begin 8 and
                    ' width 2 this gives SN values "08", "09", "10", "11", "12" after the series
                    ' prefix. mBlank is reset at the end of each pass.
                    If Trim(TxtNumbegin.Value + i).Length <= mLenEnd Then
                        For j As Integer = 1 To mLenEnd - Trim(TxtNumbegin.Value + (i - 1)).Length
                            mBlank &= "0"
                        Next
                    End If
                    GridView.SetFocusedRowCellValue(GridView.Columns("SN"), TxtSeries.Text & mBlank & (TxtNumbegin.Value + (i - 1)))
                    GridView.SetFocusedRowCellValue(GridView.Columns("SNLocation"), mLocationcode)
                    GridView.AddNewRow()
                    GridView.DeleteRow(GridView.FocusedRowHandle)
                    ' Both checks read the focused row after the add-and-delete step. A failing
                    ' row is reported and deleted, and the loop goes on with the next number
                    ' instead of stopping.
                    If ChkDupGrid(GridView.GetFocusedRowCellValue("SN")) = True Then
                        MessageBox.Show(GridView.GetFocusedRowCellValue("SN") & " " & mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        GridView.DeleteRow(GridView.FocusedRowHandle)
                    End If
                    If ChkDupSN(TxtStcode.Text, GridView.GetFocusedRowCellValue("SN")) = True Then
                        MessageBox.Show(GridView.GetFocusedRowCellValue("SN") & " " & mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        GridView.DeleteRow(GridView.FocusedRowHandle)
                    End If
                End If
                mBlank = ""
            Next
            TxtQuan.Value = GridView.RowCount
            ClearText()
            myConn.Close()
            mChkLoop = True
        Catch ex As Exception
            MessageBox.Show(mNotFoundMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Turning KeyPreview off lets the grid handle Enter and the arrow keys itself instead of the
    ''' form turning them into Tab moves. LostFocus turns it back on.
    ''' </summary>
    Private Sub GridView_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.GotFocus
        KeyPreview = False
    End Sub

    Private Sub GridView_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.LostFocus
        KeyPreview = True
    End Sub

    ''' <summary>
    ''' Enter or Tab from a scanner or keyboard adds the typed SN. Focus is then put back on the box
    ''' so the next code can be entered straight away.
    ''' </summary>
    Private Sub TxtBarcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtBarcode.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            AddSN()
        End If
        TxtBarcode.Focus()
    End Sub
    ''' <summary>
    ''' Adds the barcode text as one SN row with the default location, using the same lookup as
    ''' BtnAddItem. Unlike BtnAddSN, it checks Stcard before the grid. Either failure deletes the
    ''' row, clears the box and stops.
    ''' </summary>
    Private Sub AddSN()
        If Trim(TxtBarcode.Text).Length = 0 Then Exit Sub
        mChkLoop = False
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Dim mSQL As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Dim mLocation As String = ""
            mSQL = "Select * From Stcodemain Where Stcode = @Stcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Stcode", TxtStcode.Text)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mLocation = mySqldr.Item("Locationmain")
            End If
            mySqldr.Close()
            If Trim(myLocationcode).Length <> 0 Then
                mLocation = myLocationcode
            End If

            mSQL = "Select * From Locationcode Where Locationcode = @Locationcode Order by Locationcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Locationcode", mLocation)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            Dim mLocationcode As String = ""
            If mySqldr.HasRows = True Then
                mLocationcode = mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes")
            End If
            mySqldr.Close()

            GridView.AddNewRow()
            GridView.SetFocusedRowCellValue(GridView.Columns("Item"), TxtItem.Value)
            GridView.SetFocusedRowCellValue(GridView.Columns("SN"), TxtBarcode.Text)
            GridView.SetFocusedRowCellValue(GridView.Columns("SNLocation"), mLocationcode)
            GridView.AddNewRow()
            GridView.DeleteRow(GridView.FocusedRowHandle)
            ' The Stcard check comes first, so an SN already posted elsewhere is reported as such
            ' even if it is also repeated in the grid.
            If ChkDupSN(TxtStcode.Text, GridView.GetFocusedRowCellValue("SN")) = True Then
                MessageBox.Show(GridView.GetFocusedRowCellValue("SN") & " " & mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                GridView.DeleteRow(GridView.FocusedRowHandle)
                TxtBarcode.Text = ""
                myConn.Close()
                Exit Sub
            End If

            If ChkDupGrid(GridView.GetFocusedRowCellValue("SN")) = True Then
                MessageBox.Show(GridView.GetFocusedRowCellValue("SN") & " " & mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                GridView.DeleteRow(GridView.FocusedRowHandle)
                TxtBarcode.Text = ""
                myConn.Close()
                Exit Sub
            End If

            ' The summary is refreshed before reading, so the quantity includes the row just
            ' added. This path sets the quantity from the total summary value, where the other add
            ' paths use RowCount.
            GridView.UpdateTotalSummary()
            TxtQuan.Value = CDec(SN.SummaryItem.SummaryValue)
            myConn.Close()
            mChkLoop = True
            TxtBarcode.Text = ""
        Catch ex As Exception
            MessageBox.Show(mNotFoundMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

End Class
