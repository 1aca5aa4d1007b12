' Lets the user tick which serial numbers of one item (TxtItem) to take, in a DevExpress grid, and
' writes the ticks back to the shared table mySN in myDataset. On load the grid is filled from the
' mySN rows of that item whose Chktype is not N. The refresh button instead rebuilds the grid from
' the database: serials already stored in ApreduceSN for document TxtDocno appear ticked, and
' RecvSN serials matched to Stcard for that document appear unticked. While mChkLoop is True, each
' tick is checked against Stcard and reset to N if neither lookup finds it. OK (button or F2)
' copies the Y/N flags into mySN, stores the ticked count in myFormParameterStrA and closes; all
' database work goes through the shared myConn, myCmd, myAdapter and mySqldr, with the provider
' picked by myDatabasetype.
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.Utils

Public Class Frm_sntempapreduce
    Dim mCanopen As String = "Y"
    Dim mCanadd As String = "Y"
    Dim mCanedit As String = "Y"
    Dim mCandelete As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"
    Dim mFormtext As String = ""
    Dim mChkrundoc As String = "N"

    ''' <summary>
    ''' Guards GridView_CellValueChanged: while False, changes to Chktype skip the Stcard check. It
    ''' is cleared during load, during untick-all and while a rejected tick is being reset, so those
    ''' writes do not re-trigger validation.
    ''' </summary>
    Dim mChkLoop As Boolean = False
    ''' <summary>
    ''' Default message texts. SetLanguage may replace each one from a MSG line in the language
    ''' file, keyed ADD, EDT, DEL, WAN1, WAN2, DUP, NFD or ERR.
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
    ''' Holds the table that ShowSN builds and binds to the grid on load.
    ''' </summary>
    Dim ds As DataSet
    Dim da As SqlClient.SqlDataAdapter


    ''' <summary>
    ''' Turns Enter and Down into Tab and Up into Shift+Tab, so the keyboard moves between fields.
    ''' F2 runs OKData, which closes the form itself, and F9 closes without saving. Ctrl+L opens the
    ''' language editor unless myVersion is SS.
    ''' </summary>
    Private Sub Frm_sntempapreduce_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
            Exit Sub
        End If
        If e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        End If
        If e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        End If
        If e.KeyCode = Keys.F2 Then
            Call OKData()
            Me.Close()
        End If
        If e.KeyCode = Keys.F9 Then
            Me.Close()
        End If
        ' Because = binds tighter than And, this reads as e.Control And (KeyCode = L).
        If e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                ' The language form learns which form to edit through this shared parameter.
                myFormParameterStrA = Me.Name
                Dim f As New Frm_language
                f.Location = New System.Drawing.Point(myScreenX, myScreenY)
                f.ShowDialog()
                f.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Marks the Enter character as handled, since KeyDown has already turned the Enter key into a
    ''' Tab.
    ''' </summary>
    Private Sub Frm_sntempapreduce_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Order matters here. The language file is applied before ShowSN, so any error message it
    ''' shows is already translated. mChkLoop stays False until the grid is filled, so setting
    ''' ChkAllItem and binding rows cause no Stcard lookups.
    ''' </summary>
    Private Sub Frm_sntempapreduce_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mChkLoop = False
        Call CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        Call SetLanguage()
        mFormtext = Me.Text
        ChkAllItem.Checked = False
        Call ShowSN()
        mChkLoop = True

    End Sub

    Private Sub SetLanguage()
        ' The language file is named after the form and lives in the Language folder under the
        ' program's start-up path; if it is missing, the form keeps its built-in texts.
        Dim mReadfile As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not System.IO.File.Exists(mReadfile) Then Exit Sub
        Dim objReader As New System.IO.StreamReader(mReadfile)
        Try
            Dim sLine As String = objReader.ReadLine()
            Dim aryLine() As String
            ' Each line is comma-separated, and its first field picks the kind of control or
            ' message it describes.
            Do While Not sLine Is Nothing
                aryLine = Split(sLine, ",")
                Select Case Trim(aryLine(0))
                    Case "LAB", "BTN", "CHB", "TOT", "GRB", "TAB"
                        Call ShowLangText(Me, TabControl, ToolTip, aryLine)
                    Case "RBT"
                        Call ShowLangRadio(Me, TabControl, aryLine)
                    Case "CMB"
                        Call ShowLangCombo(Me, TabControl, aryLine)
                    Case "FRM"
                        Call ShowLangForm(Me, aryLine)
                    Case "TST", "TSP"
                        Call ShowLangToolStrip(Me, aryLine)
                    Case "GRD"
                        Call ShowLangGrid(Me, GridView, aryLine)
                    Case "MSG"
                        ' For MSG lines, the second field names which message variable the
                        ' translated text replaces.
                        If aryLine(1) = "ADD" Then
                            mAddMsg = ShowLangMSG(aryLine(1), aryLine)
                        End If
                        If aryLine(1) = "EDT" Then
                            mEditMsg = ShowLangMSG(aryLine(1), aryLine)
                        End If
                        If aryLine(1) = "DEL" Then
                            mDeleteMsg = ShowLangMSG(aryLine(1), aryLine)
                        End If
                        If aryLine(1) = "WAN1" Then
                            mWarningMsg1 = ShowLangMSG(aryLine(1), aryLine)
                        End If
                        If aryLine(1) = "WAN2" Then
                            mWarningMsg2 = ShowLangMSG(aryLine(1), aryLine)
                        End If
                        If aryLine(1) = "DUP" Then
                            mDupMsg = ShowLangMSG(aryLine(1), aryLine)
                        End If
                        If aryLine(1) = "NFD" Then
                            mNotFoundMsg = ShowLangMSG(aryLine(1), aryLine)
                        End If
                        If aryLine(1) = "ERR" Then
                            mErrorMsg = ShowLangMSG(aryLine(1), aryLine)
                        End If
                End Select
                sLine = objReader.ReadLine()
                ' Trim of Nothing gives an empty string, so the loop ends at end of file and also
                ' at the first blank line; any lines after a blank line are ignored.
                If Trim(sLine).Length = 0 Then Exit Do
            Loop
            objReader.Close()

        Finally
            If Not objReader Is Nothing Then
                objReader.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' OleDb (type 0) uses positional ? placeholders, while the other providers use named @
    ''' parameters.
    ''' </summary>
    Private Function ParamMark(ByVal mName As String) As String
        If myDatabasetype = 0 Then
            Return "?"
        End If
        Return "@" & mName
    End Function

    ''' <summary>
    ''' The name is always prefixed with @. With OleDb the names are ignored and values bind by
    ''' position, so AddParam must be called in the same order as the placeholders in the SQL.
    ''' CheckSN, for example, adds pSN before pRefdoc to match its query.
    ''' </summary>
    Private Sub AddParam(ByVal mCommand As Object, ByVal mName As String, ByVal mValue As Object)
        Dim mParam As Object = mCommand.CreateParameter()
        mParam.ParameterName = "@" & mName
        mParam.Value = mValue
        mCommand.Parameters.Add(mParam)
    End Sub

    ''' <summary>
    ''' Builds an empty RecvSN-shaped table and fills it from the in-memory mySN rows of the current
    ''' item. No serial rows are read from RecvSN itself. A failure anywhere shows mNotFoundMsg with
    ''' the exception text and leaves the grid unbound.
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
        Dim mSql As String = ""
        Dim mSNLocation As String
        Dim drow As DataRow
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Querying on a fixed Docno gives Fill the RecvSN column layout plus two extra
            ' columns. Chktype is aliased from SN so that it holds the Y/N flag, and Stcarditem is
            ' aliased from Item.
            mSql = "Select RecvSN.*,SN As Chktype,Item As Stcarditem From RecvSN Where Docno='XXXXBlankXXXX'"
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
            myAdapter.Fill(ds, "RecvSN")

            For i As Integer = 0 To myDataset.Tables("mySN").Rows.Count - 1
                If TxtItem.Value = myDataset.Tables("mySN").Rows(i)("Item") Then
                    ' Only serials of this item not already flagged N are listed, and they show
                    ' ticked. For example, with mySN rows (item 1, Y), (item 1, N) and (item 2, Y)
                    ' and TxtItem = 1, the grid gets one row.
                    If myDataset.Tables("mySN").Rows(i)("Chktype") <> "N" Then
                        drow = ds.Tables("RecvSN").NewRow
                        drow("Chktype") = "Y"
                        drow("Item") = TxtItem.Value
                        drow("SN") = myDataset.Tables("mySN").Rows(i)("SN")
                        ' Replaces the stored location code with "code = description" for display;
                        ' GetLocation can strip it back to the code. An unknown code becomes an
                        ' empty string.
                        mSql = "Select * From Locationcode Where Locationcode= " & ParamMark("pLocation") & "  "
                        Dim mCmd = myCmd
                        With mCmd
                            .CommandType = CommandType.Text
                            .CommandText = mSql
                            .Connection = myConn
                            .Parameters.Clear()
                            Call AddParam(mCmd, "pLocation", myDataset.Tables("mySN").Rows(i)("SNLocation"))
                            mySqldr = .ExecuteReader
                        End With
                        ' Only the first matching Locationcode row is used.
                        mySqldr.Read()
                        mSNLocation = ""
                        If mySqldr.HasRows = True Then
                            mSNLocation = mySqldr("Locationcode") & " = " & mySqldr("Locationdes")
                        End If
                        mySqldr.Close()
                        drow("SNLocation") = mSNLocation
                        drow("Stcarditem") = myDataset.Tables("mySN").Rows(i)("Stcarditem")
                        ds.Tables("RecvSN").Rows.Add(drow)
                    End If
                End If
            Next
            ' ds stays referenced in the field, so the bound table lives as long as the form.
            GridControl.DataSource = ds.Tables("RecvSN")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mNotFoundMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub


    Private Sub BtnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOk.Click

        Call OKData()

    End Sub

    ''' <summary>
    ''' Walks the grid by moving the focused row, since the cell reads use the focused row. For each
    ''' non-blank SN it finds every mySN row with the same SN and item and copies the grid's Y or N
    ''' onto it. Only Y matches are counted. The count goes back to the caller as a string in
    ''' myFormParameterStrA.
    ''' </summary>
    Private Sub OKData()
        Dim GridMax As Integer = myDataset.Tables("mySN").Rows.Count
        Dim mSNcount As Integer = 0
        GridView.MoveFirst()
        For i As Integer = 0 To GridView.RowCount - 1
            If GridView.GetFocusedRowCellValue("SN") <> "" Then
                For j As Integer = 0 To GridMax - 1
                    ' VB's And evaluates all three comparisons. Each matching mySN row adds one to
                    ' the count, so an SN listed twice in mySN for this item counts twice.
                    If GridView.GetFocusedRowCellValue("SN") = myDataset.Tables("mySN").Rows(j)("SN") _
                        And GridView.GetFocusedRowCellValue("Chktype") = "Y" _
                        And TxtItem.Value = myDataset.Tables("mySN").Rows(j)("Item") Then
                        myDataset.Tables("mySN").Rows(j)("Chktype") = "Y"
                        mSNcount = mSNcount + 1
                    End If
                    If GridView.GetFocusedRowCellValue("SN") = myDataset.Tables("mySN").Rows(j)("SN") _
                        And GridView.GetFocusedRowCellValue("Chktype") = "N" _
                        And TxtItem.Value = myDataset.Tables("mySN").Rows(j)("Item") Then
                        myDataset.Tables("mySN").Rows(j)("Chktype") = "N"
                    End If
                Next
            End If
            GridView.MoveNext()
        Next
        ' For example, three grid rows with two ticked, each matching one mySN row, give "2".
        myFormParameterStrA = mSNcount

        Me.Close()
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Nothing happens while TxtDocno is blank. The same document number is both the SeekCode and
    ''' the ApreduceSN filter inside SeekStcardSN.
    ''' </summary>
    Private Sub BtnRefreshLocationseek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefreshLocationseek.Click
        If Trim(TxtDocno.Text).Length > 0 Then
            Call SeekStcardSN(TxtDocno.Text)
        End If
    End Sub
    ''' <summary>
    ''' Replaces the grid contents with two sets of rows for the current item. The first is
    ''' ApreduceSN rows of document TxtDocno, flagged Y. The second is RecvSN serials matched to
    ''' Stcard by Refdoc = SeekCode and Inseries, flagged N. Errors show mErrorMsg, and Finally
    ''' closes the connection on every path.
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
        Dim oldAdate, newAdate As DataSet
        Dim mSql As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' The item number is placed straight into the SQL text, so TxtItem.Value must format
            ' as a value the database accepts in a numeric comparison. The document number goes
            ' through a parameter.
            mSql = "Select ApreduceSN.*,SN As Chktype  From ApreduceSN Where Item=" & TxtItem.Value & " "
            mSql = mSql & " And Docno =" & ParamMark("pDocno") & " "
            mSql = mSql & " Order By SN "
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
            Call AddParam(myAdapter.SelectCommand, "pDocno", TxtDocno.Text)

            oldAdate = New DataSet
            myAdapter.Fill(oldAdate, "ApreduceSN")

            ' Serials already saved on this document are treated as ticked, and their location is
            ' rewritten to the "code = description" display form.
            For i As Integer = 0 To oldAdate.Tables("ApreduceSN").Rows.Count - 1
                oldAdate.Tables("ApreduceSN").Rows(i)("Chktype") = "Y"

                mSql = "Select * From Locationcode Where Locationcode= " & ParamMark("pLocation") & "  "
                Dim mCmd = myCmd
                With mCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSql
                    .Connection = myConn
                    .Parameters.Clear()
                    Call AddParam(mCmd, "pLocation", oldAdate.Tables("ApreduceSN").Rows(i)("SNLocation"))
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                Dim mSNLocation = ""
                If mySqldr.HasRows = True Then
                    mSNLocation = mySqldr("Locationcode") & " = " & mySqldr("Locationdes")
                End If
                mySqldr.Close()
                oldAdate.Tables("ApreduceSN").Rows(i)("SNLocation") = mSNLocation
            Next

            ' The LEFT JOIN acts as an inner join, because the WHERE clause filters on S.Refdoc
            ' and S.Inseries. Only received serials that also appear in Stcard as Inseries for
            ' this document are returned.
            mSql = "SELECT  R.Docno,R.Item,R.SN,R.SNLocation,S.Stcarditem "
            mSql = mSql & "FROM RecvSN As R LEFT JOIN Stcard As S ON R.Docno = S.Refdoc WHERE "

            mSql = mSql & "S.Refdoc=" & ParamMark("pRefdoc") & " And R.Item=" & TxtItem.Value & " And R.SN = S.Inseries"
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
            Call AddParam(myAdapter.SelectCommand, "pRefdoc", SeekCode)

            newAdate = New DataSet
            myAdapter.Fill(newAdate, "RecvSN")
            For i As Integer = 0 To newAdate.Tables("RecvSN").Rows.Count - 1
                ' The new rows are built from the ApreduceSN table's schema, so they appear in the
                ' same grid beneath the saved serials.
                Dim drow As DataRow = oldAdate.Tables("ApreduceSN").NewRow

                drow("Chktype") = "N"
                drow("Item") = TxtItem.Value
                drow("SN") = newAdate.Tables("RecvSN").Rows(i)("SN")

                mSql = "Select * From Locationcode Where Locationcode= " & ParamMark("pLocation") & "  "
                Dim mCmd = myCmd
                With mCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSql
                    .Connection = myConn
                    .Parameters.Clear()
                    Call AddParam(mCmd, "pLocation", newAdate.Tables("RecvSN").Rows(i)("SNLocation"))
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                Dim mSNLocation = ""
                If mySqldr.HasRows = True Then
                    mSNLocation = mySqldr("Locationcode") & " = " & mySqldr("Locationdes")
                End If
                mySqldr.Close()
                drow("SNLocation") = mSNLocation
                drow("Stcarditem") = newAdate.Tables("RecvSN").Rows(i)("Stcarditem")

                ' A serial that is both in ApreduceSN and matched in Stcard appears twice: once as
                ' Y and once as N.
                oldAdate.Tables("ApreduceSN").Rows.Add(drow)
            Next

            GridControl.DataSource = oldAdate.Tables("ApreduceSN")

            Dim mSNcount As Integer = 0
            ' Counts the ticked rows by moving focus through the grid, then returns focus to the
            ' first row.
            GridView.MoveFirst()
            For i As Integer = 0 To GridView.RowCount - 1
                If GridView.GetFocusedRowCellValue("Chktype") = "Y" Then
                    mSNcount = mSNcount + 1
                End If
                GridView.MoveNext()
            Next
            GridView.MoveFirst()
            myConn.Close()
            Return
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        Finally
            myConn.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Recovers the location code from a "code = description" string by scanning leftward for "=",
    ''' starting at the second-to-last character. Each "=" found overwrites the result, so the
    ''' leftmost one wins. The result keeps everything up to two characters before it, which drops
    ''' the space. For "A01 = Store", the "=" is at position 5, so the result is Mid(s, 1, 3) =
    ''' "A01". A string with no "=" gives an empty string.
    ''' </summary>
    Public Function GetLocation(ByVal mLocation As String)
        Dim mStr As String = ""
        Dim mpos As Integer = 0
        mpos = mLocation.Length - 1
        Do While mpos > 0
            If Mid(mLocation, mpos, 1) = "=" Then
                mStr = Mid(mLocation, 1, mpos - 2)
            End If
            mpos = mpos - 1
        Loop
        Return mStr
    End Function
    ''' <summary>
    ''' Sets Chktype on every row by moving focus, then restores the row the user was on. When
    ''' ticking, mChkLoop stays True, so every row goes through the Stcard check and may be reset to
    ''' N. When unticking, the check is switched off.
    ''' </summary>
    Private Sub ChkAllItem_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkAllItem.CheckedChanged
        Dim currentRow As Integer = GridView.FocusedRowHandle
        If ChkAllItem.Checked = True Then
            GridView.MoveFirst()
            For i As Integer = 0 To GridView.RowCount - 1
                GridView.SetFocusedRowCellValue(GridView.Columns("Chktype"), "Y")
                GridView.MoveNext()
            Next
        Else
            mChkLoop = False
            GridView.MoveFirst()
            For i As Integer = 0 To GridView.RowCount - 1
                GridView.SetFocusedRowCellValue(GridView.Columns("Chktype"), "N")
                GridView.MoveNext()
            Next
            mChkLoop = True
        End If
        GridView.FocusedRowHandle = currentRow
    End Sub

    ''' <summary>
    ''' Moving focus off the row and back, then closing the editor, pushes the checkbox editor's
    ''' value into the cell. This makes CellValueChanged run as soon as the box is clicked.
    ''' </summary>
    Private Sub RpChktype_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RpChktype.CheckedChanged
        Dim currentRow As Integer = GridView.FocusedRowHandle
        GridView.MoveNext()
        GridView.FocusedRowHandle = currentRow
        GridView.CloseEditor()
    End Sub

    ''' <summary>
    ''' Runs on any Chktype change, ticked or unticked. A serial is kept only if CheckSN or
    ''' CheckSNreduce returns True for it. Otherwise the user sees mNotFoundMsg and the cell is set
    ''' back to N, with mChkLoop cleared so this reset does not re-enter the check.
    ''' </summary>
    Private Sub GridView_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridView.CellValueChanged
        If mChkLoop = True Then
            Dim cName As String = e.Column.Name
            If cName = "Chktype" Then
                If CheckSN(GridView.GetFocusedRowCellValue("SN")) = False And CheckSNreduce(GridView.GetFocusedRowCellValue("SN")) = False Then
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    mChkLoop = False
                    GridView.SetFocusedRowCellValue(GridView.Columns("Chktype"), "N")
                    mChkLoop = True
                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' Looks up the serial as an Inseries of document TxtDocno in Stcard. Returns True when the
    ''' first matching row has SNstatus Y and False when that status is anything else. Each call
    ''' replaces the shared myConn and myCmd with new objects.
    ''' </summary>
    Public Function CheckSN(ByVal Seekcode As String)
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

        Dim mSql As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mSql = "Select SNstatus From Stcard Where Inseries=" & ParamMark("pSN") & " And Refdoc=" & ParamMark("pRefdoc") & " "

            Dim mCmd = myCmd
            With mCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Parameters.Clear()
                Call AddParam(mCmd, "pSN", Seekcode)
                Call AddParam(mCmd, "pRefdoc", TxtDocno.Text)
                mySqldr = .ExecuteReader
            End With
            ' Only the first matching Stcard row decides the result.
            mySqldr.Read()

            If mySqldr.HasRows = True Then
                If mySqldr("SNstatus") = "Y" Then
                    Return True
                Else
                    Return False
                End If
            Else
                mySqldr.Close()
                myConn.Close()
            End If

        Catch ex As Exception
            MessageBox.Show(mNotFoundMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            mySqldr.Close()
            myConn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Returns True when Stcard has any row with this serial as Outseries and Refdoc equal to
    ''' TxtApreducedoc, and False when it has none. The shared connection objects are replaced on
    ''' each call, as in CheckSN.
    ''' </summary>
    Public Function CheckSNreduce(ByVal Seekcode As String)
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

        Dim mSql As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Selects whole rows, but only their existence is tested, through HasRows.
            mSql = "Select * From Stcard Where Outseries=" & ParamMark("pSN") & " And Refdoc=" & ParamMark("pRefdoc") & " "

            Dim mCmd = myCmd
            With mCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Parameters.Clear()
                Call AddParam(mCmd, "pSN", Seekcode)
                ' Unlike CheckSN, this check filters on TxtApreducedoc rather than TxtDocno.
                Call AddParam(mCmd, "pRefdoc", TxtApreducedoc.Text)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()

            If mySqldr.HasRows = True Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            MessageBox.Show(mNotFoundMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            mySqldr.Close()
            myConn.Close()
        End Try
    End Function
End Class
