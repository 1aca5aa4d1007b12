' Prepares empty, correctly shaped data for the sale form by running queries that filter on a
' placeholder document key, so the filled tables carry each source's columns. Each routine picks
' the connection, adapter and command classes from myDatabasetype (0 OleDb, 1 SqlClient, 2
' MySqlClient), opens myStrConn, fills new DataSets and closes the connection. SetTemp binds a
' Saledetail table to the grid and seeds it with default rows, then fills myDsCash and
' myDsSaleLot. SetTempBlank binds the grid without adding rows and fills only myDsCash, while
' SetTempSN fills only myDsSaleSN. All three set mChkLoop to False on entry and back to True when
' they finish.
Imports System.Data.OleDb
Imports MySql.Data
Partial Public Class Frm_sale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the grid from scratch and replaces the cash and lot datasets, so any rows the grid
    ''' showed before are discarded when the new table is bound.
    ''' </summary>
    Private Sub SetTemp()


        '-------------------Temp---------------------------

        mChkLoop = False

        ' The same index picks the matching adapter and command classes further down, so the
        ' connection, adapter and command always come from one provider.
        Select Case myDatabasetype
            Case 0 : myConn = New OleDbConnection
            Case 1 : myConn = New SqlClient.SqlConnection
            Case 2 : myConn = New MySqlClient.MySqlConnection
        End Select

        Dim strSql As String = ""

        strSql = "Select * From Saledetail Where Docno='BLANK' "

        Dim NullDataset As DataSet

        Dim RowAdd As Integer

        Try
            With myConn
                ' A freshly created connection is closed, but the check keeps the ConnectionString
                ' assignment valid, since it cannot be changed while a connection is open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Select Case myDatabasetype
                Case 0 : myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(strSql, myConn)
                Case 1 : myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(strSql, myConn)
                Case 2 : myAdapter = New MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlClient.MySqlCommand(strSql, myConn)
            End Select

            NullDataset = New DataSet

            ' Fill creates a table named Saledetail with the query's columns. Binding it gives the
            ' grid its column set, which the Columns lookups below rely on.
            myAdapter.Fill(NullDataset, "Saledetail")
            GridControl.DataSource = NullDataset.Tables("Saledetail")

            'Add Blank Row
            RowAdd = 10
            ' The count depends on the form layout: "FHD" gives 25 starter rows and any other
            ' value gives 10.
            If myFormSize = "FHD" Then RowAdd = 25
            For i As Integer = 1 To RowAdd
                ' AddNewRow moves focus to the new row, so each SetFocusedRowCellValue call below
                ' writes into that row. Item numbers the rows 1 to RowAdd, text fields start
                ' empty, amounts start at zero, and the flag columns get their default Y, N or "1"
                ' values.
                GridView.AddNewRow()
                GridView.SetFocusedRowCellValue(GridView.Columns("Item"), i)
                GridView.SetFocusedRowCellValue(GridView.Columns("Stcode"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Stdes"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Stgroupcode"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Stitem"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Stcut"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Locationcode"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Cuttype"), "Y")
                GridView.SetFocusedRowCellValue(GridView.Columns("Costtype"), "1")
                GridView.SetFocusedRowCellValue(GridView.Columns("Stminus"), "Y")
                GridView.SetFocusedRowCellValue(GridView.Columns("SNtype"), "N")
                GridView.SetFocusedRowCellValue(GridView.Columns("SNshow"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Price"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Sumprice"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Sumcost"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitempercent"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitemmoney"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Freestatus"), "N")
                GridView.SetFocusedRowCellValue(GridView.Columns("Freelink"), 0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Saleacc"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Vatcalc"), "Y")
            Next i

            ' After the loop, focus sits on the last added row. This puts it back on row 1 so
            ' entry starts at the top.
            GridView.MoveFirst()

            ' The placeholder reference gives a View_cash table with the view's columns. It is
            ' stored in myDsCash rather than bound, so other form code can use it.
            strSql = "Select * From View_cash Where Refdoc='XXXXBlankXXXX' "

            Select Case myDatabasetype
                Case 0 : myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(strSql, myConn)
                Case 1 : myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(strSql, myConn)
                Case 2 : myAdapter = New MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlClient.MySqlCommand(strSql, myConn)
            End Select

            myDsCash = New DataSet
            myDsCash.Clear()
            myAdapter.Fill(myDsCash, "View_cash")

            ' Lot rows are loaded the same way into myDsSaleLot under the table name Salelotno.
            strSql = "Select * From Salelotno Where Docno='XXXXBlankXXXX' "

            Select Case myDatabasetype
                Case 0 : myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(strSql, myConn)
                Case 1 : myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(strSql, myConn)
                Case 2 : myAdapter = New MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlClient.MySqlCommand(strSql, myConn)
            End Select

            myDsSaleLot = New DataSet
            myDsSaleLot.Clear()
            myAdapter.Fill(myDsSaleLot, "Salelotno")

            ' The Finally block closes the connection again. Calling Close on an already closed
            ' ADO.NET connection is allowed, so the success path does no harm.
            myConn.Close()

        Catch ex As Exception
            ' Any failure in opening or filling ends up here. The datasets filled before the
            ' failing step keep their new contents, and the later ones are left as they were.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' This runs on both success and failure, so mChkLoop cannot stay False after the
            ' routine returns.
            mChkLoop = True
            myConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Same steps as SetTemp, except the grid gets the empty Saledetail table with no starter rows
    ''' and the lot query is skipped, so myDsSaleLot keeps its current contents.
    ''' </summary>
    Private Sub SetTempBlank()


        '-------------------Temp---------------------------

        mChkLoop = False


        Select Case myDatabasetype
            Case 0 : myConn = New OleDbConnection
            Case 1 : myConn = New SqlClient.SqlConnection
            Case 2 : myConn = New MySqlClient.MySqlConnection
        End Select

        Dim strSql As String = ""

        strSql = "Select * From Saledetail Where Docno='BLANK' "

        Dim NullDataset As DataSet


        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Select Case myDatabasetype
                Case 0 : myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(strSql, myConn)
                Case 1 : myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(strSql, myConn)
                Case 2 : myAdapter = New MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlClient.MySqlCommand(strSql, myConn)
            End Select

            NullDataset = New DataSet

            myAdapter.Fill(NullDataset, "Saledetail")
            ' With no rows added, the bound table stays empty and the grid shows only its columns.
            GridControl.DataSource = NullDataset.Tables("Saledetail")
            GridView.MoveFirst()

            strSql = "Select * From View_cash Where Refdoc='XXXXBlankXXXX' "

            Select Case myDatabasetype
                Case 0 : myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(strSql, myConn)
                Case 1 : myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(strSql, myConn)
                Case 2 : myAdapter = New MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlClient.MySqlCommand(strSql, myConn)
            End Select

            myDsCash = New DataSet
            myDsCash.Clear()
            myAdapter.Fill(myDsCash, "View_cash")

            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            mChkLoop = True
            myConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds only the serial-number dataset. It opens its own connection, so it does not depend
    ''' on SetTemp or SetTempBlank having run first.
    ''' </summary>
    Private Sub SetTempSN()


        '-------------------Temp---------------------------

        mChkLoop = False


        Select Case myDatabasetype
            Case 0 : myConn = New OleDbConnection
            Case 1 : myConn = New SqlClient.SqlConnection
            Case 2 : myConn = New MySqlClient.MySqlConnection
        End Select
        Dim StrSql As String = ""


        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With


            StrSql = "Select * From SaleSN Where Docno='XXXXBlankXXXX'"
            Select Case myDatabasetype
                Case 0 : myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(StrSql, myConn)
                Case 1 : myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(StrSql, myConn)
                Case 2 : myAdapter = New MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlClient.MySqlCommand(StrSql, myConn)
            End Select


            myDsSaleSN = New DataSet
            myDsSaleSN.Clear()
            ' The table is named "mySN" rather than after SaleSN, so code reading myDsSaleSN has
            ' to use that name.
            myAdapter.Fill(myDsSaleSN, "mySN")

            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            mChkLoop = True
            myConn.Close()
        End Try

    End Sub

End Class
