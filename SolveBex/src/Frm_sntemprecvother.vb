''' <summary>
''' Lets the user view and edit the serial numbers of one item line. It works on the shared table
''' "mySN" in myDsRecvOtherSN, which holds serials for every item and is filtered here by
''' TxtItem.Value. On load, ShowSN copies the matching mySN rows into a grid-bound RecvSN table and
''' turns each stored location code into "code = description" text. Serials are added by barcode
''' (AddSN), by numbered range (BtnAddSN) or as a blank row (BtnAddItem), each checked with
''' ChkDupGrid against the grid and ChkDupSN against Stcard rows of other documents. BtnOk_Click
''' repeats these checks over all rows, then OKData writes edits and new serials back to mySN with
''' only the location code and closes the form. Removals reach mySN at once, and the row count goes
''' back through myFormParameterStrA.
''' </summary>
Public Class Frm_sntemprecvother
    Inherits Form
    Private mCanopen As String = "Y", mCanadd As String = "Y", mCanedit As String = "Y", mCandelete As String = "Y", mCanprint As String = "Y", mCandesign As String = "Y"
    ''' <summary>
    ''' mFormtext keeps the form caption as it stood when Load ran.
    ''' </summary>
    Private mFormtext As String = "", mChkrundoc As String = "N"
    ''' <summary>
    ''' Set False at the start of each add routine and True only after that routine finishes without
    ''' an exception.
    ''' </summary>
    Dim mChkLoop As Boolean = False
    ''' <summary>
    ''' Default message texts; SetLanguage replaces each one from an MSG line whose second field is
    ''' ERR, ADD, EDT, DEL, WAN1, WAN2, NFD or DUP.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Private mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Private mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Private mDeleteMsg As String = "ต้องการลบข้อมูลนี้หรือไม่ ? "
    ''' <summary>
    ''' Shown by BtnOk_Click when any grid row has a blank serial.
    ''' </summary>
    Private mWarningMsg1 As String = "ไม่มีการป้อน Series Number โปรดตรวจสอบ !"
    ''' <summary>
    ''' Shown after the offending serial, e.g. "A100 " followed by this text, for both grid and
    ''' database duplicates.
    ''' </summary>
    Private mWarningMsg2 As String = "Series Number ซ้ำโปรดตรวจสอบ !"
    ''' <summary>
    ''' Also used as the prefix of the exception text in every Catch block of this form.
    ''' </summary>
    Private mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Private mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"
    ''' <summary>
    ''' Holds the RecvSN table from ShowSN, but ChkDupSN reassigns it to a new DataSet; the grid
    ''' stays bound to the table object set in ShowSN.
    ''' </summary>
    Dim ds As DataSet
    Private da As SqlClient.SqlDataAdapter

    ''' <summary>
    ''' Form-level keys fire only while KeyPreview is True, which the GridView focus handlers switch
    ''' off so the grid keeps its own Enter and arrow keys.
    ''' </summary>
    Private Sub Frm_sntemprecvother_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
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
        ElseIf (e.Control And e.KeyCode = Keys.L) Then
            ' The language dialog reads myFormParameterStrA to learn which form it is translating,
            ' so the name is set first.
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim frm As New Frm_language
                frm.Location = New Point(myScreenX, myScreenY)
                frm.ShowDialog()
                frm.Dispose()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Swallows the Return character left after KeyDown has already turned Enter into Tab.
    ''' </summary>
    Private Sub Frm_sntemprecvother_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then e.Handled = True
    End Sub

    ''' <summary>
    ''' SetLanguage must follow CreateLanguageFileWithGrid, and ShowSN runs last because it
    ''' overwrites TxtQuan and myFormParameterStrA with the count of serials it loaded.
    ''' </summary>
    Private Sub Frm_sntemprecvother_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call CreateLanguageFileWithGrid(Me, Me.TabControl, Me.GridControl)
        Call SetLanguage()
        myFormParameterStrA = TxtQuan.Value
        mFormtext = Me.Text
        Call ClearText()
        Call ShowSN()
        TxtBarcode.Focus()
    End Sub
    ''' <summary>
    ''' With both range numbers at zero, BtnAddSN stops at once until the user enters a range.
    ''' </summary>
    Private Sub ClearText()
        TxtSeries.Text = ""
        TxtBarcode.Text = ""
        TxtNumbegin.Value = 0
        TxtNumend.Value = 0
    End Sub


    ''' <summary>
    ''' Reads Language\&lt;form name&gt;.ns line by line; the first comma-separated field picks
    ''' which helper applies the line, and MSG lines replace the message fields by their second
    ''' field.
    ''' </summary>
    Private Sub SetLanguage()
        Dim mFileToRead As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If System.IO.File.Exists(mFileToRead) = False Then
            Exit Sub
        End If
        Dim aryText() As String
        Dim mLine, mInfo, mType As String

        'Open file to read.
        Using sr As System.IO.StreamReader = System.IO.File.OpenText(mFileToRead)
            mLine = sr.ReadLine()
            Do Until mLine Is Nothing
                ' An MSG line needs at least two fields, since aryText(1) is read without a length
                ' check.
                aryText = Split(mLine, ",")
                mType = Trim(aryText(0))
                If mType = "LAB" Or mType = "BTN" Or mType = "CHB" Or mType = "TOT" Or mType = "GRB" Or mType = "TAB" Then
                    Call ShowLangText(Me, Me.TabControl, Me.ToolTip, aryText)
                End If
                If mType = "RBT" Then
                    Call ShowLangRadio(Me, Me.TabControl, aryText)
                End If
                If mType = "CMB" Then
                    Call ShowLangCombo(Me, Me.TabControl, aryText)
                End If
                If mType = "FRM" Then
                    Call ShowLangForm(Me, aryText)
                End If
                If mType = "TST" Or mType = "TSP" Then
                    Call ShowLangToolStrip(Me, aryText)
                End If
                If mType = "GRD" Then
                    Call ShowLangGrid(Me, Me.GridView, aryText)
                End If
                If mType = "MSG" Then
                    If aryText(1) = "ADD" Then mAddMsg = ShowLangMSG(aryText(1), aryText)
                    If aryText(1) = "EDT" Then mEditMsg = ShowLangMSG(aryText(1), aryText)
                    If aryText(1) = "DEL" Then mDeleteMsg = ShowLangMSG(aryText(1), aryText)
                    If aryText(1) = "WAN1" Then mWarningMsg1 = ShowLangMSG(aryText(1), aryText)
                    If aryText(1) = "WAN2" Then mWarningMsg2 = ShowLangMSG(aryText(1), aryText)
                    If aryText(1) = "DUP" Then mDupMsg = ShowLangMSG(aryText(1), aryText)
                    If aryText(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(aryText(1), aryText)
                    If aryText(1) = "ERR" Then mErrorMsg = ShowLangMSG(aryText(1), aryText)
                End If
                mLine = sr.ReadLine()
                ' Reading stops at the first blank line as well as at end of file, because VB Trim
                ' turns Nothing into an empty string; lines after a blank line are ignored.
                If Trim(mLine).Length = 0 Then Exit Do
            Loop

            ' close file.
            sr.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Loads the location list into the grid's location editor, then builds the grid rows from mySN
    ''' entries for the current item and sets the quantity to how many were found.
    ''' </summary>
    Private Sub ShowSN()
        ' myDatabasetype 0, 1 and 2 select OleDb, SqlClient and MySql objects; any other value
        ' leaves the previous global connection and command in place.
        Select Case myDatabasetype
            Case 0 : myConn = New OleDb.OleDbConnection : myCmd = New OleDb.OleDbCommand
            Case 1 : myConn = New SqlClient.SqlConnection : myCmd = New SqlClient.SqlCommand
            Case 2 : myConn = New MySql.Data.MySqlClient.MySqlConnection : myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        Dim mStrCommand As String = ""
        Dim mSNlocation As String
        Dim dr As DataRow
        Try
            With myConn
                ' myConn is shared by the whole program, so a connection left open elsewhere is
                ' closed before its connection string is replaced.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mStrCommand = "Select * From Locationcode Order by Locationcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStrCommand
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With

            RpSNLocation.Items.Clear()
            Do While mySqldr.Read
                ' Each entry reads "code = description"; GetLocation later cuts this back to the
                ' code before it is stored in mySN.
                RpSNLocation.Items.Add(mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes"))
            Loop
            mySqldr.Close()
            ' Edition "E" narrows the list to the current branch location only.
            If myEdition = "E" Then
                RpSNLocation.Items.Clear()
                RpSNLocation.Items.Add(myLocationcode & " = " & myBranchName)
            End If

            ' The fill supplies the RecvSN columns, plus Item repeated as RowNo, for the rows
            ' added below.
            mStrCommand = "Select RecvSN.*,Item As RowNo From RecvSN Where Docno='" & "XXXXBlankXXXX'"
            Select Case myDatabasetype
                Case 0 : myAdapter = New OleDb.OleDbDataAdapter : myAdapter.SelectCommand = New OleDb.OleDbCommand(mStrCommand, myConn)
                Case 1 : myAdapter = New SqlClient.SqlDataAdapter : myAdapter.SelectCommand = New SqlClient.SqlCommand(mStrCommand, myConn)
                Case 2 : myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter : myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mStrCommand, myConn)
            End Select

            ds = New DataSet
            myAdapter.Fill(ds, "RecvSN")

            Dim ii As Integer = 0
            ' Only mySN rows whose Item equals TxtItem.Value are shown; mySN also holds serials
            ' for other items.
            For i As Integer = 0 To myDsRecvOtherSN.Tables("mySN").Rows.Count - 1
                If TxtItem.Value = myDsRecvOtherSN.Tables("mySN").Rows(i)("Item") Then
                    dr = ds.Tables("RecvSN").NewRow
                    ' RowNo holds the row's index in mySN, not its position in the grid, so values
                    ' can skip numbers.
                    dr("RowNo") = i
                    dr("Item") = TxtItem.Value
                    dr("SN") = myDsRecvOtherSN.Tables("mySN").Rows(i)("SN")
                    mSNlocation = ""
                    mStrCommand = "Select * From Locationcode Where Locationcode= " & SqlParam("Locationcode") & "  "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mStrCommand
                        .Connection = myConn
                        ' myCmd is reused for each row, so parameters from the previous lookup are
                        ' cleared first.
                        .Parameters.Clear()
                        Call AddSqlParam(myCmd, "Locationcode", myDsRecvOtherSN.Tables("mySN").Rows(i)("SNLocation"))
                        mySqldr = .ExecuteReader
                    End With

                    ' When the location code is not found, Read returns False, HasRows is False
                    ' and the cell stays empty.
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        mSNlocation = mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes")
                    End If
                    ' The reader is closed before the next ExecuteReader on the same connection,
                    ' which would fail while a reader is still open.
                    mySqldr.Close()

                    dr("SNLocation") = mSNlocation
                    ds.Tables("RecvSN").Rows.Add(dr)
                    ii = ii + 1
                End If
            Next
            ' Marks the loaded rows Unchanged, so an edited serial later shows as Modified in
            ' OKData and can be matched to its old value; new rows stay Added.
            ds.Tables("RecvSN").AcceptChanges()
            GridControl.DataSource = ds.Tables("RecvSN")

            ' E.g. three mySN rows for item 2 give a quantity of 3, which is also passed back
            ' through myFormParameterStrA.
            TxtQuan.Value = ii
            myFormParameterStrA = ii
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mNotFoundMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Returns True when Stcard already has the serial as Inseries for the same Stcode under a
    ''' different Refdoc than LbDocno.Text; a blank serial returns False without a query.
    ''' </summary>
    Public Function ChkDupSN(ByVal mStcode As String, ByVal mSN As String)
        Dim mStrCommand As String = ""
        Dim mResult As Boolean = False
        Dim mRowItem As Integer
        ' Uses its own connection mConn, so myConn stays open in the caller, but the global myCmd
        ' and myAdapter are replaced.
        Dim mConn As IDbConnection = Nothing
        If Trim(mSN).Length = 0 Then Return mResult
        Select Case myDatabasetype
            Case 0 : mConn = New OleDb.OleDbConnection : myCmd = New OleDb.OleDbCommand
            Case 1 : mConn = New SqlClient.SqlConnection : myCmd = New SqlClient.SqlCommand
            Case 2 : mConn = New MySql.Data.MySqlClient.MySqlConnection : myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        Try
            With mConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' With OleDb each placeholder is "?" and bound by position, so the three AddSqlParam
            ' calls must stay in Stcode, Inseries, Refdoc order.
            mStrCommand = "Select * From Stcard Where Stcode=" & SqlParam("Stcode") & " And Inseries =" & SqlParam("Inseries") & " And Refdoc <> " & _
                           SqlParam("Refdoc") & " "
            Select Case myDatabasetype
                Case 0 : myAdapter = New OleDb.OleDbDataAdapter : myAdapter.SelectCommand = New OleDb.OleDbCommand(mStrCommand, mConn)
                Case 1 : myAdapter = New SqlClient.SqlDataAdapter : myAdapter.SelectCommand = New SqlClient.SqlCommand(mStrCommand, mConn)
                Case 2 : myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter : myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mStrCommand, mConn)
            End Select
            Call AddSqlParam(myAdapter.SelectCommand, "Stcode", mStcode)
            Call AddSqlParam(myAdapter.SelectCommand, "Inseries", mSN)
            Call AddSqlParam(myAdapter.SelectCommand, "Refdoc", LbDocno.Text)
            ' Reassigns the form's ds field; after any call ds holds Stcard rather than RecvSN.
            ds = New DataSet
            myAdapter.Fill(ds, "Stcard")

            mRowItem = 0
            If ds.Tables("Stcard").Rows.Count > 0 Then mRowItem = mRowItem + 1
            If mRowItem > 0 Then mResult = True
            mConn.Close()
            Return mResult
        Catch ex As Exception
            MessageBox.Show(mNotFoundMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            mConn.Close()
            ' A failing query counts as a duplicate, so saving and adding are blocked until the
            ' lookup succeeds.
            Return True
        End Try
    End Function
    ''' <summary>
    ''' Counts grid rows whose SN equals mSN; the serial being checked is already in the grid, so
    ''' one match is itself and two or more mean a duplicate, e.g. "A1" in rows 0 and 3 gives 2 and
    ''' returns True.
    ''' </summary>
    Public Function ChkDupGrid(ByVal mSN As String)
        Dim mResult As Boolean = False
        Dim mRowCount As Integer = 0
        If Trim(mSN).Length = 0 Then Return mResult
        mRowCount = 0
        For i As Integer = 0 To Me.GridView.RowCount - 1
            If Me.GridView.GetRowCellValue(i, Me.GridView.Columns("SN")) = mSN Then
                mRowCount = mRowCount + 1
            End If
        Next
        If mRowCount >= 2 Then mResult = True
        Return mResult
    End Function
    ''' <summary>
    ''' Three passes over the grid, each from the first row using the focused row: blank serials,
    ''' duplicates in the grid, then duplicates in Stcard. The first failure warns, leaves focus on
    ''' that row and exits, so OKData runs only when all rows pass.
    ''' </summary>
    Private Sub BtnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOk.Click
        Dim mResult As Boolean = False
        Me.GridView.MoveFirst()
        Dim mRow As Integer = 0
        For i As Integer = 0 To Me.GridView.RowCount - 1
            mRow = Me.GridView.FocusedRowHandle
            If Len(Trim(Me.GridView.GetFocusedRowCellValue("SN"))) = 0 Then
                mResult = True
                MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                Me.GridView.FocusedRowHandle = mRow
                Exit Sub
            End If

            Me.GridView.MoveNext()
        Next

        Me.GridView.MoveFirst()
        For i As Integer = 0 To Me.GridView.RowCount - 1
            mRow = Me.GridView.FocusedRowHandle
            If ChkDupGrid(Me.GridView.GetFocusedRowCellValue("SN")) = True Then
                mResult = True
                MessageBox.Show(Me.GridView.GetFocusedRowCellValue("SN") & " " & mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                Me.GridView.FocusedRowHandle = mRow
                Exit Sub
            End If

            Me.GridView.MoveNext()
        Next

        Me.GridView.MoveFirst()
        For i As Integer = 0 To Me.GridView.RowCount - 1
            mRow = Me.GridView.FocusedRowHandle
            ' One database query runs per grid row in this pass.
            If ChkDupSN(TxtStcode.Text, Me.GridView.GetFocusedRowCellValue("SN")) = True Then
                mResult = True
                MessageBox.Show(Me.GridView.GetFocusedRowCellValue("SN") & " " & mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                Me.GridView.FocusedRowHandle = mRow
                Exit Sub
            End If

            Me.GridView.MoveNext()
        Next

        If mResult = False Then
            Me.GridView.MoveFirst()
            OKData()
        End If
    End Sub
    ''' <summary>
    ''' Copies the grid back into mySN: renamed serials replace their old value, every grid serial
    ''' found in mySN gets its location code updated, and unmatched serials are appended, then the
    ''' form closes.
    ''' </summary>
    Private Sub OKData()
        Select Case myDatabasetype
            Case 0 : myConn = New OleDb.OleDbConnection : myCmd = New OleDb.OleDbCommand
            Case 1 : myConn = New SqlClient.SqlConnection : myCmd = New SqlClient.SqlCommand
            Case 2 : myConn = New MySql.Data.MySqlClient.MySqlConnection : myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim mStrCommand As String = ""
        Dim mLastItem As Integer

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' The row still in edit is ended, so an edited serial shows as Modified below.
            Me.GridView.UpdateCurrentRow()
            ' Rows are walked through the focused row, so each GetFocused call below reads the
            ' current row.
            Me.GridView.MoveFirst()
            mLastItem = 0
            For i As Integer = 0 To Me.GridView.RowCount - 1
                If Len(Trim(Me.GridView.GetFocusedRowCellValue("SN"))) > 0 Then
                    Dim mDrEdit As DataRow = Me.GridView.GetFocusedDataRow()
                    ' Only rows loaded by ShowSN can be Modified, thanks to AcceptChanges; the
                    ' mySN row with the same item and the original serial gets the new serial
                    ' before the scan below, so the scan then finds it instead of appending a
                    ' second row.
                    If mDrEdit IsNot Nothing AndAlso mDrEdit.RowState = DataRowState.Modified Then
                        For ii As Integer = 0 To myDsRecvOtherSN.Tables("mySN").Rows.Count - 1
                            If myDsRecvOtherSN.Tables("mySN").Rows(ii)("Item") = TxtItem.Value And myDsRecvOtherSN.Tables("mySN").Rows(ii)("SN") = mDrEdit("SN", DataRowVersion.Original) Then
                                myDsRecvOtherSN.Tables("mySN").Rows(ii)("SN") = mDrEdit("SN")
                            End If
                        Next
                    End If
                    If myDsRecvOtherSN.Tables("mySN").Rows.Count > 0 Then
                        For ii As Integer = 0 To myDsRecvOtherSN.Tables("mySN").Rows.Count - 1
                            ' This match is on serial alone, not item, and each matching mySN row
                            ' gets the grid row's location code.
                            If Me.GridView.GetFocusedRowCellValue("SN") = myDsRecvOtherSN.Tables("mySN").Rows(ii)("SN") Then
                                mLastItem = mLastItem + 1 'Prevent for mySN have 1 row.
                                myDsRecvOtherSN.Tables("mySN").Rows(ii)("SNLocation") = GetLocation(Me.GridView.GetFocusedRowCellValue("SNLocation"))
                            End If
                        Next
                        ' No mySN row has this serial, so it is appended with the current item and
                        ' the location code only.
                        If mLastItem = 0 Then
                            Dim dr As DataRow
                            dr = myDsRecvOtherSN.Tables("mySN").NewRow
                            dr("Item") = TxtItem.Value
                            dr("SN") = Me.GridView.GetFocusedRowCellValue("SN")
                            dr("SNLocation") = GetLocation(Me.GridView.GetFocusedRowCellValue("SNLocation"))
                            myDsRecvOtherSN.Tables("mySN").Rows.Add(dr)
                        End If

                    Else
                        ' An empty mySN takes every grid serial as a new row.
                        Dim dr As DataRow
                        dr = myDsRecvOtherSN.Tables("mySN").NewRow
                        dr("Item") = TxtItem.Value
                        dr("SN") = Me.GridView.GetFocusedRowCellValue("SN")
                        dr("SNLocation") = GetLocation(Me.GridView.GetFocusedRowCellValue("SNLocation"))
                        myDsRecvOtherSN.Tables("mySN").Rows.Add(dr)
                    End If
                End If
                ' The match counter is reset so each grid row decides on its own whether to
                ' append.
                mLastItem = 0
                Me.GridView.MoveNext()
            Next
            ' Passes the quantity shown on the form back through myFormParameterStrA before
            ' closing.
            myFormParameterStrA = TxtQuan.Value

            Me.Close()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mNotFoundMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            myConn.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Returns the text before the " = " separator written by ShowSN and the add routines. E.g.
    ''' "WH01 = Main" has "=" at position 6, so Mid takes the first 4 characters, "WH01". With no
    ''' "=", or an empty input, it returns "".
    ''' </summary>
    Public Function GetLocation(ByVal mLocation As String)
        Dim mLocationcode As String = ""
        ' The loop runs downward and overwrites the result, so the leftmost "=" sets the final
        ' value; the last character is never checked.
        For i As Integer = mLocation.Length - 1 To 1 Step -1
            If Mid(mLocation, i, 1) = "=" Then mLocationcode = Mid(mLocation, 1, i - 2)
        Next
        Return mLocationcode
    End Function
    ''' <summary>
    ''' Closes without writing to mySN and clears myFormParameterStrA, while OKData leaves the
    ''' quantity in it; removals already made by BtnRemoveItem stay in mySN.
    ''' </summary>
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        myFormParameterStrA = ""
        Me.Close()
    End Sub

    ''' <summary>
    ''' Appends one row with a blank serial and the default location for the user to fill in; the
    ''' quantity becomes the grid row count.
    ''' </summary>
    Private Sub BtnAddItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddItem.Click
        Select Case myDatabasetype
            Case 0 : myConn = New OleDb.OleDbConnection : myCmd = New OleDb.OleDbCommand
            Case 1 : myConn = New SqlClient.SqlConnection : myCmd = New SqlClient.SqlCommand
            Case 2 : myConn = New MySql.Data.MySqlClient.MySqlConnection : myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim mStrCommand As String = ""
        Dim mLocationcode, mSNlocation As String
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mChkLoop = False
            mLocationcode = ""
            mStrCommand = "Select * From Stcodemain Where Stcode = " & SqlParam("Stcode")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStrCommand
                .Connection = myConn
                .Parameters.Clear()
                Call AddSqlParam(myCmd, "Stcode", TxtStcode.Text)
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()
            ' The default location is the item's Locationmain from Stcodemain, or empty when the
            ' item is not found.
            If mySqldr.HasRows = True Then
                mLocationcode = mySqldr.Item("Locationmain")
            End If
            mySqldr.Close()

            ' A non-blank global myLocationcode replaces the item's own location.
            If Trim(myLocationcode).Length <> 0 Then mLocationcode = myLocationcode
            mStrCommand = "Select * From Locationcode Where Locationcode = " & SqlParam("Locationcode") & " Order by Locationcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStrCommand
                .Connection = myConn
                .Parameters.Clear()
                Call AddSqlParam(myCmd, "Locationcode", mLocationcode)
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()
            mSNlocation = ""
            If mySqldr.HasRows = True Then
                mSNlocation = mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes")
            End If
            mySqldr.Close()

            Me.GridView.MoveLast()
            Me.GridView.AddNewRow()
            Me.GridView.SetFocusedRowCellValue(Me.GridView.Columns("Item"), TxtItem.Value)
            Me.GridView.SetFocusedRowCellValue(Me.GridView.Columns("SN"), "")
            Me.GridView.SetFocusedRowCellValue(Me.GridView.Columns("SNLocation"), mSNlocation)
            ' Opening a second new row closes the first, posting it to the table, and DeleteRow
            ' then drops the extra blank row just opened.
            Me.GridView.AddNewRow()
            Me.GridView.DeleteRow(Me.GridView.FocusedRowHandle)
            TxtQuan.Value = Me.GridView.RowCount
            mChkLoop = True

            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mNotFoundMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            myConn.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Deletes the focused grid row and, when mySN holds the same item and serial, removes that
    ''' mySN row at once rather than waiting for OK.
    ''' </summary>
    Private Sub BtnRemoveItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRemoveItem.Click
        Dim mRowHandle As Integer = Me.GridView.FocusedRowHandle
        Dim mSN As String = Me.GridView.GetFocusedRowCellValue("SN")
        Dim mSNNo As Integer = 0
        Dim mItem As Integer = 0
        If myDsRecvOtherSN.Tables("mySN").Rows.Count > 0 Then
            For i As Integer = 0 To myDsRecvOtherSN.Tables("mySN").Rows.Count - 1
                ' mSNNo ends on the last match, so if the serial appears twice for this item only
                ' the later mySN row is removed.
                If myDsRecvOtherSN.Tables("mySN").Rows(i)("Item") = TxtItem.Value And myDsRecvOtherSN.Tables("mySN").Rows(i)("SN") = mSN Then
                    mItem = mItem + 1
                    mSNNo = i
                End If
            Next
            If mItem > 0 Then
                myDsRecvOtherSN.Tables("mySN").Rows.RemoveAt(mSNNo)
                Me.GridView.DeleteRow(mRowHandle)
            Else
                Me.GridView.DeleteRow(mRowHandle)
            End If
        Else
            Me.GridView.DeleteRow(Me.GridView.FocusedRowHandle)
        End If
        TxtQuan.Value = Me.GridView.RowCount
    End Sub


    ''' <summary>
    ''' Generates serials from TxtSeries plus each number from TxtNumbegin to TxtNumend, zero-padded
    ''' to the width of the end number as typed, and adds each one unless it is a duplicate.
    ''' </summary>
    Private Sub BtnAddSN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddSN.Click
        mChkLoop = False
        Select Case myDatabasetype
            Case 0 : myConn = New OleDb.OleDbConnection : myCmd = New OleDb.OleDbCommand
            Case 1 : myConn = New SqlClient.SqlConnection : myCmd = New SqlClient.SqlCommand
            Case 2 : myConn = New MySql.Data.MySqlClient.MySqlConnection : myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim mStrCommand As String = ""
        Dim mIntSub, mLengNumberUser As Integer
        Dim mLocationcode, mSNlocation, mZeroNo As String
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mLocationcode = ""
            mStrCommand = "Select * From Stcodemain Where Stcode = " & SqlParam("Stcode")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStrCommand
                .Connection = myConn
                .Parameters.Clear()
                Call AddSqlParam(myCmd, "Stcode", TxtStcode.Text)
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mLocationcode = mySqldr.Item("Locationmain")
            End If
            mySqldr.Close()

            If Trim(myLocationcode).Length <> 0 Then mLocationcode = myLocationcode
            mStrCommand = "Select * From Locationcode Where Locationcode = " & SqlParam("Locationcode") & " Order by Locationcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStrCommand
                .Connection = myConn
                .Parameters.Clear()
                Call AddSqlParam(myCmd, "Locationcode", mLocationcode)
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()
            mSNlocation = ""
            If mySqldr.HasRows = True Then
                mSNlocation = mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes")
            End If
            mySqldr.Close()

            ' The width comes from the end field's text, e.g. "12" gives 2 and "0012" gives 4.
            mLengNumberUser = Trim(TxtNumend.Text).Length '--- Set the length of Number that user enters.

            mIntSub = CInt(TxtNumend.Value - TxtNumbegin.Value) '--- Number for begin loop.
            mZeroNo = ""
            ' Equal begin and end numbers add nothing; an end below the begin gives a negative
            ' count, so the loop below does not run.
            If mIntSub = 0 Then
                myConn.Close()
                Exit Sub
            End If
            ' E.g. series "SN", begin 8, end 12, width 2: mIntSub is 4, i runs 1 to 5 and gives
            ' SN08, SN09, SN10, SN11, SN12.
            For i As Integer = 1 To mIntSub + 1
                ' Rows are added only when the begin number as typed is no wider than the end
                ' number.
                If Trim(TxtNumbegin.Text).Length <= mLengNumberUser Then
                    Me.GridView.AddNewRow()
                    Me.GridView.SetFocusedRowCellValue(Me.GridView.Columns("Item"), TxtItem.Value)
                    ' The test uses the next number (begin + i) but the pad length uses the
                    ' current one (begin + i - 1); for 8 the test sees 9, one digit, and one zero
                    ' is added, while for 10 the pad is 2 - 2 = 0.
                    If Trim(CStr(TxtNumbegin.Value + i)).Length <= mLengNumberUser Then
                        For m As Integer = 1 To mLengNumberUser - Trim(CStr(TxtNumbegin.Value + (i - 1))).Length
                            mZeroNo = mZeroNo & "0"
                        Next

                    End If
                    Me.GridView.SetFocusedRowCellValue(Me.GridView.Columns("SN"), TxtSeries.Text & mZeroNo & CStr(TxtNumbegin.Value + (i - 1)))

                    Me.GridView.SetFocusedRowCellValue(Me.GridView.Columns("SNLocation"), mSNlocation)

                    ' Opening and deleting another new row posts the row just filled, so the
                    ' duplicate checks see it.
                    Me.GridView.AddNewRow()
                    Me.GridView.DeleteRow(Me.GridView.FocusedRowHandle)
                    ' A duplicate shows a warning and the focused row is deleted, and the loop
                    ' goes on with the next number.
                    If ChkDupGrid(Me.GridView.GetFocusedRowCellValue("SN")) = True Then
                        MessageBox.Show(Me.GridView.GetFocusedRowCellValue("SN") & " " & mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                        Me.GridView.DeleteRow(Me.GridView.FocusedRowHandle)
                    End If
                    If ChkDupSN(TxtStcode.Text, Me.GridView.GetFocusedRowCellValue("SN")) = True Then
                        MessageBox.Show(Me.GridView.GetFocusedRowCellValue("SN") & " " & mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                        Me.GridView.DeleteRow(Me.GridView.FocusedRowHandle)
                    End If
                End If
                ' The padding is rebuilt for every number, since it is appended to rather than
                ' assigned.
                mZeroNo = ""
            Next
            TxtQuan.Value = Me.GridView.RowCount
            Call ClearText()
            myConn.Close()
            mChkLoop = True
        Catch ex As Exception
            MessageBox.Show(mNotFoundMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' While the grid has focus, the form stops previewing keys, so Enter and arrows act inside the
    ''' grid.
    ''' </summary>
    Private Sub GridView_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.GotFocus
        Me.KeyPreview = False
    End Sub

    Private Sub GridView_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.LostFocus
        Me.KeyPreview = True
    End Sub

    ''' <summary>
    ''' Enter or Tab submits the barcode, and focus returns to the barcode box after every key so
    ''' scans can follow one another.
    ''' </summary>
    Private Sub TxtBarcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtBarcode.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            Call AddSN()
        End If
        TxtBarcode.Focus()
    End Sub
    ''' <summary>
    ''' Adds the scanned serial with the default location; the Stcard check runs before the grid
    ''' check, and either duplicate removes the new row, clears the barcode and exits.
    ''' </summary>
    Private Sub AddSN()
        If Trim(TxtBarcode.Text).Length = 0 Then Exit Sub

        mChkLoop = False
        Select Case myDatabasetype
            Case 0 : myConn = New OleDb.OleDbConnection : myCmd = New OleDb.OleDbCommand
            Case 1 : myConn = New SqlClient.SqlConnection : myCmd = New SqlClient.SqlCommand
            Case 2 : myConn = New MySql.Data.MySqlClient.MySqlConnection : myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim mStrCommand As String = ""
        Dim mLocationcode, mSNlocation As String
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mLocationcode = ""
            mStrCommand = "Select * From Stcodemain Where Stcode = " & SqlParam("Stcode") & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStrCommand
                .Connection = myConn
                .Parameters.Clear()
                Call AddSqlParam(myCmd, "Stcode", TxtStcode.Text)
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mLocationcode = mySqldr.Item("Locationmain")
            End If
            mySqldr.Close()

            If Trim(myLocationcode).Length <> 0 Then mLocationcode = myLocationcode
            mStrCommand = "Select * From Locationcode Where Locationcode = " & SqlParam("Locationcode") & " Order by Locationcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStrCommand
                .Connection = myConn
                .Parameters.Clear()
                Call AddSqlParam(myCmd, "Locationcode", mLocationcode)
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()
            mSNlocation = ""
            If mySqldr.HasRows = True Then
                mSNlocation = mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes")
            End If
            mySqldr.Close()

            Me.GridView.AddNewRow()
            Me.GridView.SetFocusedRowCellValue(Me.GridView.Columns("Item"), TxtItem.Value)

            Me.GridView.SetFocusedRowCellValue(Me.GridView.Columns("SN"), TxtBarcode.Text)
            Me.GridView.SetFocusedRowCellValue(Me.GridView.Columns("SNLocation"), mSNlocation)
            Me.GridView.AddNewRow()
            Me.GridView.DeleteRow(Me.GridView.FocusedRowHandle)
            If ChkDupSN(TxtStcode.Text, Me.GridView.GetFocusedRowCellValue("SN")) = True Then
                MessageBox.Show(Me.GridView.GetFocusedRowCellValue("SN") & " " & mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                Me.GridView.DeleteRow(Me.GridView.FocusedRowHandle)
                TxtBarcode.Text = ""
                myConn.Close()
                Exit Sub
            End If
            If ChkDupGrid(Me.GridView.GetFocusedRowCellValue("SN")) = True Then
                MessageBox.Show(Me.GridView.GetFocusedRowCellValue("SN") & " " & mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                Me.GridView.DeleteRow(Me.GridView.FocusedRowHandle)
                TxtBarcode.Text = ""
                myConn.Close()
                Exit Sub
            End If
            ' The summary is refreshed first so the quantity taken from the SN column's total
            ' includes the new row.
            Me.GridView.UpdateTotalSummary()
            TxtQuan.Value = CDec(SN.SummaryItem.SummaryValue)

            myConn.Close()
            mChkLoop = True
            TxtBarcode.Text = ""
        Catch ex As Exception
            MessageBox.Show(mNotFoundMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            myConn.Close()
        End Try
    End Sub

    Private Function SqlParam(ByVal mName As String) As String
        If myDatabasetype = 0 Then Return "?"
        Return "@" & mName
    End Function

    ''' <summary>
    ''' Late binding through Object lets one routine serve all three command types; Nothing or
    ''' DBNull become an empty string, so the query compares with "" instead of NULL.
    ''' </summary>
    Private Sub AddSqlParam(ByVal mCommand As Object, ByVal mName As String, ByVal mValue As Object)
        If mValue Is Nothing OrElse IsDBNull(mValue) Then mValue = ""
        Dim mParameter As Object = mCommand.CreateParameter()
        mParameter.ParameterName = "@" & mName
        mParameter.Value = mValue
        mCommand.Parameters.Add(mParameter)
    End Sub

End Class
