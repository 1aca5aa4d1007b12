' Fills this form from the database: Rundoc proposes the next document number from the Docno
' table, and ShowPo loads one Pohead row into the header fields and its Podetail lines into the
' grid. Both methods rebuild the shared myConn and myCmd for the provider selected by
' myDatabasetype. They open a fresh connection from myStrConn and close it when done or on error.
' ShowPo runs when the document number box loses focus or after the search dialog leaves a code in
' myFormParameterStrA, and the supplier lookup follows the same pattern through ShowApcode.
Imports System.Drawing.Color
Partial Public Class Frm_po
    Inherits System.Windows.Forms.Form

#Region "Doucument_Code"
    ''' <summary>
    ''' Only the first Docno row for the current branch is used, and if there is none TxtDocno keeps
    ''' its text. For example, in branch mode with Podocref "PO", branch "01" and Podocrun 41, the
    ''' text becomes "PO01-" followed by RunDigit(42). The counter is not written back here, so
    ''' repeated calls propose the same number.
    ''' </summary>
    Private Sub Rundoc()

        'ถ้า Dbsetup.Rundoc = "Y" ให้  Run เลขที่เอกสารอ้างอิง อัตโนมัติ
        If myRunDoc = "N" Then Exit Sub

        ' New connection and command objects of the matching provider class let the same SQL text
        ' run on each database type.
        Select Case myDatabasetype

            Case 0 'MsAccess
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand

            Case 1 'MsSql
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand

            Case 2 'Mysql
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand

        End Select

        Dim strSql As String = ""
        Try
            With myConn
                ' Closes the connection if it is open, because the connection string cannot be
                ' changed while it is open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            'Show รายการล่าสุด
            strSql = "Select * From Docno Where BranchNo = @BranchNo"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql
                .Connection = myConn
                ' A branch number of Nothing is sent as an empty string, so the parameter always
                ' carries a value.
                .Parameters.AddWithValue("@BranchNo", If(myBranchNo, ""))
            End With
            mySqldr = myCmd.ExecuteReader
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' With myWorkBranch "Y" the trimmed branch number and a dash sit between the
                ' prefix and the counter. Otherwise the prefix and the counter are joined
                ' directly.
                If myWorkBranch = "Y" Then
                    TxtDocno.Text = Trim(mySqldr.Item("Podocref")) & Trim(myBranchNo) & "-" & RunDigit(mySqldr.Item("Podocrun") + 1)
                Else
                    TxtDocno.Text = Trim(mySqldr.Item("Podocref")) & RunDigit(mySqldr.Item("Podocrun") + 1)
                End If

            End If

            mySqldr.Close()
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub
    Private Sub TxtDocno_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtDocno.Leave
        ' Any non-empty text, even spaces, starts a lookup. An unknown number leaves the form
        ' unchanged.
        If TxtDocno.Text.Length > 0 Then ShowPo(TxtDocno.Text)
    End Sub

    Private Sub BtnSeekcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekcode.Click
        Dim myFrm As New Frm_seekpo
        ' "ORG" places the dialog at the stored screen coordinates and "FHD" centres it. Any other
        ' value keeps the dialog's own placement.
        If myFormSize = "ORG" Then myFrm.Location = New Point(myScreenX, myScreenY)
        If myFormSize = "FHD" Then myFrm.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        myFrm.ShowDialog(Me)
        myFrm.Dispose()
        ' The trim check skips blank results, but the untrimmed value is what gets passed on.
        If Trim(myFormParameterStrA).Length > 0 Then ShowPo(myFormParameterStrA)
    End Sub

    Private Sub ShowPo(ByVal SeekCode As String)
        If SeekCode.Length = 0 Then Exit Sub

        Select Case myDatabasetype

            Case 0 'MsAccess
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand

            Case 1 'MsSql
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand

            Case 2 'Mysql
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand

        End Select

        Dim strSql As String = ""

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            'Show รายการล่าสุด
            strSql = "Select * From Pohead Where Docno=@Docno"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql
                .Connection = myConn
                .Parameters.AddWithValue("@Docno", SeekCode)
            End With
            mySqldr = myCmd.ExecuteReader
            mySqldr.Read()
            If mySqldr.HasRows = True Then 'ถ้าหาเจอ
                ' A found row switches the caption to Edit mode through SetMode. Each field is
                ' then assigned straight from its column.
                Me.Text = SetMode(mFormtext, "Edit")
                TxtDocno.Text = mySqldr.Item("Docno")
                TxtRefdoc.Text = mySqldr.Item("Refdoc")
                TxtRefdeposit.Text = mySqldr.Item("Refdeposit")
                TxtDays.DateTime = mySqldr.Item("Days")
                TxtTimes.Text = mySqldr.Item("Times")
                TxtApcode.Text = mySqldr.Item("Apcode")
                TxtAptitle.Text = mySqldr.Item("Aptitle")
                TxtApname.Text = mySqldr.Item("Apname")
                TxtApaddr1.Text = mySqldr.Item("Apaddr1")
                TxtApaddr2.Text = mySqldr.Item("Apaddr2")
                TxtAptel.Text = mySqldr.Item("Aptel")
                TxtApfax.Text = mySqldr.Item("Apfax")
                TxtApemail.Text = mySqldr.Item("Apemail")
                TxtAptaxid.Text = mySqldr.Item("Aptaxid")
                TxtApbranchcode.Text = mySqldr.Item("Apbranchcode")

                ' Stored codes start at 1 while combo indexes start at 0, so Buytype 1 selects
                ' index 0 and Taxtype 2 selects index 1.
                ComboBuytype.SelectedIndex = CInt(mySqldr.Item("Buytype")) - 1
                TxtSendday.DateTime = mySqldr.Item("Sendday")
                ComboTaxtype.SelectedIndex = CInt(mySqldr.Item("Taxtype")) - 1
                TxtTaxrate.Value = mySqldr.Item("Taxrate")
                TxtTotalamount.Value = mySqldr.Item("Totalamount")
                TxtTotalreducepercent.Value = mySqldr.Item("Totalreducepercent")
                TxtTotalreducemoney.Value = mySqldr.Item("Totalreducemoney")
                TxtTotaldeposit.Value = mySqldr.Item("Totaldeposit")
                TxtTotalall.Value = mySqldr.Item("Totalall")
                TxtTotaltrade.Value = mySqldr.Item("Totaltrade")
                TxtTotaltax.Value = mySqldr.Item("Totaltax")
                TxtTotalremain.Value = mySqldr.Item("Totalremain")
                TxtTotalnovat.Value = mySqldr.Item("Totalnovat")
                TxtComments.Text = mySqldr.Item("Comments")

                ' The reader must be closed before the adapter reuses the same open connection,
                ' since a connection serves one open reader at a time by default.
                mySqldr.Close()

                'Show ตรวจนับ
                Dim ds As DataSet
                ' Ordering by Item keeps the grid rows in line order.
                strSql = "Select * From Podetail Where Docno=@Docno Order By Item "
                ' Each provider gets its own command with its own @Docno parameter. Setting it as
                ' SelectCommand is what Fill executes.
                Select Case myDatabasetype

                    Case 0 'MsAccess
                        myAdapter = New OleDb.OleDbDataAdapter
                        Dim oleCmd As New OleDb.OleDbCommand(strSql, myConn)
                        oleCmd.Parameters.AddWithValue("@Docno", SeekCode)
                        myAdapter.SelectCommand = oleCmd

                    Case 1 'MsSql
                        myAdapter = New SqlClient.SqlDataAdapter
                        Dim sqlCmd As New SqlClient.SqlCommand(strSql, myConn)
                        sqlCmd.Parameters.AddWithValue("@Docno", SeekCode)
                        myAdapter.SelectCommand = sqlCmd

                    Case 2 'Mysql
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        Dim mySqlCmd As New MySql.Data.MySqlClient.MySqlCommand(strSql, myConn)
                        mySqlCmd.Parameters.AddWithValue("@Docno", SeekCode)
                        myAdapter.SelectCommand = mySqlCmd

                End Select
                ds = New DataSet
                ' Fill leaves an already open connection open, so the connection is closed
                ' explicitly afterwards. Binding the new table replaces whatever the grid showed
                ' before.
                myAdapter.Fill(ds, "Podetail")
                GridControl.DataSource = ds.Tables("Podetail")

                myConn.Close()

            Else
                ' With no match, nothing on the form changes, including the caption.
                mySqldr.Close()
                myConn.Close()
            End If


        Catch ex As Exception
            ' The error text is prefixed with mErrorMsg, and the connection is closed so the next
            ' call starts from a closed state.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub
#End Region

    Private Sub TxtApcode_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtApcode.Leave
        ' Non-empty text triggers a supplier lookup, in the same way that leaving the document
        ' number box triggers ShowPo.
        If TxtApcode.Text.Length > 0 Then ShowApcode(TxtApcode.Text)
    End Sub

    Private Sub BtnSeekAp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekAp.Click
        Dim myFrm As New Frm_seekapcode
        If myFormSize = "ORG" Then myFrm.Location = New Point(myScreenX, myScreenY)
        If myFormSize = "FHD" Then myFrm.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        myFrm.ShowDialog(Me)
        myFrm.Dispose()
        ' Unlike the document search, the dialog's result goes to ShowApcode without a blank
        ' check.
        ShowApcode(myFormParameterStrA)
    End Sub

End Class
