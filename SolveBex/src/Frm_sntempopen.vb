' Lets the user pick serial numbers for one document item: it shows serials already chosen for the
' item, loads the item's saved and stock-card serials, lets the user tick or untick them, and
' writes ticked ones into the shared myDsOpenSN table "mySN". Load applies the language file,
' fills the location combo, then ShowSN rebuilds the grid from the mySN rows whose Item equals
' TxtItem. Seek, a location change or the combo setup call SeekStcardSN, which replaces the grid
' source with fresh database rows. Unticking removes a serial from mySN at once, while ticking
' reaches mySN only when OKData runs. The ticked count is returned through TxtQuan and
' myFormParameterStrA. Each database step builds a new myConn/myCmd for the provider chosen by
' myDatabasetype (0 OleDb, 1 SQL Server, 2 MySQL) and closes it before returning.
Imports System.Data.SqlClient

Public Class Frm_sntempopen
    ''' <summary>
    ''' Y/N flags stored as strings, defaulting to Y; mFormtext below receives the form caption
    ''' during Load.
    ''' </summary>
    Private mCanopen As String = "Y"
    Private mCanadd As String = "Y"
    Private mCanedit As String = "Y"
    Private mCandelete As String = "Y"
    Private mCanprint As String = "Y"
    Private mCandesign As String = "Y"
    Private mFormtext As String = ""
    Private mChkrundoc As String = "N"
    Private mChkLoop As Boolean = False

    ''' <summary>
    ''' Default message texts. SetLanguage can replace each one from MSG lines of the language file,
    ''' keyed ADD, EDT, DEL, WAN1, WAN2, DUP, NFD and ERR; error boxes put mErrorMsg or mNotFoundMsg
    ''' in front of the exception text.
    ''' </summary>
    Private mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Private mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Private mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Private mDeleteMsg As String = "ต้องการลบข้อมูลนี้หรือไม่ ? "
    Private mWarningMsg1 As String = "ไม่มีการป้อนเลขที่เอกสารโปรดตรวจสอบ !"
    Private mWarningMsg2 As String = "Series Number ซ้ำโปรดตรวจสอบ !"
    Private mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Private mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"

    ''' <summary>
    ''' ds holds the grid table built by ShowSN; SeekStcardSN later binds the grid to its own local
    ''' DataSet instead.
    ''' </summary>
    Private ds As DataSet
    Private da As SqlDataAdapter

    ''' <summary>
    ''' Enter and Down move focus forward and Up moves it back by sending Tab or Shift+Tab, so the
    ''' form can be filled from the keyboard. F2 commits through OKData, which already closes the
    ''' form on success, and F9 closes without committing. Ctrl+L opens the language editor for this
    ''' form, passing its name through myFormParameterStrA, except when myVersion is "SS".
    ''' </summary>
    Private Sub Frm_sntempopen_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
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
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim F = New Frm_language
                F.Location = New Point(myScreenX, myScreenY)
                F.ShowDialog()
                F.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Swallows the Enter character once KeyDown has turned Enter into Tab, so it does not also
    ''' reach the focused control.
    ''' </summary>
    Private Sub Frm_sntempopen_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Order matters: the language file is applied before the caption is stored in mFormtext, and
    ''' the location combo is filled before ShowSN, which may refill it when the item has no chosen
    ''' serials. myFormParameterStrA is seeded with TxtQuan and then overwritten by ShowSN with the
    ''' number of serials found for the item.
    ''' </summary>
    Private Sub Frm_sntempopen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        SetLanguage()
        myFormParameterStrA = TxtQuan.Value
        mFormtext = Me.Text
        Call ClearText()
        Call ShowSN()
    End Sub

    ''' <summary>
    ''' Resetting only refreshes the location combo.
    ''' </summary>
    Private Sub ClearText()
        Call SetLocationcodeCard()
    End Sub

    ''' <summary>
    ''' Reads Language\&lt;form name&gt;.ns beside the executable; if the file is missing, the
    ''' built-in texts stay. Each line is split on commas, and the first field picks the shared
    ''' ShowLang helper. For MSG lines the second field picks which message to replace.
    ''' </summary>
    Private Sub SetLanguage()
        Dim mLangfile = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not System.IO.File.Exists(mLangfile) Then Exit Sub
        Dim objReader = System.IO.File.OpenText(mLangfile)
        Dim sLine As String
        Dim Data() As String
        Dim mType As String
        Using objReader
            sLine = objReader.ReadLine
            Do Until sLine Is Nothing
                Data = Split(sLine, ",")
                mType = Trim(Data(0))
                If mType = "LAB" Or mType = "BTN" Or mType = "CHB" Or mType = "TOT" Or mType = "GRB" Or mType = "TAB" Then
                    Call ShowLangText(Me, TabControl, ToolTip, Data)
                End If
                If mType = "RBT" Then Call ShowLangRadio(Me, TabControl, Data)
                If mType = "CMB" Then Call ShowLangCombo(Me, TabControl, Data)
                If mType = "FRM" Then Call ShowLangForm(Me, Data)
                If mType = "TST" Or mType = "TSP" Then Call ShowLangToolStrip(Me, Data)
                If mType = "GRD" Then Call ShowLangGrid(Me, GridView, Data)
                If mType = "MSG" Then
                    If Data(1) = "ADD" Then mAddMsg = ShowLangMSG(Data(1), Data)
                    If Data(1) = "EDT" Then mEditMsg = ShowLangMSG(Data(1), Data)
                    If Data(1) = "DEL" Then mDeleteMsg = ShowLangMSG(Data(1), Data)
                    If Data(1) = "WAN1" Then mWarningMsg1 = ShowLangMSG(Data(1), Data)
                    If Data(1) = "WAN2" Then mWarningMsg2 = ShowLangMSG(Data(1), Data)
                    If Data(1) = "DUP" Then mDupMsg = ShowLangMSG(Data(1), Data)
                    If Data(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(Data(1), Data)
                    If Data(1) = "ERR" Then mErrorMsg = ShowLangMSG(Data(1), Data)
                End If
                sLine = objReader.ReadLine
                ' Reading stops at the first blank line as well as at end of file, because Trim of
                ' Nothing gives an empty string; later lines are ignored.
                If Trim(sLine).Length = 0 Then Exit Do
            Loop
            objReader.Close()
        End Using
    End Sub

    ''' <summary>
    ''' OleDb (type 0) supports only positional ? placeholders, so parameters must be added in the
    ''' order they appear in the SQL. SQL Server and MySQL bind by the @ name. Every AddWithValue in
    ''' this form uses an @ name, which positional binding ignores.
    ''' </summary>
    Private Function ParamName(ByVal mName As String) As String
        If myDatabasetype = 0 Then
            Return "?"
        End If
        Return "@" & mName
    End Function

