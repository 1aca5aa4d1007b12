' Fills a form from three tables. Rundoc proposes the next document number from the Docno row of
' the current branch. ShowAp loads payee details and the trade total from Recvhead, then applies a
' 3% rate. SeekDataFHD searches Holdtax into a grid. Each routine builds a new connection and
' command for the provider chosen by myDatabasetype (0 OleDb, 1 SQL Server, 2 MySQL), opens it
' with myStrConn and closes it when done. They share myConn, myCmd, mySqldr and
' myModule.myAdapter. Leaving the document box or clicking a grid row goes to ShowTax, while
' leaving the payee code box or closing the seek dialog goes to ShowAp.
Imports System.Data
Imports System.Data.SqlClient
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports Stimulsoft.Report
Imports Stimulsoft.Report.Dictionary
Imports Stimulsoft.Report.Components

Partial Public Class Frm_holdtax
    Inherits System.Windows.Forms.Form

    Private Sub Rundoc()
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlClient.MySqlConnection
                myCmd = New MySqlClient.MySqlCommand
        End Select

        Dim mySql As String
        Dim mRead As OleDb.OleDbDataReader
        Dim mRead0 As SqlClient.SqlDataReader
        Dim mRead2 As MySqlClient.MySqlDataReader
        Dim mException As Exception
        Dim mNum As Integer
        Dim mParam As String = "@BranchNo"
        ' OleDb binds positional "?" placeholders by order, so the parameter added under the name
        ' "@BranchNo" still fills it.
        If myDatabasetype = 0 Then mParam = "?"
        ' When numbering is turned off, the routine returns before any connection is opened and
        ' TxtDocno keeps its current text.
        If myRunDoc = "N" Then Exit Sub
        Try
            With myConn
                ' The connection is closed first because ConnectionString cannot be changed while
                ' it is open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mySql = "Select * From Docno Where BranchNo = " & mParam & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Parameters.AddWithValue("@BranchNo", myBranchNo)
                mySqldr = .ExecuteReader
            End With
            ' Read is called once, so only the first Docno row for the branch is used; if there is
            ' none, TxtDocno is left unchanged.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If myWorkBranch = "Y" Then
                    If myRunsametaxdoc = "Y" Then
                        ' The proposed number is built from the stored prefix and the stored run
                        ' plus one. With prefix "WT" and run 41, this gives "WT00-" &
                        ' RunDigit(42); the branch form below gives "WT" & branch & "-" &
                        ' RunDigit(42). Nothing is written back to Docno here.
                        TxtDocno.Text = Trim(mySqldr.Item("Holdtaxdocref")) & "00-" & RunDigit(mySqldr.Item("Holdtaxdocrun") + 1)
                    Else
                        TxtDocno.Text = Trim(mySqldr.Item("Holdtaxdocref")) & Trim(myBranchNo) & "-" & RunDigit(mySqldr.Item("Holdtaxdocrun") + 1)
                    End If
                Else
                    TxtDocno.Text = Trim(mySqldr.Item("Holdtaxdocref")) & RunDigit(mySqldr.Item("Holdtaxdocrun") + 1)
                End If
            End If
            mySqldr.Close()
            myConn.Close()
        Catch ex As Exception
            ' On any failure the message is shown, the connection is closed and TxtDocno is not
            ' touched.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    Private Sub TxtDocno_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtDocno.Leave
        ShowTax(TxtDocno.Text)
    End Sub

    Private Sub TxtApcode_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtApcode.Leave
        ShowAp(TxtApcode.Text)
    End Sub

    Private Sub BtnSeekref_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekref.Click
        Dim myFrm As New Frm_seekrecv
        ' "ORG" places the dialog at the stored screen coordinates, while "FHD" centres it.
        If myFormSize = "ORG" Then myFrm.Location = New Point(myScreenX, myScreenY)
        If myFormSize = "FHD" Then myFrm.StartPosition = FormStartPosition.CenterScreen
        myFrm.ShowDialog(Me)
        myFrm.Dispose()
        ' After the dialog closes, myFormParameterStrA is taken as the chosen document number; an
        ' empty value makes ShowAp return without a query.
        ShowAp(myFormParameterStrA)
    End Sub

    Private Sub ShowAp(ByVal SeekCode As String)
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlClient.MySqlConnection
                myCmd = New MySqlClient.MySqlCommand
        End Select

        Dim mySql As String
        Dim mRead As OleDb.OleDbDataReader
        Dim mRead0 As SqlClient.SqlDataReader
        Dim mRead2 As MySqlClient.MySqlDataReader
        Dim mException As Exception
        Dim mNum As Integer
        Dim mParam As String = "@Docno"
        If myDatabasetype = 0 Then mParam = "?"

        Try
            ' An empty code leaves every field as it was; this exit happens before the connection
            ' is opened.
            If SeekCode.Length = 0 Then Exit Sub
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Whatever string the caller passes is matched against the Docno column of Recvhead.
            mySql = "Select * From Recvhead Where Docno=" & mParam & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Parameters.AddWithValue("@Docno", SeekCode)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' Text columns are read with ToString, so a null column gives an empty string
                ' instead of an error.
                TxtRefdoc.Text = mySqldr.Item("Docno").ToString()
                TxtApcode.Text = mySqldr.Item("Apcode").ToString()
                TxtApname.Text = mySqldr.Item("Aptitle") & " " & mySqldr.Item("Apname")
                TxtApaddr1.Text = mySqldr.Item("Apaddr1").ToString()
                TxtApaddr2.Text = mySqldr.Item("Apaddr2").ToString()
                TxtAptaxno.Text = mySqldr.Item("Aptaxid").ToString()
                TxtBranchcodeap.Text = mySqldr.Item("Apbranchcode").ToString()
                ' The payee number box is cleared on every successful load.
                TxtApno.Text = ""
                TxtMoney13.Value = mySqldr.Item("Totaltrade")
                ' A non-zero trade total gets a 3% rate and zero gets 0%. For example, 10,000
                ' gives a total of 10,000 * 3 / 100 = 300.
                If TxtMoney13.Value <> 0 Then
                    TxtRate13.Value = 3
                Else
                    TxtRate13.Value = 0
                End If
                TxtTotal13.Value = TxtMoney13.Value * TxtRate13.Value / 100
                ' Calall runs after the three amount boxes are set, so it sees the new values. If
                ' Totaltrade cannot be assigned, the catch block runs with the text fields already
                ' filled.
                Calall()
            End If
            mySqldr.Close()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    Private Sub BtnSeekhotax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekardeposit.Click
        SeekDataFHD()
    End Sub

    Private Sub SeekDataFHD()
        ' The wait cursor is restored in the Finally block, whether or not the search fails.
        Cursor.Current = Cursors.WaitCursor
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlClient.MySqlConnection
                myCmd = New MySqlClient.MySqlCommand
        End Select
        Dim mySql As String
        Dim mRead As OleDb.OleDbDataReader
        Dim mRead0 As SqlClient.SqlDataReader
        Dim mRead2 As MySqlClient.MySqlDataReader
        Dim mException As Exception
        Dim mNum As Integer
        Dim myDs As DataSet
        Dim mSeekParam1 As String = "@Seek1"
        Dim mSeekParam2 As String = "@Seek2"
        If myDatabasetype = 0 Then
            mSeekParam1 = "?"
            mSeekParam2 = "?"
        End If
        mySql = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Rows with a blank document number are always excluded.
            mySql = "Select * From Holdtax Where Docno <> '' "
            ' With an empty search box the date range is written straight into the SQL text
            ' through SeekDate. Otherwise only the text match is used and the dates are ignored.
            If Trim(TxtSeekholdtax.Text) = "" Then
                mySql &= " And Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
            Else
                mySql &= " And (Docno Like " & mSeekParam1 & " or Apname Like " & mSeekParam2 & ") "
            End If
            mySql &= " Order by Days,Docno "
            Select Case myDatabasetype
                Case 0
                    myModule.myAdapter = New OleDb.OleDbDataAdapter
                    myModule.myAdapter.SelectCommand = New OleDb.OleDbCommand(mySql, myConn)
                Case 1
                    myModule.myAdapter = New SqlClient.SqlDataAdapter
                    myModule.myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
                Case 2
                    myModule.myAdapter = New MySqlClient.MySqlDataAdapter
                    myModule.myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mySql, myConn)
            End Select
            ' Parameters are added only when the SQL holds the placeholders. For OleDb the two "?"
            ' are bound in the order they are added, so Seek1 must come before Seek2. Typing "ABC"
            ' adds "%ABC%", which matches any Docno or Apname that contains ABC.
            If Trim(TxtSeekholdtax.Text) <> "" Then
                myModule.myAdapter.SelectCommand.Parameters.AddWithValue("@Seek1", "%" & TxtSeekholdtax.Text & "%")
                myModule.myAdapter.SelectCommand.Parameters.AddWithValue("@Seek2", "%" & TxtSeekholdtax.Text & "%")
            End If
            myDs = New DataSet
            ' Fill is given an already open connection, so it leaves it open; it is closed
            ' explicitly on the next line. A new DataSet is made on each search and replaces the
            ' grid's previous source.
            myModule.myAdapter.Fill(myDs, "Holdtax")
            GridControlSeekholdtax.DataSource = myDs.Tables("Holdtax")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub GridViewSeekholdtax_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridViewSeekholdtax.Click
        ' Clicks on an empty grid are ignored, so ShowTax only ever receives the Docno of the
        ' focused row.
        If GridViewSeekholdtax.RowCount > 0 Then
            ShowTax(GridViewSeekholdtax.GetFocusedRowCellValue("Docno"))
        End If
    End Sub

    Private Sub BtnCleartext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCleartext.Click
        ' Only the search box is cleared, so the next search falls back to the date range.
        TxtSeekholdtax.Text = ""
    End Sub

End Class
