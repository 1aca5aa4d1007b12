' Lets the user choose serial numbers for one item (TxtItem) and keeps the choice in the shared
' table myDataset.Tables("mySN"), which outlives the form. On load the form applies the language
' file, fills the location combo, then shows that item's serials already in mySN as ticked rows.
' Searching a stock code (TxtStcode) rebuilds the grid from SetSN rows for the item and document,
' plus Stcard serials in stock, which come in unticked. Confirming copies new ticked serials into
' mySN, and unticking a row removes its serial there at once. The ticked count goes to TxtQuan and
' myFormParameterStrA for the caller, and every database method replaces the shared myConn and
' myCmd before use.
Imports System
Imports System.IO
Imports System.Data
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors.Repository

Public Class Frm_sntempset
    Dim mCanopen As String = "Y"
    Dim mCanadd As String = "Y"
    Dim mCanedit As String = "Y"
    Dim mCandelete As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"
    Dim mFormtext As String = ""
    Dim mChkrundoc As String = "N"
    Dim mChkLoop As Boolean = False
    ''' <summary>
    ''' Default message texts; SetLanguage swaps each for the form's language file entry, matched by
    ''' the tag in the MSG line's second field.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Dim mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Dim mDeleteMsg As String = "ต้องการลบข้อมูลนี้หรือไม่ ? "
    Dim mWarningMsg1 As String = "ไม่มีการป้อนเลขที่เอกสารโปรดตรวจสอบ !"
    Dim mWarningMsg2 As String = "Series Number ซ้ำโปรดตรวจสอบ !"
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"
    ''' <summary>
    ''' Holds the grid table built by ShowSN; SeekStcardSN binds the grid to a table of its own
    ''' instead.
    ''' </summary>
    Dim ds As DataSet
    Dim da As SqlClient.SqlDataAdapter
    ''' <summary>
    ''' These form handlers only get keys typed into child controls when the form's KeyPreview is
    ''' on. Enter and Down move forward one field and Up moves back, because each sends a Tab or
    ''' Shift+Tab keystroke.
    ''' </summary>
    Private Sub Frm_sntempset_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F2 Then
            Call OKData()
            Me.Close()
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        End If
        ' Ctrl+L passes this form's name through myFormParameterStrA so the language dialog knows
        ' which form it is editing; it is skipped when myVersion is "SS".
        If e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim FrmLanguage As New Frm_language
                FrmLanguage.Location = New Point(myScreenX, myScreenY)
                FrmLanguage.ShowDialog()
                FrmLanguage.Dispose()
            End If
        End If
    End Sub
    ''' <summary>
    ''' KeyDown has already turned Enter into a Tab, so the Enter character is marked handled and
    ''' the focused control does not process it as well.
    ''' </summary>
    Private Sub Frm_sntempset_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Order matters: language text first, then ClearText fills the location combo, then ShowSN
    ''' loads the grid. ShowSN overwrites myFormParameterStrA with its own count when it succeeds.
    ''' </summary>
    Private Sub Frm_sntempset_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        '--สร้างไฟล์ภาษา
        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        '--เปลี่ยนภาษา
        SetLanguage()
        myFormParameterStrA = TxtQuan.Value
        mFormtext = Me.Text
        ClearText()
        ShowSN()

    End Sub
    Private Sub ClearText()
        SetLocationcodeCard()
    End Sub
    ''' <summary>
    ''' Reads the startup folder's Language\&lt;form name&gt;.ns file line by line, split on commas.
    ''' The first field is a tag that picks the helper for that control kind, and the missing file
    ''' case just keeps the built-in texts.
    ''' </summary>
    Private Sub SetLanguage()
        Dim mFilename, mRowstr As String
        Dim mArray() As String
        Dim mRowindex As String
        mFilename = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If System.IO.File.Exists(mFilename) = False Then Exit Sub
        Using objReader As System.IO.StreamReader = System.IO.File.OpenText(mFilename)
            mRowstr = objReader.ReadLine
            While Not mRowstr Is Nothing
                mArray = Split(mRowstr, ",")
                mRowindex = Trim(mArray(0))
                If mRowindex = "LAB" Or mRowindex = "BTN" Or mRowindex = "CHB" Or mRowindex = "TOT" Or mRowindex = "GRB" Or mRowindex = "TAB" Then
                    Call ShowLangText(Me, TabControl, ToolTip, mArray) '--สำหรับ Text box label ปุ่ม Checkbox และ Tooltip ---
                End If
                If mRowindex = "RBT" Then
                    Call ShowLangRadio(Me, TabControl, mArray) '--สำหรับ Radio button ---
                End If
                If mRowindex = "CMB" Then
                    Call ShowLangCombo(Me, TabControl, mArray) '--สำหรับ Combo box  ---
                End If
                If mRowindex = "FRM" Then
                    Call ShowLangForm(Me, mArray) '--สำหรับชื่อฟอร์ม  ---
                End If
                If mRowindex = "TST" Or mRowindex = "TSP" Then
                    Call ShowLangToolStrip(Me, mArray) '--สำหรับปุ่ม ToolStrip  ---
                End If
                If mRowindex = "GRD" Then
                    Call ShowLangGrid(Me, GridView, mArray) '--สำหรับ Grid---
                End If
                If mRowindex = "MSG" Then '--สำหรับ MsgBox ---
                    If mArray(1) = "ADD" Then mAddMsg = ShowLangMSG(mArray(1), mArray)
                    If mArray(1) = "EDT" Then mEditMsg = ShowLangMSG(mArray(1), mArray)
                    If mArray(1) = "DEL" Then mDeleteMsg = ShowLangMSG(mArray(1), mArray)
                    If mArray(1) = "WAN1" Then mWarningMsg1 = ShowLangMSG(mArray(1), mArray)
                    If mArray(1) = "WAN2" Then mWarningMsg2 = ShowLangMSG(mArray(1), mArray)
                    If mArray(1) = "DUP" Then mDupMsg = ShowLangMSG(mArray(1), mArray)
                    If mArray(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(mArray(1), mArray)
                    If mArray(1) = "ERR" Then mErrorMsg = ShowLangMSG(mArray(1), mArray)
                End If
                mRowstr = objReader.ReadLine
                ' Reading stops at the first blank line, and VB's Trim gives "" for Nothing, so
                ' end of file also ends the loop here; lines after a blank line are ignored.
                If Trim(mRowstr).Length = 0 Then Exit While
            End While
            objReader.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Access (type 0) uses the OleDb positional "?" marker, which binds by order and not by name.
    ''' So every query must add its parameters in the same order as its markers appear.
    ''' </summary>
    Private Function ParamName(ByVal mName As String) As String
        If myDatabasetype = 0 Then Return "?"
        Return "@" & mName
    End Function
    ''' <summary>
    ''' Works on a command of any of the three providers through late binding, since each exposes
    ''' Parameters.AddWithValue. The "@" name is ignored by OleDb, which matches by position.
    ''' </summary>
    Private Sub AddParam(ByVal mCommand As Object, ByVal mName As String, ByVal mValue As Object)
        mCommand.Parameters.AddWithValue("@" & mName, mValue)
    End Sub
    ''' <summary>
    ''' Rebuilds the grid from the shared mySN table: each mySN row whose Item equals TxtItem
    ''' becomes a ticked row. Its location code is turned into "code = description" text for
    ''' display.
    ''' </summary>
    Private Sub ShowSN()
        'เรียกสต๊อกการ์ด SN
        Select Case myDatabasetype
            Case 0 'Access
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1 'MS SQL
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim i, j As Integer
        Dim mQuery As String = ""
        Dim NewRow As DataRow
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            '**เลือกเอาเฉพาะที่เคยบันทึกไว้ก่อน
            mQuery = "Select SetSN.*,Item As RowNo,SN As Chktype From SetSN Where Docno='XXXXBlankXXXX'"
            Select Case myDatabasetype
                Case 0 'Access
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mQuery, myConn)
                Case 1 'MS SQL
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mQuery, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mQuery, myConn)
            End Select
            ' The fill only gives the table the SetSN columns plus the RowNo and Chktype aliases
            ' that the loop below fills in.
            ds = New DataSet 'สร้าง DataSet
            myAdapter.Fill(ds, "SetSN") 'Adapterเติมข้อมูลใน DataSet
            '**
            j = 0
            ' RowNo keeps the row's index in mySN. j counts the rows copied, so if mySN holds rows
            ' for items 1, 2, 1 and TxtItem is 1, two rows are added and j ends at 2.
            For i = 0 To myDataset.Tables("mySN").Rows.Count - 1
                If TxtItem.Value = myDataset.Tables("mySN").Rows(i).Item("Item") Then
                    NewRow = ds.Tables("SetSN").NewRow
                    NewRow("RowNo") = i
                    NewRow("Chktype") = "Y"
                    NewRow("Item") = TxtItem.Value
                    NewRow("SN") = myDataset.Tables("mySN").Rows(i).Item("SN")
                    '** หาคลังเก็บ
                    mQuery = "Select * From Locationcode Where Locationcode= " & ParamName("Locationcode") & "  "
                    ' The reader must be closed before the next ExecuteReader on the same open
                    ' connection, which is why each lookup closes it right after one Read.
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mQuery
                        .Connection = myConn
                        .Parameters.Clear()
                        AddParam(myCmd, "Locationcode", myDataset.Tables("mySN").Rows(i).Item("SNLocation"))
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    Dim mLocationName As String = ""
                    ' An unknown location code yields an empty display text, and GetLocation later
                    ' turns that back into an empty code.
                    If mySqldr.HasRows = True Then mLocationName = mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes")
                    mySqldr.Close()
                    NewRow("SNLocation") = mLocationName
                    '**
                    NewRow("Stcarditem") = myDataset.Tables("mySN").Rows(i).Item("Stcarditem")
                    ds.Tables("SetSN").Rows.Add(NewRow)
                    j = j + 1
                End If
            Next
            Me.GridControl.DataSource = ds.Tables("SetSN")

            ' With no rows for this item, the location combo is refilled. SetLocationcodeCard
            ' creates a new myConn, so the current one is closed first.
            If ds.Tables("SetSN").Rows.Count = 0 Then
                myConn.Close()
                SetLocationcodeCard()
            End If
            ' The count also goes to myFormParameterStrA, the value the calling form reads back.
            TxtQuan.Value = j
            myFormParameterStrA = j
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mNotFoundMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
    Private Sub BtnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOk.Click
        ''Save data to temp
        Call OKData()
    End Sub
    ''' <summary>
    ''' Copies the grid's ticked rows into the shared mySN table and sets the quantity. Nothing is
    ''' written to the database here; the connection is only opened and closed around the work. Rows
    ''' are visited by moving the grid focus, so each Get call reads the row in focus.
    ''' </summary>
    Private Sub OKData()
        'บันทึก SN ลง temp
        Select Case myDatabasetype
            Case 0 'Access
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1 'MS SQL
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim mQuery As String = ""
        Dim newsn As Integer = 0
        Dim i, j, md As Integer
        Dim NewRow As DataRow
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            '''**เอาเฉพาะข้อมูลที่เพิ่มใหม่
            GridView.MoveFirst()
            newsn = 0
            For i = 0 To GridView.RowCount - 1
                If GridView.GetFocusedRowCellValue("SN") <> "" Then
                    If GridView.GetFocusedRowCellValue("Chktype") = "Y" Then
                        ' A ticked serial is added only when no mySN row has the same SN, and the
                        ' check ignores Item. For example, if mySN already holds A100, a ticked
                        ' A100 is skipped and a ticked A101 is added.
                        If myDataset.Tables("mySN").Rows.Count > 0 Then
                            For j = 0 To myDataset.Tables("mySN").Rows.Count - 1
                                If GridView.GetFocusedRowCellValue("SN") = myDataset.Tables("mySN").Rows(j).Item("SN") Then
                                    newsn = newsn + 1
                                End If
                            Next
                            If newsn = 0 Then
                                NewRow = myDataset.Tables("mySN").NewRow
                                NewRow("Item") = TxtItem.Value
                                NewRow("SN") = GridView.GetFocusedRowCellValue("SN")
                                ' The grid shows "code = description", and GetLocation strips that
                                ' back to the code so mySN stores codes just as ShowSN reads them.
                                NewRow("SNLocation") = GetLocation(CType(GridView.GetFocusedRowCellValue("SNLocation"), String))
                                NewRow("Stcarditem") = GridView.GetFocusedRowCellValue("Stcarditem")
                                myDataset.Tables("mySN").Rows.Add(NewRow)
                            End If
                        Else
                            NewRow = myDataset.Tables("mySN").NewRow
                            NewRow("Item") = TxtItem.Value
                            NewRow("SN") = GridView.GetFocusedRowCellValue("SN")
                            NewRow("SNLocation") = GetLocation(CType(GridView.GetFocusedRowCellValue("SNLocation"), String))
                            NewRow("Stcarditem") = GridView.GetFocusedRowCellValue("Stcarditem")
                            myDataset.Tables("mySN").Rows.Add(NewRow)
                        End If
                    End If
                End If
                ' The match counter is reset for every grid row; without this one match would
                ' block every later row.
                newsn = 0
                GridView.MoveNext()
            Next
            ' The quantity is the number of ticked grid rows, not the number of rows added to
            ' mySN. Unticked serials were already removed from mySN by GridView_CellValueChanged.
            md = 0
            GridView.MoveFirst()
            For i = 0 To GridView.RowCount - 1
                If GridView.GetFocusedRowCellValue("Chktype") = "Y" Then
                    md = md + 1
                End If
                GridView.MoveNext()
            Next
            TxtQuan.Value = md
            myFormParameterStrA = TxtQuan.Value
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
    ''' Deletes the focused grid row. If mySN has rows with the same item and SN, the last of them
    ''' is removed too, because j keeps the highest matching index.
    ''' </summary>
    Private Sub BtnRemoveItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim i, j As Integer
        Dim mRowindex As Integer = 0
        Dim mSN As String
        Dim mN As Integer
        mRowindex = GridView.FocusedRowHandle
        mSN = GridView.GetFocusedRowCellValue("SN")
        j = 0
        mN = 0
        If myDataset.Tables("mySN").Rows.Count > 0 Then
            For i = 0 To myDataset.Tables("mySN").Rows.Count - 1
                If myDataset.Tables("mySN").Rows(i).Item("Item") = TxtItem.Value And myDataset.Tables("mySN").Rows(i).Item("SN") = mSN Then
                    mN = mN + 1
                    j = i
                End If
            Next
            If mN > 0 Then
                myDataset.Tables("mySN").Rows.RemoveAt(j)
                GridView.DeleteRow(mRowindex)
            Else
                GridView.DeleteRow(mRowindex)
            End If
        Else
            GridView.DeleteRow(GridView.FocusedRowHandle)
        End If
        ' Unlike the other counters, this sets the quantity to every remaining grid row, ticked or
        ' not.
        TxtQuan.Value = GridView.RowCount
    End Sub
    Private Sub BtnRefreshLocationseek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefreshLocationseek.Click
        SetLocationcodeCard()
    End Sub
    ''' <summary>
    ''' Fills ComboLocationSeek with "ALL" first, then "code = description" entries. These are every
    ''' location when TxtStcode is blank, otherwise only the locations where that stock code has
    ''' Stcard rows, grouped so each appears once.
    ''' </summary>
    Private Sub SetLocationcodeCard()
        '** เลือกข้อมูลถ้าไม่ได้เลือกให้ใส่ค่าว่างไว้
        Dim mQuery As String = ""
        Select Case myDatabasetype
            Case 0 'Access
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1 'MS SQL
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        '**
        Select Case myDatabasetype
            Case 0 'Access
                myConn = New OleDb.OleDbConnection
            Case 1 'MS SQL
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
                mQuery = "Select * From Locationcode Order by Locationcode "
            Else
                mQuery = "Select Stcard.Locationcode, Locationcode.Locationdes From Stcard ,Locationcode "
                mQuery &= "Where Stcard.Locationcode=Locationcode.Locationcode And Stcard.Stcode = " & ParamName("Stcode") & " "
                mQuery &= "Group By Stcard.Locationcode, Locationcode.Locationdes"
            End If
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mQuery
                .Connection = myConn
                ' The Stcode parameter is added only when the query has its marker, which keeps
                ' marker and parameter counts equal.
                If Trim(TxtStcode.Text).Length > 0 Then AddParam(myCmd, "Stcode", TxtStcode.Text)
                mySqldr = .ExecuteReader
            End With
            ComboLocationSeek.Items.Clear()
            ComboLocationSeek.Items.Add("ALL")
            Do While mySqldr.Read
                ComboLocationSeek.Items.Add(mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes"))
            Loop
            mySqldr.Close()
            myConn.Close()
            If ComboLocationSeek.Items.Count > 0 Then
                ' In branch mode each entry is selected in turn until its first two characters
                ' equal myLocationcode. That one is then locked by disabling the combo. If none
                ' match, the last entry stays selected and the combo stays enabled. Each change of
                ' selection fires SelectedIndexChanged, which searches again when a stock code is
                ' entered.
                If myWorkBranch = "Y" Then
                    Dim mWorkLocation As String = ""
                    Dim i As Integer = 0
                    For i = 0 To ComboLocationSeek.Items.Count - 1
                        ComboLocationSeek.SelectedIndex = i
                        mWorkLocation = Mid(ComboLocationSeek.Text, 1, 2)
                        If mWorkLocation = myLocationcode Then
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
    ''' Returns the code part of the combo text "code = description". The loop walks down from the
    ''' end, so the last assignment is for the leftmost "=". For "A1 = Main" the "=" is at position
    ''' 4, giving Mid(text, 1, 2) = "A1". This assumes one space before the "=". Text with no "=",
    ''' such as "ALL", returns "".
    ''' </summary>
    Public Function GetLocationcodeCard() As String
        Dim i As Integer = 0
        Dim mLocationcodeCard As String = ""
        For i = ComboLocationSeek.Text.Length - 1 To 1 Step -1
            If Mid(ComboLocationSeek.Text, i, 1) = "=" Then
                mLocationcodeCard = Mid(ComboLocationSeek.Text, 1, i - 2)
            End If
        Next
        Return mLocationcodeCard
    End Function
    ''' <summary>
    ''' Same parsing as GetLocationcodeCard, applied to a given "code = description" string, such as
    ''' a grid row's SNLocation.
    ''' </summary>
    Public Function GetLocation(ByVal mLocation As String)
        Dim i As Integer = 0
        Dim mLocationcode As String = ""
        For i = mLocation.Length - 1 To 1 Step -1
            If Mid(mLocation, i, 1) = "=" Then
                mLocationcode = Mid(mLocation, 1, i - 2)
            End If
        Next
        Return mLocationcode
    End Function
    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        If TxtStcode.Text.Length > 0 Then Call SeekStcardSN(TxtStcode.Text)
    End Sub
    ''' <summary>
    ''' Changing the location filter reruns the search, but only once a stock code has been entered.
    ''' </summary>
    Private Sub ComboLocationSeek_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboLocationSeek.SelectedIndexChanged
        If TxtStcode.Text.Length > 0 Then Call SeekStcardSN(TxtStcode.Text)
    End Sub
    ''' <summary>
    ''' Builds a new grid table in two parts. The first is SetSN rows for this item and document
    ''' number, all ticked. The second is Stcard serials for the stock code with SNstatus 'Y', each
    ''' added unticked. Rows loaded earlier by ShowSN are replaced when the grid is rebound.
    ''' </summary>
    Private Sub SeekStcardSN(ByVal SeekCode As String)
        Dim mQuery As String = ""
        'เรียกสต๊อกการ์ด SN
        Select Case myDatabasetype
            Case 0 'Access
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1 'MS SQL
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        '**
        Select Case myDatabasetype
            Case 0 'Access
                myConn = New OleDb.OleDbConnection
            Case 1 'MS SQL
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        '**
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mQuery = "Select SetSN.*,SN As Chktype  From SetSN Where Item=" & ParamName("Item") & " "
            mQuery &= " And Docno =" & ParamName("Docno") & " "
            mQuery &= " Order By SN "
            Select Case myDatabasetype
                Case 0 'Access
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mQuery, myConn)
                Case 1 'MS SQL
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mQuery, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mQuery, myConn)
            End Select
            ' Item is added before Docno, the order of their markers, as OleDb needs.
            AddParam(myAdapter.SelectCommand, "Item", TxtItem.Value)
            AddParam(myAdapter.SelectCommand, "Docno", TxtDocno.Text)
            Dim tds As New DataSet 'สร้าง DataSet
            myAdapter.Fill(tds, "SetSN") 'Adapterเติมข้อมูลใน DataSet
            Dim i As Integer
            '**Check Select
            For i = 0 To tds.Tables("SetSN").Rows.Count - 1
                ' SetSN rows count as already chosen, and their stored location code is replaced
                ' by its "code = description" text.
                tds.Tables("SetSN").Rows(i).Item("Chktype") = "Y"
                '** หาคลังเก็บ
                mQuery = "Select * From Locationcode Where Locationcode= " & ParamName("Locationcode") & "  "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mQuery
                    .Connection = myConn
                    .Parameters.Clear()
                    AddParam(myCmd, "Locationcode", tds.Tables("SetSN").Rows(i).Item("SNLocation"))
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                Dim mLocationName As String = ""
                If mySqldr.HasRows = True Then mLocationName = mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes")
                mySqldr.Close()
                tds.Tables("SetSN").Rows(i).Item("SNLocation") = mLocationName
                '**
            Next
            '***Next ในคลัง
            mQuery = "Select Inseries As Chktype,Inseries,Locationcode,Stcarditem From Stcard Where Stcode=" & ParamName("Stcode") & " And SNstatus='Y' "
            ' Index 0 is "ALL", so only a real location adds the filter. The Locationcode
            ' parameter below is added under the same test, after Stcode, to match the marker
            ' order.
            If Not ComboLocationSeek.SelectedIndex = 0 Then
                mQuery &= " And Locationcode =" & ParamName("Locationcode") & " "
            End If
            mQuery &= " Order By Inseries "
            Select Case myDatabasetype
                Case 0 'Access
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mQuery, myConn)
                Case 1 'MS SQL
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mQuery, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mQuery, myConn)
            End Select
            AddParam(myAdapter.SelectCommand, "Stcode", SeekCode)
            If Not ComboLocationSeek.SelectedIndex = 0 Then
                AddParam(myAdapter.SelectCommand, "Locationcode", GetLocationcodeCard())
            End If
            Dim sds As New DataSet 'สร้าง DataSet
            myAdapter.Fill(sds, "Stcard") 'Adapterเติมข้อมูลใน DataSet
            Dim NewRow As DataRow
            For i = 0 To sds.Tables("Stcard").Rows.Count - 1
                NewRow = tds.Tables("SetSN").NewRow
                ' Serials found in stock come in unticked; ticking them and confirming copies them
                ' into mySN.
                NewRow("Chktype") = "N"
                NewRow("Item") = TxtItem.Value
                NewRow("SN") = sds.Tables("Stcard").Rows(i).Item("Inseries")
                '** หาคลังเก็บ
                mQuery = "Select * From Locationcode Where Locationcode= " & ParamName("Locationcode") & "  "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mQuery
                    .Connection = myConn
                    .Parameters.Clear()
                    AddParam(myCmd, "Locationcode", sds.Tables("Stcard").Rows(i).Item("Locationcode"))
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                Dim mLocationName As String = ""
                If mySqldr.HasRows = True Then mLocationName = mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes")
                mySqldr.Close()
                NewRow("SNLocation") = mLocationName
                '**
                NewRow("Stcarditem") = sds.Tables("Stcard").Rows(i).Item("Stcarditem")
                tds.Tables("SetSN").Rows.Add(NewRow)
            Next
            ' The grid now shows tds; the ds table from ShowSN is no longer bound.
            GridControl.DataSource = tds.Tables("SetSN")

            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Sets every row's tick by moving focus row by row, then restores the original focus. Each
    ''' change fires GridView_CellValueChanged, so clearing all ticks also removes those serials
    ''' from mySN.
    ''' </summary>
    Private Sub ChkAllItem_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkAllItem.CheckedChanged
        Dim mRowIndex As Integer = GridView.FocusedRowHandle
        If ChkAllItem.Checked = True Then
            GridView.MoveFirst()
            Dim i As Integer = 0
            For i = 0 To GridView.RowCount - 1
                GridView.SetFocusedRowCellValue(GridView.Columns("Chktype"), "Y")
                GridView.MoveNext()
            Next
        Else
            GridView.MoveFirst()
            Dim i As Integer = 0
            For i = 0 To GridView.RowCount - 1
                GridView.SetFocusedRowCellValue(GridView.Columns("Chktype"), "N")
                GridView.MoveNext()
            Next

        End If
        GridView.FocusedRowHandle = mRowIndex
    End Sub
    ''' <summary>
    ''' Moving the focus to the next row and back, then closing the editor, commits the new tick to
    ''' the row at once. That lets CellValueChanged and the counts see it without the user leaving
    ''' the cell.
    ''' </summary>
    Private Sub RpChktype_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RpChktype.CheckedChanged
        Dim mRowIndex As Integer = GridView.FocusedRowHandle
        GridView.MoveNext()
        GridView.FocusedRowHandle = mRowIndex
        GridView.CloseEditor()
    End Sub
    ''' <summary>
    ''' Recounts ticked rows into TxtQuan, counting the same way as OKData, and puts the focus back
    ''' where it was.
    ''' </summary>
    Private Sub BtnRefreshCount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefreshCount.Click
        '''**เอาเฉพาะข้อมูลที่เพิ่ม
        Dim i, md As Integer
        Dim mRowIndex As Integer = GridView.FocusedRowHandle
        md = 0
        GridView.MoveFirst()
        For i = 0 To GridView.RowCount - 1
            If GridView.GetFocusedRowCellValue("Chktype") = "Y" Then
                md = md + 1
            End If
            GridView.MoveNext()
        Next
        GridView.FocusedRowHandle = mRowIndex
        TxtQuan.Value = md
    End Sub
    ''' <summary>
    ''' Only an untick acts here. It removes the last mySN row with this item and SN, since j keeps
    ''' the highest matching index, and then recounts. A new tick is only recorded in mySN when
    ''' OKData runs.
    ''' </summary>
    Private Sub GridView_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridView.CellValueChanged
        Dim mSelect As String = ""
        Dim i, j As Integer
        Dim newsn As Integer = 0
        Dim mRowindex As Integer
        Dim mSN As String
        If e.Column.Name = "Chktype" Then
            mSelect = e.Value
            ' e.Value is the new cell value, so "N" means the user has just cleared the tick.
            If mSelect = "N" Then
                newsn = 0
                mRowindex = GridView.FocusedRowHandle
                mSN = GridView.GetFocusedRowCellValue("SN")
                j = 0
                newsn = 0
                If myDataset.Tables("mySN").Rows.Count > 0 Then
                    For i = 0 To myDataset.Tables("mySN").Rows.Count - 1
                        If myDataset.Tables("mySN").Rows(i).Item("Item") = TxtItem.Value And myDataset.Tables("mySN").Rows(i).Item("SN") = mSN Then
                            newsn = newsn + 1
                            j = i
                        End If
                    Next
                    If newsn > 0 Then
                        myDataset.Tables("mySN").Rows.RemoveAt(j)
                    End If
                End If
                ' TxtQuan is set to the number of ticked rows, as BtnRefreshCount and OKData count.
                Dim md As Integer = 0
                For i = 0 To GridView.RowCount - 1
                    If GridView.GetRowCellValue(i, "Chktype") = "Y" Then md = md + 1
                Next
                TxtQuan.Value = md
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
    ''' Looks for a row whose SN exactly equals the search text and leaves the focus on the first
    ''' match. When there is no match, the focus goes back to the row that had it before.
    ''' </summary>
    Private Sub FindSN()
        If Trim(TxtSeek.Text).Length = 0 Then Exit Sub
        Dim mStr As String
        mStr = TxtSeek.Text
        Dim mFound As Boolean = False
        Dim mRowIndex As Integer = GridView.FocusedRowHandle
        Dim i As Integer = 0
        Dim j As Integer = 0
        GridView.MoveFirst()
        ' The loop stops while the matching row has focus, so the grid stays on that row.
        For i = 0 To GridView.RowCount - 1
            If Trim(GridView.GetFocusedRowCellValue("SN")).Length > 0 Then
                If mStr = GridView.GetFocusedRowCellValue("SN") Then
                    mFound = True
                    Exit For
                End If
            End If
            GridView.MoveNext()
        Next
        If mFound = False Then
            GridView.FocusedRowHandle = mRowIndex
        Else
            ' Clearing the text on a hit means a second call, such as Leave followed by the Find
            ' button click, stops at the blank-text check.
            TxtSeek.Text = ""
        End If
    End Sub
End Class
