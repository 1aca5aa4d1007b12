' Loads one reduce document and all of its related rows from whichever database the program uses,
' and saves the form through an add or edit path. ShowArreduce opens a connection of the kind
' picked by myDatabasetype and reads the Arreducehead row into the header controls. It then fills
' the Arreducedetail grid, the ArreduceSN and Arreducelotno datasets, and the View_cash dataset,
' all through the same open connection. The form-level fields myConn, myCmd, mySqldr, myAdapter,
' myDataset, myDsArLot and myDsCash hold this state for the rest of the class. SaveData runs
' CalcValue before it chooses AddData or EditData from the mode kept in the form caption.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient

Partial Public Class Frm_arreduce
    Inherits Form

    ''' <summary>
    ''' An empty SeekDoc returns at once, with no query and mChkLoop unchanged; a code with no
    ''' header row still loads the cash rows, and the detail, SN and lot data stay as they were.
    ''' </summary>
    Private Sub ShowArreduce(ByVal SeekDoc As String)
        If SeekDoc.Length = 0 Then Exit Sub
        Dim ar As SqlDataReader
        Dim aroleDb As OleDbDataReader
        Dim armySql As MySqlDataReader
        Dim Str As String
        Dim Objds As DataSet
        Dim Pm As String

        Dim ex As Exception
        ' mChkLoop turns True only at the end of a load that raised no exception, so callers can
        ' tell whether the load finished.
        mChkLoop = False
        ' Provider codes: 0 is OleDb, 1 is SqlClient and 2 is MySQL. Any other value leaves myConn
        ' and myCmd as they were before this call.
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
        Str = ""
        ' OleDb binds parameters by position through "?", so the "@Docno" name passed to
        ' AddWithValue is only matched by name on the other two providers.
        If myDatabasetype = 0 Then Pm = "?" Else Pm = "@Docno"
        Try
            With myConn
                ' Closing first lets the form-level connection be reused when an earlier call left
                ' it open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Str = "Select * From Arreducehead Where Docno=" & Pm & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Str
                .Connection = myConn
                .Parameters.AddWithValue("@Docno", SeekDoc)
                mySqldr = .ExecuteReader
            End With
            ' Read moves to the first matching row; the header fields below come from that row
            ' only.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' The caption now carries the edit mode, which ChkMode later reads in SaveData to
                ' choose EditData.
                Me.Text = SetMode(mFormtext, "Edit")

                TxtDocno.Text = mySqldr.Item("Docno")
                TxtDays.DateTime = mySqldr.Item("Days")
                TxtTimes.Text = mySqldr.Item("Times")

                TxtSaledoc.Text = mySqldr.Item("Saledoc")
                TxtSaleday.DateTime = mySqldr.Item("Saleday")
                TxtTaxdoc.Text = mySqldr.Item("Taxdoc")

                TxtArcode.Text = mySqldr.Item("Arcode")
                TxtArtitle.Text = mySqldr.Item("Artitle")
                TxtArname.Text = mySqldr.Item("Arname")
                TxtAraddr1.Text = mySqldr.Item("Araddr1")
                TxtAraddr2.Text = mySqldr.Item("Araddr2")
                TxtAremail.Text = mySqldr.Item("Aremail")
                TxtArtel.Text = mySqldr.Item("Artel")
                TxtArfax.Text = mySqldr.Item("Arfax")
                LbArtaxid.Text = mySqldr.Item("Artaxid")
                LbArbranchcode.Text = mySqldr.Item("Arbranchcode")

                ComboArpricetype.Text = mySqldr.Item("Arpricetype")
                ' Saletype and Taxtype are stored from 1, while combo indexes start at 0, so a
                ' stored Saletype of 2 selects index 1.
                ComboSaletype.SelectedIndex = CInt(mySqldr.Item("Saletype")) - 1
                ComboTaxtype.SelectedIndex = CInt(mySqldr.Item("Taxtype")) - 1
                TxtTaxrate.Value = mySqldr.Item("Taxrate")

                TxtReason.Text = mySqldr.Item("Reason")

                TxtTotalamount.Value = mySqldr.Item("Totalamount")
                TxtTotaltrade.Value = mySqldr.Item("Totaltrade")
                TxtTotaltax.Value = mySqldr.Item("Totaltax")
                TxtTotalall.Value = mySqldr.Item("Totalall")

                TxtOldmoney.Value = mySqldr.Item("Oldmoney")

                TxtNewmoney.Value = mySqldr.Item("Newmoney")
                TxtNewdiff.Value = mySqldr.Item("Newdiff")
                TxtNewtax.Value = mySqldr.Item("Newtax")
                TxtNewall.Value = mySqldr.Item("Newall")
                TxtTotalnovat.Value = mySqldr.Item("Totalnovat")

                TxtComments.Text = mySqldr.Item("Comments")

                ' The reader must be closed before the adapters reuse myConn, because a connection
                ' serves one open reader at a time.
                mySqldr.Close()
                ' Ordering by Item keeps grid rows in line-number order.
                Str = "Select * From Arreducedetail Where Docno=" & Pm & " Order By Item"
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter()
                        myAdapter.SelectCommand = New OleDbCommand(Str, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter()
                        myAdapter.SelectCommand = New SqlCommand(Str, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter()
                        myAdapter.SelectCommand = New MySqlCommand(Str, myConn)
                End Select
                ' Each adapter gets its own new command, so this single parameter is the only one
                ' it holds.
                myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", SeekDoc)
                Objds = New DataSet()
                myAdapter.Fill(Objds, "Arreducedetail")

                GridControl.DataSource = Objds.Tables("Arreducedetail")

                Str = "Select * From ArreduceSN Where Docno=" & Pm
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter()
                        myAdapter.SelectCommand = New OleDbCommand(Str, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter()
                        myAdapter.SelectCommand = New SqlCommand(Str, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter()
                        myAdapter.SelectCommand = New MySqlCommand(Str, myConn)
                End Select
                myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", SeekDoc)
                ' Serial numbers go into myDataset under the table name "mySN", not the source
                ' table name.
                myDataset = New DataSet()
                myAdapter.Fill(myDataset, "mySN")

                Str = "Select * From Arreducelotno Where Docno=" & Pm & " "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter()
                        myAdapter.SelectCommand = New OleDbCommand(Str, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter()
                        myAdapter.SelectCommand = New SqlCommand(Str, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter()
                        myAdapter.SelectCommand = New MySqlCommand(Str, myConn)
                End Select
                myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", SeekDoc)
                myDsArLot = New DataSet()
                myAdapter.Fill(myDsArLot, "Arreducelotno")
            End If
            ' This close also covers the no-row case, where the close inside the If was skipped.
            mySqldr.Close()

            ' Cash rows are matched on Refdoc and on Srcdoc equal to this form's Name, so other
            ' forms' payments with the same document code are left out.
            Str = "Select * From View_cash Where Refdoc=" & Pm & " And Srcdoc='" & Me.Name & "' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter()
                    myAdapter.SelectCommand = New OleDbCommand(Str, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter()
                    myAdapter.SelectCommand = New SqlCommand(Str, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter()
                    myAdapter.SelectCommand = New MySqlCommand(Str, myConn)
            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", SeekDoc)
            myDsCash = New DataSet()
            myAdapter.Fill(myDsCash, "View_cash")

            myConn.Close()
            mChkLoop = True
        Catch ex
            ' Any failure (connection, SQL, or a column value that will not convert to its
            ' control) ends up here with mChkLoop still False.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripSave.Click
        SaveData()
    End Sub

    ''' <summary>
    ''' Both rights at "N" block saving; a single "Y" in either lets both the add and the edit path
    ''' run.
    ''' </summary>
    Private Sub SaveData()

        If mCanadd = "N" And mCanedit = "N" Then Exit Sub
        ' Totals are recalculated before either save path, so the stored amounts match the current
        ' grid.
        CalcValue()
        ' ChkMode reads the mode from the caption that SetMode wrote; "A" adds a new document and
        ' any other value edits the loaded one.
        If ChkMode(Me.Text) = "A" Then  'Add
            AddData()
        Else     'Edit
            EditData()
        End If

    End Sub


End Class
