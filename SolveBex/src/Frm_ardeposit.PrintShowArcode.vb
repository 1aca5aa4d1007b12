' Prints or designs the deposit report, handles the grid's function-key shortcuts, fills the
' customer fields from a lookup, and refreshes totals when a deposit cell changes. PrintData opens
' a connection of the type chosen by myDatabasetype, loads the head and detail rows for TxtDocno
' into one DataSet, feeds them to the report template, then writes a log row inside a transaction.
' ShowArcode reads the customer and phone tables on one connection, one reader at a time. The
' shared objects myConn, myCmd, myAdapter and mySqldr are replaced on each call, and
' myFormParameterStrA carries values to and from dialogs.
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid

Partial Public Class Frm_ardeposit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' "P" means print; any other value opens the report designer, and each mode exits at once when
    ''' its permission flag is "N".
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then Exit Sub
        Else
            If mCandesign = "N" Then Exit Sub
        End If

        Dim mTransAccess As OleDb.OleDbTransaction
        Dim mTransSQLServer As SqlClient.SqlTransaction
        Dim mTransMySQL As MySql.Data.MySqlClient.MySqlTransaction
        ' Values 0, 1 and 2 pick OleDb, SQL Server or MySQL; any other value leaves myConn as it
        ' was.
        Select Case myDatabasetype
            Case 0 : myConn = New OleDb.OleDbConnection
            Case 1 : myConn = New SqlClient.SqlConnection
            Case 2 : myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        Dim ds As DataSet
        Dim Report As New Stimulsoft.Report.StiReport
        Dim Filename As String = myReportPath & "\Rep_ardeposit.mrt"
        Dim strsql As String = ""

        Try
            '---------------- Check Connection ---------------
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            With myConn
                ' The connection is closed first so its connection string can be replaced before
                ' reopening.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            strsql = "Select * From Ardeposithead Where Docno=@Docno"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(strsql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(strsql, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(strsql, myConn)
            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", Me.TxtDocno.Text)
            ' The head and detail queries fill the same DataSet as two named tables, and RegData
            ' later hands both tables to the report.
            ds = New DataSet : myAdapter.Fill(ds, "Ardeposithead")


            strsql = "Select * From Ardepositdetail Where Docno=@Docno"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(strsql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(strsql, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(strsql, myConn)
            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", Me.TxtDocno.Text)
            myAdapter.Fill(ds, "Ardepositdetail")

            ' The empty-detail check applies only when printing, so the designer still opens for a
            ' document with no detail rows.
            If mChkprintdata = "P" Then
                If ds.Tables("Ardepositdetail").Rows.Count = 0 Then
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    myConn.Close()
                    Exit Sub
                End If
            End If

            Report.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
            Report.Load(Filename)
            ' The template is loaded and compiled before the variables below are assigned through
            ' the report's indexer.
            Report.Compile()
            Report("Companyname") = myCompanyName
            Report("Companyaddr") = myCompanyAddr1 & " " & myCompanyAddr2
            Report("Companytel") = myCompanyTel
            Report("Printname") = myUserName
            ' The Thaibath variable gets the result of ThaiBaht applied to the total deposit shown
            ' on the form.
            Report("Thaibath") = ThaiBaht(Me.TxtTotaldeposit.Value)
            Report.RegData(ds)
            ' Show displays the finished report, while Design opens the same report in the
            ' designer.
            If mChkprintdata = "P" Then
                Report.Show()
            Else
                Report.Design()
            End If

            ' The log row is written in a ReadCommitted transaction on the same connection, with
            ' action code "P" for print and "S" for design.
            Select Case myDatabasetype
                Case 0
                    myCmd = New OleDb.OleDbCommand
                    mTransAccess = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    If mChkprintdata = "P" Then
                        SaveLogAccess(Me.Text, Me.Name, Me.TxtDocno.Text, "P", "", CType(myConn, OleDb.OleDbConnection), CType(myCmd, OleDb.OleDbCommand), mTransAccess)
                    Else
                        SaveLogAccess(Me.Text, Me.Name, Me.TxtDocno.Text, "S", "", CType(myConn, OleDb.OleDbConnection), CType(myCmd, OleDb.OleDbCommand), mTransAccess)
                    End If
                    mTransAccess.Commit()
                Case 1
                    myCmd = New SqlClient.SqlCommand
                    mTransSQLServer = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    If mChkprintdata = "P" Then
                        SaveLogSQLServer(Me.Text, Me.Name, Me.TxtDocno.Text, "P", "", CType(myConn, SqlClient.SqlConnection), CType(myCmd, SqlClient.SqlCommand), mTransSQLServer)
                    Else
                        SaveLogSQLServer(Me.Text, Me.Name, Me.TxtDocno.Text, "S", "", CType(myConn, SqlClient.SqlConnection), CType(myCmd, SqlClient.SqlCommand), mTransSQLServer)
                    End If
                    mTransSQLServer.Commit()
                Case 2
                    myCmd = New MySql.Data.MySqlClient.MySqlCommand
                    mTransMySQL = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    If mChkprintdata = "P" Then
                        SaveLogMySQL(Me.Text, Me.Name, Me.TxtDocno.Text, "P", "", CType(myConn, MySql.Data.MySqlClient.MySqlConnection), CType(myCmd, MySql.Data.MySqlClient.MySqlCommand), mTransMySQL)
                    Else
                        SaveLogMySQL(Me.Text, Me.Name, Me.TxtDocno.Text, "S", "", CType(myConn, MySql.Data.MySqlClient.MySqlConnection), CType(myCmd, MySql.Data.MySqlClient.MySqlCommand), mTransMySQL)
                    End If
                    mTransMySQL.Commit()
            End Select
            ' Closing an ADO.NET connection that is already closed does nothing, so the extra
            ' Close in Finally is harmless, and Finally also runs on the early Exit Sub.
            myConn.Close()


        Catch ex As Exception
            ' Any failure, including a missing template file or a failed log write, is shown with
            ' the mErrorMsg prefix.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' F2 saves, F3 deletes, F4 clears, F5 prints, F6 designs, F9 closes and F12 switches the title
    ''' through SwitchMode.
    ''' </summary>
    Private Sub GridView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView.KeyDown
        If e.KeyCode = Keys.F2 Then SaveData()
        If e.KeyCode = Keys.F3 Then DeleteData()
        If e.KeyCode = Keys.F4 Then ClearText()
        If e.KeyCode = Keys.F5 Then PrintData("P")
        If e.KeyCode = Keys.F6 Then PrintData("D")
        If e.KeyCode = Keys.F9 Then Me.Close()
        If e.KeyCode = Keys.F12 Then Me.Text = SwitchMode(Me.Text)
        ' In VB the comparison is evaluated before And, so this is Ctrl held together with L.
        If e.Control And e.KeyCode = Keys.L Then
            If Not myVersion = "SS" Then
                ' The language dialog receives this form's name through the shared
                ' myFormParameterStrA.
                myFormParameterStrA = Me.Name
                Dim Frm As New Frm_language
                ' "ORG" places the dialog at the stored screen point, and "FHD" centres it on the
                ' screen.
                If myFormSize = "ORG" Then Frm.Location = New Point(myScreenX, myScreenY)
                If myFormSize = "FHD" Then Frm.StartPosition = FormStartPosition.CenterScreen
                Frm.ShowDialog()
                Frm.Dispose()
            End If
        End If
    End Sub

    Private Sub BtnSeekApcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekArcode.Click
        Dim SeekArcode As New Frm_seekarcode
        If myFormSize = "ORG" Then SeekArcode.Location = New Point(myScreenX, myScreenY)
        If myFormSize = "FHD" Then SeekArcode.StartPosition = FormStartPosition.CenterScreen
        SeekArcode.ShowDialog(Me)
        SeekArcode.Dispose()
        ' After the lookup dialog closes, myFormParameterStrA holds the chosen code; a blank or
        ' whitespace value loads nothing.
        If Trim(myFormParameterStrA).Length > 0 Then Call ShowArcode(myFormParameterStrA)
    End Sub

    Private Sub ShowArcode(ByVal SeekCode As String)
        ' An empty code returns before any connection is created or opened.
        If SeekCode.Length = 0 Then Exit Sub
        Select Case myDatabasetype
            Case 0 : myConn = New OleDb.OleDbConnection : myCmd = New OleDb.OleDbCommand
            Case 1 : myConn = New SqlClient.SqlConnection : myCmd = New SqlClient.SqlCommand
            Case 2 : myConn = New MySql.Data.MySqlClient.MySqlConnection : myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        Dim strsql As String = ""
        Dim addphone1 As String = ""
        Dim addphone2 As String = ""
        Dim i As Integer
        Dim j As Integer
        Try
            '---------------- Check Connection ---------------
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            '---------------- Arcode ------------------
            strsql = "Select * From Arcode Where Arcode=@Arcode"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strsql
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Arcode", SeekCode)
                ' The reader is kept in the shared mySqldr and must be closed before the same
                ' connection runs the phone query.
                mySqldr = .ExecuteReader
            End With


            ' Only the first matching customer row is used, and HasRows decides whether any fields
            ' are filled.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' Items come back as Object, so a NULL column fails the conversion to text and the
                ' error is caught below.
                Me.TxtArcode.Text = mySqldr.Item("Arcode")
                Me.TxtArtitle.Text = mySqldr.Item("Artitle")
                Me.TxtArname.Text = mySqldr.Item("Arname")
                Me.TxtAraddr1.Text = mySqldr.Item("Araddr1")
                Me.TxtAraddr2.Text = mySqldr.Item("Araddr2")
                Me.TxtAremail.Text = mySqldr.Item("Aremail")
                mySqldr.Close()

                ' Phone and fax are cleared first so that a customer with no phone rows does not
                ' keep the previous customer's numbers.
                Me.TxtArtel.Text = ""
                Me.TxtArfax.Text = ""
                strsql = "Select * From Arphone Where Arcode=@Arcode"
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = strsql
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Arcode", SeekCode)
                    mySqldr = .ExecuteReader
                End With
                addphone1 = "" : addphone2 = "" : i = 0 : j = 0
                While mySqldr.Read
                    '--- Telephone
                    If mySqldr.Item("Arphonetype") <> "4" Then
                        ' Rows whose type is not "4" count as telephones and type "4" rows count
                        ' as faxes; only the first two of each kind are kept.
                        i = i + 1
                        If i < 3 Then
                            ' Each entry starts with a comma and an extension is added after a
                            ' dash. For example, rows 111 with ext 9, then 222, then 333 give
                            ' ",111-9,222".
                            addphone1 = addphone1 & ("," + mySqldr.Item("Arphoneno"))
                            If mySqldr.Item("Arphoneext").Length <> 0 Then
                                addphone1 = addphone1 & ("-" & mySqldr.Item("Arphoneext"))

                            End If
                        End If
                    End If
                    '-- Fax
                    If mySqldr.Item("Arphonetype") = "4" Then
                        j = j + 1
                        If j < 3 Then
                            addphone2 = addphone2 & ("," + mySqldr.Item("Arphoneno"))
                            If mySqldr.Item("Arphoneext").Length <> 0 Then
                                addphone2 = addphone2 & ("-" & mySqldr.Item("Arphoneext"))
                            End If
                        End If
                    End If
                End While
                mySqldr.Close()
                ' Mid from position 2 drops the leading comma, so ",111-9,222" becomes
                ' "111-9,222", and a length past the end just returns the rest.
                If addphone1.Length > 0 Then Me.TxtArtel.Text = Mid(addphone1, 2, addphone1.Length)
                If addphone2.Length > 0 Then
                    Me.TxtArfax.Text = Mid(addphone2, 2, addphone2.Length)
                    ' The connection is closed here only when a fax exists, but the Close further
                    ' down always runs.
                    myConn.Close()
                End If
                Me.TxtArtitle.Focus()
            End If
            ' When no customer matched, this closes the first reader; otherwise the phone reader
            ' is already closed and this call does nothing more.
            mySqldr.Close()
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Totals are recalculated only while mChkLoop is True, and only for the column whose Name is
    ''' "Deposit".
    ''' </summary>
    Private Sub GridView_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridView.CellValueChanged
        If mChkLoop = True Then
            If e.Column.Name = "Deposit" Then Call UpdateSummary()
        End If
    End Sub
End Class
