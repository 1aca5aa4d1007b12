' Builds the form's working tables by reading rows that match a fixed placeholder document number,
' then binds or stores them, and also handles removing an item row, exiting the form, and
' two-decimal rounding. Each loader picks its connection, command and adapter types from
' myDatabasetype: 0 is OleDb, 1 is SQL Server and 2 is MySQL. SetTemp fills the detail grid and
' the shared myDsCash and myDsArLot datasets, SetTempSN fills myDataset, and SetTempSeek fills the
' header search grid. They share the myConn and myAdapter fields and overwrite them on every call.
' SetTemp, SetTempSN and BtnRemoveItem_Click set mChkLoop to False while they run and back to True
' when they finish.
Partial Public Class Frm_aradd
    Inherits System.Windows.Forms.Form

    Private Sub SetTemp()
        ' mChkLoop is set back to True in Finally, so it returns to True even when loading fails.
        mChkLoop = False
        ' Any value other than 0, 1 or 2 creates no new connection, and the method goes on with
        ' whatever object myConn already holds.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        Dim myDs As DataSet
        Dim strSql As String = ""
        ' Aliasing Price as Oldprice gives each detail row a second column that starts with the
        ' same value as Price.
        strSql = "Select Aradddetail.*,Price As Oldprice From Aradddetail Where Docno='XXXXBLANKXXXX' "
        Try
            With myConn
                ' ConnectionString can only be changed on a closed connection, so an open one is
                ' closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' The adapter and command must come from the same provider as myConn, so the provider
            ' switch is repeated before each query.
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(strSql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(strSql, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter()
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(strSql, myConn)
            End Select
            myDs = New DataSet
            ' Fill leaves an already open connection open, so all three queries reuse it until the
            ' explicit Close.
            myAdapter.Fill(myDs, "Aradddetail")
            ' The grid is bound straight to the DataTable, so edits made in the grid change this
            ' table.
            GridControl.DataSource = myDs.Tables("Aradddetail")
            strSql = "Select * From View_cash Where Refdoc='XXXXBlankXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(strSql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(strSql, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter()
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(strSql, myConn)
            End Select
            myDsCash = New DataSet
            myDsCash.Clear()
            ' Later code must look up this table by the name "View_cash".
            myAdapter.Fill(myDsCash, "View_cash")

            strSql = "Select * From Araddlotno Where Docno='XXXXBlankXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(strSql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(strSql, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter()
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(strSql, myConn)
            End Select
            myDsArLot = New DataSet
            myDsArLot.Clear()
            myAdapter.Fill(myDsArLot, "Araddlotno")
            myConn.Close()
        Catch ex As Exception
            ' The error is shown and not rethrown, so any dataset that was not reached keeps its
            ' earlier contents.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            mChkLoop = True
            ' Calling Close on a connection that is already closed has no effect, so closing again
            ' here after the Close inside Try does no harm.
            myConn.Close()
        End Try
    End Sub
    Private Sub SetTempSN()
        mChkLoop = False

        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        Dim strSql As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            strSql = "Select * From AraddSN Where Docno='XXXXBlankXXXX'"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(strSql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(strSql, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter()
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(strSql, myConn)
            End Select
            myDataset = New DataSet
            myDataset.Clear()
            ' The table is stored under the name "mySN", not "AraddSN", so lookups in myDataset
            ' must use "mySN".
            myAdapter.Fill(myDataset, "mySN")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            mChkLoop = True
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Unlike the other loaders, this method does not change mChkLoop.
    ''' </summary>
    Private Sub SetTempSeek()
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        Dim myDs As DataSet
        Dim strSql As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            strSql = "Select * from Araddhead Where Docno = 'XXXXBLANKXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(strSql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(strSql, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter()
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(strSql, myConn)
            End Select
            myDs = New DataSet
            myAdapter.Fill(myDs, "Araddhead")
            ' The header rows go to the search grid, not to the detail grid bound in SetTemp.
            GridControlSeekaradd.DataSource = myDs.Tables("Araddhead")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            myConn.Close()

        End Try
    End Sub
    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    Private Sub BtnRemoveItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRemoveItem.Click
        mChkLoop = False
        ' Only the focused row is removed, and with no focused row there is nothing to delete.
        GridView.DeleteRow(GridView.FocusedRowHandle)
        ' When the last row is gone, both groups of totals are set to zero here instead of calling
        ' CalcTax.
        If GridView.RowCount = 0 Then
            TxtTotalamount.Value = 0
            TxtTotaltrade.Value = 0
            TxtTotaltax.Value = 0
            TxtTotalall.Value = 0

            TxtNewmoney.Value = 0
            TxtNewdiff.Value = 0
            TxtNewtax.Value = 0
            TxtNewall.Value = 0
        Else
            ' With rows still present, CalcTax works the totals out again from the rows that
            ' remain.
            CalcTax()
        End If
        mChkLoop = True
    End Sub

    ''' <summary>
    ''' Rounds to two decimals by formatting and then parsing back under the current culture. For
    ''' example, 1234.567 becomes "1,234.57" and then 1234.57. A value that rounds to zero returns a
    ''' Double 0.0, and other values return a Decimal.
    ''' </summary>
    Public Function ConV2Unit(ByVal mNumbercon As Decimal) As Object
        Dim mResult As Decimal
        ' The pattern has no 0 placeholders, so a value that rounds to zero would format to text
        ' that CDec can't parse.
        If Math.Round(mNumbercon, 2, MidpointRounding.AwayFromZero) = 0 Then
            ConV2Unit = 0.0
            Exit Function
        End If
        mResult = CDec(Format(mNumbercon, "#,###,###,###.##"))
        Return mResult
    End Function

End Class
