' Handles adding and removing sale lines in the form's grid, and prepares empty, schema-only
' datasets for discounts, sale headers, serial numbers and lot numbers. Each database routine
' builds a connection and adapter for the provider chosen by myDatabasetype (0 OleDb, 1 SQL Server
' client, 2 MySQL). It then fills a DataSet from a query on a placeholder document number and
' closes the connection in Finally. Removing a row first prunes the serial or lot rows tied to its
' Item number through SetdsNew, then deletes the row and recalculates or zeroes the totals. The
' shared flag mChkLoop is set False while code changes rows and set back to True afterwards.
Imports DevComponents.DotNetBar
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraCharts
Imports System.Resources


Partial Public Class Frm_sale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Gives the form an empty Salereduce table in myDsreduce that has the database table's
    ''' columns, so discount rows can be added in memory later. mChkLoop is set True in Finally, so
    ''' it is restored even when opening or filling fails.
    ''' </summary>
    Private Sub SetTempReduce()
        mChkLoop = False
        ' Picks the connection class by provider code. For any value other than 0, 1 or 2, myConn
        ' keeps whatever object it already held.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        Dim sSql As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With


            ' The Docno filter uses a placeholder value, so Fill normally returns the column
            ' layout with no rows rather than real data.
            sSql = "Select * From Salereduce Where Docno='XXXXBlankXXXX'"

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(sSql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(sSql, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(sSql, myConn)
            End Select
            myDsreduce = New DataSet
            myDsreduce.Clear()
            myAdapter.Fill(myDsreduce, "Salereduce")

            myConn.Close()
          
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            mChkLoop = True
            ' This Close runs even after the Close inside the Try. Closing an ADO.NET connection
            ' that is already closed does nothing, so an error still leaves the connection closed.
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Binds GridControlSeeksale to a Salehead table loaded with the same placeholder document
    ''' number, which gives the search grid its columns and normally no rows. Unlike SetTempReduce,
    ''' it leaves mChkLoop untouched.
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


        Dim sSql As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            sSql = "Select * from Salehead Where Docno = 'XXXXBLANKXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(sSql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(sSql, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(sSql, myConn)
            End Select
            Dim myDs As New DataSet
            myAdapter.Fill(myDs, "Salehead")
            GridControlSeeksale.DataSource = myDs.Tables("Salehead")

            myConn.Close()
            ' Exit Sub inside the Try still runs the Finally block before returning.
            Exit Sub
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally

            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Appends a sale line whose Item number is one above the last row's. For example, if the last
    ''' row holds Item 3, the new row gets 4. The number comes from the last row only, not from a
    ''' count of rows.
    ''' </summary>
    Private Sub BtnAddItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddItem.Click
        mChkLoop = False
        ' Moving to the last row first makes the next read take Item from the final row in view
        ' order, not from whichever row happened to have focus.
        GridView.MoveLast()
        Dim mItems As Integer = GridView.GetFocusedRowCellValue("Item")


        ' AddNewRow focuses the grid's new-item row, so each following SetFocusedRowCellValue
        ' writes into that new row.
        GridView.AddNewRow()

        GridView.SetFocusedRowCellValue(GridView.Columns("Item"), mItems + 1)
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

        ' Calling AddNewRow again while the filled row is still new commits it and opens a second,
        ' empty new row. Deleting that focused empty row leaves only the committed line.
        GridView.AddNewRow()
        GridView.DeleteRow(GridView.FocusedRowHandle)
        mChkLoop = True
    End Sub

    ''' <summary>
    ''' Removes the focused sale line together with any serial or lot rows under its Item number,
    ''' then brings the totals in line with the rows that remain.
    ''' </summary>
    Private Sub BtnRemoveItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRemoveItem.Click
        mChkLoop = False
        ' SetdsNew must run before DeleteRow because it reads Item and SNtype from the focused
        ' row, which no longer exists afterwards.
        SetdsNew(GridView.GetFocusedRowCellValue(GridView.Columns("Item")), GridView.GetFocusedRowCellValue(GridView.Columns("SNtype")))

        GridView.DeleteRow(GridView.FocusedRowHandle)
        ' With no lines left, every total box is reset to zero and the deposit reference is
        ' cleared instead of recalculating.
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
            ' Otherwise the amounts, the promotion named in TxtPromotioncode and the tax are
            ' recalculated from the remaining rows, in that order.
            CalcAmount()
            CalcPromotion(TxtPromotioncode.Text)
            CalcTax()
        End If

        mChkLoop = True
    End Sub

    ''' <summary>
    ''' Drops every row whose Item equals mItems, from the in-memory serial-number table when mType
    ''' is Y or the lot table when mType is F. It loads an empty copy of the matching database
    ''' table, copies the other rows into it, then replaces the form's dataset with that copy. The
    ''' kept rows keep their Item values and are not renumbered. Any other mType opens and closes
    ''' the connection without changing either dataset.
    ''' </summary>
    Public Sub SetdsNew(ByVal mItems As Integer, ByVal mType As String)

        ' And evaluates both counts, so both tables must already exist. The method returns early
        ' only when both are empty; for example, with no serials but one lot row it carries on.
        If myDsSaleSN.Tables("mySN").Rows.Count = 0 And myDsSaleLot.Tables("Salelotno").Rows.Count = 0 Then
            Exit Sub
        End If
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        Dim sSql As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            If mType = "Y" Then

                sSql = "Select * From SaleSN Where Docno = 'XXXXBLANKXXXX' "
                Dim myDsSN As DataSet

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(sSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(sSql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(sSql, myConn)
                End Select

                myDsSN = New DataSet
                myAdapter.Fill(myDsSN, "mySN")

                Dim rowSn As DataRow
                ' Example: rows with Item 1, 2, 2, 3 and mItems 2 leave the rows for Item 1 and 3.
                ' Only Item, SN and SNLocation are copied, so any other columns take their
                ' defaults in the new table.
                For i As Integer = 0 To myDsSaleSN.Tables("mySN").Rows.Count - 1

                    If mItems <> myDsSaleSN.Tables("mySN").Rows(i).Item("Item") Then

                        rowSn = myDsSN.Tables("mySN").NewRow
                        rowSn.Item("Item") = myDsSaleSN.Tables("mySN").Rows(i).Item("Item")
                        rowSn.Item("SN") = myDsSaleSN.Tables("mySN").Rows(i).Item("SN")
                        rowSn.Item("SNLocation") = myDsSaleSN.Tables("mySN").Rows(i).Item("SNLocation")

                        myDsSN.Tables("mySN").Rows.Add(rowSn)
                    End If
                Next

                ' Assigning the new DataSet replaces the reference, so any other variable still
                ' holding the old dataset keeps the old rows.
                myDsSaleSN = myDsSN

            End If

            If mType = "F" Then

                sSql = "Select * From Salelotno Where Docno = 'XXXXBLANKXXXX' "
                Dim myDsLot As DataSet

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(sSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(sSql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(sSql, myConn)
                End Select

                myDsLot = New DataSet
                myAdapter.Fill(myDsLot, "Salelotno")

                Dim rowSn As DataRow
                For i As Integer = 0 To myDsSaleLot.Tables("Salelotno").Rows.Count - 1

                    ' Uses the same filter as for serials. The eleven lot columns listed are
                    ' copied, and any others are left at their defaults.
                    If mItems <> myDsSaleLot.Tables("Salelotno").Rows(i).Item("Item") Then

                        rowSn = myDsLot.Tables("Salelotno").NewRow
                        rowSn.Item("Item") = myDsSaleLot.Tables("Salelotno").Rows(i).Item("Item")
                        rowSn.Item("Stcode") = myDsSaleLot.Tables("Salelotno").Rows(i).Item("Stcode")
                        rowSn.Item("Lotno") = myDsSaleLot.Tables("Salelotno").Rows(i).Item("Lotno")
                        rowSn.Item("Lotlocation") = myDsSaleLot.Tables("Salelotno").Rows(i).Item("Lotlocation")
                        rowSn.Item("Lotquan") = myDsSaleLot.Tables("Salelotno").Rows(i).Item("Lotquan")
                        rowSn.Item("Lotprice") = myDsSaleLot.Tables("Salelotno").Rows(i).Item("Lotprice")
                        rowSn.Item("Lotsumprice") = myDsSaleLot.Tables("Salelotno").Rows(i).Item("Lotsumprice")
                        rowSn.Item("Lotcost") = myDsSaleLot.Tables("Salelotno").Rows(i).Item("Lotcost")
                        rowSn.Item("Lotsumcost") = myDsSaleLot.Tables("Salelotno").Rows(i).Item("Lotsumcost")
                        rowSn.Item("Lotreducemoney") = myDsSaleLot.Tables("Salelotno").Rows(i).Item("Lotreducemoney")
                        rowSn.Item("Lotamount") = myDsSaleLot.Tables("Salelotno").Rows(i).Item("Lotamount")

                        myDsLot.Tables("Salelotno").Rows.Add(rowSn)
                    End If
                Next

                myDsSaleLot = myDsLot

            End If
            myConn.Close()
            Exit Sub
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the stock-code search dialog modally and reads the chosen value back through the
    ''' shared fields myFormParameterStrA and myFormParameterStrB.
    ''' </summary>
    Private Sub RpStcode_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpStcode.ButtonClick
        Dim frm As New Frm_seekstcode
        ' ORG places the dialog at the stored screen coordinates and FHD centres it on the screen.
        ' Any other value leaves the dialog's own start position.
        If myFormSize = "ORG" Then
            frm.Location = New Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            frm.StartPosition = FormStartPosition.CenterScreen
        End If

        frm.ShowDialog(Me)
        frm.Dispose()

        ' A choice counts only when A is non-blank after trimming, and a non-blank B then takes
        ' precedence over A: with A='X1' and B='X2', X2 is shown. Both fields are cleared
        ' afterwards so a later click does not reuse them. When A is blank, B is left as it is.
        If Trim(myFormParameterStrA).Length > 0 Then
            If Trim(myFormParameterStrB).Length > 0 Then
                myFormParameterStrA = myFormParameterStrB
            End If
            ShowStcode(myFormParameterStrA, 1D)
            myFormParameterStrA = ""
            myFormParameterStrB = ""
        End If
    End Sub

End Class
