' Builds empty, column-only copies of the reduce-document tables for the form's grids and
' datasets, and handles row removal and two-decimal rounding. Each loader creates a connection of
' the kind chosen by myDatabasetype (0 OLE DB, 1 SQL Server, 2 MySQL), opens it with myStrConn,
' and rebuilds the shared myAdapter for each query. Every query filters on a fixed placeholder
' document number, so the filled tables carry the table's column layout with only rows bearing
' that value. mChkLoop is cleared while SetTemp, SetTempSN and row removal run, and set back
' afterwards.
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Partial Public Class Frm_arreduce
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills three datasets in turn: the detail layout bound to GridControl, the cash view into
    ''' myDsCash, and the lot layout into myDsArLot. Finally restores mChkLoop to True even when a
    ''' query fails.
    ''' </summary>
    Private Sub SetTemp()
        mChkLoop = False
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection()
            Case 1
                myConn = New SqlClient.SqlConnection()
            Case 2
                myConn = New MySqlConnection()
        End Select

        Dim myDset As DataSet
        Dim mySqlstr As String = ""
        ' The placeholder document number stands in for a real one, so the grid starts from the
        ' detail table's columns.
        mySqlstr = "Select * From Arreducedetail Where Docno='XXXXBLANKXXXX' "
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter()
                    myAdapter.SelectCommand = New OleDbCommand(mySqlstr, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter()
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySqlstr, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter()
                    myAdapter.SelectCommand = New MySqlCommand(mySqlstr, myConn)
            End Select
            myDset = New DataSet
            myAdapter.Fill(myDset, "Arreducedetail")
            ' Binding the filled table gives the grid its columns, and rows added later land in
            ' this DataTable.
            GridControl.DataSource = myDset.Tables("Arreducedetail")

            ' The next two queries reuse the open connection, replacing myAdapter each time, so
            ' only the last adapter remains in myAdapter afterwards.
            mySqlstr = "Select * From View_cash Where Refdoc='XXXXBlankXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter()
                    myAdapter.SelectCommand = New OleDbCommand(mySqlstr, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter()
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySqlstr, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter()
                    myAdapter.SelectCommand = New MySqlCommand(mySqlstr, myConn)
            End Select
            myDsCash = New DataSet
            myDsCash.Clear()
            ' Filled under the name "View_cash", which other code must use to read this table back
            ' out of myDsCash.
            myAdapter.Fill(myDsCash, "View_cash")

            mySqlstr = "Select * From Arreducelotno Where Docno='XXXXBlankXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter()
                    myAdapter.SelectCommand = New OleDbCommand(mySqlstr, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter()
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySqlstr, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter()
                    myAdapter.SelectCommand = New MySqlCommand(mySqlstr, myConn)
            End Select
            myDsArLot = New DataSet
            myDsArLot.Clear()
            myAdapter.Fill(myDsArLot, "Arreducelotno")

            myConn.Close()
        Catch ex As Exception
            ' The error is shown but not rethrown, so the caller carries on with whatever datasets
            ' were assigned before the failing step.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            mChkLoop = True
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Loads the serial-number layout into the shared myDataset under the table name "mySN", not
    ''' the source table's name.
    ''' </summary>
    Private Sub SetTempSN()
        mChkLoop = False
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection()
            Case 1
                myConn = New SqlClient.SqlConnection()
            Case 2
                myConn = New MySqlConnection()
        End Select

        Dim mySqlstr As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mySqlstr = "Select * From ArreduceSN Where Docno='XXXXBlankXXXX'"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter()
                    myAdapter.SelectCommand = New OleDbCommand(mySqlstr, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter()
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySqlstr, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter()
                    myAdapter.SelectCommand = New MySqlCommand(mySqlstr, myConn)
            End Select
            myDataset = New DataSet
            myDataset.Clear()
            ' Any previous contents of myDataset are replaced, because a new DataSet was assigned
            ' just above.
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
    ''' Binds the header layout to the search grid and, unlike the other loaders, leaves mChkLoop
    ''' untouched.
    ''' </summary>
    Private Sub SetTempSeek()
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection()
            Case 1
                myConn = New SqlClient.SqlConnection()
            Case 2
                myConn = New MySqlConnection()
        End Select

        Dim myDset As DataSet
        Dim mySqlstr As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mySqlstr = "Select * from Arreducehead Where Docno = 'XXXXBLANKXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter()
                    myAdapter.SelectCommand = New OleDbCommand(mySqlstr, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter()
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySqlstr, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter()
                    myAdapter.SelectCommand = New MySqlCommand(mySqlstr, myConn)
            End Select
            myDset = New DataSet
            myAdapter.Fill(myDset, "Arreducehead")
            GridControlSeekarreduce.DataSource = myDset.Tables("Arreducehead")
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
    ''' <summary>
    ''' Deletes the focused row, then either zeroes every total box when the grid is empty or
    ''' recomputes them, calling CalcAmount before CalcTax.
    ''' </summary>
    Private Sub BtnRemoveItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRemoveItem.Click
        mChkLoop = False
        Me.GridView.DeleteRow(Me.GridView.FocusedRowHandle)
        ' An empty grid zeroes both the current totals and the new-amount boxes directly instead
        ' of running the calculations.
        If Me.GridView.RowCount = 0 Then
            TxtTotalamount.Value = 0
            TxtTotaltrade.Value = 0
            TxtTotaltax.Value = 0
            TxtTotalall.Value = 0

            TxtNewmoney.Value = 0
            TxtNewdiff.Value = 0
            TxtNewtax.Value = 0
            TxtNewall.Value = 0
        Else
            CalcAmount()
            CalcTax()
        End If
        mChkLoop = True
    End Sub
    ''' <summary>
    ''' Returns a value rounded to two decimals. With no As clause the result is an Object: Double
    ''' 0.0 on the early return, otherwise a Decimal. For example, 0.004 rounds to 0 and returns
    ''' early, while 1234.567 continues below.
    ''' </summary>
    Public Function ConV2Unit(ByVal mNumbercon As Decimal)
        ' Under this pattern, any value that rounds to zero formats as an empty string, which would
        ' not convert back to Decimal, so such values return early.
        If Math.Round(mNumbercon, 2, MidpointRounding.AwayFromZero) = 0 Then Return 0.0
        Dim mNumbertmp As Decimal = 0
        ' Format rounds to at most two decimals and adds group separators, and the assignment
        ' converts the text back under the current culture. For example, 1234.567 becomes
        ' "1,234.57" and then 1234.57.
        mNumbertmp = Format(mNumbercon, "#,###,###,###.##")
        Return mNumbertmp
    End Function
End Class
