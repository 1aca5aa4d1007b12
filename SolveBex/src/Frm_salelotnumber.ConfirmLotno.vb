' Confirms the lot numbers typed into the grid for one sale item and writes them into the shared
' myDsSaleLot dataset. BtnOk_Click rejects an empty grid, a row with a blank lot, or a lot entered
' on two rows (through ChkDupGrid), and only then calls OKData. OKData replaces the earlier rows
' for the current item (TxtItem.Value) with the grid's rows, keeps other items' rows, passes the
' quantity and totals back through myFormParameterStrA to E, and closes the form. BtnExit_Click
' closes with those values set to 0. Database work uses the shared myConn and myAdapter, chosen by
' myDatabasetype: 0 OleDb, 1 SQL Server, 2 MySQL.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Math
Imports MySql.Data.MySqlClient
Partial Public Class Frm_salelotnumber
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True when Stcard already has a row with this stock code and lot number (Inseries)
    ''' under a document other than the one in LbRefdoc. Returns False for a blank lot or when there
    ''' is no match. It opens its own connection from myStrConn and closes it after the fill. On an
    ''' error it shows mNotFoundMsg with the exception text and closes the connection.
    ''' </summary>
    Public Function ChkDupLotno(ByVal mStcode As String, ByVal mLotno As String)
        Dim mSql As String = ""
        Dim mNum As Integer
        Dim mCheck As Boolean = False
        ' A blank or all-space lot number never counts as a duplicate, so no query is run.
        If Trim(mLotno).Length = 0 Then
            ChkDupLotno = mCheck
            Exit Function
        End If
        ' Picks the connection and command classes for the configured provider; a myDatabasetype
        ' other than 0, 1 or 2 leaves myConn as it was.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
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
            mSql = "Select * From Stcard Where Stcode=@Stcode And Inseries =@Inseries And Refdoc <> @Refdoc "

            Select Case myDatabasetype
                Case 0
                    ' OleDb binds parameters by position, not by name, so the values must be added
                    ' in the order of the ? marks: Stcode, Inseries, Refdoc.
                    mSql = "Select * From Stcard Where Stcode=? And Inseries =? And Refdoc <> ? "
                    myAdapter = New OleDb.OleDbDataAdapter
                    Dim mOleCmd As New OleDb.OleDbCommand(mSql, myConn)
                    mOleCmd.Parameters.AddWithValue("@Stcode", If(mStcode, ""))
                    mOleCmd.Parameters.AddWithValue("@Inseries", mLotno)
                    ' Excluding LbRefdoc.Text keeps the current document's own Stcard rows from
                    ' counting as a duplicate.
                    mOleCmd.Parameters.AddWithValue("@Refdoc", LbRefdoc.Text)
                    myAdapter.SelectCommand = mOleCmd
                Case 1
                    myAdapter = New SqlDataAdapter
                    Dim mSqlCmd As New SqlCommand(mSql, myConn)
                    mSqlCmd.Parameters.AddWithValue("@Stcode", If(mStcode, ""))
                    mSqlCmd.Parameters.AddWithValue("@Inseries", mLotno)
                    mSqlCmd.Parameters.AddWithValue("@Refdoc", LbRefdoc.Text)
                    myAdapter.SelectCommand = mSqlCmd
                Case 2
                    myAdapter = New MySqlDataAdapter
                    Dim mMyCmd As New MySqlCommand(mSql, myConn)
                    mMyCmd.Parameters.AddWithValue("@Stcode", If(mStcode, ""))
                    mMyCmd.Parameters.AddWithValue("@Inseries", mLotno)
                    mMyCmd.Parameters.AddWithValue("@Refdoc", LbRefdoc.Text)
                    myAdapter.SelectCommand = mMyCmd
            End Select
            ds = New DataSet
            myAdapter.Fill(ds, "Stcard")
            myConn.Close()
            mNum = 0
            ' Any returned row makes the lot a duplicate; how many rows came back beyond one does
            ' not matter.
            If (ds.Tables("Stcard").Rows.Count > 0) Then
                mNum = mNum + 1
            End If
            If (mNum > 0) Then mCheck = True
            ChkDupLotno = mCheck
        Catch ex As Exception
            MessageBox.Show((mNotFoundMsg & ex.Message), "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Function
    ''' <summary>
    ''' Counts the grid rows whose Lotno equals mLotno. The lot being checked is itself one of those
    ''' rows, so a count of 2 or more means another row repeats it. Lot A on rows 0 and 3 gives 2
    ''' and returns True; A on row 0 alone gives 1 and returns False. A blank lot returns False
    ''' without scanning.
    ''' </summary>
    Public Function ChkDupGrid(ByVal mLotno As String)
        Dim mCount As Integer
        Dim mCheck As Boolean = False
        If Trim(mLotno).Length = 0 Then
            ChkDupGrid = mCheck
            Exit Function
        End If
        mCount = 0
        For i As Integer = 0 To GridView.RowCount - 1
            If GridView.GetRowCellValue(i, GridView.Columns("Lotno")) = mLotno Then mCount = mCount + 1
        Next
        If (mCount >= 2) Then mCheck = True
        ChkDupGrid = mCheck
    End Function

    Private Sub BtnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOk.Click
        Dim mFind As Boolean
        Dim mFoundRow As Integer
        If GridView.RowCount = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        mFind = False
        ' Both checks walk the grid by moving the focused row, so on a failure the offending row
        ' stays focused for the user.
        GridView.MoveFirst()
        mFoundRow = 0
        For i As Integer = 0 To GridView.RowCount - 1
            mFoundRow = GridView.FocusedRowHandle
            ' A blank Lotno on any row shows mWarningMsg1, the same message as an empty grid, and
            ' stops before the duplicate check.
            If Trim(GridView.GetFocusedRowCellValue("Lotno")).Length = 0 Then
                mFind = True
                MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                GridView.FocusedRowHandle = mFoundRow
                Exit Sub
            Else
                GridView.MoveNext()
            End If
        Next
        GridView.MoveFirst()
        For i As Integer = 0 To GridView.RowCount - 1
            mFoundRow = GridView.FocusedRowHandle
            ' Each row rescans the whole grid through ChkDupGrid, and the first row whose lot
            ' appears again is the one reported with mWarningMsg2.
            If ChkDupGrid(GridView.GetFocusedRowCellValue("Lotno")) = True Then
                mFind = True
                MessageBox.Show(GridView.GetFocusedRowCellValue("Lotno") & " " & mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                GridView.FocusedRowHandle = mFoundRow
                Exit Sub
            Else
                GridView.MoveNext()
            End If
        Next
        GridView.MoveFirst()
        ' OKData is reached only when both loops finish without exiting.
        If mFind = False Then
            GridView.MoveFirst()
            Call OKData()
        End If

        Exit Sub
    End Sub
    ''' <summary>
    ''' Rebuilds myDsSaleLot so that it holds every other item's lot rows plus the grid's lot rows
    ''' for the current item. It then returns the totals and closes the form. ds is the holding
    ''' table while myDsSaleLot is emptied and refilled.
    ''' </summary>
    Private Sub OKData()
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Dim mSql As String = ""
        Dim mCurrow As Integer
        Dim ndr As DataRow
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mCurrow = 0
            ' Filling with this Docno filter gives ds a Salelotno table whose columns come from
            ' the database; the rows kept from myDsSaleLot are added to it.
            mSql = "Select * From Salelotno Where Docno='XXXXBlankXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mSql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mSql, myConn)
            End Select
            ds = New DataSet
            myAdapter.Fill(ds, "Salelotno")
            ' Copies each row for another item into ds; rows whose Item equals TxtItem.Value are
            ' dropped, because the grid's rows replace them.
            For i As Integer = 0 To myDsSaleLot.Tables("Salelotno").Rows.Count - 1
                If TxtItem.Value <> myDsSaleLot.Tables("Salelotno").Rows(i).Item("Item") Then
                    ndr = ds.Tables("Salelotno").NewRow
                    ndr("Item") = myDsSaleLot.Tables("Salelotno").Rows(i).Item("Item")
                    ndr("Stcode") = myDsSaleLot.Tables("Salelotno").Rows(i).Item("Stcode")
                    ndr("Lotno") = myDsSaleLot.Tables("Salelotno").Rows(i).Item("Lotno")
                    ' Lotlocation keeps only the text before the first =, trimmed, so "A1 = 20"
                    ' becomes "A1". A value with no = is only trimmed.
                    ndr("Lotlocation") = Trim(myDsSaleLot.Tables("Salelotno").Rows(i).Item("Lotlocation").ToString.Split("=")(0))
                    ndr("Lotquan") = myDsSaleLot.Tables("Salelotno").Rows(i).Item("Lotquan")
                    ndr("Lotprice") = myDsSaleLot.Tables("Salelotno").Rows(i).Item("Lotprice")
                    ndr("Lotsumprice") = myDsSaleLot.Tables("Salelotno").Rows(i).Item("Lotsumprice")
                    ndr("Lotcost") = myDsSaleLot.Tables("Salelotno").Rows(i).Item("Lotcost")
                    ndr("Lotsumcost") = myDsSaleLot.Tables("Salelotno").Rows(i).Item("Lotsumcost")
                    ndr("Lotreducemoney") = myDsSaleLot.Tables("Salelotno").Rows(i).Item("Lotreducemoney")
                    ndr("Lotamount") = myDsSaleLot.Tables("Salelotno").Rows(i).Item("Lotamount")
                    ds.Tables("Salelotno").Rows.Add(ndr)
                End If
            Next
            ' DataSet.Clear removes the rows of every table in myDsSaleLot, so from here on the
            ' kept rows exist only in ds.
            myDsSaleLot.Clear()
            If ds.Tables("Salelotno").Rows.Count > 0 Then
                For i As Integer = 0 To ds.Tables("Salelotno").Rows.Count - 1
                    ' The item filter is applied again, so any row that the Docno query itself
                    ' returned for this item is not copied back.
                    If TxtItem.Value <> ds.Tables("Salelotno").Rows(i).Item("Item") Then
                        ndr = myDsSaleLot.Tables("Salelotno").NewRow
                        ndr("Item") = ds.Tables("Salelotno").Rows(i).Item("Item")
                        ndr("Stcode") = ds.Tables("Salelotno").Rows(i).Item("Stcode")
                        ndr("Lotno") = ds.Tables("Salelotno").Rows(i).Item("Lotno")
                        ndr("Lotlocation") = Trim(ds.Tables("Salelotno").Rows(i).Item("Lotlocation").ToString.Split("=")(0))
                        ndr("Lotquan") = ds.Tables("Salelotno").Rows(i).Item("Lotquan")
                        ndr("Lotprice") = ds.Tables("Salelotno").Rows(i).Item("Lotprice")
                        ndr("Lotsumprice") = ds.Tables("Salelotno").Rows(i).Item("Lotsumprice")
                        ndr("Lotcost") = ds.Tables("Salelotno").Rows(i).Item("Lotcost")
                        ndr("Lotsumcost") = ds.Tables("Salelotno").Rows(i).Item("Lotsumcost")
                        ndr("Lotreducemoney") = ds.Tables("Salelotno").Rows(i).Item("Lotreducemoney")
                        ndr("Lotamount") = ds.Tables("Salelotno").Rows(i).Item("Lotamount")
                        myDsSaleLot.Tables("Salelotno").Rows.Add(ndr)
                    End If
                Next

                ' Adds one row for each grid line that has a lot number and a quantity above 0,
                ' stamped with TxtItem.Value and TxtStcode.Text. Example: with item 2's lot L3
                ' kept, a grid for item 1 holding L1 at quantity 5 and L4 at quantity 0 leaves
                ' myDsSaleLot with L3 and L1 only.
                For i As Integer = 0 To GridView.RowCount - 1
                    If Trim(GridView.GetRowCellValue(i, GridView.Columns("Lotno"))).Length > 0 Then
                        If GridView.GetRowCellValue(i, GridView.Columns("Lotquan")) > 0 Then
                            ndr = myDsSaleLot.Tables("Salelotno").NewRow
                            ndr("Item") = TxtItem.Value
                            ndr("Stcode") = TxtStcode.Text
                            ndr("Lotno") = GridView.GetRowCellValue(i, GridView.Columns("Lotno"))
                            ndr("Lotlocation") = Trim(GridView.GetRowCellValue(i, GridView.Columns("Lotlocation")).ToString.Split("=")(0))
                            ndr("Lotquan") = GridView.GetRowCellValue(i, GridView.Columns("Lotquan"))
                            ndr("Lotprice") = GridView.GetRowCellValue(i, GridView.Columns("Lotprice"))
                            ndr("Lotsumprice") = GridView.GetRowCellValue(i, GridView.Columns("Lotsumprice"))
                            ndr("Lotcost") = GridView.GetRowCellValue(i, GridView.Columns("Lotcost"))
                            ndr("Lotsumcost") = GridView.GetRowCellValue(i, GridView.Columns("Lotsumcost"))
                            ndr("Lotreducemoney") = GridView.GetRowCellValue(i, GridView.Columns("Lotreducemoney"))
                            ndr("Lotamount") = GridView.GetRowCellValue(i, GridView.Columns("Lotamount"))
                            myDsSaleLot.Tables("Salelotno").Rows.Add(ndr)
                        End If
                    End If
                Next
            Else
                ' Same grid copy as above, used when ds ended up with no rows to copy back.
                For i As Integer = 0 To GridView.RowCount - 1
                    If Trim(GridView.GetRowCellValue(i, GridView.Columns("Lotno"))).Length > 0 Then
                        If GridView.GetRowCellValue(i, GridView.Columns("Lotquan")) > 0 Then
                            ndr = myDsSaleLot.Tables("Salelotno").NewRow
                            ndr("Item") = TxtItem.Value
                            ndr("Stcode") = TxtStcode.Text
                            ndr("Lotno") = GridView.GetRowCellValue(i, GridView.Columns("Lotno"))
                            ndr("Lotlocation") = Trim(GridView.GetRowCellValue(i, GridView.Columns("Lotlocation")).ToString.Split("=")(0))
                            ndr("Lotquan") = GridView.GetRowCellValue(i, GridView.Columns("Lotquan"))
                            ndr("Lotprice") = GridView.GetRowCellValue(i, GridView.Columns("Lotprice"))
                            ndr("Lotsumprice") = GridView.GetRowCellValue(i, GridView.Columns("Lotsumprice"))
                            ndr("Lotcost") = GridView.GetRowCellValue(i, GridView.Columns("Lotcost"))
                            ndr("Lotsumcost") = GridView.GetRowCellValue(i, GridView.Columns("Lotsumcost"))
                            ndr("Lotreducemoney") = GridView.GetRowCellValue(i, GridView.Columns("Lotreducemoney"))
                            ndr("Lotamount") = GridView.GetRowCellValue(i, GridView.Columns("Lotamount"))
                            myDsSaleLot.Tables("Salelotno").Rows.Add(ndr)
                        End If
                    End If
                Next
            End If
            ' Hands the entered quantity and the lot totals back through the shared
            ' myFormParameterStrA to E values.
            myFormParameterStrA = TxtQuan.Value
            myFormParameterStrB = TxtTotallotamount.Value
            myFormParameterStrC = TxtTotallotlotreducemoney.Value
            myFormParameterStrD = TxtTotallotprice.Value
            myFormParameterStrE = TxtTotallotsumcost.Value
            ' myFormParameterStrC is converted to Decimal, and becomes 0 if the conversion fails.
            Try
                myFormParameterStrC = CDec(myFormParameterStrC)
            Catch ex As Exception
                myFormParameterStrC = 0
            End Try
            Me.Close()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show((mNotFoundMsg & ex.Message), "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Cancels the form: all five returned values are set to 0 and myDsSaleLot is left as it was,
    ''' unlike OKData.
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
    ''' While the grid has focus, the form stops previewing key presses so they reach the grid and
    ''' its editor directly. LostFocus turns previewing back on.
    ''' </summary>
    Private Sub GridView_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.GotFocus
        Me.KeyPreview = False
    End Sub

    Private Sub GridView_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.LostFocus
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
