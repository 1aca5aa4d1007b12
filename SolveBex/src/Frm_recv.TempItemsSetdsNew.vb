' Builds empty working tables for the receiving form, adds and removes rows in its item grid,
' keeps the serial-number and lot tables in step when an item row is removed, and opens the
' stock-code picker. Each database step picks a connection, adapter and command type by
' myDatabasetype (0 OleDb, 1 SqlClient, 2 MySQL) and reopens the shared myConn with myStrConn.
' Queries filter Docno on a fixed placeholder, so Fill returns the table's columns and, unless a
' document carries that number, no rows. Grid edits run with mChkLoop set False and restore it to
' True at the end.
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports System.Data
Partial Public Class Frm_recv
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Binds GridControlSeekrecv to a Recvhead table loaded by the placeholder query, so the grid
    ''' gets Recvhead's columns but is otherwise empty.
    ''' </summary>
    Private Sub SetTempSeek()
        'Temp Seek Table 

        Select Case myDatabasetype

            ' A myDatabasetype outside 0 to 2 creates no new connection, and the code below then
            ' works on whatever myConn already holds.
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        Dim mydss As DataSet
        Dim mySQL As String = ""
        Try


            With myConn

                ' An open connection is closed first because its connection string cannot be
                ' changed while it is open.
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()

            End With

            mySQL = "Select * from Recvhead Where Docno = 'XXXXBLANKXXXX' "

            Select Case myDatabasetype

                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mySQL, myConn)
                Case 1

                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySQL, myConn)

                Case 2

                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySQL, myConn)


            End Select


            mydss = New DataSet

            ' The table is named Recvhead here so the next line can find it by that name.
            myAdapter.Fill(mydss, "Recvhead")

            GridControlSeekrecv.DataSource = mydss.Tables("Recvhead")


            ' Closing here and again in Finally does no harm, because Close on a closed connection
            ' does nothing; Exit Sub still runs Finally.
            myConn.Close()

            Exit Sub

        Catch ex As Exception
            ' On failure the grid keeps whatever data source it had before.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally

            myConn.Close()

        End Try

    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Appends a detail row whose Item number is one more than the last row's, e.g. a last Item of
    ''' 3 gives the new row 4, and fills every other column with a blank or default value.
    ''' </summary>
    Private Sub BtnAddItem_Click(sender As Object, e As EventArgs) Handles BtnAddItem.Click

        mChkLoop = False

        ' The new Item number is read from the last row, so it rests on the grid's last row
        ' holding the highest number.
        GridView.MoveLast()
        Dim mitems As Integer = GridView.GetFocusedRowCellValue("Item")

        GridView.AddNewRow()

        GridView.SetFocusedRowCellValue(GridView.Columns("Item"), mitems + 1)
        GridView.SetFocusedRowCellValue(GridView.Columns("Stcode"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Stdes"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Stgroupcode"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Stitem"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Stcut"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Locationcode"), "")
        ' New rows default to Cuttype Y, Costtype 1, Stminus Y, SNtype N and Vatcalc Y.
        GridView.SetFocusedRowCellValue(GridView.Columns("Cuttype"), "Y")
        GridView.SetFocusedRowCellValue(GridView.Columns("Costtype"), "1")
        GridView.SetFocusedRowCellValue(GridView.Columns("Stminus"), "Y")
        GridView.SetFocusedRowCellValue(GridView.Columns("SNtype"), "N")
        GridView.SetFocusedRowCellValue(GridView.Columns("SNshow"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Sumcost"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitempercent"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitemmoney"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Buyacc"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Vatcalc"), "Y")

        ' Starting a second new row ends editing of the one just filled, and that blank second row
        ' is deleted at once, so only the filled row remains.
        GridView.AddNewRow()
        GridView.DeleteRow(GridView.FocusedRowHandle)


        mChkLoop = True

    End Sub

    ''' <summary>
    ''' Removes the focused item row together with its serial or lot entries, then resets or
    ''' recalculates the document totals.
    ''' </summary>
    Private Sub BtnRemoveItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRemoveItem.Click

        mChkLoop = False

        ' Runs before the delete because the Item and SNtype are read from the row that is still
        ' focused.
        SetdsNew(GridView.GetFocusedRowCellValue(GridView.Columns("Item")), GridView.GetFocusedRowCellValue(GridView.Columns("SNtype")))


        GridView.DeleteRow(GridView.FocusedRowHandle)

        ' With no rows left, every total box is zeroed and the deposit reference cleared;
        ' otherwise CalcAmount runs before CalcTax.
        If GridView.RowCount = 0 Then
            TxtTotalamount.Value = 0
            TxtTotalreducepercent.Value = 0
            TxtTotalreducemoney.Value = 0
            TxtRefdeposit.Text = ""
            TxtTotaldeposit.Value = 0
            TxtTotalall.Value = 0
            TxtTotaltrade.Value = 0
            TxtTotaltax.Value = 0
            TxtTotalremain.Value = 0
        Else
            CalcAmount()
            CalcTax()
        End If

        mChkLoop = True
    End Sub

    ''' <summary>
    ''' Rebuilds myDsRecvSN when mType is Y, or myDsRecvLot when mType is F, leaving out all rows
    ''' whose Item equals mItems. For example SN rows with Items 1, 2, 2, 3 and mItems 2 leave Items
    ''' 1 and 3, and the kept Items are not renumbered. Any other mType opens the connection but
    ''' changes nothing, and when both tables are empty no connection is opened.
    ''' </summary>
    Sub SetdsNew(ByVal mItems As Integer, ByVal mType As String)
        'Temp Seek Table 

        If myDsRecvSN.Tables("mySN").Rows.Count = 0 And myDsRecvLot.Tables("Recvlotno").Rows.Count = 0 Then
            'No Rows
        Else

            Select Case myDatabasetype

                Case 0
                    myConn = New OleDbConnection
                Case 1
                    myConn = New SqlClient.SqlConnection
                Case 2
                    myConn = New MySql.Data.MySqlClient.MySqlConnection
            End Select


            Dim mySQL As String = ""

            Try

                With myConn

                    If .State = ConnectionState.Open Then
                        .Close()
                    End If
                    .ConnectionString = myStrConn
                    .Open()

                End With

                Dim myrow As DataRow
                Dim dsTemp1 As DataSet
                Dim dsTemp2 As DataSet


                ' A fresh empty RecvSN table from the placeholder query gives the new table its
                ' columns.
                If mType = "Y" Then

                    mySQL = "Select * From RecvSN Where Docno = 'XXXXBLANKXXXX' "

                    Select Case myDatabasetype

                        Case 0
                            myAdapter = New OleDbDataAdapter
                            myAdapter.SelectCommand = New OleDbCommand(mySQL, myConn)
                        Case 1

                            myAdapter = New SqlClient.SqlDataAdapter
                            myAdapter.SelectCommand = New SqlClient.SqlCommand(mySQL, myConn)

                        Case 2

                            myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                            myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySQL, myConn)


                    End Select

                    dsTemp1 = New DataSet
                    myAdapter.Fill(dsTemp1, "mySN")

                    For i As Integer = 0 To myDsRecvSN.Tables("mySN").Rows.Count - 1
                        If mItems <> myDsRecvSN.Tables("mySN").Rows(i)("Item") Then
                            ' Only Item, SN and SNLocation are copied; any other column of the new
                            ' row keeps its default.
                            myrow = dsTemp1.Tables("mySN").NewRow
                            myrow("Item") = myDsRecvSN.Tables("mySN").Rows(i)("Item")
                            myrow("SN") = myDsRecvSN.Tables("mySN").Rows(i)("SN")
                            myrow("SNLocation") = myDsRecvSN.Tables("mySN").Rows(i)("SNLocation")

                            dsTemp1.Tables("mySN").Rows.Add(myrow)
                        End If

                    Next
                    ' The working table is replaced only after the copy loop, so an error during
                    ' the loop leaves the old table in place.
                    myDsRecvSN = dsTemp1
                End If

                If mType = "F" Then

                    ' Same rebuild for lot rows, using an empty Recvlotno table as the template.
                    mySQL = "Select * From Recvlotno Where Docno = 'XXXXBLANKXXXX' "

                    Select Case myDatabasetype

                        Case 0
                            myAdapter = New OleDbDataAdapter
                            myAdapter.SelectCommand = New OleDbCommand(mySQL, myConn)
                        Case 1

                            myAdapter = New SqlClient.SqlDataAdapter
                            myAdapter.SelectCommand = New SqlClient.SqlCommand(mySQL, myConn)

                        Case 2

                            myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                            myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySQL, myConn)


                    End Select

                    dsTemp2 = New DataSet
                    myAdapter.Fill(dsTemp2, "Recvlotno")

                    For i As Integer = 0 To myDsRecvLot.Tables("Recvlotno").Rows.Count - 1
                        If mItems <> myDsRecvLot.Tables("Recvlotno").Rows(i)("Item") Then
                            ' DataSet table lookup ignores case when only one table matches, so
                            ' RecvLotno finds the table filled as Recvlotno.
                            myrow = dsTemp2.Tables("RecvLotno").NewRow
                            myrow("Item") = myDsRecvLot.Tables("Recvlotno").Rows(i)("Item")
                            myrow("Stcode") = myDsRecvLot.Tables("Recvlotno").Rows(i)("Stcode")
                            myrow("Lotno") = myDsRecvLot.Tables("Recvlotno").Rows(i)("Lotno")
                            myrow("Lotlocation") = myDsRecvLot.Tables("Recvlotno").Rows(i)("Lotlocation")
                            myrow("Lotquan") = myDsRecvLot.Tables("Recvlotno").Rows(i)("Lotquan")
                            myrow("Lotcost") = myDsRecvLot.Tables("Recvlotno").Rows(i)("Lotcost")
                            myrow("Lotsumcost") = myDsRecvLot.Tables("Recvlotno").Rows(i)("Lotsumcost")
                            myrow("Lotreducemoney") = myDsRecvLot.Tables("Recvlotno").Rows(i)("Lotreducemoney")
                            myrow("Lotamountcost") = myDsRecvLot.Tables("Recvlotno").Rows(i)("Lotamountcost")
                            myrow("Expdate") = myDsRecvLot.Tables("Recvlotno").Rows(i)("Expdate")

                            dsTemp2.Tables("RecvLotno").Rows.Add(myrow)
                        End If

                    Next
                    ' As with the SN table, the swap happens only after every kept row has been
                    ' copied.
                    myDsRecvLot = dsTemp2
                End If

                myConn.Close()


            Catch ex As Exception
                ' A failure shows the message and leaves the table being rebuilt unchanged.
                MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Finally

                myConn.Close()

            End Try

        End If

    End Sub


    ''' <summary>
    ''' Shows the stock-code picker as a modal dialog and reads its choice from the shared parameter
    ''' strings after it closes.
    ''' </summary>
    Private Sub RpStcode_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpStcode.ButtonClick

        Dim formSeekStcode As New Frm_seekstcode


        ' ORG places the picker at the stored screen point, FHD centres it, and any other value
        ' keeps the picker's own start position.
        If myFormSize = "ORG" Then

            formSeekStcode.Location = New Point(myScreenX, myScreenY)
        End If

        If myFormSize = "FHD" Then

            formSeekStcode.StartPosition = FormStartPosition.CenterScreen
        End If

        formSeekStcode.ShowDialog(Me)
        formSeekStcode.Dispose()

        ' A blank A means nothing was chosen; a non-blank B takes precedence over A before
        ' ShowStcode is called with 1.
        If Trim(myFormParameterStrA).Length > 0 Then

            If Trim(myFormParameterStrB).Length > 0 Then

                myFormParameterStrA = myFormParameterStrB

            End If

            ShowStcode(myFormParameterStrA, 1)

            ' Both strings are cleared so a later opening of the picker cannot reuse this choice.
            myFormParameterStrA = ""
            myFormParameterStrB = ""

        End If

        KeyPreview = False

    End Sub

End Class
