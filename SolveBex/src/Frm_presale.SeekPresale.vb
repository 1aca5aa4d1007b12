' Searches pre-sale document headers and loads a chosen one into the form. SeekDataFHD picks
' provider classes from myDatabasetype, builds a query filtered either by date range or by search
' text, and binds the result to the search grid. Clicking a grid row copies its Docno into
' TxtDocno and passes it to ShowPresale. The clear button only empties the search text.
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class Frm_presale
    Inherits System.Windows.Forms.Form

    Private Sub SeekDataFHD()
        Dim StrSql As String = ""
        Dim DsPre As DataSet
        Dim Dr As OleDbDataReader
        Dim Rs As SqlDataReader
        Dim MR As MySqlDataReader
        Dim I As Integer
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        ' 0 selects OLE DB, 1 SQL Server and 2 MySQL; the same value picks the matching adapter
        ' further down.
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
        Try
            With myConn
                If myConn.State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            StrSql = "Select * From Presalehead Where Docno <> '' "
            ' A search box that is blank after trimming means a date-range search. Any text
            ' replaces the date filter entirely rather than adding to it.
            If Trim(TxtSeekpresale.Text) = "" Then
                StrSql = StrSql & " And Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
            Else
                ' OLE DB uses positional ? markers, so its two parameters bind in the order they
                ' are added below, not by name.
                If myDatabasetype = 0 Then
                    StrSql = StrSql & " And (Docno Like ? or Arname Like ?)"
                Else
                    StrSql = StrSql & " And (Docno Like @Seek1 or Arname Like @Seek2)"
                End If
            End If
            StrSql &= " Order by Days,Docno "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(StrSql, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(StrSql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(StrSql, myConn)
            End Select
            If Trim(TxtSeekpresale.Text) <> "" Then
                ' The untrimmed text is wrapped in % wildcards, so "PS01" becomes "%PS01%" and
                ' matches anywhere in Docno or Arname. Leading and trailing spaces stay in the
                ' pattern.
                myAdapter.SelectCommand.Parameters.AddWithValue("@Seek1", "%" & TxtSeekpresale.Text & "%")
                myAdapter.SelectCommand.Parameters.AddWithValue("@Seek2", "%" & TxtSeekpresale.Text & "%")
            End If
            DsPre = New DataSet
            myAdapter.Fill(DsPre, "Presalehead")
            GridControlSeekpresale.DataSource = DsPre.Tables("Presalehead")
            ' Fill leaves an already open connection open, so it is closed here and again in the
            ' Catch.
            myConn.Close()
        Catch eq As Exception
            MessageBox.Show(mErrorMsg & eq.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        Finally
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try
    End Sub


    Private Sub GridViewSeekpresale_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridViewSeekpresale.Click
        ' Skips clicks on an empty result grid, where there is no focused row to read.
        If GridViewSeekpresale.RowCount > 0 Then
            TxtDocno.Text = GridViewSeekpresale.GetFocusedRowCellValue("Docno")
            ShowPresale(TxtDocno.Text)
        End If
    End Sub

    Private Sub BtnCleartext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCleartext.Click
        TxtSeekpresale.Text = ""
    End Sub
End Class
