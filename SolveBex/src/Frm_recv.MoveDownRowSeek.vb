' Reorders the form's detail grid and searches the Recvhead table, opening a new connection of the
' kind chosen by myDatabasetype (0 OleDb, 1 SqlClient, 2 MySQL) for each action and closing it on
' both the success and failure paths. Moving a line down copies every grid row into a
' Recvdetail-shaped DataTable. It then copies that table into a second one with the focused row
' and its successor swapped, and rebinds GridControl to the result. Searching builds a Recvhead
' query filtered either by a date range or by a text match on Docno or Apname, and binds the rows
' to GridControlSeekrecv. Clicking a result hands its Docno to ShowRecv. myConn, myCmd and
' myAdapter are form-level fields that each handler overwrites, and mChkLoop is cleared while the
' detail grid is rebuilt.
Imports System.Data.OleDb
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports MySql.Data.MySqlClient
Imports DevExpress.Data
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils.Controls

Partial Public Class Frm_recv
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Moves the focused line one place down by rebuilding the detail table in the new order and
    ''' rebinding the grid. mChkLoop stays False during the rebuild and is set True again after it,
    ''' or after a failure.
    ''' </summary>
    Private Sub BtnMovedownrow_Click(sender As Object, e As EventArgs) Handles BtnMovedownrow.Click

        mChkLoop = False
        ' Any myDatabasetype other than 0, 1 or 2 leaves myConn and myCmd holding whatever an
        ' earlier call assigned, and the code below then uses those objects.
        Select Case myDatabasetype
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

        Dim myDataset As DataSet
        Dim i, r1 As Integer
        Dim myRow As DataRow
        Dim mySql As String = ""
        Dim myDt, myDv As DataTable
        Dim mInt As Integer

        ' r1 is read once, before any rebuilding, and serves both to pick the row to swap and to
        ' place focus afterwards.
        r1 = GridView.FocusedRowHandle
        mInt = 0

        Dim myDataReader As OleDbDataReader
        Dim myDataReader1 As SqlDataReader
        Dim myDataReader2 As MySqlDataReader

        Try

            With myConn
                ' An open connection is closed first because ConnectionString cannot be changed
                ' while it is open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' This query gives myDt the Recvdetail columns, and the grid rows are appended after
            ' whatever it returns.
            mySql = "Select * From Recvdetail Where Docno='XXXXBlankXXXX' "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter()
                    myAdapter.SelectCommand = New OleDbCommand(mySql, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter()
                    myAdapter.SelectCommand = New SqlCommand(mySql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter()
                    myAdapter.SelectCommand = New MySqlCommand(mySql, myConn)
            End Select

            myDataset = New DataSet
            myAdapter.Fill(myDataset, "Recvdetail")
            myDt = myDataset.Tables("Recvdetail")

            ' Copies the 22 listed columns of each grid row, by row handle 0 to RowCount-1, so
            ' myDt holds the grid's rows in grid order; columns not named here are not carried
            ' into the rebuilt table.
            For i = 0 To GridView.RowCount - 1

                myRow = myDt.NewRow
                myRow!Item = GridView.GetRowCellValue(i, GridView.Columns("Item"))
                myRow!Stcode = GridView.GetRowCellValue(i, GridView.Columns("Stcode"))
                myRow!Stdes = GridView.GetRowCellValue(i, GridView.Columns("Stdes"))
                myRow!Stgroupcode = GridView.GetRowCellValue(i, GridView.Columns("Stgroupcode"))
                myRow!Stitem = GridView.GetRowCellValue(i, GridView.Columns("Stitem"))
                myRow!Usecount = GridView.GetRowCellValue(i, GridView.Columns("Usecount"))
                myRow!Stcut = GridView.GetRowCellValue(i, GridView.Columns("Stcut"))
                myRow!Locationcode = GridView.GetRowCellValue(i, GridView.Columns("Locationcode"))
                myRow!Cuttype = GridView.GetRowCellValue(i, GridView.Columns("Cuttype"))
                myRow!Costtype = GridView.GetRowCellValue(i, GridView.Columns("Costtype"))
                myRow!Stminus = GridView.GetRowCellValue(i, GridView.Columns("Stminus"))
                myRow!SNtype = GridView.GetRowCellValue(i, GridView.Columns("SNtype"))
                myRow!SNshow = GridView.GetRowCellValue(i, GridView.Columns("SNshow"))
                myRow!Quan = GridView.GetRowCellValue(i, GridView.Columns("Quan"))
                myRow!Stquan = GridView.GetRowCellValue(i, GridView.Columns("Stquan"))
                myRow!Cost = GridView.GetRowCellValue(i, GridView.Columns("Cost"))
                myRow!Sumcost = GridView.GetRowCellValue(i, GridView.Columns("Sumcost"))
                myRow!Reduceitempercent = GridView.GetRowCellValue(i, GridView.Columns("Reduceitempercent"))
                myRow!Reduceitemmoney = GridView.GetRowCellValue(i, GridView.Columns("Reduceitemmoney"))
                myRow!Amount = GridView.GetRowCellValue(i, GridView.Columns("Amount"))
                myRow!Buyacc = GridView.GetRowCellValue(i, GridView.Columns("Buyacc"))
                myRow!Vatcalc = GridView.GetRowCellValue(i, GridView.Columns("Vatcalc"))
                myDt.Rows.Add(myRow)

            Next

            ' A second fill of the same query gives myDv an identically shaped table to receive
            ' the reordered rows, which keeps myDt unchanged as the source read by index below.
            mySql = "Select * From Recvdetail Where Docno='XXXXBlankXXXX' "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter()
                    myAdapter.SelectCommand = New OleDbCommand(mySql, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter()
                    myAdapter.SelectCommand = New SqlCommand(mySql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter()
                    myAdapter.SelectCommand = New MySqlCommand(mySql, myConn)
            End Select

            myDataset = New DataSet
            myAdapter.Fill(myDataset, "Recvdetail")
            myDv = myDataset.Tables("Recvdetail")

            i = 0
            ' Example with rows A, B, C, D and r1 = 1: i=0 copies A; i=1 adds C then B and raises
            ' i to 2, so Next moves to 3 and copies D, giving A, C, B, D.
            For i = 0 To myDt.Rows.Count - 1

                ' If the focused row is the last one, Rows(i + 1) is out of range and throws. The
                ' Catch then runs, so the grid keeps its old state. If r1 matches no
                ' index, every row is copied unchanged.
                If i = r1 Then
                    ' The row below the focused one is written first, then the focused row itself,
                    ' which swaps the two in myDv.
                    myRow = myDv.NewRow
                    myRow!Item = myDt.Rows(i + 1)!Item
                    myRow!Stcode = myDt.Rows(i + 1)!Stcode
                    myRow!Stdes = myDt.Rows(i + 1)!Stdes
                    myRow!Stgroupcode = myDt.Rows(i + 1)!Stgroupcode
                    myRow!Stitem = myDt.Rows(i + 1)!Stitem
                    myRow!Usecount = myDt.Rows(i + 1)!Usecount
                    myRow!Stcut = myDt.Rows(i + 1)!Stcut
                    myRow!Locationcode = myDt.Rows(i + 1)!Locationcode
                    myRow!Cuttype = myDt.Rows(i + 1)!Cuttype
                    myRow!Costtype = myDt.Rows(i + 1)!Costtype
                    myRow!Stminus = myDt.Rows(i + 1)!Stminus
                    myRow!SNtype = myDt.Rows(i + 1)!SNtype
                    myRow!SNshow = myDt.Rows(i + 1)!SNshow
                    myRow!Quan = myDt.Rows(i + 1)!Quan
                    myRow!Stquan = myDt.Rows(i + 1)!Stquan
                    myRow!Cost = myDt.Rows(i + 1)!Cost
                    myRow!Sumcost = myDt.Rows(i + 1)!Sumcost
                    myRow!Reduceitempercent = myDt.Rows(i + 1)!Reduceitempercent
                    myRow!Reduceitemmoney = myDt.Rows(i + 1)!Reduceitemmoney
                    myRow!Amount = myDt.Rows(i + 1)!Amount
                    myRow!Buyacc = myDt.Rows(i + 1)!Buyacc
                    myRow!Vatcalc = myDt.Rows(i + 1)!Vatcalc
                    myDv.Rows.Add(myRow)

                    myRow = myDv.NewRow
                    myRow!Item = myDt.Rows(i)!Item
                    myRow!Stcode = myDt.Rows(i)!Stcode
                    myRow!Stdes = myDt.Rows(i)!Stdes
                    myRow!Stgroupcode = myDt.Rows(i)!Stgroupcode
                    myRow!Stitem = myDt.Rows(i)!Stitem
                    myRow!Usecount = myDt.Rows(i)!Usecount
                    myRow!Stcut = myDt.Rows(i)!Stcut
                    myRow!Locationcode = myDt.Rows(i)!Locationcode
                    myRow!Cuttype = myDt.Rows(i)!Cuttype
                    myRow!Costtype = myDt.Rows(i)!Costtype
                    myRow!Stminus = myDt.Rows(i)!Stminus
                    myRow!SNtype = myDt.Rows(i)!SNtype
                    myRow!SNshow = myDt.Rows(i)!SNshow
                    myRow!Quan = myDt.Rows(i)!Quan
                    myRow!Stquan = myDt.Rows(i)!Stquan
                    myRow!Cost = myDt.Rows(i)!Cost
                    myRow!Sumcost = myDt.Rows(i)!Sumcost
                    myRow!Reduceitempercent = myDt.Rows(i)!Reduceitempercent
                    myRow!Reduceitemmoney = myDt.Rows(i)!Reduceitemmoney
                    myRow!Amount = myDt.Rows(i)!Amount
                    myRow!Buyacc = myDt.Rows(i)!Buyacc
                    myRow!Vatcalc = myDt.Rows(i)!Vatcalc
                    myDv.Rows.Add(myRow)
                    ' Skips index i+1, which was already written above; VB lets the body change
                    ' the For variable, and Next then adds one more.
                    i = i + 1

                Else
                    ' Rows other than the focused one and its successor are copied to the same
                    ' position.
                    myRow = myDv.NewRow
                    myRow!Item = myDt.Rows(i)!Item
                    myRow!Stcode = myDt.Rows(i)!Stcode
                    myRow!Stdes = myDt.Rows(i)!Stdes
                    myRow!Stgroupcode = myDt.Rows(i)!Stgroupcode
                    myRow!Stitem = myDt.Rows(i)!Stitem
                    myRow!Usecount = myDt.Rows(i)!Usecount
                    myRow!Stcut = myDt.Rows(i)!Stcut
                    myRow!Locationcode = myDt.Rows(i)!Locationcode
                    myRow!Cuttype = myDt.Rows(i)!Cuttype
                    myRow!Costtype = myDt.Rows(i)!Costtype
                    myRow!Stminus = myDt.Rows(i)!Stminus
                    myRow!SNtype = myDt.Rows(i)!SNtype
                    myRow!SNshow = myDt.Rows(i)!SNshow
                    myRow!Quan = myDt.Rows(i)!Quan
                    myRow!Stquan = myDt.Rows(i)!Stquan
                    myRow!Cost = myDt.Rows(i)!Cost
                    myRow!Sumcost = myDt.Rows(i)!Sumcost
                    myRow!Reduceitempercent = myDt.Rows(i)!Reduceitempercent
                    myRow!Reduceitemmoney = myDt.Rows(i)!Reduceitemmoney
                    myRow!Amount = myDt.Rows(i)!Amount
                    myRow!Buyacc = myDt.Rows(i)!Buyacc
                    myRow!Vatcalc = myDt.Rows(i)!Vatcalc
                    myDv.Rows.Add(myRow)

                End If

            Next

            ' From here on the grid shows and edits myDv; myDt and the first DataSet are no longer
            ' referenced.
            GridControl.DataSource = myDv

            ' Focus follows the moved line: in the example above it lands on index 2, where B now
            ' sits.
            GridView.FocusedRowHandle = r1 + 1
            mChkLoop = True
            myConn.Close()

        Catch ex As Exception
            ' No message is shown on failure here, unlike SeekDataFHD; only the flag and the
            ' connection are restored.
            mChkLoop = True
            myConn.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Runs the search with the current text and date fields.
    ''' </summary>
    Private Sub BtnSeekrecv_Click(sender As Object, e As EventArgs) Handles BtnSeekrecv.Click
        SeekDataFHD()
    End Sub
    Private Sub SeekDataFHD()

        ' The Finally block resets the cursor, so it returns to normal after both success and
        ' failure.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Select Case myDatabasetype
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

        Dim mySql As String = ""
        Dim myDataReader As OleDbDataReader
        Dim myDataReader1 As SqlDataReader
        Dim myDataReader2 As MySqlDataReader
        Dim myDataset As DataSet
        Dim i As Integer

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Every search is limited to Recvhead rows with this Buystatus value, then narrowed
            ' either by date or by text.
            mySql = "Select * From Recvhead Where Buystatus = 'X' "

            ' Blank or whitespace-only search text falls back to the TxtBeginday to TxtEndday
            ' range. SeekDate's result is concatenated into the SQL as is, so it must already be a
            ' literal the chosen database accepts.
            If Trim(TxtSeekrecv.Text) = "" Then
                mySql = mySql & " And Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
            Else
                ' OleDb takes positional ? markers, while SqlClient and MySQL take named ones. The
                ' same two values are added below for either form, and for OleDb only their order
                ' (Docno first, Apname second) matters.
                If myDatabasetype = 0 Then
                    mySql = mySql & " And (Docno Like ? or Apname Like ?)"
                Else
                    mySql = mySql & " And (Docno Like @Seek1 or Apname Like @Seek2)"
                End If
            End If
            ' Results are sorted by Days, then by Docno.
            mySql = mySql & " Order by Days,Docno "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter()
                    myAdapter.SelectCommand = New OleDbCommand(mySql, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter()
                    myAdapter.SelectCommand = New SqlCommand(mySql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter()
                    myAdapter.SelectCommand = New MySqlCommand(mySql, myConn)
            End Select

            ' This test must match the one above, so parameters are added only when their
            ' placeholders are in the SQL. The untrimmed text is wrapped in %, so typing AB
            ' matches %AB% in both columns.
            If Trim(TxtSeekrecv.Text) <> "" Then
                myAdapter.SelectCommand.Parameters.AddWithValue("@Seek1", "%" & TxtSeekrecv.Text & "%")
                myAdapter.SelectCommand.Parameters.AddWithValue("@Seek2", "%" & TxtSeekrecv.Text & "%")
            End If

            myDataset = New DataSet
            myAdapter.Fill(myDataset, "Recvhead")
            ' The new Recvhead table replaces whatever list GridControlSeekrecv showed before.
            GridControlSeekrecv.DataSource = myDataset.Tables("Recvhead")

            myConn.Close()

        Catch ex As Exception
            ' The text in mErrorMsg is placed in front of the exception message.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        Finally
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try

    End Sub
    ''' <summary>
    ''' Clicking an empty list does nothing; otherwise the focused row's Docno is copied into
    ''' TxtDocno and that text is passed to ShowRecv.
    ''' </summary>
    Private Sub GridViewSeekrecv_Click(sender As Object, e As EventArgs) Handles GridViewSeekrecv.Click
        If GridViewSeekrecv.RowCount > 0 Then
            TxtDocno.Text = GridViewSeekrecv.GetFocusedRowCellValue("Docno")
            ShowRecv(TxtDocno.Text)
        End If
    End Sub

    ''' <summary>
    ''' Only clears the text and does not rerun the search; the next search will then use the date
    ''' range because the text is blank.
    ''' </summary>
    Private Sub BtnCleartext_Click(sender As Object, e As EventArgs) Handles BtnCleartext.Click
        TxtSeekrecv.Text = ""
    End Sub

End Class
