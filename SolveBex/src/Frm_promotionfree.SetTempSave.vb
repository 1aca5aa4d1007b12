' Sets up the promotion form's two grids with blank starting rows and sends the toolbar save to an
' add or an edit. Each setup routine uses myDatabasetype to pick an ADO.NET provider (0 OleDb, 1
' SQL Server, 2 MySQL) and builds a connection and adapter of that kind. It fills a new DataSet,
' binds the resulting table to a grid and then appends default rows through the grid view. The
' shared fields myConn and myAdapter are replaced on every call, so they keep the objects from
' whichever routine ran last. SaveData checks the add and edit flags, then calls AddData or
' EditData depending on ChkMode(Text).
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports System.Data.SqlClient

Partial Public Class Frm_promotionfree
    Inherits System.Windows.Forms.Form

    Private Sub SetTemp()

        ' A value other than 0, 1 or 2 creates no new connection, so myConn keeps whatever object
        ' it already held.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select

        Dim mstrsql As String
        mstrsql = ""
        ' Filtering on the literal code 'BLANK' gives Fill the table's columns for the grid to
        ' bind to; any rows actually stored under that code would be loaded as well.
        mstrsql = "Select * From Profreehead Where Promotioncode = 'BLANK' "

        Try

            With (myConn)
                If (.State = System.Data.ConnectionState.Open) Then
                    .Close()
                End If
                ' Every routine opens with the same shared connection string myStrConn, whichever
                ' provider was chosen.
                .ConnectionString = myStrConn
                .Open()
            End With

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mstrsql, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mstrsql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mstrsql, myConn)

            End Select

            Dim myDset As DataSet
            myDset = New DataSet
            ' Fill creates a DataTable named "Profreehead" from the query's columns, and the next
            ' line looks the table up by that same name.
            myAdapter.Fill(myDset, "Profreehead")
            GridControl.DataSource = myDset.Tables("Profreehead")

            Dim nRow As Integer
            ' AddNewRow focuses the row it adds, so the SetFocusedRowCellValue calls that follow
            ' write into the new row; five rows get an empty code, "1" in Procalc and Profreeby,
            ' and 0.0 in Provalue.
            For nRow = 1 To 5
                GridView.AddNewRow()
                GridView.SetFocusedRowCellValue(GridView.Columns("Procode"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Prodes"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Procalc"), "1")
                GridView.SetFocusedRowCellValue(GridView.Columns("Provalue"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Profreeby"), "1")
            Next
            ' Returns focus to the first row after the added rows left it on the last one.
            GridView.MoveFirst()

            ' Close also runs in Finally, and closing an already closed ADO.NET connection is
            ' allowed, so both calls together are harmless.
            myConn.Close()

        Catch ex As Exception
            ' The exception text is shown after the prefix held in mErrorMsg; the routine then
            ' ends without rethrowing.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Loads the header rows for the code typed in TxtPromotioncode and then appends a single row
    ''' whose Procode is "ALL".
    ''' </summary>
    Private Sub SetTempByType()

        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select

        Dim mstrsql As String
        mstrsql = ""
        mstrsql = "Select * From Profreehead Where Promotioncode=@Promotioncode "

        Try

            With (myConn)
                If (.State = System.Data.ConnectionState.Open) Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    ' OleDb matches parameters by position, so the named marker becomes "?",
                    ' giving "...Where Promotioncode=? ". The name passed to AddWithValue only
                    ' labels the value, which is bound in order.
                    Dim oleCmd As New OleDbCommand(Replace(mstrsql, "@Promotioncode", "?"), myConn)
                    oleCmd.Parameters.AddWithValue("@Promotioncode", TxtPromotioncode.Text)
                    myAdapter.SelectCommand = oleCmd
                Case 1
                    myAdapter = New SqlDataAdapter
                    Dim sqlCmd As New SqlCommand(mstrsql, myConn)
                    ' SQL Server and MySQL bind the named @Promotioncode directly, so the query
                    ' text is used unchanged.
                    sqlCmd.Parameters.AddWithValue("@Promotioncode", TxtPromotioncode.Text)
                    myAdapter.SelectCommand = sqlCmd
                Case 2
                    myAdapter = New MySqlDataAdapter
                    Dim mySqlCmd As New MySqlCommand(mstrsql, myConn)
                    mySqlCmd.Parameters.AddWithValue("@Promotioncode", TxtPromotioncode.Text)
                    myAdapter.SelectCommand = mySqlCmd

            End Select

            Dim mydset As DataSet
            mydset = New DataSet
            mydset.Clear()

            myAdapter.Fill(mydset, "Profreehead")
            GridControl.DataSource = mydset.Tables("Profreehead")

            Dim nRow As Integer
            ' The loop runs exactly once, adding one default row after any rows that were loaded.
            For nRow = 1 To 1
                GridView.AddNewRow()
                GridView.SetFocusedRowCellValue(GridView.Columns("Procode"), "ALL")
                GridView.SetFocusedRowCellValue(GridView.Columns("Prodes"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Procalc"), "1")
                GridView.SetFocusedRowCellValue(GridView.Columns("Provalue"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Profreeby"), "1")
            Next
            GridView.MoveFirst()

            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Does the same for the detail grid, using table Profreedetail and the 'BLANK' filter, and
    ''' appends seven default rows.
    ''' </summary>
    Private Sub SetTempSt()

        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select

        Dim mstrsql As String
        mstrsql = ""
        mstrsql = "Select * From Profreedetail Where Promotioncode = 'BLANK' "

        Try

            With (myConn)
                If (.State = System.Data.ConnectionState.Open) Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mstrsql, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mstrsql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mstrsql, myConn)

            End Select

            Dim mydset As DataSet
            mydset = New DataSet

            ' The table name given here must match the one used on the next line, or the grid is
            ' bound to Nothing.
            myAdapter.Fill(mydset, "Profreedetail")
            GridControlStcode.DataSource = mydset.Tables("Profreedetail")

            Dim nRow As Integer
            For nRow = 1 To 7
                GridViewStcode.AddNewRow()
                ' The loop counter fills Item, so the seven added rows are numbered 1 to 7 in the
                ' order they are added.
                GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Item"), nRow)
                GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Stcode"), "")
                GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Stdes"), "")
                GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Stgroupcode"), "")
                GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Stitem"), 0.0)

                GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Usecount"), "")
                GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Stcut"), 0.0)
                GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Locationcode"), "")
                ' The text flags start as Cuttype "Y", Costtype "1", Stminus "Y" and SNtype "N",
                ' and every quantity and cost column starts at 0.0.
                GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Cuttype"), "Y")

                GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Costtype"), "1")
                GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Stminus"), "Y")
                GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("SNtype"), "N")
                GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Quan"), 0.0)

                GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Stquan"), 0.0)
                GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Cost"), 0.0)
                GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Sumcost"), 0.0)

            Next
            GridViewStcode.MoveFirst()

            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        SaveData()
    End Sub

    Private Sub SaveData()

        ' Saving stops only when both flags are "N"; one allowed action is enough for the call to
        ' continue.
        If mCanadd = "N" And mCanedit = "N" Then
            Exit Sub
        End If

        ' "A" from ChkMode on the form caption leads to AddData, and any other result leads to
        ' EditData.
        If ChkMode(Text) = "A" Then
            AddData()
        Else
            EditData()
        End If

    End Sub

End Class
