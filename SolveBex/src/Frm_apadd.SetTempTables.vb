' Loads the empty working tables the document form edits, using one connection built per call from
' myDatabasetype (0 OLE DB, 1 SQL Server, 2 MySQL) and the shared myStrConn. Each loader opens
' myConn, swaps a provider-matched adapter into myAdapter for each query, and fills a DataSet.
' SetTemp fills the detail grid plus myDsCash and myDsApLot, SetTempSN fills the shared myDataset,
' and SetTempSeek binds the header search grid. SetTemp, SetTempSN and the remove-item handler
' hold mChkLoop at False while they run and set it back to True when they finish.
Imports System.Data.OleDb
Partial Public Class Frm_apadd
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the detail, cash and lot tables in one open connection; every query filters on a
    ''' fixed literal key rather than a user value, so the result is shaped by the table's columns
    ''' and any rows holding that key.
    ''' </summary>
    Private Sub SetTemp()
        mChkLoop = False
        ' Any myDatabasetype outside 0 to 2 matches no Case, so myConn and myAdapter keep whatever
        ' objects they already held.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        Dim myDataset As DataSet
        Dim mySql As String = ""
        ' Cost is selected a second time under the alias Oldcost, so each detail row carries an
        ' extra cost column beside the editable one.
        mySql = "Select Apadddetail.*,Cost As Oldcost  From Apadddetail Where Docno='BLANK' "
        Try

            With myConn
                ' The connection string can only be set while the connection is closed, so an
                ' already open connection is closed first.
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mySql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySql, myConn)
            End Select
            myDataset = New DataSet
            myAdapter.Fill(myDataset, "Apadddetail")

            ' The grid binds directly to the filled DataTable, so later grid edits are held in
            ' this table and not in a separate copy.
            GridControl.DataSource = myDataset.Tables("Apadddetail")
            GridView.MoveFirst()

            mySql = "Select * From View_cash Where Refdoc='XXXXBlankXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mySql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySql, myConn)
            End Select
            ' myDsCash and myDsApLot are class-level, so these fills replace the cash and lot sets
            ' other form code reads.
            myDsCash = New DataSet
            myDsCash.Clear()
            myAdapter.Fill(myDsCash, "View_cash")

            mySql = "Select * From Apaddlotno Where Docno='XXXXBlankXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mySql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySql, myConn)
            End Select
            myDsApLot = New DataSet
            myDsApLot.Clear()
            myAdapter.Fill(myDsApLot, "Apaddlotno")

            myConn.Close()

        Catch ex As Exception
            ' Both the Return here and a normal finish run Finally, so mChkLoop is restored to
            ' True and the connection is closed on both paths.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        Finally
            mChkLoop = True
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Fills ApaddSN under the table name mySN into the class-level myDataset, not a local, so the
    ''' set stays reachable after this method returns.
    ''' </summary>
    Private Sub SetTempSN()
        mChkLoop = False
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        Dim mySql As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            '-----------------------------------------------------
            mySql = "Select * From ApaddSN Where Docno='XXXXBlankXXXX'"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mySql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySql, myConn)
            End Select
            myDataset = New DataSet
            myDataset.Clear()
            myAdapter.Fill(myDataset, "mySN")
            '----------------------------------------------------------------------------------
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        Finally
            mChkLoop = True
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Fills the header search grid the same way but never changes mChkLoop, unlike SetTemp and
    ''' SetTempSN.
    ''' </summary>
    Private Sub SetTempSeek()
        '-----------------------------------------
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        Dim myDataset As DataSet
        Dim mySql As String = ""
        '-----------------------------------------
        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            mySql = "Select * from Apaddhead Where Docno = 'XXXXBLANKXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mySql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySql, myConn)
            End Select
            myDataset = New DataSet
            myAdapter.Fill(myDataset, "Apaddhead")
            GridControlSeekapadd.DataSource = myDataset.Tables("Apaddhead")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        Finally
            myConn.Close()
        End Try
    End Sub
    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Removes the focused detail row, then either zeroes every total box or has CalcTax recompute
    ''' them from the remaining rows.
    ''' </summary>
    Private Sub BtnRemoveItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRemoveItem.Click
        ' mChkLoop is held False during the delete and the total updates, and restored to True
        ' only at the end.
        mChkLoop = False
        GridView.DeleteRow(GridView.FocusedRowHandle)
        ' With zero rows left nothing remains to calculate, so the nine total, tax and new-value
        ' boxes are all set to 0 directly.
        If GridView.RowCount = 0 Then
            TxtTotalamount.Value = 0
            TxtTotalall.Value = 0
            TxtTotaltrade.Value = 0
            TxtTotaltax.Value = 0
            TxtNewmoney.Value = 0
            TxtNewdiff.Value = 0
            TxtNewtax.Value = 0
            TxtNewall.Value = 0
            TxtTotalnovat.Value = 0
        Else
            CalcTax()
        End If
        mChkLoop = True
    End Sub

    ''' <summary>
    ''' Opens the code search form modally and then shows the code it left in myFormParameterStrA.
    ''' </summary>
    Private Sub RpStcode_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpStcode.ButtonClick
        Dim vFrm As New Frm_seekstcode
        ' "ORG" places the dialog at the stored myScreenX and myScreenY, "FHD" centres it, and any
        ' other myFormSize keeps the form's default position.
        If myFormSize = "ORG" Then
            vFrm.Location = New Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            vFrm.StartPosition = FormStartPosition.CenterScreen
        End If
        ' ShowDialog blocks until the search form closes, so myFormParameterStrA is read only
        ' after the selection is final.
        vFrm.ShowDialog(Me)
        vFrm.Dispose()
        ' Trim keeps an all-space value from counting as a choice; for example "  " trims to
        ' length 0 and skips ShowStcode.
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowStcode(myFormParameterStrA)
        End If
        ' KeyPreview is turned off whether or not a code was chosen.
        Me.KeyPreview = False
    End Sub

End Class
