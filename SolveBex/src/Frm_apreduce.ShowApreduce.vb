' Loads one reduction document and its related rows into the form, choosing the ADO.NET provider
' from myDatabasetype (0 OleDb, 1 SQL Server, 2 MySQL) and running every query on the single
' connection in myConn. The header row fills the edit controls. The detail lines are bound to the
' grid, and serial and lot rows go into the datasets myDataset and myDsApLot. Serials still marked
' 'Y' on the stock card for the linked receive document are appended to the serial table, and
' View_cash rows go into myDsCash. mChkLoop is False during the load and becomes True only after
' every query has finished, so callers can tell a full load from a failed one.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports MySql.Data
Imports MySql.Data.MySqlClient
Partial Public Class Frm_apreduce
    Inherits System.Windows.Forms.Form

    Private Sub ShowApreduce(ByVal SeekDoc As String)
        ' An empty number returns at once, before mChkLoop is touched, so it keeps whatever value
        ' it had.
        If SeekDoc.Length = 0 Then Exit Sub
        ' Cleared first so that any exception inside the Try leaves it False.
        mChkLoop = False
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlClient.MySqlConnection
                myCmd = New MySqlClient.MySqlCommand

        End Select
        Dim mySql As String = ""
        Dim myParam As String = "@Docno"
        ' OleDb takes positional "?" placeholders, so the parameter name given later does not
        ' matter there. SQL Server and MySQL match the name "@Docno".
        If myDatabasetype = 0 Then myParam = "?"
        Try

            ' Closing an already open connection makes sure it is reopened with the current
            ' myStrConn.
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            mySql = "Select * From Apreducehead " _
                 & "Where Docno=" & myParam
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Parameters.AddWithValue("@Docno", SeekDoc)
                mySqldr = .ExecuteReader
            End With
            ' Read moves to the first matching row. When no header row exists, every child query
            ' is skipped and only View_cash is loaded.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' The window title is switched to edit mode because an existing document was
                ' found.
                Me.Text = SetMode(mFormtext, "Edit")
                Me.TxtDocno.Text = mySqldr("Docno")
                Me.TxtDays.DateTime = CDate(mySqldr("Days"))
                Me.TxtTimes.Text = mySqldr("Times")
                Me.TxtRecvdoc.Text = mySqldr("Recvdoc")
                Me.TxtRecvday.DateTime = mySqldr("Recvday")
                Me.TxtPodoc.Text = mySqldr("Refdoc")
                Me.TxtApcode.Text = mySqldr("Apcode")
                Me.TxtAptitle.Text = mySqldr("Aptitle")
                Me.TxtApname.Text = mySqldr("Apname")
                Me.TxtApaddr1.Text = mySqldr("Apaddr1")
                Me.TxtApaddr2.Text = mySqldr("Apaddr2")
                Me.TxtApemail.Text = mySqldr("Apemail")
                Me.TxtAptel.Text = mySqldr("Aptel")
                Me.TxtApfax.Text = mySqldr("Apfax")
                Me.LbAptaxid.Text = mySqldr("Aptaxid")
                Me.LbApbranchcode.Text = mySqldr("Apbranchcode")
                ' The stored codes are 1-based and the combo indexes are 0-based, so Buytype 1
                ' selects index 0 and Taxtype 2 selects index 1.
                Me.ComboBuytype.SelectedIndex = mySqldr("Buytype") - 1
                Me.ComboTaxtype.SelectedIndex = mySqldr("Taxtype") - 1
                Me.TxtTaxrate.Value = mySqldr("Taxrate")
                Me.TxtReason.Text = mySqldr("Reason")
                Me.TxtComments.Text = mySqldr("Comments")
                Me.TxtTotalamount.Value = mySqldr("Totalamount")
                Me.TxtTotaltrade.Value = mySqldr("Totaltrade")
                Me.TxtTotaltax.Value = mySqldr("Totaltax")
                Me.TxtTotalall.Value = mySqldr("Totalall")
                Me.TxtOldmoney.Value = mySqldr("Oldmoney")
                Me.TxtNewmoney.Value = mySqldr("Newmoney")
                Me.TxtNewdiff.Value = mySqldr("Newdiff")
                Me.TxtNewtax.Value = mySqldr("Newtax")
                Me.TxtNewall.Value = mySqldr("Newall")
                Me.TxtTotalnovat.Value = mySqldr("Totalnovat")
                myUserCode = mySqldr("Usercode")
                ' The reader is closed before the adapters below reuse the same connection.
                ' SqlClient without MARS and MySQL allow only one open reader per connection.
                mySqldr.Close()

                mySql = "Select * From Apreducedetail " _
                  & "Where Docno= " & myParam & " Order By Item"
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mySql, CType(myConn, OleDbConnection))
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mySql, CType(myConn, SqlConnection))
                    Case 2
                        myAdapter = New MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mySql, CType(myConn, MySqlConnection))
                End Select
                myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", SeekDoc)
                Dim myDs As New DataSet
                myAdapter.Fill(myDs, "Apreducedetail")
                ' The grid shows the detail lines in Item order.
                Me.GridControl.DataSource = myDs.Tables("Apreducedetail")

                ' SN is also returned as Chktype, so every stored serial row has a Chktype column
                ' equal to its serial. The rows appended below set it to "N" instead.
                mySql = "Select ApreduceSN.*,SN As Chktype From ApreduceSN Where Docno=" & myParam
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mySql, CType(myConn, OleDbConnection))
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mySql, CType(myConn, SqlConnection))
                    Case 2
                        myAdapter = New MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mySql, CType(myConn, MySqlConnection))
                End Select
                myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", SeekDoc)
                myDataset = New DataSet
                myAdapter.Fill(myDataset, "mySN")

                mySql = "Select *From Apreducelotno " _
                       & "Where Docno=" & myParam & " "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mySql, CType(myConn, OleDbConnection))
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mySql, CType(myConn, SqlConnection))
                    Case 2
                        myAdapter = New MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mySql, CType(myConn, MySqlConnection))
                End Select
                myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", SeekDoc)
                myDsApLot = New DataSet
                myAdapter.Fill(myDsApLot, "Apreducelotno")

                ' This query joins the receive serials to the stock-card entries of the same
                ' receive document that are still flagged 'Y' and match by serial. Its columns are
                ' renamed to fit the mySN table shape.
                mySql = "SELECT S.Refdoc As Docno,R.Item,S.Inseries As SN,R.SNLocation, S.SNstatus As Chktype,S.Stcarditem "
                mySql += " FROM RecvSN As R LEFT JOIN Stcard As S ON R.Docno = S.Refdoc WHERE S.SNstatus='Y' "
                mySql += " And S.Refdoc=" & myParam & " And R.SN = S.Inseries"
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mySql, CType(myConn, OleDbConnection))
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mySql, CType(myConn, SqlConnection))
                    Case 2
                        myAdapter = New MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mySql, CType(myConn, MySqlConnection))
                End Select
                ' The key here is the receive document number read from the header, not SeekDoc.
                myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", Me.TxtRecvdoc.Text)
                Dim myStcard As New DataSet
                myAdapter.Fill(myStcard, "Stcard")
                ' With Recvdoc R001 and two serials still flagged 'Y', mySN gains two rows with
                ' Docno R001 and Chktype "N" after the stored reduction serials.
                If myStcard.Tables("Stcard").Rows.Count > 0 Then
                    Dim X As Integer
                    For X = 0 To myStcard.Tables("Stcard").Rows.Count - 1
                        Dim myRow As DataRow
                        ' NewRow gives each row the column layout of mySN. That is why the serial
                        ' query's aliasing must keep the Docno, Item, SN, SNLocation, Stcarditem
                        ' and Chktype columns.
                        myRow = myDataset.Tables("mySN").NewRow
                        myRow("Docno") = myStcard.Tables("Stcard").Rows(X)("Docno")
                        myRow("Item") = myStcard.Tables("Stcard").Rows(X)("Item")
                        myRow("SN") = myStcard.Tables("Stcard").Rows(X)("SN")
                        myRow("SNLocation") = myStcard.Tables("Stcard").Rows(X)("SNLocation")
                        myRow("Stcarditem") = myStcard.Tables("Stcard").Rows(X)("Stcarditem")
                        myRow("Chktype") = "N"
                        myDataset.Tables("mySN").Rows.Add(myRow)
                    Next
                End If
            End If
            ' When no header row was found, the reader is still open at this point and must be
            ' closed before the next query. On the found path it was already closed above.
            mySqldr.close()
            ' View_cash is read whether or not a header exists, matching rows whose Refdoc equals
            ' SeekDoc.
            mySql = "Select * From View_cash " _
                & "Where Refdoc=" & myParam
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mySql, CType(myConn, OleDbConnection))
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mySql, CType(myConn, SqlConnection))
                Case 2
                    myAdapter = New MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mySql, CType(myConn, MySqlConnection))
            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", SeekDoc)
            myDsCash = New DataSet
            myAdapter.Fill(myDsCash, "View_cash")

            myConn.Close()
            ' Reached only after every fill succeeds, which marks the load as complete.
            mChkLoop = True
        Catch ex As Exception
            ' Any failure from opening the connection, reading a column or filling a dataset ends
            ' up here. mChkLoop stays False, and the controls and datasets may hold a partial
            ' load.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try

    End Sub
End Class
