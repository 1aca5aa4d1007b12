' Searches Apdeposithead rows and hands a chosen deposit to a cash-money dialog. The seek button
' builds one query on the shared connection and adapter for the configured database type. When the
' search box is blank it filters by date range; otherwise it matches a pattern on document number
' or name. The resulting rows are bound to the grid. Clicking a row copies its Docno into TxtDocno
' and loads it through ShowApdeposit, and the add-money button later passes that document number
' and the deposit total to Frm_cashmoney.
Partial Public Class Frm_apdeposit
    Inherits System.Windows.Forms.Form

    Private Sub BtnAddMoney_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddMoney.Click
        ' A zero total leaves nothing to pay, so the dialog is not opened.
        If TxtTotaldeposit.Value = 0 Then Exit Sub

        Dim frm As New Frm_cashmoney

        frm.TxtDocno.Text = TxtDocno.Text
        frm.TxtForname.Text = Me.Name
        frm.TxtDays.DateTime = myTransday
        frm.TxtTotalremain.Value = TxtTotaldeposit.Value

        ' The dialog is told to add or edit according to what ChkMode returns for this form's
        ' caption.
        If ChkMode(Me.Text) = "A" Then
            frm.LbMode.Text = "Add"
        Else
            frm.LbMode.Text = "Edit"
        End If

        frm.ShowDialog(Me)
    End Sub

    Private Sub BtnSeekardeposit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekardeposit.Click
        SeekDataFHD()
    End Sub

    Private Sub SeekDataFHD()
        Cursor.Current = Cursors.WaitCursor
        ' The shared connection and command are replaced with the provider matching
        ' myDatabasetype: 0 is OleDb, 1 is SqlClient and 2 is MySql.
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
        Dim ds As DataSet
        Dim rfile As String = ""
        Dim seekText As String = ""
        Try
            With myConn
                ' The connection string can't be reassigned while the connection is open, so an
                ' open connection is closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            rfile = "Select * From Apdeposithead Where Docno <> '' "

            ' Text that is blank after trimming filters by the begin and end dates; any other text
            ' matches anywhere in Docno or Apname, so "12" becomes "%12%".
            If Trim(TxtSeekapdeposit.Text) = "" Then
                rfile = rfile & " And Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
            Else
                seekText = "%" & TxtSeekapdeposit.Text & "%"
                ' OleDb binds only positional ? markers, so the pattern is added twice, in order;
                ' the other providers reuse the single named @Seek.
                If myDatabasetype = 0 Then
                    rfile = rfile & " And (Docno Like ? or Apname Like ?)"
                Else
                    rfile = rfile & " And (Docno Like @Seek or Apname Like @Seek)"
                End If
            End If

            rfile = rfile & " Order by Days,Docno "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    Dim oleCmd As New OleDb.OleDbCommand(rfile, myConn)
                    If seekText <> "" Then
                        oleCmd.Parameters.AddWithValue("@Seek1", seekText)
                        oleCmd.Parameters.AddWithValue("@Seek2", seekText)
                    End If
                    myAdapter.SelectCommand = oleCmd
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    Dim sqlCmd As New SqlClient.SqlCommand(rfile, myConn)
                    If seekText <> "" Then sqlCmd.Parameters.AddWithValue("@Seek", seekText)
                    myAdapter.SelectCommand = sqlCmd
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    Dim mySqlCmd As New MySql.Data.MySqlClient.MySqlCommand(rfile, myConn)
                    If seekText <> "" Then mySqlCmd.Parameters.AddWithValue("@Seek", seekText)
                    myAdapter.SelectCommand = mySqlCmd
            End Select

            ds = New DataSet

            ' Each search fills a fresh DataSet, which replaces the grid's previous data source.
            myAdapter.Fill(ds, "Apdeposithead")

            GridControlSeekapdeposit.DataSource = ds.Tables("Apdeposithead")

            myConn.Close()
        Catch ex As Exception

            ' On failure the error is shown and the connection closed, and Finally restores the
            ' cursor in both cases.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub GridViewSeekapdeposit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridViewSeekapdeposit.Click
        ' With no rows there is no focused Docno to load, so the click is ignored.
        If GridViewSeekapdeposit.RowCount > 0 Then
            TxtDocno.Text = GridViewSeekapdeposit.GetFocusedRowCellValue("Docno")
            ShowApdeposit(TxtDocno.Text)
        End If
    End Sub

    Private Sub BtnCleartext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCleartext.Click
        ' Only the text is cleared; the grid keeps its rows until the next search, which will then
        ' filter by date range.
        TxtSeekapdeposit.Text = ""
    End Sub
End Class
