' Three tasks run on the form: filling two text boxes from an Opencode record, quick-generating
' grid rows from every Stcodemain record with Cuttype='Y', and a round trip through
' Frm_barcoderead that rebuilds the grid from the View_stcode table in myDsBarcode. All three
' share form-level objects: myConn, myCmd, myAdapter and mySqldr. They also share myDatabasetype,
' which picks the provider (0 OleDb, 1 SqlClient, 2 MySQL). The two grid routines set mChkLoop to
' False while they write rows and set it back to True in their Finally blocks. Both clear
' temporary state with SetTempBlank and leave it to ShowStcode to fill each new row's details.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository.RepositoryItemLookUpEditBase

Partial Public Class Frm_recvother
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Looks up the Opencode key by exact match and copies Opencode and Opendes into the text
    ''' boxes. An empty SeekCode returns at once. A code with no match leaves both boxes unchanged.
    ''' </summary>
    Private Sub ShowOpencode(ByVal SeekCode As String)
        Dim mySql As String
        If SeekCode.Length = 0 Then Exit Sub

        ' If myDatabasetype is not 0, 1 or 2, no case matches, so myConn and myCmd keep whatever
        ' objects they already held.
        Select Case myDatabasetype
            Case 0 : myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1 : myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2 : myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        mySql = ""
        Try
            With myConn
                ' The connection is closed before its ConnectionString is reassigned, because
                ' ADO.NET does not allow changing the connection string on an open connection.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' OleDb binds parameters by position through the ? placeholder, so the name
            ' "@Opencode" matters only to SqlClient and MySQL, which bind by name.
            If myDatabasetype = 0 Then
                mySql = "Select * From Opencode Where Opencode=?"
            Else
                mySql = "Select * From Opencode Where Opencode=@Opencode"
            End If
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Opencode", SeekCode)
                mySqldr = .ExecuteReader
            End With
            ' Read is called before HasRows. When a row matches, the reader is already on the
            ' first row when the items are read, so only that first match is used.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                TxtOpencode.Text = mySqldr.Item("Opencode")
                TxtOpendes.Text = mySqldr.Item("Opendes")
            End If
            mySqldr.Close()
            myConn.Close()
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(mErrorMsg + ex.Message, "Message", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
            myConn.Close()
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Appends one grid row per Cuttype='Y' item, in Stcode order, after resetting temporary data
    ''' with SetTempBlank and SetTempSN. ShowStcode then fills each row's details, with 1 in the
    ''' slot that the barcode routine fills with a row's Quan.
    ''' </summary>
    Private Sub BtnQuickGen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnQuickGen.Click
        Dim mySql As String
        Dim mToken As Integer
        ' The wait cursor is restored in Finally, so it is restored on both success and error.
        Cursor.Current = Cursors.WaitCursor
        '=====================================================================
        mChkLoop = False
        SetTempBlank()
        SetTempSN()
        Select Case myDatabasetype
            Case 0 : myConn = New OleDb.OleDbConnection
            Case 1 : myConn = New SqlClient.SqlConnection
            Case 2 : myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        Dim di As DataSet
        Dim mRecordI As Integer
        '====================================================================
        mySql = ""
        '-----------------------------------------------------------------
        'STEP-A:
        '2013/05/27
        mySql = "Select * From Stcodemain Where Cuttype='Y' Order By Stcode "

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Select Case myDatabasetype
                Case 0 : myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySql, myConn)
                Case 1 : myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
                Case 2 : myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySql, myConn)
            End Select
            di = New DataSet
            ' Fill reads every matching record into the in-memory table "Stcodemain", and the loop
            ' works from that table rather than from an open reader.
            myAdapter.Fill(di, "Stcodemain")
            Dim mStcode As String
            '==========================================
            mStcode = ""
            For mRecordI = 0 To di.Tables("Stcodemain").Rows.Count - 1
                mStcode = di.Tables("Stcodemain").Rows(mRecordI).Item("Stcode")

                ' Item numbers continue from whatever row is last at that moment. For example, if
                ' the last row's Item is 3, the generated rows get 4, 5, 6 and so on.
                GridView.MoveLast()
                mToken = GridView.GetFocusedRowCellValue("Item")
                GridView.AddNewRow()
                GridView.SetFocusedRowCellValue(GridView.Columns.Item("Item"), mToken + 1)
                GridView.SetFocusedRowCellValue(GridView.Columns.Item("Stcode"), mStcode)
                ShowStcode(mStcode, 1)
            Next
            myConn.Close()

            '=========================================
            GridView.MoveFirst()
            '=========================================


        Catch ex As Exception
            ' Exit Sub still runs Finally, so the cursor, mChkLoop and the connection are reset
            ' after an error too.
            System.Windows.Forms.MessageBox.Show(mErrorMsg + ex.Message, "Message", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
            Exit Sub
        Finally
            Cursor.Current = Cursors.Default
            mChkLoop = True
            ' Calling Close on a connection that is already closed does nothing in ADO.NET, so the
            ' earlier Close does not conflict with this one.
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Shows the barcode dialog modally. When any grid row has a Stcode, those rows are first
    ''' copied into View_stcode and bound to the dialog's grid. Afterwards the grid is rebuilt from
    ''' View_stcode, provided that table still holds rows.
    ''' </summary>
    Private Sub BtnBarcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBarcode.Click
        Dim f As Frm_barcoderead
        Dim mChkInput As Boolean
        Dim mBaseIndex, mPg As Integer
        Dim mStcode, mStbarcode As String

        Dim mProductmoney As Decimal
        Dim mRowQ As DataRow

        Try
            mChkInput = False
            GridView.MoveFirst()

            ' The scan works by moving focus row by row and stops at the first nonblank Stcode.
            ' Focus is moved back to the first row afterwards.
            For mBaseIndex = 0 To GridView.RowCount - 1
                If Trim(GridView.GetFocusedRowCellValue("Stcode")).Length > 0 Then
                    mChkInput = True
                    Exit For
                End If
                GridView.MoveNext()
            Next
            GridView.MoveFirst()
            f = New Frm_barcoderead
            ' myFormSize "ORG" places the dialog at myScreenX and myScreenY, and "FHD" centres it.
            ' Any other value leaves the default start position.
            If myFormSize = "ORG" Then f.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then f.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            ' With no coded rows, myFormParameterStrA becomes "Y" and the dialog's BtnClearAll is
            ' shown. Otherwise it becomes "N" and the button is hidden.
            If mChkInput = False Then
                SetTempBlank()
                SetTempSN()
                myFormParameterStrA = "Y"
                f.BtnClearAll.Visible = True
            Else
                myFormParameterStrA = "N"
                f.BtnClearAll.Visible = False
                SetTempBarcode()
                GridView.MoveFirst()
                For mPg = 0 To GridView.RowCount - 1
                    If Trim(GridView.GetFocusedRowCellValue("Stcode")).Length > 0 Then
                        mRowQ = myDsBarcode.Tables("View_stcode").NewRow
                        mRowQ("Stcode") = GridView.GetFocusedRowCellValue("Stcode")
                        mRowQ("Stdes") = GridView.GetFocusedRowCellValue("Stdes")
                        mRowQ("Stgroupcode") = GridView.GetFocusedRowCellValue("Stgroupcode")
                        mRowQ("Stitem") = GridView.GetFocusedRowCellValue("Stitem")
                        mRowQ("Usecount") = GridView.GetFocusedRowCellValue("Usecount")
                        mRowQ("Stcut") = GridView.GetFocusedRowCellValue("Stcut")
                        ' A nonblank form-level myLocationcode replaces each row's own
                        ' Locationcode.
                        If Trim(myLocationcode).Length = 0 Then
                            mRowQ("Locationcode") = GridView.GetFocusedRowCellValue("Locationcode")
                        Else
                            mRowQ("Locationcode") = myLocationcode
                        End If
                        mRowQ("Cuttype") = GridView.GetFocusedRowCellValue("Cuttype")
                        mRowQ("Costtype") = GridView.GetFocusedRowCellValue("Costtype")
                        mRowQ("Stminus") = GridView.GetFocusedRowCellValue("Stminus")
                        mRowQ("SNtype") = GridView.GetFocusedRowCellValue("SNtype")
                        mRowQ("Quan") = GridView.GetFocusedRowCellValue("Quan")
                        mRowQ("Stquan") = GridView.GetFocusedRowCellValue("Stquan")
                        ' The grid's Cost value is stored as Productmoney. The rebuild below reads
                        ' it back and reapplies it as Cost.
                        mRowQ("Productmoney") = GridView.GetFocusedRowCellValue("Cost")
                        myDsBarcode.Tables("View_stcode").Rows.Add(mRowQ)
                    End If
                    GridView.MoveNext()
                Next
                '========================================================================
                f.GridControl.DataSource = myDsBarcode.Tables("View_stcode")
            End If
            f.ShowDialog(Me)
            ' If View_stcode is empty when the dialog closes, the routine returns without
            ' rebuilding the grid.
            If myDsBarcode.Tables("View_stcode").Rows.Count = 0 Then
                GridView.MoveFirst()
                Exit Sub
            End If
            Cursor.Current = Cursors.WaitCursor
            mChkLoop = False
            SetTempBlank()
            '解析的主程式
            Dim mStitem As Integer
            Dim mQuan As Decimal
            mStitem = 0
            mStcode = ""
            mQuan = 0
            mProductmoney = 0
            mStbarcode = ""
            ' Each View_stcode row becomes a new grid row, numbered 1, 2, 3 and so on in table
            ' order. Its columns are first set to defaults (Cuttype "Y", Costtype "1", Stminus
            ' "Y", SNtype "N", numbers 0), and then ShowStcode fills them.
            For mPg = 0 To myDsBarcode.Tables("View_stcode").Rows.Count - 1
                mChkLoop = False
                mStitem = mStitem + 1
                mStcode = myDsBarcode.Tables("View_stcode").Rows(mPg).Item("Stcode")
                mQuan = myDsBarcode.Tables("View_stcode").Rows(mPg).Item("Quan")
                mProductmoney = myDsBarcode.Tables("View_stcode").Rows(mPg).Item("Productmoney")
                ' ToString turns a DBNull Stbarcode into an empty string, so the Trim test below
                ' does not fail on a missing value.
                mStbarcode = myDsBarcode.Tables("View_stcode").Rows(mPg).Item("Stbarcode").ToString()

                GridView.AddNewRow()
                '=======================================================
                GridView.SetFocusedRowCellValue(GridView.Columns.Item("Item"), mStitem)
                GridView.SetFocusedRowCellValue(GridView.Columns.Item("Stcode"), mStcode)
                GridView.SetFocusedRowCellValue(GridView.Columns.Item("Stdes"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns.Item("Stgroupcode"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns.Item("Stitem"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns.Item("Usecount"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns.Item("Stcut"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns.Item("Locationcode"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns.Item("Cuttype"), "Y")
                GridView.SetFocusedRowCellValue(GridView.Columns.Item("Costtype"), "1")
                GridView.SetFocusedRowCellValue(GridView.Columns.Item("Stminus"), "Y")
                GridView.SetFocusedRowCellValue(GridView.Columns.Item("SNtype"), "N")
                GridView.SetFocusedRowCellValue(GridView.Columns.Item("SNshow"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns.Item("Quan"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns.Item("Stquan"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns.Item("Cost"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns.Item("Sumcost"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns.Item("Reduceitempercent"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns.Item("Reduceitemmoney"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns.Item("Amount"), 0.0)
                '=======================================================
                If Trim(mStbarcode).Length > 0 Then
                    mStcode = mStbarcode
                End If
                Call ShowStcode(mStcode, mQuan)
                '=======================================================
                If mProductmoney > 0 Then
                    GridView.SetFocusedRowCellValue(GridView.Columns.Item("Cost"), mProductmoney)
                    Call CalcAmount()
                End If

            Next
            ' When exactly one row results, a new row is added and the focused row is then deleted
            ' before the totals are recalculated.
            If GridView.RowCount = 1 Then
                GridView.AddNewRow()
                GridView.DeleteRow(GridView.FocusedRowHandle)
                Call CalcAmount()
            End If
            GridView.MoveFirst() '2012/04/03
            ' mChkLoop is cleared again before the final CalcAmount. Finally sets it back to True.
            mChkLoop = False '2014/08/19

            Call CalcAmount()
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(mErrorMsg + ex.Message, "Message", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
            Exit Sub
        Finally
            mChkLoop = True
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

End Class
