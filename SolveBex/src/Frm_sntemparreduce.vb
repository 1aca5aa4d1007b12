' Lets the user pick which serial numbers belong to one item line, where TxtItem identifies the
' line, and writes the choice back into the shared table myDataset.Tables("mySN"). On load,
' SetLanguage applies translated captions and messages, and ShowSN fills the grid with that item's
' serials already in mySN, all ticked. The refresh button calls SeekStcardSN, which replaces the
' grid with saved ArreduceSN serials (ticked) plus SaleSN serials for the document in TxtDocno
' (unticked). OKData then syncs mySN with the ticked rows and hands the ticked count back through
' myFormParameterStrA. Each database step first builds myConn, myCmd and myAdapter for the
' provider chosen by myDatabasetype.
Imports System
Imports System.IO
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports MySql.data.MySqlClient
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors

Public Class Frm_sntemparreduce
    Inherits System.Windows.Forms.Form

    Private mCanopen As String = "Y"
    Private mCanadd As String = "Y"
    Private mCanedit As String = "Y"
    Private mCandelete As String = "Y"
    Private mCanprint As String = "Y"
    Private mCandesign As String = "Y"
    Private mFormtext As String = ""
    Private mChkrundoc As String = "N"
    Dim mChkLoop As Boolean = False

    ''' <summary>
    ''' These defaults are shown until SetLanguage replaces them from MSG lines in the language
    ''' file; mNotFoundMsg and mErrorMsg are used as prefixes to the exception text in the error
    ''' boxes.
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
    ''' Enter and Down move focus forward and Up moves it back by sending Tab or Shift+Tab
    ''' keystrokes. F2 runs OKData and then closes the form. F9 closes the form without saving.
    ''' </summary>
    Private Sub Frm_sntemparreduce_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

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
            Call OKData()
            Me.Close()
        End If
        If e.KeyCode = Keys.F9 Then
            Me.Close()
        End If
        ' In VB the comparison binds tighter than And, so this reads as Control held and key L
        ' pressed. It opens the language editor for this form unless myVersion is "SS".
        If e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim ShowLang As New Frm_language
                ShowLang.Location = New System.Drawing.Point(myScreenX, myScreenY)
                ShowLang.ShowDialog()
                ShowLang.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Marks the Enter character as handled, so that after KeyDown turns it into a Tab it does not
    ''' also reach the focused control as a character.
    ''' </summary>
    Private Sub Frm_sntemparreduce_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The language file is created and applied before mFormtext is read, so the stored title is
    ''' the translated one. ShowSN runs last and binds the grid.
    ''' </summary>
    Private Sub Frm_sntemparreduce_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        Call SetLanguage()
        mFormtext = Me.Text
        ChkAllItem.Checked = False
        Call ShowSN()
    End Sub

    Private Sub SetLanguage()
        ' The translation file sits in the Language folder under the program directory and is
        ' named after the form, for example Language\Frm_sntemparreduce.ns. If the file is absent,
        ' the designer texts stay.
        Dim myFileString As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If File.Exists(myFileString) = False Then
            Exit Sub
        End If
        Using objReader As StreamReader = File.OpenText(myFileString)
            Dim LineString As String
            Dim ArrStr() As String
            Dim ObjectType As String
            LineString = objReader.ReadLine
            While Not LineString Is Nothing
                ' Each line is split on commas. Field 0 is a type code that picks the helper, and
                ' the whole array is passed on so the helper can read the remaining fields.
                ArrStr = Split(LineString, ",")
                ObjectType = Trim(ArrStr(0))
                If ObjectType = "LAB" Or ObjectType = "BTN" Or ObjectType = "CHB" Or ObjectType = "TOT" Or ObjectType = "GRB" Or ObjectType = "TAB" Then
                    Call ShowLangText(Me, TabControl, ToolTip, ArrStr)
                End If
                If ObjectType = "RBT" Then
                    Call ShowLangRadio(Me, TabControl, ArrStr)
                End If
                If ObjectType = "CMB" Then
                    Call ShowLangCombo(Me, TabControl, ArrStr)
                End If
                If ObjectType = "FRM" Then
                    Call ShowLangForm(Me, ArrStr)
                End If
                If ObjectType = "TST" Or ObjectType = "TSP" Then
                    Call ShowLangToolStrip(Me, ArrStr)
                End If
                If ObjectType = "GRD" Then
                    Call ShowLangGrid(Me, GridView, ArrStr)
                End If
                ' For MSG lines, field 1 names which message to replace (ADD, EDT, DEL, WAN1,
                ' WAN2, DUP, NFD or ERR). Unknown keys are ignored.
                If ObjectType = "MSG" Then
                    If ArrStr(1) = "ADD" Then
                        mAddMsg = ShowLangMSG(ArrStr(1), ArrStr)
                    End If
                    If ArrStr(1) = "EDT" Then
                        mEditMsg = ShowLangMSG(ArrStr(1), ArrStr)
                    End If
                    If ArrStr(1) = "DEL" Then
                        mDeleteMsg = ShowLangMSG(ArrStr(1), ArrStr)
                    End If
                    If ArrStr(1) = "WAN1" Then
                        mWarningMsg1 = ShowLangMSG(ArrStr(1), ArrStr)
                    End If
                    If ArrStr(1) = "WAN2" Then
                        mWarningMsg2 = ShowLangMSG(ArrStr(1), ArrStr)
                    End If
                    If ArrStr(1) = "DUP" Then
                        mDupMsg = ShowLangMSG(ArrStr(1), ArrStr)
                    End If
                    If ArrStr(1) = "NFD" Then
                        mNotFoundMsg = ShowLangMSG(ArrStr(1), ArrStr)
                    End If
                    If ArrStr(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(ArrStr(1), ArrStr)
                    End If
                End If
                ' Reading stops at the first blank line as well as at end of file, because Trim of
                ' Nothing gives an empty string in VB.
                LineString = objReader.ReadLine
                If Trim(LineString).Length = 0 Then
                    Exit While
                End If
            End While
            objReader.Close()
        End Using
    End Sub

    ''' <summary>
    ''' This holds the table ShowSN binds to the grid. SeekStcardSN declares its own local ds, so
    ''' the table it binds is not stored here.
    ''' </summary>
    Private ds As DataSet
    Private da As SqlClient.SqlDataAdapter

    Private Function ParamName(ByVal mName As String) As String
        If myDatabasetype = 0 Then
            Return "?"
        Else
            Return "@" & mName
        End If
    End Function

    ''' <summary>
    ''' The ArreduceSN query is used only to give the grid table its columns, including the RowNo
    ''' and Chktype aliases. Rows are then built from mySN rather than from the database, and every
    ''' copied serial starts ticked ("Y").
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
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Dim mySql As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            ' The aliases add a RowNo column and a Chktype column. Their selected values are not
            ' used, because each added row sets both columns itself.
            mySql = "Select ArreduceSN.*,Item As RowNo,SN As Chktype From ArreduceSN Where Docno='XXXXBlankXXXX'"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New System.Data.OleDb.OleDbCommand(mySql, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New System.Data.SqlClient.SqlCommand(mySql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mySql, myConn)
            End Select
            ds = New DataSet
            myAdapter.Fill(ds, "ArreduceSN")
            Dim mCount As Integer = 0
            ' Only mySN rows whose Item equals TxtItem.Value are copied. For example, with mySN
            ' rows for items 1, 2, 1, an item of 1 copies indexes 0 and 2 and returns a count of
            ' 2.
            For I As Integer = 0 To myDataset.Tables("mySN").Rows.Count - 1
                If TxtItem.Value = myDataset.Tables("mySN").Rows(I).Item("Item") Then
                    Dim DtRowArreduceSN As DataRow
                    DtRowArreduceSN = ds.Tables("ArreduceSN").NewRow
                    ' RowNo records the row's index in mySN at load time.
                    DtRowArreduceSN.Item("RowNo") = I
                    DtRowArreduceSN.Item("Chktype") = "Y"
                    DtRowArreduceSN.Item("Item") = TxtItem.Value
                    DtRowArreduceSN.Item("SN") = myDataset.Tables("mySN").Rows(I).Item("SN")
                    Dim mLocation As String
                    ' The stored location code is turned into "code = description" for display. If
                    ' no Locationcode row matches, the cell is left empty. GetLocation later
                    ' strips the description off again.
                    mySql = "Select * From Locationcode Where Locationcode= " & ParamName("Locationcode") & "  "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySql
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue(ParamName("Locationcode"), "" & myDataset.Tables("mySN").Rows(I).Item("SNLocation"))
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    mLocation = ""
                    If mySqldr.HasRows = True Then
                        mLocation = mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes")
                    End If
                    mySqldr.Close()
                    DtRowArreduceSN.Item("SNLocation") = mLocation
                    ds.Tables("ArreduceSN").Rows.Add(DtRowArreduceSN)
                    mCount += 1
                End If
            Next
            GridControl.DataSource = ds.Tables("ArreduceSN")
            ' The caller reads the number of serials loaded from myFormParameterStrA.
            myFormParameterStrA = mCount
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mNotFoundMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
            Exit Sub
        End Try
    End Sub

    Private Sub BtnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOk.Click
        Call OKData()
    End Sub

    ''' <summary>
    ''' Makes three passes over the grid, each walking rows by moving the focus. First, unticked
    ''' serials are removed from mySN and the grid, and this item's serials no longer in the grid
    ''' are removed from mySN. Next, ticked serials missing from mySN are
    ''' added. Last, ticked rows are counted and returned in myFormParameterStrA.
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
        Dim mySql As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Pass one: the loop runs the original RowCount times, because VB evaluates the For
            ' bound once. An unticked row is removed only if this item has that serial in mySN;
            ' otherwise it is stepped over like a ticked row.
            GridView.MoveFirst()
            For J As Integer = 0 To GridView.RowCount - 1
                Dim mDeleted As Boolean = False
                If GridView.GetFocusedRowCellValue("Chktype") = "N" Then
                    ' Each unticked serial is matched against this item's mySN rows. The first
                    ' match is deleted and committed at once, so the row indexes in later searches
                    ' stay valid.
                    For I As Integer = 0 To myDataset.Tables("mySN").Rows.Count - 1
                        Dim mSN As String = GridView.GetFocusedRowCellValue("SN")
                        If myDataset.Tables("mySN").Rows(I).Item("Item") = TxtItem.Value And myDataset.Tables("mySN").Rows(I).Item("SN") = mSN Then
                            myDataset.Tables("mySN").Rows(I).Delete()
                            Dim mHandle As Integer = GridView.FocusedRowHandle
                            GridView.DeleteRow(mHandle)
                            ' The next row now has this handle.
                            GridView.FocusedRowHandle = mHandle
                            mDeleted = True
                            myDataset.Tables("mySN").AcceptChanges()
                            Exit For
                        End If
                    Next
                End If
                ' After a deletion the focus already sits on the next row, so moving on would skip
                ' it. For example, with A(N), B(Y), C(N), A is deleted and B takes its handle,
                ' then B is passed, then C is deleted.
                If Not mDeleted Then
                    GridView.MoveNext()
                End If
            Next
            For I As Integer = myDataset.Tables("mySN").Rows.Count - 1 To 0 Step -1
                If myDataset.Tables("mySN").Rows(I).Item("Item") = TxtItem.Value AndAlso Not GridHasSN(myDataset.Tables("mySN").Rows(I).Item("SN")) Then
                    myDataset.Tables("mySN").Rows(I).Delete()
                End If
            Next
            myDataset.Tables("mySN").AcceptChanges()
            Dim mChkdup As Integer = 0
            GridView.MoveFirst()
            For J As Integer = 0 To GridView.RowCount - 1
                ' Pass three adds each ticked, non-empty serial to mySN under this item. Rows with
                ' an empty SN are skipped entirely.
                If GridView.GetFocusedRowCellValue("SN") <> "" Then
                    If GridView.GetFocusedRowCellValue("Chktype") = "Y" Then
                        Dim DtRowArreduceSN As DataRow
                        If myDataset.Tables("mySN").Rows.Count > 0 Then
                            ' The duplicate check compares against every mySN row, whatever its
                            ' item. A serial already held by another item is therefore not added
                            ' again.
                            For K As Integer = 0 To myDataset.Tables("mySN").Rows.Count - 1
                                If GridView.GetFocusedRowCellValue("SN") = myDataset.Tables("mySN").Rows(K).Item("SN") Then
                                    mChkdup += 1
                                End If
                            Next
                            If mChkdup = 0 Then
                                DtRowArreduceSN = myDataset.Tables("mySN").NewRow
                                DtRowArreduceSN.Item("Item") = TxtItem.Value
                                DtRowArreduceSN.Item("SN") = GridView.GetFocusedRowCellValue("SN")
                                ' The grid shows "code = description", so GetLocation cuts it back
                                ' to the bare code before it is stored in mySN.
                                DtRowArreduceSN.Item("SNLocation") = GetLocation(GridView.GetFocusedRowCellValue("SNLocation"))
                                myDataset.Tables("mySN").Rows.Add(DtRowArreduceSN)
                            End If
                        Else
                            DtRowArreduceSN = myDataset.Tables("mySN").NewRow
                            DtRowArreduceSN.Item("Item") = TxtItem.Value
                            DtRowArreduceSN.Item("SN") = GridView.GetFocusedRowCellValue("SN")
                            DtRowArreduceSN.Item("SNLocation") = GetLocation(GridView.GetFocusedRowCellValue("SNLocation"))
                            myDataset.Tables("mySN").Rows.Add(DtRowArreduceSN)
                        End If
                    End If
                    ' The counter is reset for each non-empty row, so each serial's check starts
                    ' from zero.
                    mChkdup = 0
                End If
                GridView.MoveNext()
            Next

            ' Pass four counts the ticked rows left in the grid. The count goes into TxtQuan and
            ' is returned to the caller through myFormParameterStrA.
            Dim mCount As Integer = 0
            GridView.MoveFirst()
            For J As Integer = 0 To GridView.RowCount - 1
                If GridView.GetFocusedRowCellValue("Chktype") = "Y" Then
                    mCount += 1
                End If
                GridView.MoveNext()
            Next

            TxtQuan.Value = mCount
            myFormParameterStrA = TxtQuan.Value
            myConn.Close()
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(mNotFoundMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Both sides are concatenated with "" so that Nothing or DBNull compare as an empty string.
    ''' Row handles 0 to RowCount-1 are scanned in order, and the first match returns True.
    ''' </summary>
    Private Function GridHasSN(ByVal mSN As Object) As Boolean
        For J As Integer = 0 To GridView.RowCount - 1
            If "" & GridView.GetRowCellValue(J, "SN") = "" & mSN Then
                Return True
            End If
        Next
        Return False
    End Function

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The search runs only when a document number has been typed. The same text is then used for
    ''' both the ArreduceSN and SaleSN lookups.
    ''' </summary>
    Private Sub BtnRefreshLocationseek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefreshLocationseek.Click
        If Trim(TxtDocno.Text).Length > 0 Then
            Call SeekStcardSN(TxtDocno.Text)
        End If
    End Sub

    ''' <summary>
    ''' Replaces the grid contents with a new table. Serials already saved in ArreduceSN for this
    ''' item and document come first, ticked. SaleSN serials for SeekCode and this item follow,
    ''' unticked, and the same serial can appear in both parts. Both lookups share one open
    ''' connection, and each location is expanded to "code = description".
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
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select
        Dim mySql As String = ""
        Dim ds, ds1 As DataSet
        Dim drOLE As OleDbDataReader
        Dim drSQL As SqlDataReader
        Dim drMySQL As MySqlDataReader
        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Aliasing SN as Chktype gives the table a Chktype column whose values are then
            ' overwritten with "Y". TxtItem.Value is written straight into the text, and only
            ' Docno is a parameter.
            mySql = "Select ArreduceSN.*,SN As Chktype  From ArreduceSN Where Item=" & TxtItem.Value & " "
            mySql &= " And Docno =" & ParamName("Docno") & " "
            mySql &= " Order By SN "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New System.Data.OleDb.OleDbCommand(mySql, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New System.Data.SqlClient.SqlCommand(mySql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mySql, myConn)
            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue(ParamName("Docno"), TxtDocno.Text)
            ds = New DataSet
            myAdapter.Fill(ds, "ArreduceSN")

            ' Each location lookup reuses myCmd, clearing its parameters first so that only the
            ' current code is bound.
            For I As Integer = 0 To ds.Tables("ArreduceSN").Rows.Count - 1
                ds.Tables("ArreduceSN").Rows(I).Item("Chktype") = "Y"
                Dim mLocation As String
                mySql = "Select * From Locationcode Where Locationcode= " & ParamName("Locationcode") & "  "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySql
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue(ParamName("Locationcode"), "" & ds.Tables("ArreduceSN").Rows(I).Item("SNLocation"))
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                mLocation = ""
                If mySqldr.HasRows = True Then
                    mLocation = mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes")
                End If
                mySqldr.Close()
                ds.Tables("ArreduceSN").Rows(I).Item("SNLocation") = mLocation
            Next

            ' The Docno parameter is added after the SQL is built, so the single placeholder lines
            ' up for OleDb too.
            mySql = "Select * From SaleSN Where Docno=" & ParamName("Docno") & " And  Item=" & TxtItem.Value & " "
            mySql &= " Order By SN "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New System.Data.OleDb.OleDbCommand(mySql, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New System.Data.SqlClient.SqlCommand(mySql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mySql, myConn)
            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue(ParamName("Docno"), SeekCode)
            ds1 = New DataSet
            myAdapter.Fill(ds1, "SaleSN")

            ' These rows go into the same table as the saved serials and start unticked, so the
            ' user must tick them for OKData to keep them.
            For I As Integer = 0 To ds1.Tables("SaleSN").Rows.Count - 1
                Dim DtRowArreduceSN As DataRow
                DtRowArreduceSN = ds.Tables("ArreduceSN").NewRow
                DtRowArreduceSN.Item("Chktype") = "N"
                DtRowArreduceSN.Item("Item") = TxtItem.Value
                DtRowArreduceSN.Item("SN") = ds1.Tables("SaleSN").Rows(I).Item("SN")
                mySql = "Select * From Locationcode Where Locationcode= " & ParamName("Locationcode") & "  "
                Dim mLocation As String
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySql
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue(ParamName("Locationcode"), "" & ds1.Tables("SaleSN").Rows(I).Item("SNLocation"))
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                mLocation = ""
                If mySqldr.HasRows = True Then
                    mLocation = mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes")
                End If
                mySqldr.Close()
                DtRowArreduceSN.Item("SNLocation") = mLocation
                ds.Tables("ArreduceSN").Rows.Add(DtRowArreduceSN)
            Next
            '============================================================
            GridControl.DataSource = ds.Tables("ArreduceSN")

            Dim mCountNoChk As Integer = 0
            GridView.MoveFirst()
            For J As Integer = 0 To GridView.RowCount - 1
                If GridView.GetFocusedRowCellValue("Chktype") = "N" Then
                    mCountNoChk += 1
                End If
                GridView.MoveNext()
            Next

            GridView.MoveFirst()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Finally
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Returns the text before the leftmost "=" found in positions 1 to Length-1, minus the one
    ''' character just before it. It therefore expects the "code = description" form. For "A01 =
    ''' Shelf", "=" is at position 5, so the result is Mid(s, 1, 3) = "A01". With no "=", the result
    ''' is an empty string.
    ''' </summary>
    Function GetLocation(ByVal mLocation As String) As Object
        Dim i As Integer = 0
        Dim mMyLocation As String = ""
        For i = mLocation.Length - 1 To 1 Step -1
            If Mid(mLocation, i, 1) = "=" Then
                mMyLocation = Mid(mLocation, 1, i - 2)
            End If
        Next
        GetLocation = mMyLocation
    End Function

    ''' <summary>
    ''' Sets Chktype on every row to "Y" or "N" by walking the focus through the grid, then puts the
    ''' focus back on the row the user was on.
    ''' </summary>
    Private Sub ChkAllItem_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkAllItem.CheckedChanged
        Dim BackupRowHandle As Integer = GridView.FocusedRowHandle
        If ChkAllItem.Checked Then
            GridView.MoveFirst()
            For I As Integer = 0 To GridView.RowCount - 1
                GridView.SetFocusedRowCellValue(GridView.Columns("Chktype"), "Y")
                GridView.MoveNext()
            Next
        Else
            GridView.MoveFirst()
            For I As Integer = 0 To GridView.RowCount - 1
                GridView.SetFocusedRowCellValue(GridView.Columns("Chktype"), "N")
                GridView.MoveNext()
            Next
        End If
        GridView.FocusedRowHandle = BackupRowHandle
    End Sub

    ''' <summary>
    ''' Moving the focus away and back makes the grid take the checkbox's new value into the row.
    ''' Closing the editor then ends the edit, so the tick shows at once and pass one of OKData
    ''' reads it.
    ''' </summary>
    Private Sub RpChktype_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RpChktype.CheckedChanged
        Dim BackupRowHandle As Integer = GridView.FocusedRowHandle
        GridView.MoveNext()
        GridView.FocusedRowHandle = BackupRowHandle
        GridView.CloseEditor()
    End Sub

End Class
