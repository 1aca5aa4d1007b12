' Loads a stored receiving document into this form and sends Save to the add or edit routine.
' ShowRecv builds provider objects for the engine chosen by myDatabasetype (0 OleDb, 1 SQL Server,
' 2 MySQL). It reads one Recvhead row into the header controls, then fills the detail grid and the
' serial, lot and cash datasets over the same open connection. The form-level myConn, myCmd,
' myAdapter and mySqldr are replaced on each call, and mChkLoop becomes True only when every query
' finishes. SaveData checks the add and edit flags, sorts the items, and uses the mode in the form
' caption to choose AddData or EditData.
Imports System.Data.OleDb
Imports System.Math
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports Stimulsoft.Report
Imports Microsoft.Office.Interop.Excel
Partial Public Class Frm_recv
    Inherits System.Windows.Forms.Form

    Private Sub ShowRecv(ByVal SeekDoc As String)
        ' An empty document number returns here, before mChkLoop or the connection fields are
        ' touched.
        If SeekDoc.Length = 0 Then Exit Sub
        Dim mySqlCmd As String

        ' mChkLoop stays False unless the whole load below finishes without an exception.
        mChkLoop = False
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

        'first header
        mySqlCmd = ""

        Try
            With myConn
                ' ADO.NET will not accept a new ConnectionString while a connection is open, so it
                ' is closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mySqlCmd = "Select * From Recvhead Where Docno=@Docno And Buystatus ='X' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySqlCmd
                .Connection = myConn
                .Parameters.AddWithValue("@Docno", SeekDoc)
                mySqldr = .ExecuteReader
            End With
            ' Only the first matching row is read; only headers with Buystatus 'X' are found.
            mySqldr.Read()

            'first header
            If mySqldr.HasRows = True Then
                Me.Text = SetMode(mFormtext, "Edit")

                TxtDocno.Text = mySqldr.Item("Docno")
                TxtRefdoc.Text = mySqldr.Item("Refdoc")
                TxtPodoc.Text = mySqldr.Item("Podoc")

                TxtDays.DateTime = mySqldr.Item("Days")
                TxtTimes.Text = mySqldr.Item("Times")

                TxtApcode.Text = mySqldr.Item("Apcode")
                TxtAptitle.Text = mySqldr.Item("Aptitle")
                TxtApname.Text = mySqldr.Item("Apname")
                TxtApaddr1.Text = mySqldr.Item("Apaddr1")
                TxtApaddr2.Text = mySqldr.Item("Apaddr2")
                TxtApemail.Text = mySqldr.Item("Apemail")
                TxtAptel.Text = mySqldr.Item("Aptel")
                TxtApfax.Text = mySqldr.Item("Apfax")
                TxtAptaxid.Text = mySqldr.Item("Aptaxid")
                TxtApbranchcode.Text = mySqldr.Item("Apbranchcode")
                ' Stored Buytype codes start at 1 and the combo index at 0, so a stored 1 selects
                ' the first entry.
                ComboBuytype.SelectedIndex = mySqldr.Item("Buytype") - 1

                TxtDateline.DateTime = mySqldr.Item("Dateline")

                ' Taxtype uses the same offset: a stored 2 selects the second entry.
                ComboTaxtype.SelectedIndex = mySqldr.Item("Taxtype") - 1
                TxtTaxrate.Value = mySqldr.Item("Taxrate")
                TxtTotalamount.Value = mySqldr.Item("Totalamount")
                TxtTotalreducepercent.Value = mySqldr.Item("Totalreducepercent")
                TxtTotalreducemoney.Value = mySqldr.Item("Totalreducemoney")
                TxtRefdeposit.Text = mySqldr.Item("Refdeposit")
                TxtTotaldeposit.Value = mySqldr.Item("Totaldeposit")
                TxtTotalall.Value = mySqldr.Item("Totalall")
                TxtTotaltrade.Value = mySqldr.Item("Totaltrade")
                TxtTotaltax.Value = mySqldr.Item("Totaltax")
                TxtTotalremain.Value = mySqldr.Item("Totalremain")
                TxtTotalnovat.Value = mySqldr.Item("Totalnovat")

                TxtComments.Text = mySqldr.Item("Comments")
                ' The reader is closed before the adapters run because the same connection is
                ' reused, and SqlClient and MySQL allow only one open reader per connection by
                ' default.
                mySqldr.Close()

                'second Detail
                mySqlCmd = "Select * From Recvdetail Where Docno=@Docno Order By Item"
                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDbDataAdapter : myAdapter.SelectCommand = New OleDbCommand(mySqlCmd, myConn)
                    Case 1 : myAdapter = New SqlDataAdapter : myAdapter.SelectCommand = New SqlCommand(mySqlCmd, myConn)
                    Case 2 : myAdapter = New MySqlDataAdapter : myAdapter.SelectCommand = New MySqlCommand(mySqlCmd, myConn)
                End Select
                myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", SeekDoc)

                Dim myDs As New DataSet
                ' The connection is already open, so Fill leaves it open for the next queries, and
                ' rows come back ordered by Item.
                myAdapter.Fill(myDs, "Recvdetail")
                GridControl.DataSource = myDs.Tables("Recvdetail")


                mySqlCmd = "Select * From RecvSN Where Docno=@Docno"
                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDbDataAdapter : myAdapter.SelectCommand = New OleDbCommand(mySqlCmd, myConn)
                    Case 1 : myAdapter = New SqlDataAdapter : myAdapter.SelectCommand = New SqlCommand(mySqlCmd, myConn)
                    Case 2 : myAdapter = New MySqlDataAdapter : myAdapter.SelectCommand = New MySqlCommand(mySqlCmd, myConn)
                End Select
                myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", SeekDoc)

                myDsRecvSN = New DataSet
                ' The serial rows are stored under the table name "mySN", not the source table
                ' name.
                myAdapter.Fill(myDsRecvSN, "mySN")


                mySqlCmd = "Select * From Recvlotno Where Docno=@Docno "
                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDbDataAdapter : myAdapter.SelectCommand = New OleDbCommand(mySqlCmd, myConn)
                    Case 1 : myAdapter = New SqlDataAdapter : myAdapter.SelectCommand = New SqlCommand(mySqlCmd, myConn)
                    Case 2 : myAdapter = New MySqlDataAdapter : myAdapter.SelectCommand = New MySqlCommand(mySqlCmd, myConn)
                End Select
                myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", SeekDoc)

                myDsRecvLot = New DataSet
                myAdapter.Fill(myDsRecvLot, "Recvlotno")
            End If
            mySqldr.Close()

            ' This query runs whether or not a header was found, so myDsCash is always rebuilt. It
            ' keeps only the cash rows whose Srcdoc equals this form's Name.
            mySqlCmd = "Select * From View_cash Where Refdoc=@Docno And Srcdoc='" & Me.Name & "' "
            Select Case myDatabasetype
                Case 0 : myAdapter = New OleDbDataAdapter : myAdapter.SelectCommand = New OleDbCommand(mySqlCmd, myConn)
                Case 1 : myAdapter = New SqlDataAdapter : myAdapter.SelectCommand = New SqlCommand(mySqlCmd, myConn)
                Case 2 : myAdapter = New MySqlDataAdapter : myAdapter.SelectCommand = New MySqlCommand(mySqlCmd, myConn)
            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", SeekDoc)

            myDsCash = New DataSet
            myAdapter.Fill(myDsCash, "View_cash")
            ' The connection is closed only here or in the Catch, and mChkLoop turns True only
            ' after the last Fill.
            myConn.Close()
            mChkLoop = True
        Catch ex As Exception
            ' On any failure the error is shown, the connection is closed, and mChkLoop stays
            ' False.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        SaveData()
    End Sub

    Private Sub SaveData()
        ' Saving stops only when both flags are "N". If either flag allows it, control goes on to
        ' the add or edit path.
        If mCanadd = "N" And mCanedit = "N" Then Exit Sub
        ' The item rows are put in order by SortItem before either save path runs.
        Call SortItem()
        ' ChkMode reads the mode from the form caption. ShowRecv sets that caption through SetMode
        ' with "Edit" when a document loads.
        If ChkMode(Me.Text) = "A" Then
            AddData()
        Else
            EditData()
        End If
    End Sub

End Class
