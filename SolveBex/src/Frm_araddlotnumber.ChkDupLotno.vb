' Lets the user assign lot numbers to one item through a grid, then hands the result back through
' shared state. BtnOk_Click checks the grid in two passes, first for blank lot numbers and then,
' through ChkDupGrid, for repeated ones, and calls OKData only when both pass. OKData rebuilds the
' shared myDsArLot table: lots of other items are kept, lots of the current item are replaced by
' the grid rows, and the form's totals go into myFormParameterStrA to E before the form closes.
' ChkDupLotno separately asks Stcard whether a lot number is used for a stock code in a row whose
' Refdoc differs from LbRefdoc.Text. Each database call picks its provider from myDatabasetype (0
' OleDb, 1 SqlClient, 2 MySQL) and opens the shared myConn with myStrConn.
Imports MySql.Data.MySqlClient
Partial Public Class Frm_araddlotnumber
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True when Stcard has at least one row with this stock code and mLotno as Inseries
    ''' whose Refdoc is not the one shown in LbRefdoc, so rows of the current document are not
    ''' counted. A blank or whitespace-only lot returns False without touching the database. Any
    ''' database error shows a message and also returns False, so False alone does not prove the lot
    ''' is unused.
    ''' </summary>
    Function ChkDupLotno(ByVal mStcode As String, ByVal mLotno As String)
        Dim sql As String = ""
        Dim n As Integer = 0

        ChkDupLotno = False
        If Trim(mLotno).Length = 0 Then Exit Function

        ' The connection type chosen here must match the adapter chosen below, because the
        ' adapter's command is bound to this same myConn.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        Try
            With myConn
                ' Closing first means the new ConnectionString is set on a closed connection
                ' before Open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            'คำสั่ง SQL
            sql = "Select * From Stcard Where Stcode=@Stcode And Inseries =@Inseries And Refdoc <> @Refdoc "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    ' OleDb binds ? markers by position, not by name, so the three AddWithValue
                    ' calls below must stay in the same order as the placeholders: Stcode,
                    ' Inseries, Refdoc.
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(sql.Replace("@Stcode", "?").Replace("@Inseries", "?").Replace("@Refdoc", "?"), myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(sql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(sql, myConn)
            End Select
            ' A Nothing stock code is sent as an empty string; the lot number and LbRefdoc.Text
            ' are passed as they are.
            myAdapter.SelectCommand.Parameters.AddWithValue("@Stcode", If(mStcode, ""))
            myAdapter.SelectCommand.Parameters.AddWithValue("@Inseries", mLotno)
            myAdapter.SelectCommand.Parameters.AddWithValue("@Refdoc", LbRefdoc.Text)

            ds = New DataSet
            myAdapter.Fill(ds, "Stcard")

            n = 0

            ' Only whether any row matched matters: n is 0 or 1, so three matching rows still give
            ' n = 1 and a result of True.
            If ds.Tables("Stcard").Rows.Count > 0 Then
                n += 1
            End If

            If n > 0 Then
                ChkDupLotno = True
            End If


        Catch ex As Exception
            ' The error text is appended to mNotFoundMsg, and the result is forced to False before
            ' leaving.
            MessageBox.Show(mNotFoundMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ChkDupLotno = False
            Exit Function
        Finally
            ' Runs after success and after the Catch's Exit Function alike, so the connection is
            ' closed on every path.
            If myConn IsNot Nothing Then myConn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Counts grid rows whose Lotno equals mLotno, including the row the value came from, so a
    ''' count of 2 or more means the lot appears on another row too. Example: Lotno values A, B, A
    ''' give ChkDupGrid("A") = True and ChkDupGrid("B") = False. A blank lot returns False, leaving
    ''' blanks to the separate blank check in BtnOk_Click.
    ''' </summary>
    Function ChkDupGrid(ByVal mLotno As String)
        Dim i As Integer
        Dim nrec As Integer
        Dim nLotno As Integer = 0

        ChkDupGrid = False
        If Trim(mLotno).Length = 0 Then GoTo L1
        nLotno = 0
        For i = 0 To GridView.RowCount - 1
            ' The comparison is late-bound and exact, with no trimming, so "A " and "A" count as
            ' different lots.
            If GridView.GetRowCellValue(i, GridView.Columns("Lotno")) = mLotno Then nLotno += 1
        Next i
        If nLotno >= 2 Then
            ChkDupGrid = True
            GoTo L1
        End If
L1:
    End Function

    Private Sub BtnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOk.Click
        Dim mFoundErr As Boolean = False
        Dim mRowHandle As Integer = 0

        ' An empty grid gets the same warning as a blank lot, and nothing is saved.
        If GridView.RowCount = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Else
            mFoundErr = False

            ' Both passes walk the grid by moving the focused row, so when a check fails the
            ' focused row is the one that failed and the user sees it selected.
            GridView.MoveFirst()

            ' เช็คเลขที่ล๊อตข้อความว่าง
            For i As Integer = 0 To GridView.RowCount - 1
                mRowHandle = GridView.FocusedRowHandle
                If Trim(GridView.GetFocusedRowCellValue("Lotno")).Length = 0 Then
                    mFoundErr = True
                    MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    ' Re-focuses the failing row before leaving, so it stays selected for the user
                    ' to correct.
                    GridView.FocusedRowHandle = mRowHandle
                    Exit Sub
                Else

                End If
                GridView.MoveNext()
            Next

            GridView.MoveFirst()

            ' เช็คเลขที่ล๊อตซ้ำ
            For i As Integer = 0 To GridView.RowCount - 1
                mRowHandle = GridView.FocusedRowHandle
                ' Each row's lot is counted against the whole grid; when a lot is repeated, the
                ' first of its rows is the one reported.
                If ChkDupGrid(GridView.GetFocusedRowCellValue("Lotno")) = True Then
                    mFoundErr = True
                    MessageBox.Show(GridView.GetFocusedRowCellValue("Lotno") & " " & mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    GridView.FocusedRowHandle = mRowHandle
                    Exit Sub
                Else

                End If
                GridView.MoveNext()
            Next

            GridView.MoveFirst()

            ' Reached only when neither pass exited early, so OKData runs only on a grid with no
            ' blank and no repeated lot numbers.
            If mFoundErr = False Then
                GridView.MoveFirst()

                OKData()

            End If
            Exit Sub

        End If
    End Sub


    ' บันทึกข้อมูล
    Private Sub OKData()
        ' Rebuilds myDsArLot in three steps: copy lots of other items into a scratch DataSet,
        ' clear myDsArLot, then copy those lots back and append the grid's lots for the current
        ' item. Example: held lots for items 1, 2, 1 with TxtItem = 1 leave only the item 2 lot,
        ' followed by the grid's rows tagged as item 1.
        Dim sql As String = ""
        Dim dr As DataRow
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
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

            Dim i As Integer = 0
            Dim j As Integer
            Dim k As Integer
            Dim l As Integer
            ' insert myDsArLot
            sql = "Select * From Araddlotno Where Docno='XXXXBlankXXXX' "

            ' The query is run to get a DataTable with Araddlotno's columns in ds; any rows it
            ' does return stay in ds and pass through the same Item filter below.
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(sql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(sql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(sql, myConn)
            End Select
            ds = New DataSet
            myAdapter.Fill(ds, "Araddlotno")

            '===================================================================
            '=== เอาที่ลบ ใน ds ลง myDs
            '===================================================================
            For j = 0 To myDsArLot.Tables("Araddlotno").Rows.Count - 1
                ' Lots of the current item (TxtItem.Value) are left behind here, because the grid
                ' rows replace them; every other item's lots are copied so they survive the Clear
                ' below.
                If TxtItem.Value <> myDsArLot.Tables("Araddlotno").Rows(j).Item("Item") Then
                    dr = ds.Tables("Araddlotno").NewRow
                    dr("Item") = myDsArLot.Tables("Araddlotno").Rows(j).Item("Item")
                    dr("Stcode") = myDsArLot.Tables("Araddlotno").Rows(j).Item("Stcode")
                    dr("Lotno") = myDsArLot.Tables("Araddlotno").Rows(j).Item("Lotno")
                    ' Only the text before the first '=' is kept, trimmed, so "A01 = Shelf 1"
                    ' becomes "A01", and a value with no '=' is only trimmed.
                    dr("Lotlocation") = Trim(myDsArLot.Tables("Araddlotno").Rows(j).Item("Lotlocation").ToString.Split("=")(0))
                    dr("Lotquan") = myDsArLot.Tables("Araddlotno").Rows(j).Item("Lotquan")
                    dr("Lotprice") = myDsArLot.Tables("Araddlotno").Rows(j).Item("Lotprice")
                    dr("Lotsumprice") = myDsArLot.Tables("Araddlotno").Rows(j).Item("Lotsumprice")
                    dr("Lotcost") = myDsArLot.Tables("Araddlotno").Rows(j).Item("Lotcost")
                    dr("Lotsumcost") = myDsArLot.Tables("Araddlotno").Rows(j).Item("Lotsumcost")
                    dr("Lotreducemoney") = myDsArLot.Tables("Araddlotno").Rows(j).Item("Lotreducemoney")
                    dr("Lotamount") = myDsArLot.Tables("Araddlotno").Rows(j).Item("Lotamount")
                    ds.Tables("Araddlotno").Rows.Add(dr)
                End If
            Next
            '===================================================================
            myDsArLot.Clear()

            ' Clear removed myDsArLot's rows but kept its tables, so NewRow still works. When ds
            ' holds rows, the kept lots go back first and the grid's rows follow; otherwise only
            ' the grid's rows are added.
            If ds.Tables("Araddlotno").Rows.Count > 0 Then
                'เอาของเก่าลง
                For k = 0 To ds.Tables("Araddlotno").Rows.Count - 1
                    ' Repeats the Item filter on ds, so any rows the Araddlotno query returned for
                    ' the current item are dropped as well.
                    If TxtItem.Value <> ds.Tables("Araddlotno").Rows(k).Item("Item") Then
                        dr = myDsArLot.Tables("Araddlotno").NewRow
                        dr("Item") = ds.Tables("Araddlotno").Rows(k).Item("Item")
                        dr("Stcode") = ds.Tables("Araddlotno").Rows(k).Item("Stcode")
                        dr("Lotno") = ds.Tables("Araddlotno").Rows(k).Item("Lotno")
                        dr("Lotlocation") = Trim(ds.Tables("Araddlotno").Rows(k).Item("Lotlocation").ToString.Split("=")(0))
                        dr("Lotquan") = ds.Tables("Araddlotno").Rows(k).Item("Lotquan")
                        dr("Lotprice") = ds.Tables("Araddlotno").Rows(k).Item("Lotprice")
                        dr("Lotsumprice") = ds.Tables("Araddlotno").Rows(k).Item("Lotsumprice")
                        dr("Lotcost") = ds.Tables("Araddlotno").Rows(k).Item("Lotcost")
                        dr("Lotsumcost") = ds.Tables("Araddlotno").Rows(k).Item("Lotsumcost")
                        dr("Lotreducemoney") = ds.Tables("Araddlotno").Rows(k).Item("Lotreducemoney")
                        dr("Lotamount") = ds.Tables("Araddlotno").Rows(k).Item("Lotamount")

                        myDsArLot.Tables("Araddlotno").Rows.Add(dr)
                    End If
                Next k

                'บันทึกของใหม่
                For k = 0 To GridView.RowCount - 1
                    ' A grid row is saved only with a non-blank Lotno and a Lotquan above zero, so
                    ' a row with quantity 0 passes the OK checks but is dropped here. Item and
                    ' stock code come from TxtItem and TxtStcode, not from the grid.
                    If Trim(GridView.GetRowCellValue(k, GridView.Columns("Lotno"))).Length > 0 Then
                        If GridView.GetRowCellValue(k, GridView.Columns("Lotquan")) > 0 Then
                            dr = myDsArLot.Tables("Araddlotno").NewRow
                            dr("Item") = TxtItem.Value
                            dr("Stcode") = TxtStcode.Text
                            dr("Lotno") = GridView.GetRowCellValue(k, GridView.Columns("Lotno"))
                            dr("Lotlocation") = Trim(GridView.GetRowCellValue(k, GridView.Columns("Lotlocation")).ToString.Split("=")(0))
                            dr("Lotquan") = GridView.GetRowCellValue(k, GridView.Columns("Lotquan"))
                            dr("Lotprice") = GridView.GetRowCellValue(k, GridView.Columns("Lotprice"))
                            dr("Lotsumprice") = GridView.GetRowCellValue(k, GridView.Columns("Lotsumprice"))
                            dr("Lotcost") = GridView.GetRowCellValue(k, GridView.Columns("Lotcost"))
                            dr("Lotsumcost") = GridView.GetRowCellValue(k, GridView.Columns("Lotsumcost"))
                            dr("Lotreducemoney") = GridView.GetRowCellValue(k, GridView.Columns("Lotreducemoney"))
                            dr("Lotamount") = GridView.GetRowCellValue(k, GridView.Columns("Lotamount"))

                            myDsArLot.Tables("Araddlotno").Rows.Add(dr)
                        End If
                    End If
                Next k
            Else
                ' Same row rule as the branch above, used when there were no other items' lots to
                ' restore.
                For k = 0 To GridView.RowCount - 1
                    If Trim(GridView.GetRowCellValue(k, GridView.Columns("Lotno"))).Length > 0 Then
                        If GridView.GetRowCellValue(k, GridView.Columns("Lotquan")) > 0 Then
                            dr = myDsArLot.Tables("Araddlotno").NewRow
                            dr("Item") = TxtItem.Value
                            dr("Stcode") = TxtStcode.Text
                            dr("Lotno") = GridView.GetRowCellValue(k, GridView.Columns("Lotno"))
                            dr("Lotlocation") = Trim(GridView.GetRowCellValue(k, GridView.Columns("Lotlocation")).ToString.Split("=")(0))
                            dr("Lotquan") = GridView.GetRowCellValue(k, GridView.Columns("Lotquan"))
                            dr("Lotprice") = GridView.GetRowCellValue(k, GridView.Columns("Lotprice"))
                            dr("Lotsumprice") = GridView.GetRowCellValue(k, GridView.Columns("Lotsumprice"))
                            dr("Lotcost") = GridView.GetRowCellValue(k, GridView.Columns("Lotcost"))
                            dr("Lotsumcost") = GridView.GetRowCellValue(k, GridView.Columns("Lotsumcost"))
                            dr("Lotreducemoney") = GridView.GetRowCellValue(k, GridView.Columns("Lotreducemoney"))
                            dr("Lotamount") = GridView.GetRowCellValue(k, GridView.Columns("Lotamount"))

                            myDsArLot.Tables("Araddlotno").Rows.Add(dr)
                        End If
                    End If
                Next k
            End If

            ' The form's totals are handed back through the shared parameters. Only StrC is
            ' converted to a decimal, and a value that won't convert becomes 0.
            myFormParameterStrA = TxtQuan.Value
            myFormParameterStrB = TxtTotallotamount.Value
            myFormParameterStrC = TxtTotallotlotreducemoney.Value
            myFormParameterStrD = TxtTotallotprice.Value
            myFormParameterStrE = TxtTotallotsumcost.Value

            Try
                myFormParameterStrC = CDec(myFormParameterStrC)
            Catch ex As Exception
                myFormParameterStrC = 0
            End Try

            ' The connection is still closed after the form is closed, since this line runs on
            ' after Me.Close returns.
            Me.Close()

            myConn.Close()
        Catch ex As Exception
            ' An error after myDsArLot.Clear leaves it holding only the rows added before the
            ' failure; the shared parameters may be unset, and the form stays open.
            MessageBox.Show(mNotFoundMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
            Exit Sub
        End Try
    End Sub


    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Zeroes all five shared parameters, so they read 0 after the form closes, unlike the OK
        ' path, which fills them with the totals; myDsArLot is left untouched.
        myFormParameterStrA = 0
        myFormParameterStrB = 0
        myFormParameterStrC = 0
        myFormParameterStrD = 0
        myFormParameterStrE = 0
        Me.Close()
    End Sub


    Private Sub GridView_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles GridView.GotFocus
        ' Turns off form-level key preview while the grid has focus, so keys typed in the grid
        ' reach it without the form's key handlers seeing them first; LostFocus turns it back on.
        Me.KeyPreview = False
    End Sub
    Private Sub GridView_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles GridView.LostFocus
        Me.KeyPreview = True
    End Sub
    ''' <summary>
    ''' Asks (mWarningMsg3) and then lists the item's lots in stock again, dropping the lots chosen so far.
    ''' </summary>
    Private Sub BtnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefresh.Click
        If MessageBox.Show(mWarningMsg3, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ShowLotno("Y")
        End If
    End Sub
End Class
