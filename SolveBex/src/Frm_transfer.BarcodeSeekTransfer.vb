' Supports the barcode step and the transfer search of the transfer form. BtnBarcode_Click takes
' each grid line that has a stock code and a matching View_stcode row, adds its barcode item, and
' puts the result in the shared myDsBarcode table. It then shows Frm_barcodereadtrans as a modal
' dialog and rebuilds the grid from whatever that table holds afterwards, pricing each line
' through CalcCost. SeekDataFHD lists Transferhead rows that match either the search text or the
' date range, and clicking one of them loads it through ShowTransfer. All database work goes
' through the shared myConn and myAdapter, whose provider is picked by myDatabasetype: 0 for
' OleDb, 1 for SqlClient, 2 for MySQL.
Partial Public Class Frm_transfer
    Inherits System.Windows.Forms.Form

    Private Sub BtnBarcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBarcode.Click
        Dim mBarcodeCount As Boolean
        Dim mSql As String = ""
        Dim mQuan As Decimal = 0
        Dim mStdcost As Decimal = 0
        Dim mC As Integer

        Try
            '======================================พรีวิว
            mBarcodeCount = False
            ' The scan moves the focus down one row at a time, because GetFocusedRowCellValue only
            ' reads the focused row, and it stops at the first non-blank Stcode; mBarcodeCount
            ' only records whether any such line exists.
            Me.GridView.MoveFirst()
            For mCount = 0 To GridView.RowCount - 1
                If Trim(CStr(GridView.GetFocusedRowCellValue("Stcode"))).Length > 0 Then
                    mBarcodeCount = True
                    Exit For
                End If
                GridView.MoveNext()
            Next
            Me.GridView.MoveFirst()

            Dim frmBarcodereadtrans As New Frm_barcodereadtrans()
            ' With "ORG" the dialog opens at the stored screen coordinates, and with "FHD" it is
            ' centred; any other value keeps the dialog's default placement.
            If myFormSize = "ORG" Then frmBarcodereadtrans.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then frmBarcodereadtrans.StartPosition = FormStartPosition.CenterScreen

            ' With no stocked lines, the dialog starts from a blank temp table, gets flag "Y" and
            ' shows its clear-all button; otherwise it gets "N" and is preloaded with the current
            ' lines.
            If mBarcodeCount = False Then
                SetTempBlank()
                myFormParameterStrA = "Y"
                frmBarcodereadtrans.BtnClearAll.Visible = True
            Else
                myFormParameterStrA = "N"
                frmBarcodereadtrans.BtnClearAll.Visible = False
                ' SetTempBarcode runs before the loop, so rows are added to myDsBarcode only after
                ' it has prepared that table.
                SetTempBarcode()
                GridView.MoveFirst()
                For mCount = 0 To GridView.RowCount - 1
                    If Trim(CStr(GridView.GetFocusedRowCellValue("Stcode"))).Length > 0 Then
                        '=============================================================================รวมบาร์โค้ดเดียว
                        mSql = "Select * From View_stcode Where Stcode=@Stcode "
                        mSql &= " And Stitem=@Stitem "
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
                        ' The parameters are added in the same order they appear in the SQL,
                        ' because OleDb binds them by position, not by name.
                        myAdapter.SelectCommand.Parameters.AddWithValue("@Stcode", GridView.GetFocusedRowCellValue("Stcode"))
                        myAdapter.SelectCommand.Parameters.AddWithValue("@Stitem", GridView.GetFocusedRowCellValue("Stitem"))

                        Dim myDs As New DataSet
                        ' Fill opens myConn if it is closed and closes it again afterwards, so no
                        ' explicit Open is needed here.
                        myAdapter.Fill(myDs, "View_stcode")

                        If myDs.Tables("View_stcode").Rows.Count > 0 Then
                            Dim nRow As DataRow
                            nRow = myDsBarcode.Tables("View_stcode").NewRow
                            nRow("Item") = GridView.GetFocusedRowCellValue("Item")
                            nRow("Stcode") = GridView.GetFocusedRowCellValue("Stcode")
                            nRow("Barcodeitem") = myDs.Tables("View_stcode").Rows(0)("Barcodeitem")
                            nRow("Stdes") = GridView.GetFocusedRowCellValue("Stdes")
                            nRow("Stgroupcode") = GridView.GetFocusedRowCellValue("Stgroupcode")
                            nRow("Stitem") = GridView.GetFocusedRowCellValue("Stitem")
                            nRow("Usecount") = GridView.GetFocusedRowCellValue("Usecount")
                            nRow("Stcut") = GridView.GetFocusedRowCellValue("Stcut")
                            nRow("Stminus") = GridView.GetFocusedRowCellValue("Stminus")
                            nRow("Cuttype") = GridView.GetFocusedRowCellValue("Cuttype")
                            nRow("Costtype") = GridView.GetFocusedRowCellValue("Costtype")
                            nRow("SNtype") = GridView.GetFocusedRowCellValue("SNtype")
                            nRow("SN") = GridView.GetFocusedRowCellValue("SN")
                            nRow("Quan") = GridView.GetFocusedRowCellValue("Quan")
                            nRow("Stquan") = GridView.GetFocusedRowCellValue("Stquan")
                            nRow("Locationsrc") = GridView.GetFocusedRowCellValue("Locationsrc")
                            nRow("Locationdes") = GridView.GetFocusedRowCellValue("Locationdes")
                            nRow("Refstcarditem") = GridView.GetFocusedRowCellValue("Refstcarditem")
                            myDsBarcode.Tables("View_stcode").Rows.Add(nRow)
                        End If
                    End If
                    GridView.MoveNext()
                Next
                frmBarcodereadtrans.GridControl.DataSource = myDsBarcode.Tables("View_stcode")
            End If

            ' The dialog is modal, and myDsBarcode is read only after it closes, so any rows the
            ' dialog adds, edits or removes in that shared table decide what the grid becomes.
            frmBarcodereadtrans.ShowDialog(Me)

            ' If the table is empty, the grid is not rebuilt; the Finally block still resets the
            ' cursor, the flag and the connection.
            If myDsBarcode.Tables("View_stcode").Rows.Count = 0 Then
                Me.GridView.MoveFirst()
                Exit Sub
            End If

            Windows.Forms.Cursor.Current = Cursors.WaitCursor

            ' mChkLoop stays False while rows are written into the grid, and only the Finally
            ' block sets it back to True.
            mChkLoop = False

            ' SetTempBlank is called between the dialog and the rebuild loop, so the loop adds its
            ' rows after that reset.
            SetTempBlank()

            mC = 0
            Dim mStcode As String = ""
            mQuan = 0
            mStdcost = 0

            ' Each myDsBarcode row becomes one new grid row, in table order; for example, three
            ' rows left after the dialog give three AddNewRow calls, each filled while it has
            ' focus.
            For mCount = 0 To myDsBarcode.Tables("View_stcode").Rows.Count - 1
                mChkLoop = False
                mC = mC + 1
                mStcode = myDsBarcode.Tables("View_stcode").Rows(mCount)("Stcode")
                mQuan = myDsBarcode.Tables("View_stcode").Rows(mCount)("Quan")
                ' The standard cost is computed from the stock code, the quantity and the row's
                ' Costtype, with an empty fourth argument, and is written to the Stdcost column.
                mStdcost = CalcCost(mStcode, mQuan, myDsBarcode.Tables("View_stcode").Rows(mCount)("Costtype"), "")

                GridView.AddNewRow()
                GridView.SetFocusedRowCellValue(GridView.Columns("Item"), myDsBarcode.Tables("View_stcode").Rows(mCount)("Item"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Stcode"), mStcode)
                GridView.SetFocusedRowCellValue(GridView.Columns("Stdes"), myDsBarcode.Tables("View_stcode").Rows(mCount)("Stdes"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Stgroupcode"), myDsBarcode.Tables("View_stcode").Rows(mCount)("Stgroupcode"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Stitem"), myDsBarcode.Tables("View_stcode").Rows(mCount)("Stitem"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), myDsBarcode.Tables("View_stcode").Rows(mCount)("Usecount"))
                ' Stcut is always set to 1 here, even though the table row carries the Stcut value
                ' copied from the grid earlier.
                GridView.SetFocusedRowCellValue(GridView.Columns("Stcut"), 1)
                GridView.SetFocusedRowCellValue(GridView.Columns("Cuttype"), myDsBarcode.Tables("View_stcode").Rows(mCount)("Cuttype"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Costtype"), myDsBarcode.Tables("View_stcode").Rows(mCount)("Costtype"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Stminus"), myDsBarcode.Tables("View_stcode").Rows(mCount)("Stminus"))
                GridView.SetFocusedRowCellValue(GridView.Columns("SNtype"), myDsBarcode.Tables("View_stcode").Rows(mCount)("SNtype"))
                GridView.SetFocusedRowCellValue(GridView.Columns("SN"), myDsBarcode.Tables("View_stcode").Rows(mCount)("SN"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), myDsBarcode.Tables("View_stcode").Rows(mCount)("Quan"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), myDsBarcode.Tables("View_stcode").Rows(mCount)("Stquan"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Stdcost"), mStdcost)
                GridView.SetFocusedRowCellValue(GridView.Columns("Locationsrc"), myDsBarcode.Tables("View_stcode").Rows(mCount)("Locationsrc"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Locationdes"), myDsBarcode.Tables("View_stcode").Rows(mCount)("Locationdes"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Refstcarditem"), myDsBarcode.Tables("View_stcode").Rows(mCount)("Refstcarditem"))
            Next
            Me.GridView.MoveFirst()
            mChkLoop = False

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Finally runs on the early Exit Sub and after errors as well, so the flag, the cursor
            ' and the connection are restored on every path.
            mChkLoop = True
            Windows.Forms.Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

    Private Sub BtnCleartext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCleartext.Click
        ' With the box blank, the next search filters by date range instead of by text.
        TxtSeektransfer.Text = ""
    End Sub

    Private Sub BtnSeektransfer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeektransfer.Click
        SeekDataFHD()
    End Sub

    Private Sub SeekDataFHD()
        ' Each search creates a new connection and command for the configured provider and
        ' replaces the shared myConn and myCmd objects.
        Windows.Forms.Cursor.Current = Cursors.WaitCursor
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

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Headers with an empty Docno are always excluded, whichever filter is added below.
            mSql = "Select * From Transferhead Where Docno <> '' "
            ' Text search and date search are alternatives: blank text (after Trim) filters on
            ' Days between the two date pickers through SeekDate, and any text filters on Docno or
            ' Personname instead.
            If Trim(TxtSeektransfer.Text) = "" Then
                mSql &= " And Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
            Else
                mSql &= " And (Docno Like @Seekdocno or Personname Like @Seekperson)"
            End If
            mSql &= " Order by Days,Docno "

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
            If Trim(TxtSeektransfer.Text) <> "" Then
                ' The text is wrapped in % wildcards for a substring match; for example, "TR"
                ' becomes "%TR%" and matches any Docno or Personname containing TR. The untrimmed
                ' text is used, so surrounding spaces become part of the pattern.
                myAdapter.SelectCommand.Parameters.AddWithValue("@Seekdocno", "%" & TxtSeektransfer.Text & "%")
                myAdapter.SelectCommand.Parameters.AddWithValue("@Seekperson", "%" & TxtSeektransfer.Text & "%")
            End If

            Dim myDs As New DataSet
            myAdapter.Fill(myDs, "Transferhead")
            ' The grid is bound to the new table, replacing the previous result, and rows come
            ' back sorted by Days and then Docno.
            GridControlSeektransfer.DataSource = myDs.Tables("Transferhead")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            Windows.Forms.Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub GridViewSeektransfer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridViewSeektransfer.Click
        ' The RowCount check keeps a click on an empty result grid from reading a Docno; when rows
        ' exist, the focused row's Docno is put in TxtDocno and that document is loaded.
        If GridViewSeektransfer.RowCount > 0 Then
            TxtDocno.Text = GridViewSeektransfer.GetFocusedRowCellValue("Docno")
            ShowTransfer(TxtDocno.Text)
        End If
    End Sub
End Class
