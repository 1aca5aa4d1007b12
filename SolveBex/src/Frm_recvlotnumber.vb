' Lets the user edit the lot numbers of one received item and hands the result back to the calling
' form through the shared myDsRecvLot table and myFormParameterStrA/B/C. On load it fills the
' location picker and copies that item's rows from myDsRecvLot into a local grid. Lots come in by
' barcode entry or as blank rows, and every edit recomputes the row and the totals. On OK the grid
' is checked for blank lot numbers, for duplicates within the grid and for lots that Stcard
' already holds under another Refdoc. myDsRecvLot is then rebuilt. All database work goes through
' the shared myConn, myCmd, mySqldr and myAdapter, which each method recreates for the provider
' chosen by myDatabasetype.
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports MySql.Data
Public Class Frm_recvlotnumber
    Dim mCanopen As String = "Y"
    Dim mCanadd As String = "Y"
    Dim mCanedit As String = "Y"
    Dim mCandelete As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"
    Dim mFormtext As String = ""
    Dim mChkrundoc As String = "N"
    ''' <summary>
    ''' Gate for GridView_CellValueChanged, which acts only while this is True. Calcamount, AddLotno
    ''' and BtnAddItem set it False while they write cells themselves, so their own writes do not
    ''' start duplicate scans or a nested recalculation. If BtnAddItem fails, it stays False until
    ''' Calcamount or AddLotno sets it back.
    ''' </summary>
    Dim mChkLoop As Boolean = False
    ''' <summary>
    ''' Default message texts. SetLanguage replaces each one when the language file has a MSG line
    ''' with the matching key (ADD, EDT, DEL, WAN1, WAN2, DUP, NFD, ERR).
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
    ''' Rebuilt by ShowLotno, ChkDupLotno and OKData. The grid keeps the table object it was bound
    ''' to in ShowLotno, so a later reassignment of ds does not change what the grid shows.
    ''' </summary>
    Dim ds As DataSet
    Dim da As SqlDataAdapter

    Private Function SqlParam(ByVal mName As String) As String
        If myDatabasetype = 0 Then Return "?"
        Return "@" & mName
    End Function

    ''' <summary>
    ''' These shortcuts reach the form only while KeyPreview is True, and the grid's focus handlers
    ''' switch that. Enter and Down act as Tab, Up as Shift+Tab, F2 as OK, F9 closes, and Ctrl+L
    ''' opens the language editor.
    ''' </summary>
    Private Sub Frm_recvlotnumber_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Return Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F2 Then
            ' F2 runs the blank and duplicate checks in BtnOk_Click before saving.
            BtnOk_Click(BtnOk, EventArgs.Empty)
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf e.Control And e.KeyCode = Keys.L Then
            ' The language editor is skipped when myVersion is "SS". The form name travels in
            ' myFormParameterStrA, and the previous value is put back afterwards because the same
            ' variable carries this form's result.
            If myVersion <> "SS" Then
                Dim mKeepA As String = myFormParameterStrA
                myFormParameterStrA = Me.Name
                Dim language As New Frm_language
                language.Location = New Point(myScreenX, myScreenY)
                language.ShowDialog()
                language.Dispose()
                myFormParameterStrA = mKeepA
            End If
        End If
    End Sub

    Private Sub Frm_recvlotnumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Drops the Enter character after KeyDown has turned it into a Tab, so it does not also
        ' reach the focused control.
        If e.KeyChar = Chr(13) Then e.Handled = True
    End Sub

    ''' <summary>
    ''' The language file is created and applied before any data is shown. The return values are
    ''' then preset: myFormParameterStrA to the incoming quantity and B and C to zero. Closing the
    ''' window without OK or Exit therefore returns the starting quantity with zero totals.
    ''' </summary>
    Private Sub Frm_recvlotnumber_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        SetLanguage()
        myFormParameterStrA = TxtQuan.Value
        myFormParameterStrB = 0
        myFormParameterStrC = 0

        mFormtext = Me.Text


        ClearText()
        ShowLotno()
    End Sub

    Private Sub ClearText()
        TxtBarcode.Text = ""
    End Sub

    Private Sub SetLanguage()
        ' The file is Language\<form name>.ns under the startup folder. When it is missing, the
        ' built-in texts and messages stay as they are.
        Dim mSetLang As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not System.IO.File.Exists(mSetLang) Then
            Exit Sub
        End If

        Using sr As System.IO.StreamReader = System.IO.File.OpenText(mSetLang)
            Dim sLine As String = sr.ReadLine
            Dim sSplit() As String

            ' Each line is split on commas, and the trimmed first field picks the handler. Reading
            ' stops at end of file or at the first blank line, because VB's Trim turns Nothing
            ' into an empty string. Any lines after a blank line are ignored.
            Do Until sLine Is Nothing
                sSplit = Split(sLine, ",")
                Select Case Trim(sSplit(0))
                    Case "LAB", "BTN", "CHB", "TOT", "GRB", "TAB"
                        ShowLangText(Me, TabControl, ToolTip, sSplit)
                    Case "RBT"
                        ShowLangRadio(Me, TabControl, sSplit)
                    Case "CMB"
                        ShowLangCombo(Me, TabControl, sSplit)
                    Case "FRM"
                        ShowLangForm(Me, sSplit)
                    Case "TST", "TSP"
                        ShowLangToolStrip(Me, sSplit)
                    Case "GRD"
                        ShowLangGrid(Me, GridView, sSplit)
                    Case "MSG"
                        ' For MSG lines the second field names which message field to replace, and
                        ' a key that matches none of these is ignored.
                        If sSplit(1) = "ADD" Then mAddMsg = ShowLangMSG(sSplit(1), sSplit)
                        If sSplit(1) = "EDT" Then mEditMsg = ShowLangMSG(sSplit(1), sSplit)
                        If sSplit(1) = "DEL" Then mDeleteMsg = ShowLangMSG(sSplit(1), sSplit)
                        If sSplit(1) = "WAN1" Then mWarningMsg1 = ShowLangMSG(sSplit(1), sSplit)
                        If sSplit(1) = "WAN2" Then mWarningMsg2 = ShowLangMSG(sSplit(1), sSplit)
                        If sSplit(1) = "DUP" Then mDupMsg = ShowLangMSG(sSplit(1), sSplit)
                        If sSplit(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(sSplit(1), sSplit)
                        If sSplit(1) = "ERR" Then mErrorMsg = ShowLangMSG(sSplit(1), sSplit)
                End Select

                sLine = sr.ReadLine()
                If Trim(sLine).Length = 0 Then Exit Do
            Loop
            sr.Close()
        End Using
    End Sub

    Private Sub ShowLotno()
        ' Provider classes by myDatabasetype: 0 is OleDb, 1 is SQL Server and 2 is MySQL. The same
        ' switch opens every database method in this form.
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
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mySql = "Select * From Locationcode Order by Locationcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            RpLotlocation.Items.Clear()
            Do While (mySqldr.Read())
                ' Each picker entry reads "code = description". OKData later keeps only the part
                ' before "=".
                RpLotlocation.Items.Add(mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes"))
            Loop
            mySqldr.Close()
            ' Edition "E" replaces the whole list with the single current branch location.
            If myEdition = "E" Then
                RpLotlocation.Items.Clear()
                RpLotlocation.Items.Add(myLocationcode & " = " & myBranchName)
            End If

            ' This query loads the Recvlotno column layout into ds, so NewRow below gets the
            ' table's columns. Only rows whose Docno equals that literal come back with it.
            mySql = "Select * From Recvlotno Where Docno='XXXXBlankXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySql, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mySql, myConn)
            End Select
            ds = New DataSet
            myAdapter.Fill(ds, "Recvlotno")

            Dim nx As Integer = 0
            Dim mysumamt As Decimal = 0
            ' Copies only the rows of myDsRecvLot whose Item equals TxtItem. myDsRecvLot stores a
            ' bare location code, so each row looks its code up again to show "code =
            ' description". An unknown code shows an empty location.
            For n As Integer = 0 To myDsRecvLot.Tables("Recvlotno").Rows.Count - 1
                If TxtItem.Value = myDsRecvLot.Tables("Recvlotno").Rows(n)("Item") Then
                    Dim mynewRow As DataRow
                    ' DataSet table names are matched without regard to case when only one table
                    ' fits, so "RecvLotno" finds the table filled as "Recvlotno".
                    mynewRow = ds.Tables("RecvLotno").NewRow
                    mynewRow("Item") = TxtItem.Value
                    mynewRow("Stcode") = TxtStcode.Text
                    mynewRow("Lotno") = myDsRecvLot.Tables("Recvlotno").Rows(n)("Lotno")
                    mySql = "Select * From Locationcode Where Locationcode= " & SqlParam("Locationcode") & "  "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySql
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Locationcode", myDsRecvLot.Tables("Recvlotno").Rows(n)("Lotlocation").ToString)
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    Dim mycode As String = ""
                    If mySqldr.HasRows = True Then mycode = mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes")
                    mySqldr.Close()

                    mynewRow("Lotlocation") = mycode
                    mynewRow("Lotquan") = myDsRecvLot.Tables("Recvlotno").Rows(n)("Lotquan")
                    mynewRow("Lotcost") = myDsRecvLot.Tables("Recvlotno").Rows(n)("Lotcost")
                    mynewRow("Lotsumcost") = myDsRecvLot.Tables("Recvlotno").Rows(n)("Lotsumcost")
                    mynewRow("Lotreducemoney") = myDsRecvLot.Tables("Recvlotno").Rows(n)("Lotreducemoney")
                    mynewRow("Lotamountcost") = myDsRecvLot.Tables("Recvlotno").Rows(n)("Lotamountcost")
                    mynewRow("Expdate") = myDsRecvLot.Tables("Recvlotno").Rows(n)("Expdate")
                    ds.Tables("RecvLotno").Rows.Add(mynewRow)
                    nx = nx + 1
                End If
            Next n
            GridControl.DataSource = ds.Tables("Recvlotno")

            '///คำนวณยอดรวม 
            Calcamount()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mNotFoundMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when Stcard has any row with this Stcode whose Inseries equals the lot and
    ''' whose Refdoc differs from LbRefdoc, so a lot already booked under another document counts as
    ''' a duplicate. A blank lot returns False without a query. On an exception the message is shown
    ''' and no value is returned, so callers get Nothing, and their "= True" tests treat that as not
    ''' a duplicate.
    ''' </summary>
    Public Function ChkDupLotno(ByVal mStcode As String, ByVal mLotno As String)
        Dim mySql As String = ""
        Dim bolDup As Boolean = False
        Dim n As Integer
        If Trim(mLotno).Length = 0 Then Return bolDup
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
            mySql = "Select * From Stcard Where Stcode=" & SqlParam("Stcode") & " And Inseries =" & SqlParam("Inseries") & " And Refdoc <> " & SqlParam("Refdoc") & " "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySql, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mySql, myConn)
            End Select
            ' Added in the same order as the markers in the SQL (Stcode, Inseries, Refdoc), which
            ' OleDb's positional binding needs.
            myAdapter.SelectCommand.Parameters.AddWithValue("@Stcode", mStcode)
            myAdapter.SelectCommand.Parameters.AddWithValue("@Inseries", mLotno)
            myAdapter.SelectCommand.Parameters.AddWithValue("@Refdoc", LbRefdoc.Text)
            ds = New DataSet
            myAdapter.Fill(ds, "Stcard")

            n = 0
            If ds.Tables("Stcard").Rows.Count > 0 Then
                n = n + 1
            End If

            If n > 0 Then bolDup = True
            myConn.Close()
            Return bolDup
        Catch ex As Exception
            MessageBox.Show(mNotFoundMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Counts grid rows whose Lotno equals mLotno. The row being checked is itself in the grid, so
    ''' only two or more matches mean a duplicate. For example, with lots L1, L2 and L1, checking L1
    ''' gives n = 2 and returns True. A blank lot always returns False.
    ''' </summary>
    Public Function ChkDupGrid(ByVal mLotno As String)
        Dim bolDup As Boolean = False
        Dim n As Integer
        If Trim(mLotno).Length = 0 Then Return bolDup
        n = 0
        For i As Integer = 0 To GridView.RowCount - 1
            If GridView.GetRowCellValue(i, GridView.Columns("Lotno")) = mLotno Then
                n = n + 1
            End If
        Next i
        If n >= 2 Then bolDup = True
        Return bolDup
    End Function

    ''' <summary>
    ''' Three passes, each from the first row, walking with MoveNext so that GetFocusedRowCellValue
    ''' reads each row in turn. The passes check for blank lot numbers, then duplicates inside the
    ''' grid, then duplicates in Stcard. The first failure shows a message, leaves focus on that row
    ''' and stops without saving. An empty grid is refused with the blank-lot message.
    ''' </summary>
    Private Sub BtnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOk.Click
        If GridView.RowCount = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim bolkey As Boolean = False
        Dim b As Integer = 0
        GridView.MoveFirst()
        For n As Integer = 0 To GridView.RowCount - 1
            b = GridView.FocusedRowHandle
            If Trim(GridView.GetFocusedRowCellValue("Lotno")).Length = 0 Then
                bolkey = True
                MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                GridView.FocusedRowHandle = b
                Exit Sub
            End If
            GridView.MoveNext()
        Next n

        GridView.MoveFirst()
        For n As Integer = 0 To GridView.RowCount - 1
            b = GridView.FocusedRowHandle
            If ChkDupGrid(GridView.GetFocusedRowCellValue("Lotno")) = True Then
                bolkey = True
                MessageBox.Show(GridView.GetFocusedRowCellValue("Lotno") & " " & mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                GridView.FocusedRowHandle = b
                Exit Sub
            End If
            GridView.MoveNext()
        Next n

        '///check db same lotno for different refdoc
        GridView.MoveFirst()
        ' Runs one Stcard query per grid row, and each query opens its own connection in
        ' ChkDupLotno.
        For n As Integer = 0 To GridView.RowCount - 1
            b = GridView.FocusedRowHandle
            If ChkDupLotno(TxtStcode.Text, GridView.GetFocusedRowCellValue("Lotno")) = True Then
                bolkey = True
                MessageBox.Show(GridView.GetFocusedRowCellValue("Lotno") & " " & mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                GridView.FocusedRowHandle = b
                Exit Sub
            End If
            GridView.MoveNext()
        Next n

        If bolkey = False Then
            GridView.MoveFirst()
            OKData()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the shared myDsRecvLot. Rows of other items are copied out to the local ds with
    ''' their location cut to the code. myDsRecvLot is then cleared, and those rows are copied back.
    ''' Finally every grid row with a non-blank Lotno is appended, stamped with TxtItem and
    ''' TxtStcode. The net effect is that this item's lots are replaced by the grid contents and
    ''' moved to the end of the table, while other items are kept.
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
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Dim mys As Integer = 0

            mySql = "Select * From Recvlotno Where Docno='XXXXBlankXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySql, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mySql, myConn)
            End Select
            ds = New DataSet
            myAdapter.Fill(ds, "Recvlotno")

            For n As Integer = 0 To myDsRecvLot.Tables("Recvlotno").Rows.Count - 1
                If TxtItem.Value <> myDsRecvLot.Tables("Recvlotno").Rows(n)("Item") Then
                    Dim mynewRow As DataRow
                    mynewRow = ds.Tables("Recvlotno").NewRow
                    mynewRow("Item") = myDsRecvLot.Tables("Recvlotno").Rows(n)("Item")
                    mynewRow("Stcode") = myDsRecvLot.Tables("Recvlotno").Rows(n)("Stcode")
                    mynewRow("Lotno") = myDsRecvLot.Tables("Recvlotno").Rows(n)("Lotno")
                    ' Keeps the text before "=", trimmed, so "A01 = Store" becomes "A01" and a
                    ' bare "A01" stays as it is.
                    mynewRow("Lotlocation") = Trim(myDsRecvLot.Tables("Recvlotno").Rows(n)("Lotlocation").ToString.Split("=")(0))
                    mynewRow("Lotquan") = myDsRecvLot.Tables("Recvlotno").Rows(n)("Lotquan")
                    mynewRow("Lotcost") = myDsRecvLot.Tables("Recvlotno").Rows(n)("Lotcost")
                    mynewRow("Lotsumcost") = myDsRecvLot.Tables("Recvlotno").Rows(n)("Lotsumcost")
                    mynewRow("Lotreducemoney") = myDsRecvLot.Tables("Recvlotno").Rows(n)("Lotreducemoney")
                    mynewRow("Lotamountcost") = myDsRecvLot.Tables("Recvlotno").Rows(n)("Lotamountcost")
                    mynewRow("Expdate") = myDsRecvLot.Tables("Recvlotno").Rows(n)("Expdate")
                    ds.Tables("Recvlotno").Rows.Add(mynewRow)
                End If
            Next n
            ' Clear empties the rows but keeps the table and its columns, so NewRow still works
            ' below.
            myDsRecvLot.Clear()

            If ds.Tables("Recvlotno").Rows.Count > 0 Then
                For n As Integer = 0 To ds.Tables("Recvlotno").Rows.Count - 1
                    If TxtItem.Value <> ds.Tables("Recvlotno").Rows(n)("Item") Then
                        Dim mynewRow As DataRow
                        mynewRow = myDsRecvLot.Tables("Recvlotno").NewRow
                        mynewRow("Item") = ds.Tables("Recvlotno").Rows(n)("Item")
                        mynewRow("Stcode") = ds.Tables("Recvlotno").Rows(n)("Stcode")
                        mynewRow("Lotno") = ds.Tables("Recvlotno").Rows(n)("Lotno")
                        mynewRow("Lotlocation") = Trim(ds.Tables("Recvlotno").Rows(n)("Lotlocation").ToString.Split("=")(0))
                        mynewRow("Lotquan") = ds.Tables("Recvlotno").Rows(n)("Lotquan")
                        mynewRow("Lotcost") = ds.Tables("Recvlotno").Rows(n)("Lotcost")
                        mynewRow("Lotsumcost") = ds.Tables("Recvlotno").Rows(n)("Lotsumcost")
                        mynewRow("Lotreducemoney") = ds.Tables("Recvlotno").Rows(n)("Lotreducemoney")
                        mynewRow("Lotamountcost") = ds.Tables("Recvlotno").Rows(n)("Lotamountcost")
                        mynewRow("Expdate") = ds.Tables("Recvlotno").Rows(n)("Expdate")
                        myDsRecvLot.Tables("Recvlotno").Rows.Add(mynewRow)
                    End If
                Next n

                For n As Integer = 0 To GridView.RowCount - 1
                    If Trim(GridView.GetRowCellValue(n, GridView.Columns("Lotno"))).Length > 0 Then
                        Dim mynewRow As DataRow
                        mynewRow = myDsRecvLot.Tables("Recvlotno").NewRow
                        mynewRow("Item") = TxtItem.Value
                        mynewRow("Stcode") = TxtStcode.Text
                        mynewRow("Lotno") = GridView.GetRowCellValue(n, GridView.Columns("Lotno"))
                        mynewRow("Lotlocation") = Trim(GridView.GetRowCellValue(n, GridView.Columns("Lotlocation")).ToString.Split("=")(0))
                        mynewRow("Lotquan") = GridView.GetRowCellValue(n, GridView.Columns("Lotquan"))
                        mynewRow("Lotcost") = GridView.GetRowCellValue(n, GridView.Columns("Lotcost"))
                        mynewRow("Lotsumcost") = GridView.GetRowCellValue(n, GridView.Columns("Lotsumcost"))
                        mynewRow("Lotreducemoney") = GridView.GetRowCellValue(n, GridView.Columns("Lotreducemoney"))
                        mynewRow("Lotamountcost") = GridView.GetRowCellValue(n, GridView.Columns("Lotamountcost"))
                        mynewRow("Expdate") = GridView.GetRowCellValue(n, GridView.Columns("Expdate"))
                        myDsRecvLot.Tables("Recvlotno").Rows.Add(mynewRow)
                    End If
                Next n
            Else
                ' With no other items to keep, only the grid rows are written.
                For n As Integer = 0 To GridView.RowCount - 1
                    If Trim(GridView.GetRowCellValue(n, GridView.Columns("Lotno"))).Length > 0 Then
                        Dim mynewRow As DataRow
                        mynewRow = myDsRecvLot.Tables("Recvlotno").NewRow
                        mynewRow("Item") = TxtItem.Value
                        mynewRow("Stcode") = TxtStcode.Text
                        mynewRow("Lotno") = GridView.GetRowCellValue(n, GridView.Columns("Lotno"))
                        mynewRow("Lotlocation") = Trim(GridView.GetRowCellValue(n, GridView.Columns("Lotlocation")).ToString.Split("=")(0))
                        mynewRow("Lotquan") = GridView.GetRowCellValue(n, GridView.Columns("Lotquan"))
                        mynewRow("Lotcost") = GridView.GetRowCellValue(n, GridView.Columns("Lotcost"))
                        mynewRow("Lotsumcost") = GridView.GetRowCellValue(n, GridView.Columns("Lotsumcost"))
                        mynewRow("Lotreducemoney") = GridView.GetRowCellValue(n, GridView.Columns("Lotreducemoney"))
                        mynewRow("Lotamountcost") = GridView.GetRowCellValue(n, GridView.Columns("Lotamountcost"))
                        mynewRow("Expdate") = GridView.GetRowCellValue(n, GridView.Columns("Expdate"))
                        myDsRecvLot.Tables("Recvlotno").Rows.Add(mynewRow)
                    End If
                Next n
            End If
            ' Return values for the caller: A is the total quantity, B is the total lot amount and
            ' C is the total reduce money.
            myFormParameterStrA = TxtQuan.Value
            myFormParameterStrB = TxtTotallotamount.Value
            myFormParameterStrC = TxtTotallotlotreducemoney.Value
            Me.Close()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mNotFoundMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try

    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Exit returns all three values as zero, unlike closing the window, which leaves A at the
        ' starting quantity.
        myFormParameterStrA = 0
        myFormParameterStrB = 0
        myFormParameterStrC = 0
        Me.Close()
    End Sub

    ''' <summary>
    ''' Adds a row with a blank lot number at the item's default location. That location is
    ''' Stcodemain.Locationmain, replaced by myLocationcode when the latter is not blank, and shown
    ''' as "code = description", or empty if not found. Unlike AddLotno it sets no Stcode cell, but
    ''' OKData stamps Stcode from TxtStcode anyway.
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
        Dim mySql As String = ""
        Try

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mChkLoop = False

            Dim mLocationcode As String = ""
            mySql = "Select * From Stcodemain Where Stcode = " & SqlParam("Stcode") & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Stcode", TxtStcode.Text)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then mLocationcode = mySqldr.Item("Locationmain")
            mySqldr.Close()
            If Trim(myLocationcode).Length <> 0 Then mLocationcode = myLocationcode

            Dim mLocate As String
            mySql = "Select * From Locationcode Where Locationcode= " & SqlParam("Locationcode") & "  "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Locationcode", mLocationcode)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            mLocate = ""
            If mySqldr.HasRows = True Then mLocate = mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes")
            mySqldr.Close()

            With GridView
                .MoveLast()
                ' The second AddNewRow moves focus off the filled new row, and DeleteRow then
                ' removes the empty row just started, leaving only the filled one.
                .AddNewRow()
                .SetFocusedRowCellValue(GridView.Columns("Item"), TxtItem.Value)
                .SetFocusedRowCellValue(GridView.Columns("Lotno"), "")
                .SetFocusedRowCellValue(GridView.Columns("Lotlocation"), mLocate)
                ' New lots start with quantity 1 and zero money, so only TxtQuan needs refreshing
                ' here.
                .SetFocusedRowCellValue(GridView.Columns("Lotquan"), 1)
                .SetFocusedRowCellValue(GridView.Columns("Lotcost"), 0.0)
                .SetFocusedRowCellValue(GridView.Columns("Lotsumcost"), 0.0)
                .SetFocusedRowCellValue(GridView.Columns("Lotreducemoney"), 0.0)
                .SetFocusedRowCellValue(GridView.Columns("Lotamountcost"), 0.0)
                .SetFocusedRowCellValue(GridView.Columns("Expdate"), "")
                .AddNewRow()
                .DeleteRow(.FocusedRowHandle)
            End With

            ' The Lotquan summary is the quantity sum over all rows.
            GridView.UpdateTotalSummary()
            TxtQuan.Value = Lotquan.SummaryItem.SummaryValue

            mChkLoop = True
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mNotFoundMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the focused row. Calcamount then recomputes whichever row is focused afterwards and
    ''' refreshes all totals.
    ''' </summary>
    Private Sub BtnRemoveItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRemoveItem.Click
        Dim n As Integer = 0
        Dim i As Integer = GridView.FocusedRowHandle
        Dim mLotno As String = GridView.GetFocusedRowCellValue("Lotno")
        Dim mChk As Integer = 0
        Dim b As Integer = 0
        GridView.DeleteRow(i)

        Calcamount()

    End Sub

    ''' <summary>
    ''' While the grid has focus, Enter and the arrow keys go to the grid's editors instead of being
    ''' turned into Tab by the form.
    ''' </summary>
    Private Sub GridView_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.GotFocus
        Me.KeyPreview = False
    End Sub

    Private Sub GridView_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.LostFocus
        Me.KeyPreview = True
    End Sub

    Private Sub TxtBarcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtBarcode.KeyDown
        ' Enter or Tab adds the typed or scanned lot. Focus returns to the box either way, ready
        ' for the next scan.
        If e.KeyCode = Keys.Return Or e.KeyCode = Keys.Tab Then
            AddLotno()
        End If
        TxtBarcode.Focus()
    End Sub

    ''' <summary>
    ''' Adds the barcode text as a new lot with the item's default location and, when
    ''' Stcodemain.Expdate is above zero, an expiry date. It then runs the same two duplicate scans
    ''' as GridView_CellValueChanged and refreshes the quantity and amount totals. A blank barcode
    ''' does nothing.
    ''' </summary>
    Private Sub AddLotno()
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
        Dim mySql As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Dim mLocationcode As String = ""
            Dim mExpdate As Integer = 0
            mySql = "Select * From Stcodemain Where Stcode = " & SqlParam("Stcode") & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Stcode", TxtStcode.Text)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mLocationcode = mySqldr.Item("Locationmain")
                mExpdate = mySqldr.Item("Expdate")
            End If
            mySqldr.Close()

            If Trim(myLocationcode).Length <> 0 Then mLocationcode = myLocationcode
            Dim mLocate As String
            mySql = "Select * From Locationcode Where Locationcode= " & SqlParam("Locationcode") & "  "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Locationcode", mLocationcode)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            mLocate = ""
            If mySqldr.HasRows = True Then mLocate = mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes")
            mySqldr.Close()

            '///add row
            With GridView
                .AddNewRow()
                .SetFocusedRowCellValue(GridView.Columns("Item"), TxtItem.Value)
                .SetFocusedRowCellValue(GridView.Columns("Stcode"), TxtStcode.Text)
                .SetFocusedRowCellValue(GridView.Columns("Lotno"), TxtBarcode.Text)
                .SetFocusedRowCellValue(GridView.Columns("Lotlocation"), mLocate)
                .SetFocusedRowCellValue(GridView.Columns("Lotquan"), 1)
                .SetFocusedRowCellValue(GridView.Columns("Lotcost"), 0.0)
                .SetFocusedRowCellValue(GridView.Columns("Lotsumcost"), 0.0)
                .SetFocusedRowCellValue(GridView.Columns("Lotreducemoney"), 0.0)
                .SetFocusedRowCellValue(GridView.Columns("Lotamountcost"), 0.0)

                '///expdate
                If mExpdate > 0 Then
                    Dim mStr As String
                    Dim mMM As String
                    ' Expiry is TxtDays plus the item's Expdate days, written as dd/MM/yyyy with
                    ' zero padding, so day 5 and month 3 become "05/03/...". TxtDays is left as
                    ' it is, so each lot adds the days to the same starting date.
                    Dim mMY As String
                    Dim mD As Date = TxtDays.DateTime.Date
                    mD = DateAdd(DateInterval.Day, mExpdate, mD)
                    mStr = Trim(mD.Day)
                    mMM = Trim(mD.Month)
                    ' The format escapes the slash, so the output uses "/" whatever the culture's
                    ' date separator, and the third field is always the year. That year is
                    ' formatted through the current culture's calendar, while day and month are
                    ' read straight from the Date.
                    mMY = mD.ToString("dd\/MM\/yyyy").Split("/")(2)
                    If mStr.Length = 1 Then mStr = "0" & mStr
                    If mMM.Length = 1 Then mMM = "0" & mMM
                    Dim mXdate As String = mStr & "/" & mMM & "/" & mMY
                    .SetFocusedRowCellValue(GridView.Columns("Expdate"), mXdate)
                Else
                    .SetFocusedRowCellValue(GridView.Columns("Expdate"), "")
                End If

                .AddNewRow()
                .DeleteRow(.FocusedRowHandle)

                Dim b As Integer = 0
                Dim bolkey As Boolean = False

                'check keyin same lotno
                b = GridView.FocusedRowHandle
                ' The duplicate scans move focus row by row. b remembers the focused row, so when
                ' a duplicate is found focus returns there. A lot typed twice is cleared there,
                ' a lot already on the stock card in the row that holds it.
                GridView.MoveFirst()
                For n As Integer = 0 To GridView.RowCount - 1
                    If ChkDupGrid(GridView.GetFocusedRowCellValue("Lotno")) = True Then
                        bolkey = True
                        MessageBox.Show(GridView.GetFocusedRowCellValue("Lotno") & " " & mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        GridView.FocusedRowHandle = b
                        GridView.SetFocusedRowCellValue(GridView.Columns("Lotno"), "")
                        Exit Sub
                    End If
                    GridView.MoveNext()
                Next n

                'check lotno in db same for others refdoc
                GridView.MoveFirst()
                ' Queries Stcard for every row in the grid, not only the new lot, so each scan
                ' costs one query per row.
                For n As Integer = 0 To GridView.RowCount - 1
                    If ChkDupLotno(TxtStcode.Text, GridView.GetFocusedRowCellValue("Lotno")) = True Then
                        bolkey = True
                        Dim FoundRow As Integer = GridView.FocusedRowHandle
                        MessageBox.Show(GridView.GetFocusedRowCellValue("Lotno") & " " & mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        GridView.FocusedRowHandle = b
                        GridView.SetRowCellValue(FoundRow, GridView.Columns("Lotno"), "")
                        Exit Sub
                    End If
                    GridView.MoveNext()
                Next n
            End With

            'recalcu sum qty amount TotalLotcost
            GridView.UpdateTotalSummary()
            ' The Lotquan summary is the quantity sum over all rows.
            TxtQuan.Value = Lotquan.SummaryItem.SummaryValue
            TxtTotallotamount.Value = Lotamountcost.SummaryItem.SummaryValue

            myConn.Close()
            mChkLoop = True

            ' Reached only when no duplicate was found. On a duplicate the barcode text is kept so
            ' it can be corrected.
            TxtBarcode.Text = ""
        Catch ex As Exception
            MessageBox.Show(mNotFoundMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            myConn.Close()
            mChkLoop = True
        End Try

    End Sub

    Private Sub BtnRundoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRundoc.Click
        ' Builds a lot number from Stcode, "-", LbYears, two-digit month, two-digit day and the
        ' long time string with its colons removed. For example, Stcode A100 and LbYears 24 at
        ' 14:05:09 on 5 March give A100-240305140509. The time text follows the current culture.
        ' It only fills the box, and the lot is added when Enter or Tab is pressed there.
        TxtBarcode.Text = TxtStcode.Text & "-" & LbYears.Text & IIf(Date.Now.Month < 10, "0" & Date.Now.Month, Date.Now.Month) & IIf(Date.Now.Day < 10, "0" & Date.Now.Day, Date.Now.Day) & Replace(Date.Now.ToLongTimeString, ":", "")
        TxtBarcode.Focus()
    End Sub

    Private Sub GridView_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridView.CellValueChanged
        Dim b As Integer = 0
        Dim bolkey As Boolean = False
        ' Acts only on the user's edits, because the form's own cell writes run with mChkLoop
        ' False. The column Names compared here are the designer names Lotno, Lotquan, Lotcost and
        ' Lotreducemoney, whose summaries are also read elsewhere.
        If mChkLoop = True Then
            If e.Column.Name = "Lotno" Then
                'check keyin same lotno
                b = GridView.FocusedRowHandle
                GridView.MoveFirst()
                For n As Integer = 0 To GridView.RowCount - 1
                    If ChkDupGrid(GridView.GetFocusedRowCellValue("Lotno")) = True Then
                        bolkey = True
                        MessageBox.Show(GridView.GetFocusedRowCellValue("Lotno") & " " & mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        GridView.FocusedRowHandle = b
                        ' Clearing the cell raises this event again, but a blank lot passes both
                        ' checks, so that nested call ends without a message.
                        GridView.SetFocusedRowCellValue(GridView.Columns("Lotno"), "")
                        Exit Sub
                    End If
                    GridView.MoveNext()
                Next n

                'check lotno in db same for others refdoc
                GridView.MoveFirst()
                For n As Integer = 0 To GridView.RowCount - 1
                    If ChkDupLotno(TxtStcode.Text, GridView.GetFocusedRowCellValue("Lotno")) = True Then
                        bolkey = True
                        Dim FoundRow As Integer = GridView.FocusedRowHandle
                        MessageBox.Show(GridView.GetFocusedRowCellValue("Lotno") & " " & mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        GridView.FocusedRowHandle = b
                        GridView.SetRowCellValue(FoundRow, GridView.Columns("Lotno"), "")
                        Exit Sub
                    End If
                    GridView.MoveNext()
                Next n
                ' With no duplicate, focus goes back to the edited row after the scans have walked
                ' the whole grid.
                GridView.FocusedRowHandle = b
            End If

            If e.Column.Name = "Lotquan" Then
                Calcamount()
            End If

            If e.Column.Name = "Lotcost" Then
                Calcamount()
            End If

            If e.Column.Name = "Lotreducemoney" Then
                Calcamount()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Recomputes only the focused row. Lotsumcost is cost × quantity and Lotamountcost is cost ×
    ''' quantity − reduce money, both taken from the unrounded product and rounded to 2 places. For
    ''' example, quantity 3, cost 12.50 and reduce 5 give 37.50 and 32.50. A null reduce money
    ''' counts as 0, while a null quantity or cost raises an error that is shown with mErrorMsg.
    ''' </summary>
    Sub Calcamount()
        mChkLoop = False

        Dim mLotquan As Decimal = 0
        Dim mLotcost As Decimal = 0
        Dim mLotreducemoney As Decimal = 0
        Dim mLotamountcost As Decimal = 0

        Try
            mLotquan = GridView.GetFocusedRowCellValue("Lotquan")
            mLotcost = GridView.GetFocusedRowCellValue("Lotcost")

            '///Sumumcost
            GridView.SetFocusedRowCellValue(GridView.Columns("Lotsumcost"), Math.Round(mLotcost * mLotquan, 2))

            '///Reducemoney
            If Not IsDBNull(GridView.GetFocusedRowCellValue("Lotreducemoney")) Then
                mLotreducemoney = GridView.GetFocusedRowCellValue("Lotreducemoney")
            End If
            mLotamountcost = (mLotcost * mLotquan) - mLotreducemoney
            GridView.SetFocusedRowCellValue(GridView.Columns("Lotamountcost"), Math.Round(mLotamountcost, 2))

            '///Calc total 
            GridView.UpdateTotalSummary()
            ' Here TxtQuan is the sum of Lotquan, as in AddLotno and BtnAddItem.
            TxtQuan.Value = Lotquan.SummaryItem.SummaryValue
            TxtTotallotamount.Value = Lotamountcost.SummaryItem.SummaryValue
            TxtTotallotlotreducemoney.Value = Lotreducemoney.SummaryItem.SummaryValue

            mChkLoop = True
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Runs even after an error, so grid checks are always re-enabled when this returns.
            mChkLoop = True
        End Try
    End Sub

    Private Sub RpLotreducemoney_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpLotreducemoney.ButtonClick
        Dim calcre As New Frm_calcreduce
        calcre.Location = New Point(159, 101)
        calcre.Calc.Text = Convert.ToString(GridView.GetFocusedRowCellValue("Lotreducemoney"))
        Dim mKeepA As String = myFormParameterStrA
        Dim mKeepC As String = myFormParameterStrC
        myFormParameterStrC = "$"
        ' The calculator gets the row's unrounded cost × quantity as its base amount and the
        ' current reduce money as its starting text. myFormParameterStrC is set to "$" before it
        ' opens.
        calcre.TxtAmount.Value = GridView.GetFocusedRowCellValue("Lotcost") * GridView.GetFocusedRowCellValue("Lotquan")
        calcre.ShowDialog(Me)
        calcre.Dispose()
        ' myFormParameterStrA is shared with this form's own return value, so it and
        ' myFormParameterStrC are put back after the discount is read. An empty result leaves
        ' the discount unchanged.
        If myFormParameterStrA.Length > 0 Then
            ' The result must be numeric text for CDec, and it is written to the focused row,
            ' which raises CellValueChanged and recalculates the amounts.
            GridView.SetFocusedRowCellValue(GridView.Columns("Lotreducemoney"), CDec(myFormParameterStrA))
        End If
        myFormParameterStrA = mKeepA
        myFormParameterStrC = mKeepC
        ' The dialog returns control to the grid, so the form's key preview stays off as it is
        ' while the grid has focus.
        Me.KeyPreview = False
    End Sub

End Class
