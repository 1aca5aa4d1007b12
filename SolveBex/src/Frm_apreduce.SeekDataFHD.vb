' Handles the item grid and the document search on this form. Adding or removing an item row
' clears the shared mChkLoop flag while the grid is edited and sets it again afterwards; removing
' a row also refreshes the totals. The search builds a query on Apreducehead, by date range or by
' text, and runs it through the provider picked by myDatabasetype, using the shared myConn and
' myAdapter with myStrConn. It then binds the result to the search grid. Clicking a row in that
' grid loads that document through ShowApreduce.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports Stimulsoft.Report
Imports DevExpress.XtraEditors

Imports MySql.Data
Imports MySql.Data.MySqlClient

Partial Public Class Frm_apreduce
    Inherits System.Windows.Forms.Form

    Private Sub BtnAddItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddItem.Click
        mChkLoop = False
        GridView.MoveLast()
        ' Reads the Item number of the last row so the new row gets the next one. For example, if
        ' the last Item is 5, the new row gets 6. With no rows the value is Nothing, which
        ' converts to 0, so the first row gets 1.
        Dim mItem As Integer = GridView.GetFocusedRowCellValue("Item")
        GridView.AddNewRow()
        GridView.SetFocusedRowCellValue(GridView.Columns("Item"), mItem + 1)
        GridView.SetFocusedRowCellValue(GridView.Columns("Stcode"), "-")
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
        GridView.SetFocusedRowCellValue(GridView.Columns("Oldquan"), 1.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), 1.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Oldsumcost"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Sumcost"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitempercent"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitemmoney"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Vatcalc"), "Y")
        ' Starting a second new row makes the grid commit the row just filled in. The focused
        ' blank row is then deleted, leaving only the completed one.
        GridView.AddNewRow()
        GridView.DeleteRow(GridView.FocusedRowHandle)
        mChkLoop = True
    End Sub

    Private Sub BtnRemoveItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRemoveItem.Click
        mChkLoop = False
        GridView.DeleteRow(GridView.FocusedRowHandle)
        ' With no rows left, every total box is set straight to zero instead of being
        ' recalculated.
        If GridView.RowCount = 0 Then
            TxtTotalamount.Value = 0
            TxtTotalall.Value = 0
            TxtTotaltrade.Value = 0
            TxtTotaltax.Value = 0

            TxtNewall.Value = 0
            TxtNewdiff.Value = 0
            TxtNewmoney.Value = 0
            TxtNewtax.Value = 0
        Else
            ' Amounts are recalculated before tax.
            CalcAmount()
            CalcTax()
        End If
        mChkLoop = True
    End Sub

    Private Sub BtnSeektopic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeektopic.Click
        SeekDataFHD()
    End Sub
    Private Sub SeekDataFHD()
        Dim mSqlsentence As String = ""
        Dim mSeekParam1 As String = ""
        Dim mSeekParam2 As String = ""
        Dim mDatasetdata As DataSet
        Cursor.Current = Cursors.WaitCursor
        'Select Database
        Select Case myDatabasetype
            ' Picks the provider: 0 is OLE DB, 1 is SQL Server and 2 is MySQL. The same numbers
            ' choose the adapter below.
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Try
            With myConn
                ' ConnectionString can only be changed on a closed connection, so an open one is
                ' closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mSqlsentence = "Select * " & "From Apreducehead " & _
                        "Where Docno <> '' "
            ' An empty search box searches by the date range from the two date boxes. Otherwise
            ' the text is matched against Docno or Arname.
            If Trim(TxtSeektopic.Text) = "" Then
                mSqlsentence = mSqlsentence & " And " & _
                        "Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
            Else
                ' OLE DB takes positional "?" placeholders, so the order the parameters are added
                ' must match their order in the query. The other providers match by the named
                ' parameters.
                If myDatabasetype = 0 Then
                    mSeekParam1 = "?"
                    mSeekParam2 = "?"
                Else
                    mSeekParam1 = "@Seektopic1"
                    mSeekParam2 = "@Seektopic2"
                End If
                mSqlsentence = mSqlsentence & " And " & _
                        "(Docno Like " & mSeekParam1 & " or " & _
                        "Arname Like " & mSeekParam2 & ") "
            End If

            mSqlsentence = mSqlsentence & " Order by Days,Docno "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mSqlsentence, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mSqlsentence, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mSqlsentence, myConn)
            End Select
            If Trim(TxtSeektopic.Text) <> "" Then
                ' The text is wrapped in "%" so it matches anywhere in the field. For example,
                ' "12" matches a Docno of "AP0120". The same value is bound to both placeholders.
                myAdapter.SelectCommand.Parameters.AddWithValue(mSeekParam1, "%" & TxtSeektopic.Text & "%")
                myAdapter.SelectCommand.Parameters.AddWithValue(mSeekParam2, "%" & TxtSeektopic.Text & "%")
            End If
            mDatasetdata = New DataSet
            ' Results go into a table named Apreducehead, which is the table the grid binds to on
            ' the next line.
            myAdapter.Fill(mDatasetdata, "Apreducehead")

            'Fill Description in Gridcontrol 
            GridControlSeekapreduce.DataSource = mDatasetdata.Tables("Apreducehead")
            myConn.Close()
        Catch ex As Exception
            ' The error is shown with the mErrorMsg prefix, and the connection is closed on this
            ' path as well.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try


    End Sub
    Private Sub BtnCleartext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCleartext.Click
        TxtSeektopic.Text = ""
    End Sub

    Private Sub GridViewSeekapreduce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridViewSeekapreduce.Click
        If GridViewSeekapreduce.RowCount > 0 Then
            ' The focused row's Docno is copied to TxtDocno, and that text is the key ShowApreduce
            ' loads.
            TxtDocno.Text = GridViewSeekapreduce.GetFocusedRowCellValue("Docno")
            ShowApreduce(TxtDocno.Text)
        End If

    End Sub
End Class
