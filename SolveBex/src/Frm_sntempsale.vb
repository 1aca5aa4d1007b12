' Lets the user choose which serial numbers belong to one sale line (the item number in TxtItem)
' and keeps those choices in the shared table myDsSaleSN.Tables("mySN"). On load, the grid is
' built from the mySN rows for that item, all ticked (Chktype "Y"). The seek button or the
' location combo replaces the grid with the document's SaleSN rows, ticked, followed by the Stcard
' serials of TxtStcode whose SNstatus is 'Y', unticked. OKData then removes unticked serials from
' mySN, adds newly ticked ones, and returns the ticked count through TxtQuan and
' myFormParameterStrA. All database work goes through the shared myConn, myCmd, mySqldr and
' myAdapter objects, which are rebuilt for the provider chosen by myDatabasetype (0 OleDb, 1 SQL
' Server, 2 MySQL).
Imports System.IO
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Data.DataTable
Public Class Frm_sntempsale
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
    ''' Default message texts. SetLanguage replaces each one when the language file has a MSG line
    ''' with the matching key (ERR, ADD, EDT, DEL, WAN1, WAN2, NFD, DUP). mErrorMsg and mNotFoundMsg
    ''' are shown as prefixes in front of the exception text.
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
    ''' Set by ClearText when Arreducehead has a row whose Saledoc equals TxtDocno. Once it is True,
    ''' BtnSeek and the location combo no longer load serials, so only the serials already held in
    ''' mySN can be kept or unticked.
    ''' </summary>
    Private mChkfoundAR As Boolean = False
    Dim da As SqlDataAdapter
    ''' <summary>
    ''' Grid source built by ShowSN. SeekStcardSN declares its own local ds, so the table it binds
    ''' belongs to a different DataSet.
    ''' </summary>
    Dim ds As DataSet

    ''' <summary>
    ''' Enter and Down arrow move to the next control and Up arrow to the previous one, by sending
    ''' Tab or Shift+Tab. F2 saves through OKData and then closes, F9 closes without saving, and
    ''' Ctrl+L opens the language form unless myVersion is "SS".
    ''' </summary>
    Private Sub Frm_sntempsale_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = 13 Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = 40 Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = 38 Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F2 Then
            ' OKData closes the form itself only on success, so this Close also runs after OKData
            ' has shown an error.
            OKData()
            Me.Close()
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                If CheckForm("Frm_language") = False Then
                    ' The language form receives this form's name through the shared
                    ' myFormParameterStrA before it opens.
                    myFormParameterStrA = Me.Name
                    Dim frm As New Frm_language
                    frm.Location = New Point(myScreenX, myScreenY)
                    frm.ShowDialog()
                    frm.Dispose()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Swallows the Enter character, so that after KeyDown has turned it into a Tab it is not
    ''' passed on as a keystroke.
    ''' </summary>
    Private Sub Frm_sntempsale_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Order matters: the language file is built and applied first, then ClearText fills the
    ''' location combo and sets mChkfoundAR, and ShowSN binds the grid last, replacing any grid that
    ''' a combo-triggered seek may have bound in the meantime.
    ''' </summary>
    Private Sub Frm_sntempsale_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        SetLanguage()
        ' Seeds the shared result with the quantity the form opened with; ShowSN overwrites it
        ' with the number of serials it finds.
        myFormParameterStrA = TxtQuan.Value
        mFormtext = Me.Text
        ClearText()
        ShowSN()
    End Sub

    ''' <summary>
    ''' Fills the location combo, then checks whether the document in TxtDocno has a row in
    ''' Arreducehead. If it does, mChkfoundAR is set and the Chktype tick column is hidden. The
    ''' combo is filled before the flag is set, so a seek started by the combo's index change still
    ''' runs during load.
    ''' </summary>
    Private Sub ClearText()
        SetLocationcodeCard()
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim mSQL As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn : .Open()
            End With
            mSQL = "Select * From Arreducehead Where Saledoc= " & SqlParam("Saledoc") & "  "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Saledoc", TxtDocno.Text)
                mySqldr = .ExecuteReader
            End With
            ' Only HasRows decides the outcome; the contents of the row that was read are never
            ' used.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mChkfoundAR = True
                GridView.Columns.ColumnByFieldName("Chktype").Visible = False
            End If
            mySqldr.close()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Applies texts from Language\&lt;form name&gt;.ns under the program folder. Each line is one
    ''' comma-separated entry whose first field is a tag that picks the helper to call. Nothing
    ''' happens when the file is missing.
    ''' </summary>
    Private Sub SetLanguage()
        If File.Exists(Application.StartupPath & "\Language\" & Me.Name & ".ns") = False Then
            Exit Sub
        End If
        Using sr As StreamReader = File.OpenText(Application.StartupPath & "\Language\" & Me.Name & ".ns")
            Dim s As String
            Dim ss() As String
            Dim xx As String
            s = sr.ReadLine()
            Do While s IsNot Nothing
                ss = Split(s, ",")
                xx = Trim(ss(0))
                If xx = "LAB" Or xx = "BTN" Or xx = "CHB" Or xx = "TOT" Or xx = "GRB" Or xx = "TAB" Then
                    ShowLangText(Me, TabControl, ToolTip, ss)
                End If
                If xx = "RBT" Then
                    ShowLangRadio(Me, TabControl, ss)
                End If
                If xx = "CMB" Then
                    ShowLangCombo(Me, TabControl, ss)
                End If
                If xx = "FRM" Then
                    ShowLangForm(Me, ss)
                End If
                If xx = "TST" Or xx = "TSP" Then
                    ShowLangToolStrip(Me, ss)
                End If
                If xx = "GRD" Then
                    ShowLangGrid(Me, GridView, ss)
                End If
                ' For MSG lines, the second field names which message field is replaced; for
                ' example, a line starting MSG,DEL sets mDeleteMsg.
                If xx = "MSG" Then
                    If ss(1) = "ADD" Then
                        mAddMsg = ShowLangMSG(ss(1), ss)
                    End If
                    If ss(1) = "EDT" Then
                        mEditMsg = ShowLangMSG(ss(1), ss)
                    End If
                    If ss(1) = "DEL" Then
                        mDeleteMsg = ShowLangMSG(ss(1), ss)
                    End If
                    If ss(1) = "WAN1" Then
                        mWarningMsg1 = ShowLangMSG(ss(1), ss)
                    End If
                    If ss(1) = "WAN2" Then
                        mWarningMsg2 = ShowLangMSG(ss(1), ss)
                    End If
                    If ss(1) = "DUP" Then
                        mDupMsg = ShowLangMSG(ss(1), ss)
                    End If
                    If ss(1) = "NFD" Then
                        mNotFoundMsg = ShowLangMSG(ss(1), ss)
                    End If
                    If ss(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(ss(1), ss)
                    End If
                End If
                s = sr.ReadLine()
                ' Reading stops at the first blank line as well as at end of file, because Trim of
                ' Nothing gives an empty string in VB.
                If Trim(s).Length = 0 Then Exit Do
            Loop
            sr.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from the serials this item already holds in mySN, all ticked, and sets the
    ''' quantity and the shared result to how many there are.
    ''' </summary>
    Private Sub ShowSN()
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim mSNlocation As String = ""
        Dim mSQL As String = ""
        Dim i, mmRow As Integer
        Dim mroww As DataRow
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn : .Open()
            End With
            ' The query supplies the SaleSN column layout plus two alias columns, RowNo and
            ' Chktype, which hold the mySN index and the tick flag. The rows themselves are then
            ' added from mySN.
            mSQL = "Select SaleSN.*,Item As RowNo,SN As Chktype From SaleSN Where Docno='XXXXBlankXXXX'"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mSQL, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mSQL, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSQL, myConn)
            End Select
            ds = New DataSet
            myAdapter.Fill(ds, "SaleSN")
            mmRow = 0
            For i = 0 To myDsSaleSN.Tables("mySN").Rows.Count - 1
                ' Only mySN rows for the current item are shown, and RowNo keeps each row's index
                ' in mySN at this moment. For example, with mySN rows for items 1, 2, 1 and
                ' TxtItem 1, the grid gets RowNo 0 and 2 and the quantity becomes 2.
                If TxtItem.Value = myDsSaleSN.Tables("mySN").Rows(i).Item("Item") Then
                    mroww = ds.Tables("SaleSN").NewRow()
                    mroww("RowNo") = i
                    mroww("Chktype") = "Y"
                    mroww("Item") = TxtItem.Value
                    mroww("SN") = myDsSaleSN.Tables("mySN").Rows(i).Item("SN")
                    mSQL = "Select * From Locationcode Where Locationcode= " & SqlParam("Locationcode") & "  "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSQL
                        .Connection = myConn
                        .Parameters.Clear()
                        ' mySN stores only the location code. This lookup turns it into the "code
                        ' = description" label the grid shows, and an unknown code gives an empty
                        ' label. OKData turns the label back into a code with GetLocation.
                        .Parameters.AddWithValue("@Locationcode", myDsSaleSN.Tables("mySN").Rows(i).Item("SNLocation").ToString)
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    mSNlocation = ""
                    If mySqldr.HasRows = True Then
                        mSNlocation = mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes")
                    End If
                    mySqldr.Close()
                    mroww("SNLocation") = mSNlocation
                    mroww("Stcarditem") = myDsSaleSN.Tables("mySN").Rows(i).Item("Stcarditem")
                    ds.Tables("SaleSN").Rows.Add(mroww)
                    mmRow = mmRow + 1
                End If
            Next
            GridControl.DataSource = ds.Tables("SaleSN")
            ' With no serials held, the combo is refilled. Its index change can run SeekStcardSN,
            ' which rebinds the grid to the document's and the stock card's serials.
            If ds.Tables("SaleSN").Rows.Count = 0 Then
                myConn.Close()
                SetLocationcodeCard()
            End If
            TxtQuan.Value = mmRow
            myFormParameterStrA = mmRow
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
    ''' Commits the grid to mySN in three passes, each walking the rows by moving the focus down
    ''' from the first row. Unticked serials are removed from mySN, ticked serials not yet in mySN
    ''' are added, and the ticked rows are counted into TxtQuan and myFormParameterStrA before the
    ''' form closes. The form stays open if any step throws.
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
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim mSQL As String = ""
        Dim i, j, ii, jj, kk As Integer
        Dim mPnowSNCount As Integer
        Dim mPRowSNlocationcode As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn : .Open()
            End With
            GridView.MoveFirst()
            For i = 0 To GridView.RowCount - 1
                ' Removes only the first mySN row with the same item and serial. AcceptChanges
                ' right after Delete takes that row out of the table, so the indexes of the
                ' following rows shift, and Exit For stops the loop before it reads past the new
                ' end.
                If GridView.GetFocusedRowCellValue("Chktype") = "N" Then
                    For ii = 0 To myDsSaleSN.Tables("mySN").Rows.Count - 1
                        mPRowSNlocationcode = GridView.GetFocusedRowCellValue("SN")
                        If myDsSaleSN.Tables("mySN").Rows(ii).Item("Item") = TxtItem.Value And myDsSaleSN.Tables("mySN").Rows(ii).Item("SN") = mPRowSNlocationcode Then
                            myDsSaleSN.Tables("mySN").Rows(ii).Delete()
                            myDsSaleSN.Tables("mySN").AcceptChanges()
                            Exit For
                        End If
                    Next
                End If
                GridView.MoveNext()
            Next
            GridView.MoveFirst()
            mPnowSNCount = 0
            For j = 0 To GridView.RowCount - 1
                ' Rows with a blank serial are skipped whatever their tick.
                If GridView.GetFocusedRowCellValue("SN") <> "" Then
                    If GridView.GetFocusedRowCellValue("Chktype") = "Y" Then
                        If myDsSaleSN.Tables("mySN").Rows.Count > 0 Then
                            ' The duplicate check compares the serial alone against the mySN rows
                            ' of every item, so a serial already held by another item is not added
                            ' for this one.
                            For kk = 0 To myDsSaleSN.Tables("mySN").Rows.Count - 1
                                If GridView.GetFocusedRowCellValue("SN") = myDsSaleSN.Tables("mySN").Rows(kk).Item("SN") Then
                                    mPnowSNCount = mPnowSNCount + 1
                                End If
                            Next
                            If mPnowSNCount = 0 Then
                                Dim mrow As DataRow = myDsSaleSN.Tables("mySN").NewRow()
                                mrow("Item") = TxtItem.Value
                                mrow("SN") = GridView.GetFocusedRowCellValue("SN")
                                ' The grid shows "code = description", and GetLocation cuts it
                                ' back to the code so that mySN keeps the form ShowSN reads; for
                                ' example, "01 = Main" becomes "01".
                                mrow("SNLocation") = GetLocation(GridView.GetFocusedRowCellValue("SNLocation"))
                                mrow("Stcarditem") = GridView.GetFocusedRowCellValue("Stcarditem")
                                myDsSaleSN.Tables("mySN").Rows.Add(mrow)
                            End If
                        Else
                            Dim mrow As DataRow = myDsSaleSN.Tables("mySN").NewRow()
                            mrow("Item") = TxtItem.Value
                            mrow("SN") = GridView.GetFocusedRowCellValue("SN")
                            mrow("SNLocation") = GetLocation(GridView.GetFocusedRowCellValue("SNLocation"))
                            mrow("Stcarditem") = GridView.GetFocusedRowCellValue("Stcarditem")
                            myDsSaleSN.Tables("mySN").Rows.Add(mrow)
                        End If
                    End If
                End If
                ' The match counter is reset for every grid row, so each row's duplicate check
                ' starts from zero.
                mPnowSNCount = 0
                GridView.MoveNext()
            Next
            Dim k As Integer = 0
            GridView.MoveFirst()
            For j = 0 To GridView.RowCount - 1
                If GridView.GetFocusedRowCellValue("Chktype") = "Y" Then
                    k = k + 1
                End If
                GridView.MoveNext()
            Next
            ' The quantity counts ticked rows, including any with a blank serial that the second
            ' pass skipped.
            TxtQuan.Value = k
            myFormParameterStrA = TxtQuan.Value
            myConn.Close()
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(mNotFoundMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Closes without touching mySN and leaves the shared result empty instead of a quantity.
        myFormParameterStrA = ""
        Me.Close()
    End Sub

    ''' <summary>
    ''' Deletes the focused grid row. If mySN holds that item's serial, the last matching mySN row
    ''' is removed as well. The quantity then becomes the number of grid rows left, ticked or not,
    ''' whereas RefreshCount and OKData count only ticked rows.
    ''' </summary>
    Private Sub BtnRemoveItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRemoveItem.Click
        Dim ii As Integer = 0
        Dim kk As Integer = GridView.FocusedRowHandle
        Dim mSN As String = GridView.GetFocusedRowCellValue("SN")
        Dim mpos As Integer = 0
        Dim mcount As Integer = 0
        If myDsSaleSN.Tables("mySN").Rows.Count > 0 Then
            For ii = 0 To myDsSaleSN.Tables("mySN").Rows.Count - 1
                If myDsSaleSN.Tables("mySN").Rows(ii).Item("Item") = TxtItem.Value And myDsSaleSN.Tables("mySN").Rows(ii).Item("SN") = mSN Then
                    mcount = mcount + 1
                    mpos = ii
                End If
            Next
            If mcount > 0 Then
                ' RemoveAt detaches the row from the table directly rather than marking it
                ' Deleted.
                myDsSaleSN.Tables("mySN").Rows.RemoveAt(mpos)
                GridView.DeleteRow(kk)
                myDsSaleSN.Tables("mySN").AcceptChanges()
            Else
                GridView.DeleteRow(kk)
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
    ''' Fills ComboLocationSeek with "ALL" followed by "code = description" entries. It lists every
    ''' location when TxtStcode is blank; otherwise it lists only locations that have Stcard rows
    ''' for that stock code, grouped so that each appears once.
    ''' </summary>
    Private Sub SetLocationcodeCard()
        Dim mSQL As String = ""
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn : .Open()
            End With
            If Trim(TxtStcode.Text).Length = 0 Then
                mSQL = "Select * From Locationcode Order by Locationcode "
            Else
                mSQL = "Select Stcard.Locationcode, Locationcode.Locationdes From Stcard ,Locationcode "
                mSQL = mSQL & "Where Stcard.Locationcode=Locationcode.Locationcode And Stcard.Stcode = " & SqlParam("Stcode") & " "
                mSQL = mSQL & "Group By Stcard.Locationcode, Locationcode.Locationdes"
            End If
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Parameters.Clear()
                If Trim(TxtStcode.Text).Length > 0 Then
                    .Parameters.AddWithValue("@Stcode", TxtStcode.Text)
                End If
                mySqldr = .ExecuteReader
            End With
            ComboLocationSeek.Items.Clear()
            ComboLocationSeek.Items.Add("ALL")
            While mySqldr.Read
                ComboLocationSeek.Items.Add(mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes"))
            End While
            mySqldr.Close()
            myConn.Close()
            If ComboLocationSeek.Items.Count > 0 Then
                ' For branch users, each entry is selected in turn until its first two characters
                ' equal myLocationcode, and the combo is then locked on it; for example, "01 =
                ' Main" matches "01". Each selection raises SelectedIndexChanged, so SeekStcardSN
                ' can run once per entry tried. When nothing matches, the last entry stays
                ' selected and the combo stays enabled.
                If myWorkBranch = "Y" Then
                    Dim jj As Integer = 0
                    Dim j As String = ""
                    For jj = 0 To ComboLocationSeek.Items.Count - 1
                        ComboLocationSeek.SelectedIndex = jj
                        j = Mid(ComboLocationSeek.Text, 1, 2)
                        If j = myLocationcode Then
                            ComboLocationSeek.Enabled = False
                            Exit For
                        End If
                    Next
                Else
                    ' Otherwise "ALL" is selected, which SeekStcardSN treats as no location
                    ' filter.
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
    ''' Returns the code part of the selected combo entry. The scan runs from the second-to-last
    ''' character down to the first and keeps overwriting Wh, so the leftmost "=" wins and the text
    ''' before " =" is returned. "ALL" has no "=" and gives an empty string.
    ''' </summary>
    Public Function GetLocationcodeCard() As String
        Dim iii As Integer = 0
        Dim Wh As String = ""
        For iii = ComboLocationSeek.Text.Length - 1 To 1 Step -1
            If Mid(ComboLocationSeek.Text, iii, 1) = "=" Then
                Wh = Mid(ComboLocationSeek.Text, 1, iii - 2)
            End If
        Next
        Return Wh
    End Function

    ''' <summary>
    ''' Makes the same cut as GetLocationcodeCard, applied to a given label. The result is returned
    ''' as Object because no return type is declared, and an empty label gives an empty string.
    ''' </summary>
    Public Function GetLocation(ByVal mLocation As String)
        Dim iii As Integer = 0
        Dim Wh As String = ""
        For iii = mLocation.Length - 1 To 1 Step -1
            If Mid(mLocation, iii, 1) = "=" Then
                Wh = Mid(mLocation, 1, iii - 2)
            End If
        Next
        Return Wh
    End Function

    ''' <summary>
    ''' Loads serials only when a stock code is filled in and the document has no Arreducehead row.
    ''' </summary>
    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        If mChkfoundAR = True Then
            Exit Sub
        End If
        If TxtStcode.Text.Length > 0 Then
            SeekStcardSN(TxtStcode.Text)
        End If
    End Sub

    ''' <summary>
    ''' Every selection change reloads the grid, including the changes made while
    ''' SetLocationcodeCard fills and positions the combo.
    ''' </summary>
    Private Sub ComboLocationSeek_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboLocationSeek.SelectedIndexChanged
        If mChkfoundAR = True Then
            Exit Sub
        End If
        If TxtStcode.Text.Length > 0 Then
            SeekStcardSN(TxtStcode.Text)
        End If
    End Sub

    ''' <summary>
    ''' Replaces the grid with two groups of rows: the SaleSN serials stored for this document and
    ''' item, ticked, then the stock-card serials of SeekCode with SNstatus 'Y', unticked, limited
    ''' to the selected location unless "ALL" is chosen. Ticks made in the grid before the call are
    ''' lost because a new table is bound, and mySN is not changed until OKData.
    ''' </summary>
    Private Sub SeekStcardSN(ByVal SeekCode As String)
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        Dim mSQL As String = ""
        Dim da As OleDbDataAdapter
        Dim da1 As SqlDataAdapter
        Dim da2 As MySql.Data.MySqlClient.MySqlDataAdapter
        Dim ds As DataSet
        Dim dss As DataSet
        Dim i As Integer
        Dim mrow As DataRow
        Dim mSNlocation As String
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn : .Open()
            End With
            ' The item number is inserted into the text directly, so Docno is the only placeholder
            ' in this query.
            mSQL = "Select SaleSN.*,SN As Chktype  From SaleSN Where Item=" & TxtItem.Value & " "
            mSQL = mSQL & " And Docno =" & SqlParam("Docno") & " "
            mSQL = mSQL & " Order By SN "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mSQL, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mSQL, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSQL, myConn)
            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", TxtDocno.Text)
            ds = New DataSet
            myAdapter.Fill(ds, "SaleSN")
            For i = 0 To ds.Tables("SaleSN").Rows.Count - 1
                ' Chktype arrives as a copy of SN through the alias and is overwritten with the
                ' tick flag. SNLocation is likewise replaced by its label, so that GetLocation can
                ' cut it back in OKData.
                ds.Tables("SaleSN").Rows(i).Item("Chktype") = "Y"
                mSQL = "Select * From Locationcode Where Locationcode= " & SqlParam("Locationcode") & "  "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSQL
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Locationcode", ds.Tables("SaleSN").Rows(i).Item("SNLocation").ToString)
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                mSNlocation = ""
                If mySqldr.HasRows = True Then
                    mSNlocation = mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes")
                End If
                ' Each reader is closed before the next query runs on the shared connection.
                mySqldr.Close()
                ds.Tables("SaleSN").Rows(i).Item("SNLocation") = mSNlocation
            Next

            ' Inseries is selected twice, once aliased as Chktype. The rows built below set
            ' Chktype "N" explicitly and copy only Inseries, Locationcode and Stcarditem.
            mSQL = "Select Inseries As Chktype,Inseries,Locationcode,Stcarditem From Stcard Where Stcode=" & SqlParam("Stcode") & " And SNstatus='Y' "
            If ComboLocationSeek.SelectedIndex <> 0 Then
                mSQL = mSQL & " And Locationcode =" & SqlParam("Locationcode") & " "
            End If
            mSQL = mSQL & " Order By Inseries "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mSQL, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mSQL, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSQL, myConn)
            End Select
            ' Parameters are added in the order their placeholders appear, Stcode before
            ' Locationcode, which the positional "?" binding used with OleDb needs.
            myAdapter.SelectCommand.Parameters.AddWithValue("@Stcode", SeekCode)
            If ComboLocationSeek.SelectedIndex <> 0 Then
                ' Selected index 0 is the "ALL" entry, so no location filter is added in that
                ' case.
                myAdapter.SelectCommand.Parameters.AddWithValue("@Locationcode", GetLocationcodeCard())
            End If
            dss = New DataSet
            myAdapter.Fill(dss, "Stcard")
            For i = 0 To dss.Tables("Stcard").Rows.Count - 1
                mrow = ds.Tables("SaleSN").NewRow()
                mrow("Chktype") = "N"
                mrow("Item") = TxtItem.Value
                mrow("SN") = dss.Tables("Stcard").Rows(i).Item("Inseries")
                mSQL = "Select * From Locationcode Where Locationcode= " & SqlParam("Locationcode") & "  "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSQL
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Locationcode", dss.Tables("Stcard").Rows(i).Item("Locationcode").ToString)
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                mSNlocation = ""
                If mySqldr.HasRows = True Then
                    mSNlocation = mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes")
                End If
                mySqldr.Close()
                mrow("SNLocation") = mSNlocation
                mrow("Stcarditem") = dss.Tables("Stcard").Rows(i).Item("Stcarditem")
                ds.Tables("SaleSN").Rows.Add(mrow)
            Next
            GridControl.DataSource = ds.Tables("SaleSN")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Ticks or unticks every grid row by walking the focus down from the first row, then returns
    ''' the focus to the row that had it.
    ''' </summary>
    Private Sub ChkAllItem_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkAllItem.CheckedChanged
        Dim tfocus As Integer = GridView.FocusedRowHandle
        Dim i As Integer
        If ChkAllItem.Checked = True Then
            GridView.MoveFirst()
            For i = 0 To GridView.RowCount - 1
                GridView.SetFocusedRowCellValue(GridView.Columns("Chktype"), "Y")
                GridView.MoveNext()
            Next
        Else
            GridView.MoveFirst()
            For i = 0 To GridView.RowCount - 1
                GridView.SetFocusedRowCellValue(GridView.Columns("Chktype"), "N")
                GridView.MoveNext()
            Next
        End If
        GridView.FocusedRowHandle = tfocus
    End Sub


    ''' <summary>
    ''' Moving the focus to the next row and back makes the grid end the in-cell edit, so the
    ''' checkbox value is written into the row's Chktype cell at once; RefreshCount and OKData read
    ''' that cell.
    ''' </summary>
    Private Sub RpChktype_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RpChktype.CheckedChanged
        Dim tfocus As Integer = GridView.FocusedRowHandle
        GridView.MoveNext()
        GridView.FocusedRowHandle = tfocus
        GridView.CloseEditor()
    End Sub

    Private Sub BtnRefreshCount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefreshCount.Click
        RefreshCount()
    End Sub

    ''' <summary>
    ''' Shows how many rows are ticked without changing mySN or myFormParameterStrA, then restores
    ''' the focused row.
    ''' </summary>
    Private Sub RefreshCount()
        Dim i As Integer
        Dim tfocus As Integer = GridView.FocusedRowHandle
        Dim mCount As Integer = 0
        GridView.MoveFirst()
        For i = 0 To GridView.RowCount - 1
            If GridView.GetFocusedRowCellValue("Chktype") = "Y" Then
                mCount = mCount + 1
            End If
            GridView.MoveNext()
        Next
        GridView.FocusedRowHandle = tfocus
        TxtQuan.Value = mCount
    End Sub

    Private Sub BtnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFind.Click
        FindSN()
    End Sub


    Private Sub TxtSeek_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSeek.Leave
        FindSN()
    End Sub

    ''' <summary>
    ''' Ticks the first grid row whose serial equals TxtSeek exactly, compared as typed without
    ''' trimming, and leaves the focus on that row. When nothing matches, the focus returns to where
    ''' it was. After a hit TxtSeek is cleared, so a second call, such as the Find click that
    ''' follows the box losing focus, returns at the empty-text check.
    ''' </summary>
    Private Sub FindSN()
        Dim i As Integer
        If Trim(TxtSeek.Text).Length = 0 Then Exit Sub
        Dim mSn As String = TxtSeek.Text
        Dim mfound As Boolean = False
        Dim mfoundRow As Integer = GridView.FocusedRowHandle
        Dim j As Integer = 0
        Dim mcount As Integer = 0
        GridView.MoveFirst()
        For i = 0 To GridView.RowCount - 1
            If Trim(GridView.GetFocusedRowCellValue("SN")).Length > 0 Then
                If mSn = GridView.GetFocusedRowCellValue("SN") Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Chktype"), "Y")
                    mfound = True
                    Exit For
                End If
            End If
            GridView.MoveNext()
        Next

        If mfound = False Then
            GridView.FocusedRowHandle = mfoundRow
        Else
            TxtSeek.Text = ""
            TxtSeek.Focus()
        End If
    End Sub

    Private Function SqlParam(ByVal mName As String) As String
        If myDatabasetype = 0 Then
            Return "?"
        End If
        Return "@" & mName
    End Function

End Class
