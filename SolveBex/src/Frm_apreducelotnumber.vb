' Lets the user pick lots of one item and enter, per lot, a quantity, a cost and a reduce amount,
' then hands the result back through the shared myDsApLot table "Apreducelotno" and the
' myFormParameterStr globals. ShowLotno fills the grid from Recvlotno for the store code,
' receiving document and item, and lays any saved entries for the same item over it. Editing a
' cell raises CellValueChanged, which checks Lotno for duplicates in the grid (ChkDupGrid) and in
' Stcard (ChkDupLotno) and calls Calcamount for the numeric columns. BtnOk validates every row,
' then OKData rewrites this item's rows in myDsApLot and stores the footer totals. mChkLoop is
' shared between Calcamount and CellValueChanged so that the cell writes Calcamount makes do not
' set off another round of checks.
Imports DevExpress.Utils
Imports System.Math
Imports System.IO.StringReader
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Public Class Frm_apreducelotnumber
    Dim mCanopen As String = "Y"
    Dim mCanadd As String = "Y"
    Dim mCanedit As String = "Y"
    Dim mCandelete As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"
    Dim mFormtext As String = ""
    Dim mChkrundoc As String = "N"
    ''' <summary>
    ''' While False, CellValueChanged ignores every edit. It starts False, so nothing is checked
    ''' until the first Calcamount ends. Calcamount sets it False while it writes cells and True
    ''' again when it finishes.
    ''' </summary>
    Dim mChkLoop As Boolean = False
    ''' <summary>
    ''' Default message texts. SetLanguage can replace each one from a MSG line in the form's
    ''' language file.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Dim mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Dim mDeleteMsg As String = "ต้องการลบข้อมูลนี้หรือไม่ ? "
    Dim mWarningMsg1 As String = "ไม่มีการป้อน Lot Number โปรดตรวจสอบ !"
    Dim mWarningMsg2 As String = "Lot Number ซ้ำโปรดตรวจสอบ !"
    Dim mWarningMsg3 As String = "ต้องการล้างข้อมูล Lotno เพื่อเลือกใหม่หรือไม่ ?"
    Dim mWarningMsg4 As String = "จำนวนสินค้า Lotno นี้ไม่พอ โปรดตรวจสอบ !"
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"
    ''' <summary>
    ''' Reassigned by ShowLotno, ChkDupLotno and OKData. The grid keeps its own reference to the
    ''' Recvlotno table, so a later reassignment here does not unbind it.
    ''' </summary>
    Dim ds As DataSet
    Dim da As SqlClient.SqlDataAdapter

    ''' <summary>
    ''' Keys reach this handler only while KeyPreview is True, which the grid focus handlers switch
    ''' off. Enter and Down move to the next control, Up moves back, F2 runs the same validation as
    ''' the OK button, and F9 closes the form without setting the return values.
    ''' </summary>
    Private Sub Frm_apreducelotnumber_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            System.Windows.Forms.SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            System.Windows.Forms.SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F2 Then
            Call BtnOk_Click(BtnOk, EventArgs.Empty)
        End If
        If e.KeyCode = Keys.F9 Then
            Me.Close()
        End If
        ' In VB the comparison binds tighter than And, so this reads as Ctrl held together with L.
        If e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                ' myFormParameterStrA is reused here to pass the form name; the quantity set in
                ' Load is put back once the dialog closes.
                Dim mKeepA As String = myFormParameterStrA
                myFormParameterStrA = Me.Name
                Dim IFM_language As New Frm_language
                IFM_language.Location = New Point(myScreenX, myScreenY)
                IFM_language.ShowDialog()
                IFM_language.Dispose()
                myFormParameterStrA = mKeepA
            End If
        End If
    End Sub

    ''' <summary>
    ''' Stops the Enter character once KeyDown has already turned Enter into a Tab.
    ''' </summary>
    Private Sub Frm_apreducelotnumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(13) Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Builds the language file for the form and applies it before any message text is shown.
    ''' </summary>
    Private Sub Frm_apreducelotnumber_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Call CreateLanguageFileWithGrid(Me, Me.TabControl, Me.GridControl)
        Call SetLanguage()
        ' The return slots are seeded here: A with the quantity TxtQuan holds at load, and B to E
        ' with zero. OKData and BtnExit overwrite them later on their own paths.
        myFormParameterStrA = Me.TxtQuan.Value
        myFormParameterStrB = 0
        myFormParameterStrC = 0
        myFormParameterStrD = 0
        myFormParameterStrE = 0
        mFormtext = Me.Text
        Call ClearText()

        If myDsApLot.Tables("Apreducelotno").Rows.Count > 0 Then
            For i As Integer = 0 To myDsApLot.Tables("Apreducelotno").Rows.Count - 1
                If Me.TxtItem.Value = myDsApLot.Tables("Apreducelotno").Rows(i).Item("Item") Then
                    Call ShowLotno()
                    Exit For
                Else
                    Call ShowLotno()
                End If
            Next
        Else
            Call ShowLotno()

        End If

    End Sub

    Private Sub ClearText()
        Me.TxtLotno.Text = ""
    End Sub

   
    ''' <summary>
    ''' Reads Language\&lt;form name&gt;.ns one comma-separated line at a time. The first field
    ''' picks the kind of control or text, and the whole field array is passed to the matching
    ''' helper. When the file is missing, the built-in texts stay.
    ''' </summary>
    Private Sub SetLanguage()

        Dim fileName As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not System.IO.File.Exists(fileName) Then
            Exit Sub
        End If
        Using objReader As System.IO.StreamReader = System.IO.File.OpenText(fileName)
            Dim sLine As String = ""
            Dim dataline() As String
            Dim vTrim As String
            sLine = objReader.ReadLine()
            Do While Not sLine Is Nothing
                dataline = Split(sLine, ",")
                vTrim = Trim(dataline(0))
                If vTrim = "LAB" Or vTrim = "BTN" Or vTrim = "CHB" Or vTrim = "TOT" Or vTrim = "GRB" Or vTrim = "TAB" Then
                    Call ShowLangText(Me, Me.TabControl, ToolTip, dataline)
                End If
                If vTrim = "RBT" Then
                    Call ShowLangRadio(Me, Me.TabControl, dataline)
                End If
                If vTrim = "CMB" Then
                    Call ShowLangCombo(Me, Me.TabControl, dataline)
                End If
                If vTrim = "FRM" Then
                    Call ShowLangForm(Me, dataline)
                End If
                If vTrim = "TST" Or vTrim = "TSP" Then
                    Call ShowLangToolStrip(Me, dataline)
                End If
                If vTrim = "GRD" Then
                    Call ShowLangGrid(Me, Me.GridView, dataline)
                End If
                ' For MSG lines the second field is a message code, and only the codes listed
                ' below replace a message field. Any other code is skipped.
                If vTrim = "MSG" Then
                    If dataline(1) = "ADD" Then
                        mAddMsg = ShowLangMSG(dataline(1), dataline)
                    End If
                    If dataline(1) = "EDT" Then
                        mEditMsg = ShowLangMSG(dataline(1), dataline)
                    End If
                    If dataline(1) = "DEL" Then
                        mDeleteMsg = ShowLangMSG(dataline(1), dataline)
                    End If
                    If dataline(1) = "WAN1" Then
                        mWarningMsg1 = ShowLangMSG(dataline(1), dataline)
                    End If
                    If dataline(1) = "WAN2" Then
                        mWarningMsg2 = ShowLangMSG(dataline(1), dataline)
                    End If
                    If dataline(1) = "WAN3" Then
                        mWarningMsg3 = ShowLangMSG(dataline(1), dataline)
                    End If
                    If dataline(1) = "WAN4" Then
                        mWarningMsg4 = ShowLangMSG(dataline(1), dataline)
                    End If
                    If dataline(1) = "DUP" Then
                        mDupMsg = ShowLangMSG(dataline(1), dataline)
                    End If
                    If dataline(1) = "NFD" Then
                        mNotFoundMsg = ShowLangMSG(dataline(1), dataline)
                    End If
                    If dataline(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(dataline(1), dataline)
                    End If
                End If

                ' Reading stops at the first blank line as well as at the end of the file. Trim
                ' turns the Nothing returned at the end into an empty string, so the length test
                ' ends the loop there too.
                sLine = objReader.ReadLine()
                If Trim(sLine).Length = 0 Then Exit Do
            Loop


            objReader.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Reloads the grid from the database after the user confirms. Entries typed since the last
    ''' load are lost, and the saved entries for this item are laid over the reload again.
    ''' </summary>
    Private Sub BtnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefresh.Click

        If MessageBox.Show(mWarningMsg3, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            Call ShowLotno()
        End If

    End Sub

    ''' <summary>
    ''' OleDb (type 0) binds positional "?" markers, so its parameters match in the order they are
    ''' added, not by name. Every query here must therefore add its parameters in the same order as
    ''' the markers appear in the SQL text. The other providers use named @ markers.
    ''' </summary>
    Private Function ParamMark(ByVal mName As String) As String
        If myDatabasetype = 0 Then Return "?"
        Return "@" & mName
    End Function

    ''' <summary>
    ''' Opens a fresh connection of the configured provider type, loads the lots received for this
    ''' store code, document and item, and binds them to the grid.
    ''' </summary>
    Private Sub ShowLotno()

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
        Dim mSqltxt As String = ""

        Dim dt As DataTable
        Try
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()
            ' Lotremain is a second copy of the stored Lotquan. Lotquan is then overwritten with
            ' the quantity the user enters, while Lotremain keeps the received amount for the
            ' limit check in Calcamount.
            mSqltxt = "Select Recvlotno.*,Lotquan As Lotremain From Recvlotno Where Stcode = " & ParamMark("Stcode") & "  "
            mSqltxt = mSqltxt & " And Docno =" & ParamMark("Docno") & "  "
            mSqltxt = mSqltxt & " And Item =" & ParamMark("Item") & "  "
            mSqltxt = mSqltxt & " Order by Lotno "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mSqltxt, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mSqltxt, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSqltxt, myConn)
            End Select
            ' Added in the same order as the markers (Stcode, Docno, Item), as the positional
            ' OleDb binding requires.
            myAdapter.SelectCommand.Parameters.AddWithValue("@Stcode", Me.TxtStcode.Text)
            myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", Me.LbRecvdoc.Text)
            myAdapter.SelectCommand.Parameters.AddWithValue("@Item", Me.TxtItem.Value)

            ds = New DataSet
            myAdapter.Fill(ds, "Recvlotno")

            For i As Integer = 0 To ds.Tables("Recvlotno").Rows.Count - 1
                Dim mChk As Boolean = False
                For j As Integer = 0 To myDsApLot.Tables("Apreducelotno").Rows.Count - 1
                    ' Rows are matched by Lotno and Item, so a saved row with the same lot number
                    ' under another item does not fill this row.
                    If ds.Tables("Recvlotno").Rows(i).Item("Lotno") = myDsApLot.Tables("Apreducelotno").Rows(j).Item("Lotno") AndAlso Me.TxtItem.Value = myDsApLot.Tables("Apreducelotno").Rows(j).Item("Item") Then
                        ds.Tables("Recvlotno").Rows(i).Item("Lotquan") = myDsApLot.Tables("Apreducelotno").Rows(j).Item("Lotquan")
                        ds.Tables("Recvlotno").Rows(i).Item("Lotcost") = myDsApLot.Tables("Apreducelotno").Rows(j).Item("Lotcost")
                        ds.Tables("Recvlotno").Rows(i).Item("Lotsumcost") = myDsApLot.Tables("Apreducelotno").Rows(j).Item("Lotsumcost")
                        ds.Tables("Recvlotno").Rows(i).Item("Lotreducemoney") = myDsApLot.Tables("Apreducelotno").Rows(j).Item("Lotreducemoney")
                        ds.Tables("Recvlotno").Rows(i).Item("Lotamountcost") = myDsApLot.Tables("Apreducelotno").Rows(j).Item("Lotamountcost")
                        mChk = True
                    End If
                Next
                ' A lot with no saved entry starts at zero quantity, sum cost and amount cost. Its
                ' Lotcost and Lotreducemoney keep the values read from Recvlotno.
                If mChk = False Then
                    ds.Tables("Recvlotno").Rows(i).Item("Lotquan") = 0
                    ds.Tables("Recvlotno").Rows(i).Item("Lotsumcost") = 0
                    ds.Tables("Recvlotno").Rows(i).Item("Lotamountcost") = 0
                End If

            Next
            dt = ds.Tables("Recvlotno")
            dt.DefaultView.Sort = "Lotno ASC"

            ' Binding the sorted view keeps the grid ordered by Lotno. Calcamount then
            ' recalculates only the focused row and refreshes the footer totals from the
            ' summaries.
            GridControl.DataSource = dt.DefaultView
            Call Calcamount()
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mNotFoundMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try


    End Sub
    ''' <summary>
    ''' Returns True when Stcard already has a row with this store code whose Inseries equals the
    ''' lot number and whose Refdoc differs from LbRefdoc, meaning the lot is recorded under another
    ''' document. A blank lot number returns False without a query. If the query fails, the message
    ''' is shown and no result is assigned.
    ''' </summary>
    Public Function ChkDupLotno(ByVal mStcode As String, ByVal mLotno As String)
        Dim mSqltxt As String = ""
        Dim mChk As Boolean = False

        If Trim(mLotno).Length = 0 Then
            ChkDupLotno = mChk
            Exit Function
        End If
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
        Try

            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()

            mSqltxt = "Select * From Stcard Where Stcode=" & ParamMark("Stcode")
            mSqltxt = mSqltxt & " And Inseries =" & ParamMark("Inseries")
            mSqltxt = mSqltxt & " And Refdoc <> " & ParamMark("Refdoc") & " "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mSqltxt, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mSqltxt, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSqltxt, myConn)
            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue("@Stcode", mStcode)
            myAdapter.SelectCommand.Parameters.AddWithValue("@Inseries", mLotno)
            myAdapter.SelectCommand.Parameters.AddWithValue("@Refdoc", Me.LbRefdoc.Text)
            ds = New DataSet
            myAdapter.Fill(ds, "Stcard")
            Dim mcount As Integer = 0
            ' Any matching row is enough: one row or twenty both give True.
            If ds.Tables("Stcard").Rows.Count > 0 Then mcount = mcount + 1
            If mcount > 0 Then mChk = True

            ChkDupLotno = mChk
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mNotFoundMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try

    End Function
    ''' <summary>
    ''' Counts the grid rows whose Lotno equals the value passed in. The row the value came from
    ''' counts itself, so a duplicate needs at least two matches. For example, lots A, B, A give A a
    ''' count of 2 and return True, while B gives 1 and returns False. A blank value returns False.
    ''' </summary>
    Public Function ChkDupGrid(ByVal mLotno As String)
        Dim mChk As Boolean = False
        If Trim(mLotno).Length = 0 Then
            ChkDupGrid = mChk
            Exit Function
        End If
        Dim mCount As Integer = 0
        For i As Integer = 0 To GridView.RowCount - 1
            If GridView.GetRowCellValue(i, GridView.Columns("Lotno")) = mLotno Then
                mCount = mCount + 1
            End If
        Next
        If mCount >= 2 Then
            mChk = True
        End If
        ChkDupGrid = mChk
    End Function
    ''' <summary>
    ''' Refuses an empty grid, then walks the rows twice by moving focus. The first pass stops at a
    ''' blank Lotno and the second at a Lotno that appears twice. In each case focus is left on the
    ''' offending row, and OKData runs only when both passes find nothing.
    ''' </summary>
    Private Sub BtnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOk.Click
        If GridView.RowCount = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim mChkLot As Boolean = False
        GridView.MoveFirst()
        Dim mTmprecno As Integer = 0
        For i As Integer = 0 To GridView.RowCount - 1
            mTmprecno = GridView.FocusedRowHandle
            If Trim(GridView.GetFocusedRowCellValue("Lotno")).Length = 0 Then
                mChkLot = True
                MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                GridView.FocusedRowHandle = mTmprecno
                Exit Sub
            End If

            Call GridView.MoveNext()
        Next
        GridView.MoveFirst()
        For i As Integer = 0 To GridView.RowCount - 1
            mTmprecno = GridView.FocusedRowHandle
            If ChkDupGrid(GridView.GetFocusedRowCellValue("Lotno")) = True Then
                mChkLot = True
                MessageBox.Show(GridView.GetFocusedRowCellValue("Lotno") & " " & mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                GridView.FocusedRowHandle = mTmprecno
                Exit Sub
            End If
            Call GridView.MoveNext()
        Next
        GridView.MoveFirst()
        If Not mChkLot Then
            GridView.MoveFirst()
            Call OKData()
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds myDsApLot so that rows for other items are kept and this item's rows are replaced
    ''' by the grid rows. For example, with item 1 lot A and item 2 lot B saved, editing item 2 with
    ''' lot B at quantity 5 and lot C at quantity 0 leaves item 1 lot A and item 2 lot B with
    ''' quantity 5.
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

        Dim mSqltxt As String = ""

        Try

            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()

            Dim mRecno As Integer = 0

            ' Fill gives ds a table with the Apreducelotno columns. It serves as a scratch copy of
            ' the other items' rows while myDsApLot is cleared.
            mSqltxt = "Select * From Apreducelotno Where Docno='XXXXBlankXXXX' "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mSqltxt, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mSqltxt, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSqltxt, myConn)
            End Select

            ds = New DataSet
            myAdapter.Fill(ds, "Apreducelotno")
            Dim dr As DataRow
            For i As Integer = 0 To myDsApLot.Tables("Apreducelotno").Rows.Count - 1
                If Me.TxtItem.Value <> myDsApLot.Tables("Apreducelotno").Rows(i).Item("Item") Then
                    dr = ds.Tables("Apreducelotno").NewRow
                    dr.Item("Item") = myDsApLot.Tables("Apreducelotno").Rows(i).Item("Item")
                    dr.Item("Stcode") = myDsApLot.Tables("Apreducelotno").Rows(i).Item("Stcode")
                    dr.Item("Lotno") = myDsApLot.Tables("Apreducelotno").Rows(i).Item("Lotno")

                    ' Only the text before the first "=" is stored, trimmed, so "A1 = X" becomes
                    ' "A1". A value without "=" is kept whole after trimming.
                    dr.Item("Lotlocation") = Trim(myDsApLot.Tables("Apreducelotno").Rows(i).Item("Lotlocation").ToString.Split("=")(0))
                    dr.Item("Lotquan") = myDsApLot.Tables("Apreducelotno").Rows(i).Item("Lotquan")
                    dr.Item("Lotcost") = myDsApLot.Tables("Apreducelotno").Rows(i).Item("Lotcost")
                    dr.Item("Lotsumcost") = myDsApLot.Tables("Apreducelotno").Rows(i).Item("Lotsumcost")
                    dr.Item("Lotreducemoney") = myDsApLot.Tables("Apreducelotno").Rows(i).Item("Lotreducemoney")
                    dr.Item("Lotamountcost") = myDsApLot.Tables("Apreducelotno").Rows(i).Item("Lotamountcost")
                    ds.Tables("Apreducelotno").Rows.Add(dr)
                End If
            Next
            ' Clear empties every table in the shared dataset, which is why the other items' rows
            ' were copied to ds first.
            myDsApLot.Clear()
            If ds.Tables("Apreducelotno").Rows.Count > 0 Then
                For i As Integer = 0 To ds.Tables("Apreducelotno").Rows.Count - 1
                    If Me.TxtItem.Value <> ds.Tables("Apreducelotno").Rows(i).Item("Item") Then
                        dr = myDsApLot.Tables("Apreducelotno").NewRow
                        dr.Item("Item") = ds.Tables("Apreducelotno").Rows(i).Item("Item")
                        dr.Item("Stcode") = ds.Tables("Apreducelotno").Rows(i).Item("Stcode")
                        dr.Item("Lotno") = ds.Tables("Apreducelotno").Rows(i).Item("Lotno")

                        dr.Item("Lotlocation") = Trim(ds.Tables("Apreducelotno").Rows(i).Item("Lotlocation").ToString.Split("=")(0))
                        dr.Item("Lotquan") = ds.Tables("Apreducelotno").Rows(i).Item("Lotquan")
                        dr.Item("Lotcost") = ds.Tables("Apreducelotno").Rows(i).Item("Lotcost")
                        dr.Item("Lotsumcost") = ds.Tables("Apreducelotno").Rows(i).Item("Lotsumcost")
                        dr.Item("Lotreducemoney") = ds.Tables("Apreducelotno").Rows(i).Item("Lotreducemoney")
                        dr.Item("Lotamountcost") = ds.Tables("Apreducelotno").Rows(i).Item("Lotamountcost")
                        myDsApLot.Tables("Apreducelotno").Rows.Add(dr)
                    End If
                Next
                ' Only grid rows with a non-blank Lotno and a quantity above zero are saved. Rows
                ' left at zero are dropped.
                For i As Integer = 0 To GridView.RowCount - 1
                    If Trim(GridView.GetRowCellValue(i, GridView.Columns("Lotno"))).Length > 0 Then
                        If GridView.GetRowCellValue(i, GridView.Columns("Lotquan")) > 0 Then
                            dr = myDsApLot.Tables("Apreducelotno").NewRow
                            dr.Item("Item") = Me.TxtItem.Value
                            dr.Item("Stcode") = Me.TxtStcode.Text
                            dr.Item("Lotno") = GridView.GetRowCellValue(i, GridView.Columns("Lotno"))

                            dr.Item("Lotlocation") = Trim(GridView.GetRowCellValue(i, GridView.Columns("Lotlocation")).ToString.Split("=")(0))
                            dr.Item("Lotquan") = GridView.GetRowCellValue(i, GridView.Columns("Lotquan"))
                            dr.Item("Lotcost") = GridView.GetRowCellValue(i, GridView.Columns("Lotcost"))
                            dr.Item("Lotsumcost") = GridView.GetRowCellValue(i, GridView.Columns("Lotsumcost"))
                            dr.Item("Lotreducemoney") = GridView.GetRowCellValue(i, GridView.Columns("Lotreducemoney"))
                            dr.Item("Lotamountcost") = GridView.GetRowCellValue(i, GridView.Columns("Lotamountcost"))
                            myDsApLot.Tables("Apreducelotno").Rows.Add(dr)
                        End If
                    End If
                Next
            Else
                For i As Integer = 0 To GridView.RowCount - 1
                    If Trim(GridView.GetRowCellValue(i, GridView.Columns("Lotno"))).Length > 0 Then
                        If GridView.GetRowCellValue(i, GridView.Columns("Lotquan")) > 0 Then
                            dr = myDsApLot.Tables("Apreducelotno").NewRow
                            dr.Item("Item") = Me.TxtItem.Value
                            dr.Item("Stcode") = Me.TxtStcode.Text
                            dr.Item("Lotno") = GridView.GetRowCellValue(i, GridView.Columns("Lotno"))

                            dr.Item("Lotlocation") = Trim(GridView.GetRowCellValue(i, GridView.Columns("Lotlocation")).ToString.Split("=")(0))
                            dr.Item("Lotquan") = GridView.GetRowCellValue(i, GridView.Columns("Lotquan"))
                            dr.Item("Lotcost") = GridView.GetRowCellValue(i, GridView.Columns("Lotcost"))
                            dr.Item("Lotsumcost") = GridView.GetRowCellValue(i, GridView.Columns("Lotsumcost"))
                            dr.Item("Lotreducemoney") = GridView.GetRowCellValue(i, GridView.Columns("Lotreducemoney"))
                            dr.Item("Lotamountcost") = GridView.GetRowCellValue(i, GridView.Columns("Lotamountcost"))
                            myDsApLot.Tables("Apreducelotno").Rows.Add(dr)
                        End If
                    End If
                Next
            End If

            ' The totals come from the footer boxes that Calcamount fills. D is not set here and
            ' keeps the zero set at Load.
            myFormParameterStrA = Me.TxtQuan.Value
            myFormParameterStrB = Me.TxtTotallotamount.Value
            myFormParameterStrC = Me.TxtTotallotlotreducemoney.Value
            myFormParameterStrE = Me.TxtTotallotsumcost.Value
            ' A value in C that cannot be turned into a Decimal becomes 0.
            Try
                myFormParameterStrC = CDec(myFormParameterStrC)
            Catch ex As Exception
                myFormParameterStrC = 0
            End Try
            ' Close does not end this method, so the connection is still closed on the next line.
            Me.Close()
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mNotFoundMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Zeroes all five return slots. The caller then reads zero totals, and myDsApLot is left as it
    ''' was.
    ''' </summary>
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        myFormParameterStrA = 0
        myFormParameterStrB = 0
        myFormParameterStrC = 0
        myFormParameterStrD = 0
        myFormParameterStrE = 0
        Me.Close()

    End Sub

    ''' <summary>
    ''' With KeyPreview off, Enter and the arrow keys go to the grid editor instead of being turned
    ''' into Tab by the form's KeyDown.
    ''' </summary>
    Private Sub GridView_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.GotFocus
        Me.KeyPreview = False
    End Sub

    Private Sub GridView_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.LostFocus
        Me.KeyPreview = True
    End Sub

    ''' <summary>
    ''' Edits that Calcamount makes itself arrive while mChkLoop is False and are ignored here.
    ''' </summary>
    Private Sub GridView_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridView.CellValueChanged
        Dim mtmprecno As Integer = 0
        Dim mChkLot As Boolean = False
        If mChkLoop = True Then
            ' The Lotno check runs first over the grid and then against Stcard, one query per row.
            ' On a duplicate, focus goes back to the edited row and that row's Lotno is cleared.
            ' Clearing it raises this event again, but the blank value passes both checks at once,
            ' so the repeat ends there.
            If e.Column.Name = "Lotno" Then

                ' The scans below move focus row by row. Focus is put back on the edited row
                ' afterwards.
                mtmprecno = GridView.FocusedRowHandle

                GridView.MoveFirst()
                For i As Integer = 0 To GridView.RowCount - 1
                    If ChkDupGrid(GridView.GetFocusedRowCellValue("Lotno")) = True Then
                        mChkLot = True
                        MessageBox.Show(GridView.GetFocusedRowCellValue("Lotno") & " " & mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        GridView.FocusedRowHandle = mtmprecno
                        GridView.SetFocusedRowCellValue(GridView.Columns("Lotno"), "")
                        Exit Sub
                    End If
                    Call GridView.MoveNext()
                Next
                GridView.MoveFirst()
                For i As Integer = 0 To GridView.RowCount - 1
                    If ChkDupLotno(Me.TxtStcode.Text, GridView.GetFocusedRowCellValue("Lotno")) = True Then
                        mChkLot = True
                        MessageBox.Show(GridView.GetFocusedRowCellValue("Lotno") & " " & mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        GridView.FocusedRowHandle = mtmprecno
                        GridView.SetFocusedRowCellValue(GridView.Columns("Lotno"), "")
                        Exit Sub
                    End If
                    Call GridView.MoveNext()
                Next
                GridView.FocusedRowHandle = mtmprecno
            End If
            ' Any change to quantity, cost or reduce money recalculates the focused row and the
            ' totals.
            If e.Column.Name = "Lotquan" Then Call Calcamount()
            If e.Column.Name = "Lotcost" Then Call Calcamount()
            If e.Column.Name = "Lotreducemoney" Then Call Calcamount()
        End If
    End Sub
    ''' <summary>
    ''' Works on the focused row only. When the received amount (Lotremain) is above zero but below
    ''' the entered Lotquan, the quantity is set to 0 and the row is recalculated; for example,
    ''' Lotremain 10 with Lotquan 12 gives the warning and then zero totals for that row. A
    ''' Lotremain of zero or less skips this limit.
    ''' </summary>
    Public Sub Calcamount()

        ' Turned off so the cell writes below do not reach the checks in CellValueChanged. The
        ' recursive call and the Finally block turn it back on.
        mChkLoop = False
        Dim mlotquan As Decimal
        Dim mcost As Decimal
        Dim mreducemoney As Decimal
        Dim mamountcost As Decimal

        Try
            If GridView.GetFocusedRowCellValue("Lotremain") > 0 Then
                If GridView.GetFocusedRowCellValue("Lotremain") < GridView.GetFocusedRowCellValue("Lotquan") Then
                    MessageBox.Show(mWarningMsg4, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Lotquan"), 0)
                    Call Calcamount()
                    mChkLoop = True
                    Exit Sub
                End If
            End If

            mlotquan = CDec(GridView.GetFocusedRowCellValue("Lotquan"))
            mcost = CDec(GridView.GetFocusedRowCellValue("Lotcost"))

            ' Sum cost is cost times quantity rounded to 2 places. Amount cost is that product
            ' minus the reduce money. For example, cost 12.5, quantity 3 and reduce 5 give a sum
            ' cost of 37.50 and an amount cost of 32.50.
            GridView.SetFocusedRowCellValue(GridView.Columns("Lotsumcost"), Math.Round(mcost * mlotquan, 2))

            ' A null reduce cell leaves mreducemoney at its default of 0.
            If Not IsDBNull(GridView.GetFocusedRowCellValue("Lotreducemoney")) Then
                mreducemoney = CDec(GridView.GetFocusedRowCellValue("Lotreducemoney"))
            End If
            mamountcost = (mcost * mlotquan) - mreducemoney
            GridView.SetFocusedRowCellValue(GridView.Columns("Lotamountcost"), Math.Round(mamountcost, 2))
            ' The footer summaries are refreshed first, so the four total boxes read the new sums.
            GridView.UpdateTotalSummary()
            Me.TxtQuan.Value = CDec(Me.Lotquan.SummaryItem.SummaryValue)
            Me.TxtTotallotsumcost.Value = CDec(Me.Lotsumcost.SummaryItem.SummaryValue)
            Me.TxtTotallotamount.Value = CDec(Me.Lotamountcost.SummaryItem.SummaryValue)
            Me.TxtTotallotlotreducemoney.Value = CDec(Me.Lotreducemoney.SummaryItem.SummaryValue)

            mChkLoop = True
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            mChkLoop = True
        End Try


    End Sub

    ''' <summary>
    ''' Opens the reduce calculator with the row's current reduce money and with cost times quantity
    ''' as the amount. C is set to "$" before the dialog is shown, and the dialog's result is read
    ''' back from A. A non-empty result is written into Lotreducemoney, which raises
    ''' CellValueChanged and so Calcamount. KeyPreview is set off afterwards, as focus returns to
    ''' the grid.
    ''' </summary>
    Private Sub RpLotreducemoney_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpLotreducemoney.ButtonClick
        Dim Frmcalcreduce As New Frm_calcreduce
        Frmcalcreduce.Location = New Point(159, 101)
        Frmcalcreduce.Calc.Text = Convert.ToString(GridView.GetFocusedRowCellValue("Lotreducemoney"))
        ' myFormParameterStrA and myFormParameterStrC are also this form's return values, so they
        ' are put back after the dialog.
        Dim mKeepA As String = myFormParameterStrA
        Dim mKeepC As String = myFormParameterStrC
        myFormParameterStrC = "$"
        Frmcalcreduce.TxtAmount.Value = CDec(GridView.GetFocusedRowCellValue("Lotcost") * GridView.GetFocusedRowCellValue("Lotquan"))
        Frmcalcreduce.ShowDialog(Me)
        Frmcalcreduce.Dispose()
        If myFormParameterStrA.Length > 0 Then GridView.SetFocusedRowCellValue(GridView.Columns("Lotreducemoney"), CDec(myFormParameterStrA))
        myFormParameterStrA = mKeepA
        myFormParameterStrC = mKeepC
        KeyPreview = False
    End Sub
End Class
