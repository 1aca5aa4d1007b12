' Loads a purchase order into the receiving form, found by its document number. ShowPo first asks
' before going on if a receipt header already names that order. It then copies the order header
' into the form's fields and binds the order's detail rows to the grid. When the buy type index is
' 1, it also recomputes the due date from the supplier's credit days. The form-level connection,
' command, reader and adapter fields are shared by both routines and rebuilt for the configured
' provider on each call. The mChkLoop flag stops the combo handler from repeating the due-date
' lookup while ShowPo fills the form.
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.ViewInfo
Imports Infragistics.Win.UltraWinEditors
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Data.Summary
Imports Stimulsoft.Report


Partial Public Class Frm_recv
    Inherits System.Windows.Forms.Form

    '● Process===============================================================================================
    Private Function SqlParam() As String
        ' Database type 0 uses OleDb, which binds parameters by position with "?". The other
        ' providers bind by name, so every query adds one parameter called "@p1" and stays valid
        ' for all three.
        If myDatabasetype = 0 Then Return "?"
        Return "@p1"
    End Function

    Private Sub ShowPo(ByVal SeekDoc As String)
        ' An empty document number does nothing, and leaves mChkLoop unchanged.
        If SeekDoc.Length = 0 Then Exit Sub
        ' This keeps ComboBuytype_SelectedIndexChanged from running its own lookup while this
        ' routine sets SelectedIndex and the due date. It is set back to True whenever the
        ' routine returns.
        mChkLoop = False
        ' Type 0 builds OleDb objects, type 1 SQL Server client objects and type 2 MySQL objects.
        ' All later calls go through the common connection and command members.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim mySQL As String = ""
        Try
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()

            mySQL = "Select * From Recvhead Where Podoc=" & SqlParam()
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySQL
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@p1", SeekDoc)
                mySqldr = .ExecuteReader
            End With
            ' HasRows reports whether the query matched any row, whatever Read returned. Read only
            ' positions the reader on the first row.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' A matching Recvhead row means this order was already received. Answering No
                ' closes everything and restores mChkLoop before leaving, so nothing on the form
                ' is changed.
                If MessageBox.Show(mWarningMsg11, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                    mySqldr.Close()
                    myConn.Close()
                    mChkLoop = True
                    Exit Sub
                End If
            End If
            mySqldr.Close()

            mySQL = "Select * From Pohead Where Docno=" & SqlParam()
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySQL
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@p1", SeekDoc)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                TxtPodoc.Text = mySqldr.Item("Docno")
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
                ' Buytype and Taxtype are stored one-based and the combos are zero-based. For
                ' example, a stored Buytype of 2 selects index 1, which is the credit case below.
                ' mChkLoop is False here, so the index change does not run its handler's own
                ' query.
                ComboBuytype.SelectedIndex = CInt(mySqldr.Item("Buytype")) - 1
                ' This is the order's send day. For buy type index 1 it is overwritten below by
                ' the credit-based due date.
                TxtDateline.DateTime = mySqldr.Item("Sendday")
                ComboTaxtype.SelectedIndex = CInt(mySqldr.Item("Taxtype")) - 1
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

                ' The supplier code is kept in a local before the reader closes, because the next
                ' command reuses the same connection and reader field.
                Dim recvNo As String = mySqldr.Item("Apcode")
                mySqldr.Close()

                If ComboBuytype.SelectedIndex = 1 Then
                    mySQL = "Select * From Apcode Where Apcode=" & SqlParam()
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySQL
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@p1", recvNo)
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        ' The due date is the TxtDays date plus the supplier's credit days. For
                        ' example, a TxtDays date of 1 March with 30 credit days gives 31 March.
                        TxtDateline.DateTime = DateAdd(DateInterval.Day, mySqldr.Item("Apcreditday"), TxtDays.DateTime)
                    Else
                        ' If no supplier row is found, the due date falls back to the TxtDays date
                        ' itself.
                        TxtDateline.DateTime = TxtDays.DateTime
                    End If
                    mySqldr.Close()
                End If

                ' SNtype is returned a second time under the name SNshow, next to all Podetail
                ' columns. The rows are ordered by Item, so the grid lists lines in item order.
                mySQL = "Select Podetail.*,SNtype As SNshow From Podetail Where Docno=" & SqlParam() & " Order By Item"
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
                ' The adapter's command is newly created, so it needs no Clear. It takes the same
                ' document number as the header query.
                myAdapter.SelectCommand.Parameters.AddWithValue("@p1", SeekDoc)
                Dim myDs As New DataSet
                ' Fill runs on the connection that is already open. The table it fills is named
                ' "Podetail" so the next line can find it.
                myAdapter.Fill(myDs, "Podetail")
                GridControl.DataSource = myDs.Tables("Podetail")
            End If

            ' When no Pohead row matched, this is where that reader is closed. When a row matched,
            ' the reader was already closed above.
            mySqldr.Close()
            myConn.Close()

            mChkLoop = True

        Catch myExp As Exception
            ' The flag is restored on failure too, so later user changes to the buy type still
            ' update the due date.
            mChkLoop = True
            MessageBox.Show(mErrorMsg & myExp.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' When the user changes the buy type, this handler recomputes the due date. It does nothing
    ''' while ShowPo is loading an order.
    ''' </summary>
    Private Sub ComboBuytype_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBuytype.SelectedIndexChanged
        Dim mySQL As String
        If mChkLoop = False Then Exit Sub
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        mySQL = ""
        Try
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()
            ' Index 1 looks up credit days for the supplier code currently in TxtApcode. Any other
            ' index sets the due date to the TxtDays date.
            If ComboBuytype.SelectedIndex = 1 Then
                mySQL = "Select * From Apcode Where Apcode=" & SqlParam() & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySQL
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@p1", TxtApcode.Text)
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()

                mySQL = ""
                ' Unlike ShowPo, this handler has no fallback when the supplier code is not found.
                ' The due date then keeps its previous value.
                If mySqldr.HasRows = True Then
                    TxtDateline.DateTime = DateAdd(DateInterval.Day, mySqldr.Item("Apcreditday"), TxtDays.DateTime)
                End If
                mySqldr.Close()
            Else
                TxtDateline.DateTime = TxtDays.DateTime
            End If
            myConn.Close()
        Catch myExp As Exception
            ' Errors are reported and the connection is closed. Because mChkLoop is not touched
            ' here, the handler stays active.
            MessageBox.Show(mErrorMsg & myExp.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub
End Class
