' Fills the presale form's grids from Presaledetail and Presalehead, using the provider chosen by
' myDatabasetype (0 OleDb, 1 SqlClient, 2 MySQL), and handles adding, removing and looking up item
' rows. The methods share the form-level myConn, myAdapter and mChkLoop. mChkLoop is set False
' while SetTempBlank and the add and remove buttons change the grid in code, and set back to True
' afterwards. Removing a row either recalculates the totals or zeroes them. The item lookup passes
' its result back through myFormParameterStrA and myFormParameterStrB.
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient

Partial Public Class Frm_presale
    Inherits System.Windows.Forms.Form

    ' *********************************
    ' * SET DATASET FOR EDIT
    ' *********************************
    Private Sub SetTempBlank()

        ' The Finally block sets this back to True even when loading fails.
        mChkLoop = False

        ' A new connection object is built on each call to match the configured provider.
        Select Case myDatabasetype

            Case 0
                myConn = New System.Data.OleDb.OleDbConnection

            Case 1
                myConn = New SqlClient.SqlConnection

            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection

        End Select

        Dim mySQL As String = ""

        ' The fixed Docno filter returns only rows stored under that value, but Fill still brings
        ' back the full column set, so the grid always gets its columns.
        mySQL = "Select * From Presaledetail Where Docno='BLANK' "

        Try
            With myConn

                ' ConnectionString can only be set while the connection is closed.
                If .State = ConnectionState.Open Then .Close()

                .ConnectionString = myStrConn
                .Open()
            End With

            Select Case myDatabasetype

                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySQL, myConn)

                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySQL, myConn)

                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySQL, myConn)
            End Select

            Dim myDataset As New DataSet

            myAdapter.Fill(myDataset, "Presaledetail")
            ' The grid keeps the table through DataSource, so the local DataSet does not need to
            ' outlive this method.
            GridControl.DataSource = myDataset.Tables("Presaledetail")
            GridView.MoveFirst()

            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            mChkLoop = True
            ' Closing an already closed connection does nothing, so this covers both the success
            ' and the error path.
            myConn.Close()
        End Try

    End Sub

    Private Sub SetTempSeek()

            Select Case myDatabasetype

                Case 0
                    myConn = New System.Data.OleDb.OleDbConnection

                Case 1
                    myConn = New SqlClient.SqlConnection

                Case 2
                    myConn = New MySql.Data.MySqlClient.MySqlConnection

            End Select

            Dim myDataset As DataSet
            Dim mySQL As String = ""

            Try

                With myConn

                    If .State = ConnectionState.Open Then .Close()

                    .ConnectionString = myStrConn
                    .Open()
                End With

                ' Uses the same pattern as SetTempBlank, giving the search grid the Presalehead
                ' columns.
                mySQL = "Select * from Presalehead Where Docno = 'XXXXBLANKXXXX' "
                Select Case myDatabasetype

                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mySQL, myConn)

                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mySQL, myConn)

                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySQL, myConn)

                End Select

                myDataset = New DataSet

                myAdapter.Fill(myDataset, "Presalehead")
                GridControlSeekpresale.DataSource = myDataset.Tables("Presalehead")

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

    Private Sub BtnAddItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddItem.Click

        mChkLoop = False
        ' Numbering follows the last row: if the last row's Item is 3, the new row gets 4.
        GridView.MoveLast()
        Dim item As Integer
        item = GridView.GetFocusedRowCellValue("Item")
        GridView.AddNewRow()
        GridView.SetFocusedRowCellValue(GridView.Columns("Item"), item + 1)
        GridView.SetFocusedRowCellValue(GridView.Columns("Stcode"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Stdes"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Stgroupcode"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Stitem"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Stcut"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Locationcode"), "")
        ' Flag columns hold "Y"/"N" strings rather than booleans, and Costtype is the string "1".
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
        ' Starting a second new row ends editing of the filled row, so that row is kept. The empty
        ' row just started is then deleted.
        GridView.AddNewRow()
        GridView.DeleteRow(GridView.FocusedRowHandle)
        mChkLoop = True

    End Sub

    Private Sub BtnRemoveItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRemoveItem.Click

        mChkLoop = False
        GridView.DeleteRow(GridView.FocusedRowHandle)

        ' With no rows left, the totals, tax, deposit and remaining amount are reset directly
        ' instead of being recalculated.
        If GridView.RowCount = 0 Then
            TxtTotalamount.Value = 0
            TxtTotalreducepercent.Value = 0
            TxtTotalreducemoney.Value = 0
            TxtTotalpromotion.Value = 0
            TxtRefdeposit.Text = ""
            TxtTotaldeposit.Value = 0
            TxtTotalall.Value = 0
            TxtTotaltrade.Value = 0
            TxtTotaltax.Value = 0
            TxtTotalremain.Value = 0
        Else
            ' The order matters: amounts are summed first, the promotion is applied to that sum,
            ' and tax is worked out last.
            CalcAmount()
            CalcPromotion(TxtPromotioncode.Text)
            CalcTax()
        End If
        mChkLoop = True

    End Sub

    Private Sub RpStcode_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpStcode.ButtonClick
        Dim frmSubFrm As New Frm_seekstcode
        ' "ORG" opens the lookup at the stored screen coordinates and "FHD" centres it. Any other
        ' value leaves the form's default placement.
        If myFormSize = "ORG" Then
            frmSubFrm.Location = New Point(myScreenX, myScreenY)
        End If

        If myFormSize = "FHD" Then
            frmSubFrm.StartPosition = FormStartPosition.CenterScreen
        End If

        frmSubFrm.ShowDialog(Me)
        frmSubFrm.Dispose()

        ' The lookup dialog reports its choice through these shared strings. When B is non-blank
        ' it replaces A, so A="X" with B="Y" calls ShowStcode("Y", 1).
        If Trim(myFormParameterStrA).Length > 0 Then
            If Trim(myFormParameterStrB).Length > 0 Then
                myFormParameterStrA = myFormParameterStrB
            End If
            ShowStcode(myFormParameterStrA, 1)
            ' Both strings are cleared so a later lookup that is cancelled does not reuse this
            ' value.
            myFormParameterStrA = ""
            myFormParameterStrB = ""
        End If
    End Sub

End Class