#Region "Process"
    ''' <summary>
    ''' Rebuilds the grid from the shared mySN table: each mySN row whose Item equals TxtItem
    ''' becomes a ticked grid row. RowNo keeps that row's index in mySN at build time. SNLocation
    ''' turns from the stored code into "code = description" text, left empty when the code is not
    ''' in Locationcode. The number of rows added becomes the quantity in TxtQuan and
    ''' myFormParameterStrA.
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
        Dim Query As String = ""
        Dim mChk As Integer
        Dim mRow As Integer
        Dim mTempSnLocation As String
        Dim dr As DataRow
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' The fixed Docno filter is used to get the OpenSN column layout, plus Item aliased as
            ' RowNo and SN aliased as Chktype, so rows added below have matching columns.
            Query = "Select OpenSN.*,Item As RowNo,SN As Chktype From OpenSN Where Docno='XXXXBlankXXXX'"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(Query, myConn)
                Case 1
                    myAdapter = New System.Data.SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(Query, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(Query, myConn)
            End Select
            ds = New DataSet
            myAdapter.Fill(ds, "OpenSN")
            mChk = 0
            For mRow = 0 To myDsOpenSN.Tables("mySN").Rows.Count - 1
                If TxtItem.Value = myDsOpenSN.Tables("mySN").Rows(mRow).Item("Item") Then
                    dr = ds.Tables("OpenSN").NewRow
                    dr.Item("RowNo") = mRow
                    dr.Item("Chktype") = "Y"
                    dr.Item("Item") = TxtItem.Value
                    dr.Item("SN") = myDsOpenSN.Tables("mySN").Rows(mRow).Item("SN")
                    Query = "Select * From Locationcode Where Locationcode= " & ParamName("Locationcode") & "  "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = Query
                        .Connection = myConn
                        .Parameters.Clear()
                        ' mySN stores the bare location code, which is looked up here to rebuild
                        ' the display text.
                        .Parameters.AddWithValue("@Locationcode", myDsOpenSN.Tables("mySN").Rows(mRow).Item("SNLocation"))
                        mySqldr = .ExecuteReader
                    End With
                    ' Read is called before HasRows, and the fields are read only when a row was
                    ' found, so an unknown code gives empty display text instead of an error.
                    mySqldr.Read()
                    mTempSnLocation = ""
                    If mySqldr.HasRows = True Then
                        mTempSnLocation = mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes")
                    End If
                    mySqldr.Close()
                    dr.Item("SNLocation") = mTempSnLocation
                    dr.Item("Stcarditem") = myDsOpenSN.Tables("mySN").Rows(mRow).Item("Stcarditem")
                    ds.Tables("OpenSN").Rows.Add(dr)
                    mChk = mChk + 1
                End If
            Next
            Me.GridControl.DataSource = ds.Tables("OpenSN")
            ' With no remembered serials the location combo is filled again. The connection is
            ' closed first because SetLocationcodeCard assigns a new object to myConn.
            If ds.Tables("OpenSN").Rows.Count = 0 Then myConn.Close() : Call SetLocationcodeCard()
            TxtQuan.Value = mChk
            myFormParameterStrA = mChk
            myConn.Close()
        Catch ex As Exception
            ' Any failure here, including a missing mySN table or column, shows mNotFoundMsg with
            ' the exception text.
            MessageBox.Show(mNotFoundMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub
#End Region

#Region "Button Click"
    Private Sub BtnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOk.Click
        OKData()
    End Sub

    ''' <summary>
    ''' Commits ticked grid rows into the shared mySN table. Rows are visited by moving grid focus
    ''' from the first row with one MoveNext per row, so the focused-row getters read each row in
    ''' turn. A ticked row with a non-empty SN is appended unless mySN already holds that SN.
    ''' SNLocation is stored as the bare code from GetLocation. A second pass counts ticked rows
    ''' into TxtQuan and myFormParameterStrA before the form closes.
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
        Dim Query As String = ""
        Dim mNewchk As Integer
        Dim mChk As Integer
        Dim mRow As Integer
        Dim m As Integer
        Dim dr As DataRow
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            GridView.MoveFirst()
            mNewchk = 0
            For mRow = 0 To GridView.RowCount - 1
                If GridView.GetFocusedRowCellValue("SN") <> "" Then
                    If GridView.GetFocusedRowCellValue("Chktype") = "Y" Then
                        If myDsOpenSN.Tables("mySN").Rows.Count > 0 Then
                            For m = 0 To myDsOpenSN.Tables("mySN").Rows.Count - 1
                                ' The duplicate check compares SN only, not Item, so a serial
                                ' already recorded under another item is not added again for this
                                ' one.
                                If GridView.GetFocusedRowCellValue("SN") = myDsOpenSN.Tables("mySN").Rows(m).Item("SN") Then
                                    mNewchk = mNewchk + 1
                                End If
                            Next
                            If mNewchk = 0 Then
                                dr = myDsOpenSN.Tables("mySN").NewRow()
                                dr.Item("Item") = TxtItem.Value
                                dr.Item("SN") = GridView.GetFocusedRowCellValue("SN")
                                ' The grid shows "code = description"; GetLocation reduces it to
                                ' the code, which is what ShowSN expects to look up next time.
                                dr.Item("SNLocation") = GetLocation(GridView.GetFocusedRowCellValue("SNLocation"))
                                dr.Item("Stcarditem") = GridView.GetFocusedRowCellValue("Stcarditem")
                                myDsOpenSN.Tables("mySN").Rows.Add(dr)
                            End If
                        Else
                            dr = myDsOpenSN.Tables("mySN").NewRow()
                            dr.Item("Item") = TxtItem.Value
                            dr.Item("SN") = GridView.GetFocusedRowCellValue("SN")
                            dr.Item("SNLocation") = GetLocation(GridView.GetFocusedRowCellValue("SNLocation"))
                            dr.Item("Stcarditem") = GridView.GetFocusedRowCellValue("Stcarditem")
                            myDsOpenSN.Tables("mySN").Rows.Add(dr)
                        End If
                    End If
                End If
                ' mNewchk is reset for each grid row, so a duplicate in one row does not block the
                ' rows after it.
                mNewchk = 0
                GridView.MoveNext()
            Next

            mChk = 0
            GridView.MoveFirst()
            For mRow = 0 To GridView.RowCount - 1
                If GridView.GetFocusedRowCellValue("Chktype") = "Y" Then
                    mChk = mChk + 1
                End If
                GridView.MoveNext()
            Next
            TxtQuan.Value = mChk
            myFormParameterStrA = TxtQuan.Value
            ' The form closes only after both passes succeed; on an exception the message is shown
            ' and the form stays open.
            Me.Close()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mNotFoundMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Deletes the focused grid row. When mySN holds rows with the same Item and SN, it also
    ''' removes the last such row, since mRow keeps the highest matching index. TxtQuan then shows
    ''' the total grid row count, whether ticked or not.
    ''' </summary>
    Private Sub BtnRemoveItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim mFocusedRowHandle As Integer = 0
        Dim mNowFocusedRowHandle As Integer = GridView.FocusedRowHandle
        Dim mSN As String = GridView.GetFocusedRowCellValue("SN")
        Dim mRow As Integer = 0
        Dim Chk As Integer = 0
        If myDsOpenSN.Tables("mySN").Rows.Count > 0 Then
            For mFocusedRowHandle = 0 To myDsOpenSN.Tables("mySN").Rows.Count - 1
                If myDsOpenSN.Tables("mySN").Rows(mFocusedRowHandle).Item("Item") = TxtItem.Value And myDsOpenSN.Tables("mySN").Rows(mFocusedRowHandle).Item("SN") = mSN Then
                    Chk = Chk + 1
                    mRow = mFocusedRowHandle
                End If
            Next
            If Chk > 0 Then
                myDsOpenSN.Tables("mySN").Rows.RemoveAt(mRow)
                GridView.DeleteRow(mNowFocusedRowHandle)
            Else
                GridView.DeleteRow(mNowFocusedRowHandle)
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
    ''' Fills ComboLocationSeek with "ALL" followed by "code = description" entries. These are all
    ''' locations when TxtStcode is blank; otherwise only locations that have stock-card rows for
    ''' that code, grouped so each appears once. Each SelectedIndex change further down raises
    ''' ComboLocationSeek_SelectedIndexChanged, which runs SeekStcardSN when a stock code is
    ''' entered.
    ''' </summary>
    Private Sub SetLocationcodeCard()
        Dim Query As String = ""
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
        ' myConn is assigned a second new object here, replacing the one created just above before
        ' it is used.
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

            If Trim(TxtStcode.Text).Length = 0 Then
                Query = "Select * From Locationcode Order by Locationcode "
            Else
                Query = "Select Stcard.Locationcode, Locationcode.Locationdes From Stcard ,Locationcode "
                Query = Query & "Where Stcard.Locationcode=Locationcode.Locationcode And Stcard.Stcode = " & ParamName("Stcode") & " "
                Query = Query & "Group By Stcard.Locationcode, Locationcode.Locationdes"
            End If
            myCmd.CommandType = CommandType.Text
            myCmd.CommandText = Query
            myCmd.Connection = myConn
            myCmd.Parameters.Clear()
            ' Stcode is the only parameter and is added only when the query text contains its
            ' placeholder.
            If Trim(TxtStcode.Text).Length > 0 Then myCmd.Parameters.AddWithValue("@Stcode", TxtStcode.Text)
            mySqldr = myCmd.ExecuteReader
            ComboLocationSeek.Items.Clear()
            ComboLocationSeek.Items.Add("ALL")
            Do While mySqldr.Read
                ComboLocationSeek.Items.Add(mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes"))
            Loop
            mySqldr.Close()
            myConn.Close()
            ' This is true after any successful read, because "ALL" is added first.
            If ComboLocationSeek.Items.Count > 0 Then
                ' In branch mode the combo steps through the entries until an entry's first two
                ' characters equal myLocationcode, then is disabled, locking the search to that
                ' location. Example: myLocationcode "01" matches "01 = ..."; entry 0, "ALL", gives
                ' "AL". If nothing matches, the last entry stays selected and the combo stays
                ' enabled.
                If myWorkBranch = "Y" Then
                    Dim mLocation As String = ""
                    Dim i As Integer
                    For i = 0 To ComboLocationSeek.Items.Count - 1
                        ComboLocationSeek.SelectedIndex = i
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
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Same parsing as GetLocation, applied to the combo's current text; the "ALL" entry has no "="
    ''' and yields an empty code.
    ''' </summary>
    Public Function GetLocationcodeCard() As String
        Dim mChk As Integer = 0
        Dim mLocationcode As String = ""
        For mChk = ComboLocationSeek.Text.Length - 1 To 1 Step -1
            If Mid(ComboLocationSeek.Text, mChk, 1) = "=" Then
                mLocationcode = Mid(ComboLocationSeek.Text, 1, mChk - 2)
            End If
        Next
        Return mLocationcode
    End Function

    ''' <summary>
    ''' Extracts the code from "code = description" text. The loop runs from the second-to-last
    ''' character down to the first, so the final assignment comes from the leftmost "=" and keeps
    ''' the text before it minus the separating space. Example: "01 = Main" has "=" at position 4,
    ''' giving Mid(text, 1, 2) = "01". Text without "=" returns empty.
    ''' </summary>
    Public Function GetLocation(ByVal mLocation As String)
        Dim mChk As Integer = 0
        Dim mLocationcode As String = ""
        For mChk = mLocation.Length - 1 To 1 Step -1
            If Mid(mLocation, mChk, 1) = "=" Then
                mLocationcode = Mid(mLocation, 1, mChk - 2)
            End If
        Next
        Return mLocationcode
    End Function

    ''' <summary>
    ''' A stock code is required; with TxtStcode empty nothing is searched.
    ''' </summary>
    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        If TxtStcode.Text.Length > 0 Then
            Call SeekStcardSN(TxtStcode.Text)
        End If
    End Sub

    ''' <summary>
    ''' Changing the location filter re-runs the search, including each change SetLocationcodeCard
    ''' makes while stepping through entries.
    ''' </summary>
    Private Sub ComboLocationSeek_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboLocationSeek.SelectedIndexChanged
        If TxtStcode.Text.Length > 0 Then
            Call SeekStcardSN(TxtStcode.Text)
        End If
    End Sub

    ''' <summary>
    ''' Replaces the grid contents with one table holding two groups of rows. First come the serials
    ''' saved in OpenSN for this Item and TxtDocno, marked ticked. Then come all stock-card serials
    ''' for SeekCode with SNstatus 'Y', limited to the selected location unless "ALL" is chosen,
    ''' marked unticked. Both groups show SNLocation as looked-up "code = description" text. The
    ''' table is built from the database only, and mySN is not read.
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

        Dim ds1 As DataSet
        Dim ds2 As DataSet
        Dim i As Integer
        Dim Query As String = ""
        Dim dr As DataRow
        Dim mTempSnLocation As String
        Dim mTempStcardSNLocation As String
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Item goes into the SQL text directly, so Docno is the only parameter. Aliasing SN as
            ' Chktype creates the tick column, which is then overwritten with Y.
            Query = "Select OpenSN.*,SN As Chktype  From OpenSN Where Item=" & TxtItem.Value & " "
            Query = Query & " And Docno =" & ParamName("Docno") & " "
            Query = Query & " Order By SN "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(Query, myConn)
                Case 1
                    myAdapter = New System.Data.SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(Query, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(Query, myConn)
            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", TxtDocno.Text)
            ds1 = New DataSet
            myAdapter.Fill(ds1, "OpenSN")
            For i = 0 To ds1.Tables("OpenSN").Rows.Count - 1
                ds1.Tables("OpenSN").Rows(i).Item("Chktype") = "Y"
                Query = "Select * From Locationcode Where Locationcode= " & ParamName("Locationcode") & "  "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = Query
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Locationcode", ds1.Tables("OpenSN").Rows(i).Item("SNLocation"))
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                mTempSnLocation = ""
                If mySqldr.HasRows = True Then
                    mTempSnLocation = mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes")
                End If
                mySqldr.Close()
                ds1.Tables("OpenSN").Rows(i).Item("SNLocation") = mTempSnLocation
            Next
            ' Index 0 of the combo is "ALL", so the location filter is added only for a specific
            ' entry. Parameters are added in SQL order, Stcode then Locationcode, which the
            ' positional OleDb placeholders depend on.
            Query = "Select Inseries As Chktype,Inseries,Locationcode,Stcarditem From Stcard Where Stcode=" & ParamName("Stcode") & " And SNstatus='Y' "
            If ComboLocationSeek.SelectedIndex <> 0 Then
                Query = Query & " And Locationcode =" & ParamName("Locationcode") & " "
            End If
            Query = Query & " Order By Inseries "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(Query, myConn)
                Case 1
                    myAdapter = New System.Data.SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(Query, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(Query, myConn)
            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue("@Stcode", SeekCode)
            If ComboLocationSeek.SelectedIndex <> 0 Then
                myAdapter.SelectCommand.Parameters.AddWithValue("@Locationcode", GetLocationcodeCard())
            End If
            ds2 = New DataSet
            myAdapter.Fill(ds2, "Stcard")
            ' Each stock-card serial is appended unticked after the saved rows, with Item taken
            ' from TxtItem and Inseries becoming SN.
            For i = 0 To ds2.Tables("Stcard").Rows.Count - 1
                dr = ds1.Tables("OpenSN").NewRow
                dr.Item("Chktype") = "N"
                dr.Item("Item") = TxtItem.Value
                dr.Item("SN") = ds2.Tables("Stcard").Rows(i).Item("Inseries")
                Query = "Select * From Locationcode Where Locationcode= " & ParamName("Locationcode") & "  "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = Query
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Locationcode", ds2.Tables("Stcard").Rows(i).Item("Locationcode"))
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                mTempStcardSNLocation = ""
                If mySqldr.HasRows = True Then
                    mTempStcardSNLocation = mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes")
                End If
                mySqldr.Close()
                dr.Item("SNLocation") = mTempStcardSNLocation
                dr.Item("Stcarditem") = ds2.Tables("Stcard").Rows(i).Item("Stcarditem")
                ds1.Tables("OpenSN").Rows.Add(dr)
            Next
            Me.GridControl.DataSource = ds1.Tables("OpenSN")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Sets Chktype on every row by walking focus from the first row, then puts focus back on the
    ''' row that had it.
    ''' </summary>
    Private Sub ChkAllItem_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkAllItem.CheckedChanged
        Dim mNowFocusedRowHandle As Integer = GridView.FocusedRowHandle
        Dim mRow As Integer = 0
        If ChkAllItem.Checked = True Then
            GridView.MoveFirst()
            For mRow = 0 To GridView.RowCount - 1
                GridView.SetFocusedRowCellValue(GridView.Columns("Chktype"), "Y")
                GridView.MoveNext()
            Next
        Else
            GridView.MoveFirst()
            For mRow = 0 To GridView.RowCount - 1
                GridView.SetFocusedRowCellValue(GridView.Columns("Chktype"), "N")
                GridView.MoveNext()
            Next
        End If
        GridView.FocusedRowHandle = mNowFocusedRowHandle
    End Sub

    ''' <summary>
    ''' Moving focus off the row and back makes the grid post the in-place checkbox value at once.
    ''' CloseEditor then ends editing, so CellValueChanged and later counts see the new tick without
    ''' the user leaving the cell.
    ''' </summary>
    Private Sub RpChktype_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RpChktype.CheckedChanged
        Dim mNowFocusedRowHandle As Integer = GridView.FocusedRowHandle
        GridView.MoveNext()
        GridView.FocusedRowHandle = mNowFocusedRowHandle
        GridView.CloseEditor()
    End Sub

    ''' <summary>
    ''' Recounts ticked rows into TxtQuan only; mySN and myFormParameterStrA are left as they are.
    ''' </summary>
    Private Sub BtnRefreshCount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefreshCount.Click
        Dim mChk As Integer = 0
        Dim mFocusedRowHandle As Integer = GridView.FocusedRowHandle
        Dim mRow As Integer = 0
        mChk = 0
        GridView.MoveFirst()
        For mRow = 0 To GridView.RowCount - 1
            If GridView.GetFocusedRowCellValue("Chktype") = "Y" Then
                mChk = mChk + 1
            End If
            GridView.MoveNext()
        Next
        GridView.FocusedRowHandle = mFocusedRowHandle
        TxtQuan.Value = mChk
    End Sub

    ''' <summary>
    ''' Unticking removes the serial from mySN at once (the last row with this Item and SN), so it
    ''' stays removed even if the form closes without OK. Ticking does nothing here; it is committed
    ''' by OKData. The test uses the column's Name, not its field name.
    ''' </summary>
    Private Sub GridView_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridView.CellValueChanged
        If e.Column.Name = "Chktype" Then
            Dim mytype As String
            mytype = e.Value
            If mytype = "N" Then
                Dim mFocusedRowHandle As Integer = 0
                Dim mNowFocusedRowHandle As Integer = GridView.FocusedRowHandle
                Dim mSN As String = GridView.GetFocusedRowCellValue("SN")
                Dim mRow As Integer = 0
                Dim Chk As Integer = 0
                If myDsOpenSN.Tables("mySN").Rows.Count > 0 Then
                    For mFocusedRowHandle = 0 To myDsOpenSN.Tables("mySN").Rows.Count - 1
                        If myDsOpenSN.Tables("mySN").Rows(mFocusedRowHandle).Item("Item") = TxtItem.Value And myDsOpenSN.Tables("mySN").Rows(mFocusedRowHandle).Item("SN") = mSN Then
                            Chk = Chk + 1
                            mRow = mFocusedRowHandle
                        End If
                    Next
                    If Chk > 0 Then
                        myDsOpenSN.Tables("mySN").Rows.RemoveAt(mRow)
                    End If
                End If
                ' TxtQuan is set to the ticked count, as OKData counts.
                Dim mTicked As Integer = 0
                ' Rows are counted by handle, which leaves the focused row where it is.
                For mFocusedRowHandle = 0 To GridView.RowCount - 1
                    If GridView.GetRowCellValue(mFocusedRowHandle, "Chktype") = "Y" Then mTicked = mTicked + 1
                Next
                TxtQuan.Value = mTicked
            End If
        End If
    End Sub

    ''' <summary>
    ''' Leaving the seek box runs the same search as the Find button.
    ''' </summary>
    Private Sub TxtSeek_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSeek.Leave
        Call FindSN()
    End Sub

    Private Sub BtnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFind.Click
        Call FindSN()
    End Sub

    ''' <summary>
    ''' Ticks the first grid row whose SN equals the seek text exactly and leaves focus on it, then
    ''' clears and refocuses the seek box so the next serial can be entered. Rows with a blank SN
    ''' are skipped. When no row matches, focus returns to the row that had it and the text stays
    ''' for correction.
    ''' </summary>
    Private Sub FindSN()
        If Trim(TxtSeek.Text).Length = 0 Then Exit Sub
        Dim mSN As String = TxtSeek.Text
        Dim Chk As Boolean = False
        Dim mNowFocusedRowHandle As Integer = GridView.FocusedRowHandle
        Dim mFocusedRowHandle As Integer = 0
        Dim mRow As Integer = 0
        GridView.MoveFirst()
        For mFocusedRowHandle = 0 To GridView.RowCount - 1
            If Trim(GridView.GetFocusedRowCellValue("SN")).Length > 0 Then
                If mSN = GridView.GetFocusedRowCellValue("SN") Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Chktype"), "Y")
                    Chk = True
                    Exit For
                End If
            End If
            GridView.MoveNext()
        Next
        If Chk = False Then
            GridView.FocusedRowHandle = mNowFocusedRowHandle
        Else
            TxtSeek.Text = ""
            TxtSeek.Focus()
        End If
    End Sub

#End Region

End Class
